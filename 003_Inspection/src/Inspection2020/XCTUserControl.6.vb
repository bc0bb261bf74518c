' Event handlers for a user control that ties a property grid, a characteristics grid view and a
' tree list to ExtCADObject items, and reports edits to the host through events. Property-grid
' edits are routed by row: the focused grid characteristic or tree node is updated, and then
' ItemUpdated, DataChanged and balloon events are raised. Draw and style handlers set fonts,
' images and colours from each item's type and State. Mouse handlers open a shared context menu.
' mInitialized gates the edit handlers, LockBalloons and mRetiredNumbers link balloon selection to
' cell colouring, and SetGlobalUpdateFlag is raised False before bulk updates and True after them.
#Region "Imports"
Imports System.io
Imports System.ComponentModel
Imports System.Windows
Imports System.Runtime.InteropServices
Imports CodeStack.SwEx.AddIn
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports SolidWorksTools.SWHelper

Imports Inspection2020.CADSnapshots
Imports Inspection2020.Keyence
Imports Inspection2020.MeasuringTools
Imports Inspection2020.Composer
Imports Inspection2020.DrariVia
Imports Inspection2020.XML
Imports Inspection2020.Zeiss
Imports Inspection2020.Net.MCAD
Imports Inspection2020.Net.MCADCore
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports System.Drawing
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraVerticalGrid
Imports ComponentFactory.Krypton.Toolkit

#End Region

Namespace Inspection2020
Partial Public Class XCTUserControl

    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' One shared font instance is reused by the style handlers for value cells, so styling a cell
    ''' does not allocate a new font.
    ''' </summary>
    Private Shared ReadOnly mGdtValueFont As New Font("SOLIDWORKS GDT", 10, FontStyle.Regular)

    ''' <summary> Handles event when any of the property grid cells is changed. </summary>
    ''' <remarks>
    ''' <para> Updates the current IX data model afterwards. </para>
    ''' </remarks>
    Private Sub PropGrid_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles mPropGrid.CellValueChanged
        ' Any exception is shown in a critical message box rather than propagating out of the grid
        ' event.
        Try
            ' When mInitialized is False, every property-grid edit is ignored. The context-menu
            ' handlers clear it while they move focus.
            If mInitialized Then
                ' Every branch except the Method, Process and AQL rows acts on the characteristic
                ' in the focused grid row, not on the tree list's focused node.
                Dim focusedRowIndex As Integer = DirectCast(gridViewCharacteristics, ColumnView).FocusedRowHandle

                If e.Row.Equals(rowSelected) Then
                    Dim character As ExtDrariViaCharacteristic = TryCast(gridViewCharacteristics.GetRow(focusedRowIndex), ExtDrariViaCharacteristic)
                    If character IsNot Nothing Then
                        'update flags
                        UpdateCADObject(character, "Selected", e.Value)

                        'handle balloons lock
                        If LockBalloons Then
                            ' Re-selecting restores the saved number and takes it out of the
                            ' retired pool. Deselecting saves the current number in
                            ' BackupAttributeNumber first.
                            If e.Value = True Then
                                character.AttributeNumber = character.BackupAttributeNumber
                                Me.RemoveRetiredNumber(character.AttributeNumber)
                            Else
                                character.BackupAttributeNumber = character.AttributeNumber
                                ' The number is retired only when no other child of the same
                                ' parent remains in the Selected state.
                                If Not ExtCADObject.IsAtLeastOneChildInState(character.Parent, ExtCADObjectState.Selected) Then
                                    Me.AddToRetiredNumbers(character.BackupAttributeNumber)
                                End If
                            End If
                        End If

                        'update data
                        RaiseEvent ItemUpdated(Me, character)

                        'update grid and control
                        RaiseEvent SetGlobalUpdateFlag(False)
                        ' UpdateDataControls runs between SetGlobalUpdateFlag(False) and
                        ' SetGlobalUpdateFlag(True), so the host can hold off its own updates
                        ' until the controls are rebuilt.
                        Me.UpdateDataControls(mLockBalloons)
                        RaiseEvent SetGlobalUpdateFlag(True)

                        ' update balloon
                        Dim autoBalloon As Boolean = True
                        ' autoBalloon starts True, so balloons are refreshed unless a
                        ' GetAutoBalloonFlag handler clears it.
                        RaiseEvent GetAutoBalloonFlag(autoBalloon)
                        If autoBalloon Then
                            Dim characteristicsList As New BindingList(Of ExtDrariViaCharacteristic)
                            If LockBalloons Then
                                characteristicsList.Add(character)
                            Else
                                ' When balloons are not locked, every row from the focused one to
                                ' the last row is collected. For example, focused row 3 of 10 rows
                                ' gives rows 3 through 9.
                                GetCharacteristicsList(characteristicsList, focusedRowIndex, Me.gridViewCharacteristics.RowCount - 1)
                            End If

                            ' The event is raised only if at least one characteristic was
                            ' collected.
                            If characteristicsList.Count > 0 Then
                                RaiseEvent UpdateSelectedCharactersticsBalloon(Me, characteristicsList)
                            End If
                        End If

                        RaiseEvent DataChanged(Me, character, "Selected")
                    End If

                ElseIf e.Row.Equals(rowValue) OrElse e.Row.Equals(rowMinusTol) OrElse e.Row.Equals(rowPlusTol) Then
                    Dim characteristic As ExtDrariViaCharacteristic = TryCast(gridViewCharacteristics.GetRow(focusedRowIndex), ExtDrariViaCharacteristic)

                    If characteristic IsNot Nothing Then
                        ' Editing the value or either tolerance marks the characteristic as user
                        ' defined. DataChanged then carries the row's own field name.
                        characteristic.IsUserDefined = True

                        'refresh data in balloons
                        RaiseEvent DataChanged(Me, characteristic, e.Row.Properties.FieldName)

                        ' Refreshes the grid so the edited value shows in the characteristics list
                        ' at once.
                        gridViewCharacteristics.RefreshData()

                    End If

                ElseIf e.Row.Equals(rowKey) Then
                    Dim characteristic As ExtDrariViaCharacteristic = TryCast(gridViewCharacteristics.GetRow(focusedRowIndex), ExtDrariViaCharacteristic)
                    If characteristic IsNot Nothing Then
                        ' The key change and its balloon refresh run inside one
                        ' SetGlobalUpdateFlag(False)/(True) pair. Only this characteristic's
                        ' balloon is updated, whether or not balloons are locked.
                        RaiseEvent SetGlobalUpdateFlag(False)
                        ProcessIXCharacteristic(characteristic, "Key", e.Value)

                        RaiseEvent DataChanged(Me, characteristic, "Key")

                        ' update balloon
                        Dim autoBalloon As Boolean = True
                        RaiseEvent GetAutoBalloonFlag(autoBalloon)
                        If autoBalloon Then
                            Dim characteristicsList As New BindingList(Of ExtDrariViaCharacteristic)
                            characteristicsList.Add(characteristic)
                            RaiseEvent UpdateSelectedCharactersticsBalloon(Me, characteristicsList)
                        End If
                        RaiseEvent SetGlobalUpdateFlag(True)
                    End If


                ElseIf e.Row.Equals(rowReference) Then
                    Dim characteristic As ExtDrariViaCharacteristic = TryCast(gridViewCharacteristics.GetRow(focusedRowIndex), ExtDrariViaCharacteristic)
                    If characteristic IsNot Nothing Then
                        ProcessIXCharacteristic(characteristic, "Reference", e.Value)
                        RaiseEvent DataChanged(Me, characteristic, "Reference")
                    End If

                ElseIf e.Row.Equals(rowQty) Then
                    Dim characteristic As ExtDrariViaCharacteristic = TryCast(gridViewCharacteristics.GetRow(focusedRowIndex), ExtDrariViaCharacteristic)
                    If characteristic IsNot Nothing Then
                        ' The quantity edit is only reported through DataChanged. No other
                        ' processing happens here.
                        RaiseEvent DataChanged(Me, characteristic, "Quantity")
                    End If

                ElseIf e.Row.Equals(rowMethod) Then
                    ' A value typed into the Method row is added to cboMethods only when it is not
                    ' already listed, so duplicates are never added and the event fires only for
                    ' new entries.
                    If cboMethods.Items.IndexOf(e.Value) < 0 Then
                        cboMethods.Items.Add(e.Value)
                        RaiseEvent InspectionMethodsChanged(Me)
                    End If

                ElseIf e.Row.Equals(rowProcess) Then
                    ' Process entries follow the same rule: a new value is added once and
                    ' ProcessesChanged is raised.
                    If cboProcesses.Items.IndexOf(e.Value) < 0 Then
                        cboProcesses.Items.Add(e.Value)
                        RaiseEvent ProcessesChanged(Me)
                    End If
                End If

            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub

    Private Sub PropGrid_CellValueChanging(sender As Object, e As CellValueChangedEventArgs) Handles mPropGrid.CellValueChanging
        Try
            If mInitialized Then
                ' The AQL row acts on the tree list's focused node and picks the annotation or
                ' characteristic processing path by the record's type.
                If e.Row.Equals(rowAQL) Then 'saving the cell value has to be done on CellValueChanging event so it does not lose the value after focusing in the grid
                    Dim node As TreeListNode = mTreeList.FocusedNode
                    Dim data As ExtCADObject = mTreeList.GetDataRecordByNode(node)
                    If TypeOf data Is ExtCADAnnotation Then
                        ProcessCADAnnotation(data, "AQL", e.Value)
                    ElseIf TypeOf data Is ExtDrariViaCharacteristic Then
                        ProcessIXCharacteristic(data, "AQL", e.Value)
                    End If
                    ' DataChanged and the grid refresh happen even when the record is of neither
                    ' type.
                    RaiseEvent DataChanged(Me, data, e.Row.Properties.FieldName)
                    Me.mPropGrid.Refresh()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the data model's child order to match the tree list's current node order, recursing
    ''' into each node's children.
    ''' </summary>
    Private Sub UpdateSourceToCurrentTreeListOrder(ByRef nodes As TreeListNodes)
        If nodes IsNot Nothing Then
            If nodes.Count > 0 Then

                ' Nodes are walked from last to first. Each item is removed from its parent and
                ' reinserted at its tree index, or appended when that index is past the end.
                ' Example with three children: i=2 leaves two children, so 2 is not less than 2
                ' and the item is appended; i=1 leaves two again, so it is inserted at 1.
                For i = nodes.Count - 1 To 0 Step -1
                    Dim node As TreeListNode = nodes(i)
                    Dim data As ExtCADObject = mTreeList.GetDataRecordByNode(node)
                    ' Items without a parent are not moved, but their child nodes are still
                    ' visited.
                    Dim dataParent = data.Parent
                    If dataParent IsNot Nothing Then
                        Dim indexInParent = dataParent.RemoveChild(data, False)
                        ' Only a child that RemoveChild reports as found (an index other than -1)
                        ' is reinserted.
                        If indexInParent <> -1 Then
                            If TypeOf dataParent Is ExtCADAnnotation Then
                                Dim dataParentAnnotation As ExtCADAnnotation = CType(dataParent, ExtCADAnnotation)
                                Dim character As ExtDrariViaCharacteristic = CType(data, ExtDrariViaCharacteristic)
                                ' Under an annotation with more than one subgroup, the child goes
                                ' back by its own SubGroup and SubGroupIndex, not by its tree
                                ' position. Otherwise it goes into subgroup 0 at index i.
                                If dataParentAnnotation.SubGroupCount > 1 Then
                                    'look for the subgroup
                                    Dim subGroupNumber As Integer = character.SubGroup
                                    dataParentAnnotation.InsertChildWithIndex(character, character.SubGroup, character.SubGroupIndex)
                                Else
                                    If i < dataParent.Children.Count Then
                                        dataParentAnnotation.InsertChildWithIndex(data, 0, i)
                                    Else
                                        dataParentAnnotation.AddChild(data)
                                    End If
                                End If
                            Else
                                If i < dataParent.Children.Count Then
                                    dataParent.InsertChild(data, i)
                                Else
                                    dataParent.AddChild(data)
                                End If
                            End If
                        End If
                    End If
                    'go deeper
                    UpdateSourceToCurrentTreeListOrder(node.Nodes)
                Next

            End If
        End If
    End Sub


    ''' <summary>
    ''' Only the Value row is styled, using the focused grid row's type. Any exception is swallowed
    ''' so cell drawing continues.
    ''' </summary>
    Private Sub PropGrid_CustomDrawRowValueCell(sender As Object, e As CustomDrawRowValueCellEventArgs) Handles mPropGrid.CustomDrawRowValueCell
        Try

            If e.Row.Equals(rowValue) Then
                Dim cadObject As Object
                cadObject = gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle)

                If TypeOf cadObject Is ExtGTOL Then

                    ' Each matched type gets the GDT font at size 10. Rows of other types keep
                    ' their default font.
                    e.Appearance.Font = New Font("SOLIDWORKS GDT", 10, FontStyle.Regular)
                ElseIf TypeOf cadObject Is ExtDrariViaCharacteristic Then

                    e.Appearance.Font = New Font("SOLIDWORKS GDT", 10, FontStyle.Regular)
                ElseIf TypeOf cadObject Is ExtCADAnnotation Then
                    If DirectCast(cadObject, ExtCADAnnotation).Type = ExtAttributeType_e.GTOL Then
                        e.Appearance.Font = New Font("SOLIDWORKS GDT", 10, FontStyle.Regular)
                    Else
                        e.Appearance.Font = New Font("SOLIDWORKS GDT", 10, FontStyle.Regular)
                    End If
                End If
            End If
        Catch
        End Try
    End Sub

    Private Sub TreeList_GetSelectImage(sender As Object, e As GetSelectImageEventArgs) Handles mTreeList.GetSelectImage
        Try
            If e.Node IsNot Nothing Then
                ' -1 is the default, so nodes that are not annotations, or annotation types not
                ' listed below, show no image.
                e.NodeImageIndex = -1

                Dim data = mTreeList.GetDataRecordByNode(e.Node)

                If data IsNot Nothing AndAlso TypeOf data Is ExtCADAnnotation Then

                    Select Case DirectCast(data, ExtCADAnnotation).Type
                        ' Maps annotation types to image indexes 0 to 5. Both GTOL types share
                        ' index 1, and the three note-like types share index 2.
                        Case ExtAttributeType_e.Dimension
                            e.NodeImageIndex = 0
                        Case ExtAttributeType_e.GTOL, ExtAttributeType_e.GTOL_MACAD
                            e.NodeImageIndex = 1
                        Case ExtAttributeType_e.Note, ExtAttributeType_e.MNote, ExtAttributeType_e.MLeader
                            e.NodeImageIndex = 2
                        Case ExtAttributeType_e.HoleCallout
                            e.NodeImageIndex = 3
                        Case ExtAttributeType_e.WeldSymbol
                            e.NodeImageIndex = 4
                        Case ExtAttributeType_e.SurfaceFinishSymbol
                            e.NodeImageIndex = 5
                    End Select
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub

    Private Sub TreeList_NodeCellDraw(sender As Object, e As CustomDrawNodeCellEventArgs) Handles mTreeList.CustomDrawNodeCell
        Try
            If e.Node IsNot Nothing Then
                Dim data = mTreeList.GetDataRecordByNode(e.Node)

                Dim treeList = TryCast(sender, ExtTreeList)
                ' Only the focused node is custom drawn. Other nodes fall through to default
                ' drawing.
                If treeList.FocusedNode IsNot Nothing AndAlso e.Node.Id = treeList.FocusedNode.Id Then
                    Dim fillBrush As Brush = New SolidBrush(Color.DarkBlue)
                    Dim textBrush As Brush = New SolidBrush(Color.White)
                    ' Fills the cell dark blue and draws its text in white with the cell's own
                    ' font and string format. Both brushes are disposed after use.
                    e.Graphics.FillRectangle(fillBrush, e.Bounds)

                    Dim rectangle As RectangleF = New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
                    e.Graphics.DrawString(e.CellText, e.Appearance.Font, textBrush, rectangle, e.Appearance.GetStringFormat())
                    fillBrush.Dispose()
                    textBrush.Dispose()
                    ' Handled = True stops the tree list's default drawing from painting over this
                    ' highlight.
                    e.Handled = True
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub
    Private Sub GridViewCharacteristics_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles gridViewCharacteristics.RowCellStyle
        Try
            Dim View As GridView = DirectCast(sender, GridView)
            Dim character As ExtDrariViaCharacteristic
            ' Negative row handles, which DevExpress uses for group and new-item rows, are
            ' skipped.
            If e.RowHandle >= 0 Then

                character = DirectCast(DirectCast(gridViewCharacteristics.GetRow(e.RowHandle), Object), ExtDrariViaCharacteristic)

                If e.Column.FieldName = "AttributeNumber" OrElse e.Column.FieldName = "BalloonNumber" Then
                    'when balloons are locked add background color for retired balloon numbers
                    If Me.LockBalloons Then
                        ' A row is greyed only when balloons are locked, its AttributeNumber is
                        ' empty and its backup number parses as a number in mRetiredNumbers. For
                        ' example, a backup of "12" parses to 12 and is greyed if 12 is retired.
                        If character.AttributeNumber = "" Then
                            Dim num As Double = 0
                            If Double.TryParse(character.BackupAttributeNumber, num) Then
                                If Me.mRetiredNumbers.Contains(num) Then
                                    e.Appearance.BackColor = Color.LightGray
                                End If
                            End If
                        End If
                    End If

                ElseIf e.Column.FieldName = "ValueString" Then

                    Dim type As Type = character.GetType
                    If TypeOf character Is ExtGTOL Then

                        e.Appearance.Font = mGdtValueFont
                    Else

                        e.Appearance.Font = mGdtValueFont
                    End If
                End If
                ' State colours apply to every column of the row: pink background for Missing,
                ' grey text for NotSelected, light blue for Updated and light green for
                ' NewlyDetected. Other states keep the default appearance.
                Select Case character.State
                    Case ExtCADObjectState.Missing
                        e.Appearance.BackColor = Color.Pink
                    Case ExtCADObjectState.NotSelected
                        e.Appearance.ForeColor = Color.Gray
                    Case ExtCADObjectState.Updated
                        e.Appearance.BackColor = Color.LightBlue
                    Case ExtCADObjectState.NewlyDetected
                        e.Appearance.BackColor = Color.LightGreen
                End Select
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the grid's font and state colour rules to tree list nodes. Unlike the grid handler,
    ''' this one has no exception handler.
    ''' </summary>
    Private Sub TreeList_NodeCellStyle(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles mTreeList.NodeCellStyle
        Dim data = mTreeList.GetDataRecordByNode(e.Node)

        If data IsNot Nothing Then

            If e.Column.Name = "ValueString" Then

                Dim type As Type = data.GetType
                If TypeOf data Is ExtGTOL Then

                    e.Appearance.Font = mGdtValueFont
                ElseIf TypeOf data Is ExtDrariViaCharacteristic Then

                    e.Appearance.Font = mGdtValueFont
                ElseIf TypeOf data Is ExtCADAnnotation Then

                    e.Appearance.Font = mGdtValueFont

                End If
            End If

            ' Same state-to-colour mapping as the characteristics grid, so both views show an item
            ' identically.
            Dim state = data.State

            If state = ExtCADObjectState.Missing Then
                e.Appearance.BackColor = Color.Pink
            ElseIf state = ExtCADObjectState.NotSelected Then
                e.Appearance.ForeColor = Color.Gray
            ElseIf state = ExtCADObjectState.Updated Then
                e.Appearance.BackColor = Color.LightBlue
            ElseIf state = ExtCADObjectState.NewlyDetected Then
                e.Appearance.BackColor = Color.LightGreen
            End If
        End If

    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Image index 2 is set on click, 1 on hover or mouse-up, and 0 when the mouse leaves.
        btnHelp.ImageIndex = 2
        RaiseEvent ShowHelp()
    End Sub

    Private Sub btnHelp_MouseOver(sender As Object, e As EventArgs) Handles btnHelp.MouseHover, btnHelp.MouseUp
        btnHelp.ImageIndex = 1
    End Sub

    Private Sub btnHelp_MouseOut(sender As Object, e As EventArgs) Handles btnHelp.MouseLeave
        btnHelp.ImageIndex = 0

    End Sub

    Private Sub title_Paint(sender As Object, e As Windows.Forms.PaintEventArgs) Handles lblDrariVia.Paint

        ' The pmpbg resource is drawn once per pixel column from x=1 to Width-2 at y=1, tiling the
        ' label background.
        For i As Integer = 1 To Me.lblDrariVia.Width - 2
            e.Graphics.DrawImage(My.Resources.pmpbg, New System.Drawing.Point(i, 1))
        Next

        Dim stringFormat As New StringFormat()
        stringFormat.LineAlignment = StringAlignment.Center
        stringFormat.Alignment = StringAlignment.Center

        Dim rectf As New RectangleF(0, 0, Me.lblDrariVia.Width, Me.lblDrariVia.Height)

        ' The label text is drawn centred both ways over the whole label in near-black (25,25,25).
        e.Graphics.DrawString(Me.lblDrariVia.Text, Me.lblDrariVia.Font, New SolidBrush(Color.FromArgb(25, 25, 25)), rectf, stringFormat)

    End Sub

    Private Sub btnBalloonDocument_Click(sender As Object, e As EventArgs) Handles btnBalloonDocument.Click
        ' Raises BalloonDocument with both flags False.
        RaiseEvent BalloonDocument(Me, False, False)
    End Sub


    Private Sub gridviewCharacteristics_MouseUp(sender As Object, e As MouseEventArgs) Handles gridViewCharacteristics.MouseUp
        Try
            ' A right-click inside a data row sets the menu item states for that row and opens the
            ' menu at the screen cursor position.
            If e.Button = MouseButtons.Right Then
                Dim hi As GridHitInfo = gridViewCharacteristics.CalcHitInfo(e.Location)

                If hi IsNot Nothing AndAlso hi.InRow Then
                    Dim row As ExtDrariViaCharacteristic = DirectCast(DirectCast(gridViewCharacteristics.GetRow(hi.RowHandle), Object), ExtDrariViaCharacteristic)
                    SetContextMenuItemsStatus(GridViewMenuStrip, row)

                    GridViewMenuStrip.Show(Control.MousePosition)
                End If
            End If

            ' Runs for any mouse button, not only right-clicks.
            Me.IsMouseOnIXFeatureManager = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            ' mInitialized is set True in Finally, so property-grid edits are handled again even
            ' if showing the menu fails.
            mInitialized = True
        End Try
    End Sub

    Private Sub treeList_MouseClick(sender As Object, e As MouseEventArgs) Handles mTreeList.MouseClick
        Try
            If e.Button = MouseButtons.Right Then
                Dim ht As TreeListHitInfo = Me.mTreeList.CalcHitInfo(e.Location)
                If ht IsNot Nothing AndAlso ht.Node IsNot Nothing Then
                    ' Focusing the clicked node first makes the menu act on that node and moves
                    ' the property grid to it.
                    Me.mTreeList.FocusedNode = ht.Node
                    If Me.mTreeList.FocusedNode IsNot Nothing Then

                        ' Clearing mInitialized makes the property-grid edit handlers ignore
                        ' changes while focus moves. The Finally block restores it.
                        mInitialized = False
                        Dim data As Object
                        data = mTreeList.GetDataRecordByNode(Me.mTreeList.FocusedNode)

                        ' The menu opens at the click point relative to the tree list, and only
                        ' for records that are ExtCADObject.
                        If TypeOf data Is ExtCADObject Then
                            SetContextMenuItemsStatus(GridViewMenuStrip, data)
                            GridViewMenuStrip.Show(mTreeList, New System.Drawing.Point(e.X, e.Y))
                        End If

                    End If
                End If
            End If

            ' Marked for every mouse click on the tree list, whatever the button.
            Me.IsMouseOnIXFeatureManager = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            mInitialized = True
        End Try
    End Sub

End Class
End Namespace
