Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader
''' <summary>
''' One segment of a specification: tolerance type and value, primary, secondary and tertiary
''' datums, measurement type, units, order number and basic dimensions.
''' </summary>
<Serializable(), _
XmlRoot(Namespace:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False), _
XmlType(Namespace:="http://schemas.net-inspect.com/2014/05/01/public"), _
DebuggerStepThrough()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")> _
<System.ComponentModel.DesignerCategory("code")> _
Public Class GDTSegmentSpecification

    Private _toleranceType As GeometricToleranceEnumType

    Private _toleranceValue As GDTTolerance

    Private _primaryDatum As DatumReference

    Private _secondaryDatum As DatumReference

    Private _tertiaryDatum As DatumReference

    Private _measurementType As Nullable(Of MeasurementEnumType)

    Private _units As String

    Private _orderNumber As Short

    Private _basicDimensions As List(Of BasicDimension)

    Public Sub New()
        MyBase.New()
        ' The list exists from construction so dimensions can be added at once. Assigning Nothing
        ' later writes a nil BasicDimensions element.
        Me._basicDimensions = New List(Of BasicDimension)()
    End Sub

    ''' <summary>
    ''' ToleranceType is a non-nullable enum with no XML attribute, so it is always written. An
    ''' unset segment carries the enum's zero value.
    ''' </summary>
    Public Property ToleranceType() As GeometricToleranceEnumType
        Get
            Return Me._toleranceType
        End Get
        Set
            Me._toleranceType = value
        End Set
    End Property

    ''' <summary>
    ''' A segment without a tolerance is still written, as a nil ToleranceValue element.
    ''' </summary>
    <XmlElement(IsNullable:=True)> _
    Public Property ToleranceValue() As GDTTolerance
        Get
            Return Me._toleranceValue
        End Get
        Set
            Me._toleranceValue = value
        End Set
    End Property

    ''' <summary>
    ''' The three datum slots are independent properties, so any of them may be Nothing. An empty
    ''' slot is written as a nil element.
    ''' </summary>
    <XmlElement(IsNullable:=True)> _
    Public Property PrimaryDatum() As DatumReference
        Get
            Return Me._primaryDatum
        End Get
        Set
            Me._primaryDatum = value
        End Set
    End Property

    <XmlElement(IsNullable:=True)> _
    Public Property SecondaryDatum() As DatumReference
        Get
            Return Me._secondaryDatum
        End Get
        Set
            Me._secondaryDatum = value
        End Set
    End Property

    <XmlElement(IsNullable:=True)> _
    Public Property TertiaryDatum() As DatumReference
        Get
            Return Me._tertiaryDatum
        End Get
        Set
            Me._tertiaryDatum = value
        End Set
    End Property

    ''' <summary>
    ''' MeasurementType with no value is written as a nil element and reads back as no value.
    ''' </summary>
    <XmlElement(IsNullable:=True)> _
    Public Property MeasurementType() As Nullable(Of MeasurementEnumType)
        Get
            Return Me._measurementType
        End Get
        Set
            Me._measurementType = value
        End Set
    End Property

    ''' <summary>
    ''' Units is free text. Nothing here checks it against a list, and Nothing is written as nil.
    ''' </summary>
    <XmlElement(IsNullable:=True)> _
    Public Property Units() As String
        Get
            Return Me._units
        End Get
        Set
            Me._units = value
        End Set
    End Property

    ''' <summary>
    ''' OrderNumber is a Short, so it ranges from -32768 to 32767. It is always written and is 0
    ''' unless set.
    ''' </summary>
    Public Property OrderNumber() As Short
        Get
            Return Me._orderNumber
        End Get
        Set
            Me._orderNumber = value
        End Set
    End Property

    ''' <summary>
    ''' An empty list writes an empty BasicDimensions wrapper, while Nothing writes a nil one.
    ''' </summary>
    <XmlArray(IsNullable:=True)> _
    Public Property BasicDimensions() As List(Of BasicDimension)
        Get
            Return Me._basicDimensions
        End Get
        Set
            Me._basicDimensions = value
        End Set
    End Property

    ''' <summary>
    ''' Returns an <see cref="XmlSerializer" /> instance for the class.
    ''' </summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            If (Serializer Is Nothing) Then Serializer = New XmlSerializerFactory().CreateSerializer(GetType(GDTSegmentSpecification))
            Return Serializer
        End Get
    End Property

    ''' <summary>
    ''' Serializes the current object to an XML string.
    ''' </summary>
    ''' <returns>A string containing the object serialized to XML.</returns>
    Public Overridable Function [Serialize]() As String

        Dim m_stream As MemoryStream = Nothing

        Dim m_streamReader As StreamReader = Nothing

        Try


            m_stream = New MemoryStream()

            Dim m_xmlWriterSettings As New XmlWriterSettings()

            Dim m_xmlWriter As XmlWriter = XmlWriter.Create(m_stream, m_xmlWriterSettings)

            Serializer.Serialize(m_xmlWriter, Me)

            ' Without this rewind, ReadToEnd would start after the written XML and return an empty
            ' string.
            m_stream.Seek(0, SeekOrigin.Begin)

            m_streamReader = New StreamReader(m_stream)

            Return m_streamReader.ReadToEnd()

        Finally

            ' Disposing the reader also closes m_stream.
            If (Not (m_streamReader) Is Nothing) Then m_streamReader.Dispose()

            If (Not (m_stream) Is Nothing) Then m_stream.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Deserializes an XML string to a new gDTSegmentSpecification" instance.
    ''' </summary>
    ''' <param name="input">The XML string to deserialize to a <see cref="gDTSegmentSpecification" /> object.</param>
    ''' <param name="obj">Output gDTSegmentSpecification" object.</param>
    ''' <returns>True if successful, false if an exception occurs.</returns>
    Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As GDTSegmentSpecification) As Boolean
        ' A successful parse creates a new segment in obj. This instance is not modified.
        Dim ex As Exception = Nothing
        Return Deserialize(input, obj, ex)
    End Function

    Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As GDTSegmentSpecification, <Out()> ByRef exception As Exception) As Boolean
        exception = Nothing
        obj = Nothing
        Try
            obj = Deserialize(input)
            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Function Deserialize(ByVal input As String) As GDTSegmentSpecification

        Dim m_stream As StringReader = Nothing

        Try

            m_stream = New StringReader(input)

            ' Deserialize throws InvalidOperationException on XML it cannot map. The caller sees
            ' the exception unless a Boolean overload is used.
            Return CType(Serializer.Deserialize(XmlReader.Create(m_stream)), GDTSegmentSpecification)

        Finally

            If (Not (m_stream) Is Nothing) Then m_stream.Dispose()

        End Try

    End Function
    ''' <summary>
    ''' Deserializes xml markup from a stream into an <see cref="gDTSegmentSpecification" /> object.
    ''' </summary>
    ''' <param name="s">The stream to deserialize the object from.</param>
    ''' <returns>A <see cref="gDTSegmentSpecification" /> object.</returns>
    Public Function Deserialize(ByVal s As Stream) As GDTSegmentSpecification
        ' The stream stays open afterwards, and the caller disposes it.
        Return CType(Serializer.Deserialize(s), GDTSegmentSpecification)
    End Function
    ''' <summary>
    ''' Saves the current <see cref="gDTSegmentSpecification" /> object to an XML file.
    ''' </summary>
    ''' <param name="fileName">The name of the file to save the object to.</param>
    ''' <param name="exception">The exception.</param>
    ''' <returns>True if successful, false if an exception occurs.</returns>
    Public Overridable Function SaveToFile(ByVal fileName As String, <Out()> ByRef exception As Exception) As Boolean
        exception = Nothing
        Try
            SaveToFile(fileName)
            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Saves the current <see cref="gDTSegmentSpecification" /> object to an XML file.
    ''' </summary>
    ''' <param name="fileName">The name of the file to save the object to.</param>
    Public Overridable Sub SaveToFile(ByVal fileName As String)

        Dim writer As StreamWriter = Nothing

        Try

            ' The string is complete before the file is opened, so serialization errors leave the
            ' target file as it was.
            Dim xmlString As String = Me.Serialize()
            Dim xmlFile As FileInfo = New FileInfo(fileName)

            ' The file is created or truncated, and written as UTF-8.
            writer = xmlFile.CreateText()
            writer.WriteLine(xmlString)
            writer.Close()

        Finally

            If (Not (writer) Is Nothing) Then
                writer.Dispose()
            End If

        End Try

    End Sub
    ''' <summary>
    ''' Creates a new gDTSegmentSpecification" instance by deserializing an XML file.
    ''' </summary>
    ''' <param name="fileName">The name of the XML file to load and deserialize.</param>
    ''' <param name="obj">Output gDTSegmentSpecification" object.</param>
    ''' <returns>True if successful, false if an exception occurs.</returns>
    Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As GDTSegmentSpecification) As Boolean
        Dim ex As Exception = Nothing
        Return LoadFromFile(fileName, obj, ex)
    End Function

    Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As GDTSegmentSpecification, <Out()> ByRef exception As Exception) As Boolean
        exception = Nothing
        obj = Nothing
        Try
            obj = LoadFromFile(fileName)
            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Function LoadFromFile(ByVal fileName As String) As GDTSegmentSpecification

        Dim file As FileStream = Nothing
        Dim sr As StreamReader = Nothing

        Try

            ' FileMode.Open throws FileNotFoundException when the path does not exist.
            file = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(file)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            ' The handle is released before the text is parsed.
            file.Close()

            Return Deserialize(xmlString)

        Finally

            If (Not (file) Is Nothing) Then file.Dispose()
            If (Not (sr) Is Nothing) Then sr.Dispose()

        End Try

    End Function

End Class

End Namespace
