''' <summary>
''' Lets a user build an Excel inspection template by writing XPath-style expressions into the
''' active cell of a workbook, driving Excel through late-bound COM calls. On Load the form starts
''' Excel and asks for a template file until one opens or the user cancels. It then fills two lookup
''' tables, one for characteristic attributes and one for inspection variables, whose row numbers
''' match the indexes of their combo boxes. The Insert button chooses one insert routine based on
''' which option button is checked, and that routine writes a path string to
''' XL.ActiveCell.FormulaR1C1. Closing with Finished offers a Save As dialog, while other closes ask
''' the user first; once a close is not cancelled, the shared XL and XLWorkbook references are
''' released and the thread culture changed at Load is restored.
''' </summary>
Public Class frm_xPathEditor
    ''' <summary>
    ''' Full path of the template last confirmed as open. openSpreadSheet compares against it to
    ''' skip reopening, and btnChange_Click uses it to decide whether the previous workbook must be
    ''' closed.
    ''' </summary>
    Private recentFilePath As String = Nothing
    ''' <summary>
    ''' Late-bound Excel Application object, shared by every method here. It is created by
    ''' launchExcel and set to Nothing by ReleaseComObject, so any code that touches it after a
    ''' release will fail.
    ''' </summary>
    Private XL As Object
    ''' <summary>
    ''' The workbook that inserts go into and that FormClosing saves. openSpreadSheet sets it either
    ''' to an already-open match or to a freshly opened file.
    ''' </summary>
    Private XLWorkbook As Object
    ''' <summary>
    ''' Excel's DisplayAlerts value as it was before this form turned alerts off. The non-OK close
    ''' path writes it back only when the template is kept open.
    ''' </summary>
    Private bDisplayAlerts As Boolean
    ''' <summary>
    ''' Ensures the original DisplayAlerts value is captured once only. Without it, a second open
    ''' would record the False this form had already set.
    ''' </summary>
    Private bDisplayAlertsSaved As Boolean = False
    ''' <summary>
    ''' Prefix used only for attributeTag paths. Every other insert routine spells the full prefix
    ''' inline, so the prefix must be changed in every one of those strings as well.
    ''' </summary>
    Private Const preTag1 As String = "iex:DRARIVIA/"
    ''' <summary>
    ''' Thirty rows of two columns. Column 0 holds the path after preTag1 and column 1 holds the
    ''' display text; the row number equals the cbo_AttributeTag index.
    ''' </summary>
    Private attributeTag(29, 1) As String
    ''' <summary>
    ''' Sixteen rows of two columns. Column 0 holds the complete path and column 1 the display text;
    ''' row 15 stands for custom properties and is handled separately by index.
    ''' </summary>
    Private inspExpVariable(15, 1) As String

    ''' <summary>
    ''' Taken from the first command-line argument; used as the starting folder for both the open
    ''' and the save dialogs.
    ''' </summary>
    Private templatesFolder As String

    Private mParametersFile As String

    ''' <summary>
    ''' Maps a parameter group name to a sorted map of parameter name to value. The argument
    ''' constructor creates it empty, and lstModelParameters_SelectedIndexChanged reads it.
    ''' </summary>
    Private parameterLists As System.Collections.Generic.SortedList(Of String, System.Collections.Generic.SortedList(Of String, String))

    ''' <summary>
    ''' Culture saved before Load switches the thread to en-US. It is Nothing whenever there is
    ''' nothing to restore.
    ''' </summary>
    Private oldCI As System.Globalization.CultureInfo

    ''' <summary>
    ''' Arguments before "-custom" are positional (0 is the templates folder, 1 is the parameters
    ''' file, and later ones are skipped). Everything after "-custom" becomes an item in
    ''' cbo_CustomProp. Example: with {"folder", "params", "-custom", "A", "B"} the loop stops at
    ''' index 2, the index becomes 3, and "A" and "B" are added.
    ''' </summary>
    Sub New(ByVal args() As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Dim index As Int32 = 0

        If (Not args Is Nothing AndAlso args.Length > 0) Then
            ' If "-custom" never appears, the index ends at args.Length, and after the increment
            ' below the custom loop's start is past its end, so no items are added.
            While (index < args.Length) AndAlso (Not args(index) = "-custom")

                ' Only the first two positions are stored. When "-custom" comes first,
                ' templatesFolder stays Nothing and the dialogs open without an initial folder.
                If index = 0 Then
                    templatesFolder = args(index)
                ElseIf index = 1 Then
                    mParametersFile = args(index)
                End If

                index = index + 1
            End While

            ' Skips over the "-custom" marker itself so it is not added as a custom property.
            index = index + 1
        End If

        'only add the custom properties information if they are there
        If Not args Is Nothing AndAlso args.Length > 0 Then


            ' Starts at the position after the marker. When the loop above ran off the end, this
            ' start is greater than args.Length - 1 and the body never runs.
            For i As Integer = index To args.Length - 1
                Me.cbo_CustomProp.Items.Add(args(i))
            Next

        End If


        'in case we need model parameters read in the parameters file
        parameterLists = New System.Collections.Generic.SortedList(Of String, System.Collections.Generic.SortedList(Of String, String))


        oldCI = Nothing
        bDisplayAlerts = True

        ' Moves the lower controls up by 65 pixels and shrinks the frame and form by the same
        ' amount. Calling it again would shift them a second time.
        resizeForm(-65)

        ' Cancel is the default result, so closing without pressing Finished takes the
        ' confirmation path in FormClosing.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Applies the same vertical offset to every control below the option frame, grows or shrinks
    ''' the frame and form by that amount, and leaves X positions unchanged. A negative value pulls
    ''' the layout up.
    ''' </summary>
    Private Sub resizeForm(ByVal yAdjustment As Integer)

        opt_InspTag.Location = New Point(opt_InspTag.Location.X, opt_InspTag.Location.Y + yAdjustment)
        cbo_AttributeTag.Location = New Point(cbo_AttributeTag.Location.X, cbo_AttributeTag.Location.Y + yAdjustment)


        opt_InspExpVariable.Location = New Point(opt_InspExpVariable.Location.X, opt_InspExpVariable.Location.Y + yAdjustment)
        cbo_VariableTag.Location = New Point(cbo_VariableTag.Location.X, cbo_VariableTag.Location.Y + yAdjustment)

        frame_xPathType.Height = frame_xPathType.Height + yAdjustment

        ckCloseTemplateWhenFinished.Location = New Point(ckCloseTemplateWhenFinished.Location.X, ckCloseTemplateWhenFinished.Location.Y + yAdjustment)
        cmd_Insert.Location = New Point(cmd_Insert.Location.X, cmd_Insert.Location.Y + yAdjustment)
        cmd_Finished.Location = New Point(cmd_Finished.Location.X, cmd_Finished.Location.Y + yAdjustment)
        btnCancel.Location = New Point(btnCancel.Location.X, btnCancel.Location.Y + yAdjustment)

        cbo_CustomProp.Location = New Point(cbo_CustomProp.Location.X, cbo_CustomProp.Location.Y + yAdjustment)
        lblCustomProp.Location = New Point(lblCustomProp.Location.X, lblCustomProp.Location.Y + yAdjustment)

        Me.Height = Me.Size.Height + yAdjustment
    End Sub

    ''' <summary>
    ''' Saves the current culture before replacing it, so resetCultureInfo can undo it. A second
    ''' call would overwrite oldCI with en-US and lose the original culture.
    ''' </summary>
    Private Sub setCultureInfoToEnglish()
        oldCI = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
    End Sub

    ''' <summary>
    ''' Restores the culture only when one was saved, then clears oldCI, so extra calls do nothing.
    ''' </summary>
    Private Sub resetCultureInfo()
        If Not oldCI Is Nothing Then
            'reset the original since we changed it
            System.Threading.Thread.CurrentThread.CurrentCulture = oldCI
            oldCI = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Enables each input control only while its own option button is checked. All option-change
    ''' handlers share this routine, so the sender argument has no effect on the result.
    ''' </summary>
    Private Sub setVisibility(ByVal sender As Object)
        If opt_ModelProp.Checked = True Then
            txtModelProp.Enabled = True
        Else
            txtModelProp.Enabled = False
        End If

        If opt_DrawingProp.Checked = True Then
            txtDrawingProp.Enabled = True
        Else
            txtDrawingProp.Enabled = False
        End If


        If opt_InspExpVariable.Checked = True Then
            cbo_VariableTag.Enabled = True
        Else
            cbo_VariableTag.Enabled = False
        End If

        If opt_InspTag.Checked Then
            cbo_AttributeTag.Enabled = True
        Else
            cbo_AttributeTag.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Writes the path in column 0 of the table row matching the combo index. cmd_Insert_Click
    ''' sends index 15 to insertCustomProp instead, so row 15's empty path is never written from
    ''' here.
    ''' </summary>
    Private Sub insertVariable()
        If Me.cbo_VariableTag.SelectedIndex < 0 Then
            Exit Sub
        End If

        XL.ActiveCell.FormulaR1C1 = inspExpVariable(cbo_VariableTag.SelectedIndex, 0)
    End Sub

    Private Sub insertModelParameterGroup()

        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()

        If Not Me.lstModelParameters.SelectedItems Is Nothing AndAlso Me.lstModelParameters.SelectedItems.Count > 0 Then
            For i = 0 To Me.lstModelParameters.SelectedItems.Count - 1
                ' Backticks are trimmed from both ends of the list text before it is placed inside
                ' the quoted predicate.
                Dim paramGroup As String = Me.lstModelParameters.SelectedItems(i).ToString().Trim("`")

                ' Selecting "All" writes the unfiltered path straight away and returns, discarding
                ' any groups already appended to the builder.
                If paramGroup.Equals("All") Then
                    If rdoExportParamName.Checked Then
                        XL.ActiveCell.FormulaR1C1 = "iex:DRARIVIA/SAMPLE_SHEET/CAD/PARAMETERS/PARAMETER/@paramName"
                    Else
                        XL.ActiveCell.FormulaR1C1 = "iex:DRARIVIA/SAMPLE_SHEET/CAD/PARAMETERS/PARAMETER/@paramValue"
                    End If
                    Return
                End If

                Dim temp As String
                If rdoExportParamName.Checked Then
                    temp = "iex:DRARIVIA/SAMPLE_SHEET/CAD/PARAMETERS/PARAMETER[@paramGroup='" + paramGroup + "']/@paramName"
                Else
                    temp = "iex:DRARIVIA/SAMPLE_SHEET/CAD/PARAMETERS/PARAMETER[@paramGroup='" + paramGroup + "']/@paramValue"
                End If

                sb.Append(temp)

                ' Adds the separator only between items, so the final string has no trailing " |
                ' ".
                If i < Me.lstModelParameters.SelectedItems.Count - 1 Then
                    sb.Append(" | ")
                End If
            Next
        End If

        Dim xpath As String = sb.ToString

        ' When nothing is selected the builder stays empty and the cell is left unchanged.
        If Not String.IsNullOrEmpty(xpath) Then
            XL.ActiveCell.FormulaR1C1 = xpath
        End If
    End Sub

    Private Sub insertModelParameter()
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()

        If cbo_ModelParameters.SelectedIndex < 0 Then
            Exit Sub
        End If

        Dim param As String = cbo_ModelParameters.SelectedItem.ToString().Trim("`")

        Dim temp = "iex:DRARIVIA/SAMPLE_SHEET/CAD/PARAMETERS/PARAMETER[@paramName='" + param + "']/@paramValue"
        XL.ActiveCell.FormulaR1C1 = temp
    End Sub

    ''' <summary>
    ''' Reads the combo's text rather than its selected item, so a typed name works too. An empty
    ''' name is still written into the predicate.
    ''' </summary>
    Private Sub insertCustomProp()
        Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()

        'always put in a value
        Dim temp = "iex:DRARIVIA/SAMPLE_SHEET/CUSTOM_PROPERTIES/CUSTOM_PROPERTY[@propName='" & cbo_CustomProp.Text & "']/@propValue"
        XL.ActiveCell.FormulaR1C1 = temp

    End Sub

    ''' <summary>
    ''' The model property name is trimmed, and blank input writes nothing. The path targets the
    ''' referenced model's custom properties, not the drawing's.
    ''' </summary>
    Private Sub insertModelProperty()
        Dim prop As String = txtModelProp.Text.Trim()
        If String.IsNullOrEmpty(prop) Then
            Exit Sub
        End If

        Dim xpath As String = "iex:DRARIVIA/SAMPLE_SHEET/CAD/REFERENCED_MODEL/CUSTOM_PROPERTIES/CUSTOM_PROPERTY[@propName='" + prop + "']/@propValue"
        XL.ActiveCell.FormulaR1C1 = xpath
    End Sub

    ''' <summary>
    ''' Same pattern as insertModelProperty, but the path points under CAD/DRAWING.
    ''' </summary>
    Private Sub insertDrawingProperty()
        Dim prop As String = txtDrawingProp.Text.Trim()
        If String.IsNullOrEmpty(prop) Then
            Exit Sub
        End If

        Dim xpath As String = "iex:DRARIVIA/SAMPLE_SHEET/CAD/DRAWING/CUSTOM_PROPERTIES/CUSTOM_PROPERTY[@propName='" + prop + "']/@propValue"
        XL.ActiveCell.FormulaR1C1 = xpath
    End Sub


    ' allows user to insert an attribute to record with the current projects characteristics using the VBA interface.
    Private Sub insertTag()

        Dim formula As String = Nothing
        ' Row 0 of attributeTag is blank, so picking that entry leaves formula as Nothing and the
        ' cell untouched.
        If Me.cbo_AttributeTag.SelectedIndex >= 0 Then
            If attributeTag(Me.cbo_AttributeTag.SelectedIndex, 0).Length > 0 Then
                formula = preTag1 + attributeTag(Me.cbo_AttributeTag.SelectedIndex, 0)
                ' Horizontal templates use a suffixed attribute name. Example: row 2 becomes
                ' "iex:DRARIVIA/SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@aql_HZ".
                If Me.rdButtonHorizontalBasedTemplate.Checked Then
                    formula = formula & "_HZ"
                End If
            End If
        End If

        If Not String.IsNullOrEmpty(formula) Then
            XL.ActiveCell.FormulaR1C1 = formula
        End If

    End Sub

    'sets the inspection variables and their display names
    Private Sub setInspExpVariables()
        ' Each row number must stay equal to its combo index, because setInspExpVariableComboBox
        ' adds the rows in order and insertVariable looks rows up by index.
        inspExpVariable(0, 0) = "iex:DRARIVIA/SAMPLE_SHEET/VENDOR/@CreatedBy"
        inspExpVariable(0, 1) = AppStrings.txtCreatedBy

        inspExpVariable(1, 0) = "iex:DRARIVIA/SAMPLE_SHEET/@DateCreated"
        inspExpVariable(1, 1) = AppStrings.txtDateCreated

        inspExpVariable(2, 0) = "iex:DRARIVIA/SAMPLE_SHEET/PROJECT_PROPERTIES/PROJECT_PROPERTY[@Name='DocumentName']/@Value"
        inspExpVariable(2, 1) = AppStrings.txtDocumentName

        inspExpVariable(3, 0) = "iex:DRARIVIA/SAMPLE_SHEET/PROJECT_PROPERTIES/PROJECT_PROPERTY[@Name='DocumentNumber']/@Value"
        inspExpVariable(3, 1) = AppStrings.txtDocumentNumber

        inspExpVariable(4, 0) = "iex:DRARIVIA/SAMPLE_SHEET/PROJECT_PROPERTIES/PROJECT_PROPERTY[@Name='DocumentRevision']/@Value"
        inspExpVariable(4, 1) = AppStrings.txtDocumentRevision

        inspExpVariable(5, 0) = "iex:DRARIVIA/SAMPLE_SHEET/CAD/DRAWING/@Name"
        inspExpVariable(5, 1) = AppStrings.txtDwgFileName

        inspExpVariable(6, 0) = "iex:DRARIVIA/SAMPLE_SHEET/CAD/DRAWING/@Path"
        inspExpVariable(6, 1) = AppStrings.txtDwgPath

        inspExpVariable(7, 0) = "iex:DRARIVIA/SAMPLE_SHEET/SAMPLING_PLAN/@InspectionLevel"
        inspExpVariable(7, 1) = AppStrings.txtInspectionLevel

        inspExpVariable(8, 0) = "iex:DRARIVIA/SAMPLE_SHEET/SAMPLING_PLAN/@InspectionType"
        inspExpVariable(8, 1) = AppStrings.txtInspectionType

        inspExpVariable(9, 0) = "iex:DRARIVIA/SAMPLE_SHEET/JOB/@JobNumber"
        inspExpVariable(9, 1) = AppStrings.txtJobNumber

        inspExpVariable(10, 0) = "iex:DRARIVIA/SAMPLE_SHEET/SAMPLING_PLAN/@LotSize"
        inspExpVariable(10, 1) = AppStrings.txtLotSize

        inspExpVariable(11, 0) = "iex:DRARIVIA/SAMPLE_SHEET/PROJECT_PROPERTIES/PROJECT_PROPERTY[@Name='PartName']/@Value"
        inspExpVariable(11, 1) = AppStrings.txtPartName

        inspExpVariable(12, 0) = "iex:DRARIVIA/SAMPLE_SHEET/PROJECT_PROPERTIES/PROJECT_PROPERTY[@Name='PartNumber']/@Value"
        inspExpVariable(12, 1) = AppStrings.txtPartNumber

        inspExpVariable(13, 0) = "iex:DRARIVIA/SAMPLE_SHEET/PROJECT_PROPERTIES/PROJECT_PROPERTY[@Name='PartRevision']/@Value"
        inspExpVariable(13, 1) = AppStrings.txtPartRevision

        inspExpVariable(14, 0) = "iex:DRARIVIA/SAMPLE_SHEET/VENDOR/@VendorName"
        inspExpVariable(14, 1) = AppStrings.txtVendor

        ' Row 15 exists only to show the custom-properties entry; cmd_Insert_Click and
        ' cbo_VariableTag_SelectedIndexChanged both test for index 15 directly.
        inspExpVariable(15, 0) = "" 'just want to do nothing for time being
        inspExpVariable(15, 1) = AppStrings.txtCustomProperties

    End Sub

    ' sets the drop down list used to select the inspection variable you wish to insert into the current record cell.
    Private Sub setInspExpVariableComboBox()
        ' UBound on a two-dimensional array returns the upper bound of the first dimension, here
        ' 15, so the loop adds 16 display names.
        Dim numTags As Integer = UBound(inspExpVariable) ' only call this once to speed up the process.
        cbo_VariableTag.Items.Clear()

        For index As Integer = 0 To numTags
            cbo_VariableTag.Items.Add(inspExpVariable(index, 1))
        Next


    End Sub

    ' sets the drop down list with the display name for each of the inspection tags
    Private Sub setTagComboBoxes()
        Try
            ' UBound gives 29 here, so 30 entries are added, including the blank row 0, keeping
            ' the combo index equal to the row.
            Dim numTags As Integer = UBound(attributeTag) ' only call this once to speed up the process.
            cbo_AttributeTag.Items.Clear()
            For index As Integer = 0 To numTags
                cbo_AttributeTag.Items.Add(attributeTag(index, 1))
            Next

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, AppStrings.msgTemplateEditor)
        End Try

    End Sub

    ' sets the original intitialed values inside the attribute tag array. All these two dimensional arrays could be moved to a database file.
    Private Sub setTagArrays()
        ' A blank first row gives the combo an empty choice that insertTag treats as nothing to
        ' insert.
        attributeTag(0, 0) = ""
        attributeTag(0, 1) = ""

        attributeTag(1, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@accept"
        attributeTag(1, 1) = AppStrings.txtAcceptNo
        attributeTag(2, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@aql"
        attributeTag(2, 1) = AppStrings.txtAQL
        attributeTag(3, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@balloonNumber"
        attributeTag(3, 1) = AppStrings.txtBalloonNumber
        attributeTag(4, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@prefix"
        attributeTag(4, 1) = AppStrings.txtCharacteristicNumber
        attributeTag(5, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@classification"
        attributeTag(5, 1) = AppStrings.txtClassification
        attributeTag(6, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@comment"
        attributeTag(6, 1) = AppStrings.txtComments
        attributeTag(7, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@configurationName"
        attributeTag(7, 1) = AppStrings.txtConfiguration
        attributeTag(8, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@drawingSheet"
        attributeTag(8, 1) = AppStrings.txtDrawingSheet
        attributeTag(9, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@drawingView"
        attributeTag(9, 1) = AppStrings.txtDrawingView
        attributeTag(10, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@GUID"
        attributeTag(10, 1) = AppStrings.txtGUID
        attributeTag(11, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@inspectionMethod"
        attributeTag(11, 1) = AppStrings.txtInspectionMethod
        attributeTag(12, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@key"
        attributeTag(12, 1) = AppStrings.txtKey
        attributeTag(13, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@location"
        attributeTag(13, 1) = AppStrings.txtLocation
        attributeTag(14, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@dim_lower_limit"
        attributeTag(14, 1) = AppStrings.txtLowerLimit
        attributeTag(15, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@minus_tol"
        attributeTag(15, 1) = AppStrings.txtMinusTol
        attributeTag(16, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@name"
        attributeTag(16, 1) = AppStrings.txtName
        attributeTag(17, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@attributeOccurrences"
        attributeTag(17, 1) = AppStrings.txtOccurrences
        attributeTag(18, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@plus_tol"
        attributeTag(18, 1) = AppStrings.txtPlusTolerance
        attributeTag(19, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@process"
        attributeTag(19, 1) = AppStrings.txtProcess
        attributeTag(20, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@reference"
        attributeTag(20, 1) = AppStrings.txtReference
        attributeTag(21, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@reject"
        attributeTag(21, 1) = AppStrings.txtReject
        attributeTag(22, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@sample_size"
        attributeTag(22, 1) = AppStrings.txtSampleSize
        attributeTag(23, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@value"
        attributeTag(23, 1) = AppStrings.txtSpecification
        attributeTag(24, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@valueclean"
        attributeTag(24, 1) = AppStrings.txtSpecificationNoGDT
        attributeTag(25, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@subtype"
        attributeTag(25, 1) = AppStrings.txtSubType
        attributeTag(26, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@chartype"
        attributeTag(26, 1) = AppStrings.txtType
        attributeTag(27, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@units"
        attributeTag(27, 1) = AppStrings.txtUnits
        attributeTag(28, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@dim_upper_limit"
        attributeTag(28, 1) = AppStrings.txtUpperLimit
        attributeTag(29, 0) = "SAMPLE_SHEET/CAD/ATTRIBUTES/ATTRIBUTE[@selected='True']/@zone"
        attributeTag(29, 1) = AppStrings.txtZone

    End Sub

    ' insert the selected item into the active worksheet cell depending on your selected method.
    Private Sub cmd_Insert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Insert.Click

        ' The order of checks matters. The custom-properties test must come before the general
        ' variable test, otherwise index 15 would write row 15's empty path. Any exception is
        ' replaced by a generic failure message.
        Try
            If (opt_DrawingProp.Checked) Then
                insertDrawingProperty()
            ElseIf opt_InspTag.Checked Then
                insertTag()
            ElseIf opt_InspExpVariable.Checked And Me.cbo_VariableTag.SelectedIndex = 15 Then
                insertCustomProp()
            ElseIf opt_InspExpVariable.Checked Then
                insertVariable()
            ElseIf opt_ModelProp.Checked Then
                insertModelProperty()
            ElseIf opt_ModelParameterGroups.Checked Then
                insertModelParameterGroup()
            ElseIf opt_ModelParameters.Checked Then
                insertModelParameter()
            Else
                MsgBox(AppStrings.msgSelectItemToInsert, MsgBoxStyle.Critical, AppStrings.msgTemplateEditor)
            End If

        Catch ex As Exception
            MsgBox(AppStrings.msgFailedToInsert, MsgBoxStyle.Critical, "ValraRio Template Editor")
        End Try
    End Sub

    ''' <summary>
    ''' Setting OK before closing sends FormClosing down the save path.
    ''' </summary>
    Private Sub cmd_Finished_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Finished.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Unlike the argument constructor, this one does not shift the controls, add custom properties
    ''' or create parameterLists.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub opt_ModelProp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_ModelProp.CheckedChanged
        setVisibility(sender)
    End Sub

    Private Sub opt_DrawingProp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_DrawingProp.CheckedChanged
        setVisibility(sender)
    End Sub

    Private Sub opt_InspTag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_InspTag.CheckedChanged
        setVisibility(sender)
    End Sub

    Private Sub opt_InspExpVariable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_InspExpVariable.CheckedChanged
        setVisibility(sender)
    End Sub

    ''' <summary>
    ''' Creates and shows Excel only when no instance is held yet. It returns Excel's top-level
    ''' window handle, or IntPtr.Zero if Excel already existed or the window was not found.
    ''' </summary>
    Private Function launchExcel() As IntPtr
        Dim w As IntPtr = IntPtr.Zero
        If XL Is Nothing Then
            ' Starts a new Excel instance through its COM program ID rather than attaching to one
            ' that is already running.
            XL = CreateObject("Excel.Application")
            XL.Application.Visible = True

            'get the window pointer
            w = DetectExcel(XL.Application.Caption)
        End If

        Return w
    End Function

    'detect the Excel application
    Private Function DetectExcel(ByVal caption As String) As IntPtr


        Dim pExcelWind As IntPtr = IntPtr.Zero

        ' Find window by class name and title bar text
        pExcelWind = FindWindow(("XLMAIN"), caption)

        ' This is the window state passed to ShowWindow().
        Dim wndPlacement As WINDOWPLACEMENT

        If pExcelWind <> IntPtr.Zero Then

            ' Restore the window.
            SendMessage(pExcelWind, &H412&, 0, 0)

            'set the window to foreground
            SetForegroundWindow(pExcelWind)

            ' Get the window's current state. In particular,
            ' get the default location where the window is displayed.
            If GetWindowPlacement(pExcelWind, wndPlacement) Then

                ' Changes only the show state before writing the placement back; the other fields
                ' keep the values just read.
                wndPlacement.showCmd = 1

                'set the window placement and move it over the working area
                Call SetWindowPlacement(pExcelWind, wndPlacement)
                Dim height As Integer = My.Computer.Screen.WorkingArea.Height
                Dim width As Integer = My.Computer.Screen.WorkingArea.Width

                ' Places the window at the top-left corner of the working area and sizes it to the
                ' full working width and height.
                Call MoveWindow(pExcelWind, 0, 0, width, height, True)
            End If

        End If

        Return pExcelWind

    End Function

    'open the spreadsheet
    Private Function openSpreadSheet(ByVal filename As String) As Boolean

        'try to make the sheet visible
        Dim results As Boolean = False
        Dim searchingIsComplete As Boolean = False
        Try

            'make sure it isn't nothing or empty string
            If Not String.IsNullOrEmpty(filename) Then

                ' Touching XL here also tests whether the COM connection still works. If it
                ' throws, for example because the user closed Excel, the catch below starts a new
                ' instance.
                Try
                    'make sure Excel is visible
                    XL.Application.Visible = True

                    'if the workbook name has not changed, do nothing
                    If Not recentFilePath = Nothing AndAlso recentFilePath = filename AndAlso XL.Workbooks.Count > 0 Then
                        Return True
                    End If

                Catch relaunchExcel As Exception
                    ' Drops the dead reference first, because launchExcel only creates an instance
                    ' when XL is Nothing.
                    XL = Nothing
                    launchExcel()

                End Try


                'now go through the workbooks and find the one we are dealing with and make it active
                Dim count As Integer = XL.Workbooks.Count
                Dim workBook As Object
                For i As Integer = 1 To count
                    workBook = XL.Workbooks.Item(i)
                    If workBook.FullName = filename Then
                        ' The matching workbook is kept as XLWorkbook and is not released.
                        XLWorkbook = workBook
                        Me.txtSpreadsheet.Text = XLWorkbook.FullName
                        ' Activating the workbook makes its sheet own ActiveCell, which every
                        ' insert routine writes to.
                        XLWorkbook.Activate()
                        searchingIsComplete = True
                        results = True
                        Exit For
                    Else
                        'see if we have to release
                        ReleaseComObject(workBook)
                    End If
                Next

                'if we didn't find it then open it
                If (Not searchingIsComplete) Then
                    'if the old workbook was closed open the new one
                    Try
                        Try

                            ' On success XLWorkbook is replaced without closing the previous one;
                            ' btnChange_Click closes that one itself.
                            Me.XLWorkbook = XL.Workbooks.Open(filename)
                            results = True
                        Catch ex2 As Exception
                            MsgBox(AppStrings.msgFailedToOpenFile & " " & filename, MsgBoxStyle.Critical, AppStrings.msgTemplateEditor)
                        End Try
                    Finally
                        ' This runs whether or not the open succeeded. Alerts stay off until
                        ' FormClosing restores the saved value or Excel exits. Only the
                        ' first call saves the value.
                        If Not bDisplayAlertsSaved Then
                            bDisplayAlerts = XL.displayalerts
                            bDisplayAlertsSaved = True
                        End If
                        XL.displayalerts = False
                    End Try
                End If
                ' The text box shows the requested name even when the open failed.
                Me.txtSpreadsheet.Text = filename
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ValraRio Template Editor")
        End Try

        Return results

    End Function

    ''' <summary>
    ''' Returns the chosen template path, or an empty string when the dialog is cancelled or
    ''' aborted. A nonzero handle makes Excel's window the dialog's owner. The ByRef handle is never
    ''' changed here.
    ''' </summary>
    Private Function openTemplateDialog(ByRef excelWindowPtr As IntPtr) As String
        Dim filePath As String = ""
        Dim fileDlg As OpenFileDialog = New OpenFileDialog()
        fileDlg.InitialDirectory = templatesFolder
        fileDlg.Title = AppStrings.msgSelectTemplate
        fileDlg.Filter = "Excel Template (*.xlt,*.xltx)|*.xlt;*.xltx"

        Dim result As DialogResult

        If excelWindowPtr <> IntPtr.Zero Then
            'set the parent for the dialog
            Dim WindowWrapper As WindowHandleWrapper = New WindowHandleWrapper(excelWindowPtr)
            fileDlg.ShowDialog(WindowWrapper)
        Else
            result = fileDlg.ShowDialog
        End If

        If Not result = DialogResult.Cancel And Not result = DialogResult.Abort Then
            filePath = fileDlg.FileName
        End If

        Return filePath
    End Function

    ''' <summary>
    ''' Returns "cancel" when the dialog is not confirmed or throws. FormClosing compares against
    ''' that exact text, so a file actually named "cancel" could not be saved.
    ''' </summary>
    Private Function saveTemplateDialog() As String
        Dim filePath As String = "cancel"

        Try

            Dim browseDlg As SaveFileDialog = New SaveFileDialog()
            browseDlg.Title = AppStrings.msgSaveTemplate
            browseDlg.Filter = "Excel Template (*.xlt,*.xltx)|*.xlt;*.xltx"
            'set initial folder if we have one saved.
            browseDlg.InitialDirectory = templatesFolder

            If browseDlg.ShowDialog() = DialogResult.OK Then
                filePath = browseDlg.FileName
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgTemplateEditor)
        End Try


        Return filePath

    End Function


    ''' <summary>
    ''' Startup order: set the captions, switch to en-US, start Excel, obtain a template that opens,
    ''' fill both lookup tables and their combos, then dock the form near the right edge. Any
    ''' failure shows the no-Excel message and closes with Ignore, which skips the close prompt.
    ''' </summary>
    Private Sub frm_xPathEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            setResourceStrings()

            setCultureInfoToEnglish()
            'get a copy of the Excel application
            Dim excelWindow As IntPtr = launchExcel()

            Dim filePath As String
            ' A probe call whose errors are deliberately swallowed; the count is not used.
            Try

                'make sure we can access this
                Dim count As Integer = XL.Worksheets.Count
            Catch ex As Exception

            End Try

            filePath = openTemplateDialog(excelWindow)

            ' Works as an If statement, since the body always leaves the Sub on its first pass.
            While filePath Is Nothing OrElse filePath.Length = 0

                'if the dialog is cancelled close and return ignore
                ExitExcel()
                ' Ignore tells FormClosing to close without the confirmation prompt and tells the
                ' caller that nothing was edited.
                Me.DialogResult = Windows.Forms.DialogResult.Ignore
                MyBase.Close()
                Exit Sub

            End While

            'openning and closing the dialog is a bit  of hack until we figure out how to make dialog be a parent
            ' of another window
            While Not openSpreadSheet(filePath)
                'open dialog
                filePath = openTemplateDialog(excelWindow)

                'if dialog is cancelled close and return ignore
                If filePath Is Nothing OrElse filePath.Length = 0 Then
                    'exit
                    ExitExcel()
                    Me.DialogResult = Windows.Forms.DialogResult.Ignore
                    MyBase.Close()
                    Exit Sub
                End If

            End While

            recentFilePath = filePath
            ' A failed or read-only workbook is reported, but the editor still opens.
            If XLWorkbook Is Nothing Then
                MsgBox(AppStrings.msgFailedToLoadTemplate, MsgBoxStyle.Critical, "ValraRio Template Editor")
                'just keep going
            ElseIf XLWorkbook.ReadOnly Then
                MsgBox(AppStrings.msgReadOnlyTemplate, MsgBoxStyle.Critical, "ValraRio Template Editor")
            End If

            ' The tables must be filled before their combos, since the combo routines copy column
            ' 1 of each table.
            setTagArrays()
            setTagComboBoxes()
            setInspExpVariables()
            setInspExpVariableComboBox()

            ' Called a second time after the template has been chosen; it sets the same captions
            ' and tooltips as the first call.
            setResourceStrings()

            ' Puts the form's right edge 75 pixels inside the working area's right side, keeping
            ' the current vertical position.
            Me.Location = New Point(My.Computer.Screen.WorkingArea.Width - Me.Width - 75, Me.Location.Y)
        Catch ex As Exception
            MsgBox(AppStrings.noExcelApplication, MsgBoxStyle.Critical, AppStrings.msgError)
            ExitExcel()
            Me.DialogResult = Windows.Forms.DialogResult.Ignore
            MyBase.Close()
        End Try
    End Sub

    Private Sub setToolTipsOld()
        ToolTip1.SetToolTip(btnChange, AppStrings.btnChangeTTip)
        ToolTip1.SetToolTip(btnCancel, AppStrings.btnCancelTTip)
        ToolTip1.SetToolTip(cmd_Finished, AppStrings.btnFinishedTTip)
        ToolTip1.SetToolTip(cmd_Insert, AppStrings.btnInsertTTip)
        ToolTip1.SetToolTip(ckCloseTemplateWhenFinished, AppStrings.ckCloseTemplateTTip)
        ToolTip1.SetToolTip(opt_DrawingProp, AppStrings.optCustomDrwPropTTip)
        ToolTip1.SetToolTip(opt_ModelProp, AppStrings.optCustomModelPropTTip)
        ToolTip1.SetToolTip(opt_InspExpVariable, AppStrings.optInspectionVariableTTip)
        ToolTip1.SetToolTip(opt_InspTag, AppStrings.optChararesteristicVariableTTip)
    End Sub


    ''' <summary>
    ''' Applies localized captions and tooltips from AppStrings to the form and its controls. It can
    ''' safely run more than once because it only assigns values.
    ''' </summary>
    Private Sub setResourceStrings()
        Me.Text = AppStrings.msgTemplateEditor
        ToolTip1.SetToolTip(Label5, AppStrings.txtActiveTemplate)
        Label5.Text = AppStrings.txtActiveTemplate

        ToolTip1.SetToolTip(btnChange, AppStrings.btnChangeTTip)
        ToolTip1.SetToolTip(btnCancel, AppStrings.btnCancelTTip)
        ToolTip1.SetToolTip(cmd_Finished, AppStrings.btnFinishedTTip)
        ToolTip1.SetToolTip(cmd_Insert, AppStrings.btnInsertTTip)
        ToolTip1.SetToolTip(ckCloseTemplateWhenFinished, AppStrings.ckCloseTemplateTTip)
        ToolTip1.SetToolTip(opt_DrawingProp, AppStrings.optCustomDrwPropTTip)
        rdButtonVerticalBasedTemplate.Text = AppStrings.txtVerticalBasedTemplate
        rdButtonHorizontalBasedTemplate.Text = AppStrings.txtHorizontalBasedTemplate
        opt_DrawingProp.Text = AppStrings.txtDrawingProperty
        ToolTip1.SetToolTip(opt_ModelProp, AppStrings.optCustomModelPropTTip)
        ToolTip1.SetToolTip(opt_InspExpVariable, AppStrings.optInspectionVariableTTip)
        ToolTip1.SetToolTip(opt_InspTag, AppStrings.optChararesteristicVariableTTip)

        btnChange.Text = AppStrings.txtChange
        btnCancel.Text = AppStrings.txtCancel
        cmd_Finished.Text = AppStrings.txtFinished
        cmd_Insert.Text = AppStrings.txtInsert
        ckCloseTemplateWhenFinished.Text = AppStrings.txtCloseTemplate
        opt_InspExpVariable.Text = AppStrings.txtInspectionVariable

        opt_ModelProp.Text = AppStrings.txtModelProperty

        opt_InspTag.Text = AppStrings.txtInspectionTag
        rdoExportParamName.Text = AppStrings.txtExportName
        rdoExportParamValue.Text = AppStrings.txtExportValue

        lblCustomProp.Text = AppStrings.txtCustomProp

    End Sub

    'close the workbook
    Private Sub CloseWorkbook(ByRef workBook As Object)

        If Not workBook Is Nothing Then

            Try

                'close workbook
                workBook.close(False)

            Catch ex As Exception

            Finally
                'release com object
                ReleaseComObject(workBook)

            End Try
        End If

    End Sub

    ' Exit and close Excel application, ignore exceptions.
    Private Sub ExitExcel()
        Try

            Dim workbooksCount As Integer = 0

            'close the workbook if there is one.
            CloseWorkbook(XLWorkbook)

            If Not XL Is Nothing Then
                If (Not XL.Workbooks Is Nothing) Then
                    workbooksCount = XL.Workbooks.Count()
                End If

                If (workbooksCount = 0) Then

                    XL.Quit()


                End If


            End If
        Catch ex As Exception
        Finally
            'release com object
            ReleaseComObject(XLWorkbook)
            'release com object
            ReleaseComObject(XL)

        End Try

    End Sub

    ' release a COM object
    Private Sub ReleaseComObject(ByRef Reference As Object)
        Try

            If Not Reference Is Nothing Then

                Runtime.InteropServices.Marshal.ReleaseComObject(Reference)


            End If


            Exit Sub
        Catch
            'bomb out on an error

        Finally
            Reference = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user switch templates without restarting. Passing IntPtr.Zero shows the dialog
    ''' unowned. Cancelling the first dialog leaves everything as it was.
    ''' </summary>
    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        Try

            Dim filename As String
            Dim excelWindow As IntPtr = IntPtr.Zero
            filename = openTemplateDialog(excelWindow)

            If Not String.IsNullOrEmpty(filename) Then

                'keep existing workbook
                Dim existingWorkbook = XLWorkbook

                'if they cancel out of this keep going
                While Not openSpreadSheet(filename)  'keep opening until they give me a good one via Ok or give up via cancel
                    excelWindow = IntPtr.Zero
                    filename = openTemplateDialog(excelWindow)


                    ' Cancelling a retry returns early. The earlier workbook stays open and
                    ' recentFilePath is not updated.
                    If String.IsNullOrEmpty(filename) Then
                        Exit Sub
                    End If

                End While

                'if we got here then the file was found
                If Not recentFilePath = filename Then
                    'if a new file was opened close the other one

                    CloseWorkbook(existingWorkbook)
                    recentFilePath = filename
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, AppStrings.msgTemplateEditor)

        End Try

    End Sub

    ''' <summary>
    ''' Cancel leads FormClosing to the Yes/No/Cancel confirmation before Excel is shut down.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        MyBase.Close()

    End Sub

    ''' <summary>
    ''' Finds this form's own window by its caption and adjusts it through Win32 calls after it is
    ''' first shown. Errors, including a caption match failure, are ignored.
    ''' </summary>
    Private Sub frm_xPathEditor_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Dim pSapTopForm As IntPtr = IntPtr.Zero
            pSapTopForm = FindWindow(Nothing, Me.Text)

            If pSapTopForm <> IntPtr.Zero Then
                Call SendMessage(pSapTopForm, &H412&, 0, 0)
                Call SetWindowPos(pSapTopForm, CType(-1, IntPtr), 0, 0, 0, 0, 3)
            End If
            Me.Focus()

        Catch ex As Exception
            'don't worry if we can find this piece
        End Try
    End Sub

    Private Sub frm_xPathEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try


            ' OK comes only from Finished; in that case the workbook is saved through the dialog,
            ' and cancelling that dialog cancels the close.
            If Me.DialogResult = DialogResult.OK Then
                'save the template
                If (Not XL Is Nothing) Then

                    XL.displayalerts = False
                    Dim fileName As Object = saveTemplateDialog()
                    If Not fileName = "cancel" Then

                        'makre sure the director exists
                        If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(fileName)) Then
                            'if ok, save the document here
                            If (fileName.EndsWith(".xltx")) Then
                                XLWorkbook.SaveAs(Filename:=fileName, FileFormat:=54, Password:="", WriteResPassword:="", ReadOnlyRecommended:=False, CreateBackup:=False)
                                '54 saveAs Open XML template
                            Else
                                XLWorkbook.SaveAs(Filename:=fileName, FileFormat:=17, Password:="", WriteResPassword:="", ReadOnlyRecommended:=False, CreateBackup:=False)
                                '17 saveAs Binary template (BIFF8)
                            End If
                        End If

                        If Me.ckCloseTemplateWhenFinished.Checked Then
                            'automatically exit excel if close template is checked
                            ExitExcel()
                        Else
                            'resore to original value
                            XL.displayalerts = bDisplayAlerts

                        End If

                    Else
                        ' Because the Finally block resets DialogResult to Cancel, the next close
                        ' attempt shows the confirmation prompt rather than the save dialog.
                        e.Cancel = True
                    End If

                End If

            ElseIf Not Me.DialogResult = Windows.Forms.DialogResult.Ignore Then

                ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the YesNoCancel button set, which
                ' is why the checks below test Yes and No.
                Dim result As MsgBoxResult = MsgBox(AppStrings.msgOKToClose, MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, AppStrings.msgTemplateEditor)
                'message to the user to check before closing.
                If result = MsgBoxResult.Yes Then
                    'close excel after asking the person
                    ExitExcel()
                ElseIf result = MsgBoxResult.No Then
                    'if no do not close the workbook and cancel quiting process
                    e.Cancel = True
                Else
                    e.Cancel = True
                End If

            End If
        Catch ex As Exception
            ' Any failure keeps the form open so Excel and the template are not lost.
            e.Cancel = True
            MsgBox(AppStrings.msgFailedToFinishTemplateEditorOperation, MsgBoxStyle.Critical, AppStrings.msgTemplateEditor)

        Finally
            ' Cleanup runs only when the close goes ahead; a cancelled close keeps Excel, the
            ' workbook and the en-US culture in place.
            If Not e.Cancel Then
                'get rid of the excel by release the com objects
                ReleaseComObject(XLWorkbook)
                'release com object
                ReleaseComObject(XL)
                Me.TopMost = False
                resetCultureInfo()

            End If
            'this will cause a repaint and prevent the ignore dialog from repainting the excel window
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Try
    End Sub

    ''' <summary>
    ''' Refills cbo_ModelParameters with the parameter names of the selected group, or of every
    ''' group for "All", in sorted group order. A name found in several groups is listed once for
    ''' each group. With no selection, the combo is emptied and disabled.
    ''' </summary>
    Private Sub lstModelParameters_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not lstModelParameters.SelectedIndex = -1 Then
            cbo_ModelParameters.Enabled = True
            opt_DrawingProp.Enabled = True
            cbo_ModelParameters.Items.Clear()

            Dim group As String = lstModelParameters.SelectedItem.ToString()
            If group.Equals("All") Then
                For g As Integer = 0 To parameterLists.Count - 1
                    Dim listOfParams As System.Collections.Generic.SortedList(Of String, String) = parameterLists.Values.Item(g)

                    For i As Integer = 0 To listOfParams.Count - 1
                        cbo_ModelParameters.Items.Add(listOfParams.Keys.Item(i))
                    Next
                Next
            Else
                ' The SortedList indexer throws for a group name that is not a key, so this
                ' Nothing check only covers a stored null list; the exception goes to the caller.
                Dim listOfParams As System.Collections.Generic.SortedList(Of String, String) = parameterLists.Item(group)
                If Not listOfParams Is Nothing Then
                    For i As Integer = 0 To listOfParams.Count - 1
                        cbo_ModelParameters.Items.Add(listOfParams.Keys.Item(i))
                    Next
                End If
            End If
        Else
            opt_DrawingProp.Enabled = False
            cbo_ModelParameters.Items.Clear()
            cbo_ModelParameters.Enabled = False
        End If
    End Sub

    Private Sub frame_xPathType_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frame_xPathType.Enter

    End Sub

    ''' <summary>
    ''' Index 15 is the custom-properties row of inspExpVariable. The custom-property picker is
    ''' enabled only for that row, which must stay in step with cmd_Insert_Click.
    ''' </summary>
    Private Sub cbo_VariableTag_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_VariableTag.SelectedIndexChanged
        If Me.cbo_VariableTag.SelectedIndex = 15 Then
            Me.cbo_CustomProp.Enabled = True
            Me.lblCustomProp.Enabled = True
        Else
            Me.cbo_CustomProp.Enabled = False
            Me.lblCustomProp.Enabled = False
        End If

    End Sub
End Class
