Imports System.ComponentModel
Imports System.Globalization
Imports System.Resources
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraBars

Namespace Inspection2020
Partial Public Class XCTUserControl
    Inherits UserControl

    Private dropTargetRowHandle As Int32 = -1

    Private mInitialized As Boolean = False
    Private mStartNumber As Integer = 1
    Private mNextAvailableNumber As Integer = 1
    Private mTempNextAvailableNumber As Integer = 1
    Private mPrefix As String = ""
    Private mKeyPrefix As String = ""
    Private mSuffix As String = ""
    Private mKeySuffix As String = ""
    Private mNodeWasMoved As Boolean = False
    Private mAutoExtraction As Boolean = False
    Private mLockBalloons As Boolean = False
    Private mShowCommands As Boolean = False
    Private selectionChnaged As Boolean = False
    Private drawingDoc As Boolean = False
    Private mIsGlobalUpdate As Boolean = True

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mTreeList = New ExtTreeList()
        ' Initialize the ToolStripComboBoxes
        classificationsToolStripMenuItem = New ToolStripItemLabelComboBox(AppStrings.txtClassification)
        ' The inner combo boxes are stored in WithEvents fields so their Handles clauses attach to
        ' them.
        classificationsToolStripComboBox = classificationsToolStripMenuItem.ComboBox
        methodsToolStripMenuItem = New ToolStripItemLabelComboBox(AppStrings.txtMethod)
        methodsToolStripComboBox = methodsToolStripMenuItem.ComboBox
        aqlToolStripMenuItem = New ToolStripItemLabelComboBox(AppStrings.txtAQL)
        aqlToolStripComboBox = aqlToolStripMenuItem.ComboBox

        mRetiredNumbers = New SortedSet(Of Double)
        mRetiredNumbersToSort = New SortedDictionary(Of Double, ExtCADObject)

    End Sub

#Region "Properties"

    ''' <summary>
    ''' Enables/disables automatic extraction of notes as characteristics.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AutoExtraction() As Boolean
        Get
            Return mAutoExtraction
        End Get
        Set(ByVal value As Boolean)
            mAutoExtraction = value
            ' Manual adding is off while extraction is automatic. Unchecking the button keeps it
            ' from staying pressed while disabled.
            btnAddCharacteristic.Enabled = Not value
            If Not btnAddCharacteristic.Enabled Then
                btnAddCharacteristic.Checked = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Locks down all functionality that alters balloons
    ''' </summary>
    Public Property LockBalloons() As Boolean
        Get
            Return mLockBalloons
        End Get
        Set(ByVal value As Boolean)
            mLockBalloons = value
        End Set
    End Property

    ''' <summary>
    ''' Tells us that we're loading a template, not extracting values in the document (vs. look up in the database)
    ''' </summary>
    Public Property IsGlobalUpdate() As Boolean
        Get
            Return mIsGlobalUpdate
        End Get
        Set(ByVal value As Boolean)
            mIsGlobalUpdate = value
        End Set
    End Property
    ''' <summary>
    ''' Shows or hides the command buttons.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ShowCommandButtons() As Boolean
        Get

        End Get
        Set(ByVal value As Boolean)
            mShowCommands = value
            toolStripCharMgr.Visible = mShowCommands
        End Set
    End Property

    ''' <summary>
    ''' Returns the balloon tree list.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TreeList() As ExtTreeList
        Get
            Return mTreeList
        End Get
        Set(ByVal value As ExtTreeList)
            ' Assigning the WithEvents field moves this control's tree list event handlers to the
            ' new instance.
            mTreeList = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the balloon properties.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property PropertyGrid() As DevExpress.XtraVerticalGrid.PropertyGridControl
        Get
            Return mPropGrid
        End Get
        Set(ByVal value As DevExpress.XtraVerticalGrid.PropertyGridControl)
            mPropGrid = value
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the list of methods.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Methods() As String()
        Get
            Dim result As New List(Of String)
            Dim i As Int32
            ' Only cboMethods is read. The setter fills both lists from the same array, which
            ' keeps them in step.
            For i = 0 To cboMethods.Items.Count - 1
                result.Add(CType(cboMethods.Items(i), String))
            Next
            Return result.ToArray
        End Get
        Set(ByVal value As String())
            ' Both lists are cleared first so that repeated sets do not append, and Nothing leaves
            ' them empty.
            methodsToolStripComboBox.Items.Clear()
            cboMethods.Items.Clear()
            If value IsNot Nothing Then
                methodsToolStripComboBox.Items.AddRange(value)
                cboMethods.Items.AddRange(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the list of Classifications.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Processes() As String()
        Get
            Dim result As New List(Of String)
            Dim i As Int32
            For i = 0 To cboProcesses.Items.Count - 1
                result.Add(CType(cboProcesses.Items(i), String))
            Next
            Return result.ToArray
        End Get
        Set(ByVal value As String())
            ' Nothing leaves the list empty.
            cboProcesses.Items.Clear()
            If value IsNot Nothing Then
                cboProcesses.Items.AddRange(value)
            End If
        End Set
    End Property

    Public WriteOnly Property AQLs() As String()
        Set(ByVal value As String())
            ' The toolbar combo and cboAQL receive the same array. Nothing empties both.
            aqlToolStripComboBox.Items.Clear()
            cboAQL.Items.Clear()
            If value IsNot Nothing Then
                aqlToolStripComboBox.Items.AddRange(value)
                cboAQL.Items.AddRange(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the list of balloons.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DataSource() As Object
        Get
            ' Reading this property has a side effect: every row's IndexInGridView is restamped
            ' with its current position in the grid view. After a sort, the row shown third gets
            ' 2.
            For r As Int32 = 0 To gridViewCharacteristics.RowCount - 1
                Dim row As ExtDrariViaCharacteristic = CType(gridViewCharacteristics.GetRow(r), ExtDrariViaCharacteristic)
                row.IndexInGridView = r
            Next
            Return mDataSource
        End Get
        Set(ByVal value As Object)
            ' CType throws InvalidCastException for anything that is not an ExtCADDocument.
            ' Setting Nothing only clears the field and leaves the grid bound to the previous
            ' list; ClearData unbinds it.
            mDataSource = CType(value, ExtCADDocument)
            If mDataSource IsNot Nothing Then
                ' The update brackets let the rebinding paint once. The refreshes run after both
                ' End calls so they see the new list.
                mPropGrid.BeginUpdate()
                gridViewCharacteristics.BeginDataUpdate()
                gridCtrlCharacteristics.DataSource = Me.mDataSource.Characteristics
                gridViewCharacteristics.EndDataUpdate()
                mPropGrid.EndUpdate()
                gridViewCharacteristics.RefreshData()
                mPropGrid.Refresh()

            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the start number.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property StartNumber() As Integer
        Get
            Return mStartNumber
        End Get
        Set(ByVal value As Integer)
            ' The value is only stored; NextAvailableNumber is set separately.
            mStartNumber = value
        End Set
    End Property

#Region "Prefixes and suffixes"

    ''' <summary>
    ''' Returns or sets the balloon prefix.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Prefix() As String
        Get
            Return mPrefix
        End Get
        Set(ByVal value As String)
            mPrefix = value
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the key prefix.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property KeyPrefix() As String
        Get
            Return mKeyPrefix
        End Get
        Set(ByVal value As String)
            mKeyPrefix = value
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the balloon suffix.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Suffix() As String
        Get
            Return mSuffix
        End Get
        Set(ByVal value As String)
            mSuffix = value
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the key suffix.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property KeySuffix() As String
        Get
            Return mKeySuffix
        End Get
        Set(ByVal value As String)
            mKeySuffix = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the note split criteria.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NoteSplitCriteria() As String
        Get
            Return mNoteSplitCriteria
        End Get
        Set(ByVal value As String)
            mNoteSplitCriteria = value
        End Set
    End Property

    ''' <summary>
    ''' Indicates whether a node was already moved.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NodeWasMoved() As Boolean
        Get
            Return mNodeWasMoved
        End Get
        Set(ByVal value As Boolean)
            mNodeWasMoved = value
        End Set
    End Property

#End Region

#Region "Defaults"

    ''' <summary>
    ''' Language tooltips et al.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Language() As String
        Get
            Return mLanguage
        End Get
        Set(ByVal value As String)
            mLanguage = value
            ' An unknown culture name throws, and the strings keep the previous language. The
            ' culture is set before SetResourceStrings so the strings are reloaded in the new
            ' language.
            AppStrings.Culture = New CultureInfo(value)
            SetResourceStrings()
        End Set
    End Property

    ''' <summary>
    ''' In which you specify the characteristic balloon and corresponding data table table separator.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DecimalSeparator() As String
        Get
            Return ExtCommonModule.DECIMALSEPARATOR
        End Get
        Set(ByVal value As String)
            ' The separator lives in a shared module field, so setting it here affects every
            ' instance and every other user of ExtCommonModule.
            ExtCommonModule.DECIMALSEPARATOR = value
        End Set
    End Property

    ''' <summary>
    ''' Currently available balloon number
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NextAvailableNumber() As Integer
        Get
            Return mNextAvailableNumber
        End Get
        Set(ByVal value As Integer)
            mNextAvailableNumber = value
        End Set
    End Property

    Public Property RetiredNumbers() As SortedSet(Of Double)
        Get
            ' The live set is returned, not a copy, so changes made by callers change this
            ' control's state.
            Return mRetiredNumbers
        End Get
        Set(ByVal value As SortedSet(Of Double))
            mRetiredNumbers = value
        End Set
    End Property

#End Region

#End Region
#Region "Methods/Subroutines"

    ''' <summary>
    ''' Expands the treelist.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub ExpandAll()
        mTreeList.ExpandAll()
    End Sub

    ''' <summary>
    ''' Collapses the treelist.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub CollapseAll()
        mTreeList.CollapseAll()
    End Sub

    ''' <summary>
    ''' Refreshes the datasource.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefreshDataSource()
        gridCtrlCharacteristics.RefreshDataSource()
    End Sub

    ''' <summary>
    ''' Clears treelist and balloon list views.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearData()
        ' The numbering settings and NextAvailableNumber are not reset here, only the views and
        ' the retired numbers.
        gridCtrlCharacteristics.DataSource = Nothing
        mTreeList.DataSource = Nothing
        mTreeList.Nodes.Clear()
        mTreeList.Columns.Clear()
        mPropGrid.Visible = False
        mRetiredNumbers.Clear()
        mRetiredNumbersToSort.Clear()
    End Sub

    ''' <summary>
    ''' Enables and disabled controls needing a document to be open.
    ''' </summary>
    ''' <param name="enable"></param>
    ''' <remarks></remarks>
    Public Sub EnableToolBarItems(ByVal enable As Boolean, ByVal drawingdocument As Boolean)
        btnBalloonDocument.Enabled = enable
        btnExportToExcel.Enabled = enable
        btnRedoExtract.Enabled = enable
        exportToSA.Enabled = enable
        ExportPDF.Enabled = enable
        ExportThreeDPDF.Enabled = enable
        drawingDoc = drawingdocument
        ' With a document open, export to SA is kept for drawings only and 3D PDF for non-drawings
        ' only. When disabling, everything is already off.
        If enable Then
            If Not drawingdocument Then
                exportToSA.Enabled = False
            Else
                ExportThreeDPDF.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables balloon creation button.
    ''' </summary>
    ''' <param name="click"></param>
    ''' <remarks></remarks>
    Public Sub ToggleAddCharacteristic(ByVal click As Boolean)
        ' Checked changes only while the button is enabled, so under AutoExtraction it stays
        ' unchecked.
        If btnAddCharacteristic.Enabled Then
            btnAddCharacteristic.Checked = click
        End If
    End Sub

    ''' <summary>
    ''' Selects a record in the treelist, and displays its properties.
    ''' </summary>
    ''' <param name="node"></param>
    ''' <remarks></remarks>
    Public Function SelectItemByNode(ByVal node As TreeListNode) As ExtCADObject

        Dim result As ExtCADObject = Nothing
        Try
            mInitialized = False
            mPropGrid.Visible = False
            ' The property grid is hidden first and shown again only by PopulatePropGrid, so it
            ' stays hidden when no characteristic ends up selected.
            SetContextMenuItemsStatus(GridViewMenuStrip, Nothing)

            mTreeList.FocusedNode = node
            If mTreeList.FocusedNode IsNot Nothing Then
                result = CType(mTreeList.GetDataRecordByNode(mTreeList.FocusedNode), ExtCADObject)
                ' TypeOf is False for Nothing, so this also covers a node with no data record.
                If TypeOf (result) Is ExtCADObject Then
                    ' Replicates SelectItem.
                    Dim tRecord As ExtCADAnnotation = TryCast(result, ExtCADAnnotation)
                    If tRecord IsNot Nothing Then
                        ' An annotation with exactly one child is shown as that child. With zero
                        ' or several children the annotation itself is kept and, not being a
                        ' characteristic, shows no properties.
                        If tRecord.Children.Count = 1 Then
                            result = ExtCADObject.GetFirstChild(tRecord)
                        End If
                    End If

                    If TypeOf result Is ExtDrariViaCharacteristic Then
                        ' Update property grid.
                        PopulatePropGrid(CType(result, ExtDrariViaCharacteristic))
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            ' Finally sets the flag back to True whether or not the selection failed.
            mInitialized = True
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Recursively traverses a node collection and returns a node whose GUID
    ''' matches a search GUID.
    ''' </summary>
    ''' <param name="nodes"></param>
    ''' <param name="guid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FindRecordByGUID(ByRef nodes As TreeListNodes, ByVal guid As Object) As TreeListNode

        Dim resultNode As TreeListNode = Nothing

        If nodes IsNot Nothing Then

            For Each result As TreeListNode In nodes
                Dim record As ExtCADObject = CType(mTreeList.GetDataRecordByNode(result), ExtCADObject)
                ' The search descends only below nodes whose record is a characteristic, and it
                ' returns the first match in depth-first order.
                If record IsNot Nothing And TypeOf (record) Is ExtDrariViaCharacteristic Then
                    If CType(record, ExtDrariViaCharacteristic).GUID.Equals(guid) Then
                        resultNode = result
                    Else
                        resultNode = (FindRecordByGUID(result.Nodes, guid))
                    End If
                End If
                If resultNode IsNot Nothing Then
                    Return resultNode
                End If
            Next

        End If

        Return resultNode

    End Function

    ''' <summary>
    ''' Responds to properties updates requiring a property grid refresh.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PropertyGridChangeHandler(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Handles mCurrentPropGridDataSource.PropertyChanged
        If mCurrentPropGridDataSource IsNot Nothing Then
            mPropGrid.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Selects a balloon and fills the properties grid
    ''' </summary>
    ''' <param name="rowID"></param>
    ''' <remarks></remarks>
    Public Function SelectItem(ByVal rowID As Integer) As ExtCADObject

        Dim result As ExtDrariViaCharacteristic = Nothing
        Try
            mInitialized = False
            mPropGrid.Visible = False
            SetContextMenuItemsStatus(GridViewMenuStrip, Nothing)

            ' Focus moves only when rowID differs from the focused row and is within 0 to RowCount
            ' - 1. GetRow still runs with the given rowID, and a handle with no row yields
            ' Nothing, which leaves the property grid hidden.
            If gridViewCharacteristics.FocusedRowHandle <> rowID AndAlso
            rowID >= 0 AndAlso rowID < gridViewCharacteristics.RowCount Then
                gridViewCharacteristics.ClearSelection()
                gridViewCharacteristics.FocusedRowHandle = rowID
                gridViewCharacteristics.SelectRow(rowID)
            End If

            result = CType(gridViewCharacteristics.GetRow(rowID), ExtDrariViaCharacteristic)

            If result IsNot Nothing Then
                ' Update property grid.
                mCurrentPropGridDataSource = result
                PopulatePropGrid(result)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            mInitialized = True
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Sets the property grid editors and layout according to the type of balloon.
    ''' </summary>
    ''' <param name="characteristic"></param>
    ''' <remarks></remarks>
    Private Sub PopulatePropGrid(ByVal characteristic As ExtDrariViaCharacteristic)
        mPropGrid.SelectedObject = characteristic
        If TypeOf DataSource Is ExtGTOL Then
            memoEditValue.Appearance.Font = New Font("SOLIDWORKS GDT", 10, FontStyle.Regular)
        Else
            memoEditValue.Appearance.Font = New Font("SOLIDWORKS GDT", 10, FontStyle.Regular)
        End If
        ' Quantity editing follows the characteristic's own read-only flag.
        rowQty.Properties.ReadOnly = characteristic.AttributeOccurrencesReadOnly
        ' The grid is shown only after the object and its editor settings are in place.
        mPropGrid.Visible = True
    End Sub

    ''' <summary>
    ''' Selects a record in the treelist, and displays its properties.
    ''' </summary>
    ''' <param name="nodeID"></param>
    ''' <remarks></remarks>
    Public Function SelectItemInTree(ByVal nodeID As Integer) As ExtCADObject

        Dim result As ExtCADObject = Nothing
        Try
            mInitialized = False
            mPropGrid.Visible = False
            SetContextMenuItemsStatus(GridViewMenuStrip, Nothing)

            Dim focusedNode As TreeListNode = mTreeList.FocusedNode

            ' If node we are selecting is not already selected...
            If focusedNode Is Nothing OrElse focusedNode.Id <> nodeID Then
                ' A nodeID of -1 clears the focus. An ID that matches no node makes FindNodeByID
                ' give Nothing, which clears it as well.
                If nodeID <> -1 Then
                    Dim node As TreeListNode = mTreeList.FindNodeByID(nodeID)
                    mTreeList.FocusedNode = node
                Else ' nodeID is negative one
                    mTreeList.FocusedNode = Nothing 'unselects whatever's selected
                End If
            End If

            If mTreeList.FocusedNode IsNot Nothing Then
                result = CType(mTreeList.GetDataRecordByNode(mTreeList.FocusedNode), ExtCADObject)
                If TypeOf (result) Is ExtCADObject Then
                    Dim tRecord As ExtCADAnnotation = TryCast(result, ExtCADAnnotation)
                    If tRecord IsNot Nothing Then
                        If tRecord.Children.Count = 1 Then
                            result = ExtCADObject.GetFirstChild(tRecord)
                        End If
                    End If
                    If TypeOf result Is ExtDrariViaCharacteristic Then
                        ' Update property grid.
                        PopulatePropGrid(CType(result, ExtDrariViaCharacteristic))
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            mInitialized = True
        End Try
        ' This runs after Finally, so the tree repaints even when the selection failed.
        TreeList.Update()
        Return result
    End Function

    ''' <summary>
    ''' MoveItem effects the change in the controls after a balloon has been moved or
    ''' otherwise when sequence must change. The document is modified to support the sequence change.
    ''' </summary>
    ''' <param name="updatedDataSource"></param>
    ''' <remarks></remarks>
    Public Sub MoveItem(ByRef updatedDataSource As Object, ByVal nodeToSelectId As Integer)

        mInitialized = False
        ' The new source is assigned before UpdateDataControls, so the controls are rebuilt from
        ' it. The tree is expanded before the selection is made.
        mTreeList.DataSource = updatedDataSource
        UpdateDataControls(mLockBalloons)
        mTreeList.ExpandAll()
        ' The value is passed on to SelectItem, which reads it as a grid row handle.
        SelectItem(nodeToSelectId)
        mInitialized = True

    End Sub

    ''' <summary>
    ''' MovedItemInternally accepts the dragNode and targetNode and manipulates the treelist
    ''' and the data source by changing the child/parent relations to effect the move. The
    ''' method uses merging of children nodes to return a dataset of minimal nodes for easy
    ''' interpretation by the Extraction code. Note that the Extraction code never changes
    ''' balloon numbering or positions.
    ''' </summary>
    ''' <param name="dragNode"></param>
    ''' <param name="targetNode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function MovedItemInternally(ByVal dragNode As TreeListNode, ByVal targetNode As TreeListNode) As Boolean

        Dim result As Boolean = False

        Try
            If dragNode IsNot Nothing AndAlso targetNode IsNot Nothing Then
                Dim dragNodeID As Int32 = dragNode.Id
                Dim dragNodeLevel As Int32 = dragNode.Level
                Dim dragNodeRecord As ExtCADObject = CType(mTreeList.GetDataRecordByNode(dragNode), ExtCADObject)
                Dim dragNodeRecordCopy As ExtCADObject = Nothing
                Dim targetNodeID As Int32 = targetNode.Id
                Dim targetNodeLevel As Int32 = targetNode.Level
                Dim targetNodeRecord As ExtCADObject = CType(mTreeList.GetDataRecordByNode(targetNode), ExtCADObject)
                Dim nodeIDtoSelect As Integer = 0
                Dim parentNode As ExtCADObject = Nothing
                Dim selectedGuid As String = Nothing
                Dim parentSelectedGuid As String = Nothing

                mInitialized = False

                ' Prepare the sibling node move.
                If dragNodeLevel = targetNodeLevel AndAlso _
                        dragNode.ParentNode Is targetNode.ParentNode Then
                    Dim newIndex As Integer = mTreeList.GetNodeIndex(targetNode)

                    If mTreeList.GetNodeIndex(dragNode) < newIndex Then
                        newIndex -= 1
                    End If
                    mTreeList.SetNodeIndex(dragNode, newIndex)

                    ' The tree order is written back to the data source before MergeChildren runs,
                    ' so the merge sees the order the user just made.
                    UpdateSourceToCurrentTreeListOrder(mTreeList.Nodes)

                    ' Renumber
                    ExtCADObject.MergeChildren(dragNodeRecord.Parent)

                    ' Both GUIDs name the same record here, so the selection step below picks that
                    ' node directly instead of searching its children.
                    parentNode = dragNodeRecord
                    selectedGuid = parentNode.GUID
                    parentSelectedGuid = dragNodeRecord.GUID

                Else ' Bug #3630 - moving a sub-note external to the group parent goes to the wrong group and also separates the new member.
                    ' Prepare the node move.
                    Dim targetNodes As TreeListNodes = If(targetNode.ParentNode IsNot Nothing, targetNode.ParentNode.Nodes, mTreeList.Nodes)
                    Dim dragNodeIndex As Int32
                    Dim targetNodeIndex As Int32

                    ' Get the common parent passing young upstanding tree nodes to it.
                    parentNode = dragNodeRecord.FindLeastCommonAncestor(targetNodeRecord)

                    If parentNode IsNot Nothing Then  'any search system has to find something!

                        ' Find the current location of the drag node in its relation to the other nodes.
                        ' Start with the highest level of the nodes in the parent.

                        ' Determine the appropriate level for the move to take place.

                        ' Identify the insert location.
                        targetNodeIndex = ExtCADObject.FindLocationAmongChildren(parentNode.Children, targetNodeRecord)

                        ' Identify the node being moved's location.
                        dragNodeIndex = ExtCADObject.FindLocationAmongChildren(parentNode.Children, dragNodeRecord)

                        ' Allow moves to the same parent to go up (previously it was assuming that the target was below and would extract the child).
                        ' for example, move a child to its parent (up) or a grandchild to its parent (assuming the parent is a child of the root).
                        If targetNodeIndex <> -1 Then
                            'For parent cases, create a copy and delete the children.  We want to have the parent record added last in the list (bottom or top).
                            ' This method, though inexact, does the job.

                            Dim begindex As Integer = ExtCADObject.MakeUnlinkedSubtree(dragNodeRecord, dragNodeRecordCopy, parentNode.GetType, False, False)
                            selectedGuid = dragNodeRecordCopy.GUID
                            parentSelectedGuid = dragNodeRecord.GUID

                            ' Get all children under the target node minus the passed node.
                            Dim targetNodeRecordCopy As ExtCADObject = Nothing
                            ' A result of -1 means no target subtree was produced, so the else
                            ' branch inserts the dragged copy on its own.
                            If ExtCADObject.MakeUnlinkedSubtree(targetNodeRecord, targetNodeRecordCopy, parentNode.GetType, True, True) <> -1 Then
                                ' Adjusts the action based on the location of the dragged node the target node
                                If (TypeOf dragNodeRecordCopy Is ExtSheet AndAlso begindex <> -1) OrElse dragNodeIndex > targetNodeIndex Then
                                    ' Dragging Down
                                    parentNode.AddSubTrees(dragNodeRecordCopy, targetNodeRecordCopy, targetNodeIndex + 1)
                                Else
                                    ' Dragging Up
                                    parentNode.AddSubTrees(dragNodeRecordCopy, targetNodeRecordCopy, targetNodeIndex)
                                End If
                            Else
                                ' The targetNodeIndex = 0 test keeps the insert index from
                                ' reaching -1. With the drag at 1 and the target at 4, the copy
                                ' goes in at 3.
                                If targetNodeIndex = 0 OrElse dragNodeIndex > targetNodeIndex Then
                                    ' Dragging Down
                                    parentNode.AddSubTrees(dragNodeRecordCopy, Nothing, targetNodeIndex)
                                Else
                                    ' Dragging Up
                                    parentNode.AddSubTrees(dragNodeRecordCopy, Nothing, targetNodeIndex - 1)
                                End If
                            End If

                            ExtCADObject.MergeChildren(parentNode)

                        Else
                            Throw New Exception(AppStrings.msgTargetIndexNotDetermined)
                        End If

                    Else
                        Throw New Exception(AppStrings.msgCommonNodeParentNotFound)
                    End If
                End If


                UpdateDataControls(mLockBalloons)
                mTreeList.ExpandAll()

                ' The selection is found by GUID in the rebuilt tree, not through dragNode or
                ' targetNode, which belonged to the tree before UpdateDataControls.
                If parentNode IsNot Nothing Then
                    Dim selNode As TreeListNode = mTreeList.FindNodeByFieldValue("GUID", selectedGuid)

                    If selNode IsNot Nothing Then
                        ' When the copy and the original share a GUID, the copy's node is
                        ' selected. Otherwise the original GUID is searched under the copy's node,
                        ' or from the roots when the copy's node is missing. If nothing matches, 0
                        ' is kept.
                        If selectedGuid = parentSelectedGuid Then
                            nodeIDtoSelect = selNode.Id
                        Else
                            Dim selChildNode As TreeListNode = FindChildNode(selNode.Nodes, parentSelectedGuid)
                            If selChildNode IsNot Nothing Then
                                nodeIDtoSelect = selChildNode.Id
                            End If
                        End If
                    Else
                        Dim selChildNode As TreeListNode = FindChildNode(mTreeList.Nodes, parentSelectedGuid)
                        If selChildNode IsNot Nothing Then
                            nodeIDtoSelect = selChildNode.Id
                        End If
                    End If
                End If

                ' SelectItemInTree treats this value as a tree node id.
                SelectItemInTree(nodeIDtoSelect)
                result = True
            End If

        Catch ex As Exception
            ' Any failure is shown and swallowed, result stays False, and mInitialized is restored
            ' in Finally.
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        Finally
            mInitialized = True
        End Try

        ' Marked as internally moved the returned result.
        Return result

    End Function

    ''' <summary>
    ''' The DragDown accepts a targetnoderecord which is the ExtNote element of
    ''' The target element of the drag being dropped. The subnotes array represents
    ''' the subnotes or child notes that are passed from the DDTextForm to be dragged into
    ''' the treelist. This array may or may not be the same length of the group being extracted.
    ''' See the extraction code and the IsMatch function in the ExtNote object.
    ''' </summary>
    ''' <param name="targetNodeRecord"></param>
    ''' <param name="subNotes"></param>
    ''' <remarks></remarks>
    Public Sub CreateSubItems(ByRef targetNodeRecord As ExtCADAnnotation, ByRef subNotes As ArrayList)

        If targetNodeRecord IsNot Nothing Then
            Try
                mInitialized = False
                mPropGrid.BeginUpdate()
                gridViewCharacteristics.BeginDataUpdate()
                ' SubNote entries that are Nothing are skipped.
                For i As Int32 = 0 To subNotes.Count - 1
                    Dim subNote As ExtNote = CType(subNotes.Item(i), ExtNote)
                    If subNote IsNot Nothing Then
                        subNote.Exploded = True
                        ' SubGroup is the position in the passed list, so skipped Nothing entries
                        ' leave gaps. For the list a, Nothing, b, b gets SubGroup 2.
                        subNote.SubGroup = i
                        targetNodeRecord.AddChild(subNote)
                    End If
                Next

                ' The document is refreshed before the grid is rebound, so the grid picks up the
                ' Characteristics list that includes the new children.
                mDataSource.Refresh()
                gridCtrlCharacteristics.DataSource = Me.mDataSource.Characteristics
                gridViewCharacteristics.EndDataUpdate()
                mPropGrid.EndUpdate()
                mPropGrid.Refresh()

            Catch ex As Exception

            Finally
                mInitialized = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The DragUp actions accepts the GUIDs for both the source of the drag and the
    ''' target of the drag as a destination. This method now merges children of drag target
    ''' and recreates the GridView to insure that the user can select the drag selected
    ''' record
    ''' </summary>
    ''' <param name="record"></param>
    ''' <remarks></remarks>
    Public Sub MergeSubItems(ByRef record As ExtCADAnnotation, ByVal groupGUID As String, ByRef children As List(Of ExtDrariViaCharacteristic))

        If record IsNot Nothing Then
            ' This needs to happen in this chronological order:
            ' 1) Reorder changes in the data source.
            ' 2) Reassign the data source to the treelist.
            ' 3) Move the item.
            mPropGrid.BeginUpdate()
            gridViewCharacteristics.BeginDataUpdate()

            ' The children are merged into the record first. The group GUID is then dropped from
            ' the document before Refresh, so the refreshed Characteristics list no longer holds
            ' the group.
            record.MergeChildren(children)

            mDataSource.GroupGUIDs.Remove(groupGUID)
            mDataSource.Refresh()

            gridCtrlCharacteristics.DataSource = Me.mDataSource.Characteristics
            gridViewCharacteristics.EndDataUpdate()
            mPropGrid.EndUpdate()
            mPropGrid.Refresh()

        End If

    End Sub

#End Region
End Class
End Namespace
