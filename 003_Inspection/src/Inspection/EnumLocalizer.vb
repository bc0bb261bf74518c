' Turns the program's enumeration values into localized text for display, either as a bare string
' or paired with the value in an EnumDisplayer. Each Translate function maps one enum member to an
' AppStrings resource through a Select Case. Each GetLocalized function walks every declared
' member of its enum by reflection and passes it to the matching Translate function, so list order
' follows the enum's members sorted by underlying value. The resulting items keep the real enum
' value next to its caption, so a caller can show DisplayValue and read Key back, and
' EnumDisplayer.Equals matches items by key alone.
Namespace Inspection
''' <summary>
''' A class that holds enum key value and a display value
''' </summary>
Class EnumDisplayer(Of T As Structure)
    ''' <summary>
    ''' Enum value this pair stands for; set once in the constructor and exposed read-only through
    ''' Key.
    ''' </summary>
    Private m_key As T
    ''' <summary>
    ''' Caption shown for m_key, supplied by the caller and not changed after construction.
    ''' </summary>
    Private val As String

    ''' <summary>
    ''' Construct an enum value / display value pair
    ''' </summary>
    ''' <param name="key">The enum value</param>
    ''' <param name="displayValue">The localized value to display</param>
    Public Sub New(ByVal key As T, ByVal displayValue As String)
        m_key = key
        val = displayValue
    End Sub

    ''' <summary>
    ''' The enum key
    ''' </summary>
    Public ReadOnly Property Key() As T
        Get
            Return m_key
        End Get
    End Property

    ''' <summary>
    ''' The display value
    ''' </summary>
    Public ReadOnly Property DisplayValue() As String
        Get
            Return val
        End Get
    End Property

    ''' <summary>
    ''' Two displayers are equal when they are the same object or, failing that, when the other is
    ''' an EnumDisplayer of the same T whose Key equals this Key. The caption plays no part, so
    ''' (Box, "Box") and (Box, "Kasten") compare equal.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim res As Boolean = MyBase.Equals(obj)
        If res = False Then
            ' TryCast gives Nothing for Nothing, for unrelated objects and for an EnumDisplayer
            ' built over a different enum type, so all of those compare unequal.
            Dim other As EnumDisplayer(Of T) = TryCast(obj, EnumDisplayer(Of T))
            If other IsNot Nothing Then
                ' Key is a Structure, so Equals compares boxed values, and the same member wrapped
                ' in two separate objects still matches.
                res = other.Key.Equals(Me.Key)
            End If
        End If
        Return res
    End Function
End Class

''' <summary>
''' A class with static methods that produce localized enums.
''' </summary>
Class EnumLocalizer

    ''' <summary>
    ''' Translate attribute classification to string
    ''' </summary>
    ''' <param name="classification">The classification to translate</param>
    ''' <returns>Localized string</returns>
    Public Shared Function TranslateClassificationToString(ByVal classification As ExtAttributeClassification_e) As String
        ' Stays empty for any classification without a case below, for example a numeric value
        ' that names no member.
        Dim txt As String = ""

        ' Returns only the caption; TranslateClassification further down maps the same four
        ' members to the same texts but wraps them with the value.
        Select Case classification
            Case ExtAttributeClassification_e.Critical
                txt = AppStrings.txtCritical
            Case ExtAttributeClassification_e.Incidental
                txt = AppStrings.txtIncidental
            Case ExtAttributeClassification_e.Major
                txt = AppStrings.txtMajor
            Case ExtAttributeClassification_e.Minor
                txt = AppStrings.txtMinor
        End Select

        Return txt
    End Function

    ''' <summary>
    ''' Translate attribute type to string
    ''' </summary>
    ''' <param name="type">The type to translate</param>
    ''' <returns>Localized string</returns>
    Public Shared Function TranslateTypeToString(ByVal type As ExtAttributeType_e) As String
        ' Any type without a case below returns an empty string.
        Dim retString As String = ""

        Select Case type
            Case ExtAttributeType_e.Dimension
                retString = AppStrings.txtDimension

            ' Several members share one caption: both GTOL members show the GTOL text, MLeader and
            ' Leader show the leader text, and Note and MNote show the note text. The caption
            ' therefore cannot be mapped back to a single type.
            Case ExtAttributeType_e.GTOL, ExtAttributeType_e.GTOL_MACAD
                retString = AppStrings.txtGTOL

            Case ExtAttributeType_e.ProxyEntity
                retString = AppStrings.txtProxyEntity

            Case ExtAttributeType_e.MLeader, ExtAttributeType_e.Leader
                retString = AppStrings.txtLeader

            Case ExtAttributeType_e.Note, ExtAttributeType_e.MNote
                retString = AppStrings.txtNote

            Case ExtAttributeType_e.SurfaceFinishSymbol
                retString = AppStrings.txtSurfaceFinish

            Case ExtAttributeType_e.Symbol
                retString = AppStrings.txtSymbol

            Case ExtAttributeType_e.WeldSymbol
                retString = AppStrings.txtWeldSymbol

            Case ExtAttributeType_e.HoleCallout
                retString = AppStrings.txtHoleCallout

            Case ExtAttributeType_e.HoleTable
                retString = AppStrings.txtHoleTable
        End Select

        Return retString
    End Function

    ''' <summary>
    ''' Translate subtype to string
    ''' </summary>
    ''' <param name="subType">The subtype to translate</param>
    ''' <returns>Localized string</returns>
    Public Shared Function TranslateSubTypeToString(ByVal subType As ExtAttributeSubType_e) As String
        ' Starts from the NA caption, so a subtype not matched below, including a value outside
        ' the enum, displays as NA rather than as the empty string the two functions above return.
        Dim retString As String = AppStrings.txtNA

        Select Case subType
            Case ExtAttributeSubType_e.Angular
                retString = AppStrings.txtAngular

            Case ExtAttributeSubType_e.Angularity
                retString = AppStrings.txtAngularity

            Case ExtAttributeSubType_e.Circularity
                retString = AppStrings.txtCircularity

            Case ExtAttributeSubType_e.Concentricity
                retString = AppStrings.txtConcentricity

            Case ExtAttributeSubType_e.Cylindricity
                retString = AppStrings.txtCylindricity

            Case ExtAttributeSubType_e.Diameter
                retString = AppStrings.txtDiameter

            Case ExtAttributeSubType_e.Flatness
                retString = AppStrings.txtFlatness

            Case ExtAttributeSubType_e.Length
                retString = AppStrings.txtLength

            Case ExtAttributeSubType_e.Parallelism
                retString = AppStrings.txtParallelism

            Case ExtAttributeSubType_e.Perpendicularity
                retString = AppStrings.txtPerpendicularity

            Case ExtAttributeSubType_e.Position
                retString = AppStrings.txtPosition

            Case ExtAttributeSubType_e.Profile
                retString = AppStrings.txtProfile

            Case ExtAttributeSubType_e.ProfileOfALine
                retString = AppStrings.txtProfileOfLine

            Case ExtAttributeSubType_e.Radial
                retString = AppStrings.txtRadial

            Case ExtAttributeSubType_e.Runout
                retString = AppStrings.txtRunout

            Case ExtAttributeSubType_e.Straightness
                retString = AppStrings.txtStraightness

            Case ExtAttributeSubType_e.Symmetry
                retString = AppStrings.txtSymmetry

            Case ExtAttributeSubType_e.TotalRunout
                retString = AppStrings.txtTotalRunout

            Case ExtAttributeSubType_e.Roughness
                retString = AppStrings.txtRoughness

            Case ExtAttributeSubType_e.ChamferSize
                retString = AppStrings.txtChamferSize

            Case ExtAttributeSubType_e.ChamferAngle
                retString = AppStrings.txtChamferAngle

            Case ExtAttributeSubType_e.NA
                retString = AppStrings.txtNA

        End Select

        Return retString
    End Function

    ''' <summary>
    ''' Get list of localized balloon shapes
    ''' </summary>
    ''' <returns>List of EnumDisplayer items</returns>
    Public Shared Function GetLocalizedBalloonShapes() As List(Of EnumDisplayer(Of ExtBalloonShapes_e))
        ' Order matters here: the result is meant to line up with the enum's own member order.
        Dim list As New List(Of EnumDisplayer(Of ExtBalloonShapes_e))

        ' GetNames and GetValues both sort members by underlying value, so index i in the two
        ' arrays refers to the same member; the loop relies on that pairing.
        Dim enumNames As String() = [Enum].GetNames(GetType(ExtBalloonShapes_e))
        Dim enumValues As Array = [Enum].GetValues(GetType(ExtBalloonShapes_e))

        ' An enum with no members gives an empty array and so an empty list.
        If enumNames IsNot Nothing Then
            For i As Integer = 0 To enumNames.Length - 1
                ' Each element of the untyped Array is an Object that is converted to the enum
                ' parameter type on the call. TranslateBalloonType has a Case Else, so no Nothing
                ' entries are added.
                list.Add(TranslateBalloonType(enumValues(i)))
            Next
        End If

        Return list
    End Function

    ''' <summary>
    ''' Get list of localized balloon shapes
    ''' </summary>
    ''' <returns>List of EnumDisplayer items</returns>
    Public Shared Function GetLocalizedBalloonShapesExcludeVDA() As List(Of EnumDisplayer(Of ExtBalloonShapes_e))
        Dim list As New List(Of EnumDisplayer(Of ExtBalloonShapes_e))

        ' Names are read alongside values because the filter below works on the member name, not
        ' the value.
        Dim enumNames As String() = [Enum].GetNames(GetType(ExtBalloonShapes_e))
        Dim enumValues As Array = [Enum].GetValues(GetType(ExtBalloonShapes_e))

        If enumNames IsNot Nothing Then
            For i As Integer = 0 To enumNames.Length - 1
                ' Only the member whose name is VDA is dropped; every other shape keeps its
                ' position, so the list equals GetLocalizedBalloonShapes minus that one entry.
                If enumNames(i) <> "VDA" Then
                    list.Add(TranslateBalloonType(enumValues(i)))
                End If
            Next
        End If

        Return list
    End Function

    ''' <summary>
    ''' Wraps one balloon shape with its localized caption. Listed shapes get an AppStrings text;
    ''' anything else falls through to the name-based fallback at the end.
    ''' </summary>
    Public Shared Function TranslateBalloonType(ByVal balloonShape As ExtBalloonShapes_e) As EnumDisplayer(Of ExtBalloonShapes_e)
        Dim item As EnumDisplayer(Of ExtBalloonShapes_e) = Nothing

        Select Case balloonShape
            Case ExtBalloonShapes_e.Box
                ' Each case passes the literal member rather than balloonShape; the stored Key is
                ' the same value either way.
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(ExtBalloonShapes_e.Box, AppStrings.txtBox)

            Case ExtBalloonShapes_e.Circular
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(ExtBalloonShapes_e.Circular, AppStrings.txtCircular)

            Case ExtBalloonShapes_e.Diamond
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(ExtBalloonShapes_e.Diamond, AppStrings.txtDiamond)

            Case ExtBalloonShapes_e.Flag_Pentagon
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(ExtBalloonShapes_e.Flag_Pentagon, AppStrings.txtFlagPentagon)

            Case ExtBalloonShapes_e.Flag_Triangle
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(ExtBalloonShapes_e.Flag_Triangle, AppStrings.txtFlagTriangle)

            Case ExtBalloonShapes_e.Hexagon
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(ExtBalloonShapes_e.Hexagon, AppStrings.txtHexagon)

            Case ExtBalloonShapes_e.Inspection
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(ExtBalloonShapes_e.Inspection, AppStrings.txtInspection)

            Case ExtBalloonShapes_e.Pentagon
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(ExtBalloonShapes_e.Pentagon, AppStrings.txtPentagon)

            Case ExtBalloonShapes_e.Square
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(ExtBalloonShapes_e.Square, AppStrings.txtSquare)

            Case ExtBalloonShapes_e.Square_Circle
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(ExtBalloonShapes_e.Square_Circle, AppStrings.txtSquareCircle)

            Case ExtBalloonShapes_e.Triangle
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(ExtBalloonShapes_e.Triangle, AppStrings.txtTriangle)

            ' VDA still translates here even though GetLocalizedBalloonShapesExcludeVDA leaves it
            ' out of its list.
            Case ExtBalloonShapes_e.VDA
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(ExtBalloonShapes_e.VDA, AppStrings.txtVDA)

            Case ExtBalloonShapes_e.None
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(ExtBalloonShapes_e.None, AppStrings.txtNone)

            Case Else
                ' Any member without a case shows its identifier exactly as declared in the enum.
                ' A numeric value that names no member gets Nothing as its caption, because
                ' Enum.GetName returns Nothing for it.
                item = New EnumDisplayer(Of ExtBalloonShapes_e)(balloonShape, [Enum].GetName(GetType(ExtBalloonShapes_e), balloonShape))

        End Select

        Return item
    End Function

    ''' <summary>
    ''' Get list of localized balloon fits
    ''' </summary>
    ''' <returns>List of EnumDisplayer items</returns>
    Public Shared Function GetLocalizedBalloonFits() As List(Of EnumDisplayer(Of ExtBalloonFits_e))
        Dim list As New List(Of EnumDisplayer(Of ExtBalloonFits_e))

        ' Same reflection walk as the balloon shape list, so fits appear ordered by underlying
        ' value.
        Dim enumNames As String() = [Enum].GetNames(GetType(ExtBalloonFits_e))
        Dim enumValues As Array = [Enum].GetValues(GetType(ExtBalloonFits_e))

        If enumNames IsNot Nothing Then
            For i As Integer = 0 To enumNames.Length - 1
                ' TranslateBalloonFit always produces an item because it ends in Case Else.
                list.Add(TranslateBalloonFit(enumValues(i)))
            Next
        End If

        Return list
    End Function

    ''' <summary>
    ''' Maps the fits One through Five and Tight to localized captions; any other value falls back
    ''' to its member name.
    ''' </summary>
    Public Shared Function TranslateBalloonFit(ByVal balloonFit As ExtBalloonFits_e) As EnumDisplayer(Of ExtBalloonFits_e)
        Dim item As EnumDisplayer(Of ExtBalloonFits_e) = Nothing

        Select Case balloonFit
            Case ExtBalloonFits_e.One
                item = New EnumDisplayer(Of ExtBalloonFits_e)(balloonFit, AppStrings.txtOne)

            Case ExtBalloonFits_e.Two
                item = New EnumDisplayer(Of ExtBalloonFits_e)(balloonFit, AppStrings.txtTwo)

            Case ExtBalloonFits_e.Three
                item = New EnumDisplayer(Of ExtBalloonFits_e)(balloonFit, AppStrings.txtThree)

            Case ExtBalloonFits_e.Four
                item = New EnumDisplayer(Of ExtBalloonFits_e)(balloonFit, AppStrings.txtFour)

            Case ExtBalloonFits_e.Five
                item = New EnumDisplayer(Of ExtBalloonFits_e)(balloonFit, AppStrings.txtFive)

            Case ExtBalloonFits_e.Tight
                item = New EnumDisplayer(Of ExtBalloonFits_e)(balloonFit, AppStrings.txtTight)

            Case Else
                ' For example, a defined member with no case of its own shows its raw identifier,
                ' while an undefined number shows Nothing.
                item = New EnumDisplayer(Of ExtBalloonFits_e)(balloonFit, [Enum].GetName(GetType(ExtBalloonFits_e), balloonFit))

        End Select

        Return item
    End Function

    ''' <summary>
    ''' Builds the classification list in member order by value. Unlike
    ''' TranslateClassificationToString, which returns an empty string for an unknown value, this
    ''' path falls back to the member name.
    ''' </summary>
    Public Shared Function GetLocalizedClassifications() As List(Of EnumDisplayer(Of ExtAttributeClassification_e))
        Dim list As New List(Of EnumDisplayer(Of ExtAttributeClassification_e))

        Dim enumNames As String() = [Enum].GetNames(GetType(ExtAttributeClassification_e))
        Dim enumValues As Array = [Enum].GetValues(GetType(ExtAttributeClassification_e))

        If enumNames IsNot Nothing Then
            For i As Integer = 0 To enumNames.Length - 1
                ' TranslateClassification ends in Case Else, so every element yields a non-Nothing
                ' item.
                list.Add(TranslateClassification(enumValues(i)))
            Next
        End If

        Return list
    End Function

    ''' <summary>
    ''' Same four captions as TranslateClassificationToString, but wrapped with the value and with a
    ''' name fallback instead of an empty string.
    ''' </summary>
    Public Shared Function TranslateClassification(ByVal classification As ExtAttributeClassification_e) As EnumDisplayer(Of ExtAttributeClassification_e)
        Dim item As EnumDisplayer(Of ExtAttributeClassification_e) = Nothing

        Select Case classification
            Case ExtAttributeClassification_e.Critical
                item = New EnumDisplayer(Of ExtAttributeClassification_e)(classification, AppStrings.txtCritical)

            Case ExtAttributeClassification_e.Incidental
                item = New EnumDisplayer(Of ExtAttributeClassification_e)(classification, AppStrings.txtIncidental)

            Case ExtAttributeClassification_e.Major
                item = New EnumDisplayer(Of ExtAttributeClassification_e)(classification, AppStrings.txtMajor)

            Case ExtAttributeClassification_e.Minor
                item = New EnumDisplayer(Of ExtAttributeClassification_e)(classification, AppStrings.txtMinor)

            Case Else
                item = New EnumDisplayer(Of ExtAttributeClassification_e)(classification, [Enum].GetName(GetType(ExtAttributeClassification_e), classification))

        End Select

        Return item
    End Function

    ''' <summary>
    ''' Lists every sort order member by underlying value, each paired with its caption from
    ''' TranslateSortOrder.
    ''' </summary>
    Public Shared Function GetLocalizedSortOrders() As List(Of EnumDisplayer(Of ExtAttributeSort_e))
        Dim list As New List(Of EnumDisplayer(Of ExtAttributeSort_e))

        Dim enumNames As String() = [Enum].GetNames(GetType(ExtAttributeSort_e))
        Dim enumValues As Array = [Enum].GetValues(GetType(ExtAttributeSort_e))

        If enumNames IsNot Nothing Then
            For i As Integer = 0 To enumNames.Length - 1
                list.Add(TranslateSortOrder(enumValues(i)))
            Next
        End If

        Return list
    End Function

    ''' <summary>
    ''' Clockwise, Counterclockwise, None and UserDefined get localized text; any other value falls
    ''' back to its member name.
    ''' </summary>
    Public Shared Function TranslateSortOrder(ByVal sortOrder As ExtAttributeSort_e) As EnumDisplayer(Of ExtAttributeSort_e)
        Dim item As EnumDisplayer(Of ExtAttributeSort_e) = Nothing

        Select Case sortOrder
            Case ExtAttributeSort_e.Clockwise
                item = New EnumDisplayer(Of ExtAttributeSort_e)(sortOrder, AppStrings.txtClockwise)

            Case ExtAttributeSort_e.Counterclockwise
                item = New EnumDisplayer(Of ExtAttributeSort_e)(sortOrder, AppStrings.txtCounterClockwise)

            Case ExtAttributeSort_e.None
                ' Uses the same None caption as the None balloon shape.
                item = New EnumDisplayer(Of ExtAttributeSort_e)(sortOrder, AppStrings.txtNone)

            Case ExtAttributeSort_e.UserDefined
                item = New EnumDisplayer(Of ExtAttributeSort_e)(sortOrder, AppStrings.txtUserDefined)

            Case Else
                item = New EnumDisplayer(Of ExtAttributeSort_e)(sortOrder, [Enum].GetName(GetType(ExtAttributeSort_e), sortOrder))

        End Select

        Return item
    End Function

    ''' <summary>
    ''' Lists extraction methods in member order by value through TranslateExtractionMethods.
    ''' </summary>
    Public Shared Function GetLocalizedExtractionMethods() As List(Of EnumDisplayer(Of ExtExtractionMethod_e))
        Dim list As New List(Of EnumDisplayer(Of ExtExtractionMethod_e))

        Dim enumNames As String() = [Enum].GetNames(GetType(ExtExtractionMethod_e))
        Dim enumValues As Array = [Enum].GetValues(GetType(ExtExtractionMethod_e))

        If enumNames IsNot Nothing Then
            For i As Integer = 0 To enumNames.Length - 1
                ' TranslateExtractionMethods has no Case Else, so a member other than Automatic or
                ' Manual would be added to the list as Nothing.
                list.Add(TranslateExtractionMethods(enumValues(i)))
            Next
        End If

        Return list
    End Function

    ''' <summary>
    ''' Result is Nothing for any value other than Automatic and Manual; every other Translate
    ''' function in this class returns an item for any input.
    ''' </summary>
    Public Shared Function TranslateExtractionMethods(ByVal extractionMethods As ExtExtractionMethod_e) As EnumDisplayer(Of ExtExtractionMethod_e)
        Dim item As EnumDisplayer(Of ExtExtractionMethod_e) = Nothing

        Select Case extractionMethods
            Case ExtExtractionMethod_e.Automatic
                item = New EnumDisplayer(Of ExtExtractionMethod_e)(extractionMethods, AppStrings.txtautomatic)

            Case ExtExtractionMethod_e.Manual
                item = New EnumDisplayer(Of ExtExtractionMethod_e)(extractionMethods, AppStrings.txtmanual)
        End Select

        Return item
    End Function

End Class
End Namespace
