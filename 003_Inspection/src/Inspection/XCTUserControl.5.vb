' Keeps an inspection view's characteristics grid in step with user actions and reports each
' action to listeners through events. Toolbar and context-menu handlers forward commands, copy a
' chosen value onto every selected row, accept newly detected or missing characteristics, and lock
' or unlock balloon numbers; most of them act only once mInitialized is set and a row with a
' non-negative handle has focus. Both accept paths follow the same order: reset states, drop
' unlinked items from mDataSource, rebind the grid, request balloon updates, and then call
' smartReorderBasedOnLockedBalloons. That method moves rows in the grid's BindingList so that a
' locked balloon sits next to the unlocked row carrying the same number. Key presses in the
' quantity editor are filtered to positive integers.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports Inspection

Namespace Inspection
    Partial Public Class XCTUserControl
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' For each row whose balloon number is locked, looks for another row that is not locked
        ''' and has the same whole balloon number, and moves the locked row and its group beside
        ''' that row. After every move the scan restarts from the first row, because the move
        ''' changes the indexes. Attribute numbers such as "7" or "7.1" both count as 7, while a
        ''' suffix that CompareVersionString does not match to "1" takes the row out of
        ''' consideration. Returns False at once when the grid has no list bound.
        ''' </summary>
        Public Function smartReorderBasedOnLockedBalloons() As Boolean

            Dim selectedInstance As ExtDrariViaCharacteristic
            Dim currentInstance As ExtDrariViaCharacteristic

            Dim currentIndex As Integer
            Dim balloonNumber As Integer
            Dim temp As String()

            ' DirectCast of Nothing yields Nothing, so an unbound grid leaves here before the
            ' notification flag is touched.
            Dim bindingList = DirectCast(gridViewCharacteristics.DataSource, BindingList(Of ExtDrariViaCharacteristic))
            If bindingList Is Nothing Then Return False
            ' Change notifications are switched off while rows are removed and reinserted, so the
            ' grid is not told about each intermediate move. The caller's own setting is saved
            ' here and put back after the scan.
            Dim raiseListChangedEvents = bindingList.RaiseListChangedEvents
            bindingList.RaiseListChangedEvents = False

            ' The upper bound is read only once. That holds because every Remove below is paired
            ' with an Insert, so the count stays the same throughout.
            For value As Integer = 0 To bindingList.Count - 1
                selectedInstance = bindingList(value)

                ' Only locked rows are moved; unlocked rows serve as the anchors they are moved
                ' next to.
                If selectedInstance.IsBalloonNumberLocked Then
                    ' Find its index currently
                    For k As Integer = 0 To bindingList.Count - 1

                        ' A locked row is not compared with itself.
                        If k <> value Then
                            currentInstance = bindingList(k)

                            If Not String.IsNullOrEmpty(currentInstance.AttributeNumber) Then

                                If currentInstance.AttributeNumber.Contains(".") Then
                                    ' For example, "12.1" splits into "12" and "1", which gives
                                    ' balloon number 12.
                                    temp = Split(currentInstance.AttributeNumber, ".")
                                    ' if it has more than 1 decimal skip
                                    If CompareVersionString(temp(1), "1") <> 0 Then
                                        ' Continue For skips only this candidate k, so a row with
                                        ' any other suffix is not used as an anchor.
                                        Continue For
                                    End If
                                    balloonNumber = CInt(temp(0))
                                Else

                                    balloonNumber = CInt(currentInstance.AttributeNumber)
                                End If

                                ' now find appropriate insert location or existing location

                                If Not String.IsNullOrEmpty(selectedInstance.AttributeNumber) Then
                                    ' The locked row's own number is parsed inside the inner loop.
                                    ' When it is empty, or its suffix does not compare equal to
                                    ' "1", Exit For abandons the search for this locked row and
                                    ' leaves it where it is.
                                    If selectedInstance.AttributeNumber.Contains(".") Then
                                        temp = Split(selectedInstance.AttributeNumber, ".")
                                        ' if it has more than 1 decimal skip
                                        If CompareVersionString(temp(1), "1") <> 0 Then
                                            Exit For
                                        End If
                                        currentIndex = CInt(temp(0))
                                    Else
                                        currentIndex = CInt(selectedInstance.AttributeNumber)
                                    End If
                                Else
                                    Exit For
                                End If

                                ' A match needs an unlocked anchor with the same whole number, so
                                ' two locked rows that share a number are both left in place.
                                If Not currentInstance.IsBalloonNumberLocked And currentIndex = balloonNumber Then

                                    ' Rows sharing the locked row's GroupGUID move together.
                                    ' GetGroupCharacteristicsList returns them in grid order and
                                    ' includes the locked row itself. A row without a group, or
                                    ' whose group yields nothing, moves alone.
                                    Dim groupControlsList As New BindingList(Of ExtDrariViaCharacteristic)

                                    If Not String.IsNullOrEmpty(selectedInstance.GroupGUID) Then
                                        GetGroupCharacteristicsList(selectedInstance.GroupGUID, groupControlsList)
                                    End If
                                    If groupControlsList.Count = 0 Then groupControlsList.Add(selectedInstance)

                                    ' Locked row above the anchor: each member is removed and
                                    ' reinserted at k, or further down by the anchor group's size
                                    ' minus one. For example, with a single locked row at 2 and a
                                    ' single anchor at 5, removing index 2 shifts the anchor to 4,
                                    ' so Insert(5) puts the locked row just after the anchor.
                                    If value < k Then

                                        ' Move all the selected group instances to the current index
                                        For Each instance As ExtDrariViaCharacteristic In groupControlsList

                                            ' Move the control with the GTOLs to top of the current instance's group
                                            bindingList.Remove(instance)

                                            ' The anchor's group is gathered again for each moved
                                            ' member. For example, if the anchor's group of three
                                            ' sits at 5 to 7 and the locked row is at 2, the
                                            ' removal shifts the group to 4 to 6, and Insert(5 + 3
                                            ' - 1) = 7 lands just after it.
                                            Dim currentControlsList As New BindingList(Of ExtDrariViaCharacteristic)
                                            If Not String.IsNullOrEmpty(currentInstance.GroupGUID) Then
                                                GetGroupCharacteristicsList(currentInstance.GroupGUID, currentControlsList)
                                            End If
                                            If currentControlsList.Count = 0 Then currentControlsList.Add(currentInstance)

                                            If currentControlsList.Count > 1 Then
                                                bindingList.Insert(k + currentControlsList.Count - 1, instance)
                                            Else
                                                bindingList.Insert(k, instance)
                                            End If
                                        Next

                                    Else
                                        ' Locked row below the anchor: removals happen below k, so
                                        ' k stays valid. Non-GTOL members fill k, k+1 and so on in
                                        ' group order, and GTOL members follow them. For example,
                                        ' with a GTOL at 8, dimensions at 9 and 10 and the anchor
                                        ' at 3, the dimensions go to 3 and 4 and the GTOL to 5.
                                        Dim insertLocation As Integer = 0
                                        Dim parentDetected = False
                                        For Each instance As ExtDrariViaCharacteristic In groupControlsList
                                            If instance.AttributeType = ExtAttributeType_e.GTOL Then
                                                bindingList.Remove(instance)
                                                parentDetected = True
                                            Else
                                                bindingList.Remove(instance)
                                                bindingList.Insert(k + insertLocation, instance)
                                                insertLocation += 1
                                            End If

                                        Next
                                        ' parentDetected is set only when a GTOL was removed, so
                                        ' this second pass reinserts exactly the rows the first
                                        ' pass took out without putting back.
                                        If parentDetected Then
                                            For Each instance As ExtDrariViaCharacteristic In groupControlsList
                                                If instance.AttributeType = ExtAttributeType_e.GTOL Then
                                                    bindingList.Insert(k + insertLocation, instance)
                                                    insertLocation += 1
                                                End If
                                            Next
                                        End If

                                    End If

                                    ' Setting the loop variable to -1 lets Next advance it to 0,
                                    ' which restarts the outer scan over the rearranged list. Exit
                                    ' For then leaves the inner search.
                                    value = -1
                                    UpdateDataControls(mLockBalloons, False)
                                    Exit For
                                End If
                            End If
                        End If

                    Next
                End If

            Next

            ' Puts back the notification setting that was saved before the scan.
            bindingList.RaiseListChangedEvents = raiseListChangedEvents
        End Function
        ''' <summary>
        ''' Writes the given state onto the focused row through UpdateCADObject and then refreshes
        ''' the controls. Any exception is shown in a critical message box instead of being passed
        ''' to the caller.
        ''' </summary>
        Public Sub UpdateSelectedItemState(ByVal cadObjectState As ExtCADObjectState)
            Try

                UpdateCADObject(DirectCast(gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), ExtCADObject), "STATE", cadObjectState)

                UpdateDataControls(mLockBalloons, False)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
            End Try

        End Sub
        ''' <summary>
        ''' Walks every characteristic in mDataSource and resets NewlyDetected and Missing ones to
        ''' Unknown. It appends to characteristicsList, without clearing it, the rows whose balloons
        ''' need updating: each newly detected row, plus, when balloons are not locked, every later
        ''' row in another state once a first change has been seen. For example, states Unknown,
        ''' NewlyDetected, Unknown, Missing, Unknown collect rows 1, 2 and 4 when unlocked, and only
        ''' row 1 when locked.
        ''' </summary>
        Public Sub UpdateAllItemStates(ByVal cadObjectState As ExtCADObjectState, ByRef characteristicsList As BindingList(Of ExtDrariViaCharacteristic))
            Try
                Dim bindingList As BindingList(Of ExtDrariViaCharacteristic) = mDataSource.Characteristics
                Dim dataChanged = False

                For Each characteristic As ExtDrariViaCharacteristic In mDataSource.Characteristics

                    If characteristic IsNot Nothing Then
                        Select Case characteristic.State
                            Case ExtCADObjectState.NewlyDetected
                                characteristicsList.Add(characteristic)
                                UpdateCADObject(characteristic, "STATE", ExtCADObjectState.Unknown)
                                dataChanged = True
                            ' A missing row is reset, but it is not added to the list and does not
                            ' itself cause later rows to be collected unless it is the first
                            ' change.
                            Case ExtCADObjectState.Missing
                                UpdateCADObject(characteristic, "STATE", ExtCADObjectState.Unknown)
                                dataChanged = True
                            Case Else
                                If dataChanged Then
                                    If Not LockBalloons Then
                                        characteristicsList.Add(characteristic)
                                    End If
                                End If
                        End Select
                    End If
                Next

                ' Controls are refreshed once after the whole pass rather than per row.
                UpdateDataControls(mLockBalloons, False)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
            End Try
        End Sub
        Private Sub CreateNewProject_Click(sender As System.Object, e As EventArgs) Handles btnCreateNewProject.Click
            RaiseEvent StartNewProject(Me)
        End Sub

        ''' <summary>
        ''' mRedoHit records that extraction was re-run, and the accept-all handler clears it.
        ''' CloseEditor ends any edit still open in the property grid before listeners act on the
        ''' data.
        ''' </summary>
        Private Sub btnRedoExtract_Click(sender As Object, e As System.EventArgs) Handles btnRedoExtract.Click
            mRedoHit = True
            mPropGrid.CloseEditor()
            RaiseEvent Extract(Me)
        End Sub

        Private Sub ExportToExcel_Click(sender As Object, e As EventArgs) Handles btnExportToExcel.Click
            mPropGrid.CloseEditor()
            RaiseEvent ExportToExcel(Me)
        End Sub
        Private Sub ExportToStandAlone_Click(sender As Object, e As EventArgs) Handles exportToSA.Click
            mPropGrid.CloseEditor()
            RaiseEvent ExportToStandAlone()
        End Sub
        ''' <summary>
        ''' drawingDoc selects the PDF export; otherwise the 3D PDF export is requested. Unlike the
        ''' other exports, this handler does not close the property editor first.
        ''' </summary>
        Private Sub ExportPDF_Click(sender As Object, e As EventArgs) Handles ExportPDF.Click
            If drawingDoc Then
                RaiseEvent ExportToPDF()
            Else
                RaiseEvent ExportTo3DPDF()
            End If
        End Sub
        Private Sub btnExportToNetInspect_Click(sender As Object, e As EventArgs)
            mPropGrid.CloseEditor()
            RaiseEvent ExportToNetInspect(Me)
        End Sub
        ''' <summary>
        ''' The tree is expanded locally before listeners are notified.
        ''' </summary>
        Private Sub btnExpand_Click(sender As System.Object, e As EventArgs) Handles btnExpand.Click
            mTreeList.ExpandAll()

            RaiseEvent ExpandAllEvent(Me)

        End Sub
        Private Sub btnCollapse_Click(sender As System.Object, e As EventArgs) Handles btnCollapse.Click
            mTreeList.CollapseAll()
            RaiseEvent CollapseAllEvent(Me)
        End Sub

        Private Sub btnAddCharacteristic_Click(sender As System.Object, e As EventArgs) Handles btnAddCharacteristic.Click
            RaiseEvent AddCharacteristic(Me)

        End Sub
        ''' <summary>
        ''' Acts only after initialization. With several rows selected, the property grid is hidden,
        ''' each selected row is selected in turn, and ItemSelected is raised once per row with its
        ''' fifth argument True. Otherwise only the focused row is reported. Negative handles are
        ''' skipped because they are not data rows.
        ''' </summary>
        Private Sub GridView_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gridViewCharacteristics.SelectionChanged
            If mInitialized Then

                Dim selectedRowCtr As Integer
                Dim selectedRows As Integer()
                Dim selectedItemIndex As Integer
                Dim CAD As ExtCADObject

                If gridViewCharacteristics.SelectedRowsCount > 1 Then
                    SetPropGridVisibility(False)
                    selectedRows = gridViewCharacteristics.GetSelectedRows()

                    For selectedRowCtr = 0 To selectedRows.Length - 1
                        selectedItemIndex = selectedRows(selectedRowCtr)

                        If selectedItemIndex >= 0 Then
                            CAD = SelectItem(selectedItemIndex, True)
                            RaiseEvent ItemSelected(Me, CAD, selectedItemIndex, False, True, False)
                        End If
                    Next
                ElseIf gridViewCharacteristics.FocusedRowHandle >= 0 Then
                    Dim focusedCAD As ExtCADObject = SelectItem(gridViewCharacteristics.FocusedRowHandle, False)
                    RaiseEvent ItemSelected(Me, focusedCAD, gridViewCharacteristics.FocusedRowHandle, False, False, False)
                End If

            End If
            ' Cleared on every selection change, including those before initialization.
            showErrorTooltip = False
        End Sub
        ''' <summary>
        ''' The node's Id is passed to SelectItemInTree and ItemSelected in the place where grid
        ''' handlers pass a row handle.
        ''' </summary>
        Private Sub TreeList_FocusedNodeChanged(sender As Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles mTreeList.FocusedNodeChanged
            Dim CAD As ExtCADObject

            If mInitialized Then
                If e.Node IsNot Nothing Then
                    CAD = SelectItemInTree(e.Node.Id)

                    RaiseEvent ItemSelected(Me, CAD, e.Node.Id, False, False, False)
                End If
                mInitialized = True
            End If
        End Sub
        ''' <summary>
        ''' Runs on the check-state change rather than on a click. It copies the Key check onto all
        ''' selected rows through UpdateSelectedItemsField, while DataChanged names only the focused
        ''' row. NameOf keeps the field name tied to the property.
        ''' </summary>
        Private Sub KeyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemKey.CheckStateChanged
            If mInitialized Then
                If (gridViewCharacteristics.FocusedRowHandle >= 0) Then
                    UpdateSelectedItemsField(NameOf(ExtDrariViaCharacteristic.Key), contextMenuItemKey.Checked)

                    RaiseEvent DataChanged(Me, DirectCast(gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), ExtCADObject), "Key")

                End If
            End If
        End Sub
        Private Sub SelectExtractionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemSelectExtraction.CheckStateChanged
            If mInitialized Then
                If (gridViewCharacteristics.FocusedRowHandle >= 0) Then
                    ' selectionChnaged is raised only for the duration of the update and the
                    ' DataChanged event, so code reached from them can tell that the change came
                    ' from this menu item.
                    selectionChnaged = True
                    UpdateSelectedItemsField(NameOf(ExtDrariViaCharacteristic.Selected), contextMenuItemSelectExtraction.Checked)

                    RaiseEvent DataChanged(Me, DirectCast(gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), ExtCADObject), "Selected")

                    selectionChnaged = False
                End If
            End If
        End Sub
        ''' <summary>
        ''' The context menu is hidden before the chosen classification is copied onto every
        ''' selected row; the event then reports only the focused row.
        ''' </summary>
        Private Sub ClassificationToolStripComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles classificationsToolStripComboBox.SelectedIndexChanged
            If mInitialized Then
                If (gridViewCharacteristics.FocusedRowHandle >= 0) Then

                    GridViewMenuStrip.Hide()
                    UpdateSelectedItemsField(NameOf(ExtDrariViaCharacteristic.Classification), classificationsToolStripComboBox.SelectedItem)

                    RaiseEvent DataChanged(Me, DirectCast(gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), ExtCADObject), "Classification")

                End If
            End If
        End Sub
        ''' <summary>
        ''' Same pattern as the classification combo, applied to the inspection method.
        ''' </summary>
        Private Sub MethodsToolStripComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles methodsToolStripComboBox.SelectedIndexChanged
            If mInitialized Then
                If (gridViewCharacteristics.FocusedRowHandle >= 0) Then

                    GridViewMenuStrip.Hide()
                    UpdateSelectedItemsField(NameOf(ExtDrariViaCharacteristic.InspectionMethod), methodsToolStripComboBox.SelectedItem)

                    RaiseEvent DataChanged(Me, DirectCast(gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), ExtCADObject), "InspectionMethod")

                End If
            End If
        End Sub
        ''' <summary>
        ''' Same pattern again, applied to the AQL value.
        ''' </summary>
        Private Sub AQLToolStripComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles aqlToolStripComboBox.SelectedIndexChanged
            If mInitialized Then
                If (gridViewCharacteristics.FocusedRowHandle >= 0) Then

                    GridViewMenuStrip.Hide()
                    UpdateSelectedItemsField(NameOf(ExtDrariViaCharacteristic.AQL), aqlToolStripComboBox.SelectedItem)

                    RaiseEvent DataChanged(Me, DirectCast(gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), ExtCADObject), "AQL")

                End If
            End If
        End Sub
        ''' <summary>
        ''' Accepts the focused row. Its state is reset to Unknown, unlinked characteristics are
        ''' removed from mDataSource, and the grid is rebound before DataChanged is raised. The
        ''' reorder at the end runs even when the focused row is not a CAD object.
        ''' </summary>
        Private Sub AcceptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemAccept.Click
            If mInitialized Then
                If (gridViewCharacteristics.FocusedRowHandle >= 0) Then
                    Dim focusedRowHandle As Integer = gridViewCharacteristics.FocusedRowHandle
                    Dim characteristic As ExtCADObject = DirectCast(gridViewCharacteristics.GetRow(focusedRowHandle), ExtCADObject)

                    If characteristic IsNot Nothing Then

                        ' The state is read before the reset, because afterwards it reads Unknown.
                        ' With locked balloons, only a row that was NewlyDetected asks for a
                        ' balloon.
                        Dim state As ExtCADObjectState = characteristic.State
                        ' Global updates stay off from here until the matching True call below,
                        ' which covers the reset, rebinding and balloon request.
                        RaiseEvent SetGlobalUpdateFlag(False)
                        UpdateSelectedItemState(ExtCADObjectState.Unknown)
                        mDataSource.RemoveUnlinkCharFromDataSource()

                        gridCtrlCharacteristics.DataSource = mDataSource.Characteristics
                        RaiseEvent DataChanged(Me, characteristic, "STATE")

                        ' The flag defaults to True, and listeners can clear it through the ByRef
                        ' event argument.
                        Dim autoBalloon As Boolean = True
                        RaiseEvent GetAutoBalloonFlag(autoBalloon)
                        If autoBalloon Then

                            Dim updatedRows As BindingList(Of ExtDrariViaCharacteristic) = New BindingList(Of ExtDrariViaCharacteristic)

                            If LockBalloons Then
                                If state = ExtCADObjectState.NewlyDetected Then
                                    updatedRows.Add(DirectCast(characteristic, ExtDrariViaCharacteristic))
                                End If
                            Else
                                ' With balloons unlocked, every row from the focused one down to
                                ' the last grid row is collected for a balloon update.
                                GetCharacteristicsList(updatedRows, focusedRowHandle, gridViewCharacteristics.RowCount - 1)
                            End If

                            If (updatedRows.Count > 0) Then

                                RaiseEvent UpdateSelectedCharactersticsBalloon(Me, updatedRows)

                            End If

                        End If
                        RaiseEvent SetGlobalUpdateFlag(True)
                    End If
                    smartReorderBasedOnLockedBalloons()
                End If

            End If
        End Sub
        ''' <summary>
        ''' Runs the accept sequence for every row. UpdateAllItemStates resets the states and
        ''' collects the rows that need balloons. DataChanged passes Nothing as the object, since
        ''' many rows may have changed. Balloons are requested only when the flag allows it and at
        ''' least one row was collected. mRedoHit is cleared even when the guards skip all the work.
        ''' </summary>
        Private Sub AcceptAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemAcceptAll.Click
            If mInitialized Then
                If (gridViewCharacteristics.FocusedRowHandle >= 0) Then

                    Dim chars As BindingList(Of ExtDrariViaCharacteristic)
                    RaiseEvent SetGlobalUpdateFlag(False)
                    chars = New BindingList(Of ExtDrariViaCharacteristic)
                    UpdateAllItemStates(ExtCADObjectState.Unknown, chars)

                    mDataSource.RemoveUnlinkCharFromDataSource()

                    gridCtrlCharacteristics.DataSource = mDataSource.Characteristics

                    RaiseEvent DataChanged(Me, Nothing, "STATE")

                    Dim autoBalloon As Boolean = True
                    RaiseEvent GetAutoBalloonFlag(autoBalloon)
                    If autoBalloon AndAlso chars.Count > 0 Then
                        RaiseEvent UpdateSelectedCharactersticsBalloon(Me, chars)

                    End If

                    RaiseEvent SetGlobalUpdateFlag(True)
                    UpdateDataControls(mLockBalloons, False)
                    smartReorderBasedOnLockedBalloons()
                End If
            End If
            mRedoHit = False
        End Sub

        ''' <summary>
        ''' Same call as a single-row selection, except that the fourth ItemSelected argument is
        ''' True.
        ''' </summary>
        Private Sub ZoomToSelectionStripMenuItem_Click(sender As Object, e As EventArgs) Handles contextMenuItemZoomToSelection.Click
            Dim CAD As ExtCADObject

            If mInitialized Then
                If (gridViewCharacteristics.FocusedRowHandle >= 0) Then

                    CAD = SelectItem(gridViewCharacteristics.FocusedRowHandle, False)

                    RaiseEvent ItemSelected(Me, CAD, gridViewCharacteristics.FocusedRowHandle, True, False, False)

                End If
            End If
        End Sub
        ''' <summary>
        ''' Appends every row of the grid's current data source whose GroupGUID equals groupGUID, in
        ''' grid order, skipping null rows. The list is not cleared first, and it is left untouched
        ''' when the grid has no data source. The result includes the row the GUID was taken from.
        ''' </summary>
        Private Sub GetGroupCharacteristicsList(ByVal groupGUID As String, ByRef characteristicsList As BindingList(Of ExtDrariViaCharacteristic))
            ' -- Add characteristics with matching group guid to list
            Dim searchItem As ExtDrariViaCharacteristic
            Dim searchDataSource As BindingList(Of ExtDrariViaCharacteristic) = gridViewCharacteristics.DataSource
            If searchDataSource Is Nothing Then Exit Sub

            For i As Integer = 0 To searchDataSource.Count - 1
                searchItem = searchDataSource.Item(i)
                If searchItem IsNot Nothing Then
                    If groupGUID = searchItem.GroupGUID Then
                        characteristicsList.Add(searchItem)
                    End If
                End If
            Next
        End Sub
        Private Sub LockBalloonNumberStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles contextMenuItemLockBalloonNumber.Click
            lockUnlockSelectedRow(True)
        End Sub

        ''' <summary>
        ''' For each selected grid row, sets its balloon lock to isLock and copies the same value to
        ''' group members that are not selected themselves. Any row whose Selected property is False
        ''' is forced to unlocked. For example, locking row 4 whose group also holds row 5
        ''' (Selected) and row 6 (not Selected) locks rows 4 and 5 and unlocks row 6.
        ''' </summary>
        Private Sub lockUnlockSelectedRow(ByVal isLock As Boolean)

            Dim selectedRowIndex As Integer

            Dim selectedRows As Integer() = gridViewCharacteristics.GetSelectedRows

            If selectedRows.Count > 0 Then
                Dim parentItem As ExtDrariViaCharacteristic
                For value = 0 To selectedRows.Count - 1
                    selectedRowIndex = selectedRows(value)
                    parentItem = TryCast(gridViewCharacteristics.GetRow(selectedRowIndex), ExtDrariViaCharacteristic)
                    If parentItem Is Nothing Then Continue For
                    If Not String.IsNullOrEmpty(parentItem.GroupGUID) Then
                        Dim GroupItemsList As New BindingList(Of ExtDrariViaCharacteristic)
                        GetGroupCharacteristicsList(parentItem.GroupGUID, GroupItemsList)

                        ' Fix the selected group items balloons too
                        If GroupItemsList.Count > 0 Then
                            For Each instance In GroupItemsList
                                If instance.IsBalloonNumberLocked <> isLock Then
                                    ' Members that are selected in the grid are left to the outer
                                    ' loop, which handles each of them as its own parent item.
                                    ' IndexInGridView is compared against the selected row
                                    ' handles.
                                    If Not selectedRows.Contains(instance.IndexInGridView) Then
                                        instance.IsBalloonNumberLocked = isLock
                                        gridViewCharacteristics.RefreshRow(instance.IndexInGridView)
                                    End If

                                End If
                                'If selection is removed but the annotation is selected
                                If instance.Selected = False Then
                                    instance.IsBalloonNumberLocked = False
                                    gridViewCharacteristics.RefreshRow(instance.IndexInGridView)
                                End If
                            Next
                        End If

                    End If
                    If parentItem.Selected = False Then
                        parentItem.IsBalloonNumberLocked = False
                        gridViewCharacteristics.RefreshRow(parentItem.IndexInGridView)
                    Else
                        parentItem.IsBalloonNumberLocked = isLock
                        gridViewCharacteristics.RefreshRow(selectedRowIndex)
                    End If

                Next
            End If
            UpdateDataControls(mLockBalloons, False)
            ' The whole bound list is sent for a balloon update, not only the rows that changed.
            If gridViewCharacteristics.DataSource.Count > 0 Then
                RaiseEvent UpdateSelectedCharactersticsBalloon(Me, DirectCast(gridViewCharacteristics.DataSource, BindingList(Of ExtDrariViaCharacteristic)))
            End If


        End Sub
        Private Sub UnLockBalloonNumberStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles contextMenuItemUnLockBalloonNumber.Click
            lockUnlockSelectedRow(False)
        End Sub
        ''' <summary>
        ''' The caret position from SelectionStart decides whether a typed zero would be leading. It
        ''' stays 0 when the sender is not a TextEdit, and the validator's result replaces the typed
        ''' character.
        ''' </summary>
        Private Sub QtyRowKeyPress(sender As Object, e As KeyPressEventArgs) Handles textEditQty.KeyPress
            ' check that all keys are numbers
            Dim textboxName As String
            Dim textloc As Integer = 0
            Dim box As TextEdit
            box = TryCast(sender, TextEdit)
            If box IsNot Nothing Then
                textboxName = box.ToString()
                textloc = box.SelectionStart
            End If
            e.KeyChar = PositiveIntegerValidator((e.KeyChar), textloc)
        End Sub
        ''' <summary>
        ''' Lets digits, backspace (8) and tab (9) through unchanged and turns anything else into
        ''' the null character. A '0' (code 48) at caret position 0 is also turned into null. For
        ''' example, typing 0 into an empty box gives null, while typing 0 after "5" keeps it.
        ''' Char.IsDigit accepts any Unicode decimal digit, not only ASCII ones.
        ''' </summary>
        Private Function PositiveIntegerValidator(keyChar As Char, textLocation As Integer) As Char
            Dim key As Integer = AscW(keyChar)
            If Not System.Char.IsDigit(keyChar) AndAlso key <> 8 AndAlso key <> 9 Then
                key = 0
            ElseIf textLocation = 0 AndAlso key = 48 Then
                key = 0
            End If
            Return ChrW(key)
        End Function
    End Class
End Namespace
