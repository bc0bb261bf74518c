' Stand-in for the commercial DevExpress suite, which no registry serves: the Utils, Data,
' LookAndFeel and XtraBars types that part 003 uses, on plain Windows Forms. Written from the
' callers; appearance, skin and look-and-feel members only hold their values.
Imports System.ComponentModel

Namespace DevExpress.Utils
    ''' <summary>
    ''' Imitates DevExpress Utils, Data, LookAndFeel and XtraBars types on Windows Forms.
    ''' ToolTipController answers mouse moves through a standard ToolTip, and DockPanel paints a
    ''' caption strip. The other classes only hold their values, so skins, look-and-feel settings,
    ''' alerts and docking have no visible effect here, unlike in the real suite.
    ''' </summary>
    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Enum Locations
        [Default]
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum ToolTipIconType
        None
        Application
        Asterisk
        [Error]
        Exclamation
        Hand
        Information
        Question
        Warning
    End Enum

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    ''' <summary>Colours and font of a painted element; the stand-in controls copy them onto their cells.</summary>
    Public Class AppearanceObject
        Public Property BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property Font As Font
        Public ReadOnly Property Options As New AppearanceOptions

        Public Function GetStringFormat() As StringFormat
            Return New StringFormat(StringFormat.GenericDefault)
        End Function
    End Class

    ''' <summary>The text a tooltip controller shows for an object under the mouse.</summary>
    Public Class ToolTipControlInfo
        Public Sub New(obj As Object, text As String)
            Me.Object = obj
            Me.Text = text
        End Sub

        Public Sub New(obj As Object, text As String, iconType As ToolTipIconType)
            Me.New(obj, text)
            Me.IconType = iconType
        End Sub

        Public Property [Object] As Object
        Public Property Text As String
        Public Property IconType As ToolTipIconType
    End Class

    Public Class ToolTipControllerGetActiveObjectInfoEventArgs
        Inherits EventArgs

        Public Sub New(selectedControl As Control, controlMousePosition As Point)
            Me.SelectedControl = selectedControl
            Me.ControlMousePosition = controlMousePosition
        End Sub

        Public Property Info As ToolTipControlInfo
        Public ReadOnly Property SelectedControl As Control
        Public ReadOnly Property ControlMousePosition As Point
    End Class

    ''' <summary>
    ''' Asks its GetActiveObjectInfo handlers what to show for the point under the mouse on each
    ''' control it serves, and shows that text in a Windows Forms tooltip.
    ''' </summary>
    Public Class ToolTipController
        Inherits Component

        Private ReadOnly mToolTip As New ToolTip()
        Private mLastObject As Object

        Public Event GetActiveObjectInfo(sender As Object, e As ToolTipControllerGetActiveObjectInfoEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>Called by the controls whose ToolTipController property is set to this one.</summary>
        Public Sub Attach(ctl As Control)
            ' Controls are hooked only through this call. The tip is plain ToolTip text and
            ' IconType is ignored, where the real controller draws the chosen icon. The text is
            ' replaced only when the reported object changes.
            AddHandler ctl.MouseMove, AddressOf OnControlMouseMove
        End Sub

        Private Sub OnControlMouseMove(sender As Object, e As MouseEventArgs)
            Dim ctl As Control = CType(sender, Control)
            Dim args As New ToolTipControllerGetActiveObjectInfoEventArgs(ctl, e.Location)
            RaiseEvent GetActiveObjectInfo(Me, args)
            If args.Info Is Nothing OrElse String.IsNullOrEmpty(args.Info.Text) Then
                mLastObject = Nothing
                mToolTip.SetToolTip(ctl, Nothing)
            ElseIf Not Object.Equals(args.Info.Object, mLastObject) Then
                mLastObject = args.Info.Object
                mToolTip.SetToolTip(ctl, args.Info.Text)
            End If
        End Sub
    End Class

    ''' <summary>A list of images (holds them only).</summary>
    Public Class ImageCollection
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ImageSize As Size = New Size(16, 16)
        Public ReadOnly Property Images As New List(Of Image)
    End Class
End Namespace

Namespace DevExpress.Utils.Win
    Public Interface IPopupControl
        ReadOnly Property PopupWindow As Control
    End Interface
End Namespace

Namespace DevExpress.Data
    Public Enum UnboundColumnType
        Bound
        [Integer]
        [Decimal]
        [DateTime]
        [String]
        [Boolean]
        [Object]
    End Enum

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
    End Class
End Namespace

Namespace DevExpress.LookAndFeel
    ''' <summary>Look-and-feel settings; they only hold their values.</summary>
    Public Class UserLookAndFeel
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property SkinName As String
        Public Property UseWindowsXPTheme As Boolean
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
    End Class
End Namespace

Namespace DevExpress.XtraBars
    ''' <summary>Bar and docking styles; holds its values.</summary>
    Public Class BarAndDockingController
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
    End Class
End Namespace

Namespace DevExpress.XtraBars.Alerter
    ''' <summary>Pop-up alerts; nothing shows one here, it only exists.</summary>
    Public Class AlertControl
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking
    Public Enum DockingStyle
        Float
        Top
        Bottom
        Left
        Right
        Fill
    End Enum

    ''' <summary>Owns the dock panels of a form or user control; it holds its values.</summary>
    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' Panels are not docked, floated or restored from these values here. The real manager
        ''' arranges its panels itself.
        ''' </summary>
        Public Property Form As ContainerControl
        Public Property Controller As DevExpress.XtraBars.BarAndDockingController
        Public ReadOnly Property RootPanels As New List(Of DockPanel)
        Public Property TopZIndexControls As String()

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel with its caption drawn along the top, holding one ControlContainer.</summary>
    Public Class DockPanel
        Inherits Panel

        ''' <summary>
        ''' Only a caption strip is drawn. Unlike the real panel, there are no caption buttons and
        ''' no floating or auto-hide.
        ''' </summary>
        Private Const CaptionHeight As Integer = 18

        Public Sub New()
            Padding = New Padding(0, CaptionHeight, 0, 0)
            ResizeRedraw = True
        End Sub

        Public Property ID As Guid
        Public Property FloatVertical As Boolean
        Public Property OriginalSize As Size
        Public Property SavedDock As DockingStyle
        Public Property DockManagerOwner As DockManager

        Private mControlContainer As ControlContainer
        Public Property ControlContainer As ControlContainer
            Get
                Return mControlContainer
            End Get
            Set(value As ControlContainer)
                mControlContainer = value
                If value IsNot Nothing AndAlso Not Controls.Contains(value) Then
                    value.Dock = System.Windows.Forms.DockStyle.Fill
                    Controls.Add(value)
                End If
            End Set
        End Property

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim caption As New Rectangle(0, 0, Width, CaptionHeight)
            e.Graphics.FillRectangle(SystemBrushes.ActiveCaption, caption)
            TextRenderer.DrawText(e.Graphics, Text, Font, caption, SystemColors.ActiveCaptionText, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End Sub
    End Class

    Public Class ControlContainer
        Inherits Panel
    End Class
End Namespace
