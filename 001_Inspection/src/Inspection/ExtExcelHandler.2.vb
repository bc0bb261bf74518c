' Fills a worksheet from an XML document. Each cell whose text starts with the search tag holds an
' XPath query, and its matches are written down the column, or across the row when the query ends
' in "_HZ". PopulateCells walks the tagged cells with Find and FindNext and calls replaceContents
' for each, sharing the fields result, firstResult, nextRange and rowsProcessed with it.
' replaceContents inserts copied rows for extra vertical matches, moves footerRowNumber down by
' the same count and raises lastRow. When the walk ends, PopulateCells deletes any unused rows
' between lastRow and the footer.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace Inspection
	' Second piece of ExtExcelHandler: filling a sheet's tagged cells (PopulateCells and replaceContents,
	' as in the Inspection2020 copy).
	Partial Public Class ExtExcelHandler

		Private Sub PopulateCells(ByRef xmldoc As System.Xml.XmlDocument, ByRef sheet As Excel.Worksheet)
			Dim firstResultAddress As String = ""
			Dim lastRow As Integer = 0
			Dim footerRow As Excel.Range = GetIXFooterRow(sheet)
			Dim footerRowNumber As Integer = -1
			If footerRow IsNot Nothing Then
				footerRowNumber = footerRow.Row
			End If

			'search for cells containing the text 'iex:drarivia'
			sheet.Activate()
			result = Nothing
			firstResult = Nothing
			Dim isfirstFound As Boolean = False
			Dim firstCellColumnNr As Integer = sheet.Cells.Column
			Dim firstCellRowNr As Integer = sheet.Cells.Row
			' sheet.Cells is the whole sheet, so this is its top-left cell. Find with no After
			' cell starts searching after that cell, so it is checked here first.
			Dim firstCell As Excel.Range = sheet.Cells(firstCellRowNr, firstCellColumnNr)
			firstCell.Activate()
			Dim firstCellValue As String = firstCell.Value2
			If firstCellValue IsNot Nothing AndAlso firstCellValue.StartsWith("iex:DRARIVIA") Then
				result = firstCell
			Else
				' isfirstFound means Find has already run, so FindNext can go on from result.
				result = sheet.Cells.Find("iex:DRARIVIA", , , , , Excel.XlSearchDirection.xlNext)
				isfirstFound = True
			End If

			If result IsNot Nothing Then
				firstResultAddress = result.Address()

				Dim repeat As Boolean = True

				While ((result IsNot Nothing) And repeat)
					If (firstResult Is Nothing) Then
						firstResult = result
					Else
						' Find wraps around the sheet, so coming back to the first hit's address
						' ends the walk before that cell is filled a second time.
						If result.Address() = firstResultAddress Then
							repeat = False
						End If
					End If

					If repeat Then
						'replace contents
						replaceContents(xmldoc, result, sheet, lastRow, footerRowNumber)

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
					' For example, lastRow 12 and footer row 20 delete rows 13 to 19, the template
					' rows left unfilled. With no footer, footerRowNumber is -1 and nothing is
					' deleted.
					If (footerRowNumber - 1) > lastRow Then
						result = sheet.Range("$" & (footerRowNumber - 1).ToString & ":" & "$" & (lastRow + 1).ToString)
						result.Delete(Excel.XlDeleteShiftDirection.xlShiftUp)
					End If
				End If
			End If
		End Sub

		Private Sub replaceContents(ByRef xmldoc As System.Xml.XmlDocument, ByRef range As Excel.Range, ByRef sheet As Excel.Worksheet, ByRef lastRow As Integer, ByRef footerRowNumber As Integer)
			Dim firstCellRange As Excel.Range = Nothing
			Dim lastCellRange As Excel.Range = Nothing
			Dim newValues(,) As Object = Nothing
			nextRange = Nothing

			'get query
			Dim xmlns As New Xml.XmlNamespaceManager(xmldoc.NameTable)
			xmlns.AddNamespace("iex", "http://www.drarivia.com")

			Dim id As String = range.Value(Type.Missing)
			Dim sid As String
			' A trailing _HZ marks a horizontal fill. It is removed to get the XPath, while id
			' keeps it for the checks below.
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
				Dim lastCellRowNr As Integer = If(id.EndsWith("_HZ"), firstCellRowNr, firstCellRowNr + nodelist.Count - 1)
				'ignore this process if result is horizontal
				If nodelist.Count > 1 AndAlso Not (id.EndsWith("_HZ")) Then
					' For example, a tag in row 5 with 3 matches inserts rows 6 and 7 as copies of
					' row 5, so lastCellRowNr is 7 and a footer at row 20 moves to 22.
					' rowsProcessed stops a second tag in the same row from inserting rows again.
					Dim extramts = nodelist.Count - 1
					'create first row tossed down
					Dim firstRowCopyRange As Excel.Range = sheet.Range("$" & firstCellRowNr.ToString & ":" & "$" & firstCellRowNr.ToString).EntireRow
					'select row under first
					Dim firstRowPasteRange As Excel.Range = sheet.Range("$" & (firstCellRowNr + 1).ToString & ":" & "$" & (firstCellRowNr + 1).ToString).EntireRow
					'insert copies of row1 repeatedly under row1
					If Not rowsProcessed.Contains(firstCellRowNr) Then
						For i = 0 To extramts - 1
							firstRowPasteRange.Insert(Excel.XlInsertShiftDirection.xlShiftDown, Excel.XlInsertFormatOrigin.xlFormatFromLeftOrAbove)
							firstRowPasteRange = sheet.Range("$" & (firstCellRowNr + 1).ToString & ":" & "$" & (firstCellRowNr + 1).ToString).EntireRow
							firstRowCopyRange.Copy(firstRowPasteRange)
						Next
						rowsProcessed.Add(firstCellRowNr)
						If footerRowNumber >= 0 Then
							If extramts >= 1 Then
								footerRowNumber += extramts
							End If
						End If
					End If
				End If
				' lastRow keeps the lowest row filled by any tag, and PopulateCells deletes the
				' leftover rows below it.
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
							nextRange = range.Next(1, j)
						Else
							nextRange = range.Next(j + 1, 0)
						End If
						newValues(j, 0) = nodelist.Item(j).Value
						Dim newVal As String = newValues(j, 0).ToString
						Try
							' A parent type attribute of "1" puts the value in the GDT font unless
							' it starts with SEE. For a node without that attribute,
							' SelectSingleNode returns Nothing, the exception is caught and the
							' font stays as it is.
							If nodelist.Item(j).SelectSingleNode("../@type").Value = "1" And Not newVal.StartsWith("SEE") Then
								'set to GDT
								nextRange.Font.Name = "SOLIDWORKS GDT"
							Else
								'set back to Arial if it was GDT; otherwise leave it alone
								If nextRange.Font.Name.Equals("SOLIDWORKS GDT") Then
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
						' The n-by-1 array is turned so that it fits the one-row range running
						' right from the tag cell.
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
						' BOM queries take the element text. Tolerance and limit values get a
						' period as the decimal point, so "0,05" becomes "0.05".
						If id.Contains("/BOM") Then
							newValues(j, 0) = nodelist.Item(j).InnerText
						ElseIf id.EndsWith("plus_tol") OrElse id.EndsWith("minus_tol") OrElse id.EndsWith("dim_upper_limit") OrElse id.EndsWith("dim_lower_limit") OrElse
								id.EndsWith("dim_upper_limit_HZ") OrElse id.EndsWith("dim_lower_limit_HZ") OrElse
								id.EndsWith("plus_tol_HZ") OrElse id.EndsWith("minus_tol_HZ") Then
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
				' With no match the tag text is overwritten, so later searches no longer find this
				' cell, and lastRow is not raised.
				range.Value(Type.Missing) = "No Results Found"
			End If

			nodelist = Nothing
		End Sub

	End Class
End Namespace
