' Renumbers inspection characteristics and manages the characteristics grid's menus, mouse
' tracking and row drag-and-drop. UpdateDataControls walks the grid's bound list in order, giving
' each selected characteristic a balloon number (optionally with a ".n" sub-number) and clearing
' the numbers of unselected ones. UpdateDataControlsOld instead walks a CAD document tree through
' ProcessSheet, ProcessView, ProcessCADAnnotation and ProcessIXCharacteristic, passing one ByRef
' newValue down so each annotation continues the count from the one before. That walk raises
' mTempNextAvailableNumber above every number it hands out and parks annotations whose number is
' retired in mRetiredNumbersToSort; ReSortRetiredAnnotations then reinserts them. mLockBalloons
' and mInitialized are set for the length of a pass and then restored.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports DevExpress.XtraVerticalGrid
Imports System.Windows.Forms
Imports System.Type
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Xml.XPath
Imports System.Drawing

Namespace Inspection2020
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"

#End Region


#Region "Table Cell Changed method"
    ''' <summary>
    ''' Does nothing unless the grid is bound to a BindingList(Of ExtDrariViaCharacteristic). During
    ''' the loop, mLockBalloons holds the requested mode; skipping retired numbers uses the value
    ''' the field had before the call, kept in localLockBalloons.
    ''' </summary>
    Public Sub UpdateDataControls(ByVal preserveExistingBalloonNumbers As Boolean)
        Dim selectedChars As Object = gridCtrlCharacteristics.DataSource
        If TypeOf (selectedChars) Is BindingList(Of ExtDrariViaCharacteristic) Then
            Dim localLockBalloons As Boolean = mLockBalloons
            mLockBalloons = preserveExistingBalloonNumbers

            Dim previousIXChar As ExtDrariViaCharacteristic = Nothing
            ' Starts one below mStartNumber because the first selected row increments before use.
            ' With mStartNumber = 1, the first balloon is 1.
            Dim currentBalloonNumber As Integer = mStartNumber - 1
            Dim currentSubBalloonNumber As Integer = 1
            Dim currentSubString As String = ""
            Dim currentBalloonString As String = ""

            ' The group counts are rebuilt from scratch on every pass, so groups that no longer
            ' have selected members drop out.
            mDataSource.GroupedGUIDCounts.Clear()

            For Each IXChar As ExtDrariViaCharacteristic In selectedChars
                Dim parentAnnotation As ExtCADAnnotation = IXChar.Parent
                ' A row with no parent annotation is left untouched and does not become
                ' previousIXChar, so the next row is compared with the last row that was handled.
                If parentAnnotation Is Nothing Then
                    Continue For
                End If


                'Re-calculate the vairables
                If (incrementToNextInteger(previousIXChar, IXChar)) AndAlso IXChar.Selected Then
                    currentBalloonNumber += 1
                    currentSubBalloonNumber = 1
                    If (localLockBalloons = True) Then
                        ' Skipping works only when mRetiredNumbers is in ascending order. With
                        ' current 3 and retired {3, 4, 7}: 3 matches, giving 4; 4 matches, giving
                        ' 5; 7 is greater, so the walk stops at 5.
                        For Each retiredNumber As Integer In mRetiredNumbers
                            If (retiredNumber = currentBalloonNumber) Then
                                currentBalloonNumber += 1
                            ElseIf (retiredNumber > currentBalloonNumber) Then
                                Exit For
                            End If
                        Next
                    End If
                End If

                If (IXChar.Selected = True) Then
                    ' For the first member of a group, currentSubBalloonNumber is 1 (reset above
                    ' or by a non-grouped row). That adds the GroupGUID entry; later members raise
                    ' its count, so the count ends as the number of sub-numbered selected rows in
                    ' the group.
                    If (useSubNumbering(previousIXChar, IXChar)) Then
                        currentSubString = ("." + currentSubBalloonNumber.ToString)
                        If (currentSubBalloonNumber = 1) Then
                            mDataSource.GroupedGUIDCounts.Add(IXChar.GroupGUID, 1)
                        Else
                            mDataSource.GroupedGUIDCounts(IXChar.GroupGUID) = mDataSource.GroupedGUIDCounts(IXChar.GroupGUID) + 1
                        End If
                        currentSubBalloonNumber += 1
                        ' Shared-balloon and merged rows show only the integer. Other grouped rows
                        ' show "number.sub", so the second member of balloon 5 displays "5.2".
                        If IXChar.HasSharedBalloon OrElse IXChar.IsMergedCharacterstics = True Then
                            currentBalloonString = currentBalloonNumber.ToString
                        Else
                            currentBalloonString = currentBalloonNumber.ToString & currentSubString
                        End If
                    Else
                        currentSubString = ""
                        currentSubBalloonNumber = 1
                        currentBalloonString = currentBalloonNumber.ToString
                    End If
                    ' Key rows take mKeyPrefix. Merged rows get an attribute number without the
                    ' sub suffix, while other rows keep it.
                    If IXChar.Key = True Then
                        ExtDrariViaCharacteristic.GenerateBalloonNumber(IXChar, currentBalloonNumber.ToString + currentSubString, mKeyPrefix, "", currentBalloonString)
                    ElseIf IXChar.IsMergedCharacterstics = True Then
                        ExtDrariViaCharacteristic.GenerateBalloonNumber(IXChar, currentBalloonNumber.ToString, mPrefix, "", currentBalloonString)
                    Else
                        ExtDrariViaCharacteristic.GenerateBalloonNumber(IXChar, currentBalloonNumber.ToString + currentSubString, mPrefix, "", currentBalloonString)
                    End If
                Else
                    ' Empty strings for every part clear the balloon number of an unselected row.
                    ExtDrariViaCharacteristic.GenerateBalloonNumber(IXChar, "", "", "", "")
                End If


                ' Only selected rows become the comparison point for incrementToNextInteger and
                ' useSubNumbering.
                If IXChar.Selected = True Then
                    previousIXChar = IXChar
                End If

            Next

            mLockBalloons = localLockBalloons
            ' mInitialized stays False while the grid reloads, so code that tests the flag sees
            ' this refresh as internal. It is set back to True immediately afterwards.
            mInitialized = False
            gridCtrlCharacteristics.RefreshDataSource()
            mInitialized = True
            mPropGrid.Refresh()
            ' The document is re-ballooned only when mIsGlobalUpdate is set. The tree-based
            ' version below raises the event unconditionally.
            If (mIsGlobalUpdate = True) Then
                RaiseEvent BalloonDocument(Me, True, True)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Does nothing unless the tree is bound to an ExtCADDocument. The tree is hidden during the
    ''' walk and shown again after it.
    ''' </summary>
    Public Sub UpdateDataControlsOld(ByVal preserveExistingBalloonNumbers As Boolean)
        Dim selectedChars As Object = mTreeList.DataSource
        If TypeOf (selectedChars) Is ExtCADDocument Then
            Dim localLockBalloons As Boolean = mLockBalloons
            mLockBalloons = preserveExistingBalloonNumbers
            Dim currentBalloonNumber As Integer = mStartNumber
            ' mTempNextAvailableNumber starts at the start number. ProcessCADAnnotation raises it
            ' past every numeric balloon it assigns, and the final value becomes
            ' mNextAvailableNumber.
            mTempNextAvailableNumber = currentBalloonNumber
            mTreeList.Visible = False

            Dim cadDoc As ExtCADDocument = selectedChars
            ' "#" selects the numbering branch in each Process method, and currentBalloonNumber is
            ' carried through the whole tree.
            ProcessCADDocumentChildren(cadDoc, "#", currentBalloonNumber)

            selectedChars = cadDoc
            cadDoc = selectedChars

            ' Runs after the full walk so that every annotation parked under a retired number is
            ' known before any reinsertion.
            ReSortRetiredAnnotations(cadDoc)

            selectedChars = cadDoc

            mNextAvailableNumber = mTempNextAvailableNumber
            mLockBalloons = localLockBalloons
            mInitialized = False
            mTreeList.RefreshDataSource()
            mInitialized = True
            mTreeList.Visible = True
            mPropGrid.Refresh()
            RaiseEvent BalloonDocument(Me, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Each pass takes whichever key the collection lists first, offers that annotation to each
    ''' sheet in turn and stops at the first sheet whose InsertionMade returns True. The key is then
    ''' removed whether or not a sheet accepted it, so every entry is tried exactly once. If an
    ''' exception is thrown, the loop ends and any remaining entries stay in mRetiredNumbersToSort.
    ''' </summary>
    Private Sub ReSortRetiredAnnotations(ByRef CADDocument As ExtCADDocument)
        Try
            Dim orphansNotProcessed As Integer = mRetiredNumbersToSort.Count
            While (orphansNotProcessed > 0)
                Dim key As Integer = mRetiredNumbersToSort.Keys(0)
                Dim orphanAnnotation As ExtCADAnnotation = mRetiredNumbersToSort.Item(key)
                Dim childrenSheets As ArrayList = CADDocument.Children
                For i As Integer = 0 To childrenSheets.Count - 1
                    Dim annotationInserted As Boolean = DirectCast(childrenSheets(i), ExtSheet).InsertionMade(key, orphanAnnotation)
                    If annotationInserted Then
                        Exit For
                    End If
                Next
                mRetiredNumbersToSort.Remove(key)
                orphansNotProcessed = mRetiredNumbersToSort.Count
            End While
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' newValue is ByRef, so numbers assigned to annotations directly on the sheet and to
    ''' annotations inside its views form one running sequence. The sheet itself is updated last,
    ''' with the value left after all of its children.
    ''' </summary>
    Private Sub ProcessSheet(ByRef sheet As ExtSheet, ByVal fieldName As String, ByRef newValue As Object)
        If (Not sheet Is Nothing) Then
            Dim children As ArrayList = sheet.Views
            If Not children Is Nothing Then
                For Each child As ExtCADObject In children
                    If TypeOf (child) Is ExtCADAnnotation Then
                        Dim cadAnnotation As ExtCADAnnotation
                        cadAnnotation = child
                        ' Only the "#" field consults GetNextAvailableNumber. Other fields pass
                        ' the same value to every child unchanged.
                        If fieldName.Equals("#") Then
                            newValue = GetNextAvailableNumber(newValue, cadAnnotation)
                        End If
                        ProcessCADAnnotation(child, fieldName, newValue)
                    ElseIf TypeOf (child) Is ExtView Then
                        Dim cadView As ExtView
                        cadView = child
                        ProcessView(cadView, fieldName, newValue)
                    End If
                Next
            End If
            UpdateCADObject(sheet, fieldName, newValue)
        End If
    End Sub

    ''' <summary>
    ''' Works like ProcessSheet, one level down: it numbers the view's annotations in list order and
    ''' then updates the view with the resulting value.
    ''' </summary>
    Private Sub ProcessView(ByRef view As ExtView, ByVal fieldName As String, ByRef newValue As Object)
        If (Not view Is Nothing) Then
            Dim children As ArrayList = view.CADAnnotations
            If Not children Is Nothing Then
                For Each child As ExtCADAnnotation In children
                    If fieldName.Equals("#") Then
                        newValue = GetNextAvailableNumber(newValue, child)
                    End If
                    ProcessCADAnnotation(child, fieldName, newValue)
                Next
            End If
            UpdateCADObject(view, fieldName, newValue)
        End If
    End Sub

    ''' <summary>
    ''' For "#", this assigns balloon strings to the annotation's characteristics and advances
    ''' newValue for the next annotation. For any other field, the value is copied to every child
    ''' characteristic unchanged.
    ''' </summary>
    Private Sub ProcessCADAnnotation(ByRef CADAnnotation As ExtCADAnnotation, ByVal fieldName As String, ByRef newValue As Object)
        If (Not CADAnnotation Is Nothing) Then
            Dim children As ArrayList = CADAnnotation.Children
            If (fieldName.Equals("#")) Then
                Dim groupCharacteristics As List(Of ArrayList) = CADAnnotation.GetGroupedChildren
                ' When LockBalloons is True, every characteristic counts as selected, so locked
                ' numbering keeps numbers on unselected rows.
                Dim selectedCharCount As Integer = GetSelectedCharacteristicCount(groupCharacteristics)
                Dim groupCharIndex As Integer = 1
                Dim subCharIndex As Integer = 1

                If (selectedCharCount >= 1) Then
                    ' An empty incoming value is replaced by mNextAvailableNumber, but only when
                    ' something here will be numbered.
                    If String.IsNullOrEmpty(newValue) Then
                        newValue = mNextAvailableNumber
                    End If
                End If


                If (selectedCharCount > 1) Then 'Multiple selected 

                    ''Grouping logic in here
                    For Each groupChild As ArrayList In groupCharacteristics
                        ' subCharIndex restarts for each group, while groupCharIndex runs across
                        ' all groups of the annotation.
                        subCharIndex = 1
                        Dim count As Integer = GetSelectedCharacteristicCount(groupChild)
                        If (count > 1) Then
                            Dim levelIncreased As Integer = 0
                            ' Worked example with newValue 7 and a group whose counted children
                            ' have SubLevel 1, 2, 2. The first child gets "7.1" and groupCharIndex
                            ' becomes 2. The next two get "7.2.1" and "7.2.2". Because the last
                            ' counted child is at level 2, groupCharIndex then becomes 3 for the
                            ' next group.
                            For Each child As ExtDrariViaCharacteristic In groupChild
                                If (LockBalloons = True) OrElse (child.Selected = True) Then
                                    levelIncreased = child.SubLevel
                                    If (levelIncreased > 1) Then
                                        ProcessIXCharacteristic(child, fieldName, newValue.ToString & "." & groupCharIndex.ToString & "." & subCharIndex.ToString)
                                        subCharIndex += 1
                                    Else
                                        ProcessIXCharacteristic(child, fieldName, newValue.ToString & "." & groupCharIndex.ToString)
                                        groupCharIndex += 1
                                    End If
                                Else
                                    ProcessIXCharacteristic(child, fieldName, "")
                                End If
                            Next
                            ' levelIncreased holds the SubLevel of the last counted child. A group
                            ' that ends on a sub-level row therefore still advances the group
                            ' index.
                            If (levelIncreased > 1) Then
                                groupCharIndex += 1
                            End If
                        ElseIf (count = 1) Then
                            ' A group with exactly one counted child gives that child
                            ' "number.groupIndex" and clears the rest. Even a single survivor
                            ' carries the group suffix when other groups also have selections.
                            For Each child As ExtDrariViaCharacteristic In groupChild
                                If (LockBalloons = True) OrElse (child.Selected = True) Then
                                    ProcessIXCharacteristic(child, fieldName, newValue.ToString & "." & groupCharIndex.ToString)
                                Else
                                    ProcessIXCharacteristic(child, fieldName, "")
                                End If
                            Next
                            groupCharIndex += 1
                        Else
                            For Each child As ExtDrariViaCharacteristic In groupChild
                                ProcessIXCharacteristic(child, fieldName, "")
                            Next
                        End If
                       
                    Next
                ElseIf (selectedCharCount = 1) Then 'One selected
                    ' When only one characteristic in the whole annotation counts, it gets the
                    ' bare number with no suffix. This path uses Children rather than the grouped
                    ' lists.
                    For Each child As ExtDrariViaCharacteristic In children
                        If (LockBalloons = True) OrElse (child.Selected = True) Then
                            ProcessIXCharacteristic(child, fieldName, newValue)
                        Else
                            ProcessIXCharacteristic(child, fieldName, "")
                        End If
                    Next
                Else
                    For Each child As ExtDrariViaCharacteristic In children
                        ProcessIXCharacteristic(child, fieldName, "")
                    Next

                End If

                ' Bookkeeping runs only when a number was actually used. Annotations with nothing
                ' selected leave newValue unchanged, so the next annotation reuses it.
                If selectedCharCount >= 1 Then
                    ' A retired number is not reused for the sequence. If it differs from
                    ' mTempNextAvailableNumber, the first annotation holding it is parked for
                    ' ReSortRetiredAnnotations. The count then resumes from
                    ' mTempNextAvailableNumber. For example, with value 4 retired and temp next 6,
                    ' the annotation is parked under 4 and the following annotation gets 6.
                    If (mRetiredNumbers.Contains(newValue)) Then

                        If (newValue <> mTempNextAvailableNumber) Then

                            If Not mRetiredNumbersToSort.ContainsKey(newValue) Then
                                mRetiredNumbersToSort.Add(newValue, CADAnnotation)
                            End If
                        End If

                        newValue = mTempNextAvailableNumber
                    Else

                        Dim retVal As Integer
                        ' Keeps mTempNextAvailableNumber one above the highest number used. Using
                        ' 9 while it is 6 raises it to 10.
                        If Int32.TryParse(newValue, retVal) Then
                            If mTempNextAvailableNumber <= retVal Then
                                mTempNextAvailableNumber = retVal + 1
                            End If
                        Else
                            Dim strNewValue As String = newValue.ToString

                            If Not String.IsNullOrEmpty(strNewValue) Then
                                ' For a dotted value such as "12.3", only the part before the
                                ' first dot is parsed, so 12 raises the counter to 13.
                                If Int32.TryParse(Strings.Left(strNewValue, strNewValue.IndexOf(".")), retVal) Then
                                    If mTempNextAvailableNumber <= retVal Then
                                        mTempNextAvailableNumber = retVal + 1
                                    End If
                                End If
                            End If
                        End If


                        ' Steps the running value so the next annotation gets the following
                        ' number; 7 becomes 8.
                        newValue = newValue + 1

                    End If
                End If

            Else
                For Each child As ExtDrariViaCharacteristic In children
                    ProcessIXCharacteristic(child, fieldName, newValue)
                Next
            End If
            ' For "#", the annotation is updated with newValue as it stands after the retirement
            ' or increment step above.
            UpdateCADObject(CADAnnotation, fieldName, newValue)
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 for a null or empty list. Otherwise it counts children across all groups that are
    ''' selected, or all of them when LockBalloons is True.
    ''' </summary>
    Private Function GetSelectedCharacteristicCount(ByRef groupCharacteristics As List(Of ArrayList)) As Integer
        Dim selectedCharCount As Integer = 0
        'Grouping logic in here
        If Not groupCharacteristics Is Nothing AndAlso groupCharacteristics.Count > 0 Then
            For Each groupChild As ArrayList In groupCharacteristics
                For Each child As ExtDrariViaCharacteristic In groupChild
                    If (LockBalloons = True) OrElse (child.Selected = True) Then
                        selectedCharCount += 1
                    End If
                Next
            Next
        End If
        Return selectedCharCount
    End Function

    'Gets a count of selected children characteristics.
    'Used to evaluate when a balloon number need to change.
    Private Function GetSelectedCharacteristicCount(ByRef characteristics As ArrayList) As Integer
        ' Applies the same counting rule as the grouped overload to a flat list.
        Dim selectedCharCount As Integer = 0
        If Not characteristics Is Nothing AndAlso characteristics.Count > 0 Then
            For Each child As ExtDrariViaCharacteristic In characteristics
                If (LockBalloons = True) OrElse (child.Selected = True) Then
                    selectedCharCount += 1
                End If
            Next
        End If
        Return selectedCharCount
    End Function

    ''' <summary>
    ''' Dispatches on fieldName to set one property. An unrecognised name changes nothing on the
    ''' characteristic but still reaches UpdateCADObject.
    ''' </summary>
    Private Sub ProcessIXCharacteristic(ByRef IXCharacteristic As ExtDrariViaCharacteristic, ByVal fieldName As String, ByRef newValue As Object)
        If (Not IXCharacteristic Is Nothing) Then
            Select Case fieldName
                Case "Key"
                    IXCharacteristic.Key = newValue
                    ' Rebuilds the balloon from the numeric parts of the existing attribute and
                    ' balloon numbers. Only the prefix changes between key and non-key.
                    If IXCharacteristic.Key = True Then
                        ExtDrariViaCharacteristic.GenerateBalloonNumber(IXCharacteristic, GetNumericPartAsString(IXCharacteristic.AttributeNumber, False), mKeyPrefix, "", GetNumericPartAsString(IXCharacteristic.BalloonNumber, False))
                    Else
                        ExtDrariViaCharacteristic.GenerateBalloonNumber(IXCharacteristic, GetNumericPartAsString(IXCharacteristic.AttributeNumber, False), mPrefix, "", GetNumericPartAsString(IXCharacteristic.BalloonNumber, False))
                    End If
                Case "Classification"
                    IXCharacteristic.Classification = newValue
                Case "Selected"
                    IXCharacteristic.Selected = newValue
                    If (IXCharacteristic.Selected = True) Then
                        IXCharacteristic.State = ExtCADObjectState.Selected
                        ' Under locked balloons, reselecting restores the number saved at
                        ' deselection and takes it off the retired list.
                        If (LockBalloons = True) Then
                            IXCharacteristic.AttributeNumber = IXCharacteristic.BackupAttributeNumber
                            RemoveRetiredNumber(IXCharacteristic.AttributeNumber)
                        End If
                    Else
                        IXCharacteristic.State = ExtCADObjectState.NotSelected
                        If (LockBalloons = True) Then
                            IXCharacteristic.BackupAttributeNumber = IXCharacteristic.AttributeNumber

                            ' The number is retired only when no sibling under the same parent is
                            ' still selected, because a shared balloon stays in use while any of
                            ' its characteristics is selected.
                            Dim foundParentAndChildSelected As Boolean = ExtCADObject.IsAtLeastOneChildInState(IXCharacteristic.Parent, ExtCADObjectState.Selected)

                            If Not foundParentAndChildSelected Then
                                AddToRetiredNumbers(IXCharacteristic.AttributeNumber)
                            End If
                        End If
                    End If
                Case "#"
                    ' Balloon numbers produced by the tree walk get an empty display string,
                    ' unlike the grid path, which passes one.
                    If (IXCharacteristic.Key) Then
                        ExtDrariViaCharacteristic.GenerateBalloonNumber(IXCharacteristic, newValue, mKeyPrefix, "", "")
                    Else
                        ExtDrariViaCharacteristic.GenerateBalloonNumber(IXCharacteristic, newValue, mPrefix, "", "")
                    End If
                Case "InspectionMethod"
                    IXCharacteristic.InspectionMethod = newValue
                Case "AQL"
                    IXCharacteristic.AQL = newValue
                Case "Reference"
                    IXCharacteristic.Reference = newValue
            End Select
            UpdateCADObject(IXCharacteristic, fieldName, newValue)
        End If
    End Sub

#End Region


    'Setting ToolStrip uncheck
    Private Sub SetToolStripMenuItemCheckState(ByRef toolStripMenuItem As Windows.Forms.ToolStripMenuItem, ByVal checked As Boolean)
        ' mInitialized is False while Checked changes, so handlers that test the flag see the
        ' change as programmatic. The item is also made visible.
        mInitialized = False
        toolStripMenuItem.Visible = True
        toolStripMenuItem.Checked = checked
        mInitialized = True
    End Sub

    'Content MenuStrip Setting
    Private Sub SetToolStipMenuItemComboItemSelected(ByRef toolStripMenuItem As Windows.Forms.ToolStripComboBox, ByRef selectedItem As Object)
        toolStripMenuItem.Visible = True

        ' A Nothing item clears both the selection and the displayed text, rather than leaving the
        ' previous choice shown.
        If (Not selectedItem Is Nothing) Then
            toolStripMenuItem.SelectedItem = selectedItem
        Else
            toolStripMenuItem.SelectedIndex = -1
            toolStripMenuItem.Text = ""
        End If
    End Sub

    'ToolStripMenu Setting 
    Private Sub SetToolStipMenuItemLabelComboItemSelected(ByRef toolStripMenuItem As ToolStripItemLabelComboBox, ByRef selectedItem As Object)
        toolStripMenuItem.Visible = True
        Dim selectNone As Boolean = False
        ' Nothing and an empty string both mean "no selection". Any other value, including a
        ' non-string object, is passed to the inner ComboBox.
        If (selectedItem Is Nothing) Then
            selectNone = True
        ElseIf (TypeOf (selectedItem) Is String) Then
            If (String.IsNullOrEmpty(selectedItem)) Then
                selectNone = True
            End If
        End If
        If (selectNone) Then
            toolStripMenuItem.ComboBox.SelectedIndex = -1
            toolStripMenuItem.Text = ""
        Else
            toolStripMenuItem.ComboBox.SelectedItem = selectedItem
        End If
    End Sub

    Private Sub btnClearProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ClearData()
    End Sub

    ''' <summary>
    ''' Entering the tree gives it keyboard focus, so key input goes to the tree without a click.
    ''' This handler and the mouse-move handlers below all set IsMouseOnIXFeatureManager to True.
    ''' </summary>
    Public Sub FocusTreeView() Handles mTreeList.MouseEnter
        mTreeList.Focus()
        IsMouseOnIXFeatureManager = True
    End Sub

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

    Private Sub ExportThreeDPDF_Click(sender As System.Object, e As System.EventArgs) Handles ExportThreeDPDF.Click
        RaiseEvent ExportTo3DPDF()
    End Sub

#Region "Drag and Drop"
    ''' <summary>
    ''' A drag candidate is recorded only for an unmodified left press on a row body. Row-indicator
    ''' hits are excluded, so clicking there selects without starting a drag. downHitInfo is reset
    ''' first, so any other press cancels a previous candidate.
    ''' </summary>
    Private Sub gridViewCharacteristics_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gridViewCharacteristics.MouseDown
        Dim view As GridView = DirectCast(sender, GridView)
        If view Is Nothing Then Return
        downHitInfo = Nothing

        Dim hitInfo As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))
        If Control.ModifierKeys <> Keys.None Then Return
        If e.Button = MouseButtons.Left AndAlso hitInfo.InRow AndAlso hitInfo.HitTest <> GridHitTest.RowIndicator Then
            downHitInfo = hitInfo
        End If
    End Sub

    Private Sub gridViewCharacteristics_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gridViewCharacteristics.MouseMove
        Dim view As GridView = DirectCast(sender, GridView)
        If view Is Nothing Then Return
        If (e.Button = MouseButtons.Left) And (Not downHitInfo Is Nothing) Then
            Dim dragSize As Size = SystemInformation.DragSize
            If Not dragSize.IsEmpty Then
                ' The rectangle is the system drag size centred on the press point. With a 4x4
                ' drag size and a press at (100,50), it spans x 98 to 101 and y 48 to 51, so
                ' moving to (103,50) starts the drag.
                Dim dragRect As Rectangle = New Rectangle(New Point(downHitInfo.HitPoint.X - dragSize.Width / 2, downHitInfo.HitPoint.Y - dragSize.Height / 2), dragSize)
                If Not dragRect.IsEmpty Then
                    If Not dragRect.Contains(New Point(e.X, e.Y)) Then
                        If gridViewCharacteristics.GetSelectedRows().Count() <> 0 Then
                            If IsValidSelectionForDragOperation() = True Then
                                ' DoDragDrop blocks until the drop finishes. The candidate and
                                ' target handle are reset only after that, so a new drag needs a
                                ' fresh press.
                                view.GridControl.DoDragDrop(downHitInfo, DragDropEffects.All)
                                downHitInfo = Nothing
                                dropTargetRowHandle = -1
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub gridCtrlCharacteristics_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles gridCtrlCharacteristics.DragEnter
        ' Every drag entering the grid is offered as a move, whatever data it carries.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub gridCtrlCharacteristics_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles gridCtrlCharacteristics.DragOver
        Dim hitInfo As GridHitInfo = e.Data.GetData(GetType(GridHitInfo))

        If hitInfo Is Nothing Then Return
        Dim targetGrid As GridControl = DirectCast(sender, GridControl)

        If targetGrid Is Nothing Then Return
        Dim targetView As GridView = DirectCast(targetGrid.MainView, GridView)
        If targetView Is Nothing Then Return
        Dim dragHitInfo As GridHitInfo = targetView.CalcHitInfo(targetGrid.PointToClient(New Point(e.X, e.Y)))

        If dragHitInfo Is Nothing Then Return
        ' Hovering below the last row gives DataRowCount, one past the last row index, which
        ' stands for "append at the end". The grid is then repainted after each target update.
        If (dragHitInfo.HitTest = GridHitTest.EmptyRow) Then
            dropTargetRowHandle = targetView.DataRowCount
        Else
            dropTargetRowHandle = dragHitInfo.RowHandle
        End If
        targetGrid.Refresh()
    End Sub

    Private Sub gridCtrlCharacteristics_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles gridCtrlCharacteristics.DragDrop
        Dim grid As GridControl = DirectCast(sender, GridControl)
        If grid Is Nothing Then Return
        Dim view As GridView = grid.MainView
        If view Is Nothing Then Return
        Dim targetInfo As GridHitInfo = view.CalcHitInfo(grid.PointToClient(New Point(e.X, e.Y)))
        If targetInfo Is Nothing Then Return
        ' The source row comes from the hit info packed by MouseMove. The target is the row under
        ' the pointer at drop time, not dropTargetRowHandle.
        Dim sourceInfo As GridHitInfo = TryCast(e.Data.GetData(GetType(GridHitInfo)), GridHitInfo)
        If sourceInfo Is Nothing Then Return
        Dim sourceRowHandle As Integer = sourceInfo.RowHandle
        Dim targetRowHandle As Integer = targetInfo.RowHandle
        ' SetGlobalUpdateFlag is raised with False before MoveRow and True after it, bracketing
        ' the row move.
        RaiseEvent SetGlobalUpdateFlag(False)
        MoveRow(sourceRowHandle, targetRowHandle)
        RaiseEvent SetGlobalUpdateFlag(True)
    End Sub
#End Region

End Class
End Namespace
