Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader

    ''' <summary>
    ''' Base of BaseEntity and PaginatedType. It declares the Serialize and SaveToFile calls that
    ''' every type below it overrides with its own serializer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),
     XmlRoot([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False)>
    Public Class ResponseBaseType

        Private Shared ReadOnly Property Serializer() As XmlSerializer
            Get
                Return New XmlSerializerFactory().CreateSerializer(GetType(ResponseBaseType))
            End Get
        End Property

        ''' <summary>
        ''' Returns the object as one XML string that starts with an XML declaration.
        ''' </summary>
        Public Overridable Function Serialize() As String
            Dim sr As StreamReader = Nothing
            Dim ms As MemoryStream = Nothing
            Try
                ms = New MemoryStream()
                Dim w As XmlWriter = XmlWriter.Create(ms, New XmlWriterSettings())
                Serializer.Serialize(w, Me)
                ms.Seek(0, SeekOrigin.Begin)
                sr = New StreamReader(ms)
                Return sr.ReadToEnd()
            Finally
                If sr IsNot Nothing Then sr.Dispose()
                If ms IsNot Nothing Then ms.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' Returns serialization and I/O errors through exception and a False result instead of
        ''' throwing them.
        ''' </summary>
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

        ''' <summary>
        ''' Creates or overwrites the file. The XML is built before the file is opened.
        ''' </summary>
        Public Overridable Sub SaveToFile(ByVal fileName As String)
            Dim xmlString As String = Serialize()
            Using sw As StreamWriter = New FileInfo(fileName).CreateText()
                sw.WriteLine(xmlString)
            End Using
        End Sub

    End Class

    ''' <summary>
    ''' A link to a related resource: the Links of an entity and the First/Next/Previous/Last page
    ''' links of a paginated list. Rel names the relation, Href the address.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),
     System.SerializableAttribute(),
     System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public")>
    Public Class LinkType

        <XmlAttribute()>
        Public Property Rel() As String

        <XmlAttribute()>
        Public Property Href() As String

    End Class

End Namespace
