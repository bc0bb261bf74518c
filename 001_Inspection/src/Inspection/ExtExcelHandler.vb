Imports System.Runtime.InteropServices
Imports System.Data
Imports System.Xml
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Globalization

Namespace Inspection
	Partial Public Class ExtExcelHandler
		Implements IDisposable

		Private myXL As Excel.Application

		' reusable items
		Private result As Excel.Range = Nothing
		Private firstResult As Excel.Range = Nothing
		Private book As Excel.Workbook = Nothing
		Private xlWorkbooks As Excel.Workbooks = Nothing
		Private nextRange As Excel.Range = Nothing
		Private rowsProcessed As List(Of Integer)
		Private mProgressBar As ProgressBar

		Public Sub New()
			' init excel
			Try
				' Tries the version-independent ProgID first, then specific versions newest to
				' oldest; if the last attempt fails, the exception reaches the caller.
				myXL = CType(CreateObject("EXCEL.APPLICATION"), Excel.Application)
			Catch ex As Exception
				Try
					myXL = CType(CreateObject("EXCEL.APPLICATION.16"), Excel.Application)
				Catch
					Try
						myXL = CType(CreateObject("EXCEL.APPLICATION.15"), Excel.Application)
					Catch
						Try
							myXL = CType(CreateObject("EXCEL.APPLICATION.14"), Excel.Application)
						Catch
							Try
								myXL = CType(CreateObject("EXCEL.APPLICATION.12"), Excel.Application)
							Catch
								myXL = CType(CreateObject("EXCEL.APPLICATION.11"), Excel.Application)
							End Try
						End Try
					End Try

				End Try
			End Try

			If myXL Is Nothing Then
				MsgBox(AppStrings.msgExcelNoStart, MsgBoxStyle.Critical, AppStrings.msgError)
			Else
				' rowsProcessed exists only when Excel started.
				rowsProcessed = New List(Of Integer)
			End If

		End Sub

		''' <summary>
		''' Requires SetProgressHandle first. With Maximum 100 and Value 95, Value is reset to 10
		''' before the increment is added.
		''' </summary>
		Public Sub UpdateProgressBar(ByVal increment As Int16)
			' resets the progress bar after reaching 10 from the maximum or at beginning of exporting a sheet

			If mProgressBar.Value > mProgressBar.Maximum - 10 Then
				mProgressBar.Value = 10
			End If

			mProgressBar.Increment(increment)
			mProgressBar.Refresh()

		End Sub

		Public Sub SetProgressHandle(ByRef ProgressBarHandle As System.Windows.Forms.ProgressBar)
			mProgressBar = ProgressBarHandle
		End Sub


		''' <summary>
		''' Returns the previous culture so the caller can restore it.
		''' </summary>
		Private Function setCultureInfoToEnglish() As CultureInfo
			' make sure english - us is set so values also for integers are recorded as english - us values 
			Dim oldCI As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
			Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
			Return oldCI
		End Function

		''' <summary>
		''' ByRef clears the caller's variable, so a second call does nothing.
		''' </summary>
		Private Sub resetCultureInfo(ByRef oldCI As CultureInfo)
			' set culture back to standard
			If Not oldCI Is Nothing Then
				Threading.Thread.CurrentThread.CurrentCulture = oldCI
				oldCI = Nothing
			End If
		End Sub

		''' <summary>
		''' A missing template ends the call before any workbook is created. The culture change is
		''' undone in Finally, even on error.
		''' </summary>
		Public Sub createSpreadsheet(ByRef xmlFilename As String, ByVal templatePath As String, ByVal multisheet As Boolean, ByVal excelFileName As String)
			'--------------------------------------------------------
			' Load an existing file 
			'--------------------------------------------------------
			Dim prevllyLoadedCulture As CultureInfo = Nothing
			Dim currentWorksheet As Excel.Worksheet = Nothing

			firstResult = Nothing
			book = Nothing
			xlWorkbooks = Nothing

			'--------------------------------------------------------
			' Create a new document 
			'--------------------------------------------------------
			' create inspection data xml document
			Try

				' check if template file exists
				If Not File.Exists(templatePath) Then
					MsgBox(String.Format(AppStrings.msgMissingTemplate, templatePath), MsgBoxStyle.Critical, AppStrings.msgError)
					Exit Sub
				End If

				Dim xmlDocument As XmlDocument = Nothing
				xmlDocument = New XmlDocument
				xmlDocument.Load(xmlFilename)

				' to make sure that float values use the correct decimal separator '.' in the
				' xml we set the culture and after saving again we set it back
				prevllyLoadedCulture = setCultureInfoToEnglish()

				' DisplayAlerts off lets SaveAs replace an existing file without a prompt; both
				' settings are restored only on success.
				myXL.ScreenUpdating = False ' turn screen updating off for while processing workbook
				myXL.DisplayAlerts = False
				Try
					book = myXL.Workbooks.Add(templatePath)
				Catch ex As Exception
					' The Workbooks collection is kept in a field so Dispose can release it.
					xlWorkbooks = myXL.Workbooks
					book = xlWorkbooks.Add(templatePath)
				End Try

				Dim firstsheetHidden As Boolean = False
				If multisheet Then
					' Hidden sheets are shown while being filled and hidden again afterwards, so
					' the saved workbook keeps the template's visibility.
					For Each currentWorksheet In book.Worksheets
						If SetSheetVisibility(currentWorksheet, True) Then
							firstsheetHidden = True
						End If

						' clear list of processed rows
						rowsProcessed.Clear()

						' fill the cells
						PopulateCells(xmlDocument, currentWorksheet)

						If firstsheetHidden Then
							SetSheetVisibility(currentWorksheet, False)
							firstsheetHidden = False
						End If
					Next
				Else
					' Single-sheet mode fills only the template's active sheet.
					currentWorksheet = book.ActiveSheet
					rowsProcessed.Clear()
					If SetSheetVisibility(currentWorksheet, True) Then firstsheetHidden = True
					PopulateCells(xmlDocument, currentWorksheet)
					If firstsheetHidden Then
						SetSheetVisibility(currentWorksheet, False)
						firstsheetHidden = False
					End If
				End If


				' currentWorksheet still holds the sheet last processed; it is shown temporarily
				' because Excel cannot activate or select cells on a hidden sheet.
				If SetSheetVisibility(currentWorksheet, True) Then firstsheetHidden = True

				' -----------------------
				' activate first sheet:
				' -----------------------
				currentWorksheet.Activate()

				' set cursor for first cell in workbook
				currentWorksheet.Cells(1, 1).select()

				If firstsheetHidden Then
					SetSheetVisibility(currentWorksheet, False)
					firstsheetHidden = False
				End If


				' force a refresh of all pivot tables data (if there are any)
				book.RefreshAll()

				' if XLSM format is provided then set the XLSM file format, else use the defautl format XLSX
				Dim xlFileExtension = IO.Path.GetExtension(excelFileName)
				' The extension check ignores case; no extension or any other extension uses the
				' default SaveAs format.
				If Not String.IsNullOrEmpty(xlFileExtension) AndAlso String.Equals(xlFileExtension.ToLower(), ".xlsm") Then
					book.SaveAs(excelFileName, Excel.XlFileFormat.xlOpenXMLWorkbookMacroEnabled)
				Else
					book.SaveAs(excelFileName)
				End If

				' The workbook is reopened from the saved file, so the user sees it under its
				' saved name.
				book.Close()

				myXL.Workbooks.Open(excelFileName)

				' show excel
				myXL.Application.Visible = True
				myXL.Application.UserControl = True
				myXL.ScreenUpdating = True
				myXL.DisplayAlerts = True

			Catch ex As Exception
				MsgBox(ex.ToString)
			Finally
				' if culture info was changed then set back to previous culture
				resetCultureInfo(prevllyLoadedCulture)
				' Only the worksheet is released here; the other COM references are released in
				' Dispose.
				ReleaseComObject(currentWorksheet)
			End Try
		End Sub

		''' <summary>
		''' Returns True whenever it changed visibility: showing a hidden sheet, or any hide
		''' request. Callers use this to know whether to hide the sheet again.
		''' </summary>
		Private Function SetSheetVisibility(ByRef sheet As Excel.Worksheet, ByVal Visible As Boolean)
			' determines if the sheet needs to be shown to work on it
			If Visible = True Then
				If sheet.Visible = False Then
					sheet.Visible = True
					SetSheetVisibility = True
					Exit Function
				End If
			Else
				sheet.Visible = False
				SetSheetVisibility = True
				Exit Function
			End If
			SetSheetVisibility = False
		End Function

		''' <summary>
		''' Goto changes the active sheet and selection. The first matching name that lands on the
		''' given sheet wins; a name that cannot be reached is skipped; no match or any other error
		''' returns Nothing.
		''' </summary>
		Private Function GetIXFooterRow(ByRef sheet As Microsoft.Office.Interop.Excel.Worksheet) As Microsoft.Office.Interop.Excel.Range
			Dim result As Microsoft.Office.Interop.Excel.Range = Nothing

			Try
				If sheet Is Nothing Then
					Exit Try
				End If

				Dim worksheetName = sheet.Name

				Dim names = myXL.Names
				For Each item As Microsoft.Office.Interop.Excel.Name In names
					Dim nameString = item.Name
					If nameString.Contains("IXFooterRow") Then
						Try
							myXL.Application.Goto(nameString, False)
							Dim activeWindow As Microsoft.Office.Interop.Excel.Window = myXL.Application.ActiveWindow

							If CType(myXL.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet).Equals(sheet) Then
								result = activeWindow.RangeSelection
								Exit For
							End If
						Catch exName As Exception
							' A name on another, still hidden sheet cannot be reached and is skipped.
						End Try
					End If
				Next

			Catch ex As Exception

			End Try

			Return result
		End Function

		Private Sub AdjustNumberFormat(ByRef cell As Microsoft.Office.Interop.Excel.Range, ByVal queryString As String, ByVal value As String)
			' adjust the number format to the real text box string. Otherwise Excel might round the displayed value to 2 decimal places
			Try

				' Only these limit and tolerance queries get a format; "dim_lower_limit" matches
				' with or without a leading "@".
				If queryString.EndsWith("dim_lower_limit") OrElse _
				   queryString.EndsWith("@dim_upper_limit") OrElse _
				   queryString.EndsWith("@plus_tol") OrElse _
				   queryString.EndsWith("@minus_tol") Then
					Dim numberFormatString As String = "0" & System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
					' "12.345" gives "0.000"; "12" gives "0". The separator is the current
					' culture's, which is en-US during createSpreadsheet.
					Dim numberPrecision = GetPrecision(value)
					If numberPrecision > 0 Then
						For i As Integer = 0 To numberPrecision - 1
							numberFormatString += "0"
						Next
					Else
						numberFormatString = "0"
					End If

					cell.NumberFormat = numberFormatString
				End If

			Catch ex As Exception

			End Try
		End Sub

		''' <summary>
		''' Runs only when the existing format contains "0". values is zero-based and laid out as a
		''' column (n,1) or a row (1,n); non-numeric entries keep their format.
		''' </summary>
		Private Sub AdjustNumberFormat(ByRef cellRange As Microsoft.Office.Interop.Excel.Range, ByVal values As Object)
			' adjust the number format to the real text box string. Otherwise Excel might round the displayed value to 2 decimal places
			Try
				Dim cellContent = CStr(cellRange.NumberFormat)

				If cellContent IsNot Nothing AndAlso cellContent.Contains("0") Then
					Dim numberPrecision As Integer

					For index As Integer = 0 To cellRange.Count - 1
						Dim numberFormatString As String = "0" & System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator

						If cellRange.Columns.Count = 1 Then
							Dim value = CStr(values(index, 0))

							If IsNumeric(value) Then
								numberPrecision = GetPrecision(value)
								If numberPrecision > 0 Then
									For i As Integer = 0 To numberPrecision - 1
										numberFormatString += "0"
									Next
								Else
									numberFormatString = "0"
								End If
								cellRange(index + 1, 1).NumberFormat = numberFormatString
							End If

						ElseIf cellRange.Rows.Count = 1 Then
							Dim value = CStr(values(0, index))

							If IsNumeric(value) Then
								numberPrecision = GetPrecision(value)
								If numberPrecision > 0 Then
									For i As Integer = 0 To numberPrecision - 1
										numberFormatString += "0"
									Next
								Else
									numberFormatString = "0"
								End If
								cellRange(1, index + 1).NumberFormat = numberFormatString
							End If
						End If

					Next
				End If

			Catch ex As Exception

			End Try
		End Sub

		''' <summary>
		''' Counts the characters after the first decimal separator: "3.1400" gives 4, and "5",
		''' empty or null give 0.
		''' </summary>
		Private Function GetPrecision(ByVal value As String) As Integer
			Dim precision As Integer = 0

			If Not String.IsNullOrEmpty(value) Then
				' get current culture's decimal separator:
				Dim decimalSeparatorPosition As Integer = value.IndexOf(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)

				If decimalSeparatorPosition <> -1 Then
					' get the precision 
					precision = value.Length - decimalSeparatorPosition - 1
				End If
			End If

			Return precision
		End Function

		''' <summary>
		''' Turns an n×1 array into 1×n. nodeList only supplies n, so newValues needs at least n
		''' rows.
		''' </summary>
		Private Function TransposeArray(ByVal nodeList As XmlNodeList, ByVal newValues As Object(,)) As Object(,)
			' transposes the array to row entries
			Dim transposed(0, nodeList.Count - 1) As Object

			For index = 0 To nodeList.Count - 1
				transposed(0, index) = newValues(index, 0)
			Next

			Return transposed
		End Function

		''' <summary>
		''' The disposedValue guard makes repeated calls do nothing. Excel is not quit, so the
		''' instance shown to the user keeps running.
		''' </summary>
		Protected Overridable Sub Dispose(disposing As Boolean)
			If disposedValue = False Then
				' DISPOSE managed resources.
				ReleaseComObject(result)
				ReleaseComObject(firstResult)
				ReleaseComObject(book)
				ReleaseComObject(nextRange)
				ReleaseComObject(xlWorkbooks)
				ReleaseComObject(myXL)
			End If

			disposedValue = True
		End Sub


		Public Sub Dispose() Implements IDisposable.Dispose
			Dispose(True)
			GC.SuppressFinalize(Me)
		End Sub

		Private disposedValue As Boolean = False

		Private Sub ReleaseComObject(ByRef Reference As Object)
			Try
				If Not (Reference Is Nothing) Then
					' Loops until the wrapper's count reaches zero; the reference is set to
					' Nothing even if releasing fails.
					While (System.Runtime.InteropServices.Marshal.ReleaseComObject(Reference) > 0)
						' do nothing
					End While
				End If
			Catch
			Finally
				Reference = Nothing
			End Try
		End Sub
	End Class
End Namespace
