' Gives five XML-mapped classes a shared set of helpers. Each helper turns an instance into XML
' text, rebuilds an instance from XML text or a stream, or writes and reads the XML as a file.
' Every class gets its XmlSerializer from its own Serializer property. Serialize and SaveToFile
' produce text through that serializer, and LoadFromFile reads a whole file into a string before
' handing it to the string Deserialize, so file and string reads end in the same serializer call.
' Each Boolean overload wraps a throwing one: it returns False and passes back the caught
' exception instead of letting it propagate. PaginatedType holds paging data and is the base of
' FirstArticleProcessCollection, whose Items list holds FirstArticleProcessType records, which
' inherit their common item fields from FirstArticleFormTwoItemType.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.CodeDom.Compiler
Imports System.ComponentModel

Namespace Inspection.FirstArticleDataLoader
''' <summary>
''' The XmlInclude attributes let the PaginatedType serializer read and write the listed collection
''' types where a PaginatedType is expected, tagging them with xsi:type; all types here map into the
''' schema namespace given in XmlTypeAttribute.
''' </summary>
<Serializable()> _
<XmlInclude(GetType(FirstArticleProcessCollection))> _
<XmlInclude(GetType(FirstArticleInspectionCollection))> _
<XmlInclude(GetType(FirstArticleMaterialCollection))> _
<XmlInclude(GetType(FirstArticleSubassemblyCollection))> _
<XmlInclude(GetType(FirstArticleCharacteristicCollection))> _
<GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
 DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")> _
Public Class PaginatedType
Inherits ResponseBaseType

'''<remarks/>
Public Property PageInfo() As PageInfoType

'''<remarks/>
Public Property HasMore() As Boolean

'''<remarks/>
Public Property RecordCount() As Integer

'''<remarks/>
Public Property PageCount() As Integer

'''<remarks/>
Public Property CurrentPageNumber() As Integer

'''<remarks/>
Public Property FirstPage() As LinkType

'''<remarks/>
Public Property NextPage() As LinkType

'''<remarks/>
Public Property PreviousPage() As LinkType

'''<remarks/>
Public Property LastPage() As LinkType


    ''' <summary>
    ''' Supplies the XmlSerializer, created through XmlSerializerFactory for PaginatedType, that
    ''' every serialize and deserialize method of this class uses; because it is Private, each
    ''' derived class declares its own.
    ''' </summary>
    Private Shared ReadOnly Property Serializer As Xml.Serialization.XmlSerializer
        Get
            If Serializer Is Nothing Then
                Serializer = New Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(PaginatedType))
            End If
            Return Serializer
        End Get
    End Property


    ''' <summary>
    ''' Writes this object as XML into an in-memory stream, rewinds it and reads the bytes back as a
    ''' string. It overrides the ResponseBaseType member, so a call through a base-typed reference
    ''' still emits PaginatedType XML.
    ''' </summary>
    Public Overrides Function Serialize() As String
        Dim sr As StreamReader = Nothing
        Dim ms As MemoryStream = Nothing
        Dim result As String

        Try
            ms = New MemoryStream()
            ' Default settings give UTF-8 output with an XML declaration and no indentation, so
            ' the result is a single line starting with the declaration.
            Dim settings As XmlWriterSettings = New XmlWriterSettings()


            Dim w As Xml.XmlWriter = Xml.XmlWriter.Create(ms, settings)

            ' serialize this object to that stream
            Serializer.Serialize(w, Me)

            ' seek to the beginning of the stream
            ms.Seek(0, SeekOrigin.Begin)

            ' The writer leaves the stream position at the end, which is why the rewind above must
            ' come first; otherwise ReadToEnd would return an empty string.
            sr = New StreamReader(ms)
            result = sr.ReadToEnd()
        Finally
            ' ms is disposed on its own as well, so it is released even when serialization threw
            ' before the reader existed.
            If Not sr Is Nothing Then
                sr.Dispose()
            End If

            If Not ms Is Nothing Then
                ms.Dispose()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Non-throwing form that clears both ByRef outputs first. On failure obj is Nothing and
    ''' exception holds the cause; on success exception stays Nothing. Because it Shadows the base
    ''' member, which version runs depends on the declared type of the reference, not the object's
    ''' runtime type.
    ''' </summary>
    Public Shadows Function Deserialize(ByVal input As String, ByRef obj As PaginatedType, ByRef exception As System.Exception) As Boolean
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

    Public Shadows Function Deserialize(ByVal input As String, ByRef obj As PaginatedType) As Boolean
        ' Passing Nothing as the ByRef exception argument discards the caught exception, so only
        ' the Boolean reports failure.
        Return Deserialize(input, obj, Nothing)
    End Function

    ''' <summary>
    ''' Shared, so it needs no instance. The text is wrapped in a StringReader and an XmlReader, and
    ''' the serializer's Object result is converted to PaginatedType. A Nothing input throws from
    ''' the StringReader constructor. Empty or malformed text, or an unexpected root element, throws
    ''' InvalidOperationException from the serializer.
    ''' </summary>
    Public Shared Shadows Function Deserialize(ByVal input As String) As PaginatedType
        Dim sr As StringReader = Nothing
        Dim result As PaginatedType

        Try
            sr = New StringReader(input)
            ' If the XML carries an xsi:type naming one of the included collections, the object
            ' returned is that derived type.
            result = Serializer.Deserialize(Xml.XmlReader.Create(sr))
        Finally
            If Not sr Is Nothing Then
                sr.Dispose()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Reads from the caller's stream at its current position and does not close it, so the caller
    ''' keeps ownership and must dispose it.
    ''' </summary>
    Public Shadows Function Deserialize(ByVal s As Stream) As PaginatedType
        Dim result As PaginatedType = Serializer.Deserialize(s)
        Return result
    End Function

    ''' <summary>
    ''' Same wrapping pattern as Deserialize. A missing directory or a read-only target file yields
    ''' False with the exception instead of a throw.
    ''' </summary>
    Public Overrides Function SaveToFile(ByVal fileName As String, ByRef exception As System.Exception) As Boolean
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
    ''' Serialize runs before the file is opened, so a serialization error leaves any existing file
    ''' untouched. CreateText then creates the file or overwrites it as UTF-8, and WriteLine adds a
    ''' trailing line break that the parser in LoadFromFile treats as ignorable whitespace.
    ''' </summary>
    Public Overrides Sub SaveToFile(ByVal fileName As String)
        Dim sw As StreamWriter = Nothing

        Try
            Dim s As String = Serialize()
            Dim fi As FileInfo = New FileInfo(fileName)
            sw = fi.CreateText()
            sw.WriteLine(s)
            sw.Close()
        Finally
            If Not sw Is Nothing Then
                sw.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Every failure lands in exception with obj left Nothing: a missing file, a denied read, or
    ''' invalid XML.
    ''' </summary>
    Public Shadows Function LoadFromFile(ByVal fileName As String, ByRef obj As PaginatedType, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = LoadFromFile(fileName)
            Return True
        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Shadows Function LoadFromFile(ByVal fileName As String, ByRef obj As PaginatedType) As Boolean
        Return LoadFromFile(fileName, obj, Nothing)
    End Function

    ''' <summary>
    ''' FileMode.Open throws for a missing file instead of creating one. The whole file is read as
    ''' text and both handles are closed before parsing, so the file is not held open while
    ''' Deserialize runs.
    ''' </summary>
    Public Shared Shadows Function LoadFromFile(ByVal fileName As String) As PaginatedType
        Dim fs As FileStream = Nothing
        Dim sr As StreamReader = Nothing

        Try
            ' create an instance of the FileStream
            fs = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(fs)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            fs.Close()

            Return Deserialize(xmlString)
        Finally
            ' After the explicit Close calls these disposals do nothing; they matter when reading
            ' throws part way and the handles are still open.
            If Not fs Is Nothing Then
                fs.Dispose()
            End If

            If Not sr Is Nothing Then
                sr.Dispose()
            End If
        End Try
    End Function
End Class

'''<remarks/>
<Serializable(), _
 GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
 DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")> _
Public Class PageInfoType

'''<remarks/>
Public Property Limit() As Integer

'''<remarks/>
Public Property Offset() As Integer

'''<remarks/>
Public Property OrderBy() As String

'''<remarks/>
Public Property OrderByDirection() As String


    ''' <summary>
    ''' Serializer for PageInfoType alone. This class has no base type, so it is the root of its own
    ''' Serialize and SaveToFile chain.
    ''' </summary>
    Private Shared ReadOnly Property Serializer As Xml.Serialization.XmlSerializer
        Get
            If Serializer Is Nothing Then
                Serializer = New Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(PageInfoType))
            End If
            Return Serializer
        End Get
    End Property


    ''' <summary>
    ''' Declared Overridable rather than Overrides, since PageInfoType starts its own hierarchy. The
    ''' steps match PaginatedType.Serialize and give a single-line UTF-8 XML string.
    ''' </summary>
    Public Overridable Function Serialize() As String

        Dim sr As StreamReader = Nothing
        Dim ms As MemoryStream = Nothing
        Dim result As String

        Try
            ms = New MemoryStream()
            Dim settings As XmlWriterSettings = New XmlWriterSettings()


            Dim w As Xml.XmlWriter = Xml.XmlWriter.Create(ms, settings)

            ' serialize this object to that stream
            Serializer.Serialize(w, Me)

            ' seek to the beginning of the stream
            ms.Seek(0, SeekOrigin.Begin)

            sr = New StreamReader(ms)
            result = sr.ReadToEnd()
        Finally
            If Not sr Is Nothing Then
                sr.Dispose()
            End If

            If Not ms Is Nothing Then
                ms.Dispose()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Clears obj and exception, then reports success or failure through the Boolean instead of
    ''' throwing.
    ''' </summary>
    Public Function Deserialize(ByVal input As String, ByRef obj As PageInfoType, ByRef exception As System.Exception) As Boolean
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

    Public Function Deserialize(ByVal input As String, ByRef obj As PageInfoType) As Boolean
        Return Deserialize(input, obj, Nothing)
    End Function

    ''' <summary>
    ''' Unlike the other classes, this string Deserialize is an instance method. A caller needs a
    ''' PageInfoType to call it on, for example New PageInfoType().Deserialize(xml), and gets back a
    ''' new object; the instance it was called on is not filled in.
    ''' </summary>
    Public Function Deserialize(ByVal input As String) As PageInfoType
        Dim sr As StringReader = Nothing
        Dim result As PageInfoType

        Try
            sr = New StringReader(input)
            result = Serializer.Deserialize(Xml.XmlReader.Create(sr))
        Finally
            If Not sr Is Nothing Then
                sr.Dispose()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Leaves the caller's stream open and starts reading at its current position.
    ''' </summary>
    Public Function Deserialize(ByVal s As Stream) As PageInfoType
        Dim result As PageInfoType = Serializer.Deserialize(s)
        Return result
    End Function

    Public Overridable Function SaveToFile(ByVal fileName As String, ByRef exception As System.Exception) As Boolean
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
    ''' Serializes first, then overwrites or creates the file; a failure in Serialize leaves the
    ''' file unchanged.
    ''' </summary>
    Public Overridable Sub SaveToFile(ByVal fileName As String)
        Dim sw As StreamWriter = Nothing

        Try
            Dim s As String = Serialize()
            Dim fi As FileInfo = New FileInfo(fileName)
            sw = fi.CreateText()
            sw.WriteLine(s)
            sw.Close()
        Finally
            If Not sw Is Nothing Then
                sw.Dispose()
            End If
        End Try
    End Sub

    Public Function LoadFromFile(ByVal fileName As String, ByRef obj As PageInfoType, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = LoadFromFile(fileName)
            Return True
        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Function LoadFromFile(ByVal fileName As String, ByRef obj As PageInfoType) As Boolean
        Return LoadFromFile(fileName, obj, Nothing)
    End Function

    ''' <summary>
    ''' Also an instance method. It reads the file fully, releases it, and passes the text to the
    ''' instance Deserialize above.
    ''' </summary>
    Public Function LoadFromFile(ByVal fileName As String) As PageInfoType
        Dim fs As FileStream = Nothing
        Dim sr As StreamReader = Nothing

        Try
            ' create an instance of the FileStream
            fs = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(fs)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            fs.Close()

            Return Deserialize(xmlString)
        Finally
            If Not fs Is Nothing Then
                fs.Dispose()
            End If

            If Not sr Is Nothing Then
                sr.Dispose()
            End If
        End Try
    End Function
End Class

'''<remarks/>
<Serializable(), _
 GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
 DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"), _
 Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=True)> _
Public Class FirstArticleProcessCollection
Inherits PaginatedType

''' <summary>
''' Sets the backing field of Items so a new collection starts with an empty list rather than
''' Nothing. XmlSerializer uses this parameterless constructor when reading, so a deserialized
''' collection also starts from this list.
''' </summary>
Public Sub New()

    Me._items = New System.Collections.Generic.List(Of FirstArticleProcessType)
End Sub

'''<remarks/>
Public Property Items() As System.Collections.Generic.List(Of FirstArticleProcessType)

    ''' <summary>
    ''' Serializer for FirstArticleProcessCollection. With no ElementName in XmlRootAttribute, the
    ''' root element is named after the class, FirstArticleProcessCollection, in the public
    ''' namespace.
    ''' </summary>
    Private Shared ReadOnly Property Serializer As Xml.Serialization.XmlSerializer
        Get
            If Serializer Is Nothing Then
                Serializer = New Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(FirstArticleProcessCollection))
            End If
            Return Serializer
        End Get
    End Property


    ''' <summary>
    ''' Overrides PaginatedType.Serialize. A collection held in a PaginatedType variable is still
    ''' written with this serializer, so the XML holds Items and the inherited paging fields under a
    ''' FirstArticleProcessCollection root.
    ''' </summary>
    Public Overrides Function Serialize() As String
        Dim sr As StreamReader = Nothing
        Dim ms As MemoryStream = Nothing
        Dim result As String

        Try
            ms = New MemoryStream()
            Dim settings As XmlWriterSettings = New XmlWriterSettings()


            Dim w As Xml.XmlWriter = Xml.XmlWriter.Create(ms, settings)

            ' serialize this object to that stream
            Serializer.Serialize(w, Me)

            ' seek to the beginning of the stream
            ms.Seek(0, SeekOrigin.Begin)

            sr = New StreamReader(ms)
            result = sr.ReadToEnd()
        Finally
            If Not sr Is Nothing Then
                sr.Dispose()
            End If

            If Not ms Is Nothing Then
                ms.Dispose()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Clears both outputs first, so a failed parse always leaves obj Nothing alongside the
    ''' exception.
    ''' </summary>
    Public Shadows Function Deserialize(ByVal input As String, ByRef obj As FirstArticleProcessCollection, ByRef exception As System.Exception) As Boolean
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

    Public Shadows Function Deserialize(ByVal input As String, ByRef obj As FirstArticleProcessCollection) As Boolean
        Return Deserialize(input, obj, Nothing)
    End Function

    ''' <summary>
    ''' Shadows the PaginatedType version and returns the collection type. Text whose root element
    ''' is not FirstArticleProcessCollection in the public namespace is rejected with
    ''' InvalidOperationException.
    ''' </summary>
    Public Shared Shadows Function Deserialize(ByVal input As String) As FirstArticleProcessCollection
        Dim sr As StringReader = Nothing
        Dim result As FirstArticleProcessCollection

        Try
            sr = New StringReader(input)
            result = Serializer.Deserialize(Xml.XmlReader.Create(sr))
        Finally
            If Not sr Is Nothing Then
                sr.Dispose()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' The caller owns the stream; it is neither rewound nor closed here.
    ''' </summary>
    Public Shadows Function Deserialize(ByVal s As Stream) As FirstArticleProcessCollection
        Dim result As FirstArticleProcessCollection = Serializer.Deserialize(s)
        Return result
    End Function

    Public Overrides Function SaveToFile(ByVal fileName As String, ByRef exception As System.Exception) As Boolean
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
    ''' Writes the collection's XML, including every item in Items, over any existing file.
    ''' </summary>
    Public Overrides Sub SaveToFile(ByVal fileName As String)
        Dim sw As StreamWriter = Nothing

        Try
            Dim s As String = Serialize()
            Dim fi As FileInfo = New FileInfo(fileName)
            sw = fi.CreateText()
            sw.WriteLine(s)
            sw.Close()
        Finally
            If Not sw Is Nothing Then
                sw.Dispose()
            End If
        End Try
    End Sub

    Public Shadows Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleProcessCollection, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = LoadFromFile(fileName)
            Return True
        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Shadows Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleProcessCollection) As Boolean
        Return LoadFromFile(fileName, obj, Nothing)
    End Function

    ''' <summary>
    ''' A file written by the collection's SaveToFile has a FirstArticleProcessCollection root, so
    ''' it must be read back through this class. PaginatedType.LoadFromFile expects a different root
    ''' element and fails on it.
    ''' </summary>
    Public Shared Shadows Function LoadFromFile(ByVal fileName As String) As FirstArticleProcessCollection
        Dim fs As FileStream = Nothing
        Dim sr As StreamReader = Nothing

        Try
            ' create an instance of the FileStream
            fs = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(fs)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            fs.Close()

            Return Deserialize(xmlString)
        Finally
            ' These disposals only matter when reading threw before the Close calls ran.
            If Not fs Is Nothing Then
                fs.Dispose()
            End If

            If Not sr Is Nothing Then
                sr.Dispose()
            End If
        End Try
    End Function
End Class

'''<remarks/>
<Serializable(), _
 GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
 DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"), _
 Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=True)> _
Public Class FirstArticleProcessType
Inherits FirstArticleFormTwoItemType

'''<remarks/>
Public Property Process() As String

    ''' <summary>
    ''' Serializer for FirstArticleProcessType. Its XML holds Process plus the public properties
    ''' inherited from FirstArticleFormTwoItemType and its own base.
    ''' </summary>
    Private Shared ReadOnly Property Serializer As Xml.Serialization.XmlSerializer
        Get
            If Serializer Is Nothing Then
                Serializer = New Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(FirstArticleProcessType))
            End If
            Return Serializer
        End Get
    End Property


    ''' <summary>
    ''' Overrides FirstArticleFormTwoItemType.Serialize, so a process record held in a base-typed
    ''' variable still writes a FirstArticleProcessType root element.
    ''' </summary>
    Public Overrides Function Serialize() As String
        Dim sr As StreamReader = Nothing
        Dim ms As MemoryStream = Nothing
        Dim result As String

        Try
            ms = New MemoryStream()
            Dim settings As XmlWriterSettings = New XmlWriterSettings()


            Dim w As Xml.XmlWriter = Xml.XmlWriter.Create(ms, settings)

            ' serialize this object to that stream
            Serializer.Serialize(w, Me)

            ' seek to the beginning of the stream
            ms.Seek(0, SeekOrigin.Begin)

            sr = New StreamReader(ms)
            result = sr.ReadToEnd()
        Finally
            If Not sr Is Nothing Then
                sr.Dispose()
            End If

            If Not ms Is Nothing Then
                ms.Dispose()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Non-throwing wrapper. On failure obj is Nothing and exception holds the cause.
    ''' </summary>
    Public Shadows Function Deserialize(ByVal input As String, ByRef obj As FirstArticleProcessType, ByRef exception As System.Exception) As Boolean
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

    Public Shadows Function Deserialize(ByVal input As String, ByRef obj As FirstArticleProcessType) As Boolean
        Return Deserialize(input, obj, Nothing)
    End Function

    ''' <summary>
    ''' Shadows the Shared FirstArticleFormTwoItemType.Deserialize, which returns the base type.
    ''' Calling through this class name gives a FirstArticleProcessType, or an
    ''' InvalidOperationException if the root element doesn't match.
    ''' </summary>
    Public Shared Shadows Function Deserialize(ByVal input As String) As FirstArticleProcessType
        Dim sr As StringReader = Nothing
        Dim result As FirstArticleProcessType

        Try
            sr = New StringReader(input)
            result = Serializer.Deserialize(Xml.XmlReader.Create(sr))
        Finally
            If Not sr Is Nothing Then
                sr.Dispose()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Parses from the stream's current position and leaves it open.
    ''' </summary>
    Public Shadows Function Deserialize(ByVal s As Stream) As FirstArticleProcessType
        Dim result As FirstArticleProcessType = Serializer.Deserialize(s)
        Return result
    End Function

    Public Overrides Function SaveToFile(ByVal fileName As String, ByRef exception As System.Exception) As Boolean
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
    ''' Produces the XML before opening the file, so a serialization error never truncates an
    ''' existing file.
    ''' </summary>
    Public Overrides Sub SaveToFile(ByVal fileName As String)
        Dim sw As StreamWriter = Nothing

        Try
            Dim s As String = Serialize()
            Dim fi As FileInfo = New FileInfo(fileName)
            sw = fi.CreateText()
            sw.WriteLine(s)
            sw.Close()
        Finally
            If Not sw Is Nothing Then
                sw.Dispose()
            End If
        End Try
    End Sub

    Public Shadows Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleProcessType, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = LoadFromFile(fileName)
            Return True
        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Shadows Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleProcessType) As Boolean
        Return LoadFromFile(fileName, obj, Nothing)
    End Function

    ''' <summary>
    ''' Reads the whole file and releases it before parsing, so the file is not held open during
    ''' deserialization.
    ''' </summary>
    Public Shared Shadows Function LoadFromFile(ByVal fileName As String) As FirstArticleProcessType
        Dim fs As FileStream = Nothing
        Dim sr As StreamReader = Nothing

        Try
            ' create an instance of the FileStream
            fs = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(fs)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            fs.Close()

            Return Deserialize(xmlString)
        Finally
            If Not fs Is Nothing Then
                fs.Dispose()
            End If

            If Not sr Is Nothing Then
                sr.Dispose()
            End If
        End Try
    End Function
End Class

'''<remarks/>
<Serializable(), _
 GeneratedCodeAttribute("System.Xml", "4.7.2612.0"), _
 DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"), _
 Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=True), _
 XmlInclude(GetType(FirstArticleInspectionType)), _
     XmlInclude(GetType(FirstArticleProcessType)), _
     XmlInclude(GetType(FirstArticleMaterialType))> _
Public Class FirstArticleFormTwoItemType
Inherits BaseEntity

'''<remarks/>
Public Property SpecificationNumber() As String

'''<remarks/>
<Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
Public Property Code() As String

'''<remarks/>
Public Property SupplierName() As String

'''<remarks/>
Public Property CustomerApprovalVerification() As ApprovalVerificationEnumType

'''<remarks/>
Public Property CertificateNumber() As String


    ''' <summary>
    ''' Serializer for FirstArticleFormTwoItemType. Its XmlInclude list names three derived types,
    ''' so XML with this root and an xsi:type of FirstArticleProcessType is read back as a
    ''' FirstArticleProcessType. Because of the XmlElementAttribute on Code, a Nothing Code is
    ''' written as an empty element marked xsi:nil="true", while the other Nothing strings are left
    ''' out.
    ''' </summary>
    Private Shared ReadOnly Property Serializer As Xml.Serialization.XmlSerializer
        Get
            If Serializer Is Nothing Then
                Serializer = New Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(FirstArticleFormTwoItemType))
            End If
            Return Serializer
        End Get
    End Property


    ''' <summary>
    ''' Overrides the BaseEntity member and is itself overridden by FirstArticleProcessType, so the
    ''' root element written follows the runtime type of the object.
    ''' </summary>
    Public Overrides Function Serialize() As String
        Dim sr As StreamReader = Nothing
        Dim ms As MemoryStream = Nothing
        Dim result As String

        Try
            ms = New MemoryStream()
            Dim settings As XmlWriterSettings = New XmlWriterSettings()


            Dim w As Xml.XmlWriter = Xml.XmlWriter.Create(ms, settings)

            ' serialize this object to that stream
            Serializer.Serialize(w, Me)

            ' seek to the beginning of the stream
            ms.Seek(0, SeekOrigin.Begin)

            sr = New StreamReader(ms)
            result = sr.ReadToEnd()
        Finally
            If Not sr Is Nothing Then
                sr.Dispose()
            End If

            If Not ms Is Nothing Then
                ms.Dispose()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Clears obj and exception up front; the Boolean alone tells the caller whether obj was
    ''' filled.
    ''' </summary>
    Public Function Deserialize(ByVal input As String, ByRef obj As FirstArticleFormTwoItemType, ByRef exception As System.Exception) As Boolean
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

    Public Function Deserialize(ByVal input As String, ByRef obj As FirstArticleFormTwoItemType) As Boolean
        Return Deserialize(input, obj, Nothing)
    End Function

    ''' <summary>
    ''' Shared here, unlike PageInfoType. The serializer's Object result is converted to
    ''' FirstArticleFormTwoItemType, and it may be a derived instance when the XML names one through
    ''' xsi:type.
    ''' </summary>
    Public Shared Function Deserialize(ByVal input As String) As FirstArticleFormTwoItemType
        Dim sr As StringReader = Nothing
        Dim result As FirstArticleFormTwoItemType

        Try
            sr = New StringReader(input)
            result = Serializer.Deserialize(Xml.XmlReader.Create(sr))
        Finally
            If Not sr Is Nothing Then
                sr.Dispose()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Reads from the caller's stream at its current position without closing it.
    ''' </summary>
    Public Function Deserialize(ByVal s As Stream) As FirstArticleFormTwoItemType
        Dim result As FirstArticleFormTwoItemType = Serializer.Deserialize(s)
        Return result
    End Function

    Public Overrides Function SaveToFile(ByVal fileName As String, ByRef exception As System.Exception) As Boolean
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
    ''' Overwrites or creates the file with the XML text and a trailing line break.
    ''' </summary>
    Public Overrides Sub SaveToFile(ByVal fileName As String)
        Dim sw As StreamWriter = Nothing

        Try
            Dim s As String = Serialize()
            Dim fi As FileInfo = New FileInfo(fileName)
            sw = fi.CreateText()
            sw.WriteLine(s)
            sw.Close()
        Finally
            If Not sw Is Nothing Then
                sw.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Gathers file, access and XML errors into exception instead of throwing them.
    ''' </summary>
    Public Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleFormTwoItemType, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            obj = LoadFromFile(fileName)
            Return True
        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleFormTwoItemType) As Boolean
        Return LoadFromFile(fileName, obj, Nothing)
    End Function

    ''' <summary>
    ''' Shared, and returns whatever the string Deserialize yields. A file saved from a derived
    ''' record through its own SaveToFile has that record's root element, so it should be loaded
    ''' through the derived class.
    ''' </summary>
    Public Shared Function LoadFromFile(ByVal fileName As String) As FirstArticleFormTwoItemType
        Dim fs As FileStream = Nothing
        Dim sr As StreamReader = Nothing

        Try
            ' create an instance of the FileStream
            fs = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(fs)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            fs.Close()

            Return Deserialize(xmlString)
        Finally
            If Not fs Is Nothing Then
                fs.Dispose()
            End If

            If Not sr Is Nothing Then
                sr.Dispose()
            End If
        End Try
    End Function
End Class
End Namespace
