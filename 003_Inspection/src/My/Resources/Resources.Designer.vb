Option Strict On
Option Explicit On

Imports System

' Part 003's own resources (blank placeholder images). The module sits in Inspection.My.Resources
' because the part's code, inside Namespace Inspection, reaches "My" through the referenced
' template editor's Inspection.My namespace.
Namespace Inspection.My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Inspection.TaskPane.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  The drop-down arrow drawn on a tab page header.
        '''</summary>
        Friend ReadOnly Property dropDown() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("dropDown", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  The one-pixel-wide strip tiled behind the title label.
        '''</summary>
        Friend ReadOnly Property pmpbg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pmpbg", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
