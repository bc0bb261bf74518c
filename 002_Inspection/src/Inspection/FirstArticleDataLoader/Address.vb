Imports System
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader
    
    ''' <summary>
    ''' The root is marked nullable, so a Nothing address serialized as the root becomes a nil
    ''' element. It derives from BaseEntity and so also carries Uid and Links.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=true)>  _
    Public Class Address
        Inherits BaseEntity
        
        ''' <summary>
        ''' None of the address strings are nullable elements. Nothing omits the element, while an
        ''' empty string writes an empty one.
        ''' </summary>
        Private _street As String
        
        Private _suite As String
        
        Private _city As String
        
        Private _state As String
        
        Private _zip As String
        
        Private _country As String
        
        Private _geoLocation As GeoPoint
        
        #Region "Constructors"
        
        Public Sub New()
            MyBase.New
        End Sub
        
        #End Region
        
        #Region "Properties"
        
        Public Property Street() As String
            Get
                Return Me._street
            End Get
            Set
                Me._street = value
            End Set
        End Property
        
        Public Property Suite() As String
            Get
                Return Me._suite
            End Get
            Set
                Me._suite = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me._city
            End Get
            Set
                Me._city = value
            End Set
        End Property
        
        Public Property State() As String
            Get
                Return Me._state
            End Get
            Set
                Me._state = value
            End Set
        End Property
        
        Public Property Zip() As String
            Get
                Return Me._zip
            End Get
            Set
                Me._zip = value
            End Set
        End Property
        
        Public Property Country() As String
            Get
                Return Me._country
            End Get
            Set
                Me._country = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing GeoLocation omits the element. When present, both its latitude and longitude
        ''' are always written, even if zero.
        ''' </summary>
        Public Property GeoLocation() As GeoPoint
            Get
                Return Me._geoLocation
            End Get
            Set
                Me._geoLocation = value
            End Set
        End Property
        
        #End Region
        
        #Region "Serialize/Deserialize"
        
        Private Shared ReadOnly Property Serializer() As XmlSerializer
            Get
                If Serializer Is Nothing Then
                    Serializer = New XmlSerializerFactory().CreateSerializer(GetType(Address))
                End If
                Serializer = Serializer
            End Get
        End Property
        
        ''' <summary>
        ''' Uses this class's own serializer, so the root element is Address rather than BaseEntity
        ''' with xsi:type.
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
        Public Function Deserialize(ByVal input As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As Address, <System.Runtime.InteropServices.OutAttribute()> ByRef exception As System.Exception) As Boolean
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
        
        Public Function Deserialize(ByVal input As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As Address) As Boolean
            Dim exception As System.Exception = Nothing
            Return Deserialize(input, obj, exception)
        End Function
        
        ''' <summary>
        ''' Shadows BaseEntity's Shared Deserialize and returns Address directly.
        ''' </summary>
        Public Shared Function Deserialize(ByVal input As String) As Address
            Dim sr As StringReader = Nothing
            Try 
                sr = New StringReader(input)
                Deserialize = CType(Serializer.Deserialize(XmlReader.Create(sr)),Address)
            Finally 
                If (Not (sr) Is Nothing) Then
                    sr.Dispose
                End If
            End Try
        End Function
        
        ''' <summary>
        ''' The caller keeps ownership of s; it is not disposed here.
        ''' </summary>
        Public Function Deserialize(ByVal s As Stream) As Address
            Deserialize = CType(Serializer.Deserialize(s),Address)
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
        
        Public Function LoadFromFile(ByVal fileName As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As Address, <System.Runtime.InteropServices.OutAttribute()> ByRef exception As System.Exception) As Boolean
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
        Public Function LoadFromFile(ByVal fileName As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As Address) As Boolean
            Dim exception As System.Exception = Nothing
            Return Me.LoadFromFile(fileName, obj, exception)
        End Function
        
        Public Shared Function LoadFromFile(ByVal fileName As String) As Address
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
                Return Address.Deserialize(xmlString)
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
