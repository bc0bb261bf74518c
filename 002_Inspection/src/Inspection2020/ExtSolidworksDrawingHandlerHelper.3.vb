' Fills in the plus and minus tolerance values, their display strings and their precisions on an
' ExtDimension, choosing among several sources. SetDefaultTolerancesForDimension reads
' mApplicationOptions. When range tables are enabled, it uses the first range that contains the
' dimension's value. Otherwise it uses defaults keyed by the dimension's precision, or, for
' fractional linear dimensions, by the coarsest binary fraction the value lands on, converting
' each configured number from the option units into the dimension's units through an
' ExtAnnotationProcessor. SetDefaultTolerancesForDimensionToDocumentDefault copies the
' drawing-level values held in the mDrw fields instead. The two CalculateLimits methods turn a
' dimension into an untoleranced one-sided maximum or minimum.
Imports System.Text.RegularExpressions
Imports SolidWorks.Interop.swconst
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swpublished
Namespace Inspection2020
Partial Friend Class ExtSolidworksDrawingHandlerHelper
    Implements IDisposable



    ''' <summary>
    ''' Drawing-level linear tolerance text, which SetDefaultTolerancesForDimensionToDocumentDefault
    ''' copies verbatim into MinusTolValueStr and PlusTolValueStr alongside the numeric pair below.
    ''' </summary>
    Private mDrwDefaultLinearPlusTol As String
    Private mDrwDefaultLinearMinusTol As String
    ''' <summary>
    ''' Numeric counterparts of the linear strings: Max goes to PlusTolValue and Min goes to
    ''' MinusTolValue, with no unit conversion or rounding.
    ''' </summary>
    Private mDrwLinearTolMax As Double
    Private mDrwLinearTolMin As Double

    ''' <summary>
    ''' Angular equivalents of the linear fields above, used the same way when the dimension is
    ''' angular.
    ''' </summary>
    Private mDrwDefaultAngularPlusTol As String
    Private mDrwDefaultAngularMinusTol As String
    Private mdrwAngularTolMax As Double
    Private mdrwAngularTolMin As Double

    ''' <summary>
    ''' Angular and linear dimensions follow parallel paths, and in each the range table takes
    ''' precedence when it is enabled. Every number parsed here is in the option units (AngularUnits
    ''' or LengthUnits) and is converted to Dimension.UnitsByt before it is compared or stored. The
    ''' method returns early as soon as a matching range supplies both tolerances; otherwise it
    ''' falls through to the assignments at the end of its branch.
    ''' </summary>
    Private Sub SetDefaultTolerancesForDimension(ByRef Dimension As ExtDimension)


        Dim tolRange As ExtToleranceRange
        Dim upperLimit As Double
        Dim lowerLimit As Double
        Dim plusTol As Double
        Dim minusTol As Double
        Dim oObj As ExtAnnotationProcessor

        Dim tolRangeLower As Double
        Dim tolRangeUpper As Double
        ' All three digit counts start at the dimension's own precision and are handed to the unit
        ' conversions and then stored as tolerance precisions. Only the decimal linear branch
        ' replaces the two tolerance counts.
        Dim valueXSignificantDigits As Integer = Dimension.Precision
        Dim minusTolXSignificantDigits As Integer = Dimension.Precision
        Dim plusTolXSignificantDigits As Integer = Dimension.Precision
        If Dimension.IsAngular Then
            oObj = New ExtAnnotationProcessor
            ' With range tables switched on, the precision-keyed defaults in the Else branch are
            ' never consulted, even when no range matches.
            If mApplicationOptions.UseSpecifiedToleranceRanges Then

                ' Ranges are scanned in stored order, and the first one whose bounds contain the
                ' value is used, so overlapping ranges resolve to the earlier entry.
                For Each tolRange In mApplicationOptions.AngularRanges
                    ' A range whose limit text fails to parse is skipped, and the scan moves on to
                    ' the next entry.
                    If DoubleParse(tolRange.LowerLimit, lowerLimit, ExtAttributeSubType_e.None) AndAlso DoubleParse(tolRange.UpperLimit, upperLimit, ExtAttributeSubType_e.None) Then

                        ' Limits are converted into the dimension's units before the containment
                        ' test, using the value's digit count.
                        lowerLimit = oObj.ConvertAngularUnits(lowerLimit,
                                                                mApplicationOptions.AngularUnits,
                                                                Dimension.UnitsByt,
                                                                valueXSignificantDigits,
                                                                True)
                        ' The angular test that follows is half-open, with the lower bound
                        ' inclusive and the upper exclusive. So with ranges 0–30 and 30–90, a
                        ' value of exactly 30 falls in the second range.
                        upperLimit = oObj.ConvertAngularUnits(upperLimit,
                                                                mApplicationOptions.AngularUnits,
                                                                Dimension.UnitsByt,
                                                                valueXSignificantDigits,
                                                                True)

                        'Given new value, check if it is within specified range
                        If Dimension.Value >= lowerLimit AndAlso Dimension.Value < upperLimit Then
                            'Set the new tolerance values

                            If DoubleParse(tolRange.MinusTolerance, tolRangeLower, ExtAttributeSubType_e.None) AndAlso DoubleParse(tolRange.PlusTolerance, tolRangeUpper, ExtAttributeSubType_e.None) Then
                                'need to stop once a match is found.. array is ordered
                                Dimension.MinusTolValue = oObj.ConvertAngularUnits(tolRangeLower, mApplicationOptions.AngularUnits, Dimension.UnitsByt, minusTolXSignificantDigits, True)
                                ' Reached only when both tolerance strings parse; each side is
                                ' converted and formatted with its own digit count.
                                Dimension.PlusTolValue = oObj.ConvertAngularUnits(tolRangeUpper, mApplicationOptions.AngularUnits, Dimension.UnitsByt, plusTolXSignificantDigits, True)
                                Dimension.MinusTolValueStr = oObj.doubleToString(Dimension.MinusTolValue, minusTolXSignificantDigits, 0)
                                Dimension.PlusTolValueStr = oObj.doubleToString(Dimension.PlusTolValue, plusTolXSignificantDigits, 0)
                                Dimension.MinusTolPrecision = minusTolXSignificantDigits
                                Dimension.PlusTolPrecision = plusTolXSignificantDigits
                                ' Returning here skips the precision assignment after the If
                                ' block, which is why the precisions are also set just above.
                                Exit Sub
                            End If
                            ' A range that contains the value but whose tolerance text fails to
                            ' parse still ends the scan. No later range is tried, and the
                            ' tolerance values stay as they were, though the precisions are still
                            ' written after the loop.
                            Exit For
                        End If
                    End If
                Next

            Else


                ' Precision picks which configured angular pair applies, and only 0 through 8 are
                ' handled. With no Case Else, any other precision leaves minusTol and plusTol at
                ' their initial 0, which is then converted and written out as a zero tolerance.
                Select Case Dimension.Precision
                    Case 0
                        DoubleParse(mApplicationOptions.DefaultangularMinusTol0, minusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultangularPlusTol0, plusTol, ExtAttributeSubType_e.None)
                    Case 1
                        DoubleParse(mApplicationOptions.DefaultAngularMinusTol1, minusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultAngularPlusTol1, plusTol, ExtAttributeSubType_e.None)
                    Case 2
                        DoubleParse(mApplicationOptions.DefaultAngularMinusTol2, minusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultAngularPlusTol2, plusTol, ExtAttributeSubType_e.None)
                    Case 3
                        DoubleParse(mApplicationOptions.DefaultAngularMinusTol3, minusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultAngularPlusTol3, plusTol, ExtAttributeSubType_e.None)
                    Case 4
                        DoubleParse(mApplicationOptions.DefaultAngularMinusTol4, minusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultAngularPlusTol4, plusTol, ExtAttributeSubType_e.None)
                    Case 5
                        DoubleParse(mApplicationOptions.DefaultAngularMinusTol5, minusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultAngularPlusTol5, plusTol, ExtAttributeSubType_e.None)
                    Case 6
                        DoubleParse(mApplicationOptions.DefaultAngularMinusTol6, minusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultAngularPlusTol6, plusTol, ExtAttributeSubType_e.None)
                    Case 7
                        DoubleParse(mApplicationOptions.DefaultAngularMinusTol7, minusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultAngularPlusTol7, plusTol, ExtAttributeSubType_e.None)
                    Case 8
                        DoubleParse(mApplicationOptions.DefaultAngularMinusTol8, minusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultAngularPlusTol8, plusTol, ExtAttributeSubType_e.None)

                End Select
                ' The chosen defaults go through the same conversion and formatting as a range
                ' match, each with digit counts that began as Dimension.Precision.
                Dimension.MinusTolValue = oObj.ConvertAngularUnits(minusTol, mApplicationOptions.AngularUnits, Dimension.UnitsByt, minusTolXSignificantDigits, True)
                Dimension.PlusTolValue = oObj.ConvertAngularUnits(plusTol, mApplicationOptions.AngularUnits, Dimension.UnitsByt, plusTolXSignificantDigits, True)
                Dimension.MinusTolValueStr = oObj.doubleToString(Dimension.MinusTolValue, minusTolXSignificantDigits, 0)
                Dimension.PlusTolValueStr = oObj.doubleToString(Dimension.PlusTolValue, plusTolXSignificantDigits, 0)

            End If

            'Default option or spec established in the front
            Dimension.MinusTolPrecision = minusTolXSignificantDigits
            ' Reached after the default path and after a range scan that found no usable match; in
            ' the latter case only the two precisions change here.
            Dimension.PlusTolPrecision = plusTolXSignificantDigits


        Else
            ' The linear path mirrors the angular one, using LinearRanges, LengthUnits and
            ' ConvertLinearUnits.
            oObj = New ExtAnnotationProcessor

            ' As for angles, enabling range tables bypasses the decimal and fractional defaults
            ' entirely.
            If mApplicationOptions.UseSpecifiedToleranceRanges Then
                For Each tolRange In mApplicationOptions.LinearRanges
                    If DoubleParse(tolRange.LowerLimit, lowerLimit, ExtAttributeSubType_e.None) AndAlso DoubleParse(tolRange.UpperLimit, upperLimit, ExtAttributeSubType_e.None) Then

                        lowerLimit = oObj.ConvertLinearUnits(lowerLimit,
                                                                mApplicationOptions.LengthUnits,
                                                                Dimension.UnitsByt,
                                                                valueXSignificantDigits,
                                                                True)
                        ' The linear test that follows is the reverse of the angular one: lower
                        ' bound exclusive, upper inclusive. So with ranges 0–1 and 1–6, a value of
                        ' exactly 1 falls in the first range, whereas an angular value on a shared
                        ' bound goes to the upper range.
                        upperLimit = oObj.ConvertLinearUnits(upperLimit,
                                                                mApplicationOptions.LengthUnits,
                                                                Dimension.UnitsByt,
                                                                valueXSignificantDigits,
                                                                True)

                        'Given new value, check if it is within specified range
                        If Dimension.Value > lowerLimit AndAlso Dimension.Value <= upperLimit Then
                            'Set the new tolerance values

                            If DoubleParse(tolRange.MinusTolerance, tolRangeLower, ExtAttributeSubType_e.None) AndAlso DoubleParse(tolRange.PlusTolerance, tolRangeUpper, ExtAttributeSubType_e.None) Then
                                'need to stop once a match is found.. array is ordered
                                Dimension.MinusTolValue = oObj.ConvertLinearUnits(tolRangeLower, mApplicationOptions.LengthUnits, Dimension.UnitsByt, minusTolXSignificantDigits, True)
                                Dimension.PlusTolValue = oObj.ConvertLinearUnits(tolRangeUpper, mApplicationOptions.LengthUnits, Dimension.UnitsByt, plusTolXSignificantDigits, True)
                                Dimension.MinusTolValueStr = oObj.doubleToString(Dimension.MinusTolValue, minusTolXSignificantDigits, 0)
                                Dimension.PlusTolValueStr = oObj.doubleToString(Dimension.PlusTolValue, plusTolXSignificantDigits, 0)
                                Dimension.MinusTolPrecision = minusTolXSignificantDigits
                                Dimension.PlusTolPrecision = plusTolXSignificantDigits
                                Exit Sub
                            End If
                            ' As in the angular branch, a matching range with unparsable
                            ' tolerances stops the scan. Unlike that branch, nothing is assigned
                            ' after the loop, so a linear dimension with no usable range comes out
                            ' unchanged.
                            Exit For
                        End If
                    End If
                Next

            Else
                ' Double.MinValue marks a side as not configured; if no branch below parses a
                ' value into it, the checks at the end leave that side of the dimension untouched.
                Dim lengthMinusTol As Double = Double.MinValue
                Dim lengthPlusTol As Double = Double.MinValue
                ' Fractional dimensions keep the dimension's own precision for their tolerances;
                ' only the decimal branch takes digit counts from the option text.
                If Dimension.IsFractional Then
                    ' The floored value is stored as an Integer, giving the whole-number part.
                    Dim iWholeNum As Integer = Math.Floor(Dimension.Value)
                    ' Values below 1 floor to 0, and substituting 1 avoids a Mod by zero and makes
                    ' the Mod below return the value itself.
                    If iWholeNum = 0 Then
                        iWholeNum = 1
                    End If
                    ' Because the value lies between iWholeNum and iWholeNum + 1, Mod leaves only
                    ' the fractional part: 2.375 Mod 2 = 0.375, and 0.75 Mod 1 = 0.75.
                    Dim fFraction As Double = Dimension.Value Mod iWholeNum
                    ' Tests run from coarsest to finest and the first match wins, so 0.5 is
                    ' classed as a half although it is also a multiple of 0.25. For 0.375, Mod 0.5
                    ' gives 0.375 and Mod 0.25 gives 0.125, but Mod 0.125 gives 0, so 2.375 takes
                    ' the eighth-fraction tolerances.
                    If fFraction = 0 Then
                        ' A zero fraction means a whole number such as 3.0, which gets its own
                        ' tolerance pair.
                        DoubleParse(mApplicationOptions.DefaultLengthWholeFractionMinusTol, lengthMinusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultLengthWholeFractionPlusTol, lengthPlusTol, ExtAttributeSubType_e.None)
                    ElseIf (fFraction Mod 0.5) = 0 Then 'frac = 0.5
                        DoubleParse(mApplicationOptions.DefaultLengthHalfFractionMinusTol, lengthMinusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultLengthHalfFractionPlusTol, lengthPlusTol, ExtAttributeSubType_e.None)
                    ElseIf (fFraction Mod 0.25) = 0 Then 'frac = 0.25 or 0.75
                        DoubleParse(mApplicationOptions.DefaultLengthFourthFractionMinusTol, lengthMinusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultLengthFourthFractionPlusTol, lengthPlusTol, ExtAttributeSubType_e.None)
                    ElseIf (fFraction Mod 0.125) = 0 Then 'frac = 0.125 or 0.375 or 0.625 or 0.875
                        DoubleParse(mApplicationOptions.DefaultLengthEighthFractionMinusTol, lengthMinusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultLengthEighthFractionPlusTol, lengthPlusTol, ExtAttributeSubType_e.None)
                    ElseIf (fFraction Mod 0.0625) = 0 Then 'frac = 0.0625 or 0.1875 or 0.3125 or 0.4375 or 0.5625 or 0.6875 or 0.8125 or 0.9375
                        DoubleParse(mApplicationOptions.DefaultLengthSixteenthFractionMinusTol, lengthMinusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultLengthSixteenthFractionPlusTol, lengthPlusTol, ExtAttributeSubType_e.None)
                    ElseIf (fFraction Mod 0.03125) = 0 Then 'frac = 0.03125, 0.09375, ... 0.96875
                        DoubleParse(mApplicationOptions.DefaultLengthThirtySecondMinusTol, lengthMinusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultLengthThirtySecondPlusTol, lengthPlusTol, ExtAttributeSubType_e.None)
                    ElseIf (fFraction Mod 0.015625) = 0 Then '.015625 (1/64th), .046875(3/64), .078125(5/64) ...
                        DoubleParse(mApplicationOptions.DefaultLengthSixtyFourthMinusTol, lengthMinusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultLengthSixtyFourthPlusTol, lengthPlusTol, ExtAttributeSubType_e.None)
                    ElseIf (fFraction Mod 0.0078125) = 0 Then '.0078125 (1/128th), .0546875 (7/128), .1015625 (13/128), ....
                        DoubleParse(mApplicationOptions.DefaultLengthOneTwentyEighthMinusTol, lengthMinusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultLengthOneTwentyEighthPlusTol, lengthPlusTol, ExtAttributeSubType_e.None)
                    ElseIf (fFraction Mod 0.00390625) = 0 Then
                        DoubleParse(mApplicationOptions.DefaultLengthTwoFiftySixthMinusTol, lengthMinusTol, ExtAttributeSubType_e.None)
                        DoubleParse(mApplicationOptions.DefaultLengthTwoFiftySixthPlusTol, lengthPlusTol, ExtAttributeSubType_e.None)
                    End If
                Else

                    ' Each decimal precision has its own default pair. The tolerance digit counts
                    ' here come from ExtCommonModule.GetDecimalPrecision applied to the configured
                    ' tolerance text rather than from the dimension.
                    Select Case Dimension.Precision
                        Case 0
                            minusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthMinusTol0)
                            plusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthPlusTol0)
                            DoubleParse(mApplicationOptions.DefaultLengthMinusTol0, lengthMinusTol, ExtAttributeSubType_e.None)
                            DoubleParse(mApplicationOptions.DefaultLengthPlusTol0, lengthPlusTol, ExtAttributeSubType_e.None)
                        Case 1
                            minusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthMinusTol1)
                            plusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthPlusTol1)
                            DoubleParse(mApplicationOptions.DefaultLengthMinusTol1, lengthMinusTol, ExtAttributeSubType_e.None)
                            DoubleParse(mApplicationOptions.DefaultLengthPlusTol1, lengthPlusTol, ExtAttributeSubType_e.None)
                        Case 2
                            minusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthMinusTol2)
                            plusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthPlusTol2)
                            DoubleParse(mApplicationOptions.DefaultLengthMinusTol2, lengthMinusTol, ExtAttributeSubType_e.None)
                            DoubleParse(mApplicationOptions.DefaultLengthPlusTol2, lengthPlusTol, ExtAttributeSubType_e.None)
                        Case 3
                            minusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthMinusTol3)
                            plusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthPlusTol3)
                            DoubleParse(mApplicationOptions.DefaultLengthMinusTol3, lengthMinusTol, ExtAttributeSubType_e.None)
                            DoubleParse(mApplicationOptions.DefaultLengthPlusTol3, lengthPlusTol, ExtAttributeSubType_e.None)
                        Case 4
                            minusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthMinusTol4)
                            plusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthPlusTol4)
                            DoubleParse(mApplicationOptions.DefaultLengthMinusTol4, lengthMinusTol, ExtAttributeSubType_e.None)
                            DoubleParse(mApplicationOptions.DefaultLengthPlusTol4, lengthPlusTol, ExtAttributeSubType_e.None)
                        Case 5
                            minusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthMinusTol5)
                            plusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthPlusTol5)
                            DoubleParse(mApplicationOptions.DefaultLengthMinusTol5, lengthMinusTol, ExtAttributeSubType_e.None)
                            DoubleParse(mApplicationOptions.DefaultLengthPlusTol5, lengthPlusTol, ExtAttributeSubType_e.None)
                        Case 6
                            minusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthMinusTol6)
                            plusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthPlusTol6)
                            DoubleParse(mApplicationOptions.DefaultLengthMinusTol6, lengthMinusTol, ExtAttributeSubType_e.None)
                            DoubleParse(mApplicationOptions.DefaultLengthPlusTol6, lengthPlusTol, ExtAttributeSubType_e.None)
                        Case 7
                            minusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthMinusTol7)
                            plusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthPlusTol7)
                            DoubleParse(mApplicationOptions.DefaultLengthMinusTol7, lengthMinusTol, ExtAttributeSubType_e.None)
                            DoubleParse(mApplicationOptions.DefaultLengthPlusTol7, lengthPlusTol, ExtAttributeSubType_e.None)
                        ' Unlike the angular Select, this Case Else catches precision 8 and every
                        ' value outside 0 to 7, including negatives, so the decimal linear path
                        ' always chooses some configured pair.
                        Case Else
                            minusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthMinusTol8)
                            plusTolXSignificantDigits = ExtCommonModule.GetDecimalPrecision(mApplicationOptions.DefaultLengthPlusTol8)
                            DoubleParse(mApplicationOptions.DefaultLengthMinusTol8, lengthMinusTol, ExtAttributeSubType_e.None)
                            DoubleParse(mApplicationOptions.DefaultLengthPlusTol8, lengthPlusTol, ExtAttributeSubType_e.None)

                    End Select

                End If
                ' Precisions are stored before the conversions so that the conversion and
                ' formatting calls below read back the digit counts just chosen.
                Dimension.MinusTolPrecision = minusTolXSignificantDigits
                Dimension.PlusTolPrecision = plusTolXSignificantDigits
                ' A side still holding Double.MinValue had no matching fraction, so its existing
                ' value and string are kept.
                If lengthMinusTol <> Double.MinValue Then
                    Dimension.MinusTolValue = oObj.ConvertLinearUnits(lengthMinusTol, mApplicationOptions.LengthUnits, Dimension.UnitsByt, Dimension.MinusTolPrecision, True)
                    Dimension.MinusTolValueStr = oObj.doubleToString(Dimension.MinusTolValue, Dimension.MinusTolPrecision, 0)
                End If
                ' The plus side is checked independently, so one side can be updated while the
                ' other keeps its previous tolerance.
                If lengthPlusTol <> Double.MinValue Then
                    Dimension.PlusTolValue = oObj.ConvertLinearUnits(lengthPlusTol, mApplicationOptions.LengthUnits, Dimension.UnitsByt, Dimension.PlusTolPrecision, True)
                    Dimension.PlusTolValueStr = oObj.doubleToString(Dimension.PlusTolValue, Dimension.PlusTolPrecision, 0)
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the drawing-level tolerances straight onto the dimension, with no unit conversion and
    ''' without touching the tolerance precisions.
    ''' </summary>
    Private Sub SetDefaultTolerancesForDimensionToDocumentDefault(ByVal Dimension As ExtDimension)


        ' The angular flag selects which field set is copied; each Min field maps to the minus
        ' side and each Max field to the plus side.
        If Dimension.IsAngular Then
            Dimension.MinusTolValue = mdrwAngularTolMin
            Dimension.PlusTolValue = mdrwAngularTolMax
            Dimension.MinusTolValueStr = mDrwDefaultAngularMinusTol
            Dimension.PlusTolValueStr = mDrwDefaultAngularPlusTol
        Else
            Dimension.MinusTolValue = mDrwLinearTolMin
            Dimension.PlusTolValue = mDrwLinearTolMax
            Dimension.MinusTolValueStr = mDrwDefaultLinearMinusTol
            Dimension.PlusTolValueStr = mDrwDefaultLinearPlusTol
        End If

    End Sub

    ''' <summary>
    ''' Turns the dimension into a one-sided maximum: tolerancing is switched off, both numeric
    ''' tolerances and precisions are zeroed, and only the upper limit carries a value.
    ''' </summary>
    Private Sub CalculateLimitsForMaxDimension(ByRef Dimension As ExtDimension, ByVal overridenText As String)


        Dimension.IsToleranced = False
        Dimension.MinusTolValue = 0
        Dimension.PlusTolValue = 0
        ' The minus side reads "NA" because a maximum has no lower bound, while the plus side
        ' reads "0".
        Dimension.MinusTolValueStr = "NA"
        Dimension.PlusTolValueStr = "0"
        Dimension.MinusTolPrecision = 0
        Dimension.PlusTolPrecision = 0
        ' Non-empty override text takes precedence for the upper limit; an empty or Nothing
        ' override falls back to the dimension's ValueString.
        If Not String.IsNullOrEmpty(overridenText) Then
            Dimension.DimUpperLimitStr = overridenText
        Else
            Dimension.DimUpperLimitStr = Dimension.ValueString
        End If
        'We don't care about the low limit
        Dimension.DimLowerLimitStr = "NA"


    End Sub
    ''' <summary>
    ''' Mirror image of CalculateLimitsForMaxDimension for a minimum: the plus side and upper limit
    ''' become "NA", and only the lower limit carries a value.
    ''' </summary>
    Private Sub CalculateLimitsForMinDimension(ByRef Dimension As ExtDimension, ByVal overridenText As String)

        Dimension.IsToleranced = False
        Dimension.MinusTolValue = 0
        Dimension.PlusTolValue = 0
        ' Here the minus side shows "0" and the plus side "NA", the reverse of the maximum case.
        Dimension.MinusTolValueStr = "0"
        Dimension.PlusTolValueStr = "NA"
        Dimension.MinusTolPrecision = 0
        Dimension.PlusTolPrecision = 0
        'We don't care about the upper limit
        Dimension.DimUpperLimitStr = "NA"
        ' Uses the same override rule as the maximum: non-empty override text wins; otherwise
        ' ValueString is used.
        If Not String.IsNullOrEmpty(overridenText) Then
            Dimension.DimLowerLimitStr = overridenText
        Else
            Dimension.DimLowerLimitStr = Dimension.ValueString
        End If


    End Sub
End Class
End Namespace
