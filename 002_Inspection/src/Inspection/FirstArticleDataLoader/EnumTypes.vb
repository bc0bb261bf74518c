Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader

    ''' <summary>
    ''' Which of a CharacteristicSpecification's parts describes the characteristic: its Dimension,
    ''' GeometricTolerance or Note.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Enum SpecificationEnumType
        Dimension
        GeometricTolerance
        Note
    End Enum

    ''' <summary>
    ''' Kind of a DimensionSpecification, as the CAD model's dimension subtypes name them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Enum DimensionEnumType
        Diameter
        Radial
        Angular
        Length
    End Enum

    ''' <summary>
    ''' How a characteristic is measured. Each member matches one result type: NumericMeasurement,
    ''' AttributeMeasurement, LocationMeasurement and IndicatorMeasurement.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Enum MeasurementEnumType
        Numeric
        Attribute
        Location
        Indicator
    End Enum

    ''' <summary>
    ''' How a DimensionSpecification is toleranced: Low/HighTolerance around the nominal, the
    ''' Lower/UpperSpecLimit pair, or a Basic value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Enum ToleranceEnumType
        Tolerance
        Limit
        Basic
    End Enum

    ''' <summary>
    ''' The feature control characters of a GD&amp;T segment, as CADSymbolCodes lists them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Enum GeometricToleranceEnumType
        Flatness
        Straightness
        Circularity
        Cylindricity
        Perpendicularity
        Angularity
        Parallelism
        ProfileSurface
        ProfileLine
        CircularRunout
        TotalRunout
        Position
        Concentricity
        Symmetry
    End Enum

    ''' <summary>
    ''' The modifiers of a tolerance or datum, as CADSymbolCodes lists them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Enum ModifiersEnumType
        MaxMaterial
        LeastMaterial
        RegardlessOfFeatureSize
        Reciprocity
        Projected
        Tangent
        FreeState
        Envelope
        UnequallyDisposed
        StatisticalTolerance
    End Enum

    ''' <summary>
    ''' Shape of a tolerance zone, the diameter or spherical diameter symbol in front of the value
    ''' (GDTSpecification.IsCylindrical and IsSpherical). A plain zone leaves Zone as Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Enum GDTZoneShapeEnumType
        Cylindrical
        Spherical
    End Enum

    ''' <summary>
    ''' Group of a GD&amp;T callout, the groups CADSymbolCodes sorts the feature control characters
    ''' into (its "Peripherals" are the orientation tolerances).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Enum GDTEnumType
        Form
        Orientation
        Profile
        Runout
        Location
    End Enum

    ''' <summary>
    ''' Font of a GDTCallout's Value: plain text, or the GD&amp;T font in which the CADSymbolCodes
    ''' characters draw as symbols.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Enum FontEnumType
        Standard
        GDT
    End Enum

    ''' <summary>
    ''' Which signature of form one a FirstArticleSignatureType is: Signature, ReviewedBySignature
    ''' or ApprovedBySignature.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Enum FirstArticleSignatureEnumType
        Signature
        ReviewedBy
        ApprovedBy
    End Enum

    ''' <summary>
    ''' Whether the report is complete. The zero member is what an unset header writes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Enum FirstArticleCompletionStatusEnumType
        NotComplete
        Complete
    End Enum

    ''' <summary>
    ''' Where the report stands in approval. The zero member is what an unset header writes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Enum FirstArticleApprovalStatusEnumType
        Pending
        Approved
        Rejected
    End Enum

    ''' <summary>
    ''' The customer approval verification of a form two item. The zero member is what an unset item
    ''' writes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Enum ApprovalVerificationEnumType
        NotVerified
        Verified
        NotApplicable
    End Enum

End Namespace
