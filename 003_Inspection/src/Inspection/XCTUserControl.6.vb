' Handles drag-and-drop reordering in the tree list of CAD objects and the context-menu actions on
' the characteristics grid: note splitting, quantity explode and merge, grouping and ungrouping.
' It also keeps the list of retired balloon numbers. BeforeDragNode decides whether a drag may
' start. DragOver and CalcNodeDragImageIndex both ask GetDragDropEffect whether the node under the
' mouse is a valid target, and DragDrop performs the move through MovedItemInternally. The grid
' handlers wrap their changes in SetGlobalUpdateFlag(False) and SetGlobalUpdateFlag(True), and
' mostly call smartReorderBasedOnLockedBalloons afterwards. Retired numbers live in
' mRetiredNumbers, and each change is announced through ItemNumberRetired or ItemNumberUnRetired.
Imports System.ComponentModel
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Namespace Inspection
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

#Region "Member Variables"
#End Region

#Region "Events"
#End Region

#Region "Tree List Event handlers"
    ''' <summary>
    ''' Decides from the focused node whether a drag may start. e.CanDrag is only ever set to False,
    ''' so any case not caught below keeps the control's default.
    ''' </summary>
    Private Sub TreeList_DragObjectStart(sender As Object, e As BeforeDragNodeEventArgs) Handles mTreeList.BeforeDragNode
        Try
            Dim treeNode As TreeListNode = mTreeList.FocusedNode
            If treeNode IsNot Nothing Then
                Dim obj As ExtCADObject = mTreeList.GetDataRecordByNode(treeNode)
                ' The document node is the tree's root object and is never draggable.
                If TypeOf obj Is ExtCADDocument Then
                    e.CanDrag = False
                ElseIf TypeOf obj Is ExtDrariViaCharacteristic Then
                    ' A characteristic is judged by its parent annotation's grouped children.
                    Dim note As ExtCADAnnotation = TryCast(obj.Parent, ExtCADAnnotation)
                    If note IsNot Nothing Then
                        Dim groupedChild As List(Of ArrayList) = note.GetGroupedChildren()
                        If groupedChild IsNot Nothing Then
                            ' Several groups block the drag as soon as any group holds more than
                            ' one child: [[a],[b]] can be dragged, [[a,b],[c]] cannot. A single
                            ' group (the else branch) always blocks, for example [[a,b]].
                            If groupedChild.Count > 1 Then
                                For Each grpItem As ArrayList In groupedChild
                                    If grpItem.Count > 1 Then
                                        e.CanDrag = False
                                        Exit For
                                    End If
                                Next
                            Else
                                e.CanDrag = False
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure is shown to the user, and the drag permission is left as it was at that
            ' point.
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every mouse move during the drag. The dragged node is read from the drag data as a
    ''' TreeListNode, and the target is found from the current mouse position inside
    ''' GetDragDropEffect.
    ''' </summary>
    Private Sub treeList1_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles mTreeList.DragOver
        Dim dragNode As TreeListNode = TryCast(e.Data.GetData(GetType(TreeListNode)), TreeListNode)
        e.Effect = GetDragDropEffect(TryCast(sender, TreeList), dragNode)
    End Sub

    ''' <summary>
    ''' Performs the drop. mInitialized is cleared for the duration of the move and restored in
    ''' Finally even when the move throws.
    ''' </summary>
    Private Sub treeList1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles mTreeList.DragDrop
        Dim tl As TreeList = TryCast(sender, TreeList)
        Try
            ' e.X and e.Y are screen coordinates and must be made client-relative before the hit
            ' test.
            Dim p As Point = tl.PointToClient(New Point(e.X, e.Y))
            Dim dragNode As TreeListNode
            Dim hitNode As TreeListNode
            mInitialized = False
            dragNode = TryCast(e.Data.GetData(GetType(TreeListNode)), TreeListNode)
            hitNode = tl.CalcHitInfo(p).Node

            If MovedItemInternally(dragNode, hitNode) Then
                ' The node focused after MovedItemInternally returns is reported as the new parent
                ' in ItemMoved.
                Dim newParentNode As TreeListNode = mTreeList.FocusedNode

                RaiseEvent ItemMoved(Me, mTreeList.DataSource, newParentNode.Id)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            mInitialized = True
            ' The effect is reset to None in every case once the drop has been processed here.
            e.Effect = DragDropEffects.None
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first, pre-order search of the node tree for the node whose data record has the given
    ''' GUID. A node is checked before its own children, and the first match wins. Returns Nothing
    ''' for a null collection, an empty id, or no match.
    ''' </summary>
    Private Function FindChildNode(ByVal children As TreeListNodes, ByVal childID As String) As Object
        If children IsNot Nothing AndAlso Not String.IsNullOrEmpty(childID) Then
            For Each node As TreeListNode In children
                Dim childObj As ExtCADObject = mTreeList.GetDataRecordByNode(node)
                'Check if this node is the one to be moved
                If childObj IsNot Nothing AndAlso childObj.GUID = childID Then
                    Return node
                Else
                    Dim foundNode As Object = FindChildNode(node.Nodes, childID)
                    If foundNode IsNot Nothing Then
                        Return foundNode
                    End If
                End If
            Next node
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Hides the drag image (index -1) when the current target would be refused, and shows image 1
    ''' otherwise. The focused node is treated as the dragged node.
    ''' </summary>
    Private Sub treeList1_CalcNodeDragImageIndex(ByVal sender As Object, ByVal e As CalcNodeDragImageIndexEventArgs) Handles mTreeList.CalcNodeDragImageIndex
        Dim tl As TreeList = TryCast(sender, TreeList)
        If GetDragDropEffect(tl, tl.FocusedNode) = DragDropEffects.None Then
            e.ImageIndex = -1
        Else
            e.ImageIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Rules are tested in order and the first match decides. The target is the node under the
    ''' current mouse position, and both nodes must exist for anything but None.
    ''' </summary>
    Private Function GetDragDropEffect(ByVal tl As TreeList, ByVal dragNode As TreeListNode) As DragDropEffects
        Dim p As Point = tl.PointToClient(Control.MousePosition)
        Dim hitNode As TreeListNode = tl.CalcHitInfo(p).Node
        Dim dragObj As ExtCADObject = mTreeList.GetDataRecordByNode(dragNode)
        Dim isNote As Boolean = TypeOf dragObj Is ExtCADAnnotation
        Dim isChar As Boolean = TypeOf dragObj Is ExtDrariViaCharacteristic
        Dim hitObj As ExtCADObject = mTreeList.GetDataRecordByNode(hitNode)

        If dragNode IsNot Nothing AndAlso hitNode IsNot Nothing Then
            ' With balloons locked, only objects whose State is not NotSelected may be moved.
            If LockBalloons AndAlso dragObj.State = ExtCADObjectState.NotSelected Then
                Return DragDropEffects.None
            ElseIf dragNode Is hitNode Then
                Return DragDropEffects.None
            ElseIf isChar AndAlso dragObj.Parent.Children.Count > 1 AndAlso Not dragNode.ParentNode Is hitNode.ParentNode Then
                Return DragDropEffects.None
            ElseIf dragNode.ParentNode Is hitNode.ParentNode Then
                ' Within one parent, a node dropped onto its immediate next sibling is refused.
                ' For example, dragging index 2 onto index 3 gives None, while onto index 5 or 1
                ' gives Move.
                Dim currInd As Integer = mTreeList.GetNodeIndex(dragNode)
                Dim hitInd As Integer = mTreeList.GetNodeIndex(hitNode)
                If currInd = hitInd - 1 Then
                    Return DragDropEffects.None
                Else
                    Return DragDropEffects.Move
                End If
            ElseIf Not isNote AndAlso dragNode.Level <> hitNode.Level Then
                Return DragDropEffects.None
            ElseIf isNote Then
                ' Annotation rules: a level-1 note stays on level 1, a level-2 note cannot land on
                ' a view, and no note can drop on a level-0 node or on a characteristic.
                If dragNode.Level = 1 AndAlso dragNode.Level <> hitNode.Level Then
                    Return DragDropEffects.None
                ElseIf dragNode.Level = 2 AndAlso TypeOf hitObj Is ExtView Then
                    Return DragDropEffects.None
                ElseIf hitNode.Level = 0 Then
                    Return DragDropEffects.None
                ElseIf TypeOf hitObj Is ExtDrariViaCharacteristic Then
                    Return DragDropEffects.None
                Else
                    Return DragDropEffects.Move
                End If
            End If
            ' Reached by non-note nodes on the same level under different parents, which are
            ' allowed to move.
            Return DragDropEffects.Move
        End If
        Return DragDropEffects.None
    End Function

#End Region

#Region "Grid Event handlers"

    ''' <summary>
    ''' Opens the explosion dialog for the annotation owning the focused characteristic. Global
    ''' updates are suspended while it runs and re-enabled in Finally.
    ''' </summary>
    Private Sub NoteSplitMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemNoteSplit.Click
        Try
            RaiseEvent SetGlobalUpdateFlag(False)
            Dim focusedRowHandle As Integer = CInt(Me.gridViewCharacteristics.FocusedRowHandle)
            If focusedRowHandle >= 0 Then
                ' The focused row must be a characteristic whose parent is an annotation,
                ' otherwise the cast throws and the error is shown.
                Dim note As ExtCADAnnotation = CType(CType(Me.gridViewCharacteristics.GetRow(Me.gridViewCharacteristics.FocusedRowHandle), ExtDrariViaCharacteristic).Parent, ExtCADAnnotation)
                Dim noteExpForm As ExtNoteExplosionForm
                ' Several children are passed as the whole collection, while a single child is
                ' passed on its own as an ExtNote.
                If note.Children.Count > 1 Then
                    noteExpForm = New ExtNoteExplosionForm(note.Children, mNoteSplitCriteria)
                Else
                    noteExpForm = New ExtNoteExplosionForm(CType(note.Children.Item(0), ExtNote), mNoteSplitCriteria)
                End If
                If noteExpForm.ShowDialog() = DialogResult.OK Then
                    Dim splitedNotes As ArrayList = noteExpForm.Notes
                    ' The children are only replaced when the dialog returns a non-empty list
                    ' whose count differs from the current child count; an equal count is treated
                    ' as no change.
                    If splitedNotes IsNot Nothing AndAlso splitedNotes.Count > 0 AndAlso splitedNotes.Count <> note.Children.Count Then
                        note.RemoveChildren()
                        Me.gridViewCharacteristics.ClearSelection()
                        CreateSubItems(note, splitedNotes)

                        'Remove the note itself, when none of it's children is in the drawing sheet
                        mDataSource.RemoveUnlinkCharFromDataSource()

                        ' Listeners get the row handle that was focused before the split.
                        RaiseEvent RowsChanged(Me, focusedRowHandle)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            RaiseEvent SetGlobalUpdateFlag(True)
        End Try
    End Sub

    ''' <summary>
    ''' Explodes the focused characteristic by its occurrence count, so a value of 3 is exploded and
    ''' a value of 1 leaves everything unchanged.
    ''' </summary>
    Private Sub QtySplitMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemQtySplit.Click
        Try
            'Single grid row explosion
            Dim focusedRowHandle As Integer = CInt(Me.gridViewCharacteristics.FocusedRowHandle)
            If focusedRowHandle >= 0 Then
                ' A focused row that is not a characteristic makes the cast throw
                ' InvalidCastException, which is ignored here so the menu click does nothing.
                Try
                    Dim attOcc As Integer

                    Dim characteristic As ExtDrariViaCharacteristic =
                        CType(Me.gridViewCharacteristics.GetRow(Me.gridViewCharacteristics.FocusedRowHandle), ExtDrariViaCharacteristic)
                    attOcc = characteristic.AttributeOccurrences

                    If attOcc > 1 Then
                        'Must update here the selected char, to at least update the tol chain pc2
                        characteristic.Exploded = True

                        ' Global updates are off only around the copy, reorder and notifications,
                        ' and the inner Finally turns them back on.
                        RaiseEvent SetGlobalUpdateFlag(False)
                        Try
                            CopySubItem(characteristic, focusedRowHandle)

                            smartReorderBasedOnLockedBalloons()

                            RaiseEvent ItemUpdated(Me, characteristic)
                            RaiseEvent RowsChanged(Me, focusedRowHandle)
                        Finally
                            RaiseEvent SetGlobalUpdateFlag(True)
                        End Try
                    End If
                Catch iAx As InvalidCastException
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub

    ''' <summary>
    ''' Merges the selected characteristics into one. The first selected row supplies the parent
    ''' annotation and the group GUID that are kept, and every later row is announced as deleted.
    ''' </summary>
    Private Sub QtyMergeMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemQtyMerge.Click
        Try
            Dim focusedHandlerRow As Integer = gridViewCharacteristics.FocusedRowHandle
            Dim selectedQtyRows As Integer() = gridViewCharacteristics.GetSelectedRows()

            ' Fewer than two selected rows means there is nothing to merge.
            If selectedQtyRows Is Nothing OrElse selectedQtyRows.Count <= 1 Then Exit Sub

            Dim chars As New List(Of ExtDrariViaCharacteristic)

            Dim parent As ExtCADAnnotation = Nothing
            Dim newGroupGUID As String = ""
            ' Grid data updates are batched. The inner Finally ends the batch, and the outer
            ' Finally restores global updates after the reorder has run.
            BeginDataUpdate()
            Dim hcString As String = ""
            Try
            Try

            For ind As Integer = 0 To selectedQtyRows.Count - 1
                Dim rowInd As Integer = selectedQtyRows(ind)

                Dim rowChar As ExtDrariViaCharacteristic = CType(gridViewCharacteristics.GetRow(rowInd), ExtDrariViaCharacteristic)
                chars.Add(rowChar)

                If ind = 0 Then
                    parent = TryCast(rowChar.Parent, ExtCADAnnotation)
                    newGroupGUID = rowChar.GroupGUID
                Else
                    RaiseEvent ItemDeleted(Me, rowChar)
                End If


            Next


            RaiseEvent SetGlobalUpdateFlag(False)
            MergeSubItems(parent, newGroupGUID, chars)
            ' For hole callouts the merged value becomes the concatenation of the distinct value
            ' strings, stored on the first child.
            If parent.Children.Item(0).AttributeType = ExtAttributeType_e.HoleCallout Then
                For Each itch As ExtDrariViaCharacteristic In chars
                    ' The check matches substrings, not whole values: "A", "B", "A" gives "AB",
                    ' and a later "B" is also skipped because "AB" already contains it.
                    If Not hcString.Contains(itch.ValueString) Then
                        hcString = hcString & itch.ValueString
                    End If
                Next
                parent.Children.Item(0).ValueString = hcString
            End If
            Finally
                EndDataUpdate()
            End Try

            smartReorderBasedOnLockedBalloons()

            Finally
                RaiseEvent SetGlobalUpdateFlag(True)
            End Try

            gridViewCharacteristics.ClearSelection()

            ' Selection is reduced to the row handle that was focused before the merge.
            gridViewCharacteristics.SelectRow(focusedHandlerRow)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try

    End Sub


    ''' <summary>
    ''' Starts a batch on both grids. EndDataUpdate closes them in reverse order, so each call must
    ''' be paired with one call to EndDataUpdate.
    ''' </summary>
    Private Sub BeginDataUpdate()
        Me.mPropGrid.BeginDataUpdate()
        Me.gridViewCharacteristics.BeginDataUpdate()
    End Sub

    ''' <summary>
    ''' Closes the batch, refreshes the property grid and then does the same notification and
    ''' control refresh as UpdateUI.
    ''' </summary>
    Private Sub EndDataUpdate()
        Me.gridViewCharacteristics.EndDataUpdate()
        Me.mPropGrid.EndDataUpdate()

        Me.mPropGrid.Refresh()

        RaiseEvent DataChanged(Me, Nothing, "#")

        UpdateDataControls(mLockBalloons, False)
    End Sub

    ''' <summary>
    ''' Raises DataChanged with no object and "#", then refreshes the data controls using the
    ''' current balloon lock state.
    ''' </summary>
    Public Sub UpdateUI()
        RaiseEvent DataChanged(Me, Nothing, "#")
        UpdateDataControls(mLockBalloons, False)
    End Sub

    ''' <summary>
    ''' Groups two or more selected characteristics under a new group GUID, which is recorded in the
    ''' data source.
    ''' </summary>
    Private Sub GroupMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemGroup.Click
        Try
            Dim selectedRows As Integer() = Me.gridViewCharacteristics.GetSelectedRows()

            If selectedRows IsNot Nothing AndAlso selectedRows.Count > 1 Then
                Dim charsToGroup As New BindingList(Of ExtDrariViaCharacteristic)

                For index As Integer = 0 To selectedRows.Count - 1
                    Dim rowHandle As Integer = selectedRows(index)
                    Dim rowChar As ExtDrariViaCharacteristic = CType(gridViewCharacteristics.GetRow(rowHandle), ExtDrariViaCharacteristic)
                    charsToGroup.Add(rowChar)
                    If rowChar.IsMergedCharacterstics Then
                        rowChar.IsMergedCharacterstics = False
                    End If
                    ' With balloons locked the group keeps the first row's number, so every later
                    ' row backs up its number and has it retired.
                    If LockBalloons And index > 0 Then
                        'Before clearing the selected item as it appears is the numbers are sorted that way, we need to save balloon into a retired list and item is currently added to the group
                        'For all items except first one in the group, we will treat their bal as retired
                        rowChar.BackupAttributeNumber = rowChar.AttributeNumber
                        AddToRetiredNumbers(rowChar.BackupAttributeNumber)
                    End If
                Next

                Dim groupGUID As String = ExtDrariViaCharacteristic.Group(charsToGroup, False)
                mDataSource.GroupGUIDs.Add(groupGUID)
                RaiseEvent SetGlobalUpdateFlag(False)
                UpdateDataControls(mLockBalloons, False)

                RaiseEvent SetGlobalUpdateFlag(True)

                'In case autoballooning is "off" mode fix #360 - so the newly added char balloon don't become sick
                smartReorderBasedOnLockedBalloons()

                ' Starts as True and is passed to GetAutoBalloonFlag listeners, so it stays True
                ' unless a listener changes it.
                Dim autoBalloon As Boolean = True
                RaiseEvent GetAutoBalloonFlag(autoBalloon)

                If autoBalloon Then
                    If Not mLockBalloons Then
                        ' Without locked balloons, GetCharacteristicsList gets the list together
                        ' with the range from the highest selected handle to the last row before
                        ' the balloon update is raised.
                        Dim firstSelectedRowHandle As Integer = selectedRows.Max()
                        GetCharacteristicsList(charsToGroup, firstSelectedRowHandle, Me.gridViewCharacteristics.RowCount - 1)
                    End If
                    If charsToGroup.Count > 0 Then
                        RaiseEvent UpdateSelectedCharactersticsBalloon(Me, charsToGroup)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub

    ''' <summary>
    ''' Groups the selected characteristics so that characteristics from the same annotation share
    ''' one balloon.
    ''' </summary>
    Private Sub GroupWithSharedBalloonMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuGroupItemWithSharedBalloon.Click
        Try
            Dim selectedRows As Integer() = Me.gridViewCharacteristics.GetSelectedRows()

            If selectedRows IsNot Nothing AndAlso selectedRows.Count > 1 Then
                Dim selectedCharacteristics As New List(Of ExtCADAnnotation)
                Dim charsToGroup As New BindingList(Of ExtDrariViaCharacteristic)

                For i As Integer = 0 To selectedRows.Count - 1
                    Dim rowHandle As Integer = selectedRows(i)

                    Dim rowChar As ExtDrariViaCharacteristic = CType(gridViewCharacteristics.GetRow(rowHandle), ExtDrariViaCharacteristic)

                    'if balloon is from the same note - we make newBalloonIndex -1 since we want to use same balloon
                    Dim note As ExtCADAnnotation = CType(rowChar.Parent, ExtCADAnnotation)

                    ' The first row seen from each annotation gets NewBalloonIndex 1 and later
                    ' rows from it get -1. For example, rows from notes N1, N1, N2 get 1, -1, 1.
                    If Not selectedCharacteristics.Contains(note) Then
                        selectedCharacteristics.Add(note)
                        rowChar.NewBalloonIndex = 1
                    Else
                        rowChar.NewBalloonIndex = -1
                    End If

                    If rowChar.IsMergedCharacterstics Then
                        rowChar.IsMergedCharacterstics = False
                    End If

                    charsToGroup.Add(rowChar)

                    If LockBalloons And i > 0 Then
                        'Before clearing the selected item as it appears is the numbers are sorted that way, we need to save balloon into a retired list and item is currently added to the group
                        'For all items except first one in the group, we will treat their bal as retired
                        rowChar.BackupAttributeNumber = rowChar.AttributeNumber
                        AddToRetiredNumbers(rowChar.BackupAttributeNumber)
                    End If
                Next


                ' True asks Group for the shared-balloon variant, and the returned GUID is
                ' recorded as in the plain grouping handler.
                Dim groupGUID As String = ExtDrariViaCharacteristic.Group(charsToGroup, True)
                mDataSource.GroupGUIDs.Add(groupGUID)
                RaiseEvent SetGlobalUpdateFlag(False)
                UpdateUI()
                smartReorderBasedOnLockedBalloons()
                RaiseEvent SetGlobalUpdateFlag(True)

                Dim autoBalloon As Boolean = True
                RaiseEvent GetAutoBalloonFlag(autoBalloon)

                If autoBalloon Then
                    If Not mLockBalloons Then
                        Dim firstSelectedRowHandle As Integer = selectedRows.Max()
                        GetCharacteristicsList(charsToGroup, firstSelectedRowHandle, Me.gridViewCharacteristics.RowCount - 1)
                    End If

                    If charsToGroup.Count > 0 Then
                        RaiseEvent UpdateSelectedCharactersticsBalloon(Me, charsToGroup)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub

    ''' <summary>
    ''' Ungroups the selected rows and works out new balloon indexes from each row's balloon GUID.
    ''' </summary>
    Private Sub UngroupMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemUngroup.Click
        Try
            Dim selectedRows As Integer() = Me.gridViewCharacteristics.GetSelectedRows()

            If selectedRows IsNot Nothing AndAlso selectedRows.Count > 1 Then
                Dim ballNumberList As New List(Of String)
                Dim charsToUnGroup As New BindingList(Of ExtDrariViaCharacteristic)

                Dim newBalloonNumber As Integer = 1
                For index As Integer = 0 To selectedRows.Count - 1
                    Dim rowHandle As Integer = selectedRows(index)
                    Dim rowChar As ExtDrariViaCharacteristic = CType(gridViewCharacteristics.GetRow(rowHandle), ExtDrariViaCharacteristic)
                    ' The first row carrying a new, non-empty balloon GUID keeps it and restarts
                    ' numbering at 1, while the rest lose their GUID and take the running index.
                    ' For example, GUIDs g1, g1, empty, g2 give indexes 1, 2, 3, 1, and only the
                    ' first and last keep a GUID.
                    If Not String.IsNullOrEmpty(rowChar.BalloonGUID) AndAlso Not ballNumberList.Contains(rowChar.BalloonGUID) Then
                        newBalloonNumber = 1
                        ballNumberList.Add(rowChar.BalloonGUID)
                    Else
                        rowChar.BalloonGUID = ""
                    End If

                    rowChar.NewBalloonIndex = newBalloonNumber
                    charsToUnGroup.Add(rowChar)

                    newBalloonNumber += 1
                Next

                Dim groupGUID As String = ExtDrariViaCharacteristic.UnGroup(charsToUnGroup)
                ' The GUID returned by UnGroup is dropped from the data source's group list.
                mDataSource.GroupGUIDs.Remove(groupGUID)

                ' With locked balloons, every selected row except the first is removed from the
                ' table. lstCts goes to RemoveTableRows and then to AddElementInTable with the
                ' current row count, so its contents are appended after the last row.
                If mLockBalloons Then
                    Me.gridViewCharacteristics.ClearSelection()
                    Dim listOfRows As List(Of Integer) = selectedRows.ToList
                    listOfRows.RemoveAt(0)
                    Dim lstCts As New List(Of ExtDrariViaCharacteristic)
                    RemoveTableRows(listOfRows.ToArray, lstCts, LockBalloons)
                    AddElementInTable(lstCts, Me.gridViewCharacteristics.RowCount)
                End If

                RaiseEvent SetGlobalUpdateFlag(False)
                UpdateUI()
                smartReorderBasedOnLockedBalloons()
                RaiseEvent SetGlobalUpdateFlag(True)

                Dim autoBalloon As Boolean = True
                RaiseEvent GetAutoBalloonFlag(autoBalloon)

                If autoBalloon Then
                    If Not LockBalloons Then
                        Dim firstSelectedRowHandle As Integer = selectedRows.Max()

                        GetCharacteristicsList(charsToUnGroup, firstSelectedRowHandle, Me.gridViewCharacteristics.RowCount - 1)
                    End If

                    If charsToUnGroup.Count > 0 Then
                        RaiseEvent UpdateSelectedCharactersticsBalloon(Me, charsToUnGroup)
                    End If
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub

#End Region

#Region "Internal Public Functions"
    ''' <summary>
    ''' Retires a balloon's number, using only its numeric part. An ungrouped balloon (empty GUID)
    ''' is always retired. A grouped one is retired only when its group's count is 1, and any
    ''' exception from the count lookup leaves it unretired.
    ''' </summary>
    Private Sub AddToRetiredNumbers(ByVal balloonNumber As String, ByVal groupGUID As String)
        If groupGUID = "" Then
            AddToRetiredNumbers(GetNumericPartAsString(balloonNumber, True))
        Else
            Try
                If mDataSource.GroupedGUIDCounts(groupGUID) = 1 Then
                    AddToRetiredNumbers(GetNumericPartAsString(balloonNumber, True))
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Double.MinValue from GetNumericPart means no number was found, and nothing happens. CInt
    ''' rounds half to even, so 12.5 becomes 12. Numbers already in the list are not added again and
    ''' raise no event.
    ''' </summary>
    Private Sub AddToRetiredNumbers(ByVal newRetiredNumber As String)
        Dim numericBalloon As Double = GetNumericPart(newRetiredNumber, True)
        If numericBalloon <> Double.MinValue Then
            Dim retiredNumberInt As Integer = CInt(numericBalloon)
            If Not mRetiredNumbers.Contains(retiredNumberInt) Then
                mRetiredNumbers.Add(retiredNumberInt)
                RaiseEvent ItemNumberRetired(Me, retiredNumberInt)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ItemNumberUnRetired is raised for every number that parses, whether or not Remove found it
    ''' in the list.
    ''' </summary>
    Private Sub RemoveRetiredNumber(ByVal oldRetiredNumber As String)
        Dim numericBalloon As Double = GetNumericPart(oldRetiredNumber, True)
        If numericBalloon <> Double.MinValue Then
            Dim unRetiredNumberInt As Integer = CInt(numericBalloon)
            mRetiredNumbers.Remove(unRetiredNumberInt)
            RaiseEvent ItemNumberUnRetired(Me, unRetiredNumberInt)
        End If
    End Sub


#End Region

End Class
End Namespace
