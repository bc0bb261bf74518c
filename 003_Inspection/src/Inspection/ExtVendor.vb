' Holds one vendor's name, inspection type and count of consecutive good lots, and round-trips a
' vendor to and from an XML string. Equality and hashing use the name alone, ignoring case under
' the current culture, while CompareTo orders by name. As a result, ExtVendorsCollection's
' Contains, Remove and Sort all act on vendor names.
Imports System.Runtime.InteropServices
Imports System.IO

Namespace Inspection
''' <summary>
''' class to store vendor information.
''' </summary>
''' <remarks></remarks>
<ComVisibleAttribute(False)>
Public Class ExtVendor
    Implements IComparable

    Private mName As String
    Private mInspectionType As String
    ''' <summary>
    ''' Kept as a Short but exposed as text through ConsecutiveGoodLots; it starts at 0.
    ''' </summary>
    Private mConsecutiveGoodLots As Short

    Public Sub New()
        mName = AppStrings.txtNewVendor
        mInspectionType = AppStrings.txtNormal
    End Sub

    Public Property VendorName() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property

    ''' <summary>
    ''' Serialized under the element name InspectionLevel, so stored XML uses that name rather than
    ''' the property's.
    ''' </summary>
    <Xml.Serialization.XmlElement(elementname:="InspectionLevel")>
    Public Property InspectionType() As String
        Get
            Return mInspectionType
        End Get
        Set(ByVal Value As String)
            mInspectionType = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter converts with CShort, which rounds halves to even: "2.5" stores 2 and "3.5"
    ''' stores 4. Non-numeric text or values beyond the Short range throw.
    ''' </summary>
    Public Property ConsecutiveGoodLots() As String
        Get
            Return CStr(mConsecutiveGoodLots)
        End Get
        Set(ByVal Value As String)
            mConsecutiveGoodLots = CShort(Value)
        End Set
    End Property

    Public Function DeserializeObject(ByVal strVendor As String) As ExtVendor
        Dim vendor As ExtVendor = Nothing
        Try
            Dim xmlSer As New Xml.Serialization.XmlSerializer(GetType(ExtVendor))

            Dim sr As New StringReader(strVendor)
            vendor = CType(xmlSer.Deserialize(sr), ExtVendor)
            sr.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        Return vendor
    End Function

    Public Function SerializeObject(ByRef strVendor As String) As Boolean
        Try
            Dim xmlSer As New Xml.Serialization.XmlSerializer(GetType(ExtVendor))

            Dim sw As New StringWriter()

            xmlSer.Serialize(sw, Me)

            'Save the serialized vendor program to the out argment
            strVendor = ""
            strVendor = sw.ToString
            sw.Close()
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Called for each vendor by ExtVendorsCollection after deserialization; a conversion error is
    ''' shown in a message box rather than thrown.
    ''' </summary>
    Public Sub Resuscitate()
        Try
            mName = VendorName
            mInspectionType = InspectionType
            mConsecutiveGoodLots = CShort(ConsecutiveGoodLots)

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Public Overrides Function Equals(obj As Object) As Boolean
        Dim retVal As Boolean = False
        If TypeOf obj Is ExtVendor Then
            Dim otherVendor As ExtVendor = CType(obj, ExtVendor)
            If otherVendor.VendorName.Equals(VendorName, StringComparison.CurrentCultureIgnoreCase) Then
                retVal = True
            End If
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Uses the same case-insensitive comparer as Equals, so names such as "North" and "NORTH" are
    ''' equal and hash alike.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
        Return StringComparer.CurrentCultureIgnoreCase.GetHashCode(mName)
    End Function

    Public Overrides Function ToString() As String
        Return mName
    End Function

    Public Function CompareTo(obj As Object) As Integer Implements IComparable.CompareTo
        Dim retVal As Integer = 1
        ' A missing argument or a vendor without a name makes this vendor sort after the other.
        If obj Is Nothing OrElse VendorName Is Nothing Then
            Return retVal
        End If

        ' Compares against obj.ToString(), which for an ExtVendor is its name.
        retVal = VendorName.CompareTo(obj.ToString())
        Return retVal
    End Function
End Class
End Namespace
