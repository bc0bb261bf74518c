Imports Inspection

Public Class TaskPaneControlTests

    <Fact>
    Public Sub DocumentGivesNumberedRowsSheetViewTreeAndSelectedRowInPropertyGrid()
        ' The pane is put on a shown form before any data is bound, the way the host shows it.
        Using form As New Form(), pane As New XCTUserControl()
            form.Controls.Add(pane)
            form.Show()
            ' With StartNumber 5, the four characteristics of NewDrawing are expected to be
            ' ballooned 5, 6, 7 and 8 in document order: D1, D2, Note1, D3.
            pane.StartNumber = 5
            pane.DataSource = NewDrawing()
            pane.UpdateDataControls(False)

            Dim view = pane.gridViewCharacteristics
            ' Rows are read through the grid view's row handles 0 to RowCount - 1, so the order
            ' asserted below is the displayed order, not the model's.
            Dim rows = Enumerable.Range(0, view.RowCount).Select(Function(i) CType(view.GetRow(i), ExtDrariViaCharacteristic)).ToList()
            Assert.Equal({"25.4", "12.7", "DEBURR", "8.0"}, rows.Select(Function(c) c.ValueString))
            Assert.Equal({"5", "6", "7", "8"}, rows.Select(Function(c) c.BalloonNumber))

            ' Controls.Find with True searches nested controls by name, and Single requires
            ' exactly one match.
            Dim tree = CType(pane.Controls.Find("TreeView1", True).Single(), TreeView)
            Assert.Equal({"Sheet1", "Sheet2"}, tree.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal({"View1"}, tree.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal({"Section A"}, tree.Nodes(1).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))

            ' SelectItem takes a row index, so index 1 is the 12.7 row, and that same object is
            ' expected in the property grid.
            pane.SelectItem(1)
            Assert.Same(rows(1), pane.PropertyGrid.SelectedObject)

            ' A sheet whose only annotation sits on the sheet itself keeps its node too.
            Dim drawing = NewDrawing()
            Dim sheet3 As New ExtSheet(drawing, "Sheet3", "s3", 2)
            ' AddCharacteristic hangs this note's annotation straight on sheet3, with no view
            ' between the sheet and the note.
            AddCharacteristic(New ExtNote(New ExtCADAnnotation(sheet3, "Note2", "a5", ExtAttributeType_e.Note), "Note2", "c5"), "BREAK EDGES")
            pane.DataSource = drawing
            pane.UpdateDataControls(False)
            Assert.Equal({"Sheet1", "Sheet2", "Sheet3"}, tree.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))

            ' A stored table order in which two rows share a position keeps every row.
            Dim reordered = NewDrawing()
            ' The positions are assigned in document order: 25.4 gets 0, 12.7 gets 3, DEBURR gets
            ' 1 and 8.0 gets 3. Sorting gives 25.4, DEBURR, then the two rows tied at 3 in
            ' document order (12.7, 8.0). Both tied rows are expected to stay in the grid.
            Dim positions = {0, 3, 1, 3}
            Dim stored = reordered.Characteristics.ToList()
            For i = 0 To stored.Count - 1
                stored(i).IndexInGridView = positions(i)
            Next
            ' The positions are written on the characteristics before the drawing is refreshed,
            ' rebound and shown again through UpdateDataControls.
            reordered.Refresh()
            pane.DataSource = reordered
            pane.UpdateDataControls(False)
            Assert.Equal({"25.4", "DEBURR", "12.7", "8.0"}, Enumerable.Range(0, view.RowCount).Select(Function(i) CType(view.GetRow(i), ExtDrariViaCharacteristic).ValueString))
        End Using
    End Sub

    <Fact>
    Public Sub ToolbarButtonsRaiseTheirEvents()
        Using pane As New XCTUserControl()
            Dim raised As New List(Of String)
            AddHandler pane.StartNewProject, Sub() raised.Add("StartNewProject")
            AddHandler pane.Extract, Sub() raised.Add("Extract")
            AddHandler pane.BalloonDocument, Sub() raised.Add("BalloonDocument")
            AddHandler pane.AddCharacteristic, Sub() raised.Add("AddCharacteristic")
            AddHandler pane.ExportToExcel, Sub() raised.Add("ExportToExcel")
            AddHandler pane.ExportToStandAlone, Sub() raised.Add("ExportToStandAlone")
            AddHandler pane.ExportToPDF, Sub() raised.Add("ExportToPDF")
            AddHandler pane.ExportTo3DPDF, Sub() raised.Add("ExportTo3DPDF")
            AddHandler pane.ExpandAllEvent, Sub() raised.Add("ExpandAll")
            AddHandler pane.CollapseAllEvent, Sub() raised.Add("CollapseAll")
            ' The pane is told it shows a drawing before any button is clicked.
            pane.SetIsDrawingDoc(True)

            ' Every ToolStripButton on the two strips is clicked in item order; OfType skips other
            ' item types. The asserted list therefore fixes both which events fire and their order
            ' along the strips.
            For Each strip As ToolStrip In {"toolStripCharMgr", "toolStripCharTree"}.Select(Function(n) pane.Controls.Find(n, True).Single())
                For Each button In strip.Items.OfType(Of ToolStripButton)()
                    button.PerformClick()
                Next
            Next

            Assert.Equal({"StartNewProject", "Extract", "BalloonDocument", "AddCharacteristic", "ExportToExcel",
                          "ExportToStandAlone", "ExportToPDF", "ExportTo3DPDF", "ExpandAll", "CollapseAll"}, raised)
        End Using
    End Sub

    <Fact>
    Public Sub LanguageSetsTheStringsCultureAndReloadsTheTexts()
        Using pane As New XCTUserControl()
            Dim strip = CType(pane.Controls.Find("toolStripCharMgr", True).Single(), ToolStrip)
            Try
                ' Setting Language is expected to set the shared AppStrings.Culture and reload the
                ' texts. The tooltip and the column caption then equal the resource strings read
                ' under de-DE.
                pane.Language = "de-DE"

                Assert.Equal("de-DE", AppStrings.Culture.Name)
                Assert.Equal(AppStrings.tooltipExtractAgain, strip.Items("btnRedoExtract").ToolTipText)
                Assert.Equal(AppStrings.txtSpecification, pane.gridViewCharacteristics.Columns("ValueString").Caption)
            Finally
                ' AppStrings.Culture is shared state, so it is reset in Finally even when an
                ' assertion fails, and other tests do not run under de-DE.
                AppStrings.Culture = Nothing
            End Try
        End Using
    End Sub

End Class
