' Styles the characteristic grid and tree cells, runs the help button's image states, paints the
' title label and builds the right-click context menu for characteristics. The grid and tree
' right-click handlers find the row or node under the mouse and pass its object to
' SetContextMenuItemsStatus. That method shows, hides, enables and checks menu items from the
' focused object and the grid's current selection, and then the menu is shown. Load fills the
' classification combo boxes and appends the classification, method and AQL items to the context
' menu. SetResourceStrings sets the captions, and SetTreeList builds the tree's columns. The mouse
' handlers set mInitialized back to True when they finish.
Option Explicit On
Imports System.ComponentModel
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Security.Permissions
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports Inspection

Namespace Inspection
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Shared by every instance and reused for each value cell, so no font is created per paint.
    ''' Nothing here disposes it.
    ''' </summary>
    Private Shared ReadOnly mGdtValueFont As New System.Drawing.Font("SOLIDWORKS GDT", 10, FontStyle.Regular)

    ''' <summary>
    ''' The grid calls this for each visible cell on every repaint. Later assignments override
    ''' earlier ones, so their order sets the priority. The retired-number grey on the number
    ''' columns is replaced by the locked-balloon blue, and a state background replaces both. For
    ''' example, a locked Missing row paints pink, not blue. NotSelected only changes the text
    ''' colour, so a locked NotSelected row stays blue with grey text.
    ''' </summary>
    Private Sub GridViewCharacteristics_RowCellStyle(ByVal sender As Object, _
                                      ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) _
                                      Handles gridViewCharacteristics.RowCellStyle
        Try
            Dim view As GridView = TryCast(sender, GridView)
            ' Negative row handles are group and service rows that carry no characteristic, so
            ' only data rows are styled.
            If e.RowHandle >= 0 Then
                Dim oChar As ExtDrariViaCharacteristic = TryCast(gridViewCharacteristics.GetRow(e.RowHandle), ExtDrariViaCharacteristic)
                If e.Column.FieldName = "AttributeNumber" OrElse e.Column.FieldName = "BalloonNumber" Then
                    ' With balloons locked, a row that has lost its number is checked through its
                    ' backup number. For example, a backup of "12" parses to 12.0, and if 12.0 is
                    ' in mRetiredNumbers the number cells turn light grey. A backup that does not
                    ' parse as a Double leaves the cell unchanged.
                    If LockBalloons AndAlso oChar.AttributeNumber = "" Then
                        Dim nChar As Double = 0.0
                        If (Double.TryParse(oChar.BackupAttributeNumber, nChar)) Then
                            If mRetiredNumbers.Contains(nChar) Then
                                e.Appearance.BackColor = Color.LightGray
                            End If
                        End If
                    End If

                ElseIf e.Column.FieldName = "ValueString" Then
                    ' Both branches assign the same shared font, so every value cell gets it
                    ' whatever the characteristic type.
                    Select Case True
                        Case TypeOf oChar Is ExtGTOL
                            e.Appearance.Font = mGdtValueFont
                        Case Else
                            e.Appearance.Font = mGdtValueFont
                    End Select
                End If
                If oChar.IsBalloonNumberLocked Then
                    e.Appearance.BackColor = Color.FromArgb(167, 199, 231)
                End If
                ' Evaluated last so that the object's detection state wins over the lock and
                ' retired-number colours set above.
                Select Case oChar.State
                    Case ExtCADObjectState.Missing
                        e.Appearance.BackColor = Color.Pink
                    Case ExtCADObjectState.NotSelected
                        e.Appearance.ForeColor = Color.Gray
                    Case ExtCADObjectState.Updated
                        e.Appearance.BackColor = Color.LightBlue
                    Case ExtCADObjectState.NewlyDetected
                        e.Appearance.BackColor = Color.LightGreen
                End Select
            End If
        Catch ex As Exception
            ' Any exception raised while styling a cell is reported in a message box. Because this
            ' handler runs for each cell, a failing row can show a box for every cell that
            ' repaints.
            MsgBox(ex.Message, MsgBoxStyle.Critical, msgError)
        End Try
    End Sub

    ''' <summary>
    ''' Only the value font is applied here, with no lock, retired-number or state colours. The row
    ''' object is read from gridViewCharacteristics using this event's row handle.
    ''' </summary>
    Private Sub treeGridViewCharacteristics_RowCellStyle(ByVal sender As Object, _
                                      ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) _
                                      Handles treeGridViewCharacteristics.RowCellStyle
        Try
            Dim view As GridView = CType(sender, GridView)
            If e.RowHandle >= 0 Then
                Dim oChar As ExtDrariViaCharacteristic = CType(gridViewCharacteristics.GetRow(e.RowHandle), ExtDrariViaCharacteristic)
                If e.Column.FieldName = "ValueString" Then
                    Select Case True
                        Case TypeOf oChar Is ExtGTOL
                            e.Appearance.Font = mGdtValueFont
                        Case Else
                            e.Appearance.Font = mGdtValueFont
                    End Select
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, msgError)
        End Try
    End Sub


    ''' <summary>
    ''' Styles tree cells from the data record behind each node. The column is matched by Name,
    ''' which SetTreeList sets equal to the field name. A GTOL, a characteristic or an annotation in
    ''' the value column gets the shared value font, and records of any other type keep the default
    ''' font.
    ''' </summary>
    Private Sub TreeList_NodeCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles mTreeList.NodeCellStyle

        Dim drv As Object = mTreeList.GetDataRecordByNode(e.Node)
        If drv IsNot Nothing Then
            If e.Column.Name = "ValueString" Then
                Select Case True
                    Case TypeOf drv Is ExtGTOL
                        e.Appearance.Font = mGdtValueFont
                    Case TypeOf drv Is ExtDrariViaCharacteristic
                        e.Appearance.Font = mGdtValueFont
                    Case TypeOf drv Is ExtCADAnnotation
                        e.Appearance.Font = mGdtValueFont
                End Select
            End If
            ' drv is typed Object, so State is resolved at run time through late binding. This
            ' needs the record to expose a State member.
            Select Case drv.State
                Case ExtCADObjectState.Missing
                    e.Appearance.BackColor = Color.Pink
                Case ExtCADObjectState.NotSelected
                    e.Appearance.ForeColor = Color.Gray
                Case ExtCADObjectState.Updated
                    e.Appearance.BackColor = Color.LightBlue
                Case ExtCADObjectState.NewlyDetected
                    e.Appearance.BackColor = Color.LightGreen
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The handlers use image index 0 for normal, 1 for hover and 2 for pressed. The click shows
    ''' the pressed image before listeners of ShowHelp run.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Me.btnHelp.ImageIndex = 2
        RaiseEvent ShowHelp()
    End Sub

    ''' <summary>
    ''' Also handles MouseUp, which returns the image to the hover state after a press while the
    ''' pointer is still over the button.
    ''' </summary>
    Private Sub btnHelp_MouseOver(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.MouseHover, _
        btnHelp.MouseUp
        Me.btnHelp.ImageIndex = 1
    End Sub

    ''' <summary>
    ''' Leaving the button restores the normal image, whichever state came before.
    ''' </summary>
    Private Sub btnHelp_MouseOut(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.MouseLeave
        Me.btnHelp.ImageIndex = 0
    End Sub

    ''' <summary>
    ''' Tiles the background image one pixel column at a time, at x from 1 to Width-2 and y=1,
    ''' leaving a one-pixel margin at each side. A 200-pixel label, for example, draws the image 198
    ''' times. The text is then centred over the whole label.
    ''' </summary>
    Private Sub title_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblDrariVia.Paint
        Dim x As Integer

        'Loop through to paint background
        For x = 1 To lblDrariVia.Width - 2
            e.Graphics.DrawImage(My.Resources.pmpbg, New Point(x, 1))
        Next

        ' Create rectangle.
        Dim rect As New RectangleF(0, 0, lblDrariVia.Width, lblDrariVia.Height)

        ' Using blocks dispose the format and brush at the end of each paint, because these
        ' objects are created again on every repaint.
        Using format As New StringFormat()
            format.LineAlignment = StringAlignment.Center
            format.Alignment = StringAlignment.Center
            ' All three channels take ScrollDelay, so the text is a shade of grey. Color.FromArgb
            ' throws ArgumentException if the value is outside 0 to 255.
            Using textBrush As New SolidBrush(Color.FromArgb(ScrollDelay, ScrollDelay, ScrollDelay))
                e.Graphics.DrawString(lblDrariVia.Text, lblDrariVia.Font, _
                    textBrush, _
                    rect, format)
            End Using
        End Using
    End Sub

    Private Sub btnBalloonDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBalloonDocument.Click
        ' Passes this control as the sender and both flags as False. Handlers of BalloonDocument
        ' decide what the flags mean.
        RaiseEvent BalloonDocument(Me, False, False)
    End Sub

    ''' <summary>
    ''' On a right button release over a data row, the hit info supplies the row handle. The row's
    ''' characteristic sets up the menu, which is shown at the screen position from MousePosition.
    ''' The flag IsMouseOnIXFeatureManager is set on every mouse-up, not only on right clicks.
    ''' </summary>
    Private Sub gridviewCharacteristics_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gridViewCharacteristics.MouseUp

        Try
            If e.Button = MouseButtons.Right Then
                Dim hInfo As GridHitInfo = gridViewCharacteristics.CalcHitInfo(e.Location)
                If Not hInfo Is Nothing AndAlso hInfo.InRow Then
                    ' GetRow returns Object. The implicit narrowing assignment depends on late
                    ' binding, so a row of another type raises InvalidCastException, which the
                    ' Catch below reports.
                    Dim oFocusChar As ExtDrariViaCharacteristic = gridViewCharacteristics.GetRow(hInfo.RowHandle)
                    SetContextMenuItemsStatus(GridViewMenuStrip, oFocusChar)
                    GridViewMenuStrip.Show(MousePosition)
                End If
            End If
            ' Set whether or not a menu was shown, and before the Finally clause restores
            ' mInitialized.
            IsMouseOnIXFeatureManager = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, msgError)
        Finally
            mInitialized = True
        End Try
    End Sub

    ''' <summary>
    ''' Focus moves to the clicked node first so that FocusedNode and the record read from it match
    ''' the node under the cursor. mInitialized stays False while the menu is prepared and shown.
    ''' The Finally clause restores it even if something throws.
    ''' </summary>
    Private Sub treeList_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mTreeList.MouseClick
        Try
            If e.Button = MouseButtons.Right Then
                Dim hInfo As DevExpress.XtraTreeList.TreeListHitInfo = mTreeList.CalcHitInfo(e.Location)
                If Not hInfo Is Nothing AndAlso Not hInfo.Node Is Nothing Then
                    'Set focus first
                    mTreeList.FocusedNode = hInfo.Node
                    If Not mTreeList.FocusedNode Is Nothing Then
                        mInitialized = False
                        Dim selectedChar As Object
                        selectedChar = mTreeList.GetDataRecordByNode(mTreeList.FocusedNode)
                        ' Only ExtCADObject records get a menu. A right click on any other record
                        ' does nothing.
                        If TypeOf selectedChar Is ExtCADObject Then
                            SetContextMenuItemsStatus(GridViewMenuStrip, selectedChar)
                            ' Unlike the grid handler, the position is given in tree client
                            ' coordinates from the event, relative to mTreeList.
                            GridViewMenuStrip.Show(mTreeList, New Point(e.X, e.Y))
                        End If
                    End If
                End If
            End If
            IsMouseOnIXFeatureManager = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, msgError)
        Finally
            mInitialized = True
        End Try
    End Sub

    ''' <summary>
    ''' Runs once when the control loads. The property grid is hidden until something shows it.
    ''' </summary>
    Private Sub XCTUserControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mPropGrid.Visible = False
        ' One entry per enum value is added to both combo lists, in the order Enum.GetValues
        ' returns them. A given index therefore means the same classification in both lists.
        Dim categories As Array = System.Enum.GetValues(GetType(ExtAttributeClassification_e))
        For Each category As ExtAttributeClassification_e In categories
            classificationsToolStripMenuItem.ComboBox.Items.Add(EnumLocalizer.TranslateClassification(category).DisplayValue)
            cboClassifications.Items.Add(EnumLocalizer.TranslateClassification(category).DisplayValue)
        Next
        ' The three combo menu items are appended after the items already in the context menu, so
        ' they appear at its end.
        GridViewMenuStrip.Items.Add(classificationsToolStripMenuItem)
        GridViewMenuStrip.Items.Add(methodsToolStripMenuItem)
        GridViewMenuStrip.Items.Add(aqlToolStripMenuItem)


        mInitialized = True
    End Sub


    ''' <summary>
    ''' Copies the localized resource texts into the grid columns, property rows, buttons, dock
    ''' panels, context menu items and export items. Must run before these controls are shown for
    ''' the captions to appear localized. The Accept and Accept All captions are assigned again each
    ''' time the context menu is prepared.
    ''' </summary>
    Private Sub SetResourceStrings()


        'Set the column headers with resources text
        gridColCharNo.Caption = txtCharNo
        gridColSheet.Caption = txtSheet
        gridColType.Caption = txtType
        gridColSpec.Caption = txtSpecification
        gridColView.Caption = txtView
        'Set the row headers with resources text
        rowSelected.Properties.Caption = txtSelectedShort
        rowCharNumber.Properties.Caption = txtCharNo
        rowZone.Properties.Caption = txtCharZone
        rowValue.Properties.Caption = txtValue
        rowUnits.Properties.Caption = txtUnits
        rowMinusTol.Properties.Caption = txtMinusTol
        rowPlusTol.Properties.Caption = txtPlusTol
        rowLowerLimit.Properties.Caption = txtLowerLimit
        rowUpperLimit.Properties.Caption = txtUpperLimit
        rowClassification.Properties.Caption = txtClassification
        rowProcess.Properties.Caption = txtProcess
        rowComment.Properties.Caption = txtComments
        rowKey.Properties.Caption = txtKey
        rowSubType.Properties.Caption = txtSubType
        rowSheet.Properties.Caption = txtSheet
        rowView.Properties.Caption = txtView
        rowConfiguration.Properties.Caption = txtConfiguration
        rowReference.Properties.Caption = txtReference
        rowAQL.Properties.Caption = txtAQL
        rowAccept.Properties.Caption = txtAcceptShort
        rowReject.Properties.Caption = txtReject
        rowQty.Properties.Caption = txtQuantity
        rowSampleSize.Properties.Caption = txtSampleSize
        rowMethod.Properties.Caption = txtMethod
        'Button captions
        btnCreateNewProject.ToolTipText = tooltipNewProject & "/" & tooltipEditProject
        btnRedoExtract.ToolTipText = tooltipExtractAgain
        btnBalloonDocument.ToolTipText = toolTipBalloonDocument
        btnExportToExcel.ToolTipText = toolTipExportExcel
        btnExpand.ToolTipText = toolTipExpand
        btnCollapse.ToolTipText = toolTipCollapse
        btnAddCharacteristic.ToolTipText = tooltipAddCharacteristic
        'Docking controls
        TreeDockPanel.Text = txtCharacteristics
        PropertiesDockPanel.Text = txtProperties
        'Context menu item captions
        contextMenuItemSelectExtraction.Text = txtSelected
        contextMenuItemKey.Text = txtKey
        contextMenuItemAccept.Text = txtAccept
        contextMenuItemAcceptAll.Text = txtAcceptAll
        contextMenuItemMerge.Text = txtMerge
        contextMenuItemNoteSplit.Text = txtExplodeNote
        ' The quantity merge item reuses the general Merge text, so the two merge items read the
        ' same.
        contextMenuItemQtyMerge.Text = txtMerge
        contextMenuItemQtySplit.Text = txtQtySplit
        contextMenuItemGroup.Text = txtGroup
        contextMenuItemUngroup.Text = txtUngroup
        contextMenuGroupItemWithSharedBalloon.Text = txtGroupWithSharedBalloon
        'Export
        exportToSA.ToolTipText = txtExportIxprj
        ExportPDF.Text = txtExportTo2DPDF
        ExportPDF.ToolTipText = txtExportTo2DPDF
        ExportThreeDPDF.Text = txtExportTo3DPDF
        ExportThreeDPDF.ToolTipText = txtExportTo3DPDF
    End Sub

    ''' <summary>
    ''' Builds the characteristics tree in code and places it in the tree dock panel. Property and
    ''' column changes sit between BeginInit and EndInit so the tree lays itself out once, not after
    ''' each assignment.
    ''' </summary>
    Private Sub SetTreeList()

        mTreeList.BeginInit()
        mTreeList.Dock = DockStyle.Fill
        ' A new font object is created on each call of this method.
        mTreeList.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mTreeList.LookAndFeel.UseDefaultLookAndFeel = False
        mTreeList.Appearance.SelectedRow.BorderColor = Color.Navy
        mTreeList.Appearance.SelectedRow.Options.UseBorderColor = True
        mTreeList.Appearance.FocusedRow.BorderColor = Color.Navy
        mTreeList.Appearance.FocusedRow.Options.UseBorderColor = True
        mTreeList.ImageIndexFieldName = ""
        mTreeList.Location = New System.Drawing.Point(0, 0)
        mTreeList.Name = "mTreeList"
        mTreeList.OptionsDragAndDrop.DragNodesMode = DevExpress.XtraTreeList.DragNodesMode.Multiple
        mTreeList.OptionsMenu.EnableColumnMenu = False
        mTreeList.OptionsMenu.EnableFooterMenu = False
        mTreeList.OptionsView.ShowIndicator = False
        mTreeList.OptionsView.ShowVertLines = False
        mTreeList.SelectImageList = TreeNodeImageList
        mTreeList.TabIndex = 0
        mTreeList.TreeLevelWidth = 12
        ' The model answers cells by column Name and FindNodeByFieldValue looks up by FieldName,
        ' so each column carries its field in both.
        For Each field As String In {ExtCADObject.GUID_Field, ExtCADObject.Name_Field, ExtDrariViaCharacteristic.ValueString_Field}
            Dim column As DevExpress.XtraTreeList.Columns.TreeListColumn = mTreeList.Columns.AddField(field)
            column.Name = field
            ' The GUID column is added so that lookups by GUID work, but it stays hidden. Only the
            ' name and value columns are shown.
            column.Visible = field <> ExtCADObject.GUID_Field
        Next
        mTreeList.EndInit()

        'Dock the tree control to its parent
        TreeDockPanel_Container.Controls.Clear()
        TreeDockPanel_Container.Controls.Add(mTreeList)
        ' The filling tree is added before the tool strip. WinForms lays out docked controls from
        ' the back of the z-order, so the strip takes its edge first and the tree fills the space
        ' that remains.
        TreeDockPanel_Container.Controls.Add(toolStripCharTree)

    End Sub


    ''' <summary>
    ''' When called from a thread other than the one that owns the item's parent, the call re-enters
    ''' itself on that thread through Invoke. The re-entry then takes the Else branch. An item with
    ''' no current parent is set directly.
    ''' </summary>
    Private Sub SetToolStripItemVisibility(ByRef ctrl As ToolStripItem, isVisible As Boolean)

        If Not ctrl.GetCurrentParent Is Nothing AndAlso ctrl.GetCurrentParent.InvokeRequired Then
            ctrl.GetCurrentParent.Invoke(New SetToolstripVisibleInvoker(AddressOf SetToolStripItemVisibility), ctrl, isVisible)
        Else
            ctrl.Visible = isVisible
        End If
    End Sub

    ''' <summary>
    ''' Prepares the context menu for the focused object. With no object, every item is hidden. For
    ''' a NewlyDetected or Missing object, only the two accept items are made visible and the method
    ''' returns. The rest of the menu keeps whatever state the previous call left. Other objects
    ''' hide the accept items. Characteristics then get their full item set from the focused row and
    ''' the grid's current selection.
    ''' </summary>
    Private Sub SetContextMenuItemsStatus(ByRef contextMenu As ContextMenuStrip, _
                                          Optional ByRef focusedObject As ExtCADObject = Nothing)

        If contextMenu Is Nothing Then Exit Sub
        Dim items As ToolStripItemCollection = contextMenu.Items
        If items Is Nothing Then Exit Sub
        If focusedObject Is Nothing Then
            'Make all invisible and exit
            For Each ToolItem As ToolStripItem In items
                SetToolStripItemVisibility(ToolItem, False)
            Next
            Exit Sub
        End If

        If focusedObject.State = ExtCADObjectState.NewlyDetected OrElse focusedObject.State = ExtCADObjectState.Missing Then
            contextMenuItemAccept.Visible = True
            contextMenuItemAcceptAll.Visible = True
            ' Both branches assign the same captions, so the text does not depend on which of the
            ' two states applies.
            If focusedObject.State = ExtCADObjectState.NewlyDetected Then
                contextMenuItemAccept.Text = txtAccept
                contextMenuItemAcceptAll.Text = txtAcceptAll

            Else
                contextMenuItemAccept.Text = txtAccept
                contextMenuItemAcceptAll.Text = txtAcceptAll

            End If

            Exit Sub
        End If
        SetToolStripItemVisibility(contextMenuItemAccept, False)
        SetToolStripItemVisibility(contextMenuItemAcceptAll, False)

        If TypeOf focusedObject Is ExtDrariViaCharacteristic Then
            Dim oFocusedChar As ExtDrariViaCharacteristic = focusedObject
            ' The combo handlers are detached while the combos are set in code, so that
            ' SelectedIndexChanged does not fire and apply the value back to the characteristics.
            ' The handlers are attached again once the combos are set.
            RemoveHandler classificationsToolStripComboBox.SelectedIndexChanged, AddressOf ClassificationToolStripComboBox_SelectedIndexChanged
            RemoveHandler aqlToolStripComboBox.SelectedIndexChanged, AddressOf AQLToolStripComboBox_SelectedIndexChanged
            RemoveHandler methodsToolStripComboBox.SelectedIndexChanged, AddressOf MethodsToolStripComboBox_SelectedIndexChanged

            ' The lock and unlock items are mutually exclusive. Locking is offered but disabled
            ' for a characteristic that is not selected for inspection.
            If oFocusedChar.IsBalloonNumberLocked Then
                contextMenuItemLockBalloonNumber.Visible = False
                contextMenuItemUnLockBalloonNumber.Visible = True
            Else
                contextMenuItemLockBalloonNumber.Visible = True
                contextMenuItemUnLockBalloonNumber.Visible = False
                If Not oFocusedChar.Selected Then
                    contextMenuItemLockBalloonNumber.Enabled = False
                Else
                    contextMenuItemLockBalloonNumber.Enabled = True
                End If
            End If


            ' This branch runs when zero or several rows are selected. Items that only make sense
            ' for one characteristic are hidden. Passing Nothing clears the tick in the
            ' classification, AQL and method combos.
            If gridViewCharacteristics.SelectedRowsCount <> 1 Then
                'If a group is selected, AQL and Method value cannot be
                'synchronized for all the characteristics since the selected
                'characteristics number will spread in to two or more methods.
                'Hence disable these menu items.
                'and set the classification to null to remove any prior selected tick.
                SetToolStripItemVisibility(contextMenuItemQtySplit, False)
                SetToolStripItemVisibility(contextMenuItemZoomToSelection, False)
                SetToolStripItemVisibility(contextMenuItemNoteSplit, False)
                SetToolStripItemVisibility(contextMenuItemSpecialSeparator, False)
                SetToolStripItemVisibility(contextMenuItemQtyMerge, False)
                SetToolStipMenuItemLabelComboItemSelected(classificationsToolStripMenuItem, Nothing)
                SetToolStipMenuItemLabelComboItemSelected(aqlToolStripMenuItem, Nothing)
                SetToolStipMenuItemLabelComboItemSelected(methodsToolStripMenuItem, Nothing)
            Else
                SetToolStripItemVisibility(contextMenuItemZoomToSelection, True)
                If oFocusedChar.Type = ExtAttributeType_e.Note Then
                    'Split notes
                    SetToolStripItemVisibility(contextMenuItemNoteSplit, True)
                    ' Split is enabled only for a note selected for inspection. The later note
                    ' check below can override this value.
                    contextMenuItemNoteSplit.Enabled = oFocusedChar.Selected
                    SetToolStripItemVisibility(contextMenuItemSpecialSeparator, True)
                End If


                ' For example, a characteristic with 3 occurrences numbered "7" offers a quantity
                ' split. The same characteristic numbered "7.1", or one with a single occurrence,
                ' does not.
                If oFocusedChar.AttributeOccurrences > 1 AndAlso Not oFocusedChar.AttributeNumber.Contains(".") Then
                    'Qty split
                    SetToolStripItemVisibility(contextMenuItemQtySplit, True)
                    contextMenuItemQtySplit.Enabled = True
                Else
                    SetToolStripItemVisibility(contextMenuItemQtySplit, False)
                    contextMenuItemQtySplit.Enabled = False
                End If
                'Qty merge
                SetToolStripItemVisibility(contextMenuItemQtyMerge, False)
                contextMenuItemQtyMerge.Enabled = False
                SetToolStipMenuItemLabelComboItemSelected(classificationsToolStripMenuItem, oFocusedChar.DisplayClassification)
                SetToolStipMenuItemLabelComboItemSelected(aqlToolStripMenuItem, oFocusedChar.AQL)
                SetToolStipMenuItemLabelComboItemSelected(methodsToolStripMenuItem, oFocusedChar.InspectionMethod)
            End If

            AddHandler classificationsToolStripComboBox.SelectedIndexChanged, AddressOf ClassificationToolStripComboBox_SelectedIndexChanged
            AddHandler aqlToolStripComboBox.SelectedIndexChanged, AddressOf AQLToolStripComboBox_SelectedIndexChanged
            AddHandler methodsToolStripComboBox.SelectedIndexChanged, AddressOf MethodsToolStripComboBox_SelectedIndexChanged

            SetToolStripItemVisibility(contextMenuItemKey, False)
            SetToolStripItemVisibility(contextMenuItemSelectExtraction, True)

            ' Both flags start True because GetToolTipFlagStatus only clears them. With no
            ' selected rows they stay True, and both items show as checked.
            Dim isSelected As Boolean = True
            Dim isKeyChar As Boolean = True
            GetToolTipFlagStatus(isSelected, isKeyChar)
            SetToolStripMenuItemCheckState(contextMenuItemSelectExtraction, isSelected)
            SetToolStripMenuItemCheckState(contextMenuItemKey, isKeyChar)

            contextMenuItemSelectExtraction.Enabled = True
            contextMenuItemKey.Enabled = True
            Dim bIsLockedBalloonPresent As Boolean = False
            ' A locked balloon anywhere in the selection disables the select and key items. It
            ' also disables the grouping submenu below, even when the focused row itself is
            ' unlocked.
            Dim iSelectedRows() As Integer = gridViewCharacteristics.GetSelectedRows()
            If Not iSelectedRows Is Nothing AndAlso iSelectedRows.Count > 0 Then
                For i As Integer = 0 To iSelectedRows.Count - 1
                    Dim iRowHandle As Integer = iSelectedRows(i)
                    Dim oChar As ExtDrariViaCharacteristic = gridViewCharacteristics.GetRow(iRowHandle)
                    If oChar IsNot Nothing AndAlso oChar.IsBalloonNumberLocked Then
                        contextMenuItemSelectExtraction.Enabled = False
                        contextMenuItemKey.Enabled = False
                        bIsLockedBalloonPresent = True
                        Exit For
                    End If
                Next
            End If
            SetToolStripItemVisibility(classificationsToolStripMenuItem, True)
            SetToolStripItemVisibility(aqlToolStripMenuItem, True)
            SetToolStripItemVisibility(methodsToolStripMenuItem, True)
            SetToolStripItemVisibility(contextMenuGrouping, True)
            ' Applies to notes whatever the number of selected rows. It enables split unless the
            ' balloon is locked, which replaces the Selected-based value set above.
            If oFocusedChar.Type = ExtAttributeType_e.Note Then
                'Split notes
                SetToolStripItemVisibility(contextMenuItemNoteSplit, True)
                contextMenuItemNoteSplit.Enabled = True
                If oFocusedChar.IsBalloonNumberLocked Then
                    contextMenuItemNoteSplit.Enabled = False
                End If
            End If
            ' The group-with-shared-balloon item follows the plain group item, so both use the
            ' same grouping rule.
            contextMenuItemGroup.Enabled = IsValidSelectionForGrouping()
            contextMenuGroupItemWithSharedBalloon.Enabled = contextMenuItemGroup.Enabled
            contextMenuItemUngroup.Enabled = IsValidSelectionForUnGrouping()
            ' Merge to a single instance is considered only when several rows are selected and the
            ' focused row is not a note. Otherwise the hidden state set earlier remains.
            If gridViewCharacteristics.SelectedRowsCount <> 1 AndAlso oFocusedChar.Type <> ExtAttributeType_e.Note Then 'qty merge should work only for multiple select rows
                If IsValidForMergeToSingleInstance() Then
                    SetToolStripItemVisibility(contextMenuItemQtyMerge, True)
                    contextMenuItemQtyMerge.Enabled = True
                Else
                    SetToolStripItemVisibility(contextMenuItemQtyMerge, False)
                    contextMenuItemQtyMerge.Enabled = False
                End If
            End If

            ' The grouping submenu is enabled when any of its actions is enabled, unless a locked
            ' balloon is present in the selection.
            If bIsLockedBalloonPresent Then
                contextMenuGrouping.Enabled = False
            ElseIf contextMenuItemGroup.Enabled OrElse contextMenuGroupItemWithSharedBalloon.Enabled OrElse
                contextMenuItemUngroup.Enabled OrElse contextMenuItemQtyMerge.Enabled OrElse
                contextMenuItemQtySplit.Enabled Then
                contextMenuGrouping.Enabled = True
            Else
                contextMenuGrouping.Enabled = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Combines the flags over all selected rows with a logical AND, so callers must pass True for
    ''' both flags. A row that is not a characteristic clears both flags and stops the loop. For
    ''' example, rows with (Selected, Key) of (True, False) and then (False, True) clear Key on the
    ''' first row and Selected on the second. The loop then exits early.
    ''' </summary>
    Private Sub GetToolTipFlagStatus(ByRef isAllSelectedForInspection As Boolean, ByRef isAllKeyCharacteristics As Boolean)
        'Common flag for multi select status
        Dim iSelectedRows() As Integer = gridViewCharacteristics.GetSelectedRows()
        If Not iSelectedRows Is Nothing AndAlso iSelectedRows.Count > 0 Then
            For i As Integer = 0 To iSelectedRows.Count - 1
                Dim iRowHandle As Integer = iSelectedRows(i)
                Dim oChar As ExtDrariViaCharacteristic = gridViewCharacteristics.GetRow(iRowHandle)
                If oChar Is Nothing Then
                    isAllSelectedForInspection = False
                    isAllKeyCharacteristics = False
                    Exit For
                End If
                If Not oChar.Selected Then isAllSelectedForInspection = False
                If Not oChar.Key Then isAllKeyCharacteristics = False

                ' Once both flags are False no further row can change them, so the remaining rows
                ' are skipped.
                If Not isAllSelectedForInspection AndAlso Not isAllKeyCharacteristics Then
                    Exit For
                End If
            Next
        End If
    End Sub
End Class
End Namespace
