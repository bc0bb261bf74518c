' Sets the tolerance and limit values of a dimension that has no tolerance type of its own. If the
' characteristic is marked as toleranced, it first applies default tolerances, taken either from
' the document default or from application settings. It then computes the lower and upper limits
' and formats them as fractions or as decimals. It next looks for a hard-coded plus/minus
' tolerance in the dimension's prefix text, and in the suffix text only if the prefix has none. A
' value found there replaces the tolerances with a symmetric pair and recomputes the limits. The
' options object and both regex fields must be set before the call, and any exception zeroes both
' tolerances.
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Inspection2020.ExtDrariViaCharacteristic

Imports EM = Inspection2020.ExtInspectionModule
Imports EApp = EPDM.Interop.epdm.IEdmVault7
Imports EFile = EPDM.Interop.epdm.IEdmFile5
Imports EFolder = EPDM.Interop.epdm.IEdmFolder6
Imports SwConst = SolidWorks.Interop.swconst
Imports SW = SolidWorks.Interop.sldworks
Imports SWDXP = SolidWorks.Interop.swdimxpert
Imports SWPUB = SolidWorks.Interop.swpublished
Imports VB = Microsoft.VisualBasic

Namespace Inspection2020
Partial Friend Class ExtSolidworksDrawingHandlerHelper
    Implements IDisposable

    ''' <summary>
    ''' Read here for two settings: whether to use the document default linear tolerance, and
    ''' whether FractionBase equals "Fractional".
    ''' </summary>
    Private mApplicationOptions As ExtApplicationOptions
    ''' <summary>
    ''' Searched in the prefix or suffix text of decimal dimensions, and only the first match is
    ''' used; any "&lt;MOD-PM&gt;" token in the match is removed before the number is read.
    ''' </summary>
    Private RegExHardCodedTolerance As Regex
    ''' <summary>
    ''' Fractional counterpart of the pattern above; its match text goes through FractionToDecimal
    ''' before the numeric check.
    ''' </summary>
    Private RegExHardCodedToleranceFrac As Regex

    ''' <summary>
    ''' Dimension is updated in place; fractionBase is passed on to GetFractionalPrecision and
    ''' GetRoundedFractionS for every fraction string built here.
    ''' </summary>
    Private Sub ApplyDefaultTolerances(ByRef Dimension As ExtDimension, ByVal fractionBase As Integer, ByVal allTxtPrefix As String, ByVal allTxtSuffix As String)
        Dim matchResults As MatchCollection
        Dim anoProc As ExtAnnotationProcessor
        Dim prefixTolValue As Double
        Dim suffixTolValue As Double

        ' A dimension that already has a tolerance type is left untouched.
        If Dimension.TolType = TolSolidworks.tcNONE Then
            Try
                ' Any exception here, including a failed cast to ExtDrariViaCharacteristic,
                ' goes to the Catch.
                If CType(Dimension, ExtDrariViaCharacteristic).IsToleranced Then

                    ' The processor is used only to format the decimal limit strings below.
                    anoProc = New ExtAnnotationProcessor
                    If (mApplicationOptions.UseDocumentDefaultLinearTolerance) Then
                        SetDefaultTolerancesForDimensionToDocumentDefault(Dimension)
                    Else
                        SetDefaultTolerancesForDimension(Dimension)
                    End If
                    ' MinusTolValue is added, so it holds a negative or zero offset: a value of 10
                    ' with tolerances -0.1 and +0.1 gives limits 9.9 and 10.1.
                    Dimension.DimLowerLimit = Dimension.Value + Dimension.MinusTolValue
                    Dimension.DimUpperLimit = Dimension.Value + Dimension.PlusTolValue
                    ' Fraction strings need both a fractional dimension and the "Fractional"
                    ' option; a fractional dimension under any other option is formatted as a
                    ' decimal.
                    If Dimension.IsFractional AndAlso mApplicationOptions.FractionBase.Equals("Fractional") Then
                        ' Each limit gets its own precision, computed from fractionBase and that
                        ' limit's value, while the two tolerance strings use fractionBase
                        ' directly.
                        Dim fractionalPrecision As Integer = GetFractionalPrecision(fractionBase, Dimension.DimLowerLimit)
                        Dim fractionalPrecisionMax As Integer = GetFractionalPrecision(fractionBase, Dimension.DimUpperLimit)
                        CType(Dimension, ExtDrariViaCharacteristic).DimLowerLimitStr = GetRoundedFractionS(Dimension.DimLowerLimit, fractionalPrecision)
                        CType(Dimension, ExtDrariViaCharacteristic).DimUpperLimitStr = GetRoundedFractionS(Dimension.DimUpperLimit, fractionalPrecisionMax)
                        CType(Dimension, ExtDrariViaCharacteristic).MinusTolValueStr = GetRoundedFractionS(Dimension.MinusTolValue, fractionBase)
                        CType(Dimension, ExtDrariViaCharacteristic).PlusTolValueStr = GetRoundedFractionS(Dimension.PlusTolValue, fractionBase)
                    Else
                        ' Each limit string uses the larger of the dimension precision and that
                        ' side's tolerance precision: with precision 2 and minus precision 3, a
                        ' lower limit of 9.875 keeps three decimals.
                        If Dimension.Precision > Dimension.MinusTolPrecision Then
                            CType(Dimension, ExtDrariViaCharacteristic).DimLowerLimitStr = anoProc.doubleToString(Dimension.DimLowerLimit, Dimension.Precision, 0)
                        Else
                            CType(Dimension, ExtDrariViaCharacteristic).DimLowerLimitStr = anoProc.doubleToString(Dimension.DimLowerLimit, Dimension.MinusTolPrecision, 0)
                        End If
                        If Dimension.Precision > Dimension.PlusTolPrecision Then
                            CType(Dimension, ExtDrariViaCharacteristic).DimUpperLimitStr = anoProc.doubleToString(Dimension.DimUpperLimit, Dimension.Precision, 0)
                        Else
                            CType(Dimension, ExtDrariViaCharacteristic).DimUpperLimitStr = anoProc.doubleToString(Dimension.DimUpperLimit, Dimension.PlusTolPrecision, 0)
                        End If
                    End If
                End If

                ' This search runs whether or not IsToleranced was true, so hard-coded text
                ' overrides any defaults applied above.
                If Dimension.IsFractional Then
                    matchResults = RegExHardCodedToleranceFrac.Matches(allTxtPrefix)
                Else
                    matchResults = RegExHardCodedTolerance.Matches(allTxtPrefix)
                End If

                ' The suffix is searched only when the prefix has no match, so a prefix tolerance
                ' takes precedence.
                If matchResults.Count > 0 Then
                    Dim tolTxt As String = matchResults(0).Value.Replace("<MOD-PM>", "").Trim
                    ' If the fraction conversion fails, the original text is kept and the numeric
                    ' test below decides whether it is used.
                    If Dimension.IsFractional AndAlso FractionToDecimal(tolTxt, prefixTolValue) Then tolTxt = prefixTolValue.ToString
                    ' Non-numeric match text leaves the tolerances and limits as they were.
                    If IsNumeric(tolTxt) Then
                        ' The tolerance is converted to Single and applied as an equal plus and
                        ' minus pair, while the strings keep the text as written.
                        Dim tol As Single = CSng(tolTxt)
                        Dimension.MinusTolValue = -tol
                        Dimension.PlusTolValue = tol
                        CType(Dimension, ExtDrariViaCharacteristic).MinusTolValueStr = "-" & tolTxt
                        CType(Dimension, ExtDrariViaCharacteristic).PlusTolValueStr = tolTxt
                        ' The rounding digits come from the text length, so "0.05" (length 4)
                        ' rounds to 5 decimals, and "5" rounds to the dimension precision when
                        ' that is larger than 1. The digit count is capped at 15, the most
                        ' Math.Round accepts.
                        If tolTxt.Contains(DECIMALSEPARATOR) Then
                            Dimension.DimLowerLimit = Math.Round(Dimension.Value + Dimension.MinusTolValue, Math.Min(tolTxt.Length + 1, 15), MidpointRounding.AwayFromZero)
                            Dimension.DimUpperLimit = Math.Round(Dimension.Value + Dimension.PlusTolValue, Math.Min(tolTxt.Length + 1, 15), MidpointRounding.AwayFromZero)
                        Else
                            Dimension.DimLowerLimit = Math.Round(Dimension.Value + Dimension.MinusTolValue, Math.Max(tolTxt.Length, Dimension.Precision), MidpointRounding.AwayFromZero)
                            Dimension.DimUpperLimit = Math.Round(Dimension.Value + Dimension.PlusTolValue, Math.Max(tolTxt.Length, Dimension.Precision), MidpointRounding.AwayFromZero)
                        End If

                        ' Unlike the default branch, this test ignores the FractionBase option,
                        ' and both limits use fractionBase rather than a per-limit precision.
                        If Dimension.IsFractional Then
                            CType(Dimension, ExtDrariViaCharacteristic).DimLowerLimitStr = GetRoundedFractionS(Dimension.DimLowerLimit, fractionBase)
                            CType(Dimension, ExtDrariViaCharacteristic).DimUpperLimitStr = GetRoundedFractionS(Dimension.DimUpperLimit, fractionBase)
                            CType(Dimension, ExtDrariViaCharacteristic).MinusTolValueStr = GetRoundedFractionS(Dimension.MinusTolValue, fractionBase)
                            CType(Dimension, ExtDrariViaCharacteristic).PlusTolValueStr = GetRoundedFractionS(Dimension.PlusTolValue, fractionBase)
                        Else
                            ' The rounded Doubles become strings through implicit conversion, with
                            ' no fixed number of decimals.
                            CType(Dimension, ExtDrariViaCharacteristic).DimLowerLimitStr = Dimension.DimLowerLimit
                            CType(Dimension, ExtDrariViaCharacteristic).DimUpperLimitStr = Dimension.DimUpperLimit
                        End If

                        ' The matched tolerance text is removed from the prefix.
                        allTxtPrefix = allTxtPrefix.Replace(matchResults(0).Value, "")
                    End If
                Else
                    ' The suffix branch repeats the prefix steps on allTxtSuffix, using the same
                    ' choice of pattern.
                    If Dimension.IsFractional Then
                        matchResults = RegExHardCodedToleranceFrac.Matches(allTxtSuffix)
                    Else
                        matchResults = RegExHardCodedTolerance.Matches(allTxtSuffix)
                    End If
                    If matchResults.Count > 0 Then
                        Dim tolTxt As String = matchResults(0).Value.Replace("<MOD-PM>", "").Trim
                        If Dimension.IsFractional AndAlso FractionToDecimal(tolTxt, suffixTolValue) Then tolTxt = suffixTolValue.ToString
                        If IsNumeric(tolTxt) Then
                            Dim tol As Single = CSng(tolTxt)
                            Dimension.MinusTolValue = -tol
                            Dimension.PlusTolValue = tol
                            CType(Dimension, ExtDrariViaCharacteristic).MinusTolValueStr = "-" & tolTxt
                            CType(Dimension, ExtDrariViaCharacteristic).PlusTolValueStr = tolTxt
                            ' The same length-based rounding as in the prefix branch applies here.
                            If tolTxt.Contains(DECIMALSEPARATOR) Then
                                Dimension.DimLowerLimit = Math.Round(Dimension.Value + Dimension.MinusTolValue, Math.Min(tolTxt.Length + 1, 15), MidpointRounding.AwayFromZero)
                                Dimension.DimUpperLimit = Math.Round(Dimension.Value + Dimension.PlusTolValue, Math.Min(tolTxt.Length + 1, 15), MidpointRounding.AwayFromZero)
                            Else
                                Dimension.DimLowerLimit = Math.Round(Dimension.Value + Dimension.MinusTolValue, Math.Max(tolTxt.Length, Dimension.Precision), MidpointRounding.AwayFromZero)
                                Dimension.DimUpperLimit = Math.Round(Dimension.Value + Dimension.PlusTolValue, Math.Max(tolTxt.Length, Dimension.Precision), MidpointRounding.AwayFromZero)
                            End If

                            If Dimension.IsFractional Then
                                CType(Dimension, ExtDrariViaCharacteristic).DimLowerLimitStr = GetRoundedFractionS(Dimension.DimLowerLimit, fractionBase)
                                CType(Dimension, ExtDrariViaCharacteristic).DimUpperLimitStr = GetRoundedFractionS(Dimension.DimUpperLimit, fractionBase)
                                CType(Dimension, ExtDrariViaCharacteristic).MinusTolValueStr = GetRoundedFractionS(Dimension.MinusTolValue, fractionBase)
                                CType(Dimension, ExtDrariViaCharacteristic).PlusTolValueStr = GetRoundedFractionS(Dimension.PlusTolValue, fractionBase)
                            Else
                                CType(Dimension, ExtDrariViaCharacteristic).DimLowerLimitStr = Dimension.DimLowerLimit
                                CType(Dimension, ExtDrariViaCharacteristic).DimUpperLimitStr = Dimension.DimUpperLimit
                            End If

                            ' The matched tolerance text is removed from the suffix.
                            allTxtSuffix = allTxtSuffix.Replace(matchResults(0).Value, "")
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Only the tolerances are reset here; limits and strings already set before the
                ' exception remain as they were.
                Dimension.MinusTolValue = 0
                Dimension.PlusTolValue = 0
            End Try
        End If
    End Sub

End Class
End Namespace
