' Stand-in for Excel's Range (not Excel itself): a block of cells of a ClosedXML worksheet, from
' (mFirstRow, mFirstColumn) to (mLastRow, mLastColumn), both 1-based.
Imports System.Globalization
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Range
        Private mSheet As Worksheet
        Friend mFirstRow, mFirstColumn, mLastRow, mLastColumn As Integer
        ''' <summary>What Count counts: 0 cells, 1 rows, 2 columns.</summary>
        Private mCountBy As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal firstRow As Integer, ByVal firstColumn As Integer, ByVal lastRow As Integer, ByVal lastColumn As Integer, Optional countBy As Integer = 0)
            mSheet = sheet
            mFirstRow = firstRow
            mFirstColumn = firstColumn
            mLastRow = lastRow
            mLastColumn = lastColumn
            mCountBy = countBy
        End Sub

        Private ReadOnly Property Block As IXLRange
            Get
                Return mSheet.mSheet.Range(mFirstRow, mFirstColumn, mLastRow, mLastColumn)
            End Get
        End Property

        Private ReadOnly Property IsEntireRows As Boolean
            Get
                Return mFirstColumn = 1 AndAlso mLastColumn = XLHelper.MaxColumnNumber
            End Get
        End Property

        ''' <summary>
        ''' (row, column) counts from this range's top-left cell, which is (1, 1); 0 or less reaches
        ''' above or left of it. A single index counts the cells row by row.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Range
            Get
                Dim row As Integer, column As Integer
                If ColumnIndex Is Nothing Then
                    Dim width = mLastColumn - mFirstColumn + 1
                    row = mFirstRow + (CInt(RowIndex) - 1) \ width
                    column = mFirstColumn + (CInt(RowIndex) - 1) Mod width
                Else
                    row = mFirstRow + CInt(RowIndex) - 1
                    column = mFirstColumn + CInt(ColumnIndex) - 1
                End If
                Return New Range(mSheet, row, column, row, column)
            End Get
        End Property

        ''' <summary>The top-left cell's value; set, a 2-D array fills the cells, one value fills all.</summary>
        Public Property Value(Optional RangeValueDataType As Object = Nothing) As Object
            Get
                Return Value2
            End Get
            Set(value As Object)
                Value2 = value
            End Set
        End Property

        Public Property Value2 As Object
            Get
                Dim content = mSheet.mSheet.Cell(mFirstRow, mFirstColumn).Value
                If content.IsBlank Then Return Nothing
                If content.IsNumber Then Return content.GetNumber()
                If content.IsBoolean Then Return content.GetBoolean()
                Return content.ToString()
            End Get
            Set(value As Object)
                If TypeOf value Is Object(,) Then
                    Dim values = CType(value, Object(,))
                    For i = 0 To Math.Min(values.GetUpperBound(0), mLastRow - mFirstRow)
                        For j = 0 To Math.Min(values.GetUpperBound(1), mLastColumn - mFirstColumn)
                            SetCell(mSheet.mSheet.Cell(mFirstRow + i, mFirstColumn + j), values(i, j))
                        Next
                    Next
                Else
                    For Each cell In Block.Cells()
                        SetCell(cell, value)
                    Next
                End If
            End Set
        End Property

        ''' <summary>Text that reads as a number becomes a number, as when typed into a cell.</summary>
        Private Shared Sub SetCell(ByVal cell As IXLCell, ByVal value As Object)
            Dim number As Double
            If value Is Nothing Then
                cell.Value = Blank.Value
            ElseIf TypeOf value Is String AndAlso Double.TryParse(CStr(value), NumberStyles.Float, CultureInfo.CurrentCulture, number) Then
                cell.Value = number
            ElseIf TypeOf value Is String Then
                cell.Value = CStr(value)
            Else
                cell.Value = XLCellValue.FromObject(value)
            End If
        End Sub

        ''' <summary>Set, a text starting with "=" is a formula; any other text is the value.</summary>
        Public WriteOnly Property FormulaR1C1 As String
            Set(value As String)
                If value.StartsWith("=") Then
                    mSheet.mSheet.Cell(mFirstRow, mFirstColumn).FormulaR1C1 = value.Substring(1)
                Else
                    Value2 = value
                End If
            End Set
        End Property

        ''' <summary>The cells' format when they share one ("General" for none), else Nothing.</summary>
        Public Property NumberFormat As Object
            Get
                Dim formats = Block.Cells().Select(Function(cell) If(cell.Style.NumberFormat.Format = "", If(cell.Style.NumberFormat.NumberFormatId = 0, "General", BuiltInFormat(cell.Style.NumberFormat.NumberFormatId)), cell.Style.NumberFormat.Format)).Distinct().ToList()
                Return If(formats.Count = 1, formats(0), Nothing)
            End Get
            Set(value As Object)
                Block.Style.NumberFormat.Format = CStr(value)
            End Set
        End Property

        ''' <summary>Excel's built-in numeric formats that a template may carry by number.</summary>
        Private Shared Function BuiltInFormat(ByVal id As Integer) As String
            Select Case id
                Case 1 : Return "0"
                Case 2 : Return "0.00"
                Case 3 : Return "#,##0"
                Case 4 : Return "#,##0.00"
                Case 9 : Return "0%"
                Case 10 : Return "0.00%"
                Case 11 : Return "0.00E+00"
                Case Else : Return "@"
            End Select
        End Function

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Block)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Select Case mCountBy
                    Case 1 : Return mLastRow - mFirstRow + 1
                    Case 2 : Return mLastColumn - mFirstColumn + 1
                    Case Else : Return (mLastRow - mFirstRow + 1) * (mLastColumn - mFirstColumn + 1)
                End Select
            End Get
        End Property

        Public ReadOnly Property Row As Integer
            Get
                Return mFirstRow
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return mFirstColumn
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(mSheet, mFirstRow, mFirstColumn, mLastRow, mLastColumn, 1)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(mSheet, mFirstRow, mFirstColumn, mLastRow, mLastColumn, 2)
            End Get
        End Property

        Public ReadOnly Property EntireRow As Range
            Get
                Return New Range(mSheet, mFirstRow, 1, mLastRow, XLHelper.MaxColumnNumber)
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(mSheet, 1, mFirstColumn, XLHelper.MaxRowNumber, mLastColumn)
            End Get
        End Property

        ''' <summary>"$A$1" for one cell, "$A$1:$C$4" for more.</summary>
        Public ReadOnly Property Address As String
            Get
                Dim first = "$" & XLHelper.GetColumnLetterFromNumber(mFirstColumn) & "$" & mFirstRow
                If mFirstRow = mLastRow AndAlso mFirstColumn = mLastColumn Then Return first
                Return first & ":$" & XLHelper.GetColumnLetterFromNumber(mLastColumn) & "$" & mLastRow
            End Get
        End Property

        ''' <summary>
        ''' The next cell after After (default: the top-left cell) whose text holds What, ignoring
        ''' case, going along the rows and wrapping to the start; Nothing when no cell holds it.
        ''' </summary>
        Public Function Find(ByVal What As Object, Optional After As Object = Nothing, Optional LookIn As Object = Nothing, Optional LookAt As Object = Nothing,
                             Optional SearchOrder As Object = Nothing, Optional SearchDirection As Object = Nothing, Optional MatchCase As Object = Nothing) As Range
            mSheet.Workbook.Application.mLastFind = CStr(What)
            Dim start = If(CType(After, Range), Item(1, 1))
            Dim hits = Block.CellsUsed().Where(Function(cell) cell.GetString().IndexOf(CStr(What), StringComparison.OrdinalIgnoreCase) >= 0).
                Select(Function(cell) cell.Address).OrderBy(Function(address) address.RowNumber).ThenBy(Function(address) address.ColumnNumber).ToList()
            If hits.Count = 0 Then Return Nothing
            Dim hit = hits.FirstOrDefault(Function(address) address.RowNumber > start.Row OrElse (address.RowNumber = start.Row AndAlso address.ColumnNumber > start.Column))
            If hit Is Nothing Then hit = hits(0)
            Return New Range(mSheet, hit.RowNumber, hit.ColumnNumber, hit.RowNumber, hit.ColumnNumber)
        End Function

        ''' <summary>Find again, for what the last Find looked for, after After.</summary>
        Public Function FindNext(Optional After As Object = Nothing) As Range
            Return Find(mSheet.Workbook.Application.mLastFind, After)
        End Function

        ''' <summary>Inserts as many rows above this range as it has, shifting the cells below down.</summary>
        Public Sub Insert(Optional Shift As Object = Nothing, Optional CopyOrigin As Object = Nothing)
            If IsEntireRows Then
                mSheet.mSheet.Row(mFirstRow).InsertRowsAbove(mLastRow - mFirstRow + 1)
            Else
                Block.InsertRowsAbove(mLastRow - mFirstRow + 1)
            End If
        End Sub

        ''' <summary>Deletes the cells, shifting the cells below up.</summary>
        Public Sub Delete(Optional Shift As Object = Nothing)
            If IsEntireRows Then
                mSheet.mSheet.Rows(mFirstRow, mLastRow).Delete()
            Else
                Block.Delete(XLShiftDeletedCells.ShiftCellsUp)
            End If
        End Sub

        ''' <summary>Copies values and formats (of whole rows: up to the last used column) to Destination's top-left cell.</summary>
        Public Sub Copy(Optional Destination As Object = Nothing)
            Dim lastColumn = mLastColumn
            If IsEntireRows Then lastColumn = Math.Max(1, If(mSheet.mSheet.LastColumnUsed()?.ColumnNumber(), 1))
            Dim target = CType(Destination, Range)
            mSheet.mSheet.Range(mFirstRow, mFirstColumn, mLastRow, lastColumn).CopyTo(mSheet.mSheet.Cell(target.Row, target.Column))
        End Sub

        ''' <summary>Fits the heights of whole rows, else the widths of the columns.</summary>
        Public Sub AutoFit()
            If IsEntireRows Then
                mSheet.mSheet.Rows(mFirstRow, mLastRow).AdjustToContents()
            Else
                mSheet.mSheet.Columns(mFirstColumn, mLastColumn).AdjustToContents()
            End If
        End Sub

        ''' <summary>Activates the sheet, selects the range and makes its top-left cell the active cell.</summary>
        Public Sub [Select]()
            mSheet.Activate()
            mSheet.mSheet.SelectedRanges.RemoveAll()
            mSheet.mSheet.SelectedRanges.Add(Block)
            mSheet.mSheet.ActiveCell = mSheet.mSheet.Cell(mFirstRow, mFirstColumn)
        End Sub

        Public Sub Activate()
            [Select]()
        End Sub

        ''' <summary>The cell right of the top-left cell.</summary>
        Public ReadOnly Property [Next] As Range
            Get
                Return New Range(mSheet, mFirstRow, mFirstColumn + 1, mFirstRow, mFirstColumn + 1)
            End Get
        End Property
    End Class

    Public Class Font
        Private mBlock As IXLRange

        Friend Sub New(ByVal block As IXLRange)
            mBlock = block
        End Sub

        Public Property Name As String
            Get
                Return mBlock.FirstCell().Style.Font.FontName
            End Get
            Set(value As String)
                mBlock.Style.Font.FontName = value
            End Set
        End Property
    End Class

End Namespace
