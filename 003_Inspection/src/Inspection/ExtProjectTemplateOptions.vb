' Holds one project template entry: a display name, a file path and an active flag, exposed as
' read/write properties so XmlSerializer can store it inside ExtProjectTemplateXML's collection.
' ExtProjectTemplateXML.GetProjectTemplateInstance fills these entries from template files found
' on disk. It puts the bare file name in Template and the full path in Path. DeserializeObject and
' SerializeObject round-trip a single entry through an XML string, and they report any failure in
' a message box instead of throwing.
Imports System.Runtime.InteropServices
Imports System.IO

Namespace Inspection
''' <summary>
''' class for the individual options in the project template collection
''' </summary>
''' <remarks></remarks>
<ComVisibleAttribute(False)>
Public Class ExtProjectTemplateOptions
    Private mActiveProjectTemplate As Boolean
    Private mProjectTemplateName As String
    Private mProjectTemplatePath As String

    ''' <summary>
    ''' A public parameterless constructor is required by XmlSerializer, which creates entries this
    ''' way while reading.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Property Template() As String
        Get
            Return mProjectTemplateName
        End Get
        Set(ByVal Value As String)
            mProjectTemplateName = Value
        End Set
    End Property

    Public Property Path() As String
        Get
            Return mProjectTemplatePath
        End Get
        Set(ByVal Value As String)
            mProjectTemplatePath = Value
        End Set
    End Property

    Public Property Active() As Boolean
        Get
            Return mActiveProjectTemplate
        End Get
        Set(ByVal Value As Boolean)
            mActiveProjectTemplate = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a new instance from the XML text and leaves Me untouched; on malformed input the
    ''' error is shown and Nothing is returned.
    ''' </summary>
    Public Function DeserializeObject(ByVal strVendor As String) As ExtProjectTemplateOptions
        Dim vendor As ExtProjectTemplateOptions = Nothing
        Try
            Dim xmlSer As New Xml.Serialization.XmlSerializer(GetType(ExtProjectTemplateOptions))

            Dim sr As New StringReader(strVendor)
            vendor = CType(xmlSer.Deserialize(sr), ExtProjectTemplateOptions)
            sr.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        Return vendor
    End Function

    ''' <summary>
    ''' On failure strVendor keeps its incoming value, because it is assigned only after Serialize
    ''' succeeds, and False is returned.
    ''' </summary>
    Public Function SerializeObject(ByRef strVendor As String) As Boolean
        Try
            Dim xmlSer As New Xml.Serialization.XmlSerializer(GetType(ExtProjectTemplateOptions))

            Dim sw As New StringWriter()

            xmlSer.Serialize(sw, Me)

            strVendor = ""
            strVendor = sw.ToString
            sw.Close()
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return False
        End Try
    End Function

    Public Sub Resuscitate()
        Try
            Dim templatePath As String = My.Application.Info.DirectoryPath


            mProjectTemplateName = Template
            mProjectTemplatePath = Path
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
End Namespace
