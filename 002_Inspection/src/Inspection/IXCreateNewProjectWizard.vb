' Declares the controls and private state of a Windows Forms user control for setting up a new
' inspection project, built mostly from DevExpress editors with a few standard WinForms controls.
' Its controls cover several areas: extraction options for each annotation kind, linear and
' angular tolerance grids by precision and by range, characteristic defaults, document and part
' properties, sampling inputs, custom properties, and a sheet list. The WithEvents fields let
' methods marked with Handles attach to their events automatically, and assigning a new instance
' to a field moves those handlers onto it. Four BindingSource fields can carry values between the
' editors and data objects. Two public events let a listener act on requests to link a custom
' property, either directly or through a data source.
Imports SolidWorks.Interop.swconst
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swpublished
Imports SolidWorks.Interop.swdimxpert
Imports SolidWorks.Interop.swinspectionaddin

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository

Imports SOLIDWORKSInspection.IXControls.Controls

Namespace Inspection
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<System.Runtime.InteropServices.Guid("F8CA8A49-F337-40A4-812C-B045C4A6AF9D")>
Partial Public Class IXCreateNewProjectWizard
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A BindingSource stands between bound editors and a data object, so changing its DataSource
    ''' rebinds every control attached to it in one step.
    ''' </summary>
    Friend WithEvents bindingSourceExtApplicationOptions As System.Windows.Forms.BindingSource
    Friend WithEvents panelExtraction As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' Each annotation group here is declared beside a CheckEdit named for including that kind:
    ''' surface finish, weld symbols, hole callouts, GTOLs, notes, dimensions and hole tables.
    ''' </summary>
    Friend WithEvents grpSFSymbol As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ckIncludeSurfaceFinish As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpWeldSymbols As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ckIncludeWeldSymbols As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpHoleCallouts As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ckIncludeHoleCallouts As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpGTOLS As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ckIncludeGTOLS As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpNotes As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblNoteCriteria As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' MemoEdit is a multi-line editor, so the criteria text can contain line breaks, and any code
    ''' that reads it must allow for them.
    ''' </summary>
    Friend WithEvents memoEditNoteExtractionCirteria As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents ckSheetFormatNotes As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckIncludeNotes As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpDimensions As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' These CheckEdits sit under the dimensions group as finer filters, and their names match the
    ''' hole callout checks that follow.
    ''' </summary>
    Friend WithEvents ckIgnoreText As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckOverriddenValues As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckUseSecondaryValues As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckFeatureDimensions As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckBasicDimensions As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckReferenceDimensions As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckInspectionDimensions As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckIncludeDimensions As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckReferenceHoleCallout As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckInspectionHoleCallout As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckBasicHoleCallout As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents panelTolerances As DevExpress.XtraEditors.PanelControl
    Friend WithEvents tabControlTolerances As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabPageLinear As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' The GridControl hosts the data, and the GridView declared with it owns the columns, so
    ''' column settings belong on the view rather than on the grid.
    ''' </summary>
    Friend WithEvents gridLengthTolByPrecision As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridViewLengthTolByPrecision As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colPrecision As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPlusTol As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A RepositoryItemTextEdit is a shared in-place editor template: each column assigned to it
    ''' takes its mask and format, so a change here reaches every such column.
    ''' </summary>
    Friend WithEvents textEditTolerances As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents colMinusTol As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tabPageAngular As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gridAngularTolByPrecision As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridViewAngularTolByPrecision As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colAngularPrecision As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAngularPlusTol As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAngularMinusTol As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' The range tabs have add and delete buttons because their rows are entered by hand, while the
    ''' precision grids have none.
    ''' </summary>
    Friend WithEvents tabPageLinearRanges As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents btnDeleteLinearRange As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAddLinearRange As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gridLengthTolRanges As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridViewLengthTolRanges As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Range rows carry lower and upper limits plus the plus and minus tolerances, which is four
    ''' columns against three on the precision grids.
    ''' </summary>
    Friend WithEvents colLinearLowerRange As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLinearUpperRange As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLinearRangePlusTol As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLinearRangeMinusTol As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tabPageAngularRanges As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents btnDeleteAngularRange As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAddAngularRange As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gridAngularTolRanges As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridViewAngularTolRanges As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colAngularLowerLimit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAngularUpperLimit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAngularRangePlusTol As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colAngularRangeMinusTol As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grpToleranceUnits As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' Linear tolerance units are held here, and angular units have their own combo below, so the
    ''' two can be set separately.
    ''' </summary>
    Friend WithEvents cboTolUnits As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents grpToleranceType As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' WinForms RadioButtons that share a parent container are mutually exclusive, so only one
    ''' tolerance type can be checked at a time.
    ''' </summary>
    Friend WithEvents radDocDefaults As System.Windows.Forms.RadioButton
    Friend WithEvents radByRange As System.Windows.Forms.RadioButton
    Friend WithEvents radByPrecision As System.Windows.Forms.RadioButton
    Friend WithEvents grpCharacteristicDefaults As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' LookUpEdit draws its items from a data source through display and value members, whereas
    ''' ComboBoxEdit keeps a plain item list, so its EditValue can differ from the shown text.
    ''' </summary>
    Friend WithEvents cboClassification As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblClassification As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSort As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboSortOrder As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblStartNumber As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' EditValue on a TextEdit is an Object, so numeric input must be converted before it can be
    ''' used as a number.
    ''' </summary>
    Friend WithEvents txtBoxStartNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ckAutoBalloon As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents panelGeneral As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grpSampling As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpCustomProps As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpProperties As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtBoxPartNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtBoxPartRev As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtBoxPartName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtBoxDocRev As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtBoxDocName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtBoxDocNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnDocRev As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDocName As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnDocNumber As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPartRev As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPartName As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPartNumber As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtBoxJobNumber As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' The vendor list is a ComboBoxEdit, whose Properties.Items collection has to be filled before
    ''' any entries appear.
    ''' </summary>
    Friend WithEvents cboBoxVendor As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblJobNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblVendor As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' This binding source is named for the project settings object and may connect the general
    ''' property editors to it.
    ''' </summary>
    Friend WithEvents bindingSourceExtProjectSettings As System.Windows.Forms.BindingSource
    Friend WithEvents lblInspectType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblInspectLevel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLotSize As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' This binding source is named for sampling, next to the lot size, inspection type, inspection
    ''' level and AQL editors.
    ''' </summary>
    Friend WithEvents bindingSourceExtSampling As System.Windows.Forms.BindingSource
    Friend WithEvents txtBoxLotSize As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboInspectType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboInspectLevel As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboAQL As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblAQL As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' Each grid has its own repository item, so masks for angular values, range limits and
    ''' tolerances can be set independently.
    ''' </summary>
    Friend WithEvents textEditAngularTolerances As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents textEditRangeTolerances As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents textEditRangeLimits As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents textEditAngularRangeLimits As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents textEditAngularRangeTolerances As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents grpFormat As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cboTolFormat As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblUnits As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDrwUnits As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboAngularTolUnits As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ckSplitHoleCallouts As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckCreateInstances As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckSplitChamfer As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckSplitNotes As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' The extraction method uses a LookUpEdit, so the method is chosen by value from a data source
    ''' rather than by free text.
    ''' </summary>
    Friend WithEvents cboExtrationMethod As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblExtraction As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ckLockBalloons As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' The custom property editors are placed by a LayoutControl, which sizes and positions each
    ''' item through its LayoutControlItem.
    ''' </summary>
    Friend WithEvents layoutCtrlCustomProps As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents btnDeleteCustomProp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAddCustomProp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gridCtrlCustomProps As DevExpress.XtraGrid.GridControl
    Friend WithEvents gridViewCustomProps As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colCustomPropName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCustomPropValue As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents layoutCtrlGrpCustomProps As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents layoutCtrlItemCustomPropsGrid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutCtrlItmAddBtn As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layoutCtrlItmDeleteBtn As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' An EmptySpaceItem fills the remaining layout space, so the buttons keep their size when the
    ''' control is resized.
    ''' </summary>
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' Property names are edited in the grid through a combo repository item, and values through a
    ''' button edit whose button can raise an action.
    ''' </summary>
    Friend WithEvents comboBoxCustomPropNames As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents btnEditCustomPropValue As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' This binding source feeds the custom property grid, and rows added or deleted through it
    ''' appear in the view.
    ''' </summary>
    Friend WithEvents bindingSourceCustomProperties As System.Windows.Forms.BindingSource
    Friend WithEvents grpHoleTable As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ckIncludeHoleTables As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpSheetBalloon As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' The sheet list uses a standard DataGridView rather than a DevExpress grid, so it follows the
    ''' WinForms cell and column API.
    ''' </summary>
    Friend WithEvents gridCtrlSelectSheets As System.Windows.Forms.DataGridView
    Friend WithEvents ckSelectSheets As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colSheetName As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Each cell value in a DataGridViewComboBoxColumn must match an entry in its items list,
    ''' otherwise the grid raises its DataError event.
    ''' </summary>
    Friend WithEvents colCboStartNumber As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents lblSelectedSheets As System.Windows.Forms.Label
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread, so controls may be touched only from
    ''' ProgressChanged or RunWorkerCompleted, not from DoWork.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents txtBoxStartingValue As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblStartingValue As System.Windows.Forms.Label
    Friend WithEvents ckIncludeAll As DevExpress.XtraEditors.CheckEdit

#Region "Events"
	''' <summary>
	''' Raising these events with no subscriber does nothing, so linking depends on a listener
	''' having attached a handler.
	''' </summary>
	Public Event LinkCustomProperty As LinkCustomPropertyEventHandler
	Public Event LinkCustomPropertyViaDataSource As LinkCustomPropertyViaDataSourceEventHandler
#End Region

#Region "Private Constants"

	'The default font size.
	Private Const DefaultFontSize As Single = 9.75F

#End Region

#Region "Variables"
	''' <summary>
	''' An object reference starts as Nothing, so any access before it is assigned will throw.
	''' </summary>
	Private mProjectSettings As ExtProjectSettings
	Private mDisplayMode As Integer
	''' <summary>
	''' The document's linear and angular units are stored as strings, kept apart from the unit
	''' combo selections.
	''' </summary>
	Private mDocumentUnits As String
	Private mDocumentAngleUnits As String

	Private mLogger As ExtDebugLogger

	''' <summary>
	''' Each Boolean field here starts False and an Integer starts at 0 until code assigns it.
	''' </summary>
	Private mInitialized As Boolean
	Private mFlagChange As Boolean
	Private mExtractionNeeded As Boolean

	Private FlagToCheckOverlappingOfControls As Boolean
	''' <summary>
	''' The previous extraction method is stored under its enum type, so it can be compared against
	''' the current choice.
	''' </summary>
	Private perviousExtractionMethod As PerviousExtractionMethod_e

	Private mIsRestrartFromScratchRequired As Boolean
	Private mIsEditMode As Boolean

	''' <summary>
	''' This holds a reference to one ComboBoxEdit and is Nothing until assigned.
	''' </summary>
	Private cmbSelectedCurrent As DevExpress.XtraEditors.ComboBoxEdit

	Private mVendorsLoaded As Boolean

	Private mSheetsLoaded As Boolean

	''' <summary>
	''' The count starts at 0 and is stored apart from the sheet grid, so it can drift out of step
	''' with the checked rows unless it is updated whenever they change.
	''' </summary>
	Private sheetSelectCount As Integer
#End Region

End Class
End Namespace
