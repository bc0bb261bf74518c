' Holds the data for one drawing dimension as an inspection characteristic: the texts placed
' around it and its tolerance, its nominal value, tolerance values, limits, precisions and flags.
' The constructors hand the parent, name and guid to the base class and mark the object as a
' dimension of subtype Length. All members here are plain stored values. Nothing in the class
' computes one value from another, so callers fill every field.
Namespace Inspection
''' <summary>
''' ComVisible(False) keeps the class hidden from COM clients even when the assembly itself is
''' COM-visible.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)>
Public Class ExtDimension
    Inherits ExtDrariViaCharacteristic

    ''' <summary>
    ''' The text backing fields start as "" rather than Nothing, so their getters can be used in
    ''' string operations before anything has been assigned.
    ''' </summary>
    Private mBeforeText As String = ""
    Private mAfterText As String = ""

    ' dim tol
    Private mPrefixText As String = ""
    Private mSuffixText As String = ""
    Private mAboveText As String = ""
    Private mBelowText As String = ""

#Region "SLDWORKS Properties"

    ''' <summary>
    ''' Format is given a "" default, while the other auto-properties start at their type defaults
    ''' (0 or False).
    ''' </summary>
    Public Property Format As String = ""
    Public Property IsAngular As Boolean
    Public Property UseDocNomPrec As Boolean
    Public Property Precision As Short
    Public Property UnitsByt As Short
    Public Property PlusTolPrecision As Short
    ''' <summary>
    ''' The tolerance values, limits and Value are stored independently, so the limits are not kept
    ''' in step with Value plus or minus the tolerances.
    ''' </summary>
    Public Property PlusTolValue As Double
    Public Property MinusTolPrecision As Short
    Public Property MinusTolValue As Double
    Public Property DimUpperLimit As Double
    Public Property DimLowerLimit As Double
    Public Property Value As Double
    ''' <summary>
    ''' TolType is a raw Short code with no enum mapping in this class.
    ''' </summary>
    Public Property TolType As Short

    ''' <summary>
    ''' Setting the chamfer fields does not change SubType, which the constructors leave as Length.
    ''' </summary>
    Public Property ChamferLength As Double
    Public Property ChamferAngle As Double

    Public Property IsOverriddenDimension As Boolean
    Public Property IsBasicDimension As Boolean
    Public Property IsInspectionDimension As Boolean
    Public Property IsReferenceDimension As Boolean
    Public Property IsFractional As Boolean

#End Region

#Region "Dimension Tolerance Properties"

    ''' <summary>
    ''' The setters store the value unchanged, so assigning Nothing makes the getter return Nothing
    ''' instead of "".
    ''' </summary>
    Public Property PrefixText() As String
        Get
            Return mPrefixText
        End Get
        Set(ByVal value As String)
            mPrefixText = value
        End Set
    End Property

    Public Property SuffixText() As String
        Get
            Return mSuffixText
        End Get
        Set(ByVal value As String)
            mSuffixText = value
        End Set
    End Property

    Public Property AboveText() As String
        Get
            Return mAboveText
        End Get
        Set(ByVal value As String)
            mAboveText = value
        End Set
    End Property

    Public Property BelowText() As String
        Get
            Return mBelowText
        End Get
        Set(ByVal value As String)
            mBelowText = value
        End Set
    End Property

    Public Property BeforeText() As String
        Get
            Return mBeforeText
        End Get
        Set(ByVal value As String)
            mBeforeText = value
        End Set
    End Property

    Public Property AfterText() As String
        Get
            Return mAfterText
        End Get
        Set(ByVal value As String)
            mAfterText = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' This constructor is Private, so outside code must use the three-argument form. It builds a
    ''' dimension with no parent, an empty name and an empty guid.
    ''' </summary>
    Private Sub New()
        MyBase.New(Nothing, "", "")
        AttributeType = ExtAttributeType_e.Dimension
        SubType = ExtAttributeSubType_e.Length
    End Sub

    Public Sub New(parent As ExtCADObject, dimensionName As String, guid As String)
        MyBase.New(parent, dimensionName, guid)
        ' Name is set again here so it holds dimensionName whatever the base constructor did with
        ' it.
        Me.Name = dimensionName
        ' These are assigned after the base constructor runs, so they override anything the base
        ' set. A diameter, radial or angular dimension needs SubType changed afterwards.
        AttributeType = ExtAttributeType_e.Dimension
        SubType = ExtAttributeSubType_e.Length
    End Sub

End Class
End Namespace
