Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader
''' <summary>
''' Root and type share the exchange namespace. A document whose root is not a GDTCallout element in
''' that namespace fails on load.
''' </summary>
<Serializable(), _
XmlRoot(Namespace:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False), _
XmlType(Namespace:="http://schemas.net-inspect.com/2014/05/01/public"), _
DebuggerStepThrough()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")> _
<System.ComponentModel.DesignerCategory("code")> _
Public Class GDTCallout

    Private _value As String

    Private _fontId As FontEnumType

    Public Sub New()
        MyBase.New()
    End Sub

''' <summary>
''' A Nothing value is still written, as an empty element with xsi:nil="true", so the element is
''' always present.
''' </summary>
<XmlElement(IsNullable:=true)> _
    Public Property Value() As String
        Get
            Return Me._value
        End Get
        Set
            Me._value = value
        End Set
    End Property

    ''' <summary>
    ''' FontId is a non-nullable enum with no XML attribute, so it is always written. An unset
    ''' callout carries the enum's zero value.
    ''' </summary>
    Public Property FontId() As FontEnumType
        Get
            Return Me._fontId
        End Get
        Set
            Me._fontId = value
        End Set
    End Property

    ''' <summary>
    ''' Returns an <see cref="XmlSerializer" /> instance for the class.
    ''' </summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            If (Serializer Is Nothing) Then Serializer = New XmlSerializerFactory().CreateSerializer(GetType(GDTCallout))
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

            ' Writing left the position at the end of the stream. Without rewinding, ReadToEnd
            ' would return an empty string.
            m_stream.Seek(0, SeekOrigin.Begin)

            ' The default writer settings emit UTF-8 with a byte order mark. The reader detects
            ' and drops the mark, so the string starts at the XML declaration.
            m_streamReader = New StreamReader(m_stream)

            Return m_streamReader.ReadToEnd()

        Finally

            ' Disposing the reader also disposes the memory stream, so the second dispose finds it
            ' already closed.
            If (Not (m_streamReader) Is Nothing) Then m_streamReader.Dispose()

            If (Not (m_stream) Is Nothing) Then m_stream.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Deserializes an XML string to a new gDTCallout" instance.
    ''' </summary>
    ''' <param name="input">The XML string to deserialize to a <see cref="gDTCallout" /> object.</param>
    ''' <param name="obj">Output gDTCallout" object.</param>
    ''' <returns>True if successful, false if an exception occurs.</returns>
    Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As GDTCallout) As Boolean
        ' The result is a new instance and Me is left unchanged. obj is Nothing whenever parsing
        ' fails.
        Dim ex As Exception = Nothing
        Return Deserialize(input, obj, ex)
    End Function

    Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As GDTCallout, <Out()> ByRef exception As Exception) As Boolean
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

    Public Function Deserialize(ByVal input As String) As GDTCallout

        Dim m_stream As StringReader = Nothing

        Try

            m_stream = New StringReader(input)

            ' A Nothing input makes the StringReader throw before any parsing. The Boolean
            ' overloads turn that into False.
            Return CType(Serializer.Deserialize(XmlReader.Create(m_stream)), GDTCallout)

        Finally

            If (Not (m_stream) Is Nothing) Then m_stream.Dispose()

        End Try

    End Function
    ''' <summary>
    ''' Deserializes xml markup from a stream into an <see cref="gDTCallout" /> object.
    ''' </summary>
    ''' <param name="s">The stream to deserialize the object from.</param>
    ''' <returns>A <see cref="gDTCallout" /> object.</returns>
    Public Function Deserialize(ByVal s As Stream) As GDTCallout
        ' Reading starts at the stream's current position. Nothing here closes the stream, so the
        ' caller keeps ownership of it.
        Return CType(Serializer.Deserialize(s), GDTCallout)
    End Function
    ''' <summary>
    ''' Saves the current <see cref="gDTCallout" /> object to an XML file.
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
    ''' Saves the current <see cref="gDTCallout" /> object to an XML file.
    ''' </summary>
    ''' <param name="fileName">The name of the file to save the object to.</param>
    Public Overridable Sub SaveToFile(ByVal fileName As String)

        Dim writer As StreamWriter = Nothing

        Try

            ' Serializing before the file is opened means a serialization failure leaves any
            ' existing file untouched.
            Dim xmlString As String = Me.Serialize()
            Dim xmlFile As FileInfo = New FileInfo(fileName)

            ' CreateText creates the file or truncates an existing one, and writes UTF-8.
            writer = xmlFile.CreateText()
            ' WriteLine adds a line break after the closing root tag. XML readers accept trailing
            ' whitespace there.
            writer.WriteLine(xmlString)
            writer.Close()

        Finally

            If (Not (writer) Is Nothing) Then
                writer.Dispose()
            End If

        End Try

    End Sub
    ''' <summary>
    ''' Creates a new gDTCallout" instance by deserializing an XML file.
    ''' </summary>
    ''' <param name="fileName">The name of the XML file to load and deserialize.</param>
    ''' <param name="obj">Output gDTCallout" object.</param>
    ''' <returns>True if successful, false if an exception occurs.</returns>
    Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As GDTCallout) As Boolean
        Dim ex As Exception = Nothing
        Return LoadFromFile(fileName, obj, ex)
    End Function

    Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As GDTCallout, <Out()> ByRef exception As Exception) As Boolean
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

    Public Function LoadFromFile(ByVal fileName As String) As GDTCallout

        Dim file As FileStream = Nothing
        Dim sr As StreamReader = Nothing

        Try

            ' FileMode.Open requires the file to exist. A missing file throws here, and the
            ' Boolean overloads report it as False.
            file = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(file)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            ' Both are closed before parsing, so the file is not held open while the XML is
            ' deserialized.
            file.Close()

            Return Deserialize(xmlString)

        Finally

            If (Not (file) Is Nothing) Then file.Dispose()
            If (Not (sr) Is Nothing) Then sr.Dispose()

        End Try

    End Function

End Class

End Namespace
