Namespace Inspection
Partial Class ExtNoteExplosionForm
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExtNoteExplosionForm))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.imgListExplodeNoteButtonIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.ExplodedNoteBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.memoMainNote = New DevExpress.XtraEditors.MemoEdit()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NoteNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NoteText = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemMemoExEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        Me.subNoteMemoEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.contextMenuCADSymbols = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.toolStripMenuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuPasteP22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripMenuItemInsertSymbolsHeader = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripInsertCADSymbolsSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripMenuItemFormSymbols = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemStraightness = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemFlatness = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemCircularity = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemCylindricity = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemGeneralSymbols = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemDiameter = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemPlusMinus = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemDegree = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemAllAround = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemHoleSymbols = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemCounterbore = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemCountersink = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemDepth = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemLocationSymbols = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemPosition = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemConcentricity = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemSymmetry = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemOrientationSymbols = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemAngularity = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemPerpendicularity = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemParallelism = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemProfileSymbols = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemLineProfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemSurfaceProfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemRunoutSymbols = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemLineRunout = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItemTotalRunout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnMoveRowDown = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMoveRowUp = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCombineRows = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDeleteAll = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDeleteRow = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.colNoteNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colNoteText = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.layoutCtrlNoteExplode = New DevExpress.XtraLayout.LayoutControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnOk = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tblExplodeNote = New System.Windows.Forms.TableLayoutPanel()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnCopy = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCreateNote = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAutoExplode = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.contextMenuCADSymbols2 = New System.Windows.Forms.ContextMenu()
        Me.menuItemCut = New System.Windows.Forms.MenuItem()
        Me.MenuItemCopy = New System.Windows.Forms.MenuItem()
        Me.MenuItemPaste = New System.Windows.Forms.MenuItem()
        Me.MenuItemPasteP22 = New System.Windows.Forms.MenuItem()
        Me.MenuItemSeparator1 = New System.Windows.Forms.MenuItem()
        Me.MenuItemFormSymbols = New System.Windows.Forms.MenuItem()
        Me.MenuItemStraightness = New System.Windows.Forms.MenuItem()
        Me.MenuItemFlatness = New System.Windows.Forms.MenuItem()
        Me.MenuItemCircularity = New System.Windows.Forms.MenuItem()
        Me.MenuItemCylindricity = New System.Windows.Forms.MenuItem()
        Me.MenuItemGeneralSymbols = New System.Windows.Forms.MenuItem()
        Me.MenuItemAllAround = New System.Windows.Forms.MenuItem()
        Me.MenuItemDegree = New System.Windows.Forms.MenuItem()
        Me.MenuItemDiameter = New System.Windows.Forms.MenuItem()
        Me.MenuItemPlusMinus = New System.Windows.Forms.MenuItem()
        Me.MenuItemHoleSymbols = New System.Windows.Forms.MenuItem()
        Me.MenuItemCounterbore = New System.Windows.Forms.MenuItem()
        Me.MenuItemCountersink = New System.Windows.Forms.MenuItem()
        Me.MenuItemDepth = New System.Windows.Forms.MenuItem()
        Me.MenuItemLocationSymbols = New System.Windows.Forms.MenuItem()
        Me.MenuItemPosition = New System.Windows.Forms.MenuItem()
        Me.MenuItemConcentricity = New System.Windows.Forms.MenuItem()
        Me.MenuItemSymmetry = New System.Windows.Forms.MenuItem()
        Me.MenuItemOrientationSymbols = New System.Windows.Forms.MenuItem()
        Me.MenuItemAngularity = New System.Windows.Forms.MenuItem()
        Me.MenuItemPerpendicularity = New System.Windows.Forms.MenuItem()
        Me.MenuItemParallelism = New System.Windows.Forms.MenuItem()
        Me.MenuItemProfileSymbols = New System.Windows.Forms.MenuItem()
        Me.MenuItemLineProfile = New System.Windows.Forms.MenuItem()
        Me.MenuItemSurfaceProfile = New System.Windows.Forms.MenuItem()
        Me.MenuItemRunoutSymbols = New System.Windows.Forms.MenuItem()
        Me.MenuItemCircularRunout = New System.Windows.Forms.MenuItem()
        Me.MenuItemTotalRunout = New System.Windows.Forms.MenuItem()
        CType(Me.ExplodedNoteBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memoMainNote.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemMemoExEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.subNoteMemoEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextMenuCADSymbols.SuspendLayout()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutCtrlNoteExplode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layoutCtrlNoteExplode.SuspendLayout()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblExplodeNote.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgListExplodeNoteButtonIcons
        '
        Me.imgListExplodeNoteButtonIcons.ImageStream = CType(resources.GetObject("imgListExplodeNoteButtonIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListExplodeNoteButtonIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(0, "accept.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(1, "remove.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(2, "Save-Cancel-disabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(3, "Save-Cancel-enabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(4, "Save-Cancel-hot.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(5, "Save-Tick-disabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(6, "Save-Tick-enabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(7, "Save-Tick-hot.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(8, "Table-Auto Format-disabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(9, "Table-Auto Format-enabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(10, "Table-Auto Format-hot.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(11, "Table-Clear-disabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(12, "Table-Clear-enabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(13, "Table-Clear-hot.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(14, "Table-Delete Row-disabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(15, "Table-Delete Row-enabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(16, "Table-Delete Row-hot.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(17, "Table-Insert Row Below-disabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(18, "Table-Insert Row Below-enabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(19, "Table-Insert Row Below-hot.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(20, "Table-Insert Row-disabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(21, "Table-Insert Row-enabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(22, "Table-Insert Row-hot.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(23, "Table-Merge Cells-disabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(24, "Table-Merge Cells-enabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(25, "Table-Merge Cells-hot.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(26, "Table-Insert Row Above-disabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(27, "Table-Insert Row Above-enabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(28, "Table-Insert Row Above-hot.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(29, "Cut-disabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(30, "Cut-enabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(31, "Cut-hot.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(32, "Combine Notes-disabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(33, "Combine Notes-enabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(34, "Combine Notes-hot.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(35, "Paste-disabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(36, "Paste-enabled.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(37, "Paste-hot.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(38, "down.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(39, "up.png")
        Me.imgListExplodeNoteButtonIcons.Images.SetKeyName(40, "Copy.png")
        '
        'ExplodedNoteBindingSource
        '
        Me.ExplodedNoteBindingSource.DataSource = GetType(Inspection.ExplodedNote)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "layoutCtrlExplodeNote"
        Me.LayoutControlGroup1.DefaultLayoutType = DevExpress.XtraLayout.Utils.LayoutType.Horizontal
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "layoutCtrlExplodeNote"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(278, 26)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "layoutCtrlExplodeNote"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.DefaultLayoutType = DevExpress.XtraLayout.Utils.LayoutType.Horizontal
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 10, 1, 1)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(331, 45)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup3"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup5.DefaultLayoutType = DevExpress.XtraLayout.Utils.LayoutType.Horizontal
        Me.LayoutControlGroup5.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup5.GroupBordersVisible = False
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup5.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 10, 1, 1)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(331, 45)
        Me.LayoutControlGroup5.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup5.Text = "LayoutControlGroup3"
        Me.LayoutControlGroup5.TextVisible = False
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup6.DefaultLayoutType = DevExpress.XtraLayout.Utils.LayoutType.Horizontal
        Me.LayoutControlGroup6.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup6.GroupBordersVisible = False
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup6.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 10, 1, 1)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(331, 45)
        Me.LayoutControlGroup6.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup6.Text = "LayoutControlGroup3"
        Me.LayoutControlGroup6.TextVisible = False
        '
        'memoMainNote
        '
        Me.memoMainNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.memoMainNote.Location = New System.Drawing.Point(3, 47)
        Me.memoMainNote.Name = "memoMainNote"
        Me.memoMainNote.Properties.Appearance.Font = New System.Drawing.Font("SOLIDWORKS GDT", 9.749999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.memoMainNote.Properties.Appearance.Options.UseFont = True
        Me.memoMainNote.Properties.ReadOnly = True
        Me.memoMainNote.Size = New System.Drawing.Size(331, 157)
        Me.memoMainNote.TabIndex = 7
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl2.Location = New System.Drawing.Point(3, 261)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.GridControl1)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.LayoutControl3)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(331, 571)
        Me.SplitContainerControl2.SplitterPosition = 48
        Me.SplitContainerControl2.TabIndex = 6
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'GridControl1
        '
        Me.GridControl1.DataSource = Me.ExplodedNoteBindingSource
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.RelationName = "Level1"
        Me.GridControl1.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.subNoteMemoEdit, Me.RepositoryItemMemoExEdit1})
        Me.GridControl1.Size = New System.Drawing.Size(278, 571)
        Me.GridControl1.TabIndex = 2
        Me.GridControl1.ToolTipController = Me.ToolTipController1
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NoteNumber, Me.NoteText})
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsMenu.EnableColumnMenu = False
        Me.GridView1.OptionsMenu.EnableFooterMenu = False
        Me.GridView1.OptionsMenu.EnableGroupPanelMenu = False
        Me.GridView1.OptionsMenu.ShowDateTimeGroupIntervalItems = False
        Me.GridView1.OptionsMenu.ShowGroupSortSummaryItems = False
        Me.GridView1.OptionsSelection.MultiSelect = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'NoteNumber
        '
        Me.NoteNumber.Caption = "#"
        Me.NoteNumber.FieldName = "NoteNumber"
        Me.NoteNumber.Name = "NoteNumber"
        Me.NoteNumber.OptionsColumn.AllowEdit = False
        Me.NoteNumber.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.NoteNumber.OptionsColumn.ReadOnly = True
        Me.NoteNumber.UnboundType = DevExpress.Data.UnboundColumnType.Integer
        Me.NoteNumber.Visible = True
        Me.NoteNumber.VisibleIndex = 0
        Me.NoteNumber.Width = 28
        '
        'NoteText
        '
        Me.NoteText.AppearanceCell.Font = New System.Drawing.Font("SOLIDWORKS GDT", 9.749999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteText.AppearanceCell.Options.UseFont = True
        Me.NoteText.Caption = "Note"
        Me.NoteText.ColumnEdit = Me.RepositoryItemMemoExEdit1
        Me.NoteText.FieldName = "NoteText"
        Me.NoteText.Name = "NoteText"
        Me.NoteText.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.NoteText.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.NoteText.Visible = True
        Me.NoteText.VisibleIndex = 1
        Me.NoteText.Width = 228
        '
        'RepositoryItemMemoExEdit1
        '
        Me.RepositoryItemMemoExEdit1.AutoHeight = False
        Me.RepositoryItemMemoExEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemMemoExEdit1.Name = "RepositoryItemMemoExEdit1"
        Me.RepositoryItemMemoExEdit1.ShowIcon = False
        Me.RepositoryItemMemoExEdit1.ValidateOnEnterKey = True
        '
        'subNoteMemoEdit
        '
        Me.subNoteMemoEdit.ContextMenuStrip = Me.contextMenuCADSymbols
        Me.subNoteMemoEdit.Name = "subNoteMemoEdit"
        Me.subNoteMemoEdit.ValidateOnEnterKey = True
        '
        'contextMenuCADSymbols
        '
        Me.contextMenuCADSymbols.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.contextMenuCADSymbols.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripMenuCut, Me.toolStripMenuItemCopy, Me.toolStripMenuItemPaste, Me.toolStripMenuPasteP22, Me.ToolStripSeparator3, Me.toolStripMenuItemInsertSymbolsHeader, Me.toolStripInsertCADSymbolsSeparator, Me.toolStripMenuItemFormSymbols, Me.toolStripMenuItemGeneralSymbols, Me.toolStripMenuItemHoleSymbols, Me.toolStripMenuItemLocationSymbols, Me.toolStripMenuItemOrientationSymbols, Me.toolStripMenuItemProfileSymbols, Me.toolStripMenuItemRunoutSymbols})
        Me.contextMenuCADSymbols.Name = "contextMenuCADSymbols"
        Me.contextMenuCADSymbols.ShowImageMargin = False
        Me.contextMenuCADSymbols.Size = New System.Drawing.Size(240, 280)
        Me.contextMenuCADSymbols.Text = "Insert Symbols"
        '
        'toolStripMenuCut
        '
        Me.toolStripMenuCut.Name = "toolStripMenuCut"
        Me.toolStripMenuCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.toolStripMenuCut.Size = New System.Drawing.Size(239, 22)
        Me.toolStripMenuCut.Text = "Cut"
        '
        'toolStripMenuItemCopy
        '
        Me.toolStripMenuItemCopy.Name = "toolStripMenuItemCopy"
        Me.toolStripMenuItemCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.toolStripMenuItemCopy.Size = New System.Drawing.Size(239, 22)
        Me.toolStripMenuItemCopy.Text = "Copy"
        '
        'toolStripMenuItemPaste
        '
        Me.toolStripMenuItemPaste.Name = "toolStripMenuItemPaste"
        Me.toolStripMenuItemPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.toolStripMenuItemPaste.Size = New System.Drawing.Size(239, 22)
        Me.toolStripMenuItemPaste.Text = "Paste"
        Me.toolStripMenuItemPaste.ToolTipText = "Use this paste if inserting normal text. Characters will be converted to " &
    "DrariVia GDT font automatically."
        '
        'toolStripMenuPasteP22
        '
        Me.toolStripMenuPasteP22.Name = "toolStripMenuPasteP22"
        Me.toolStripMenuPasteP22.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.toolStripMenuPasteP22.Size = New System.Drawing.Size(239, 22)
        Me.toolStripMenuPasteP22.Text = "Paste without Converting"
        Me.toolStripMenuPasteP22.ToolTipText = "Use this paste only if copying any characters using the SOLIDWORKS GDT font"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(236, 6)
        '
        'toolStripMenuItemInsertSymbolsHeader
        '
        Me.toolStripMenuItemInsertSymbolsHeader.BackColor = System.Drawing.SystemColors.MenuBar
        Me.toolStripMenuItemInsertSymbolsHeader.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemInsertSymbolsHeader.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemInsertSymbolsHeader.Name = "toolStripMenuItemInsertSymbolsHeader"
        Me.toolStripMenuItemInsertSymbolsHeader.Size = New System.Drawing.Size(239, 22)
        Me.toolStripMenuItemInsertSymbolsHeader.Text = "Insert CAD Symbol"
        '
        'toolStripInsertCADSymbolsSeparator
        '
        Me.toolStripInsertCADSymbolsSeparator.Name = "toolStripInsertCADSymbolsSeparator"
        Me.toolStripInsertCADSymbolsSeparator.Size = New System.Drawing.Size(236, 6)
        '
        'toolStripMenuItemFormSymbols
        '
        Me.toolStripMenuItemFormSymbols.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemFormSymbols.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripMenuItemStraightness, Me.toolStripMenuItemFlatness, Me.toolStripMenuItemCircularity, Me.toolStripMenuItemCylindricity})
        Me.toolStripMenuItemFormSymbols.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemFormSymbols.Name = "toolStripMenuItemFormSymbols"
        Me.toolStripMenuItemFormSymbols.Size = New System.Drawing.Size(239, 22)
        Me.toolStripMenuItemFormSymbols.Text = "Form"
        '
        'toolStripMenuItemStraightness
        '
        Me.toolStripMenuItemStraightness.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemStraightness.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemStraightness.Name = "toolStripMenuItemStraightness"
        Me.toolStripMenuItemStraightness.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemStraightness.Text = "a"
        Me.toolStripMenuItemStraightness.ToolTipText = "Straightness"
        '
        'toolStripMenuItemFlatness
        '
        Me.toolStripMenuItemFlatness.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemFlatness.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemFlatness.Name = "toolStripMenuItemFlatness"
        Me.toolStripMenuItemFlatness.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemFlatness.Text = "b"
        Me.toolStripMenuItemFlatness.ToolTipText = "Flatness"
        '
        'toolStripMenuItemCircularity
        '
        Me.toolStripMenuItemCircularity.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemCircularity.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemCircularity.Name = "toolStripMenuItemCircularity"
        Me.toolStripMenuItemCircularity.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemCircularity.Text = "d"
        Me.toolStripMenuItemCircularity.ToolTipText = "Circularity"
        '
        'toolStripMenuItemCylindricity
        '
        Me.toolStripMenuItemCylindricity.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemCylindricity.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemCylindricity.Name = "toolStripMenuItemCylindricity"
        Me.toolStripMenuItemCylindricity.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemCylindricity.Text = "e"
        Me.toolStripMenuItemCylindricity.ToolTipText = "Cylindricity"
        '
        'toolStripMenuItemGeneralSymbols
        '
        Me.toolStripMenuItemGeneralSymbols.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemGeneralSymbols.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripMenuItemDiameter, Me.toolStripMenuItemPlusMinus, Me.toolStripMenuItemDegree, Me.toolStripMenuItemAllAround})
        Me.toolStripMenuItemGeneralSymbols.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemGeneralSymbols.Name = "toolStripMenuItemGeneralSymbols"
        Me.toolStripMenuItemGeneralSymbols.Size = New System.Drawing.Size(239, 22)
        Me.toolStripMenuItemGeneralSymbols.Text = "General"
        '
        'toolStripMenuItemDiameter
        '
        Me.toolStripMenuItemDiameter.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemDiameter.Name = "toolStripMenuItemDiameter"
        Me.toolStripMenuItemDiameter.Size = New System.Drawing.Size(101, 22)
        Me.toolStripMenuItemDiameter.Text = "_"
        Me.toolStripMenuItemDiameter.ToolTipText = "Diameter"
        '
        'toolStripMenuItemPlusMinus
        '
        Me.toolStripMenuItemPlusMinus.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemPlusMinus.Name = "toolStripMenuItemPlusMinus"
        Me.toolStripMenuItemPlusMinus.Size = New System.Drawing.Size(101, 22)
        Me.toolStripMenuItemPlusMinus.Text = ","
        Me.toolStripMenuItemPlusMinus.ToolTipText = "Plus/Minus"
        '
        'toolStripMenuItemDegree
        '
        Me.toolStripMenuItemDegree.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemDegree.Name = "toolStripMenuItemDegree"
        Me.toolStripMenuItemDegree.Size = New System.Drawing.Size(101, 22)
        Me.toolStripMenuItemDegree.Text = "/"
        Me.toolStripMenuItemDegree.ToolTipText = "Degree"
        '
        'toolStripMenuItemAllAround
        '
        Me.toolStripMenuItemAllAround.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemAllAround.Name = "toolStripMenuItemAllAround"
        Me.toolStripMenuItemAllAround.Size = New System.Drawing.Size(101, 22)
        Me.toolStripMenuItemAllAround.Text = "!"
        Me.toolStripMenuItemAllAround.ToolTipText = "All Around"
        '
        'toolStripMenuItemHoleSymbols
        '
        Me.toolStripMenuItemHoleSymbols.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemHoleSymbols.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripMenuItemCounterbore, Me.toolStripMenuItemCountersink, Me.toolStripMenuItemDepth})
        Me.toolStripMenuItemHoleSymbols.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemHoleSymbols.Name = "toolStripMenuItemHoleSymbols"
        Me.toolStripMenuItemHoleSymbols.Size = New System.Drawing.Size(239, 22)
        Me.toolStripMenuItemHoleSymbols.Text = "Hole"
        '
        'toolStripMenuItemCounterbore
        '
        Me.toolStripMenuItemCounterbore.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemCounterbore.Name = "toolStripMenuItemCounterbore"
        Me.toolStripMenuItemCounterbore.Size = New System.Drawing.Size(92, 22)
        Me.toolStripMenuItemCounterbore.Text = "$"
        Me.toolStripMenuItemCounterbore.ToolTipText = "Counterbore"
        '
        'toolStripMenuItemCountersink
        '
        Me.toolStripMenuItemCountersink.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemCountersink.Name = "toolStripMenuItemCountersink"
        Me.toolStripMenuItemCountersink.Size = New System.Drawing.Size(92, 22)
        Me.toolStripMenuItemCountersink.Text = "%"
        Me.toolStripMenuItemCountersink.ToolTipText = "Countersink"
        '
        'toolStripMenuItemDepth
        '
        Me.toolStripMenuItemDepth.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemDepth.Name = "toolStripMenuItemDepth"
        Me.toolStripMenuItemDepth.Size = New System.Drawing.Size(92, 22)
        Me.toolStripMenuItemDepth.Text = "^"
        Me.toolStripMenuItemDepth.ToolTipText = "Depth"
        '
        'toolStripMenuItemLocationSymbols
        '
        Me.toolStripMenuItemLocationSymbols.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemLocationSymbols.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripMenuItemPosition, Me.toolStripMenuItemConcentricity, Me.toolStripMenuItemSymmetry})
        Me.toolStripMenuItemLocationSymbols.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemLocationSymbols.Name = "toolStripMenuItemLocationSymbols"
        Me.toolStripMenuItemLocationSymbols.Size = New System.Drawing.Size(239, 22)
        Me.toolStripMenuItemLocationSymbols.Text = "Location"
        '
        'toolStripMenuItemPosition
        '
        Me.toolStripMenuItemPosition.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemPosition.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemPosition.Name = "toolStripMenuItemPosition"
        Me.toolStripMenuItemPosition.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemPosition.Text = "n"
        Me.toolStripMenuItemPosition.ToolTipText = "Position"
        '
        'toolStripMenuItemConcentricity
        '
        Me.toolStripMenuItemConcentricity.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemConcentricity.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemConcentricity.Name = "toolStripMenuItemConcentricity"
        Me.toolStripMenuItemConcentricity.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemConcentricity.Text = "o"
        Me.toolStripMenuItemConcentricity.ToolTipText = "Concentricity"
        '
        'toolStripMenuItemSymmetry
        '
        Me.toolStripMenuItemSymmetry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemSymmetry.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemSymmetry.Name = "toolStripMenuItemSymmetry"
        Me.toolStripMenuItemSymmetry.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemSymmetry.Text = "q"
        Me.toolStripMenuItemSymmetry.ToolTipText = "Symmetry"
        '
        'toolStripMenuItemOrientationSymbols
        '
        Me.toolStripMenuItemOrientationSymbols.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemOrientationSymbols.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripMenuItemAngularity, Me.toolStripMenuItemPerpendicularity, Me.toolStripMenuItemParallelism})
        Me.toolStripMenuItemOrientationSymbols.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemOrientationSymbols.Name = "toolStripMenuItemOrientationSymbols"
        Me.toolStripMenuItemOrientationSymbols.Size = New System.Drawing.Size(239, 22)
        Me.toolStripMenuItemOrientationSymbols.Text = "Orientation"
        '
        'toolStripMenuItemAngularity
        '
        Me.toolStripMenuItemAngularity.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemAngularity.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemAngularity.Name = "toolStripMenuItemAngularity"
        Me.toolStripMenuItemAngularity.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemAngularity.Text = "i"
        Me.toolStripMenuItemAngularity.ToolTipText = "Angularity"
        '
        'toolStripMenuItemPerpendicularity
        '
        Me.toolStripMenuItemPerpendicularity.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemPerpendicularity.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemPerpendicularity.Name = "toolStripMenuItemPerpendicularity"
        Me.toolStripMenuItemPerpendicularity.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemPerpendicularity.Text = "j"
        Me.toolStripMenuItemPerpendicularity.ToolTipText = "Perpendicularity"
        '
        'toolStripMenuItemParallelism
        '
        Me.toolStripMenuItemParallelism.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemParallelism.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemParallelism.Name = "toolStripMenuItemParallelism"
        Me.toolStripMenuItemParallelism.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemParallelism.Text = "k"
        Me.toolStripMenuItemParallelism.ToolTipText = "Parallelism"
        '
        'toolStripMenuItemProfileSymbols
        '
        Me.toolStripMenuItemProfileSymbols.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemProfileSymbols.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripMenuItemLineProfile, Me.toolStripMenuItemSurfaceProfile})
        Me.toolStripMenuItemProfileSymbols.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemProfileSymbols.Name = "toolStripMenuItemProfileSymbols"
        Me.toolStripMenuItemProfileSymbols.Size = New System.Drawing.Size(239, 22)
        Me.toolStripMenuItemProfileSymbols.Text = "Profile"
        '
        'toolStripMenuItemLineProfile
        '
        Me.toolStripMenuItemLineProfile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemLineProfile.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemLineProfile.Name = "toolStripMenuItemLineProfile"
        Me.toolStripMenuItemLineProfile.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemLineProfile.Text = "g"
        Me.toolStripMenuItemLineProfile.ToolTipText = "Line Profile"
        '
        'toolStripMenuItemSurfaceProfile
        '
        Me.toolStripMenuItemSurfaceProfile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemSurfaceProfile.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemSurfaceProfile.Name = "toolStripMenuItemSurfaceProfile"
        Me.toolStripMenuItemSurfaceProfile.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemSurfaceProfile.Text = "h"
        Me.toolStripMenuItemSurfaceProfile.ToolTipText = "Surface Profile"
        '
        'toolStripMenuItemRunoutSymbols
        '
        Me.toolStripMenuItemRunoutSymbols.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemRunoutSymbols.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripMenuItemLineRunout, Me.toolStripMenuItemTotalRunout})
        Me.toolStripMenuItemRunoutSymbols.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemRunoutSymbols.Name = "toolStripMenuItemRunoutSymbols"
        Me.toolStripMenuItemRunoutSymbols.Size = New System.Drawing.Size(239, 22)
        Me.toolStripMenuItemRunoutSymbols.Text = "Runout"
        '
        'toolStripMenuItemLineRunout
        '
        Me.toolStripMenuItemLineRunout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemLineRunout.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemLineRunout.Name = "toolStripMenuItemLineRunout"
        Me.toolStripMenuItemLineRunout.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemLineRunout.Text = "u"
        Me.toolStripMenuItemLineRunout.ToolTipText = "Line Runout"
        '
        'toolStripMenuItemTotalRunout
        '
        Me.toolStripMenuItemTotalRunout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripMenuItemTotalRunout.Font = New System.Drawing.Font("SOLIDWORKS GDT", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolStripMenuItemTotalRunout.Name = "toolStripMenuItemTotalRunout"
        Me.toolStripMenuItemTotalRunout.Size = New System.Drawing.Size(94, 22)
        Me.toolStripMenuItemTotalRunout.Text = "v"
        Me.toolStripMenuItemTotalRunout.ToolTipText = "Total Runout"
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.btnMoveRowDown)
        Me.LayoutControl3.Controls.Add(Me.btnMoveRowUp)
        Me.LayoutControl3.Controls.Add(Me.btnCombineRows)
        Me.LayoutControl3.Controls.Add(Me.btnDeleteAll)
        Me.LayoutControl3.Controls.Add(Me.btnDeleteRow)
        Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl3.Root = Me.LayoutControlGroup4
        Me.LayoutControl3.Size = New System.Drawing.Size(48, 571)
        Me.LayoutControl3.TabIndex = 0
        Me.LayoutControl3.Text = "LayoutControl3"
        '
        'btnMoveRowDown
        '
        Me.btnMoveRowDown.Enabled = False
        Me.btnMoveRowDown.ImageIndex = 38
        Me.btnMoveRowDown.ImageList = Me.imgListExplodeNoteButtonIcons
        Me.btnMoveRowDown.Location = New System.Drawing.Point(3, 87)
        Me.btnMoveRowDown.MaximumSize = New System.Drawing.Size(34, 34)
        Me.btnMoveRowDown.MinimumSize = New System.Drawing.Size(38, 34)
        Me.btnMoveRowDown.Name = "btnMoveRowDown"
        Me.btnMoveRowDown.Size = New System.Drawing.Size(38, 34)
        Me.btnMoveRowDown.StyleController = Me.LayoutControl3
        Me.btnMoveRowDown.TabIndex = 6
        Me.btnMoveRowDown.ToolTip = "Move row down"
        '
        'btnMoveRowUp
        '
        Me.btnMoveRowUp.Enabled = False
        Me.btnMoveRowUp.ImageIndex = 39
        Me.btnMoveRowUp.ImageList = Me.imgListExplodeNoteButtonIcons
        Me.btnMoveRowUp.Location = New System.Drawing.Point(3, 45)
        Me.btnMoveRowUp.MaximumSize = New System.Drawing.Size(34, 34)
        Me.btnMoveRowUp.MinimumSize = New System.Drawing.Size(38, 34)
        Me.btnMoveRowUp.Name = "btnMoveRowUp"
        Me.btnMoveRowUp.Size = New System.Drawing.Size(38, 34)
        Me.btnMoveRowUp.StyleController = Me.LayoutControl3
        Me.btnMoveRowUp.TabIndex = 5
        Me.btnMoveRowUp.ToolTip = "Move row up"
        '
        'btnCombineRows
        '
        Me.btnCombineRows.Enabled = False
        Me.btnCombineRows.ImageIndex = 33
        Me.btnCombineRows.ImageList = Me.imgListExplodeNoteButtonIcons
        Me.btnCombineRows.Location = New System.Drawing.Point(3, 3)
        Me.btnCombineRows.MaximumSize = New System.Drawing.Size(34, 34)
        Me.btnCombineRows.MinimumSize = New System.Drawing.Size(38, 34)
        Me.btnCombineRows.Name = "btnCombineRows"
        Me.btnCombineRows.Size = New System.Drawing.Size(38, 34)
        Me.btnCombineRows.StyleController = Me.LayoutControl3
        Me.btnCombineRows.TabIndex = 4
        Me.btnCombineRows.ToolTip = "Combine rows"
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.Enabled = False
        Me.btnDeleteAll.ImageIndex = 12
        Me.btnDeleteAll.ImageList = Me.imgListExplodeNoteButtonIcons
        Me.btnDeleteAll.Location = New System.Drawing.Point(3, 171)
        Me.btnDeleteAll.MaximumSize = New System.Drawing.Size(34, 34)
        Me.btnDeleteAll.MinimumSize = New System.Drawing.Size(38, 34)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(38, 34)
        Me.btnDeleteAll.StyleController = Me.LayoutControl3
        Me.btnDeleteAll.TabIndex = 8
        Me.btnDeleteAll.ToolTip = "Delete all rows"
        '
        'btnDeleteRow
        '
        Me.btnDeleteRow.Enabled = False
        Me.btnDeleteRow.ImageIndex = 15
        Me.btnDeleteRow.ImageList = Me.imgListExplodeNoteButtonIcons
        Me.btnDeleteRow.Location = New System.Drawing.Point(3, 129)
        Me.btnDeleteRow.MaximumSize = New System.Drawing.Size(34, 34)
        Me.btnDeleteRow.MinimumSize = New System.Drawing.Size(38, 34)
        Me.btnDeleteRow.Name = "btnDeleteRow"
        Me.btnDeleteRow.Size = New System.Drawing.Size(38, 34)
        Me.btnDeleteRow.StyleController = Me.LayoutControl3
        Me.btnDeleteRow.TabIndex = 7
        Me.btnDeleteRow.ToolTip = "Delete row"
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup4.GroupBordersVisible = False
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem16})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(48, 571)
        Me.LayoutControlGroup4.Text = "LayoutControlGroup4"
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.btnCombineRows
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(46, 42)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.btnMoveRowUp
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 42)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(46, 42)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.btnMoveRowDown
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(46, 42)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.btnDeleteRow
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 126)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(46, 42)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.btnDeleteAll
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(46, 401)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'colNoteNumber
        '
        Me.colNoteNumber.FieldName = "NoteNumber"
        Me.colNoteNumber.Name = "colNoteNumber"
        Me.colNoteNumber.Visible = True
        Me.colNoteNumber.VisibleIndex = 0
        '
        'colNoteText
        '
        Me.colNoteText.FieldName = "NoteText"
        Me.colNoteText.Name = "colNoteText"
        Me.colNoteText.Visible = True
        Me.colNoteText.VisibleIndex = 1
        '
        'layoutCtrlNoteExplode
        '
        Me.layoutCtrlNoteExplode.Controls.Add(Me.LabelControl1)
        Me.layoutCtrlNoteExplode.Controls.Add(Me.btnCancel)
        Me.layoutCtrlNoteExplode.Controls.Add(Me.btnOk)
        Me.layoutCtrlNoteExplode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.layoutCtrlNoteExplode.Location = New System.Drawing.Point(3, 3)
        Me.layoutCtrlNoteExplode.Name = "layoutCtrlNoteExplode"
        Me.layoutCtrlNoteExplode.OptionsView.UseDefaultDragAndDropRendering = False
        Me.layoutCtrlNoteExplode.Padding = New System.Windows.Forms.Padding(1)
        Me.layoutCtrlNoteExplode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.layoutCtrlNoteExplode.Root = Me.LayoutControlGroup2
        Me.layoutCtrlNoteExplode.Size = New System.Drawing.Size(331, 38)
        Me.layoutCtrlNoteExplode.TabIndex = 5
        Me.layoutCtrlNoteExplode.Text = "LayoutControl1"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(2, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(147, 38)
        Me.LabelControl1.StyleController = Me.layoutCtrlNoteExplode
        Me.LabelControl1.TabIndex = 7
        Me.LabelControl1.Text = "Existing CAD Note"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageIndex = 1
        Me.btnCancel.ImageList = Me.imgListExplodeNoteButtonIcons
        Me.btnCancel.Location = New System.Drawing.Point(234, 2)
        Me.btnCancel.MaximumSize = New System.Drawing.Size(82, 34)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(34, 34)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(78, 34)
        Me.btnCancel.StyleController = Me.layoutCtrlNoteExplode
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.ImageIndex = 0
        Me.btnOk.ImageList = Me.imgListExplodeNoteButtonIcons
        Me.btnOk.Location = New System.Drawing.Point(153, 2)
        Me.btnOk.MaximumSize = New System.Drawing.Size(82, 34)
        Me.btnOk.MinimumSize = New System.Drawing.Size(34, 34)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(77, 34)
        Me.btnOk.StyleController = Me.layoutCtrlNoteExplode
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = "Save"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.DefaultLayoutType = DevExpress.XtraLayout.Utils.LayoutType.Horizontal
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem15})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(314, 42)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.btnOk
        Me.LayoutControlItem1.ControlAlignment = System.Drawing.ContentAlignment.TopRight
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(151, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(81, 42)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.btnCancel
        Me.LayoutControlItem3.ControlAlignment = System.Drawing.ContentAlignment.TopRight
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.FillControlToClientArea = False
        Me.LayoutControlItem3.Location = New System.Drawing.Point(232, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(82, 42)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.LabelControl1
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.MinSize = New System.Drawing.Size(118, 20)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(151, 42)
        Me.LayoutControlItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'tblExplodeNote
        '
        Me.tblExplodeNote.ColumnCount = 1
        Me.tblExplodeNote.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.tblExplodeNote.Controls.Add(Me.LayoutControl1, 0, 2)
        Me.tblExplodeNote.Controls.Add(Me.layoutCtrlNoteExplode, 0, 0)
        Me.tblExplodeNote.Controls.Add(Me.SplitContainerControl2, 0, 3)
        Me.tblExplodeNote.Controls.Add(Me.memoMainNote, 0, 1)
        Me.tblExplodeNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblExplodeNote.Location = New System.Drawing.Point(0, 0)
        Me.tblExplodeNote.MinimumSize = New System.Drawing.Size(200, 600)
        Me.tblExplodeNote.Name = "tblExplodeNote"
        Me.tblExplodeNote.RowCount = 4
        Me.tblExplodeNote.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.tblExplodeNote.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 163.0!))
        Me.tblExplodeNote.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.tblExplodeNote.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 225.0!))
        Me.tblExplodeNote.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblExplodeNote.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblExplodeNote.Size = New System.Drawing.Size(337, 835)
        Me.tblExplodeNote.TabIndex = 2
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.btnCopy)
        Me.LayoutControl1.Controls.Add(Me.btnCreateNote)
        Me.LayoutControl1.Controls.Add(Me.btnAutoExplode)
        Me.LayoutControl1.Location = New System.Drawing.Point(3, 210)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup7
        Me.LayoutControl1.Size = New System.Drawing.Size(331, 45)
        Me.LayoutControl1.TabIndex = 9
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'btnCopy
        '
        Me.btnCopy.ImageIndex = 40
        Me.btnCopy.ImageList = Me.imgListExplodeNoteButtonIcons
        Me.btnCopy.ImageLocation = CType(2, DevExpress.XtraEditors.ImageLocation)
        Me.btnCopy.Location = New System.Drawing.Point(293, 2)
        Me.btnCopy.MinimumSize = New System.Drawing.Size(36, 34)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnCopy.Size = New System.Drawing.Size(36, 41)
        Me.btnCopy.StyleController = Me.LayoutControl1
        Me.btnCopy.TabIndex = 8
        Me.btnCopy.ToolTip = "Copy selected text"
        '
        'btnCreateNote
        '
        Me.btnCreateNote.ImageIndex = 21
        Me.btnCreateNote.ImageList = Me.imgListExplodeNoteButtonIcons
        Me.btnCreateNote.ImageLocation = CType(2, DevExpress.XtraEditors.ImageLocation)
        Me.btnCreateNote.Location = New System.Drawing.Point(2, 2)
        Me.btnCreateNote.MinimumSize = New System.Drawing.Size(36, 34)
        Me.btnCreateNote.Name = "btnCreateNote"
        Me.btnCreateNote.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnCreateNote.Size = New System.Drawing.Size(36, 41)
        Me.btnCreateNote.StyleController = Me.LayoutControl1
        Me.btnCreateNote.TabIndex = 4
        Me.btnCreateNote.ToolTip = "Add note from selected text"
        '
        'btnAutoExplode
        '
        Me.btnAutoExplode.ImageIndex = 9
        Me.btnAutoExplode.ImageList = Me.imgListExplodeNoteButtonIcons
        Me.btnAutoExplode.ImageLocation = CType(2, DevExpress.XtraEditors.ImageLocation)
        Me.btnAutoExplode.Location = New System.Drawing.Point(42, 2)
        Me.btnAutoExplode.MinimumSize = New System.Drawing.Size(36, 34)
        Me.btnAutoExplode.Name = "btnAutoExplode"
        Me.btnAutoExplode.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnAutoExplode.Size = New System.Drawing.Size(36, 41)
        Me.btnAutoExplode.StyleController = Me.LayoutControl1
        Me.btnAutoExplode.TabIndex = 7
        Me.btnAutoExplode.ToolTip = "Auto-explode note"
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.LayoutControlGroup7.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup7.DefaultLayoutType = DevExpress.XtraLayout.Utils.LayoutType.Horizontal
        Me.LayoutControlGroup7.GroupBordersVisible = False
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem8, Me.LayoutControlItem13, Me.EmptySpaceItem1})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Name = "Root"
        Me.LayoutControlGroup7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 10, 1, 1)
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(331, 45)
        Me.LayoutControlGroup7.Text = "Root"
        Me.LayoutControlGroup7.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnCreateNote
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(40, 38)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(40, 45)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.btnCopy
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(291, 0)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(40, 38)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(40, 45)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.btnAutoExplode
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(40, 0)
        Me.LayoutControlItem13.MinSize = New System.Drawing.Size(40, 38)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(40, 45)
        Me.LayoutControlItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(80, 0)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(104, 24)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(211, 45)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'contextMenuCADSymbols2
        '
        Me.contextMenuCADSymbols2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItemCut, Me.MenuItemCopy, Me.MenuItemPaste, Me.MenuItemPasteP22, Me.MenuItemSeparator1, Me.MenuItemFormSymbols, Me.MenuItemGeneralSymbols, Me.MenuItemHoleSymbols, Me.MenuItemLocationSymbols, Me.MenuItemOrientationSymbols, Me.MenuItemProfileSymbols, Me.MenuItemRunoutSymbols})
        Me.contextMenuCADSymbols2.Tag = ""
        '
        'menuItemCut
        '
        Me.menuItemCut.Index = 0
        Me.menuItemCut.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.menuItemCut.Text = "Cut"
        '
        'MenuItemCopy
        '
        Me.MenuItemCopy.Index = 1
        Me.MenuItemCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.MenuItemCopy.Text = "Copy"
        '
        'MenuItemPaste
        '
        Me.MenuItemPaste.Index = 2
        Me.MenuItemPaste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.MenuItemPaste.Text = "Paste"
        '
        'MenuItemPasteP22
        '
        Me.MenuItemPasteP22.Index = 3
        Me.MenuItemPasteP22.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftV
        Me.MenuItemPasteP22.Text = "Paste without Converting"
        '
        'MenuItemSeparator1
        '
        Me.MenuItemSeparator1.Index = 4
        Me.MenuItemSeparator1.Text = "-"
        '
        'MenuItemFormSymbols
        '
        Me.MenuItemFormSymbols.Index = 5
        Me.MenuItemFormSymbols.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemStraightness, Me.MenuItemFlatness, Me.MenuItemCircularity, Me.MenuItemCylindricity})
        Me.MenuItemFormSymbols.Text = "Form Symbols"
        '
        'MenuItemStraightness
        '
        Me.MenuItemStraightness.Index = 0
        Me.MenuItemStraightness.OwnerDraw = True
        Me.MenuItemStraightness.Text = "a"
        '
        'MenuItemFlatness
        '
        Me.MenuItemFlatness.Index = 1
        Me.MenuItemFlatness.OwnerDraw = True
        Me.MenuItemFlatness.Text = "b"
        '
        'MenuItemCircularity
        '
        Me.MenuItemCircularity.Index = 2
        Me.MenuItemCircularity.OwnerDraw = True
        Me.MenuItemCircularity.Text = "d"
        '
        'MenuItemCylindricity
        '
        Me.MenuItemCylindricity.Index = 3
        Me.MenuItemCylindricity.OwnerDraw = True
        Me.MenuItemCylindricity.Text = "e"
        '
        'MenuItemGeneralSymbols
        '
        Me.MenuItemGeneralSymbols.Index = 6
        Me.MenuItemGeneralSymbols.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemAllAround, Me.MenuItemDegree, Me.MenuItemDiameter, Me.MenuItemPlusMinus})
        Me.MenuItemGeneralSymbols.Text = "General Symbols"
        '
        'MenuItemAllAround
        '
        Me.MenuItemAllAround.Index = 0
        Me.MenuItemAllAround.OwnerDraw = True
        Me.MenuItemAllAround.Text = "!"
        '
        'MenuItemDegree
        '
        Me.MenuItemDegree.Index = 1
        Me.MenuItemDegree.OwnerDraw = True
        Me.MenuItemDegree.Text = "/"
        '
        'MenuItemDiameter
        '
        Me.MenuItemDiameter.Index = 2
        Me.MenuItemDiameter.OwnerDraw = True
        Me.MenuItemDiameter.Text = "w"
        '
        'MenuItemPlusMinus
        '
        Me.MenuItemPlusMinus.Index = 3
        Me.MenuItemPlusMinus.OwnerDraw = True
        Me.MenuItemPlusMinus.Text = ","
        '
        'MenuItemHoleSymbols
        '
        Me.MenuItemHoleSymbols.Index = 7
        Me.MenuItemHoleSymbols.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemCounterbore, Me.MenuItemCountersink, Me.MenuItemDepth})
        Me.MenuItemHoleSymbols.Text = "Hole Symbols"
        '
        'MenuItemCounterbore
        '
        Me.MenuItemCounterbore.Index = 0
        Me.MenuItemCounterbore.OwnerDraw = True
        Me.MenuItemCounterbore.Text = "$"
        '
        'MenuItemCountersink
        '
        Me.MenuItemCountersink.Index = 1
        Me.MenuItemCountersink.OwnerDraw = True
        Me.MenuItemCountersink.Text = "%"
        '
        'MenuItemDepth
        '
        Me.MenuItemDepth.Index = 2
        Me.MenuItemDepth.OwnerDraw = True
        Me.MenuItemDepth.Text = "^"
        '
        'MenuItemLocationSymbols
        '
        Me.MenuItemLocationSymbols.Index = 8
        Me.MenuItemLocationSymbols.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemPosition, Me.MenuItemConcentricity, Me.MenuItemSymmetry})
        Me.MenuItemLocationSymbols.Text = "Location Symbols"
        '
        'MenuItemPosition
        '
        Me.MenuItemPosition.Index = 0
        Me.MenuItemPosition.OwnerDraw = True
        Me.MenuItemPosition.Text = "n"
        '
        'MenuItemConcentricity
        '
        Me.MenuItemConcentricity.Index = 1
        Me.MenuItemConcentricity.OwnerDraw = True
        Me.MenuItemConcentricity.Text = "o"
        '
        'MenuItemSymmetry
        '
        Me.MenuItemSymmetry.Index = 2
        Me.MenuItemSymmetry.OwnerDraw = True
        Me.MenuItemSymmetry.Text = "q"
        '
        'MenuItemOrientationSymbols
        '
        Me.MenuItemOrientationSymbols.Index = 9
        Me.MenuItemOrientationSymbols.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemAngularity, Me.MenuItemPerpendicularity, Me.MenuItemParallelism})
        Me.MenuItemOrientationSymbols.Text = "Orientation Symbols"
        '
        'MenuItemAngularity
        '
        Me.MenuItemAngularity.Index = 0
        Me.MenuItemAngularity.OwnerDraw = True
        Me.MenuItemAngularity.Text = "i"
        '
        'MenuItemPerpendicularity
        '
        Me.MenuItemPerpendicularity.Index = 1
        Me.MenuItemPerpendicularity.OwnerDraw = True
        Me.MenuItemPerpendicularity.Text = "j"
        '
        'MenuItemParallelism
        '
        Me.MenuItemParallelism.Index = 2
        Me.MenuItemParallelism.OwnerDraw = True
        Me.MenuItemParallelism.Text = "k"
        '
        'MenuItemProfileSymbols
        '
        Me.MenuItemProfileSymbols.Index = 10
        Me.MenuItemProfileSymbols.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemLineProfile, Me.MenuItemSurfaceProfile})
        Me.MenuItemProfileSymbols.Text = "Profile Symbols"
        '
        'MenuItemLineProfile
        '
        Me.MenuItemLineProfile.Index = 0
        Me.MenuItemLineProfile.OwnerDraw = True
        Me.MenuItemLineProfile.Text = "g"
        '
        'MenuItemSurfaceProfile
        '
        Me.MenuItemSurfaceProfile.Index = 1
        Me.MenuItemSurfaceProfile.OwnerDraw = True
        Me.MenuItemSurfaceProfile.Text = "h"
        '
        'MenuItemRunoutSymbols
        '
        Me.MenuItemRunoutSymbols.Index = 11
        Me.MenuItemRunoutSymbols.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemCircularRunout, Me.MenuItemTotalRunout})
        Me.MenuItemRunoutSymbols.Text = "Runout Symbols"
        '
        'MenuItemCircularRunout
        '
        Me.MenuItemCircularRunout.Index = 0
        Me.MenuItemCircularRunout.OwnerDraw = True
        Me.MenuItemCircularRunout.Text = "u"
        '
        'MenuItemTotalRunout
        '
        Me.MenuItemTotalRunout.Index = 1
        Me.MenuItemTotalRunout.OwnerDraw = True
        Me.MenuItemTotalRunout.Text = "v"
        '
        'ExtNoteExplosionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(337, 835)
        Me.Controls.Add(Me.tblExplodeNote)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "ExtNoteExplosionForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Explode Note"
        CType(Me.ExplodedNoteBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memoMainNote.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoExEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.subNoteMemoEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextMenuCADSymbols.ResumeLayout(False)
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutCtrlNoteExplode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.layoutCtrlNoteExplode.ResumeLayout(False)
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblExplodeNote.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
