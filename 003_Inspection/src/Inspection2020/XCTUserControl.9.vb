' Reorders rows of the characteristics grid by drag and drop and asks the host to refresh balloons
' for the rows that moved. A move first checks the drop target, then takes the selected rows out
' of the bound BindingList in index order and reinserts them as one block at an adjusted target.
' It then refreshes the UI and raises the balloon-update and RowMoved events. Selection checks
' require every grouped characteristic to be selected with its whole group, using the per-group
' counts kept by the data source. The paint handler reads the shared drop-target row handle to
' draw a blue insertion line, and the delegates define the signatures of the events the control
' raises to its host.
Option Strict On
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraTreeList
Imports System.Windows.Forms

Namespace Inspection2020
    Partial Public Class XCTUserControl
        Inherits System.Windows.Forms.UserControl

        Public Enum FieldType
            StringFormat
            NumericFormat
        End Enum

#Region "Events"

        Public Delegate Sub AddCharacteristicEventHandler(ByRef sender As XCTUserControl)
        Public Delegate Sub BalloonDocumentEventHandler(ByRef sender As XCTUserControl, bypassPMPage As Boolean, bypassSyncCheck As Boolean)
        Public Delegate Sub CollapseAllEventEventHandler(ByRef sender As XCTUserControl)
        Public Delegate Sub DataChangedEventHandler(ByRef sender As XCTUserControl, ByRef characteristic As ExtCADObject, field As String)
        Public Delegate Sub ExpandAllEventEventHandler(ByRef sender As XCTUserControl)
        Public Delegate Sub ExportTo3DPDFEventHandler()
        Public Delegate Sub ExportToExcelEventHandler(ByRef sender As XCTUserControl)
        Public Delegate Sub ExportToNetInspectEventHandler(ByRef sender As XCTUserControl)
        Public Delegate Sub ExportToPDFEventHandler()
        Public Delegate Sub ExportToStandAloneEventHandler()
        Public Delegate Sub ExtractEventHandler(ByRef sender As XCTUserControl)
        ''' <summary>
        ''' The handler writes its answer back through the ByRef status, which is how UpdateBalloons
        ''' reads the host's auto-balloon setting.
        ''' </summary>
        Public Delegate Sub GetAutoBalloonFlagEventHandler(ByRef status As Boolean)
        Public Delegate Sub InspectionMethodsChangedEventHandler(ByRef sender As XCTUserControl)
        Public Delegate Sub ItemAddedEventHandler(ByRef sender As XCTUserControl, ByRef characteristic As ExtCADObject)
        Public Delegate Sub ItemDeletedEventHandler(ByRef sender As XCTUserControl, ByRef characteristic As ExtCADObject)
        Public Delegate Sub ItemMovedEventHandler(ByRef sender As XCTUserControl, ByRef dataSource As Object, nodeToSelectId As Integer)
        Public Delegate Sub ItemNumberRetiredEventHandler(ByRef sender As XCTUserControl, newlyRetiredNumber As Double)
        Public Delegate Sub ItemNumberUnRetiredEventHandler(ByRef sender As XCTUserControl, unRetiredNumber As Double)
        Public Delegate Sub ItemSelectedEventHandler(ByRef sender As XCTUserControl, ByRef characteristic As ExtCADObject, nodeID As Integer, isZoomToSelection As Boolean)
        Public Delegate Sub ItemUpdatedEventHandler(ByRef sender As XCTUserControl, ByRef characteristic As ExtCADObject)
        Public Delegate Sub ProcessesChangedEventHandler(ByRef sender As XCTUserControl)
        Public Delegate Sub RowMovedEventHandler(ByRef state As Boolean)
        Public Delegate Sub RowsChangedEventHandler(ByRef senser As XCTUserControl, activeNodeId As Integer)
        Public Delegate Sub SetGlobalUpdateFlagEventHandler(status As Boolean)
        Public Delegate Sub ShowHelpEventHandler()
        Public Delegate Sub StartNewProjectEventHandler(ByRef sender As XCTUserControl)
        Public Delegate Sub UpdateSelectedCharactersticsBalloonEventHandler(ByRef userControl As XCTUserControl, ByRef characteristics As ComponentModel.BindingList(Of ExtDrariViaCharacteristic))

#End Region

        ''' <summary>
        ''' Sends the host the selected, already-detected characteristics whose rows lie between the
        ''' two handles, in either order. It does nothing when auto ballooning is off. The flag
        ''' defaults to True, so with no handler attached ballooning still runs.
        ''' </summary>
        Private Sub UpdateBalloons(sourceRow As Integer, targetRow As Integer)

            Dim isAutoBalloonModeEnabled As Boolean = True
            RaiseEvent GetAutoBalloonFlag(isAutoBalloonModeEnabled)
            If isAutoBalloonModeEnabled = False Then
                Return
            End If

            Dim startindex As Integer = 0
            Dim endIndex As Integer = 0

            ' Normalises the range so that a move upward (source below target) scans the same span
            ' as a move downward.
            If sourceRow > targetRow Then
                startindex = targetRow
                endIndex = sourceRow
            Else
                startindex = sourceRow
                endIndex = targetRow
            End If

            Dim mainView As GridView = Me.gridViewCharacteristics
            If mainView Is Nothing Then Return

            Dim characteristicsToBeBalloon As New ComponentModel.BindingList(Of ExtDrariViaCharacteristic)

            GetCharacteristicsList(characteristicsToBeBalloon, startindex, endIndex)

            RaiseEvent UpdateSelectedCharactersticsBalloon(Me, characteristicsToBeBalloon)

        End Sub
        ''' <summary>
        ''' Appends to the caller's list each row from startingIndex to endIndex inclusive that
        ''' exists, is not NewlyDetected and has Selected set, keeping the grid's row order.
        ''' </summary>
        Private Sub GetCharacteristicsList(ByRef characteristics As ComponentModel.BindingList(Of ExtDrariViaCharacteristic), startingIndex As Integer, endIndex As Integer)


            For i As Integer = startingIndex To endIndex
                Dim currentChar As ExtDrariViaCharacteristic = DirectCast(gridViewCharacteristics.GetRow(i), ExtDrariViaCharacteristic)

                If currentChar IsNot Nothing AndAlso currentChar.State <> ExtCADObjectState.NewlyDetected AndAlso currentChar.Selected Then
                    characteristics.Add(DirectCast(gridViewCharacteristics.GetRow(i), ExtDrariViaCharacteristic))
                End If

            Next
        End Sub
        ''' <summary>
        ''' Draws the drop marker while a drag has set dropTargetRowHandle to 0 or more. A negative
        ''' handle means no drag is under way, so nothing is painted.
        ''' </summary>
        Private Sub gridCtrlCharacteristics_Paint(sender As Object, e As PaintEventArgs) Handles gridCtrlCharacteristics.Paint
            If Me.dropTargetRowHandle >= 0 Then
                Dim gridCtrl As GridControl = DirectCast(sender, GridControl)
                If gridCtrl Is Nothing Then Return
                Dim mainGridView As GridView = DirectCast(gridCtrl.MainView, GridView)
                If mainGridView Is Nothing Then Return
                Dim down As Boolean

                ' A handle inside the data rows gets the line along that row's bottom edge. Any
                ' other handle gets it along the top edge.
                If Me.dropTargetRowHandle < mainGridView.DataRowCount Then
                    down = True
                Else
                    down = False
                End If
                Dim vi As GridViewInfo = DirectCast(mainGridView.GetViewInfo(), GridViewInfo)
                If vi Is Nothing Then Return
                Dim ri As GridRowInfo = vi.GetGridRowInfo(Me.dropTargetRowHandle)
                If ri Is Nothing Then Return
                Dim point1 As Point
                Dim point2 As Point
                If down Then
                    point1 = New Point(ri.Bounds.Left, ri.Bounds.Bottom - 1)
                    point2 = New Point(ri.Bounds.Right, ri.Bounds.Bottom - 1)
                Else
                    point1 = New Point(ri.Bounds.Left, ri.Bounds.Top - 1)
                    point2 = New Point(ri.Bounds.Right, ri.Bounds.Top - 1)
                End If

                e.Graphics.DrawLine(Pens.Blue, point1, point2)
            End If

        End Sub
        ''' <summary>
        ''' Moves the selected rows as a block so the last moved row ends at targetRow. Only a
        ''' target row with no group can receive the drop.
        ''' </summary>
        Private Sub MoveRow(sourceRow As Integer, targetRow As Integer)
            If targetRow < 0 OrElse Not Me.IsValidForDropOperation(targetRow) Then Return
            Dim selectedRows() As Integer = Me.gridViewCharacteristics.GetSelectedRows
            ' The selection is read before it is cleared, so the cleared grid state does not
            ' affect the handles used below.
            Me.gridViewCharacteristics.ClearSelection()
            If selectedRows.Count = 0 Then Return

            ' When moving down, removing the block shifts the later rows up. For example, selected
            ' rows 2, 3 and 4 with target 7 give 7 - (3 - 1) = 5. After removal the list reads 0,
            ' 1, 5, 6, 7, 8, so inserting at 5 puts the block at 5 to 7, just after the old row 7.
            If selectedRows(0) < targetRow Then
                targetRow -= selectedRows.Count - 1
            End If

            If targetRow < 0 Then Return

            Dim dataList As New List(Of ExtDrariViaCharacteristic)()
            ' False means every selected row is removed, so dataList keeps the same order as the
            ' selected handles.
            RemoveTableRows(selectedRows, dataList, False)

            AddElementInTable(dataList, targetRow)

            UpdateUI()
            ' The span runs from the lowest to the highest of the source row, the original
            ' selection and the new block position, so every row whose position changed is
            ' re-ballooned. For example, rows 2 to 4 moved to 5 give the range 2 to 7.
            UpdateBalloons(Math.Min(Math.Min(sourceRow, selectedRows(0)), targetRow), Math.Max(Math.Max(sourceRow, selectedRows(selectedRows.Count - 1)), targetRow + dataList.Count - 1))
            RaiseEvent RowMoved(True)
        End Sub

        ''' <summary>
        ''' Removes the rows at the given handles from the bound list and collects them in dataList.
        ''' When considerRetiredCharacteristic is set, a row whose backup number is retired is
        ''' un-retired and given back its backup number instead, and it stays in the list.
        ''' </summary>
        Private Sub RemoveTableRows(ByRef rowIndexes() As Integer, ByRef dataList As List(Of ExtDrariViaCharacteristic), considerRetiredCharacteristic As Boolean)
            Dim gView As DevExpress.XtraGrid.Views.Grid.GridView = Me.gridViewCharacteristics

            If gView IsNot Nothing Then


                Dim bList As ComponentModel.BindingList(Of ExtDrariViaCharacteristic) = DirectCast(gView.DataSource, ComponentModel.BindingList(Of ExtDrariViaCharacteristic))

                ' Counts how many rows have already been removed, because each removal shifts
                ' every later index down by one. With ascending handles 2, 3 and 4, each removal
                ' happens at index 2.
                Dim removedRow As Integer = 0

                For i As Integer = 0 To rowIndexes.Count - 1
                    Dim currentIndex As Integer = rowIndexes(i)
                    Dim curChar As ExtDrariViaCharacteristic = DirectCast(Me.gridViewCharacteristics.GetRow(currentIndex - removedRow), ExtDrariViaCharacteristic)

                    If curChar IsNot Nothing Then
                        If considerRetiredCharacteristic Then
                            Dim num As Double = ExtCommonModule.GetNumericPart(curChar.BackupAttributeNumber, True)

                            If RetiredNumbers.Contains(num) Then
                                RemoveRetiredNumber(curChar.BackupAttributeNumber)
                                curChar.AttributeNumber = curChar.BackupAttributeNumber
                                ' The row stays in the list, so removedRow is not incremented and
                                ' the offset for later handles is unchanged.
                                Continue For
                            End If
                        End If

                        dataList.Add(curChar)
                        bList.RemoveAt(currentIndex - removedRow)

                        removedRow += 1
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Inserts every item at the same index in reverse order, so the block keeps dataList's
        ''' order. For A, B, C the list receives C, then B before it, then A, leaving A, B, C
        ''' starting at targetRow.
        ''' </summary>
        Private Sub AddElementInTable(dataList As List(Of ExtDrariViaCharacteristic), targetRow As Integer)

            Dim gView As DevExpress.XtraGrid.Views.Grid.GridView = Me.gridViewCharacteristics
            If gView IsNot Nothing Then
                Dim bList As ComponentModel.BindingList(Of ExtDrariViaCharacteristic) = DirectCast(gView.DataSource, ComponentModel.BindingList(Of ExtDrariViaCharacteristic))


                For i As Integer = dataList.Count - 1 To 0 Step -1
                    Dim currentID As ExtDrariViaCharacteristic = dataList.ElementAt(i)
                    bList.Insert(targetRow, currentID) ' insert sequentially
                Next
            End If

        End Sub

        ''' <summary>
        ''' Walks the selected handles as a queue. An ungrouped row is dropped from the front. A
        ''' grouped row starts a countdown from that group's total in GroupedGUIDCounts, and the
        ''' following selected rows must all belong to the same group until the count reaches zero.
        ''' The result is False for an unknown group, for a row from another group in the middle of
        ''' a countdown, or for a group left partly selected.
        ''' </summary>
        Private Function IsValidSelectionForDragOperation() As Boolean

            Dim selectedRows() As Integer = Me.gridViewCharacteristics.GetSelectedRows
            Dim selectedRowsList As List(Of Integer) = selectedRows.ToList


            If selectedRows IsNot Nothing Then
                Dim currentGroupCount As Integer = -1
                Dim currentGroupGUID As String = Nothing

                Dim i As Integer = 0

                While selectedRowsList.Count > i
                    Dim currentIndex As Integer = selectedRowsList(i)
                    Dim currentCharacteristic As ExtDrariViaCharacteristic = DirectCast(Me.gridViewCharacteristics.GetRow(currentIndex), ExtDrariViaCharacteristic)

                    If currentGroupCount = 0 Or currentGroupCount = -1 Then
                        currentGroupGUID = currentCharacteristic.GroupGUID
                        ' Ungrouped rows impose no constraint, so they are removed and the walk
                        ' restarts at the front.
                        If String.IsNullOrEmpty(currentGroupGUID) Then
                            i = 0
                            selectedRowsList.RemoveAt(i)

                            Continue While
                        End If

                        If Me.mDataSource.GroupedGUIDCounts.ContainsKey(currentGroupGUID) Then
                            currentGroupCount = Me.mDataSource.GroupedGUIDCounts(currentGroupGUID)
                            currentGroupCount -= 1

                            ' A group with a single member is complete as soon as it is found, so
                            ' its row is consumed immediately.
                            If currentGroupCount = 0 Then
                                i = 0
                                selectedRowsList.RemoveAt(i)

                                Continue While
                            Else
                                i += 1
                            End If

                        Else
                            Return False
                        End If

                    ElseIf currentCharacteristic.GroupGUID = currentGroupGUID Then
                        currentGroupCount -= 1

                        If currentGroupCount = 0 Then
                            ' The group is complete, so its rows (indices 0 through i) are removed
                            ' and the next item starts a new check. For example, a three-member
                            ' group selected as rows 5, 6 and 7 counts down 2, 1, 0 and is removed
                            ' together.
                            selectedRowsList.RemoveRange(0, i + 1)
                            i = 0
                        Else
                            i += 1
                        End If

                    Else
                        If currentGroupCount = 0 Then Continue While
                        Return False
                    End If
                End While

                ' A count still above zero means that fewer rows of the last group were selected
                ' than the group contains.
                If currentGroupCount > 0 Then Return False
            End If

            Return True
        End Function
        ''' <summary>
        ''' Accepts only an existing row that belongs to no group, so a drop can never split a
        ''' group.
        ''' </summary>
        Private Function IsValidForDropOperation(targetIndex As Integer) As Boolean

            If targetIndex < 0 Then Return False
            Dim targetCharacteristic As ExtDrariViaCharacteristic = DirectCast(Me.gridViewCharacteristics.GetRow(targetIndex), ExtDrariViaCharacteristic)
            If targetCharacteristic Is Nothing Then Return False

            If String.IsNullOrEmpty(targetCharacteristic.GroupGUID) Then Return True

            Return False
        End Function

    End Class
End Namespace
