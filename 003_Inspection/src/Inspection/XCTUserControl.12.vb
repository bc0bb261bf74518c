' Reorders groups of characteristics by dragging nodes in the tree view, and keeps the
' characteristics grid, the node-to-annotation map and the TreeElements list in step with the new
' order. ItemDrag starts the drag, DragEnter records the entry point, DragOver paints the hover
' feedback, and DragDrop validates the move, reinserts the node, moves the matching grid rows,
' rebuilds TreeElements and raises the update events. The helpers share treeElementsDictonary,
' keyed by node text (or "sheet\view" for drawings), and rely on each characteristic's
' IndexInGridView to tie tree entries to grid rows. Two modes run through the methods: drawing
' data sources with sheet and view levels, and other sources with one flat level. The focus and
' mouse-leave handlers decide whether the tree selection stays visible or the grid is hidden.
Option Explicit On

Imports System.ComponentModel

Namespace Inspection
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

#Region " Drag Drop Related event Functions "

    ''' <summary>
    ''' A move drag starts only when mAutoExtraction is set. Placeholder nodes for unballooned items
    ''' turn yellow and are never dragged. A node whose grid rows all have locked balloon numbers
    ''' cannot be picked up.
    ''' </summary>
    Private Sub TreeView1_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag
        Dim itemNode As TreeNode = TryCast(e.Item, TreeNode)
        If itemNode IsNot Nothing Then

            If itemNode.Text = AppStrings.txtNoBalloonedDocument Or itemNode.Text = AppStrings.txtNoBalloonedDrawing Then
                itemNode.BackColor = Color.Yellow
                Exit Sub
            End If

            If mAutoExtraction Then
                If checkIfAllCharacteristicsAreLockedInView(itemNode) Then
                    Exit Sub
                End If

                ' DoDragDrop blocks until the drop finishes. The node itself is the payload, and
                ' DragDrop reads it back with GetData(GetType(TreeNode)).
                Me.TreeView1.DoDragDrop(e.Item, DragDropEffects.Move)
            End If
        End If
    End Sub

    Private Sub TreeView1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragEnter
        e.Effect = e.AllowedEffect
        ' The entry point is stored in tree client coordinates. DragOver uses it both to reselect
        ' the source node and to tell whether the cursor is now above or below where the drag
        ' began.
        Dim cursorPoint As Point = CType(Me.TreeView1.PointToClient(New Point(e.X, e.Y)), Point)
        treeDragStartPoint = cursorPoint
    End Sub

    Private Sub TreeView1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragOver
        Dim cursorPoint As Point = CType(Me.TreeView1.PointToClient(New Point(e.X, e.Y)), Point)
        ' Reselects whatever node lies under the saved entry point, so the node the drag began on
        ' stays selected while the cursor hovers elsewhere.
        TreeView1.SelectedNode = TreeView1.GetNodeAt(treeDragStartPoint)

        Dim tgtNode As TreeNode
        tgtNode = TreeView1.GetNodeAt(cursorPoint)
        Dim tNode As TreeNode

        ' The target turns light gray. Every other root node, and for drawings every view node,
        ' goes back to white, except selected nodes and nodes whose text equals the target's.
        If Not tgtNode Is Nothing Then
            tgtNode.BackColor = Color.LightGray
            For Each tNode In TreeView1.Nodes
                If TypeOf mDataSource Is ExtCADDrawing Then
                    Dim subNode As TreeNode
                    For Each subNode In tNode.Nodes
                        If subNode.Text <> tgtNode.Text And Not subNode.IsSelected Then
                            subNode.BackColor = Color.White
                        End If
                    Next
                End If
                If tNode.Text <> tgtNode.Text And Not tNode.IsSelected Then
                    tNode.BackColor = Color.White
                    tNode.ToolTipText = ""
                End If
            Next

            ' CreateGraphics paints straight onto the control, so the blue insertion line is not
            ' kept and disappears on the next repaint.
            Using gr As Graphics = TreeView1.CreateGraphics
            If Not (gr Is Nothing) Then
                ' Nothing is drawn while hovering over the selected node itself, compared by full
                ' path.
                If tgtNode.FullPath <> TreeView1.SelectedNode.FullPath Then
                    ' Example: the drag entered at y=120 and the cursor is now at y=40, so the
                    ' move is upward and the line goes on the target's top edge; a downward move
                    ' marks the bottom edge.
                    If treeDragStartPoint.Y > cursorPoint.Y Then
                        gr.DrawLine(Pens.Blue, New Point(0, tgtNode.Bounds.Top), New Point(TreeView1.Width - 4, tgtNode.Bounds.Top))
                    Else
                        gr.DrawLine(Pens.Blue, New Point(0, tgtNode.Bounds.Bottom), New Point(TreeView1.Width - 4, tgtNode.Bounds.Bottom))
                    End If
                End If
            End If
            End Using
        End If
    End Sub

    Private Sub TreeView1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.LostFocus
        ' Check if mouse moved inside or outside the window
        Dim currentCursorPosition As Point = Cursor.Position

        ' Only the right edge of the tab page that hosts the tree is tested, so leaving to the
        ' left, top or bottom still counts as inside.
        Dim treeWindowOnScreenRect As Rectangle = XtraTabPage2.RectangleToScreen(XtraTabPage2.Bounds)
        Dim treeWindowLeft As Integer = treeWindowOnScreenRect.X
        Dim treeWindowRight As Integer = treeWindowLeft + CInt(XtraTabPage2.Width)
        If currentCursorPosition.X < treeWindowRight Then
            ' Mouse moved inside the window
            Dim tempNode As TreeNode = TreeView1.SelectedNode
            ' With HideSelection off, assigning the same node again keeps its highlight visible
            ' after the tree loses focus.
            TreeView1.HideSelection = False
            TreeView1.SelectedNode = tempNode
        Else
            ' Mouse moved to balloon table
            TreeView1.HideSelection = True
            ' Leaving past the right edge clears all hover colors and tooltips, puts yellow back
            ' on placeholder roots, then hides the grid.
            Dim tNode As TreeNode
            For Each tNode In TreeView1.Nodes
                If TypeOf mDataSource Is ExtCADDrawing Then
                    Dim subNode As TreeNode
                    For Each subNode In tNode.Nodes
                        subNode.BackColor = Color.White
                        subNode.ToolTipText = ""
                    Next
                End If
                ' For root nodes FullPath equals Text, so this matches the text test used in
                ' ItemDrag.
                If tNode.FullPath = AppStrings.txtNoBalloonedDocument Or tNode.FullPath = AppStrings.txtNoBalloonedDrawing Then
                    tNode.BackColor = Color.Yellow
                Else
                    tNode.BackColor = Color.White
                    tNode.ToolTipText = ""
                End If
            Next

            HideTreeGridControl(True)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same inside/outside rule as the LostFocus handler, but with the tab page's client
    ''' rectangle on screen; only leaving past its right edge hides the grid.
    ''' </summary>
    Private Sub treeGridViewCharacteristics_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles treeGridViewCharacteristics.MouseLeave
        ' Check if mouse moved inside or outside the window
        Dim currentCursorPosition As Point = Cursor.Position

        ' Mouse if moved outside the window
        If currentCursorPosition.X < XtraTabPage2.RectangleToScreen(XtraTabPage2.ClientRectangle).Right Then

            ' Mouse moved inside the window
            Dim tempNode As TreeNode = TreeView1.SelectedNode
            TreeView1.HideSelection = False
            TreeView1.SelectedNode = tempNode

        Else
            HideTreeGridControl(True)
        End If
    End Sub

    Private Sub TreeView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop

        ' Check if data was not dropped on same place, on hidden nodes, or over annotation dimension table
#Region "Initial Node validation"
        ' Node text serves as identity here, so a drop on a node with the dragged node's text, or
        ' on empty space, changes nothing.
        Dim cursorPoint As Point = CType(Me.TreeView1.PointToClient(New Point(e.X, e.Y)), Point)
        Dim targetNode As TreeNode = TreeView1.GetNodeAt(cursorPoint)
        Dim draggedNode As TreeNode = TryCast(e.Data.GetData(GetType(TreeNode)), TreeNode)
        ' Check if target and dragged nodes are not same, if tartget and dragged nodes are not hidden coz they are already dragged
        If Not (draggedNode Is Nothing Or targetNode Is Nothing) Then
            If draggedNode.Text = targetNode.Text Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If

#End Region

        ' If we effect is not move from source then we can not do anything.Exit now
        If Not e.Effect = DragDropEffects.Move Then
            Exit Sub
        End If

        ' The target index is read before the dragged node is removed. With siblings A,B,C,
        ' dragging A onto C gives B,C then inserts at 2 for B,C,A, after the target. Dragging C
        ' onto A inserts at 0 for C,A,B, before it.
        Dim targetIndex As Integer = targetNode.Index
        Dim parentTargetNode As TreeNode = targetNode.Parent
        Dim areSheetNodesReordered = False

        ' Validation may set areSheetNodesReordered, and that flag selects the whole-sheet branch
        ' in the next helper.
        Dim isDragDropValid As Boolean = ValidateTreeNodeDragDrop(draggedNode, targetNode, areSheetNodesReordered) ' by reference
        If Not isDragDropValid Then
            Exit Sub
        End If

        draggedNode.Remove()

        Dim draggedAnnotationList As ArrayList
        Dim targetAnnotationList As ArrayList
        ' Reinserts the node and returns, by reference, the lists stored for the dragged and
        ' target nodes; for whole sheets each list is merged from every view of that sheet.
        GetAnnotationListsAndUpdateCharacteristicsTree(areSheetNodesReordered, targetIndex, draggedNode, targetNode, draggedAnnotationList, targetAnnotationList) ' by reference

        Dim DraggedDim1 As ExtDrariViaCharacteristic
        Dim TargetDim1 As ExtDrariViaCharacteristic
        ' Picks from each list the characteristic with the smallest AttributeNumber; its
        ' IndexInGridView marks where that group begins in the grid.
        GetFirstAnnotations(draggedAnnotationList, targetAnnotationList, DraggedDim1, TargetDim1)

        Dim startingIndex As Integer = 0
        Dim endIndex As Integer = 0
        Dim downStartingIndex As Integer = 0
        ' Sets the direction from the two grid positions and fills the row range that later bounds
        ' the characteristics sent with UpdateSelectedCharactersticsBalloon.
        GetStartAndEndIndex(DraggedDim1, TargetDim1, draggedAnnotationList, targetAnnotationList, startingIndex, endIndex, downStartingIndex)


        ' Starts with one slot per list entry. GetSelectedRowIndexes grows it for annotations that
        ' have several characteristics and leaves it sorted ascending.
        Dim SelectedRowIndexes(draggedAnnotationList.Count - 1) As Integer
        GetSelectedRowIndexes(draggedAnnotationList, SelectedRowIndexes)

        ' Example for a downward move: rows 2 and 3 are dragged to a target group ending at row 7,
        ' so endIndex is 7. Row 2 is before 7, so the insertion index becomes 7 - (2 - 1) = 6. A
        ' target at grid index 0 leaves downStartingIndex at zero, and the startingIndex path is
        ' used instead.
        If downStartingIndex <> 0 Then ' Reassign for dragging down
            downStartingIndex = endIndex
            If SelectedRowIndexes(0) < downStartingIndex Then
                downStartingIndex -= (SelectedRowIndexes.Count - 1)
            End If
        End If

        ' Check for invalid start index data
        If downStartingIndex < 0 Then
            Exit Sub
        End If

        ' Remove current table rows from table
        Dim listOfRemovedBalloons As New List(Of ExtDrariViaCharacteristic)
        ' The rows taken out are gathered in listOfRemovedBalloons, and that list is what gets
        ' inserted again, so the grid move is a remove followed by an insert.
        RemoveTableRows(SelectedRowIndexes, listOfRemovedBalloons, False)

        If downStartingIndex <> 0 Then ' Reassign for dragging down
            AddElementInTable(listOfRemovedBalloons, downStartingIndex)
        Else
            AddElementInTable(listOfRemovedBalloons, startingIndex)
        End If
        ' Clear tree map before updating characteristics
        mDataSource.TreeElements.Clear()
        ' Rebuilds TreeElements from the tree's current order. Each drawing view adds
        ' "sheet\view", a sheet with no views adds its bare name, and other sources add the node
        ' text.
        For Each tNode As TreeNode In Me.TreeView1.Nodes

            ' If Drawings then do one thing else perform the else loop
            If TypeOf mDataSource Is ExtCADDrawing Then
                For Each cNode As TreeNode In tNode.Nodes
                    Dim CurrentNodeText = tNode.Text + "\" + cNode.Text
                    mDataSource.TreeElements.Add(CurrentNodeText)
                Next

                ' Condition to add sheets without children nodes in treemap
                If tNode.Nodes.Count = 0 Then
                    Dim CurrentNodeText = tNode.Text
                    mDataSource.TreeElements.Add(CurrentNodeText)
                End If

            Else
                Dim CurrentNodeText = tNode.Text
                mDataSource.TreeElements.Add(CurrentNodeText)
            End If
        Next
        ' These steps run after TreeElements is rebuilt, and the balloon range is gathered only
        ' after the grid indexes have been renumbered.
        UpdateUI()

        smartReorderBasedOnLockedBalloons()

        ' Code for reordering charac. tree nodes based on attributeNumber
        ReorderCharacteristicTreeBasedOnAttributeAndIndex()

        Dim balloonList As New BindingList(Of ExtDrariViaCharacteristic)
        GetCharacteristicsList(balloonList, startingIndex, endIndex)

        ' Listeners first receive the characteristics between startingIndex and endIndex, then
        ' RowMoved(True).
        RaiseEvent UpdateSelectedCharactersticsBalloon(Me, balloonList)

        ' Fire RowMoved event to send updated swdoc to editor
        RaiseEvent RowMoved(True)

        TreeView1.SelectedNode = draggedNode
    End Sub

    ''' <summary>
    ''' Puts each dictionary list in ascending order of its annotations' first-child
    ''' AttributeNumber. Then sets IndexInGridView to each row's position in the bound grid list.
    ''' </summary>
    Private Sub ReorderCharacteristicTreeBasedOnAttributeAndIndex()
        For Each pair As KeyValuePair(Of String, ArrayList) In treeElementsDictonary
            Dim treeKey As String = pair.Key
            Dim treeValue As ArrayList = pair.Value
            If treeValue Is Nothing Then

                Continue For
            End If
            For i As Integer = 0 To treeValue.Count - 1
                ' Only ExtCADAnnotation entries are compared, so lists that hold characteristics
                ' directly keep their order. AttributeNumber must parse as a Double under the
                ' current culture, otherwise Double.Parse throws.
                If TypeOf treeValue.Item(i) Is ExtCADAnnotation Then
                    Dim ann As ExtCADAnnotation = CType(treeValue.Item(i), ExtCADAnnotation)

                    ' If object pointed by current index is less than object of previous index then swap positions
                    If Not (i = 0) Then
                        If Double.Parse(CType(treeValue.Item(i - 1), ExtCADAnnotation).Children.Item(0).AttributeNumber) > Double.Parse(ann.Children.Item(0).AttributeNumber) Then
                            treeValue.Remove(ann)
                            treeValue.Insert(i - 1, ann)
                            ' Setting i to 0 and then Continue For advances the loop to 1, which
                            ' restarts the scan after each swap. Example: [3,1,2] swaps at 1 to
                            ' give [1,3,2], the rescan swaps at 2 to give [1,2,3], and a final
                            ' pass makes no swap.
                            i = 0
                            Continue For
                        End If
                    End If
                End If


            Next
        Next

        Dim XC As BindingList(Of ExtDrariViaCharacteristic) = CType(gridViewCharacteristics.DataSource, BindingList(Of ExtDrariViaCharacteristic))
        Dim blnRaiseListChangedEvents As Boolean = XC.RaiseListChangedEvents
        ' ListChanged notifications are switched off while every row is renumbered, and the
        ' earlier setting is restored afterwards.
        XC.RaiseListChangedEvents = False

        If Not XC Is Nothing Then
            For i As Integer = 0 To XC.Count - 1
                If Not XC(i) Is Nothing Then
                    XC(i).IndexInGridView = i
                End If
            Next
        End If
        XC.RaiseListChangedEvents = blnRaiseListChangedEvents
    End Sub

    ''' <summary>
    ''' Check if associated ballon characteristics are locked or not
    ''' </summary>
    ''' <param name="node">Node associated with which we need to check if its characteristic are not locked</param>
    ''' <returns></returns>
    Private Function checkIfAllCharacteristicsAreLockedInView(ByVal node As TreeNode) As Boolean

        ' Collects the entries behind the node and returns True only if every matching grid row
        ' has IsBalloonNumberLocked. An empty list skips the loop and leaves the result False.
        Dim areAllCharacteristicsLocked As Boolean = False

        Dim selectedNodeAnnotationList As ArrayList = Nothing

        If TypeOf mDataSource Is ExtCADDrawing Then
            If Not node.Parent Is Nothing Then ' Sheets having nodes

                ' Convert node into string 
                Dim nodePath As String = node.Parent.Text + "\" + node.Text

                ' Get the annotations stored under this key
                selectedNodeAnnotationList = treeElementsDictonary.Item(nodePath)

            Else ' No nodes available for sheets

                ' A sheet node has no key of its own. The lists of every "sheet\view" key whose
                ' first part equals the sheet name are merged, and each key must contain a
                ' backslash because element 1 of the split is read.
                For Each pairKey As String In treeElementsDictonary.Keys
                    ' Split at the backslash
                    Dim sheetViewArray As String() = Split(pairKey, "\")
                    If node.Text = sheetViewArray(0) Then
                        Dim currentNodeText As String = node.Text + "\" + sheetViewArray(1)

                        If selectedNodeAnnotationList Is Nothing Then
                            Dim annToList As ArrayList = treeElementsDictonary.Item(currentNodeText)
                            ' The first list is copied into a new ArrayList before later views are
                            ' appended, so the list stored in treeElementsDictonary is not
                            ' extended.
                            Dim objArrayList As New ArrayList()
                            For Each ann As ExtCADAnnotation In annToList
                                objArrayList.Add(ann)
                            Next
                            selectedNodeAnnotationList = objArrayList

                        Else
                            Dim annToList As ArrayList = treeElementsDictonary.Item(currentNodeText)
                            For i As Integer = 0 To annToList.Count - 1
                                selectedNodeAnnotationList.Add(annToList.Item(i))
                            Next
                        End If

                    End If
                Next

            End If

        Else
            ' Non-drawing sources key the dictionary by the node text alone.
            selectedNodeAnnotationList = treeElementsDictonary.Item(node.Text)
        End If

        Dim selectedRowIndexes(selectedNodeAnnotationList.Count - 1) As Integer
        GetSelectedRowIndexes(selectedNodeAnnotationList, selectedRowIndexes)

        Dim selectedRowIndexesLen As Integer = selectedRowIndexes.Count - 1
        For i As Integer = 0 To selectedRowIndexesLen
            Dim currentRowIndex As Integer = selectedRowIndexes(i)
            Dim currentCharacteristic As ExtDrariViaCharacteristic = CType(gridViewCharacteristics.GetRow(currentRowIndex), ExtDrariViaCharacteristic)
            ' The loop stops at the first unlocked row: rows locked, locked, unlocked give False.
            If currentCharacteristic.IsBalloonNumberLocked Then
                areAllCharacteristicsLocked = True
            Else
                areAllCharacteristicsLocked = False
                Exit For

            End If
        Next


        checkIfAllCharacteristicsAreLockedInView = areAllCharacteristicsLocked
    End Function

    ''' <summary>
    ''' Refuses a drop on a fully locked target. For drawings it accepts two sheets, or two views
    ''' whose parents have the same text; any other mix raises ShowUserNotification(True, False) and
    ''' returns False. Other sources accept any target that is not locked.
    ''' </summary>
    Private Function ValidateTreeNodeDragDrop(ByVal draggedNode As TreeNode, ByVal targetNode As TreeNode, ByRef areSheetNodesReordered As Boolean) As Boolean

        If draggedNode Is Nothing Or targetNode Is Nothing Then
            Return False
        End If

        Dim parentTargetNode As TreeNode

        Dim dragAndDropWithinSameRootAllowed = True

        ' No drag drop allowed on locked balloons
        If checkIfAllCharacteristicsAreLockedInView(targetNode) Then
            Return False
        End If

        ' Check if clicked node is a drawing or document
        If TypeOf mDataSource Is ExtCADDrawing Then
            If draggedNode.Parent Is Nothing And targetNode.Parent Is Nothing Then
                ' The sheet-to-sheet case goes back to the caller through the ByRef flag, which
                ' makes the next helper move whole sheets.
                areSheetNodesReordered = True
                dragAndDropWithinSameRootAllowed = True
                Return dragAndDropWithinSameRootAllowed
            Else
                ' Only drag drop of balloons is allowed in the same sheet
                parentTargetNode = targetNode.Parent
                If draggedNode.Parent Is Nothing Or targetNode.Parent Is Nothing Then
                    dragAndDropWithinSameRootAllowed = False
                Else
                    If Not (parentTargetNode.Text = draggedNode.Parent.Text) Then
                        dragAndDropWithinSameRootAllowed = False
                    End If
                End If

                ' The flag is True here only if the caller passed True, so in DragDrop the
                ' notification depends on the same-parent test alone.
                If Not areSheetNodesReordered And Not dragAndDropWithinSameRootAllowed Then
                    RaiseEvent ShowUserNotification(True, False)
                    Return dragAndDropWithinSameRootAllowed
                End If

            End If


        End If
        Return dragAndDropWithinSameRootAllowed
    End Function

    ''' <summary>
    ''' Has three branches: a view dropped inside a drawing, whole sheets, and flat nodes. The first
    ''' and third reinsert the original node. The sheet branch inserts a new node with the dragged
    ''' text and moves the children onto it. It returns False on every path, so the caller uses only
    ''' the ByRef lists.
    ''' </summary>
    Private Function GetAnnotationListsAndUpdateCharacteristicsTree(ByVal areSheetNodesReordered As Boolean, ByVal targetIndex As Integer, ByVal draggedNode As TreeNode, ByVal targetNode As TreeNode, ByRef draggedAnnotationList As ArrayList, ByRef targetAnnotationList As ArrayList) As Boolean
        If draggedNode Is Nothing Or targetNode Is Nothing Then
            Return False
        End If
        Dim parentTargetNode As TreeNode

        parentTargetNode = targetNode.Parent

        ' Only drag drop of balloons is allowed in the same sheet
        If TypeOf mDataSource Is ExtCADDrawing And Not parentTargetNode Is Nothing Then
            parentTargetNode.Nodes.Insert(targetIndex, draggedNode)

            ' Get dragged list in drawing
            Dim draggedKey As String = parentTargetNode.Text + "\" + draggedNode.Text
            ' The dragged key is built with the target's parent, which matches because validation
            ' required both views to have parents with the same text.
            draggedAnnotationList = treeElementsDictonary.Item(draggedKey)

            Dim TargetKey As String = parentTargetNode.Text + "\" + targetNode.Text
            targetAnnotationList = treeElementsDictonary.Item(TargetKey)
        ElseIf areSheetNodesReordered Then
            ' Insert(index, text) creates a new TreeNode, which is fetched back by index so it can
            ' take the children.
            TreeView1.Nodes.Insert(targetIndex, draggedNode.Text)
            Dim newNode As TreeNode = TreeView1.Nodes.Item(targetIndex)

            ' One walk over all keys builds both lists. Each view key of the dragged sheet or the
            ' target sheet adds its entries, and the first list for each is copied so stored lists
            ' stay unchanged.
            For Each pairKey As String In treeElementsDictonary.Keys
                ' Split at the backslash
                Dim sheetViewArray As String() = Split(pairKey, "\")
                If draggedNode.Text = sheetViewArray(0) Then
                    Dim currentNodeText As String = draggedNode.Text + "\" + sheetViewArray(1)

                    If draggedAnnotationList Is Nothing Then
                        Dim annToList As ArrayList = treeElementsDictonary.Item(currentNodeText)
                        Dim objArrayList As New ArrayList()
                        For Each ann As ExtCADAnnotation In annToList
                            objArrayList.Add(ann)
                        Next
                        draggedAnnotationList = objArrayList
                    Else
                        Dim annToList As ArrayList = treeElementsDictonary.Item(currentNodeText)
                        For i As Integer = 0 To annToList.Count - 1
                            draggedAnnotationList.Add(annToList.Item(i))
                        Next
                    End If

                End If

                If targetNode.Text = sheetViewArray(0) Then
                    Dim currentNodeText As String = targetNode.Text + "\" + sheetViewArray(1)

                    If targetAnnotationList Is Nothing Then
                        Dim annToList As ArrayList = treeElementsDictonary.Item(currentNodeText)
                        Dim objArrayList As New ArrayList()
                        For Each ann As ExtCADAnnotation In annToList
                            objArrayList.Add(ann)
                        Next
                        targetAnnotationList = objArrayList
                    Else
                        Dim annToList As ArrayList = treeElementsDictonary.Item(currentNodeText)
                        For i As Integer = 0 To annToList.Count - 1
                            targetAnnotationList.Add(annToList.Item(i))
                        Next
                    End If
                End If
            Next


            For Each subNode As TreeNode In draggedNode.Nodes
                newNode.Nodes.Add(subNode)
            Next

        Else

            ' Flat sources reinsert the node at root level and look up both lists by plain node
            ' text.
            TreeView1.Nodes.Insert(targetIndex, draggedNode)
            ' Get dragged list
            Dim draggedKey As String = draggedNode.Text
            draggedAnnotationList = treeElementsDictonary.Item(draggedKey)

            Dim TargetKey As String = targetNode.Text
            targetAnnotationList = treeElementsDictonary.Item(TargetKey)
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns False and leaves both outputs unchanged when either list is Nothing. Otherwise it
    ''' finds the characteristic with the smallest numeric AttributeNumber; for example, children
    ''' numbered 5, 2.1 and 7 give 2.1.
    ''' </summary>
    Private Function GetFirstAnnotations(ByVal draggedAnnotationList As ArrayList, ByVal targetAnnotationList As ArrayList, ByRef draggedDim1 As ExtDrariViaCharacteristic, ByRef targetDim1 As ExtDrariViaCharacteristic) As Boolean
        If draggedAnnotationList Is Nothing Or targetAnnotationList Is Nothing Then
            Return False
        End If

        If TypeOf mDataSource Is ExtCADDrawing Then

            ' Drawing lists hold annotations, so the search starts from the first child of the
            ' first annotation and then checks every child of every annotation. Other sources hold
            ' characteristics directly.
            Dim draggedAnnotation As ExtCADAnnotation = CType(draggedAnnotationList.Item(0), ExtCADAnnotation)
            draggedDim1 = CType(ExtCADObject.GetFirstChild(draggedAnnotation), ExtDrariViaCharacteristic)

            For Each ann As ExtCADAnnotation In draggedAnnotationList
                For Each c As ExtDrariViaCharacteristic In ann.Children
                    If Double.Parse(c.AttributeNumber) < Double.Parse(draggedDim1.AttributeNumber) Then
                        draggedDim1 = c
                    End If
                Next
            Next

            'GetFirstAnn from target Annotation list
            Dim targetAnnotation As ExtCADAnnotation = CType(targetAnnotationList.Item(0), ExtCADAnnotation)
            targetDim1 = CType(ExtCADObject.GetFirstChild(targetAnnotation), ExtDrariViaCharacteristic)

            For Each ann As ExtCADAnnotation In targetAnnotationList
                For Each c As ExtDrariViaCharacteristic In ann.Children
                    If Double.Parse(c.AttributeNumber) < Double.Parse(targetDim1.AttributeNumber) Then
                        targetDim1 = c
                    End If
                Next
            Next
        Else

            'GetFirstChar from dragged Annotation list
            draggedDim1 = CType(draggedAnnotationList.Item(0), ExtDrariViaCharacteristic)

            For Each c As ExtDrariViaCharacteristic In draggedAnnotationList
                If Double.Parse(c.AttributeNumber) < Double.Parse(draggedDim1.AttributeNumber) Then
                    draggedDim1 = c
                End If
            Next

            'GetFirstChar from target Annotation list

            targetDim1 = CType(targetAnnotationList.Item(0), ExtDrariViaCharacteristic)

            For Each c As ExtDrariViaCharacteristic In targetAnnotationList
                If Double.Parse(c.AttributeNumber) < Double.Parse(targetDim1.AttributeNumber) Then
                    targetDim1 = c
                End If
            Next

        End If

        Return True

    End Function

    ''' <summary>
    ''' Always returns False, and its results travel only through the ByRef arguments. An early exit
    ''' leaves them at their incoming values, which DragDrop sets to zero.
    ''' </summary>
    Private Function GetStartAndEndIndex(draggedDim1 As ExtDrariViaCharacteristic, targetDim1 As ExtDrariViaCharacteristic, ByVal draggedAnnotationList As ArrayList, ByVal targetAnnotationList As ArrayList, ByRef startingIndex As Integer, ByRef endIndex As Integer, ByRef downStartingIndex As Integer) As Boolean
        'GetStartAndEndIndex of the selected row indexes of characteristics
        If draggedDim1 Is Nothing Or targetDim1 Is Nothing Then
            Return False
        End If
        Dim draggedIndex As Integer = draggedDim1.IndexInGridView
        Dim targetIndex As Integer = targetDim1.IndexInGridView

        ' If the dragged group sits below the target in the grid, the move is upward. The range
        ' starts at the target's row and ends at the first characteristic of the last dragged
        ' annotation; for example, dragged at 8 and target at 3 give startingIndex 3.
        If draggedIndex > targetIndex Then
            startingIndex = targetIndex
            Dim LastAnn As ExtDrariViaCharacteristic
            If TypeOf mDataSource Is ExtCADDrawing Then
                Dim targetAnnotation As ExtCADAnnotation = CType(draggedAnnotationList.Item(draggedAnnotationList.Count - 1), ExtCADAnnotation)
                LastAnn = CType(ExtCADObject.GetFirstChild(targetAnnotation), ExtDrariViaCharacteristic)
            Else
                LastAnn = CType(draggedAnnotationList.Item(draggedAnnotationList.Count - 1), ExtDrariViaCharacteristic)
            End If
            If Not LastAnn Is Nothing Then
                endIndex = LastAnn.IndexInGridView
            End If
        Else

            ' down starting deletes the balloon from character then adds afterwards

            startingIndex = draggedIndex
            ' For a downward move, the start stays at the dragged row and downStartingIndex
            ' records the target. endIndex is the last characteristic of the last target entry,
            ' and DragDrop later recomputes downStartingIndex from it.
            downStartingIndex = targetIndex
            Dim LastAnn As ExtDrariViaCharacteristic
            If TypeOf mDataSource Is ExtCADDrawing Then
                Dim targetAnnotation As ExtCADAnnotation = CType(targetAnnotationList.Item(targetAnnotationList.Count - 1), ExtCADAnnotation)
                LastAnn = CType(ExtCADObject.GetLastChild(targetAnnotation), ExtDrariViaCharacteristic)
            Else
                LastAnn = CType(targetAnnotationList.Item(targetAnnotationList.Count - 1), ExtDrariViaCharacteristic)
            End If
            If Not LastAnn Is Nothing Then
                endIndex = LastAnn.IndexInGridView
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Fills the array with the grid row of every characteristic in the list, then sorts it so
    ''' element 0 is the smallest row, which DragDrop compares with endIndex.
    ''' </summary>
    Private Function GetSelectedRowIndexes(ByVal draggedAnnotationList As ArrayList, ByRef selectedRowIndexes As Integer()) As Boolean
        Dim i As Integer = 0
        If TypeOf mDataSource Is ExtCADDrawing Then
            For Each item As ExtCADObject In draggedAnnotationList
                ' Each annotation already owns one slot, so one with n children adds n - 1: ReDim
                ' Preserve to upper bound Length + n - 2 leaves Length + n - 1 elements. For
                ' example, two annotations with 3 and 1 children start at length 2, grow to 4, and
                ' receive 3 + 1 indexes.
                If Not item.Children.Count <= 1 Then
                    ReDim Preserve selectedRowIndexes(selectedRowIndexes.Length + (item.Children.Count() - 2))
                End If
                For Each c As ExtDrariViaCharacteristic In item.Children
                    selectedRowIndexes(i) = CInt(c.IndexInGridView)
                    i += 1
                Next
            Next
        Else
            For Each item As ExtDrariViaCharacteristic In draggedAnnotationList
                selectedRowIndexes(i) = CInt(item.IndexInGridView)
                i += 1
            Next
        End If

        'sort selectedRowIndexes
        For i = 0 To selectedRowIndexes.Length - 1

            ' This bubble sort moves the smaller neighbour toward the front on each pass, which
            ' gives ascending row order.
            For j = selectedRowIndexes.Length - 1 To i + 1 Step -1
                If selectedRowIndexes(j) < selectedRowIndexes(j - 1) Then
                    Dim temp As Integer = selectedRowIndexes(j)
                    selectedRowIndexes(j) = selectedRowIndexes(j - 1)
                    selectedRowIndexes(j - 1) = temp
                End If
            Next
        Next
    End Function

#End Region


End Class
End Namespace
