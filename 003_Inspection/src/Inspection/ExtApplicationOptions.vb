Imports System.Runtime.InteropServices
Imports System.IO

Namespace Inspection
''' <summary>
''' Stored application options, read back by ExtProjectTemplateXML.DeserializeStoredTemplate.
''' </summary>
<ComVisibleAttribute(False)>
Public Class ExtApplicationOptions
    Private mOutputTemplates As New ExtOutputTemplateCollection

    Public Property OutputTemplates() As ExtOutputTemplateCollection
        Get
            Return mOutputTemplates
        End Get
        Set(ByVal Value As ExtOutputTemplateCollection)
            mOutputTemplates = Value
        End Set
    End Property

    ''' <summary>
    ''' An Excel output template whose file is no longer where it was stored is pointed at the file
    ''' of the same name beside the program, when there is one.
    ''' </summary>
    Public Sub UpdateExcelOutputPaths()
        If mOutputTemplates Is Nothing Then Return
        For Each template As ExtOutputTemplate In mOutputTemplates
            If String.IsNullOrEmpty(template.TemplatePath) OrElse File.Exists(template.TemplatePath) Then Continue For
            Dim besideProgram As String = Path.Combine(My.Application.Info.DirectoryPath, Path.GetFileName(template.TemplatePath))
            If File.Exists(besideProgram) Then
                template.TemplatePath = besideProgram
            End If
        Next
    End Sub
End Class
End Namespace
