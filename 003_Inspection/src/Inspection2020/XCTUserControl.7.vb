' Runs the characteristic-tree user control: on load it fills the classification lists and the
' grid menu, and it applies localized captions and tree-list settings. Its main job is to decide
' which context-menu commands fit the focused CAD object and the rows selected in
' gridViewCharacteristics. The selection checks for grouping, ungrouping and quantity merge read
' the same mDataSource.GroupedGUIDCounts table that RemoveChildFromParent keeps current when
' characteristics are removed. UpdateCADObject applies "Selected" and "STATE" changes recursively
' over the parent/child tree and raises ItemAdded or ItemDeleted for each object it changes. When
' LockBalloons is set, rejected objects first hand their balloon numbers to AddToRetiredNumbers.
Option Strict Off
Option Explicit On

Namespace Inspection2020
Partial Public Class XCTUserControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Hides the property grid and fills both classification combos with every
    ''' ExtAttributeClassification_e value. It then adds the three label-combo menu items to
    ''' GridViewMenuStrip and finally sets mInitialized.
    ''' </summary>
    Private Sub XCTUserControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mPropGrid.Visible = False


        ' One array feeds both the standalone combo box and the menu-hosted combo, so both list
        ' the same values in the same order.
        Dim classificationValues As Array = [Enum].GetValues(GetType(ExtAttributeClassification_e))
        cboClassifications.Items.AddRange(classificationValues)

        ' The menu-hosted ComboBox is filled one item at a time from the same values.
        For Each classification As ExtAttributeClassification_e In classificationValues
            classificationsToolStripMenuItem.ComboBox.Items.Add(classification)
        Next

        ' A ToolStripItem belongs to only one ToolStrip, so adding these three items here moves
        ' them into GridViewMenuStrip.
        GridViewMenuStrip.Items.Add(classificationsToolStripMenuItem)
        GridViewMenuStrip.Items.Add(methodsToolStripMenuItem)
        GridViewMenuStrip.Items.Add(aqlToolStripMenuItem)

        ' Set last, after the lists and menu are filled, so code that tests mInitialized sees a
        ' populated control.
        mInitialized = True

    End Sub

    ''' <summary>
    ''' Set the Resource strings
    ''' </summary>
    Private Sub SetResourceStrings()
        ' Captions come from AppStrings, so every label follows the current resource culture; the
        ' same string can serve a grid column and a property row, such as txtCharNo and txtSheet.
        gridColCharNo.Caption = AppStrings.txtCharNo
        gridColSheet.Caption = AppStrings.txtSheet
        gridColType.Caption = AppStrings.txtType
        gridColSpec.Caption = AppStrings.txtSpecification
        rowSelected.Properties.Caption = AppStrings.txtSelectedShort
        rowCharNumber.Properties.Caption = AppStrings.txtCharNo
        rowZone.Properties.Caption = AppStrings.txtCharZone
        rowValue.Properties.Caption = AppStrings.txtValue
        rowUnits.Properties.Caption = AppStrings.txtUnits
        rowMinusTol.Properties.Caption = AppStrings.txtMinusTol
        rowPlusTol.Properties.Caption = AppStrings.txtPlusTol
        rowLowerLimit.Properties.Caption = AppStrings.txtLowerLimit
        rowUpperLimit.Properties.Caption = AppStrings.txtUpperLimit
        rowClassification.Properties.Caption = AppStrings.txtClassification
        rowProcess.Properties.Caption = AppStrings.txtProcess
        rowComment.Properties.Caption = AppStrings.txtComments
        rowKey.Properties.Caption = AppStrings.txtKey
        rowSubType.Properties.Caption = AppStrings.txtSubType
        rowSheet.Properties.Caption = AppStrings.txtSheet
        rowView.Properties.Caption = AppStrings.txtView
        rowConfiguration.Properties.Caption = AppStrings.txtConfiguration
        rowReference.Properties.Caption = AppStrings.txtReference
        rowAQL.Properties.Caption = AppStrings.txtAQL
        rowAccept.Properties.Caption = AppStrings.txtAcceptShort
        rowReject.Properties.Caption = AppStrings.txtReject
        rowQty.Properties.Caption = AppStrings.txtQuantity
        rowSampleSize.Properties.Caption = AppStrings.txtSampleSize
        rowMethod.Properties.Caption = AppStrings.txtMethod

        ' One button serves both creating and editing a project, so its tooltip joins both strings
        ' with a slash.
        btnCreateNewProject.ToolTipText = AppStrings.tooltipNewProject & "/" & AppStrings.tooltipEditProject
        btnRedoExtract.ToolTipText = AppStrings.tooltipExtractAgain
        btnBalloonDocument.ToolTipText = AppStrings.toolTipBalloonDocument
        btnExportToExcel.ToolTipText = AppStrings.toolTipExportExcel
        btnExpand.ToolTipText = AppStrings.toolTipExpand
        btnCollapse.ToolTipText = AppStrings.toolTipCollapse
        btnAddCharacteristic.ToolTipText = AppStrings.tooltipAddCharacteristic


        TreeDockPanel.Text = AppStrings.txtCharacteristics
        PropertiesDockPanel.Text = AppStrings.txtProperties

        contextMenuItemSelectExtraction.Text = AppStrings.txtSelected
        contextMenuItemKey.Text = AppStrings.txtKey
        contextMenuItemAccept.Text = AppStrings.txtAccept
        contextMenuItemAcceptAll.Text = AppStrings.txtAcceptAll
        contextMenuItemMerge.Text = AppStrings.txtMerge
        contextMenuItemNoteSplit.Text = AppStrings.txtExplodeNote
        ' The quantity-merge item reuses txtMerge, so both merge commands show the same label.
        contextMenuItemQtyMerge.Text = AppStrings.txtMerge
        contextMenuItemQtySplit.Text = AppStrings.txtQtySplit
        contextMenuItemGroup.Text = AppStrings.txtGroup
        contextMenuItemUngroup.Text = AppStrings.txtUngroup
        contextMenuGroupItemWithSharedBalloon.Text = AppStrings.txtGroupWithSharedBalloon

        exportToSA.ToolTipText = AppStrings.txtExportIxprj

        ' Both export items use one string for their text and their tooltip.
        ExportPDF.Text = AppStrings.txtExportTo2DPDF
        ExportPDF.ToolTipText = AppStrings.txtExportTo2DPDF

        ExportThreeDPDF.Text = AppStrings.txtExportTo3DPDF
        ExportThreeDPDF.ToolTipText = AppStrings.txtExportTo3DPDF
    End Sub

    ''' <summary>
    ''' Set the TreeList control properties
    ''' </summary>
    Private Sub SetTreeList()

        ' BeginInit and EndInit bracket the property changes so the tree list applies them as one
        ' batch.
        mTreeList.BeginInit()
        mTreeList.Dock = System.Windows.Forms.DockStyle.Fill
        mTreeList.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        mTreeList.LookAndFeel.UseDefaultLookAndFeel = False
        mTreeList.Appearance.SelectedRow.BorderColor = Color.Navy
        mTreeList.Appearance.SelectedRow.Options.UseBorderColor = True
        mTreeList.Appearance.FocusedRow.BorderColor = Color.Navy
        mTreeList.Appearance.FocusedRow.Options.UseBorderColor = True
        mTreeList.ImageIndexFieldName = ""
        mTreeList.Location = New System.Drawing.Point(0, 0)
        mTreeList.Name = "mTreeList"
        ' Node dragging is enabled, while the column and footer menus are turned off.
        mTreeList.OptionsBehavior.DragNodes = True
        mTreeList.OptionsMenu.EnableColumnMenu = False
        mTreeList.OptionsMenu.EnableFooterMenu = False
        mTreeList.OptionsView.ShowIndicator = False
        mTreeList.OptionsView.ShowVertLines = False
        mTreeList.SelectImageList = TreeNodeImageList
        mTreeList.TabIndex = 0
        mTreeList.TreeLevelWidth = 12
        mTreeList.EndInit()

        ' Clearing first keeps repeated calls from stacking controls. WinForms docks from the back
        ' of the z-order, so the tool strip, added last, takes its edge first, and the Fill-docked
        ' tree gets the remaining area.
        TreeDockPanel_Container.Controls.Clear()
        TreeDockPanel_Container.Controls.Add(mTreeList)
        TreeDockPanel_Container.Controls.Add(toolStripCharTree)


    End Sub

    ''' <summary>
    ''' set the item checked status on the context menu based on the currentTree nodeValue
    ''' </summary>
    ''' <param name="contextMenu">contextMenu Item to set the checked status on</param>
    ''' <param name="focusedObject">currentTreeNode node, can be null if no tree item selected</param>
    Private Sub SetContextMenuItemsStatus(ByRef contextMenu As ContextMenuStrip, Optional ByRef focusedObject As ExtCADObject = Nothing)


        ' Nothing to configure without a menu or an item collection.
        If contextMenu Is Nothing Then
            Exit Sub
        End If
        Dim items As System.Windows.Forms.ToolStripItemCollection = contextMenu.Items
        If items Is Nothing Then
            Exit Sub
        End If

        ' With no focused object, every item in the passed menu is hidden.
        If focusedObject Is Nothing Then
            For Each item As ToolStripItem In items
                item.Visible = False
            Next
        Else
            ' Newly detected or missing objects only need Accept and Accept All shown; other items
            ' keep their current visibility.
            If focusedObject.State = ExtCADObjectState.NewlyDetected OrElse _
             focusedObject.State = ExtCADObjectState.Missing Then
                contextMenuItemAccept.Visible = True
                contextMenuItemAcceptAll.Visible = True
                If focusedObject.State = ExtCADObjectState.NewlyDetected Then
                    contextMenuItemAccept.Text = AppStrings.txtAccept
                    contextMenuItemAcceptAll.Text = AppStrings.txtAcceptAll
                Else
                    contextMenuItemAccept.Text = AppStrings.txtAccept
                    contextMenuItemAcceptAll.Text = AppStrings.txtAcceptAll
                End If
            ElseIf TypeOf focusedObject Is ExtDrariViaCharacteristic Then
                Dim characteristic As ExtDrariViaCharacteristic = CType(focusedObject, ExtDrariViaCharacteristic)
                ' Zero or several selected rows hide every command that acts on a single
                ' characteristic.
                If gridViewCharacteristics.SelectedRowsCount <> 1 Then
                    contextMenuItemZoomToSelection.Visible = False
                    contextMenuItemKey.Visible = False
                    contextMenuItemSelectExtraction.Visible = False
                    contextMenuItemQtySplit.Visible = False
                    contextMenuItemNoteSplit.Visible = False
                    contextMenuItemSpecialSeparator.Visible = False
                    contextMenuItemQtySplit.Visible = False
                    contextMenuItemQtyMerge.Visible = False
                    classificationsToolStripMenuItem.Visible = False
                    aqlToolStripMenuItem.Visible = False
                    methodsToolStripMenuItem.Visible = False
                Else
                    contextMenuItemZoomToSelection.Visible = True
                    ' The Key and Selected items show check marks that mirror the characteristic's
                    ' own flags.
                    Me.SetToolStripMenuItemCheckState(contextMenuItemKey, characteristic.Key)
                    Me.SetToolStripMenuItemCheckState(contextMenuItemSelectExtraction, characteristic.Selected)
                    If characteristic.Type = ExtAttributeType_e.Note Then
                        contextMenuItemNoteSplit.Visible = True
                        ' This relies on the Selected check state set just above, so note
                        ' splitting is enabled only for a selected note.
                        contextMenuItemNoteSplit.Enabled = contextMenuItemSelectExtraction.Checked
                        contextMenuItemSpecialSeparator.Visible = True
                    End If
                    ' Quantity split needs more than one occurrence and a number without a dot.
                    ' For example, "5" with 3 occurrences shows the item, but "5.1" hides it.
                    If characteristic.AttributeOccurrences > 1 AndAlso Not characteristic.AttributeNumber.Contains(".") Then
                        contextMenuItemQtySplit.Visible = True
                        contextMenuItemQtySplit.Enabled = True
                    Else
                        contextMenuItemQtySplit.Visible = False
                        contextMenuItemQtySplit.Enabled = False
                    End If
                    ' Merge starts hidden here and is shown again further down only for a
                    ' multi-row selection that passes IsValidForMergeToSingleInstance.
                    contextMenuItemQtyMerge.Visible = False
                    contextMenuItemQtyMerge.Enabled = False
                    ' Presets each label combo to the characteristic's current classification, AQL
                    ' and inspection method.
                    Me.SetToolStipMenuItemLabelComboItemSelected(classificationsToolStripMenuItem, characteristic.Classification)
                    Me.SetToolStipMenuItemLabelComboItemSelected(aqlToolStripMenuItem, characteristic.AQL)
                    Me.SetToolStipMenuItemLabelComboItemSelected(methodsToolStripMenuItem, characteristic.InspectionMethod)

                End If
                ' The grouping submenu is always visible for a characteristic; only its enabled
                ' state varies.
                contextMenuGrouping.Visible = True
                ' Notes cannot be grouped with or without a shared balloon, but a note selection
                ' can still be ungrouped.
                If characteristic.Type = ExtAttributeType_e.Note Then
                    contextMenuItemGroup.Enabled = False
                    contextMenuGroupItemWithSharedBalloon.Enabled = False
                    contextMenuItemUngroup.Enabled = IsValidSelectionForUnGrouping()
                    contextMenuItemNoteSplit.Visible = True
                Else
                    contextMenuItemGroup.Enabled = IsValidSelectionForGrouping()
                    contextMenuGroupItemWithSharedBalloon.Enabled = contextMenuItemGroup.Enabled
                    contextMenuItemUngroup.Enabled = IsValidSelectionForUnGrouping()
                    ' IsValidForMergeToSingleInstance itself needs at least two rows, so a
                    ' zero-row selection never shows merge.
                    If gridViewCharacteristics.SelectedRowsCount <> 1 Then
                        If IsValidForMergeToSingleInstance() Then
                            contextMenuItemQtyMerge.Visible = True
                            contextMenuItemQtyMerge.Enabled = True
                        Else
                            contextMenuItemQtyMerge.Visible = False
                            contextMenuItemQtyMerge.Enabled = False
                        End If
                    End If
                End If
                ' The parent submenu is enabled only when at least one of its commands is enabled,
                ' so it never opens onto a fully disabled list.
                If contextMenuItemGroup.Enabled OrElse contextMenuGroupItemWithSharedBalloon.Enabled OrElse contextMenuItemUngroup.Enabled OrElse contextMenuItemQtyMerge.Enabled OrElse contextMenuItemQtySplit.Enabled Then
                    contextMenuGrouping.Enabled = True
                Else
                    contextMenuGrouping.Enabled = False
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns True only if the selection is exactly one whole group with read-only occurrences.
    ''' That means two or more rows, all with a non-empty GroupGUID listed in GroupedGUIDCounts, and
    ''' no row with editable occurrences. For example, a recorded count of 3 with 3 matching rows
    ''' gives 3-1-1-1 = 0 and True; 2 rows leave 1 and give False.
    ''' </summary>
    Private Function IsValidForMergeToSingleInstance() As Boolean
        Dim selectedRows() As Integer = gridViewCharacteristics.GetSelectedRows
        If Not selectedRows Is Nothing AndAlso selectedRows.Count > 1 Then
            ' The -1 start is replaced by the recorded group count when the first row is read.
            Dim groupCount As Integer = -1
            Dim GroupGUID As String = Nothing

            For i As Integer = 0 To selectedRows.Count - 1
                Dim characteristic As ExtDrariViaCharacteristic = CType(gridViewCharacteristics.GetRow(selectedRows(i)), ExtDrariViaCharacteristic)
                ' A single row whose occurrences can still be edited rules out the merge.
                If characteristic.AttributeOccurrencesReadOnly = False Then
                    Return False
                End If

                If i = 0 Then
                    GroupGUID = characteristic.GroupGUID
                    If Not String.IsNullOrEmpty(GroupGUID) AndAlso mDataSource.GroupedGUIDCounts.ContainsKey(GroupGUID) Then
                        groupCount = mDataSource.GroupedGUIDCounts(GroupGUID)
                        groupCount -= 1
                    Else
                        Return False
                    End If

                Else
                    If characteristic.GroupGUID = GroupGUID Then
                        groupCount -= 1
                    Else
                        Return False
                    End If
                End If

            Next
            If groupCount = 0 Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Uses the same whole-group count as the merge check, but without the read-only test. For
    ''' example, 4 selected rows of a 4-member group reach 0 and pass, while 3 of them leave 1 and
    ''' fail.
    ''' </summary>
    Private Function IsValidSelectionForUnGrouping() As Boolean
        Dim selectedRows() As Integer = gridViewCharacteristics.GetSelectedRows
        If Not selectedRows Is Nothing AndAlso selectedRows.Count > 1 Then
            Dim groupCount As Integer = -1
            Dim GroupGUID As String = Nothing

            For i As Integer = 0 To selectedRows.Count - 1
                Dim characteristic As ExtDrariViaCharacteristic = CType(gridViewCharacteristics.GetRow(selectedRows(i)), ExtDrariViaCharacteristic)
                If i = 0 Then
                    GroupGUID = characteristic.GroupGUID
                    If Not String.IsNullOrEmpty(GroupGUID) AndAlso mDataSource.GroupedGUIDCounts.ContainsKey(GroupGUID) Then
                        groupCount = mDataSource.GroupedGUIDCounts(GroupGUID)
                        groupCount -= 1
                    Else
                        Return False
                    End If

                Else
                    If characteristic.GroupGUID = GroupGUID Then
                        groupCount -= 1
                    Else
                        Return False
                    End If
                End If

            Next
            If groupCount = 0 Then
                Return True
            End If
        End If
        Return False
    End Function


    ''' <summary>
    ''' Grouping needs at least two rows, each one position after the previous entry in the
    ''' GetSelectedRows order, and none already grouped. For example, rows 4,5,6 pass, but 4,5,7
    ''' fail at 7 because 7 &gt; 5+1.
    ''' </summary>
    Private Function IsValidSelectionForGrouping() As Boolean
        Dim selectedRows() As Integer = gridViewCharacteristics.GetSelectedRows
        If Not selectedRows Is Nothing AndAlso selectedRows.Count > 1 Then
            Dim index As Integer = -1
            For i As Integer = 0 To selectedRows.Count - 1
                Dim selrow As Integer = selectedRows(i)
                If index <> -1 Then
                    If selrow > index + 1 Then
                        Return False
                    End If
                End If
                Dim characteristic As ExtDrariViaCharacteristic = CType(gridViewCharacteristics.GetRow(selrow), ExtDrariViaCharacteristic)
                ' With balloons unlocked, every row must also be marked Selected; with
                ' LockBalloons set this check is skipped.
                If LockBalloons = False AndAlso characteristic.Selected = False Then
                    Return False
                End If
                If Not String.IsNullOrEmpty(characteristic.GroupGUID) Then
                    Return False
                End If
                index = selrow
            Next
            ' Reached only when every row passed all checks.
            Return True
        End If
        Return False
    End Function


    ''' <summary>
    ''' Check if whole branch has the specified state (all False/ all True)
    ''' </summary>
    ''' <param name="focusedNode">Root of the branch to check</param>
    ''' <param name="field">Name of the state to check ("Key" or "Selected")</param>
    Private Function ChildNodesState(ByRef focusedNode As ExtCADObject, ByVal field As String) As Boolean
        ' The function name is the accumulator. A branch starts at True, ANDs in each child's
        ' result, and a leaf characteristic returns its Key or Selected flag. A leaf that is not a
        ' characteristic, or an unknown field name, gives True.
        ChildNodesState = True
        Dim children As ArrayList = focusedNode.Children
        If Not children Is Nothing AndAlso children.Count > 0 Then
            For Each child As ExtCADObject In children
                ' And, not AndAlso, so every child is still visited after a False. For example,
                ' leaf results True and False give False for the parent.
                ChildNodesState = ChildNodesState And ChildNodesState(child, field)
            Next
        ElseIf TypeOf (focusedNode) Is ExtDrariViaCharacteristic Then
            Dim characteristic As ExtDrariViaCharacteristic = CType(focusedNode, ExtDrariViaCharacteristic)
            Select Case field
                Case "Key"
                    ChildNodesState = characteristic.Key
                Case "Selected"
                    ChildNodesState = characteristic.Selected
            End Select
        End If
    End Function

    ''' <summary>
    ''' Updates DocumentData recursively
    ''' </summary>
    ''' <param name="CADDocument">Reference to ExtCADObject</param>
    ''' <param name="fieldName">Specify the property which value should be updated</param>
    ''' <param name="newValue">Reference to new value as Object type</param>
    Private Sub ProcessCADDocumentChildren(ByRef CADDocument As ExtCADDocument,
                                           ByVal fieldName As String,
                                           ByRef newValue As Object)

        ' Sheets are delegated to ProcessSheet and annotations to ProcessCADAnnotation. Other
        ' child types are skipped, and the document itself is updated last.
        If Not CADDocument Is Nothing Then
            Dim children As ArrayList = CADDocument.Children
            If children IsNot Nothing Then
                For Each Child As ExtCADObject In children

                    If TypeOf Child Is ExtSheet Then
                        ProcessSheet(CType(Child, ExtSheet), fieldName, newValue)

                    ElseIf TypeOf Child Is ExtCADAnnotation Then
                        ' For the "#" field, each annotation first gets a fresh number from
                        ' GetNextAvailableNumber. Because newValue is ByRef, the next annotation
                        ' and the caller see the last number handed out.
                        If fieldName.Equals("#") Then
                            newValue = GetNextAvailableNumber(newValue, CType(Child, ExtCADAnnotation))
                        End If
                        ProcessCADAnnotation(CType(Child, ExtCADAnnotation),
                                                fieldName,
                                                newValue)

                    End If

                Next

            End If

            ' The document's own update uses newValue as it stands after all children, which for
            ' "#" is the last number assigned.
            UpdateCADObject(CADDocument, fieldName, newValue)

        End If

    End Sub

    ''' <summary>
    ''' Handles only the "Selected" and "STATE" field names; any other name leaves the object
    ''' untouched. A Nothing object is ignored, which also ends the upward recursion at the root.
    ''' </summary>
    Public Sub UpdateCADObject(ByRef CADObject As ExtCADObject,
                               ByVal fieldName As String,
                               ByRef newValue As Object)
        If Not CADObject Is Nothing Then
            If fieldName.Equals("Selected") Then
                Dim currentState As ExtCADObjectState = CADObject.State
                ' Skips objects already in the target state. For example, newValue True on an
                ' object whose State is Selected changes nothing and raises no event.
                If Not If(newValue.Equals(True), currentState = ExtCADObjectState.Selected, currentState = ExtCADObjectState.NotSelected) Then
                    If newValue.Equals(True) Then
                        'mark from NewlyDetected to Selected
                        CADObject.State = ExtCADObjectState.Selected
                        RaiseEvent ItemAdded(Me, CADObject)
                        ' Selecting walks up through each parent so ancestors become Selected too;
                        ' the walk stops at an ancestor already Selected or at a Nothing parent.
                        ' Deselecting does not propagate upward.
                        UpdateCADObject(CADObject.Parent, fieldName, newValue)
                    Else
                        'mark from NewlyDetected or Selected  to NotSelected
                        CADObject.State = ExtCADObjectState.NotSelected
                        RaiseEvent ItemDeleted(Me, CADObject)
                    End If
                End If
            ElseIf fieldName.Equals("STATE") Then
                ' The requested state acts as a command. Unknown resolves pending objects:
                ' NewlyDetected is accepted and Missing is rejected. NewlyDetected re-accepts an
                ' object extracted again, and Missing removes objects already marked missing.
                Dim newState As ExtCADObjectState = CType(newValue, ExtCADObjectState)
                Select Case newState
                    Case ExtCADObjectState.Unknown
                        ' Accepting restores the attribute number saved in BackupAttributeNumber
                        ' before the object returns to Selected.
                        If CADObject.State = ExtCADObjectState.NewlyDetected Then
                            'accepted
                            CADObject.State = ExtCADObjectState.Selected
                            If TypeOf CADObject Is ExtDrariViaCharacteristic Then
                                CType(CADObject, ExtDrariViaCharacteristic).AttributeNumber = CType(CADObject, ExtDrariViaCharacteristic).BackupAttributeNumber
                            ElseIf TypeOf CADObject Is ExtCADAnnotation Then
                                ' An annotation restores only its first characteristic, so
                                ' DrariViaCharacteristics must hold at least one entry.
                                CType(CADObject, ExtCADAnnotation).DrariViaCharacteristics(0).AttributeNumber = CType(CADObject, ExtCADAnnotation).DrariViaCharacteristics(0).BackupAttributeNumber
                            End If

                            RaiseEvent ItemAdded(Me, CADObject)

                        ElseIf CADObject.State = ExtCADObjectState.Missing Then
                            'rejected
                            If LockBalloons Then
                                ' A sheet's direct annotations are retired one by one; for any
                                ' other child, such as a view, its own children are retired
                                ' instead.
                                If TypeOf CADObject Is ExtSheet Then
                                    For Each annotation As ExtCADObject In CADObject.Children
                                        If TypeOf annotation Is ExtCADAnnotation Then
                                            AddToRetiredNumbers(CType(annotation, ExtCADAnnotation).GetMajorBalloonNumber)
                                        Else
                                            For Each characteristic As ExtCADObject In annotation.Children
                                                AddToRetiredNumbers(CType(characteristic, ExtCADAnnotation).GetMajorBalloonNumber)
                                            Next

                                        End If
                                    Next
                                ElseIf TypeOf CADObject Is ExtView Then
                                    For Each annotation As ExtCADObject In CADObject.Children
                                        AddToRetiredNumbers(CType(annotation, ExtCADAnnotation).GetMajorBalloonNumber)
                                    Next
                                ElseIf TypeOf CADObject Is ExtCADAnnotation Then
                                    AddToRetiredNumbers(CType(CADObject, ExtCADAnnotation).GetMajorBalloonNumber)
                                ElseIf TypeOf CADObject Is ExtDrariViaCharacteristic Then
                                    Dim characteristic As ExtDrariViaCharacteristic = CType(CADObject, ExtDrariViaCharacteristic)
                                    ' A single characteristic passes its balloon number together
                                    ' with its GroupGUID.
                                    AddToRetiredNumbers(characteristic.BalloonNumber, characteristic.GroupGUID)
                                End If
                            End If
                            ' Once the object is detached, Exit Sub skips the child recursion
                            ' below, since the whole branch is gone.
                            RemoveChildFromParent(CADObject)
                            RaiseEvent ItemDeleted(Me, CADObject)
                            Exit Sub
                        End If
                    Case ExtCADObjectState.NewlyDetected
                        ' An object reported again while still NewlyDetected is accepted as
                        ' Selected.
                        If CADObject.State = ExtCADObjectState.NewlyDetected Then
                            'extracted again
                            CADObject.State = ExtCADObjectState.Selected
                            RaiseEvent ItemAdded(Me, CADObject)
                        End If
                    Case ExtCADObjectState.Missing
                        ' Only objects already marked Missing are removed; any other state falls
                        ' through to the child recursion.
                        If CADObject.State = ExtCADObjectState.Missing Then
                            RemoveChildFromParent(CADObject)
                            RaiseEvent ItemDeleted(Me, CADObject)
                            Exit Sub
                        End If
                End Select

                ' Applies the same state command to every child. Walking from the end keeps the
                ' indices of unvisited children stable if a recursive call removes a child from
                ' this list.
                Dim children As ArrayList = CADObject.Children
                If Not children Is Nothing AndAlso children.Count > 0 Then
                    'recursively update the children states
                    For i As Integer = children.Count - 1 To 0 Step -1
                        Dim prevChild As ExtCADObject = CType(children(i), ExtCADObject)
                        UpdateCADObject(prevChild, fieldName, newValue)
                    Next

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Detaches the object from its parent and keeps the group bookkeeping current for a removed
    ''' characteristic. A count of 2 drops to 1 and is stored; a count of 1 drops to 0, and the GUID
    ''' is removed from both GroupedGUIDCounts and GroupGUIDs.
    ''' </summary>
    Private Sub RemoveChildFromParent(ByRef CADObject As ExtCADObject)
        Dim oldGroupGUID As String

        If Not CADObject Is Nothing Then
            If Not CADObject.Parent Is Nothing Then
                CADObject.Parent.RemoveChild(CADObject, False)
            End If
            ' Any exception from the group lookup is swallowed, so the detach still completes and
            ' Parent is still cleared.
            Try
                If (TypeOf CADObject Is ExtDrariViaCharacteristic) Then
                    oldGroupGUID = CType(CADObject, ExtDrariViaCharacteristic).GroupGUID
                    If oldGroupGUID IsNot "" Then

                        Dim groupCount As Integer = mDataSource.GroupedGUIDCounts(oldGroupGUID)
                        groupCount -= 1
                        If groupCount >= 1 Then
                            mDataSource.GroupedGUIDCounts(oldGroupGUID) = groupCount
                        Else
                            mDataSource.GroupedGUIDCounts.Remove(oldGroupGUID)
                            mDataSource.GroupGUIDs.Remove(oldGroupGUID)
                        End If
                    End If
                End If
            Catch ex As Exception

            End Try
        End If
        CADObject.Parent = Nothing
    End Sub

    ''' <summary>
    '''  Update status of traffic light
    ''' </summary>
    ''' <param name="synced">Sync status</param>
    Public Sub UpdateTrafficLight(ByVal synced As Boolean)

    End Sub


    ''' <summary>
    ''' Return the value to be incremented to next available integer
    ''' </summary>
    Private Function incrementToNextInteger(ByVal prevCharacteristic As ExtDrariViaCharacteristic, ByVal characteristic As ExtDrariViaCharacteristic)
        ' Returns True for the first characteristic or whenever two neighbours do not share one
        ' non-empty GroupGUID. For example, prev "A" and current "A" give False, so the number is
        ' not advanced; "A" then "B", "" then "A" and "" then "" all give True. A Nothing current
        ' characteristic gives False.
        Dim increment As Boolean = False
        If prevCharacteristic Is Nothing AndAlso characteristic IsNot Nothing Then
            increment = True
        ElseIf prevCharacteristic IsNot Nothing AndAlso characteristic IsNot Nothing Then
            If String.IsNullOrEmpty(prevCharacteristic.GroupGUID) AndAlso Not String.IsNullOrEmpty(characteristic.GroupGUID) Then
                increment = True
            ElseIf Not String.IsNullOrEmpty(prevCharacteristic.GroupGUID) AndAlso String.IsNullOrEmpty(characteristic.GroupGUID) Then
                increment = True
            ElseIf String.IsNullOrEmpty(prevCharacteristic.GroupGUID) AndAlso String.IsNullOrEmpty(characteristic.GroupGUID) Then
                increment = True
            ElseIf prevCharacteristic.GroupGUID <> characteristic.GroupGUID Then
                increment = True
            End If
        End If

        Return increment

    End Function

    ''' <summary>
    ''' The result depends only on whether the current characteristic carries a non-empty GroupGUID;
    ''' grouped characteristics get sub-numbers.
    ''' </summary>
    Private Function useSubNumbering(ByVal prevCharacteristic As ExtDrariViaCharacteristic, ByVal characteristic As ExtDrariViaCharacteristic)
        Dim subnumber As Boolean = False

        If Not String.IsNullOrEmpty(characteristic.GroupGUID) Then

            subnumber = True
        End If

        Return subnumber
    End Function

End Class
End Namespace
