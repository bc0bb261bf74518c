' Hosts the inspection views: a tree list of CAD objects, a characteristics grid and a property
' grid that shows one characteristic at a time. Selecting in the tree or the grid resolves the
' record and passes it to PopulatePropGrid. Tree drags go through MovedItemInternally, which
' restructures the object model and then rebuilds the controls. Sub-item and mass-update methods
' change records, refresh mDataSource and rebind the grid inside Begin/End update pairs.
' mInitialized is cleared while any of these run and is set back in Finally blocks, so it is
' restored even when a step throws.
Imports System.ComponentModel
Imports System.Globalization

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.ViewInfo
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraTab
Imports DevExpress.Utils

Namespace Inspection
Partial Public Class XCTUserControl
    Inherits UserControl

    ''' <summary>
    ''' This flag is used to set and detect whether a tree node move was performed, to modify the coloring of the tree
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property NodeWasMoved() As Boolean
        Get
            Return mNodeWasMoved
        End Get
        Set(ByVal value As Boolean)
            mNodeWasMoved = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the language string.
    ''' Used to translate dialog.
    ''' Setting the language string will find 
    ''' all languages found in localization relevant to language string
    ''' </summary>
    ''' <value>Language string.</value>
    Public Property Language() As String
        Get
            Return mLanguage
        End Get
        Set(ByVal value As String)
            ' mLanguage is stored before the culture is built, so a culture name that CultureInfo
            ' rejects still leaves the new string stored, but it throws before the resource
            ' strings are reapplied.
            mLanguage = value
            ' AppStrings.Culture is set before SetResourceStrings runs, so the strings it reads
            ' come from the new culture.
            AppStrings.Culture = New CultureInfo(value)
            SetResourceStrings()
        End Set
    End Property

    ''' <summary>
    ''' Sets the decimal separator. Not sure this is the best way to approach this since the decimal separator is global to the DLL 
    ''' </summary>
    ''' <value>String representation of the decimal separator.</value>
    Public Property DecimalSeparator() As String
        Get
            Return ExtCommonModule.DECIMALSEPARATOR
        End Get
        Set(ByVal value As String)
            ' The value is written to a shared field of ExtCommonModule, not to this instance.
            ExtCommonModule.DECIMALSEPARATOR = value
        End Set
    End Property

    ''' <summary>
    ''' Counter starting at 1 (see mNextAvailableNumber), read and written directly with no range
    ''' check.
    ''' </summary>
    Public Property NextAvailableNumber() As Integer
        Get
            Return mNextAvailableNumber
        End Get
        Set(ByVal value As Integer)
            mNextAvailableNumber = value
        End Set
    End Property

    ''' <summary>
    ''' The setter replaces the instance; ClearData later clears whichever set was last assigned
    ''' here.
    ''' </summary>
    Public Property RetiredNumbers() As SortedSet(Of Double)
        Get
            Return mRetiredNumbers
        End Get
        Set(ByVal value As SortedSet(Of Double))
            mRetiredNumbers = value
        End Set
    End Property

#Region " Drag Drop "

    ''' <summary>
    ''' None means no auto-scroll is pending; any other value keeps scrollTimer running.
    ''' </summary>
    Private mscrolldirection As ScrollDirection = ScrollDirection.None
    ''' <summary>
    ''' Its Tick is wired to OnTimerTick once, in the constructor.
    ''' </summary>
    Private scrollTimer As New Timer

    ''' <summary>
    ''' Gets or sets the scroll direction.
    ''' </summary>
    ''' <value>The scroll direction.</value>
    Public Property ScrollingDirection() As ScrollDirection
        Get
            Return mscrolldirection
        End Get
        Set(ByVal Value As ScrollDirection)
            ' The timer restarts only when the direction actually changes, so repeated sets with
            ' the same value do not reset the start delay; switching to None just stops it.
            If mscrolldirection <> Value Then
                mscrolldirection = Value
                Me.scrollTimer.Stop()
                If mscrolldirection <> ScrollDirection.None Then
                    ' The first tick waits ScrollStartDelay after each direction change.
                    Me.scrollTimer.Interval = ScrollStartDelay
                    Me.scrollTimer.Start()
                End If
            End If
        End Set
    End Property

#End Region

#Region "Private Variables"
    'Public Variables - Accessible to the outside (this is a UserControl!)

    'Private variables

    Private dropTargetRowHandle As Integer = -1
    ''' <summary>
    ''' Holds the mouse position where a tree drag began.
    ''' </summary>
    Private treeDragStartPoint As New Point

    ' Characteristic Distribution Methods
    ' Classification
    ' AQL

    Private mInitialized As Boolean = False

    'Grid view properties

    Dim mStartNumber As Integer = 1
    ''' <summary>
    ''' Defaults to True.
    ''' </summary>
    Dim mCreateBalloonForAllSheets As Boolean = True

    ''' <summary>
    ''' mNextAvailableNumber and mTempNextAvailableNumber both start at 1.
    ''' </summary>
    Dim mNextAvailableNumber As Integer = 1
    Dim mTempNextAvailableNumber As Integer = 1


    ''' <summary>
    ''' Prefix and suffix strings start empty.
    ''' </summary>
    Dim mPrefix As String = ""
    Dim mKeyPrefix As String = ""
    Dim mSuffix As String = ""
    Dim mKeySuffix As String = ""
    ''' <summary>
    ''' Backing field for NodeWasMoved, False until a move sets it.
    ''' </summary>
    Private mNodeWasMoved As Boolean = False
    Private mAutoExtraction As Boolean = False
    Dim mLockBalloons As Boolean = False
    Dim mShowCommands As Boolean = False


    ''showing the number of the selected items when multiselect in grid whether checked or not? This would reflect in the selection in the model.
    Private selectionChnaged As Boolean = False

    ''' <summary>
    ''' Set by EnableToolBarItems from its drawingdocument argument.
    ''' </summary>
    Private drawingDoc As Boolean = False

    ''' <summary>
    ''' Starts True.
    ''' </summary>
    Private mIsGlobalUpdate As Boolean = True

    ''' <summary>
    ''' showErrorTooltip and enableRestoreOrderMenu both start False.
    ''' </summary>
    Private showErrorTooltip As Boolean = False
    Private enableRestoreOrderMenu As Boolean = False

#End Region

#Region "Inner Functions"

    ''' <summary>
    ''' Builds the tree list, tab painting and toolbar combo items once; the tree list is created
    ''' before SetTreeList configures it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mTreeList = New ExtTreeList
        SetTreeList()
        iconRectangle = New Dictionary(Of XtraTabPage, Rectangle)()
        ' The custom paint style is registered before "MyStyle" is assigned, since the tab control
        ' looks the name up among the registered styles.
        DevExpress.XtraTab.Registrator.PaintStyleCollection.DefaultPaintStyles.Add(New MySkinViewInfoRegistrator)
        XtraTabControl1.PaintStyleName = "MyStyle"
        ' The tab control's Tag holds the same iconRectangle dictionary instance that was created
        ' just above.
        XtraTabControl1.Tag = (iconRectangle)

        ' Each combo item is built with its label text from AppStrings as it stands at
        ' construction; its inner ComboBox is kept in a separate field.
        classificationsToolStripMenuItem = New ToolStripItemLabelComboBox(AppStrings.txtClassification)
        classificationsToolStripComboBox = classificationsToolStripMenuItem.ComboBox

        methodsToolStripMenuItem = New ToolStripItemLabelComboBox(AppStrings.txtMethod)
        methodsToolStripComboBox = methodsToolStripMenuItem.ComboBox

        aqlToolStripMenuItem = New ToolStripItemLabelComboBox(AppStrings.txtAQL)
        aqlToolStripComboBox = aqlToolStripMenuItem.ComboBox

        ' Both retired-number collections are sorted by a Double key and start empty.
        Me.mRetiredNumbers = New SortedSet(Of Double)
        Me.mRetiredNumbersToSort = New SortedDictionary(Of Double, ExtCADObject)

        AddHandler scrollTimer.Tick, AddressOf OnTimerTick

    End Sub

    ''' <summary>
    ''' ExpandAll and CollapseAll act on mTreeList only.
    ''' </summary>
    Public Sub ExpandAll()
        Me.mTreeList.ExpandAll()
    End Sub

    Public Sub CollapseAll()
        Me.mTreeList.CollapseAll()
    End Sub

    ' Refresh GridControl DataSource
    Public Sub RefreshDataSource()
        ' Re-reads the grid's current DataSource without rebinding it.
        Me.gridCtrlCharacteristics.RefreshDataSource()
    End Sub

    ''' <summary>
    ''' When called off the UI thread, the call is re-posted to the grid's thread through Invoke
    ''' with the same argument, and the Else branch then runs there.
    ''' </summary>
    Private Sub SetPropGridVisibility(ByVal isVisible As Boolean)
        If mPropGrid IsNot Nothing AndAlso mPropGrid.InvokeRequired Then
            mPropGrid.Invoke(New SetPropGridVisibleInvoker(AddressOf SetPropGridVisibility), New Object(0) {isVisible})
        Else
            mPropGrid.Visible = isVisible
        End If
    End Sub

    ''' <summary>
    ''' Same marshalling pattern as SetPropGridVisibility, applied to the characteristics grid's
    ''' DataSource.
    ''' </summary>
    Private Sub SetGridCtrlCharacteristicsData(ByVal data As Object)
        If gridCtrlCharacteristics IsNot Nothing AndAlso gridCtrlCharacteristics.InvokeRequired Then
            gridCtrlCharacteristics.Invoke(New SetGridCtrlCharacteristicsDataInvoker(AddressOf SetGridCtrlCharacteristicsData), New Object(0) {data})
        Else
            gridCtrlCharacteristics.DataSource = data
        End If
    End Sub


#End Region

    ' We clear the current data, so we won't have any dup issues

    Public Sub ClearData()
        ' The grid is unbound first, then the tree list is unbound, and only then are its nodes
        ' and columns cleared.
        Me.SetGridCtrlCharacteristicsData(Nothing)
        mTreeList.DataSource = Nothing
        'If the above line is not executed then you will have a warning that a node with the same ID exists before running the code below
        mTreeList.Nodes.Clear()
        mTreeList.Columns.Clear()
        Me.SetPropGridVisibility(False)

        ' Retired numbers are cleared together with the views so numbering from a previous
        ' document does not carry over.
        Me.mRetiredNumbers.Clear()
        Me.mRetiredNumbersToSort.Clear()

        TreeView1.Nodes.Clear()
        ' After clearing, the plain TreeView shows the no-balloon message instead of staying
        ' empty.
        AddNoBalloonMessageInTree()

        ' The dictionary may be Nothing, so it is cleared only when it exists.
        If Me.treeElementsDictonary IsNot Nothing Then
            Me.treeElementsDictonary.Clear()

        End If
    End Sub

    ''' <summary>
    ''' Disabling turns all six buttons off. Enabling turns them on and then switches off one export
    ''' based on the document kind: enable=True, drawingdocument=False leaves exportToSA off;
    ''' drawingdocument=True leaves the 3D PDF export off.
    ''' </summary>
    Public Sub EnableToolBarItems(ByVal enable As Boolean, ByVal drawingdocument As Boolean)
        btnBalloonDocument.Enabled = enable
        btnExportToExcel.Enabled = enable
        btnRedoExtract.Enabled = enable
        exportToSA.Enabled = enable
        ExportPDF.Enabled = enable
        ExportThreeDPDF.Enabled = enable
        Me.drawingDoc = drawingdocument
        If enable = True Then
            If drawingdocument = False Then
                exportToSA.Enabled = False

            Else
                ExportThreeDPDF.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' The checked state follows click only while the button is enabled; a disabled button keeps
    ''' its current state.
    ''' </summary>
    Public Sub ToggleAddCharacteristic(ByVal click As Boolean)
        If btnAddCharacteristic.Enabled Then
            btnAddCharacteristic.Checked = click
        End If
    End Sub

#Region "Change Current Item"


    ''' <summary>
    ''' Focuses the given tree node and returns its record. An annotation with exactly one child is
    ''' replaced by that child, so the property grid shows the single characteristic under it;
    ''' annotations with 0 or 2 or more children are returned as is, and no grid is shown for them.
    ''' </summary>
    Public Function SelectItemByNode(ByVal node As TreeListNode) As ExtCADObject

        Dim nodeRecord As ExtCADObject = Nothing
        Try
            mInitialized = False
            mPropGrid.Visible = False

            ' The context menu state is set before the focus moves.
            Me.SetContextMenuItemsStatus(Me.GridViewMenuStrip)

            mTreeList.FocusedNode = node
            If mTreeList.FocusedNode IsNot Nothing Then
                nodeRecord = mTreeList.GetDataRecordByNode(mTreeList.FocusedNode)
                If TypeOf nodeRecord Is ExtCADObject Then
                    Dim nodeRecartoon As ExtCADAnnotation = TryCast(nodeRecord, ExtCADAnnotation)
                    If nodeRecartoon IsNot Nothing AndAlso nodeRecartoon.Children.Count = 1 Then
                        nodeRecord = ExtCADObject.GetFirstChild(nodeRecartoon)
                    End If
                    If TypeOf nodeRecord Is ExtDrariViaCharacteristic Then

                        PopulatePropGrid(nodeRecord)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            ' Restored in Finally so an error shown by the message box does not leave the control
            ' marked as uninitialised.
            mInitialized = True

        End Try

        Return nodeRecord
    End Function
    ''' <summary>
    ''' Find record by GUID.
    ''' return - node 
    ''' </summary>
    ''' <param name="nodes">The nodes.</param>
    ''' <param name="guid">The GUID.</param>
    ''' <returns></returns>
    Private Function FindRecordByGUID(ByRef nodes As TreeListNodes, ByVal guid As Object) As TreeListNode
        ' Depth-first search: it returns the first characteristic node whose GUID equals guid.
        ' Children are searched only below characteristic nodes whose own GUID differs; Nothing is
        ' returned when no node matches or nodes is Nothing.
        Dim node As TreeListNode = Nothing
        Dim tChildren As TreeListNodes
        If nodes IsNot Nothing Then
            For Each child As TreeListNode In nodes
                Dim childRec As ExtCADObject
                childRec = mTreeList.GetDataRecordByNode(child)


                If childRec IsNot Nothing And TypeOf childRec Is ExtDrariViaCharacteristic Then
                    If DirectCast(childRec, ExtDrariViaCharacteristic).GUID.Equals(guid) Then
                        node = child
                    Else
                        tChildren = child.Nodes
                        node = FindRecordByGUID(tChildren, guid)

                    End If
                End If
                ' Leaves the loop as soon as this child or its subtree produced a match.
                If node IsNot Nothing Then
                    Return node
                End If
            Next

        End If
        Return node
    End Function

    ''' <summary>
    ''' Fires only for the object currently assigned to mCurrentPropGridDataSource (SelectItem
    ''' assigns it), so edits made on that characteristic redraw the property grid.
    ''' </summary>
    Private Sub PropertyGridChangeHandler(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles mCurrentPropGridDataSource.PropertyChanged
        'Raised when a prop grid value changes such as Width or Length
        If mCurrentPropGridDataSource IsNot Nothing Then
            Me.mPropGrid.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Without bMultiSelect, it makes rowID the only selected and focused row and shows its
    ''' characteristic in the property grid. With bMultiSelect, it adds rowID to the current
    ''' selection and leaves the property grid and focus as they are. It returns the row's
    ''' characteristic, or Nothing if there is none.
    ''' </summary>
    Public Function SelectItem(ByVal rowID As Integer, Optional ByVal bMultiSelect As Boolean = False) As ExtCADObject
        Dim characteristic As ExtDrariViaCharacteristic = Nothing
        Try
            mInitialized = False
            If Not bMultiSelect Then
                Me.SetPropGridVisibility(False)
                Me.SetContextMenuItemsStatus(Me.GridViewMenuStrip)
                ' Focus and selection are reset only when rowID differs from the focused row and
                ' lies in 0 to RowCount-1; otherwise the current selection is kept.
                If Me.gridViewCharacteristics.FocusedRowHandle <> rowID Then
                    If rowID >= 0 AndAlso rowID < Me.gridViewCharacteristics.RowCount Then
                        Me.gridViewCharacteristics.ClearSelection()
                        Me.gridViewCharacteristics.FocusedRowHandle = rowID
                        Me.gridViewCharacteristics.SelectRow(rowID)


                    End If

                End If

                ' If no row exists at rowID, characteristic stays Nothing and the property grid
                ' remains hidden.
                characteristic = CType(Me.gridViewCharacteristics.GetRow(rowID), ExtDrariViaCharacteristic)
                If characteristic IsNot Nothing Then
                    ' Subscribes PropertyGridChangeHandler to this characteristic before the grid
                    ' shows it.
                    mCurrentPropGridDataSource = characteristic
                    PopulatePropGrid(characteristic)
                End If
            Else
                If rowID >= 0 AndAlso rowID < Me.gridViewCharacteristics.RowCount Then

                    Me.gridViewCharacteristics.SelectRow(rowID)
                End If
                characteristic = CType(Me.gridViewCharacteristics.GetRow(rowID), ExtDrariViaCharacteristic)

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            mInitialized = True
        End Try
        Return characteristic
    End Function

    ''' <summary>
    ''' Binds the characteristic to the property grid, sets the value editor font, and makes the
    ''' quantity row read-only when the characteristic's occurrences are read-only. The grid is made
    ''' visible only as the last step.
    ''' </summary>
    Private Sub PopulatePropGrid(ByVal characteristic As ExtDrariViaCharacteristic)

        mPropGrid.SelectedObject = characteristic

        If TypeOf (characteristic) Is ExtGTOL Then ' this is for the datum used for different places
            Me.memoEditValue.Appearance.Font = New Font("SOLIDWORKS GDT", 10.0, FontStyle.Regular)
        Else
            memoEditValue.Appearance.Font = New Font("SOLIDWORKS GDT", 10.0, FontStyle.Regular)
        End If

        Me.rowQty.Properties.ReadOnly = characteristic.AttributeOccurrencesReadOnly
        SetPropGridVisibility(True)
    End Sub

    ''' <summary>
    ''' Focuses the tree node with nodeID, or clears the focus when nodeID is -1, then resolves the
    ''' record in the same way as SelectItemByNode. If no node has that ID, FindNodeByID gives
    ''' Nothing, the focus is cleared, and Nothing is returned.
    ''' </summary>
    Public Function SelectItemInTree(ByVal nodeID As Integer) As ExtCADObject
        Dim nodeRecord As ExtCADObject = Nothing
        Try
            mInitialized = False
            mPropGrid.Visible = False
            Dim focusNode As DevExpress.XtraTreeList.Nodes.TreeListNode
            Me.SetContextMenuItemsStatus(Me.GridViewMenuStrip)
            focusNode = mTreeList.FocusedNode
            ' Focus is changed only when nothing is focused or a different node is focused.
            If focusNode Is Nothing OrElse focusNode.Id <> nodeID Then
                If nodeID <> -1 Then
                    Dim node As DevExpress.XtraTreeList.Nodes.TreeListNode = mTreeList.FindNodeByID(nodeID)
                    mTreeList.FocusedNode = node
                Else
                    mTreeList.FocusedNode = Nothing
                End If
            End If

            If mTreeList.FocusedNode IsNot Nothing Then
                nodeRecord = mTreeList.GetDataRecordByNode(mTreeList.FocusedNode)
                If TypeOf nodeRecord Is ExtCADObject Then
                    Dim nodeRecartoon As ExtCADAnnotation = TryCast(nodeRecord, ExtCADAnnotation)
                    If nodeRecartoon IsNot Nothing AndAlso nodeRecartoon.Children.Count = 1 Then
                        nodeRecord = ExtCADObject.GetFirstChild(nodeRecartoon)
                    End If
                    If TypeOf nodeRecord Is ExtDrariViaCharacteristic Then
                        PopulatePropGrid(nodeRecord)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)

        Finally
            mInitialized = True
        End Try
        ' The tree is redrawn after the Finally block, so this also runs when selection failed.
        TreeList.Update()
        Return nodeRecord
    End Function

#End Region

#Region "Grid Item Operations "

    ''' <summary>
    ''' Rebinds the tree to the updated source, rebuilds the dependent controls, expands every node,
    ''' and then selects nodeToSelectId through SelectItem.
    ''' </summary>
    Public Sub MoveItem(ByRef updatedDataSource As Object, ByVal nodeToSelectId As Integer)
        mInitialized = False
        mTreeList.DataSource = updatedDataSource
        UpdateDataControls(mLockBalloons, False)
        mTreeList.ExpandAll()
        SelectItem(nodeToSelectId)
        mInitialized = True

    End Sub

    ''' <summary>
    ''' Applies a tree drag to the object model and then rebuilds the views. It returns True only
    ''' when both nodes exist and no exception occurred; errors are shown in a message box and give
    ''' False.
    ''' </summary>
    Private Function MovedItemInternally(ByVal dragNode As DevExpress.XtraTreeList.Nodes.TreeListNode, ByVal targetNode As DevExpress.XtraTreeList.Nodes.TreeListNode) As Boolean

        ' Moves within the same parent only reorder nodes. Moves across levels or parents detach
        ' subtrees and reattach them under the least common ancestor of the two records.
        Dim moved As Boolean = False
        Try

            If dragNode IsNot Nothing AndAlso targetNode IsNot Nothing Then
                Dim dragNodeID As Integer = dragNode.Id
                Dim dragNodeLevel As Integer = dragNode.Level
                Dim dragNodeRecord As ExtCADObject = CType((mTreeList.GetDataRecordByNode(dragNode)), ExtCADObject)
                Dim dragSubTreeRoot As ExtCADObject = Nothing
                Dim targetNodeID As Integer = targetNode.Id
                Dim targetNodeLevel As Integer = targetNode.Level
                Dim targetNodeCharacteristic As ExtCADObject = CType((mTreeList.GetDataRecordByNode(targetNode)), ExtCADObject) 'pointing object

                Dim nodeToSelectId As Integer = 0 'put treelist node 
                Dim dragNodeLCA As ExtCADObject = Nothing
                Dim dragParent As String = Nothing
                Dim dragFeatureGUID As String = Nothing

                mInitialized = False

                ' Same level and same parent node: a simple reorder among siblings.
                If dragNodeLevel = targetNodeLevel AndAlso dragNode.ParentNode Is targetNode.ParentNode Then 'reordering nodes that are within the same parent ( whether a sheet or a feature )
                    'note needs to be moved for the menu
                    Dim index As Integer = mTreeList.GetNodeIndex(targetNode)
                    Dim n As Integer = mTreeList.GetNodeIndex(dragNode)

                    ' Removing the dragged node first shifts later siblings up by one. Dragging
                    ' index 1 onto index 4 therefore sets the dragged node to index 3, the slot
                    ' the target had.
                    If n < index Then
                        index = (index - 1)
                    End If

                    mTreeList.SetNodeIndex(dragNode, index)
                    ' The new node order is written back to the data source before the parent's
                    ' children are merged.
                    UpdateSourceToCurrentTreeListOrder(mTreeList.Nodes)

                    Dim targetCARecord As ExtCADObject = dragNodeRecord
                    ExtCADObject.MergeChildren(targetCARecord.Parent)
                    ' Here dragParent equals dragFeatureGUID, so the selection step later focuses
                    ' the dragged node itself.
                    dragNodeLCA = dragNodeRecord
                    dragParent = dragNodeLCA.GUID
                    dragFeatureGUID = dragNodeRecord.GUID
                Else
                    'I am restructing things hear that is done only if levels change 
                    Dim parentCollection As TreeListNodes = targetNode.ParentNode.Nodes

                    Dim dragNodeIndex As Integer = 0
                    Dim targetNodeIndex As Integer = 0
                    'NOTE moving between a detail and a sheet
                    dragNodeLCA = dragNodeRecord.FindLeastCommonAncestor(targetNodeCharacteristic)
                    If dragNodeLCA IsNot Nothing Then

                        targetNodeIndex = ExtCADObject.FindLocationAmongChildren(dragNodeLCA.Children, targetNodeCharacteristic)
                        dragNodeIndex = ExtCADObject.FindLocationAmongChildren(dragNodeLCA.Children, dragNodeRecord)
                        If Not targetNodeIndex = -1 Then

                            ' Detaches the dragged record's branch up to the ancestor type;
                            ' dragSubTreeRoot, as set by this call, supplies the GUID used to find
                            ' the node again after the rebuild.
                            Dim dragSubtreeIndex As Integer = ExtCADObject.MakeUnlinkedSubtree(dragNodeRecord, dragSubTreeRoot,
                                                                                               dragNodeLCA.GetType(), False,
                                                                                               False) 'drag note  dragSubTreeRoot

                            dragParent = dragSubTreeRoot.GUID
                            dragFeatureGUID = dragNodeRecord.GUID

                            Dim targetNodeSubTree As ExtCADObject = Nothing

                            ' The target's branch is detached too, and the dragged branch is added
                            ' next to it.
                            If ExtCADObject.MakeUnlinkedSubtree(targetNodeCharacteristic, targetNodeSubTree, dragNodeLCA.GetType(), True, True) <> -1 Then
                                ' When the dragged branch root is a sheet with a valid subtree
                                ' index, or the drag came from after the target, insertion happens
                                ' after the target (targetNodeIndex + 1); otherwise it happens at
                                ' the target's position.
                                If (TypeOf (dragSubTreeRoot) Is ExtSheet AndAlso dragSubtreeIndex <> -1) OrElse dragNodeIndex > targetNodeIndex Then
                                    dragNodeLCA.AddSubTrees(dragSubTreeRoot, targetNodeSubTree, targetNodeIndex + 1)
                                Else
                                    dragNodeLCA.AddSubTrees(dragSubTreeRoot, targetNodeSubTree, targetNodeIndex)
                                End If
                            Else

                                ' Without a target subtree, a drag from before the target inserts
                                ' at targetNodeIndex - 1 to allow for its own removal. Dragging
                                ' from 1 to 3 inserts at 2; a target at 0, or a drag from after
                                ' the target, inserts at targetNodeIndex.
                                If targetNodeIndex = 0 OrElse dragNodeIndex > targetNodeIndex Then
                                    dragNodeLCA.AddSubTrees(dragSubTreeRoot, Nothing, targetNodeIndex)
                                Else
                                    dragNodeLCA.AddSubTrees(dragSubTreeRoot, Nothing, (targetNodeIndex - 1))
                                End If
                            End If

                            ' Merges the ancestor's children again after the branches are
                            ' re-added.
                            ExtCADObject.MergeChildren(dragNodeLCA)

                        Else
                            Throw New Exception(AppStrings.msgTargetIndexNotDetermined)
                        End If
                    Else
                        Throw New Exception(AppStrings.msgCommonNodeParentNotFound)
                    End If
                End If

                ' The tree is rebuilt and expanded before the lookups below, because node IDs
                ' change after the rebuild and FindNodeByFieldValue only finds nodes by GUID.
                UpdateDataControls(mLockBalloons, False)
                mTreeList.RefreshDataSource()
                mTreeList.ExpandAll() 'Be sure to expand all to FIND the Node PArent
                If dragNodeLCA IsNot Nothing Then

                    ' Finds the rebuilt parent by GUID. If it is missing, the dragged feature is
                    ' searched among the top-level nodes instead.
                    Dim dragNodeParetnNodeRecord As TreeListNode = mTreeList.FindNodeByFieldValue("GUID", dragParent)
                    If dragNodeParetnNodeRecord IsNot Nothing Then
                        If dragParent = dragFeatureGUID Then
                            nodeToSelectId = dragNodeParetnNodeRecord.Id

                        Else
                            Dim characteristicNode As TreeListNode = FindChildNode(dragNodeParetnNodeRecord.Nodes, dragFeatureGUID)
                            If characteristicNode IsNot Nothing Then
                                nodeToSelectId = characteristicNode.Id

                            End If
                        End If

                    Else
                        Dim characteristicNode As TreeListNode = FindChildNode(mTreeList.Nodes, dragFeatureGUID)
                        If characteristicNode IsNot Nothing Then
                            nodeToSelectId = characteristicNode.Id
                        End If
                    End If

                End If
                ' nodeToSelectId stays 0 when no node was found, so the first node is focused.
                SelectItemInTree(nodeToSelectId)

                moved = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            mInitialized = True
        End Try
        Return moved
    End Function

#End Region

#Region "Annotation Operations in Tree"

    ''' <summary>
    ''' Adds each note in subNotes as a child of the target annotation. A single note stays
    ''' unexploded. Two or more notes are all marked as exploded with a shared balloon and share one
    ''' new GroupGUID; SubGroup holds each note's position, so three notes get 0, 1 and 2.
    ''' </summary>
    Public Sub CreateSubItems(ByRef targetNodeRecord As ExtCADAnnotation, ByRef subNotes As ArrayList)
        If targetNodeRecord IsNot Nothing Then
            Try
                mInitialized = False

                ' Both controls stay in update mode until the Finally block, so they are released
                ' even when a cast or AddChild throws.
                mPropGrid.BeginUpdate()
                gridViewCharacteristics.BeginDataUpdate()

                Dim groupGUID = Guid.NewGuid.ToString
                Dim count As Integer
                For count = 0 To subNotes.Count - 1
                    Dim note As ExtNote = CType(subNotes.Item(count), ExtNote)

                    If note IsNot Nothing Then
                        If subNotes.Count = 1 Then
                            note.Exploded = False ' Not split in to different part EXPLODE
                        Else
                            note.Exploded = True ' is spliting into different parts 
                            note.GroupGUID = groupGUID
                            note.HasSharedBalloon = True
                        End If
                        note.SubGroup = count
                        targetNodeRecord.AddChild(note)
                    End If

                Next

                ' The data source is refreshed before the grid is rebound to its Characteristics,
                ' so the new notes appear as rows.
                mDataSource.Refresh()
                gridCtrlCharacteristics.DataSource = mDataSource.Characteristics


            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
            Finally
                gridViewCharacteristics.EndDataUpdate()
                mPropGrid.EndUpdate()
                mPropGrid.Refresh()
                mInitialized = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The reverse of CreateSubItems: it merges the given children back into the annotation, drops
    ''' groupGUID from the data source's GroupGUIDs, and rebinds the grid. There is no Try block
    ''' here, so an exception leaves both controls in update mode.
    ''' </summary>
    Public Sub MergeSubItems(ByRef record As ExtCADAnnotation, ByVal groupGUID As String,
                                    ByRef children As List(Of ExtDrariViaCharacteristic))


        If record IsNot Nothing Then
            mPropGrid.BeginUpdate()
            gridViewCharacteristics.BeginDataUpdate()
            record.MergeChildren(children)
            mDataSource.GroupGUIDs.Remove(groupGUID)
            mDataSource.Refresh()

            gridCtrlCharacteristics.DataSource = mDataSource.Characteristics
            gridViewCharacteristics.EndDataUpdate()
            mPropGrid.EndUpdate()
            mPropGrid.Refresh()

        End If


    End Sub

    ''' <summary>
    ''' Adds a copy of the characteristic to its parent annotation, passing AttributeOccurrences -
    ''' 1, and registers any group GUID the copy produces.
    ''' </summary>
    Public Sub CopySubItem(ByRef characteristic As ExtDrariViaCharacteristic, ByVal insertLocation As Integer)
        If characteristic IsNot Nothing Then
            mPropGrid.BeginUpdate()
            gridViewCharacteristics.BeginDataUpdate()
            characteristic.IsMergedCharacterstics = False
            Dim groupGUID As String = ""
            ' groupGUID starts empty and is registered below only if it is no longer empty after
            ' this call.
            CType(characteristic.Parent, ExtCADAnnotation).CopyChild(characteristic, characteristic.AttributeOccurrences - 1, groupGUID)

            If characteristic.AttributeType = ExtAttributeType_e.HoleCallout Then
                ' The first child's full callout text is split at each "&", one segment per child
                ' in order. With two children and "A&B&", the first gets "A" and the second gets
                ' "B".
                Dim callouttext As String = CType(characteristic.Parent.Children(0), ExtHoleCallout).fullCallOutText
                If Not String.IsNullOrEmpty(callouttext) Then
                    For Each character As ExtDrariViaCharacteristic In characteristic.Parent.Children
                        Dim index As Integer = callouttext.IndexOf("&")
                        Dim newstr As String = callouttext.Substring(0, index)
                        character.ValueString = newstr
                        callouttext = callouttext.Substring(index + 1)
                    Next
                End If

            End If
            If Not groupGUID.Equals("") Then
                mDataSource.GroupGUIDs.Add(groupGUID)
            End If
            mDataSource.Refresh()
            gridCtrlCharacteristics.DataSource = mDataSource.Characteristics
            gridViewCharacteristics.EndDataUpdate()
            mPropGrid.EndUpdate()
            mPropGrid.Refresh()

        End If
    End Sub

#End Region

#Region "General Updates"

    '''*****************************************************************************************
    '''Method
    '''SYNOPSIS
    '''Refresh all data
    '''''****************************************************************************************
    Public Sub RefreshAll()
        ' Redraws the tree and property grid. Exceptions are ignored, but mInitialized is still
        ' restored.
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

#End Region

#Region "Mass Updates"

    ''' <summary>
    ''' Applies fieldName and fieldValue to every selected grid row through ProcessIXCharacteristic.
    ''' For "Selected" and "Key", rows that already hold the value are skipped. For "Selected" and
    ''' "Key" it may then ask for balloons to be updated.
    ''' </summary>
    Public Sub UpdateSelectedItemsField(ByVal fieldName As String, ByRef fieldValue As Object)

        Try
            Dim selectedList As New BindingList(Of ExtDrariViaCharacteristic)

            Dim rowHandles() As Integer = Me.gridViewCharacteristics.GetSelectedRows
            Dim firstRowToNumberUpdate As Integer = -1
            If rowHandles IsNot Nothing AndAlso rowHandles.Count > 0 Then

                mInitialized = False
                Me.gridViewCharacteristics.BeginUpdate()

                mPropGrid.BeginUpdate()


                Dim v As Int32

                Dim record As ExtDrariViaCharacteristic


                For v = 0 To rowHandles.Count - 1
                    Dim row As Integer = rowHandles(v)
                    record = CType(Me.gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)
                    If record IsNot Nothing Then
                        'If the field being updated is selected, check if the change needs to be made
                        'ie, if currently unselected and set to selected, don't worry about this record, skip.

                        If fieldName.Equals("Selected") AndAlso record.Selected = fieldValue Then
                            Continue For
                        End If

                        ' The first row handle that actually changes its Selected state is
                        ' recorded as the start of renumbering.
                        If fieldName.Equals("Selected") AndAlso firstRowToNumberUpdate = -1 Then
                            firstRowToNumberUpdate = row
                        End If

                        If fieldName.Equals("Key") AndAlso record.Key = fieldValue Then
                            Continue For
                        End If

                        ' selectedList collects only the records that were changed.
                        selectedList.Add(record)

                        ProcessIXCharacteristic(record, fieldName, fieldValue)

                    End If
                Next

                Me.gridViewCharacteristics.EndUpdate()


                mPropGrid.EndUpdate()

                mPropGrid.Refresh()

                If fieldName.Equals("Selected") Then
                    ' The quantity update is turned off around UpdateDataControls and turned back
                    ' on afterwards.
                    RaiseEvent SetGlobalUpdateFlag(False)  'set update of qty to false --> It will be re-set true in updatedataControl
                    UpdateDataControls(mLockBalloons, False)
                    RaiseEvent SetGlobalUpdateFlag(True)  'reset back to true
                End If
                ' Reordering runs for every field. For "Selected", the controls are rebuilt both
                ' before and after it.
                smartReorderBasedOnLockedBalloons()

                If fieldName.Equals("Selected") Then
                    RaiseEvent SetGlobalUpdateFlag(False)  'set update of qty to false --> It will be re-set true in updatedataControl
                    UpdateDataControls(mLockBalloons, False)
                    RaiseEvent SetGlobalUpdateFlag(True)  'reset back to true
                End If

                If fieldName.Equals("Selected") OrElse fieldName.Equals("Key") Then
                    Dim createBalloon As Boolean = True
                    ' createBalloon starts True, so balloons are created unless a handler of
                    ' GetAutoBalloonFlag clears it.
                    RaiseEvent GetAutoBalloonFlag(createBalloon)
                    If createBalloon Then
                        ' When Selected changes and balloons are unlocked, the list is rebuilt
                        ' from the first changed row down to the last grid row. Toggling rows 2
                        ' and 5 of 10 passes rows 2 through 9, not only the two changed rows.
                        If fieldName.Equals("Selected") AndAlso Not Me.LockBalloons Then
                            selectedList.Clear()
                            Me.GetCharacteristicsList(selectedList, firstRowToNumberUpdate, Me.gridViewCharacteristics.RowCount - 1)
                        End If


                        ' The event is raised only when at least one characteristic is in the
                        ' list.
                        If selectedList.Count > 0 Then
                            RaiseEvent UpdateSelectedCharactersticsBalloon(Me, selectedList)
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            mInitialized = True
        End Try
    End Sub


#End Region


End Class
End Namespace
