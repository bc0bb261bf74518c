Namespace Inspection
    ''' <summary>
    ''' Excel format strings for zero to six decimals; each field's name gives the count.
    ''' </summary>
    Public Class ExtExcelNumberFormat
        ' defines the number format of the values to be exported
        Public zero As String = "0"
        Public one As String = "0.0"
        Public two As String = "0.00"
        Public three As String = "0.000"
        Public four As String = "0.0000"
        Public five As String = "0.00000"
        Public six As String = "0.000000"
    End Class
End Namespace
