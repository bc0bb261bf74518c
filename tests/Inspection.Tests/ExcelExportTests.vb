Imports ClosedXML.Excel
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging

''' <summary>
''' The exporter (part 001) started as its user starts it: an inspection XML, a tagged template, the
''' output workbook and the every-sheet flag in; the filled workbook read back with ClosedXML.
''' </summary>
<Collection("Windows")>
Public Class ExcelExportTests
    Implements IDisposable

    ''' <summary>
    ''' Template cells holding a path under this prefix are tags; the tests expect each to be
    ''' replaced by the matching value from data.xml, whose root declares the iex prefix.
    ''' </summary>
    Private Const Sheet As String = "iex:DRARIVIA/SAMPLE_SHEET/"
    ''' <summary>
    ''' Only attributes with selected='True' match, so balloon 99 never appears and the expected
    ''' lists run 1, 2, 3 in document order.
    ''' </summary>
    Private Const Attribute As String = Sheet & "CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own random folder, which
    ''' Dispose deletes with everything in it.
    ''' </summary>
    Private ReadOnly mFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly mXml As String = Path.Combine(mFolder, "data.xml")

    Public Sub New()
        Directory.CreateDirectory(mFolder)
        ' The second attribute's lower limit is written with a comma; the footer test expects it
        ' read back as 4.9 with a one-decimal format.
        File.WriteAllText(mXml,
            "<iex:DRARIVIA xmlns:iex='http://www.drarivia.com'><SAMPLE_SHEET><VENDOR CreatedBy='Ann Smith'/><JOB JobNumber='J-42'/><CAD><ATTRIBUTES>" &
            "<ATTRIBUTE selected='True' balloonNumber='1' value='10.25' type='0' dim_upper_limit='10.3' dim_lower_limit='10.200'/>" &
            "<ATTRIBUTE selected='True' balloonNumber='2' value='0.1 A B' type='1' dim_upper_limit='5' dim_lower_limit='4,9'/>" &
            "<ATTRIBUTE selected='False' balloonNumber='99' value='7' type='0' dim_upper_limit='7.5' dim_lower_limit='6.5'/>" &
            "<ATTRIBUTE selected='True' balloonNumber='3' value='SEE NOTE 4' type='1' dim_upper_limit='1.125' dim_lower_limit='1.000'/>" &
            "</ATTRIBUTES></CAD></SAMPLE_SHEET></iex:DRARIVIA>")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(mFolder, True)
    End Sub

    ''' <summary>Makes template.xltx with the sheets that build fills, runs the exporter's start on it.</summary>
    Private Function Export(ByVal build As Action(Of XLWorkbook), Optional outputName As String = "out.xlsx", Optional everySheet As String = "FALSE") As String
        Dim template = Path.Combine(mFolder, "template.xltx")
        Using book As New XLWorkbook()
            ' build adds the sheets and tag cells; the book is saved and disposed before the
            ' exporter reads the template file.
            build(book)
            book.SaveAs(template)
        End Using
        Dim output = Path.Combine(mFolder, outputName)
        ' The exporter runs inside Answer so that any message box it shows is closed and its text
        ' kept; asserting none makes an error message fail the test instead of leaving it waiting
        ' on a dialog.
        Dim texts = Answer(Sub() StartExporter(mXml, template, output, everySheet))
        Assert.Empty(texts)
        Return output
    End Function

    Private Shared Sub StartExporter(ByVal ParamArray args As String())
        ' The strings travel as one array element, so Invoke passes them to the entry point as its
        ' single String() parameter rather than as separate arguments.
        GetType(Inspection.ExtExcelHandler).Assembly.EntryPoint.Invoke(Nothing, {args})
    End Sub

    <Fact>
    Public Sub ExportFillsTheTemplateRowOncePerAttribute()
        Dim output = Export(Sub(book)
                                Dim report = book.AddWorksheet("Report")
                                report.Cell("A1").Value = Sheet & "JOB/@JobNumber"
                                ' Row 3 holds the attribute tags; with three selected attributes
                                ' it becomes rows 3 to 5, and the Total row below moves from 4 to
                                ' 6.
                                report.Cell("A3").Value = Attribute & "@balloonNumber"
                                report.Cell("B3").Value = Attribute & "@value"
                                ' A plain text cell in the tag row is expected to be copied into
                                ' the added rows; the test checks the last one, C5.
                                report.Cell("C3").Value = "pcs"
                                report.Cell("A4").Value = "Total"
                            End Sub)

        Using book As New XLWorkbook(output)
            Dim report = book.Worksheet("Report")
            Assert.Equal("J-42", report.Cell("A1").GetString())
            Assert.Equal({"1", "2", "3"}, {report.Cell("A3").GetString(), report.Cell("A4").GetString(), report.Cell("A5").GetString()})
            Assert.Equal({"10.25", "0.1 A B", "SEE NOTE 4"}, {report.Cell("B3").GetString(), report.Cell("B4").GetString(), report.Cell("B5").GetString()})
            Assert.Equal("pcs", report.Cell("C5").GetString())
            Assert.Equal("Total", report.Cell("A6").GetString())
        End Using
    End Sub

    <Fact>
    Public Sub FooterTrimsSpareRowsHorizontalListsRunAcrossFormatsFollowDecimals()
        Dim output = Export(Sub(book)
                                Dim report = book.AddWorksheet("Report")
                                ' _HZ tags run across a row: balloons 1, 2, 3 are expected in A1,
                                ' B1, C1.
                                report.Cell("A1").Value = Attribute & "@balloonNumber_HZ"
                                report.Cell("A2").Value = Attribute & "@dim_upper_limit_HZ"
                                ' This 0.00 format is expected to give way to each value's own
                                ' decimals: 10.3 gives 0.0, 5 gives 0, 1.125 gives 0.000.
                                report.Range("A2:E2").Style.NumberFormat.Format = "0.00"
                                report.Cell("A4").Value = Attribute & "@value"
                                ' Vertically, 10.200, 4,9 and 1.000 are expected to get 0.000, 0.0
                                ' and 0.000 in rows 4 to 6.
                                report.Cell("B4").Value = Attribute & "@dim_lower_limit"
                                report.Cell("B4").Style.NumberFormat.Format = "0.00"
                                ' This horizontal tag sits below the vertical block, so the two
                                ' rows added there push it from row 5 to row 7.
                                report.Cell("C5").Value = Attribute & "@balloonNumber_HZ"
                                report.Cell("A9").Value = "Footer"
                                ' The defined name marks the footer; row 9 plus the two added rows
                                ' would be row 11, but the test expects it at row 8.
                                book.DefinedNames.Add("IXFooterRow", report.Range("A9:B9"))
                            End Sub)

        Using book As New XLWorkbook(output)
            Dim report = book.Worksheet("Report")
            Assert.Equal({"1", "2", "3"}, {report.Cell("A1").GetString(), report.Cell("B1").GetString(), report.Cell("C1").GetString()})
            Assert.Equal({"0.0", "0", "0.000"}, {report.Cell("A2").Style.NumberFormat.Format, report.Cell("B2").Style.NumberFormat.Format, report.Cell("C2").Style.NumberFormat.Format})
            Assert.Equal({"0.000", "0.0", "0.000"}, {report.Cell("B4").Style.NumberFormat.Format, report.Cell("B5").Style.NumberFormat.Format, report.Cell("B6").Style.NumberFormat.Format})
            Assert.Equal(4.9, report.Cell("B5").GetDouble())
            ' Only the second attribute's value cell gets the special font; the third, also of
            ' type 1, keeps the default font.
            Assert.Equal("SOLIDWORKS GDT", report.Cell("A5").Style.Font.FontName)
            Assert.NotEqual("SOLIDWORKS GDT", report.Cell("A6").Style.Font.FontName)
            ' The _HZ list pushed down to row 7 writes that row alone, so the footer follows it.
            Assert.Equal({"1", "2", "3"}, {report.Cell("C7").GetString(), report.Cell("D7").GetString(), report.Cell("E7").GetString()})
            Assert.Equal("Footer", report.Cell("A8").GetString())
        End Using
    End Sub

    <Fact>
    Public Sub EverySheetIsFilledQueriesWithoutNodesSayNoResultsAndXlsmSavesMacroEnabled()
        ' The every-sheet flag is given as lowercase true and both sheets are expected to be
        ' filled; the .xlsm output name is expected to produce a macro-enabled package.
        Dim output = Export(Sub(book)
                                ' This path matches no node, so the cell is expected to read No
                                ' Results Found rather than be left empty.
                                book.AddWorksheet("First").Cell("A1").Value = Sheet & "NOTHING/@here"
                                book.AddWorksheet("Second").Cell("A1").Value = Sheet & "VENDOR/@CreatedBy"
                            End Sub, "out.xlsm", "true")

        ' The package type is read straight from the file with the Open XML SDK.
        Using document = SpreadsheetDocument.Open(output, False)
            Assert.Equal(SpreadsheetDocumentType.MacroEnabledWorkbook, document.DocumentType)
        End Using
        Using book As New XLWorkbook(output)
            Assert.Equal("No Results Found", book.Worksheet("First").Cell("A1").GetString())
            Assert.Equal("Ann Smith", book.Worksheet("Second").Cell("A1").GetString())
        End Using
    End Sub

    <Fact>
    Public Sub WrongArgumentCountAndMissingTemplateGiveTheirMessages()
        Dim missing = Path.Combine(mFolder, "missing.xltx")
        Dim texts = Answer(Sub()
                               ' Three arguments: the exporter is expected to stop with its
                               ' argument-count message.
                               StartExporter(mXml, missing, "out.xlsx")
                               ' Four arguments but no template file: the message is expected to
                               ' name the missing path and no output to be written.
                               StartExporter(mXml, missing, Path.Combine(mFolder, "out.xlsx"), "FALSE")
                           End Sub)

        Assert.Equal(2, texts.Count)
        Assert.Equal("Number of arguments not right!", texts(0))
        Assert.Contains(missing, texts(1))
        Assert.False(File.Exists(Path.Combine(mFolder, "out.xlsx")))
    End Sub

End Class
