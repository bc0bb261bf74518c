Namespace Inspection
Partial Class ExtNoteExplosionForm
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents imgListExplodeNoteButtonIcons As System.Windows.Forms.ImageList
    Friend WithEvents ExplodedNoteBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents memoMainNote As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NoteNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NoteText As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents btnDeleteRow As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMoveRowDown As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMoveRowUp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCombineRows As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colNoteNumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNoteText As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents layoutCtrlNoteExplode As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents btnOk As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tblExplodeNote As TableLayoutPanel
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents btnCopy As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCreateNote As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAutoExplode As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents contextMenuCADSymbols As ContextMenuStrip
    Private WithEvents toolStripMenuCut As ToolStripMenuItem
    Private WithEvents toolStripMenuItemCopy As ToolStripMenuItem
    Private WithEvents toolStripMenuItemPaste As ToolStripMenuItem
    Private WithEvents toolStripMenuPasteP22 As ToolStripMenuItem
    Private WithEvents ToolStripSeparator3 As ToolStripSeparator
    Private WithEvents toolStripMenuItemInsertSymbolsHeader As ToolStripMenuItem
    Private WithEvents toolStripInsertCADSymbolsSeparator As ToolStripSeparator
    Private WithEvents toolStripMenuItemFormSymbols As ToolStripMenuItem
    Private WithEvents toolStripMenuItemStraightness As ToolStripMenuItem
    Private WithEvents toolStripMenuItemFlatness As ToolStripMenuItem
    Private WithEvents toolStripMenuItemCircularity As ToolStripMenuItem
    Private WithEvents toolStripMenuItemCylindricity As ToolStripMenuItem
    Private WithEvents toolStripMenuItemGeneralSymbols As ToolStripMenuItem
    Private WithEvents toolStripMenuItemDiameter As ToolStripMenuItem
    Private WithEvents toolStripMenuItemPlusMinus As ToolStripMenuItem
    Private WithEvents toolStripMenuItemDegree As ToolStripMenuItem
    Private WithEvents toolStripMenuItemAllAround As ToolStripMenuItem
    Private WithEvents toolStripMenuItemHoleSymbols As ToolStripMenuItem
    Private WithEvents toolStripMenuItemCounterbore As ToolStripMenuItem
    Private WithEvents toolStripMenuItemCountersink As ToolStripMenuItem
End Class
End Namespace
