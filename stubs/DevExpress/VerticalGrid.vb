' Stand-in for the commercial DevExpress suite, which no registry serves: the XtraVerticalGrid
' types that part 003 uses. PropertyGridControl is a two-column DataGridView (caption, value) with
' one line per EditorRow, showing and writing the selected object's property named by the row's
' FieldName. Written from the callers.
Imports System.ComponentModel
Imports System.Reflection
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraVerticalGrid.Rows

Namespace DevExpress.XtraVerticalGrid
    Public Class PropertyGridControl
        Inherits DataGridView

        Private mSelectedObject As Object
        Private mUpdating As Integer
        Private mFilling As Boolean
        Private mChanging As DataGridViewCell

        Public Event CellValueChanging(sender As Object, e As CellValueChangedEventArgs)
        Public Event CellValueChanged(sender As Object, e As CellValueChangedEventArgs)
        Public Event CustomDrawRowValueCell(sender As Object, e As CustomDrawRowValueCellEventArgs)

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            RowHeadersVisible = False
            ColumnHeadersVisible = False
            SelectionMode = DataGridViewSelectionMode.CellSelect
            MultiSelect = False
            BackgroundColor = SystemColors.Window
            AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Caption", .ReadOnly = True, .FillWeight = 40})
            Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Value", .FillWeight = 60})
            Columns(0).DefaultCellStyle.BackColor = SystemColors.Control
        End Sub

        Public Shadows ReadOnly Property Rows As New VGridRows(Me)
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        ''' <summary>
        ''' RecordWidth and RowHeaderWidth only hold their values in this stub, and the caption and
        ''' value columns keep fill weights of 40 and 60, whereas DevExpress sizes the columns from
        ''' these widths.
        ''' </summary>
        Public Property RecordWidth As Integer
        Public Property RowHeaderWidth As Integer

        Public Property SelectedObject As Object
            Get
                Return mSelectedObject
            End Get
            Set(value As Object)
                mSelectedObject = value
                FillRows()
            End Set
        End Property

        Public Sub BeginUpdate()
            mUpdating += 1
        End Sub

        ''' <summary>
        ''' EndUpdate here only lowers the counter and neither refills nor repaints, unlike
        ''' DevExpress, where ending the last update redraws the grid; only a later Refresh reads
        ''' the rows again.
        ''' </summary>
        Public Sub EndUpdate()
            mUpdating = Math.Max(0, mUpdating - 1)
        End Sub

        Public Sub BeginDataUpdate()
            BeginUpdate()
        End Sub

        Public Sub EndDataUpdate()
            EndUpdate()
        End Sub

        Public Sub CloseEditor()
            If IsCurrentCellInEditMode Then EndEdit()
        End Sub

        ''' <summary>Reads every row's value from the selected object again.</summary>
        Public Overrides Sub Refresh()
            If mUpdating = 0 Then FillRows()
            MyBase.Refresh()
        End Sub

        ''' <summary>Makes one line per visible row: its caption and an editor cell for its value.</summary>
        Friend Sub FillRows()
            If mFilling Then Return
            mFilling = True
            Try
                ' The lines stay while the same rows show, so a refresh during an edit (the edited
                ' object's PropertyChanged, a new selection) leaves the cell being edited in place.
                Dim shown As List(Of EditorRow) = Rows.Where(Function(r) r.Visible).ToList()
                If Not shown.SequenceEqual(MyBase.Rows.Cast(Of DataGridViewRow)().Select(Function(l) TryCast(l.Tag, EditorRow))) Then
                    MyBase.Rows.Clear()
                    For Each row As EditorRow In shown
                        Dim line As DataGridViewRow = MyBase.Rows(MyBase.Rows.Add())
                        line.Tag = row
                        If TypeOf row.Properties.RowEdit Is RepositoryItemCheckEdit Then
                            line.Cells(1) = New DataGridViewCheckBoxCell()
                        ElseIf TypeOf row.Properties.RowEdit Is RepositoryItemComboBox Then
                            line.Cells(1) = New DataGridViewComboBoxCell With {.FlatStyle = FlatStyle.Flat}
                        End If
                    Next
                End If
                For Each line As DataGridViewRow In MyBase.Rows
                    Dim row As EditorRow = CType(line.Tag, EditorRow)
                    line.Cells(0).Value = row.Properties.Caption
                    Dim edit As RepositoryItem = row.Properties.RowEdit
                    Dim current As Object = ReadValue(row)
                    Dim combo As DataGridViewComboBoxCell = TryCast(line.Cells(1), DataGridViewComboBoxCell)
                    If combo IsNot Nothing Then
                        For Each item As Object In CType(edit, RepositoryItemComboBox).Items
                            If Not combo.Items.Contains(item) Then combo.Items.Add(item)
                        Next
                        If current IsNot Nothing AndAlso Not combo.Items.Contains(current) Then combo.Items.Add(current)
                    End If
                    If line.Cells(1) IsNot mChanging AndAlso Not Equals(line.Cells(1).Value, current) Then line.Cells(1).Value = current
                    Dim [readOnly] As Boolean = row.Properties.ReadOnly OrElse mSelectedObject Is Nothing OrElse (edit IsNot Nothing AndAlso edit.ReadOnly)
                    If line.Cells(1).ReadOnly <> [readOnly] Then line.Cells(1).ReadOnly = [readOnly]
                    If edit IsNot Nothing AndAlso edit.Appearance.Font IsNot Nothing Then line.Cells(1).Style.Font = edit.Appearance.Font
                Next
            Finally
                mFilling = False
            End Try
        End Sub

        Private Function FindProperty(row As EditorRow) As PropertyInfo
            If mSelectedObject Is Nothing OrElse String.IsNullOrEmpty(row.Properties.FieldName) Then Return Nothing
            Return mSelectedObject.GetType().GetProperty(row.Properties.FieldName, BindingFlags.Public Or BindingFlags.Instance)
        End Function

        Private Function ReadValue(row As EditorRow) As Object
            Dim prop As PropertyInfo = FindProperty(row)
            If prop Is Nothing OrElse Not prop.CanRead OrElse prop.GetIndexParameters().Length > 0 Then Return row.Properties.Value
            Return prop.GetValue(mSelectedObject, Nothing)
        End Function

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If e.ColumnIndex <> 1 OrElse e.RowIndex < 0 Then Return
            Dim row As EditorRow = TryCast(MyBase.Rows(e.RowIndex).Tag, EditorRow)
            If row Is Nothing Then Return
            ' Only the handler's Appearance font and colors take effect in this stub; a changed
            ' CellText or Handled set to True does nothing, whereas DevExpress shows the new text
            ' or skips its own drawing.
            Dim args As New CustomDrawRowValueCellEventArgs(row, Convert.ToString(e.Value))
            RaiseEvent CustomDrawRowValueCell(Me, args)
            If args.Appearance.Font IsNot Nothing Then e.CellStyle.Font = args.Appearance.Font
            If Not args.Appearance.BackColor.IsEmpty Then e.CellStyle.BackColor = args.Appearance.BackColor
            If Not args.Appearance.ForeColor.IsEmpty Then e.CellStyle.ForeColor = args.Appearance.ForeColor
        End Sub

        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            ' Check boxes and lists commit at once, as a click on them is the whole edit.
            If IsCurrentCellDirty AndAlso Not TypeOf CurrentCell Is DataGridViewTextBoxCell Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Protected Overrides Sub OnCellContentClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellContentClick(e)
            ' Mono's check box cell toggles without marking the cell dirty; ending the edit here, the click commits.
            If TypeOf CurrentCell Is DataGridViewCheckBoxCell AndAlso IsCurrentCellInEditMode Then EndEdit()
        End Sub

        ''' <summary>A committed edit is written to the selected object's property, then CellValueChanged is raised.</summary>
        Protected Overrides Sub OnCellValueChanged(e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If mFilling OrElse e.ColumnIndex <> 1 OrElse e.RowIndex < 0 Then Return
            Dim row As EditorRow = TryCast(MyBase.Rows(e.RowIndex).Tag, EditorRow)
            If row Is Nothing Then Return
            Dim value As Object = MyBase.Rows(e.RowIndex).Cells(1).Value
            Dim args As New CellValueChangedEventArgs(row, value)
            ' While CellValueChanging runs the object still holds the old value; a refresh leaves this cell alone.
            mChanging = MyBase.Rows(e.RowIndex).Cells(1)
            Try
                ' CellValueChanging is raised here only after the cell's edit is committed, just
                ' before the property is written; DevExpress raises it while the user is still
                ' changing the editor's value, before that value is posted.
                RaiseEvent CellValueChanging(Me, args)
            Finally
                mChanging = Nothing
            End Try
            Dim prop As PropertyInfo = FindProperty(row)
            If prop IsNot Nothing AndAlso prop.CanWrite Then
                Try
                    Dim target As Type = If(Nullable.GetUnderlyingType(prop.PropertyType), prop.PropertyType)
                    Dim converted As Object = If(value Is Nothing OrElse target.IsInstanceOfType(value), value, If(target.IsEnum, [Enum].Parse(target, value.ToString()), Convert.ChangeType(value, target)))
                    prop.SetValue(mSelectedObject, converted, Nothing)
                Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is OverflowException
                    MyBase.Rows(e.RowIndex).Cells(1).ErrorText = ex.Message
                    Return
                End Try
            Else
                row.Properties.Value = value
            End If
            MyBase.Rows(e.RowIndex).Cells(1).ErrorText = ""
            RaiseEvent CellValueChanged(Me, args)
        End Sub

        Protected Overrides Sub OnEditingControlShowing(e As DataGridViewEditingControlShowingEventArgs)
            MyBase.OnEditingControlShowing(e)
            Dim row As EditorRow = TryCast(CurrentRow?.Tag, EditorRow)
            Dim edit As RepositoryItem = row?.Properties.RowEdit
            If edit IsNot Nothing Then
                RemoveHandler e.Control.KeyPress, AddressOf edit.RaiseKeyPress
                AddHandler e.Control.KeyPress, AddressOf edit.RaiseKeyPress
            End If
            ' A combo box takes typed text as well, unless its TextEditStyle (0: standard) says otherwise.
            Dim box As ComboBox = TryCast(e.Control, ComboBox)
            If box IsNot Nothing AndAlso TypeOf edit Is RepositoryItemComboBox AndAlso CType(edit, RepositoryItemComboBox).TextEditStyle = 0 Then box.DropDownStyle = ComboBoxStyle.DropDown
        End Sub

        ''' <summary>Text typed into a combo box cell becomes its value, joining the cell's list.</summary>
        Protected Overrides Sub OnCellValidating(e As DataGridViewCellValidatingEventArgs)
            Dim combo As DataGridViewComboBoxCell = TryCast(MyBase.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewComboBoxCell)
            Dim text As String = Convert.ToString(e.FormattedValue)
            If combo IsNot Nothing AndAlso text <> "" AndAlso Not combo.Items.Contains(text) Then
                combo.Items.Add(text)
                combo.Value = text
            End If
            MyBase.OnCellValidating(e)
        End Sub

        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            MyBase.OnDataError(False, e)
        End Sub
    End Class

    ''' <summary>The rows of a property grid; adding rows shows them.</summary>
    Public Class VGridRows
        Inherits System.Collections.ObjectModel.Collection(Of EditorRow)

        Private ReadOnly mGrid As PropertyGridControl

        Friend Sub New(grid As PropertyGridControl)
            mGrid = grid
        End Sub

        Public Sub AddRange(rows As IEnumerable(Of EditorRow))
            For Each row As EditorRow In rows
                Add(row)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorRow)
            MyBase.InsertItem(index, item)
            item.Grid = mGrid
            mGrid.FillRows()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraVerticalGrid.Rows
    Public Class RowProperties
        Private ReadOnly mRow As EditorRow
        Private mCaption As String
        Private mReadOnly As Boolean

        Friend Sub New(row As EditorRow)
            mRow = row
        End Sub

        Public Property FieldName As String
        Public Property RowEdit As RepositoryItem
        Public Property Value As Object
        Public Property Format As Object

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value
                mRow.Changed()
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return mReadOnly
            End Get
            Set(value As Boolean)
                mReadOnly = value
                mRow.Changed()
            End Set
        End Property
    End Class

    Public Class EditorRow
        Private mVisible As Boolean = True

        Public Sub New()
            Properties = New RowProperties(Me)
        End Sub

        Public Sub New(fieldName As String)
            Me.New()
            Properties.FieldName = fieldName
        End Sub

        Public Property Name As String
        ''' <summary>
        ''' Height, Appearance and the row properties' Format are only held in this stub and nothing
        ''' reads them, while DevExpress applies them to the row's height, its look and how its
        ''' value is displayed.
        ''' </summary>
        Public Property Height As Integer
        Public ReadOnly Property Properties As RowProperties
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Friend Property Grid As PropertyGridControl

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                Changed()
            End Set
        End Property

        Friend Sub Changed()
            Grid?.FillRows()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraVerticalGrid.Events
    Public Class CellValueChangedEventArgs
        Inherits EventArgs

        Public Sub New(row As EditorRow, value As Object)
            Me.Row = row
            Me.Value = value
        End Sub

        Public ReadOnly Property Row As EditorRow
        Public ReadOnly Property Value As Object
        Public ReadOnly Property RecordIndex As Integer
    End Class

    Public Class CustomDrawRowValueCellEventArgs
        Inherits EventArgs

        Public Sub New(row As EditorRow, cellText As String)
            Me.Row = row
            Me.CellText = cellText
        End Sub

        Public ReadOnly Property Row As EditorRow
        Public Property CellText As String
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public Property Handled As Boolean
    End Class
End Namespace
