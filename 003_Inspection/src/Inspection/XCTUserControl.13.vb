' Declares the delegate signatures for this control's events, two small enums, and the handlers
' behind its tooltips and the tab-header reorder menu. A mouse-down on a tab header icon builds a
' context menu with Reorder by View and Restore Order items. Whether those items are enabled
' depends on AutoExtraction, the data source, the enableRestoreOrderMenu flag and what the tree
' holds. The two menu clicks raise events and set or clear enableRestoreOrderMenu, which the next
' menu build reads. drawingDoc, set through SetIsDrawingDoc, chooses the yellow placeholder node
' added when nothing is ballooned, and the menu disables itself when it sees that same text. Two
' helpers order characteristics by IndexInGridView and read the last attribute number found on a
' sheet.
Imports DevExpress.XtraTab
Imports DevExpress.Utils

Namespace Inspection
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

#Region " Event Declarations "
    ''' <summary>
    ''' Most of these delegates pass the control ByRef, so a handler can see the raiser and could
    ''' even reassign the caller's variable.
    ''' </summary>
    Public Delegate Sub BalloonDocumentEventHandler(ByRef sender As XCTUserControl, ByVal bypassPMPage As Boolean, ByVal bypassSyncCheck As Boolean)

    Public Delegate Sub ExtractEventHandler(ByRef sender As XCTUserControl)
    Public Delegate Sub StartNewProjectEventHandler(ByRef sender As XCTUserControl)
    Public Delegate Sub RowsChangedEventHandler(ByRef senser As XCTUserControl, ByVal activeNodeId As Integer)
	Public Delegate Sub DrawingSheetSelectedEventHandler(ByRef sender As XCTUserControl, ByRef item As String, ByVal isZoomToSelection As Boolean, ByVal isMultiSelect As Boolean)
	Public Delegate Sub DrawingViewSelectedEventHandler(ByRef sender As XCTUserControl, ByRef item As String, ByVal isZoomToSelection As Boolean, ByVal isMultiSelect As Boolean)
	Public Delegate Sub ItemSelectedEventHandler(ByRef sender As XCTUserControl, ByRef characteristic As ExtCADObject, ByVal nodeID As Integer, ByVal isZoomToSelection As Boolean, ByVal isMultiSelect As Boolean, ByVal isViewActivated As Boolean)
	Public Delegate Sub DataChangedEventHandler(ByRef sender As XCTUserControl, ByRef characteristic As ExtCADObject, ByVal field As String)
	Public Delegate Sub ItemAddedEventHandler(ByRef sender As XCTUserControl, ByRef characteristic As ExtCADObject)
	Public Delegate Sub ItemUpdatedEventHandler(ByRef sender As XCTUserControl, ByRef characteristic As ExtCADObject)
	Public Delegate Sub ItemDeletedEventHandler(ByRef sender As XCTUserControl, ByRef characteristic As ExtCADObject)
    Public Delegate Sub ItemMovedEventHandler(ByRef sender As XCTUserControl, ByRef dataSource As Object, ByVal nodeToSelectId As Integer)
	Public Delegate Sub ExpandAllEventEventHandler(ByRef sender As XCTUserControl)
	Public Delegate Sub CollapseAllEventEventHandler(ByRef sender As XCTUserControl)
	Public Delegate Sub AddCharacteristicEventHandler(ByRef sender As XCTUserControl)
	Public Delegate Sub ExportToExcelEventHandler(ByRef sender As XCTUserControl)
	Public Delegate Sub ExportTo3DPDFEventHandler()
	Public Delegate Sub ExportToPDFEventHandler()
	Public Delegate Sub ExportToNetInspectEventHandler(ByRef sender As XCTUserControl)
	Public Delegate Sub ExportToStandAloneEventHandler()
	Public Delegate Sub ProcessesChangedEventHandler(ByRef sender As XCTUserControl)
    Public Delegate Sub InspectionMethodsChangedEventHandler(ByRef sender As XCTUserControl)
    ''' <summary>
    ''' status is ByRef so that a handler can write the flag back to the code that raised the event.
    ''' </summary>
    Public Delegate Sub GetAutoBalloonFlagEventHandler(ByRef status As Boolean)
    Public Delegate Sub SetGlobalUpdateFlagEventHandler(ByVal status As Boolean)
    Public Delegate Sub ShowUserNotificationEventHandler(ByVal isReorderingViews As Boolean, ByVal isReorderingNotes As Boolean)
    Public Delegate Sub OnReorderByViewClickEventHandler()
    Public Delegate Sub OnRestoreOrderClickEventHandler()
    Public Delegate Sub ItemNumberUnRetiredEventHandler(ByRef sender As XCTUserControl, ByVal unRetiredNumber As Double)
    Public Delegate Sub ItemNumberRetiredEventHandler(ByRef sender As XCTUserControl, ByVal newlyRetiredNumber As Double)
    ''' <summary>
    ''' As with GetAutoBalloonFlagEventHandler, the ByRef state lets a handler return a value to the
    ''' raiser.
    ''' </summary>
    Public Delegate Sub RowMovedEventHandler(ByRef state As Boolean)
    Public Delegate Sub ShowHelpEventHandler()
    Public Delegate Sub UpdateSelectedCharactersticsBalloonEventHandler(ByRef userControl As XCTUserControl, ByRef characteristics As System.ComponentModel.BindingList(Of ExtDrariViaCharacteristic))
    Private Delegate Sub SetGridCtrlCharacteristicsDataInvoker(ByVal data As Object)
    Private Delegate Sub SetPropGridVisibleInvoker(ByVal isVisible As Boolean)
    Private Delegate Sub SetToolstripVisibleInvoker(ByRef ctrl As System.Windows.Forms.ToolStripItem, ByVal isVisible As Boolean)
#End Region

#Region " Declarartions "
    Enum FieldType
        StringFormat = 0
        NumericFormat = 1
    End Enum
    ''' <summary>
    ''' None is 0, so a ScrollDirection field that has not been assigned reads as None.
    ''' </summary>
    Enum ScrollDirection
        None = 0
        Up = 1
        Down = 2
	End Enum
    Public Delegate Sub TimerTickEventHandler(ByVal sender As Object, ByVal e As EventArgs)

#End Region

    ''' <summary>
    ''' Supplies a tooltip only when no other tooltip has been chosen and the pointer is over
    ''' gridCtrlCharacteristics.
    ''' </summary>
    Private Sub ToolTipController1_GetActiveObjectInfo(ByVal sender As Object, ByVal e As ToolTipControllerGetActiveObjectInfoEventArgs) Handles ToolTipController1.GetActiveObjectInfo
        If e.Info Is Nothing AndAlso e.SelectedControl.Equals(gridCtrlCharacteristics) Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(gridCtrlCharacteristics.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
            If view IsNot Nothing Then
                Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(e.ControlMousePosition)
                ' The tooltip needs both a row under the pointer and showErrorTooltip set; with
                ' VB's non-short-circuit And, both operands are evaluated.
                If hitInfo IsNot Nothing AndAlso (hitInfo.InRow And showErrorTooltip) Then
                    Dim tooltipText As String
                    Dim characteristic As ExtDrariViaCharacteristic = CType(view.DataSource.Item(hitInfo.RowHandle), ExtDrariViaCharacteristic)
                    tooltipText = AppStrings.txtReorderInSameView
                    ' Appending the row handle to the grid name gives each row its own tooltip id,
                    ' for example the grid name followed by "3" for row 3, so the same fixed text
                    ' is tied to the row under the pointer.
                    e.Info = New ToolTipControlInfo(gridCtrlCharacteristics.Name + hitInfo.RowHandle.ToString(), tooltipText, ToolTipIconType.Asterisk)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Blanks the text of any tab tooltip whose text is exactly "Close", leaving other tab tooltips
    ''' unchanged.
    ''' </summary>
    Private Sub tabPageToolTipController_GetActiveObjectInfo(ByVal sender As Object, ByVal e As ToolTipControllerGetActiveObjectInfoEventArgs) Handles tabPageToolTipController.GetActiveObjectInfo
        If e.Info IsNot Nothing AndAlso e.Info.Text = "Close" Then
            e.Info.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Only stores the flag; AddNoBalloonMessageInTree reads it to choose between the drawing and
    ''' document messages.
    ''' </summary>
    Public Function SetIsDrawingDoc(ByVal refVal As Boolean) As Boolean
        drawingDoc = refVal
    End Function

    Private Function AddNoBalloonMessageInTree() As Boolean
        Dim message As String = ""
        If drawingDoc Then
            message = AppStrings.txtNoBalloonedDrawing
        Else
            message = AppStrings.txtNoBalloonedDocument
        End If
        ' The placeholder node is recognised by its text in XtraTabControl1_MouseDown, which then
        ' disables the reorder menu.
        TreeView1.Nodes.Add(message).BackColor = Color.Yellow
    End Function

    Private Sub XtraTabControl1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles XtraTabControl1.MouseDown
        Dim tabControl As XtraTabControl = CType(sender, XtraTabControl)
        Dim hitInfo As DevExpress.XtraTab.ViewInfo.BaseTabHitInfo
        Dim iconRect As Rectangle
        Dim reorderText, restoreText As String
        Dim reorderItem, restoreItem As MenuItem
        Dim menuLocation As Point = Nothing
        ' No menu is built while the page named XtraTabPage2 is selected.
        If tabControl IsNot Nothing AndAlso tabControl.SelectedTabPage.Name <> "XtraTabPage2" Then
            hitInfo = CType(tabControl, IXtraTab).ViewInfo.CalcHitInfo(e.Location)
            If hitInfo.HitTest = DevExpress.XtraTab.ViewInfo.XtraTabHitTest.PageHeader Then
                ' If the page has no entry in iconRectangle, iconRect stays an empty Rectangle,
                ' Contains returns False, and no menu appears.
                iconRectangle.TryGetValue(CType(hitInfo.Page, XtraTabPage), iconRect)
                If iconRect.Contains(e.Location) Then
                    Dim contextMenu As New ContextMenu()
                    reorderText = AppStrings.txtReorderByView
                    restoreText = AppStrings.txtRestoreOrder
                    reorderItem = contextMenu.MenuItems.Add(reorderText, AddressOf OnReorderByView_MenuClick)
                    restoreItem = contextMenu.MenuItems.Add(restoreText, AddressOf OnRestoreOrder_MenuClick)
                    menuLocation.X = e.Location.X
                    ' The menu opens 65 pixels below the click point, and that point is given
                    ' relative to this control.
                    menuLocation.Y = e.Location.Y + 65
                    ' AndAlso guards the null data source. If either condition holds, both items
                    ' start disabled; otherwise Reorder is enabled and Restore follows
                    ' enableRestoreOrderMenu.
                    If AutoExtraction Or (mDataSource IsNot Nothing AndAlso mDataSource.IsOlderThan2023) Then
                        reorderItem.Enabled = False
                        restoreItem.Enabled = False
                    Else
                        reorderItem.Enabled = True
                        If enableRestoreOrderMenu Then
                            restoreItem.Enabled = True
                        Else
                            restoreItem.Enabled = False
                        End If
                    End If
                    ' These tree checks run last and override the choices above: an empty tree, or
                    ' a tree that holds only the placeholder node, disables both items.
                    If TreeView1 IsNot Nothing Then
                        If TreeView1.Nodes.Count = 0 Then
                            reorderItem.Enabled = False
                            restoreItem.Enabled = False
                        ElseIf TreeView1.Nodes.Count = 1 Then
                            Dim node As TreeNode = TreeView1.Nodes(0)
                            If node.Text = AppStrings.txtNoBalloonedDrawing Or node.Text = AppStrings.txtNoBalloonedDocument Then
                                reorderItem.Enabled = False
                                restoreItem.Enabled = False
                            End If
                        End If
                    End If
                    contextMenu.Show(Me, menuLocation)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation first. Only a Yes answer raises the event and enables Restore Order
    ''' for the next menu build.
    ''' </summary>
    Private Function OnReorderByView_MenuClick() As Boolean
        If MsgBox(AppStrings.msgReorderByView, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "SOLIDWORKS Inspection") = MsgBoxResult.Yes Then
            RaiseEvent OnReorderByViewClick()
            enableRestoreOrderMenu = True
        End If
    End Function

    ''' <summary>
    ''' Restore runs without any prompt and then disables its own item until a later confirmed
    ''' reorder sets the flag again.
    ''' </summary>
    Private Function OnRestoreOrder_MenuClick() As Boolean
        RaiseEvent OnRestoreOrderClick()
        enableRestoreOrderMenu = False
    End Function

    ''' <summary>
    ''' By default the tree selection is cleared; pass False to keep the selected node while the
    ''' tree takes over the area.
    ''' </summary>
    Private Function HideTreeGridControl(Optional ByVal bSetSelectedNode As Boolean = True) As Boolean
        If bSetSelectedNode Then
            TreeView1.SelectedNode = Nothing
        End If
        TreeView1.Dock = DockStyle.Fill
        ' While Dock is Fill the docking sets the bounds, so this size only shows if the dock
        ' style is changed later.
        TreeView1.Size = New Size(334, 206)
        treeGridCtrlCharacteristics.DataSource = Nothing
    End Function

    ''' <summary>
    ''' Orders the items by IndexInGridView, converted with CInt, through a SortedDictionary. For
    ''' example, indexes 3, 1, 2 come back as 1, 2, 3.
    ''' </summary>
    Private Function SortListAsPerIndexinGridView(ByVal rootObj As List(Of ExtDrariViaCharacteristic)) As List(Of ExtDrariViaCharacteristic)
        Dim sortedItems As New SortedDictionary(Of Integer, ExtDrariViaCharacteristic)
        Dim result As New List(Of ExtDrariViaCharacteristic)
        Dim item As ExtDrariViaCharacteristic
        For Each item In rootObj
            ' Two items whose indexes convert to the same Integer make Add throw an
            ' ArgumentException, so the indexes must be unique.
            sortedItems.Add(CInt(item.IndexInGridView), item)
        Next
        For Each pair As KeyValuePair(Of Integer, ExtDrariViaCharacteristic) In sortedItems
            result.Add(pair.Value)
        Next
        sortedItems.Clear()
        Return result
    End Function

    Private Function GetLastAttributeNumberFromSheet(ByVal rootObj As Object, ByVal sheetName As String) As Integer
        Dim lastNumber As Integer
        ' rootObj is enumerated late-bound, and every element must be an ExtDrariViaCharacteristic
        ' or the implicit cast throws.
        For Each characteristic As ExtDrariViaCharacteristic In rootObj
            ' Each match overwrites lastNumber, so the result is the last match in enumeration
            ' order, not the largest. For example, numbers "5" then "3" on the sheet return 3. If
            ' nothing matches, the result is 0, and a non-numeric AttributeNumber makes CInt
            ' throw.
            If sheetName = characteristic.Sheet AndAlso Not String.IsNullOrEmpty(characteristic.AttributeNumber) Then
                lastNumber = CInt(characteristic.AttributeNumber)
            End If
        Next
        Return lastNumber
    End Function

End Class
End Namespace
