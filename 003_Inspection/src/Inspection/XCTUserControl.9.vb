' Keeps balloon numbering and the CAD object tree in step with the characteristics grid. Three
' selection checks decide whether the rows selected in gridViewCharacteristics may be grouped,
' ungrouped or merged, using the group sizes in mDataSource.GroupedGUIDCounts, and
' UpdateDataControls rebuilds those sizes each time it renumbers the bound characteristics.
' UpdateCADObject applies a "Selected" or "STATE" change to one object and then, recursively, to
' its parent or children, raising ItemAdded or ItemDeleted and detaching missing objects through
' RemoveChildFromParent. The Process methods carry a field change from document to sheets, views
' and annotations, passing one ByRef value along the whole walk so that a "#" renumbering runs on
' from one annotation to the next.
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Namespace Inspection
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

    'variable used to set whether an XCTUserControl instance is a global instance or not.

    Private Function IsValidForMergeToSingleInstance() As Boolean

        ' Every check below works on the row handles in the order the grid returns them.
        Dim arrSelectedRows() As Integer = Me.gridViewCharacteristics.GetSelectedRows()

        ' A selection of one row, or none, can never be merged and falls through to the final
        ' False.
        If arrSelectedRows IsNot Nothing AndAlso arrSelectedRows.Count > 1 Then

            ' di counts down from the group's recorded size; starting at -1 means a group that was
            ' never found can never reach 0.
            Dim di As Integer = -1
            Dim preGroupGUID As String = Nothing
            Dim isLocked As Boolean = False

            For x As Integer = 0 To arrSelectedRows.Count - 1
                Dim rowIndex As Integer = arrSelectedRows(x)
                Dim xpertChar As ExtDrariViaCharacteristic = Me.gridViewCharacteristics.GetRow(rowIndex)

                ' Any selected row whose attribute occurrences are still editable rules out the
                ' merge straight away.
                If Not xpertChar.AttributeOccurrencesReadOnly Then
                    Return False
                End If

                ' A locked balloon does not stop the loop, so the group checks still run; the lock
                ' only rejects at the end.
                If xpertChar.IsBalloonNumberLocked Then isLocked = True

                If x = 0 Then
                    preGroupGUID = xpertChar.GroupGUID

                    ' The first row fixes the group, which must be non-empty and known to
                    ' GroupedGUIDCounts (rebuilt by UpdateDataControls).
                    If Not String.IsNullOrEmpty(preGroupGUID) AndAlso Me.mDataSource.GroupedGUIDCounts.ContainsKey(preGroupGUID) Then
                        di = Me.mDataSource.GroupedGUIDCounts(preGroupGUID)
                        ' For example, a group of size 3 leaves di at 2 after its first row.
                        di -= 1
                    Else
                        Return False
                    End If
                ElseIf xpertChar.GroupGUID = preGroupGUID Then
                    di -= 1
                Else
                    Return False
                End If
            Next

            ' di is 0 only when the selection holds exactly the group's full count: three rows of
            ' a size-3 group give 3-1-1-1 = 0, while two of them leave 1 and return False.
            If (di = 0) AndAlso (Not isLocked) Then
                Return True
            End If

        End If
        Return False
    End Function

    ''' <summary>
    ''' Uses the same whole-group count as the merge check, but skips the occurrence test and
    ''' rejects a locked row at once.
    ''' </summary>
    Private Function IsValidSelectionForUnGrouping() As Boolean
        Dim arrSelectedRows() As Integer = Me.gridViewCharacteristics.GetSelectedRows()

        If arrSelectedRows IsNot Nothing AndAlso arrSelectedRows.Count > 1 Then
            Dim di As Integer = -1
            Dim preGroupGUID As String = Nothing
            For x As Integer = 0 To arrSelectedRows.Count - 1
                Dim rowIndex As Integer = arrSelectedRows(x)
                Dim xpertChar As ExtDrariViaCharacteristic = Me.gridViewCharacteristics.GetRow(rowIndex)
                If x = 0 Then
                    preGroupGUID = xpertChar.GroupGUID
                    If Not String.IsNullOrEmpty(preGroupGUID) AndAlso Me.mDataSource.GroupedGUIDCounts.ContainsKey(preGroupGUID) Then
                        di = Me.mDataSource.GroupedGUIDCounts(preGroupGUID)
                        di -= 1
                    Else
                        Return False
                    End If
                Else
                    If xpertChar.GroupGUID = preGroupGUID Then
                        di -= 1
                    Else
                        Return False
                    End If
                End If
                ' This runs after the group tests, so a locked row in the right group still
                ' returns False on its own.
                If xpertChar.IsBalloonNumberLocked Then
                    Return False
                End If
            Next

            If di = 0 Then
                Return True
            End If

        End If
        Return False
    End Function

    ''' <summary>
    ''' Grouping needs at least two contiguous, ungrouped, unlocked rows.
    ''' </summary>
    Private Function IsValidSelectionForGrouping() As Boolean
        Dim arrSelectedRows() As Integer = Me.gridViewCharacteristics.GetSelectedRows()

        If arrSelectedRows IsNot Nothing AndAlso arrSelectedRows.Count > 1 Then
            'There must be some rows to group
            Dim activeRowIndex As Integer = -1
            For i As Integer = 0 To arrSelectedRows.Count - 1
                Dim rowIndex As Integer = arrSelectedRows(i)
                ' A jump of more than one from the previous handle means a gap: handles 4, 5, 7
                ' fail at 7. Steps of one or backward steps pass this test.
                If activeRowIndex <> -1 AndAlso rowIndex > (activeRowIndex + 1) Then
                    Return False
                Else
                    Dim xpertChar As ExtDrariViaCharacteristic = Me.gridViewCharacteristics.GetRow(rowIndex)
                    ' When balloons are not locked, each row must also be marked Selected.
                    If Not Me.LockBalloons AndAlso Not xpertChar.Selected Then
                        Return False
                    End If
                    If xpertChar.IsBalloonNumberLocked Then
                        Return False
                    End If
                    ' A row already in a group cannot be pulled into another one.
                    If Not String.IsNullOrEmpty(xpertChar.GroupGUID) Then
                        Return False
                    End If
                    activeRowIndex = rowIndex
                End If
            Next
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the AND of a flag over all leaves below focusedNode: each leaf characteristic gives
    ''' its Key or Selected value. A leaf that is not a characteristic, or a field other than those
    ''' two, counts as True.
    ''' </summary>
    Private Function ChildNodesState(ByRef focusedNode As ExtCADObject, ByVal field As String) As Boolean
        Dim childNodeSelectedState As Boolean = True

        Dim children As ArrayList = focusedNode.Children
        If children IsNot Nothing AndAlso children.Count > 0 Then
            For Each child As ExtCADObject In children
                ' And (not AndAlso) makes every subtree be visited even after a False. Leaves
                ' giving True and False yield False.
                childNodeSelectedState = childNodeSelectedState And ChildNodesState(child, field)
            Next
        Else

            If TypeOf (focusedNode) Is ExtDrariViaCharacteristic Then
                Dim XpertChar As ExtDrariViaCharacteristic = focusedNode
                Select Case field
                    Case "Key"
                        childNodeSelectedState = XpertChar.Key
                    Case "Selected"
                        childNodeSelectedState = XpertChar.Selected
                End Select
            End If

        End If
        Return childNodeSelectedState
    End Function

    ''' <summary>
    ''' Each sheet child goes to ProcessSheet and each annotation child is handled directly; the
    ''' document itself is updated last. Because newValue is ByRef, a value changed deep in the walk
    ''' carries on to later siblings.
    ''' </summary>
    Private Sub ProcessCADDocumentChildren(ByRef CADDocument As ExtCADDocument, ByVal fieldName As String, ByRef newValue As Object)

        If CADDocument IsNot Nothing Then
            Dim children As ArrayList = CADDocument.Children
            If children IsNot Nothing Then
                For Each tempObject As ExtCADObject In children
                    If TypeOf (tempObject) Is ExtSheet Then
                        Dim sheet As ExtSheet = tempObject
                        Me.ProcessSheet(sheet, fieldName, newValue)
                        tempObject = sheet
                    ElseIf TypeOf (tempObject) Is ExtCADAnnotation Then
                        Dim cadAnn As ExtCADAnnotation = tempObject
                        If fieldName.Equals("#") Then
                            ' For "#", the running number is advanced for this annotation before
                            ' it is processed, and the next child starts from the new value.
                            newValue = Me.GetNextAvailableNumber(CType(newValue, Integer), cadAnn)
                        End If
                        Me.ProcessCADAnnotation(cadAnn, fieldName, newValue)
                        tempObject = cadAnn
                    End If
                Next
            End If
            ' The document goes through an ExtCADObject-typed local so it can be passed to
            ' UpdateCADObject's ByRef parameter, then is assigned back.
            Dim document As ExtCADObject = CADDocument
            Me.UpdateCADObject(document, fieldName, newValue)
            CADDocument = document
        End If

    End Sub

    ''' <summary>
    ''' Only the field names "Selected" and "STATE" change anything here; any other name, such as
    ''' "#", leaves the object as it is.
    ''' </summary>
    Public Sub UpdateCADObject(ByRef CADObject As ExtCADObject, ByVal fieldName As String, ByRef newValue As Object)
        If CADObject IsNot Nothing Then
            If fieldName.Equals("Selected") Then
                Dim state As ExtCADObjectState
                state = CADObject.State

                If Not state.Equals(newValue) Then
                    ' Selecting an object also selects its ancestors, one recursive call per
                    ' parent, each raising ItemAdded until a Nothing parent stops it. Deselecting
                    ' affects only this object.
                    If newValue.Equals(True) Then
                        CADObject.State = ExtCADObjectState.Selected
                        RaiseEvent ItemAdded(Me, CADObject)
                        Me.UpdateCADObject(CADObject.Parent, fieldName, newValue)
                    Else
                        CADObject.State = ExtCADObjectState.NotSelected
                        RaiseEvent ItemDeleted(Me, CADObject)
                    End If
                End If
            ElseIf fieldName.Equals("STATE") Then
                ' newValue is the target state. Unknown means "resolve whatever is pending":
                ' accept a newly detected object or drop a missing one.
                Select Case CType(newValue, ExtCADObjectState)
                    Case ExtCADObjectState.Unknown
                        Select Case CADObject.State
                            Case ExtCADObjectState.NewlyDetected
                                ' An accepted new object gets its attribute number back from its
                                ' backup. For an annotation, only its first characteristic is
                                ' restored.
                                CADObject.State = ExtCADObjectState.Selected
                                If TypeOf (CADObject) Is ExtDrariViaCharacteristic Then
                                    CType(CADObject, ExtDrariViaCharacteristic).AttributeNumber = CType(CADObject, ExtDrariViaCharacteristic).BackupAttributeNumber
                                ElseIf TypeOf (CADObject) Is ExtCADAnnotation Then
                                    CType(CADObject, ExtCADAnnotation).DrariViaCharacteristics(0).AttributeNumber = CType(CADObject, ExtCADAnnotation).DrariViaCharacteristics(0).BackupAttributeNumber
                                End If
                                RaiseEvent ItemAdded(Me, CADObject)
                            Case ExtCADObjectState.Missing
                                ' With balloons locked, the numbers of a missing object are
                                ' retired so they are not handed out again. A sheet retires
                                ' annotations held directly and those under each non-annotation
                                ' child; a characteristic retires its number together with its
                                ' group GUID.
                                If Me.LockBalloons Then

                                    'retire if necessary
                                    If TypeOf (CADObject) Is ExtSheet Then
                                        For Each cadObj As ExtCADObject In CADObject.Children
                                            If TypeOf (cadObj) Is ExtCADAnnotation Then
                                                Me.AddToRetiredNumbers(CType(cadObj, ExtCADAnnotation).GetMajorBalloonNumber)
                                            Else
                                                For Each cadAnn As ExtCADObject In cadObj.Children
                                                    Me.AddToRetiredNumbers(CType(cadAnn, ExtCADAnnotation).GetMajorBalloonNumber)
                                                Next
                                            End If
                                        Next
                                    ElseIf TypeOf (CADObject) Is ExtView Then
                                        For Each cadObj As ExtCADObject In CADObject.Children
                                            Me.AddToRetiredNumbers(CType(cadObj, ExtCADAnnotation).GetMajorBalloonNumber)
                                        Next
                                    ElseIf TypeOf (CADObject) Is ExtCADAnnotation Then
                                        Me.AddToRetiredNumbers(CType(CADObject, ExtCADAnnotation).GetMajorBalloonNumber)
                                    ElseIf TypeOf (CADObject) Is ExtDrariViaCharacteristic Then
                                        Dim xpertChar As ExtDrariViaCharacteristic = CADObject
                                        Me.AddToRetiredNumbers(xpertChar.BalloonNumber, xpertChar.GroupGUID)
                                    End If

                                End If
                                Me.RemoveChildFromParent(CADObject)
                                RaiseEvent ItemDeleted(Me, CADObject)
                                ' Exit Sub so the loop over children below never runs on an object
                                ' that has just been detached.
                                Exit Sub
                            Case Else
                        End Select
                    ' A NewlyDetected or Missing target acts only on objects already in that
                    ' state; all other objects fall through to their children unchanged.
                    Case ExtCADObjectState.NewlyDetected
                        If CADObject.State = ExtCADObjectState.NewlyDetected Then
                            CADObject.State = ExtCADObjectState.Selected
                            RaiseEvent ItemAdded(Me, CADObject)
                        End If
                    Case ExtCADObjectState.Missing
                        If CADObject.State = ExtCADObjectState.Missing Then
                            Me.RemoveChildFromParent(CADObject)
                            RaiseEvent ItemDeleted(Me, CADObject)
                            Exit Sub
                        End If
                    Case Else
                End Select

                Dim children As ArrayList = CADObject.Children
                If children IsNot Nothing AndAlso children.Count > 0 Then
                    ' Children are walked from last to first because a child may remove itself
                    ' from this list during the call. Removing index 2 of three leaves indexes 0
                    ' and 1 where they were.
                    For ct As Integer = children.Count - 1 To 0 Step -1
                        Me.UpdateCADObject(CType(children(ct), ExtCADObject), fieldName, newValue)
                    Next
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Detaches the object from its parent and, for a grouped characteristic, lowers its group
    ''' count. A count of 2 becomes 1 and is stored; a count of 1 drops to 0 and removes the GUID
    ''' from both GroupedGUIDCounts and GroupGUIDs.
    ''' </summary>
    Private Sub RemoveChildFromParent(ByRef CADObject As ExtCADObject)
        If CADObject IsNot Nothing Then
            If CADObject.Parent IsNot Nothing Then
                CADObject.Parent.RemoveChild(CADObject, False)
            End If

            ' Any exception in the group bookkeeping is swallowed, so the detach above still
            ' stands.
            Try
                If TypeOf CADObject Is ExtDrariViaCharacteristic Then
                    Dim groupGuid As String = CType(CADObject, ExtDrariViaCharacteristic).GroupGUID
                    If groupGuid IsNot "" Then
                        Dim count As Integer = Me.mDataSource.GroupedGUIDCounts(groupGuid)
                        count = count - 1
                        If count >= 1 Then
                            Me.mDataSource.GroupedGUIDCounts(groupGuid) = count
                        Else
                            Me.mDataSource.GroupedGUIDCounts.Remove(groupGuid)
                            Me.mDataSource.GroupGUIDs.Remove(groupGuid)
                        End If
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
        CADObject.Parent = Nothing
    End Sub

    Public Sub UpdateTrafficLight(ByVal synced As Boolean)
    End Sub

    ''' <summary>
    ''' Decides whether the characteristic starts a new base number. It is True for the first
    ''' characteristic, when either one is ungrouped, or when their groups differ. It is False only
    ''' when both share the same non-empty group (for example "A" then "A", so the sub-number
    ''' continues) or when characteristic is Nothing.
    ''' </summary>
    Private Function incrementToNextInteger(ByVal prevCharacteristic As ExtDrariViaCharacteristic, ByVal characteristic As ExtDrariViaCharacteristic) As Object
        Dim incToNextInteger As Boolean = False

        If prevCharacteristic Is Nothing AndAlso characteristic IsNot Nothing Then
            incToNextInteger = True
        ElseIf prevCharacteristic IsNot Nothing AndAlso characteristic IsNot Nothing Then
            If String.IsNullOrEmpty(prevCharacteristic.GroupGUID) AndAlso Not String.IsNullOrEmpty(characteristic.GroupGUID) Then
                incToNextInteger = True
            ElseIf Not String.IsNullOrEmpty(prevCharacteristic.GroupGUID) AndAlso String.IsNullOrEmpty(characteristic.GroupGUID) Then
                incToNextInteger = True
            ElseIf String.IsNullOrEmpty(prevCharacteristic.GroupGUID) AndAlso String.IsNullOrEmpty(characteristic.GroupGUID) Then  'Both the groupGuid's are null
                incToNextInteger = True
            ElseIf prevCharacteristic.GroupGUID <> characteristic.GroupGUID Then
                incToNextInteger = True
            End If
        End If
        Return incToNextInteger
    End Function

    ''' <summary>
    ''' The result depends only on whether characteristic carries a group GUID.
    ''' </summary>
    Private Function useSubNumbering(ByVal prevCharacteristic As ExtDrariViaCharacteristic, ByVal characteristic As ExtDrariViaCharacteristic) As Object
        Dim subNumbering As Boolean = False

        If Not String.IsNullOrEmpty(characteristic.GroupGUID) Then
            subNumbering = True
        End If
        Return subNumbering

    End Function

    ''' <summary>
    ''' Renumbers the bound characteristics in list order with a running base number and a
    ''' sub-number for group members, and rebuilds GroupedGUIDCounts as it goes.
    ''' </summary>
    Public Sub UpdateDataControls(ByVal preserveExistingBalloonNumbers As Boolean, Optional ByVal isCharacteristicManuallyAdded As Boolean = False)
        Dim characteristics As Object = Me.gridCtrlCharacteristics.DataSource

        ' Nothing happens unless the grid is bound to a BindingList(Of ExtDrariViaCharacteristic).
        If TypeOf (characteristics) Is BindingList(Of ExtDrariViaCharacteristic) Then
            Dim lockBalloonsBackup As Boolean = Me.mLockBalloons
            ' mLockBalloons takes the caller's value for the duration of the loop, but the
            ' retired-number skip below uses the value it had before the call.
            Me.mLockBalloons = preserveExistingBalloonNumbers
            Dim currentCharacteristic As ExtDrariViaCharacteristic = Nothing
            ' Starts one below mStartNumber because the first characteristic increments before
            ' use: start 1 gives 0, then 1.
            Dim baseNumber As Integer = Me.mStartNumber - 1
            Dim subNumber As Integer = 1
            Dim subNumberString As String = ""
            Dim detailViewNumber As String = ""
            Dim currentSheet As String = ""

            ' Cleared here and refilled at the sub-numbering step, so the selection checks
            ' afterwards see the grouping of this pass.
            Me.mDataSource.GroupedGUIDCounts.Clear()


            For Each tempObject As ExtDrariViaCharacteristic In characteristics
                'for global instance, the binding list will always have single instance ExtDrariViaCharacteristic
                'in global update, the binding list loops only once and in standalone mode it considers the selected char only. 
                Dim annotation As ExtCADAnnotation = CType(tempObject.Parent, ExtCADAnnotation)
                ' Characteristics without an annotation parent are skipped and never become the
                ' predecessor.
                If annotation IsNot Nothing Then
                    ' Only a selected characteristic that starts a new number moves the base
                    ' number.
                    If CType(Me.incrementToNextInteger(currentCharacteristic, tempObject), Boolean) AndAlso tempObject.Selected Then
                        If Not mCreateBalloonForAllSheets Then
                            ' In per-sheet mode, entering a sheet takes its start from
                            ' mSheetNamesStartNumberList. A non-zero entry is used as is; zero
                            ' continues from the last attribute number of the entry listed before
                            ' it. For example, S1=10 and S2=0, with S1 ending at 14, gives S2 a
                            ' start of 15.
                            If currentSheet = "" OrElse currentSheet <> tempObject.Sheet Then
                                Dim prevSheetName As String = ""
                                For Each sheetNameIndex As KeyValuePair(Of String, Integer) In Me.mSheetNamesStartNumberList
                                    If sheetNameIndex.Key = tempObject.Sheet AndAlso sheetNameIndex.Value <> 0 Then
                                        baseNumber = sheetNameIndex.Value
                                        Exit For
                                    ElseIf sheetNameIndex.Key = tempObject.Sheet AndAlso sheetNameIndex.Value = 0 Then
                                        baseNumber = Me.GetLastAttributeNumberFromSheet(characteristics, prevSheetName) + 1
                                        Exit For
                                    End If
                                    prevSheetName = sheetNameIndex.Key
                                Next
                            ElseIf currentSheet = tempObject.Sheet Then
                                baseNumber += 1
                            End If
                            ' The sub-number restarts so a new group begins at .1.
                            subNumber = 1
                        Else
                            ' Across all sheets the base number is one continuous sequence.
                            baseNumber += 1
                            subNumber = 1
                        End If

                        If lockBalloonsBackup Then
                            ' Retired numbers are floored and compared in list order: equal ones
                            ' push the base up and the first larger one stops the scan. Base 5
                            ' with retired 5.0, 6.2, 9 goes to 6, then 7, and stops at 9.
                            For Each r As Double In mRetiredNumbers
                                Dim i As Integer = CType(Math.Floor(r), Integer)
                                If i = baseNumber Then
                                    baseNumber += 1
                                ElseIf i > baseNumber Then
                                    Exit For
                                End If
                            Next
                        End If

                    End If

                    If tempObject.Selected Then

                        ' A grouped characteristic gets ".n" after its base number, and its group
                        ' count grows by one per member. With base 7, the members become 7.1, 7.2
                        ' and so on.
                        If CType(Me.useSubNumbering(currentCharacteristic, tempObject), Boolean) Then
                            subNumberString = "." & subNumber.ToString
                            If subNumber = 1 Then
                                Me.mDataSource.GroupedGUIDCounts.Add(tempObject.GroupGUID, 1)
                            Else
                                Me.mDataSource.GroupedGUIDCounts.Item(tempObject.GroupGUID) += 1
                            End If
                            subNumber += 1
                            ' Shared-balloon or merged characteristics show only the base number
                            ' in the detail view.
                            If tempObject.HasSharedBalloon OrElse tempObject.IsMergedCharacterstics Then
                                detailViewNumber = baseNumber.ToString
                            Else
                                detailViewNumber = baseNumber.ToString & subNumberString
                            End If
                        Else
                            ' An ungrouped characteristic resets the sub-number, so a later group
                            ' starts at .1.
                            subNumberString = ""
                            subNumber = 1
                            detailViewNumber = baseNumber.ToString
                        End If
                        ' Locked numbers are not rewritten, yet the counters above still advance
                        ' past them.
                        If Not tempObject.IsBalloonNumberLocked Then
                            ' Key characteristics use mKeyPrefix. Merged ones and unexploded notes
                            ' get the bare base number. All others get base plus sub-number with
                            ' mPrefix.
                            If tempObject.Key Then
                                ExtDrariViaCharacteristic.GenerateBalloonNumber(tempObject, baseNumber.ToString & subNumberString, Me.mKeyPrefix, "", detailViewNumber)
                            ElseIf tempObject.IsMergedCharacterstics Or (tempObject.Type = ExtAttributeType_e.Note AndAlso tempObject.Exploded = False) Then
                                ExtDrariViaCharacteristic.GenerateBalloonNumber(tempObject, baseNumber.ToString, Me.mPrefix, "", detailViewNumber)
                            Else
                                ExtDrariViaCharacteristic.GenerateBalloonNumber(tempObject, baseNumber.ToString & subNumberString, Me.mPrefix, "", detailViewNumber)
                            End If
                        End If
                    Else
                        ' Unselected characteristics have their balloon number blanked.
                        ExtDrariViaCharacteristic.GenerateBalloonNumber(tempObject, "", "", "", "")
                    End If

                    ' Only selected characteristics become the predecessor, so an unselected row
                    ' in between does not split a group's numbering.
                    If tempObject.Selected Then
                        currentCharacteristic = tempObject
                        currentSheet = tempObject.Sheet
                    End If
                End If
            Next tempObject

            Me.mLockBalloons = lockBalloonsBackup
            ' mInitialized is always True after this, whatever it was on entry.
            Me.mInitialized = False
            Me.gridCtrlCharacteristics.RefreshDataSource()
            Me.mInitialized = True
            Me.mPropGrid.Refresh()

            ' BalloonDocument is raised here only for a global update.
            If Me.mIsGlobalUpdate Then
                RaiseEvent BalloonDocument(Me, True, True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Numbers the tree-bound document instead of the grid. It runs the "#" walk from mStartNumber,
    ''' puts retired annotations back into sheets, then records mTempNextAvailableNumber as the next
    ''' available number and always raises BalloonDocument.
    ''' </summary>
    Public Sub UpdateDataControlsOld(ByVal preserveExistingBalloonNumbers As Boolean)
        Dim cadDoc As Object = Me.mTreeList.DataSource

        If TypeOf (cadDoc) Is ExtCADDocument Then
            Dim lockBalloonsBackup As Boolean = Me.mLockBalloons
            Me.mLockBalloons = preserveExistingBalloonNumbers
            Dim nextAvailableNumber As Integer = Me.mStartNumber
            Me.mTempNextAvailableNumber = nextAvailableNumber

            ' The tree stays hidden while the walk changes it and is shown again after the
            ' refresh.
            Me.mTreeList.Visible = False
            Me.ProcessCADDocumentChildren(cadDoc, "#", nextAvailableNumber)

            'Sort the entries in the RetiredNumberCollection
            Me.ReSortRetiredAnnotations(cadDoc)
            Me.mNextAvailableNumber = Me.mTempNextAvailableNumber

            Me.mLockBalloons = lockBalloonsBackup
            Me.mInitialized = False
            Me.mTreeList.RefreshDataSource()
            Me.mInitialized = True
            Me.mTreeList.Visible = True
            Me.mPropGrid.Refresh()
            RaiseEvent BalloonDocument(Me, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Drains mRetiredNumbersToSort from its first key onward, offering each annotation to the
    ''' sheets in order until one's InsertionMade accepts it.
    ''' </summary>
    Private Sub ReSortRetiredAnnotations(ByRef CADDocument As ExtCADDocument)
        Try
            'Sort the entries in the RetiredNumberCollection
            Dim RetiredAnnCount As Integer
            RetiredAnnCount = Me.mRetiredNumbersToSort.Count
            While RetiredAnnCount > 0
                Dim j As Integer
                Dim cadAnn As ExtCADAnnotation

                'Find the smallest balloon value 
                j = Me.mRetiredNumbersToSort.Keys(0)
                cadAnn = Me.mRetiredNumbersToSort(j)

                Dim children As ArrayList = CADDocument.Children
                For i As Integer = 0 To children.Count - 1
                    Dim sht As ExtSheet = TryCast(children(i), ExtSheet)
                    ' Children that are not sheets are skipped by the TryCast.
                    Dim slottedSuccessfully As Boolean = sht IsNot Nothing AndAlso sht.InsertionMade(j, cadAnn)
                    If slottedSuccessfully Then Exit For
                Next
                'Comment out below line to display only the first instance of characteristic with same balloon
                Me.mRetiredNumbersToSort.Remove(j)
                ' The entry was removed whether or not a sheet accepted it, so the count always
                ' shrinks and the loop ends. An exception ends the drain early and leaves the rest
                ' in the collection.
                RetiredAnnCount = Me.mRetiredNumbersToSort.Count
            End While
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Views holds both direct annotations, which are numbered here, and views, which go to
    ''' ProcessView; the sheet itself is updated after all of them with the final newValue.
    ''' </summary>
    Private Sub ProcessSheet(ByRef sheet As ExtSheet, ByVal fieldName As String, ByRef newValue As Object)
        If sheet IsNot Nothing Then
            Dim children As ArrayList = sheet.Views
            If children IsNot Nothing Then
                For Each tempObject As ExtCADObject In children
                    If TypeOf (tempObject) Is ExtCADAnnotation Then
                        Dim cadAnn As ExtCADAnnotation = tempObject
                        If fieldName.Equals("#") Then
                            newValue = Me.GetNextAvailableNumber(CType(newValue, Integer), cadAnn)
                        End If
                        Me.ProcessCADAnnotation(cadAnn, fieldName, newValue)
                    ElseIf TypeOf (tempObject) Is ExtView Then
                        Dim vw As ExtView = tempObject
                        Me.ProcessView(vw, fieldName, newValue)
                    End If
                Next
            End If
            Dim document As ExtCADObject = sheet
            Me.UpdateCADObject(document, fieldName, newValue)
            sheet = document
        End If

    End Sub

    ''' <summary>
    ''' Annotations are numbered in list order, each starting from the number the previous one left
    ''' in newValue; the view is updated last.
    ''' </summary>
    Private Sub ProcessView(ByRef view As ExtView, ByVal fieldName As String, ByRef newValue As Object)
        If view IsNot Nothing Then
            Dim children As ArrayList = view.CADAnnotations
            If children IsNot Nothing Then
                For Each cadAnn As ExtCADAnnotation In children
                    If fieldName.Equals("#") Then
                        newValue = Me.GetNextAvailableNumber(CType(newValue, Integer), cadAnn)
                    End If
                    Me.ProcessCADAnnotation(cadAnn, fieldName, newValue)
                Next
            End If
            Dim document As ExtCADObject = view
            Me.UpdateCADObject(document, fieldName, newValue)
            view = document
        End If

    End Sub

End Class
End Namespace
