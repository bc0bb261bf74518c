Namespace Inspection.My
    ''' <summary>
    ''' Inside Namespace Inspection, "My" finds Inspection.My (this part's resources and the
    ''' referenced template editor's), so My.Application is handed on here from the project's own
    ''' global My.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MyApplicationModule
        Friend ReadOnly Property Application As Global.My.MyApplication
            Get
                Return Global.My.MyProject.Application
            End Get
        End Property
    End Module
End Namespace
