Namespace Inspection
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The host subscribes to these events. RaiseEvent does nothing when no handler is attached, so
    ''' the panel still runs without a host wired in.
    ''' </summary>
    Public Event StartNewProject As StartNewProjectEventHandler
    ''' <summary>
    ''' Handlers run synchronously on the raising thread in the order they were attached; an
    ''' exception from one skips the rest and reaches the code that raised the event.
    ''' </summary>
    Public Event Extract As ExtractEventHandler
    Public Event BalloonDocument As BalloonDocumentEventHandler
    ''' <summary>
    ''' Hosts bind by this exact name through Handles or AddHandler, so renaming it breaks them.
    ''' </summary>
    Public Event UpdateSelectedCharactersticsBalloon As UpdateSelectedCharactersticsBalloonEventHandler
    Public Event GetAutoBalloonFlag As GetAutoBalloonFlagEventHandler
    Public Event SetGlobalUpdateFlag As SetGlobalUpdateFlagEventHandler
    Public Event ShowHelp As ShowHelpEventHandler
    Public Event ExportToExcel As ExportToExcelEventHandler
    Public Event ExportToNetInspect As ExportToNetInspectEventHandler
    Public Event ExpandAllEvent As ExpandAllEventEventHandler
    Public Event CollapseAllEvent As CollapseAllEventEventHandler
    Public Event ExportToStandAlone As ExportToStandAloneEventHandler
    Public Event ExportToPDF As ExportToPDFEventHandler
    Public Event AddCharacteristic As AddCharacteristicEventHandler

    ''' <summary>
    ''' A handler must match the signature of this event's own delegate type.
    ''' </summary>
    Public Event ExportTo3DPDF As ExportTo3DPDFEventHandler
    Public Event ItemSelected As ItemSelectedEventHandler
    Public Event ItemDeleted As ItemDeletedEventHandler
    Public Event ItemAdded As ItemAddedEventHandler
    ''' <summary>
    ''' An attached handler keeps its target object reachable for as long as this control lives,
    ''' until RemoveHandler detaches it.
    ''' </summary>
    Public Event ItemUpdated As ItemUpdatedEventHandler

End Class
End Namespace
