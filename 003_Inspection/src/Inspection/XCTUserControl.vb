' Declares the designer-managed fields and constants that the rest of this partial user control
' works with: two grid views with their columns, tooltip controllers, drag-and-drop hit-test
' state, toolbar combo boxes, the bound document and characteristic, and sorted collections of
' retired numbers.
Imports System.Threading

Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.StyleFormatConditions
Imports DevExpress.XtraVerticalGrid

Namespace Inspection
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<System.Runtime.InteropServices.Guid("98CC627D-A9E6-4BA5-BBB8-A891BDA1062B")>
Partial Public Class XCTUserControl

    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so any Handles clauses bound to these views follow whichever view
    ''' object is assigned, detaching from the previous one.
    ''' </summary>
    Public WithEvents gridViewCharacteristics As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents treeGridViewCharacteristics As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ToolTipController1 As DevExpress.Utils.ToolTipController
    Friend WithEvents treeGridColID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents treeGridColCharNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents treeGridColSpec As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents treeGridColType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tabPageToolTipController As DevExpress.Utils.ToolTipController

    'Events

    Public Const GDT_FRAMES_FONT As String = "SOLIDWORKS GDT"
    Public Const GDT_NOFRAMES_FONT As String = "SOLIDWORKS GDT"
    Public Const GDT_FONT_SIZE As Integer = 10

    ''' <summary>
    ''' Shared, like IsMouseOnIXFeatureManager: set by Extract, cleared by Accept All.
    ''' </summary>
    Public Shared mRedoHit As Boolean = False

    Private Const ScrollStartDelay As Integer = 50
    Private Const ScrollDelay As Integer = 25

    'Drag/drop
    Dim downHitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
    ''' <summary>
    ''' Both hit-test results live in fields so a value captured in one mouse event is still
    ''' available in later ones.
    ''' </summary>
    Dim treeDownHitInfo As TreeViewHitTestInfo

    ''' <summary>
    ''' Values are untyped ArrayLists, so items must be cast when read back.
    ''' </summary>
    Private treeElementsDictonary As Dictionary(Of String, ArrayList)
    Private WithEvents mTreeList As ExtTreeList
    Private methodsToolStripMenuItem As ToolStripItemLabelComboBox
    Private WithEvents methodsToolStripComboBox As System.Windows.Forms.ComboBox
    Private classificationsToolStripMenuItem As ToolStripItemLabelComboBox
    Private WithEvents classificationsToolStripComboBox As System.Windows.Forms.ComboBox
    Private aqlToolStripMenuItem As ToolStripItemLabelComboBox
    Private WithEvents aqlToolStripComboBox As System.Windows.Forms.ComboBox


    Private mTargetNode As TreeListNode

    ''' <summary>
    ''' A list of pairs rather than a dictionary keeps insertion order and permits repeated sheet
    ''' names.
    ''' </summary>
    Private mSheetNamesStartNumberList As List(Of KeyValuePair(Of String, Integer))

    ''' <summary>
    ''' Both collections order entries by ascending number; adding a duplicate key to the dictionary
    ''' throws, while the set silently ignores a duplicate.
    ''' </summary>
    Private mRetiredNumbersToSort As SortedDictionary(Of Double, ExtCADObject)
    Private mRetiredNumbers As SortedSet(Of Double)

    Private mNoteSplitCriteria As String

    Private mLanguage As String

    Private mDataSource As ExtCADDocument
    Private WithEvents mCurrentPropGridDataSource As ExtDrariViaCharacteristic

    Private iconRectangle As Dictionary(Of DevExpress.XtraTab.XtraTabPage, Rectangle)

End Class
End Namespace
