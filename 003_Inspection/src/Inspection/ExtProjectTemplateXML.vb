' Finds, caches and persists the list of project templates. The shared Instance property first
' scans the given folders for .swidot files through GetProjectTemplateInstance, and keeps that
' result when isValid finds at least one listed file on disk. Otherwise it falls back, folder by
' folder, to a saved ProjectTemplates.xml, then the application's Templates folder, then a
' ProjectTemplates.xml beside the application. The last thing found sits in the shared
' ProjectTemplateOptionInstance field and is returned. Serialize writes the object back as XML and
' Deserialize reads it again.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Xml
Imports System.Windows.Forms

Namespace Inspection
''' <summary>
''' class for the collection of project templates.  This class is serialized and deserialized instead of the collection
''' </summary>
''' <remarks></remarks>
<ComVisibleAttribute(False)>
Public Class ExtProjectTemplateXML
    ''' <summary>
    ''' Private, so XmlSerializer leaves it out; it is set by the parameterless constructor, which
    ''' deserialization also runs.
    ''' </summary>
    Private mLogger As ExtDebugLogger
    Private mProjectTemplateCollection As ExtProjectTemplateCollection
    ''' <summary>
    ''' Folders that supplied at least one template; AddPath keeps each folder only once.
    ''' </summary>
    Private mTemplatePaths As New List(Of String)
    ''' <summary>
    ''' Shared cache written by Instance and by the ProjectTemplateInstance setter; Instance returns
    ''' it when its fallback finds nothing newer.
    ''' </summary>
    Private Shared ProjectTemplateOptionInstance As ExtProjectTemplateXML = Nothing

    Public Sub New(ByVal val As ExtProjectTemplateCollection)
        Me.New()
        Me.ProjectTemplateCollection = val
    End Sub

    Public Sub New()
        mLogger = ExtDebugLogger.Instance
    End Sub

    Public Sub New(path As String)
        Me.New()
        mTemplatePaths.Add(path)
    End Sub

    ''' <summary>
    ''' List.Contains compares exactly and case-sensitively, so "C:\T" and "c:\t" are both kept.
    ''' </summary>
    Public Sub AddPath(path As String)
        If Not Me.mTemplatePaths.Contains(path) Then
            Me.mTemplatePaths.Add(path)
        End If
    End Sub

    Public Property ProjectTemplateCollection() As ExtProjectTemplateCollection
        Get
            Return mProjectTemplateCollection
        End Get
        Set(ByVal Value As ExtProjectTemplateCollection)
            mProjectTemplateCollection = Value
        End Set
    End Property

    Public Property TemplatePaths() As List(Of String)
        Get
            Return mTemplatePaths
        End Get
        Set(ByVal Value As List(Of String))
            mTemplatePaths = Value
        End Set
    End Property

    ''' <summary>
    ''' FileMode.Create truncates an existing ProjectTemplates.xml, and UTF8Encoding(True) writes a
    ''' byte-order mark. Errors are shown and then rethrown, and closing the writer in Finally also
    ''' closes its FileStream.
    ''' </summary>
    Public Sub Serialize()
        Dim FilePath As String = ""
        Dim writer As XmlTextWriter = Nothing
        Try
            FilePath = IO.Path.Combine(GetCommonAppDataFolder(), "ProjectTemplates.xml")

            writer = New XmlTextWriter(New FileStream(FilePath, FileMode.Create),
                                       New Text.UTF8Encoding(True))
            Dim xmlSer As New Xml.Serialization.XmlSerializer(GetType(ExtProjectTemplateXML))
            xmlSer.Serialize(writer, Me)
        Catch ex As Exception
            MsgBox("Error serializing to file: " + FilePath +
                " (" + ex.Message + ")" +
                vbNewLine + vbNewLine +
                ex.ToString, MsgBoxStyle.OkOnly + MsgBoxStyle.OkOnly, "Serialization Error")
            Throw ex
        Finally
            If writer IsNot Nothing Then
                writer.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' A missing file or invalid XML shows a critical message and returns Nothing, so callers must
    ''' check the result.
    ''' </summary>
    Public Shared Function Deserialize(ByVal FilePath As String) As ExtProjectTemplateXML
        Dim reader As XmlReader = Nothing
        Dim s As Xml.Serialization.XmlSerializer = Nothing
        Dim proj As ExtProjectTemplateXML = Nothing
        Try
            ' Instantiate the XmlSerializer object.
            s = New Xml.Serialization.XmlSerializer(GetType(ExtProjectTemplateXML))

            ' Create a reader for the XML file.
            reader = XmlReader.Create(FilePath)

            ' Load the object by using the Deserialize function.
            proj = CType(s.Deserialize(reader), ExtProjectTemplateXML)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "SOLIDWORKS Inspection")
        Finally
            ' If the reader is open, close it.
            If Not reader Is Nothing Then
                reader.Close()
                reader = Nothing
            End If

            ' If the XmlSerializer is open, set it to nothing.
            If Not s Is Nothing Then
                s = Nothing
            End If
        End Try

        Return proj
    End Function
    ''' <summary>
    ''' Follows the same pattern for an ExtApplicationOptions file, then runs UpdateExcelOutputPaths
    ''' on the loaded object; if loading fails that call is skipped and Nothing is returned.
    ''' </summary>
    Public Shared Function DeserializeStoredTemplate(ByVal FilePath As String) As ExtApplicationOptions
        Dim reader As XmlReader = Nothing
        Dim s As Xml.Serialization.XmlSerializer = Nothing
        Dim proj As ExtApplicationOptions = Nothing
        Try
            s = New Xml.Serialization.XmlSerializer(GetType(ExtApplicationOptions))
            reader = XmlReader.Create(FilePath)
            proj = CType(s.Deserialize(reader), ExtApplicationOptions)
            proj.UpdateExcelOutputPaths()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "SOLIDWORKS Inspection")
        Finally
            If Not reader Is Nothing Then
                reader.Close()
                reader = Nothing
            End If
            If Not s Is Nothing Then
                s = Nothing
            End If
        End Try

        Return proj
    End Function

    ''' <summary>
    ''' Saves through Serialize but catches the rethrown error and logs it, so callers never see a
    ''' failure.
    ''' </summary>
    Public Sub SetPreferences()
        Try
            Serialize()
        Catch ex As Exception
            mLogger.messageToLog(ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The getter always reruns Instance with ProjectTemplatePaths, so a value set here comes back
    ''' only when that lookup's fallback finds nothing newer.
    ''' </summary>
    Public shared Property ProjectTemplateInstance() As ExtProjectTemplateXML
        Get
            Return (Instance(ProjectTemplatePaths))
        End Get
        Set(ByVal Value As ExtProjectTemplateXML)
            ProjectTemplateOptionInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a fresh object, without touching the shared cache, from the *.swidot files directly
    ''' inside each existing folder; subfolders are not searched and missing folders are skipped.
    ''' The object is created on the first file found, so the result is Nothing when no folder holds
    ''' a template.
    ''' </summary>
    Public Shared Function GetProjectTemplateInstance(templatePaths() As String) As ExtProjectTemplateXML
        Dim projectTemplateInstance As ExtProjectTemplateXML = Nothing
        Try
            For Each requestedPath As String In templatePaths
                If IO.Directory.Exists(requestedPath) Then
                    Dim allSwitFiles As IEnumerable(Of String) = IO.Directory.EnumerateFiles(requestedPath, "*.swidot")
                    For Each templateFile As String In allSwitFiles
                        If projectTemplateInstance Is Nothing Then
                            projectTemplateInstance = New ExtProjectTemplateXML(requestedPath)
                        Else
                            projectTemplateInstance.AddPath(requestedPath)
                        End If
                        If projectTemplateInstance.ProjectTemplateCollection Is Nothing Then
                            projectTemplateInstance.ProjectTemplateCollection = New ExtProjectTemplateCollection
                        End If
                        Dim projTemplate As New ExtProjectTemplateOptions
                        projTemplate.Template = IO.Path.GetFileName(templateFile)
                        projTemplate.Path = templateFile
                        projTemplate.Active = False
                        ' Any file whose name contains "default" in any case becomes active, e.g.
                        ' "Default_Part.swidot"; several entries can be active at once.
                        If projTemplate.Template.ToLower().Contains("default") Then
                            projTemplate.Active = True
                        End If
                        projectTemplateInstance.ProjectTemplateCollection.Add(projTemplate)
                    Next
                End If
            Next

        Catch ex As Exception
            ' An error mid-scan is shown, and the entries gathered so far are still returned.
            MsgBox(ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "SOLIDWORKS Inspection")
        End Try
        Return projectTemplateInstance
    End Function

    ''' <summary>
    ''' Returns True as soon as one listed template file exists; an empty collection gives False.
    ''' </summary>
    Private Function isValid() As Boolean
        If mProjectTemplateCollection Is Nothing Or mProjectTemplateCollection.Count = 0 Then
            Return False
        Else
            For Each options As ExtProjectTemplateOptions In mProjectTemplateCollection
                If IO.File.Exists(options.Path) Then
                    Return True
                End If
            Next
        End If

        Return False
    End Function

    Public Shared ReadOnly Property Instance(pathsIn As String()) As ExtProjectTemplateXML
        Get
            Dim projectInstance As ExtProjectTemplateXML = GetProjectTemplateInstance(pathsIn)
            If projectInstance IsNot Nothing AndAlso projectInstance.isValid Then
                ProjectTemplateOptionInstance = projectInstance
                Return projectInstance
            Else
                ' Fallback, repeated for each folder: that folder's ProjectTemplates.xml comes
                ' first, then a scan of the application's Templates folder, then the
                ' ProjectTemplates.xml beside the application. Each success overwrites the cache,
                ' so the last folder that yields something decides the result.
                For Each configuredPath As String In pathsIn
                    Dim serializedProjectTemplate As String = Path.Combine(configuredPath, "ProjectTemplates.xml")
                    Dim installLocationProjectTemplate As String = Path.Combine(My.Application.Info.DirectoryPath, "ProjectTemplates.xml")
                    Dim localTemplateLocation As String = Path.Combine(My.Application.Info.DirectoryPath, "Templates")
                    If System.IO.File.Exists(serializedProjectTemplate) Then
                        Dim configuredXml As ExtProjectTemplateXML = Deserialize(serializedProjectTemplate)
                        If configuredXml IsNot Nothing Then
                            ProjectTemplateOptionInstance = configuredXml
                        End If
                    ElseIf IO.Directory.Exists(localTemplateLocation) Then
                        Dim deserializedTemplate As ExtProjectTemplateXML = GetProjectTemplateInstance(New String() {localTemplateLocation})
                        If deserializedTemplate IsNot Nothing AndAlso deserializedTemplate.isValid Then
                            ProjectTemplateOptionInstance = deserializedTemplate
                        ElseIf System.IO.File.Exists(installLocationProjectTemplate) Then
                            Dim installedXml As ExtProjectTemplateXML = Deserialize(installLocationProjectTemplate)
                            If installedXml IsNot Nothing Then
                                ProjectTemplateOptionInstance = installedXml
                            End If
                        End If
                    Else
                        ' Reached only when the folder has no ProjectTemplates.xml and the
                        ' application has no Templates folder; the loop then moves on to the next
                        ' folder.
                        MsgBox(String.Format(AppStrings.txtProjectTemplateXMLMissing, serializedProjectTemplate),
                               MsgBoxStyle.Exclamation, "SOLIDWORKS Inspection")
                    End If
                Next

                ' This may be an object from an earlier call, or Nothing if no lookup has ever
                ' succeeded.
                Return ProjectTemplateOptionInstance
            End If
        End Get
    End Property
End Class
End Namespace
