' Handles drag-and-drop reordering of rows in the characteristics grid, and builds the navigation
' tree of sheets and views, or of view names. IsValidSelectionForDragOperation widens the grid
' selection to whole groups, unselects locked rows and rejects partly selected groups. MoveRow
' checks the drop target, lifts the unlocked selected rows out of the bound BindingList with
' RemoveTableRows and reinserts them with AddElementInTable, then renumbers balloons and reselects
' the moved block. FillCharacteristicsTree fills treeElementsDictonary with the objects behind
' each tree key, keeps mDataSource.TreeElements in step with the data and then rebuilds the tree
' from that list. Selecting a node raises selection events and binds that node's characteristics
' to a second grid shown beside the tree.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid
Imports DevExpress.Data
Imports ProductInformation
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Xml.XPath
Imports System.Xml.XPath.XPathDocument
Imports System.Reflection
Imports DevExpress.XtraVerticalGrid

Namespace Inspection
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"


#End Region   'constants & declarations

#Region "Methods"

    ''' <summary>
    ''' Moves the selected rows of gridViewCharacteristics to targetRow and reselects them there. A
    ''' drop above the whole selection inserts before the target row; when selected rows lie above
    ''' the target, the index is shifted so the block lands after it. Locked rows stay where they
    ''' are, because RemoveTableRows skips them.
    ''' </summary>
    Private Sub MoveRow(ByVal sourceRow As Integer, ByVal targetRow As Integer)
        Dim TargetRowTemp As Integer = 0
        ' Keeps the original drop index, because targetRow is adjusted below and then advanced
        ' while reselecting; this copy bounds the range passed to UpdateBalloons.
        TargetRowTemp = targetRow
        If Not (targetRow >= 0 AndAlso Me.IsValidForDropOperation(sourceRow, targetRow)) Then
            Return
        End If

        Dim selectedRows() As Integer = Me.gridViewCharacteristics.GetSelectedRows()
        Me.gridViewCharacteristics.ClearSelection()
        ' Sorting is required: RemoveTableRows offsets each index by the rows it has already
        ' removed, which only works for ascending indexes, and the run detection below needs
        ' consecutive indexes to sit next to each other.
        Array.Sort(selectedRows)

        If selectedRows.Count = 0 Then
            Return
        End If

        ' Worked example: rows 1 and 2 are selected and dropped on row 5. Both lie above it, so
        ' targetRow becomes 5 - 2 + 1 = 4. After the two removals the old row 5 sits at index 3,
        ' so inserting at 4 places the block just after it.
        Dim upperSelectedRowCounts As Integer = 0

        For Each rowIndex As Integer In selectedRows
            If rowIndex < targetRow Then
                upperSelectedRowCounts += 1
            End If
        Next

        If upperSelectedRowCounts > 0 Then
            targetRow = targetRow - upperSelectedRowCounts + 1
        End If

        If targetRow < 0 Then
            Return
        End If

        ' dataList receives the removed rows in ascending order. Passing False keeps
        ' retired-number handling out of a plain move, and smartReorderBasedOnLockedBalloons runs
        ' after UpdateUI, once the rows are at their new positions.
        Dim dataList As New List(Of ExtDrariViaCharacteristic)
        RemoveTableRows(selectedRows, dataList, False)
        AddElementInTable(dataList, targetRow)
        UpdateUI()
        smartReorderBasedOnLockedBalloons()

        ' UpdateBalloons gets the span of rows whose positions changed. Example: selection 6..8
        ' dropped on 2 gives 2..8, running from the drop index to the last selected row. Selection
        ' 1..2 dropped on 5 gives 1..5, running from the first selected row to the drop index.
        If selectedRows(0) > TargetRowTemp Then
            sourceRow = TargetRowTemp
            TargetRowTemp = selectedRows(selectedRows.Count - 1)
        Else
            sourceRow = selectedRows(0)
        End If

        UpdateBalloons(sourceRow, TargetRowTemp)
        RaiseEvent RowMoved(True)

        ' Reselects the moved rows at their new positions. pionterTemp counts how many further
        ' indexes follow the current one consecutively in the original selection.
        Dim pionterTemp As Integer = 0
        Dim i As Integer = 0
        For rowCounter As Integer = 0 To selectedRows.Length - 1
            i = rowCounter
            If rowCounter <> selectedRows.Length - 1 Then
                ' Follows a run of consecutive indexes, so 3,4,5 gives pionterTemp 2. The bound
                ' check stops the runner at the last element.
                While selectedRows(i + 1) = selectedRows(i) + 1
                    pionterTemp += 1 'iterator
                    i += 1 'runner
                    If i + 1 > selectedRows.Length - 1 Then
                        Exit While
                    End If
                End While
            End If

            ' Clears the selection once, before the first row is reselected, so that only the
            ' moved rows end up selected.
            If rowCounter = 0 Then
                Me.gridViewCharacteristics.FocusedRowHandle = targetRow
                Me.gridViewCharacteristics.ClearSelection()
            End If

            ' A run of three or more is selected as one range, and the For index skips past it:
            ' selection 3,4,5 moved to 10 selects 10..12. A pair gives pionterTemp 1 and so takes
            ' the single-row branch twice, once for each of its indexes.
            If pionterTemp > 1 Then
                Me.gridViewCharacteristics.FocusedRowHandle = targetRow
                Me.gridViewCharacteristics.SelectRange(targetRow, targetRow + pionterTemp)
                targetRow += pionterTemp + 1
                rowCounter += pionterTemp
                pionterTemp = 0
            Else
                Me.gridViewCharacteristics.FocusedRowHandle = targetRow
                Me.gridViewCharacteristics.SelectRow(targetRow)
                targetRow += 1
                pionterTemp = 0
            End If
        Next
    End Sub


    ''' <summary>
    ''' Removes the grid rows at rowIndexes from the bound BindingList and appends each removed item
    ''' to dataList in index order. Rows with a locked balloon number stay in place. With
    ''' considerRetiredCharacteristic set, a row whose backed-up number is in RetiredNumbers is kept
    ''' too: its number is taken off the retired list and its AttributeNumber is restored from the
    ''' backup.
    ''' </summary>
    Private Sub RemoveTableRows(ByRef rowIndexes() As Integer,
                             ByRef dataList As List(Of ExtDrariViaCharacteristic),
                             ByVal considerRetiredCharacteristic As Boolean)
        Dim gridView As GridView = gridViewCharacteristics
        If gridView IsNot Nothing Then
            Dim dataSourceList As BindingList(Of ExtDrariViaCharacteristic) = CType(gridView.DataSource, BindingList(Of ExtDrariViaCharacteristic))
            Dim origRaiseListChangedEvents As Boolean = dataSourceList.RaiseListChangedEvents
            ' ListChanged notifications are switched off during the removals and the previous
            ' setting is restored afterwards, so the grid is not notified of each single removal.
            dataSourceList.RaiseListChangedEvents = False

            ' Each removal shifts later rows up by one, so indexes must be ascending and are
            ' reduced by the count removed so far. Example: for indexes 2 and 5, row 2 is removed
            ' first and the old row 5 is then found at 4.
            Dim deletedCount = 0
            For i = 0 To rowIndexes.Count - 1
                Dim rowIndex As Integer = rowIndexes(i)
                Dim inspChar As ExtDrariViaCharacteristic
                inspChar = CType(Me.gridViewCharacteristics.GetRow(rowIndex - deletedCount), ExtDrariViaCharacteristic)
                If inspChar IsNot Nothing Then
                    If inspChar.IsBalloonNumberLocked = True Then
                        Continue For
                    End If

                    If considerRetiredCharacteristic = True Then
                        Dim characNumber As Double = GetNumericPart(inspChar.BackupAttributeNumber, True)
                        If RetiredNumbers.Contains(characNumber) Then
                            RemoveRetiredNumber(inspChar.BackupAttributeNumber)
                            inspChar.AttributeNumber = inspChar.BackupAttributeNumber
                            Continue For
                        End If
                    End If

                    dataList.Add(inspChar)
                    dataSourceList.RemoveAt(rowIndex - deletedCount)
                    deletedCount = deletedCount + 1
                End If
            Next

            dataSourceList.RaiseListChangedEvents = origRaiseListChangedEvents

        End If
    End Sub

    ''' <summary>
    ''' Inserts dataList into the bound list at targetRow while keeping dataList's order. A target
    ''' past the end is clamped to Count, which makes Insert append. Items are inserted back to
    ''' front at the same index, so [A, B] at 3 ends with A at 3 and B at 4.
    ''' </summary>
    Private Sub AddElementInTable(ByVal dataList As List(Of ExtDrariViaCharacteristic),
                                  ByVal targetRow As Integer)
        Dim gridView As GridView = gridViewCharacteristics
        If gridView IsNot Nothing Then
            Dim dataSourceList As BindingList(Of ExtDrariViaCharacteristic) = CType(gridView.DataSource, BindingList(Of ExtDrariViaCharacteristic))
            If targetRow > dataSourceList.Count Then
                targetRow = dataSourceList.Count
            End If
            For i = dataList.Count - 1 To 0 Step -1
                Dim inspChar As ExtDrariViaCharacteristic = dataList.ElementAt(i)
                dataSourceList.Insert(targetRow, inspChar)
            Next

        End If
    End Sub
    ''' <summary>
    ''' A row counts as grouped only when it has a GroupGUID whose entry in
    ''' mDataSource.GroupedGUIDCounts is above one. A group of a single characteristic is treated
    ''' like an ungrouped row.
    ''' </summary>
    Private Function checkIfSelectedRowIsGrouped(ByVal selectedRowIndex As Integer) As Boolean
        Dim rowGroupGuid As String = Nothing
        rowGroupGuid = CType(gridViewCharacteristics.GetRow(selectedRowIndex), ExtDrariViaCharacteristic).GroupGUID
        If Not String.IsNullOrEmpty(rowGroupGuid) Then
            If mDataSource.GroupedGUIDCounts.ContainsKey(rowGroupGuid) Then
                If mDataSource.GroupedGUIDCounts.Item(rowGroupGuid) > 1 Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Appends to selectedRowIndexes the IndexInGridView of every member of the row's group that is
    ''' not yet in it, growing the array by one slot per added index. The array is passed ByRef
    ''' because Array.Resize replaces it with a new array, and the caller must see that array.
    ''' </summary>
    Private Sub addUnselectedRows(ByVal currentRowIndex As Integer, ByRef selectedRowIndexes() As Integer)
        Dim selectedCharac As ExtDrariViaCharacteristic = CType(gridViewCharacteristics.GetRow(currentRowIndex), ExtDrariViaCharacteristic)

        Dim groupedCharacteristicsList As BindingList(Of ExtDrariViaCharacteristic) = New BindingList(Of ExtDrariViaCharacteristic)
        GetGroupCharacteristicsList(selectedCharac.GroupGUID, groupedCharacteristicsList)

        For Each groupedCharac As ExtDrariViaCharacteristic In groupedCharacteristicsList

            If Not selectedRowIndexes.Contains(groupedCharac.IndexInGridView) Then
                Array.Resize(selectedRowIndexes, selectedRowIndexes.Length + 1)
                selectedRowIndexes(selectedRowIndexes.Length - 1) = groupedCharac.IndexInGridView
            End If
        Next
    End Sub

    ''' <summary>
    ''' Prepares and checks the current selection for a drag. Selecting one row of a group adds the
    ''' rest of that group to the grid selection, and locked rows are unselected. The result is
    ''' valid only if something remains selected and every group in it appears in full, with no
    ''' other row between its members in the selection list.
    ''' </summary>
    Private Function IsValidSelectionForDragOperation() As Boolean

        Dim newSelectionAddedByCode As Boolean = False
        Dim lockedBalloonsList As New List(Of Integer)
        Dim groupGuidList As New List(Of String)
        Dim selectedRowIndexes() As Integer = gridViewCharacteristics.GetSelectedRows()

        Try
            ' Keeps the original array. Array.Resize in addUnselectedRows assigns a new array to
            ' selectedRowIndexes, so comparing the two lengths shows whether group members were
            ' added.
            Dim originalSelectedRowIndexes() As Integer = selectedRowIndexes
            For Each selectedRow As Integer In originalSelectedRowIndexes
                Dim inspChar As ExtDrariViaCharacteristic = CType(Me.gridViewCharacteristics.GetRow(selectedRow), ExtDrariViaCharacteristic)
                If inspChar.IsBalloonNumberLocked = True Then
                    lockedBalloonsList.Add(selectedRow)
                    Continue For
                ElseIf checkIfSelectedRowIsGrouped(selectedRow) Then
                    ' groupGuidList makes each group expand only once, however many of its rows
                    ' were selected.
                    If Not groupGuidList.Contains(inspChar.GroupGUID) Then
                        addUnselectedRows(selectedRow, selectedRowIndexes)
                        groupGuidList.Add(inspChar.GroupGUID)
                    End If
                End If
            Next

            If selectedRowIndexes.Length > originalSelectedRowIndexes.Length Then
                newSelectionAddedByCode = True
            End If
        Catch ex As Exception

        Finally
            ' The Finally block runs even if the loop throws. It sorts the indexes, applies any
            ' added group rows to the grid selection and unselects locked rows.
            groupGuidList.Clear()
            groupGuidList = Nothing

            Array.Sort(selectedRowIndexes)
            Dim counter As Integer = 0
            Dim pionterTemp As Integer = 0

            ' Added rows are selected with the same run detection as in MoveRow: runs of three or
            ' more as one range, and other indexes one at a time, each also taking focus. Rows
            ' already selected stay selected, because the selection is not cleared first.
            If newSelectionAddedByCode Then
                For rowCounter As Integer = 0 To selectedRowIndexes.Length - 1
                    pionterTemp = rowCounter
                    If rowCounter <> selectedRowIndexes.Length - 1 Then
                        While selectedRowIndexes(pionterTemp + 1) = selectedRowIndexes(pionterTemp) + 1
                            counter = counter + 1 'iterator
                            pionterTemp = pionterTemp + 1 'runner
                            If pionterTemp + 1 > selectedRowIndexes.Length - 1 Then
                                Exit While
                            End If
                        End While
                    End If

                    If counter > 1 Then
                        Me.gridViewCharacteristics.SelectRange(selectedRowIndexes(rowCounter), selectedRowIndexes(rowCounter) + counter)
                        rowCounter = rowCounter + counter
                        counter = 0
                    Else

                        Me.gridViewCharacteristics.FocusedRowHandle = selectedRowIndexes(rowCounter)
                        Me.gridViewCharacteristics.SelectRow(selectedRowIndexes(rowCounter))
                        counter = 0
                    End If

                Next

            End If

            ' Locked rows are unselected last, so they neither move nor take part in the group
            ' checks below.
            For i As Integer = 0 To lockedBalloonsList.Count - 1
                Me.gridViewCharacteristics.UnselectRow(lockedBalloonsList(i))
            Next
        End Try

        ' Validation works on the grid's current selection, after the changes above.
        Dim updatedSelectedRowIndexes As List(Of Integer) = gridViewCharacteristics.GetSelectedRows().ToList()

        If updatedSelectedRowIndexes.Count = 0 Then
            Return False
        ElseIf selectedRowIndexes IsNot Nothing Then
            ' groupedItemCount is -1 before the first group and 0 between groups; inside a group
            ' it holds how many members are still expected. In the first two states j is always 0,
            ' so the row at the front is the one examined and consumed.
            Dim groupedItemCount As Integer = -1
            Dim groupGUID As String = Nothing
            Dim j As Integer = 0

            While updatedSelectedRowIndexes.Count > j
                Dim selectedRow As Integer = updatedSelectedRowIndexes(j)
                Dim inspChar As ExtDrariViaCharacteristic = CType(Me.gridViewCharacteristics.GetRow(selectedRow), ExtDrariViaCharacteristic)

                If groupedItemCount = 0 Or groupedItemCount = -1 Then

                    groupGUID = inspChar.GroupGUID
                    ' An ungrouped row needs no partner and is dropped from the front of the list.
                    If String.IsNullOrEmpty(groupGUID) Then
                        j = 0
                        updatedSelectedRowIndexes.RemoveAt(j)
                        Continue While
                    Else
                        ' A group GUID missing from GroupedGUIDCounts makes the selection invalid.
                        If mDataSource.GroupedGUIDCounts.ContainsKey(groupGUID) Then
                            groupedItemCount = mDataSource.GroupedGUIDCounts.Item(groupGUID)
                            groupedItemCount = groupedItemCount - 1

                            ' A one-member group is complete at once and is consumed. Otherwise
                            ' the row is kept and j moves on to look for the other members.
                            If groupedItemCount = 0 Then
                                j = 0
                                updatedSelectedRowIndexes.RemoveAt(j)
                                Continue While
                            End If

                            j = j + 1
                            Continue While
                        Else
                            Return False
                        End If
                    End If
                Else
                    ' Example with GroupedGUIDCounts G = 3: rows G, G, G bring the count to 2, 1
                    ' and then 0, and at 0 the three rows at the front are removed together. Rows
                    ' G, X, G fail at X, because another row interrupts the group.
                    If inspChar.GroupGUID = groupGUID Then
                        groupedItemCount = groupedItemCount - 1
                        If groupedItemCount = 0 Then
                            updatedSelectedRowIndexes.RemoveRange(0, j + 1)
                            j = 0
                        Else
                            j = j + 1
                        End If
                    Else
                        If groupedItemCount <> 0 Then
                            Return False
                        End If
                    End If
                End If
            End While

            ' Running out of rows while a group still expects members means only part of that
            ' group is selected.
            If groupedItemCount > 0 Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' A drop target is accepted only when its row exists, has no locked balloon number and has no
    ''' GroupGUID, so rows cannot be dropped onto locked or grouped rows.
    ''' </summary>
    Private Function IsValidForDropOperation(ByVal sourceIndex As Integer, ByVal targetIndex As Integer) As Boolean
        If targetIndex < 0 Then
            Return False
        End If

        Dim targetInspChar As ExtDrariViaCharacteristic = CType(Me.gridViewCharacteristics.GetRow(targetIndex), ExtDrariViaCharacteristic)

        If targetInspChar Is Nothing Then
            Return False
        End If

        If targetInspChar.IsBalloonNumberLocked = True Then
            Return False
        End If

        If Me.gridViewCharacteristics Is Nothing Then
            Return False
        End If

        If String.IsNullOrEmpty(targetInspChar.GroupGUID) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rebuilds TreeView1 and treeElementsDictonary from mDataSource, and returns True only when
    ''' mDataSource.TreeElements ends up non-empty. TreeElements persists on the data source between
    ''' calls: it is pruned to what still exists and extended by what is new, and its order is the
    ''' order the final tree shows.
    ''' </summary>
    Private Function FillCharacteristicsTree() As Boolean

        Dim filled As Boolean

        If mDataSource Is Nothing Then Return filled

        TreeView1.Nodes.Clear()

        If treeElementsDictonary IsNot Nothing Then
            treeElementsDictonary.Clear()
        End If

        ' For a drawing, dictionary keys are sheet\view for views with annotations and
        ' sheet\annotation for annotations placed directly on a sheet. TreeElements holds
        ' sheet\view entries, plus bare sheet names for sheets with direct annotations.
        If TypeOf (mDataSource) Is ExtCADDrawing Then
            For Each s In mDataSource.Children
                Dim sheet As ExtSheet = CType(s, ExtSheet)

                ' Sheets without children get no node and lose any TreeElements entry.
                If sheet.Children.Count = 0 Then
                    If mDataSource.TreeElements.Contains(sheet.Name) Then
                        mDataSource.TreeElements.Remove(sheet.Name)
                    End If
                    Continue For
                End If

                Dim nodeAdded As Boolean = False
                Dim sheetNode As TreeNode = TreeView1.Nodes.Add(sheet.Name)

                For i = 0 To sheet.Children.Count - 1
                    ' An annotation placed directly on the sheet goes into the dictionary on its
                    ' own and records the bare sheet name in TreeElements.
                    If TypeOf (sheet.Children(i)) Is ExtCADAnnotation Then
                        Dim key As String = CStr(sheet.Children(i).Name)
                        Dim newKey As String = sheet.Name & "\" & key
                        Dim pairList As New ArrayList

                        pairList.Add(sheet.Children(i))
                        treeElementsDictonary.Add(newKey, pairList)
                        nodeAdded = True

                        If Not mDataSource.TreeElements.Contains(sheet.Name) Then
                            mDataSource.TreeElements.Add(sheet.Name)
                        End If
                        Continue For
                    End If

                    Dim view As ExtView = CType(sheet.Children(i), ExtView)

                    If view IsNot Nothing Then
                        Dim viewKey As String = sheet.Name & "\" & view.Name
                        If view.CADAnnotations.Count > 0 Then

                            sheetNode.Nodes.Add(view.Name)

                            Dim viewAnnotationList As New ArrayList

                            ' Only annotations whose Parent is this view are kept in the list for
                            ' the view key.
                            For Each anno As ExtCADAnnotation In view.CADAnnotations
                                If anno.Parent.Name = view.Name Then
                                    viewAnnotationList.Add(anno)
                                End If
                            Next

                            treeElementsDictonary.Add(viewKey, viewAnnotationList)
                            nodeAdded = True

                            ' Remove the treeElement for the Sheet
                            If mDataSource.TreeElements.Contains(sheet.Name) Then
                                mDataSource.TreeElements.Remove(sheet.Name)
                            End If

                            If Not mDataSource.TreeElements.Contains(viewKey) Then
                                mDataSource.TreeElements.Add(viewKey)
                            End If
                        ElseIf view IsNot Nothing AndAlso mDataSource.TreeElements.Contains(viewKey) Then
                            ' A view that no longer has annotations loses its entry.
                            mDataSource.TreeElements.Remove(viewKey)
                        End If
                    End If
                Next
                ' A sheet that produced no dictionary entry loses its node and its bare entry.
                If Not nodeAdded Then
                    sheetNode.Remove()
                    If mDataSource.TreeElements.Contains(sheet.Name) Then
                        mDataSource.TreeElements.Remove(sheet.Name)
                    End If
                End If
            Next

            ' This loops over a copy because entries are removed inside it. A view entry is kept only
            ' when its sheet still exists and has a view of that name, and a bare sheet entry when
            ' its sheet still exists and has no view entry.
            Dim removeList() As String = mDataSource.TreeElements.ToArray
            For Each treeElement As String In removeList
                Dim sheetName As String
                Dim viewName As String
                If treeElement.Contains("\") Then
                    Dim elements() As String = Split(treeElement, "\")
                    sheetName = elements(0)
                    viewName = elements(1)
                Else
                    sheetName = treeElement
                    viewName = ""
                End If

                Dim removeSheet As Boolean = True
                Dim removeView As Boolean = (viewName <> "") OrElse mDataSource.TreeElements.Exists(Function(entry) entry.StartsWith(sheetName & "\"))

                For Each sheet As ExtSheet In mDataSource.Children
                    If sheet.Name = sheetName Then
                        removeSheet = False
                        For Each sheetView As ExtCADObject In sheet.Children
                            If TypeOf (sheetView) Is ExtView Then
                                If sheetView.Name = viewName Then
                                    removeView = False
                                    Exit For
                                End If
                            End If
                        Next
                        Exit For
                    End If
                Next

                If removeSheet Or removeView Then
                    mDataSource.TreeElements.Remove(treeElement)
                End If
            Next

        Else

            ' Without a drawing, characteristics are grouped by their View text. Each distinct
            ' view of a characteristic that is not Missing becomes a tree key.
            Dim treeElementList As New ArrayList

            For Each characteristic As ExtDrariViaCharacteristic In mDataSource.Characteristics
                Dim viewName As String = Nothing
                If characteristic Is Nothing Then Continue For
                viewName = characteristic.View

                ' A Missing characteristic removes its view from TreeElements. If another
                ' characteristic of that view is not Missing, the view is still collected and
                ' added back below.
                If characteristic.State = ExtCADObjectState.Missing Then
                    If mDataSource.TreeElements.Contains(viewName) Then
                        mDataSource.TreeElements.Remove(viewName)
                    End If
                    Continue For
                End If

                If Not treeElementList.Contains(viewName) Then
                    treeElementList.Add(viewName)
                End If
            Next

            For Each tempTreeElement As Object In treeElementList

                ' Add it to the treeview
                If tempTreeElement <> AppStrings.txtNA.ToUpper Then
                    ' A key equal to the upper-cased AppStrings.txtNA text gets a dictionary
                    ' entry, but no tree node and no TreeElements entry.
                    TreeView1.Nodes.Add(tempTreeElement)
                End If

                Dim pairList As New ArrayList
                ' The list for each view holds every characteristic with that View, Missing ones
                ' included.
                For Each characteristic As ExtDrariViaCharacteristic In mDataSource.Characteristics
                    If tempTreeElement = characteristic.View Then
                        pairList.Add(characteristic)
                    End If
                Next

                treeElementsDictonary.Add(tempTreeElement, pairList)

                If tempTreeElement <> AppStrings.txtNA.ToUpper AndAlso Not mDataSource.TreeElements.Contains(tempTreeElement) Then
                    mDataSource.TreeElements.Add(tempTreeElement)
                End If
            Next

            ' Removes TreeElements entries that match none of the collected view names. The flag
            ' found is True exactly when no match was seen.
            Dim removeList() As String = mDataSource.TreeElements.ToArray
            For Each treeElement As String In removeList
                Dim found As Boolean = True
                For Each t As Object In treeElementList
                    If t = treeElement Then
                        found = False
                        Exit For
                    End If
                Next
                If found Then
                    mDataSource.TreeElements.Remove(treeElement)
                End If
            Next
        End If

        ' With nothing to show, a single yellow placeholder node says the drawing or document has
        ' no balloons. It is kept only if TreeElements is empty; otherwise the tree is rebuilt
        ' below.
        If treeElementsDictonary.Count = 0 Then
            TreeView1.Nodes.Clear()
            Dim message As String = ""
            If Me.drawingDoc = True Then
                message = AppStrings.txtNoBalloonedDrawing
            Else
                message = AppStrings.txtNoBalloonedDocument
            End If
            Dim newNode As TreeNode = TreeView1.Nodes.Add(message)
            newNode.BackColor = Color.Yellow
        End If

        ' The tree is built again from TreeElements, discarding the nodes added above, so the
        ' displayed order follows the stored list.
        If mDataSource.TreeElements.Count > 0 Then
            TreeView1.Nodes.Clear()

            If TypeOf (mDataSource) Is ExtCADDrawing Then
                Dim lastSheet As String = ""
                Dim lastSheetNode As TreeNode
                ' lastSheet remembers the sheet of the previous entry, so consecutive views of one
                ' sheet reuse its node without a search.
                For i = 0 To mDataSource.TreeElements.Count - 1
                    Dim treeElement As String = mDataSource.TreeElements.ElementAt(i)
                    If treeElement.Contains("\") Then
                        Dim elements() As String = Split(treeElement, "\")
                        If elements.Length() = 1 Then
                            'An annotation has been added onto the sheet
                            TreeView1.Nodes.Add(elements(0))
                            lastSheet = ""
                        End If
                        If lastSheet <> elements(0) Then
                            ' Nodes.Find matches on Name, not Text, so a newly created sheet node
                            ' gets its text as its Name and can be found by later entries.
                            Dim sheetNodes() As TreeNode = TreeView1.Nodes.Find(elements(0), False)
                            If sheetNodes.Count() > 0 Then
                                lastSheetNode = sheetNodes(0)
                            Else
                                lastSheetNode = TreeView1.Nodes.Add(elements(0))
                                lastSheetNode.Name = lastSheetNode.Text
                            End If
                        End If

                        lastSheet = elements(0)
                        lastSheetNode.Nodes.Add(elements(1))
                    Else
                        ' Entries without a backslash are bare sheet names and are shown as
                        ' top-level nodes.
                        TreeView1.Nodes.Add(treeElement)
                    End If
                Next
            Else
                For i = 0 To mDataSource.TreeElements.Count - 1
                    Dim treeElement As String = mDataSource.TreeElements.ElementAt(i)
                    TreeView1.Nodes.Add(treeElement)
                Next
            End If
            filled = True
        End If
        Return filled
    End Function

    ''' <summary>
    ''' Changing the tab calls HideTreeGridControl with True whenever the tree exists.
    ''' </summary>
    Private Sub XtraTabControl1_SelectionChanged() Handles XtraTabControl1.SelectedPageChanged
        If Me.TreeView1 IsNot Nothing Then
            HideTreeGridControl(True)
        End If
    End Sub

    ''' <summary>
    ''' When the tab page's handle is created and the tree is still empty, the no-balloon message
    ''' node is added.
    ''' </summary>
    Private Sub XtraTabPage2_HandleCreated() Handles XtraTabPage2.HandleCreated
        If Me.TreeView1 IsNot Nothing AndAlso Me.TreeView1.Nodes.Count = 0 Then
            AddNoBalloonMessageInTree()
        End If
    End Sub


    ''' <summary>
    ''' On each paint, the tree grid is sized to the tree's height and to the width left on the page
    ''' beside the tree.
    ''' </summary>
    Private Sub XtraTabPage2_Paint() Handles XtraTabPage2.Paint
        If Me.TreeView1 IsNot Nothing Then
            Me.treeGridCtrlCharacteristics.Height = Me.TreeView1.Height
            Me.treeGridCtrlCharacteristics.Width = Me.XtraTabPage2.Size.Width - Me.TreeView1.Width
        End If
    End Sub

    ''' <summary>
    ''' Reacts to a tree selection by raising selection events for the node's sheet, view or items.
    ''' It shows the related characteristics in the tree grid, or hides the grid when there are
    ''' none.
    ''' </summary>
    Private Sub TreeView1_SelectionChanged() Handles TreeView1.AfterSelect
        TreeView1.Update()
        Dim treeNode As TreeNode = Me.TreeView1.SelectedNode
        If treeNode Is Nothing Then Exit Sub
        ' FullPath joins node texts with the tree's PathSeparator, a backslash by default. This
        ' gives keys of the same sheet\view form used in treeElementsDictonary.
        Dim key As String = treeNode.FullPath

        Dim inspectionCharacteristics As New List(Of ExtDrariViaCharacteristic)
        ' The placeholder node only gets its yellow background back and selects nothing.
        If key = AppStrings.txtNoBalloonedDocument Or key = AppStrings.txtNoBalloonedDrawing Then
            treeNode.BackColor = Color.Yellow
            Exit Sub
        End If

        If TypeOf (mDataSource) Is ExtCADDrawing Then
            If treeNode IsNot Nothing Then
                'Select a sheet
                If treeNode.Parent Is Nothing Then
                    ' Selecting a sheet node raises only the sheet event. No characteristics are
                    ' collected, so the tree grid is hidden at the end.
                    RaiseEvent DrawingSheetSelected(Me, key, False, False)
                Else
                    'Select a view
                    Dim sheetViewName() As String = key.Split("\")
                    Dim sheetName As String = sheetViewName(0)
                    Dim viewName As String = sheetViewName(1)
                    ' The sheet event is raised before the view event. Each annotation of the view
                    ' is then selected, and the characteristics under all of them are collected.
                    RaiseEvent DrawingSheetSelected(Me, sheetName, False, False)
                    RaiseEvent DrawingViewSelected(Me, viewName, False, False)
                    Dim keyName As String = sheetName & "\" & viewName
                    Dim treeObjects As ArrayList = treeElementsDictonary.Item(keyName)

                    For Each anno As ExtCADObject In treeObjects
                        If anno.Parent.Name = viewName Then
                            RaiseEvent ItemSelected(Me, anno, -1, False, True, False)
                        End If
                    Next

                    For Each anno As ExtCADObject In treeObjects
                        For Each characteristic As ExtDrariViaCharacteristic In anno.Children
                            inspectionCharacteristics.Add(characteristic)
                        Next
                    Next
                End If
            End If
        Else
            Dim itemList As ArrayList = treeElementsDictonary.Item(key)
            ' Without a drawing, the first item is raised with multiSelection False and every
            ' later item with True.
            Dim multiSelection As Boolean = False
            For Each item As ExtCADObject In itemList
                RaiseEvent ItemSelected(Me, item, -1, False, True, multiSelection)
                inspectionCharacteristics.Add(item)
                multiSelection = True
            Next
        End If

        If inspectionCharacteristics.Count > 0 Then
            ' Characteristics are sorted by their grid position before binding. The tree is docked
            ' left at a fixed 230 by 150, and the grid is placed directly to its right.
            Dim sortedListOfCharacteristics As New List(Of ExtDrariViaCharacteristic)
            sortedListOfCharacteristics = SortListAsPerIndexinGridView(inspectionCharacteristics)
            Me.TreeView1.Dock = DockStyle.Left
            Me.TreeView1.Size = New Size(230, 150)
            Dim gridWidth As Integer = Me.TreeView1.Width
            Me.treeGridCtrlCharacteristics.Location = New Point(gridWidth, 0)

            ' The data source is swapped between BeginDataUpdate and EndDataUpdate, and
            ' RefreshData then reloads the view's data.
            Me.treeGridViewCharacteristics.BeginDataUpdate()
            Me.treeGridCtrlCharacteristics.DataSource = sortedListOfCharacteristics
            Me.treeGridViewCharacteristics.EndDataUpdate()
            Me.treeGridViewCharacteristics.RefreshData()
        Else
            'Remove the treeGridControl from the view
            HideTreeGridControl(False)
        End If
    End Sub

#End Region   'methods


End Class 'XCTUserControl
End Namespace
