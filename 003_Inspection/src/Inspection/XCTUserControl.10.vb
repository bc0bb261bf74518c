' Handles editing of balloon characteristics: it pushes property-grid edits from CAD annotations
' down to their characteristics, and it supports drag-and-drop reordering in the characteristics
' grid. ProcessCADAnnotation works out each characteristic's balloon text and passes it to
' ProcessIXCharacteristic, which applies the field and then calls UpdateCADObject. A shared flag
' records when the mouse is over the tree, tool strip or property panels. The drag path runs from
' MouseDown (records downHitInfo) through MouseMove (starts DoDragDrop), DragOver (sets
' dropTargetRowHandle and the scroll direction, then repaints) and Paint (draws the drop line) to
' DragDrop (calls MoveRow between the two SetGlobalUpdateFlag events).
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports System.Linq
Imports DevExpress.XtraTreeList
Imports System.Collections.Generic
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Data
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.ButtonsPanelControl
Imports DevExpress.XtraEditors.Controls


Namespace Inspection
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Shared by every instance of the control; the handlers in this file only ever set it to True.
    ''' </summary>
    Public Shared IsMouseOnIXFeatureManager As Boolean

#Region "Handle CADAnnotation"

    ''' <summary>
    ''' newValue is ByRef, so the caller receives the advanced number (for "#") and can pass it on
    ''' to the next annotation. Every other field name is copied to each child unchanged.
    ''' </summary>
    Private Sub ProcessCADAnnotation(ByRef CADAnnotation As ExtCADAnnotation, ByVal fieldName As String, ByRef newValue As Object)
        If CADAnnotation IsNot Nothing Then
            Dim characteristics As ArrayList = CADAnnotation.Children

            If fieldName.Equals("#") Then
                Dim groupedCharacteristics As List(Of ArrayList) = CADAnnotation.GetGroupedChildren()
                ' When LockBalloons is True, every characteristic counts as selected, both here
                ' and in the loops below.
                Dim groupCount As Integer = GetSelectedCharacteristicCount(groupedCharacteristics)
                Dim parentIndex As Integer = 1
                Dim childIndex As Integer = 1

                'Check if users delete the balloon and put an extra period(.) in the regular Balloon(ex. 1..2)
                If (groupCount >= 1 AndAlso String.IsNullOrEmpty(newValue)) Then
                    ' An annotation with at least one selected child never ends up with an empty
                    ' number; it takes mNextAvailableNumber.
                    newValue = mNextAvailableNumber
                End If

                ' Several selected children get dotted sub-numbers. For example, with newValue 5,
                ' a group whose selected items have SubLevel 1 then 2 gives "5.1" and "5.2.1", and
                ' a following group with one selected item gives "5.3".
                If (groupCount > 1) Then
                    'Actually, this is group with the same cad annotation instance
                    'Sorting
                    For Each characteristicsInGroup As ArrayList In groupedCharacteristics
                        ' childIndex restarts in each group, but parentIndex carries on across
                        ' groups so that sub-numbers keep rising.
                        childIndex = 1
                        Dim subGroupCount As Integer = GetSelectedCharacteristicCount(characteristicsInGroup)
                        Dim lastSubLevel As Integer = 0

                        If (subGroupCount > 1) Then
                            For Each item As ExtDrariViaCharacteristic In characteristicsInGroup
                                If (LockBalloons OrElse item.Selected) Then
                                    lastSubLevel = item.SubLevel
                                    If (lastSubLevel > 1) Then
                                        ProcessIXCharacteristic(item, fieldName, newValue & "." & parentIndex.ToString() & "." & childIndex.ToString())
                                        childIndex += 1
                                    Else
                                        ProcessIXCharacteristic(item, fieldName, newValue & "." & parentIndex.ToString())
                                        parentIndex += 1
                                    End If
                                Else
                                    ' Unselected children are given an empty number rather than
                                    ' being skipped, which clears any old balloon text.
                                    ProcessIXCharacteristic(item, fieldName, "")
                                End If
                            Next

                            'Increase the parentIndex by one if the last item is Subgroup Characteristic
                            If (lastSubLevel > 1) Then
                                ' Makes the next group start at a new parent index when the
                                ' previous group ended on a sub-level child. In the example,
                                ' parentIndex goes from 2 to 3.
                                parentIndex += 1
                            End If
                        ElseIf subGroupCount = 1 Then
                            For Each item As ExtDrariViaCharacteristic In characteristicsInGroup
                                If (LockBalloons OrElse item.Selected) Then
                                    ProcessIXCharacteristic(item, fieldName, newValue & "." & parentIndex.ToString())
                                Else
                                    ProcessIXCharacteristic(item, fieldName, "")
                                End If
                            Next
                            ' A single-selection group uses exactly one parent index.
                            parentIndex += 1
                        Else
                            ' Groups with nothing selected are cleared and consume no index.
                            For Each item As ExtDrariViaCharacteristic In characteristicsInGroup
                                ProcessIXCharacteristic(item, fieldName, "")
                            Next
                        End If
                    Next
                ElseIf groupCount = 1 Then
                    'Handle one to one case(MOV, bubble, or regular balloon)
                    For Each item As ExtDrariViaCharacteristic In characteristics
                        If (LockBalloons OrElse item.Selected) Then
                            ' Only one child is selected overall, so it takes the plain number
                            ' with no dotted suffix.
                            ProcessIXCharacteristic(item, fieldName, newValue)
                        Else
                            ProcessIXCharacteristic(item, fieldName, "")
                        End If
                    Next
                Else
                    ' No children are selected, so every child is cleared. newValue is then left
                    ' unchanged, because the renumbering block below is skipped.
                    For Each item As ExtDrariViaCharacteristic In characteristics
                        ProcessIXCharacteristic(item, fieldName, "")
                    Next
                End If

                ' Renumbering runs only when something was numbered. A retired number is swapped
                ' for mTempNextAvailableNumber. Otherwise mTempNextAvailableNumber is raised past
                ' the current number, and newValue is incremented for the next annotation.
                If (groupCount >= 1) Then
                    'Check if there's already a retired number with current number.  Then assign it to next number
                    '    Add current number to  mRetiredNumbersToSort if new
                    If mRetiredNumbers.Contains(CDbl(newValue)) Then
                        If newValue <> mTempNextAvailableNumber AndAlso Not mRetiredNumbersToSort.ContainsKey(CDbl(newValue)) Then
                            ' The annotation is recorded under its old retired number only once,
                            ' and only when that number differs from the replacement.
                            mRetiredNumbersToSort.Add(CDbl(newValue), CType(CADAnnotation, ExtCADObject))
                        End If
                        newValue = mTempNextAvailableNumber
                    Else
                        'Compare the current number with mTempNextAvailable and assign new one to it
                        Dim checkInteger As Integer
                        ' Plain integers, for example 7, raise mTempNextAvailableNumber to at
                        ' least 8.
                        If Integer.TryParse(newValue, checkInteger) Then
                            If mTempNextAvailableNumber <= checkInteger Then
                                mTempNextAvailableNumber = checkInteger + 1
                            End If
                        Else
                            Dim currentValueInString As String = newValue.ToString()
                            ' For a decimal value such as "7.2", the text before the first period
                            ' ("7") is parsed into groupCount. groupCount is reused here only as
                            ' the parse target, and then raises mTempNextAvailableNumber to at
                            ' least 8.
                            If Not String.IsNullOrEmpty(currentValueInString) AndAlso Integer.TryParse(Strings.Left(currentValueInString, currentValueInString.IndexOf(".")), groupCount) Then
                                If mTempNextAvailableNumber <= groupCount Then
                                    mTempNextAvailableNumber = groupCount + 1
                                End If
                            End If
                        End If

                        '   Increment number ahead
                        newValue += 1
                    End If
                End If
            Else
                For Each item As ExtDrariViaCharacteristic In characteristics
                    ProcessIXCharacteristic(item, fieldName, newValue)
                Next
            End If

            ' The annotation itself is updated last, using the final newValue. For "#", that is
            ' the already incremented or replaced number.
            UpdateCADObject(CADAnnotation, fieldName, newValue)
        End If
    End Sub

    ''' <summary>
    ''' Counts selected characteristics across all groups, skipping null or empty groups. Returns 0
    ''' for a null or empty list.
    ''' </summary>
    Private Function GetSelectedCharacteristicCount(ByRef groupCharacteristics As List(Of ArrayList)) As Integer
        Dim characteristicCount As Integer = 0
        If groupCharacteristics IsNot Nothing AndAlso groupCharacteristics.Count > 0 Then
            For Each characteristicsInGroup As ArrayList In groupCharacteristics
                If characteristicsInGroup IsNot Nothing AndAlso characteristicsInGroup.Count > 0 Then
                    For Each item As ExtDrariViaCharacteristic In characteristicsInGroup
                        If (LockBalloons OrElse item.Selected) Then
                            characteristicCount += 1
                        End If
                    Next
                End If
            Next
        End If

        Return characteristicCount
    End Function

    ''' <summary>
    ''' Single-group version of the count. As above, LockBalloons makes every item count.
    ''' </summary>
    Private Function GetSelectedCharacteristicCount(ByRef characteristics As ArrayList) As Integer
        Dim characteristicCount As Integer = 0
        If characteristics IsNot Nothing AndAlso characteristics.Count > 0 Then
            For Each item As ExtDrariViaCharacteristic In characteristics
                If (LockBalloons OrElse item.Selected) Then
                    characteristicCount += 1
                End If
            Next
        End If

        Return characteristicCount
    End Function

    ''' <summary>
    ''' Applies one edited field to a characteristic, then always forwards it to UpdateCADObject,
    ''' even when the field name matches no case.
    ''' </summary>
    Private Sub ProcessIXCharacteristic(ByRef IXCharacteristic As ExtDrariViaCharacteristic, ByVal fieldName As String, ByRef newValue As Object)
        If IXCharacteristic IsNot Nothing Then
            Select Case fieldName
                Case "Key"
                    IXCharacteristic.Key = CBool(newValue)
                    ' The existing balloon number's numeric part is reused unless either prefix
                    ' contains digits. In that case the number is cleared before regeneration.
                    Dim balloonNumber As String = IXCharacteristic.BalloonNumber
                    'Pass balloon number only when in edition mode
                    If ((Not String.IsNullOrEmpty(mKeyPrefix) AndAlso Not String.IsNullOrEmpty(ExtCommonModule.GetNumericPartAsString(mKeyPrefix, False))) _
                        Or (Not String.IsNullOrEmpty(mPrefix) AndAlso Not String.IsNullOrEmpty(ExtCommonModule.GetNumericPartAsString(mPrefix, False)))) Then
                        balloonNumber = ""
                    End If

                    ' Key characteristics are numbered with mKeyPrefix and others with mPrefix.
                    ' The same split is used for "#" below.
                    If IXCharacteristic.Key Then
                        ExtDrariViaCharacteristic.GenerateBalloonNumber(IXCharacteristic, ExtCommonModule.GetNumericPartAsString(IXCharacteristic.AttributeNumber, False), mKeyPrefix, "", ExtCommonModule.GetNumericPartAsString(balloonNumber, False))
                    Else
                        ExtDrariViaCharacteristic.GenerateBalloonNumber(IXCharacteristic, ExtCommonModule.GetNumericPartAsString(IXCharacteristic.AttributeNumber, False), mPrefix, "", ExtCommonModule.GetNumericPartAsString(balloonNumber, False))
                    End If

                Case "Classification"
                    ' Maps the localized display text back to an enum value by scanning every
                    ' value. If nothing matches, the current classification is kept.
                    Dim eArray As System.Array = System.Enum.GetValues(GetType(ExtAttributeClassification_e))
                    Dim classificationValue As ExtAttributeClassification_e = IXCharacteristic.Classification
                    For Each eNumber As ExtAttributeClassification_e In eArray
                        Dim tempClassificaion As String = CType(EnumLocalizer.TranslateClassification(eNumber).DisplayValue, String)
                        If tempClassificaion = newValue Then
                            classificationValue = EnumLocalizer.TranslateClassification(eNumber).Key
                            Exit For
                        End If
                    Next
                    IXCharacteristic.Classification = classificationValue


                Case "Selected"
                    IXCharacteristic.Selected = CBool(newValue)
                    ' Under LockBalloons, deselecting keeps the number in BackupAttributeNumber
                    ' and reselecting restores it. Retired-number bookkeeping follows the same
                    ' toggle.
                    If (IXCharacteristic.Selected) Then
                        IXCharacteristic.State = ExtCADObjectState.Selected
                        If (LockBalloons) Then
                            IXCharacteristic.AttributeNumber = IXCharacteristic.BackupAttributeNumber
                            RemoveRetiredNumber(IXCharacteristic.AttributeNumber)
                        End If
                    Else
                        IXCharacteristic.State = ExtCADObjectState.NotSelected
                        If (LockBalloons) Then
                            IXCharacteristic.BackupAttributeNumber = IXCharacteristic.AttributeNumber
                            ' A number is retired only when no sibling under the same parent is
                            ' still selected. This keeps a shared annotation number alive while
                            ' any child is in use.
                            If (Not ExtCADObject.IsAtLeastOneChildInState(IXCharacteristic.Parent, ExtCADObjectState.Selected)) Then
                                AddToRetiredNumbers(IXCharacteristic.AttributeNumber)
                            End If
                        End If
                    End If

                Case "#"
                    If IXCharacteristic.Key Then
                        ' For "#", newValue is the full text worked out by ProcessCADAnnotation,
                        ' including any dotted suffix or an empty string.
                        ExtDrariViaCharacteristic.GenerateBalloonNumber(IXCharacteristic, CStr(newValue), mKeyPrefix, "", "")
                    Else
                        ExtDrariViaCharacteristic.GenerateBalloonNumber(IXCharacteristic, CStr(newValue), mPrefix, "", "")
                    End If

                Case "InspectionMethod"
                    IXCharacteristic.InspectionMethod = CStr(newValue)

                Case "AQL"
                    IXCharacteristic.AQL = CStr(newValue)

                Case "Reference"
                    IXCharacteristic.Reference = CBool(newValue)

            End Select

            UpdateCADObject(IXCharacteristic, fieldName, newValue)
        End If
    End Sub

    ''' <summary>
    ''' mInitialized is cleared while Checked changes and is set to True afterwards. It therefore
    ''' ends True even if it was False before the call.
    ''' </summary>
    Private Sub SetToolStripMenuItemCheckState(ByRef toolStripMenuItem As ToolStripMenuItem, ByVal checked As Boolean)
        mInitialized = False
        toolStripMenuItem.Visible = True
        toolStripMenuItem.Checked = checked
        mInitialized = True
    End Sub

    ''' <summary>
    ''' A Nothing selection clears both the selected index and any typed text, rather than leaving
    ''' the previous choice shown.
    ''' </summary>
    Private Sub SetToolStipMenuItemComboItemSelected(ByRef toolStripMenuItem As ToolStripComboBox, ByRef selectedItem As Object)
        toolStripMenuItem.Visible = True
        If (selectedItem IsNot Nothing) Then
            toolStripMenuItem.SelectedItem = selectedItem
        Else
            toolStripMenuItem.SelectedIndex = -1
            toolStripMenuItem.Text = ""
        End If
    End Sub

    Private Sub SetToolStipMenuItemLabelComboItemSelected(ByRef toolStripMenuItem As ToolStripItemLabelComboBox, ByRef selectedItem As Object)
        toolStripMenuItem.Visible = True
        Dim clearComboBox As Boolean = False
        ' Unlike the plain combo helper, an empty string also clears the selection here, as well
        ' as Nothing.
        If selectedItem Is Nothing Then
            clearComboBox = True
        ElseIf TypeOf selectedItem Is String AndAlso String.IsNullOrEmpty(CStr(selectedItem)) Then
            clearComboBox = True
        End If

        If clearComboBox Then
            toolStripMenuItem.ComboBox.SelectedIndex = -1
            toolStripMenuItem.Text = ""
        Else
            toolStripMenuItem.ComboBox.SelectedItem = selectedItem
        End If
    End Sub

    Private Sub btnClearProject_Click(ByVal sender As Object, ByVal e As EventArgs)
        ClearData()
    End Sub

#End Region

#Region "Handle users push VDP button to leave focus of Property Grid then click FeatureManager design"
    ''' <summary>
    ''' Entering the tree takes keyboard focus from the property grid and marks the mouse as being
    ''' over the feature manager area.
    ''' </summary>
    Public Sub FocusTreeView() Handles mTreeList.MouseEnter
        mTreeList.Focus()
        IsMouseOnIXFeatureManager = True
    End Sub

    ''' <summary>
    ''' These MouseMove handlers keep the shared flag set while the pointer is over the dock panel,
    ''' tool strip or property grid.
    ''' </summary>
    Private Sub TreeDockPanel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeDockPanel.MouseMove
        IsMouseOnIXFeatureManager = True
    End Sub

    Private Sub toolStripCharMgr_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles toolStripCharMgr.MouseMove
        IsMouseOnIXFeatureManager = True
    End Sub

    Private Sub mPropGrid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mPropGrid.MouseMove
        IsMouseOnIXFeatureManager = True
    End Sub

    Private Sub mPropGridContainer_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PropertiesDockPanel_Container.MouseMove
        IsMouseOnIXFeatureManager = True
    End Sub
#End Region

#Region "Export To 3D PDF"
    ''' <summary>
    ''' The export itself is done by whoever handles ExportTo3DPDF; this control only raises the
    ''' event.
    ''' </summary>
    Private Sub ExportThreeDPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportThreeDPDF.Click
        RaiseEvent ExportTo3DPDF()
    End Sub
#End Region

#Region "Enabling Drag and Drop sorting rows in Balloon Control Grid"

    Private Sub gridViewCharacteristics_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles gridViewCharacteristics.MouseDown
        Dim view As GridView = CType(sender, GridView)
        If view Is Nothing Then Return
        ' Cleared on every press, so a later MouseMove can start a drag only from a press that
        ' qualified.
        downHitInfo = Nothing

        'Store mouse Down if it is not on the checkbox
        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))

        ' A drag may start only from a plain left click (no modifier keys) inside a row but not on
        ' the row indicator.
        If ([Control].ModifierKeys = Keys.None) AndAlso e.Button = MouseButtons.Left AndAlso (hitInfo.InRow) AndAlso hitInfo.HitTest <> GridHitTest.RowIndicator Then
            downHitInfo = hitInfo
        End If
    End Sub

    Private Sub gridViewCharacteristics_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gridViewCharacteristics.MouseMove
        Dim view As GridView = CType(sender, GridView)
        If view Is Nothing Then Return
        'Make sure this event is drop from Balloon Control Grid
        If (e.Button = MouseButtons.Left) And downHitInfo IsNot Nothing Then
            ' The drag starts once the pointer leaves a drag-size rectangle centred on the press
            ' point. For example, with a 4x4 size and a press at (100,50), the rectangle covers x
            ' 98–101, so a move to (103,50) starts the drag.
            Dim dragSize As Size = SystemInformation.DragSize
            If dragSize.IsEmpty Then Return
            Dim dragRect As New Rectangle(New Point(CInt(downHitInfo.HitPoint.X - dragSize.Width / 2), CInt(downHitInfo.HitPoint.Y - dragSize.Height / 2)), dragSize)

            If dragRect.IsEmpty Then Return
            If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                If gridViewCharacteristics.GetSelectedRows().Count() = 0 Then Return
                ' Nothing is dragged without a selection that IsValidSelectionForDragOperation
                ' accepts; downHitInfo stays set in that case.
                If Not IsValidSelectionForDragOperation() Then
                    Return
                End If
                If downHitInfo IsNot Nothing Then
                    ' DoDragDrop blocks until the drop ends, so the DragDrop handler still sees
                    ' downHitInfo before it is cleared below.
                    view.GridControl.DoDragDrop(downHitInfo, DragDropEffects.All)
                End If
                downHitInfo = Nothing
                ' Resetting to -1 stops Paint from drawing the drop line.
                dropTargetRowHandle = -1
            End If
        End If

    End Sub

    Private Sub gridCtrlCharacteristics_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gridCtrlCharacteristics.DragEnter
        'Specify a move-style cursor to let a user know that a node will move
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub gridCtrlCharacteristics_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gridCtrlCharacteristics.DragOver
        'Specify the node drop target
        Dim hitInfoTarget As GridHitInfo = DirectCast(e.Data.GetData(GetType(GridHitInfo)), GridHitInfo)
        If hitInfoTarget Is Nothing Then Return

        Dim grid As GridControl = CType(sender, GridControl)
        If grid Is Nothing Then Return
        Dim view As GridView = CType(grid.MainView, GridView)
        If view Is Nothing Then Return
        Dim hitInfo As GridHitInfo = view.CalcHitInfo(grid.PointToClient(New Point(e.X, e.Y)))

        If hitInfo Is Nothing Then Return

        ' specify a drop target row index
        If (hitInfo.HitTest = GridHitTest.EmptyRow) Then
            ' Pointing at the empty area below the rows targets one past the last data row.
            dropTargetRowHandle = view.DataRowCount
        Else
            dropTargetRowHandle = hitInfo.RowHandle
        End If
        ' A target at handle 0 or below (the first row or a special row) turns auto-scrolling off.
        If dropTargetRowHandle > 0 Then
            Dim viewInfo As GridViewInfo = CType(view.GetViewInfo(), GridViewInfo)
            If viewInfo Is Nothing Then Return
            ScrollingDirection = CalcScrollDirection(viewInfo, grid.PointToClient(New Point(e.X, e.Y)))
        Else
            ScrollingDirection = ScrollDirection.None
        End If
        ' Refresh triggers Paint, which redraws the drop line at the new target.
        grid.Refresh()
    End Sub

    ''' <summary>
    ''' Returns Up or Down when the pointer is within 20 pixels of the top or bottom of the rows
    ''' area. For example, with rows spanning 30–400, Y≤50 gives Up and Y≥380 gives Down. If the
    ''' area is so short that both hold, Down wins because it is checked second.
    ''' </summary>
    Private Function CalcScrollDirection(ByRef viewInfo As GridViewInfo, ByRef ptMouse As Point) As ScrollDirection
        Dim direction As ScrollDirection = ScrollDirection.None, deltaY As Integer = 20
        If ptMouse.Y <= (viewInfo.ViewRects.Rows.Top + deltaY) Then direction = ScrollDirection.Up
        If ptMouse.Y >= (viewInfo.ViewRects.Rows.Bottom - deltaY) Then direction = ScrollDirection.Down

        Return direction
    End Function

    ''' <summary>
    ''' The result is added to TopRowIndex in OnTimerTick, so the enum value serves as a row step.
    ''' None always yields None.
    ''' </summary>
    Private Function CalcScrollDelta(ByVal direction As ScrollDirection) As ScrollDirection
        If direction = ScrollDirection.None Then Return ScrollDirection.None

        If direction = ScrollDirection.Up Then Return CType(-1, ScrollDirection)

        Return ScrollDirection.Up
    End Function

    ''' <summary>
    ''' On each tick, reads the current cursor position, recomputes the direction, shifts the
    ''' visible rows and resets the interval to ScrollDelay.
    ''' </summary>
    Private Sub OnTimerTick(ByVal sender As Object, ByVal e As EventArgs)
        Dim view As GridView = gridViewCharacteristics
        If view Is Nothing Then Return
        Dim viewInfo As GridViewInfo = CType(view.GetViewInfo(), GridViewInfo)
        If viewInfo Is Nothing Then Return

        ScrollingDirection = CalcScrollDirection(viewInfo, view.GridControl.PointToClient(Cursor.Position))
        view.TopRowIndex += CalcScrollDelta(ScrollingDirection)
        scrollTimer.Interval = ScrollDelay
    End Sub

    Private Sub gridCtrlCharacteristics_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gridCtrlCharacteristics.DragDrop
        Dim grid As GridControl = CType(sender, GridControl)
        If grid Is Nothing Then Return
        Dim view As GridView = CType(grid.MainView, GridView)
        If view Is Nothing Then Return
        ' The target is recalculated from the drop point instead of reusing dropTargetRowHandle.
        Dim hitInfoTarget As GridHitInfo = view.CalcHitInfo(grid.PointToClient(New Point(e.X, e.Y)))
        ' Only a row dragged from this grid is moved; data from elsewhere is ignored.
        If hitInfoTarget Is Nothing OrElse e.Data.GetData(GetType(GridHitInfo)) Is Nothing Then Return

        Dim sourceRowHandle As Integer
        Dim targetRowHandle As Integer
        'Checking if users sort the list
        sourceRowHandle = downHitInfo.RowHandle
        targetRowHandle = hitInfoTarget.RowHandle
        ' MoveRow runs between SetGlobalUpdateFlag(False) and SetGlobalUpdateFlag(True). If
        ' MoveRow throws, the flag is not set back to True.
        RaiseEvent SetGlobalUpdateFlag(False)
        MoveRow(sourceRowHandle, targetRowHandle)
        RaiseEvent SetGlobalUpdateFlag(True)

    End Sub

    Private Sub UpdateBalloons(ByVal sourceRow As Integer, ByVal targetRow As Integer)
        ' Defaults to True, so balloons are updated unless a GetAutoBalloonFlag handler sets the
        ' ByRef argument to False.
        Dim autoBalloonFlag As Boolean = True
        RaiseEvent GetAutoBalloonFlag(autoBalloonFlag)

        If autoBalloonFlag Then
            Dim sourceIndex As Integer = 0
            Dim targetIndex As Integer = 0
            sourceIndex = sourceRow
            targetIndex = targetRow

            If gridViewCharacteristics IsNot Nothing Then
                Dim characteristicsList As New ComponentModel.BindingList(Of ExtDrariViaCharacteristic)
                GetCharacteristicsList(characteristicsList, sourceIndex, targetIndex)
                ' Handlers receive only the selected, not-newly-detected rows between the two
                ' indices. With no rows qualifying, they get an empty list.
                RaiseEvent UpdateSelectedCharactersticsBalloon(Me, characteristicsList)
            End If
        End If
    End Sub

    Private Sub GetCharacteristicsList(ByRef characteristics As ComponentModel.BindingList(Of ExtDrariViaCharacteristic), ByVal startingIndex As Integer, ByVal endIndex As Integer)
        ' The loop counts upward and includes both ends. If startingIndex is greater than
        ' endIndex, no rows are read and the list stays empty.
        For rowHandle As Integer = startingIndex To endIndex
            Dim row As ExtDrariViaCharacteristic = CType(gridViewCharacteristics.GetRow(rowHandle), ExtDrariViaCharacteristic)
            'If this newly detected CC from safe 2D then we won't auto balloon -> balloon char will be added by show auto balloons [user must click the button.]
            If Not row Is Nothing AndAlso row.State <> ExtCADObjectState.NewlyDetected AndAlso row.Selected Then
                characteristics.Add(CType(gridViewCharacteristics.GetRow(rowHandle), ExtDrariViaCharacteristic))
            End If
        Next
    End Sub

    Private Sub gridCtrlCharacteristics_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles gridCtrlCharacteristics.Paint
        ' The line is drawn only while a drop target is set; -1 disables it.
        If dropTargetRowHandle >= 0 Then
            Dim grid As GridControl = CType(sender, GridControl)
            If grid Is Nothing Then Return
            Dim view As GridView = CType(grid.MainView, GridView)
            If view Is Nothing Then Return
            Dim drawBelowRow As Boolean = False
            ' Targets inside the data range get a line along the row's bottom edge. The
            ' one-past-last target from DragOver uses the top edge.
            If dropTargetRowHandle < view.DataRowCount Then
                drawBelowRow = True
            Else
                drawBelowRow = False
            End If

            Dim viewInfo As GridViewInfo = CType(view.GetViewInfo(), GridViewInfo)
            If viewInfo Is Nothing Then Return
            Dim rhi As GridRowInfo = viewInfo.GetGridRowInfo(dropTargetRowHandle)
            ' When no row info exists for the handle, for example a row scrolled out of view,
            ' nothing is drawn.
            If rhi Is Nothing Then Return
            Dim ptStart As Point, ptEnd As Point
            If drawBelowRow Then
                ptStart = New Point(rhi.Bounds.Left, rhi.Bounds.Bottom - 1)
                ptEnd = New Point(rhi.Bounds.Right, rhi.Bounds.Bottom - 1)
                e.Graphics.DrawLine(Pens.Blue, ptStart, ptEnd)
            Else
                ptStart = New Point(rhi.Bounds.Left, rhi.Bounds.Top - 1)
                ptEnd = New Point(rhi.Bounds.Right, rhi.Bounds.Top - 1)
                e.Graphics.DrawLine(Pens.Blue, ptStart, ptEnd)
            End If
        End If
    End Sub

#End Region


End Class
End Namespace
