Namespace Inspection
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
    Friend WithEvents contextMenuItemLockBalloonNumber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents contextMenuItemUnLockBalloonNumber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAddCharacteristic As System.Windows.Forms.ToolStripButton
    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the controls the pieces use and lays them out: toolbar and title on top, the feature
    ''' tree panel on the left, the properties panel on the right and the tab control (characteristic
    ''' grid, sheet/view tree with its side grid) in the middle. Images are blank placeholders.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim blank As New System.Drawing.Bitmap(16, 16)

        'Toolbar and its buttons
        Me.toolStripCharMgr = New System.Windows.Forms.ToolStrip()
        Me.btnCreateNewProject = NewToolStripItem(New System.Windows.Forms.ToolStripButton(), "btnCreateNewProject", "New project")
        Me.btnRedoExtract = NewToolStripItem(New System.Windows.Forms.ToolStripButton(), "btnRedoExtract", "Extract")
        Me.btnBalloonDocument = NewToolStripItem(New System.Windows.Forms.ToolStripButton(), "btnBalloonDocument", "Balloon")
        Me.btnAddCharacteristic = NewToolStripItem(New System.Windows.Forms.ToolStripButton(), "btnAddCharacteristic", "Add")
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnExportToExcel = NewToolStripItem(New System.Windows.Forms.ToolStripButton(), "btnExportToExcel", "Excel")
        Me.exportToSA = NewToolStripItem(New System.Windows.Forms.ToolStripButton(), "exportToSA", "Project")
        Me.ExportPDF = NewToolStripItem(New System.Windows.Forms.ToolStripButton(), "ExportPDF", "2D PDF")
        Me.ExportThreeDPDF = NewToolStripItem(New System.Windows.Forms.ToolStripButton(), "ExportThreeDPDF", "3D PDF")
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripCharMgr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnCreateNewProject, Me.btnRedoExtract, Me.btnBalloonDocument, Me.btnAddCharacteristic, Me.ToolStripSeparator1, Me.btnExportToExcel, Me.exportToSA, Me.ExportPDF, Me.ExportThreeDPDF, Me.ToolStripSeparator2})
        Me.toolStripCharMgr.Name = "toolStripCharMgr"
        Me.toolStripCharMgr.Dock = System.Windows.Forms.DockStyle.Top

        'The feature tree's tool strip
        Me.toolStripCharTree = New System.Windows.Forms.ToolStrip()
        Me.btnExpand = NewToolStripItem(New System.Windows.Forms.ToolStripButton(), "btnExpand", "Expand")
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnCollapse = NewToolStripItem(New System.Windows.Forms.ToolStripButton(), "btnCollapse", "Collapse")
        Me.toolStripCharTree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnExpand, Me.ToolStripSeparator3, Me.btnCollapse})
        Me.toolStripCharTree.Name = "toolStripCharTree"
        Me.toolStripCharTree.Dock = System.Windows.Forms.DockStyle.Top

        'The grid's context menu and its grouping submenu
        Me.GridViewMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.contextMenuItemSelectExtraction = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuItemSelectExtraction", "Selected")
        Me.contextMenuItemKey = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuItemKey", "Key")
        Me.contextMenuItemAccept = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuItemAccept", "Accept")
        Me.contextMenuItemAcceptAll = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuItemAcceptAll", "Accept all")
        Me.contextMenuItemZoomToSelection = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuItemZoomToSelection", "Zoom to selection")
        Me.contextMenuItemLockBalloonNumber = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuItemLockBalloonNumber", "Lock balloon number")
        Me.contextMenuItemUnLockBalloonNumber = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuItemUnLockBalloonNumber", "Unlock balloon number")
        Me.contextMenuItemSpecialSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.contextMenuItemNoteSplit = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuItemNoteSplit", "Split note")
        Me.contextMenuItemMerge = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuItemMerge", "Merge")
        Me.contextMenuGrouping = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuGrouping", "Grouping")
        Me.contextMenuItemGroup = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuItemGroup", "Group")
        Me.contextMenuGroupItemWithSharedBalloon = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuGroupItemWithSharedBalloon", "Group with shared balloon")
        Me.contextMenuItemUngroup = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuItemUngroup", "Ungroup")
        Me.contextMenuItemQtySplit = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuItemQtySplit", "Split by quantity")
        Me.contextMenuItemQtyMerge = NewToolStripItem(New System.Windows.Forms.ToolStripMenuItem(), "contextMenuItemQtyMerge", "Merge")
        Me.contextMenuItemSelectExtraction.CheckOnClick = True
        Me.contextMenuItemKey.CheckOnClick = True
        Me.contextMenuGrouping.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contextMenuItemGroup, Me.contextMenuGroupItemWithSharedBalloon, Me.contextMenuItemUngroup, Me.contextMenuItemQtySplit, Me.contextMenuItemQtyMerge})
        Me.GridViewMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.contextMenuItemSelectExtraction, Me.contextMenuItemKey, Me.contextMenuItemAccept, Me.contextMenuItemAcceptAll, Me.contextMenuItemZoomToSelection, Me.contextMenuItemLockBalloonNumber, Me.contextMenuItemUnLockBalloonNumber, Me.contextMenuItemSpecialSeparator, Me.contextMenuItemNoteSplit, Me.contextMenuItemMerge, Me.contextMenuGrouping})
        Me.GridViewMenuStrip.Name = "GridViewMenuStrip"

        'Image lists, tool tips and the components that only hold settings
        Me.TreeNodeImageList = New System.Windows.Forms.ImageList(Me.components)
        For Each key As String In {"Dimension", "GTOL", "Note", "HoleCallout", "WeldSymbol", "SurfaceFinishSymbol"}
            Me.TreeNodeImageList.Images.Add(key, blank)
        Next
        Me.HelpImages = New DevExpress.Utils.ImageCollection(Me.components)
        'Normal, hover and pressed images of the help button
        Me.HelpImages.Images.AddRange({blank, blank, blank})
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.tabPageToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.AlertControl1 = New DevExpress.XtraBars.Alerter.AlertControl(Me.components)

        'Title label with the help button
        Me.lblDrariVia = New DevExpress.XtraEditors.LabelControl()
        Me.btnHelp = New DevExpress.XtraEditors.SimpleButton()
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Text = "?"
        Me.btnHelp.ImageIndex = 0
        Me.btnHelp.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnHelp.Size = New System.Drawing.Size(24, 24)
        Me.lblDrariVia.Name = "lblDrariVia"
        Me.lblDrariVia.Text = "Inspection"
        Me.lblDrariVia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDrariVia.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDrariVia.Size = New System.Drawing.Size(300, 26)
        Me.lblDrariVia.Controls.Add(Me.btnHelp)

        'Repository editors of the property grid
        Me.memoEditComments = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.memoEditValue = New DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit()
        Me.checkEditKey = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.checkEditReference = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.checkEditSelected = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.cboClassifications = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.cboAQL = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.cboMethods = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.cboProcesses = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.cboQty = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.textEditQty = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()

        'Property grid with its editor rows, bound to the characteristic's fields
        Me.mPropGrid = New DevExpress.XtraVerticalGrid.PropertyGridControl()
        Me.rowSelected = NewEditorRow("rowSelected", "Selected", "Selected", Me.checkEditSelected, False)
        Me.rowCharNumber = NewEditorRow("rowCharNumber", "Char. No.", "AttributeNumber", Nothing, True)
        Me.rowBalloonNumber = NewEditorRow("rowBalloonNumber", "Balloon", "BalloonNumber", Nothing, True)
        Me.rowZone = NewEditorRow("rowZone", "Zone", "Zone", Nothing, True)
        Me.rowValue = NewEditorRow("rowValue", "Value", "ValueString", Me.memoEditValue, False)
        Me.rowUnits = NewEditorRow("rowUnits", "Units", "UnitsStr", Nothing, True)
        Me.rowPlusTol = NewEditorRow("rowPlusTol", "+ Tol", "PlusTolValueStr", Nothing, False)
        Me.rowMinusTol = NewEditorRow("rowMinusTol", "- Tol", "MinusTolValueStr", Nothing, False)
        Me.rowUpperLimit = NewEditorRow("rowUpperLimit", "Upper limit", "DimUpperLimitStr", Nothing, True)
        Me.rowLowerLimit = NewEditorRow("rowLowerLimit", "Lower limit", "DimLowerLimitStr", Nothing, True)
        Me.rowClassification = NewEditorRow("rowClassification", "Classification", "DisplayClassification", Me.cboClassifications, False)
        Me.rowMethod = NewEditorRow("rowMethod", "Method", "InspectionMethod", Me.cboMethods, False)
        Me.rowProcess = NewEditorRow("rowProcess", "Process", "Process", Me.cboProcesses, False)
        Me.rowAQL = NewEditorRow("rowAQL", "AQL", "AQL", Me.cboAQL, False)
        Me.rowSampleSize = NewEditorRow("rowSampleSize", "Sample size", "SampleSize", Nothing, True)
        Me.rowAccept = NewEditorRow("rowAccept", "Accept", "Accept", Nothing, True)
        Me.rowReject = NewEditorRow("rowReject", "Reject", "Reject", Nothing, True)
        Me.rowQty = NewEditorRow("rowQty", "Quantity", "AttributeOccurrences", Me.textEditQty, False)
        Me.rowKey = NewEditorRow("rowKey", "Key", "Key", Me.checkEditKey, False)
        Me.rowReference = NewEditorRow("rowReference", "Reference", "Reference", Me.checkEditReference, False)
        Me.rowComment = NewEditorRow("rowComment", "Comments", "Comment", Me.memoEditComments, False)
        Me.rowSubType = NewEditorRow("rowSubType", "Sub type", "DisplaySubType", Nothing, True)
        Me.rowSheet = NewEditorRow("rowSheet", "Sheet", "Sheet", Nothing, True)
        Me.rowView = NewEditorRow("rowView", "View", "View", Nothing, True)
        'The characteristic has no configuration field, so this row keeps its caption only
        Me.rowConfiguration = NewEditorRow("rowConfiguration", "Configuration", "", Nothing, True)
        Me.mPropGrid.Name = "mPropGrid"
        Me.mPropGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mPropGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.memoEditComments, Me.memoEditValue, Me.checkEditKey, Me.checkEditReference, Me.checkEditSelected, Me.cboClassifications, Me.cboAQL, Me.cboMethods, Me.cboProcesses, Me.cboQty, Me.textEditQty})
        Me.mPropGrid.Rows.AddRange(New DevExpress.XtraVerticalGrid.Rows.EditorRow() {Me.rowSelected, Me.rowCharNumber, Me.rowBalloonNumber, Me.rowZone, Me.rowValue, Me.rowUnits, Me.rowPlusTol, Me.rowMinusTol, Me.rowUpperLimit, Me.rowLowerLimit, Me.rowClassification, Me.rowMethod, Me.rowProcess, Me.rowAQL, Me.rowSampleSize, Me.rowAccept, Me.rowReject, Me.rowQty, Me.rowKey, Me.rowReference, Me.rowComment, Me.rowSubType, Me.rowSheet, Me.rowView})

        'Dock manager with the feature-tree and properties panels
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.TreeDockPanel = New DevExpress.XtraBars.Docking.DockPanel()
        Me.TreeDockPanel_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.PropertiesDockPanel = New DevExpress.XtraBars.Docking.DockPanel()
        Me.PropertiesDockPanel_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.TreeDockPanel, Me.PropertiesDockPanel})
        Me.TreeDockPanel_Container.Name = "TreeDockPanel_Container"
        Me.TreeDockPanel_Container.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeDockPanel_Container.Controls.Add(Me.toolStripCharTree)
        Me.TreeDockPanel.Name = "TreeDockPanel"
        Me.TreeDockPanel.Text = "Characteristics"
        Me.TreeDockPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeDockPanel.Size = New System.Drawing.Size(280, 500)
        Me.TreeDockPanel.Controls.Add(Me.TreeDockPanel_Container)
        Me.PropertiesDockPanel_Container.Name = "PropertiesDockPanel_Container"
        Me.PropertiesDockPanel_Container.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertiesDockPanel_Container.Controls.Add(Me.mPropGrid)
        Me.PropertiesDockPanel.Name = "PropertiesDockPanel"
        Me.PropertiesDockPanel.Text = "Properties"
        Me.PropertiesDockPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.PropertiesDockPanel.Size = New System.Drawing.Size(300, 500)
        Me.PropertiesDockPanel.Controls.Add(Me.PropertiesDockPanel_Container)

        'Characteristic grid
        Me.gridCtrlCharacteristics = New DevExpress.XtraGrid.GridControl()
        Me.gridViewCharacteristics = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gridColID = NewGridColumn("gridColID", "ID", "GUID", -1)
        Me.gridColCharNo = NewGridColumn("gridColCharNo", "Char. No.", "AttributeNumber", 0)
        Me.gridColSheet = NewGridColumn("gridColSheet", "Sheet", "Sheet", 1)
        Me.gridColView = NewGridColumn("gridColView", "View", "View", 2)
        Me.gridColType = NewGridColumn("gridColType", "Type", "DisplayType", 3)
        Me.gridColSpec = NewGridColumn("gridColSpec", "Specification", "ValueString", 4)
        Me.gridViewCharacteristics.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gridColID, Me.gridColCharNo, Me.gridColSheet, Me.gridColView, Me.gridColType, Me.gridColSpec})
        Me.gridViewCharacteristics.GridControl = Me.gridCtrlCharacteristics
        Me.gridViewCharacteristics.Name = "gridViewCharacteristics"
        Me.gridViewCharacteristics.OptionsBehavior.Editable = False
        Me.gridViewCharacteristics.OptionsSelection.MultiSelect = True
        Me.gridCtrlCharacteristics.MainView = Me.gridViewCharacteristics
        Me.gridCtrlCharacteristics.Name = "gridCtrlCharacteristics"
        Me.gridCtrlCharacteristics.AllowDrop = True
        Me.gridCtrlCharacteristics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridCtrlCharacteristics.ToolTipController = Me.ToolTipController1

        'Sheet/view tree with its side grid
        Me.TreeView1 = New Inspection.ExtBufferedTreeView()
        Me.treeGridCtrlCharacteristics = New DevExpress.XtraGrid.GridControl()
        Me.treeGridViewCharacteristics = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.treeGridColID = NewGridColumn("treeGridColID", "ID", "GUID", -1)
        Me.treeGridColCharNo = NewGridColumn("treeGridColCharNo", "Char. No.", "AttributeNumber", 0)
        Me.treeGridColType = NewGridColumn("treeGridColType", "Type", "DisplayType", 1)
        Me.treeGridColSpec = NewGridColumn("treeGridColSpec", "Specification", "ValueString", 2)
        Me.treeGridViewCharacteristics.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.treeGridColID, Me.treeGridColCharNo, Me.treeGridColType, Me.treeGridColSpec})
        Me.treeGridViewCharacteristics.GridControl = Me.treeGridCtrlCharacteristics
        Me.treeGridViewCharacteristics.Name = "treeGridViewCharacteristics"
        Me.treeGridViewCharacteristics.OptionsBehavior.Editable = False
        Me.treeGridCtrlCharacteristics.MainView = Me.treeGridViewCharacteristics
        Me.treeGridCtrlCharacteristics.Name = "treeGridCtrlCharacteristics"
        Me.treeGridCtrlCharacteristics.Location = New System.Drawing.Point(230, 0)
        Me.treeGridCtrlCharacteristics.Size = New System.Drawing.Size(300, 200)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill

        'Tab control with the grid page and the sheet/view page
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Text = "Characteristics"
        Me.XtraTabPage1.Controls.Add(Me.gridCtrlCharacteristics)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Text = "Sheets and views"
        Me.XtraTabPage2.Controls.Add(Me.treeGridCtrlCharacteristics)
        Me.XtraTabPage2.Controls.Add(Me.TreeView1)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.ToolTipController = Me.tabPageToolTipController
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2})
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1

        'The control: the last one added docks first
        Me.Name = "XCTUserControl"
        Me.Size = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.PropertiesDockPanel)
        Me.Controls.Add(Me.TreeDockPanel)
        Me.Controls.Add(Me.lblDrariVia)
        Me.Controls.Add(Me.toolStripCharMgr)
    End Sub

    Private Shared Function NewToolStripItem(Of T As System.Windows.Forms.ToolStripItem)(ByVal item As T, ByVal name As String, ByVal text As String) As T
        item.Name = name
        item.Text = text
        Return item
    End Function

    Private Shared Function NewEditorRow(ByVal name As String, ByVal caption As String, ByVal fieldName As String,
                                         ByVal edit As DevExpress.XtraEditors.Repository.RepositoryItem, ByVal isReadOnly As Boolean) As DevExpress.XtraVerticalGrid.Rows.EditorRow
        Dim row As New DevExpress.XtraVerticalGrid.Rows.EditorRow()
        row.Name = name
        row.Properties.Caption = caption
        row.Properties.FieldName = fieldName
        row.Properties.RowEdit = edit
        row.Properties.ReadOnly = isReadOnly
        Return row
    End Function

    Private Shared Function NewGridColumn(ByVal name As String, ByVal caption As String, ByVal fieldName As String, ByVal visibleIndex As Integer) As DevExpress.XtraGrid.Columns.GridColumn
        Dim column As New DevExpress.XtraGrid.Columns.GridColumn()
        column.Name = name
        column.Caption = caption
        column.FieldName = fieldName
        column.Visible = visibleIndex >= 0
        column.VisibleIndex = visibleIndex
        Return column
    End Function
End Class
End Namespace
