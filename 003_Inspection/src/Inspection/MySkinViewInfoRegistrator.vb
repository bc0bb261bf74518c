' Registers a DevExpress tab view named "MyStyle" that inherits the skin view's behaviour but
' paints through customTabPageHeader.
Imports DevExpress.XtraTab.Registrator
Imports DevExpress.XtraTab
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraTab.Drawing

Namespace Inspection
''' <summary>
''' skin for the tab control
''' </summary>
''' <remarks></remarks>
Public Class MySkinViewInfoRegistrator
    Inherits SkinViewInfoRegistrator

    Public Sub New()
    End Sub

    Public Overrides ReadOnly Property ViewName() As String
        Get
            Return "MyStyle"
        End Get
    End Property

    ''' <summary>
    ''' Each tab control that uses this view gets its own painter instance.
    ''' </summary>
    Public Overrides Function CreatePainter(tabControl As IXtraTab) As BaseTabPainter
        Return New customTabPageHeader(tabControl)
    End Function
End Class
End Namespace
