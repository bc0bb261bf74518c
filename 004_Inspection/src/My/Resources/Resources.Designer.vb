Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Inspection.Resources", GetType(Resources).Assembly)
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
        '''  Looks up a localized string similar to Cancel changes and quits the template editor.
        '''</summary>
        Friend ReadOnly Property btnCancelTTip() As String
            Get
                Return ResourceManager.GetString("btnCancelTTip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Edits a template.  Only relative paths are allowed.
        '''</summary>
        Friend ReadOnly Property btnChangeTTip() As String
            Get
                Return ResourceManager.GetString("btnChangeTTip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Save the template and quits the template editor.
        '''</summary>
        Friend ReadOnly Property btnFinishedTTip() As String
            Get
                Return ResourceManager.GetString("btnFinishedTTip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Insert selected property to the selected location in the file.
        '''</summary>
        Friend ReadOnly Property btnInsertTTip() As String
            Get
                Return ResourceManager.GetString("btnInsertTTip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Close the template.
        '''</summary>
        Friend ReadOnly Property ckCloseTemplateTTip() As String
            Get
                Return ResourceManager.GetString("ckCloseTemplateTTip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to A template is opened do you want to close it?.
        '''</summary>
        Friend ReadOnly Property msgAskToCloseTemplate() As String
            Get
                Return ResourceManager.GetString("msgAskToCloseTemplate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Could not insert property to the document.
        '''</summary>
        Friend ReadOnly Property msgFailedToInsert() As String
            Get
                Return ResourceManager.GetString("msgFailedToInsert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Could not load the template.
        '''</summary>
        Friend ReadOnly Property msgFailedToLoadTemplate() As String
            Get
                Return ResourceManager.GetString("msgFailedToLoadTemplate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Could not open selected document.
        '''</summary>
        Friend ReadOnly Property msgFailedToOpenFile() As String
            Get
                Return ResourceManager.GetString("msgFailedToOpenFile", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The loaded template is read-only, changes will not be saved.
        '''Overwrite the read-only flag under file properties to save the changes..
        '''</summary>
        Friend ReadOnly Property msgReadOnlyTemplate() As String
            Get
                Return ResourceManager.GetString("msgReadOnlyTemplate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Saving the template. Please wait..
        '''</summary>
        Friend ReadOnly Property msgSaveTemplate() As String
            Get
                Return ResourceManager.GetString("msgSaveTemplate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select property to insert then press Insert..
        '''</summary>
        Friend ReadOnly Property msgSelectItemToInsert() As String
            Get
                Return ResourceManager.GetString("msgSelectItemToInsert", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select template to add or to change properties. To add properties select a template and press change..
        '''</summary>
        Friend ReadOnly Property msgSelectTemplate() As String
            Get
                Return ResourceManager.GetString("msgSelectTemplate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Adds the selected cellectristic variable.
        '''</summary>
        Friend ReadOnly Property optChararesteristicVariableTTip() As String
            Get
                Return ResourceManager.GetString("optChararesteristicVariableTTip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Adds the selected custom properties.
        '''</summary>
        Friend ReadOnly Property optCustomDrwPropTTip() As String
            Get
                Return ResourceManager.GetString("optCustomDrwPropTTip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Adds the selected custom properties.
        '''</summary>
        Friend ReadOnly Property optCustomModelPropTTip() As String
            Get
                Return ResourceManager.GetString("optCustomModelPropTTip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Insert Step2 label as a variable to the end of the variable table.
        '''</summary>
        Friend ReadOnly Property optInspectionVariableTTip() As String
            Get
                Return ResourceManager.GetString("optInspectionVariableTTip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Adds the selected parameter type, uses the viriable as parameter name.
        '''</summary>
        Friend ReadOnly Property optParameterGroupTTip() As String
            Get
                Return ResourceManager.GetString("optParameterGroupTTip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Adds the selected parameter type.
        '''</summary>
        Friend ReadOnly Property optParameterTTip() As String
            Get
                Return ResourceManager.GetString("optParameterTTip", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
