''' <summary>
''' The CAD host's part for the task-pane control, and no more: it reads an annotation list (one
''' annotation a line: sheet | view | kind | value or text), builds the drawing with the model's own
''' classes, shows XCTUserControl on a form, answers what the control asks the host and prints the
''' events it receives.
''' </summary>
Module TaskPaneHost

    Public Sub Main(ByVal args As String())
        If args.Length < 1 OrElse Not File.Exists(args(0)) OrElse args.Skip(1).Any(Function(a) Not a.Contains("=")) Then
            Console.Error.WriteLine("usage: TaskPane <annotation list file> [Property=Value ...] [Sheet=StartNumber ...]")
            Environment.Exit(1)
        End If

        Application.EnableVisualStyles()
        Dim drawing As ExtCADDrawing = LoadDrawing(args(0))

        Dim pane As New XCTUserControl()
        pane.Dock = DockStyle.Fill
        pane.ShowCommandButtons = True
        pane.Language = Globalization.CultureInfo.CurrentUICulture.Name
        pane.StartNumber = 1
        pane.Methods = {"Caliper", "Micrometer", "CMM", "Visual"}
        pane.Processes = {"Milling", "Turning", "Grinding"}
        pane.AQLs = {"0.65", "1.0", "2.5", "4.0"}
        pane.SheetNamesStartNumberList = New List(Of KeyValuePair(Of String, Integer))
        pane.SetIsDrawingDoc(True)
        pane.EnableToolBarItems(True, True)
        Listen(pane)

        ' The project's balloon settings, as the CAD host takes them from its project: Name=Value
        ' for a pane property (StartNumber, Prefix, KeyPrefix, LockBalloons,
        ' CreateBalloonForAllSheets, AutoExtraction), else a sheet's name and its start number (0
        ' continues from the sheet before); every sheet is listed, in drawing order.
        Dim sheetStarts As New Dictionary(Of String, Integer)
        For Each setting As String In args.Skip(1)
            Dim pair() As String = setting.Split(New Char() {"="c}, 2)
            If pane.GetType().GetProperty(pair(0)) IsNot Nothing Then
                CallByName(pane, pair(0), CallType.Let, pair(1))
            Else
                sheetStarts(pair(0)) = CInt(pair(1))
            End If
        Next
        For Each sheet As ExtSheet In drawing.Children.OfType(Of ExtSheet)()
            pane.SheetNamesStartNumberList.Add(New KeyValuePair(Of String, Integer)(sheet.Name, If(sheetStarts.ContainsKey(sheet.Name), sheetStarts(sheet.Name), 0)))
        Next

        Dim form As New Form()
        form.Text = "Task pane - " & Path.GetFileName(args(0))
        form.Size = New System.Drawing.Size(1200, 720)
        form.Controls.Add(pane)

        ' As in the CAD host, the document reaches the pane once the pane is up.
        AddHandler form.Shown, Sub()
                                   pane.DataSource = drawing
                                   pane.TreeList.DataSource = drawing
                                   pane.TreeList.ExpandAll()
                                   pane.UpdateDataControls(False)
                               End Sub
        ' As in the CAD host, rows split or merged by the pane are numbered again with the document
        ' handed back, the tree reads it anew, and the row the pane names is selected.
        AddHandler pane.RowsChanged, Sub(ByRef sender As XCTUserControl, activeNodeId As Integer)
                                         sender.TreeList.RefreshDataSource()
                                         sender.MoveItem(drawing, activeNodeId)
                                     End Sub
        ' As in the CAD host, the document is taken back from the pane when a row moved: reading
        ' DataSource writes the rows' new order into it.
        AddHandler pane.RowMoved, Sub(ByRef state As Boolean) drawing = CType(pane.DataSource, ExtCADDrawing)
        Application.Run(form)
    End Sub

    ''' <summary>
    ''' Builds a drawing: sheets, views and one annotation with one characteristic a line, in the
    ''' order the lines come.
    ''' </summary>
    Public Function LoadDrawing(ByVal fileName As String) As ExtCADDrawing
        Dim drawing As New ExtCADDrawing(Nothing, Path.GetFileNameWithoutExtension(fileName), NewId(), fileName)
        Dim sheets As New Dictionary(Of String, ExtSheet)
        Dim views As New Dictionary(Of String, ExtView)
        Dim count As Integer = 0

        For Each line As String In File.ReadAllLines(fileName)
            If line.Trim() = "" OrElse line.TrimStart().StartsWith("#") Then Continue For
            Dim fields() As String = line.Split("|"c).Select(Function(f) f.Trim()).ToArray()
            If fields.Length < 4 Then Throw New FormatException("sheet | view | kind | value expected: " & line)
            Dim sheetName As String = fields(0), viewName As String = fields(1), kind As String = fields(2)
            ' "Dimension (new)" or "Dimension (missing)": what a second extraction found.
            Dim state As ExtCADObjectState = ExtCADObjectState.Selected
            If kind.EndsWith("(new)") Then state = ExtCADObjectState.NewlyDetected
            If kind.EndsWith("(missing)") Then state = ExtCADObjectState.Missing
            kind = kind.Split("("c)(0).Trim()
            Dim text As String = String.Join("|", fields.Skip(3)).Replace("\n", vbLf)

            If Not sheets.ContainsKey(sheetName) Then
                sheets(sheetName) = New ExtSheet(drawing, sheetName, NewId(), sheets.Count)
            End If
            Dim sheet As ExtSheet = sheets(sheetName)
            Dim owner As ExtCADObject = sheet
            If viewName <> "" Then
                If Not views.ContainsKey(sheetName & "\" & viewName) Then
                    views(sheetName & "\" & viewName) = New ExtView(sheet, viewName, NewId(), sheet.Children.Count)
                End If
                owner = views(sheetName & "\" & viewName)
            End If

            count += 1
            Dim annotation As ExtCADAnnotation
            Dim characteristic As ExtDrariViaCharacteristic
            Select Case kind.ToUpperInvariant()
                Case "DIMENSION"
                    annotation = New ExtCADAnnotation(owner, "D" & count, NewId(), ExtAttributeType_e.Dimension)
                    characteristic = New ExtDimension(annotation, "D" & count, NewId())
                Case "GTOL"
                    annotation = New ExtCADAnnotation(owner, "GTOL" & count, NewId(), ExtAttributeType_e.GTOL)
                    characteristic = New ExtGTOL(annotation, "GTOL" & count, NewId())
                Case "NOTE"
                    annotation = New ExtCADAnnotation(owner, "Note" & count, NewId(), ExtAttributeType_e.Note)
                    characteristic = New ExtNote(annotation, "Note" & count, NewId())
                Case Else
                    Throw New FormatException("kind must be Dimension, GTOL or Note: " & line)
            End Select

            ' A leading "4X " is the drawing's way of saying four of the same feature.
            Dim quantity As Integer
            Dim parts() As String = text.Split(New Char() {" "c}, 2)
            If parts.Length = 2 AndAlso parts(0).EndsWith("X") AndAlso Integer.TryParse(parts(0).TrimEnd("X"c), quantity) Then
                characteristic.AttributeOccurrences = quantity
                characteristic.OriginalAttributeOccurrences = quantity
            End If
            characteristic.ValueString = text
            characteristic.Sheet = sheetName
            characteristic.SheetIndex = sheet.SheetIndex
            characteristic.ViewIndex = If(viewName = "", -1, CType(owner, ExtView).ViewIndex)
            characteristic.View = viewName
            If state <> ExtCADObjectState.Selected Then characteristic.State = state
            annotation.AddChild(characteristic)
        Next
        Return drawing
    End Function

    Private Function NewId() As String
        Return Guid.NewGuid().ToString()
    End Function

    ''' <summary>
    ''' Answers the control's questions to the host and prints every event the toolbar and the
    ''' rows raise.
    ''' </summary>
    Private Sub Listen(ByVal pane As XCTUserControl)
        AddHandler pane.GetAutoBalloonFlag, Sub(ByRef status As Boolean) status = True
        AddHandler pane.SetGlobalUpdateFlag, Sub(status As Boolean) pane.IsGlobalUpdate = status
        AddHandler pane.StartNewProject, Sub() Report("StartNewProject")
        AddHandler pane.Extract, Sub() Report("Extract")
        AddHandler pane.BalloonDocument, Sub(ByRef sender As XCTUserControl, bypassPMPage As Boolean, bypassSyncCheck As Boolean) Report("BalloonDocument", bypassPMPage, bypassSyncCheck)
        AddHandler pane.AddCharacteristic, Sub() Report("AddCharacteristic")
        AddHandler pane.ExportToExcel, Sub() Report("ExportToExcel")
        AddHandler pane.ExportToStandAlone, Sub() Report("ExportToStandAlone")
        AddHandler pane.ExportToPDF, Sub() Report("ExportToPDF")
        AddHandler pane.ExportTo3DPDF, Sub() Report("ExportTo3DPDF")
        AddHandler pane.ExpandAllEvent, Sub() Report("ExpandAll")
        AddHandler pane.CollapseAllEvent, Sub() Report("CollapseAll")
        AddHandler pane.ShowHelp, Sub() Report("ShowHelp")
        AddHandler pane.ItemSelected, Sub(ByRef sender As XCTUserControl, ByRef item As ExtCADObject, nodeID As Integer, zoom As Boolean, multi As Boolean, viewActivated As Boolean) Report("ItemSelected", If(item Is Nothing, "", item.Name), nodeID)
        AddHandler pane.DataChanged, Sub(ByRef sender As XCTUserControl, ByRef item As ExtCADObject, field As String) Report("DataChanged", field)
        AddHandler pane.ItemUpdated, Sub(ByRef sender As XCTUserControl, ByRef item As ExtCADObject) Report("ItemUpdated", item.Name)
        AddHandler pane.InspectionMethodsChanged, Sub(ByRef sender As XCTUserControl) Report("InspectionMethodsChanged", String.Join(",", sender.Methods))
        AddHandler pane.ProcessesChanged, Sub(ByRef sender As XCTUserControl) Report("ProcessesChanged", String.Join(",", sender.Processes))
        AddHandler pane.OnReorderByViewClick, Sub() Report("OnReorderByViewClick")
        AddHandler pane.OnRestoreOrderClick, Sub() Report("OnRestoreOrderClick")
        AddHandler pane.UpdateSelectedCharactersticsBalloon, Sub(ByRef sender As XCTUserControl, ByRef items As BindingList(Of ExtDrariViaCharacteristic)) Report("UpdateSelectedCharactersticsBalloon", items.Count)
        AddHandler pane.DrawingSheetSelected, Sub(ByRef sender As XCTUserControl, ByRef item As String, zoom As Boolean, multi As Boolean) Report("DrawingSheetSelected", item)
        AddHandler pane.RowMoved, Sub(ByRef state As Boolean) Report("RowMoved", state)
        AddHandler pane.ItemMoved, Sub(ByRef sender As XCTUserControl, ByRef dataSource As Object, nodeToSelectId As Integer) Report("ItemMoved", nodeToSelectId)
        AddHandler pane.ShowUserNotification, Sub(isReorderingViews As Boolean, isReorderingNotes As Boolean) Report("ShowUserNotification", isReorderingViews, isReorderingNotes)
        AddHandler pane.DrawingViewSelected, Sub(ByRef sender As XCTUserControl, ByRef item As String, zoom As Boolean, multi As Boolean) Report("DrawingViewSelected", item)
        AddHandler pane.ItemAdded, Sub(ByRef sender As XCTUserControl, ByRef item As ExtCADObject) Report("ItemAdded", item.Name)
        AddHandler pane.ItemDeleted, Sub(ByRef sender As XCTUserControl, ByRef item As ExtCADObject) Report("ItemDeleted", item.Name)
        AddHandler pane.ItemNumberRetired, Sub(ByRef sender As XCTUserControl, number As Double) Report("ItemNumberRetired", number)
        AddHandler pane.ItemNumberUnRetired, Sub(ByRef sender As XCTUserControl, number As Double) Report("ItemNumberUnRetired", number)
    End Sub

    Private Sub Report(ByVal name As String, ParamArray values() As Object)
        Console.WriteLine(name & If(values.Length = 0, "", " " & String.Join(" ", values)))
    End Sub

End Module
