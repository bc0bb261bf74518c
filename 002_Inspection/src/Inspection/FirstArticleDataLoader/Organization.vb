Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader
    
    ''' <summary>
    ''' Used for both the report's Organization and its Customer. It derives from BaseEntity, so Uid
    ''' and Links are written with it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=false)>  _
    Public Class Organization
        Inherits BaseEntity
        
        Private _name As String
        
        Private _timeZoneId As String
        
        Private _address As Address
        
        Private _phoneNumber As String
        
        #Region "Constructors"
        
        Public Sub New()
            MyBase.New
        End Sub
        
        #End Region
        
        #Region "Properties"
        
        ''' <summary>
        ''' Name is not nullable, so Nothing omits the element. TimeZoneId, Address and PhoneNumber
        ''' instead write nil elements when Nothing.
        ''' </summary>
        Public Property Name() As String
            Get
                Return Me._name
            End Get
            Set
                Me._name = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property TimeZoneId() As String
            Get
                Return Me._timeZoneId
            End Get
            Set
                Me._timeZoneId = value
            End Set
        End Property
        
        ''' <summary>
        ''' The Address is nested inline as a child element, not by reference, and its own Uid and
        ''' Links come along with it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Address() As Address
            Get
                Return Me._address
            End Get
            Set
                Me._address = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property PhoneNumber() As String
            Get
                Return Me._phoneNumber
            End Get
            Set
                Me._phoneNumber = value
            End Set
        End Property
        
        #End Region
        
        #Region "Serialize/Deserialize"
        
        Private Shared ReadOnly Property Serializer() As XmlSerializer
            Get
                If Serializer Is Nothing Then
                    Serializer = New XmlSerializerFactory().CreateSerializer(GetType(Organization))
                End If
                Serializer = Serializer
            End Get
        End Property
        
        ''' <summary>
        ''' Uses this class's own serializer, so the root element is Organization rather than
        ''' BaseEntity with xsi:type.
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
        ''' path. Any failure returns False and hands back the exception.
        ''' </summary>
        Public Function Deserialize(ByVal input As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As Organization, <System.Runtime.InteropServices.OutAttribute()> ByRef exception As System.Exception) As Boolean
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
        
        Public Function Deserialize(ByVal input As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As Organization) As Boolean
            Dim exception As System.Exception = Nothing
            Return Deserialize(input, obj, exception)
        End Function
        
        ''' <summary>
        ''' Shadows BaseEntity's Shared Deserialize and returns Organization directly.
        ''' </summary>
        Public Shared Function Deserialize(ByVal input As String) As Organization
            Dim sr As StringReader = Nothing
            Try 
                sr = New StringReader(input)
                Deserialize = CType(Serializer.Deserialize(XmlReader.Create(sr)),Organization)
            Finally 
                If (Not (sr) Is Nothing) Then
                    sr.Dispose
                End If
            End Try
        End Function
        
        ''' <summary>
        ''' The caller keeps ownership of s; it is not disposed here.
        ''' </summary>
        Public Function Deserialize(ByVal s As Stream) As Organization
            Deserialize = CType(Serializer.Deserialize(s),Organization)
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
                ' CreateText creates or overwrites the file as UTF-8, matching the XML
                ' declaration's encoding.
                streamWriter = file.CreateText
                streamWriter.WriteLine(xmlString)
                streamWriter.Close
            Finally 
                If (Not (streamWriter) Is Nothing) Then
                    streamWriter.Dispose
                End If
            End Try
        End Sub
        
        Public Function LoadFromFile(ByVal fileName As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As Organization, <System.Runtime.InteropServices.OutAttribute()> ByRef exception As System.Exception) As Boolean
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
        
        ''' <summary>
        ''' Delegates to the three-argument form and discards the exception, so only the Boolean
        ''' reports failure.
        ''' </summary>
        Public Function LoadFromFile(ByVal fileName As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As Organization) As Boolean
            Dim exception As System.Exception = Nothing
            Return Me.LoadFromFile(fileName, obj, exception)
        End Function
        
        Public Shared Function LoadFromFile(ByVal fileName As String) As Organization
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
                ' The qualified call binds to Organization's parser, not to BaseEntity's Shared
                ' method of the same name.
                Return Organization.Deserialize(xmlString)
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
