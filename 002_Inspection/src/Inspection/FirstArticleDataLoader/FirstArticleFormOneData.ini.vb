' XML data classes for a first-article form: a form type that extends a header type and holds a
' paginated collection of subassembly entries and three signatures, plus a program entity and a
' division entity. Every class carries its own copy of the same persistence helpers. Serialize
' runs an XmlSerializer into a memory stream and reads the result back as a string. SaveToFile
' writes that string to disk, and the shared LoadFromFile reads a whole file and passes the text
' to the shared Deserialize. The Boolean overloads wrap these throwing calls, catch any exception,
' return it through an out parameter and return False instead of throwing.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.CodeDom.Compiler
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Inspection.FirstArticleDataLoader

	''' <summary>
	''' Program entity that adds only a name to BaseEntity; the XmlType namespace is applied to its
	''' elements on both writing and reading, so input in any other namespace will not bind.
	''' </summary>
	<GeneratedCode("System.Xml", "4.7.2612.0"), _
	Serializable(), _
	XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"), _
	DesignerCategory("code"), _
	DebuggerStepThrough()> _
	Public Class ProgramType
		Inherits BaseEntity

		#Region "Properties"
		Private _Name As String
		Public Property Name() As String
			Get
				Return _Name
			End Get
			Set(ByVal value As String)
				_Name = value
			End Set
		End Property

		#End Region

		#Region "(De)serialize"
		''' <summary>
		''' A new local is declared on each access, so the Nothing check always passes and every
		''' call builds a fresh serializer for ProgramType from the factory.
		''' </summary>
		Private Shared ReadOnly Property Serializer As System.Xml.Serialization.XmlSerializer
			Get
				Dim serial As System.Xml.Serialization.XmlSerializer

				If serial Is Nothing Then
					serial = New System.Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(ProgramType))
				End If

				Return serial
			End Get
		End Property

		''' <summary>
		''' Overrides the base Serialize and returns this object as an XML string, built in memory
		''' and never touching disk.
		''' </summary>
		Public Overrides Function Serialize() As String

			Dim streamReader As System.IO.StreamReader = Nothing
			Dim memoryStream As System.IO.MemoryStream = Nothing

			Try
				memoryStream = New System.IO.MemoryStream()
				' Default writer settings are used: no indentation, with an XML declaration at the
				' top of the output.
				Dim settings As System.Xml.XmlWriterSettings = New System.Xml.XmlWriterSettings()
				Dim writer As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(memoryStream, settings)
				Serializer.Serialize(writer, Me)

				' After serialization the stream position sits at the end of the written bytes, so
				' without rewinding to zero ReadToEnd would return an empty string.
				memoryStream.Seek(0, IO.SeekOrigin.Begin)
				streamReader = New System.IO.StreamReader(memoryStream)
				Return streamReader.ReadToEnd()
			Finally
				' The reader and the memory stream are released in the Finally block, so they are
				' freed even when Serialize throws partway through.
				If streamReader IsNot Nothing Then
					streamReader.Dispose()
				End If
				If memoryStream IsNot Nothing Then
					memoryStream.Dispose()
				End If
			End Try

		End Function

		''' <summary>
		''' Non-throwing form: obj and exception are cleared first, so on failure the caller gets
		''' obj = Nothing, the caught exception and False, and on success obj is set and exception
		''' stays Nothing.
		''' </summary>
		Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As ProgramType, <Out()> ByRef exception As System.Exception) As Boolean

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

		''' <summary>
		''' Passes Nothing for the exception argument, so any parse error is caught and dropped, and
		''' only the False result shows that it failed.
		''' </summary>
		Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As ProgramType) As Boolean
			Return Deserialize(input, obj, Nothing)
		End Function

		''' <summary>
		''' Parses a complete XML string into a ProgramType; malformed XML or a root element that
		''' does not match the type makes the serializer throw, and the exception propagates to the
		''' caller.
		''' </summary>
		Public Shared Function Deserialize(ByVal input As String) As ProgramType

			Dim stringReader As System.IO.StringReader = Nothing

			Try
				stringReader = New StringReader(input)
				Return CType(Serializer.Deserialize(System.Xml.XmlReader.Create(stringReader)), ProgramType)
			Finally
				If stringReader IsNot Nothing Then
					stringReader.Dispose()
				End If
			End Try

		End Function

		''' <summary>
		''' Reads from the stream's current position and leaves it open, so the caller still owns
		''' the stream and must dispose it.
		''' </summary>
		Public Function Deserialize(ByVal s As Stream) As ProgramType
			Return CType(Serializer.Deserialize(s), ProgramType)
		End Function
		#End Region

		''' <summary>
		''' Reports failure through the out exception and a False result instead of throwing; the
		''' exception is Nothing after a successful write.
		''' </summary>
		Public Overrides Function SaveToFile(ByVal fileName As String, <Out()> ByRef exception As System.Exception) As Boolean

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
		''' Writes the serialized XML followed by a line break to fileName.
		''' </summary>
		Public Overrides Sub SaveToFile(ByVal fileName As System.String)

			Dim objWriter As System.IO.StreamWriter = Nothing

			Try
				' Serializing before the file is opened means a serialization error leaves any
				' existing file untouched.
				Dim xmlString As System.String = Serialize()
				Dim objFile As System.IO.FileInfo = New System.IO.FileInfo(fileName)
				' CreateText creates the file or truncates an existing one, so earlier content is
				' replaced and not appended to.
				objWriter = objFile.CreateText()
				objWriter.WriteLine(xmlString)
				' Close flushes the buffered text; the later Dispose in Finally is a second
				' release that does nothing once the writer is closed.
				objWriter.Close()
			Finally
				If objWriter IsNot Nothing Then
					objWriter.Dispose()
				End If
			End Try

		End Sub

		''' <summary>
		''' Same contract as the Deserialize wrapper: obj is Nothing and exception is set whenever
		''' reading or parsing fails.
		''' </summary>
		Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As ProgramType, <Out()> ByRef exception As System.Exception) As Boolean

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

		Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As ProgramType) As Boolean
			Return LoadFromFile(fileName, obj, Nothing)
		End Function

		''' <summary>
		''' Reads the whole file into memory and then parses it, so the file handle is released
		''' before deserialization starts.
		''' </summary>
		Public Shared Function LoadFromFile(ByVal fileName As String) As ProgramType

			Dim fileStream As System.IO.FileStream = Nothing
			Dim objReader As System.IO.StreamReader = Nothing

			Try
				' FileMode.Open with read access throws when the file does not exist; it never
				' creates one.
				fileStream = New System.IO.FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
				objReader = New System.IO.StreamReader(fileStream)
				Dim xmlString As System.String = objReader.ReadToEnd()
				objReader.Close()
				fileStream.Close()
				' The parse happens after both handles are closed, so a parse error does not keep
				' the file locked.
				Return Deserialize(xmlString)
			Finally
				If fileStream IsNot Nothing Then fileStream.Dispose()
				If objReader IsNot Nothing Then objReader.Dispose()
			End Try

		End Function

	End Class

	''' <summary>
	''' Division entity with a name and an address, serialized with the same namespace and helper
	''' methods as the program type.
	''' </summary>
	<GeneratedCode("System.Xml", "4.7.2612.0"), _
	Serializable(), _
	XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"), _
	DesignerCategory("code"), _
	DebuggerStepThrough()> _
	Public Class Division
		Inherits BaseEntity

		#Region "Properties"
		Private _Name As String
		Public Property Name() As String
			Get
				Return _Name
			End Get
			Set(ByVal value As String)
				_Name = value
			End Set
		End Property

		Private _Address As Address
		''' <summary>
		''' IsNullable makes a Nothing address serialize as an empty element marked xsi:nil instead
		''' of being left out, and such an element reads back as Nothing.
		''' </summary>
		<XmlElement(IsNullable:=True)> _
		Public Property Address() As Address
			Get
				Return _Address
			End Get
			Set(ByVal value As Address)
				_Address = value
			End Set
		End Property

		#End Region

		#Region "(De)serialize"
		''' <summary>
		''' Built again on every access, because the local always starts as Nothing, from a
		''' factory-created serializer for Division.
		''' </summary>
		Private Shared ReadOnly Property Serializer As System.Xml.Serialization.XmlSerializer
			Get
				Dim serial As System.Xml.Serialization.XmlSerializer

				If serial Is Nothing Then
					serial = New System.Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(Division))
				End If

				Return serial
			End Get
		End Property

		Public Overrides Function Serialize() As String

			Dim streamReader As System.IO.StreamReader = Nothing
			Dim memoryStream As System.IO.MemoryStream = Nothing

			Try
				memoryStream = New System.IO.MemoryStream()
				Dim settings As System.Xml.XmlWriterSettings = New System.Xml.XmlWriterSettings()
				Dim writer As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(memoryStream, settings)
				' The serializer writes through an XmlWriter over the memory stream; the bytes are
				' decoded back to text below.
				Serializer.Serialize(writer, Me)

				' Rewind so the reader starts at the first written byte; otherwise the result is
				' empty.
				memoryStream.Seek(0, IO.SeekOrigin.Begin)
				streamReader = New System.IO.StreamReader(memoryStream)
				Return streamReader.ReadToEnd()
			Finally
				If streamReader IsNot Nothing Then
					streamReader.Dispose()
				End If
				If memoryStream IsNot Nothing Then
					memoryStream.Dispose()
				End If
			End Try

		End Function

		''' <summary>
		''' On failure obj stays Nothing and the exception is handed back; the Boolean tells success
		''' apart without a try block at the call site.
		''' </summary>
		Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As Division, <Out()> ByRef exception As System.Exception) As Boolean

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

		Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As Division) As Boolean
			Return Deserialize(input, obj, Nothing)
		End Function

		''' <summary>
		''' A fresh StringReader wraps the input; it is disposed in Finally whether or not parsing
		''' succeeds.
		''' </summary>
		Public Shared Function Deserialize(ByVal input As String) As Division

			Dim stringReader As System.IO.StringReader = Nothing

			Try
				stringReader = New StringReader(input)
				Return CType(Serializer.Deserialize(System.Xml.XmlReader.Create(stringReader)), Division)
			Finally
				If stringReader IsNot Nothing Then
					stringReader.Dispose()
				End If
			End Try

		End Function

		''' <summary>
		''' Binds from the stream as-is, with no extra reader; disposing the stream is left to the
		''' caller.
		''' </summary>
		Public Function Deserialize(ByVal s As Stream) As Division
			Return CType(Serializer.Deserialize(s), Division)
		End Function
		#End Region

		''' <summary>
		''' Returns True only if the whole save finished; any I/O or serialization exception is
		''' caught and returned.
		''' </summary>
		Public Overrides Function SaveToFile(ByVal fileName As String, <Out()> ByRef exception As System.Exception) As Boolean

			exception = Nothing

			Try
				SaveToFile(fileName)
				Return True
			Catch ex As System.Exception
				exception = ex
				Return False
			End Try

		End Function

		Public Overrides Sub SaveToFile(ByVal fileName As System.String)

			Dim objWriter As System.IO.StreamWriter = Nothing

			Try
				' Building the XML first means a failure here throws before any file is created or
				' truncated.
				Dim xmlString As System.String = Serialize()
				Dim objFile As System.IO.FileInfo = New System.IO.FileInfo(fileName)
				' Overwrites an existing file of the same name.
				objWriter = objFile.CreateText()
				objWriter.WriteLine(xmlString)
				objWriter.Close()
			Finally
				If objWriter IsNot Nothing Then
					objWriter.Dispose()
				End If
			End Try

		End Sub

		''' <summary>
		''' Wraps the shared loader so that a missing file, an unreadable file or bad XML all give
		''' False with obj = Nothing.
		''' </summary>
		Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As Division, <Out()> ByRef exception As System.Exception) As Boolean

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

		Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As Division) As Boolean
			Return LoadFromFile(fileName, obj, Nothing)
		End Function

		''' <summary>
		''' Loads a Division by reading the entire file as text and parsing it with the string-based
		''' Deserialize.
		''' </summary>
		Public Shared Function LoadFromFile(ByVal fileName As String) As Division

			Dim fileStream As System.IO.FileStream = Nothing
			Dim objReader As System.IO.StreamReader = Nothing

			Try
				' Opening read-only with FileMode.Open makes a missing path throw instead of
				' creating an empty file.
				fileStream = New System.IO.FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
				objReader = New System.IO.StreamReader(fileStream)
				Dim xmlString As System.String = objReader.ReadToEnd()
				objReader.Close()
				fileStream.Close()
				Return Deserialize(xmlString)
			Finally
				If fileStream IsNot Nothing Then fileStream.Dispose()
				If objReader IsNot Nothing Then objReader.Dispose()
			End Try

		End Function

	End Class

	''' <summary>
	''' Top-level form document that extends the header type. XmlRoot fixes the document element's
	''' namespace, and IsNullable False means a Nothing root is not written as a nil element.
	''' </summary>
	<GeneratedCode("System.Xml", "4.7.2612.0"), _
	Serializable(), _
	XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"), _
	XmlRoot([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public", IsNullable:=False), _
	DesignerCategory("code"), _
	DebuggerStepThrough()> _
	Public Class FirstArticleFormOneType
		Inherits FirstArticleHeaderType


		#Region "Properties"
		Private _Subassemblies As FirstArticleSubassemblyCollection
		''' <summary>
		''' Nothing here serializes as a nil Subassemblies element; when present, the collection
		''' carries its own paging data and items.
		''' </summary>
		<XmlElement(IsNullable:=True)> _
		Public Property Subassemblies() As FirstArticleSubassemblyCollection
			Get
				Return _Subassemblies
			End Get
			Set(ByVal value As FirstArticleSubassemblyCollection)
				_Subassemblies = value
			End Set
		End Property

		''' <summary>
		''' Each of the three signatures is nullable, so an unsigned slot is written as an explicit
		''' nil element and reads back as Nothing.
		''' </summary>
		Private _Signature As FirstArticleSignatureType
		<XmlElement(IsNullable:=True)> _
		Public Property Signature() As FirstArticleSignatureType
			Get
				Return _Signature
			End Get
			Set(ByVal value As FirstArticleSignatureType)
				_Signature = value
			End Set
		End Property

		''' <summary>
		''' Kept separate from the main signature and the approval signature; all three share one
		''' type but occupy distinct elements.
		''' </summary>
		Private _ReviewedBySignature As FirstArticleSignatureType
		<XmlElement(IsNullable:=True)> _
		Public Property ReviewedBySignature() As FirstArticleSignatureType
			Get
				Return _ReviewedBySignature
			End Get
			Set(ByVal value As FirstArticleSignatureType)
				_ReviewedBySignature = value
			End Set
		End Property

		Private _ApprovedBySignature As FirstArticleSignatureType
		<XmlElement(IsNullable:=True)> _
		Public Property ApprovedBySignature() As FirstArticleSignatureType
			Get
				Return _ApprovedBySignature
			End Get
			Set(ByVal value As FirstArticleSignatureType)
				_ApprovedBySignature = value
			End Set
		End Property

		#End Region

		#Region "(De)serialize"
		''' <summary>
		''' Each access creates a new serializer for FirstArticleFormOneType, since the local is
		''' never kept between calls.
		''' </summary>
		Private Shared ReadOnly Property Serializer As System.Xml.Serialization.XmlSerializer
			Get
				Dim serial As System.Xml.Serialization.XmlSerializer

				If serial Is Nothing Then
					serial = New System.Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(FirstArticleFormOneType))
				End If

				Return serial
			End Get
		End Property

		''' <summary>
		''' Serializes the whole form graph, including inherited header fields, the subassembly
		''' collection and the signatures, into one XML string.
		''' </summary>
		Public Overrides Function Serialize() As String

			Dim streamReader As System.IO.StreamReader = Nothing
			Dim memoryStream As System.IO.MemoryStream = Nothing

			Try
				memoryStream = New System.IO.MemoryStream()
				Dim settings As System.Xml.XmlWriterSettings = New System.Xml.XmlWriterSettings()
				Dim writer As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(memoryStream, settings)
				Serializer.Serialize(writer, Me)

				' Rewinding is required before reading; the writer leaves the position at the end.
				memoryStream.Seek(0, IO.SeekOrigin.Begin)
				streamReader = New System.IO.StreamReader(memoryStream)
				Return streamReader.ReadToEnd()
			Finally
				If streamReader IsNot Nothing Then
					streamReader.Dispose()
				End If
				If memoryStream IsNot Nothing Then
					memoryStream.Dispose()
				End If
			End Try

		End Function

		''' <summary>
		''' Catch-all wrapper: any exception from parsing lands in the out parameter, and obj
		''' remains Nothing in that case.
		''' </summary>
		Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As FirstArticleFormOneType, <Out()> ByRef exception As System.Exception) As Boolean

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

		Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As FirstArticleFormOneType) As Boolean
			Return Deserialize(input, obj, Nothing)
		End Function

		''' <summary>
		''' The XmlReader created here over the StringReader is not disposed separately; releasing
		''' the StringReader in Finally frees the underlying text reader.
		''' </summary>
		Public Shared Function Deserialize(ByVal input As String) As FirstArticleFormOneType

			Dim stringReader As System.IO.StringReader = Nothing

			Try
				stringReader = New StringReader(input)
				Return CType(Serializer.Deserialize(System.Xml.XmlReader.Create(stringReader)), FirstArticleFormOneType)
			Finally
				If stringReader IsNot Nothing Then
					stringReader.Dispose()
				End If
			End Try

		End Function

		''' <summary>
		''' Reads from wherever the stream is positioned; a stream already read to its end makes the
		''' serializer throw.
		''' </summary>
		Public Function Deserialize(ByVal s As Stream) As FirstArticleFormOneType
			Return CType(Serializer.Deserialize(s), FirstArticleFormOneType)
		End Function
		#End Region

		''' <summary>
		''' Delegates to the Sub overload; True means the file was fully written and closed.
		''' </summary>
		Public Overrides Function SaveToFile(ByVal fileName As String, <Out()> ByRef exception As System.Exception) As Boolean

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
		''' The file receives exactly the Serialize output plus one trailing line break.
		''' </summary>
		Public Overrides Sub SaveToFile(ByVal fileName As System.String)

			Dim objWriter As System.IO.StreamWriter = Nothing

			Try
				Dim xmlString As System.String = Serialize()
				Dim objFile As System.IO.FileInfo = New System.IO.FileInfo(fileName)
				objWriter = objFile.CreateText()
				objWriter.WriteLine(xmlString)
				objWriter.Close()
			Finally
				If objWriter IsNot Nothing Then
					objWriter.Dispose()
				End If
			End Try

		End Sub

		''' <summary>
		''' Returns False with the caught exception when the file cannot be opened or its contents
		''' are not a valid form document.
		''' </summary>
		Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As FirstArticleFormOneType, <Out()> ByRef exception As System.Exception) As Boolean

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

		Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As FirstArticleFormOneType) As Boolean
			Return LoadFromFile(fileName, obj, Nothing)
		End Function

		''' <summary>
		''' Reads the file through a read-only FileStream into a string, then reuses the string
		''' Deserialize so both paths parse identically.
		''' </summary>
		Public Shared Function LoadFromFile(ByVal fileName As String) As FirstArticleFormOneType

			Dim fileStream As System.IO.FileStream = Nothing
			Dim objReader As System.IO.StreamReader = Nothing

			Try
				fileStream = New System.IO.FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
				objReader = New System.IO.StreamReader(fileStream)
				Dim xmlString As System.String = objReader.ReadToEnd()
				objReader.Close()
				fileStream.Close()
				Return Deserialize(xmlString)
			Finally
				' Disposing the stream and then the reader is harmless here, because both were
				' already closed on the success path.
				If fileStream IsNot Nothing Then fileStream.Dispose()
				If objReader IsNot Nothing Then objReader.Dispose()
			End Try

		End Function

	End Class

	''' <summary>
	''' Paginated list of subassembly entries, inheriting paging data from PaginatedType and adding
	''' only the item list.
	''' </summary>
	<GeneratedCode("System.Xml", "4.7.2612.0"), _
	Serializable(), _
	XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"), _
	DesignerCategory("code"), _
	DebuggerStepThrough()> _
	Public Class FirstArticleSubassemblyCollection
		Inherits PaginatedType

		#Region "Properties"
		''' <summary>
		''' Starts as an empty list, so a new collection serializes with an empty Items element and
		''' callers can add items without creating the list first; a setter call can still replace
		''' it with Nothing.
		''' </summary>
		Private _Items As List(Of FirstArticleSubassemblyType) = New List(Of FirstArticleSubassemblyType)
		Public Property Items() As List(Of FirstArticleSubassemblyType)
			Get
				Return _Items
			End Get
			Set(ByVal value As List(Of FirstArticleSubassemblyType))
				_Items = value
			End Set
		End Property

		#End Region

		#Region "(De)serialize"
		''' <summary>
		''' Recreated on every call for FirstArticleSubassemblyCollection, since the local does not
		''' survive between accesses.
		''' </summary>
		Private Shared ReadOnly Property Serializer As System.Xml.Serialization.XmlSerializer
			Get
				Dim serial As System.Xml.Serialization.XmlSerializer

				If serial Is Nothing Then
					serial = New System.Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(FirstArticleSubassemblyCollection))
				End If

				Return serial
			End Get
		End Property

		''' <summary>
		''' Serializes the paging data and every item in Items, in list order, into a single XML
		''' string.
		''' </summary>
		Public Overrides Function Serialize() As String

			Dim streamReader As System.IO.StreamReader = Nothing
			Dim memoryStream As System.IO.MemoryStream = Nothing

			Try
				memoryStream = New System.IO.MemoryStream()
				Dim settings As System.Xml.XmlWriterSettings = New System.Xml.XmlWriterSettings()
				Dim writer As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(memoryStream, settings)
				Serializer.Serialize(writer, Me)

				' Needed so ReadToEnd starts at the beginning of the written output.
				memoryStream.Seek(0, IO.SeekOrigin.Begin)
				streamReader = New System.IO.StreamReader(memoryStream)
				Return streamReader.ReadToEnd()
			Finally
				If streamReader IsNot Nothing Then
					streamReader.Dispose()
				End If
				If memoryStream IsNot Nothing Then
					memoryStream.Dispose()
				End If
			End Try

		End Function

		''' <summary>
		''' On any failure obj is Nothing and exception holds the cause; on success exception is
		''' Nothing.
		''' </summary>
		Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As FirstArticleSubassemblyCollection, <Out()> ByRef exception As System.Exception) As Boolean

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

		Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As FirstArticleSubassemblyCollection) As Boolean
			Return Deserialize(input, obj, Nothing)
		End Function

		''' <summary>
		''' Parses a standalone collection document; the items are rebuilt in the order their
		''' elements appear.
		''' </summary>
		Public Shared Function Deserialize(ByVal input As String) As FirstArticleSubassemblyCollection

			Dim stringReader As System.IO.StringReader = Nothing

			Try
				stringReader = New StringReader(input)
				Return CType(Serializer.Deserialize(System.Xml.XmlReader.Create(stringReader)), FirstArticleSubassemblyCollection)
			Finally
				If stringReader IsNot Nothing Then
					stringReader.Dispose()
				End If
			End Try

		End Function

		''' <summary>
		''' Caller keeps ownership of the stream; it is neither rewound nor closed here.
		''' </summary>
		Public Function Deserialize(ByVal s As Stream) As FirstArticleSubassemblyCollection
			Return CType(Serializer.Deserialize(s), FirstArticleSubassemblyCollection)
		End Function
		#End Region

		Public Overrides Function SaveToFile(ByVal fileName As String, <Out()> ByRef exception As System.Exception) As Boolean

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
		''' Saves the collection on its own, overwriting any file already at that path.
		''' </summary>
		Public Overrides Sub SaveToFile(ByVal fileName As System.String)

			Dim objWriter As System.IO.StreamWriter = Nothing

			Try
				Dim xmlString As System.String = Serialize()
				Dim objFile As System.IO.FileInfo = New System.IO.FileInfo(fileName)
				objWriter = objFile.CreateText()
				objWriter.WriteLine(xmlString)
				objWriter.Close()
			Finally
				If objWriter IsNot Nothing Then
					objWriter.Dispose()
				End If
			End Try

		End Sub

		''' <summary>
		''' Converts any load or parse exception into a False result with obj = Nothing.
		''' </summary>
		Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As FirstArticleSubassemblyCollection, <Out()> ByRef exception As System.Exception) As Boolean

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

		Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As FirstArticleSubassemblyCollection) As Boolean
			Return LoadFromFile(fileName, obj, Nothing)
		End Function

		''' <summary>
		''' Whole-file read followed by a string parse; large files are held entirely in memory as
		''' text first.
		''' </summary>
		Public Shared Function LoadFromFile(ByVal fileName As String) As FirstArticleSubassemblyCollection

			Dim fileStream As System.IO.FileStream = Nothing
			Dim objReader As System.IO.StreamReader = Nothing

			Try
				fileStream = New System.IO.FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
				objReader = New System.IO.StreamReader(fileStream)
				Dim xmlString As System.String = objReader.ReadToEnd()
				objReader.Close()
				fileStream.Close()
				Return Deserialize(xmlString)
			Finally
				If fileStream IsNot Nothing Then fileStream.Dispose()
				If objReader IsNot Nothing Then objReader.Dispose()
			End Try

		End Function

	End Class

	''' <summary>
	''' One subassembly line of the form: part number, part name, serial number, supplier and
	''' first-article number.
	''' </summary>
	<GeneratedCode("System.Xml", "4.7.2612.0"), _
	Serializable(), _
	XmlType([Namespace]:="http://schemas.net-inspect.com/2014/05/01/public"), _
	DesignerCategory("code"), _
	DebuggerStepThrough()> _
	Public Class FirstArticleSubassemblyType
		Inherits BaseEntity

		#Region "Properties"
		''' <summary>
		''' Has no IsNullable attribute, so a Nothing part number is left out of the XML entirely,
		''' unlike the four fields below, which are written as nil elements.
		''' </summary>
		Private _PartNumber As String
		Public Property PartNumber() As String
			Get
				Return _PartNumber
			End Get
			Set(ByVal value As String)
				_PartNumber = value
			End Set
		End Property

		Private _PartName As String
		''' <summary>
		''' Nullable element: Nothing is written as xsi:nil and reads back as Nothing, while an
		''' empty string round-trips as an empty element.
		''' </summary>
		<XmlElement(IsNullable:=True)> _
		Public Property PartName() As String
			Get
				Return _PartName
			End Get
			Set(ByVal value As String)
				_PartName = value
			End Set
		End Property

		Private _SerialNumber As String
		<XmlElement(IsNullable:=True)> _
		Public Property SerialNumber() As String
			Get
				Return _SerialNumber
			End Get
			Set(ByVal value As String)
				_SerialNumber = value
			End Set
		End Property

		Private _SupplierName As String
		<XmlElement(IsNullable:=True)> _
		Public Property SupplierName() As String
			Get
				Return _SupplierName
			End Get
			Set(ByVal value As String)
				_SupplierName = value
			End Set
		End Property

		Private _FirstArticleNumber As String
		<XmlElement(IsNullable:=True)> _
		Public Property FirstArticleNumber() As String
			Get
				Return _FirstArticleNumber
			End Get
			Set(ByVal value As String)
				_FirstArticleNumber = value
			End Set
		End Property

		#End Region

		#Region "(De)serialize"
		''' <summary>
		''' A new serializer for FirstArticleSubassemblyType is created on each access, because the
		''' local is always Nothing at the check.
		''' </summary>
		Private Shared ReadOnly Property Serializer As System.Xml.Serialization.XmlSerializer
			Get
				Dim serial As System.Xml.Serialization.XmlSerializer

				If serial Is Nothing Then
					serial = New System.Xml.Serialization.XmlSerializerFactory().CreateSerializer(GetType(FirstArticleSubassemblyType))
				End If

				Return serial
			End Get
		End Property

		''' <summary>
		''' Serializes a single subassembly entry as a standalone XML document string.
		''' </summary>
		Public Overrides Function Serialize() As String

			Dim streamReader As System.IO.StreamReader = Nothing
			Dim memoryStream As System.IO.MemoryStream = Nothing

			Try
				memoryStream = New System.IO.MemoryStream()
				Dim settings As System.Xml.XmlWriterSettings = New System.Xml.XmlWriterSettings()
				Dim writer As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(memoryStream, settings)
				Serializer.Serialize(writer, Me)

				' Rewind before decoding; the reader otherwise starts at the end and returns
				' nothing.
				memoryStream.Seek(0, IO.SeekOrigin.Begin)
				streamReader = New System.IO.StreamReader(memoryStream)
				Return streamReader.ReadToEnd()
			Finally
				If streamReader IsNot Nothing Then
					streamReader.Dispose()
				End If
				If memoryStream IsNot Nothing Then
					memoryStream.Dispose()
				End If
			End Try

		End Function

		''' <summary>
		''' obj and exception are reset before the attempt, so the caller never sees stale values
		''' from an earlier call.
		''' </summary>
		Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As FirstArticleSubassemblyType, <Out()> ByRef exception As System.Exception) As Boolean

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

		Public Function Deserialize(ByVal input As String, <Out()> ByRef obj As FirstArticleSubassemblyType) As Boolean
			Return Deserialize(input, obj, Nothing)
		End Function

		''' <summary>
		''' Throws on malformed XML or a mismatched root; the try-pattern overloads above turn that
		''' into a False result.
		''' </summary>
		Public Shared Function Deserialize(ByVal input As String) As FirstArticleSubassemblyType

			Dim stringReader As System.IO.StringReader = Nothing

			Try
				stringReader = New StringReader(input)
				Return CType(Serializer.Deserialize(System.Xml.XmlReader.Create(stringReader)), FirstArticleSubassemblyType)
			Finally
				If stringReader IsNot Nothing Then
					stringReader.Dispose()
				End If
			End Try

		End Function

		''' <summary>
		''' Parses directly from the given stream without taking ownership of it.
		''' </summary>
		Public Function Deserialize(ByVal s As Stream) As FirstArticleSubassemblyType
			Return CType(Serializer.Deserialize(s), FirstArticleSubassemblyType)
		End Function
		#End Region

		''' <summary>
		''' Returns the caught exception instead of throwing; success leaves exception Nothing.
		''' </summary>
		Public Overrides Function SaveToFile(ByVal fileName As String, <Out()> ByRef exception As System.Exception) As Boolean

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
		''' Creates or truncates the target file and writes the XML followed by a newline.
		''' </summary>
		Public Overrides Sub SaveToFile(ByVal fileName As System.String)

			Dim objWriter As System.IO.StreamWriter = Nothing

			Try
				Dim xmlString As System.String = Serialize()
				Dim objFile As System.IO.FileInfo = New System.IO.FileInfo(fileName)
				objWriter = objFile.CreateText()
				objWriter.WriteLine(xmlString)
				objWriter.Close()
			Finally
				If objWriter IsNot Nothing Then
					objWriter.Dispose()
				End If
			End Try

		End Sub

		''' <summary>
		''' Gives False with obj = Nothing when the file is missing, unreadable or not a valid
		''' subassembly document.
		''' </summary>
		Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As FirstArticleSubassemblyType, <Out()> ByRef exception As System.Exception) As Boolean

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

		Public Function LoadFromFile(ByVal fileName As String, <Out()> ByRef obj As FirstArticleSubassemblyType) As Boolean
			Return LoadFromFile(fileName, obj, Nothing)
		End Function

		''' <summary>
		''' Opens the file read-only, reads it to the end, closes it and then parses the text, so
		''' the file is not held open during parsing.
		''' </summary>
		Public Shared Function LoadFromFile(ByVal fileName As String) As FirstArticleSubassemblyType

			Dim fileStream As System.IO.FileStream = Nothing
			Dim objReader As System.IO.StreamReader = Nothing

			Try
				fileStream = New System.IO.FileStream(fileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
				objReader = New System.IO.StreamReader(fileStream)
				Dim xmlString As System.String = objReader.ReadToEnd()
				objReader.Close()
				fileStream.Close()
				Return Deserialize(xmlString)
			Finally
				If fileStream IsNot Nothing Then fileStream.Dispose()
				If objReader IsNot Nothing Then objReader.Dispose()
			End Try

		End Function

	End Class

End Namespace
