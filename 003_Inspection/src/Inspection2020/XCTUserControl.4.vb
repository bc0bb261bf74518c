' Edits characteristics shown in a grid and CAD objects shown in a tree, and passes user actions
' to the host through raised events. Field and state changes for the focused grid row or tree node
' are sent to type-specific handlers, wrapped in BeginUpdate/EndUpdate pairs on the grid, tree and
' property grid. The shared mInitialized flag is set to False during these updates so the
' selection and menu handlers ignore the change events they cause, and Finally blocks set it back.
' Accept and accept-all reset states, rebind the grid, collect characteristics for balloon
' updates, and surround the work with SetGlobalUpdateFlag(False) and SetGlobalUpdateFlag(True).
' Tree drag and drop is allowed or refused by node type and by how an annotation's children are
' grouped.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Namespace Inspection2020
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Duplicates a characteristic inside its parent annotation and rebinds the grid so the copy
    ''' appears. The position passed is one less than the characteristic's AttributeOccurrences.
    ''' CopyChild fills csv by reference; only a non-empty value is recorded in GroupGUIDs. A
    ''' Nothing characteristic does nothing at all, and no update pairs are opened.
    ''' </summary>
    Public Sub CopySubItem(ByRef characteristic As ExtDrariViaCharacteristic, ByVal insertLocation As Integer)
        If (characteristic IsNot Nothing) Then
            mPropGrid.BeginUpdate()
            gridViewCharacteristics.BeginDataUpdate()
            characteristic.IsMergedCharacterstics = False

            Dim csv As String = ""

            ' CType throws if the parent is some other non-null type; a Nothing parent skips the
            ' copy, but the data source is still refreshed.
            Dim cadAnnotation As ExtCADAnnotation = CType(characteristic.Parent, ExtCADAnnotation)
            If cadAnnotation IsNot Nothing Then
                cadAnnotation.CopyChild(characteristic, characteristic.AttributeOccurrences - 1, csv)
                If Not csv.Equals("") Then
                    mDataSource.GroupGUIDs.Add(csv)
                End If
            End If

            mDataSource.Refresh()
            ' Reassigning DataSource after Refresh makes the grid pick up the rebuilt
            ' Characteristics list before the data update is ended.
            gridCtrlCharacteristics.DataSource = mDataSource.Characteristics
            gridViewCharacteristics.EndDataUpdate()
            mPropGrid.EndUpdate()
            mPropGrid.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Redraws the tree and property grid with mInitialized False, so selection handlers fired by
    ''' the refresh return early. Exceptions are swallowed, and Finally always sets the flag back to
    ''' True.
    ''' </summary>
    Public Sub RefreshAll()
        Try
            mInitialized = False
            mTreeList.RefreshDataSource()
            mTreeList.Refresh()
            mPropGrid.Refresh()
        Catch ex As Exception
        Finally
            mInitialized = True
        End Try
    End Sub

    ''' <summary>
    ''' Applies a named field value to the characteristic in the focused grid row through
    ''' ProcessIXCharacteristic. Only the row-based grid view is covered; tree nodes go through
    ''' UpdateSelectedItemFieldTree. Errors are shown in a message box rather than passed on.
    ''' </summary>
    Public Sub UpdateSelectedItemField(ByVal fieldName As String, ByRef fieldValue As Object)

        Try
            'must be in row based view
            Dim characterisitic As ExtDrariViaCharacteristic = gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle)
            If (characterisitic IsNot Nothing) Then
                mInitialized = False
                gridViewCharacteristics.BeginUpdate()
                mPropGrid.BeginUpdate()
                ProcessIXCharacteristic(characterisitic, fieldName, fieldValue)
                gridViewCharacteristics.EndUpdate()
                mPropGrid.EndUpdate()
                mPropGrid.Refresh()
            End If
            'Update balloon text fields
            If (fieldName.Equals("Selected")) Then
                UpdateDataControls(mLockBalloons)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            mInitialized = True
        End Try

    End Sub

    ''' <summary>
    ''' Tree counterpart of UpdateSelectedItemField. It dispatches the focused node's record to the
    ''' handler for its concrete type, then refreshes the tree's data source so node text reflects
    ''' the change.
    ''' </summary>
    Private Sub UpdateSelectedItemFieldTree(ByVal fieldName As String, ByRef fieldValue As Object)

        Try
            Dim cadObject As ExtCADObject = mTreeList.GetDataRecordByNode(mTreeList.FocusedNode)
            If (cadObject IsNot Nothing) Then
                mInitialized = False
                mTreeList.BeginUpdate()
                mPropGrid.BeginUpdate()

                ' A "Key" change on a characteristic is applied to its parent object instead of
                ' the characteristic itself.
                If fieldName.Equals("Key") AndAlso TypeOf cadObject Is ExtDrariViaCharacteristic Then
                    cadObject = cadObject.Parent
                End If

                ' The TypeOf checks are tried in order and only the first match is processed; a
                ' record matching none of them is refreshed without being changed.
                If TypeOf cadObject Is ExtCADDocument Then
                    Dim cadDoc As ExtCADDocument = cadObject
                    'Concrete type found so send it to the document handler.
                    ProcessCADDocumentChildren(cadDoc, fieldName, fieldValue)
                ElseIf TypeOf cadObject Is ExtSheet Then
                    Dim sheet As ExtSheet = cadObject
                    'Concrete type found so send it to the sheet handler.
                    ProcessSheet(sheet, fieldName, fieldValue)
                ElseIf TypeOf cadObject Is ExtView Then
                    Dim view As ExtView = cadObject
                    'Concrete type found so send it to the view handler.
                    ProcessView(view, fieldName, fieldValue)
                ElseIf TypeOf cadObject Is ExtCADAnnotation Then
                    Dim cadAnnotation As ExtCADAnnotation = cadObject
                    'Concrete type found so send it to the annotation handler.
                    ProcessCADAnnotation(cadAnnotation, fieldName, fieldValue)
                ElseIf TypeOf cadObject Is ExtDrariViaCharacteristic Then
                    Dim characterisitic As ExtDrariViaCharacteristic = cadObject
                    'Concrete type found so send it to the characteristc handler.
                    ProcessIXCharacteristic(characterisitic, fieldName, fieldValue)
                End If

                mTreeList.EndUpdate()
                mPropGrid.EndUpdate()
                mTreeList.RefreshDataSource()
                mPropGrid.Refresh()

                'Update balloon text fields
                If (fieldName.Equals("Selected")) Then
                    UpdateDataControls(mLockBalloons)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            mInitialized = True
        End Try

    End Sub

    ''' <summary>
    ''' Sets the STATE of the focused grid row through UpdateCADObject, then refreshes the balloon
    ''' data controls. Accept uses it with Unknown.
    ''' </summary>
    Public Sub UpdateSelectedItemState(ByVal cadObjectState As ExtCADObjectState)
        Try
            UpdateCADObject(gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), "STATE", cadObjectState)
            UpdateDataControls(mLockBalloons)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try

    End Sub

    ''' <summary>
    ''' Resets every NewlyDetected or Missing characteristic to Unknown and collects characteristics
    ''' whose balloons need updating into the caller's list. The cadObjectState argument is not
    ''' read; Unknown is always written. Example with LockBalloons False and states [Unknown,
    ''' NewlyDetected, Unknown, Missing, Unknown]: items 2, 3 and 5 are collected. The first Unknown
    ''' comes before any reset, and Missing items are reset but never added.
    ''' </summary>
    Public Sub UpdateAllItemStates(ByVal cadObjectState As ExtCADObjectState, ByRef characteristicsList As BindingList(Of ExtDrariViaCharacteristic))
        Try
            Dim charcteristicsList As BindingList(Of ExtDrariViaCharacteristic) = mDataSource.Characteristics
            Dim previousChar As Boolean = False
            For Each characteristic As ExtDrariViaCharacteristic In mDataSource.Characteristics
                If characteristic IsNot Nothing Then
                    Select Case characteristic.State
                        Case ExtCADObjectState.NewlyDetected
                            characteristicsList.Add(characteristic)
                            UpdateCADObject(characteristic, "STATE", ExtCADObjectState.Unknown)
                            previousChar = True
                        Case ExtCADObjectState.Missing
                            UpdateCADObject(characteristic, "STATE", ExtCADObjectState.Unknown)
                            previousChar = True
                        ' Rows after the first reset are collected only when balloons are not
                        ' locked. With LockBalloons True only NewlyDetected items are collected,
                        ' so the example above yields only item 2.
                        Case Else
                            If previousChar AndAlso Not LockBalloons Then
                                characteristicsList.Add(characteristic)
                            End If
                    End Select
                End If
            Next
            UpdateDataControls(mLockBalloons)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try

    End Sub


    Private Sub CreateNewProject_Click(sender As System.Object, e As System.EventArgs) Handles btnCreateNewProject.Click
        RaiseEvent StartNewProject(Me)
    End Sub

    ''' <summary>
    ''' Records that a redo extraction was requested. AcceptAllToolStripMenuItem_Click clears
    ''' mRedoHit again.
    ''' </summary>
    Private Sub btnRedoExtract_Click(sender As System.Object, e As System.EventArgs) Handles btnRedoExtract.Click
        mRedoHit = True
        ' Closes any open property grid editor so an in-progress edit ends before the host handles
        ' the event.
        mPropGrid.CloseEditor()
        RaiseEvent Extract(Me)
    End Sub

    Private Sub ExportToExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnExportToExcel.Click
        mPropGrid.CloseEditor()
        RaiseEvent ExportToExcel(Me)
    End Sub

    Private Sub ExportToStandAlone_Click(sender As System.Object, e As System.EventArgs) Handles exportToSA.Click
        mPropGrid.CloseEditor()
        RaiseEvent ExportToStandAlone()
    End Sub

    Private Sub ExportPDF_Click(sender As Object, e As EventArgs) Handles ExportPDF.Click
        ' drawingDoc chooses between the 2D PDF export and the 3D PDF export.
        If drawingDoc Then
            RaiseEvent ExportToPDF()
        Else
            RaiseEvent ExportTo3DPDF()
        End If
    End Sub

    Private Sub btnExportToNetInspect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mPropGrid.CloseEditor()
        RaiseEvent ExportToNetInspect(Me)
    End Sub

    Private Sub btnExpand_Click(sender As System.Object, e As System.EventArgs) Handles btnExpand.Click
        mTreeList.ExpandAll()
        RaiseEvent ExpandAllEvent(Me)
    End Sub

    Private Sub btnCollapse_Click(sender As System.Object, e As System.EventArgs) Handles btnCollapse.Click
        mTreeList.CollapseAll()
        RaiseEvent CollapseAllEvent(Me)
    End Sub

    Private Sub btnAddCharacteristic_Click(sender As System.Object, e As System.EventArgs) Handles btnAddCharacteristic.Click
        RaiseEvent AddCharacteristic(Me)
    End Sub

    ''' <summary>
    ''' Selecting several rows hides the property grid. A single selection selects that item and
    ''' tells the host without zooming (last argument False). Negative row handles, such as group
    ''' rows or no focus, are ignored.
    ''' </summary>
    Private Sub GridView_SelectionChanged(sender As System.Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gridViewCharacteristics.SelectionChanged
        If (Not mInitialized) Then Exit Sub
        If gridViewCharacteristics.SelectedRowsCount > 1 Then
            mPropGrid.Visible = False
        Else
            'Make the selection
            If gridViewCharacteristics.FocusedRowHandle < 0 Then Exit Sub
            Dim selectedObject As ExtCADObject = SelectItem(gridViewCharacteristics.FocusedRowHandle)
            RaiseEvent ItemSelected(Me, selectedObject, gridViewCharacteristics.FocusedRowHandle, False)
        End If

    End Sub

    ''' <summary>
    ''' The node Id is used as the index passed to SelectItem and to ItemSelected.
    ''' </summary>
    Private Sub TreeList_FocusedNodeChanged(sender As System.Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles mTreeList.FocusedNodeChanged
        If (Not mInitialized) Then Exit Sub
        If (e.Node IsNot Nothing) Then
            Dim selectedObject As Inspection2020.ExtCADObject = SelectItem(e.Node.Id)
            RaiseEvent ItemSelected(Me, selectedObject, e.Node.Id, False)
        End If
        mInitialized = True
    End Sub

    ''' <summary>
    ''' Bound to CheckStateChanged, so it runs when the checkbox toggles, including when the check
    ''' state is set from code. The mInitialized guard filters out changes made during updates.
    ''' </summary>
    Private Sub KeyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles contextMenuItemKey.CheckStateChanged
        If (Not mInitialized) Then Exit Sub
        If (gridViewCharacteristics.FocusedRowHandle < 0) Then Exit Sub
        UpdateSelectedItemField("Key", contextMenuItemKey.Checked)
        RaiseEvent DataChanged(Me, gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), "Key")

    End Sub

    Private Sub SelectExtractionToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles contextMenuItemSelectExtraction.CheckStateChanged
        If (Not mInitialized) Then Exit Sub
        If (gridViewCharacteristics.FocusedRowHandle < 0) Then Exit Sub
        ' selectionChnaged is True only while the update and DataChanged event run, so code they
        ' reach can tell the change came from this menu item.
        selectionChnaged = True
        Me.UpdateSelectedItemField("Selected", contextMenuItemSelectExtraction.Checked)
        RaiseEvent DataChanged(Me, gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), "Selected")
        selectionChnaged = False
    End Sub


    Private Sub ClassificationToolStripComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles classificationsToolStripComboBox.SelectedIndexChanged
        If Not mInitialized OrElse gridViewCharacteristics.FocusedRowHandle < 0 Then Exit Sub

        ' The context menu is closed before the update so it does not stay open over the refreshed
        ' grid.
        GridViewMenuStrip.Hide()

        UpdateSelectedItemField("Classification", classificationsToolStripComboBox.SelectedItem)
        RaiseEvent DataChanged(Me, gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), "Classification")
    End Sub

    Private Sub MethodsToolStripComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles methodsToolStripComboBox.SelectedIndexChanged
        If Not mInitialized OrElse gridViewCharacteristics.FocusedRowHandle < 0 Then Exit Sub

        GridViewMenuStrip.Hide()

        UpdateSelectedItemField("InspectionMethod", methodsToolStripComboBox.SelectedItem)
        RaiseEvent DataChanged(Me, gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), "InspectionMethod")
    End Sub

    Private Sub AQLToolStripComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aqlToolStripComboBox.SelectedIndexChanged
        If Not mInitialized OrElse gridViewCharacteristics.FocusedRowHandle < 0 Then Exit Sub

        GridViewMenuStrip.Hide()

        UpdateSelectedItemField("AQL", aqlToolStripComboBox.SelectedItem)
        RaiseEvent DataChanged(Me, gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), "AQL")
    End Sub

    ''' <summary>
    ''' Accepts the focused characteristic by resetting its state to Unknown, then asks the host to
    ''' update balloons when auto-ballooning is on. Global updates are switched off for the whole
    ''' sequence and switched back on on both exit paths.
    ''' </summary>
    Private Sub AcceptToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles contextMenuItemAccept.Click
        If Not mInitialized OrElse gridViewCharacteristics.FocusedRowHandle < 0 Then Exit Sub

        Dim focusedIndex As Integer = gridViewCharacteristics.FocusedRowHandle
        'update the selected characteristic state lock balloon flag and collect Ballons to Update to UpdateSelectedCharacteristcsBalloons

        Dim charac As ExtCADObject = gridViewCharacteristics.GetRow(focusedIndex)

        Dim charStatus As ExtCADObjectState
        If (charac IsNot Nothing) Then
            ' The state is captured before UpdateSelectedItemState resets it to Unknown, because
            ' the LockBalloons branch below needs the original value.
            charStatus = charac.State
            RaiseEvent SetGlobalUpdateFlag(False)
            'Sets to Unknown if accepted or deleted if rejected if rejected the charac is also removed from the annotation
            UpdateSelectedItemState(ExtCADObjectState.Unknown)
            'Remove unlinked characteristics from grid.Datasource as we are getting 
            'exceptions when we DataBind character and assign datasource later on UpdateUI
            mDataSource.RemoveUnlinkCharFromDataSource()
            gridCtrlCharacteristics.DataSource = mDataSource.Characteristics
            RaiseEvent DataChanged(Me, charac, "STATE")
            Dim isAutoBalloonSet As Boolean = True
            ' The host can clear this flag through the ByRef event argument; it defaults to True
            ' if no handler changes it.
            RaiseEvent GetAutoBalloonFlag(isAutoBalloonSet)
            If Not isAutoBalloonSet Then
                RaiseEvent SetGlobalUpdateFlag(True)
                Exit Sub
            End If
            Dim characteristicsList As New BindingList(Of ExtDrariViaCharacteristic)

            ' With balloons locked, only a characteristic that was NewlyDetected gets a balloon.
            ' Otherwise GetCharacteristicsList collects rows from the focused row through the last
            ' row.
            If LockBalloons Then
                If charStatus = ExtCADObjectState.NewlyDetected Then
                    characteristicsList.Add(charac)
                End If
            Else
                GetCharacteristicsList(characteristicsList, focusedIndex, gridViewCharacteristics.RowCount - 1)
            End If

            If characteristicsList.Count > 0 Then
                RaiseEvent UpdateSelectedCharactersticsBalloon(Me, characteristicsList)
            End If
            RaiseEvent SetGlobalUpdateFlag(True)
        End If
    End Sub

    ''' <summary>
    ''' Accepts every characteristic at once through UpdateAllItemStates, rebinds the grid, and
    ''' sends the collected list for balloon updates only if auto-ballooning is on. DataChanged gets
    ''' Nothing because no single item changed.
    ''' </summary>
    Private Sub AcceptAllToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles contextMenuItemAcceptAll.Click
        If mInitialized AndAlso gridViewCharacteristics.FocusedRowHandle >= 0 Then
            RaiseEvent SetGlobalUpdateFlag(False)
            Dim characteristicsList As New BindingList(Of ExtDrariViaCharacteristic)
            UpdateAllItemStates(ExtCADObjectState.Unknown, characteristicsList)
            'Remove unlinked characteristics from grid.Datasource as we are getting 
            'exceptions when we DataBind character and assign datasource later on UpdateUI
            mDataSource.RemoveUnlinkCharFromDataSource()
            gridCtrlCharacteristics.DataSource = mDataSource.Characteristics
            RaiseEvent DataChanged(Me, Nothing, "STATE")
            Dim isAutoBalloonSet As Boolean = True
            RaiseEvent GetAutoBalloonFlag(isAutoBalloonSet)
            If isAutoBalloonSet Then
                If characteristicsList.Count > 0 Then
                    RaiseEvent UpdateSelectedCharactersticsBalloon(Me, characteristicsList)
                End If
            End If
            RaiseEvent SetGlobalUpdateFlag(True)
        End If
        ' Runs whether or not the accept took place, so any click clears the redo marker.
        mRedoHit = False
    End Sub

    Private Sub ZoomToSelectionStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles contextMenuItemZoomToSelection.Click
        If Not mInitialized OrElse gridViewCharacteristics.FocusedRowHandle < 0 Then Exit Sub

        Dim selectedObject As Inspection2020.ExtCADObject = SelectItem(gridViewCharacteristics.FocusedRowHandle)
        ' Same as a normal selection, but the last argument True asks the host to zoom to the
        ' item.
        RaiseEvent ItemSelected(Me, selectedObject, gridViewCharacteristics.FocusedRowHandle, True)
    End Sub


    ''' <summary>
    ''' Filters keys typed into the quantity editor. The caret position decides whether a leading
    ''' zero is allowed.
    ''' </summary>
    Private Sub QtyRowKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textEditQty.KeyPress
        Dim cell As DevExpress.XtraEditors.TextEdit = TryCast(sender, DevExpress.XtraEditors.TextEdit)
        Dim textLocation As Integer = 0
        If cell IsNot Nothing Then
            ' celltext is not used further; only the caret position feeds the validator.
            Dim celltext As String = cell.ToString
            textLocation = cell.SelectionStart
        End If
        e.KeyChar = PositiveIntegerValidator(e.KeyChar, textLocation)
    End Sub

    ''' <summary>
    ''' Returns the key unchanged, or the null character when it must be rejected. Digits, Backspace
    ''' and Tab pass, because their character codes 8 and 9 equal Keys.Back and Keys.Tab. A "0"
    ''' (code 48) typed at caret position 0 is rejected, so a leading zero cannot be typed; "0" at
    ''' position 1 after "5" is kept.
    ''' </summary>
    Private Function PositiveIntegerValidator(ByVal keyChar As Char, ByVal textLocation As Integer) As Char
        Dim retChar As Integer = AscW(keyChar)
        If Not Char.IsDigit(keyChar) AndAlso retChar <> Keys.Back AndAlso retChar <> Keys.Tab Then
            retChar = 0
        ElseIf textLocation = 0 AndAlso retChar = 48 Then
            retChar = 0
        End If

        Return ChrW(retChar)
    End Function


    ''' <summary>
    ''' Decides whether the focused node may be dragged. Documents never can. A characteristic under
    ''' an annotation is blocked when the annotation has one or no child groups, or when any of
    ''' several groups has more than one member. Example: groups [[a],[b]] allow the drag,
    ''' [[a,b],[c]] and [[a]] block it. A Nothing group list, and every other node type, keep the
    ''' default CanDrag.
    ''' </summary>
    Private Sub TreeList_DragObjectStart(sender As System.Object, e As DevExpress.XtraTreeList.BeforeDragNodeEventArgs) Handles mTreeList.BeforeDragNode
        Try
            Dim focusedNode As DevExpress.XtraTreeList.Nodes.TreeListNode = mTreeList.FocusedNode
            If (focusedNode IsNot Nothing) Then
                Dim cadObject As ExtCADObject = mTreeList.GetDataRecordByNode(focusedNode)
                'Determine which concrete type. VB.Net does not permit switch on type as in C#
                If TypeOf (cadObject) Is ExtCADDocument Then
                    e.CanDrag = False
                ElseIf TypeOf (cadObject) Is ExtDrariViaCharacteristic Then
                    Dim cadAnnotation As ExtCADAnnotation = TryCast(cadObject.Parent, ExtCADAnnotation)
                    If cadAnnotation IsNot Nothing Then
                        Dim characteristicCsv As List(Of System.Collections.ArrayList) = cadAnnotation.GetGroupedChildren()
                        If (characteristicCsv IsNot Nothing) Then
                            If (characteristicCsv.Count > 1) Then
                                For Each arrRef As System.Collections.ArrayList In characteristicCsv
                                    If (arrRef.Count > 1) Then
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
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try

    End Sub

    ''' <summary>
    ''' The node read from the drag data is the dragged node; the allowed effect comes from
    ''' GetDragDropEffect for it.
    ''' </summary>
    Private Sub treeList1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles mTreeList.DragOver
        Dim targetNode As DevExpress.XtraTreeList.Nodes.TreeListNode = (TryCast(e.Data.GetData(GetType(DevExpress.XtraTreeList.Nodes.TreeListNode)), DevExpress.XtraTreeList.Nodes.TreeListNode))
        e.Effect = GetDragDropEffect(TryCast(sender, DevExpress.XtraTreeList.TreeList), targetNode)
    End Sub

    Private Sub treeList1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles mTreeList.DragDrop
        Try
            Dim treeList As DevExpress.XtraTreeList.TreeList = TryCast(sender, DevExpress.XtraTreeList.TreeList)
            Dim targetPoint As New System.Drawing.Point(e.X, e.Y)
            ' The drop position comes in screen coordinates and must be converted to client
            ' coordinates before CalcHitInfo can find the node under the cursor.
            targetPoint = treeList.PointToClient(targetPoint)
            ' Suppresses focus-change handlers while nodes move; Finally sets the flag back even
            ' if the move throws.
            mInitialized = False
            Dim sourceNode As DevExpress.XtraTreeList.Nodes.TreeListNode = (TryCast(e.Data.GetData(GetType(DevExpress.XtraTreeList.Nodes.TreeListNode)), DevExpress.XtraTreeList.Nodes.TreeListNode))
            Dim targetNode As DevExpress.XtraTreeList.Nodes.TreeListNode = treeList.CalcHitInfo(targetPoint).Node
            If MovedItemInternally(sourceNode, targetNode) Then
                Dim clickedNode As DevExpress.XtraTreeList.Nodes.TreeListNode = mTreeList.FocusedNode
                ' Only a move that MovedItemInternally reports as done notifies the host, passing
                ' the tree's data source and the Id of the node focused after the move.
                RaiseEvent ItemMoved(Me, mTreeList.DataSource, clickedNode.Id)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            mInitialized = True
            ' The effect is set to None after handling, including after a failure.
            e.Effect = DragDropEffects.None
        End Try

    End Sub


    ''' <summary>
    ''' Depth-first search of a node collection and its descendants for the node whose record GUID
    ''' equals childID. It returns the first match in pre-order. A Nothing collection, an empty ID
    ''' or no match returns Nothing. Records that are not ExtCADObject are not matched, but their
    ''' children are still searched.
    ''' </summary>
    Private Function FindChildNode(ByVal children As DevExpress.XtraTreeList.Nodes.TreeListNodes, ByVal childID As String) As Object
        If Not children Is Nothing AndAlso Not String.IsNullOrEmpty(childID) Then
            For Each child As DevExpress.XtraTreeList.Nodes.TreeListNode In children
                Dim cadObject As ExtCADObject = mTreeList.GetDataRecordByNode(child)
                If cadObject IsNot Nothing AndAlso cadObject.GUID = childID Then
                    Return child
                Else
                    Dim foundNode As Object = FindChildNode(child.Nodes, childID)
                    If foundNode IsNot Nothing Then
                        Return foundNode
                    End If
                End If
            Next
            Return Nothing
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' Chooses the drag image from the same GetDragDropEffect rule used in DragOver. -1 shows no
    ''' image when no drop is allowed; otherwise index 1 of the tree's image list is shown.
    ''' </summary>
    Private Sub treeList1_CalcNodeDragImageIndex(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.CalcNodeDragImageIndexEventArgs) Handles mTreeList.CalcNodeDragImageIndex
        Dim treeList As DevExpress.XtraTreeList.TreeList = TryCast(sender, DevExpress.XtraTreeList.TreeList)
        If GetDragDropEffect(treeList, treeList.FocusedNode) = DragDropEffects.None Then
            e.ImageIndex = -1
        Else
            e.ImageIndex = 1
        End If
    End Sub

End Class
End Namespace
