' Enumerations that classify extracted drawing and model attributes: their owner, sort order, type
' and subtype, the fields that can be edited, balloon shape and fit, detection state and
' extraction method. Members without an explicit value take the previous value plus one, so a
' member's number depends on where it is declared. Inserting a member shifts every later number,
' which changes any value already stored as a number.
Namespace Inspection
<System.Runtime.InteropServices.ComVisible(False)>
Public Enum ExtAttributeOwnerType_e
    DrawingView = 0
    DrawingSheet = 1
    ''' <summary>
    ''' Value 2 is skipped, so DrawingTemplate is 3. The explicit values need to stay fixed.
    ''' </summary>
    DrawingTemplate = 3
    Part = 4
    Assembly = 5
    DrawingFormat = 6
End Enum

<System.Runtime.InteropServices.ComVisible(False)>
Public Enum ExtAttributeSort_e
    None = 0
    Clockwise = 1
    Counterclockwise = 2
    ''' <summary>
    ''' UserDefined is 4, leaving 3 unassigned. There is no Flags attribute, so the values are not
    ''' meant to be combined.
    ''' </summary>
    UserDefined = 4
End Enum

<System.Runtime.InteropServices.ComVisible(False)>
Public Enum ExtAttributeSubType_e
    'dimension subtypes
    Diameter
    ''' <summary>
    ''' Diameter implicitly takes 0, so Radial is 1, Angular 2 and Length 3, which is the subtype
    ''' ExtDimension assigns.
    ''' </summary>
    Radial
    Angular
    Length

    'gtol subtypes
    Angularity
    Concentricity
    Cylindricity
    Flatness
    Parallelism
    Perpendicularity
    ''' <summary>
    ''' Counting on from Length (3), Angularity is 4, so Position is 10. That is the subtype ExtGTOL
    ''' assigns.
    ''' </summary>
    Position
    Profile
    ProfileOfALine
    Circularity
    Runout
    Straightness
    Symmetry
    TotalRunout

    ' generic
    NA

    'Measurement Points Information
    ArcLength
    Chamfer
    Scalar
    Depth
    CounterboreDiameter
    CounterboreDepth
    CountersinkDiameter
    CountersinkDepth
    Square
    Thread
    ThreadSize
    ThreadDepth

    ' hole series subtypes
    CountersinkAngle
    BendAngle
    BendRadius
    BendDirection
    BendSequence
    BendQuantity
    CounterdrillAngle
    CounterdrillDepth
    CounterdrillDiameter
    Description
    DrillAngle
    FarSideCountersinkAngle
    FarSideCountersinkDiameter
    FastenerSize
    FastenerType
    HeadClearance
    HoleDepth
    HoleDiameter
    MajorDiameter
    MiddleCountersinkAngle
    MiddleCountersinkDiameter
    MinorDiameter
    NearSideCountersinkAngle
    NearSideCountersinkDiameter
    Standard
    TapDrillDepth
    TapDrillDiameter
    ThreadAngle
    ThreadDescription
    ThreadDiameter
    ThreadSeries
    ThruHoleDepth
    ThruHoleDiameter
    ThruTapDepth
    ThruTapDrillDiameter
    ThreadClass

    ''' <summary>
    ''' SlotLength ends the implicit run at 67, and values 68 to 99 are unused.
    ''' </summary>
    SlotLength

    ''' <summary>
    ''' The explicit 100 makes HoleYLocation 101, Roughness 102, ChamferSize 103 and ChamferAngle
    ''' 104. It also lets members inserted before SlotLength grow into the gap without moving these.
    ''' </summary>
    HoleXLocation = 100
    HoleYLocation = 101
    Roughness
    ChamferSize
    ChamferAngle
End Enum

<System.Runtime.InteropServices.ComVisible(False)>
Public Enum ExtAttributeType_e
    ''' <summary>
    ''' With -1 here, Dimension becomes 0, so an unset field of this type holds Dimension, not
    ''' Unassigned.
    ''' </summary>
    Unassigned = -1
    Dimension
    GTOL
    Note
    HoleCallout
    HoleTable
    WeldSymbol
    SurfaceFinishSymbol
    MNote
    MLeader
    Leader
    Symbol
    ProxyEntity
    GTOL_MACAD
    Feature
End Enum

''' <summary>
''' Unlike the other enums in this file, this one has no ComVisible attribute and follows the
''' assembly default.
''' </summary>
Public Enum ExtAttribute_e
    Selected = 0
    AQL
    Method
    Classification
    Operation
    Comments
    LowerLimit
    UpperLimit
    TolerancePlus
    Reference
    Key
    Value
    Quantity
    ToleranceMinus
    Process
End Enum

<System.Runtime.InteropServices.ComVisible(False)>
Public Enum ExtBalloonShapes_e
    None
    Circular
    Triangle
    Hexagon
    Box
    Diamond
    Pentagon
    ''' <summary>
    ''' Pentagon is 6, so 7 and 10 are unused before Flag_Pentagon (8) and Square (11).
    ''' </summary>
    Flag_Pentagon = 8
    Flag_Triangle = 9
    Square = 11
    Square_Circle = 12
    Inspection = 13
    VDA = 14
End Enum

<System.Runtime.InteropServices.ComVisible(False)>
Public Enum ExtBalloonFits_e
    ''' <summary>
    ''' Tight is 0, so each numbered member's value equals its word: One is 1 and Five is 5.
    ''' </summary>
    Tight
    One
    Two
    Three
    Four
    Five
End Enum

<System.Runtime.InteropServices.ComVisible(False)>
Public Enum ExtCADObjectState
    Unknown
    Selected
    PartiallySelected
    NotSelected
    Missing
    Updated
    NewlyDetected
End Enum

<System.Runtime.InteropServices.ComVisible(False)>
Public Enum ExtExtractionMethod_e
    Automatic
    Manual
End Enum

End Namespace
