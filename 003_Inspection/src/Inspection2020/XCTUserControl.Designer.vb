Namespace Inspection2020
Partial Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents GridViewMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents contextMenuItemSelectExtraction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextMenuItemKey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rowCharNumber As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowValue As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowUnits As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowPlusTol As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowMinusTol As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowUpperLimit As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowLowerLimit As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSubType As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowComment As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowKey As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowReference As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowClassification As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSheet As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowView As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowConfiguration As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents toolStripCharMgr As System.Windows.Forms.ToolStrip
    Friend WithEvents btnCreateNewProject As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExportToExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExpand As System.Windows.Forms.ToolStripButton
    Friend WithEvents TreeNodeImageList As System.Windows.Forms.ImageList
    Friend WithEvents btnBalloonDocument As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRedoExtract As System.Windows.Forms.ToolStripButton
    Friend WithEvents rowSelected As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents btnCollapse As System.Windows.Forms.ToolStripButton
    Friend WithEvents contextMenuItemAccept As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rowAQL As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowAccept As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowReject As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowMethod As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents rowSampleSize As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents contextMenuItemNoteSplit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextMenuItemSpecialSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents contextMenuItemMerge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripCharTree As System.Windows.Forms.ToolStrip
    Friend WithEvents rowQty As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents contextMenuItemQtySplit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextMenuItemQtyMerge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextMenuItemAcceptAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents rowProcess As DevExpress.XtraVerticalGrid.Rows.EditorRow
    Friend WithEvents exportToSA As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents contextMenuItemZoomToSelection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAddCharacteristic As System.Windows.Forms.ToolStripButton
    ' the property grid control we're going to use to show the properties of the current selection
    Private WithEvents mPropGrid As DevExpress.XtraVerticalGrid.PropertyGridControl
    Private WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Private WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
End Class
End Namespace
