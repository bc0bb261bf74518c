Imports Inspection

''' <summary>
''' Edits in the task pane as its user makes them: the property grid, the grid's context menu,
''' Accept / Accept All and the tab header's drop-down.
''' </summary>
Public Class TaskPaneEditTests

    Private Shared Function ShowPane(ByVal form As Form, ByVal pane As XCTUserControl, ByVal drawing As ExtCADDrawing) As List(Of ExtDrariViaCharacteristic)
        form.Controls.Add(pane)
        form.Show()
        ' The pick lists are set before the drawing is bound, so the method, process and AQL
        ' choices exist when rows are shown.
        pane.Methods = {"Caliper", "CMM"}
        pane.Processes = {"Milling"}
        pane.AQLs = {"1.0", "2.5"}
        pane.DataSource = drawing
        pane.UpdateDataControls(False)
        Return Rows(pane)
    End Function

    Private Shared Function Rows(ByVal pane As XCTUserControl) As List(Of ExtDrariViaCharacteristic)
        Dim view = pane.gridViewCharacteristics
        Return Enumerable.Range(0, view.RowCount).Select(Function(i) CType(view.GetRow(i), ExtDrariViaCharacteristic)).ToList()
    End Function

    ''' <summary>Types a value into the property grid's line for a field, as the user commits it.</summary>
    Private Shared Sub EditProperty(ByVal pane As XCTUserControl, ByVal fieldName As String, ByVal value As Object)
        ' The property grid is read as a DataGridView. Each line's Tag is an EditorRow whose
        ' FieldName picks the line; Single requires exactly one line per field. Cell 1 holds the
        ' value.
        Dim lines As DataGridViewRowCollection = CType(pane.PropertyGrid, DataGridView).Rows
        Dim line As DataGridViewRow = lines.Cast(Of DataGridViewRow)().Single(Function(l) CType(l.Tag, DevExpress.XtraVerticalGrid.Rows.EditorRow).Properties.FieldName = fieldName)
        line.Cells(1).Value = value
    End Sub

    <Fact>
    Public Sub PropertyGridEditReachesCharacteristicAndRaisesItsEvents()
        Using form As New Form(), pane As New XCTUserControl()
            Dim rows = ShowPane(form, pane, NewDrawing())
            Dim raised As New List(Of String)
            AddHandler pane.DataChanged, Sub(ByRef sender As XCTUserControl, ByRef item As ExtCADObject, field As String) raised.Add("DataChanged " & field)
            AddHandler pane.ItemUpdated, Sub(ByRef sender As XCTUserControl, ByRef item As ExtCADObject) raised.Add("ItemUpdated " & item.Name)
            AddHandler pane.InspectionMethodsChanged, Sub(ByRef sender As XCTUserControl) raised.Add("InspectionMethodsChanged")
            ' Row 1 is D2, whose value is 12.7.
            pane.SelectItem(1)

            EditProperty(pane, "ValueString", "12.9")
            EditProperty(pane, "Reference", True)
            EditProperty(pane, "InspectionMethod", "Gauge")
            EditProperty(pane, "Selected", False)

            Assert.Equal("12.9", rows(1).ValueString)
            Assert.True(rows(1).Reference)
            Assert.Equal("Gauge", rows(1).InspectionMethod)
            ' Gauge was not in Methods, so the edit is expected to append it to the list.
            Assert.Equal({"Caliper", "CMM", "Gauge"}, pane.Methods)
            ' Setting Selected to False clears the row's balloon number, and the other rows
            ' renumber 1, 2, 3.
            Assert.Equal({"1", "", "2", "3"}, rows.Select(Function(c) c.BalloonNumber))
            ' Each edit raises DataChanged with its field name. The new method instead raises
            ' InspectionMethodsChanged, then ItemUpdated for D2.
            Assert.Equal({"DataChanged ValueString", "DataChanged Reference", "InspectionMethodsChanged", "ItemUpdated D2", "DataChanged Selected"}, raised)
        End Using
    End Sub

    <Fact>
    Public Sub ContextMenuEditsEverySelectedRowAndDeselectingRenumbers()
        Using form As New Form(), pane As New XCTUserControl()
            Dim rows = ShowPane(form, pane, NewDrawing())
            Dim view = pane.gridViewCharacteristics
            view.FocusedRowHandle = 1
            view.ClearSelection()
            ' Rows 1 and 2 are selected, and row 1 is the focused row that the menu is set up for.
            view.SelectRange(1, 2)
            ' What a right click on the rows does before the menu shows.
            pane.GetType().GetMethod("SetContextMenuItemsStatus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pane, {pane.GridViewMenuStrip, rows(1)})
            ' Each combo is found by its label text read from AppStrings, so the lookup holds
            ' under any culture.
            Dim combo = Function(label As String) pane.GridViewMenuStrip.Items.OfType(Of ToolStripItemLabelComboBox)().Single(Function(i) i.Label.Text = label).ComboBox

            ' Every change made through the menu below is expected to reach all selected rows, and
            ' none of the others.
            pane.contextMenuItemKey.Checked = True
            combo(AppStrings.txtMethod).SelectedItem = "CMM"
            combo(AppStrings.txtAQL).SelectedItem = "2.5"
            combo(AppStrings.txtClassification).SelectedIndex = 1
            ' The classification is chosen by index, so the value it gave row 1 is read back and
            ' compared on the other rows.
            Dim classification = rows(1).Classification
            pane.contextMenuItemSelectExtraction.Checked = False

            For Each c In {rows(1), rows(2)}
                Assert.True(c.Key)
                Assert.Equal("CMM", c.InspectionMethod)
                Assert.Equal("2.5", c.AQL)
                Assert.Equal(classification, c.Classification)
                Assert.False(c.Selected)
            Next
            Assert.NotEqual(classification, rows(0).Classification)
            Assert.False(rows(0).Key)
            ' Rows 1 and 2 are deselected and lose their numbers, so the last row moves up to 2.
            Assert.Equal({"1", "", "", "2"}, rows.Select(Function(c) c.BalloonNumber))
        End Using
    End Sub

    <Fact>
    Public Sub AcceptSelectsTheNewlyDetectedRowAndAcceptAllRemovesTheMissingOnes()
        Using form As New Form(), pane As New XCTUserControl()
            Dim drawing = NewDrawing()
            Dim all = drawing.Characteristics.ToList()
            all(1).State = ExtCADObjectState.NewlyDetected
            ' Row 1 is marked newly detected and row 3 missing before the pane shows them.
            all(3).State = ExtCADObjectState.Missing
            ShowPane(form, pane, drawing)

            ' Both clicks run inside MessageBoxAnswerer.Answer, whose result is expected to be
            ' empty.
            Dim messages = MessageBoxAnswerer.Answer(
                Sub()
                    pane.gridViewCharacteristics.FocusedRowHandle = 1
                    pane.contextMenuItemAccept.PerformClick()
                    pane.gridViewCharacteristics.FocusedRowHandle = 3
                    ' Accept All is expected to drop the missing row from the grid and detach it
                    ' (its Parent becomes Nothing). The accepted row ends Selected, and the three
                    ' remaining rows are numbered 1 to 3.
                    pane.contextMenuItemAcceptAll.PerformClick()
                End Sub)

            Assert.Empty(messages)
            Dim rows = TaskPaneEditTests.Rows(pane)
            Assert.Equal({all(0), all(1), all(2)}, rows)
            Assert.Equal(ExtCADObjectState.Selected, all(1).State)
            Assert.Null(all(3).Parent)
            Assert.Equal({"1", "2", "3"}, rows.Select(Function(c) c.BalloonNumber))

            ' With automatic balloons off, Accept still hands the global updates back.
            Dim flags As New List(Of Boolean)
            ' The ByRef status answers the pane's question with False. SetGlobalUpdateFlag is then
            ' expected to be called with False and then True around the accept.
            AddHandler pane.GetAutoBalloonFlag, Sub(ByRef status As Boolean) status = False
            AddHandler pane.SetGlobalUpdateFlag, Sub(status As Boolean) flags.Add(status)
            pane.gridViewCharacteristics.FocusedRowHandle = 0
            pane.contextMenuItemAccept.PerformClick()
            Assert.Equal({False, True}, flags)
        End Using
    End Sub

    <Fact>
    Public Sub TabHeaderMenuRaisesReorderAfterConfirmationThenRestore()
        Using form As New Form(), pane As New XCTUserControl()
            ShowPane(form, pane, NewDrawing())
            Dim raised As New List(Of String)
            AddHandler pane.OnReorderByViewClick, Sub() raised.Add("Reorder")
            AddHandler pane.OnRestoreOrderClick, Sub() raised.Add("Restore")
            ' Each handler is private, takes no arguments and is invoked by name.
            Dim click = Sub(name As String) pane.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pane, Nothing)

            ' Answered No, the reorder raises nothing. Answered Yes, it raises Reorder. Restore
            ' asks nothing.
            AnswerYesOrNo(False, Sub() click("OnReorderByView_MenuClick"))
            AnswerYesOrNo(True, Sub() click("OnReorderByView_MenuClick"))
            click("OnRestoreOrder_MenuClick")

            Assert.Equal({"Reorder", "Restore"}, raised)
            ' After the reorder and the restore, the document is expected not to be marked
            ' IsOlderThan2023.
            Assert.False(CType(pane.DataSource, ExtCADDocument).IsOlderThan2023)
        End Using
    End Sub

    ''' <summary>Answers the question the action asks with the Yes or the No button.</summary>
    Private Shared Sub AnswerYesOrNo(ByVal yes As Boolean, ByVal action As Action)
        ' The Forms timer ticks on the UI thread while the action's modal message box runs its own
        ' message loop. Each tick clicks the Yes or No button on any open MessageBoxForm, matching
        ' the button text with the & accelerator removed.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                        box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = If(yes, "Yes", "No")).PerformClick()
                    Next
                End Sub
            ' The timer is started before the action because the action only returns once the box
            ' is closed.
            timer.Start()
            action()
        End Using
    End Sub

End Class
