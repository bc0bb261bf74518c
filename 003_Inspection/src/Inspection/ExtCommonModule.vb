Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Inspection
''' <summary>
''' Shared helpers of the model: number parts of balloon numbers, tolerance and value texts, and
''' the data folders.
''' </summary>
Public Module ExtCommonModule

    ''' <summary>
    ''' Decimal separator of values shown to the user. Set through XCTUserControl.DecimalSeparator.
    ''' </summary>
    Public DECIMALSEPARATOR As String = "."

    ''' <summary>
    ''' Marks the start of the copy suffix of an object id. GenerateSubTreeGUID joins the ids of an
    ''' unlinked copy with it, so GetOriginalGUID cuts there.
    ''' </summary>
    Public Const IDDELIMITER As String = ":"

    Private mProjectTemplatePaths As String()

    ''' <summary>
    ''' The folders searched for project templates; by default the common data folder, where
    ''' ExtProjectTemplateXML.Serialize writes ProjectTemplates.xml.
    ''' </summary>
    Public Property ProjectTemplatePaths() As String()
        Get
            If mProjectTemplatePaths Is Nothing Then
                Return New String() {GetCommonAppDataFolder()}
            End If
            Return mProjectTemplatePaths
        End Get
        Set(ByVal value As String())
            mProjectTemplatePaths = value
        End Set
    End Property

    ''' <summary>
    ''' The first number in the text, e.g. "K12.3" gives "12.3", or with wholeNumber "12". Empty
    ''' when the text holds no digit.
    ''' </summary>
    Public Function GetNumericPartAsString(ByVal text As String, ByVal wholeNumber As Boolean) As String
        If String.IsNullOrEmpty(text) Then Return ""
        Dim pattern As String = If(wholeNumber, "\d+", "\d+(\.\d+)*")
        Return Regex.Match(text, pattern).Value
    End Function

    ''' <summary>
    ''' The first number in the text as a Double ("K12.3" gives 12.3, or with wholeNumber 12);
    ''' Double.MinValue when the text holds no digit.
    ''' </summary>
    Public Function GetNumericPart(ByVal text As String, ByVal wholeNumber As Boolean) As Double
        If String.IsNullOrEmpty(text) Then Return Double.MinValue
        Dim numberText As String = Regex.Match(text, If(wholeNumber, "\d+", "\d+(\.\d+)?")).Value
        If numberText = "" Then Return Double.MinValue
        Return Double.Parse(numberText, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Every number in the text in order, e.g. "12.3" gives {12, 3}; an empty array when there is
    ''' none.
    ''' </summary>
    Public Function ParseNumberFromString2(ByVal text As String) As Integer()
        If String.IsNullOrEmpty(text) Then Return New Integer() {}
        Return Regex.Matches(text, "\d+").Cast(Of Match)().Select(Function(m) CInt(m.Value)).ToArray()
    End Function

    ''' <summary>
    ''' Compares dotted numbers part by part ("1.10" is after "1.9", "01" equals "1"); a missing part
    ''' counts as 0. Returns -1, 0 or 1.
    ''' </summary>
    Public Function CompareVersionString(ByVal version1 As String, ByVal version2 As String) As Integer
        Dim parts1 As String() = If(version1, "").Split("."c)
        Dim parts2 As String() = If(version2, "").Split("."c)
        For index As Integer = 0 To Math.Max(parts1.Length, parts2.Length) - 1
            Dim part1 As String = If(index < parts1.Length, parts1(index).Trim, "0")
            Dim part2 As String = If(index < parts2.Length, parts2(index).Trim, "0")
            Dim number1, number2 As Long
            Dim result As Integer
            If Long.TryParse(part1, number1) AndAlso Long.TryParse(part2, number2) Then
                result = number1.CompareTo(number2)
            Else
                result = String.CompareOrdinal(part1, part2)
            End If
            If result <> 0 Then Return Math.Sign(result)
        Next
        Return 0
    End Function

    ''' <summary>
    ''' A positive tolerance without a sign gets a leading "+"; other texts stay as they are, so a
    ''' second call changes nothing.
    ''' </summary>
    Public Function AddPlusSign(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return value
        Dim trimmed As String = value.Trim
        Dim number As Double
        If Not trimmed.StartsWith("+") AndAlso Double.TryParse(trimmed.Replace(DECIMALSEPARATOR, "."), NumberStyles.Float, CultureInfo.InvariantCulture, number) AndAlso number > 0 Then
            Return "+" & trimmed
        End If
        Return value
    End Function

    ''' <summary>
    ''' Writes the decimal separator between digits as DECIMALSEPARATOR, e.g. "12.5" becomes "12,5"
    ''' when the separator is ",".
    ''' </summary>
    Public Sub LocalizeValue(ByRef value As String)
        If String.IsNullOrEmpty(value) OrElse String.IsNullOrEmpty(DECIMALSEPARATOR) Then Return
        value = Regex.Replace(value, "(?<=\d)[.,](?=\d)", DECIMALSEPARATOR.Replace("$", "$$"))
    End Sub

    ''' <summary>
    ''' The program's folder in the data folder shared by all users; created when missing, since
    ''' files are written there.
    ''' </summary>
    Public Function GetCommonAppDataFolder() As String
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Inspection")
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' The program's folder in the user's data folder (ExtDebugLogger creates it when missing).
    ''' </summary>
    Public Function GetUserAppDataFolder() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Inspection")
    End Function

End Module
End Namespace
