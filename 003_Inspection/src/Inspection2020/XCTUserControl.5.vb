' Part of XCTUserControl that governs editing of characteristics and their annotations: it decides
' which tree drags may drop, splits notes and quantities, merges rows, groups and ungroups
' characteristics, and keeps the list of retired balloon numbers. Most handlers follow one
' pattern. They lower SetGlobalUpdateFlag, change the model, refresh through EndDataUpdate or
' UpdateUI, then raise the flag again. The grouping handlers then raise
' UpdateSelectedCharactersticsBalloon to renumber balloons. Shared state is
' mDataSource.GroupGUIDs, which tracks live groups, and mRetiredNumbers, which feeds
' GetNextAvailableNumber and is filled when grouping with LockBalloons on.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraGrid
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls

Namespace Inspection2020
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl



#Region "Drag and Drop"
    ''' <summary>
    ''' Decides the drag effect from the node under the current mouse position. The checks are
    ''' ordered and the first match wins, so moving a rule changes which drops are allowed. Any drag
    ''' between siblings is allowed before the level rules are reached. Only annotations may cross
    ''' levels.
    ''' </summary>
    Private Function GetDragDropEffect(tl As TreeList, dragNode As TreeListNode) As DragDropEffects

        Dim pt As System.Drawing.Point = tl.PointToClient(MousePosition)
        Dim dropNode As TreeListNode = tl.CalcHitInfo(pt).Node

        ' Both data records are fetched before the null test, so the drag object's type flags are
        ' known when the rules below run.
        Dim dragObj As ExtCADObject = DirectCast(mTreeList.GetDataRecordByNode(dragNode), ExtCADObject)
        Dim isDragObjAnnotation As Boolean = (TypeOf dragObj Is ExtCADAnnotation)
        Dim isDragObjChar As Boolean = (TypeOf dragObj Is ExtDrariViaCharacteristic)

        Dim dropObj As ExtCADObject = DirectCast(mTreeList.GetDataRecordByNode(dropNode), ExtCADObject)

        If ((dragNode IsNot Nothing AndAlso dropNode IsNot Nothing)) Then

            '
            'Don't drop on same node
            '
            If LockBalloons AndAlso dragObj.State = ExtCADObjectState.NotSelected Then
                ' With balloons locked, an object in the NotSelected state cannot be dragged at
                ' all, whatever the drop target.
                Return DragDropEffects.None

            ElseIf dragNode Is dropNode Then
                Return DragDropEffects.None

                'Don't drop children in middle of group - above or below band grouping
            ElseIf isDragObjChar AndAlso dragObj.Parent.Children.Count > 1 AndAlso dragNode.ParentNode IsNot dropNode.ParentNode Then
                ' A characteristic that shares its parent with other characteristics must stay
                ' under the same parent node. This keeps a split group together.
                Return DragDropEffects.None

            ElseIf dragNode.ParentNode Is dropNode.ParentNode Then


                ' Indexes are positions inside the shared parent. They are compared only to detect
                ' a drop that would leave the node where it is.
                Dim dragIndex As Integer = mTreeList.GetNodeIndex(dragNode)
                Dim dropIndex As Integer = mTreeList.GetNodeIndex(dropNode)

                'Don't drag to same index
                If dragIndex = dropIndex - 1 Then
                    ' When the drop node sits directly after the dragged node, for example
                    ' dragging index 3 over index 4, the drop counts as no move.
                    Return DragDropEffects.None

                Else
                    Return DragDropEffects.Move
                End If

                'Unless dragging anno, don't drag between node groups (i.e. don't drag import note to character or column note)
            ElseIf (Not isDragObjAnnotation) AndAlso dragNode.Level <> dropNode.Level Then
                Return DragDropEffects.None

            ElseIf isDragObjAnnotation Then
                ' A level-1 annotation may only drop on a node of its own level.
                If dragNode.Level = 1 AndAlso dragNode.Level <> dropNode.Level Then 'don't drag group notes to character notes
                    Return DragDropEffects.None

                ElseIf dragNode.Level = 2 AndAlso TypeOf dropObj Is ExtView Then 'don't drag character notes to view notes
                    Return DragDropEffects.None

                ElseIf dropNode.Level = 0 Then 'don't drop into characteristic group
                    Return DragDropEffects.None

                ElseIf TypeOf dropObj Is ExtDrariViaCharacteristic Then  'neither feature or characteristic notes should move into characteristics
                    Return DragDropEffects.None

                Else
                    Return DragDropEffects.Move
                End If

            Else
                ' Non-annotations reaching here are on the same level but under different parents,
                ' and that move is allowed.
                Return DragDropEffects.Move
            End If

        Else
            ' Dropping outside any node, or with no drag node, gives no effect.
            Return DragDropEffects.None
        End If


    End Function

#End Region

#Region "Split/Merge"
    Private Sub NoteSplitMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemNoteSplit.Click
        Try
            ' The flag stays lowered for the whole operation and the Finally restores it,
            ' including when the dialog is cancelled or an exception is shown.
            RaiseEvent SetGlobalUpdateFlag(False)

            Dim rowHandle As Integer = gridViewCharacteristics.FocusedRowHandle
            If rowHandle >= 0 Then
                ' The focused row is a characteristic, and the note split acts on its parent
                ' annotation, not the row itself.
                Dim selectedItem As ExtCADAnnotation = DirectCast(DirectCast(gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), ExtDrariViaCharacteristic).Parent, ExtCADAnnotation)

                Dim f As ExtNoteExplosionForm
                ' With several children the dialog gets the whole collection. With one child it
                ' gets that single child as an ExtNote.
                If selectedItem.Children.Count > 1 Then
                    f = New ExtNoteExplosionForm(selectedItem.Children, mNoteSplitCriteria)
                Else
                    f = New ExtNoteExplosionForm(DirectCast(selectedItem.Children(0), ExtNote), mNoteSplitCriteria)
                End If

                If (f.ShowDialog() = DialogResult.OK) Then


                    Dim newNotes As ArrayList = f.Notes

                    ' The annotation is only changed when the dialog returns at least one note, so
                    ' an empty result keeps the current children.
                    If newNotes IsNot Nothing AndAlso newNotes.Count > 0 Then

                        'remove existing rows
                        selectedItem.RemoveChildren()
                        ' Old children are removed before the new sub-items are created.
                        ' Characteristics left without a link are then purged from the data source
                        ' before the form is told the rows changed.
                        gridViewCharacteristics.ClearSelection()

                        'Add new rows
                        CreateSubItems(selectedItem, newNotes)

                        mDataSource.RemoveUnlinkCharFromDataSource()
                        'update form
                        RaiseEvent RowsChanged(Me, rowHandle)
                    End If

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            RaiseEvent SetGlobalUpdateFlag(True)
        End Try
    End Sub

    Private Sub QtySplitMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemQtySplit.Click
        Try
            Dim rowHandle As Integer = gridViewCharacteristics.FocusedRowHandle
            If rowHandle >= 0 Then

                Dim selectedItem As ExtDrariViaCharacteristic = DirectCast(gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), ExtDrariViaCharacteristic)
                ' Only characteristics with more than one occurrence are split. Otherwise nothing
                ' happens and no events are raised.
                If selectedItem.AttributeOccurrences > 1 Then

                    ' The Exploded mark is set before CopySubItem runs, so the copy and the
                    ' ItemUpdated handlers see the item as already split.
                    selectedItem.Exploded = True

                    RaiseEvent SetGlobalUpdateFlag(False)
                    Try
                        CopySubItem(selectedItem, rowHandle)
                        RaiseEvent ItemUpdated(Me, selectedItem)
                        RaiseEvent RowsChanged(Me, rowHandle)
                    Finally
                        RaiseEvent SetGlobalUpdateFlag(True)
                    End Try


                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try

    End Sub

    Private Sub QtyMergeMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemQtyMerge.Click
        Try
            'Begin Data Update

            Dim rowHandle As Integer = gridViewCharacteristics.FocusedRowHandle
            ' At least two rows must be selected. The first selected row survives the merge and
            ' the rest are folded into it.
            Dim selectedRows() As Integer = gridViewCharacteristics.GetSelectedRows()

            If selectedRows IsNot Nothing AndAlso selectedRows.Count > 1 Then

                Dim selectedItems As New List(Of ExtDrariViaCharacteristic)
                Dim parentObj As ExtCADAnnotation = Nothing
                Dim groupGUID As String = Nothing
                ' Paired with EndDataUpdate in the Finally below, so both grids leave update mode
                ' after the merge.
                BeginDataUpdate()
                For index As Integer = 0 To selectedRows.Count - 1 'for each selected item

                    'Get selected items
                    Dim row As Integer = selectedRows(index)
                    Dim selectedItem As ExtDrariViaCharacteristic = DirectCast(gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)
                    selectedItems.Add(selectedItem)

                    If index = 0 Then 'if the first row, save parent
                        '
                        'Save parent of first item
                        parentObj = DirectCast(selectedItem.Parent, ExtCADAnnotation)
                        ' Parent and group GUID come only from the first selected item and become
                        ' the target for MergeSubItems.
                        groupGUID = selectedItem.GroupGUID

                    Else

                        'Remove non first items, add their quantities to the first one
                        RaiseEvent ItemDeleted(Me, selectedItem)

                    End If
                Next

                RaiseEvent SetGlobalUpdateFlag(False)
                Try
                    MergeSubItems(parentObj, groupGUID, selectedItems)
                Finally
                    EndDataUpdate()
                    RaiseEvent SetGlobalUpdateFlag(True)
                End Try
                'End Data Update
                gridViewCharacteristics.ClearSelection()
                ' Selection is reset to the originally focused row handle after the grids rebuild.
                gridViewCharacteristics.SelectRow(rowHandle)

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the property grid's update first and the characteristic grid's second. EndDataUpdate
    ''' closes them in reverse order.
    ''' </summary>
    Private Sub BeginDataUpdate()
        mPropGrid.BeginDataUpdate()
        gridViewCharacteristics.BeginDataUpdate()
    End Sub

    Private Sub EndDataUpdate()
        ' After both grids are released, the property grid is refreshed, DataChanged is raised
        ' with "#" and no item, and the data controls are re-enabled according to the current
        ' balloon lock.
        gridViewCharacteristics.EndDataUpdate()
        mPropGrid.EndDataUpdate()
        mPropGrid.Refresh()
        RaiseEvent DataChanged(Me, Nothing, "#")
        UpdateDataControls(mLockBalloons)
    End Sub

    ''' <summary>
    ''' Same notification as EndDataUpdate, for callers that did not open a data update.
    ''' </summary>
    Private Sub UpdateUI()
        RaiseEvent DataChanged(Me, Nothing, "#")
        UpdateDataControls(mLockBalloons)
    End Sub
#End Region

#Region "Group/Ungroup"

    Private Sub GroupMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemGroup.Click
        Try
            Dim selectedRows() As Integer = gridViewCharacteristics.GetSelectedRows()

            ' Grouping needs at least two selected rows. Items are collected in selection order,
            ' and the first becomes the group's lead.
            If selectedRows IsNot Nothing AndAlso selectedRows.Count > 1 Then

                Dim itemList As New BindingList(Of ExtDrariViaCharacteristic)
                For index As Integer = 0 To selectedRows.Count - 1
                    Dim row As Integer = selectedRows(index)
                    'Get selected items
                    Dim componentItem As ExtDrariViaCharacteristic = DirectCast(gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)

                    itemList.Add(componentItem)
                    'When grouping, if exploded, remove explode flag
                    If componentItem.IsMergedCharacterstics Then
                        ' A merged mark is cleared on each item before it joins the group.
                        componentItem.IsMergedCharacterstics = False
                    End If

                    ' With balloons locked, every item after the first saves its current number
                    ' and that number is retired. Only the first item keeps its balloon.
                    If LockBalloons And index > 0 Then
                        componentItem.BackupAttributeNumber = componentItem.AttributeNumber
                        AddToRetiredNumbers(componentItem.BackupAttributeNumber)
                    End If

                Next
                'Begin Data Update
                BeginDataUpdate()
                Try
                    'Group them all together. Return the guid of the group so we can save it.
                    Dim groupGUID As String = ExtDrariViaCharacteristic.Group(itemList, False)
                    ' Group returns the new group's GUID, which is recorded so the data source
                    ' knows the group exists.
                    mDataSource.GroupGUIDs.Add(groupGUID)
                Finally
                    ' The update flag is only lowered around EndDataUpdate, so the refresh that
                    ' follows grouping runs with it off.
                    RaiseEvent SetGlobalUpdateFlag(False)

                    EndDataUpdate()

                    RaiseEvent SetGlobalUpdateFlag(True)
                End Try

                'Bulk update balloons of selected characteristics
                Dim autoBalloonFlag As Boolean = True
                ' The flag starts True and the value after raising GetAutoBalloonFlag decides
                ' whether balloons are refreshed.
                RaiseEvent GetAutoBalloonFlag(autoBalloonFlag)
                If autoBalloonFlag Then
                    If Not LockBalloons Then
                        Dim maxRowIndex As Integer = selectedRows.Max()
                        'result of getcharlist returned in itemlist
                        GetCharacteristicsList(itemList, maxRowIndex, gridViewCharacteristics.RowCount - 1)
                    End If
                    If itemList.Count > 0 Then
                        RaiseEvent UpdateSelectedCharactersticsBalloon(Me, itemList)
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub

    Private Sub GroupWithSharedBalloonMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuGroupItemWithSharedBalloon.Click
        Try

            Dim selectedRows() As Integer = gridViewCharacteristics.GetSelectedRows()

            If selectedRows IsNot Nothing AndAlso selectedRows.Count > 1 Then
                Dim balloonDoneParents As New List(Of ExtCADAnnotation)
                Dim itemList As New BindingList(Of ExtDrariViaCharacteristic)
                For index As Integer = 0 To selectedRows.Count - 1
                    Dim row As Integer = selectedRows(index)
                    'Get selected items
                    Dim characteristic As ExtDrariViaCharacteristic = DirectCast(gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)
                    Dim parent As ExtCADAnnotation = DirectCast(characteristic.Parent, ExtCADAnnotation)
                    ' Only the first characteristic met from each parent annotation gets balloon
                    ' index 1. Later ones from the same parent get -1. For parents A, A, B the
                    ' indexes are 1, -1, 1.
                    Dim uniqueParent As Boolean = Not balloonDoneParents.Contains(parent)
                    If uniqueParent Then
                        balloonDoneParents.Add(parent)
                    End If
                    characteristic.NewBalloonIndex = If(uniqueParent, 1, -1)

                    'When grouping, if exploded, remove explode flag
                    If characteristic.IsMergedCharacterstics Then
                        characteristic.IsMergedCharacterstics = False
                    End If

                    itemList.Add(characteristic)
                    If LockBalloons And index > 0 Then
                        characteristic.BackupAttributeNumber = characteristic.AttributeNumber
                        AddToRetiredNumbers(characteristic.BackupAttributeNumber)
                    End If
                Next

                'Group them all together. Return the guid of the group so we can save it.
                Dim groupGUID As String = ExtDrariViaCharacteristic.Group(itemList, True)
                ' Group is called with True here, unlike the plain group. There is no
                ' BeginDataUpdate, so the grids are refreshed only through UpdateUI.
                mDataSource.GroupGUIDs.Add(groupGUID)

                RaiseEvent SetGlobalUpdateFlag(False)

                UpdateUI()
                RaiseEvent SetGlobalUpdateFlag(True)

                Dim autoBalloonFlag As Boolean = True
                RaiseEvent GetAutoBalloonFlag(autoBalloonFlag)
                If autoBalloonFlag Then
                    If Not LockBalloons Then
                        Dim maxRowIndex As Integer = selectedRows.Max()
                        GetCharacteristicsList(itemList, maxRowIndex, gridViewCharacteristics.RowCount - 1)
                    End If
                    If itemList.Count > 0 Then
                        RaiseEvent UpdateSelectedCharactersticsBalloon(Me, itemList)
                    End If
                End If
                'Bulk update balloons of selected characteristics

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub

    Private Sub UngroupMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemUngroup.Click
        Try
            Dim selectedRows() As Integer = gridViewCharacteristics.GetSelectedRows()

            ' Ungrouping also needs at least two selected rows. Each row gets a new balloon index,
            ' and the index restarts at 1 for every balloon GUID not seen before.
            If selectedRows IsNot Nothing AndAlso selectedRows.Count > 1 Then
                Dim balloonDone As New List(Of String)
                Dim itemList As New BindingList(Of ExtDrariViaCharacteristic)


                Dim balloonIndex As Integer = 1
                For index As Integer = 0 To selectedRows.Count - 1
                    Dim row As Integer = selectedRows(index)
                    'Get selected items
                    Dim characteristic As ExtDrariViaCharacteristic = DirectCast(gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)
                    If Not String.IsNullOrEmpty(characteristic.BalloonGUID) AndAlso Not balloonDone.Contains(characteristic.BalloonGUID) Then
                        'new balloon
                        balloonIndex = 1
                        ' The first row carrying a non-empty, unseen BalloonGUID keeps it. Rows
                        ' that repeat a GUID or have none get their GUID cleared and continue the
                        ' count. GUIDs X, X, empty, Y give indexes 1, 2, 3, 1.
                        balloonDone.Add(characteristic.BalloonGUID)
                    Else
                        characteristic.BalloonGUID = ""
                    End If
                    characteristic.NewBalloonIndex = balloonIndex
                    itemList.Add(characteristic)

                    balloonIndex = balloonIndex + 1
                Next

                'Ungroup them. Return the guid of the group so we can remove it.
                Dim groupGUID As String = ExtDrariViaCharacteristic.UnGroup(itemList)
                ' UnGroup returns the GUID of the group that was dissolved, and that entry is
                ' dropped from the data source's list.
                mDataSource.GroupGUIDs.Remove(groupGUID)

                If mLockBalloons Then

                    gridViewCharacteristics.ClearSelection()
                    ' With balloons locked, every selected row except the first is taken out of
                    ' the table. The removed characteristics are collected in idx0List and
                    ' appended after the last row.
                    Dim rowHandles As List(Of Integer) = selectedRows.ToList
                    rowHandles.RemoveAt(0)
                    Dim idx0List As New List(Of ExtDrariViaCharacteristic)
                    RemoveTableRows(rowHandles.ToArray, idx0List, LockBalloons)


                    AddElementInTable(idx0List, gridViewCharacteristics.RowCount)
                End If


                RaiseEvent SetGlobalUpdateFlag(False)
                UpdateUI()
                RaiseEvent SetGlobalUpdateFlag(True)


                'Bulk update balloons of selected characteristics
                Dim autoBalloonFlag As Boolean = True
                RaiseEvent GetAutoBalloonFlag(autoBalloonFlag)
                If autoBalloonFlag Then
                    If Not LockBalloons Then
                        Dim maxRowIndex As Integer = selectedRows.Max()
                        GetCharacteristicsList(itemList, maxRowIndex, gridViewCharacteristics.RowCount - 1)
                    End If
                    If itemList.Count > 0 Then
                        RaiseEvent UpdateSelectedCharactersticsBalloon(Me, itemList)
                    End If
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub
#End Region

#Region "Retired Numbers"

    Private Sub AddToRetiredNumbers(ByVal balloonNumber As String, ByVal groupGUID As String)
        If groupGUID = "" Then
            ' An ungrouped balloon retires its numeric part immediately.
            AddToRetiredNumbers(GetNumericPartAsString(balloonNumber, True))
        Else


            Try
                ' For a grouped balloon, the number is retired only when the group count lookup
                ' gives exactly 1. Any exception from the lookup is swallowed, leaving the number
                ' unretired.
                If mDataSource.GroupedGUIDCounts(groupGUID) = 1 Then
                    AddToRetiredNumbers(GetNumericPartAsString(balloonNumber, True))
                End If
            Catch ex As Exception
            End Try


        End If
    End Sub

    Private Sub AddToRetiredNumbers(ByVal newRetiredNumber As String)
        ' GetNumericPart signals "no number" with Double.MinValue, and such input is ignored.
        Dim aNum As Double = GetNumericPart(newRetiredNumber, True)
        If aNum <> Double.MinValue Then
            ' CInt rounds the numeric part to the nearest integer, with halves going to the even
            ' value. The integer is only added and announced if not already in the list, so
            ' duplicates raise no second event.
            Dim aRetiredNumber As Integer = CInt(aNum)
            'see if already added.
            If Not mRetiredNumbers.Contains(aRetiredNumber) Then
                mRetiredNumbers.Add(aRetiredNumber)
                RaiseEvent ItemNumberRetired(Me, aRetiredNumber)
            End If
        End If


    End Sub

    Private Sub RemoveRetiredNumber(ByVal oldRetiredNumber As String)
        Dim aNum As Double = GetNumericPart(oldRetiredNumber, True)
        If aNum <> Double.MinValue Then
            Dim aRetiredNumber As Integer = CInt(aNum)
            ' The number is removed from the retired list and ItemNumberUnRetired is raised for
            ' it.
            mRetiredNumbers.Remove(aRetiredNumber)
            RaiseEvent ItemNumberUnRetired(Me, aRetiredNumber)
        End If
    End Sub

    ''' <summary>
    ''' Returns the smallest number not below minNumberToReturn that is not retired. A locked,
    ''' unselected annotation instead reuses its own retired number.
    ''' </summary>
    Private Function GetNextAvailableNumber(minNumberToReturn As Integer, ByVal anno As ExtCADAnnotation) As Integer
        Dim newNumberToReturn As Integer = 0

        Dim prevNum As Double = GetNumericPart(anno.GetMajorBalloonNumber(True), True)
        ' With balloons locked, an unselected annotation whose major balloon number is in the
        ' retired list gets that number back unchanged.
        If LockBalloons AndAlso anno.State = ExtCADObjectState.NotSelected AndAlso mRetiredNumbers.Contains(prevNum) Then
            Return CInt(prevNum) ' reuse original number
        End If

        ' The retired list is only consulted when AllChildrenNotInState reports true for the
        ' annotation and NotSelected. Otherwise minNumberToReturn is returned as given.
        If ExtCADObject.AllChildrenNotInState(anno, ExtCADObjectState.NotSelected) Then
            ' The early Exit For expects the retired numbers in ascending order. With retired 3,
            ' 4, 7 and a minimum of 3, the result is 5. With a minimum of 2, the loop stops at 3
            ' and returns 2.
            For Each aNum As Double In mRetiredNumbers
                Dim num As Integer = Math.Floor(aNum)
                If num = minNumberToReturn Then
                    minNumberToReturn += 1
                    newNumberToReturn = minNumberToReturn
                ElseIf num > minNumberToReturn Then
                    Exit For
                End If
            Next
        End If
        ' When no retired number matched, newNumberToReturn is still 0 and is raised to the
        ' minimum.
        If newNumberToReturn < minNumberToReturn Then newNumberToReturn = minNumberToReturn

        Return newNumberToReturn
    End Function

#End Region


End Class
End Namespace
