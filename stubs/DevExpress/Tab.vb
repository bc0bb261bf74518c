' Stand-in for the commercial DevExpress suite, which no registry serves: the XtraTab types that
' part 003 uses, with the Registrator, Drawing and ViewInfo types its tab painter derives from.
' XtraTabControl is a TabControl; setting PaintStyleName creates the painter that the registered
' paint style of that name gives, and the painter draws each page header. Written from the callers.
Imports DevExpress.XtraTab.Drawing
Imports DevExpress.XtraTab.Registrator
Imports DevExpress.XtraTab.ViewInfo

Namespace DevExpress.XtraTab
    Public Interface IXtraTab
        ReadOnly Property ViewInfo As BaseTabControlViewInfo
    End Interface

    Public Class PageAppearance
        Public ReadOnly Property Header As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property HeaderActive As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property PageClient As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class XtraTabPage
        Inherits TabPage

        Public ReadOnly Property Appearance As New PageAppearance
        Public Property TooltipText As String
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements IXtraTab

        Private mPaintStyleName As String
        Private mPainter As BaseTabPainter
        Private ReadOnly mViewInfo As BaseTabControlViewInfo

        Public Event SelectedPageChanged As EventHandler

        Public Sub New()
            mViewInfo = New BaseTabControlViewInfo(Me)
        End Sub

        Public ReadOnly Property ViewInfo As BaseTabControlViewInfo Implements IXtraTab.ViewInfo
            Get
                Return mViewInfo
            End Get
        End Property

        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property AppearancePage As New PageAppearance

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        ''' <summary>Takes the painter of the registered paint style with this view name.</summary>
        Public Property PaintStyleName As String
            Get
                Return mPaintStyleName
            End Get
            Set(value As String)
                mPaintStyleName = value
                Dim registrator As BaseViewInfoRegistrator = PaintStyleCollection.DefaultPaintStyles.FirstOrDefault(Function(r) r.ViewName = value)
                mPainter = registrator?.CreatePainter(Me)
                DrawMode = If(mPainter Is Nothing, TabDrawMode.Normal, TabDrawMode.OwnerDrawFixed)
                If mPainter IsNot Nothing Then SizeMode = TabSizeMode.Fixed : ItemSize = New Size(150, 26)
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            MyBase.OnDrawItem(e)
            Dim page As XtraTabPage = TryCast(TabPages(e.Index), XtraTabPage)
            If mPainter Is Nothing OrElse page Is Nothing Then Return
            mPainter.DrawPage(New TabDrawArgs(e.Graphics, mViewInfo), New BaseTabPageViewInfo(page, e.Bounds))
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            ' The painter shades what lies under the mouse, so headers are drawn again.
            If mPainter IsNot Nothing Then Invalidate(New Rectangle(0, 0, Width, ItemSize.Height + 4))
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedPageChanged(Me, e)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab.ViewInfo
    Public Enum XtraTabHitTest
        None
        PageHeader
        PageClient
    End Enum

    Public Class BaseTabHitInfo
        Public Property HitTest As XtraTabHitTest
        Public Property Page As XtraTabPage
    End Class

    Public Class BaseTabRowViewInfo
    End Class

    Public Class BaseTabPageViewInfo
        Public Sub New(page As XtraTabPage, bounds As Rectangle)
            Me.Page = page
            Me.Bounds = bounds
        End Sub

        Public ReadOnly Property Page As XtraTabPage
        Public ReadOnly Property Bounds As Rectangle
    End Class

    ''' <summary>Answers where the tab control's headers are.</summary>
    Public Class BaseTabControlViewInfo
        Private ReadOnly mTabControl As XtraTabControl

        Public Sub New(tabControl As XtraTabControl)
            mTabControl = tabControl
        End Sub

        Public ReadOnly Property TabControl As IXtraTab
            Get
                Return mTabControl
            End Get
        End Property

        Public ReadOnly Property SelectedTabPageViewInfo As BaseTabPageViewInfo
            Get
                Dim index As Integer = mTabControl.SelectedIndex
                If index < 0 Then Return Nothing
                Return New BaseTabPageViewInfo(mTabControl.SelectedTabPage, mTabControl.GetTabRect(index))
            End Get
        End Property

        Public Function CalcHitInfo(pt As Point) As BaseTabHitInfo
            Dim info As New BaseTabHitInfo
            For i As Integer = 0 To mTabControl.TabCount - 1
                If mTabControl.GetTabRect(i).Contains(pt) Then
                    info.HitTest = XtraTabHitTest.PageHeader
                    info.Page = TryCast(mTabControl.TabPages(i), XtraTabPage)
                    Return info
                End If
            Next
            If mTabControl.DisplayRectangle.Contains(pt) Then
                info.HitTest = XtraTabHitTest.PageClient
                info.Page = mTabControl.SelectedTabPage
            End If
            Return info
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraTab.Drawing
    Public Class TabDrawArgs
        Public Sub New(graphics As Graphics, viewInfo As BaseTabControlViewInfo)
            Me.Graphics = graphics
            Me.ViewInfo = viewInfo
        End Sub

        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property ViewInfo As BaseTabControlViewInfo
    End Class

    ''' <summary>Draws the page headers of one tab control.</summary>
    Public Class BaseTabPainter
        Public Sub New(tabControl As IXtraTab)
            Me.TabControl = tabControl
        End Sub

        Public ReadOnly Property TabControl As IXtraTab

        Friend Sub DrawPage(e As TabDrawArgs, pInfo As BaseTabPageViewInfo)
            DrawHeaderPage(e, New BaseTabRowViewInfo(), pInfo)
        End Sub

        ''' <summary>Fills the header with its back colour and draws the page's text.</summary>
        Protected Overridable Sub DrawHeaderPage(e As TabDrawArgs, row As BaseTabRowViewInfo, pInfo As BaseTabPageViewInfo)
            Dim page As XtraTabPage = pInfo.Page
            Dim selected As Boolean = pInfo.Page Is CType(TabControl, XtraTabControl).SelectedTab
            Dim back As Color = If(page.Appearance.Header.BackColor.IsEmpty, If(selected, SystemColors.Window, SystemColors.Control), page.Appearance.Header.BackColor)
            Using brush As New SolidBrush(back)
                e.Graphics.FillRectangle(brush, pInfo.Bounds)
            End Using
            TextRenderer.DrawText(e.Graphics, page.Text, If(page.Appearance.Header.Font, page.Font), pInfo.Bounds, SystemColors.ControlText, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
        End Sub
    End Class

    Public Class SkinTabPainter
        Inherits BaseTabPainter

        Public Sub New(tabControl As IXtraTab)
            MyBase.New(tabControl)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTab.Registrator
    ''' <summary>A paint style: its name and the painter it makes for a tab control.</summary>
    Public Class BaseViewInfoRegistrator
        Public Overridable ReadOnly Property ViewName As String
            Get
                Return "Standard"
            End Get
        End Property

        Public Overridable Function CreatePainter(tabControl As IXtraTab) As BaseTabPainter
            Return New BaseTabPainter(tabControl)
        End Function
    End Class

    Public Class SkinViewInfoRegistrator
        Inherits BaseViewInfoRegistrator

        Public Overrides ReadOnly Property ViewName As String
            Get
                Return "Skin"
            End Get
        End Property

        Public Overrides Function CreatePainter(tabControl As IXtraTab) As BaseTabPainter
            Return New SkinTabPainter(tabControl)
        End Function
    End Class

    Public Class PaintStyleCollection
        Inherits List(Of BaseViewInfoRegistrator)

        Public Shared ReadOnly Property DefaultPaintStyles As New PaintStyleCollection
    End Class
End Namespace
