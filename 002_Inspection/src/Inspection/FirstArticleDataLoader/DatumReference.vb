Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader
''' <summary>
''' A datum given as text plus its modifiers. Segments use it for the primary, secondary and
''' tertiary datums.
''' </summary>
<Serializable(), _
XmlRoot(Namespace:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False), _
XmlType(Namespace:="http://schemas.net-inspect.com/2014/05/01/public"), _
DebuggerStepThrough()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")> _
<System.ComponentModel.DesignerCategory("code")> _
Public Class DatumReference

    Private _datum As String

    Private _modifiers() As Nullable(Of ModifiersEnumType)

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Datum is not nillable, so Nothing omits the element entirely.
    ''' </summary>
    Public Property Datum() As String
        Get
            Return Me._datum
        End Get
        Set
            Me._datum = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing writes a nil Modifiers wrapper and an empty array writes an empty one. Entries are
    ''' Nullable, so an entry may carry no value.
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

    ''' <summary>
    ''' Returns an <see cref="XmlSerializer" /> instance for the class.
    ''' </summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            If (Serializer Is Nothing) Then Serializer = New XmlSerializerFactory().CreateSerializer(GetType(DatumReference))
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

            ' Default settings produce UTF-8 output with an XML declaration.
            Dim m_xmlWriterSettings As New XmlWriterSettings()

            Dim m_xmlWriter As XmlWriter = XmlWriter.Create(m_stream, m_xmlWriterSettings)

            Serializer.Serialize(m_xmlWriter, Me)

            ' The stream must be rewound before reading back what was just written.
            m_stream.Seek(0, SeekOrigin.Begin)

            ' The reader removes the UTF-8 byte order mark, so the string begins with the XML
            ' declaration.
            m_streamReader = New StreamReader(m_stream)

            Return m_streamReader.ReadToEnd()

        Finally

            ' The reader closes the memory stream when disposed, so the second dispose releases
            ' nothing more.
            If (Not (m_streamReader) Is Nothing) Then m_streamReader.Dispose()

            If (Not (m_stream) Is Nothing) Then m_stream.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Deserializes an XML string to a new datumReference" instance.
    ''' </summary>
    ''' <param name="input">The XML string to deserialize to a <see cref="datumReference" /> object.</param>
    ''' <param name="obj">Output datumReference" object.</param>
    ''' <returns>True if successful, false if an exception occurs.</returns>
    Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As DatumReference) As Boolean
        ' obj receives a newly parsed object. Me is left as it is.
        Dim ex As Exception = Nothing
        Return Deserialize(input, obj, ex)
    End Function

    Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As DatumReference, <Out()> ByRef exception As Exception) As Boolean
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

    Public Function Deserialize(ByVal input As String) As DatumReference

        Dim m_stream As StringReader = Nothing

        Try

            m_stream = New StringReader(input)

            ' A Nothing input throws in the StringReader, and bad XML or a wrong root throws here.
            ' The Boolean overloads turn both into False.
            Return CType(Serializer.Deserialize(XmlReader.Create(m_stream)), DatumReference)

        Finally

            If (Not (m_stream) Is Nothing) Then m_stream.Dispose()

        End Try

    End Function
    ''' <summary>
    ''' Deserializes xml markup from a stream into an <see cref="datumReference" /> object.
    ''' </summary>
    ''' <param name="s">The stream to deserialize the object from.</param>
    ''' <returns>A <see cref="datumReference" /> object.</returns>
    Public Function Deserialize(ByVal s As Stream) As DatumReference
        ' Reading begins at the stream's current position. Closing the stream is left to the
        ' caller.
        Return CType(Serializer.Deserialize(s), DatumReference)
    End Function
    ''' <summary>
    ''' Saves the current <see cref="datumReference" /> object to an XML file.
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
    ''' Saves the current <see cref="datumReference" /> object to an XML file.
    ''' </summary>
    ''' <param name="fileName">The name of the file to save the object to.</param>
    Public Overridable Sub SaveToFile(ByVal fileName As String)

        Dim writer As StreamWriter = Nothing

        Try

            ' Serializing first means a failure leaves an existing file intact.
            Dim xmlString As String = Me.Serialize()
            Dim xmlFile As FileInfo = New FileInfo(fileName)

            ' Any file already at this path is overwritten.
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
    ''' Creates a new datumReference" instance by deserializing an XML file.
    ''' </summary>
    ''' <param name="fileName">The name of the XML file to load and deserialize.</param>
    ''' <param name="obj">Output datumReference" object.</param>
    ''' <returns>True if successful, false if an exception occurs.</returns>
    Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As DatumReference) As Boolean
        Dim ex As Exception = Nothing
        Return LoadFromFile(fileName, obj, ex)
    End Function

    Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As DatumReference, <Out()> ByRef exception As Exception) As Boolean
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

    Public Function LoadFromFile(ByVal fileName As String) As DatumReference

        Dim file As FileStream = Nothing
        Dim sr As StreamReader = Nothing

        Try

            ' A missing file throws here. The Boolean overloads report it as False with the
            ' exception.
            file = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(file)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            ' The file is closed before deserializing, so it is not locked while the XML is
            ' parsed.
            file.Close()

            Return Deserialize(xmlString)

        Finally

            If (Not (file) Is Nothing) Then file.Dispose()
            If (Not (sr) Is Nothing) Then sr.Dispose()

        End Try

    End Function

End Class

End Namespace
