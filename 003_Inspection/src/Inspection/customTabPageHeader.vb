' Custom DevExpress skin tab painter that draws each page header normally, then paints a 2-pixel
' strip along the header's top. For every page except the one named XtraTabPage2 it also draws a
' 30 by 24 drop-down button image. Each page's button rectangle is saved in the dictionary held in
' the tab control's Tag. While the cursor is over the button, the image's white pixels are drawn
' light gray.
Imports System.Drawing.Drawing2D

Namespace Inspection
Public Class customTabPageHeader
    Inherits DevExpress.XtraTab.Drawing.SkinTabPainter

    Public Sub New(ByVal tabControl As DevExpress.XtraTab.IXtraTab)
        MyBase.New(tabControl)
    End Sub

    ''' <summary>
    ''' Runs on every header paint, so the Tag dictionary holds the rectangle from the latest paint.
    ''' </summary>
    Protected Overrides Sub DrawHeaderPage(ByVal e As DevExpress.XtraTab.Drawing.TabDrawArgs, ByVal row As DevExpress.XtraTab.ViewInfo.BaseTabRowViewInfo, ByVal pInfo As DevExpress.XtraTab.ViewInfo.BaseTabPageViewInfo)
        MyBase.DrawHeaderPage(e, row, pInfo)

        Dim selectionBounds As Rectangle = pInfo.Bounds
        selectionBounds.Height = 2

        ' The BackColor2 fill covers the same strip, so the gray shows only where that colour is
        ' not opaque.
        e.Graphics.FillRectangle(Brushes.Gray, selectionBounds)
        Using headerBrush As New SolidBrush(pInfo.Page.Appearance.Header.BackColor2)
            e.Graphics.FillRectangle(headerBrush, selectionBounds)
        End Using

        Dim xtraPage As DevExpress.XtraTab.XtraTabPage = pInfo.Page
        If xtraPage.Name = "XtraTabPage2" Then
            'if this is the openSheetsTabpage, bail since we don't want a dropdown arrow for this case.
            Exit Sub
        End If
        Dim ctl As System.Windows.Forms.Control = CType(e.ViewInfo.TabControl, DevExpress.XtraTab.XtraTabControl)

        ' The control's Tag must already hold this dictionary. Each draw replaces only this
        ' page's button rectangle.
        Dim dict As Dictionary(Of DevExpress.XtraTab.XtraTabPage, Rectangle) = ctl.Tag
        Dim tpvi As DevExpress.XtraTab.ViewInfo.BaseTabPageViewInfo = e.ViewInfo.SelectedTabPageViewInfo
        ' The button sits 35 px in from the header's right edge and one pixel below the strip.
        ' Example: a header from x 100 to 220 at y 0 gives a strip ending at y 2 and a button at
        ' (185, 3), 30 by 24.
        Dim rect As New Rectangle(selectionBounds.Right - 35, selectionBounds.Bottom + 1, 30, 24)
        ' Dictionary.Add throws on an existing key, so the old entry is removed first.
        dict.Remove(xtraPage)
        dict.Add(xtraPage, rect)
        Dim myImage As Image = My.Resources.dropDown
        ' The screen cursor position is converted to the control's client coordinates before it is
        ' tested against rect.
        Dim pt As Point = ctl.PointToClient(Cursor.Position)

        If rect.Contains(pt) Then
            'mouse is over the button, so we add some shading
            Dim px As System.Drawing.Bitmap = New Bitmap(myImage)
            For x As Integer = 0 To px.Width - 1
                For y As Integer = 0 To px.Height - 1
                    Dim r As Byte = px.GetPixel(x, y).R
                    Dim g As Byte = px.GetPixel(x, y).G
                    Dim b As Byte = px.GetPixel(x, y).B

                    ' Only pure white pixels change; coloured and gray pixels keep their values.
                    If r = 255 And b = 255 And g = 255 Then
                        px.SetPixel(x, y, Color.LightGray)
                    End If
                Next
            Next

            Dim top As Integer = selectionBounds.Bottom - 3

            Dim left As Integer = selectionBounds.Right - 35
            Dim pt1 As Point = New Point(left, top)

            e.Graphics.DrawImage(px, rect)
            px.Dispose()
        Else
            Dim top As Integer = selectionBounds.Bottom - 3
            Dim left As Integer = selectionBounds.Right - 35
            Dim pt1 As Point = New Point(left, top)

            e.Graphics.DrawImage(myImage, rect)
        End If
        ' Releases the resource image once both branches have finished drawing with it.
        myImage.Dispose()
    End Sub

End Class
End Namespace
