Imports System
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader
    
    ''' <summary>
    ''' Root document of one report. It derives from BaseEntity, so Uid and Links are written along
    ''' with the members below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=false)>  _
    Public Class FirstArticleReportType
        Inherits BaseEntity
        
        Private _organization As Organization
        
        Private _customer As Organization
        
        Private _program As ProgramType
        
        Private _fromDivision As Division
        
        Private _toDivision As Division
        
        Private _formOne As FirstArticleFormOneType
        
        Private _formTwo As FirstArticleFormTwoType
        
        Private _formThree As FirstArticleFormThreeType
        
        #Region "Constructors"
        
        Public Sub New()
            MyBase.New
        End Sub
        
        #End Region
        
        #Region "Properties"
        
        ''' <summary>
        ''' Organization has no IsNullable, so a Nothing value is left out of the output entirely.
        ''' Customer, Program, the divisions and forms two and three are instead written as nil
        ''' elements when Nothing.
        ''' </summary>
        Public Property Organization() As Organization
            Get
                Return Me._organization
            End Get
            Set
                Me._organization = value
            End Set
        End Property
        
        ''' <summary>
        ''' Customer reuses the Organization type, so it carries the same fields as Organization.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Customer() As Organization
            Get
                Return Me._customer
            End Get
            Set
                Me._customer = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Program() As ProgramType
            Get
                Return Me._program
            End Get
            Set
                Me._program = value
            End Set
        End Property
        
        ''' <summary>
        ''' FromDivision and ToDivision share the Division type; only the element name tells them
        ''' apart in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property FromDivision() As Division
            Get
                Return Me._fromDivision
            End Get
            Set
                Me._fromDivision = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ToDivision() As Division
            Get
                Return Me._toDivision
            End Get
            Set
                Me._toDivision = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like Organization, FormOne is omitted when Nothing rather than written as nil.
        ''' </summary>
        Public Property FormOne() As FirstArticleFormOneType
            Get
                Return Me._formOne
            End Get
            Set
                Me._formOne = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property FormTwo() As FirstArticleFormTwoType
            Get
                Return Me._formTwo
            End Get
            Set
                Me._formTwo = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property FormThree() As FirstArticleFormThreeType
            Get
                Return Me._formThree
            End Get
            Set
                Me._formThree = value
            End Set
        End Property
        
        #End Region
        
        #Region "Serialize/Deserialize"
        
        Private Shared ReadOnly Property Serializer() As XmlSerializer
            Get
                If Serializer Is Nothing Then
                    Serializer = New XmlSerializerFactory().CreateSerializer(GetType(FirstArticleReportType))
                End If
                Serializer = Serializer
            End Get
        End Property
        
        ''' <summary>
        ''' Uses this class's own serializer, so the root element is FirstArticleReportType rather
        ''' than BaseEntity with xsi:type.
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
        Public Function Deserialize(ByVal input As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As FirstArticleReportType, <System.Runtime.InteropServices.OutAttribute()> ByRef exception As System.Exception) As Boolean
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
        
        Public Function Deserialize(ByVal input As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As FirstArticleReportType) As Boolean
            Dim exception As System.Exception = Nothing
            Return Deserialize(input, obj, exception)
        End Function
        
        ''' <summary>
        ''' Shadows BaseEntity's Shared Deserialize and returns the report type directly, so no cast
        ''' is needed.
        ''' </summary>
        Public Shared Function Deserialize(ByVal input As String) As FirstArticleReportType
            Dim sr As StringReader = Nothing
            Try 
                sr = New StringReader(input)
                Deserialize = CType(Serializer.Deserialize(XmlReader.Create(sr)),FirstArticleReportType)
            Finally 
                If (Not (sr) Is Nothing) Then
                    sr.Dispose
                End If
            End Try
        End Function
        
        ''' <summary>
        ''' The caller keeps ownership of s; it is not disposed here.
        ''' </summary>
        Public Function Deserialize(ByVal s As Stream) As FirstArticleReportType
            Deserialize = CType(Serializer.Deserialize(s),FirstArticleReportType)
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
        
        ''' <summary>
        ''' This overload is Shared here, unlike on Organization and Address, so it can be called
        ''' without an instance. Any failure, including a missing file, returns False and hands back
        ''' the exception.
        ''' </summary>
        Public Shared Function LoadFromFile(ByVal fileName As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As FirstArticleReportType, <System.Runtime.InteropServices.OutAttribute()> ByRef exception As System.Exception) As Boolean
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
        Public Function LoadFromFile(ByVal fileName As String, <System.Runtime.InteropServices.OutAttribute()> ByRef obj As FirstArticleReportType) As Boolean
            Dim exception As System.Exception = Nothing
            Return LoadFromFile(fileName, obj, exception)
        End Function
        
        Public Shared Function LoadFromFile(ByVal fileName As String) As FirstArticleReportType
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
