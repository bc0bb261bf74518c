<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_xPathEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_xPathEditor))
        Me.cmd_Insert = New System.Windows.Forms.Button()
        Me.cmd_Finished = New System.Windows.Forms.Button()
        Me.frame_xPathType = New System.Windows.Forms.GroupBox()
        Me.lblCustomProp = New System.Windows.Forms.Label()
        Me.paramPanel = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdoExportParamName = New System.Windows.Forms.RadioButton()
        Me.rdoExportParamValue = New System.Windows.Forms.RadioButton()
        Me.opt_ModelParameterGroups = New System.Windows.Forms.RadioButton()
        Me.opt_ModelParameters = New System.Windows.Forms.RadioButton()
        Me.lstModelParameters = New System.Windows.Forms.ListBox()
        Me.cbo_ModelParameters = New System.Windows.Forms.ComboBox()
        Me.cbo_AttributeTag = New System.Windows.Forms.ComboBox()
        Me.cbo_VariableTag = New System.Windows.Forms.ComboBox()
        Me.opt_InspTag = New System.Windows.Forms.RadioButton()
        Me.opt_DrawingProp = New System.Windows.Forms.RadioButton()
        Me.opt_InspExpVariable = New System.Windows.Forms.RadioButton()
        Me.opt_ModelProp = New System.Windows.Forms.RadioButton()
        Me.txtDrawingProp = New System.Windows.Forms.TextBox()
        Me.txtModelProp = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSpreadsheet = New System.Windows.Forms.TextBox()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.ckCloseTemplateWhenFinished = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpBoxTemplateTypeSelection = New System.Windows.Forms.GroupBox()
        Me.rdButtonHorizontalBasedTemplate = New System.Windows.Forms.RadioButton()
        Me.rdButtonVerticalBasedTemplate = New System.Windows.Forms.RadioButton()
        Me.cbo_CustomProp = New System.Windows.Forms.ComboBox()
        Me.frame_xPathType.SuspendLayout()
        Me.paramPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpBoxTemplateTypeSelection.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmd_Insert
        '
        resources.ApplyResources(Me.cmd_Insert, "cmd_Insert")
        Me.cmd_Insert.Name = "cmd_Insert"
        Me.cmd_Insert.UseVisualStyleBackColor = True
        '
        'cmd_Finished
        '
        resources.ApplyResources(Me.cmd_Finished, "cmd_Finished")
        Me.cmd_Finished.Name = "cmd_Finished"
        Me.cmd_Finished.UseVisualStyleBackColor = True
        '
        'frame_xPathType
        '
        Me.frame_xPathType.Controls.Add(Me.cbo_CustomProp)
        Me.frame_xPathType.Controls.Add(Me.lblCustomProp)
        Me.frame_xPathType.Controls.Add(Me.paramPanel)
        Me.frame_xPathType.Controls.Add(Me.cbo_AttributeTag)
        Me.frame_xPathType.Controls.Add(Me.cbo_VariableTag)
        Me.frame_xPathType.Controls.Add(Me.opt_InspTag)
        Me.frame_xPathType.Controls.Add(Me.opt_DrawingProp)
        Me.frame_xPathType.Controls.Add(Me.opt_InspExpVariable)
        Me.frame_xPathType.Controls.Add(Me.opt_ModelProp)
        Me.frame_xPathType.Controls.Add(Me.txtDrawingProp)
        Me.frame_xPathType.Controls.Add(Me.txtModelProp)
        resources.ApplyResources(Me.frame_xPathType, "frame_xPathType")
        Me.frame_xPathType.Name = "frame_xPathType"
        Me.frame_xPathType.TabStop = False
        '
        'lblCustomProp
        '
        resources.ApplyResources(Me.lblCustomProp, "lblCustomProp")
        Me.lblCustomProp.ForeColor = System.Drawing.Color.Navy
        Me.lblCustomProp.Name = "lblCustomProp"
        '
        'paramPanel
        '
        Me.paramPanel.Controls.Add(Me.Panel1)
        Me.paramPanel.Controls.Add(Me.opt_ModelParameterGroups)
        Me.paramPanel.Controls.Add(Me.opt_ModelParameters)
        Me.paramPanel.Controls.Add(Me.lstModelParameters)
        Me.paramPanel.Controls.Add(Me.cbo_ModelParameters)
        resources.ApplyResources(Me.paramPanel, "paramPanel")
        Me.paramPanel.Name = "paramPanel"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdoExportParamName)
        Me.Panel1.Controls.Add(Me.rdoExportParamValue)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'rdoExportParamName
        '
        resources.ApplyResources(Me.rdoExportParamName, "rdoExportParamName")
        Me.rdoExportParamName.ForeColor = System.Drawing.Color.Navy
        Me.rdoExportParamName.Name = "rdoExportParamName"
        Me.rdoExportParamName.TabStop = True
        Me.rdoExportParamName.UseVisualStyleBackColor = True
        '
        'rdoExportParamValue
        '
        resources.ApplyResources(Me.rdoExportParamValue, "rdoExportParamValue")
        Me.rdoExportParamValue.Checked = True
        Me.rdoExportParamValue.ForeColor = System.Drawing.Color.Navy
        Me.rdoExportParamValue.Name = "rdoExportParamValue"
        Me.rdoExportParamValue.TabStop = True
        Me.rdoExportParamValue.UseVisualStyleBackColor = True
        '
        'opt_ModelParameterGroups
        '
        resources.ApplyResources(Me.opt_ModelParameterGroups, "opt_ModelParameterGroups")
        Me.opt_ModelParameterGroups.ForeColor = System.Drawing.Color.Navy
        Me.opt_ModelParameterGroups.Name = "opt_ModelParameterGroups"
        Me.opt_ModelParameterGroups.TabStop = True
        Me.opt_ModelParameterGroups.UseVisualStyleBackColor = True
        '
        'opt_ModelParameters
        '
        resources.ApplyResources(Me.opt_ModelParameters, "opt_ModelParameters")
        Me.opt_ModelParameters.ForeColor = System.Drawing.Color.Navy
        Me.opt_ModelParameters.Name = "opt_ModelParameters"
        Me.opt_ModelParameters.TabStop = True
        Me.opt_ModelParameters.UseVisualStyleBackColor = True
        '
        'lstModelParameters
        '
        resources.ApplyResources(Me.lstModelParameters, "lstModelParameters")
        Me.lstModelParameters.FormattingEnabled = True
        Me.lstModelParameters.Name = "lstModelParameters"
        '
        'cbo_ModelParameters
        '
        resources.ApplyResources(Me.cbo_ModelParameters, "cbo_ModelParameters")
        Me.cbo_ModelParameters.FormattingEnabled = True
        Me.cbo_ModelParameters.Name = "cbo_ModelParameters"
        Me.cbo_ModelParameters.Sorted = True
        '
        'cbo_AttributeTag
        '
        resources.ApplyResources(Me.cbo_AttributeTag, "cbo_AttributeTag")
        Me.cbo_AttributeTag.FormattingEnabled = True
        Me.cbo_AttributeTag.Name = "cbo_AttributeTag"
        '
        'cbo_VariableTag
        '
        resources.ApplyResources(Me.cbo_VariableTag, "cbo_VariableTag")
        Me.cbo_VariableTag.FormattingEnabled = True
        Me.cbo_VariableTag.Name = "cbo_VariableTag"
        '
        'opt_InspTag
        '
        resources.ApplyResources(Me.opt_InspTag, "opt_InspTag")
        Me.opt_InspTag.ForeColor = System.Drawing.Color.Navy
        Me.opt_InspTag.Name = "opt_InspTag"
        Me.opt_InspTag.TabStop = True
        Me.opt_InspTag.UseVisualStyleBackColor = True
        '
        'opt_DrawingProp
        '
        resources.ApplyResources(Me.opt_DrawingProp, "opt_DrawingProp")
        Me.opt_DrawingProp.ForeColor = System.Drawing.Color.Navy
        Me.opt_DrawingProp.Name = "opt_DrawingProp"
        Me.opt_DrawingProp.TabStop = True
        Me.opt_DrawingProp.UseVisualStyleBackColor = True
        '
        'opt_InspExpVariable
        '
        resources.ApplyResources(Me.opt_InspExpVariable, "opt_InspExpVariable")
        Me.opt_InspExpVariable.ForeColor = System.Drawing.Color.Navy
        Me.opt_InspExpVariable.Name = "opt_InspExpVariable"
        Me.opt_InspExpVariable.TabStop = True
        Me.opt_InspExpVariable.UseVisualStyleBackColor = True
        '
        'opt_ModelProp
        '
        resources.ApplyResources(Me.opt_ModelProp, "opt_ModelProp")
        Me.opt_ModelProp.ForeColor = System.Drawing.Color.Navy
        Me.opt_ModelProp.Name = "opt_ModelProp"
        Me.opt_ModelProp.TabStop = True
        Me.opt_ModelProp.UseVisualStyleBackColor = True
        '
        'txtDrawingProp
        '
        resources.ApplyResources(Me.txtDrawingProp, "txtDrawingProp")
        Me.txtDrawingProp.Name = "txtDrawingProp"
        '
        'txtModelProp
        '
        resources.ApplyResources(Me.txtModelProp, "txtModelProp")
        Me.txtModelProp.Name = "txtModelProp"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtSpreadsheet
        '
        Me.txtSpreadsheet.Cursor = System.Windows.Forms.Cursors.IBeam
        resources.ApplyResources(Me.txtSpreadsheet, "txtSpreadsheet")
        Me.txtSpreadsheet.Name = "txtSpreadsheet"
        Me.txtSpreadsheet.ReadOnly = True
        '
        'btnChange
        '
        resources.ApplyResources(Me.btnChange, "btnChange")
        Me.btnChange.Name = "btnChange"
        Me.btnChange.UseVisualStyleBackColor = True
        '
        'ckCloseTemplateWhenFinished
        '
        resources.ApplyResources(Me.ckCloseTemplateWhenFinished, "ckCloseTemplateWhenFinished")
        Me.ckCloseTemplateWhenFinished.Checked = True
        Me.ckCloseTemplateWhenFinished.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckCloseTemplateWhenFinished.Name = "ckCloseTemplateWhenFinished"
        Me.ckCloseTemplateWhenFinished.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grpBoxTemplateTypeSelection
        '
        Me.grpBoxTemplateTypeSelection.Controls.Add(Me.rdButtonHorizontalBasedTemplate)
        Me.grpBoxTemplateTypeSelection.Controls.Add(Me.rdButtonVerticalBasedTemplate)
        resources.ApplyResources(Me.grpBoxTemplateTypeSelection, "grpBoxTemplateTypeSelection")
        Me.grpBoxTemplateTypeSelection.Name = "grpBoxTemplateTypeSelection"
        Me.grpBoxTemplateTypeSelection.TabStop = False
        '
        'rdButtonHorizontalBasedTemplate
        '
        resources.ApplyResources(Me.rdButtonHorizontalBasedTemplate, "rdButtonHorizontalBasedTemplate")
        Me.rdButtonHorizontalBasedTemplate.Name = "rdButtonHorizontalBasedTemplate"
        Me.rdButtonHorizontalBasedTemplate.UseVisualStyleBackColor = True
        '
        'rdButtonVerticalBasedTemplate
        '
        resources.ApplyResources(Me.rdButtonVerticalBasedTemplate, "rdButtonVerticalBasedTemplate")
        Me.rdButtonVerticalBasedTemplate.Checked = True
        Me.rdButtonVerticalBasedTemplate.Name = "rdButtonVerticalBasedTemplate"
        Me.rdButtonVerticalBasedTemplate.TabStop = True
        Me.rdButtonVerticalBasedTemplate.UseVisualStyleBackColor = True
        '
        'cbo_CustomProp
        '
        resources.ApplyResources(Me.cbo_CustomProp, "cbo_CustomProp")
        Me.cbo_CustomProp.FormattingEnabled = True
        Me.cbo_CustomProp.Name = "cbo_CustomProp"
        '
        'frm_xPathEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpBoxTemplateTypeSelection)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.ckCloseTemplateWhenFinished)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSpreadsheet)
        Me.Controls.Add(Me.btnChange)
        Me.Controls.Add(Me.cmd_Insert)
        Me.Controls.Add(Me.cmd_Finished)
        Me.Controls.Add(Me.frame_xPathType)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frm_xPathEditor"
        Me.TopMost = True
        Me.frame_xPathType.ResumeLayout(False)
        Me.frame_xPathType.PerformLayout()
        Me.paramPanel.ResumeLayout(False)
        Me.paramPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpBoxTemplateTypeSelection.ResumeLayout(False)
        Me.grpBoxTemplateTypeSelection.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmd_Insert As System.Windows.Forms.Button
    Friend WithEvents cmd_Finished As System.Windows.Forms.Button
    Friend WithEvents frame_xPathType As System.Windows.Forms.GroupBox
    Friend WithEvents cbo_AttributeTag As System.Windows.Forms.ComboBox
    Friend WithEvents cbo_VariableTag As System.Windows.Forms.ComboBox
    Friend WithEvents opt_InspTag As System.Windows.Forms.RadioButton
    Friend WithEvents opt_InspExpVariable As System.Windows.Forms.RadioButton
    Friend WithEvents opt_DrawingProp As System.Windows.Forms.RadioButton
    Friend WithEvents opt_ModelProp As System.Windows.Forms.RadioButton
    Friend WithEvents txtDrawingProp As System.Windows.Forms.TextBox
    Friend WithEvents txtModelProp As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSpreadsheet As System.Windows.Forms.TextBox
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents ckCloseTemplateWhenFinished As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lstModelParameters As System.Windows.Forms.ListBox
    Friend WithEvents paramPanel As System.Windows.Forms.Panel
    Friend WithEvents rdoExportParamValue As System.Windows.Forms.RadioButton
    Friend WithEvents rdoExportParamName As System.Windows.Forms.RadioButton
    Friend WithEvents cbo_ModelParameters As System.Windows.Forms.ComboBox
    Friend WithEvents opt_ModelParameters As System.Windows.Forms.RadioButton
    Friend WithEvents opt_ModelParameterGroups As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grpBoxTemplateTypeSelection As System.Windows.Forms.GroupBox
    Friend WithEvents rdButtonHorizontalBasedTemplate As System.Windows.Forms.RadioButton
    Friend WithEvents rdButtonVerticalBasedTemplate As System.Windows.Forms.RadioButton
    Friend WithEvents lblCustomProp As System.Windows.Forms.Label
    Friend WithEvents cbo_CustomProp As System.Windows.Forms.ComboBox
End Class
