' Stand-in for Excel's Application object (not Excel itself): the exporter and the template editor
' create it by its ProgId; the workbook work is done by ClosedXML. Visible, ScreenUpdating,
' DisplayAlerts, UserControl and Caption only hold their values.
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    <ComVisible(True), ProgId("Excel.Application")>
    Public Class Application
        Private mWorkbooks As Workbooks
        Friend mActiveWorkbook As Workbook
        ''' <summary>What the last Find looked for, which FindNext looks for again.</summary>
        Friend mLastFind As String

        Public Sub New()
            mWorkbooks = New Workbooks(Me)
        End Sub

        Public Property Visible As Boolean
        Public Property ScreenUpdating As Boolean = True
        Public Property DisplayAlerts As Boolean = True
        Public Property UserControl As Boolean
        Public Property Caption As String = "Excel"

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return mWorkbooks
            End Get
        End Property

        ''' <summary>The active workbook's worksheets (throws when no workbook is open).</summary>
        Public ReadOnly Property Worksheets As List(Of Worksheet)
            Get
                Return mActiveWorkbook.Worksheets
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return mActiveWorkbook.ActiveSheet
            End Get
        End Property

        Public ReadOnly Property ActiveCell As Range
            Get
                Return CType(ActiveSheet, Worksheet).ActiveCell
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                Return New Window(Me)
            End Get
        End Property

        ''' <summary>The active workbook's names, workbook-wide ones as "Name", sheet ones as "Sheet!Name".</summary>
        Public ReadOnly Property Names As List(Of Name)
            Get
                Dim result As New List(Of Name)
                For Each definedName In mActiveWorkbook.mBook.DefinedNames
                    result.Add(New Name(definedName.Name))
                Next
                For Each sheet In mActiveWorkbook.mBook.Worksheets
                    For Each definedName In sheet.DefinedNames
                        result.Add(New Name(sheet.Name & "!" & definedName.Name))
                    Next
                Next
                Return result
            End Get
        End Property

        ''' <summary>Selects the range a name refers to, activating its sheet.</summary>
        Public Sub [Goto](Optional Reference As Object = Nothing, Optional Scroll As Object = Nothing)
            ' Reference must be a defined name here, as "Name" or "Sheet!Name", and Scroll is
            ' ignored; Excel also takes range references and returns to the previous Goto target
            ' when Reference is omitted, while this stub throws on an omitted Reference.
            Dim nameText = CStr(Reference)
            Dim definedName As IXLDefinedName
            If nameText.Contains("!") Then
                Dim parts = nameText.Split("!"c)
                definedName = mActiveWorkbook.mBook.Worksheet(parts(0)).DefinedName(parts(1))
            Else
                definedName = mActiveWorkbook.mBook.DefinedName(nameText)
            End If
            Dim target = definedName.Ranges.First()
            Dim sheet = mActiveWorkbook.SheetOf(target.Worksheet)
            Dim first = target.RangeAddress.FirstAddress
            Dim last = target.RangeAddress.LastAddress
            Call New Range(sheet, first.RowNumber, first.ColumnNumber, last.RowNumber, last.ColumnNumber).Select()
        End Sub

        Public Sub Quit()
            ' Every workbook is closed without saving and without a prompt, whatever DisplayAlerts
            ' holds, unlike Excel, which asks about unsaved changes while alerts are on.
            While mWorkbooks.Count > 0
                mWorkbooks.Item(1).Close(False)
            End While
        End Sub
    End Class

    ''' <summary>The window of the active workbook.</summary>
    Public Class Window
        Private mApplication As Application

        Friend Sub New(ByVal application As Application)
            mApplication = application
        End Sub

        Public ReadOnly Property RangeSelection As Range
            Get
                Return CType(mApplication.ActiveSheet, Worksheet).Selection
            End Get
        End Property
    End Class

    Public Class Name
        Friend Sub New(ByVal text As String)
            Me.Name = text
        End Sub

        Public ReadOnly Property Name As String
    End Class

    Public Enum XlFileFormat
        xlTemplate = 17
        xlOpenXMLWorkbookMacroEnabled = 52
        xlOpenXMLTemplate = 54
    End Enum

    Public Enum XlSearchDirection
        xlNext = 1
    End Enum

    Public Enum XlInsertShiftDirection
        xlShiftDown = -4121
    End Enum

    Public Enum XlInsertFormatOrigin
        xlFormatFromLeftOrAbove = 0
    End Enum

    Public Enum XlDeleteShiftDirection
        xlShiftUp = -4162
    End Enum

End Namespace
