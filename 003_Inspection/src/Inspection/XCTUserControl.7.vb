' Handles edits in the property grid for the focused characteristic, draws the tree and the
' property grid, picks balloon numbers that skip retired ones, and writes the tree's visible order
' back into the data objects. A committed edit goes from PropGrid_CellValueChanged, which maps the
' edited row to an ExtAttribute_e value, into ValueChanged. ValueChanged updates the object, keeps
' mRetiredNumbers in step when LockBalloons is on, and raises the events that refresh the host and
' balloons. AQL and Classification are applied from CellValueChanging instead. Each edit handler
' does nothing until mInitialized is True.
Imports System.ComponentModel
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Menu
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraGrid
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors
Imports ICSharpCode.SharpZipLib.Zip
Imports SOLIDWORKS.Interop.sldworks
Imports SOLIDWORKS.Interop.swconst
Imports Inspection.XCTModule
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraGrid.Columns
Imports System.Diagnostics

Namespace Inspection
Partial Public Class XCTUserControl
    Inherits UserControl


    ''' <summary>
    ''' Returns a balloon number no lower than minNumberToReturn that does not clash with a retired
    ''' number. Retired values are floored, so a retired 5.2 blocks 5.
    ''' </summary>
    Private Function GetNextAvailableNumber(ByVal minNumberToReturn As Integer, ByVal anno As ExtCADAnnotation) As Integer
        Dim potentialNumber As Integer = 0

        ' The annotation's current major balloon number, kept as a Double so a sub-number part
        ' survives until it is compared against mRetiredNumbers.
        Dim existingNumber As Double = GetNumericPart(anno.GetMajorBalloonNumber(True), True)

        ' With balloons locked, an unselected annotation whose number is already retired keeps
        ' that number instead of getting a new one.
        If LockBalloons _
        AndAlso anno.State = ExtCADObjectState.NotSelected _
        AndAlso mRetiredNumbers.Contains(existingNumber) Then

            Return existingNumber

        End If

        ' Scans the retired numbers and steps past each one that equals the current minimum. The
        ' early Exit For relies on mRetiredNumbers being enumerated in ascending order. Example:
        ' min 5 and retired {3, 5, 6, 8}: 3 is skipped, 5 moves min to 6, 6 moves it to 7, 8 ends
        ' the loop, and 7 is returned.
        If ExtCADObject.AllChildrenNotInState(anno, ExtCADObjectState.NotSelected) = True Then
            For Each retiredNumber As Double In mRetiredNumbers
                Dim num As Integer = Math.Floor(retiredNumber)
                If num = minNumberToReturn Then
                    minNumberToReturn += 1
                    potentialNumber = minNumberToReturn
                ElseIf num > minNumberToReturn Then
                    Exit For
                End If
            Next
        End If

        ' When no retired number matched, potentialNumber is still 0, so the minimum itself is
        ' returned.
        If potentialNumber < minNumberToReturn Then
            potentialNumber = minNumberToReturn
        End If

        Return potentialNumber
    End Function

    ''' <summary>
    ''' Routes a committed property-grid edit to ValueChanged. The target is the row focused in
    ''' gridViewCharacteristics, not the tree node.
    ''' </summary>
    Private Sub PropGrid_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraVerticalGrid.Events.CellValueChangedEventArgs) Handles mPropGrid.CellValueChanged

        Try

            If mInitialized = True Then

                Dim row As Integer = gridViewCharacteristics.FocusedRowHandle
                Dim _ixChar As ExtDrariViaCharacteristic

                ' Rows are matched by object identity. Edited rows not listed here, such as AQL
                ' and Classification, cause no action in this handler.
                If e.Row.Equals(rowSelected) Then
                    ' TryCast gives Nothing when the focused row is not a characteristic.
                    ' ValueChanged then exits early for every attribute except Method and Process.
                    _ixChar = TryCast(gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)
                    ValueChanged(_ixChar, ExtAttribute_e.Selected, e.Value)
                ElseIf e.Row.Equals(rowValue) Then
                    _ixChar = TryCast(gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)
                    ValueChanged(_ixChar, ExtAttribute_e.Value, e.Value)
                ElseIf e.Row.Equals(rowMinusTol) Then
                    _ixChar = TryCast(gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)
                    ValueChanged(_ixChar, ExtAttribute_e.ToleranceMinus, e.Value)
                ElseIf e.Row.Equals(rowPlusTol) Then
                    _ixChar = TryCast(gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)
                    ValueChanged(_ixChar, ExtAttribute_e.TolerancePlus, e.Value)
                ElseIf e.Row.Equals(rowKey) Then
                    _ixChar = TryCast(gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)
                    ValueChanged(_ixChar, ExtAttribute_e.Key, e.Value)
                ElseIf e.Row.Equals(rowReference) Then
                    _ixChar = TryCast(gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)
                    ValueChanged(_ixChar, ExtAttribute_e.Reference, e.Value)
                ElseIf e.Row.Equals(rowQty) Then
                    _ixChar = TryCast(gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)
                    ValueChanged(_ixChar, ExtAttribute_e.Quantity, e.Value)
                ElseIf e.Row.Equals(rowMethod) Then
                    _ixChar = TryCast(gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)
                    ValueChanged(_ixChar, ExtAttribute_e.Method, e.Value)
                ElseIf e.Row.Equals(rowProcess) Then
                    _ixChar = TryCast(gridViewCharacteristics.GetRow(row), ExtDrariViaCharacteristic)
                    ValueChanged(_ixChar, ExtAttribute_e.Process, e.Value)
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try

    End Sub

    ''' <summary>
    ''' Applies one attribute change to a characteristic and raises the notifications that match it.
    ''' Any exception is shown in a message box rather than passed to the caller.
    ''' </summary>
    Public Function ValueChanged(ByVal dataSourceObject As ExtDrariViaCharacteristic, ByVal Atrributetype As ExtAttribute_e, ByRef newValue As Object)

        Try

            If mInitialized = True Then

                ' The focused row is captured once. When balloons are not locked, it is the start
                ' of the range whose balloons are refreshed after a selection change.
                Dim row As Integer = gridViewCharacteristics.FocusedRowHandle

                Select Case Atrributetype
                    Case ExtAttribute_e.Selected
                        If dataSourceObject Is Nothing Then
                            Exit Function
                        End If

                        UpdateCADObject(dataSourceObject, "Selected", newValue)

                        ' With locked balloons, deselecting saves the number to
                        ' BackupAttributeNumber and retires it once no sibling under the same
                        ' parent is still selected. Reselecting restores the saved number and
                        ' un-retires it. Example: deselect the last selected child numbered 12,
                        ' and 12 is retired so GetNextAvailableNumber skips it. Reselect it, and
                        ' it gets 12 back.
                        If LockBalloons = True Then

                            If newValue = True Then
                                dataSourceObject.AttributeNumber = dataSourceObject.BackupAttributeNumber
                                RemoveRetiredNumber(dataSourceObject.AttributeNumber)
                            Else
                                dataSourceObject.BackupAttributeNumber = dataSourceObject.AttributeNumber
                                If ExtCADObject.IsAtLeastOneChildInState(dataSourceObject.Parent, ExtCADObjectState.Selected) = False Then
                                    AddToRetiredNumbers(dataSourceObject.BackupAttributeNumber)
                                End If
                            End If

                        End If

                        RaiseEvent ItemUpdated(Me, dataSourceObject)

                        ' SetGlobalUpdateFlag is lowered before UpdateDataControls and raised
                        ' again after it returns.
                        RaiseEvent SetGlobalUpdateFlag(False)
                        UpdateDataControls(mLockBalloons, False)
                        RaiseEvent SetGlobalUpdateFlag(True)

                        ' Starts as True, so balloons are updated unless a GetAutoBalloonFlag
                        ' handler clears the flag.
                        Dim autoBalloonFlag As Boolean = True
                        RaiseEvent GetAutoBalloonFlag(autoBalloonFlag)

                        If autoBalloonFlag = True Then
                            Dim charList As New BindingList(Of ExtDrariViaCharacteristic)

                            ' With locked balloons only this characteristic is re-ballooned.
                            ' Otherwise every characteristic from the focused row to the last grid
                            ' row is collected.
                            If LockBalloons = True Then
                                charList.Add(dataSourceObject)
                            Else
                                GetCharacteristicsList(charList, row, gridViewCharacteristics.RowCount - 1)
                            End If

                            ' The balloon event is not raised for an empty list.
                            If charList.Count > 0 Then
                                RaiseEvent UpdateSelectedCharactersticsBalloon(Me, charList)
                            End If
                        End If

                        RaiseEvent DataChanged(Me, dataSourceObject, "Selected")

                    Case ExtAttribute_e.Value
                        If dataSourceObject Is Nothing Then
                            Exit Function
                        End If
                        ' A typed value marks the characteristic as user defined. DataChanged
                        ' names the property that changed, and RefreshData redraws the grid so the
                        ' new value shows.
                        dataSourceObject.IsUserDefined = True
                        RaiseEvent DataChanged(Me, dataSourceObject, "ValueString")

                        gridViewCharacteristics.RefreshData()

                    Case ExtAttribute_e.TolerancePlus
                        If dataSourceObject Is Nothing Then
                            Exit Function
                        End If
                        dataSourceObject.IsUserDefined = True
                        RaiseEvent DataChanged(Me, dataSourceObject, "PlusTolValueStr")

                        gridViewCharacteristics.RefreshData()

                    Case ExtAttribute_e.ToleranceMinus
                        If dataSourceObject Is Nothing Then
                            Exit Function
                        End If
                        dataSourceObject.IsUserDefined = True
                        RaiseEvent DataChanged(Me, dataSourceObject, "MinusTolValueStr")

                        gridViewCharacteristics.RefreshData()

                    Case ExtAttribute_e.Key
                        If dataSourceObject Is Nothing Then
                            Exit Function
                        End If

                        ' The global update flag stays lowered across both the Key processing and
                        ' the balloon update, and is raised again at the end of this case. The
                        ' balloon update always covers only this characteristic, whatever
                        ' LockBalloons is set to.
                        RaiseEvent SetGlobalUpdateFlag(False)
                        Me.ProcessIXCharacteristic(dataSourceObject, "Key", newValue)

                        RaiseEvent DataChanged(Me, dataSourceObject, "Key")

                        Dim autoBalloonFlag As Boolean = True
                        RaiseEvent GetAutoBalloonFlag(autoBalloonFlag)

                        If autoBalloonFlag = True Then
                            Dim charList As New BindingList(Of ExtDrariViaCharacteristic)
                            charList.Add(dataSourceObject)

                            RaiseEvent UpdateSelectedCharactersticsBalloon(Me, charList)
                        End If

                        RaiseEvent SetGlobalUpdateFlag(True)

                    Case ExtAttribute_e.Reference
                        If dataSourceObject Is Nothing Then
                            Exit Function
                        End If

                        ' Unlike Key, a Reference change neither toggles the update flag nor
                        ' updates balloons.
                        Me.ProcessIXCharacteristic(dataSourceObject, "Reference", newValue)

                        RaiseEvent DataChanged(Me, dataSourceObject, "Reference")
                    Case ExtAttribute_e.Quantity
                        If dataSourceObject Is Nothing Then
                            Exit Function
                        End If

                        ' Quantity is not written to the object here; the change is only
                        ' announced.
                        RaiseEvent DataChanged(Me, dataSourceObject, "Quantity")

                    Case ExtAttribute_e.Method
                        ' An unknown method is added to the combo list once, because IndexOf finds
                        ' it on later edits, and listeners are told the list grew. This case
                        ' neither checks dataSourceObject nor raises DataChanged.
                        Dim _idx = cboMethods.Items.IndexOf(newValue)
                        If _idx < 0 Then
                            cboMethods.Items.Add(newValue)

                            RaiseEvent InspectionMethodsChanged(Me)
                        End If

                    Case ExtAttribute_e.Process
                        ' Processes are handled the same way as methods, with their own combo list
                        ' and event.
                        Dim _idx = cboProcesses.Items.IndexOf(newValue)
                        If _idx < 0 Then

                            cboProcesses.Items.Add(newValue)

                            RaiseEvent ProcessesChanged(Me)

                        End If
                End Select

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try

    End Function

    ''' <summary>
    ''' AQL and Classification are applied while the value is changing, not after it is committed.
    ''' </summary>
    Private Sub PropGrid_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraVerticalGrid.Events.CellValueChangedEventArgs) Handles mPropGrid.CellValueChanging

        Try
            If mInitialized = True Then

                If e.Row.Equals(rowAQL) Then
                    ' The AQL target is the focused tree node's record, not the grid row, so it
                    ' can be an annotation or a characteristic.
                    Dim selectedNode As TreeListNode = mTreeList.FocusedNode
                    Dim selectedObject As ExtCADObject = mTreeList.GetDataRecordByNode(selectedNode)

                    If TypeOf selectedObject Is ExtCADAnnotation Then
                        ProcessCADAnnotation(selectedObject, "AQL", e.Value)
                    ElseIf TypeOf selectedObject Is ExtDrariViaCharacteristic Then
                        ProcessIXCharacteristic(selectedObject, "AQL", e.Value)
                    End If

                    ' The row's FieldName is the property name passed to DataChanged listeners.
                    RaiseEvent DataChanged(Me, selectedObject, e.Row.Properties.FieldName)
                    mPropGrid.Refresh()

                ElseIf e.Row.Equals(rowClassification) Then

                    ' Classification is applied only when the grid has a focused data row.
                    ' Negative handles are not data rows.
                    If gridViewCharacteristics.FocusedRowHandle >= 0 Then
                        GridViewMenuStrip.Hide()

                        ' The value goes to every selected item, but DataChanged is raised only
                        ' for the focused row.
                        UpdateSelectedItemsField("Classification", e.Value)
                        RaiseEvent DataChanged(Me, gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle), "Classification")

                    End If

                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites each parent's child order to match the visible tree order, walking nodes from last
    ''' to first and recursing into sub-nodes. Example: children [A,B,C] shown as C,A,B. At i=2, B
    ''' is removed and appended, giving [A,C,B]. At i=1, A is reinserted at 1, giving [C,A,B]. At
    ''' i=0, C is reinserted at 0, giving [C,A,B].
    ''' </summary>
    Private Sub UpdateSourceToCurrentTreeListOrder(ByRef nodes As TreeListNodes)
        If nodes Is Nothing OrElse nodes.Count <= 0 Then
            Return
        End If

        For i As Integer = nodes.Count - 1 To 0 Step -1
            Dim treeNode As TreeListNode = nodes(i)
            Dim child As ExtCADObject = mTreeList.GetDataRecordByNode(treeNode)

            Dim parent As ExtCADObject = child.Parent

            ' Root records, with no parent, and children that RemoveChild does not find are not
            ' reinserted. Their sub-nodes are still visited.
            If parent IsNot Nothing AndAlso parent.RemoveChild(child, False) <> -1 Then
                If TypeOf parent Is ExtCADAnnotation Then
                    Dim parentAnnotation As ExtCADAnnotation = parent
                    ' Children of an annotation are treated as characteristics.
                    Dim child2 As ExtDrariViaCharacteristic = child
                    ' With several subgroups, the child goes back to its own SubGroup and
                    ' SubGroupIndex, not to the tree index. With one subgroup, it goes into
                    ' subgroup 0 at position i.
                    If parentAnnotation.SubGroupCount > 1 Then
                        Dim subGroup As Integer = child2.SubGroup
                        parentAnnotation.InsertChildWithIndex(child2, subGroup, child2.SubGroupIndex)

                    ElseIf i < parent.Children.Count Then
                        parentAnnotation.InsertChildWithIndex(child, 0, i)

                    Else
                        parentAnnotation.AddChild(child)

                    End If

                ElseIf i < parent.Children.Count Then
                    parent.InsertChild(child, i)

                Else
                    parent.AddChild(child)

                End If

            End If

            UpdateSourceToCurrentTreeListOrder(treeNode.Nodes)

        Next

    End Sub

    ''' <summary>
    ''' The Value row is drawn with mGdtValueFont when the focused grid row is a GTOL, a
    ''' characteristic or an annotation of any type. Other objects keep the default font, and
    ''' drawing errors are ignored without a message.
    ''' </summary>
    Private Sub PropGrid_CustomDrawRowValueCell(ByVal sender As Object, ByVal e As DevExpress.XtraVerticalGrid.Events.CustomDrawRowValueCellEventArgs) Handles mPropGrid.CustomDrawRowValueCell
        Try
            If e.Row.Equals(rowValue) Then
                Dim obj As Object = gridViewCharacteristics.GetRow(gridViewCharacteristics.FocusedRowHandle)

                If TypeOf obj Is ExtGTOL Then
                    e.Appearance.Font = mGdtValueFont
                ElseIf TypeOf obj Is ExtDrariViaCharacteristic Then
                    e.Appearance.Font = mGdtValueFont
                ElseIf TypeOf obj Is ExtCADAnnotation Then
                    Dim anno As ExtCADAnnotation = TryCast(obj, ExtCADAnnotation)
                    If anno.Type = ExtAttributeType_e.GTOL Then
                        e.Appearance.Font = mGdtValueFont
                    Else
                        e.Appearance.Font = mGdtValueFont
                    End If
                End If

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub TreeList_GetSelectImage(ByVal sender As Object, ByVal e As GetSelectImageEventArgs) Handles mTreeList.GetSelectImage
        Try

            If e.Node Is Nothing Then
                Exit Sub
            End If

            ' Defaults to -1, so non-annotation records such as characteristics show no image.
            e.NodeImageIndex = -1
            Dim annotation As Object = mTreeList.GetDataRecordByNode(e.Node)

            If annotation IsNot Nothing AndAlso TypeOf annotation Is ExtCADAnnotation Then

                Dim cadAnnotation As ExtCADAnnotation = TryCast(annotation, ExtCADAnnotation)
                ' Maps each annotation type to a position in the tree's image list. Types not
                ' listed keep -1.
                Select Case cadAnnotation.Type
                    Case ExtAttributeType_e.Dimension
                        e.NodeImageIndex = 0

                    Case ExtAttributeType_e.GTOL, ExtAttributeType_e.GTOL_MACAD
                        e.NodeImageIndex = 1

                    Case ExtAttributeType_e.Note, ExtAttributeType_e.MNote, ExtAttributeType_e.MLeader
                        e.NodeImageIndex = 2

                    Case ExtAttributeType_e.HoleCallout
                        e.NodeImageIndex = 3

                    Case ExtAttributeType_e.WeldSymbol
                        e.NodeImageIndex = 4

                    Case ExtAttributeType_e.SurfaceFinishSymbol
                        e.NodeImageIndex = 5

                End Select


            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub
    ''' <summary>
    ''' Paints the focused node's cells as white text on dark blue. Setting Handled stops the tree's
    ''' own drawing for those cells, while other nodes draw normally.
    ''' </summary>
    Private Sub TreeList_NodeCellDraw(ByVal sender As Object, ByVal e As CustomDrawNodeCellEventArgs) Handles mTreeList.CustomDrawNodeCell
        Try
            If e.Node IsNot Nothing Then
                Dim cadObject As Object = mTreeList.GetDataRecordByNode(e.Node)
                Dim mTree As ExtTreeList = TryCast(sender, ExtTreeList)

                If mTree.FocusedNode IsNot Nothing Then
                    ' Nodes are compared by Id rather than by reference.
                    If e.Node.Id = mTree.FocusedNode.Id Then
                        Dim selectionBrush As Brush = Brushes.DarkBlue
                        Dim selectionTextBrush As Brush = Brushes.White

                        e.Graphics.FillRectangle(selectionBrush, e.Bounds)
                        Dim r As New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
                        ' The cell's own font and string format keep alignment the same as in
                        ' unfocused cells.
                        e.Graphics.DrawString(e.CellText, e.Appearance.Font, selectionTextBrush, r, e.Appearance.GetStringFormat())
                        e.Handled = True
                    End If
                End If


            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgError)
        End Try
    End Sub

End Class
End Namespace
