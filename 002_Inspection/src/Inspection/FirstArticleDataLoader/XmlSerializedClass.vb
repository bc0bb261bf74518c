' Defines XML-mapped data classes for first-article inspection results: a basic dimension, a note
' specification, a characteristic result with a numeric-measurement subtype, and a cause and
' corrective-action record, all bound to one schema namespace. Every class carries the same helper
' set: Serialize writes the object to an in-memory stream and returns the XML text, Deserialize
' turns a string or stream back into an object, and SaveToFile and LoadFromFile wrap those two
' around a file on disk. The Boolean overloads catch any exception, hand it back through a ByRef
' argument and report False, while the other overloads let exceptions propagate to the caller.
' CharacteristicResult also lists its derived measurement types, so reading through it can return
' a subtype chosen by the xsi:type attribute in the XML.
Namespace Inspection.FirstArticleDataLoader

#Region "GeneratedFrom CharacteristicResult_FaiReportItemData.xsd"


'''<summary>
'''Type for the Basic Dimension.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False)>
Partial Public Class BasicDimension

    ''' <summary>
    ''' Backing value for OrderNumber; Nothing means no order was given, which stays distinct from
    ''' an order of 0 both in memory and in the XML.
    ''' </summary>
    Private _orderNumber As System.Nullable(Of Integer)

    ''' <summary>
    ''' The X, Y, Z and angle fields each hold a DecimalBase reference that may be Nothing; each is
    ''' written and read as its own child element.
    ''' </summary>
    Private _basicDimensionX As DecimalBase

    Private _basicDimensionY As DecimalBase

    Private _basicDimensionZ As DecimalBase

    Private _basicAngle As DecimalBase

    ''' <summary>
    ''' IsNullable:=True makes XmlSerializer write an element flagged xsi:nil="true" when the value
    ''' is Nothing, instead of leaving the element out, and read such an element back as Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property OrderNumber() As System.Nullable(Of Integer)
        Get
            Return Me._orderNumber
        End Get
        Set(value As System.Nullable(Of Integer))
            Me._orderNumber = value
        End Set
    End Property


    '''<summary>
    '''Dimension Value.
    '''</summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property BasicDimensionX() As DecimalBase
        Get
            Return Me._basicDimensionX
        End Get
        Set(value As DecimalBase)
            Me._basicDimensionX = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property BasicDimensionY() As DecimalBase
        Get
            Return Me._basicDimensionY
        End Get
        Set(value As DecimalBase)
            Me._basicDimensionY = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property BasicDimensionZ() As DecimalBase
        Get
            Return Me._basicDimensionZ
        End Get
        Set(value As DecimalBase)
            Me._basicDimensionZ = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property BasicAngle() As DecimalBase
        Get
            Return Me._basicAngle
        End Get
        Set(value As DecimalBase)
            Me._basicAngle = value
        End Set
    End Property

    ''' <summary>
    ''' Supplies the XmlSerializer that Serialize and the string and stream Deserialize overloads
    ''' share; it is built through XmlSerializerFactory from the class's XmlType and XmlRoot
    ''' attributes, so a document's root element must sit in that schema namespace.
    ''' </summary>
    Private Shared ReadOnly Property Serializer As System.Xml.Serialization.XmlSerializer
        Get
            Dim serial As System.Xml.Serialization.XmlSerializer

            If serial Is Nothing Then
                serial = New System.Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(BasicDimension))
            End If

            Return serial
        End Get
    End Property

    ''' <summary>
    ''' Produces the XML text for this object; the string it returns is what SaveToFile writes to
    ''' disk and what the string Deserialize overload expects back.
    ''' </summary>
    Public Overridable Function [Serialize]() As String
        Dim xmlReader As System.IO.StreamReader = Nothing
        Dim xmlWriterStream As System.IO.MemoryStream = Nothing

        Try
            xmlWriterStream = New System.IO.MemoryStream()
            ' Default writer settings give UTF-8 output with an XML declaration and no
            ' indentation.
            Dim xmlWriterSettings As New System.Xml.XmlWriterSettings()
            Dim xmlWriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(xmlWriterStream, xmlWriterSettings)
            Serializer.Serialize(xmlWriter, Me)
            ' Writing leaves the stream position at its end; rewinding to 0 lets ReadToEnd see the
            ' bytes just written, and without it the result would be an empty string.
            xmlWriterStream.Seek(0, System.IO.SeekOrigin.Begin)
            xmlReader = New System.IO.StreamReader(xmlWriterStream)
            Return xmlReader.ReadToEnd()

        Finally

            ' The Finally block disposes reader and stream whether or not serialization threw; the
            ' Nothing checks cover a failure before either object was created.
            If (Not (xmlReader) Is Nothing) Then
                xmlReader.Dispose()
            End If

            If (Not (xmlWriterStream) Is Nothing) Then
                xmlWriterStream.Dispose()
            End If

        End Try
    End Function

    ''' <summary>
    ''' On success returns True with the parsed object in obj; on any failure obj stays Nothing, the
    ''' exception comes back through the argument instead of being thrown, and the result is False.
    ''' Both ByRef values are reset first so a caller never sees leftovers from an earlier call.
    ''' </summary>
    Public Function Deserialize(input As String, ByRef obj As BasicDimension, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = Deserialize(input)
            Return True

        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same contract as the three-argument overload, with the exception discarded so only the True
    ''' or False result and obj remain.
    ''' </summary>
    Public Function Deserialize(input As String, ByRef obj As BasicDimension) As Boolean
        Dim exception As System.Exception = Nothing
        Return Deserialize(input, obj, exception)
    End Function

    ''' <summary>
    ''' Parses a string whose root is a BasicDimension element in the schema namespace. Nothing as
    ''' input makes StringReader throw ArgumentNullException, and malformed XML or a different root
    ''' makes the serializer throw InvalidOperationException. A new object is returned; Me is not
    ''' changed.
    ''' </summary>
    Public Function Deserialize(input As String) As BasicDimension
        Dim sr As System.IO.StringReader = Nothing

        Try
            sr = New System.IO.StringReader(input)
            Dim xmlReader As System.Xml.XmlReader = System.Xml.XmlReader.Create(sr)
            Return CType(Serializer.Deserialize(xmlReader), BasicDimension)
        Finally

            If (Not (sr) Is Nothing) Then
                sr.Dispose()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Reads from the caller's stream at its current position and does not close it, so the caller
    ''' keeps ownership of the stream.
    ''' </summary>
    Public Function Deserialize(s As System.IO.Stream) As BasicDimension
        Return CType(Serializer.Deserialize(s), BasicDimension)
    End Function

    ''' <summary>
    ''' Wraps SaveToFile(fileName) so serialization or file errors come back through exception with
    ''' a False result instead of being thrown.
    ''' </summary>
    Public Overridable Function SaveToFile(fileName As String, ByRef exception As System.Exception) As Boolean
        exception = Nothing

        Try
            SaveToFile(fileName)
            Return True

        Catch e As System.Exception
            exception = e
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Serializes first and only then creates or overwrites the file as UTF-8 text, so a
    ''' serialization failure leaves any existing file at that path untouched.
    ''' </summary>
    Public Overridable Sub SaveToFile(fileName As String)
        Dim streamWriter As System.IO.StreamWriter = Nothing

        Try
            Dim xmlString As String = [Serialize]()
            Dim xmlFile As New System.IO.FileInfo(fileName)
            streamWriter = xmlFile.CreateText()
            ' WriteLine adds a line break after the XML, so the saved file ends with a newline
            ' that the Serialize string does not contain.
            streamWriter.WriteLine(xmlString)
            streamWriter.Close()

        Finally

            ' Disposal here matters when WriteLine throws before Close runs; after a successful
            ' Close it has no further effect.
            If (Not (streamWriter) Is Nothing) Then
                streamWriter.Dispose()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Same error contract as the three-argument Deserialize: a missing or unreadable file, or text
    ''' that is not a valid BasicDimension document, leaves obj as Nothing and returns False.
    ''' </summary>
    Public Function LoadFromFile(fileName As String, ByRef obj As BasicDimension, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = LoadFromFile(fileName)
            Return True

        Catch e As System.Exception
            exception = e
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Convenience form that drops the exception and keeps only the success flag and obj.
    ''' </summary>
    Public Function LoadFromFile(fileName As String, ByRef obj As BasicDimension) As Boolean
        Dim exception As System.Exception = Nothing
        Return LoadFromFile(fileName, obj, exception)
    End Function

    ''' <summary>
    ''' FileMode.Open requires the file to exist and throws FileNotFoundException otherwise. The
    ''' whole file is read into a string and the handles are closed before parsing, so the file is
    ''' released even while deserialization runs.
    ''' </summary>
    Public Function LoadFromFile(fileName As String) As BasicDimension
        Dim file As System.IO.FileStream = Nothing
        Dim sr As System.IO.StreamReader = Nothing

        Try
            file = New System.IO.FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            sr = New System.IO.StreamReader(file)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            file.Close()
            ' The trailing newline written by SaveToFile is whitespace after the root element,
            ' which the XML reader accepts.
            Return Deserialize(xmlString)
        Finally

            If (Not (file) Is Nothing) Then
                file.Dispose()
            End If

            If (Not (sr) Is Nothing) Then
                sr.Dispose()
            End If

        End Try
    End Function

End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False)>
Partial Public Class NoteSpecification

    ''' <summary>
    ''' Value carries no IsNullable element attribute, so when it is Nothing its element is left out
    ''' of the XML; Units, Callout and MeasurementType are written as nil elements instead.
    ''' </summary>
    Private _value As String

    Private _units As String

    Private _callout As GDTCallout

    ''' <summary>
    ''' The Nullable wrapper lets the enum be absent; when it holds a value the XML carries the
    ''' member's XML name rather than its number.
    ''' </summary>
    Private _measurementType As System.Nullable(Of MeasurementEnumType)

    Public Property Value() As String
        Get
            Return Me._value
        End Get
        Set(value As String)
            Me._value = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property Units() As String
        Get
            Return Me._units
        End Get
        Set(value As String)
            Me._units = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property Callout() As GDTCallout
        Get
            Return Me._callout
        End Get
        Set(value As GDTCallout)
            Me._callout = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property MeasurementType() As System.Nullable(Of MeasurementEnumType)
        Get
            Return Me._measurementType
        End Get
        Set(value As System.Nullable(Of MeasurementEnumType))
            Me._measurementType = value
        End Set
    End Property

    ''' <summary>
    ''' Serializer for NoteSpecification, built through XmlSerializerFactory and used by this
    ''' class's Serialize and Deserialize members.
    ''' </summary>
    Private Shared ReadOnly Property Serializer As System.Xml.Serialization.XmlSerializer
        Get
            Dim serial As System.Xml.Serialization.XmlSerializer

            If serial Is Nothing Then
                serial = New System.Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(NoteSpecification))
            End If

            Return serial
        End Get
    End Property

    ''' <summary>
    ''' A non-Nothing Callout is written as a nested element inside this output, following
    ''' GDTCallout's own XML mapping.
    ''' </summary>
    Public Overridable Function [Serialize]() As String
        Dim xmlReader As System.IO.StreamReader = Nothing
        Dim xmlWriterStream As System.IO.MemoryStream = Nothing

        Try
            xmlWriterStream = New System.IO.MemoryStream()
            Dim xmlWriterSettings As New System.Xml.XmlWriterSettings()
            Dim xmlWriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(xmlWriterStream, xmlWriterSettings)
            Serializer.Serialize(xmlWriter, Me)
            ' Rewind before reading; the writer leaves the position at the end of the written
            ' bytes.
            xmlWriterStream.Seek(0, System.IO.SeekOrigin.Begin)
            xmlReader = New System.IO.StreamReader(xmlWriterStream)
            Return xmlReader.ReadToEnd()

        Finally

            ' Cleanup runs on both success and failure; either reference may still be Nothing if
            ' an earlier step threw.
            If (Not (xmlReader) Is Nothing) Then
                xmlReader.Dispose()
            End If

            If (Not (xmlWriterStream) Is Nothing) Then
                xmlWriterStream.Dispose()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Catches every exception from parsing, returns it through the argument and reports False with
    ''' obj left as Nothing.
    ''' </summary>
    Public Function Deserialize(input As String, ByRef obj As NoteSpecification, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = Deserialize(input)
            Return True

        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Discards the exception detail and returns only whether parsing succeeded.
    ''' </summary>
    Public Function Deserialize(input As String, ByRef obj As NoteSpecification) As Boolean
        Dim exception As System.Exception = Nothing
        Return Deserialize(input, obj, exception)
    End Function

    ''' <summary>
    ''' The input must be a complete NoteSpecification document in the schema namespace; a null
    ''' string or a mismatched root raises an exception here rather than returning Nothing.
    ''' </summary>
    Public Function Deserialize(input As String) As NoteSpecification
        Dim sr As System.IO.StringReader = Nothing

        Try
            sr = New System.IO.StringReader(input)
            Dim xmlReader As System.Xml.XmlReader = System.Xml.XmlReader.Create(sr)
            Return CType(Serializer.Deserialize(xmlReader), NoteSpecification)
        Finally

            If (Not (sr) Is Nothing) Then
                sr.Dispose()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Parses straight from the given stream; closing the stream stays the caller's job.
    ''' </summary>
    Public Function Deserialize(s As System.IO.Stream) As NoteSpecification
        Return CType(Serializer.Deserialize(s), NoteSpecification)
    End Function

    ''' <summary>
    ''' Turns any exception from the file save into a False result plus the exception object.
    ''' </summary>
    Public Overridable Function SaveToFile(fileName As String, ByRef exception As System.Exception) As Boolean
        exception = Nothing

        Try
            SaveToFile(fileName)
            Return True

        Catch e As System.Exception
            exception = e
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The file is created only after the XML string exists, so a serialization error never
    ''' truncates an existing file; an existing file is otherwise overwritten.
    ''' </summary>
    Public Overridable Sub SaveToFile(fileName As String)
        Dim streamWriter As System.IO.StreamWriter = Nothing

        Try
            Dim xmlString As String = [Serialize]()
            Dim xmlFile As New System.IO.FileInfo(fileName)
            streamWriter = xmlFile.CreateText()
            streamWriter.WriteLine(xmlString)
            streamWriter.Close()

        Finally

            If (Not (streamWriter) Is Nothing) Then
                streamWriter.Dispose()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Returns False and Nothing when the file cannot be opened or its contents do not parse as a
    ''' NoteSpecification.
    ''' </summary>
    Public Function LoadFromFile(fileName As String, ByRef obj As NoteSpecification, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = LoadFromFile(fileName)
            Return True

        Catch e As System.Exception
            exception = e
            Return False
        End Try
    End Function

    Public Function LoadFromFile(fileName As String, ByRef obj As NoteSpecification) As Boolean
        Dim exception As System.Exception = Nothing
        Return LoadFromFile(fileName, obj, exception)
    End Function

    ''' <summary>
    ''' Opens the file read-only and requires it to exist; the full text is read and both handles
    ''' are closed before Deserialize parses it.
    ''' </summary>
    Public Function LoadFromFile(fileName As String) As NoteSpecification
        Dim file As System.IO.FileStream = Nothing
        Dim sr As System.IO.StreamReader = Nothing

        Try
            file = New System.IO.FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            sr = New System.IO.StreamReader(file)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            file.Close()
            Return Deserialize(xmlString)
        Finally

            If (Not (file) Is Nothing) Then
                file.Dispose()
            End If

            If (Not (sr) Is Nothing) Then
                sr.Dispose()
            End If

        End Try
    End Function

End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False)>
Partial Public Class NumericMeasurement
    Inherits CharacteristicResult

    ''' <summary>
    ''' These string fields map to optional elements; each Nothing value is written as a nil element
    ''' because of the IsNullable flags on their properties.
    ''' </summary>
    Private _serialNumber As String

    Private _materialLotCertificationNumber As String

    Private _actual As DecimalBase

    Private _designedTooling As String

    Private _nonconformanceNumber As String

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property SerialNumber() As String
        Get
            Return Me._serialNumber
        End Get
        Set(value As String)
            Me._serialNumber = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property MaterialLotCertificationNumber() As String
        Get
            Return Me._materialLotCertificationNumber
        End Get
        Set(value As String)
            Me._materialLotCertificationNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Actual has no IsNullable flag, so a Nothing value drops the element rather than writing
    ''' xsi:nil.
    ''' </summary>
    Public Property Actual() As DecimalBase
        Get
            Return Me._actual
        End Get
        Set(value As DecimalBase)
            Me._actual = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property DesignedTooling() As String
        Get
            Return Me._designedTooling
        End Get
        Set(value As String)
            Me._designedTooling = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property NonconformanceNumber() As String
        Get
            Return Me._nonconformanceNumber
        End Get
        Set(value As String)
            Me._nonconformanceNumber = value
        End Set
    End Property

    ''' <summary>
    ''' Serializer for NumericMeasurement; XmlSerializer also maps public properties inherited from
    ''' CharacteristicResult, so its XML includes fields such as MeasurementDate and the
    ''' out-of-tolerance record.
    ''' </summary>
    Private Shared ReadOnly Property Serializer As System.Xml.Serialization.XmlSerializer
        Get
            Dim serial As System.Xml.Serialization.XmlSerializer

            If serial Is Nothing Then
                serial = New System.Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(NumericMeasurement))
            End If

            Return serial
        End Get
    End Property

    ''' <summary>
    ''' Overrides the base Serialize and uses this class's own serializer, so the root element is
    ''' NumericMeasurement instead of a CharacteristicResult element carrying xsi:type.
    ''' </summary>
    Public Overrides Function [Serialize]() As String
        Dim xmlReader As System.IO.StreamReader = Nothing
        Dim xmlWriterStream As System.IO.MemoryStream = Nothing

        Try
            xmlWriterStream = New System.IO.MemoryStream()
            Dim xmlWriterSettings As New System.Xml.XmlWriterSettings()
            Dim xmlWriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(xmlWriterStream, xmlWriterSettings)
            Serializer.Serialize(xmlWriter, Me)
            ' Rewinding to the start is required before ReadToEnd, as in the other Serialize
            ' methods.
            xmlWriterStream.Seek(0, System.IO.SeekOrigin.Begin)
            xmlReader = New System.IO.StreamReader(xmlWriterStream)
            Return xmlReader.ReadToEnd()

        Finally

            If (Not (xmlReader) Is Nothing) Then
                xmlReader.Dispose()
            End If

            If (Not (xmlWriterStream) Is Nothing) Then
                xmlWriterStream.Dispose()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Delegates to the Shared string overload of this class and converts any exception into a
    ''' False result with obj left as Nothing.
    ''' </summary>
    Public Overloads Function Deserialize(input As String, ByRef obj As NumericMeasurement, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = Deserialize(input)
            Return True

        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Drops the exception and returns only the flag and obj.
    ''' </summary>
    Public Overloads Function Deserialize(input As String, ByRef obj As NumericMeasurement) As Boolean
        Dim exception As System.Exception = Nothing
        Return Deserialize(input, obj, exception)
    End Function

    ''' <summary>
    ''' Shared, so NumericMeasurement.Deserialize(xml) works without an instance; its parameter list
    ''' matches CharacteristicResult's shared overload, which Overloads hides here. It throws when
    ''' the root is not a NumericMeasurement element in the schema namespace.
    ''' </summary>
    Public Overloads Shared Function Deserialize(input As String) As NumericMeasurement
        Dim sr As System.IO.StringReader = Nothing

        Try
            sr = New System.IO.StringReader(input)
            Dim xmlReader As System.Xml.XmlReader = System.Xml.XmlReader.Create(sr)
            Return CType(Serializer.Deserialize(xmlReader), NumericMeasurement)
        Finally

            If (Not (sr) Is Nothing) Then
                sr.Dispose()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Instance overload reading from a caller-owned stream, which it leaves open.
    ''' </summary>
    Public Overloads Function Deserialize(s As System.IO.Stream) As NumericMeasurement
        Return CType(Serializer.Deserialize(s), NumericMeasurement)
    End Function

    ''' <summary>
    ''' Because this overrides the base method, a NumericMeasurement saved through a
    ''' CharacteristicResult reference still runs this version.
    ''' </summary>
    Public Overrides Function SaveToFile(fileName As String, ByRef exception As System.Exception) As Boolean
        exception = Nothing

        Try
            SaveToFile(fileName)
            Return True

        Catch e As System.Exception
            exception = e
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The [Serialize]() call dispatches to the NumericMeasurement override, so the file's root
    ''' element is NumericMeasurement.
    ''' </summary>
    Public Overrides Sub SaveToFile(fileName As String)
        Dim streamWriter As System.IO.StreamWriter = Nothing

        Try
            Dim xmlString As String = [Serialize]()
            Dim xmlFile As New System.IO.FileInfo(fileName)
            streamWriter = xmlFile.CreateText()
            streamWriter.WriteLine(xmlString)
            streamWriter.Close()

        Finally

            If (Not (streamWriter) Is Nothing) Then
                streamWriter.Dispose()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Failure in opening, reading or parsing yields False, Nothing in obj and the exception in its
    ''' argument.
    ''' </summary>
    Public Overloads Function LoadFromFile(fileName As String, ByRef obj As NumericMeasurement, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = LoadFromFile(fileName)
            Return True

        Catch e As System.Exception
            exception = e
            Return False
        End Try
    End Function

    Public Overloads Function LoadFromFile(fileName As String, ByRef obj As NumericMeasurement) As Boolean
        Dim exception As System.Exception = Nothing
        Return LoadFromFile(fileName, obj, exception)
    End Function

    ''' <summary>
    ''' Shared, so it needs no instance; the file must already exist, and its whole text is read
    ''' before parsing.
    ''' </summary>
    Public Overloads Shared Function LoadFromFile(fileName As String) As NumericMeasurement
        Dim file As System.IO.FileStream = Nothing
        Dim sr As System.IO.StreamReader = Nothing

        Try
            file = New System.IO.FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            sr = New System.IO.StreamReader(file)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            file.Close()
            ' Qualifying the call with NumericMeasurement selects this class's shared parser
            ' rather than the inherited CharacteristicResult one.
            Return NumericMeasurement.Deserialize(xmlString)
        Finally

            If (Not (file) Is Nothing) Then
                file.Dispose()
            End If

            If (Not (sr) Is Nothing) Then
                sr.Dispose()
            End If

        End Try
    End Function

End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(IndicatorMeasurement)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(LocationMeasurement)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AttributeMeasurement)),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NumericMeasurement))>
Partial Public Class CharacteristicResult
    Inherits BaseEntity

    ''' <summary>
    ''' OutOfTolerance and OutOfControl each hold an independent CauseCorrectiveAction record;
    ''' either may be Nothing, which is written as a nil element.
    ''' </summary>
    Private _outOfTolerance As CauseCorrectiveAction

    Private _outOfControl As CauseCorrectiveAction

    ''' <summary>
    ''' Stored and serialized as given, with no check on its content.
    ''' </summary>
    Private _metrologyTechnicianUsername As String

    ''' <summary>
    ''' When set, XmlSerializer writes the date in xs:dateTime text form; when Nothing the element
    ''' is written as nil.
    ''' </summary>
    Private _measurementDate As System.Nullable(Of Date)

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property OutOfTolerance() As CauseCorrectiveAction
        Get
            Return Me._outOfTolerance
        End Get
        Set(value As CauseCorrectiveAction)
            Me._outOfTolerance = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property OutOfControl() As CauseCorrectiveAction
        Get
            Return Me._outOfControl
        End Get
        Set(value As CauseCorrectiveAction)
            Me._outOfControl = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property MetrologyTechnicianUsername() As String
        Get
            Return Me._metrologyTechnicianUsername
        End Get
        Set(value As String)
            Me._metrologyTechnicianUsername = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property MeasurementDate() As System.Nullable(Of Date)
        Get
            Return Me._measurementDate
        End Get
        Set(value As System.Nullable(Of Date))
            Me._measurementDate = value
        End Set
    End Property

    ''' <summary>
    ''' Serializer built for CharacteristicResult; through the XmlInclude list on the class it also
    ''' knows the four derived measurement types, so a derived instance is written with xsi:type and
    ''' read back as that type.
    ''' </summary>
    Private Shared ReadOnly Property Serializer As System.Xml.Serialization.XmlSerializer
        Get
            Dim serial As System.Xml.Serialization.XmlSerializer

            If serial Is Nothing Then
                serial = New System.Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(CharacteristicResult))
            End If

            Return serial
        End Get
    End Property

    ''' <summary>
    ''' Run on a derived instance, for example through MyBase, this keeps a CharacteristicResult
    ''' root element and adds an xsi:type attribute naming the actual class.
    ''' </summary>
    Public Overrides Function [Serialize]() As String
        Dim xmlReader As System.IO.StreamReader = Nothing
        Dim xmlWriterStream As System.IO.MemoryStream = Nothing

        Try
            xmlWriterStream = New System.IO.MemoryStream()
            Dim xmlWriterSettings As New System.Xml.XmlWriterSettings()
            Dim xmlWriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(xmlWriterStream, xmlWriterSettings)
            Serializer.Serialize(xmlWriter, Me)
            xmlWriterStream.Seek(0, System.IO.SeekOrigin.Begin)
            xmlReader = New System.IO.StreamReader(xmlWriterStream)
            Return xmlReader.ReadToEnd()

        Finally

            If (Not (xmlReader) Is Nothing) Then
                xmlReader.Dispose()
            End If

            If (Not (xmlWriterStream) Is Nothing) Then
                xmlWriterStream.Dispose()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Catches any failure from the shared string parser, returns it through exception and reports
    ''' False with obj as Nothing.
    ''' </summary>
    Public Overloads Function Deserialize(input As String, ByRef obj As CharacteristicResult, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = Deserialize(input)
            Return True

        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reduced form that discards the exception detail.
    ''' </summary>
    Public Overloads Function Deserialize(input As String, ByRef obj As CharacteristicResult) As Boolean
        Dim exception As System.Exception = Nothing
        Return Deserialize(input, obj, exception)
    End Function

    ''' <summary>
    ''' Shared entry point for reads that may yield a subtype: for example, a CharacteristicResult
    ''' root with xsi:type set to NumericMeasurement comes back as a NumericMeasurement typed as
    ''' CharacteristicResult, which callers can test with TypeOf.
    ''' </summary>
    Public Overloads Shared Function Deserialize(input As String) As CharacteristicResult
        Dim sr As System.IO.StringReader = Nothing

        Try
            sr = New System.IO.StringReader(input)
            Dim xmlReader As System.Xml.XmlReader = System.Xml.XmlReader.Create(sr)
            Return CType(Serializer.Deserialize(xmlReader), CharacteristicResult)
        Finally

            If (Not (sr) Is Nothing) Then
                sr.Dispose()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Reads from a caller-owned stream, leaves it open, and can return any included subtype.
    ''' </summary>
    Public Overloads Function Deserialize(s As System.IO.Stream) As CharacteristicResult
        Return CType(Serializer.Deserialize(s), CharacteristicResult)
    End Function

    ''' <summary>
    ''' Overrides the BaseEntity version; errors come back through exception instead of being
    ''' thrown.
    ''' </summary>
    Public Overrides Function SaveToFile(fileName As String, ByRef exception As System.Exception) As Boolean
        exception = Nothing

        Try
            SaveToFile(fileName)
            Return True

        Catch e As System.Exception
            exception = e
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Serialize is dispatched virtually, so a derived instance saved here writes its own
    ''' override's XML.
    ''' </summary>
    Public Overrides Sub SaveToFile(fileName As String)
        Dim streamWriter As System.IO.StreamWriter = Nothing

        Try
            Dim xmlString As String = [Serialize]()
            Dim xmlFile As New System.IO.FileInfo(fileName)
            streamWriter = xmlFile.CreateText()
            streamWriter.WriteLine(xmlString)
            streamWriter.Close()

        Finally

            If (Not (streamWriter) Is Nothing) Then
                streamWriter.Dispose()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Returns False with obj as Nothing when the file is missing, unreadable or not a
    ''' CharacteristicResult document.
    ''' </summary>
    Public Overloads Function LoadFromFile(fileName As String, ByRef obj As CharacteristicResult, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = LoadFromFile(fileName)
            Return True

        Catch e As System.Exception
            exception = e
            Return False
        End Try
    End Function

    Public Overloads Function LoadFromFile(fileName As String, ByRef obj As CharacteristicResult) As Boolean
        Dim exception As System.Exception = Nothing
        Return LoadFromFile(fileName, obj, exception)
    End Function

    ''' <summary>
    ''' Shared; the file must exist, and its text is read in full and the handles are closed before
    ''' CharacteristicResult.Deserialize parses it, possibly into a derived type.
    ''' </summary>
    Public Overloads Shared Function LoadFromFile(fileName As String) As CharacteristicResult
        Dim file As System.IO.FileStream = Nothing
        Dim sr As System.IO.StreamReader = Nothing

        Try
            file = New System.IO.FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            sr = New System.IO.StreamReader(file)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            file.Close()
            Return CharacteristicResult.Deserialize(xmlString)
        Finally

            If (Not (file) Is Nothing) Then
                file.Dispose()
            End If

            If (Not (sr) Is Nothing) Then
                sr.Dispose()
            End If

        End Try
    End Function

End Class

'''<summary>
'''Possible Cause and the Corrective Action. Used for Both Out-of Tolerance and Out-of Control Action Completions
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0")>
<System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=True)>
Partial Public Class CauseCorrectiveAction
    ''' <summary>
    ''' Cause and CorrectiveAction have no IsNullable flag and are left out of the XML when Nothing;
    ''' SubCause is written as a nil element instead.
    ''' </summary>
    Private _cause As String

    Private _subCause As String

    Private _correctiveAction As String

    Public Property Cause() As String
        Get
            Return Me._cause
        End Get
        Set(value As String)
            Me._cause = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property SubCause() As String
        Get
            Return Me._subCause
        End Get
        Set(value As String)
            Me._subCause = value
        End Set
    End Property

    Public Property CorrectiveAction() As String
        Get
            Return Me._correctiveAction
        End Get
        Set(value As String)
            Me._correctiveAction = value
        End Set
    End Property

    ''' <summary>
    ''' Serializer for CauseCorrectiveAction used by the Serialize and Deserialize members below.
    ''' </summary>
    Private Shared ReadOnly Property Serializer As System.Xml.Serialization.XmlSerializer
        Get
            Dim serial As System.Xml.Serialization.XmlSerializer

            If serial Is Nothing Then
                serial = New System.Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(CauseCorrectiveAction))
            End If

            Return serial
        End Get
    End Property

    ''' <summary>
    ''' Because the root is declared nullable, this type can also appear as a nil element where
    ''' other classes reference it; here Me is always the object written.
    ''' </summary>
    Public Overridable Function [Serialize]() As String
        Dim xmlReader As System.IO.StreamReader = Nothing
        Dim xmlWriterStream As System.IO.MemoryStream = Nothing

        Try
            xmlWriterStream = New System.IO.MemoryStream()
            Dim xmlWriterSettings As New System.Xml.XmlWriterSettings()
            Dim xmlWriter As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(xmlWriterStream, xmlWriterSettings)
            Serializer.Serialize(xmlWriter, Me)
            ' Without rewinding, ReadToEnd would start at the end of the written bytes and return
            ' an empty string.
            xmlWriterStream.Seek(0, System.IO.SeekOrigin.Begin)
            xmlReader = New System.IO.StreamReader(xmlWriterStream)
            Return xmlReader.ReadToEnd()

        Finally

            If (Not (xmlReader) Is Nothing) Then
                xmlReader.Dispose()
            End If

            If (Not (xmlWriterStream) Is Nothing) Then
                xmlWriterStream.Dispose()
            End If

        End Try
    End Function

    ''' <summary>
    ''' On any exception obj stays Nothing and False is returned; a True result can still leave obj
    ''' as Nothing when the document's root is marked xsi:nil, because the root is declared
    ''' nullable.
    ''' </summary>
    Public Function Deserialize(input As String, ByRef obj As CauseCorrectiveAction, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = Deserialize(input)
            Return True

        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same as above without the exception detail.
    ''' </summary>
    Public Function Deserialize(input As String, ByRef obj As CauseCorrectiveAction) As Boolean
        Dim exception As System.Exception = Nothing
        Return Deserialize(input, obj, exception)
    End Function

    ''' <summary>
    ''' Parses a CauseCorrectiveAction document from text; null input throws ArgumentNullException
    ''' from StringReader, and a root element in another namespace makes the serializer throw.
    ''' </summary>
    Public Function Deserialize(input As String) As CauseCorrectiveAction
        Dim sr As System.IO.StringReader = Nothing

        Try
            sr = New System.IO.StringReader(input)
            Dim xmlReader As System.Xml.XmlReader = System.Xml.XmlReader.Create(sr)
            Return CType(Serializer.Deserialize(xmlReader), CauseCorrectiveAction)
        Finally

            If (Not (sr) Is Nothing) Then
                sr.Dispose()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Parses from the given stream without closing it.
    ''' </summary>
    Public Function Deserialize(s As System.IO.Stream) As CauseCorrectiveAction
        Return CType(Serializer.Deserialize(s), CauseCorrectiveAction)
    End Function

    ''' <summary>
    ''' Converts any exception from the save into a False result plus the exception object.
    ''' </summary>
    Public Overridable Function SaveToFile(fileName As String, ByRef exception As System.Exception) As Boolean
        exception = Nothing

        Try
            SaveToFile(fileName)
            Return True

        Catch e As System.Exception
            exception = e
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the XML string before touching the file, then creates or overwrites it as UTF-8 text
    ''' with a trailing newline.
    ''' </summary>
    Public Overridable Sub SaveToFile(fileName As String)
        Dim streamWriter As System.IO.StreamWriter = Nothing

        Try
            Dim xmlString As String = [Serialize]()
            Dim xmlFile As New System.IO.FileInfo(fileName)
            streamWriter = xmlFile.CreateText()
            streamWriter.WriteLine(xmlString)
            streamWriter.Close()

        Finally

            If (Not (streamWriter) Is Nothing) Then
                streamWriter.Dispose()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' A missing file or unparsable content gives False with obj as Nothing and the exception
    ''' returned.
    ''' </summary>
    Public Function LoadFromFile(fileName As String, ByRef obj As CauseCorrectiveAction, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = LoadFromFile(fileName)
            Return True

        Catch e As System.Exception
            exception = e
            Return False
        End Try
    End Function

    Public Function LoadFromFile(fileName As String, ByRef obj As CauseCorrectiveAction) As Boolean
        Dim exception As System.Exception = Nothing
        Return LoadFromFile(fileName, obj, exception)
    End Function

    ''' <summary>
    ''' Requires an existing file, opened read-only; the text is read completely and the handles are
    ''' closed before parsing.
    ''' </summary>
    Public Function LoadFromFile(fileName As String) As CauseCorrectiveAction
        Dim file As System.IO.FileStream = Nothing
        Dim sr As System.IO.StreamReader = Nothing

        Try
            file = New System.IO.FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            sr = New System.IO.StreamReader(file)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            file.Close()
            Return Deserialize(xmlString)
        Finally

            If (Not (file) Is Nothing) Then
                file.Dispose()
            End If

            If (Not (sr) Is Nothing) Then
                sr.Dispose()
            End If

        End Try
    End Function

End Class

#End Region

End Namespace
