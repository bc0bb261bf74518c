Imports System.ComponentModel
Imports System.Reflection
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports Inspection

''' <summary>
''' Drag and drop in the task pane: grid rows, feature-tree nodes and views in the sheet/view tree.
''' The drops go through the control's own drop handlers (or MoveRow, which the grid's drop calls).
''' </summary>
Public Class TaskPaneDragTests

    <Fact>
    Public Sub RowDroppedOnAnotherRowMovesThereAndTheListIsRenumbered()
        Using form As New Form(), pane As New XCTUserControl()
            ' Show binds both the grid and the feature tree to the drawing and expands the tree.
            Show(form, pane, NewDrawing())
            Dim raised As New List(Of String)
            ' The handler's parameters are ByRef to match the event's delegate. Only the number of
            ' items passed is recorded.
            AddHandler pane.UpdateSelectedCharactersticsBalloon, Sub(ByRef sender As XCTUserControl, ByRef items As BindingList(Of ExtDrariViaCharacteristic)) raised.Add("UpdateSelectedCharactersticsBalloon " & items.Count)
            AddHandler pane.RowMoved, Sub(ByRef state As Boolean) raised.Add("RowMoved")

            pane.SelectItem(2)
            ' MoveRow(from, to) is called through reflection, the same way the grid's drop calls
            ' it. Row 2, DEBURR, goes to position 0, the other rows shift down one place, and
            ' numbering starts again at 1 in the new order.
            CallPrivate(pane, "MoveRow", 2, 0)

            Assert.Equal({"DEBURR", "25.4", "12.7", "8.0"}, Rows(pane).Select(Function(c) c.ValueString))
            Assert.Equal({"1", "2", "3", "4"}, Rows(pane).Select(Function(c) c.BalloonNumber))
            ' The first displayed row's cells are read through FormattedValue: number, sheet,
            ' view, type and value. For the note that sits on the sheet itself, the view cell
            ' shows N/A.
            Assert.Equal({"1", "Sheet1", "N/A", "Note", "DEBURR"}, pane.gridCtrlCharacteristics.Rows(0).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.FormattedValue)))
            ' The balloon update comes first, carrying three items, and RowMoved follows it.
            Assert.Equal({"UpdateSelectedCharactersticsBalloon 3", "RowMoved"}, raised)

            ' Text dragged in from another program is ignored.
            Dim pt As Drawing.Point = pane.gridCtrlCharacteristics.PointToScreen(New Drawing.Point(5, 5))
            ' DragEventArgs takes screen coordinates, so the point is converted from the grid's
            ' client area. The data is a plain string, not a row.
            CallPrivate(pane, "gridCtrlCharacteristics_DragDrop", pane.gridCtrlCharacteristics, New DragEventArgs(New DataObject("9.9"), 0, pt.X, pt.Y, DragDropEffects.Move, DragDropEffects.Move))
            Assert.Equal({"DEBURR", "25.4", "12.7", "8.0"}, Rows(pane).Select(Function(c) c.ValueString))
        End Using
    End Sub

    <Fact>
    Public Sub DropOnALockedOrGroupedRowIsRefusedAndAGroupMovesWhole()
        Using form As New Form(), pane As New XCTUserControl()
            Dim drawing As ExtCADDrawing = NewDrawing()
            Show(form, pane, drawing)
            Dim found = Rows(pane)
            ' Group(..., False) joins rows 1 and 2 (12.7 and DEBURR), and its result is stored in
            ' the drawing's GroupGUIDs. Row 3 (8.0) is then locked, and UpdateDataControls applies
            ' both changes.
            drawing.GroupGUIDs.Add(ExtDrariViaCharacteristic.Group(New BindingList(Of ExtDrariViaCharacteristic)({found(1), found(2)}), False))
            found(3).IsBalloonNumberLocked = True
            pane.UpdateDataControls(False)

            pane.SelectItem(0)
            ' Both moves of row 0 are expected to be refused: one onto the locked row 3, one into
            ' the group at row 1. The order stays as built.
            CallPrivate(pane, "MoveRow", 0, 3)
            CallPrivate(pane, "MoveRow", 0, 1)
            Assert.Equal({"25.4", "12.7", "DEBURR", "8.0"}, Rows(pane).Select(Function(c) c.ValueString))

            ' One member picked: the drag takes the whole group along.
            pane.SelectItem(2)
            ' With only row 2 selected, the check is expected to widen the selection to the whole
            ' group, rows 1 and 2.
            Assert.True(CBool(CallPrivate(pane, "IsValidSelectionForDragOperation")))
            Assert.Equal({1, 2}, pane.gridViewCharacteristics.GetSelectedRows())
            ' The group moves as a block: 12.7 and DEBURR come first, so their members are
            ' numbered 1.1 and 1.2, and 25.4 follows as 2.
            CallPrivate(pane, "MoveRow", 2, 0)
            Assert.Equal({"12.7", "DEBURR", "25.4", "8.0"}, Rows(pane).Select(Function(c) c.ValueString))
            Assert.Equal({"1.1", "1.2", "2"}, Rows(pane).Take(3).Select(Function(c) c.BalloonNumber))
        End Using
    End Sub

    <Fact>
    Public Sub FeatureTreeDropReordersSiblingsOrRestructuresThroughTheCommonAncestor()
        Using form As New Form(), pane As New XCTUserControl()
            Dim drawing As ExtCADDrawing = NewDrawing()
            ' View2 is added to Sheet1, the drawing's first child, at index 1 with one dimension,
            ' 9.9. Sheet1 then has two views for the drop across views.
            Dim view2 As New ExtView(drawing.Children(0), "View2", "v3", 1)
            AddCharacteristic(New ExtDimension(New ExtCADAnnotation(view2, "D4", "a5", ExtAttributeType_e.Dimension), "D4", "c5"), "9.9")
            Show(form, pane, drawing)
            Dim tree As TreeList = pane.TreeList
            Dim movedId As Integer = -1
            ' ItemMoved hands over the id of the node to select. The test keeps the latest id and
            ' resolves it to its record to learn which item moved.
            AddHandler pane.ItemMoved, Sub(ByRef sender As XCTUserControl, ByRef dataSource As Object, nodeToSelectId As Integer) movedId = nodeToSelectId

            ' D2 onto its sibling D1: the two change places under View1.
            DropTreeNode(pane, "D2", "D1")
            ' After the first drop, the node to select is D2, the dragged node.
            Dim moved As New List(Of String) From {Record(tree, tree.FindNodeByID(movedId)).Name}
            ' D4 of View2 onto D1 of View1: Sheet1 is split into runs of views so D4 comes before D1.
            DropTreeNode(pane, "D4", "D1")
            moved.Add(Record(tree, tree.FindNodeByID(movedId)).Name)

            Dim sheet1 As TreeListNode = tree.Nodes(0)
            ' After both drops Sheet1 holds View1 (with D2), View2 (with D4), View1 again (with
            ' D1) and Note1. The same view appears twice because D4 now sits between D2 and D1.
            Assert.Equal({"View1", "View2", "View1", "Note1"}, sheet1.Nodes.Cast(Of TreeListNode)().Select(Function(n) Record(tree, n).Name))
            Assert.Equal({"D2", "D4", "D1"}, sheet1.Nodes.Cast(Of TreeListNode)().Take(3).Select(Function(n) Record(tree, n.Nodes(0)).Name))
            Assert.Equal({"D2", "D4"}, moved)
            ' The property grid is expected to show D4, 9.9, the item of the last drop.
            Assert.Equal("9.9", CType(pane.PropertyGrid.SelectedObject, ExtDrariViaCharacteristic).ValueString)
        End Using
    End Sub

    <Fact>
    Public Sub SelectedViewFillsTheSideGridAndDraggingItMovesItsBalloons()
        Using form As New Form(), pane As New XCTUserControl()
            ' Both tests of the sheet/view tree switch AutoExtraction on before the drawing is
            ' shown.
            pane.AutoExtraction = True
            Show(form, pane, TwoViewDrawing())
            Dim tree As TreeView = SheetViewTree(pane)
            Dim raised As New List(Of String)
            ' Only the sheet or view name is recorded; the zoom and multi flags are ignored.
            AddHandler pane.DrawingSheetSelected, Sub(ByRef sender As XCTUserControl, ByRef item As String, zoom As Boolean, multi As Boolean) raised.Add("Sheet " & item)
            AddHandler pane.DrawingViewSelected, Sub(ByRef sender As XCTUserControl, ByRef item As String, zoom As Boolean, multi As Boolean) raised.Add("View " & item)
            AddHandler pane.RowMoved, Sub(ByRef state As Boolean) raised.Add("RowMoved")

            ' Selecting a view node fills the side grid with that view's characteristics as a
            ' List. Selecting a sheet node, Sheet2, is expected to leave the side grid with no
            ' data source.
            tree.SelectedNode = tree.Nodes(0).Nodes(0)
            Assert.Equal({"25.4", "12.7"}, CType(pane.treeGridCtrlCharacteristics.DataSource, List(Of ExtDrariViaCharacteristic)).Select(Function(c) c.ValueString))
            tree.SelectedNode = tree.Nodes(1)
            Assert.Null(pane.treeGridCtrlCharacteristics.DataSource)

            ' View2 is dropped onto View1 on the same sheet. The view order flips, and the grid
            ' rows follow it: 8.0 first, then View1's two rows, then Sheet2's 3.2, numbered 1 to 4
            ' again.
            DropView(pane, tree.Nodes(0).Nodes(1), tree.Nodes(0).Nodes(0))

            Assert.Equal({"View2", "View1"}, tree.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal({"8.0", "25.4", "12.7", "3.2"}, Rows(pane).Select(Function(c) c.ValueString))
            Assert.Equal({"1", "2", "3", "4"}, Rows(pane).Select(Function(c) c.BalloonNumber))
            ' Only the first four events are compared. The two node selections gave the sheet and
            ' view events (Sheet1 and View1, then Sheet2), and the drop gave RowMoved.
            Assert.Equal({"Sheet Sheet1", "View View1", "Sheet Sheet2", "RowMoved"}, raised.Take(4))
        End Using
    End Sub

    <Fact>
    Public Sub ViewDropOnAnotherSheetOrOnLockedBalloonsIsRefused()
        Using form As New Form(), pane As New XCTUserControl()
            pane.AutoExtraction = True
            Dim drawing As ExtCADDrawing = TwoViewDrawing()
            Show(form, pane, drawing)
            Dim tree As TreeView = SheetViewTree(pane)
            Dim notified As New List(Of Boolean)
            ' Only the first flag, isReorderingViews, is recorded.
            AddHandler pane.ShowUserNotification, Sub(isReorderingViews As Boolean, isReorderingNotes As Boolean) notified.Add(isReorderingViews)

            ' Detail belongs to Sheet2 and is dropped onto a view of Sheet1.
            DropView(pane, tree.Nodes(1).Nodes(0), tree.Nodes(0).Nodes(0))
            ' The rows of View1 are locked directly on the objects, without calling
            ' UpdateDataControls afterwards.
            Rows(pane).Where(Function(c) c.View = "View1").ToList().ForEach(Sub(c) c.IsBalloonNumberLocked = True)
            DropView(pane, tree.Nodes(0).Nodes(1), tree.Nodes(0).Nodes(0))

            Assert.Equal({"View1", "View2"}, tree.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
            Assert.Equal({"25.4", "12.7", "8.0", "3.2"}, Rows(pane).Select(Function(c) c.ValueString))
            ' Across the two refused drops, exactly one notification is expected, and its
            ' isReorderingViews flag is True.
            Assert.Equal({True}, notified)
        End Using
    End Sub

    ''' <summary>Sheet1 with View1 (two dimensions) and View2 (one), Sheet2 with Detail (one).</summary>
    Private Shared Function TwoViewDrawing() As ExtCADDrawing
        Dim drawing As New ExtCADDrawing(Nothing, "part", "doc")
        Dim sheet1 As New ExtSheet(drawing, "Sheet1", "s1", 0)
        Dim view1 As New ExtView(sheet1, "View1", "v1", 0)
        AddCharacteristic(New ExtDimension(New ExtCADAnnotation(view1, "D1", "a1", ExtAttributeType_e.Dimension), "D1", "c1"), "25.4")
        AddCharacteristic(New ExtDimension(New ExtCADAnnotation(view1, "D2", "a2", ExtAttributeType_e.Dimension), "D2", "c2"), "12.7")
        Dim view2 As New ExtView(sheet1, "View2", "v2", 1)
        AddCharacteristic(New ExtDimension(New ExtCADAnnotation(view2, "D3", "a3", ExtAttributeType_e.Dimension), "D3", "c3"), "8.0")
        Dim detail As New ExtView(New ExtSheet(drawing, "Sheet2", "s2", 1), "Detail", "v3", 0)
        AddCharacteristic(New ExtDimension(New ExtCADAnnotation(detail, "D4", "a4", ExtAttributeType_e.Dimension), "D4", "c4"), "3.2")
        Return drawing
    End Function

    ''' <summary>Hands the drawing to the pane on a shown form as the host does.</summary>
    Private Shared Sub Show(ByVal form As Form, ByVal pane As XCTUserControl, ByVal drawing As ExtCADDrawing)
        ' The form gets a fixed size and the pane fills it, so the node bounds the drop helpers
        ' aim at lie within the shown control.
        form.Size = New Drawing.Size(1200, 700)
        pane.Dock = DockStyle.Fill
        form.Controls.Add(pane)
        form.Show()
        pane.DataSource = drawing
        ' The feature tree is bound to the same drawing separately from DataSource. It is then
        ' expanded so nested nodes exist and have bounds.
        pane.TreeList.DataSource = drawing
        pane.TreeList.ExpandAll()
        pane.UpdateDataControls(False)
    End Sub

    Private Shared Function Rows(ByVal pane As XCTUserControl) As List(Of ExtDrariViaCharacteristic)
        Dim view = pane.gridViewCharacteristics
        Return Enumerable.Range(0, view.RowCount).Select(Function(i) CType(view.GetRow(i), ExtDrariViaCharacteristic)).ToList()
    End Function

    Private Shared Function Record(ByVal tree As TreeList, ByVal node As TreeListNode) As ExtCADObject
        ' GetDataRecordByNode returns the object bound to the node; it is cast to ExtCADObject so
        ' its Name can be read.
        Return CType(tree.GetDataRecordByNode(node), ExtCADObject)
    End Function

    Private Shared Function CallPrivate(ByVal pane As XCTUserControl, ByVal name As String, ParamArray args() As Object) As Object
        ' Only non-public instance methods are looked up. Invoke returns the method's result, or
        ' Nothing for a Sub.
        Return GetType(XCTUserControl).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pane, args)
    End Function

    ''' <summary>Drops the feature-tree node named dragged on the one named target, as the mouse would.</summary>
    Private Shared Sub DropTreeNode(ByVal pane As XCTUserControl, ByVal dragged As String, ByVal target As String)
        Dim tree As TreeList = pane.TreeList
        ' Nodes are looked up by the value of their Name field, so the names used by the tests are
        ' distinct within the tree.
        Dim dragNode As TreeListNode = tree.FindNodeByFieldValue(ExtCADObject.Name_Field, dragged)
        Dim targetNode As TreeListNode = tree.FindNodeByFieldValue(ExtCADObject.Name_Field, target)
        ' The dragged node is focused first, as it is when a mouse drag begins on it.
        tree.FocusedNode = dragNode
        ' The point lies 2 pixels inside the target's top-left corner and is converted to screen
        ' coordinates, as drop events carry them.
        Dim pt As Drawing.Point = tree.PointToScreen(New Drawing.Point(targetNode.Bounds.X + 2, targetNode.Bounds.Y + 2))
        ' The node is packed under the full type name of TreeListNode, the format of a dragged
        ' tree node.
        Dim data As New DataObject(GetType(TreeListNode).FullName, dragNode)
        CallPrivate(pane, "treeList1_DragDrop", tree, New DragEventArgs(data, 0, pt.X, pt.Y, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    Private Shared Function SheetViewTree(ByVal pane As XCTUserControl) As TreeView
        ' The sheet/view tree sits on the second tab page. The page is selected and the tree
        ' expanded so the tree's nodes have bounds to drop on.
        pane.XtraTabControl1.SelectedTabPage = pane.XtraTabPage2
        pane.TreeView1.ExpandAll()
        Return pane.TreeView1
    End Function

    ''' <summary>Drops a node of the sheet/view tree on another, as the mouse would.</summary>
    Private Shared Sub DropView(ByVal pane As XCTUserControl, ByVal dragged As TreeNode, ByVal target As TreeNode)
        Dim tree As TreeView = pane.TreeView1
        Dim pt As Drawing.Point = tree.PointToScreen(New Drawing.Point(target.Bounds.X + 2, target.Bounds.Y + 2))
        ' DataObject(dragged) stores the TreeNode under its own type's format.
        CallPrivate(pane, "TreeView1_DragDrop", tree, New DragEventArgs(New DataObject(dragged), 0, pt.X, pt.Y, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

End Class
