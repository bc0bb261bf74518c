Namespace Inspection
Partial Class ExtNoteExplosionForm
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents toolStripMenuItemDepth As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemLocationSymbols As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemPosition As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemConcentricity As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemSymmetry As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemOrientationSymbols As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemAngularity As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemPerpendicularity As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemParallelism As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemProfileSymbols As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemLineProfile As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemSurfaceProfile As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemRunoutSymbols As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemLineRunout As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItemTotalRunout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnDeleteAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents subNoteMemoEdit As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents RepositoryItemMemoExEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Friend WithEvents contextMenuCADSymbols2 As System.Windows.Forms.ContextMenu
    Friend WithEvents menuItemCut As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPaste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPasteP22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSeparator1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFormSymbols As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemGeneralSymbols As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHoleSymbols As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemLocationSymbols As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemOrientationSymbols As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemProfileSymbols As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemRunoutSymbols As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemStraightness As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCircularity As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCylindricity As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFlatness As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAllAround As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDegree As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDiameter As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemPlusMinus As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCounterbore As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCountersink As System.Windows.Forms.MenuItem
End Class
End Namespace
