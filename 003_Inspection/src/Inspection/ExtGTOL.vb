' Holds the content of a geometric tolerance frame as text: up to two tolerance entries, each with
' a prefix, a value and conditions, plus primary, secondary and tertiary datums with their
' conditions. Each property stores and returns its string unchanged, without parsing or
' validation. Both constructors pass the parent, name and guid to the base class, mark the object
' as a GTOL of subtype Position and set IsToleranced to True.
Namespace Inspection
<System.Runtime.InteropServices.ComVisible(False)>
Public Class ExtGTOL
    Inherits ExtDrariViaCharacteristic

    ''' <summary>
    ''' These fields have no initializer, so every property returns Nothing until it is assigned.
    ''' This differs from the "" defaults in ExtDimension, so callers must handle Nothing.
    ''' </summary>
    Private _tol1Prefix As String
    Private _tol2Prefix As String
    ''' <summary>
    ''' The tolerance values are kept as strings, so any numeric use means parsing them first.
    ''' </summary>
    Private _tol1 As String
    Private _tol2 As String
    Private _tol1Conditions As String
    Private _tol2Conditions As String
    ''' <summary>
    ''' The datums are independent: a secondary or tertiary datum can be set without a primary one.
    ''' </summary>
    Private _primaryDatum As String
    Private _secondaryDatum As String
    Private _tertiaryDatum As String
    Private _primaryDatumConditions As String
    Private _secondaryDatumConditions As String
    Private _tertiaryDatumConditions As String

    Public Property Tol1Prefix As String
        Get
            Return _tol1Prefix
        End Get
        Set(value As String)
            _tol1Prefix = value
        End Set
    End Property

    Public Property Tol2Prefix As String
        Get
            Return _tol2Prefix
        End Get
        Set(value As String)
            _tol2Prefix = value
        End Set
    End Property

    Public Property Tol1 As String
        Get
            Return _tol1
        End Get
        Set(value As String)
            _tol1 = value
        End Set
    End Property

    Public Property Tol2 As String
        Get
            Return _tol2
        End Get
        Set(value As String)
            _tol2 = value
        End Set
    End Property

    Public Property Tol1Conditions As String
        Get
            Return _tol1Conditions
        End Get
        Set(value As String)
            _tol1Conditions = value
        End Set
    End Property

    Public Property Tol2Conditions As String
        Get
            Return _tol2Conditions
        End Get
        Set(value As String)
            _tol2Conditions = value
        End Set
    End Property

    Public Property PrimaryDatum As String
        Get
            Return _primaryDatum
        End Get
        Set(value As String)
            _primaryDatum = value
        End Set
    End Property

    Public Property SecondaryDatum As String
        Get
            Return _secondaryDatum
        End Get
        Set(value As String)
            _secondaryDatum = value
        End Set
    End Property

    Public Property TertiaryDatum As String
        Get
            Return _tertiaryDatum
        End Get
        Set(value As String)
            _tertiaryDatum = value
        End Set
    End Property

    Public Property PrimaryDatumConditions As String
        Get
            Return _primaryDatumConditions
        End Get
        Set(value As String)
            _primaryDatumConditions = value
        End Set
    End Property

    Public Property SecondaryDatumConditions As String
        Get
            Return _secondaryDatumConditions
        End Get
        Set(value As String)
            _secondaryDatumConditions = value
        End Set
    End Property

    Public Property TertiaryDatumConditions As String
        Get
            Return _tertiaryDatumConditions
        End Get
        Set(value As String)
            _tertiaryDatumConditions = value
        End Set
    End Property

    ''' <summary>
    ''' This parameterless constructor is Public, so a GTOL can be created with no parent, an empty
    ''' name and an empty guid.
    ''' </summary>
    Public Sub New()
        MyBase.New(Nothing, "", "")
        AttributeType = ExtAttributeType_e.GTOL
        ' Position is the default for every GTOL, so other characteristic kinds need SubType
        ' reassigned after construction.
        SubType = ExtAttributeSubType_e.Position
        IsToleranced = True
    End Sub

    Public Sub New(parent As ExtCADObject, gtolName As String, guid As String)
        MyBase.New(parent, gtolName, guid)
        ' Name is reassigned after the base constructor runs so it holds gtolName.
        Name = gtolName
        AttributeType = ExtAttributeType_e.GTOL
        SubType = ExtAttributeSubType_e.Position
        ' These three assignments are repeated in both constructors and must be kept in step when
        ' either one changes.
        IsToleranced = True
    End Sub
End Class
End Namespace
