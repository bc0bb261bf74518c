' Tree view that, once its native window exists, sends the extended-style message setting the
' double-buffer flag, used as both mask and value, so the control repaints without flicker.
Imports System.Runtime.InteropServices

Namespace Inspection
Public Class ExtBufferedTreeView
    Inherits TreeView

    <DllImport("user32.dll", EntryPoint:="SendMessage")>
    Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wp As IntPtr, ByVal lp As IntPtr) As IntPtr
    End Function

    Private Const TVM_SETEXTENDEDSTYLE As Integer = &H1100 + 44
    Private Const TVM_GETEXTENDEDSTYLE As Integer = &H1100 + 45
    Private Const TVS_EX_DOUBLEBUFFER As Integer = &H4

    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        SendMessage(Handle, TVM_SETEXTENDEDSTYLE, TVS_EX_DOUBLEBUFFER, TVS_EX_DOUBLEBUFFER)
        MyBase.OnHandleCreated(e)
    End Sub
End Class
End Namespace
