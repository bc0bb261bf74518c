' Fills an Excel template with values picked from an XML document through COM interop, then saves
' the workbook and shows Excel to the user. The constructor starts Excel. createSpreadsheet opens
' the template as a new workbook and switches the thread culture to en-US. It then runs
' PopulateCells on the active sheet, or on each worksheet when multisheet is set. PopulateCells
' finds every marker cell and passes it to replaceContents, which uses the cell's text as an XPath
' query and writes the matches downward, or across for ids ending in "_HZ", inserting copied rows
' when needed. Spare rows above a named footer row are then deleted, number formats follow each
' value's decimal places, and Dispose releases the COM references kept in fields.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace Inspection2020
Public Class ExtExcelHandler
    Implements IDisposable

    ''' <summary>
    ''' Set only through SetProgressHandle, so that call must come before UpdateProgressBar, which
    ''' reads this field without a check.
    ''' </summary>
    Private mProgressBar As ProgressBar
    Private myXL As Excel.Application
    ''' <summary>
    ''' result, firstResult, book, nextRange and xlWorkbooks are shared between the fill methods and
    ''' Dispose, which releases whatever each one last held.
    ''' </summary>
    Private result As Excel.Range = Nothing
    Private firstResult As Excel.Range = Nothing
    Private book As Excel.Workbook = Nothing
    Private xlWorkbooks As Excel.Workbooks = Nothing
    Private nextRange As Excel.Range = Nothing
    ''' <summary>
    ''' Rows that have already been expanded with copies on the current sheet. PopulateCells clears
    ''' it for each sheet, so a second marker on the same row does not insert the copies again.
    ''' </summary>
    Private rowsProcessed As List(Of Integer)
    Private disposedValue As Boolean = False

    Public Sub New()
        Try
            ' Tries the version-independent ProgID first, then specific versions from newest to
            ' oldest. If the last fallback also throws, the exception leaves the constructor.
            myXL = CreateObject("EXCEL.APPLICATION")
        Catch ex As Exception
            Try
                myXL = CreateObject("EXCEL.APPLICATION.16")
            Catch ex2 As Exception
                Try
                    myXL = CreateObject("EXCEL.APPLICATION.15")
                Catch ex4 As Exception
                    Try
                        myXL = CreateObject("EXCEL.APPLICATION.14")
                    Catch ex5 As Exception
                        Try
                            myXL = CreateObject("EXCEL.APPLICATION.12")
                        Catch ex6 As Exception
                            myXL = CreateObject("EXCEL.APPLICATION.11")
                        End Try
                    End Try
                End Try
            End Try
        End Try

        If myXL Is Nothing Then
            MsgBox(AppStrings.msgExcelNoStart, MsgBoxStyle.Critical, AppStrings.msgError)
        Else
            rowsProcessed = New List(Of Integer)
        End If
    End Sub

    Public Sub UpdateProgressBar(ByVal increment As Short)
        ' Wraps the bar instead of letting it stop at the end. With Maximum 100 and Value 95, the
        ' value drops to 10 before the increment is added.
        If mProgressBar.Value > (mProgressBar.Maximum - 10) Then
            mProgressBar.Value = 10
        End If
        mProgressBar.Increment(increment)
        mProgressBar.Refresh()
    End Sub

    Public Sub SetProgressHandle(ByRef ProgressBarHandle As ProgressBar)
        mProgressBar = ProgressBarHandle
    End Sub

    ''' <summary>
    ''' Returns the previous culture so resetCultureInfo can restore it in createSpreadsheet's
    ''' Finally block. While the fill runs, NumberDecimalSeparator is "." and GetPrecision counts
    ''' digits after that character.
    ''' </summary>
    Private Function setCultureInfoToEnglish() As Globalization.CultureInfo
        Dim oldCultureInfo As Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Return oldCultureInfo
    End Function

    ''' <summary>
    ''' ByRef clears the caller's variable, so a second call does nothing.
    ''' </summary>
    Private Sub resetCultureInfo(ByRef oldCI As Globalization.CultureInfo)
        If oldCI IsNot Nothing Then
            System.Threading.Thread.CurrentThread.CurrentCulture = oldCI
            oldCI = Nothing
        End If
    End Sub

    ''' <summary>
    ''' If the template is missing, a message is shown and the method returns before Excel is
    ''' touched. Any later exception is shown in a message box, and the Finally block still restores
    ''' the culture and releases the sheet.
    ''' </summary>
    Public Sub createSpreadsheet(ByRef xmlFilename As String, ByVal templatePath As String, ByVal multisheet As Boolean, ByVal excelFileName As String)
        Dim oldCultureInfo As Globalization.CultureInfo = Nothing
        Dim currentSheet As Excel.Worksheet = Nothing
        firstResult = Nothing
        book = Nothing
        xlWorkbooks = Nothing
        Try
            If (Not System.IO.File.Exists(templatePath)) Then
                MsgBox(String.Format(AppStrings.msgMissingTemplate, templatePath), MsgBoxStyle.Critical, AppStrings.msgError)
                Exit Sub
            End If

            Dim xmldoc As System.Xml.XmlDocument = Nothing
            xmldoc = New Xml.XmlDocument
            xmldoc.Load(xmlFilename)

            ' The culture is switched only after the XML loads. If loading fails, oldCultureInfo
            ' is still Nothing, and resetCultureInfo then leaves the culture unchanged.
            oldCultureInfo = setCultureInfoToEnglish()

            myXL.ScreenUpdating = False
            ' With alerts off, the SaveAs below replaces an existing file of the same name without
            ' asking.
            myXL.DisplayAlerts = False
            Try
                ' Adding a workbook with a template path creates a new, unsaved copy based on that
                ' file. The fallback keeps the Workbooks collection in a field so that Dispose can
                ' release it.
                book = myXL.Workbooks.Add(templatePath)
            Catch ex As Exception
                xlWorkbooks = myXL.Workbooks
                book = xlWorkbooks.Add(templatePath)
            End Try

            Dim sheetVisibilityChanged As Boolean = False
            If multisheet Then
                ' Each hidden sheet is shown while it is filled, because PopulateCells activates
                ' the sheet and its cells, which Excel refuses on hidden sheets. The sheet is
                ' hidden again afterwards.
                For Each currentSheet In book.Worksheets
                    If SetSheetVisibility(currentSheet, True) Then
                        sheetVisibilityChanged = True
                    End If

                    PopulateCells(xmldoc, currentSheet)

                    If sheetVisibilityChanged Then
                        SetSheetVisibility(currentSheet, False)
                        sheetVisibilityChanged = False
                    End If
                Next
            Else
                currentSheet = book.ActiveSheet
                If SetSheetVisibility(currentSheet, True) Then
                    sheetVisibilityChanged = True
                End If

                PopulateCells(xmldoc, currentSheet)

                If sheetVisibilityChanged Then
                    SetSheetVisibility(currentSheet, False)
                    sheetVisibilityChanged = False
                End If
            End If

            ' currentSheet is now the last worksheet enumerated, or the active sheet when
            ' multisheet is off. It is shown briefly so A1 can be selected, then hidden again if
            ' it was hidden.
            If SetSheetVisibility(currentSheet, True) Then
                sheetVisibilityChanged = True
            End If

            currentSheet.Cells(1, 1).select()

            If sheetVisibilityChanged Then
                SetSheetVisibility(currentSheet, False)
                sheetVisibilityChanged = False
            End If
            ' Refreshes the workbook's data connections and pivot tables after the new values are
            ' written.
            book.RefreshAll()

            ' Only an .xlsm name is saved in the macro-enabled format. Every other name, or a name
            ' with no extension, uses the default format of SaveAs.
            Dim ext As String = System.IO.Path.GetExtension(excelFileName)
            If Not String.IsNullOrEmpty(ext) Then
                If (String.Equals(ext.ToLower, ".xlsm")) Then
                    book.SaveAs(excelFileName, Excel.XlFileFormat.xlOpenXMLWorkbookMacroEnabled)
                Else
                    book.SaveAs(excelFileName)
                End If
            Else
                book.SaveAs(excelFileName)
            End If

            myXL.Application.Visible = True

            myXL.ScreenUpdating = True
            myXL.DisplayAlerts = True
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            resetCultureInfo(oldCultureInfo)
            ' Only the sheet reference is released here. The workbook stays open in the now
            ' visible Excel, and its reference is released by Dispose.
            ReleaseComObject(currentSheet)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when it showed a hidden sheet, and also every time it hides a sheet. Callers
    ''' use this to decide whether to hide the sheet again. No return type is declared, so the
    ''' Boolean comes back as Object.
    ''' </summary>
    Private Function SetSheetVisibility(ByRef sheet As Excel.Worksheet, Visible As Boolean)
        If (Visible) Then
            If sheet.Visible = False Then
                sheet.Visible = True
                Return True
            End If
        Else
            sheet.Visible = False
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Goto switches the active sheet. A name counts only if it points into the requested sheet.
    ''' A name that cannot be reached is skipped; any other error gives Nothing, which means no
    ''' footer and no trimming.
    ''' </summary>
    Private Function GetIXFooterRow(ByRef sheet As Excel.Worksheet) As Excel.Range
        Dim footerRow As Excel.Range = Nothing
        Try
            If sheet IsNot Nothing Then
                Dim sheetName As String = sheet.Name
                ' The names are read through the application, so they come from the active
                ' workbook. Contains on the next lines also matches names with a sheet prefix.
                Dim names As Excel.Names = myXL.Names
                For Each fname As Excel.Name In names
                    Dim theName As String = fname.Name
                    If theName.Contains("IXFooterRow") Then
                        Try
                            myXL.Application.Goto(theName, False)
                            Dim w As Excel.Window = myXL.Application.ActiveWindow
                            If CType(myXL.ActiveSheet, Excel.Worksheet).Equals(sheet) Then
                                ' RangeSelection is the range that Goto just selected, so it is
                                ' the footer range on this sheet.
                                footerRow = w.RangeSelection
                                Exit For
                            End If
                        Catch exName As Exception
                            'skip this name
                        End Try
                    End If
                Next
            End If
        Catch ex As Exception
            'do nothing
        End Try

        Return footerRow
    End Function

    ''' <summary>
    ''' Processes markers in search order and keeps lastRow as the lowest row written so far, so the
    ''' unused template rows above the footer can be deleted at the end.
    ''' </summary>
    Private Sub PopulateCells(ByRef xmldoc As System.Xml.XmlDocument, ByRef sheet As Excel.Worksheet)
        Dim firstResultAddress As String = ""
        rowsProcessed.Clear()
        Dim lastRow As Integer = 0
        Dim footerRow As Excel.Range = GetIXFooterRow(sheet)
        ' -1 means the sheet has no footer row. replaceContents shifts this value only when it is
        ' not negative, and the final deletion is skipped when it stays -1.
        Dim footerRowNumber As Integer = -1
        If footerRow IsNot Nothing Then
            footerRowNumber = footerRow.Row
        End If

        'search for cells containing the text 'iex:drarivia'
        sheet.Activate()
        result = Nothing
        firstResult = Nothing
        Dim isfirstFound As Boolean = False
        ' Cells covers the whole sheet, so these are row 1 and column 1, and firstCell is A1. Find
        ' with no After argument starts after the top-left cell and reaches A1 last, so A1 is
        ' tested on its own first.
        Dim firstCellColumnNr As Integer = sheet.Cells.Column
        Dim firstCellRowNr As Integer = sheet.Cells.Row
        Dim firstCell As Excel.Range = sheet.Cells(firstCellRowNr, firstCellColumnNr)
        firstCell.Activate()
        Dim firstCellValue As String = firstCell.Value2
        If firstCellValue IsNot Nothing AndAlso firstCellValue.StartsWith("iex:DRARIVIA") Then
            result = firstCell
        Else
            result = sheet.Cells.Find("iex:DRARIVIA", , , , , Excel.XlSearchDirection.xlNext)
            isfirstFound = True
        End If

        If result IsNot Nothing Then
            firstResultAddress = result.Address()

            Dim repeat As Boolean = True

            ' replaceContents overwrites each marker cell, so FindNext returns Nothing once no
            ' markers remain. The address check also stops the loop if the search wraps back to
            ' the first hit.
            While ((result IsNot Nothing) And repeat)
                If (firstResult Is Nothing) Then
                    firstResult = result
                Else
                    If result.Address() = firstResultAddress Then
                        repeat = False
                    End If
                End If

                If repeat Then
                    'replace contents
                    replaceContents(xmldoc, result, sheet, lastRow, footerRowNumber)

                    ' When the first hit was A1, the next search is a fresh Find. From then on,
                    ' FindNext continues from the last hit.
                    If isfirstFound Then
                        result = sheet.Cells.FindNext(result)
                    Else
                        result = sheet.Cells.Find("iex:DRARIVIA", , , , , Excel.XlSearchDirection.xlNext)
                        isfirstFound = True
                    End If
                End If
            End While
            'delete extra rows if needed
            If firstResult IsNot Nothing AndAlso lastRow > 0 Then
                If (footerRowNumber - 1) > lastRow Then
                    result = sheet.Range("$" & (footerRowNumber - 1).ToString & ":" & "$" & (lastRow + 1).ToString)
                    result.Delete(Excel.XlDeleteShiftDirection.xlShiftUp)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' id is the cell text used as an XPath query, and an "_HZ" suffix sends the output across the
    ''' row. lastRow and footerRowNumber are ByRef so that PopulateCells sees the rows this call
    ''' adds or writes.
    ''' </summary>
    Private Sub replaceContents(ByRef xmldoc As System.Xml.XmlDocument, ByRef range As Excel.Range, ByRef sheet As Excel.Worksheet, ByRef lastRow As Integer, ByRef footerRowNumber As Integer)
        Dim firstCellRange As Excel.Range = Nothing
        Dim lastCellRange As Excel.Range = Nothing
        Dim newValues(,) As Object = Nothing
        nextRange = Nothing

        'get query
        Dim xmlns As New Xml.XmlNamespaceManager(xmldoc.NameTable)
        ' Binds the "iex" prefix so that queries written in the cells can use it. An invalid query
        ' makes SelectNodes throw, and that exception reaches the Catch block in
        ' createSpreadsheet.
        xmlns.AddNamespace("iex", "http://www.drarivia.com")

        Dim id As String = range.Value(Type.Missing)
        Dim sid As String
        If id.EndsWith("_HZ") Then
            sid = id.Replace("_HZ", "")
        Else
            sid = id
        End If
        Dim nodelist As Xml.XmlNodeList = xmldoc.SelectNodes(sid, xmlns)

        'insert needed lines and put values inside
        If nodelist.Count > 0 Then
            Dim firstCellColumnNr As Integer = range.Column
            Dim firstCellRowNr As Integer = range.Row
            ' A vertical result fills one row per node. For example, 4 nodes from row 5 fill rows
            ' 5 to 8, while a horizontal result stays on row 5.
            Dim lastCellRowNr As Integer = If(id.EndsWith("_HZ"), firstCellRowNr, firstCellRowNr + nodelist.Count - 1)
            'ignore this process if result is horizontal
            If nodelist.Count > 1 AndAlso Not (id.EndsWith("_HZ")) Then
                Dim extramts = nodelist.Count - 1
                'create first row tossed down
                Dim firstRowCopyRange As Excel.Range = sheet.Range("$" & firstCellRowNr.ToString & ":" & "$" & firstCellRowNr.ToString).EntireRow
                'select row under first
                Dim firstRowPasteRange As Excel.Range = sheet.Range("$" & (firstCellRowNr + 1).ToString & ":" & "$" & (firstCellRowNr + 1).ToString).EntireRow
                'insert copies of row1 repeatedly under row1
                If Not rowsProcessed.Contains(firstCellRowNr) Then
                    For i = 0 To extramts - 1
                        firstRowPasteRange.Insert(Excel.XlInsertShiftDirection.xlShiftDown, Excel.XlInsertFormatOrigin.xlFormatFromLeftOrAbove)
                        ' After the insert, the earlier reference points to the shifted row, so
                        ' the row directly under the marker row is fetched again before the copy.
                        firstRowPasteRange = sheet.Range("$" & (firstCellRowNr + 1).ToString & ":" & "$" & (firstCellRowNr + 1).ToString).EntireRow
                        firstRowCopyRange.Copy(firstRowPasteRange)
                    Next
                    rowsProcessed.Add(firstCellRowNr)
                    ' The footer moves down by the number of rows inserted. For example, a footer
                    ' at 20 with 3 extra rows moves to 23.
                    If footerRowNumber >= 0 Then
                        If extramts >= 1 Then
                            footerRowNumber += extramts
                        End If
                    End If
                End If
            End If
            If lastRow < lastCellRowNr Then
                lastRow = lastCellRowNr
            End If
            firstCellRange = sheet.Cells(firstCellRowNr, firstCellColumnNr)
            If id.EndsWith("_HZ") Then
                lastCellRange = sheet.Cells(firstCellRowNr, firstCellColumnNr + (nodelist.Count - 1))
            Else
                lastCellRange = sheet.Cells(lastCellRowNr, firstCellColumnNr)
            End If
            'the array size here corresponds to how many rows or columns you are populating
            ReDim newValues(nodelist.Count - 1, 0)
            If id.EndsWith("@value") OrElse id.EndsWith("@value_HZ") Then
                For j As Long = 0 To nodelist.Count - 1
                    If (id.EndsWith("_HZ")) Then
                        ' Next is the cell to the right of range, and its indexer is relative to
                        ' that cell. (1, j) is therefore j columns right of range, and (j + 1, 0)
                        ' is j rows below it, in range's own column.
                        nextRange = range.Next(1, j)
                    Else
                        nextRange = range.Next(j + 1, 0)
                    End If
                    newValues(j, 0) = nodelist.Item(j).Value
                    Dim newVal As String = newValues(j, 0).ToString
                    Try
                        ' The type attribute belongs to the element that owns the matched
                        ' attribute. If it is missing, Value throws, the exception is swallowed,
                        ' and the font stays as it is. Values starting with "SEE" never get the
                        ' symbol font.
                        If nodelist.Item(j).SelectSingleNode("../@type").Value = "1" And Not newVal.StartsWith("SEE") Then
                            'set to GDT
                            nextRange.Font.Name = "SOLIDWORKS GDT"
                        Else
                            'set back to Arial if it was GDT; otherwise leave it alone
                            If nextRange.Font.Name.Equals("SOLIDWORKS GDT") Then
                                ' A cell only returns to Arial when it had the symbol font, so
                                ' other fonts from the template are kept.
                                nextRange.Font.Name = "Arial"
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                Next
                nextRange = sheet.Range(firstCellRange, lastCellRange)
                If id.EndsWith("_HZ") Then
                    'transpose newValues
                    Dim transposedValues = TransposeArray(nodelist, newValues)
                    nextRange.Value(Type.Missing) = transposedValues
                    AdjustNumberFormat(nextRange, transposedValues)
                    nextRange.EntireColumn.AutoFit()
                Else
                    nextRange.Value2 = newValues
                    AdjustNumberFormat(nextRange, newValues)
                    nextRange.EntireRow.AutoFit()
                End If
            Else
                For j As Long = 0 To nodelist.Count - 1
                    ' BOM queries select elements, whose Value is Nothing, so their InnerText is
                    ' used instead.
                    If id.Contains("/BOM") Then
                        newValues(j, 0) = nodelist.Item(j).InnerText
                    ElseIf id.EndsWith("plus_tol") OrElse id.EndsWith("minus_tol") OrElse id.EndsWith("dim_upper_limit") OrElse id.EndsWith("dim_lower_limit") OrElse
                            id.EndsWith("dim_upper_limit_HZ") OrElse id.EndsWith("dim_lower_limit_HZ") OrElse
                            id.EndsWith("plus_tol_HZ") OrElse id.EndsWith("minus_tol_HZ") Then
                        ' Limit and tolerance values have their comma decimal separator replaced
                        ' by the "." of the en-US culture, so they pass IsNumeric. For example,
                        ' "0,05" becomes "0.05", which is formatted as "0.00".
                        newValues(j, 0) = nodelist.Item(j).Value.Replace(",", ".")
                    Else
                        newValues(j, 0) = nodelist.Item(j).Value
                    End If
                Next
                nextRange = sheet.Range(firstCellRange, lastCellRange)
                If id.EndsWith("_HZ") Then
                    Dim transposedValues = TransposeArray(nodelist, newValues)
                    nextRange.Value(Type.Missing) = transposedValues
                    AdjustNumberFormat(nextRange, transposedValues)
                Else
                    nextRange.Value(Type.Missing) = newValues
                    AdjustNumberFormat(nextRange, newValues)
                End If
            End If
        Else
            ' With no match, the marker text is overwritten as well, so the search loop will not
            ' find this cell again.
            range.Value(Type.Missing) = "No Results Found"
        End If

        nodelist = Nothing
    End Sub

    ''' <summary>
    ''' Sets one cell's format only for queries ending in the listed limit and tolerance attributes.
    ''' For example, the value "1.250" gives "0.000", and "7" gives "0".
    ''' </summary>
    Private Sub AdjustNumberFormat(ByRef cell As Excel.Range, queryString As String, value As String)
        Try
            If queryString.EndsWith("dim_lower_limit") OrElse queryString.EndsWith("@dim_upper_limit") OrElse queryString.EndsWith("@plus_tol") OrElse queryString.EndsWith("@minus_tol") Then
                Dim newNumberFormat As String = "0" + Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
                Dim precision = GetPrecision(value)
                If precision > 0 Then
                    For i As Integer = 0 To (precision - 1)
                        newNumberFormat += "0"
                    Next
                Else
                    newNumberFormat = "0"
                End If
                cell.NumberFormat = newNumberFormat
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs only when the range's current format contains "0", which means the template gave these
    ''' cells a numeric format. "General", for instance, is left alone.
    ''' </summary>
    Private Sub AdjustNumberFormat(ByRef cellRange As Excel.Range, values As Object)
        Try
            Dim currentFormat As String = cellRange.NumberFormat
            If Not currentFormat Is Nothing AndAlso currentFormat.Contains("0") Then
                'loop through the list of IX values, getting the first rounded value for each one
                ' then change to a decimal equivalent number format
                For i As Integer = 0 To cellRange.Count - 1
                    Dim newNumberFormat As String = "0" & Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
                    If cellRange.Columns.Count = 1 Then
                        ' The values array starts at index 0, while range indexing starts at 1,
                        ' hence the i + 1 when addressing cells. Text values that are not numeric
                        ' keep the template's format.
                        Dim newVal As String = values(i, 0)
                        If IsNumeric(newVal) Then
                            Dim precision = GetPrecision(newVal)
                            If precision > 0 Then
                                For j As Integer = 0 To (precision - 1)
                                    newNumberFormat += "0"
                                Next
                            Else
                                newNumberFormat = "0"
                            End If
                            cellRange(i + 1, 1).NumberFormat = newNumberFormat
                        End If
                    ElseIf cellRange.Rows.Count = 1 Then
                        ' The row branch reads the 1 x Count array built by TransposeArray, so the
                        ' second index walks across the row.
                        Dim newVal As String = values(0, i)
                        If IsNumeric(newVal) Then
                            Dim precision = GetPrecision(newVal)
                            If precision > 0 Then
                                For j As Integer = 0 To (precision - 1)
                                    newNumberFormat += "0"
                                Next
                            Else
                                newNumberFormat = "0"
                            End If
                            cellRange(1, i + 1).NumberFormat = newNumberFormat
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Counts every character after the first decimal separator, including trailing zeros. For
    ''' example, "3.140" gives (5 - 1) - 1 = 3. Empty or Nothing gives 0, as does a value with no
    ''' separator.
    ''' </summary>
    Private Function GetPrecision(value As String) As Integer
        Dim precision As Integer = 0
        If Not String.IsNullOrEmpty(value) Then
            Dim numberDecimalSeparator As String = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
            Dim commaPosition = value.IndexOf(numberDecimalSeparator)
            If (commaPosition <> -1) Then
                precision = (value.Length - commaPosition) - 1
            End If
        End If

        Return precision
    End Function

    ''' <summary>
    ''' Turns the Count x 1 column array into a 1 x Count row, so a single-row range receives the
    ''' values from left to right.
    ''' </summary>
    Private Function TransposeArray(nodeList As Xml.XmlNodeList, newValues(,) As Object) As Object(,)
        Dim values(0, nodeList.Count - 1) As Object
        For j As Integer = 0 To nodeList.Count - 1
            values(0, j) = newValues(j, 0)
        Next
        Return values
    End Function

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Each COM field is released at most once. Excel is not quit here, so a workbook shown by
        ' createSpreadsheet stays open for the user.
        If Not Me.disposedValue Then
            ReleaseComObject(result)
            ReleaseComObject(firstResult)
            ReleaseComObject(book)
            ReleaseComObject(nextRange)
            ReleaseComObject(xlWorkbooks)
            ReleaseComObject(myXL)
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Calls Marshal.ReleaseComObject until the count reaches zero, dropping every reference the
    ''' runtime holds for the object. Errors are ignored, and the caller's variable is always set to
    ''' Nothing through ByRef.
    ''' </summary>
    Private Sub ReleaseComObject(ByRef Reference As Object)
        Try
            If (Not Reference Is Nothing) Then
                While (System.Runtime.InteropServices.Marshal.ReleaseComObject(Reference) > 0)
                End While
            End If
        Catch
        Finally
            Reference = Nothing
        End Try
    End Sub

End Class
End Namespace
