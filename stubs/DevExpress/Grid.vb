' Stand-in for the commercial DevExpress suite, which no registry serves: the XtraGrid types that
' part 003 uses. GridControl is a DataGridView showing its bound list; its GridView hands back the
' list's rows by row handle (the row index), its selection and focus, hit info, and raises its
' selection, focus, mouse and cell style events. Written from the callers.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraGrid
    Public Class GridLevelNode
        Public Property RelationName As String
    End Class

    Public Class GridLevelNodeCollection
        Inherits List(Of GridLevelNode)
    End Class

    Public Class GridLevelTree
        Public ReadOnly Property Nodes As New GridLevelNodeCollection
    End Class

    Public Class ViewCollection
        Inherits List(Of BaseView)
    End Class

    Public Class GridControl
        Inherits DataGridView

        Private mMainView As BaseView
        Private mToolTipController As DevExpress.Utils.ToolTipController

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
            BackgroundColor = SystemColors.Window
            RowHeadersWidth = 24
        End Sub

        ''' <summary>
        ''' LevelTree is held but never read, so no master-detail levels are shown here; DevExpress
        ''' shows them.
        ''' </summary>
        Public ReadOnly Property LevelTree As New GridLevelTree
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property ViewCollection As New ViewCollection

        Public Property MainView As BaseView
            Get
                Return mMainView
            End Get
            Set(value As BaseView)
                mMainView = value
                If value IsNot Nothing AndAlso value.GridControl IsNot Me Then value.GridControl = Me
            End Set
        End Property

        Public Property ToolTipController As DevExpress.Utils.ToolTipController
            Get
                Return mToolTipController
            End Get
            Set(value As DevExpress.Utils.ToolTipController)
                mToolTipController = value
                If value IsNot Nothing Then value.Attach(Me)
            End Set
        End Property

        Private mList As Object

        ''' <summary>
        ''' The bound list. The grid is bound to it through a TypedBindingSource, so the columns keep
        ''' their properties whatever type the first row has.
        ''' </summary>
        Public Shadows Property DataSource As Object
            Get
                Return mList
            End Get
            Set(value As Object)
                mList = value
                MyBase.DataSource = If(TypeOf value Is IList, New TypedBindingSource(CType(value, IList)), value)
            End Set
        End Property

        ''' <summary>
        ''' Describes the rows by the list's item type. (Mono's binding describes them by the first row's
        ''' type, and a grid column keeps the index of its property, so a row of another type moved to
        ''' the top would show other properties in the columns.)
        ''' </summary>
        Private Class TypedBindingSource
            Inherits BindingSource

            Private ReadOnly mItemType As Type

            Public Sub New(list As IList)
                MyBase.New(list, Nothing)
                mItemType = list.GetType().GetProperty("Item", {GetType(Integer)})?.PropertyType
            End Sub

            Public Overrides Function GetItemProperties(listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection
                If mItemType Is Nothing OrElse mItemType Is GetType(Object) OrElse (listAccessors IsNot Nothing AndAlso listAccessors.Length > 0) Then Return MyBase.GetItemProperties(listAccessors)
                Return TypeDescriptor.GetProperties(mItemType)
            End Function
        End Class

        ''' <summary>Shows the bound list again after its items changed.</summary>
        Public Sub RefreshDataSource()
            Dim cm As CurrencyManager = TryCast(BindingContext?(MyBase.DataSource), CurrencyManager)
            If MyBase.DataSource IsNot Nothing AndAlso cm IsNot Nothing Then cm.Refresh()
            Invalidate()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Dim view As GridView = TryCast(mMainView, GridView)
            If view IsNot Nothing Then view.BuildColumns()
        End Sub

        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            MyBase.OnDataError(False, e)
        End Sub

        ''' <summary>
        ''' A right click leaves focus and selection as they are (Mono's grid moves them on any button);
        ''' a Ctrl+click adds the row to the selection or takes it out (Mono's grid clears it).
        ''' </summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Dim view As GridView = TryCast(mMainView, GridView)
            Dim toggle As Boolean = e.Button = MouseButtons.Left AndAlso MultiSelect AndAlso (ModifierKeys And Keys.Control) = Keys.Control
            If (e.Button <> MouseButtons.Right AndAlso Not toggle) OrElse view Is Nothing OrElse CurrentCell Is Nothing Then
                MyBase.OnMouseDown(e)
                Return
            End If
            Dim selected As Integer() = view.GetSelectedRows()
            Dim focused As DataGridViewCell = CurrentCell
            view.BeginUpdate()
            Try
                MyBase.OnMouseDown(e)
                If CurrentCell IsNot focused AndAlso Not toggle Then CurrentCell = focused
                ClearSelection()
                For Each h As Integer In selected
                    view.SelectRow(h)
                Next
            Finally
                view.EndUpdate()
            End Try
            Dim clicked As Integer = HitTest(e.X, e.Y).RowIndex
            If toggle AndAlso clicked >= 0 Then Rows(clicked).Selected = Not selected.Contains(clicked)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowSort As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property FixedWidth As Boolean
    End Class

    ''' <summary>A column of a GridView; it becomes a DataGridView column bound to FieldName.</summary>
    Public Class GridColumn
        Inherits Component

        Private mCaption As String
        Friend GridColumn As DataGridViewColumn

        Public Property Name As String
        Public Property FieldName As String
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public Property ColumnEdit As RepositoryItem
        Public Property UnboundType As DevExpress.Data.UnboundColumnType
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property AppearanceHeader As New DevExpress.Utils.AppearanceObject

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value
                If GridColumn IsNot Nothing Then GridColumn.HeaderText = value
            End Set
        End Property
    End Class

    Public Class GridColumnCollection
        Inherits List(Of GridColumn)

        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                ' A column's Name also matches here, besides its FieldName; the DevExpress string
                ' indexer looks columns up by field name.
                Return Find(Function(c) c.FieldName = fieldName OrElse c.Name = fieldName)
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Class RowAllowEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public Property Allow As Boolean = True
    End Class

    Public Class BaseViewInfo
    End Class

    ''' <summary>A view of a GridControl; the grid shows the rows, the view answers for them.</summary>
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private mGridControl As GridControl

        Public Property Name As String

        Public Property GridControl As GridControl
            Get
                Return mGridControl
            End Get
            Set(value As GridControl)
                If mGridControl Is value Then Return
                mGridControl = value
                If value IsNot Nothing Then
                    If value.MainView Is Nothing Then value.MainView = Me
                    OnGridControlSet(value)
                End If
            End Set
        End Property

        Protected Overridable Sub OnGridControlSet(grid As GridControl)
        End Sub

        ''' <summary>The bound list (a BindingSource's list when the grid is bound through one).</summary>
        Public ReadOnly Property DataSource As Object
            Get
                If mGridControl Is Nothing Then Return Nothing
                Return mGridControl.DataSource
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ColumnView
        Inherits BaseView

        Public ReadOnly Property Columns As New GridColumnCollection
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property ShowDateTimeGroupIntervalItems As Boolean = True
        Public Property ShowGroupSortSummaryItems As Boolean = True
    End Class

    Public Class GridOptionsSelection
        Public Property MultiSelect As Boolean
        Public Property EnableAppearanceFocusedCell As Boolean = True
    End Class

    Public Class GridOptionsView
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ColumnAutoWidth As Boolean = True
        Public Property RowAutoHeight As Boolean
    End Class

    Public Class GridOptionsBehavior
        Public Property Editable As Boolean = True
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowSort As Boolean = True
        Public Property AllowFilter As Boolean = True
    End Class

    Public Class RowCellStyleEventArgs
        Inherits EventArgs

        Public Sub New(rowHandle As Integer, column As GridColumn, appearance As DevExpress.Utils.AppearanceObject)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Appearance = appearance
        End Sub

        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Appearance As DevExpress.Utils.AppearanceObject
    End Class

    ''' <summary>
    ''' Row handles are the DataGridView's row indexes, which follow the bound list's order (the
    ''' stand-in neither sorts nor groups).
    ''' </summary>
    Public Class GridView
        Inherits ColumnView

        Public Const InvalidRowHandle As Integer = Integer.MinValue
        Private mUpdating As Integer

        ''' <summary>
        ''' OptionsMenu, and ShowGroupPanel and RowAutoHeight in OptionsView, are held but never
        ''' read here; DevExpress shows column menus and a group panel by these settings.
        ''' </summary>
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization

        Public Event SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs)
        Public Event FocusedRowChanged As EventHandler
        Public Event BeforeLeaveRow(sender As Object, e As RowAllowEventArgs)
        Public Event RowCellStyle(sender As Object, e As RowCellStyleEventArgs)
        Public Event MouseDown As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event MouseLeave As EventHandler
        Public Event DoubleClick As EventHandler

        Protected Overrides Sub OnGridControlSet(grid As GridControl)
            ' The SelectionChanged arguments here are always empty and carry no action or row;
            ' DevExpress fills in the kind of change and the row it concerns.
            AddHandler grid.SelectionChanged, Sub(s, e) If mUpdating = 0 AndAlso Not ShowsDroppedRow() Then RaiseEvent SelectionChanged(Me, New DevExpress.Data.SelectionChangedEventArgs())
            AddHandler grid.CurrentCellChanged, Sub(s, e) If mUpdating = 0 Then RaiseEvent FocusedRowChanged(Me, EventArgs.Empty)
            AddHandler grid.RowValidating, AddressOf OnRowValidating
            AddHandler grid.CellFormatting, AddressOf OnCellFormatting
            AddHandler grid.CellDoubleClick, AddressOf OnCellDoubleClick
            AddHandler grid.EditingControlShowing, AddressOf OnEditingControlShowing
            AddHandler grid.MouseDown, Sub(s, e) RaiseEvent MouseDown(Me, e)
            AddHandler grid.MouseMove, Sub(s, e) RaiseEvent MouseMove(Me, e)
            AddHandler grid.MouseUp, Sub(s, e) RaiseEvent MouseUp(Me, e)
            AddHandler grid.MouseLeave, Sub(s, e) RaiseEvent MouseLeave(Me, e)
            AddHandler grid.DoubleClick, Sub(s, e) RaiseEvent DoubleClick(Me, e)
        End Sub

        ''' <summary>Makes the grid's columns from the visible GridColumns, bound to their FieldName.</summary>
        Friend Sub BuildColumns()
            ' Columns are made only when the grid's handle is created, so later changes are not
            ' shown: GridColumns added, hidden or changed afterwards (Caption aside),
            ' OptionsSelection.MultiSelect and OptionsView. DevExpress updates the grid as these
            ' change.
            Dim grid As GridControl = GridControl
            grid.MultiSelect = OptionsSelection.MultiSelect
            grid.RowHeadersVisible = OptionsView.ShowIndicator
            If OptionsView.ColumnAutoWidth Then grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            grid.Columns.Clear()
            For Each col As GridColumn In Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex)
                Dim gc As DataGridViewColumn
                If TypeOf col.ColumnEdit Is RepositoryItemCheckEdit Then
                    gc = New DataGridViewCheckBoxColumn()
                Else
                    ' Only check box editors get their own column kind here, so a combo box editor
                    ' gets a plain text column without its Items list; DevExpress shows a
                    ' drop-down in the cell.
                    gc = New DataGridViewTextBoxColumn()
                End If
                gc.Name = col.Name
                gc.DataPropertyName = col.FieldName
                ' An empty Caption leaves the header blank here; DevExpress then shows a caption
                ' made from FieldName.
                gc.HeaderText = col.Caption
                gc.FillWeight = Math.Max(col.Width, 1)
                gc.Width = col.Width
                ' A memo pop-up column is read-only here and can be edited only by double-clicking
                ' the cell; DevExpress opens the pop-up from a button in the cell editor.
                gc.ReadOnly = Not col.OptionsColumn.AllowEdit OrElse col.OptionsColumn.ReadOnly OrElse Not OptionsBehavior.Editable OrElse TypeOf col.ColumnEdit Is RepositoryItemMemoExEdit
                ' No column here can be sorted, whatever OptionsCustomization.AllowSort or
                ' OptionsColumn.AllowSort say; DevExpress lets users sort by clicking a header
                ' unless these settings forbid it.
                gc.SortMode = DataGridViewColumnSortMode.NotSortable
                If col.AppearanceCell.Font IsNot Nothing Then gc.DefaultCellStyle.Font = col.AppearanceCell.Font
                gc.Tag = col
                col.GridColumn = gc
                grid.Columns.Add(gc)
            Next
        End Sub

        ''' <summary>
        ''' True while the grid still holds a row its bound list has dropped: DataGridView moves its
        ''' selection before it removes the row, when row handles no longer match the list.
        ''' </summary>
        Private Function ShowsDroppedRow() As Boolean
            Dim list As IList = TryCast(GridControl.DataSource, IList)
            Return list IsNot Nothing AndAlso GridControl.Rows.Count > list.Count
        End Function

        Private Function ColumnOf(index As Integer) As GridColumn
            If index < 0 Then Return Nothing
            Return TryCast(GridControl.Columns(index).Tag, GridColumn)
        End Function

        Private Sub OnRowValidating(sender As Object, e As DataGridViewCellCancelEventArgs)
            If mUpdating > 0 Then Return
            Dim args As New RowAllowEventArgs(e.RowIndex)
            RaiseEvent BeforeLeaveRow(Me, args)
            e.Cancel = Not args.Allow
        End Sub

        Private Sub OnCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            Dim col As GridColumn = ColumnOf(e.ColumnIndex)
            If col Is Nothing OrElse e.RowIndex < 0 Then Return
            ' The appearance handed to RowCellStyle starts empty here and lacks the column's
            ' AppearanceCell; DevExpress passes the cell's current appearance for the handler to
            ' change.
            Dim appearance As New DevExpress.Utils.AppearanceObject
            RaiseEvent RowCellStyle(Me, New RowCellStyleEventArgs(e.RowIndex, col, appearance))
            If Not appearance.BackColor.IsEmpty Then e.CellStyle.BackColor = appearance.BackColor
            If Not appearance.ForeColor.IsEmpty Then e.CellStyle.ForeColor = appearance.ForeColor
            If appearance.Font IsNot Nothing Then e.CellStyle.Font = appearance.Font
        End Sub

        Private Sub OnEditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs)
            Dim col As GridColumn = ColumnOf(GridControl.CurrentCell.ColumnIndex)
            If col IsNot Nothing AndAlso col.ColumnEdit IsNot Nothing Then
                RemoveHandler e.Control.KeyPress, AddressOf col.ColumnEdit.RaiseKeyPress
                AddHandler e.Control.KeyPress, AddressOf col.ColumnEdit.RaiseKeyPress
            End If
        End Sub

        ''' <summary>A double click on a memo pop-up cell edits its text in the pop-up form.</summary>
        Private Sub OnCellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
            Dim col As GridColumn = ColumnOf(e.ColumnIndex)
            Dim memoEx As RepositoryItemMemoExEdit = TryCast(col?.ColumnEdit, RepositoryItemMemoExEdit)
            If memoEx Is Nothing OrElse e.RowIndex < 0 Then Return
            Dim cell As DataGridViewCell = GridControl.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim edited As String = memoEx.EditInPopup(GridControl.FindForm(), CStr(If(cell.Value, "")))
            If edited IsNot Nothing Then
                CallByName(GetRow(e.RowIndex), col.FieldName, CallType.Let, edited)
                GridControl.InvalidateRow(e.RowIndex)
            End If
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                If GridControl Is Nothing Then Return 0
                Return GridControl.Rows.Count
            End Get
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return RowCount
            End Get
        End Property

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Function GetRow(rowHandle As Integer) As Object
            If rowHandle < 0 OrElse rowHandle >= RowCount Then Return Nothing
            Return GridControl.Rows(rowHandle).DataBoundItem
        End Function

        Public Function GetSelectedRows() As Integer()
            If GridControl Is Nothing Then Return New Integer() {}
            Dim rows As New List(Of Integer)
            For Each r As DataGridViewRow In GridControl.SelectedRows
                rows.Add(r.Index)
            Next
            If rows.Count = 0 AndAlso GridControl.CurrentCell IsNot Nothing AndAlso GridControl.CurrentCell.Selected Then rows.Add(GridControl.CurrentCell.RowIndex)
            rows.Sort()
            Return rows.ToArray()
        End Function

        Public Sub SelectRow(rowHandle As Integer)
            If rowHandle >= 0 AndAlso rowHandle < RowCount Then GridControl.Rows(rowHandle).Selected = True
        End Sub

        Public Sub UnselectRow(rowHandle As Integer)
            If rowHandle >= 0 AndAlso rowHandle < RowCount Then GridControl.Rows(rowHandle).Selected = False
        End Sub

        Public Sub SelectRange(startRowHandle As Integer, endRowHandle As Integer)
            For h As Integer = Math.Min(startRowHandle, endRowHandle) To Math.Max(startRowHandle, endRowHandle)
                SelectRow(h)
            Next
        End Sub

        Public Sub ClearSelection()
            GridControl?.ClearSelection()
        End Sub

        Public Property FocusedRowHandle As Integer
            Get
                If GridControl Is Nothing OrElse GridControl.CurrentCell Is Nothing Then Return InvalidRowHandle
                Return GridControl.CurrentCell.RowIndex
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= RowCount Then Return
                Dim row As DataGridViewRow = GridControl.Rows(value)
                Dim cell As DataGridViewCell = row.Cells.Cast(Of DataGridViewCell)().FirstOrDefault(Function(c) c.Visible)
                If cell IsNot Nothing Then
                    Dim selected As Integer() = GetSelectedRows()
                    GridControl.CurrentCell = cell
                    ' Moving the current cell selects its row alone; the selection made before stays.
                    If GridControl.MultiSelect Then
                        For Each h As Integer In selected
                            SelectRow(h)
                        Next
                    End If
                End If
            End Set
        End Property

        Public Property TopRowIndex As Integer
            Get
                Return Math.Max(GridControl.FirstDisplayedScrollingRowIndex, 0)
            End Get
            Set(value As Integer)
                If RowCount > 0 Then GridControl.FirstDisplayedScrollingRowIndex = Math.Max(0, Math.Min(value, RowCount - 1))
            End Set
        End Property

        Public Function CalcHitInfo(pt As Point) As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            Return New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo(GridControl.HitTest(pt.X, pt.Y), pt)
        End Function

        Public Function GetViewInfo() As BaseViewInfo
            Return New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo(GridControl)
        End Function

        Public Sub RefreshData()
            GridControl?.RefreshDataSource()
        End Sub

        Public Sub RefreshRow(rowHandle As Integer)
            If rowHandle >= 0 AndAlso rowHandle < RowCount Then GridControl.InvalidateRow(rowHandle)
        End Sub

        Public Sub BeginUpdate()
            mUpdating += 1
        End Sub

        Public Sub EndUpdate()
            mUpdating = Math.Max(0, mUpdating - 1)
            GridControl?.Invalidate()
        End Sub

        Public Sub BeginDataUpdate()
            BeginUpdate()
        End Sub

        Public Sub EndDataUpdate()
            EndUpdate()
            RefreshData()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    Public Enum GridHitTest
        None
        RowCell
        Row
        RowIndicator
        Column
        EmptyRow
    End Enum

    Public Class GridHitInfo
        Friend Sub New(hit As DataGridView.HitTestInfo, pt As Point)
            HitPoint = pt
            RowHandle = If(hit.RowIndex >= 0, hit.RowIndex, GridView.InvalidRowHandle)
            ' Hits on the top-left header or the scroll bars keep HitTest at None here, and a
            ' blank area reports EmptyRow; DevExpress tells these apart with further hit kinds.
            Select Case hit.Type
                Case DataGridViewHitTestType.Cell
                    HitTest = GridHitTest.RowCell
                Case DataGridViewHitTestType.RowHeader
                    HitTest = If(hit.RowIndex >= 0, GridHitTest.RowIndicator, GridHitTest.None)
                Case DataGridViewHitTestType.ColumnHeader
                    HitTest = GridHitTest.Column
                Case DataGridViewHitTestType.None
                    HitTest = GridHitTest.EmptyRow
            End Select
        End Sub

        Public ReadOnly Property HitPoint As Point
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property HitTest As GridHitTest

        Public ReadOnly Property InRow As Boolean
            Get
                Return RowHandle >= 0 AndAlso (HitTest = GridHitTest.RowCell OrElse HitTest = GridHitTest.RowIndicator)
            End Get
        End Property
    End Class

    Public Class GridRowInfo
        Public Property Bounds As Rectangle
    End Class

    Public Class GridViewRects
        Public Property Rows As Rectangle
    End Class

    ''' <summary>Where the grid's rows are on screen.</summary>
    Public Class GridViewInfo
        Inherits DevExpress.XtraGrid.Views.Base.BaseViewInfo

        Private ReadOnly mGrid As DataGridView

        Friend Sub New(grid As DataGridView)
            mGrid = grid
            Dim top As Integer = If(grid.ColumnHeadersVisible, grid.ColumnHeadersHeight, 0)
            ViewRects.Rows = New Rectangle(0, top, grid.ClientSize.Width, Math.Max(0, grid.ClientSize.Height - top))
        End Sub

        Public ReadOnly Property ViewRects As New GridViewRects

        Public Function GetGridRowInfo(rowHandle As Integer) As GridRowInfo
            If rowHandle < 0 OrElse rowHandle >= mGrid.Rows.Count Then Return Nothing
            Dim bounds As Rectangle = mGrid.GetRowDisplayRectangle(rowHandle, False)
            If bounds.IsEmpty Then Return Nothing
            Return New GridRowInfo With {.Bounds = bounds}
        End Function
    End Class
End Namespace
