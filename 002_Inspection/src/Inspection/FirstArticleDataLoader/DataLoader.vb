' Defines XML-serializable data classes for a first-article inspection characteristic: the
' characteristic itself, a decimal number with precision metadata, a specification wrapper and a
' dimensional specification. Each class pairs plain backing-field properties with the same set of
' helpers. Serialize writes the object through an XmlSerializer into a memory stream and returns
' the text, and Deserialize turns text or a stream back into an object. SaveToFile writes the
' Serialize text to disk, and LoadFromFile reads a whole file and hands it to the string
' Deserialize. The Boolean overloads wrap the throwing ones, clearing their ByRef outputs first
' and reporting failure through False and an exception. Nested objects such as the DecimalBase
' fields of DimensionSpecification travel inside the parent's XML, written by the parent's
' serializer rather than their own helpers.
Imports System.IO

Namespace Inspection.FirstArticleDataLoader
    ''' <summary>
    ''' One inspected characteristic with its feature data, specification and measured results. It
    ''' derives from BaseEntity and overrides that base's Serialize and SaveToFile, while its
    ''' Deserialize and LoadFromFile overloads are declared here. Its XmlRoot allows a nil root
    ''' element, unlike the other three classes, whose roots are marked not nullable.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.7.2612.0"),
     DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     Xml.Serialization.XmlType(Namespace:="http://schemas.net-inspect.com/2014/05/01/public"),
     Xml.Serialization.XmlRoot(Namespace:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=True)>
    Public Class FirstArticleCharacteristicType
        Inherits BaseEntity

        ''' <summary>
        ''' Held as a DecimalBase so that decimal places and significant figures travel with the
        ''' number. The property has no IsNullable marker, so a Nothing value is left out of the XML
        ''' instead of being written as nil.
        ''' </summary>
        Private _featureNumber As DecimalBase
        Private _featureDescription As String
        ''' <summary>
        ''' Nullable so that an unknown precision can be told apart from zero. With IsNullable on
        ''' the property, Nothing is written as an element flagged xsi:nil, and 3 is written as an
        ''' element containing 3.
        ''' </summary>
        Private _measurementPlaces As Integer?
        Private _operationNumber As String
        Private _operationDescription As String
        Private _specification As CharacteristicSpecification
        Private _featureType As String
        Private _referenceLocation As String
        Private _balloonNumber As String
        Private _designator As String
        Private _comments As String
        Private _additionalData1 As String
        Private _additionalData2 As String
        Private _additionalData3 As String
        Private _additionalData4 As String
        Private _qpid As String
        ''' <summary>
        ''' The three result lists are created by the constructor, so a new instance starts with
        ''' empty, non-null lists. The setters still accept Nothing, so code that may have replaced
        ''' a list cannot assume it is non-null.
        ''' </summary>
        Private _numericResults As List(Of NumericMeasurement)
        Private _attributeResults As List(Of AttributeMeasurement)
        Private _locationResults As List(Of LocationMeasurement)
        Private _isKey As Boolean

        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor to create instances while
        ''' reading. Creating the lists here also lets callers add measurements without first
        ''' assigning a list.
        ''' </summary>
        Public Sub New()
            _locationResults = New List(Of LocationMeasurement)()
            _attributeResults = New List(Of AttributeMeasurement)()
            _numericResults = New List(Of NumericMeasurement)()
        End Sub

        Public Property FeatureNumber() As DecimalBase
            Get
                Return _featureNumber
            End Get
            Set(ByVal value As DecimalBase)
                _featureNumber = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property FeatureDescription() As String
            Get
                Return _featureDescription
            End Get
            Set(ByVal value As String)
                _featureDescription = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property MeasurementPlaces() As Integer?
            Get
                Return _measurementPlaces
            End Get
            Set(ByVal value As Integer?)
                _measurementPlaces = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property OperationNumber() As String
            Get
                Return _operationNumber
            End Get
            Set(ByVal value As String)
                _operationNumber = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property OperationDescription() As String
            Get
                Return _operationDescription
            End Get
            Set(ByVal value As String)
                _operationDescription = value
            End Set
        End Property

        Public Property Specification() As CharacteristicSpecification
            Get
                Return _specification
            End Get
            Set(ByVal value As CharacteristicSpecification)
                _specification = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property FeatureType() As String
            Get
                Return _featureType
            End Get
            Set(ByVal value As String)
                _featureType = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property ReferenceLocation() As String
            Get
                Return _referenceLocation
            End Get
            Set(ByVal value As String)
                _referenceLocation = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property BalloonNumber() As String
            Get
                Return _balloonNumber
            End Get
            Set(ByVal value As String)
                _balloonNumber = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property Designator() As String
            Get
                Return _designator
            End Get
            Set(ByVal value As String)
                _designator = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property Comments() As String
            Get
                Return _comments
            End Get
            Set(ByVal value As String)
                _comments = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property AdditionalData1() As String
            Get
                Return _additionalData1
            End Get
            Set(ByVal value As String)
                _additionalData1 = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property AdditionalData2() As String
            Get
                Return _additionalData2
            End Get
            Set(ByVal value As String)
                _additionalData2 = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property AdditionalData3() As String
            Get
                Return _additionalData3
            End Get
            Set(ByVal value As String)
                _additionalData3 = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property AdditionalData4() As String
            Get
                Return _additionalData4
            End Get
            Set(ByVal value As String)
                _additionalData4 = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property Qpid() As String
            Get
                Return _qpid
            End Get
            Set(ByVal value As String)
                _qpid = value
            End Set
        End Property

        Public Property NumericResults() As List(Of NumericMeasurement)
            Get
                Return _numericResults
            End Get
            Set(ByVal value As List(Of NumericMeasurement))
                _numericResults = value
            End Set
        End Property

        Public Property AttributeResults() As List(Of AttributeMeasurement)
            Get
                Return _attributeResults
            End Get
            Set(ByVal value As List(Of AttributeMeasurement))
                _attributeResults = value
            End Set
        End Property

        Public Property LocationResults() As List(Of LocationMeasurement)
            Get
                Return _locationResults
            End Get
            Set(ByVal value As List(Of LocationMeasurement))
                _locationResults = value
            End Set
        End Property

        ''' <summary>
        ''' The XmlAttribute marker writes IsKey as an attribute on the characteristic element
        ''' rather than as a child element. Being a plain Boolean, it is always written, with False
        ''' when never set.
        ''' </summary>
        <Xml.Serialization.XmlAttribute()>
        Public Property IsKey() As Boolean
            Get
                Return _isKey
            End Get
            Set(ByVal value As Boolean)
                _isKey = value
            End Set
        End Property

        ''' <summary>
        ''' Supplies the XmlSerializer for this class, built through XmlSerializerFactory from the
        ''' class's own type. Every Serialize and Deserialize overload in the class goes through
        ''' this property.
        ''' </summary>
        Private Shared ReadOnly Property Serializer() As Xml.Serialization.XmlSerializer
            Get
                If (Serializer Is Nothing) Then
                    Serializer = New Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(FirstArticleCharacteristicType))
                End If
                Return Serializer
            End Get
        End Property


        ''' <summary>
        ''' Serializes into an in-memory stream first and then reads that stream back as text. The
        ''' result is therefore the complete document the writer produced, including the XML
        ''' declaration that default XmlWriterSettings emit.
        ''' </summary>
        Public Overrides Function Serialize() As String
            Dim reader As StreamReader = Nothing
            Dim stream As MemoryStream = Nothing
            Try
                stream = New MemoryStream()
                Dim writerSet As New Xml.XmlWriterSettings()
                Dim writer As Xml.XmlWriter = Xml.XmlWriter.Create(stream, writerSet)
                Serializer.Serialize(writer, Me)
                ' Rewinds the stream because writing leaves its position at the end. Without the
                ' rewind, ReadToEnd would start at the end and return an empty string.
                stream.Seek(0, SeekOrigin.Begin)
                reader = New StreamReader(stream)
                Return reader.ReadToEnd()
            Finally
                ' The reader is disposed before the stream. Disposing the reader also closes the
                ' MemoryStream it wraps, and disposing that stream a second time has no further
                ' effect.
                If reader IsNot Nothing Then reader.Dispose()
                If stream IsNot Nothing Then stream.Dispose()
            End Try
        End Function


        ''' <summary>
        ''' Non-throwing form: obj and exception are reset first, so a failed call leaves obj
        ''' Nothing and the caught exception in exception, and a successful call leaves exception
        ''' Nothing. For example, input "not xml" makes the serializer throw, so this returns False
        ''' with obj Nothing.
        ''' </summary>
        Public Function Deserialize(ByVal input As String, ByRef obj As FirstArticleCharacteristicType, ByRef exception As Exception) As Boolean
            exception = Nothing
            obj = Nothing
            Try
                ' Calls the Shared string overload, which overload resolution picks because only
                ' one argument is passed.
                obj = Deserialize(input)
                Return True
            Catch ex As Exception
                exception = ex
                Return False
            End Try
        End Function


        ''' <summary>
        ''' Passes Nothing for the exception argument, so the failure reason is discarded and only
        ''' the Boolean result and obj reach the caller.
        ''' </summary>
        Public Function Deserialize(ByVal input As String, ByRef obj As FirstArticleCharacteristicType) As Boolean
            Return Deserialize(input, obj, Nothing)
        End Function


        ''' <summary>
        ''' Shared, so it can be called without an instance, unlike the matching overload in the
        ''' other classes. Malformed XML or a root element that does not match this type makes the
        ''' serializer throw, and the Finally still disposes the StringReader.
        ''' </summary>
        Public Shared Function Deserialize(ByVal input As String) As FirstArticleCharacteristicType
            Dim reader As StringReader = Nothing
            Try
                reader = New StringReader(input)
                Return CType(Serializer.Deserialize(Xml.XmlReader.Create(reader)), FirstArticleCharacteristicType)
            Finally
                If reader IsNot Nothing Then reader.Dispose()
            End Try
        End Function


        ''' <summary>
        ''' Reads directly from the caller's stream, starting at its current position. The stream is
        ''' not disposed here, so the caller keeps ownership of it.
        ''' </summary>
        Public Function Deserialize(ByVal s As Stream) As FirstArticleCharacteristicType
            Return CType(Serializer.Deserialize(s), FirstArticleCharacteristicType)
        End Function


        ''' <summary>
        ''' Clears exception, captures any failure from SaveToFile(fileName) and returns False. No
        ''' cleanup of the target file is attempted when the write fails.
        ''' </summary>
        Public Overrides Function SaveToFile(ByVal fileName As String, ByRef exception As Exception) As Boolean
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
        ''' Serializes before touching the disk, so a serialization failure throws before any file
        ''' is opened. FileInfo.CreateText then creates the file or overwrites an existing one, and
        ''' WriteLine adds a line break after the XML.
        ''' </summary>
        Public Overrides Sub SaveToFile(ByVal fileName As String)
            Dim streamWriter As StreamWriter = Nothing
            Try
                Dim xmlString = Serialize()
                Dim file As New System.IO.FileInfo(fileName)
                streamWriter = file.CreateText()
                streamWriter.WriteLine(xmlString)
                streamWriter.Close()
            Finally
                ' Close on the normal path already flushed and released the file. This Dispose is
                ' what releases it when WriteLine throws, and calling it after Close does nothing
                ' more.
                If streamWriter IsNot Nothing Then streamWriter.Dispose()
            End Try
        End Sub


        ''' <summary>
        ''' Mirrors the Boolean Deserialize for files. A missing file, for instance, makes
        ''' FileMode.Open throw FileNotFoundException, which comes back through exception together
        ''' with a False result.
        ''' </summary>
        Public Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleCharacteristicType, ByRef exception As Exception) As Boolean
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


        Public Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleCharacteristicType) As Boolean
            Return LoadFromFile(fileName, obj, Nothing)
        End Function


        ''' <summary>
        ''' Reads the whole file into a string before deserializing, so the file is closed before
        ''' the XML is parsed. The Finally covers the case where opening the reader or reading
        ''' throws.
        ''' </summary>
        Public Shared Function LoadFromFile(ByVal fileName As String) As FirstArticleCharacteristicType
            Dim file As FileStream = Nothing
            Dim sr As StreamReader = Nothing
            Try
                ' FileMode.Open requires the file to exist, and FileAccess.Read opens it without
                ' write access.
                file = New FileStream(fileName, FileMode.Open, FileAccess.Read)
                sr = New StreamReader(file)
                Dim xmlString = sr.ReadToEnd()
                sr.Close()
                file.Close()
                Return Deserialize(xmlString)
            Finally
                If file IsNot Nothing Then file.Dispose()
                If sr IsNot Nothing Then sr.Dispose()
            End Try
        End Function

    End Class

    ''' <summary>
    ''' A decimal value with optional precision metadata, used for the feature number and for every
    ''' limit and tolerance in DimensionSpecification. Its helpers match the other classes but are
    ''' Overridable here. Its string Deserialize is an instance method, so an existing DecimalBase
    ''' is needed to call it.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.7.2612.0"),
     DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     Xml.Serialization.XmlType(Namespace:="http://schemas.net-inspect.com/2014/05/01/public"),
     Xml.Serialization.XmlRoot(Namespace:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False)>
    Public Class DecimalBase

        ''' <summary>
        ''' DecimalPlaces and SignificantFigures are stored beside Value without being applied,
        ''' because nothing in this class rounds or formats Value by them. For example, Value 12.5
        ''' with DecimalPlaces 3 still serializes as 12.5, together with a DecimalPlaces element
        ''' holding 3.
        ''' </summary>
        Private _decimalPlaces As Short?
        Private _significantFigures As Short?
        ''' <summary>
        ''' Not nullable, so a new DecimalBase holds 0 and always writes a Value element. A missing
        ''' number has to be shown by leaving the whole DecimalBase Nothing in its parent.
        ''' </summary>
        Private _value As Decimal

        Public Sub New()
        End Sub

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property DecimalPlaces() As Short?
            Get
                Return _decimalPlaces
            End Get
            Set(ByVal value As Short?)
                _decimalPlaces = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property SignificantFigures() As Short?
            Get
                Return _significantFigures
            End Get
            Set(ByVal value As Short?)
                _significantFigures = value
            End Set
        End Property

        Public Property Value() As Decimal
            Get
                Return _value
            End Get
            Set(ByVal value As Decimal)
                _value = value
            End Set
        End Property

        ''' <summary>
        ''' Serializer rooted at DecimalBase. Each parent class builds its own serializer, which
        ''' writes the nested DecimalBase fields itself.
        ''' </summary>
        Private Shared ReadOnly Property Serializer() As Xml.Serialization.XmlSerializer
            Get
                If (Serializer Is Nothing) Then
                    Serializer = New Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(DecimalBase))
                End If
                Return Serializer
            End Get
        End Property


        ''' <summary>
        ''' Overridable, and SaveToFile obtains its text from this method, so an override here
        ''' changes what gets written to disk.
        ''' </summary>
        Public Overridable Function Serialize() As String
            Dim reader As StreamReader = Nothing
            Dim stream As MemoryStream = Nothing
            Try
                stream = New MemoryStream()
                Dim writerSet As New Xml.XmlWriterSettings()
                Dim writer As Xml.XmlWriter = Xml.XmlWriter.Create(stream, writerSet)
                Serializer.Serialize(writer, Me)
                stream.Seek(0, SeekOrigin.Begin)
                reader = New StreamReader(stream)
                Return reader.ReadToEnd()
            Finally
                If reader IsNot Nothing Then reader.Dispose()
                If stream IsNot Nothing Then stream.Dispose()
            End Try
        End Function


        ''' <summary>
        ''' Returns True only when the string overload finishes without throwing. The Catch takes
        ''' every exception type, so callers must check the result or exception rather than expect a
        ''' throw.
        ''' </summary>
        Public Function Deserialize(ByVal input As String, ByRef obj As DecimalBase, ByRef exception As Exception) As Boolean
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


        Public Function Deserialize(ByVal input As String, ByRef obj As DecimalBase) As Boolean
            Return Deserialize(input, obj, Nothing)
        End Function


        ''' <summary>
        ''' An instance method that does not fill Me. It returns a separate new object built from
        ''' input.
        ''' </summary>
        Public Function Deserialize(ByVal input As String) As DecimalBase
            Dim reader As StringReader = Nothing
            Try
                reader = New StringReader(input)
                Return CType(Serializer.Deserialize(Xml.XmlReader.Create(reader)), DecimalBase)
            Finally
                If reader IsNot Nothing Then reader.Dispose()
            End Try
        End Function


        ''' <summary>
        ''' The stream is handed to the serializer as it is, so reading begins wherever its position
        ''' currently stands.
        ''' </summary>
        Public Function Deserialize(ByVal s As Stream) As DecimalBase
            Return CType(Serializer.Deserialize(s), DecimalBase)
        End Function


        ''' <summary>
        ''' The Boolean form calls SaveToFile(fileName) through virtual dispatch, so a subclass
        ''' override of the Sub is also what this form runs.
        ''' </summary>
        Public Overridable Function SaveToFile(ByVal fileName As String, ByRef exception As Exception) As Boolean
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
        ''' The file receives exactly what Serialize returns, followed by the line break that
        ''' WriteLine adds.
        ''' </summary>
        Public Overridable Sub SaveToFile(ByVal fileName As String)
            Dim streamWriter As StreamWriter = Nothing
            Try
                Dim xmlString = Serialize()
                Dim file As New System.IO.FileInfo(fileName)
                streamWriter = file.CreateText()
                streamWriter.WriteLine(xmlString)
                streamWriter.Close()
            Finally
                If streamWriter IsNot Nothing Then streamWriter.Dispose()
            End Try
        End Sub


        ''' <summary>
        ''' On failure obj is Nothing and exception holds the cause, whether the file could not be
        ''' opened or its XML could not be read.
        ''' </summary>
        Public Function LoadFromFile(ByVal fileName As String, ByRef obj As DecimalBase, ByRef exception As Exception) As Boolean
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


        Public Function LoadFromFile(ByVal fileName As String, ByRef obj As DecimalBase) As Boolean
            Return LoadFromFile(fileName, obj, Nothing)
        End Function


        Public Function LoadFromFile(ByVal fileName As String) As DecimalBase
            Dim file As FileStream = Nothing
            Dim sr As StreamReader = Nothing
            Try
                file = New FileStream(fileName, FileMode.Open, FileAccess.Read)
                sr = New StreamReader(file)
                Dim xmlString = sr.ReadToEnd()
                sr.Close()
                file.Close()
                Return Deserialize(xmlString)
            Finally
                ' Disposes the FileStream before the StreamReader that wraps it. Both were already
                ' closed on the normal path, so these calls matter only when an exception skipped
                ' the Close lines.
                If file IsNot Nothing Then file.Dispose()
                If sr IsNot Nothing Then sr.Dispose()
            End Try
        End Function

    End Class

    ''' <summary>
    ''' Holds the specification of a characteristic as three parts, a dimension, a geometric
    ''' tolerance and a note, plus an optional SpecificationType. No code here checks that only one
    ''' part is set or that SpecificationType matches the part that is filled.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.7.2612.0"),
     DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     Xml.Serialization.XmlType(Namespace:="http://schemas.net-inspect.com/2014/05/01/public"),
     Xml.Serialization.XmlRoot(Namespace:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False)>
    Public Class CharacteristicSpecification

        Private _dimension As DimensionSpecification
        Private _geometricTolerance As GDTSpecification
        Private _note As NoteSpecification
        ''' <summary>
        ''' A nullable enum. With IsNullable on the property, Nothing is written as an element
        ''' flagged xsi:nil, and a set value is written as the enum member's XML name.
        ''' </summary>
        Private _specificationType As SpecificationEnumType?

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Each of the three parts carries IsNullable, so a Nothing part is written as a nil
        ''' element. The XML therefore names all three parts whether or not they are filled.
        ''' </summary>
        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property Dimension() As DimensionSpecification
            Get
                Return _dimension
            End Get
            Set(ByVal value As DimensionSpecification)
                _dimension = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property GeometricTolerance() As GDTSpecification
            Get
                Return _geometricTolerance
            End Get
            Set(ByVal value As GDTSpecification)
                _geometricTolerance = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property Note() As NoteSpecification
            Get
                Return _note
            End Get
            Set(ByVal value As NoteSpecification)
                _note = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property SpecificationType() As SpecificationEnumType?
            Get
                Return _specificationType
            End Get
            Set(ByVal value As SpecificationEnumType?)
                _specificationType = value
            End Set
        End Property

        Private Shared ReadOnly Property Serializer() As Xml.Serialization.XmlSerializer
            Get
                If (Serializer Is Nothing) Then
                    Serializer = New Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(CharacteristicSpecification))
                End If
                Return Serializer
            End Get
        End Property


        ''' <summary>
        ''' Produces one document whose root is this specification, with its parts nested inside.
        ''' The nested types are written by this class's serializer, not by their own Serialize
        ''' methods.
        ''' </summary>
        Public Overridable Function Serialize() As String
            Dim reader As StreamReader = Nothing
            Dim stream As MemoryStream = Nothing
            Try
                stream = New MemoryStream()
                Dim writerSet As New Xml.XmlWriterSettings()
                Dim writer As Xml.XmlWriter = Xml.XmlWriter.Create(stream, writerSet)
                Serializer.Serialize(writer, Me)
                stream.Seek(0, SeekOrigin.Begin)
                reader = New StreamReader(stream)
                Return reader.ReadToEnd()
            Finally
                If reader IsNot Nothing Then reader.Dispose()
                If stream IsNot Nothing Then stream.Dispose()
            End Try
        End Function


        ''' <summary>
        ''' Boolean form for callers that prefer a result flag to a thrown exception. obj is cleared
        ''' up front, so a failed call never leaves an earlier value in the caller's variable.
        ''' </summary>
        Public Function Deserialize(ByVal input As String, ByRef obj As CharacteristicSpecification, ByRef exception As Exception) As Boolean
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


        Public Function Deserialize(ByVal input As String, ByRef obj As CharacteristicSpecification) As Boolean
            Return Deserialize(input, obj, Nothing)
        End Function


        ''' <summary>
        ''' Each call creates its own StringReader and XmlReader, so separate calls share no reader
        ''' state.
        ''' </summary>
        Public Function Deserialize(ByVal input As String) As CharacteristicSpecification
            Dim reader As StringReader = Nothing
            Try
                reader = New StringReader(input)
                Return CType(Serializer.Deserialize(Xml.XmlReader.Create(reader)), CharacteristicSpecification)
            Finally
                If reader IsNot Nothing Then reader.Dispose()
            End Try
        End Function


        Public Function Deserialize(ByVal s As Stream) As CharacteristicSpecification
            Return CType(Serializer.Deserialize(s), CharacteristicSpecification)
        End Function


        Public Overridable Function SaveToFile(ByVal fileName As String, ByRef exception As Exception) As Boolean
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
        ''' CreateText replaces any existing content of the file rather than appending to it.
        ''' </summary>
        Public Overridable Sub SaveToFile(ByVal fileName As String)
            Dim streamWriter As StreamWriter = Nothing
            Try
                Dim xmlString = Serialize()
                Dim file As New System.IO.FileInfo(fileName)
                streamWriter = file.CreateText()
                streamWriter.WriteLine(xmlString)
                streamWriter.Close()
            Finally
                If streamWriter IsNot Nothing Then streamWriter.Dispose()
            End Try
        End Sub


        Public Function LoadFromFile(ByVal fileName As String, ByRef obj As CharacteristicSpecification, ByRef exception As Exception) As Boolean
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


        Public Function LoadFromFile(ByVal fileName As String, ByRef obj As CharacteristicSpecification) As Boolean
            Return LoadFromFile(fileName, obj, Nothing)
        End Function


        ''' <summary>
        ''' Reading into a string and then calling the string Deserialize means files and strings go
        ''' through the same parsing code.
        ''' </summary>
        Public Function LoadFromFile(ByVal fileName As String) As CharacteristicSpecification
            Dim file As FileStream = Nothing
            Dim sr As StreamReader = Nothing
            Try
                file = New FileStream(fileName, FileMode.Open, FileAccess.Read)
                sr = New StreamReader(file)
                Dim xmlString = sr.ReadToEnd()
                sr.Close()
                file.Close()
                Return Deserialize(xmlString)
            Finally
                If file IsNot Nothing Then file.Dispose()
                If sr IsNot Nothing Then sr.Dispose()
            End Try
        End Function

    End Class

    ''' <summary>
    ''' A dimensional requirement: nominal, tolerances, spec limits and basic value as DecimalBase,
    ''' with places, units, type enums and a GDTCallout. The class stores these values side by side.
    ''' Nothing here derives limits from the nominal and tolerances or checks them against each
    ''' other. So for a nominal of 10 with tolerances of 0.1, UpperSpecLimit and LowerSpecLimit stay
    ''' Nothing unless they are set directly.
    ''' </summary>
    <Serializable(),
     System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.7.2612.0"),
     DebuggerStepThrough(),
     System.ComponentModel.DesignerCategory("code"),
     Xml.Serialization.XmlType(Namespace:="http://schemas.net-inspect.com/2014/05/01/public"),
     Xml.Serialization.XmlRoot(Namespace:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False)>
    Public Class DimensionSpecification

        ''' <summary>
        ''' Places is a Short? of its own, separate from the DecimalPlaces carried by each
        ''' DecimalBase field, and the class does not reconcile the two.
        ''' </summary>
        Private _places As Short?
        Private _dimensionType As DimensionEnumType?
        Private _nominal As DecimalBase
        Private _lowTolerance As DecimalBase
        Private _highTolerance As DecimalBase
        Private _upperSpecLimit As DecimalBase
        Private _lowerSpecLimit As DecimalBase
        Private _basic As DecimalBase
        ''' <summary>
        ''' Description is the only property of this class without IsNullable, so a Nothing
        ''' description is left out of the XML instead of being written as nil.
        ''' </summary>
        Private _description As String
        Private _units As String
        ''' <summary>
        ''' Boolean? so that an unknown value stays distinct from False.
        ''' </summary>
        Private _isExternal As Boolean?
        Private _measurementType As MeasurementEnumType?
        Private _toleranceType As ToleranceEnumType?
        Private _callout As GDTCallout

        Public Sub New()
        End Sub

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property Places() As Short?
            Get
                Return _places
            End Get
            Set(ByVal value As Short?)
                _places = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property DimensionType() As DimensionEnumType?
            Get
                Return _dimensionType
            End Get
            Set(ByVal value As DimensionEnumType?)
                _dimensionType = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property Nominal() As DecimalBase
            Get
                Return _nominal
            End Get
            Set(ByVal value As DecimalBase)
                _nominal = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property LowTolerance() As DecimalBase
            Get
                Return _lowTolerance
            End Get
            Set(ByVal value As DecimalBase)
                _lowTolerance = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property HighTolerance() As DecimalBase
            Get
                Return _highTolerance
            End Get
            Set(ByVal value As DecimalBase)
                _highTolerance = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property UpperSpecLimit() As DecimalBase
            Get
                Return _upperSpecLimit
            End Get
            Set(ByVal value As DecimalBase)
                _upperSpecLimit = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property LowerSpecLimit() As DecimalBase
            Get
                Return _lowerSpecLimit
            End Get
            Set(ByVal value As DecimalBase)
                _lowerSpecLimit = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property Basic() As DecimalBase
            Get
                Return _basic
            End Get
            Set(ByVal value As DecimalBase)
                _basic = value
            End Set
        End Property

        Public Property Description() As String
            Get
                Return _description
            End Get
            Set(ByVal value As String)
                _description = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property Units() As String
            Get
                Return _units
            End Get
            Set(ByVal value As String)
                _units = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property IsExternal() As Boolean?
            Get
                Return _isExternal
            End Get
            Set(ByVal value As Boolean?)
                _isExternal = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property MeasurementType() As MeasurementEnumType?
            Get
                Return _measurementType
            End Get
            Set(ByVal value As MeasurementEnumType?)
                _measurementType = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property ToleranceType() As ToleranceEnumType?
            Get
                Return _toleranceType
            End Get
            Set(ByVal value As ToleranceEnumType?)
                _toleranceType = value
            End Set
        End Property

        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public Property Callout() As GDTCallout
            Get
                Return _callout
            End Get
            Set(ByVal value As GDTCallout)
                _callout = value
            End Set
        End Property

        Private Shared ReadOnly Property Serializer() As Xml.Serialization.XmlSerializer
            Get
                If (Serializer Is Nothing) Then
                    Serializer = New Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(DimensionSpecification))
                End If
                Return Serializer
            End Get
        End Property


        ''' <summary>
        ''' The output includes every nested DecimalBase and the callout inline. Each DecimalBase
        ''' appears as child elements for its places, significant figures and value, and each
        ''' Nothing member appears as a nil element.
        ''' </summary>
        Public Overridable Function Serialize() As String
            Dim reader As StreamReader = Nothing
            Dim stream As MemoryStream = Nothing
            Try
                stream = New MemoryStream()
                Dim writerSet As New Xml.XmlWriterSettings()
                Dim writer As Xml.XmlWriter = Xml.XmlWriter.Create(stream, writerSet)
                Serializer.Serialize(writer, Me)
                stream.Seek(0, SeekOrigin.Begin)
                reader = New StreamReader(stream)
                Return reader.ReadToEnd()
            Finally
                If reader IsNot Nothing Then reader.Dispose()
                If stream IsNot Nothing Then stream.Dispose()
            End Try
        End Function


        ''' <summary>
        ''' Clears both ByRef outputs, then delegates to the throwing string overload and turns any
        ''' exception into a False result.
        ''' </summary>
        Public Function Deserialize(ByVal input As String, ByRef obj As DimensionSpecification, ByRef exception As Exception) As Boolean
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


        Public Function Deserialize(ByVal input As String, ByRef obj As DimensionSpecification) As Boolean
            Return Deserialize(input, obj, Nothing)
        End Function


        ''' <summary>
        ''' Throws on XML whose root element is not a DimensionSpecification in the namespace set by
        ''' XmlRoot. The Boolean overloads turn that failure into a False result.
        ''' </summary>
        Public Function Deserialize(ByVal input As String) As DimensionSpecification
            Dim reader As StringReader = Nothing
            Try
                reader = New StringReader(input)
                Return CType(Serializer.Deserialize(Xml.XmlReader.Create(reader)), DimensionSpecification)
            Finally
                If reader IsNot Nothing Then reader.Dispose()
            End Try
        End Function


        Public Function Deserialize(ByVal s As Stream) As DimensionSpecification
            Return CType(Serializer.Deserialize(s), DimensionSpecification)
        End Function


        Public Overridable Function SaveToFile(ByVal fileName As String, ByRef exception As Exception) As Boolean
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
        ''' FileInfo resolves a relative fileName against the process's current directory, so the
        ''' same name can land in different folders depending on where the program runs.
        ''' </summary>
        Public Overridable Sub SaveToFile(ByVal fileName As String)
            Dim streamWriter As StreamWriter = Nothing
            Try
                Dim xmlString = Serialize()
                Dim file As New System.IO.FileInfo(fileName)
                streamWriter = file.CreateText()
                streamWriter.WriteLine(xmlString)
                streamWriter.Close()
            Finally
                If streamWriter IsNot Nothing Then streamWriter.Dispose()
            End Try
        End Sub


        ''' <summary>
        ''' On success obj holds a new instance read from the file, and exception stays Nothing.
        ''' </summary>
        Public Function LoadFromFile(ByVal fileName As String, ByRef obj As DimensionSpecification, ByRef exception As Exception) As Boolean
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


        Public Function LoadFromFile(ByVal fileName As String, ByRef obj As DimensionSpecification) As Boolean
            Return LoadFromFile(fileName, obj, Nothing)
        End Function


        ''' <summary>
        ''' Both the open and the read happen inside the Try, so a failure at either step still
        ''' reaches the Finally that releases the file.
        ''' </summary>
        Public Function LoadFromFile(ByVal fileName As String) As DimensionSpecification
            Dim file As FileStream = Nothing
            Dim sr As StreamReader = Nothing
            Try
                file = New FileStream(fileName, FileMode.Open, FileAccess.Read)
                sr = New StreamReader(file)
                Dim xmlString = sr.ReadToEnd()
                sr.Close()
                file.Close()
                Return Deserialize(xmlString)
            Finally
                If file IsNot Nothing Then file.Dispose()
                If sr IsNot Nothing Then sr.Dispose()
            End Try
        End Function

    End Class

End Namespace
