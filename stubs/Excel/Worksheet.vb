' Stand-in for Excel's Worksheet (not Excel itself): a ClosedXML worksheet; the active cell and the
' selection are the sheet's own, as saved in the file.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Class Worksheet
        Private mWorkbook As Workbook
        Friend mSheet As IXLWorksheet

        Friend Sub New(ByVal book As Workbook, ByVal sheet As IXLWorksheet)
            mWorkbook = book
            mSheet = sheet
        End Sub

        Friend ReadOnly Property Workbook As Workbook
            Get
                Return mWorkbook
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return mSheet.Name
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return mSheet.Visibility = XLWorksheetVisibility.Visible
            End Get
            Set(value As Boolean)
                mSheet.Visibility = If(value, XLWorksheetVisibility.Visible, XLWorksheetVisibility.Hidden)
            End Set
        End Property

        ''' <summary>Makes this the active sheet of its workbook and that the active workbook.</summary>
        Public Sub Activate()
            For Each sheet In mSheet.Workbook.Worksheets
                sheet.TabSelected = sheet Is mSheet
            Next
            mSheet.SetTabActive()
            mWorkbook.Activate()
        End Sub

        ''' <summary>Every cell of the sheet.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber)
            End Get
        End Property

        ''' <summary>Range("A1"), Range("$5:$7") or Range(firstCell, lastCell).</summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                If TypeOf Cell1 Is Range Then
                    Dim first = CType(Cell1, Range)
                    Dim last = If(CType(Cell2, Range), first)
                    Return New Range(Me, first.Row, first.Column, last.mLastRow, last.mLastColumn)
                End If
                ' A string Cell2 is ignored here, whereas Excel's Range("A1", "C3") covers the
                ' area between both cells.
                Dim address = CStr(Cell1).Replace("$", "")
                Dim rows = address.Split(":"c)
                If rows.All(Function(part) part.Length > 0 AndAlso part.All(AddressOf Char.IsDigit)) Then
                    Dim a = CInt(rows(0)), b = CInt(rows(rows.Length - 1))
                    Return New Range(Me, Math.Min(a, b), 1, Math.Max(a, b), XLHelper.MaxColumnNumber)
                End If
                Dim area = mSheet.Range(address).RangeAddress
                Return New Range(Me, area.FirstAddress.RowNumber, area.FirstAddress.ColumnNumber, area.LastAddress.RowNumber, area.LastAddress.ColumnNumber)
            End Get
        End Property

        Friend ReadOnly Property ActiveCell As Range
            Get
                Dim cell = If(mSheet.ActiveCell, mSheet.Cell(1, 1))
                Return New Range(Me, cell.Address.RowNumber, cell.Address.ColumnNumber, cell.Address.RowNumber, cell.Address.ColumnNumber)
            End Get
        End Property

        Friend ReadOnly Property Selection As Range
            Get
                Dim area = mSheet.SelectedRanges.FirstOrDefault()
                If area Is Nothing Then Return ActiveCell
                Return New Range(Me, area.RangeAddress.FirstAddress.RowNumber, area.RangeAddress.FirstAddress.ColumnNumber, area.RangeAddress.LastAddress.RowNumber, area.RangeAddress.LastAddress.ColumnNumber)
            End Get
        End Property
    End Class

End Namespace
