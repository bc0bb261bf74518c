' Hosts an inspection tree and property grid in a WinForms user control and exposes the events a
' host listens to for commands and item changes. The fields hold the tree, the toolbar combo
' boxes, the retired item numbers, the current document and the characteristic shown in the
' property grid, shared across the class's members. Dispose frees the designer's component
' container before the base control cleans up.
Option Strict On

Imports Inspection2020.ExtCADTreeAndPropertyGrid

Imports System.Math

Imports DevExpress.XtraVerticalGrid.Rows

Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraTreeList.Columns

Imports DevExpress.XtraEditors.DXErrorProvider

Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports DevExpress.Utils

Namespace Inspection2020
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XCTUserControl

    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Command notifications for the host; each uses its own delegate type, so handler signatures
    ''' follow those delegates rather than EventHandler.
    ''' </summary>
    Public Event ShowHelp As ShowHelpEventHandler
    Public Event ExportToExcel As ExportToExcelEventHandler
    Public Event ExportToNetInspect As ExportToNetInspectEventHandler
    Public Event ExpandAllEvent As ExpandAllEventEventHandler
    Public Event CollapseAllEvent As CollapseAllEventEventHandler
    Public Event ExportToStandAlone As ExportToStandAloneEventHandler
    Public Event ExportToPDF As ExportToPDFEventHandler
    Public Event AddCharacteristic As AddCharacteristicEventHandler
    Public Event ExportTo3DPDF As ExportTo3DPDFEventHandler

    ''' <summary>
    ''' Item-level change notifications (select, add, delete, update, move, retire) for a host that
    ''' keeps its own model in step.
    ''' </summary>
    Public Event ItemSelected As ItemSelectedEventHandler
    Public Event ItemDeleted As ItemDeletedEventHandler
    Public Event ItemAdded As ItemAddedEventHandler
    Public Event ItemUpdated As ItemUpdatedEventHandler
    Public Event ItemMoved As ItemMovedEventHandler
    Public Event InspectionMethodsChanged As InspectionMethodsChangedEventHandler
    Public Event ProcessesChanged As ProcessesChangedEventHandler
    Public Event DataChanged As DataChangedEventHandler
    Public Event RowsChanged As RowsChangedEventHandler
    Public Event ItemNumberRetired As ItemNumberRetiredEventHandler
    Public Event ItemNumberUnRetired As ItemNumberUnRetiredEventHandler

    Public Event RowMoved As RowMovedEventHandler

#Region "Declarations"

    ''' <summary>
    ''' Both constants name the same font, so framed and unframed GD&amp;T text render alike at size
    ''' 10.
    ''' </summary>
    Public Const GDT_FRAMES_FONT As String = "SOLIDWORKS GDT"
    Public Const GDT_NOFRAMES_FONT As String = "SOLIDWORKS GDT"
    Public Const GDT_FONT_SIZE As Integer = 10

    ''' <summary>
    ''' Shared, so a single value is seen by every instance of this control in the process.
    ''' </summary>
    Public Shared IsMouseOnIXFeatureManager As Boolean = False
    Public Shared mRedoHit As Boolean = False

    Private downHitInfo As GridHitInfo
    ''' <summary>
    ''' WithEvents lets Handles clauses on this field follow reassignment, unhooking the old tree
    ''' and hooking the new one.
    ''' </summary>
    Private WithEvents mTreeList As ExtTreeList
    Private methodsToolStripMenuItem As ToolStripItemLabelComboBox
    Private WithEvents methodsToolStripComboBox As System.Windows.Forms.ComboBox
    Private classificationsToolStripMenuItem As ToolStripItemLabelComboBox
    Private WithEvents classificationsToolStripComboBox As System.Windows.Forms.ComboBox
    Private aqlToolStripMenuItem As ToolStripItemLabelComboBox
    Private WithEvents aqlToolStripComboBox As System.Windows.Forms.ComboBox

    Private mTargetNode As TreeListNode
    ''' <summary>
    ''' The Double key keeps entries in ascending number order; Add throws on a duplicate key,
    ''' whereas the SortedSet below ignores duplicates.
    ''' </summary>
    Private mRetiredNumbersToSort As SortedDictionary(Of Double, ExtCADObject)
    Private mRetiredNumbers As SortedSet(Of Double)
    Private mNoteSplitCriteria As String
    Private mLanguage As String

    Private mDataSource As Common.ExtCADDocument

    ''' <summary>
    ''' Assigning a new characteristic rewires its Handles-bound handlers from the previous one.
    ''' </summary>
    Private WithEvents mCurrentPropGridDataSource As ExtDrariViaCharacteristic

#End Region

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures MyBase.Dispose runs even if disposing the components throws.
        Try
            ' When disposing is False (finalizer path), managed components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
