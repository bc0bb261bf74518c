Option Explicit On
Option Strict On

Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

Namespace Inspection.FirstArticleDataLoader
''' <summary>
''' A user sign-off entry that adds a comment, a signature kind and a date to UserBase. All types
''' here share one XML namespace, and changing it changes every element the service reads.
''' </summary>
<System.SerializableAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
Public Class FirstArticleSignatureType
    Inherits UserBase

    ''' <summary>
    ''' No IsNullable, so a Nothing comment omits the element instead of writing xsi:nil.
    ''' </summary>
    Private _comments As String

    ''' <summary>
    ''' Written as an XML attribute and always present. An unset value writes the enum's zero
    ''' member.
    ''' </summary>
    Private _type As FirstArticleSignatureEnumType

    ''' <summary>
    ''' A Date attribute is always written in xs:dateTime form. An unset value writes
    ''' 0001-01-01T00:00:00.
    ''' </summary>
    Private _signatureDate As Date

    '''<remarks/>
    Public Property Comments() As String
        Get
            Return Me._comments
        End Get
        Set(ByVal value As String)
            Me._comments = value
        End Set
    End Property

    '''<remarks/>
    <XmlAttributeAttribute()>
    Public Property [Type]() As FirstArticleSignatureEnumType
        Get
            Return Me._type
        End Get
        Set(ByVal value As FirstArticleSignatureEnumType)
            Me._type = value
        End Set
    End Property

    '''<remarks/>
    <XmlAttributeAttribute()>
    Public Property SignatureDate() As Date
        Get
            Return Me._signatureDate
        End Get
        Set(ByVal value As Date)
            Me._signatureDate = value
        End Set
    End Property

    ''' <summary>
    ''' Built for exactly this type, so the root element must carry this type's name and namespace.
    ''' Each call creates a serializer through XmlSerializerFactory.
    ''' </summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            Dim serializerObj As XmlSerializer = Nothing
            If serializerObj Is Nothing Then
                serializerObj = New XmlSerializerFactory().CreateSerializer(GetType(FirstArticleSignatureType))
            End If
            Return serializerObj
        End Get
    End Property

#Region "Serialization"
    ''' <summary>
    ''' Serializes current FirstArticleSignatureType object into an XML document
    ''' </summary>
    ''' <returns>string XML value</returns>
    ''' <remarks></remarks>
    Public Overrides Function Serialize() As String

        ' Create a new stream object that will receive the serialized data from the current object
        Dim StreamObj As MemoryStream = Nothing
        ' This overrides UserBase.Serialize, so a call through a UserBase reference still writes
        ' Type and SignatureDate.
        Dim StreamReaderObj As StreamReader = Nothing

        Try

            StreamObj = New MemoryStream

            ' Create a XmlTextWriter that will serialize objects to the stream class. Use UTF8 character encoding
            Dim writerSettings As New XmlWriterSettings
            ' Default settings write UTF-8 with a byte order mark, include the XML declaration and
            ' add no indentation, so the whole document is one line.
            Dim xWriter As XmlWriter = XmlWriter.Create(StreamObj, writerSettings)

            ' Serialize the current object to the stream
            Serializer.Serialize(xWriter, Me)

            ' Return the data from the stream as a string
            StreamObj.Seek(0, SeekOrigin.Begin)
            ' StreamReader detects and drops the UTF-8 byte order mark that the writer emits by
            ' default, so the string starts at the XML declaration. The declaration still names
            ' utf-8, although the result is a .NET string.
            StreamReaderObj = New StreamReader(StreamObj)
            Return StreamReaderObj.ReadToEnd

        Finally

            ' release resources
            If StreamReaderObj IsNot Nothing Then
                StreamReaderObj.Dispose()
            End If

            If StreamObj IsNot Nothing Then
                StreamObj.Dispose()
            End If

        End Try

    End Function ' Serialize

    ''' <summary>
    ''' Deserializes a xml value into FirstArticleSignatureType object.
    ''' </summary>
    ''' <param name="input">string xml value.</param>
    ''' <param name="obj">Output FirstArticleSignatureType object.</param>
    ''' <param name="exception">Output Exception value if deserialize failed.</param>
    ''' <returns>True if this XmlSerializer can deserialize the object; otherwise, false.</returns>
    ''' <remarks></remarks>
    Public Function Deserialize(ByVal input As String, ByRef obj As FirstArticleSignatureType, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        ' obj is cleared first, so a failed call never leaves the caller holding an earlier
        ' object.
        obj = Nothing

        Try
            ' Any failure, such as malformed XML, a wrong root element or Nothing input, is caught
            ' and reported as False with the exception set.
            obj = Deserialize(input)
            Return True
        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Function Deserialize(ByVal input As String, ByRef obj As FirstArticleSignatureType) As Boolean
        ' Nothing is passed for the exception, so the cause of a failure is discarded and only
        ' False reaches the caller.
        Return Deserialize(input, obj, Nothing)
    End Function

    ''' <summary>
    ''' Deserializes a xml value into FirstArticleSignatureType object.
    ''' </summary>
    ''' <param name="input">string xml value.</param>
    ''' <returns>FirstArticleSignatureType</returns>
    ''' <remarks></remarks>
    Public Shared Function Deserialize(ByVal input As String) As FirstArticleSignatureType

        Dim stringReader As StringReader = Nothing

        Try

            ' A Nothing input makes StringReader throw ArgumentNullException before it is
            ' assigned, so the Finally skips the Dispose. The ByRef overloads turn this into
            ' False.
            stringReader = New StringReader(input)

            ' The reader works on characters that are already decoded, so the encoding named in
            ' the XML declaration has no effect here.
            Return CType(Serializer.Deserialize(XmlReader.Create(stringReader)), FirstArticleSignatureType)
        Finally

            If stringReader IsNot Nothing Then
                stringReader.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Deserializes a xml value into FirstArticleSignatureType object.
    ''' </summary>
    ''' <param name="s">Stream that contains the XML data to deserialize.</param>
    ''' <returns>FirstArticleSignatureType</returns>
    ''' <remarks></remarks>
    Public Function Deserialize(ByVal s As Stream) As FirstArticleSignatureType
        ' The stream is not closed here; the caller still owns it. The reader decodes the bytes
        ' itself, from the byte order mark or the XML declaration.
        Return CType(Serializer.Deserialize((s)), FirstArticleSignatureType)
    End Function

    ''' <summary>
    ''' Saves a current object to file.
    ''' </summary>
    ''' <param name="fileName">Name of file to be saved.</param>
    ''' <param name="exception">Output Exception value if deserialize failed.</param>
    ''' <remarks></remarks>
    Public Overrides Function SaveToFile(ByVal fileName As String, ByRef exception As System.Exception) As Boolean
        exception = Nothing

        ' Failures from both Serialize and file creation are caught here. exception is reset
        ' first, so a True result always leaves it Nothing.
        Try
            SaveToFile(fileName)
            Return True
        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Overrides Sub SaveToFile(ByVal fileName As String)
        Dim streamWriter As StreamWriter = Nothing

        Try
            ' Serialize runs before the file is opened, so a serialization failure leaves any
            ' existing file untouched.
            Dim data = Serialize()

            Dim fi As FileInfo = New FileInfo(fileName)
            ' CreateText creates or overwrites the file and writes UTF-8 without a byte order
            ' mark, which matches the utf-8 declaration.
            streamWriter = fi.CreateText()
            ' WriteLine adds a line break after the document. The reader accepts trailing
            ' whitespace, so LoadFromFile still parses the file.
            streamWriter.WriteLine(data)
            streamWriter.Close()

        Finally
            ' Dispose after Close does nothing more. This only matters when WriteLine throws
            ' before Close.
            If streamWriter IsNot Nothing Then
                streamWriter.Dispose()
            End If
        End Try
    End Sub ' SaveToFile

    ''' <summary>
    ''' Loads an object from file.
    ''' </summary>
    ''' <param name="fileName">File name of file to be loaded..</param>
    ''' <param name="obj">Output FirstArticleSignatureType object.</param>
    ''' <param name="exception">Output Exception value if deserialize failed.</param>
    ''' <remarks></remarks>
    Public Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleSignatureType, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            ' The shared overload returns a new object; Me is neither read nor changed.
            obj = LoadFromFile(fileName)

            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleSignatureType) As Boolean
        Return LoadFromFile(fileName, obj, Nothing)
    End Function

    ''' <summary>
    ''' Load an object from file.
    ''' </summary>
    ''' <param name="fileName">File name.</param>
    ''' <returns>FirstArticleSignatureType object</returns>
    ''' <remarks></remarks>
    Public Shared Function LoadFromFile(ByVal fileName As String) As FirstArticleSignatureType
        Dim fileStream As FileStream = Nothing
        Dim streamReader As StreamReader = Nothing

        Try
            ' FileMode.Open throws FileNotFoundException when the file is missing. It opens
            ' read-only, so a read-only file still loads.
            fileStream = New FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            streamReader = New StreamReader(fileStream)
            Dim xmlString = streamReader.ReadToEnd()
            ' The file is closed before parsing, so it is not held open while Deserialize runs or
            ' fails.
            streamReader.Close()
            fileStream.Close()

            Return Deserialize(xmlString)
        Finally
            ' Both streams are disposed if ReadToEnd throws. Disposing the reader after its stream
            ' has closed does nothing further.
            If fileStream IsNot Nothing Then
                fileStream.Dispose()
            End If

            If streamReader IsNot Nothing Then
                streamReader.Dispose()
            End If
        End Try
    End Function
#End Region
End Class

''' <summary>
''' Base for user entries. The XmlInclude lets the UserBase serializer handle an element marked
''' xsi:type for FirstArticleSignatureType, so Deserialize may return that derived type.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstArticleSignatureType)),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
Public Class UserBase
    Inherits BaseEntity

    ''' <summary>
    ''' No IsNullable, so a Nothing UserId omits the element.
    ''' </summary>
    Private _userId As String

    '''<remarks/>
    Public Property UserId() As String
        Get
            Return Me._userId
        End Get
        Set(ByVal value As String)
            Me._userId = value
        End Set
    End Property

    ''' <summary>
    ''' Serializer for UserBase. Derived types reach it only through the XmlInclude above.
    ''' </summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            Dim serializerObj As XmlSerializer = Nothing
            If serializerObj Is Nothing Then
                serializerObj = New XmlSerializerFactory().CreateSerializer(GetType(UserBase))
            End If
            Return serializerObj
        End Get
    End Property

#Region "Serialization"
    ''' <summary>
    ''' Serializes current UserBase object into an XML document
    ''' </summary>
    ''' <returns>string XML value</returns>
    ''' <remarks></remarks>
    Public Overrides Function Serialize() As String

        ' Create a new stream object that will receive the serialized data from the current object
        Dim StreamObj As MemoryStream = Nothing
        ' SaveToFile calls this virtually, so a derived object saved through the base method uses
        ' its own serializer.
        Dim StreamReaderObj As StreamReader = Nothing

        Try

            StreamObj = New MemoryStream

            ' Create a XmlTextWriter that will serialize objects to the stream class. Use UTF8 character encoding
            Dim writerSettings As New XmlWriterSettings
            Dim xWriter As XmlWriter = XmlWriter.Create(StreamObj, writerSettings)

            ' Serialize the current object to the stream
            Serializer.Serialize(xWriter, Me)

            ' Return the data from the stream as a string
            StreamObj.Seek(0, SeekOrigin.Begin)
            ' The byte order mark written by the XmlWriter is detected and dropped here, so the
            ' string begins at the declaration.
            StreamReaderObj = New StreamReader(StreamObj)
            Return StreamReaderObj.ReadToEnd

        Finally

            ' release resources
            If StreamReaderObj IsNot Nothing Then
                StreamReaderObj.Dispose()
            End If

            If StreamObj IsNot Nothing Then
                StreamObj.Dispose()
            End If

        End Try

    End Function ' Serialize

    ''' <summary>
    ''' Deserializes a xml value into UserBase object.
    ''' </summary>
    ''' <param name="input">string xml value.</param>
    ''' <param name="obj">Output UserBase object.</param>
    ''' <param name="exception">Output Exception value if deserialize failed.</param>
    ''' <returns>True if this XmlSerializer can deserialize the object; otherwise, false.</returns>
    ''' <remarks></remarks>
    Public Function Deserialize(ByVal input As String, ByRef obj As UserBase, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        ' Cleared first, so a failure never leaves a stale object. On success this may be a
        ' FirstArticleSignatureType.
        obj = Nothing

        Try
            obj = Deserialize(input)
            Return True
        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Function Deserialize(ByVal input As String, ByRef obj As UserBase) As Boolean
        ' The exception is discarded; the caller only learns success or failure.
        Return Deserialize(input, obj, Nothing)
    End Function

    ''' <summary>
    ''' Deserializes a xml value into UserBase object.
    ''' </summary>
    ''' <param name="input">string xml value.</param>
    ''' <returns>UserBase</returns>
    ''' <remarks></remarks>
    Public Shared Function Deserialize(ByVal input As String) As UserBase

        Dim stringReader As StringReader = Nothing

        Try

            ' A Nothing input throws here and is reported as False by the ByRef overloads.
            stringReader = New StringReader(input)

            Return CType(Serializer.Deserialize(XmlReader.Create(stringReader)), UserBase)
        Finally

            If stringReader IsNot Nothing Then
                stringReader.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Deserializes a xml value into UserBase object.
    ''' </summary>
    ''' <param name="s">Stream that contains the XML data to deserialize.</param>
    ''' <returns>UserBase</returns>
    ''' <remarks></remarks>
    Public Function Deserialize(ByVal s As Stream) As UserBase
        ' The stream is left open for the caller to dispose.
        Return CType(Serializer.Deserialize((s)), UserBase)
    End Function

    ''' <summary>
    ''' Saves a current object to file.
    ''' </summary>
    ''' <param name="fileName">Name of file to be saved.</param>
    ''' <param name="exception">Output Exception value if deserialize failed.</param>
    ''' <remarks></remarks>
    Public Overrides Function SaveToFile(ByVal fileName As String, ByRef exception As System.Exception) As Boolean
        exception = Nothing

        Try
            SaveToFile(fileName)
            Return True
        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Overrides Sub SaveToFile(ByVal fileName As String)
        Dim streamWriter As StreamWriter = Nothing

        Try
            ' Serializing before opening the file keeps an existing file intact when serialization
            ' fails.
            Dim data = Serialize()

            Dim fi As FileInfo = New FileInfo(fileName)
            ' Creates or overwrites the file, written as UTF-8 without a byte order mark.
            streamWriter = fi.CreateText()
            streamWriter.WriteLine(data)
            streamWriter.Close()

        Finally
            If streamWriter IsNot Nothing Then
                streamWriter.Dispose()
            End If
        End Try
    End Sub ' SaveToFile

    ''' <summary>
    ''' Loads an object from file.
    ''' </summary>
    ''' <param name="fileName">File name of file to be loaded..</param>
    ''' <param name="obj">Output UserBase object.</param>
    ''' <param name="exception">Output Exception value if deserialize failed.</param>
    ''' <remarks></remarks>
    Public Function LoadFromFile(ByVal fileName As String, ByRef obj As UserBase, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            ' Returns a new object; Me is unchanged.
            obj = LoadFromFile(fileName)

            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Function LoadFromFile(ByVal fileName As String, ByRef obj As UserBase) As Boolean
        Return LoadFromFile(fileName, obj, Nothing)
    End Function

    ''' <summary>
    ''' Load an object from file.
    ''' </summary>
    ''' <param name="fileName">File name.</param>
    ''' <returns>UserBase object</returns>
    ''' <remarks></remarks>
    Public Shared Function LoadFromFile(ByVal fileName As String) As UserBase
        Dim fileStream As FileStream = Nothing
        Dim streamReader As StreamReader = Nothing

        Try
            ' Throws FileNotFoundException for a missing file; the wrapper overloads report it as
            ' False.
            fileStream = New FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            streamReader = New StreamReader(fileStream)
            Dim xmlString = streamReader.ReadToEnd()
            ' The file is released before parsing starts.
            streamReader.Close()
            fileStream.Close()

            Return Deserialize(xmlString)
        Finally
            If fileStream IsNot Nothing Then
                fileStream.Dispose()
            End If

            If streamReader IsNot Nothing Then
                streamReader.Dispose()
            End If
        End Try
    End Function
#End Region
End Class

''' <summary>
''' Report header and the root element of its documents. The XmlInclude means Deserialize may return
''' a FirstArticleFormOneType when the root carries that xsi:type.
''' </summary>
<System.SerializableAttribute(),
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstArticleFormOneType)),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False)>
Public Class FirstArticleHeaderType
    Inherits BaseEntity

    ''' <summary>
    ''' FairNumber has no IsNullable, so Nothing omits the element. The string fields below write
    ''' xsi:nil="true" instead, and both forms read back as Nothing.
    ''' </summary>
    Private _fairNumber As String

    Private _partNumber As String

    Private _partName As String

    Private _serialNumber As String

    Private _partRevisionLevel As String

    Private _drawingNumber As String

    Private _drawingRevLevel As String

    Private _additionalChanges As String

    Private _manufacturingProcessReference As String

    Private _supplierCode As String

    Private _poNumber As String

    Private _baseLinePartNumber As String

    Private _reasonForPartial As String

    ''' <summary>
    ''' CompletionStatus and ApprovalStatus are plain enum elements and always written. Unset values
    ''' write the enum's zero member.
    ''' </summary>
    Private _completionStatus As FirstArticleCompletionStatusEnumType

    Private _approvalStatus As FirstArticleApprovalStatusEnumType

    Private _drawingRev As String

    Private _customerReportNumber As String

    Private _customerPartNumber As String

    ''' <summary>
    ''' The three Boolean? flags have three states. Nothing writes xsi:nil and reads back as
    ''' Nothing, which is distinct from False.
    ''' </summary>
    Private _isPass As Boolean?

    Private _isAog As Boolean?

    Private _isFaaApproved As Boolean?

    Private _userComments As String

    Private _internalFairNumber As String

    ''' <summary>
    ''' Both progress blocks nest a WorkflowProgress element. Nothing writes an empty element with
    ''' xsi:nil.
    ''' </summary>
    Private _customerWorkflowProgress As WorkflowProgress

    Private _internalWorkflowProgress As WorkflowProgress

    Private _qpid As String

    ''' <summary>
    ''' IsDetail and IsFull are attributes on the header element and always written, as "false" when
    ''' unset.
    ''' </summary>
    Private _isDetail As Boolean

    Private _isFull As Boolean

    '''<remarks/>
    Public Property FairNumber() As String
        Get
            Return Me._fairNumber
        End Get
        Set(ByVal value As String)
            Me._fairNumber = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property PartNumber() As String
        Get
            Return Me._partNumber
        End Get
        Set(ByVal value As String)
            Me._partNumber = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property PartName() As String
        Get
            Return Me._partName
        End Get
        Set(ByVal value As String)
            Me._partName = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property SerialNumber() As String
        Get
            Return Me._serialNumber
        End Get
        Set(ByVal value As String)
            Me._serialNumber = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property PartRevisionLevel() As String
        Get
            Return Me._partRevisionLevel
        End Get
        Set(ByVal value As String)
            Me._partRevisionLevel = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property DrawingNumber() As String
        Get
            Return Me._drawingNumber
        End Get
        Set(ByVal value As String)
            Me._drawingNumber = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property DrawingRevLevel() As String
        Get
            Return Me._drawingRevLevel
        End Get
        Set(ByVal value As String)
            Me._drawingRevLevel = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property AdditionalChanges() As String
        Get
            Return Me._additionalChanges
        End Get
        Set(ByVal value As String)
            Me._additionalChanges = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property ManufacturingProcessReference() As String
        Get
            Return Me._manufacturingProcessReference
        End Get
        Set(ByVal value As String)
            Me._manufacturingProcessReference = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property SupplierCode() As String
        Get
            Return Me._supplierCode
        End Get
        Set(ByVal value As String)
            Me._supplierCode = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property PoNumber() As String
        Get
            Return Me._poNumber
        End Get
        Set(ByVal value As String)
            Me._poNumber = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property BaseLinePartNumber() As String
        Get
            Return Me._baseLinePartNumber
        End Get
        Set(ByVal value As String)
            Me._baseLinePartNumber = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property ReasonForPartial() As String
        Get
            Return Me._reasonForPartial
        End Get
        Set(ByVal value As String)
            Me._reasonForPartial = value
        End Set
    End Property

    '''<remarks/>
    Public Property CompletionStatus() As FirstArticleCompletionStatusEnumType
        Get
            Return Me._completionStatus
        End Get
        Set(ByVal value As FirstArticleCompletionStatusEnumType)
            Me._completionStatus = value
        End Set
    End Property

    '''<remarks/>
    Public Property ApprovalStatus() As FirstArticleApprovalStatusEnumType
        Get
            Return Me._approvalStatus
        End Get
        Set(ByVal value As FirstArticleApprovalStatusEnumType)
            Me._approvalStatus = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property DrawingRev() As String
        Get
            Return Me._drawingRev
        End Get
        Set(ByVal value As String)
            Me._drawingRev = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property CustomerReportNumber() As String
        Get
            Return Me._customerReportNumber
        End Get
        Set(ByVal value As String)
            Me._customerReportNumber = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property CustomerPartNumber() As String
        Get
            Return Me._customerPartNumber
        End Get
        Set(ByVal value As String)
            Me._customerPartNumber = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property IsPass() As Boolean?
        Get
            Return Me._isPass
        End Get
        Set(ByVal value As Boolean?)
            Me._isPass = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property IsAog() As Boolean?
        Get
            Return Me._isAog
        End Get
        Set(ByVal value As Boolean?)
            Me._isAog = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property IsFaaApproved() As Boolean?
        Get
            Return Me._isFaaApproved
        End Get
        Set(ByVal value As Boolean?)
            Me._isFaaApproved = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property UserComments() As String
        Get
            Return Me._userComments
        End Get
        Set(ByVal value As String)
            Me._userComments = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property InternalFairNumber() As String
        Get
            Return Me._internalFairNumber
        End Get
        Set(ByVal value As String)
            Me._internalFairNumber = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property CustomerWorkflowProgress() As WorkflowProgress
        Get
            Return Me._customerWorkflowProgress
        End Get
        Set(ByVal value As WorkflowProgress)
            Me._customerWorkflowProgress = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property InternalWorkflowProgress() As WorkflowProgress
        Get
            Return Me._internalWorkflowProgress
        End Get
        Set(ByVal value As WorkflowProgress)
            Me._internalWorkflowProgress = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property Qpid() As String
        Get
            Return Me._qpid
        End Get
        Set(ByVal value As String)
            Me._qpid = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property IsDetail() As Boolean
        Get
            Return Me._isDetail
        End Get
        Set(ByVal value As Boolean)
            Me._isDetail = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()>
    Public Property IsFull() As Boolean
        Get
            Return Me._isFull
        End Get
        Set(ByVal value As Boolean)
            Me._isFull = value
        End Set
    End Property

    ''' <summary>
    ''' Expects the header root element in the shared namespace. Each call creates a serializer
    ''' through XmlSerializerFactory.
    ''' </summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            Dim serializerObj As XmlSerializer = Nothing
            If serializerObj Is Nothing Then
                serializerObj = New XmlSerializerFactory().CreateSerializer(GetType(FirstArticleHeaderType))
            End If
            Return serializerObj
        End Get
    End Property

#Region "Serialization"
    ''' <summary>
    ''' Serializes current FirstArticleHeaderType object into an XML document
    ''' </summary>
    ''' <returns>string XML value</returns>
    ''' <remarks></remarks>
    Public Overrides Function Serialize() As String

        ' Create a new stream object that will receive the serialized data from the current object
        Dim StreamObj As MemoryStream = Nothing
        Dim StreamReaderObj As StreamReader = Nothing

        Try

            StreamObj = New MemoryStream

            ' Create a XmlTextWriter that will serialize objects to the stream class. Use UTF8 character encoding
            Dim writerSettings As New XmlWriterSettings
            ' Default settings give UTF-8 with a byte order mark and an XML declaration.
            Dim xWriter As XmlWriter = XmlWriter.Create(StreamObj, writerSettings)

            ' Serialize the current object to the stream
            Serializer.Serialize(xWriter, Me)

            ' Return the data from the stream as a string
            StreamObj.Seek(0, SeekOrigin.Begin)
            ' The reader drops the byte order mark, so the string starts at the declaration.
            StreamReaderObj = New StreamReader(StreamObj)
            Return StreamReaderObj.ReadToEnd

        Finally

            ' release resources
            If StreamReaderObj IsNot Nothing Then
                StreamReaderObj.Dispose()
            End If

            If StreamObj IsNot Nothing Then
                StreamObj.Dispose()
            End If

        End Try

    End Function ' Serialize

    ''' <summary>
    ''' Deserializes a xml value into FirstArticleHeaderType object.
    ''' </summary>
    ''' <param name="input">string xml value.</param>
    ''' <param name="obj">Output FirstArticleHeaderType object.</param>
    ''' <param name="exception">Output Exception value if deserialize failed.</param>
    ''' <returns>True if this XmlSerializer can deserialize the object; otherwise, false.</returns>
    ''' <remarks></remarks>
    Public Function Deserialize(ByVal input As String, ByRef obj As FirstArticleHeaderType, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        ' Cleared first, so a failed call returns Nothing rather than an earlier header.
        obj = Nothing

        Try
            obj = Deserialize(input)
            Return True
        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Function Deserialize(ByVal input As String, ByRef obj As FirstArticleHeaderType) As Boolean
        ' Passing Nothing discards the exception and keeps only the Boolean result.
        Return Deserialize(input, obj, Nothing)
    End Function

    ''' <summary>
    ''' Deserializes a xml value into FirstArticleHeaderType object.
    ''' </summary>
    ''' <param name="input">string xml value.</param>
    ''' <returns>FirstArticleHeaderType</returns>
    ''' <remarks></remarks>
    Public Shared Function Deserialize(ByVal input As String) As FirstArticleHeaderType

        Dim stringReader As StringReader = Nothing

        Try

            ' A Nothing input throws here, and the ByRef overloads report it as False.
            stringReader = New StringReader(input)

            Return CType(Serializer.Deserialize(XmlReader.Create(stringReader)), FirstArticleHeaderType)
        Finally

            If stringReader IsNot Nothing Then
                stringReader.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Deserializes a xml value into FirstArticleHeaderType object.
    ''' </summary>
    ''' <param name="s">Stream that contains the XML data to deserialize.</param>
    ''' <returns>FirstArticleHeaderType</returns>
    ''' <remarks></remarks>
    Public Function Deserialize(ByVal s As Stream) As FirstArticleHeaderType
        ' The caller keeps ownership of the stream, which is not closed.
        Return CType(Serializer.Deserialize((s)), FirstArticleHeaderType)
    End Function

    ''' <summary>
    ''' Saves a current object to file.
    ''' </summary>
    ''' <param name="fileName">Name of file to be saved.</param>
    ''' <param name="exception">Output Exception value if deserialize failed.</param>
    ''' <remarks></remarks>
    Public Overrides Function SaveToFile(ByVal fileName As String, ByRef exception As System.Exception) As Boolean
        exception = Nothing

        Try
            SaveToFile(fileName)
            Return True
        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Overrides Sub SaveToFile(ByVal fileName As String)
        Dim streamWriter As StreamWriter = Nothing

        Try
            ' A serialization failure happens before the file is touched.
            Dim data = Serialize()

            Dim fi As FileInfo = New FileInfo(fileName)
            streamWriter = fi.CreateText()
            ' The trailing line break is whitespace after the root element and does not affect
            ' loading.
            streamWriter.WriteLine(data)
            streamWriter.Close()

        Finally
            If streamWriter IsNot Nothing Then
                streamWriter.Dispose()
            End If
        End Try
    End Sub ' SaveToFile

    ''' <summary>
    ''' Loads an object from file.
    ''' </summary>
    ''' <param name="fileName">File name of file to be loaded..</param>
    ''' <param name="obj">Output FirstArticleHeaderType object.</param>
    ''' <param name="exception">Output Exception value if deserialize failed.</param>
    ''' <remarks></remarks>
    Public Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleHeaderType, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            ' Returns a new header; Me is unchanged.
            obj = LoadFromFile(fileName)

            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleHeaderType) As Boolean
        Return LoadFromFile(fileName, obj, Nothing)
    End Function

    ''' <summary>
    ''' Load an object from file.
    ''' </summary>
    ''' <param name="fileName">File name.</param>
    ''' <returns>FirstArticleHeaderType object</returns>
    ''' <remarks></remarks>
    Public Shared Function LoadFromFile(ByVal fileName As String) As FirstArticleHeaderType
        Dim fileStream As FileStream = Nothing
        Dim streamReader As StreamReader = Nothing

        Try
            ' Read-only open. A missing file throws FileNotFoundException.
            fileStream = New FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            streamReader = New StreamReader(fileStream)
            Dim xmlString = streamReader.ReadToEnd()
            ' Closing before parsing releases the file even if Deserialize then fails.
            streamReader.Close()
            fileStream.Close()

            Return Deserialize(xmlString)
        Finally
            If fileStream IsNot Nothing Then
                fileStream.Dispose()
            End If

            If streamReader IsNot Nothing Then
                streamReader.Dispose()
            End If
        End Try
    End Function
#End Region
End Class

''' <summary>
''' Progress of one workflow, nested in the header. It has no base class, so Serialize and
''' SaveToFile are Overridable here. Deserialize(String) and LoadFromFile(String) are instance
''' methods, so an instance is needed to call them, but they neither read nor change it.
''' </summary>
<System.SerializableAttribute(),
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
Public Class WorkflowProgress

    ''' <summary>
    ''' No IsNullable, so a Nothing name omits the element.
    ''' </summary>
    Private _workFlowName As String

    ''' <summary>
    ''' Short? holds -32768 to 32767. A larger number in the XML fails deserialization, which the
    ''' ByRef overloads report as False.
    ''' </summary>
    Private _numberOfSteps As Short?

    ''' <summary>
    ''' A plain Boolean element, always written, as "false" when unset.
    ''' </summary>
    Private _isDisabled As Boolean

    Private _nextWorkflowStepNumber As Short?

    ''' <summary>
    ''' Date? elements write xsi:nil for Nothing and xs:dateTime otherwise.
    ''' </summary>
    Private _nextWorkflowStepDueDate As Date?

    Private _workflowCompletionDate As Date?

    Private _workflowCompletionDays As Short?

    '''<remarks/>
    Public Property WorkFlowName() As String
        Get
            Return Me._workFlowName
        End Get
        Set(ByVal value As String)
            Me._workFlowName = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property NumberOfSteps() As Short?
        Get
            Return Me._numberOfSteps
        End Get
        Set(ByVal value As Short?)
            Me._numberOfSteps = value
        End Set
    End Property

    '''<remarks/>
    Public Property IsDisabled() As Boolean
        Get
            Return Me._isDisabled
        End Get
        Set(ByVal value As Boolean)
            Me._isDisabled = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property NextWorkflowStepNumber() As Short?
        Get
            Return Me._nextWorkflowStepNumber
        End Get
        Set(ByVal value As Short?)
            Me._nextWorkflowStepNumber = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property NextWorkflowStepDueDate() As Date?
        Get
            Return Me._nextWorkflowStepDueDate
        End Get
        Set(ByVal value As Date?)
            Me._nextWorkflowStepDueDate = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property WorkflowCompletionDate() As Date?
        Get
            Return Me._workflowCompletionDate
        End Get
        Set(ByVal value As Date?)
            Me._workflowCompletionDate = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)>
    Public Property WorkflowCompletionDays() As Short?
        Get
            Return Me._workflowCompletionDays
        End Get
        Set(ByVal value As Short?)
            Me._workflowCompletionDays = value
        End Set
    End Property

    ''' <summary>
    ''' Built for WorkflowProgress as a root element, which is separate from its nested use inside
    ''' the header.
    ''' </summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            Dim serializerObj As XmlSerializer = Nothing
            If serializerObj Is Nothing Then
                serializerObj = New XmlSerializerFactory().CreateSerializer(GetType(WorkflowProgress))
            End If
            Return serializerObj
        End Get
    End Property

#Region "Serialization"
    ''' <summary>
    ''' Serializes current WorkflowProgress object into an XML document
    ''' </summary>
    ''' <returns>string XML value</returns>
    ''' <remarks></remarks>
    Public Overridable Function Serialize() As String

        ' Create a new stream object that will receive the serialized data from the current object
        Dim StreamObj As MemoryStream = Nothing
        Dim StreamReaderObj As StreamReader = Nothing

        Try

            StreamObj = New MemoryStream

            ' Create a XmlTextWriter that will serialize objects to the stream class. Use UTF8 character encoding
            Dim writerSettings As New XmlWriterSettings
            ' Default settings give UTF-8 with a byte order mark and an XML declaration.
            Dim xWriter As XmlWriter = XmlWriter.Create(StreamObj, writerSettings)

            ' Serialize the current object to the stream
            Serializer.Serialize(xWriter, Me)

            ' Return the data from the stream as a string
            StreamObj.Seek(0, SeekOrigin.Begin)
            ' The byte order mark is consumed here, so the string begins at the declaration.
            StreamReaderObj = New StreamReader(StreamObj)
            Return StreamReaderObj.ReadToEnd

        Finally

            ' release resources
            If StreamReaderObj IsNot Nothing Then
                StreamReaderObj.Dispose()
            End If

            If StreamObj IsNot Nothing Then
                StreamObj.Dispose()
            End If

        End Try

    End Function ' Serialize

    ''' <summary>
    ''' Deserializes a xml value into WorkflowProgress object.
    ''' </summary>
    ''' <param name="input">string xml value.</param>
    ''' <param name="obj">Output WorkflowProgress object.</param>
    ''' <param name="exception">Output Exception value if deserialize failed.</param>
    ''' <returns>True if this XmlSerializer can deserialize the object; otherwise, false.</returns>
    ''' <remarks></remarks>
    Public Function Deserialize(ByVal input As String, ByRef obj As WorkflowProgress, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        ' Cleared first, so a failure never leaves an earlier object behind.
        obj = Nothing

        Try
            obj = Deserialize(input)
            Return True
        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Function Deserialize(ByVal input As String, ByRef obj As WorkflowProgress) As Boolean
        ' The exception is discarded, and the caller sees only False.
        Return Deserialize(input, obj, Nothing)
    End Function

    ''' <summary>
    ''' Deserializes a xml value into WorkflowProgress object.
    ''' </summary>
    ''' <param name="input">string xml value.</param>
    ''' <returns>WorkflowProgress</returns>
    ''' <remarks></remarks>
    Public Function Deserialize(ByVal input As String) As WorkflowProgress

        Dim stringReader As StringReader = Nothing

        Try

            stringReader = New StringReader(input)

            ' Returns a new object. The instance this is called on is not filled in.
            Return CType(Serializer.Deserialize(XmlReader.Create(stringReader)), WorkflowProgress)
        Finally

            If stringReader IsNot Nothing Then
                stringReader.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Deserializes a xml value into WorkflowProgress object.
    ''' </summary>
    ''' <param name="s">Stream that contains the XML data to deserialize.</param>
    ''' <returns>WorkflowProgress</returns>
    ''' <remarks></remarks>
    Public Function Deserialize(ByVal s As Stream) As WorkflowProgress
        ' The stream stays open; the caller disposes it.
        Return CType(Serializer.Deserialize((s)), WorkflowProgress)
    End Function

    ''' <summary>
    ''' Saves a current object to file.
    ''' </summary>
    ''' <param name="fileName">Name of file to be saved.</param>
    ''' <param name="exception">Output Exception value if deserialize failed.</param>
    ''' <remarks></remarks>
    Public Overridable Function SaveToFile(ByVal fileName As String, ByRef exception As System.Exception) As Boolean
        exception = Nothing

        Try
            SaveToFile(fileName)
            Return True
        Catch ex As System.Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Overridable Sub SaveToFile(ByVal fileName As String)
        Dim streamWriter As StreamWriter = Nothing

        Try
            ' Serializing first leaves any existing file intact if it fails.
            Dim data = Serialize()

            Dim fi As FileInfo = New FileInfo(fileName)
            ' Creates or overwrites the file, written as UTF-8 without a byte order mark.
            streamWriter = fi.CreateText()
            streamWriter.WriteLine(data)
            streamWriter.Close()

        Finally
            If streamWriter IsNot Nothing Then
                streamWriter.Dispose()
            End If
        End Try
    End Sub ' SaveToFile

    ''' <summary>
    ''' Loads an object from file.
    ''' </summary>
    ''' <param name="fileName">File name of file to be loaded..</param>
    ''' <param name="obj">Output WorkflowProgress object.</param>
    ''' <param name="exception">Output Exception value if deserialize failed.</param>
    ''' <remarks></remarks>
    Public Function LoadFromFile(ByVal fileName As String, ByRef obj As WorkflowProgress, ByRef exception As System.Exception) As Boolean
        exception = Nothing
        obj = Nothing

        Try
            ' Returns a new object; Me is unchanged.
            obj = LoadFromFile(fileName)

            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function

    Public Function LoadFromFile(ByVal fileName As String, ByRef obj As WorkflowProgress) As Boolean
        Return LoadFromFile(fileName, obj, Nothing)
    End Function

    ''' <summary>
    ''' Load an object from file.
    ''' </summary>
    ''' <param name="fileName">File name.</param>
    ''' <returns>WorkflowProgress object</returns>
    ''' <remarks></remarks>
    Public Function LoadFromFile(ByVal fileName As String) As WorkflowProgress
        Dim fileStream As FileStream = Nothing
        Dim streamReader As StreamReader = Nothing

        Try
            ' Read-only open. A missing file throws FileNotFoundException.
            fileStream = New FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            streamReader = New StreamReader(fileStream)
            Dim xmlString = streamReader.ReadToEnd()
            ' The file is released before parsing begins.
            streamReader.Close()
            fileStream.Close()

            Return Deserialize(xmlString)
        Finally
            If fileStream IsNot Nothing Then
                fileStream.Dispose()
            End If

            If streamReader IsNot Nothing Then
                streamReader.Dispose()
            End If
        End Try
    End Function
#End Region
End Class
End Namespace
