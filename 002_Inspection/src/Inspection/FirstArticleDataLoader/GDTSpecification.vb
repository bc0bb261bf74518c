Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader
''' <summary>
''' Top-level GDT record: a description, an optional callout, a count of places, three shape flags
''' and the list of segment specifications.
''' </summary>
<Serializable(), _
XmlRoot(Namespace:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False), _
XmlType(Namespace:="http://schemas.net-inspect.com/2014/05/01/public"), _
DebuggerStepThrough()> _
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")> _
<System.ComponentModel.DesignerCategory("code")> _
Public Class GDTSpecification

    Private _specifications As List(Of GDTSegmentSpecification)

    Private _description As String

    Private _callout As GDTCallout

    Private _places As Nullable(Of Short)

    Private _gDTType As Nullable(Of GDTEnumType)

    Private _isExternal As Boolean

    Private _isCylindrical As Boolean

    Private _isSpherical As Boolean


    Public Sub New()
        MyBase.New()
        ' The list is created here so a new specification can take segments without a null check.
        ' The setter can still assign Nothing, which drops the element from the output.
        Me._specifications = New List(Of GDTSegmentSpecification)()

    End Sub


    ''' <summary>
    ''' With no XML attributes, the list is written as a Specifications element wrapping one element
    ''' per segment. An empty list writes an empty wrapper.
    ''' </summary>
    Public Property Specifications() As List(Of GDTSegmentSpecification)
        Get
            Return Me._specifications
        End Get
        Set
            Me._specifications = value
        End Set
    End Property

    ''' <summary>
    ''' Description and Callout are not marked nullable, so Nothing omits the element instead of
    ''' writing xsi:nil.
    ''' </summary>
    Public Property Description() As String
        Get
            Return Me._description
        End Get
        Set
            Me._description = value
        End Set
    End Property

    Public Property Callout() As GDTCallout
        Get
            Return Me._callout
        End Get
        Set
            Me._callout = value
        End Set
    End Property

    ''' <summary>
    ''' With no value, Places is written as an empty element with xsi:nil="true", and that element
    ''' reads back as no value.
    ''' </summary>
    <XmlElement(IsNullable:=True)> _
    Public Property Places() As Nullable(Of Short)
        Get
            Return Me._places
        End Get
        Set
            Me._places = value
        End Set
    End Property

    ''' <summary>
    ''' GDTType follows the same rule as Places: no value is written and read as a nil element.
    ''' </summary>
    <XmlElement(IsNullable:=True)> _
    Public Property GDTType() As Nullable(Of GDTEnumType)
        Get
            Return Me._gDTType
        End Get
        Set
            Me._gDTType = value
        End Set
    End Property

    ''' <summary>
    ''' The three Boolean flags are attributes on the root element and are always written. An
    ''' attribute missing on load leaves its flag False.
    ''' </summary>
    <XmlAttribute()> _
    Public Property IsExternal() As Boolean
        Get
            Return Me._isExternal
        End Get
        Set
            Me._isExternal = value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property IsCylindrical() As Boolean
        Get
            Return Me._isCylindrical
        End Get
        Set
            Me._isCylindrical = value
        End Set
    End Property

    <XmlAttribute()> _
    Public Property IsSpherical() As Boolean
        Get
            Return Me._isSpherical
        End Get
        Set
            Me._isSpherical = value
        End Set
    End Property

    ''' <summary>
    ''' Returns an <see cref="XmlSerializer" /> instance for the class.
    ''' </summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            If (Serializer Is Nothing) Then Serializer = New XmlSerializerFactory().CreateSerializer(GetType(GDTSpecification))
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

            ' Default settings give UTF-8, no indentation and an XML declaration at the top.
            Dim m_xmlWriterSettings As New XmlWriterSettings()

            Dim m_xmlWriter As XmlWriter = XmlWriter.Create(m_stream, m_xmlWriterSettings)

            Serializer.Serialize(m_xmlWriter, Me)

            ' Rewinding is required, or the reader would start at the end and return an empty
            ' string.
            m_stream.Seek(0, SeekOrigin.Begin)

            m_streamReader = New StreamReader(m_stream)

            Return m_streamReader.ReadToEnd()

        Finally

            ' The reader owns the memory stream, so disposing it closes the stream too.
            If (Not (m_streamReader) Is Nothing) Then m_streamReader.Dispose()

            If (Not (m_stream) Is Nothing) Then m_stream.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Deserializes an XML string to a new gDTSpecification" instance.
    ''' </summary>
    ''' <param name="input">The XML string to deserialize to a <see cref="gDTSpecification" /> object.</param>
    ''' <param name="obj">Output gDTSpecification" object.</param>
    ''' <returns>True if successful, false if an exception occurs.</returns>
    Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As GDTSpecification) As Boolean
        ' Parsing yields a separate object. This instance's own values are not changed.
        Dim ex As Exception = Nothing
        Return Deserialize(input, obj, ex)
    End Function

    Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As GDTSpecification, <Out()> ByRef exception As Exception) As Boolean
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

    Public Function Deserialize(ByVal input As String) As GDTSpecification

        Dim m_stream As StringReader = Nothing

        Try

            m_stream = New StringReader(input)

            ' A root element with the wrong name or namespace makes the serializer throw
            ' InvalidOperationException rather than return Nothing.
            Return CType(Serializer.Deserialize(XmlReader.Create(m_stream)), GDTSpecification)

        Finally

            If (Not (m_stream) Is Nothing) Then m_stream.Dispose()

        End Try

    End Function
    ''' <summary>
    ''' Deserializes xml markup from a stream into an <see cref="gDTSpecification" /> object.
    ''' </summary>
    ''' <param name="s">The stream to deserialize the object from.</param>
    ''' <returns>A <see cref="gDTSpecification" /> object.</returns>
    Public Function Deserialize(ByVal s As Stream) As GDTSpecification
        ' The stream is read from its current position and left open for the caller.
        Return CType(Serializer.Deserialize(s), GDTSpecification)
    End Function
    ''' <summary>
    ''' Saves the current <see cref="gDTSpecification" /> object to an XML file.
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
    ''' Saves the current <see cref="gDTSpecification" /> object to an XML file.
    ''' </summary>
    ''' <param name="fileName">The name of the file to save the object to.</param>
    Public Overridable Sub SaveToFile(ByVal fileName As String)

        Dim writer As StreamWriter = Nothing

        Try

            ' The XML is built first, so a failure here does not truncate an existing file.
            Dim xmlString As String = Me.Serialize()
            Dim xmlFile As FileInfo = New FileInfo(fileName)

            ' An existing file of this name is overwritten.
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
    ''' Creates a new gDTSpecification" instance by deserializing an XML file.
    ''' </summary>
    ''' <param name="fileName">The name of the XML file to load and deserialize.</param>
    ''' <param name="obj">Output gDTSpecification" object.</param>
    ''' <returns>True if successful, false if an exception occurs.</returns>
    Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As GDTSpecification) As Boolean
        Dim ex As Exception = Nothing
        Return LoadFromFile(fileName, obj, ex)
    End Function

    Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As GDTSpecification, <Out()> ByRef exception As Exception) As Boolean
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

    Public Function LoadFromFile(ByVal fileName As String) As GDTSpecification

        Dim file As FileStream = Nothing
        Dim sr As StreamReader = Nothing

        Try

            ' Open fails if the file does not exist. The exception propagates unless a Boolean
            ' overload is used.
            file = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(file)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            ' The whole file is read and closed before deserializing, so no handle stays open
            ' during parsing.
            file.Close()

            Return Deserialize(xmlString)

        Finally

            If (Not (file) Is Nothing) Then file.Dispose()
            If (Not (sr) Is Nothing) Then sr.Dispose()

        End Try

    End Function

End Class

End Namespace
