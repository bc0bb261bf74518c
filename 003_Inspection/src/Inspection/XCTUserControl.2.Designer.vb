Namespace Inspection
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

    Private WithEvents mPropGrid As DevExpress.XtraVerticalGrid.PropertyGridControl
    Private WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Private WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Private WithEvents TreeDockPanel As DevExpress.XtraBars.Docking.DockPanel
    Private WithEvents TreeDockPanel_Container As DevExpress.XtraBars.Docking.ControlContainer
    Private WithEvents PropertiesDockPanel As DevExpress.XtraBars.Docking.DockPanel
    Private WithEvents PropertiesDockPanel_Container As DevExpress.XtraBars.Docking.ControlContainer
    Private WithEvents memoEditComments As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Private WithEvents checkEditKey As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents checkEditReference As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents checkEditSelected As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private WithEvents cboClassifications As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private WithEvents cboAQL As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private WithEvents cboMethods As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private WithEvents AlertControl1 As DevExpress.XtraBars.Alerter.AlertControl
    Private WithEvents lblDrariVia As DevExpress.XtraEditors.LabelControl
    Private WithEvents cboQty As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private WithEvents textEditQty As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private WithEvents cboProcesses As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Private WithEvents memoEditValue As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Private WithEvents btnHelp As DevExpress.XtraEditors.SimpleButton
    Private WithEvents HelpImages As DevExpress.Utils.ImageCollection
    Friend WithEvents ExportThreeDPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents rowZone As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents gridCtrlCharacteristics As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridColID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridColCharNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridColSheet As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridColView As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridColType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gridColSpec As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rowBalloonNumber As DevExpress.XtraVerticalGrid.Rows.EditorRow

    'Right click menus for the GridView
    Friend WithEvents contextMenuGrouping As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextMenuItemGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextMenuGroupItemWithSharedBalloon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextMenuItemUngroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TreeView1 As Inspection.ExtBufferedTreeView
    Friend WithEvents treeGridCtrlCharacteristics As DevExpress.XtraGrid.GridControl
End Class
End Namespace
