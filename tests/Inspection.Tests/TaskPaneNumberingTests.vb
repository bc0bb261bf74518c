Imports Inspection

''' <summary>
''' Balloon numbering, locked and retired numbers, quantity split and merge, and grouping in the
''' task pane, through the control's own code and its grid menu.
''' </summary>
Public Class TaskPaneNumberingTests

    Private Shared Sub Show(ByVal form As Form, ByVal pane As XCTUserControl, ByVal drawing As ExtCADDrawing)
        form.Controls.Add(pane)
        form.Show()
        ' Unlike the drag tests' Show, this one binds only the grid and leaves the feature tree
        ' unbound.
        pane.DataSource = drawing
        pane.UpdateDataControls(False)
    End Sub

    Private Shared Function Rows(ByVal pane As XCTUserControl) As List(Of ExtDrariViaCharacteristic)
        Dim view = pane.gridViewCharacteristics
        Return Enumerable.Range(0, view.RowCount).Select(Function(i) CType(view.GetRow(i), ExtDrariViaCharacteristic)).ToList()
    End Function

    Private Shared Function Numbers(ByVal pane As XCTUserControl) As String()
        ' AttributeNumber is the bare number; BalloonNumber is where the prefixes and shared
        ' balloons appear.
        Return Rows(pane).Select(Function(c) c.AttributeNumber).ToArray()
    End Function

    Private Shared Sub SelectRows(ByVal pane As XCTUserControl, ParamArray rowHandles() As Integer)
        Dim view = pane.gridViewCharacteristics
        view.ClearSelection()
        ' The first handle becomes the focused row, the row whose state the menu setup reads.
        view.FocusedRowHandle = rowHandles(0)
        For Each rowHandle As Integer In rowHandles
            view.SelectRow(rowHandle)
        Next
    End Sub

    ''' <summary>
    ''' A right click on a row, as the user opens the grid menu: the pane sets its items for the
    ''' selected rows.
    ''' </summary>
    Private Shared Sub RightClick(ByVal pane As XCTUserControl, ByVal rowHandle As Integer)
        Dim grid = pane.gridCtrlCharacteristics
        ' The cell rectangle of column 0 in the row is used to build a right-button mouse-up 2
        ' pixels inside it. OnMouseUp is protected, so it is invoked through reflection.
        Dim cell As System.Drawing.Rectangle = grid.GetCellDisplayRectangle(0, rowHandle, False)
        Dim onMouseUp = GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        onMouseUp.Invoke(grid, {New MouseEventArgs(MouseButtons.Right, 1, cell.X + 2, cell.Y + 2, 0)})
        ' The menu opened by the click is closed at once; its items keep the state set for the
        ' selected rows.
        pane.GridViewMenuStrip.Close()
    End Sub

    ''' <summary>Selects the rows, opens the menu on the first and clicks the item it offers.</summary>
    Private Shared Sub MenuClick(ByVal pane As XCTUserControl, ByVal item As ToolStripItem, ParamArray rowHandles() As Integer)
        SelectRows(pane, rowHandles)
        RightClick(pane, rowHandles(0))
        ' An item is offered only when it is both Available and Enabled. The failure message names
        ' the item.
        Assert.True(item.Available AndAlso item.Enabled, item.Name & " is not offered")
        Assert.Empty(MessageBoxAnswerer.Answer(Sub() item.PerformClick()))
    End Sub

    ''' <summary>The number cell's back colour, as the pane styles it for the row.</summary>
    Private Shared Function NumberBackColor(ByVal pane As XCTUserControl, ByVal rowHandle As Integer) As System.Drawing.Color
        Dim backColor As System.Drawing.Color
        ' The handler keeps the back colour only for the requested row. Reading the number cell's
        ' FormattedValue makes the grid style that cell and raise RowCellStyle, and the handler is
        ' removed again afterwards.
        Dim handler = Sub(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) If e.RowHandle = rowHandle Then backColor = e.Appearance.BackColor
        AddHandler pane.gridViewCharacteristics.RowCellStyle, handler
        Dim unused = pane.gridCtrlCharacteristics.Rows(rowHandle).Cells("gridColCharNo").FormattedValue
        RemoveHandler pane.gridViewCharacteristics.RowCellStyle, handler
        Return backColor
    End Function

    <Fact>
    Public Sub NumbersStartAtTheStartNumberWithPrefixOrKeyPrefix()
        Using form As New Form(), pane As New XCTUserControl()
            Dim drawing = NewDrawing()
            ' From the start number 10, rows are numbered 10 to 13. The key row 1 gets KeyPrefix
            ' (K-11), and the others get Prefix (P-10, P-12, P-13).
            pane.StartNumber = 10
            pane.Prefix = "P-"
            pane.KeyPrefix = "K-"
            Show(form, pane, drawing)
            ' Key is set after the first display, so the second UpdateDataControls is needed to
            ' apply it.
            Rows(pane)(1).Key = True

            pane.UpdateDataControls(False)

            Assert.Equal({"10", "11", "12", "13"}, Numbers(pane))
            Assert.Equal({"P-10", "K-11", "P-12", "P-13"}, Rows(pane).Select(Function(c) c.BalloonNumber))
        End Using
    End Sub

    <Fact>
    Public Sub GroupMembersShareTheirBaseNumberAsNDotKAndASharedBalloonShowsTheBase()
        Using form As New Form(), pane As New XCTUserControl()
            Show(form, pane, NewDrawing())
            Dim chars = Rows(pane)
            Dim members As New ComponentModel.BindingList(Of ExtDrariViaCharacteristic)({chars(0), chars(1)})

            ' Without a shared balloon the two members take base 1 as 1.1 and 1.2, and the other
            ' rows go on with 2 and 3.
            ExtDrariViaCharacteristic.Group(members, False)
            pane.UpdateDataControls(False)
            Assert.Equal({"1.1", "1.2", "2", "3"}, Numbers(pane))
            Assert.Equal({"1.1", "1.2", "2", "3"}, chars.Select(Function(c) c.BalloonNumber))

            ' With a shared balloon the attribute numbers stay 1.1 and 1.2, but both balloons show
            ' the base, 1.
            ExtDrariViaCharacteristic.Group(members, True)
            pane.UpdateDataControls(False)
            Assert.Equal({"1.1", "1.2", "2", "3"}, Numbers(pane))
            Assert.Equal({"1", "1", "2", "3"}, chars.Select(Function(c) c.BalloonNumber))
        End Using
    End Sub

    <Fact>
    Public Sub EachSheetStartsAtItsOwnNumberOrContinuesFromTheSheetBefore()
        Using form As New Form(), pane As New XCTUserControl()
            ' With CreateBalloonForAllSheets off, each sheet's entry applies. A start of 0 is
            ' expected to continue from the sheet before: first Sheet1 gives 1, 2, 3 and Sheet2
            ' starts at 20; then Sheet1 starts at 5 and Sheet2 goes on with 8.
            pane.CreateBalloonForAllSheets = False
            pane.SheetNamesStartNumberList = New List(Of KeyValuePair(Of String, Integer)) From {
                New KeyValuePair(Of String, Integer)("Sheet1", 0), New KeyValuePair(Of String, Integer)("Sheet2", 20)}
            Show(form, pane, NewDrawing())
            Assert.Equal({"1", "2", "3", "20"}, Numbers(pane))

            pane.SheetNamesStartNumberList = New List(Of KeyValuePair(Of String, Integer)) From {
                New KeyValuePair(Of String, Integer)("Sheet1", 5), New KeyValuePair(Of String, Integer)("Sheet2", 0)}
            pane.UpdateDataControls(False)
            Assert.Equal({"5", "6", "7", "8"}, Numbers(pane))
        End Using
    End Sub

    <Fact>
    Public Sub RetiredNumbersAreSkippedOnlyWhileBalloonsAreLocked()
        Using form As New Form(), pane As New XCTUserControl()
            Show(form, pane, NewDrawing())
            pane.RetiredNumbers.Add(2)
            ' While balloons are unlocked the retired numbers have no effect. Locked, the expected
            ' numbers skip both 2 and 3: 1, 4, 5, 6.
            pane.RetiredNumbers.Add(3.1)

            pane.UpdateDataControls(False)
            Assert.Equal({"1", "2", "3", "4"}, Numbers(pane))

            pane.LockBalloons = True
            pane.UpdateDataControls(True)
            Assert.Equal({"1", "4", "5", "6"}, Numbers(pane))
        End Using
    End Sub

    <Fact>
    Public Sub DeselectingARowRetiresItsNumberWhileBalloonsAreLockedAndSelectingUnretiresIt()
        Using form As New Form(), pane As New XCTUserControl()
            Dim events As New List(Of String)
            AddHandler pane.ItemNumberRetired, Sub(ByRef sender As XCTUserControl, number As Double) events.Add("retired " & number)
            AddHandler pane.ItemNumberUnRetired, Sub(ByRef sender As XCTUserControl, number As Double) events.Add("unretired " & number)
            pane.LockBalloons = True
            Show(form, pane, NewDrawing())
            ' Row 2, DEBURR with number 3, is locked before any row is deselected.
            MenuClick(pane, pane.contextMenuItemLockBalloonNumber, 2)

            ' Deselecting row 1 while balloons are locked retires its number 2, and the other rows
            ' keep 3 and 4. Its number cell is expected to turn LightGray.
            MenuClick(pane, pane.contextMenuItemSelectExtraction, 1)
            Assert.Equal({"1", "", "3", "4"}, Numbers(pane))
            Assert.True(Rows(pane)(2).IsBalloonNumberLocked)
            Assert.Equal(System.Drawing.Color.LightGray, NumberBackColor(pane, 1))

            ' Selecting the row again unretires 2 and gives the number back to it.
            MenuClick(pane, pane.contextMenuItemSelectExtraction, 1)
            Assert.Equal({"1", "2", "3", "4"}, Numbers(pane))
            Assert.Equal({"retired 2", "unretired 2"}, events)
        End Using
    End Sub

    <Fact>
    Public Sub UnlockedBalloonsRenumberAroundALockedRowAndRetireNothing()
        Using form As New Form(), pane As New XCTUserControl()
            Dim retired As New List(Of Double)
            AddHandler pane.ItemNumberRetired, Sub(ByRef sender As XCTUserControl, number As Double) retired.Add(number)
            Show(form, pane, NewDrawing())
            MenuClick(pane, pane.contextMenuItemLockBalloonNumber, 2)

            ' Balloons are not locked here, so deselecting row 0 renumbers the rest and raises no
            ' retirement.
            MenuClick(pane, pane.contextMenuItemSelectExtraction, 0)

            ' The locked DEBURR keeps 3; 8.0, numbered 3 after it, moves in front of it as 2.
            Assert.Equal({"25.4", "12.7", "8.0", "DEBURR"}, Rows(pane).Select(Function(c) c.ValueString))
            Assert.Equal({"", "1", "2", "3"}, Numbers(pane))
            Assert.Empty(retired)
        End Using
    End Sub

    <Fact>
    Public Sub SplitByQuantityGivesNumberedCopiesAndMergeBringsThemBack()
        Using form As New Form(), pane As New XCTUserControl()
            Dim drawing = NewDrawing()
            ' The host's reply to RowsChanged is copied: MoveItem with the drawing and the active
            ' node id. The split and merge tests all wire it.
            AddHandler pane.RowsChanged, Sub(ByRef sender As XCTUserControl, activeNodeId As Integer) sender.MoveItem(drawing, activeNodeId)
            Show(form, pane, drawing)
            ' A quantity of 4 on row 1 is split into 2.1 to 2.4, and the rows after it become 3
            ' and 4.
            Rows(pane)(1).AttributeOccurrences = 4

            MenuClick(pane, pane.contextMenuItemQtySplit, 1)
            Assert.Equal({"1", "2.1", "2.2", "2.3", "2.4", "3", "4"}, Numbers(pane))

            ' All four copies are selected, and the merge gives back one row numbered 2 with a
            ' quantity of 4.
            MenuClick(pane, pane.contextMenuItemQtyMerge, 1, 2, 3, 4)
            Assert.Equal({"1", "2", "3", "4"}, Numbers(pane))
            Assert.Equal(4, Rows(pane)(1).AttributeOccurrences)

            ' The model's merge with an empty list merges every child.
            MenuClick(pane, pane.contextMenuItemQtySplit, 1)
            Dim annotation As ExtCADAnnotation = Rows(pane)(1).Parent
            ' After the split above, an empty list passed to MergeChildren merges all four copies
            ' into one child with quantity 4.
            annotation.MergeChildren(New List(Of ExtDrariViaCharacteristic))
            Assert.Equal({4}, annotation.Children.Cast(Of ExtDrariViaCharacteristic)().Select(Function(c) c.AttributeOccurrences))

            ' Copies after a last child with a one-part number go on from it as from "3.1".
            Dim second As New ExtDimension(annotation, "D2b", "c2b") With {.AttributeNumber = "3"}
            annotation.AddChild(second)
            ' Two copies of the first child follow a last child numbered "3". As the existing
            ' comment says, they are numbered 3.2 and 3.3.
            annotation.CopyChild(annotation.Children(0), 2, "")
            Assert.Equal({"2", "3", "3.2", "3.3"}, annotation.Children.Cast(Of ExtDrariViaCharacteristic)().Select(Function(c) c.AttributeNumber))
        End Using
    End Sub

    <Fact>
    Public Sub SplitSelectsTheSplitRowAndShowsItInThePropertyGrid()
        Using form As New Form(), pane As New XCTUserControl()
            Dim drawing = NewDrawing()
            AddHandler pane.RowsChanged, Sub(ByRef sender As XCTUserControl, activeNodeId As Integer) sender.MoveItem(drawing, activeNodeId)
            Show(form, pane, drawing)
            ' Row 3, 8.0, gets a quantity of 2. After the split, focus stays on row 3, and the
            ' property grid shows the object now at that row.
            Rows(pane)(3).AttributeOccurrences = 2

            MenuClick(pane, pane.contextMenuItemQtySplit, 3)

            Assert.Equal(3, pane.gridViewCharacteristics.FocusedRowHandle)
            Assert.Same(Rows(pane)(3), pane.PropertyGrid.SelectedObject)
        End Using
    End Sub

    <Fact>
    Public Sub SplitAfterADragKeepsTheDraggedOrder()
        Using form As New Form(), pane As New XCTUserControl()
            Dim drawing = NewDrawing()
            AddHandler pane.RowsChanged, Sub(ByRef sender As XCTUserControl, activeNodeId As Integer) sender.MoveItem(drawing, activeNodeId)
            ' The host takes the document back when a row moved, as the example host does.
            AddHandler pane.RowMoved, Sub(ByRef state As Boolean) drawing = CType(pane.DataSource, ExtCADDrawing)
            Show(form, pane, drawing)
            Rows(pane)(1).AttributeOccurrences = 2
            pane.SelectItem(3)
            ' Row 3, 8.0, is moved to the top, giving 8.0, 25.4, 12.7, DEBURR. The split of row 2,
            ' 12.7 with a quantity of 2, is then expected to number 3.1 and 3.2 in that dragged
            ' order.
            GetType(XCTUserControl).GetMethod("MoveRow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pane, {3, 0})

            MenuClick(pane, pane.contextMenuItemQtySplit, 2)

            Assert.Equal({"8.0", "25.4", "12.7", "12.7", "DEBURR"}, Rows(pane).Select(Function(c) c.ValueString))
            Assert.Equal({"1", "2", "3.1", "3.2", "4"}, Numbers(pane))
        End Using
    End Sub

    <Fact>
    Public Sub SplitIsOfferedForAQuantityAboveOneAndMergeOnlyForAWholeUnlockedSplit()
        Using form As New Form(), pane As New XCTUserControl()
            Dim drawing = NewDrawing()
            AddHandler pane.RowsChanged, Sub(ByRef sender As XCTUserControl, activeNodeId As Integer) sender.MoveItem(drawing, activeNodeId)
            Show(form, pane, drawing)
            Rows(pane)(1).AttributeOccurrences = 3

            ' Row 0 has a quantity of 1, so no split is offered. Row 1 then splits into three
            ' copies, which fill rows 1 to 3.
            SelectRows(pane, 0)
            RightClick(pane, 0)
            Assert.False(pane.contextMenuItemQtySplit.Available)
            MenuClick(pane, pane.contextMenuItemQtySplit, 1)

            SelectRows(pane, 1)
            RightClick(pane, 1)
            ' A copy on its own can't be split again. Merge is enabled only when all three copies
            ' are selected, and no longer once one copy is locked.
            Assert.False(pane.contextMenuItemQtySplit.Available)
            SelectRows(pane, 1, 2)
            RightClick(pane, 1)
            Assert.False(pane.contextMenuItemQtyMerge.Enabled)
            SelectRows(pane, 1, 2, 3)
            RightClick(pane, 1)
            Assert.True(pane.contextMenuItemQtyMerge.Enabled)

            MenuClick(pane, pane.contextMenuItemLockBalloonNumber, 2)
            SelectRows(pane, 1, 2, 3)
            RightClick(pane, 1)
            Assert.False(pane.contextMenuItemQtyMerge.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub GroupUngroupAndGroupWithASharedBalloonFromTheMenu()
        Using form As New Form(), pane As New XCTUserControl()
            Show(form, pane, NewDrawing())

            ' Grouping rows 0 and 1 gives 1.1 and 1.2, and ungrouping brings back 1 to 4. With a
            ' shared balloon the numbers are grouped again, and both balloons show 1.
            MenuClick(pane, pane.contextMenuItemGroup, 0, 1)
            Assert.Equal({"1.1", "1.2", "2", "3"}, Numbers(pane))

            MenuClick(pane, pane.contextMenuItemUngroup, 0, 1)
            Assert.Equal({"1", "2", "3", "4"}, Numbers(pane))

            MenuClick(pane, pane.contextMenuGroupItemWithSharedBalloon, 0, 1)
            Assert.Equal({"1.1", "1.2", "2", "3"}, Numbers(pane))
            Assert.Equal({"1", "1", "2", "3"}, Rows(pane).Select(Function(c) c.BalloonNumber))
        End Using
    End Sub

    <Fact>
    Public Sub GroupingTakesAdjacentFreeRowsAndWhileLockedRetiresAllButTheFirstNumber()
        Using form As New Form(), pane As New XCTUserControl()
            Dim retired As New List(Of Double)
            AddHandler pane.ItemNumberRetired, Sub(ByRef sender As XCTUserControl, number As Double) retired.Add(number)
            Show(form, pane, NewDrawing())

            ' Rows 0 and 2 are not next to each other, so grouping is disabled. Rows 0 and 1 with
            ' row 1 locked can't be grouped either, so row 1 is unlocked again.
            SelectRows(pane, 0, 2)
            RightClick(pane, 0)
            Assert.False(pane.contextMenuItemGroup.Enabled)
            MenuClick(pane, pane.contextMenuItemLockBalloonNumber, 1)
            SelectRows(pane, 0, 1)
            RightClick(pane, 0)
            Assert.False(pane.contextMenuItemGroup.Enabled)
            MenuClick(pane, pane.contextMenuItemUnLockBalloonNumber, 1)

            pane.LockBalloons = True
            ' While balloons are locked, grouping rows 0 and 1 retires only the second member's
            ' number, 2, and the later rows keep 3 and 4.
            MenuClick(pane, pane.contextMenuItemGroup, 0, 1)
            Assert.Equal({"1.1", "1.2", "3", "4"}, Numbers(pane))
            Assert.Equal({2.0}, retired)

            SelectRows(pane, 0, 1, 2)
            RightClick(pane, 0)
            ' A selection that mixes the group with a free row offers neither group nor ungroup.
            Assert.False(pane.contextMenuItemGroup.Enabled)
            Assert.False(pane.contextMenuItemUngroup.Enabled)
        End Using
    End Sub

End Class
