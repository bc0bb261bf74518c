' Exposes the control's public events and its settings, wiring several setters straight into the
' toolbar and combo boxes so one assignment updates every control that mirrors the value. Methods
' and AQLs each fill a toolstrip combo and a panel combo from the same array, while the Methods
' and Processes getters read only the panel combos. DataSource binds a document's Characteristics
' collection to the grid inside batched updates and then rebuilds the tree; reading it back stamps
' each row's view position onto that row. The remaining properties are plain accessors over
' backing fields.
Imports DevExpress.Utils
Imports DevExpress.Utils.Svg
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.FilterEditor
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Nodes.Operations
Imports DevExpress.XtraVerticalGrid
Imports Inspection

Namespace Inspection
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl


    Public Event ItemMoved As ItemMovedEventHandler
    Public Event InspectionMethodsChanged As InspectionMethodsChangedEventHandler
    Public Event ProcessesChanged As ProcessesChangedEventHandler
    Public Event DataChanged As DataChangedEventHandler

    Public Event RowsChanged As RowsChangedEventHandler

    Public Event ItemNumberRetired As ItemNumberRetiredEventHandler
    Public Event ItemNumberUnRetired As ItemNumberUnRetiredEventHandler
    Public Event RowMoved As RowMovedEventHandler

    Public Event TimerTick As TimerTickEventHandler

    Public Event DrawingSheetSelected As DrawingSheetSelectedEventHandler
    Public Event DrawingViewSelected As DrawingViewSelectedEventHandler
    Public Event ShowUserNotification As ShowUserNotificationEventHandler

    Public Event OnReorderByViewClick As OnReorderByViewClickEventHandler
    Public Event OnRestoreOrderClick As OnRestoreOrderClickEventHandler

    Public Property AutoExtraction() As Boolean
        Get
            Return mAutoExtraction
        End Get
        Set(ByVal value As Boolean)
            ' The manual add button is disabled whenever automatic extraction is on, so setting
            ' True turns manual adding off and setting False turns it back on.
            mAutoExtraction = value
            Me.btnAddCharacteristic.Enabled = Not value
            ' The button is unchecked when disabled so a pressed toggle cannot stay active while
            ' the user has no way to release it.
            If Not Me.btnAddCharacteristic.Enabled Then
                Me.btnAddCharacteristic.Checked = False
            End If
        End Set
    End Property

    Public Property LockBalloons() As Boolean
        Get
            Return mLockBalloons
        End Get
        Set(ByVal value As Boolean)
            mLockBalloons = value
        End Set
    End Property
    Public Property IsGlobalUpdate() As Boolean
        Get
            Return mIsGlobalUpdate
        End Get
        Set(ByVal value As Boolean)
            mIsGlobalUpdate = value
        End Set
    End Property

    Public Property ShowCommandButtons() As Boolean
        Get
            Return Me.mShowCommands
        End Get
        Set(ByVal value As Boolean)
            Me.mShowCommands = value
            ' Visibility tracks the flag only when it is set through this property; the getter
            ' returns the field, not the toolstrip's current state.
            Me.toolStripCharMgr.Visible = Me.mShowCommands

        End Set
    End Property

    Public Property TreeList() As Global.Inspection.ExtTreeList
        Get
            Return Me.mTreeList
        End Get
        Set(ByVal value As Global.Inspection.ExtTreeList)
            ' Only the reference is replaced; nothing is rebound or refreshed here.
            Me.mTreeList = value
        End Set
    End Property

    Public Property PropertyGrid() As DevExpress.XtraVerticalGrid.PropertyGridControl
        Get
            Return Me.mPropGrid
        End Get
        Set(ByVal value As PropertyGridControl)
            Me.mPropGrid = value
        End Set
    End Property

    Public Property Methods() As String()

        Get
            ' Only cboMethods is read, so the result matches methodsToolStripComboBox only while
            ' both were filled through this setter.
            Dim ms As New List(Of String)

            For ix As Integer = 0 To Me.cboMethods.Items.Count - 1
                ' Each item must convert to String or the cast throws.
                ms.Add(CType(Me.cboMethods.Items(ix), String))
            Next

            Return ms.ToArray
        End Get
        Set(ByVal value As String())
            ' Both lists are cleared before the null check, so assigning Nothing empties them. For
            ' example, assigning {"A","B"} leaves exactly two entries in each combo, not old
            ' entries plus new ones.
            Me.methodsToolStripComboBox.Items.Clear()
            Me.cboMethods.Items.Clear()
            If value IsNot Nothing Then
                Me.methodsToolStripComboBox.Items.AddRange(value)
                Me.cboMethods.Items.AddRange(value)
            End If
        End Set
    End Property

    Public Property Processes() As String()
        Get
            Dim ps As New List(Of String)

            For ix As Integer = 0 To Me.cboProcesses.Items.Count - 1
                ps.Add(CType(Me.cboProcesses.Items(ix), String))
            Next

            Return ps.ToArray
        End Get
        Set(ByVal value As String())
            ' Unlike Methods, processes live in a single combo, so getter and setter read and
            ' write the same list.
            Me.cboProcesses.Items.Clear()
            If value IsNot Nothing Then
                Me.cboProcesses.Items.AddRange(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' There is no getter; AQL choices can be pushed in but not read back through this property.
    ''' </summary>
    Public WriteOnly Property AQLs() As String()
        Set(ByVal value As String())
            Me.aqlToolStripComboBox.Items.Clear()
            Me.cboAQL.Items.Clear()
            If value IsNot Nothing Then
                Me.aqlToolStripComboBox.Items.AddRange(value)
                Me.cboAQL.Items.AddRange(value)
            End If
        End Set
    End Property

    Public Property DataSource() As Object
        Get

            ' Reading DataSource writes each row's current position in the view into
            ' IndexInGridView, so the order the user sees (after sorting or dragging) goes out
            ' with the document. Each i is used as a row handle, and every row must be an
            ' ExtDrariViaCharacteristic or the cast throws.
            For i As Integer = 0 To Me.gridViewCharacteristics.RowCount - 1
                Dim inspRow As ExtDrariViaCharacteristic = CType(Me.gridViewCharacteristics.GetRow(i), ExtDrariViaCharacteristic)
                inspRow.IndexInGridView = i
            Next

            Return mDataSource
        End Get
        Set(ByVal value As Object)
            ' Any value that is not an ExtCADDocument makes the cast throw. Nothing passes, skips
            ' the block and leaves the grid and tree bound to the previous document.
            mDataSource = CType(value, ExtCADDocument)

            If mDataSource IsNot Nothing Then
                ' The property grid and grid view updates are nested and closed in reverse order
                ' so both controls suspend redrawing while the data source is swapped.
                Me.mPropGrid.BeginUpdate()
                Me.gridViewCharacteristics.BeginDataUpdate()
                Me.gridCtrlCharacteristics.DataSource = mDataSource.Characteristics
                Me.gridViewCharacteristics.EndDataUpdate()
                Me.mPropGrid.EndUpdate()

                ' RefreshData runs after EndDataUpdate so the view re-reads rows from the newly
                ' bound collection.
                Me.gridViewCharacteristics.RefreshData()
                Me.mPropGrid.Refresh()
                ' The dictionary is created only while it is still Nothing, so later document
                ' assignments reuse the same instance.
                If treeElementsDictonary Is Nothing Then
                    treeElementsDictonary = New Dictionary(Of String, System.Collections.ArrayList)
                End If

                ' The tree is filled between BeginUpdate and EndUpdate so it repaints once instead
                ' of after every added node.
                Me.TreeView1.BeginUpdate()
                FillCharacteristicsTree()
                Me.TreeView1.EndUpdate()

            End If
        End Set
    End Property


    Public Property StartNumber() As Integer
        Get
            Return mStartNumber
        End Get
        Set(ByVal value As Integer)
            ' The value is stored without range checks; zero or negative numbers are accepted as
            ' given.
            mStartNumber = value
        End Set
    End Property
    Public Property CreateBalloonForAllSheets() As Boolean
        Get
            Return mCreateBalloonForAllSheets
        End Get
        Set(ByVal value As Boolean)
            mCreateBalloonForAllSheets = value
        End Set
    End Property
    Public Property SheetNamesStartNumberList() As List(Of KeyValuePair(Of String, Integer))
        Get
            ' The list is returned by reference, so callers that add or remove pairs change the
            ' stored settings directly.
            Return mSheetNamesStartNumberList
        End Get
        Set(ByVal value As List(Of KeyValuePair(Of String, Integer)))
            mSheetNamesStartNumberList = value
        End Set
    End Property
    Public Property Prefix() As String
        Get
            Return mPrefix
        End Get
        Set(value As String)
            mPrefix = value
        End Set
    End Property


    Public Property KeyPrefix() As String
        Get
            Return mKeyPrefix
        End Get
        Set(value As String)
            mKeyPrefix = value
        End Set
    End Property

    Public Property Suffix() As String
        Get
            Return mSuffix
        End Get
        Set(value As String)
            mSuffix = value
        End Set
    End Property


    Public Property KeySuffix() As String
        Get
            Return mKeySuffix
        End Get
        Set(value As String)
            mKeySuffix = value
        End Set
    End Property


    Public Property NoteSplitCriteria() As String
        Get
            Return mNoteSplitCriteria
        End Get
        Set(value As String)
            ' Stored as given, including Nothing or an empty string, with no validation.
            mNoteSplitCriteria = value

        End Set
    End Property

End Class
End Namespace
