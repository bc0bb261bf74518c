Imports System.Reflection
Imports ClosedXML.Excel
Imports Inspection

''' <summary>
''' The template editor (part 004) once its open dialog has handed it a template: Load's own steps
''' after the dialog, then Insert for each option into the cell the user selected in Excel.
''' </summary>
<Collection("Windows")>
Public Class TemplateEditorInsertTests

    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' If no private instance method has this name, GetMethod returns Nothing and the test fails
    ''' here. An exception thrown inside the method arrives wrapped in a TargetInvocationException.
    ''' </summary>
    Private Shared Function CallPrivate(ByVal editor As frm_xPathEditor, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Return GetType(frm_xPathEditor).GetMethod(name, Flags).Invoke(editor, args)
    End Function

    <Fact>
    Public Sub InsertWritesEachOptionsTagIntoTheActiveCell()
        Dim template = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".xltx")
        ' ClosedXML writes a real workbook with one sheet, so openSpreadSheet has a file to open.
        Using book As New XLWorkbook()
            book.AddWorksheet("Report")
            book.SaveAs(template)
        End Using

        Using editor As New frm_xPathEditor({Path.GetTempPath(), "params.xml", "-custom", "Colour"})
            Dim find = Function(name As String) editor.Controls.Find(name, True).Single()
            Dim excel As Object = Nothing
            ' The cell is selected before the options are set and the click runs, because the
            ' handler writes into whichever cell is active.
            Dim insertInto = Sub(cell As String, choose As Action)
                                 excel.ActiveSheet.Range(cell).Select()
                                 choose()
                                 CallPrivate(editor, "cmd_Insert_Click", editor, EventArgs.Empty)
                             End Sub

            Dim texts = Answer(
                Sub()
                    ' Excel must be running before the template opens. The fill methods run
                    ' afterwards, and they must run before the combo indexes below (3, 9, 15) are
                    ' set.
                    CallPrivate(editor, "launchExcel")
                    Assert.True(CBool(CallPrivate(editor, "openSpreadSheet", template)))
                    For Each fill In {"setTagArrays", "setTagComboBoxes", "setInspExpVariables", "setInspExpVariableComboBox"}
                        CallPrivate(editor, fill)
                    Next
                    excel = GetType(frm_xPathEditor).GetField("XL", Flags).GetValue(editor)

                    insertInto("A1", Sub()
                                         CType(find("opt_DrawingProp"), RadioButton).Checked = True
                                         find("txtDrawingProp").Text = "Material"
                                     End Sub)
                    insertInto("A2", Sub()
                                         CType(find("opt_ModelProp"), RadioButton).Checked = True
                                         find("txtModelProp").Text = "Finish"
                                     End Sub)
                    insertInto("A3", Sub()
                                         CType(find("opt_InspTag"), RadioButton).Checked = True
                                         CType(find("cbo_AttributeTag"), ComboBox).SelectedIndex = 3
                                     End Sub)
                    ' Only the horizontal radio button changes here. The A3 tag and attribute
                    ' index carry over, so B3 gets A3's path plus "_HZ".
                    insertInto("B3", Sub() CType(find("rdButtonHorizontalBasedTemplate"), RadioButton).Checked = True)
                    insertInto("A4", Sub()
                                         CType(find("opt_InspExpVariable"), RadioButton).Checked = True
                                         CType(find("cbo_VariableTag"), ComboBox).SelectedIndex = 9
                                     End Sub)
                    ' This step keeps opt_InspExpVariable from A4 and changes only the two combos,
                    ' so the expected path is the "Colour" custom property.
                    insertInto("A5", Sub()
                                         CType(find("cbo_VariableTag"), ComboBox).SelectedIndex = 15
                                         CType(find("cbo_CustomProp"), ComboBox).SelectedIndex = 0
                                     End Sub)
                End Sub)

            ' The test also requires Answer to return nothing.
            Assert.Empty(texts)
            Dim sheet = excel.ActiveSheet
            Assert.Equal("iex:DRARIVIA/SAMPLE_SHEET/CAD/DRAWING/CUSTOM_PROPERTIES/CUSTOM_PROPERTY[@propName='Material']/@propValue", sheet.Range("A1").Value)
            Assert.Equal("iex:DRARIVIA/SAMPLE_SHEET/CAD/REFERENCED_MODEL/CUSTOM_PROPERTIES/CUSTOM_PROPERTY[@propName='Finish']/@propValue", sheet.Range("A2").Value)
            Assert.Equal("iex:DRARIVIA/SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@balloonNumber", sheet.Range("A3").Value)
            Assert.Equal("iex:DRARIVIA/SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@balloonNumber_HZ", sheet.Range("B3").Value)
            Assert.Equal("iex:DRARIVIA/SAMPLE_SHEET/JOB/@JobNumber", sheet.Range("A4").Value)
            Assert.Equal("iex:DRARIVIA/SAMPLE_SHEET/CUSTOM_PROPERTIES/CUSTOM_PROPERTY[@propName='Colour']/@propValue", sheet.Range("A5").Value)
        End Using
        File.Delete(template)
    End Sub

End Class
