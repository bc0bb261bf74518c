' Stand-in for Excel's Workbooks and Workbook (not Excel itself): each workbook is a ClosedXML
' workbook read from and saved to the real file.
Imports System.IO
Imports ClosedXML.Excel
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging

Namespace Microsoft.Office.Interop.Excel

    Public Class Workbooks
        Private mApplication As Application
        Private mList As New List(Of Workbook)
        Private mNewCount As Integer

        Friend Sub New(ByVal application As Application)
            mApplication = application
        End Sub

        ''' <summary>A new unsaved workbook holding the template's content, named after it.</summary>
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            mNewCount += 1
            ' Without a Template this stub fails while reading the file, whereas Excel's
            ' Workbooks.Add then opens a new blank workbook.
            Dim book = New XLWorkbook(New MemoryStream(File.ReadAllBytes(CStr(Template))))
            Return Track(New Workbook(mApplication, book, Path.GetFileNameWithoutExtension(CStr(Template)) & mNewCount.ToString()))
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            Dim book = New XLWorkbook(New MemoryStream(File.ReadAllBytes(Filename)))
            Dim result = Track(New Workbook(mApplication, book, Path.GetFullPath(Filename)))
            result.ReadOnly = (File.GetAttributes(Filename) And FileAttributes.ReadOnly) = FileAttributes.ReadOnly
            Return result
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Workbook
            Get
                ' Only a numeric index works here; Excel's Item also takes a workbook name, which
                ' CInt rejects.
                Return mList(CInt(Index) - 1)
            End Get
        End Property

        Private Function Track(ByVal book As Workbook) As Workbook
            mList.Add(book)
            book.Activate()
            Return book
        End Function

        Friend Sub Remove(ByVal book As Workbook)
            mList.Remove(book)
            If mApplication.mActiveWorkbook Is book Then mApplication.mActiveWorkbook = mList.LastOrDefault()
        End Sub
    End Class

    Public Class Workbook
        Private mApplication As Application
        Friend mBook As XLWorkbook
        Private mSheets As New Dictionary(Of IXLWorksheet, Worksheet)

        Friend Sub New(ByVal application As Application, ByVal book As XLWorkbook, ByVal fullName As String)
            mApplication = application
            mBook = book
            Me.FullName = fullName
        End Sub

        Public Property FullName As String
        Public Property [ReadOnly] As Boolean

        Friend ReadOnly Property Application As Application
            Get
                Return mApplication
            End Get
        End Property

        Public ReadOnly Property Worksheets As List(Of Worksheet)
            Get
                Return mBook.Worksheets.Select(Function(sheet) SheetOf(sheet)).ToList()
            End Get
        End Property

        ''' <summary>The sheet whose tab is active, else the first one.</summary>
        Public ReadOnly Property ActiveSheet As Object
            Get
                Return SheetOf(If(mBook.Worksheets.FirstOrDefault(Function(sheet) sheet.TabActive), mBook.Worksheet(1)))
            End Get
        End Property

        Friend Function SheetOf(ByVal sheet As IXLWorksheet) As Worksheet
            If Not mSheets.ContainsKey(sheet) Then mSheets(sheet) = New Worksheet(Me, sheet)
            Return mSheets(sheet)
        End Function

        Public Sub Activate()
            mApplication.mActiveWorkbook = Me
        End Sub

        ''' <summary>Nothing to refresh: the stand-in holds no external data sources.</summary>
        Public Sub RefreshAll()
        End Sub

        ''' <summary>
        ''' Saves as a workbook (.xlsx) by default, macro-enabled (.xlsm) for 52, a template (.xltx)
        ''' for 54; 17 (the binary .xlt template) is written as an .xltx template under the given name.
        ''' </summary>
        Public Sub SaveAs(Optional Filename As Object = Nothing, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                          Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing, Optional CreateBackup As Object = Nothing)
            ' Password, WriteResPassword, ReadOnlyRecommended and CreateBackup are ignored here,
            ' whereas Excel applies them to the saved file.
            Dim documentType = SpreadsheetDocumentType.Workbook
            Select Case If(FileFormat Is Nothing, 0, CInt(FileFormat))
                Case XlFileFormat.xlOpenXMLWorkbookMacroEnabled
                    documentType = SpreadsheetDocumentType.MacroEnabledWorkbook
                Case XlFileFormat.xlOpenXMLTemplate, XlFileFormat.xlTemplate
                    documentType = SpreadsheetDocumentType.Template
            End Select
            Dim stream As New MemoryStream()
            mBook.SaveAs(stream)
            Using document = SpreadsheetDocument.Open(stream, True)
                If document.DocumentType <> documentType Then document.ChangeDocumentType(documentType)
            End Using
            FullName = Path.GetFullPath(CStr(Filename))
            File.WriteAllBytes(FullName, stream.ToArray())
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
            ' SaveChanges is ignored and nothing is written, whereas Excel saves the workbook
            ' first when SaveChanges is True.
            mApplication.Workbooks.Remove(Me)
            mBook.Dispose()
        End Sub
    End Class

End Namespace
