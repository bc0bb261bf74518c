Imports System.Runtime.InteropServices

''' <summary>
''' The template editor's start and the user32 calls that frm_xPathEditor makes to find, restore
''' and place Excel's window and its own.
''' </summary>
Module EditorModule

    <STAThread>
    Public Sub Main(args As String())
        ' Loads the Excel stand-in, whose class CreateObject("Excel.Application") finds by its ProgId.
        Dim excelApplication As Type = GetType(Microsoft.Office.Interop.Excel.Application)
        Application.EnableVisualStyles()
        Application.Run(New frm_xPathEditor(args))
    End Sub

    <StructLayout(LayoutKind.Sequential)>
    Public Structure WINDOWPLACEMENT
        Public length As Integer
        Public flags As Integer
        Public showCmd As Integer
        Public ptMinPosition As Point
        Public ptMaxPosition As Point
        Public rcNormalPosition As Rectangle
    End Structure

    Private Declare Auto Function FindWindowNative Lib "user32" Alias "FindWindow" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr

    ''' <summary>
    ''' Zero, as for a window that isn't there, where user32 can't be reached (not on Windows).
    ''' </summary>
    Public Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
        Try
            Return FindWindowNative(lpClassName, lpWindowName)
        Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException
            Return IntPtr.Zero
        End Try
    End Function

    Public Declare Auto Function SendMessage Lib "user32" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    Public Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As IntPtr) As Boolean
    Public Declare Function GetWindowPlacement Lib "user32" (ByVal hWnd As IntPtr, ByRef lpwndpl As WINDOWPLACEMENT) As Boolean
    Public Declare Function SetWindowPlacement Lib "user32" (ByVal hWnd As IntPtr, ByRef lpwndpl As WINDOWPLACEMENT) As Boolean
    Public Declare Function MoveWindow Lib "user32" (ByVal hWnd As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Boolean) As Boolean
    Public Declare Function SetWindowPos Lib "user32" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean

End Module

''' <summary>
''' A window handle as an owner for the file dialogs.
''' </summary>
Public Class WindowHandleWrapper
    Implements IWin32Window

    Private mHandle As IntPtr

    Public Sub New(ByVal handle As IntPtr)
        mHandle = handle
    End Sub

    Public ReadOnly Property Handle As IntPtr Implements IWin32Window.Handle
        Get
            Return mHandle
        End Get
    End Property

End Class
