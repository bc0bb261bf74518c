' Stand-in for the commercial DevExpress suite, which no registry serves: the XtraEditors types
' that part 003 uses, each on the nearest Windows Forms control. Written from the callers.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Enum ImageLocation
        [Default]
        TopCenter
        MiddleCenter
        MiddleLeft
        MiddleRight
        BottomCenter
    End Enum

    Public Enum SplitFixedPanel
        None
        Panel1
        Panel2
    End Enum

    ''' <summary>Holds the tooltips that editors show for their ToolTip text.</summary>
    Friend Module EditorToolTips
        Friend ReadOnly Tips As New ToolTip()
    End Module

    Public Class XtraForm
        Inherits Form

        ''' <summary>
        ''' LookAndFeel is only held here, and no skin or style set on it reaches the form;
        ''' DevExpress paints the form by it.
        ''' </summary>
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class

    Public Class SimpleButton
        Inherits Button

        Private mToolTip As String

        Public Sub New()
            TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        End Sub

        Public Property ToolTip As String
            Get
                Return mToolTip
            End Get
            Set(value As String)
                mToolTip = value
                EditorToolTips.Tips.SetToolTip(Me, value)
            End Set
        End Property

        ''' <summary>
        ''' StyleController and ImageLocation are stored and ignored here, and the image always sits
        ''' before the text; DevExpress places the image as ImageLocation says and takes appearance
        ''' from the controller.
        ''' </summary>
        Public Property StyleController As Object
        Public Property ImageLocation As ImageLocation
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class LabelControl
        Inherits Label

        Public Property StyleController As Object
        ''' <summary>
        ''' The label is never painted with this appearance here; DevExpress paints the label with
        ''' it.
        ''' </summary>
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class TextEdit
        Inherits TextBox
    End Class

    ''' <summary>A multi-line text box; its Properties.ReadOnly and font reach the box.</summary>
    Public Class MemoEdit
        Inherits TextEdit

        Private mToolTip As String

        Public Sub New()
            Multiline = True
            ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Properties = New RepositoryItemMemoEdit()
            Properties.OwnerEdit = Me
        End Sub

        Public ReadOnly Property Properties As RepositoryItemMemoEdit

        Public Property ToolTip As String
            Get
                Return mToolTip
            End Get
            Set(value As String)
                mToolTip = value
                EditorToolTips.Tips.SetToolTip(Me, value)
            End Set
        End Property

        ''' <summary>
        ''' EditValue here is always the box's text, so a Nothing written reads back as an empty
        ''' string; DevExpress keeps the value object as it was set.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property
    End Class

    ''' <summary>A SplitContainer; SplitterPosition is the size of the fixed panel.</summary>
    Public Class SplitContainerControl
        Inherits SplitContainer

        Private mFixedPanel As SplitFixedPanel = SplitFixedPanel.Panel1
        Private mSplitterPosition As Integer = -1

        Public Shadows Property FixedPanel As SplitFixedPanel
            Get
                Return mFixedPanel
            End Get
            Set(value As SplitFixedPanel)
                mFixedPanel = value
                MyBase.FixedPanel = CType(value, System.Windows.Forms.FixedPanel)
                ApplySplitterPosition()
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return mSplitterPosition
            End Get
            Set(value As Integer)
                mSplitterPosition = value
                ApplySplitterPosition()
            End Set
        End Property

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            ApplySplitterPosition()
        End Sub

        Private Sub ApplySplitterPosition()
            If mSplitterPosition < 0 OrElse Width <= 0 Then Return
            Dim distance As Integer = If(mFixedPanel = SplitFixedPanel.Panel2, Width - SplitterWidth - mSplitterPosition, mSplitterPosition)
            If distance > Panel1MinSize AndAlso distance < Width - Panel2MinSize Then SplitterDistance = distance
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Ellipsis = -5
        Combo = -3
        Glyph = 0
    End Enum

    Public Class EditorButton
        Public Sub New()
        End Sub

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public Property Kind As ButtonPredefines
    End Class

    Public Class EditorButtonCollection
        Inherits List(Of EditorButton)
    End Class

    Public Class ComboBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of Object)

        Public Sub AddRange(items As IEnumerable)
            For Each item As Object In items
                Add(item)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>
    ''' The settings of an in-cell editor. The grids in this stand-in read them when they make a
    ''' cell (check box, combo box or text), and raise KeyPress and Popup through them.
    ''' </summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private mReadOnly As Boolean

        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public Property ContextMenuStrip As ContextMenuStrip
        Public Property ValidateOnEnterKey As Boolean
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Friend Property OwnerEdit As TextBoxBase

        Public Property [ReadOnly] As Boolean
            Get
                Return mReadOnly
            End Get
            Set(value As Boolean)
                mReadOnly = value
                If OwnerEdit IsNot Nothing Then OwnerEdit.ReadOnly = value
            End Set
        End Property

        Public Event KeyPress As KeyPressEventHandler

        Friend Sub RaiseKeyPress(sender As Object, e As KeyPressEventArgs)
            RaiseEvent KeyPress(sender, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ' The appearance font reaches the box only here, so a font set after EndInit is not
            ' shown; DevExpress applies appearance changes at once.
            If OwnerEdit IsNot Nothing AndAlso Appearance.Font IsNot Nothing Then OwnerEdit.Font = Appearance.Font
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItem

        Public ReadOnly Property Items As New DevExpress.XtraEditors.Controls.ComboBoxItemCollection
        ''' <summary>
        ''' TextEditStyle is an Integer here and nothing reads it; DevExpress takes a TextEditStyles
        ''' value that decides whether the combo box text can be typed.
        ''' </summary>
        Public Property TextEditStyle As Integer
    End Class

    ''' <summary>
    ''' A memo edited in a pop-up form: the grid opens a MemoExPopupForm for a cell of its
    ''' column, raises Popup with this item as the IPopupControl, and writes the text back on OK.
    ''' </summary>
    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemMemoEdit
        Implements DevExpress.Utils.Win.IPopupControl

        Public ReadOnly Property Buttons As New DevExpress.XtraEditors.Controls.EditorButtonCollection
        Public Property ShowIcon As Boolean = True

        Public Event Popup As EventHandler

        Public ReadOnly Property PopupWindow As Control Implements DevExpress.Utils.Win.IPopupControl.PopupWindow

        ''' <summary>Opens the pop-up for a cell's text; returns the edited text, or Nothing when cancelled.</summary>
        Friend Function EditInPopup(owner As IWin32Window, text As String) As String
            Using form As New DevExpress.XtraEditors.Popup.MemoExPopupForm(text)
                _PopupWindow = form
                RaiseEvent Popup(Me, EventArgs.Empty)
                Dim result As DialogResult = form.ShowDialog(owner)
                _PopupWindow = Nothing
                Return If(result = DialogResult.OK, form.Memo.Text, Nothing)
            End Using
        End Function
    End Class

    Public Class RepositoryItemCollection
        Inherits List(Of RepositoryItem)
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Popup
    ''' <summary>The pop-up of a memo cell: OK and Cancel buttons, then the memo as its third control.</summary>
    Public Class MemoExPopupForm
        Inherits Form

        Public Sub New(text As String)
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(320, 200)
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Bounds = New Rectangle(160, 172, 75, 24), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
            Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Bounds = New Rectangle(240, 172, 75, 24), .Anchor = AnchorStyles.Bottom Or AnchorStyles.Right}
            Memo = New MemoEdit With {.Bounds = New Rectangle(0, 0, 320, 168), .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right, .Text = text}
            Controls.Add(ok)
            Controls.Add(cancel)
            Controls.Add(Memo)
            AcceptButton = ok
            CancelButton = cancel
        End Sub

        Public ReadOnly Property Memo As MemoEdit
    End Class
End Namespace
