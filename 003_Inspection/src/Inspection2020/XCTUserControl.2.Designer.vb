Imports DevExpress.Utils
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraVerticalGrid.Rows

Namespace Inspection2020
Partial Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

    Private WithEvents TreeDockPanel As DockPanel
    Private WithEvents TreeDockPanel_Container As ControlContainer
    Private WithEvents PropertiesDockPanel As DockPanel
    Private WithEvents PropertiesDockPanel_Container As ControlContainer
    Private WithEvents memoEditComments As RepositoryItemMemoEdit
    Private WithEvents checkEditKey As RepositoryItemCheckEdit
    Private WithEvents checkEditReference As RepositoryItemCheckEdit
    Private WithEvents checkEditSelected As RepositoryItemCheckEdit
    Private WithEvents cboClassifications As RepositoryItemComboBox
    Private WithEvents cboAQL As RepositoryItemComboBox
    Private WithEvents cboMethods As RepositoryItemComboBox
    Private WithEvents AlertControl1 As DevExpress.XtraBars.Alerter.AlertControl
    Private WithEvents lblDrariVia As LabelControl
    Private WithEvents cboQty As RepositoryItemComboBox
    Private WithEvents textEditQty As RepositoryItemTextEdit
    Private WithEvents cboProcesses As RepositoryItemComboBox
    Private WithEvents memoEditValue As RepositoryItemMemoEdit
    Private WithEvents btnHelp As DevExpress.XtraEditors.SimpleButton
    Private WithEvents HelpImages As ImageCollection
    Friend WithEvents ExportThreeDPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents rowZone As EditorRow
    Friend WithEvents gridCtrlCharacteristics As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridViewCharacteristics As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gridColID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridColCharNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridColSheet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridColType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridColSpec As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rowBalloonNumber As EditorRow
	Friend WithEvents contextMenuGrouping As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents contextMenuItemGroup As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents contextMenuGroupItemWithSharedBalloon As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents contextMenuItemUngroup As System.Windows.Forms.ToolStripMenuItem

    Public Event StartNewProject As StartNewProjectEventHandler
    Public Event Extract As ExtractEventHandler
    Public Event BalloonDocument As BalloonDocumentEventHandler
    Public Event UpdateSelectedCharactersticsBalloon As UpdateSelectedCharactersticsBalloonEventHandler
    Public Event GetAutoBalloonFlag As GetAutoBalloonFlagEventHandler
    Public Event SetGlobalUpdateFlag As SetGlobalUpdateFlagEventHandler

End Class

End Namespace
