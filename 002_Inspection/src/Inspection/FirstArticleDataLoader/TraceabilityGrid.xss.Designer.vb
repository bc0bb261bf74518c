Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization

Namespace Inspection.FirstArticleDataLoader

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=true)>  _
    Public Class FirstArticleFunctionalTestCollection

        Private _items As List(Of FirstArticleFunctionalTestType)

        Public Sub New()
            MyBase.New
            Me._items = New List(Of FirstArticleFunctionalTestType)
        End Sub

        Public Property Items() As List(Of FirstArticleFunctionalTestType)
            Get
                Return Me._items
            End Get
            Set
                Me._items = value
            End Set
        End Property

        Private Shared ReadOnly Property Serializer() As XmlSerializer
            Get
                If (Serializer Is Nothing) Then
                    Serializer = New XmlSerializerFactory().CreateSerializer(GetType(FirstArticleFunctionalTestCollection))
                End If
                Return Serializer
            End Get
        End Property

        Public Overridable Function Serialize() As String
            Dim writer As IO.StreamReader = Nothing
            Dim mStream As IO.MemoryStream = Nothing
            Try
                mStream = New IO.MemoryStream
                Dim xmlSettings As XmlWriterSettings = New XmlWriterSettings
                Dim mXmlWriter As XmlWriter = XmlWriter.Create(mStream, xmlSettings)
                Serializer.Serialize(mXmlWriter, Me)
                mStream.Seek(0, IO.SeekOrigin.Begin)
                writer = New IO.StreamReader(mStream)
                Return writer.ReadToEnd
            Finally
                If (Not (writer) Is Nothing) Then
                    writer.Dispose
                End If
                If (Not (mStream) Is Nothing) Then
                    mStream.Dispose
                End If
            End Try
        End Function

        Public Function Deserialize(ByVal input As String, ByRef obj As FirstArticleFunctionalTestCollection, ByRef exception As Exception) As Boolean
            exception = Nothing
            obj = Nothing
            Try
                obj = Deserialize(input)
                Return true
            Catch ex As Exception
                exception = ex
                Return false
            End Try
        End Function

        Public Function Deserialize(ByVal input As String, ByRef obj As FirstArticleFunctionalTestCollection) As Boolean
            Return Deserialize(input, obj, Nothing)
        End Function

        Public Function Deserialize(ByVal input As String) As FirstArticleFunctionalTestCollection
            Dim stringReader As IO.StringReader = Nothing
            Try
                stringReader = New IO.StringReader(input)
                Return CType(Serializer.Deserialize(XmlReader.Create(stringReader)),FirstArticleFunctionalTestCollection)
            Finally
                If (Not (stringReader) Is Nothing) Then
                    stringReader.Dispose
                End If
            End Try
        End Function

        Public Function Deserialize(ByVal s As IO.Stream) As FirstArticleFunctionalTestCollection
            Return CType(Serializer.Deserialize(s),FirstArticleFunctionalTestCollection)
        End Function

        Public Overridable Function SaveToFile(ByVal fileName As String, ByRef exception As Exception) As Boolean
            exception = Nothing
            Try
                SaveToFile(fileName)
                Return true
            Catch e As Exception
                exception = e
                Return false
            End Try
        End Function

        Public Overridable Sub SaveToFile(ByVal fileName As String)
            Dim streamWriter As IO.StreamWriter = Nothing
            Try
                Dim xmlString As String = Serialize
                Dim xmlFile As IO.FileInfo = New IO.FileInfo(fileName)
                streamWriter = xmlFile.CreateText
                streamWriter.WriteLine(xmlString)
                streamWriter.Close
            Finally
                If (Not (streamWriter) Is Nothing) Then
                    streamWriter.Dispose
                End If
            End Try
        End Sub

        Public Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleFunctionalTestCollection, ByRef exception As Exception) As Boolean
            exception = Nothing
            obj = Nothing
            Try
                obj = LoadFromFile(fileName)
                Return true
            Catch ex As Exception
                exception = ex
                Return false
            End Try
        End Function

        Public Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleFunctionalTestCollection) As Boolean
            Return LoadFromFile(fileName, obj, Nothing)
        End Function

        Public Function LoadFromFile(ByVal fileName As String) As FirstArticleFunctionalTestCollection
            Dim file As IO.FileStream = Nothing
            Dim sr As IO.StreamReader = Nothing
            Try
                file = New IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read)
                sr = New IO.StreamReader(file)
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
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=true)>  _
    Public Class FirstArticleFunctionalTestType
        Inherits BaseEntity

        Private _procedureNumber As String

        Private _acceptanceReportNumber As String

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ProcedureNumber() As String
            Get
                Return Me._procedureNumber
            End Get
            Set
                Me._procedureNumber = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property AcceptanceReportNumber() As String
            Get
                Return Me._acceptanceReportNumber
            End Get
            Set
                Me._acceptanceReportNumber = value
            End Set
        End Property

        Private Shared ReadOnly Property Serializer() As XmlSerializer
            Get
                If (Serializer Is Nothing) Then
                    Serializer = New XmlSerializerFactory().CreateSerializer(GetType(FirstArticleFunctionalTestType))
                End If
                Return Serializer
            End Get
        End Property

        Public Overrides Function Serialize() As String
            Dim writer As IO.StreamReader = Nothing
            Dim mStream As IO.MemoryStream = Nothing
            Try
                mStream = New IO.MemoryStream
                Dim xmlSettings As XmlWriterSettings = New XmlWriterSettings
                Dim mXmlWriter As XmlWriter = XmlWriter.Create(mStream, xmlSettings)
                Serializer.Serialize(mXmlWriter, Me)
                mStream.Seek(0, IO.SeekOrigin.Begin)
                writer = New IO.StreamReader(mStream)
                Return writer.ReadToEnd
            Finally
                If (Not (writer) Is Nothing) Then
                    writer.Dispose
                End If
                If (Not (mStream) Is Nothing) Then
                    mStream.Dispose
                End If
            End Try
        End Function

        Public Overloads Function Deserialize(ByVal input As String, ByRef obj As FirstArticleFunctionalTestType, ByRef exception As Exception) As Boolean
            exception = Nothing
            obj = Nothing
            Try
                obj = Deserialize(input)
                Return true
            Catch ex As Exception
                exception = ex
                Return false
            End Try
        End Function

        Public Overloads Function Deserialize(ByVal input As String, ByRef obj As FirstArticleFunctionalTestType) As Boolean
            Return Me.Deserialize(input, obj, Nothing)
        End Function

        Public Shared Overloads Function Deserialize(ByVal input As String) As FirstArticleFunctionalTestType
            Dim stringReader As IO.StringReader = Nothing
            Try
                stringReader = New IO.StringReader(input)
                Return CType(Serializer.Deserialize(XmlReader.Create(stringReader)),FirstArticleFunctionalTestType)
            Finally
                If (Not (stringReader) Is Nothing) Then
                    stringReader.Dispose
                End If
            End Try
        End Function

        Public Overloads Function Deserialize(ByVal s As IO.Stream) As FirstArticleFunctionalTestType
            Return CType(Serializer.Deserialize(s),FirstArticleFunctionalTestType)
        End Function

        Public Overrides Function SaveToFile(ByVal fileName As String, ByRef exception As Exception) As Boolean
            exception = Nothing
            Try
                SaveToFile(fileName)
                Return true
            Catch e As Exception
                exception = e
                Return false
            End Try
        End Function

        Public Overrides Sub SaveToFile(ByVal fileName As String)
            Dim streamWriter As IO.StreamWriter = Nothing
            Try
                Dim xmlString As String = Serialize
                Dim xmlFile As IO.FileInfo = New IO.FileInfo(fileName)
                streamWriter = xmlFile.CreateText
                streamWriter.WriteLine(xmlString)
                streamWriter.Close
            Finally
                If (Not (streamWriter) Is Nothing) Then
                    streamWriter.Dispose
                End If
            End Try
        End Sub

        Public Overloads Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleFunctionalTestType, ByRef exception As Exception) As Boolean
            exception = Nothing
            obj = Nothing
            Try
                obj = LoadFromFile(fileName)
                Return true
            Catch ex As Exception
                exception = ex
                Return false
            End Try
        End Function

        Public Overloads Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleFunctionalTestType) As Boolean
            Return Me.LoadFromFile(fileName, obj, Nothing)
        End Function

        Public Shared Overloads Function LoadFromFile(ByVal fileName As String) As FirstArticleFunctionalTestType
            Dim file As IO.FileStream = Nothing
            Dim sr As IO.StreamReader = Nothing
            Try
                file = New IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read)
                sr = New IO.StreamReader(file)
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
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=false)>  _
    Public Class FirstArticleFormThreeType

        Private _additionalFieldTitle1 As String

        Private _additionalFieldTitle2 As String

        Private _additionalFieldTitle3 As String

        Private _additionalFieldTitle4 As String

        Private _characteristics As FirstArticleCharacteristicCollection

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property AdditionalFieldTitle1() As String
            Get
                Return Me._additionalFieldTitle1
            End Get
            Set
                Me._additionalFieldTitle1 = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property AdditionalFieldTitle2() As String
            Get
                Return Me._additionalFieldTitle2
            End Get
            Set
                Me._additionalFieldTitle2 = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property AdditionalFieldTitle3() As String
            Get
                Return Me._additionalFieldTitle3
            End Get
            Set
                Me._additionalFieldTitle3 = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property AdditionalFieldTitle4() As String
            Get
                Return Me._additionalFieldTitle4
            End Get
            Set
                Me._additionalFieldTitle4 = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property Characteristics() As FirstArticleCharacteristicCollection
            Get
                Return Me._characteristics
            End Get
            Set
                Me._characteristics = value
            End Set
        End Property

        Private Shared ReadOnly Property Serializer() As XmlSerializer
            Get
                If (Serializer Is Nothing) Then
                    Serializer = New XmlSerializerFactory().CreateSerializer(GetType(FirstArticleFormThreeType))
                End If
                Return Serializer
            End Get
        End Property

        Public Overridable Function Serialize() As String
            Dim writer As IO.StreamReader = Nothing
            Dim mStream As IO.MemoryStream = Nothing
            Try
                mStream = New IO.MemoryStream
                Dim xmlSettings As XmlWriterSettings = New XmlWriterSettings
                Dim mXmlWriter As XmlWriter = XmlWriter.Create(mStream, xmlSettings)
                Serializer.Serialize(mXmlWriter, Me)
                mStream.Seek(0, IO.SeekOrigin.Begin)
                writer = New IO.StreamReader(mStream)
                Return writer.ReadToEnd
            Finally
                If (Not (writer) Is Nothing) Then
                    writer.Dispose
                End If
                If (Not (mStream) Is Nothing) Then
                    mStream.Dispose
                End If
            End Try
        End Function

        Public Function Deserialize(ByVal input As String, ByRef obj As FirstArticleFormThreeType, ByRef exception As Exception) As Boolean
            exception = Nothing
            obj = Nothing
            Try
                obj = Deserialize(input)
                Return true
            Catch ex As Exception
                exception = ex
                Return false
            End Try
        End Function

        Public Function Deserialize(ByVal input As String, ByRef obj As FirstArticleFormThreeType) As Boolean
            Return Deserialize(input, obj, Nothing)
        End Function

        Public Function Deserialize(ByVal input As String) As FirstArticleFormThreeType
            Dim stringReader As IO.StringReader = Nothing
            Try
                stringReader = New IO.StringReader(input)
                Return CType(Serializer.Deserialize(XmlReader.Create(stringReader)),FirstArticleFormThreeType)
            Finally
                If (Not (stringReader) Is Nothing) Then
                    stringReader.Dispose
                End If
            End Try
        End Function

        Public Function Deserialize(ByVal s As IO.Stream) As FirstArticleFormThreeType
            Return CType(Serializer.Deserialize(s),FirstArticleFormThreeType)
        End Function

        Public Overridable Function SaveToFile(ByVal fileName As String, ByRef exception As Exception) As Boolean
            exception = Nothing
            Try
                SaveToFile(fileName)
                Return true
            Catch e As Exception
                exception = e
                Return false
            End Try
        End Function

        Public Overridable Sub SaveToFile(ByVal fileName As String)
            Dim streamWriter As IO.StreamWriter = Nothing
            Try
                Dim xmlString As String = Serialize
                Dim xmlFile As IO.FileInfo = New IO.FileInfo(fileName)
                streamWriter = xmlFile.CreateText
                streamWriter.WriteLine(xmlString)
                streamWriter.Close
            Finally
                If (Not (streamWriter) Is Nothing) Then
                    streamWriter.Dispose
                End If
            End Try
        End Sub

        Public Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleFormThreeType, ByRef exception As Exception) As Boolean
            exception = Nothing
            obj = Nothing
            Try
                obj = LoadFromFile(fileName)
                Return true
            Catch ex As Exception
                exception = ex
                Return false
            End Try
        End Function

        Public Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleFormThreeType) As Boolean
            Return LoadFromFile(fileName, obj, Nothing)
        End Function

        Public Function LoadFromFile(ByVal fileName As String) As FirstArticleFormThreeType
            Dim file As IO.FileStream = Nothing
            Dim sr As IO.StreamReader = Nothing
            Try
                file = New IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read)
                sr = New IO.StreamReader(file)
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
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=true)>  _
    Public Class FirstArticleCharacteristicCollection
        Inherits PaginatedType

        Private _items As List(Of FirstArticleCharacteristicType)

        Public Sub New()
            MyBase.New
            Me._items = New List(Of FirstArticleCharacteristicType)
        End Sub

        Public Property Items() As List(Of FirstArticleCharacteristicType)
            Get
                Return Me._items
            End Get
            Set
                Me._items = value
            End Set
        End Property

        Private Shared ReadOnly Property Serializer() As XmlSerializer
            Get
                If (Serializer Is Nothing) Then
                    Serializer = New XmlSerializerFactory().CreateSerializer(GetType(FirstArticleCharacteristicCollection))
                End If
                Return Serializer
            End Get
        End Property

        Public Overrides Function Serialize() As String
            Dim writer As IO.StreamReader = Nothing
            Dim mStream As IO.MemoryStream = Nothing
            Try
                mStream = New IO.MemoryStream
                Dim xmlSettings As XmlWriterSettings = New XmlWriterSettings
                Dim mXmlWriter As XmlWriter = XmlWriter.Create(mStream, xmlSettings)
                Serializer.Serialize(mXmlWriter, Me)
                mStream.Seek(0, IO.SeekOrigin.Begin)
                writer = New IO.StreamReader(mStream)
                Return writer.ReadToEnd
            Finally
                If (Not (writer) Is Nothing) Then
                    writer.Dispose
                End If
                If (Not (mStream) Is Nothing) Then
                    mStream.Dispose
                End If
            End Try
        End Function

        Public Overloads Function Deserialize(ByVal input As String, ByRef obj As FirstArticleCharacteristicCollection, ByRef exception As Exception) As Boolean
            exception = Nothing
            obj = Nothing
            Try
                obj = Deserialize(input)
                Return true
            Catch ex As Exception
                exception = ex
                Return false
            End Try
        End Function

        Public Overloads Function Deserialize(ByVal input As String, ByRef obj As FirstArticleCharacteristicCollection) As Boolean
            Return Me.Deserialize(input, obj, Nothing)
        End Function

        Public Shared Overloads Function Deserialize(ByVal input As String) As FirstArticleCharacteristicCollection
            Dim stringReader As IO.StringReader = Nothing
            Try
                stringReader = New IO.StringReader(input)
                Return CType(Serializer.Deserialize(XmlReader.Create(stringReader)),FirstArticleCharacteristicCollection)
            Finally
                If (Not (stringReader) Is Nothing) Then
                    stringReader.Dispose
                End If
            End Try
        End Function

        Public Overloads Function Deserialize(ByVal s As IO.Stream) As FirstArticleCharacteristicCollection
            Return CType(Serializer.Deserialize(s),FirstArticleCharacteristicCollection)
        End Function

        Public Overrides Function SaveToFile(ByVal fileName As String, ByRef exception As Exception) As Boolean
            exception = Nothing
            Try
                SaveToFile(fileName)
                Return true
            Catch e As Exception
                exception = e
                Return false
            End Try
        End Function

        Public Overrides Sub SaveToFile(ByVal fileName As String)
            Dim streamWriter As IO.StreamWriter = Nothing
            Try
                Dim xmlString As String = Serialize
                Dim xmlFile As IO.FileInfo = New IO.FileInfo(fileName)
                streamWriter = xmlFile.CreateText
                streamWriter.WriteLine(xmlString)
                streamWriter.Close
            Finally
                If (Not (streamWriter) Is Nothing) Then
                    streamWriter.Dispose
                End If
            End Try
        End Sub

        Public Overloads Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleCharacteristicCollection, ByRef exception As Exception) As Boolean
            exception = Nothing
            obj = Nothing
            Try
                obj = LoadFromFile(fileName)
                Return true
            Catch ex As Exception
                exception = ex
                Return false
            End Try
        End Function

        Public Overloads Function LoadFromFile(ByVal fileName As String, ByRef obj As FirstArticleCharacteristicCollection) As Boolean
            Return Me.LoadFromFile(fileName, obj, Nothing)
        End Function

        Public Shared Overloads Function LoadFromFile(ByVal fileName As String) As FirstArticleCharacteristicCollection
            Dim file As IO.FileStream = Nothing
            Dim sr As IO.StreamReader = Nothing
            Try
                file = New IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read)
                sr = New IO.StreamReader(file)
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
    End Class
End Namespace
