Imports System.Collections.Generic
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader
    
    ''' <summary>
    ''' Base of the exchange entities. Every subclass that may appear where a BaseEntity is declared
    ''' must be listed in an XmlInclude here. The serializer then writes it with an xsi:type
    ''' attribute; a subclass missing from the list makes serialization throw.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=false),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Part)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Revision)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DocumentType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Organization)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Address)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ProgramType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Division)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Characteristic)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NumericMeasurement)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AttributeMeasurement)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LocationMeasurement)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IndicatorMeasurement)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CharacteristicResult)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstArticleCharacteristicType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstArticleFormOneType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstArticleHeaderType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstArticleSubassemblyType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstArticleMaterialType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstArticleProcessType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstArticleInspectionType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstArticleFormTwoItemType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstArticleSignatureType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UserBase)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstArticleFunctionalTestType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FirstArticleReportType))>  _
    Public Class BaseEntity
        Inherits ResponseBaseType
        
        Private _links As List(Of LinkType)
        
        Private _uid As String
        
        #Region "Constructors"
        
        Public Sub New()
            MyBase.New
            ' Links starts as an empty list so callers can add to it without a null check. An
            ' empty list writes no Links elements at all.
            _links = New List(Of LinkType)
        End Sub
        
        #End Region
        
        #Region "Properties"
        
        ''' <summary>
        ''' There is no wrapper element: each LinkType is written as its own repeated Links element.
        ''' Because items are nullable, a Nothing entry becomes a nil Links element rather than
        ''' being dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Links", IsNullable:=true)>  _
        Public Property Links() As List(Of LinkType)
            Get
                Return Me._links
            End Get
            Set
                Me._links = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uid is written as an attribute on the entity element; Nothing omits the attribute.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()>  _
        Public Property Uid() As String
            Get
                Return Me._uid
            End Get
            Set
                Me._uid = value
            End Set
        End Property
        
        #End Region
        
        #Region "Serialize/Deserialize"
        
        Private Shared ReadOnly Property Serializer() As XmlSerializer
            Get
                If Serializer Is Nothing Then
                    Serializer = New XmlSerializerFactory().CreateSerializer(GetType(BaseEntity))
                End If
                Serializer = Serializer
            End Get
        End Property
        
        ''' <summary>
        ''' Uses BaseEntity's serializer, whose root is BaseEntity. A subclass that does not
        ''' override this writes itself under that root with xsi:type, relying on the XmlInclude
        ''' list above.
        ''' </summary>
        Public Overrides Function Serialize() As String
            Dim sr As StreamReader = Nothing
            Dim ms As MemoryStream = Nothing
            Try 
                ms = New MemoryStream
                Dim ws As XmlWriterSettings = New XmlWriterSettings()
                Dim w As XmlWriter = XmlWriter.Create(ms, ws)
                Serializer.Serialize(w, Me)
                ' Writing left the stream at its end. Without the rewind, ReadToEnd would return
                ' an empty string.
                ms.Seek(0, SeekOrigin.Begin)
                sr = New StreamReader(ms)
                Serialize = sr.ReadToEnd
            Finally 
                If (Not (sr) Is Nothing) Then
                    sr.Dispose
                End If
                If (Not (ms) Is Nothing) Then
                    ms.Dispose
                End If
            End Try
        End Function
        
        ''' <summary>
        ''' Non-throwing form. obj and exception are cleared first so both are defined on every
        ''' path. Any failure, including Nothing input, returns False and hands back the exception.
        ''' </summary>
        Public Function Deserialize(ByVal input As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As BaseEntity, <System.Runtime.InteropServices.OutAttribute()> ByRef exception As System.Exception) As Boolean
            exception = Nothing
            obj = Nothing
            Try 
                obj = Deserialize(input)
                Return True
            Catch e As System.Exception
                Dim ex As System.Exception = e
                exception = ex
                Return False
            End Try
        End Function
        
        Public Function Deserialize(ByVal input As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As BaseEntity) As Boolean
            Dim exception As System.Exception = Nothing
            Return Deserialize(input, obj, exception)
        End Function
        
        ''' <summary>
        ''' An input whose root carries the xsi:type of an included subclass comes back as that
        ''' subclass, typed as BaseEntity.
        ''' </summary>
        Public Shared Function Deserialize(ByVal input As String) As BaseEntity
            Dim sr As StringReader = Nothing
            Try 
                sr = New StringReader(input)
                Deserialize = CType(Serializer.Deserialize(XmlReader.Create(sr)),BaseEntity)
            Finally 
                If (Not (sr) Is Nothing) Then
                    sr.Dispose
                End If
            End Try
        End Function
        
        ''' <summary>
        ''' The caller keeps ownership of s; it is not disposed here.
        ''' </summary>
        Public Function Deserialize(ByVal s As Stream) As BaseEntity
            Deserialize = CType(Serializer.Deserialize(s),BaseEntity)
        End Function
        
        Public Overrides Function SaveToFile(ByVal fileName As String, <System.Runtime.InteropServices.OutAttribute()> ByRef exception As System.Exception) As Boolean
            exception = Nothing
            Try 
                SaveToFile(fileName)
                Return True
            Catch e As System.Exception
                Dim ex As System.Exception = e
                exception = ex
                Return False
            End Try
        End Function
        
        Public Overrides Sub SaveToFile(ByVal fileName As String)
            Dim streamWriter As StreamWriter = Nothing
            Try 
                ' Serializing before the file is opened means a serialization error leaves any
                ' existing file untouched.
                Dim xmlString As String = Serialize
                Dim file As FileInfo = New FileInfo(fileName)
                ' CreateText creates or overwrites the file as UTF-8. WriteLine adds a trailing
                ' newline after the document.
                streamWriter = file.CreateText
                streamWriter.WriteLine(xmlString)
                streamWriter.Close
            Finally 
                If (Not (streamWriter) Is Nothing) Then
                    streamWriter.Dispose
                End If
            End Try
        End Sub
        
        Public Function LoadFromFile(ByVal fileName As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As BaseEntity, <System.Runtime.InteropServices.OutAttribute()> ByRef exception As System.Exception) As Boolean
            exception = Nothing
            obj = Nothing
            Try 
                obj = LoadFromFile(fileName)
                Return True
            Catch e As System.Exception
                Dim ex As System.Exception = e
                exception = ex
                Return False
            End Try
        End Function
        
        Public Function LoadFromFile(ByVal fileName As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As BaseEntity) As Boolean
            Dim exception As System.Exception = Nothing
            Return Me.LoadFromFile(fileName, obj, exception)
        End Function
        
        Public Shared Function LoadFromFile(ByVal fileName As String) As BaseEntity
            Dim file As FileStream = Nothing
            Dim sr As StreamReader = Nothing
            Try 
                ' FileMode.Open throws if the file is missing. The whole file is read and closed
                ' before parsing.
                file = New FileStream(fileName, FileMode.Open, FileAccess.Read)
                sr = New StreamReader(file)
                Dim xmlString As String = sr.ReadToEnd
                sr.Close
                file.Close
                ' The qualified call binds to BaseEntity's parser, not to a subclass's Shared
                ' method of the same name.
                Return BaseEntity.Deserialize(xmlString)
            Finally 
                If (Not (file) Is Nothing) Then
                    file.Dispose
                End If
                If (Not (sr) Is Nothing) Then
                    sr.Dispose
                End If
            End Try
        End Function
        
        #End Region
    End Class
    
End Namespace
