' Holds Excel number format strings, one per decimal-place count from zero to six.
Namespace Inspection2020
Public Class ExtExcelNumberFormat

    Public zero As String = "0"
    Public one As String = "0.0"
    Public two As String = "0.00"
    Public three As String = "0.000"
    Public four As String = "0.0000"
    Public five As String = "0.00000"
    Public six As String = "0.000000"
End Class
End Namespace
