' Stand-in for the commercial DevExpress suite, which no registry serves: the XtraTreeList types
' that part 003 uses. TreeList is a TreeView fed through IVirtualTreeListData: it asks its data
' source for children and cell values and shows the visible columns' values as each node's text.
' Written from the callers.
Imports System.ComponentModel
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.ViewInfo

Namespace DevExpress.XtraTreeList
    ''' <summary>
    ''' Imitates the XtraTreeList types on a Windows Forms TreeView. TreeList asks an
    ''' IVirtualTreeListData source for child records and cell values and builds one TreeNode per
    ''' record, numbering the nodes in creation order from zero on each refresh. Before each paint
    ''' it refreshes every node's text, colours and image through the NodeCellStyle and
    ''' GetSelectImage events. The real DevExpress TreeList draws its own grid, with a column header
    ''' and one cell per column. Here the view-info and option classes mostly just hold values.
    ''' </summary>
    Public Enum DragNodesMode
        None
        [Single]
        Multiple
    End Enum

    Public Class VirtualTreeGetChildNodesInfo
        Friend Sub New(node As Object)
            Me.Node = node
        End Sub

        Public ReadOnly Property Node As Object
        Public Property Children As IList
    End Class

    Public Class VirtualTreeGetCellValueInfo
        Friend Sub New(node As Object, column As TreeListColumn)
            Me.Node = node
            Me.Column = column
        End Sub

        Public ReadOnly Property Node As Object
        Public ReadOnly Property Column As TreeListColumn
        Public Property CellData As Object
    End Class

    Public Class VirtualTreeSetCellValueInfo
        Friend Sub New(node As Object, column As TreeListColumn, oldCellData As Object, newCellData As Object)
            Me.Node = node
            Me.Column = column
            Me.OldCellData = oldCellData
            Me.NewCellData = newCellData
        End Sub

        Public ReadOnly Property Node As Object
        Public ReadOnly Property Column As TreeListColumn
        Public ReadOnly Property OldCellData As Object
        Public ReadOnly Property NewCellData As Object
        Public Property Cancel As Boolean
    End Class

    Public Class FocusedNodeChangedEventArgs
        Inherits EventArgs

        Public Sub New(oldNode As TreeListNode, node As TreeListNode)
            Me.OldNode = oldNode
            Me.Node = node
        End Sub

        Public ReadOnly Property OldNode As TreeListNode
        Public ReadOnly Property Node As TreeListNode
    End Class

    Public Class GetCustomNodeCellStyleEventArgs
        Inherits EventArgs

        Public Sub New(node As TreeListNode, column As TreeListColumn, appearance As DevExpress.Utils.AppearanceObject)
            Me.Node = node
            Me.Column = column
            Me.Appearance = appearance
        End Sub

        Public ReadOnly Property Node As TreeListNode
        Public ReadOnly Property Column As TreeListColumn
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
    End Class

    Public Class GetSelectImageEventArgs
        Inherits EventArgs

        Public Sub New(node As TreeListNode)
            Me.Node = node
        End Sub

        Public ReadOnly Property Node As TreeListNode
        Public Property NodeImageIndex As Integer = -1
    End Class

    Public Class BeforeDragNodeEventArgs
        Inherits EventArgs

        Public Sub New(node As TreeListNode)
            Me.Node = node
        End Sub

        Public ReadOnly Property Node As TreeListNode
        Public Property CanDrag As Boolean = True
    End Class

    Public Class CalcNodeDragImageIndexEventArgs
        Inherits EventArgs

        Public Property ImageIndex As Integer
        Public Property DragArgs As DragEventArgs
    End Class

    Public Class CustomDrawNodeCellEventArgs
        Inherits EventArgs

        Public Sub New(graphics As Graphics, bounds As Rectangle, node As TreeListNode, cellText As String, appearance As DevExpress.Utils.AppearanceObject)
            Me.Graphics = graphics
            Me.Bounds = bounds
            Me.Node = node
            Me.CellText = cellText
            Me.Appearance = appearance
        End Sub

        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Node As TreeListNode
        Public ReadOnly Property CellText As String
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
        Public Property Handled As Boolean
    End Class

    Public Class TreeListHitInfo
        Public Property Node As TreeListNode
    End Class

    Public Class TreeListOptionsView
        Public Property ShowIndicator As Boolean = True
        Public Property ShowVertLines As Boolean = True
        Public Property ShowHorzLines As Boolean = True
        Public Property ShowColumns As Boolean = True
    End Class

    Public Class TreeListOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
    End Class

    Public Class TreeListOptionsDragAndDrop
        Public Property DragNodesMode As DragNodesMode
    End Class

    Public Class TreeListAppearanceCollection
        Public ReadOnly Property FocusedRow As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property SelectedRow As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Row As New DevExpress.Utils.AppearanceObject
    End Class

    ''' <summary>
    ''' A tree view whose nodes come from an IVirtualTreeListData data source: the source and each
    ''' child that is itself IVirtualTreeListData are asked for their children, and every visible
    ''' column's cell value is asked for the node's text. NodeCellStyle colours each node and
    ''' GetSelectImage picks its image.
    ''' </summary>
    Public Class TreeList
        Inherits TreeView

        Public Interface IVirtualTreeListData
            Sub VirtualTreeGetChildNodes(info As VirtualTreeGetChildNodesInfo)
            Sub VirtualTreeGetCellValue(info As VirtualTreeGetCellValueInfo)
            Sub VirtualTreeSetCellValue(info As VirtualTreeSetCellValueInfo)
        End Interface

        Private mDataSource As Object
        Private mNextId As Integer
        Private mViewInfo As TreeListViewInfo
        Private mSelectImageList As Object

        Public Sub New()
            HideSelection = False
            Nodes = New TreeListNodes(MyBase.Nodes)
        End Sub

        Public Shadows ReadOnly Property Nodes As TreeListNodes
        Public ReadOnly Property Columns As New TreeListColumnCollection
        Public ReadOnly Property OptionsView As New TreeListOptionsView
        Public ReadOnly Property OptionsMenu As New TreeListOptionsMenu
        Public ReadOnly Property OptionsDragAndDrop As New TreeListOptionsDragAndDrop
        Public ReadOnly Property Appearance As New TreeListAppearanceCollection
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property TreeLevelWidth As Integer = 18
        Public Property ImageIndexFieldName As String
        ''' <summary>
        ''' KeyFieldName and ParentFieldName only hold values here, and so does ImageIndexFieldName.
        ''' The real control uses the key and parent fields to build a hierarchy from a flat bound
        ''' list. Here an IList source gives top-level nodes only.
        ''' </summary>
        Public Property KeyFieldName As String
        Public Property ParentFieldName As String

        Public Event FocusedNodeChanged(sender As Object, e As FocusedNodeChangedEventArgs)
        Public Event NodeCellStyle(sender As Object, e As GetCustomNodeCellStyleEventArgs)
        Public Event GetSelectImage(sender As Object, e As GetSelectImageEventArgs)
        Public Event BeforeDragNode(sender As Object, e As BeforeDragNodeEventArgs)
        Public Event CalcNodeDragImageIndex(sender As Object, e As CalcNodeDragImageIndexEventArgs)
        Public Event CustomDrawNodeCell(sender As Object, e As CustomDrawNodeCellEventArgs)

        Public Property SelectImageList As Object
            Get
                Return mSelectImageList
            End Get
            Set(value As Object)
                mSelectImageList = value
                ImageList = TryCast(value, ImageList)
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                ' The same source again changes nothing, as a bound control's DataSource does.
                If value Is mDataSource Then Return
                mDataSource = value
                RefreshDataSource()
            End Set
        End Property

        Public ReadOnly Property ViewInfo As TreeListViewInfo
            Get
                If mViewInfo Is Nothing Then mViewInfo = CreateViewInfo()
                Return mViewInfo
            End Get
        End Property

        Protected Overridable Function CreateViewInfo() As TreeListViewInfo
            Return New TreeListViewInfo(Me)
        End Function

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        ''' <summary>Builds the nodes again from the data source, keeping the focused record.</summary>
        Public Sub RefreshDataSource()
            Dim focusedRecord As Object = GetDataRecordByNode(FocusedNode)
            BeginUpdate()
            Try
                Nodes.Clear()
                mNextId = 0
                Dim root As IVirtualTreeListData = TryCast(mDataSource, IVirtualTreeListData)
                If root IsNot Nothing Then
                    AddChildren(root, Nodes)
                ElseIf TypeOf mDataSource Is IList Then
                    For Each record As Object In CType(mDataSource, IList)
                        AddNode(record, Nodes)
                    Next
                End If
            Finally
                EndUpdate()
            End Try
            If focusedRecord IsNot Nothing Then
                FocusedNode = FindNode(Nodes, Function(n) n.Record Is focusedRecord)
            End If
        End Sub

        Private Sub AddChildren(parent As IVirtualTreeListData, nodes As TreeListNodes)
            Dim info As New VirtualTreeGetChildNodesInfo(parent)
            parent.VirtualTreeGetChildNodes(info)
            If info.Children Is Nothing Then Return
            For Each record As Object In info.Children
                AddNode(record, nodes)
            Next
        End Sub

        Private Sub AddNode(record As Object, nodes As TreeListNodes)
            Dim node As New TreeListNode(mNextId, record)
            mNextId += 1
            nodes.Add(node)
            UpdateNode(node)
            Dim data As IVirtualTreeListData = TryCast(record, IVirtualTreeListData)
            If data IsNot Nothing AndAlso record IsNot mDataSource Then AddChildren(data, node.Nodes)
        End Sub

        ''' <summary>Sets a node's text, colours and image from its record and the handlers.</summary>
        Private Sub UpdateNode(node As TreeListNode)
            Dim texts As New List(Of String)
            Dim appearance As New DevExpress.Utils.AppearanceObject
            ' The real TreeList shows each visible column in its own cell under a header. Here the
            ' non-empty values are joined by two spaces into one node text. The record's ToString
            ' is used only when the tree has no columns at all.
            For Each col As TreeListColumn In Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex)
                Dim value As Object = GetNodeValue(node, col)
                If value IsNot Nothing AndAlso value.ToString() <> "" Then texts.Add(value.ToString())
                RaiseEvent NodeCellStyle(Me, New GetCustomNodeCellStyleEventArgs(node, col, appearance))
            Next
            Dim text As String = If(texts.Count > 0 OrElse Columns.Count > 0, String.Join("  ", texts), Convert.ToString(node.Record))
            ' Only what changed is set: each change repaints the tree.
            If node.Text <> text Then node.Text = text
            If node.BackColor <> appearance.BackColor Then node.BackColor = appearance.BackColor
            If node.ForeColor <> appearance.ForeColor Then node.ForeColor = appearance.ForeColor
            If appearance.Font IsNot Nothing AndAlso Not appearance.Font.Equals(node.NodeFont) Then node.NodeFont = appearance.Font
            Dim imageArgs As New GetSelectImageEventArgs(node)
            RaiseEvent GetSelectImage(Me, imageArgs)
            If node.ImageIndex <> imageArgs.NodeImageIndex Then node.ImageIndex = imageArgs.NodeImageIndex
            If node.SelectedImageIndex <> imageArgs.NodeImageIndex Then node.SelectedImageIndex = imageArgs.NodeImageIndex
        End Sub

        ''' <summary>
        ''' Before each paint the nodes take their records' current values and styles, as a virtual
        ''' tree reads them when it draws.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As Message)
            If m.Msg = &HF Then
                FindNode(Nodes, Function(n)
                                    UpdateNode(n)
                                    Return False
                                End Function)
            End If
            MyBase.WndProc(m)
        End Sub

        Public Function GetNodeValue(node As TreeListNode, column As Object) As Object
            Dim col As TreeListColumn = If(TypeOf column Is TreeListColumn, CType(column, TreeListColumn), Columns(CStr(column)))
            ' Only records that implement IVirtualTreeListData give values. A plain record from an
            ' IList source yields Nothing for every column, whereas the real control reads a bound
            ' record's field named by the column's FieldName.
            Dim data As IVirtualTreeListData = TryCast(node?.Record, IVirtualTreeListData)
            If data Is Nothing OrElse col Is Nothing Then Return Nothing
            Dim info As New VirtualTreeGetCellValueInfo(node.Record, col)
            data.VirtualTreeGetCellValue(info)
            Return info.CellData
        End Function

        Public Sub SetNodeValue(node As TreeListNode, column As Object, value As Object)
            Dim col As TreeListColumn = If(TypeOf column Is TreeListColumn, CType(column, TreeListColumn), Columns(CStr(column)))
            Dim data As IVirtualTreeListData = TryCast(node?.Record, IVirtualTreeListData)
            If data Is Nothing OrElse col Is Nothing Then Return
            data.VirtualTreeSetCellValue(New VirtualTreeSetCellValueInfo(node.Record, col, GetNodeValue(node, col), value))
            UpdateNode(node)
        End Sub

        Public Property FocusedNode As TreeListNode
            Get
                Return TryCast(SelectedNode, TreeListNode)
            End Get
            Set(value As TreeListNode)
                SelectedNode = value
            End Set
        End Property

        Public Function GetDataRecordByNode(node As TreeListNode) As Object
            If node Is Nothing Then Return Nothing
            Return node.Record
        End Function

        Public Function FindNodeByID(id As Integer) As TreeListNode
            Return FindNode(Nodes, Function(n) n.Id = id)
        End Function

        Public Function FindNodeByFieldValue(fieldName As String, value As Object) As TreeListNode
            Return FindNode(Nodes, Function(n) Object.Equals(GetNodeValue(n, fieldName), value))
        End Function

        Private Function FindNode(nodes As TreeListNodes, match As Func(Of TreeListNode, Boolean)) As TreeListNode
            For Each node As TreeListNode In nodes
                If match(node) Then Return node
                Dim found As TreeListNode = FindNode(node.Nodes, match)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        Public Function GetNodeIndex(node As TreeListNode) As Integer
            If node Is Nothing Then Return -1
            Return node.Index
        End Function

        ''' <summary>Moves a node to another position among its siblings.</summary>
        Public Sub SetNodeIndex(node As TreeListNode, index As Integer)
            Dim siblings As TreeNodeCollection = If(node.Parent Is Nothing, MyBase.Nodes, node.Parent.Nodes)
            Dim wasFocused As Boolean = node Is FocusedNode
            node.Remove()
            siblings.Insert(Math.Max(0, Math.Min(index, siblings.Count)), node)
            If wasFocused Then FocusedNode = node
        End Sub

        Public Function CalcHitInfo(pt As Point) As TreeListHitInfo
            Return New TreeListHitInfo With {.Node = TryCast(GetNodeAt(pt), TreeListNode)}
        End Function

        Private mOldFocused As TreeListNode

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            Dim node As TreeListNode = FocusedNode
            RaiseEvent FocusedNodeChanged(Me, New FocusedNodeChangedEventArgs(mOldFocused, node))
            mOldFocused = node
        End Sub

        Protected Overrides Sub OnItemDrag(e As ItemDragEventArgs)
            MyBase.OnItemDrag(e)
            Dim node As TreeListNode = TryCast(e.Item, TreeListNode)
            If node Is Nothing OrElse OptionsDragAndDrop.DragNodesMode = DragNodesMode.None Then Return
            FocusedNode = node
            Dim args As New BeforeDragNodeEventArgs(node)
            RaiseEvent BeforeDragNode(Me, args)
            ' Nothing in this stub handles the drop, so a dragged node stays where it is unless a
            ' caller moves it. The real control moves dragged nodes itself when DragNodesMode
            ' allows it.
            If args.CanDrag Then DoDragDrop(New DataObject(GetType(TreeListNode).FullName, node), DragDropEffects.Move)
        End Sub

        Protected Overrides Sub OnDragOver(e As DragEventArgs)
            MyBase.OnDragOver(e)
            RaiseEvent CalcNodeDragImageIndex(Me, New CalcNodeDragImageIndexEventArgs With {.DragArgs = e})
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            AllowDrop = OptionsDragAndDrop.DragNodesMode <> DragNodesMode.None
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.Columns
    Public Class TreeListColumn
        Public Property Name As String
        Public Property FieldName As String
        Public Property Caption As String
        Public Property Visible As Boolean = True
        Public Property VisibleIndex As Integer
        Public Property Width As Integer = 100
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class TreeListColumnCollection
        Inherits List(Of TreeListColumn)

        Default Public Overloads ReadOnly Property Item(name As String) As TreeListColumn
            Get
                Return Find(Function(c) c.Name = name OrElse c.FieldName = name)
            End Get
        End Property

        Public Function AddField(fieldName As String) As TreeListColumn
            Dim col As New TreeListColumn With {.Name = fieldName, .FieldName = fieldName, .Caption = fieldName, .VisibleIndex = Count}
            Add(col)
            Return col
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.Nodes
    ''' <summary>A tree node carrying its record and a numeric Id.</summary>
    Public Class TreeListNode
        Inherits TreeNode

        Public Sub New(id As Integer, record As Object)
            Me.Id = id
            Me.Record = record
            Nodes = New TreeListNodes(MyBase.Nodes)
        End Sub

        Public ReadOnly Property Id As Integer
        Friend ReadOnly Property Record As Object
        Public Shadows ReadOnly Property Nodes As TreeListNodes

        Public ReadOnly Property ParentNode As TreeListNode
            Get
                Return TryCast(Parent, TreeListNode)
            End Get
        End Property

        Public ReadOnly Property HasChildren As Boolean
            Get
                Return Nodes.Count > 0
            End Get
        End Property

        Public Property Expanded As Boolean
            Get
                Return IsExpanded
            End Get
            Set(value As Boolean)
                If value Then Expand() Else Collapse()
            End Set
        End Property
    End Class

    ''' <summary>The child nodes of a tree list or node.</summary>
    Public Class TreeListNodes
        Implements IEnumerable

        Private ReadOnly mNodes As TreeNodeCollection

        Friend Sub New(nodes As TreeNodeCollection)
            mNodes = nodes
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As TreeListNode
            Get
                Return CType(mNodes(index), TreeListNode)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mNodes.Count
            End Get
        End Property

        Friend Sub Add(node As TreeListNode)
            mNodes.Add(node)
        End Sub

        Public Sub Clear()
            mNodes.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mNodes.Cast(Of TreeListNode)().ToList().GetEnumerator()
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.Nodes.Operations
    Public MustInherit Class TreeListOperation
        Public MustOverride Sub Execute(node As TreeListNode)
    End Class
End Namespace

Namespace DevExpress.XtraTreeList.ViewInfo
    <Flags>
    Public Enum TreeNodeCellState
        Dirty = 0
        Selected = 1
        Focused = 2
        FocusedCell = 4
        Even = 8
        Odd = 16
    End Enum

    Public Class EditorViewInfo
        Public Property Bounds As Rectangle
    End Class

    Public Class GraphicsInfo
        Public Property Cache As Object
    End Class

    Public Class TreeListPaintAppearance
        Public ReadOnly Property VertLine As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property HorzLine As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class CellInfo
        Public Sub New(rowInfo As RowInfo, bounds As Rectangle)
            Me.RowInfo = rowInfo
            Me.Bounds = bounds
        End Sub

        Public ReadOnly Property RowInfo As RowInfo
        Public Property Bounds As Rectangle
        Public ReadOnly Property EditorViewInfo As New EditorViewInfo

        Public Sub CalcViewInfo(cache As Object, pt As Point)
            EditorViewInfo.Bounds = Bounds
        End Sub
    End Class

    Public Class RowInfo
        Public Sub New(node As TreeListNode)
            Me.Node = node
        End Sub

        Public ReadOnly Property Node As TreeListNode
        Public ReadOnly Property Lines As New ArrayList
        Public ReadOnly Property Cells As New List(Of CellInfo)
    End Class

    ''' <summary>Lays out a row's cells; the stand-in tree shows one text per node, so this only holds the layout.</summary>
    Public Class TreeListViewInfo
        Public Sub New(treeList As TreeList)
            Me.TreeList = treeList
        End Sub

        Public ReadOnly Property TreeList As TreeList
        Public ReadOnly Property GInfo As New GraphicsInfo
        Public ReadOnly Property PaintAppearance As New TreeListPaintAppearance

        ''' <summary>
        ''' Empty here, and CalcRowCellState always returns Dirty. The real view info computes cell
        ''' bounds and each cell's selected, focused and odd or even state, so an override that
        ''' relies on the base gets none of that here.
        ''' </summary>
        Protected Overridable Sub CalcRowCellsInfo(ri As RowInfo)
        End Sub

        Protected Overridable Function CalcRowCellState(cell As CellInfo) As TreeNodeCellState
            Return TreeNodeCellState.Dirty
        End Function
    End Class
End Namespace
