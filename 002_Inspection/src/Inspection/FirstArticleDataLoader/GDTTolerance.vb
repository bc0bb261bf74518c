Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader
''' <summary>
''' Tolerance of one segment: zone shape, tolerance value, modifiers, and the projected and
''' unequally disposed profile values.
''' </summary>
<Serializable(), _
XmlRoot(Namespace:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False), _
XmlType(Namespace:="http://schemas.net-inspect.com/2014/05/01/public"), _
DebuggerStepThrough()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")> _
<System.ComponentModel.DesignerCategory("code")> _
Public Class GDTTolerance

    Private _zone As Nullable(Of GDTZoneShapeEnumType)

    Private _tolerance As DecimalBase

    Private _modifiers() As Nullable(Of ModifiersEnumType)

    Private _projectedTolerance As DecimalBase

    Private _unequallyDisposedProfileTolerance As DecimalBase

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Every member here is nillable. An unset member still appears in the output, as an element
    ''' with xsi:nil="true".
    ''' </summary>
    <XmlElement(IsNullable:=True)> _
    Public Property Zone() As Nullable(Of GDTZoneShapeEnumType)
        Get
            Return Me._zone
        End Get
        Set
            Me._zone = value
        End Set
    End Property

    ''' <summary>
    ''' DecimalBase is a class, so Nothing here is written as a nil element and not omitted.
    ''' </summary>
    <XmlElement(IsNullable:=True)> _
    Public Property Tolerance() As DecimalBase
        Get
            Return Me._tolerance
        End Get
        Set
            Me._tolerance = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing writes a nil Modifiers wrapper, while an empty array writes an empty wrapper. Each
    ''' entry is a Nullable value, so an entry without a value can sit in the array.
    ''' </summary>
    <XmlArray(IsNullable:=True), _
    XmlArrayItem()> _
    Public Property Modifiers() As Nullable(Of ModifiersEnumType)()
        Get
            Return Me._modifiers
        End Get
        Set
            Me._modifiers = value
        End Set
    End Property

    <XmlElement(IsNullable:=True)> _
    Public Property ProjectedTolerance() As DecimalBase
        Get
            Return Me._projectedTolerance
        End Get
        Set
            Me._projectedTolerance = value
        End Set
    End Property

    ''' <summary>
    ''' Like ProjectedTolerance, this is written as nil whenever it is Nothing.
    ''' </summary>
    <XmlElement(IsNullable:=True)> _
    Public Property UnequallyDisposedProfileTolerance() As DecimalBase
        Get
            Return Me._unequallyDisposedProfileTolerance
        End Get
        Set
            Me._unequallyDisposedProfileTolerance = value
        End Set
    End Property

    ''' <summary>
    ''' Returns an <see cref="XmlSerializer" /> instance for the class.
    ''' </summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            If (Serializer Is Nothing) Then Serializer = New XmlSerializerFactory().CreateSerializer(GetType(GDTTolerance))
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

            ' The writer has just filled the stream, so the position must go back to the start
            ' before reading.
            m_stream.Seek(0, SeekOrigin.Begin)

            ' The reader skips the UTF-8 byte order mark the writer put at the front.
            m_streamReader = New StreamReader(m_stream)

            Return m_streamReader.ReadToEnd()

        Finally

            ' Disposing the reader closes the memory stream as well. The following dispose has
            ' nothing left to release.
            If (Not (m_streamReader) Is Nothing) Then m_streamReader.Dispose()

            If (Not (m_stream) Is Nothing) Then m_stream.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Deserializes an XML string to a new gDTTolerance" instance.
    ''' </summary>
    ''' <param name="input">The XML string to deserialize to a <see cref="gDTTolerance" /> object.</param>
    ''' <param name="obj">Output gDTTolerance" object.</param>
    ''' <returns>True if successful, false if an exception occurs.</returns>
    Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As GDTTolerance) As Boolean
        ' The parsed tolerance is returned through obj. Me is not filled in.
        Dim ex As Exception = Nothing
        Return Deserialize(input, obj, ex)
    End Function

    Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As GDTTolerance, <Out()> ByRef exception As Exception) As Boolean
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

    Public Function Deserialize(ByVal input As String) As GDTTolerance

        Dim m_stream As StringReader = Nothing

        Try

            m_stream = New StringReader(input)

            ' Malformed XML or an unexpected root element throws here. The Boolean overloads catch
            ' it and return False.
            Return CType(Serializer.Deserialize(XmlReader.Create(m_stream)), GDTTolerance)

        Finally

            If (Not (m_stream) Is Nothing) Then m_stream.Dispose()

        End Try

    End Function
    ''' <summary>
    ''' Deserializes xml markup from a stream into an <see cref="gDTTolerance" /> object.
    ''' </summary>
    ''' <param name="s">The stream to deserialize the object from.</param>
    ''' <returns>A <see cref="gDTTolerance" /> object.</returns>
    Public Function Deserialize(ByVal s As Stream) As GDTTolerance
        ' The caller keeps ownership of the stream. It is not closed here.
        Return CType(Serializer.Deserialize(s), GDTTolerance)
    End Function
    ''' <summary>
    ''' Saves the current <see cref="gDTTolerance" /> object to an XML file.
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
    ''' Saves the current <see cref="gDTTolerance" /> object to an XML file.
    ''' </summary>
    ''' <param name="fileName">The name of the file to save the object to.</param>
    Public Overridable Sub SaveToFile(ByVal fileName As String)

        Dim writer As StreamWriter = Nothing

        Try

            ' Serialization runs before the file is touched, so a failure cannot leave a truncated
            ' file.
            Dim xmlString As String = Me.Serialize()
            Dim xmlFile As FileInfo = New FileInfo(fileName)

            ' CreateText replaces any existing content.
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
    ''' Creates a new gDTTolerance" instance by deserializing an XML file.
    ''' </summary>
    ''' <param name="fileName">The name of the XML file to load and deserialize.</param>
    ''' <param name="obj">Output gDTTolerance" object.</param>
    ''' <returns>True if successful, false if an exception occurs.</returns>
    Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As GDTTolerance) As Boolean
        Dim ex As Exception = Nothing
        Return LoadFromFile(fileName, obj, ex)
    End Function

    Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As GDTTolerance, <Out()> ByRef exception As Exception) As Boolean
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

    Public Function LoadFromFile(ByVal fileName As String) As GDTTolerance

        Dim file As FileStream = Nothing
        Dim sr As StreamReader = Nothing

        Try

            ' Open throws if the file is missing. Use a Boolean overload to get False instead.
            file = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(file)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            ' The file is released before parsing begins.
            file.Close()

            Return Deserialize(xmlString)

        Finally

            If (Not (file) Is Nothing) Then file.Dispose()
            If (Not (sr) Is Nothing) Then sr.Dispose()

        End Try

    End Function

End Class

End Namespace
