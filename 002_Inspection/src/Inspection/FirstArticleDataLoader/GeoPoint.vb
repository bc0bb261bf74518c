Imports System
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader
    
    ''' <summary>
    ''' Standalone point type: it does not derive from BaseEntity, so it carries no Uid or Links.
    ''' The root is marked nullable, so a Nothing point serialized as the root becomes a nil
    ''' element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=true)>  _
    Public Class GeoPoint
        Inherits System.Object
        
        ''' <summary>
        ''' Doubles are always written, even when never set. An unset point therefore serializes as
        ''' latitude 0 and longitude 0. XmlSerializer formats them culture-invariantly, so 47.5 is
        ''' written "47.5" in every locale.
        ''' </summary>
        Private _latitude As Double
        
        Private _longitude As Double
        
        #Region "Constructors"
        
        Public Sub New()
            MyBase.New
        End Sub
        
        #End Region
        
        #Region "Properties"
        
        Public Property Latitude() As Double
            Get
                Return Me._latitude
            End Get
            Set
                Me._latitude = value
            End Set
        End Property
        
        Public Property Longitude() As Double
            Get
                Return Me._longitude
            End Get
            Set
                Me._longitude = value
            End Set
        End Property
        
        #End Region
        
        #Region "Serialize/Deserialize"
        
        Private Shared ReadOnly Property Serializer() As XmlSerializer
            Get
                If Serializer Is Nothing Then
                    Serializer = New XmlSerializerFactory().CreateSerializer(GetType(GeoPoint))
                End If
                Serializer = Serializer
            End Get
        End Property
        
        Public Overridable Function Serialize() As String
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
                ' The reader detects the encoding the XmlWriter used (UTF-8 by default), so the
                ' result is text rather than raw bytes.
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
        ''' path. Any failure, including Nothing input or malformed XML, returns False and hands
        ''' back the exception.
        ''' </summary>
        Public Function Deserialize(ByVal input As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As GeoPoint, <System.Runtime.InteropServices.OutAttribute()> ByRef exception As System.Exception) As Boolean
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
        
        ''' <summary>
        ''' Delegates to the three-argument form and discards the exception, so only the Boolean
        ''' reports failure.
        ''' </summary>
        Public Function Deserialize(ByVal input As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As GeoPoint) As Boolean
            Dim exception As System.Exception = Nothing
            Return Deserialize(input, obj, exception)
        End Function
        
        ''' <summary>
        ''' This is an instance method here, unlike the Shared overload on the entity classes, so a
        ''' GeoPoint instance is needed to call it.
        ''' </summary>
        Public Function Deserialize(ByVal input As String) As GeoPoint
            Dim sr As StringReader = Nothing
            Try 
                sr = New StringReader(input)
                Deserialize = CType(Serializer.Deserialize(XmlReader.Create(sr)),GeoPoint)
            Finally 
                If (Not (sr) Is Nothing) Then
                    sr.Dispose
                End If
            End Try
        End Function
        
        ''' <summary>
        ''' The caller keeps ownership of s; it is not disposed here.
        ''' </summary>
        Public Function Deserialize(ByVal s As Stream) As GeoPoint
            Deserialize = CType(Serializer.Deserialize(s),GeoPoint)
        End Function
        
        Public Overridable Function SaveToFile(ByVal fileName As String, <System.Runtime.InteropServices.OutAttribute()> ByRef exception As System.Exception) As Boolean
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
        
        Public Overridable Sub SaveToFile(ByVal fileName As String)
            Dim streamWriter As StreamWriter = Nothing
            Try 
                ' Serializing before the file is opened means a serialization error leaves any
                ' existing file untouched.
                Dim xmlString As String = Serialize
                Dim file As FileInfo = New FileInfo(fileName)
                ' CreateText creates or overwrites the file and writes UTF-8, which matches the
                ' encoding named in the XML declaration.
                streamWriter = file.CreateText
                streamWriter.WriteLine(xmlString)
                streamWriter.Close
            Finally 
                If (Not (streamWriter) Is Nothing) Then
                    streamWriter.Dispose
                End If
            End Try
        End Sub
        
        Public Function LoadFromFile(ByVal fileName As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As GeoPoint, <System.Runtime.InteropServices.OutAttribute()> ByRef exception As System.Exception) As Boolean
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
        
        Public Function LoadFromFile(ByVal fileName As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As GeoPoint) As Boolean
            Dim exception As System.Exception = Nothing
            Return LoadFromFile(fileName, obj, exception)
        End Function
        
        Public Function LoadFromFile(ByVal fileName As String) As GeoPoint
            Dim file As FileStream = Nothing
            Dim sr As StreamReader = Nothing
            Try 
                ' FileMode.Open throws if the file is missing. The whole file is read and closed
                ' before parsing, so it is not held open during deserialization.
                file = New FileStream(fileName, FileMode.Open, FileAccess.Read)
                sr = New StreamReader(file)
                Dim xmlString As String = sr.ReadToEnd
                sr.Close
                file.Close
                Return Deserialize(xmlString)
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
