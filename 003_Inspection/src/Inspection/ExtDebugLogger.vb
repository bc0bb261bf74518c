' Writes diagnostic messages to a Debug.log file in the folder returned by GetUserAppDataFolder,
' and can also show them in message boxes or a status text box. A single shared instance is built
' on first read of Instance. Its private constructor deletes the previous log, opens a new one and
' writes a header; if the file cannot be opened, mBLogToFile stays False and later messages skip
' the file. Every message method appends one line ending in " :::: " and the time, then flushes at
' once so the file is current if the process ends. Dispose closes the stream.
Imports System.IO
Imports System.Windows.Forms

Namespace Inspection
Class ExtDebugLogger
    'Variables
    Implements IDisposable

    ''' <summary>
    ''' Set on the first read of Instance and returned on every later read.
    ''' </summary>
    Private Shared loggerInstance As ExtDebugLogger = Nothing
    Public Shared ReadOnly Property Instance() As ExtDebugLogger
        Get
            If loggerInstance Is Nothing Then
                loggerInstance = New ExtDebugLogger()
            End If
            Return loggerInstance
        End Get
    End Property

    Private mLoggingStream As StreamWriter
    Private mLogFile As String
    ''' <summary>
    ''' Optional text box that messageToUser copies messages into; Nothing until
    ''' setStatusLabelHandle is called.
    ''' </summary>
    Private mStatusLabel As System.Windows.Forms.TextBox
    ''' <summary>
    ''' True only when mLoggingStream was opened; each write checks it first, so a failed open never
    ''' touches the stream.
    ''' </summary>
    Private mBLogToFile As Boolean

    Private Sub New()
        Try
            Dim appData As String = GetUserAppDataFolder()
            mLogFile = Path.Combine(appData, "Debug.log")

            'Remove last debug log file
            Try
                ' A failure to delete the old log becomes a plain Exception caught by the outer
                ' handler. That handler reports it, the stream is never opened and mBLogToFile
                ' keeps its default False.
                If File.Exists(mLogFile) Then File.Delete(mLogFile)
            Catch excpt As Exception
                Throw New Exception()
            End Try

            ' Check if folder exists
            If Not Directory.Exists(appData) Then
                ' Try to create folder
                Try
                    ' The folder is created before the stream is opened; failure at either step
                    ' turns file logging off rather than throwing.
                    Directory.CreateDirectory(appData)
                    Try
                        mLoggingStream = File.CreateText(mLogFile)
                        mBLogToFile = True
                    Catch err As Exception
                        mBLogToFile = False
                    End Try
                Catch err As Exception
                    mBLogToFile = False
                End Try
            Else
                Try
                    mLoggingStream = File.CreateText(mLogFile)
                    mBLogToFile = True
                Catch err As Exception
                    mBLogToFile = False
                End Try
            End If

            If mBLogToFile Then
                mLoggingStream.WriteLine("SolidWorks Inspection 2026 Addin")
                mLoggingStream.WriteLine("Version: " & My.Application.Info.Version.ToString)
                mLoggingStream.WriteLine("© 1995-2026, DrariVia Corporation.  All rights reserved.")
                mLoggingStream.WriteLine("******************************************************")
                mLoggingStream.WriteLine("File created :::: " & System.DateTime.Now.ToString("M/d/yy HH:mm"))
                mLoggingStream.WriteLine("******************************************************")
                mLoggingStream.Flush()
            End If

        Catch excpt As Exception
            ' mLogFile is Nothing if computing the path itself failed, and VB concatenation then
            ' shows an empty path.
            MsgBox("Could not write to log file: " & mLogFile &
                   vbLf & "Please see your system administrator.", MsgBoxStyle.Critical, "DrariVia Error")
            MsgBox(excpt.ToString, MsgBoxStyle.Critical, "DrariVia Exception")
        End Try
    End Sub

    ''' <summary>
    ''' Only the reference is stored; messageToUser later writes into this text box.
    ''' </summary>
    Public Sub setStatusLabelHandle(ByRef statusLabel As System.Windows.Forms.TextBox)
        mStatusLabel = statusLabel
    End Sub

    Public Sub messageToUser(ByVal message As String, ByVal fatal As Boolean)
        Try
            MsgBox(message, MsgBoxStyle.Critical, "SOLIDWORKS Inspection")

            If Not mStatusLabel Is Nothing Then
                mStatusLabel.Text = message
                ' Refreshing the parent makes the new text appear at once. If the text box has no
                ' parent, this throws and the catch shows the exception in a second box.
                mStatusLabel.Parent.Refresh()
            End If

            If mBLogToFile Then
                ' TimeValue(Now) keeps only the time of day, so entries carry no date; the date
                ' appears once, in the header.
                mLoggingStream.WriteLine(message & " :::: " & CStr(TimeValue(Now)))
                mLoggingStream.Flush()
            End If
        Catch err As Exception
            MsgBox(err.ToString, MsgBoxStyle.Critical, "SOLIDWORKS Inspection")
        End Try
    End Sub

    Public Sub messageToLog(ByVal message As String, ByVal fatal As Boolean)
        Try
            ' fatal only decides whether a plain message box is shown; the line is logged either
            ' way and any error is swallowed.
            If fatal Then MsgBox(message)
            If mBLogToFile Then
                mLoggingStream.WriteLine(message & " :::: " & CStr(TimeValue(Now)))
                mLoggingStream.Flush()
            End If
        Catch excpt As Exception
            'Nothing to do
        End Try
    End Sub

    ''' <summary>
    ''' The log text and the user text can differ, and the box appears only when messageToUser is
    ''' non-empty. A call with a single string argument resolves to this overload, because the other
    ''' one requires fatal.
    ''' </summary>
    Public Sub messageToLog(ByVal messageToLog As String, Optional ByVal messageToUser As String = Nothing)
        Try
            If Not String.IsNullOrEmpty(messageToUser) Then MsgBox(messageToUser, MsgBoxStyle.Critical, "SOLIDWORKS Inspection")
            If mBLogToFile Then
                mLoggingStream.WriteLine(messageToLog & " :::: " & CStr(TimeValue(Now)))
                mLoggingStream.Flush()
            End If
        Catch excpt As Exception
            'Nothing to do
        End Try
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' disposedValue makes repeated Dispose calls harmless; the stream is released only on the
        ' explicit path where disposing is True.
        If Not Me.disposedValue Then
            If disposing Then
                If mLoggingStream IsNot Nothing Then mLoggingStream.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class
End Namespace
