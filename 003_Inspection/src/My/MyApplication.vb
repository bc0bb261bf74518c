' Part 003's code sits in Namespace Inspection, where "My" names the referenced template editor's
' Inspection.My namespace; this module hands that code the part's own My.Application.
Namespace Inspection.My
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MyApplicationAccess
        Friend ReadOnly Property Application As Global.My.MyApplication
            Get
                Return Global.My.MyProject.Application
            End Get
        End Property
    End Module
End Namespace
