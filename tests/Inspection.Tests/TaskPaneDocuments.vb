Imports Inspection

''' <summary>
''' Documents for the task-pane tests, built with the model's own classes as the host builds them.
''' </summary>
Public Module TaskPaneDocuments

    ''' <summary>
    ''' A drawing as the host hands it over: Sheet1 with a view of two dimensions and a note on the
    ''' sheet itself, Sheet2 with a view of one dimension.
    ''' </summary>
    Public Function NewDrawing() As ExtCADDrawing
        Dim drawing As New ExtCADDrawing(Nothing, "part", "doc")
        Dim sheet1 As New ExtSheet(drawing, "Sheet1", "s1", 0)
        Dim view1 As New ExtView(sheet1, "View1", "v1", 0)
        AddCharacteristic(New ExtDimension(New ExtCADAnnotation(view1, "D1", "a1", ExtAttributeType_e.Dimension), "D1", "c1"), "25.4")
        AddCharacteristic(New ExtDimension(New ExtCADAnnotation(view1, "D2", "a2", ExtAttributeType_e.Dimension), "D2", "c2"), "12.7")
        AddCharacteristic(New ExtNote(New ExtCADAnnotation(sheet1, "Note1", "a3", ExtAttributeType_e.Note), "Note1", "c3"), "DEBURR")
        Dim sheet2 As New ExtSheet(drawing, "Sheet2", "s2", 1)
        Dim section As New ExtView(sheet2, "Section A", "v2", 0)
        AddCharacteristic(New ExtDimension(New ExtCADAnnotation(section, "D3", "a4", ExtAttributeType_e.Dimension), "D3", "c4"), "8.0")
        Return drawing
    End Function

    Public Sub AddCharacteristic(ByVal characteristic As ExtDrariViaCharacteristic, ByVal value As String)
        Dim annotation As ExtCADAnnotation = characteristic.Parent
        characteristic.Sheet = annotation.GetSheetParent().Name
        characteristic.View = annotation.Parent.Name
        characteristic.ValueString = value
        annotation.AddChild(characteristic)
    End Sub

End Module
