' Holds read-only one-character strings for geometric tolerancing, modifier and hole-callout
' symbols, grouped as the comments name them.
Namespace Inspection2020
''' <summary>
''' Members of a Friend module are visible across this assembly and can be used without qualifying
''' them by the module name.
''' </summary>
Friend Module CADSymbolCodes


    '// ASME Y14.5-2009 Feature Control Characters

    '// Straightness, flatness, circularity, cylindricity
    Public ReadOnly FLATNESS As String = ChrW(&HE162)
    ''' <summary>
    ''' ChrW turns each hex code into a one-character string. Codes from E000 to F8FF are Unicode
    ''' private-use points, so the glyph shown depends on the font that renders the text.
    ''' </summary>
    Public ReadOnly STRAIGHTNESS As String = ChrW(&HE161)
    Public ReadOnly CIRCULARITY As String = ChrW(&HE164)
    Public ReadOnly CYLINDRICITY As String = ChrW(&HE165)

    '// Peripherals
    Public ReadOnly PERPENDICULARITY As String = ChrW(&HE16A)
    Public ReadOnly ANGULARITY As String = ChrW(&HE169)
    Public ReadOnly PARALLELISM As String = ChrW(&HE16B)

    '// Profiles
    Public ReadOnly PROFILESURFACE As String = ChrW(&HE168)
    Public ReadOnly PROFILELINE As String = ChrW(&HE167)

    '// Runout
    Public ReadOnly CIRCULARRUNOUT As String = ChrW(&HE175)
    Public ReadOnly TOTALRUNOUT As String = ChrW(&HE176)

    '// Locationals
    Public ReadOnly POSITION As String = ChrW(&HE16E)
    Public ReadOnly CONCENTRICITY As String = ChrW(&HE16F)
    Public ReadOnly SYMMETRY As String = ChrW(&HE171)

    '// Material and Size Condition Modifiers
    Public ReadOnly MAXMATERIAL As String = ChrW(&HE16D)
    Public ReadOnly LEASTMATERIAL As String = ChrW(&HE16C)
    Public ReadOnly REGARDLESSOFFEATURESIZE As String = ChrW(&HE1DF)
    Public ReadOnly RECIPROCITY As String = ChrW(&HE20C)


    '// Projected and Tangent Modifiers
    Public ReadOnly PROJECTED As String = ChrW(&HE170)

    Public ReadOnly TANGENT As String = ChrW(&HE174)

    '// Free State Symbols
    Public ReadOnly FREESTATE As String = ChrW(&HE166)

    '// Envelope
    Public ReadOnly ENVELOPE As String = ChrW(&HE209)

    '// Unequally Disposed Profile Symbol
    Public ReadOnly UNEQUALLYDISPOSED As String = ChrW(&HE20D)


    '// Common CAD Symbols
    Public ReadOnly DIAMETER As String = ChrW(&HE177)
    ''' <summary>
    ''' Unlike its neighbours, this is a literal standard character, so ordinary fonts display it.
    ''' </summary>
    Public ReadOnly DEGREE As String = "°"
    Public ReadOnly BETWEEN As String = ChrW(&HE129)


    ' SPC
    Public ReadOnly STATISTICALTOLERANCE As String = ChrW(&HE173)

    '// Hole callout modifier symbols
    Public ReadOnly DEPTH As String = ChrW(&HE15E)
    ''' <summary>
    ''' These are plain strings, so they concatenate with numeric text, and a match against them
    ''' needs this exact code point, not a look-alike character.
    ''' </summary>
    Public ReadOnly COUNTERBORE As String = ChrW(&HE124)
    Public ReadOnly COUNTERSINK As String = ChrW(&HE125)
    Public ReadOnly SQUARE As String = ChrW(&HE126)

    '// Spherical dimensioning
    Public ReadOnly SPHERICALDIAMETER As String = ChrW(&HE17A)

End Module
End Namespace
