Option Explicit On 

Imports System.Collections
Imports System.Collections.Specialized
Imports System.Text
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Namespace Inspection
''' <summary>
''' Node of the inspection drawing tree (document, sheet, view, annotation). It is also the data
''' source for a virtual XtraTreeList, so the Children list it holds is exactly what the tree shows.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Public Class ExtCADObject
    Implements DevExpress.XtraTreeList.TreeList.IVirtualTreeListData


    ''' <summary>
    ''' These values are compared with Column.Name, not the column's field name, in the cell value
    ''' callbacks below.
    ''' </summary>
    Public Const GUID_Field As String = "GUID"
    Public Const Name_Field As String = "NAME"
    Public Const State_Field As String = "STATE"

    ' GUID for the CAD Object
    Protected mGUID As String
    ' Name of the CAD Object
    Protected mName As String = ""
    ' Internal selection state of ECO object. Used to track what nodes are
    ' checked off in the tree.
    Protected mState As ExtCADObjectState = ExtCADObjectState.Selected
    ' Parent of this CAD object
    Protected parentCore As ExtCADObject
    ' CAD object children (if any).
    Protected childrenCore As New ArrayList

    ' Searches for an extOLEObject given the id
    Public Shared Function GetNodeById(treeList As TreeList, nodes As TreeListNodes, id As String) As Object
        If nodes IsNot Nothing Then
            For Each node As TreeListNode In nodes
                ' Every node's data record is assumed to be an ExtCADObject. The search is depth
                ' first and returns the first node whose GUID matches.
                If CType(treeList.GetDataRecordByNode(node), ExtCADObject).GUID = id Then
                    Return node
                Else
                    Dim found As Object = GetNodeById(treeList, node.Nodes, id)
                    If found IsNot Nothing Then
                        Return found
                    End If
                End If
            Next
        End If
        Return Nothing
    End Function

    ' Sub function for getting the children
    Public Shared Function GetChildById(children As ArrayList, childID As String) As ExtCADObject
        If children IsNot Nothing Then
            For Each child As ExtCADObject In children
                If child.GUID = childID Then
                    Return child
                Else
                    Dim found As ExtCADObject = GetChildById(child.Children, childID)
                    If found IsNot Nothing Then
                        Return found
                    End If
                End If
            Next
        End If
        Return Nothing
    End Function

    ' Searches the children to find the first occurrence of the object given the type and id
    Public Shared Function FindLocationAmongChildren(children As ArrayList, childToSeek As ExtCADObject) As Integer
        Dim location As Integer = -1

        If children IsNot Nothing Then
            For i = 0 To children.Count - 1
                Dim curChild As ExtCADObject = CType(children(i), ExtCADObject)
                If curChild.Equals(childToSeek) Then
                    location = i
                    Exit For
                Else
                    ' A match deep in a subtree reports the index of the top level child that
                    ' holds it, not its own index. Equals matches on GUID, so another object with
                    ' the same GUID also counts.
                    location = FindLocationAmongChildren(curChild.Children, childToSeek)
                    If location <> -1 Then
                        location = i
                        Exit For
                    End If
                End If
            Next
        End If
        Return location
    End Function

    Public Shared Sub MergeChildren(ByRef parent As ExtCADObject)
        If parent Is Nothing Then
            Return
        End If

        ' Only children of documents and sheets are merged. Deeper levels are reached through the
        ' recursive call at the end.
        If TypeOf parent Is ExtCADDocument OrElse TypeOf parent Is ExtSheet Then
            Dim children As ArrayList = parent.Children
            ' Zero or one child leaves nothing to merge.
            If children.Count <= 1 Then
                Return
            End If

            Dim child As ExtCADObject
            ' A For bound is evaluated once, but merging shrinks the list. These explicit checks
            ' keep i and j inside the current count.
            For i = 0 To parent.Children.Count - 1
                If i >= parent.Children.Count Then
                    Exit For
                End If

                child = CType(children(i), ExtCADObject)

                ' A callout that sits in a hole table is never used as a merge target.
                If TypeOf child Is ExtHoleCallout AndAlso CType(child, ExtHoleCallout).InHoleTable Then 'special case for hole table callouts
                    Continue For
                End If

                ' Copies made by MakeUnlinkedSubtree merge with their original because the
                ' delimiter suffix is stripped before comparing.
                Dim targetGUID As String = ExtCADObject.GetOriginalGUID(child)


                For j = i + 1 To parent.Children.Count - 1
                    If j >= parent.Children.Count Then
                        Exit For
                    End If

                    Dim mergingChild As ExtCADObject = CType(children(j), ExtCADObject)

                    ' Captured before any move, so the merged grandchildren land after the
                    ' target's existing children.
                    Dim lastChildIndex As Integer = child.Children.Count

                    Dim originalGUID As String = GetOriginalGUID(mergingChild)
                    If targetGUID <> originalGUID Then
                        ' Only an unbroken run of neighbours with the same original GUID is
                        ' merged. The first different child ends the run.
                        Exit For
                    End If

                    'Copy the child object's children to the target child
                    parent.RemoveChild(mergingChild)

                    Dim replacedChildren As ArrayList = mergingChild.Children
                    ' Going backwards while always inserting at the same index keeps the merged
                    ' children in their original order. For example, with 2 existing children, c1
                    ' then c0 are both inserted at 2, giving ... c0, c1.
                    For k = replacedChildren.Count - 1 To 0 Step -1
                        Dim curReplacedChild As ExtCADObject = CType(replacedChildren(k), ExtCADObject)

                        child.InsertChild(curReplacedChild, lastChildIndex)

                    Next

                    parent.Children.Item(i) = child
                    ' RemoveChild shifted the next sibling into slot j. Stepping back makes the
                    ' loop re-examine that slot.
                    j -= 1
                Next
            Next

            ' The recursion runs after this level is merged, so combined children are merged with
            ' each other too.
            For Each c As ExtCADObject In parent.Children
                MergeChildren(c)
            Next
        End If

    End Sub

    'We have to examine the incoming GUID to see whether it is already an unlinked copy.  If it is, strip off the copy ending.
    Public Shared Function GetOriginalGUID(ByVal cadObject As ExtCADObject) As String
        ' Everything from the first IDDELIMITER on is the copy suffix. An id without the delimiter
        ' is returned whole. GUID must not be Nothing.
        Dim copyInfo As Integer = cadObject.GUID.IndexOf(ExtCommonModule.IDDELIMITER)
        If copyInfo <> -1 Then
            Return cadObject.GUID.Substring(0, copyInfo)
        End If
        Return cadObject.GUID
    End Function

    ' Constructors
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Passing a parent links this object into that parent's Children immediately.
    ''' </summary>
    Public Sub New(parent As ExtCADObject, name As String, guid As String)
        Me.parentCore = parent
        Me.mName = name
        Me.mGUID = guid
        Me.mState = ExtCADObjectState.Selected
        If Me.Parent IsNot Nothing Then
            Me.Parent.AddChild(Me)
        End If
    End Sub

    Public Function GetParentByType(typeToMatch As Type) As ExtCADObject
        Dim match As ExtCADObject = Nothing
        Dim runner As ExtCADObject = Me.Parent
        Do While runner IsNot Nothing
            ' The match is on the exact runtime type, so subclasses do not match. The search
            ' starts at the parent, never at Me.
            If Object.ReferenceEquals(runner.GetType(), typeToMatch) Then
                match = runner
                Exit Do
            End If
            runner = runner.Parent
        Loop
        Return match
    End Function

    Private Sub PopulateAncestorGUIDs(ByVal child As ExtCADObject, ByRef ancestors As OrderedDictionary)
        Dim parent As ExtCADObject = child.Parent
        Do While parent IsNot Nothing 'Build the ordered list that shows the ancestors from the top down.
            ' Inserting at 0 leaves the root first. OrderedDictionary rejects a repeated key, so
            ' two ancestors sharing a GUID throw ArgumentException.
            ancestors.Insert(0, parent.GUID, parent)
            parent = parent.Parent
        Loop
    End Sub

    Public Function FindLeastCommonAncestor(ByVal childToSeek As ExtCADObject) As ExtCADObject
        Dim LCA As ExtCADObject = Nothing
        Dim myAncestors As New OrderedDictionary
        Dim theirAncestors As New OrderedDictionary
        PopulateAncestorGUIDs(Me, myAncestors)
        PopulateAncestorGUIDs(childToSeek, theirAncestors)
        Dim leastCommonAncestor As Integer = -1
        'Now go through the two to find the least common ancestor
        For Each ancestor As ExtCADObject In myAncestors.Values
            Dim idx As Integer
            For idx = 0 To theirAncestors.Count - 1
                Dim ancestorComparison As Object = theirAncestors(idx)
                If ancestor.Equals(ancestorComparison) Then
                    ' Both lists run root first. Keeping only larger indexes means the last match
                    ' wins, which is the deepest shared ancestor. With no shared ancestor the
                    ' result is Nothing.
                    If idx <= leastCommonAncestor Then
                        Exit For
                    End If
                    leastCommonAncestor = idx
                    LCA = CType(theirAncestors(idx), ExtCADObject)
                    Exit For
                End If
            Next
        Next
        Return LCA
    End Function

    Public Function GetRootLevelAsSingleChild() As Integer
        Dim parent As ExtCADObject = Me.Parent
        Dim root As Integer = -1
        Do While parent IsNot Nothing
            If parent.Children.Count > 1 Then
                Exit Do
            End If
            root += 1
            parent = parent.Parent
        Loop
        Return root
    End Function

    'The user has chosen to reposition an annotation that appears in more than one view.  Be sure to reposition it in each view
    'in which it appears.  The way the children iterate should ensure that we repostion it in the same place in each view.
    Public Sub RelocateChild(ByRef nodeToInsert As ExtCADAnnotation, insertionIndex As Integer, accountForRemovalIndex As Boolean)
        Dim removalIndex As Integer = -1
        Dim oldParent As ExtCADObject = nodeToInsert.Parent
        Dim oldSheetParent As ExtSheet = nodeToInsert.GetSheetParent
        Dim insertInView As Boolean = TypeOf Me Is ExtView
        If TypeOf oldParent Is ExtView Then
            ' A view that has other children keeps existing, so only the annotation is detached
            ' from it.
            If oldParent.Children.Count > 1 Then 'The old parent has more than one child, so this is a post drawing annotation.
                removalIndex = nodeToInsert.Parent.RemoveChild(nodeToInsert)
                If Not insertInView Then 'We are moving a post drawing annotation out of the drawing
                    ' MemberwiseClone is shallow. Resetting the parent and giving the clone its
                    ' own list stops it from sharing the original view's children.
                    oldParent = CType(oldParent.MemberwiseClone(), ExtCADObject)
                    oldParent.parentCore = Nothing
                    oldParent.childrenCore = New ArrayList()
                    oldParent.AddChild(nodeToInsert)
                    ' The annotation now lives under the copied view, so no index in the target
                    ' shifted.
                    removalIndex = -1 'to keep us from complaining about allowances that we needn't make here
                End If
            Else 'The old parent is a view in the drawing with only one child.
                If insertInView Then
                    removalIndex = oldParent.RemoveChild(nodeToInsert)
                Else
                    ' A view with a single child moves as a whole, so the view, not the
                    ' annotation, is removed from the sheet.
                    removalIndex = oldSheetParent.RemoveChild(oldParent)
                End If
            End If

            If insertInView Then 'We are moving the annotation, so remove it from the old view's children and add it to the new view's
                If accountForRemovalIndex Then
                    ' The removal and the insertion can be in the same list. The index is
                    ' corrected for the slot that was freed.
                    Me.InsertChild(nodeToInsert, CInt(Me.GetInsertIndex(insertionIndex, removalIndex)))
                Else
                    Me.InsertChild(nodeToInsert, insertionIndex)
                End If
            Else 'We are removing a view from the drawing, so use the [copied] old parent with leftover child
                If accountForRemovalIndex Then
                    Me.InsertChild(oldParent, CInt(Me.GetInsertIndex(insertionIndex, removalIndex)))
                Else
                    Me.InsertChild(oldParent, insertionIndex)
                End If
            End If
        Else 'The parent is a sheet here, not a drawing view
            removalIndex = oldSheetParent.RemoveChild(nodeToInsert)
            If insertInView Then 'We are moving out of the sheet and into the drawing.  Use the sheet as a indicator location
                If accountForRemovalIndex Then
                    Me.InsertChild(nodeToInsert, CInt(Me.GetInsertIndex(insertionIndex, removalIndex)))
                Else
                    Me.InsertChild(nodeToInsert, insertionIndex)
                End If
            Else 'We are moving sheet to sheet.  Fetch the new sheet via the old sheet's parent (the drawing)
                If accountForRemovalIndex Then
                    Me.InsertChild(nodeToInsert, CInt(Me.GetInsertIndex(insertionIndex, removalIndex)))
                Else
                    Me.InsertChild(nodeToInsert, insertionIndex)
                End If
            End If
        End If
End Sub

    Protected Function GetInsertIndex(projectedInsertIndex As Integer, indexOfRemovedNodePriorToInsertion As Integer) As Object
        Dim index As Integer = projectedInsertIndex
        ' A later position moves up by one once an earlier node has left. For example, removed at
        ' 2, projected 5 gives 4; projected 1 stays 1; removal -1 changes nothing.
        If indexOfRemovedNodePriorToInsertion <> -1 Then
            If index > indexOfRemovedNodePriorToInsertion Then 'The node was above the hole under its current parent
                index -= 1
            End If 'Else the node was below the insertion hole
        End If 'We don't need to worry if no node was removed
        Return index
    End Function

    ' Given a child that needs to be unlinked and promoted to a parallel hierarchy structure, find the children
    ' that must also be detached from this child parent and move them to the parallel sibling (that must be in a different tree).
    ' For example, let us assume all the children listed in the ParentType's below are really children of the parent listed on the right:
    '           ParentType     ==> Parent
    '
    '           ExtCADDocument ==> Top level Inspector (can thankfully appear only once here and in Inspector tree)
    '           ExtSheet       ==> Copied Sheet parent in the tree
    '           ExtView        ==> Duplicated View in a valid Sheet 
    '           ExtCallout     ==> Duplicated Callout parent in Callout Tree
    '
    ' The caller must:
    '   1. Call this method with the newSubTreeParentType set as indicated on the right side.
    '   2. Change the parent of the newly created sub tree to match.
    '
    ' Public so that a customer can create a special new callout type and reuse this method to make it part of a parallel type.
    Public Shared Function MakeUnlinkedSubtree(ByRef child As ExtCADObject, ByRef newSubTree As ExtCADObject, ByVal newSubTreeParentType As Type, Optional ByVal doNotUnlinkForFirstChild As Boolean = False, Optional ByVal copySiblingsAfterChild As Boolean = False) As Integer
        Dim childRemovalIndex As Integer = -1
        Dim siblingRemovalIndex As Integer = -1

        ' Any exception is swallowed. The caller gets whatever index was recorded before the
        ' failure, and the tree keeps the changes already made.
        Try
            Dim oldParent As ExtCADObject = child.Parent
            ' newSubTree is ByRef. The caller receives the root of the detached copy, or the old
            ' parent when nothing was unlinked.
            newSubTree = oldParent 'Start traversing from the child's parent
            If ExtCADObject.RemovedFromExistingSubTree(child, newSubTree, newSubTreeParentType, doNotUnlinkForFirstChild, childRemovalIndex, siblingRemovalIndex) Then 'The parent has other children, so delink the child and create a subtree
                Dim runner As ExtCADObject = newSubTree.Parent
                Dim levelsOfTraversal As Integer = 0
                If Not TypeOf newSubTree Is ExtSheet Then
                    ' Climbs to the node just below the first ancestor of exactly
                    ' newSubTreeParentType. Sheets are never climbed past.
                    Do While runner IsNot Nothing AndAlso Not Object.ReferenceEquals(runner.GetType(), newSubTreeParentType)
                        newSubTree = runner
                        runner = runner.Parent
                        levelsOfTraversal += 1
                    Loop
                End If

                ' The clone shares every other field with the original. Only the parent link and
                ' the child list are made new, so the copy starts empty and detached.
                newSubTree = CType(newSubTree.MemberwiseClone(), ExtCADObject)
                newSubTree.parentCore = Nothing
                newSubTree.childrenCore = New ArrayList()

                If levelsOfTraversal >= 1 Then
                    'Pattern 1: When the level of traversal > 1, that means newSubTree points to the root of the common parent downward
                    '           and has been memberwise cloned to start the new subtree (typically a new sheet or a new callout group).
                    '           oldParent is actually the parent of child that traversal came from and located on a view leaf node 
                    '           under the drawing in the drawing View tree (ViewTree). 
                    '
                    ' Step 1. Memberwise clone this parent of the child, and link them onto the new subtree.
                    ' Step 2. Since we are doing a subtree copy, change the GUIDs of the new subtrees so that they can be distinguised from the originals.

                    Dim clonedParent As ExtCADObject = CType(oldParent.MemberwiseClone(), ExtCADObject)
                    clonedParent.parentCore = Nothing
                    clonedParent.childrenCore = New ArrayList()
                    clonedParent.AddChild(child) ' was assigned in the call using ByRef
                    ' The clone must hold its child before its GUID is derived, because
                    ' GenerateSubTreeGUID walks the first children down to child.
                    newSubTree.AddChild(clonedParent)

                    newSubTree.mGUID = GenerateSubTreeGUID(newSubTree, child)

                    clonedParent.mGUID = GenerateSubTreeGUID(clonedParent, child)

                    If copySiblingsAfterChild Then
                        Dim childrenIndex As Integer
                        Dim siblingParent As ExtCADObject
                        Dim siblingCount As Integer

                        If siblingRemovalIndex <> -1 Then
                            siblingParent = oldParent.Parent 'we remove the old parent since the clonedParent (same type) can be the cloned old parent.  It has to be.
                            siblingCount = siblingParent.Children.Count
                            ' Removing from the end keeps the lower indexes valid while the loop
                            ' runs.
                            For i = siblingCount - 1 To siblingRemovalIndex Step -1
                                Dim sibling As ExtCADObject = CType(siblingParent.Children.Item(i), ExtCADObject)
                                siblingParent.RemoveChild(sibling)
                                ' Reverse order plus a fixed index of 1 keeps the original order
                                ' after the cloned parent. For example, s4 is inserted at 1, then
                                ' s3 at 1 pushes s4 to 2.
                                newSubTree.InsertChild(sibling, 1) 'Increment the row index to put it after the new parent row
                            Next
                        End If

                        If childRemovalIndex <> -1 Then
                            childrenIndex = oldParent.Children.Count
                            ' When the child is the only entry left there are no siblings to move.
                            ' 0 makes the loop below run zero times.
                            If childrenIndex = 1 AndAlso oldParent.Children.Contains(child) Then
                                childrenIndex = 0
                            End If
                            For i = childrenIndex - 1 To childRemovalIndex Step -1 'This automatically puts the children into the cloned parent after the child and assumes that the child
                                'had siblings at the end of the Children ArrayList.
                                Dim sibling As ExtCADObject = CType(oldParent.Children.Item(i), ExtCADObject)
                                oldParent.RemoveChild(sibling)
                                clonedParent.InsertChild(sibling, 1)
                            Next
                        End If
                    End If
                Else
                    'Pattern 2: newSubTree has not been cloned before this, and is often the parent (clonedParentListText contains a partial child list)
                    '           of the removed child. This situation occurs when the tree constructions become fragmented into a parent with siblings when
                    '           the parent Sheet tree node (much like the pattern 1 case) contains views that show different children for the same parent.
                    '           These siblings are children of the parent in addition to the child that caused a sub tree variation between the two parents. 
                    '
                    ' Step 1. Add the child of the subtree to the new parent one, and change the GUIDs so that they can be distinguised from the originals.
                    ' Furthermore, if the option to copySiblingsAfter is true, append them onto to the cloned parent.

                    newSubTree.AddChild(child) ' was assigned in the call using ByRef
                    newSubTree.mGUID = GenerateSubTreeGUID(newSubTree, child)

                    ' An index of 0 means the child was first, and its siblings stay with the old
                    ' parent.
                    If copySiblingsAfterChild AndAlso childRemovalIndex <> 0 Then
                        'Since parent is the old parent with siblings, then those siblings created the need for this clone and those siblings go below this one.
                        Dim childrenIndex As Integer = oldParent.Children.Count
                        If childrenIndex = 1 AndAlso oldParent.Children.Contains(child) Then
                            childrenIndex = 0
                        End If
                        For i = childrenIndex - 1 To childRemovalIndex Step -1 'This automatically puts the children into the cloned parent after the child and assumes that the child
                            Dim sibling As ExtCADObject = CType(oldParent.Children.Item(i), ExtCADObject)
                            oldParent.RemoveChild(sibling)
                            newSubTree.InsertChild(sibling, 1)
                        Next
                    End If

                End If
            Else 'child has been unlinked, so promote it up the chain depending upon the type
                If Not doNotUnlinkForFirstChild Then
                    Dim runner As ExtCADObject = newSubTree.Parent 'runner is the parent of the partial newSubTree
                    ' This assumes an ExtCADDrawing above the view. The view's sheet level node is
                    ' the one removed and renamed.
                    If Object.ReferenceEquals(newSubTree.GetType(), newSubTreeParentType) Then 'We are dealing with a Sheet View (special)
                        Dim savedRunner As ExtCADObject = Nothing 'oldSubTree
                        'Go through the document parent of the ExCADViews back up to ExtSheets.
                        Do While Not Object.ReferenceEquals(runner.GetType(), GetType(ExtCADDrawing))
                            savedRunner = runner
                            runner = savedRunner.Parent
                        Loop
                        If runner IsNot Nothing Then
                            childRemovalIndex = runner.RemoveChild(savedRunner)
                        End If

                        'Start by copying the newSubTree to a new sheet view and use the sheet ID to create the new sheet view GUID
                        savedRunner.mGUID = GenerateSubTreeGUID(savedRunner, child)
                    Else
                        If Not TypeOf newSubTree Is ExtSheet Then
                            Do While runner IsNot Nothing AndAlso Not Object.ReferenceEquals(runner.GetType(), newSubTreeParentType)
                                newSubTree = runner
                                runner = runner.Parent
                            Loop
                        End If
                        If runner IsNot Nothing Then
                            childRemovalIndex = runner.RemoveChild(newSubTree)
                        End If

                        newSubTree.mGUID = GenerateSubTreeGUID(newSubTree, child)
                    End If
                Else
                    ' Nothing was unlinked, so the caller sees -1.
                    childRemovalIndex = -1
                End If
            End If
        Catch ex As Exception


            'Get rid of it if thrown if for some reason all the objects were being removed
        End Try
        Return childRemovalIndex
    End Function

    ' Assume the direction toward subTreeRoot from child is upward from child. 
    ' This method removes the child down to (but not including) the subTreeParentType to be associated with the MakeUnlinkedSubtree method.
    ' Child is unlinked from family of descendants onto a NewSubTree. This method returns true if the child is unlinked, false otherwise
    Protected Shared Function RemovedFromExistingSubTree(ByRef child As ExtCADObject, ByRef subTreeRoot As ExtCADObject, ByVal subTreeParentType As Type, ByVal doNotUnlinkForFirstChild As Boolean, ByRef childIndexWithParent As Integer, ByRef childIndexWithGrandParent As Integer) As Boolean
        Dim returnValue As Boolean = False

        If subTreeRoot Is Nothing Then
            Return returnValue
        End If

        Dim subTreeChildren As ArrayList = subTreeRoot.Children
        If subTreeChildren.Count > 1 Then 'There are too many children to be a one to one mapping, so remove it
            ' With doNotUnlinkForFirstChild, a first child stays where it is. The check moves up
            ' one level instead.
            If doNotUnlinkForFirstChild AndAlso subTreeChildren.Item(0).Equals(child) Then
                childIndexWithParent = 0

                Dim subTreeRootsParent As ExtCADObject = subTreeRoot.Parent
                If Not TypeOf subTreeRoot Is ExtSheet AndAlso Not Object.ReferenceEquals(subTreeRootsParent.GetType(), subTreeParentType) Then
                    Dim runnerGrandParent As ExtCADObject = subTreeRoot.Parent
                    Dim nextChild As ExtCADObject = child
                    Dim nextSubTreeRoot As ExtCADObject = subTreeRoot
                    Dim runnerParent As ExtCADObject = nextChild.Parent
                    ' The literal -1 is passed ByRef as a temporary, so the nested call's
                    ' grandparent index is discarded.
                    Dim returnResultsFollowingSub As Boolean = RemovedFromExistingSubTree(runnerParent, runnerGrandParent, subTreeParentType, doNotUnlinkForFirstChild, childIndexWithGrandParent, -1)
                    ' RemoveChild in the nested call clears the Parent of the node it removes.
                    ' These lines put back the upward links so the caller can still climb from
                    ' child.
                    nextSubTreeRoot.Parent = runnerGrandParent
                    nextChild.Parent = runnerParent
                    returnValue = returnResultsFollowingSub
                    Return returnValue
                End If

            Else
                If TypeOf subTreeRoot Is ExtView Then
                    'A View is maintained as a one to one relationship with a sheet.  The child index of its parent (a sheet) and its index in its grandparent (the document) are used the record where to add a post-drawing annotation
                    childIndexWithParent = subTreeRoot.RemoveChild(child, False)
                    ' The index just after the view in its parent is where a post drawing
                    ' annotation gets inserted.
                    childIndexWithGrandParent = subTreeRoot.Parent.Children.IndexOf(subTreeRoot) + 1 'never -1 at this point (remember, that wasn't the first child)
                Else
                    childIndexWithParent = subTreeRoot.RemoveChild(child, False)
                End If

                returnValue = True
            End If
        ElseIf subTreeChildren.Count = 1 Then 'The subtree root may need to be unlinked
            Dim subTreeRootsParent As ExtCADObject

            childIndexWithParent = 0
            If Not TypeOf subTreeRoot Is ExtSheet Then 'Make sure we aren't at the highest parent
                'Loop upward from the subtree while its parent has only one child and the parent isn't the same type as the new parent type
                Dim nextChild As ExtCADObject = child
                Dim runner As ExtCADObject = subTreeRoot
                subTreeRootsParent = runner.Parent
                Dim runnerParent As ExtCADObject = nextChild.Parent
                Dim runnerGrandParent As ExtCADObject = subTreeRootsParent
                ' A single child is not detached here. The decision passes up a level, and the
                ' result of that level is returned.
                Dim returnResults As Boolean = RemovedFromExistingSubTree(runnerParent, runnerGrandParent, subTreeParentType, doNotUnlinkForFirstChild, childIndexWithGrandParent, -1)
                runner.Parent = runnerGrandParent
                nextChild.Parent = runnerParent
                returnValue = returnResults
            End If
        End If
        Return returnValue
    End Function

    ' Provides the user an ability to add a subtree in either AddChild or InsertChild. It gives the method caller a way to give the CADView that they intentionally want to spring from this ExtCADHole
    ' a one to one parent to child relationship. Assume that the subTreeToADD has each child with one child each at every level until the desired child is met.
    Public Function AddSubTrees(ByVal subTreeToAdd As ExtCADObject, ByVal secondSubTreeToAdd As ExtCADObject, ByVal indexToAddSubTree As Integer) As Object
        ' A subtree whose root has the same type as Me contributes its first child, so that level
        ' is not nested twice.
        If Object.ReferenceEquals(Me.GetType(), subTreeToAdd.GetType()) Then
            subTreeToAdd = CType(subTreeToAdd.Children.Item(0), ExtCADObject)
        End If

        If secondSubTreeToAdd IsNot Nothing AndAlso Object.ReferenceEquals(Me.GetType(), secondSubTreeToAdd.GetType()) Then
            secondSubTreeToAdd = CType(secondSubTreeToAdd.Children.Item(0), ExtCADObject)
        End If

        ' A negative index appends. Otherwise the second subtree goes directly after the first.
        If indexToAddSubTree >= 0 Then
            Me.InsertChild(subTreeToAdd, indexToAddSubTree)

            If secondSubTreeToAdd IsNot Nothing Then
                Me.InsertChild(secondSubTreeToAdd, indexToAddSubTree + 1)
            End If
        Else
            Me.AddChild(subTreeToAdd)

            If secondSubTreeToAdd IsNot Nothing Then
                Me.AddChild(secondSubTreeToAdd)
            End If
        End If
        Return Me
    End Function


    ''' <summary>
    ''' Builds root:first:...:child from original GUIDs, for example "S:V:C". child must lie on the
    ''' chain of first children, otherwise Item(0) on an empty list throws.
    ''' </summary>
    Public Shared Function GenerateSubTreeGUID(ByRef subTreeRoot As ExtCADObject, ByRef child As ExtCADObject) As String
        Dim guidBuilder As StringBuilder = New StringBuilder()
        Dim myAncestors As New ArrayList
        guidBuilder.Append(GetOriginalGUID(subTreeRoot))

        'Go down to the children to the relevant child, starting with the first at every level of the subtree 
        Dim firstChild As ExtCADObject = CType(subTreeRoot.Children.Item(0), ExtCADObject)
        guidBuilder.Append(":" + GetOriginalGUID(firstChild))
        Do While firstChild IsNot child
            firstChild = CType(firstChild.Children.Item(0), ExtCADObject)
            guidBuilder.Append(":" + GetOriginalGUID(firstChild))
        Loop

        Return guidBuilder.ToString()
    End Function

#Region "IVirtualTreeListData Members"
    Public Sub VirtualTreeGetChildNodes(ByVal info As DevExpress.XtraTreeList.VirtualTreeGetChildNodesInfo) Implements DevExpress.XtraTreeList.TreeList.IVirtualTreeListData.VirtualTreeGetChildNodes
        ' The list is handed over as is, so later changes to Children decide what the tree shows.
        info.Children = Me.Children
    End Sub
    Public Overridable Sub VirtualTreeGetCellValue(ByVal info As DevExpress.XtraTreeList.VirtualTreeGetCellValueInfo) Implements DevExpress.XtraTreeList.TreeList.IVirtualTreeListData.VirtualTreeGetCellValue
        Dim value As Object
        Dim fieldName As String = info.Column.Name
        Select Case fieldName
            Case ExtCADObject.GUID_Field
                value = Me.mGUID
            Case ExtCADObject.Name_Field
                value = Me.mName
            ' STATE and unknown columns leave CellData unchanged.
            Case Else
                Return
        End Select
        info.CellData = value
    End Sub
    Public Overridable Sub VirtualTreeSetCellValue(ByVal info As DevExpress.XtraTreeList.VirtualTreeSetCellValueInfo) Implements DevExpress.XtraTreeList.TreeList.IVirtualTreeListData.VirtualTreeSetCellValue
        Dim fieldName As String = info.Column.Name
        Select Case fieldName
            Case ExtCADObject.GUID_Field
                ' NewCellData must not be Nothing, or ToString throws.
                Me.mGUID = info.NewCellData.ToString
            Case ExtCADObject.Name_Field
                Me.mName = info.NewCellData.ToString
        End Select
    End Sub
#End Region


    ' Properties
    <System.Xml.Serialization.XmlIgnore()> _
    Public Property Parent() As ExtCADObject
        Get
            Return parentCore
        End Get
        Set(value As ExtCADObject)
            parentCore = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
        Public Overridable Property Children() As ArrayList
        Get
            Return childrenCore
        End Get
        Set(value As ArrayList)
            childrenCore = value
        End Set
    End Property

    Public Overridable Property GUID() As String
        Get
            Return mGUID
        End Get
        Set(value As String)
            mGUID = value
        End Set
    End Property

    Public Overridable Property Name() As String
        Get
            Return mName
        End Get
        Set(value As String)
            mName = value
        End Set
    End Property

    Public Overridable Property State() As ExtCADObjectState
        Get
            Return mState
        End Get
        Set(value As ExtCADObjectState)
            mState = value
        End Set
    End Property

    Public Overridable Sub AddChild(ByRef child As ExtCADObject)
        ' The child is not removed from any previous parent's list.
        Me.childrenCore.Add(child)
        child.Parent = Me
    End Sub

    Public Overridable Sub InsertChild(ByRef child As ExtCADObject, index As Integer)
        ' A Nothing child or a negative index is ignored without error. An index past the end
        ' appends.
        If child IsNot Nothing AndAlso index >= 0 Then
            If index < Me.childrenCore.Count Then
                Me.childrenCore.Insert(index, child)
            Else
                Me.childrenCore.Add(child)
            End If
            child.Parent = Me
        End If
    End Sub

    Public Overridable Function RemoveChild(ByRef child As ExtCADObject, Optional clearParentOnlyIfChildFound As Boolean = False) As Integer
        ' IndexOf and Remove use the overridden Equals, so another object with the same GUID can
        ' be the one found and removed.
        Dim removeIndex As Integer = Me.childrenCore.IndexOf(child)
        If removeIndex <> -1 Then
            Me.childrenCore.Remove(child)
        End If
        ' By default Parent is cleared even when child was not in the list. The return value is
        ' the former index, or -1 if child was not found.
        If clearParentOnlyIfChildFound Then
            If removeIndex <> -1 Then
                child.Parent = Nothing
            End If
        Else
            child.Parent = Nothing
        End If
        Return removeIndex
    End Function

    ' Static functions
    Public Shared Sub LinkChildrenToParent(ByRef parent As ExtCADObject, ByRef children As ArrayList)
        ' Parent is XmlIgnore. This rebuilds every Parent link from the Children lists and leaves
        ' the lists unchanged.
        If children IsNot Nothing AndAlso children.Count > 0 Then
            For Each child As ExtCADObject In children
                child.Parent = parent
                LinkChildrenToParent(child, child.Children)
            Next
        End If
    End Sub

    Public Shared Sub LinkChildAndParent(ByRef parent As ExtCADObject, ByRef child As ExtCADObject)
        If parent IsNot Nothing AndAlso child IsNot Nothing Then
            child.Parent = parent
            If parent.Children Is Nothing Then
                parent.Children = New ArrayList()
            End If
            ' AddChild does not check for duplicates, so linking the same pair twice lists the
            ' child twice.
            parent.AddChild(child)
        End If
    End Sub

    Public Shared Sub UnLinkChildAndParent(ByRef child As ExtCADObject)
        If child IsNot Nothing AndAlso child.Parent IsNot Nothing Then
            If child.Parent.Children IsNot Nothing Then
                ' Passing False means child.Parent is cleared even if the list did not contain
                ' child.
                child.Parent.RemoveChild(child, False)
            End If
            child.Parent = Nothing
        End If
    End Sub


    Public Shared Function GetFirstChild(ByRef cadObject As ExtCADObject) As ExtCADObject
        Dim firstChild As ExtCADObject = Nothing
        If cadObject IsNot Nothing Then
            Dim cadObjectChildren As ArrayList = cadObject.Children
            If cadObjectChildren IsNot Nothing AndAlso cadObjectChildren.Count > 0 Then
                firstChild = CType(cadObjectChildren(0), ExtCADObject)
            End If
        End If
        Return firstChild
    End Function

    Public Shared Function GetLastChild(ByRef cadObject As ExtCADObject) As ExtCADObject
        Dim lastChild As ExtCADObject = Nothing
        If cadObject IsNot Nothing Then
            Dim cadObjectChildren As ArrayList = cadObject.Children
            If cadObjectChildren IsNot Nothing AndAlso cadObjectChildren.Count > 0 Then
                lastChild = CType(cadObjectChildren(cadObjectChildren.Count - 1), ExtCADObject)
            End If
        End If
        Return lastChild
    End Function

    Public Shared Function IsAtLeastOneChildInState(ByRef cadObject As ExtCADObject, state As ExtCADObjectState) As Boolean
        If cadObject IsNot Nothing Then
            Dim cadObjectChildren As ArrayList = cadObject.Children
            If cadObjectChildren IsNot Nothing Then
                For Each child As ExtCADObject In cadObjectChildren
                    If child.State = state Then
                        Return True
                    End If
                Next
            End If
        End If
        Return False
    End Function

    Public Shared Function AreMultipleChildrenInState(ByRef cadObject As ExtCADObject, state As ExtCADObjectState) As Boolean
        Dim count As Integer = 0
        If cadObject IsNot Nothing Then
            Dim cadObjectChildren As ArrayList = cadObject.Children
            If cadObjectChildren IsNot Nothing Then
                For Each child As ExtCADObject In cadObjectChildren
                    If child.State = state Then
                        ' The search stops at the second match. One match alone returns False.
                        If count = 0 Then
                            count = 1
                        Else
                            Return True
                        End If
                    End If
                Next
            End If
        End If
        Return False
    End Function

    Public Shared Function AllChildrenNotInState(ByRef cadObject As ExtCADObject, state As ExtCADObjectState) As Boolean
        Dim cadObjectChildren As ArrayList

        If cadObject IsNot Nothing Then
            cadObjectChildren = cadObject.Children
            If cadObjectChildren IsNot Nothing Then
                For Each child As ExtCADObject In cadObjectChildren
                    If child.State = state Then
                        Return False
                    End If
                Next
            End If
        End If
        ' True also for Nothing, a missing list or no children.
        Return True
    End Function

    Public Shared Sub SortChildren(ByRef parent As ExtCADObject, ByRef sorter As ExtCADObjectSorter)
        If parent IsNot Nothing AndAlso sorter IsNot Nothing Then
            Dim parentChildren As ArrayList = parent.Children
            If parentChildren IsNot Nothing AndAlso parentChildren.Count > 0 Then
                ' ArrayList.Sort is not stable, so equal children may swap. Every level is sorted
                ' with the same sorter.
                parentChildren.Sort(sorter)
                For Each parentChild As ExtCADObject In parentChildren
                    SortChildren(parentChild, sorter)
                Next
            End If
        End If
    End Sub

    'there appears to be a bug with equals for these objects when we put them into the data source
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Reference equality first. Otherwise objects are equal when their non empty GUIDs match.
        Dim res As Boolean = MyBase.Equals(obj)
        If Not res Then
            Dim myObj As ExtCADObject = TryCast(obj, ExtCADObject)
            'I am assuming that characteristics in the BOM are never kept
            'in the extCADObjects and don't need to get and never use their children
            If (Not TypeOf myObj Is ExtDrariViaCharacteristic) AndAlso myObj IsNot Nothing AndAlso Not String.IsNullOrEmpty(myObj.GUID) AndAlso Not String.IsNullOrEmpty(Me.GUID) AndAlso myObj.GUID.Equals(Me.GUID) Then
                If TypeOf myObj Is ExtView AndAlso TypeOf Me Is ExtView Then
                    Dim left As ExtView = DirectCast(myObj, ExtView)
                    Dim right As ExtView = DirectCast(Me, ExtView)
                    ' Views that share a GUID are distinct unless their ViewIndex is also the
                    ' same.
                    If left.ViewIndex = right.ViewIndex Then
                        Return True
                    End If
                Else
                    Return True
                End If
            End If
        End If

        Return res

    End Function

End Class
End Namespace
