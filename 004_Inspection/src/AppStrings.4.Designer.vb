Option Strict On
Option Explicit On

Partial Public Class AppStrings

    '''<summary>
    '''  Looks up a localized string similar to Rows.
    '''</summary>
    Public Shared ReadOnly Property txtRows() As String
        Get
            Return ResourceManager.GetString("txtRows", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Rows A To Z .
    '''</summary>
    Public Shared ReadOnly Property txtRowsAtoZ() As String
        Get
            Return ResourceManager.GetString("txtRowsAtoZ", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Runout.
    '''</summary>
    Public Shared ReadOnly Property txtRunout() As String
        Get
            Return ResourceManager.GetString("txtRunout", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sample Size.
    '''</summary>
    Public Shared ReadOnly Property txtSampleSize() As String
        Get
            Return ResourceManager.GetString("txtSampleSize", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sampling.
    '''</summary>
    Public Shared ReadOnly Property txtSampling() As String
        Get
            Return ResourceManager.GetString("txtSampling", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sampling index.
    '''</summary>
    Public Shared ReadOnly Property txtSamplingInfo() As String
        Get
            Return ResourceManager.GetString("txtSamplingInfo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sampling Length.
    '''</summary>
    Public Shared ReadOnly Property txtSamplingLength() As String
        Get
            Return ResourceManager.GetString("txtSamplingLength", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to (Saturation).
    '''</summary>
    Public Shared ReadOnly Property txtSaturation() As String
        Get
            Return ResourceManager.GetString("txtSaturation", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Validate.
    '''</summary>
    Public Shared ReadOnly Property txtSatValidation() As String
        Get
            Return ResourceManager.GetString("txtSatValidation", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Save.
    '''</summary>
    Public Shared ReadOnly Property txtSave() As String
        Get
            Return ResourceManager.GetString("txtSave", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Save and Recovery.
    '''</summary>
    Public Shared ReadOnly Property txtSaveAndRecovery() As String
        Get
            Return ResourceManager.GetString("txtSaveAndRecovery", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Save As.
    '''</summary>
    Public Shared ReadOnly Property txtSaveAs() As String
        Get
            Return ResourceManager.GetString("txtSaveAs", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Save as New Project.
    '''</summary>
    Public Shared ReadOnly Property txtSaveAsNewProject() As String
        Get
            Return ResourceManager.GetString("txtSaveAsNewProject", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Save Changes and Exit.
    '''</summary>
    Public Shared ReadOnly Property txtSaveChangesAndExit() As String
        Get
            Return ResourceManager.GetString("txtSaveChangesAndExit", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Save drawing as pdf file.
    '''</summary>
    Public Shared ReadOnly Property txtSaveDrawingToPdfDesc() As String
        Get
            Return ResourceManager.GetString("txtSaveDrawingToPdfDesc", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Save Location Not Specified.
    '''</summary>
    Public Shared ReadOnly Property txtSaveLocationNotSpecifiedPrompt() As String
        Get
            Return ResourceManager.GetString("txtSaveLocationNotSpecifiedPrompt", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Save Login Information.
    '''</summary>
    Public Shared ReadOnly Property txtSaveLoginInformation() As String
        Get
            Return ResourceManager.GetString("txtSaveLoginInformation", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Save Project As.
    '''</summary>
    Public Shared ReadOnly Property txtSaveProjectAs() As String
        Get
            Return ResourceManager.GetString("txtSaveProjectAs", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Save Project as Template.
    '''</summary>
    Public Shared ReadOnly Property txtSaveProjectAsTemplate() As String
        Get
            Return ResourceManager.GetString("txtSaveProjectAsTemplate", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Save Project Copy.
    '''</summary>
    Public Shared ReadOnly Property txtSaveProjectCopy() As String
        Get
            Return ResourceManager.GetString("txtSaveProjectCopy", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Save the item&apos;s properties into the XML.
    '''</summary>
    Public Shared ReadOnly Property txtSavePropertiesTTip() As String
        Get
            Return ResourceManager.GetString("txtSavePropertiesTTip", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Scroll Bars.
    '''</summary>
    Public Shared ReadOnly Property txtScrollBars() As String
        Get
            Return ResourceManager.GetString("txtScrollBars", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Searchable Text.
    '''</summary>
    Public Shared ReadOnly Property txtSearchableText() As String
        Get
            Return ResourceManager.GetString("txtSearchableText", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Secondary Units.
    '''</summary>
    Public Shared ReadOnly Property txtSecondaryUnits() As String
        Get
            Return ResourceManager.GetString("txtSecondaryUnits", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sec_Requirement.
    '''</summary>
    Public Shared ReadOnly Property txtSecondRequirement() As String
        Get
            Return ResourceManager.GetString("txtSecondRequirement", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Seconds.
    '''</summary>
    Public Shared ReadOnly Property txtSeconds() As String
        Get
            Return ResourceManager.GetString("txtSeconds", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to See Drawing.
    '''</summary>
    Public Shared ReadOnly Property txtSeeDrawing() As String
        Get
            Return ResourceManager.GetString("txtSeeDrawing", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to See hole callout.
    '''</summary>
    Public Shared ReadOnly Property txtSeeHoleCallout() As String
        Get
            Return ResourceManager.GetString("txtSeeHoleCallout", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to See Surface Finish.
    '''</summary>
    Public Shared ReadOnly Property txtSeeSurfaceFinish() As String
        Get
            Return ResourceManager.GetString("txtSeeSurfaceFinish", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to See Weld Symbol.
    '''</summary>
    Public Shared ReadOnly Property txtSeeWeldSymbol() As String
        Get
            Return ResourceManager.GetString("txtSeeWeldSymbol", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select.
    '''</summary>
    Public Shared ReadOnly Property txtSelect() As String
        Get
            Return ResourceManager.GetString("txtSelect", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select All.
    '''</summary>
    Public Shared ReadOnly Property txtSelectAll() As String
        Get
            Return ResourceManager.GetString("txtSelectAll", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select balloons.
    '''</summary>
    Public Shared ReadOnly Property txtSelectBalloons() As String
        Get
            Return ResourceManager.GetString("txtSelectBalloons", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select Compare Drawing.
    '''</summary>
    Public Shared ReadOnly Property txtSelectCompareDrawing() As String
        Get
            Return ResourceManager.GetString("txtSelectCompareDrawing", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select a custom property.
    '''</summary>
    Public Shared ReadOnly Property txtSelectCustomProperty() As String
        Get
            Return ResourceManager.GetString("txtSelectCustomProperty", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select/Deselect.
    '''</summary>
    Public Shared ReadOnly Property txtSelectDeselect() As String
        Get
            Return ResourceManager.GetString("txtSelectDeselect", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select Drawing .
    '''</summary>
    Public Shared ReadOnly Property txtSelectDrawing() As String
        Get
            Return ResourceManager.GetString("txtSelectDrawing", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Selected.
    '''</summary>
    Public Shared ReadOnly Property txtSelected() As String
        Get
            Return ResourceManager.GetString("txtSelected", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Selected Sheets.
    '''</summary>
    Public Shared ReadOnly Property txtSelectedSheets() As String
        Get
            Return ResourceManager.GetString("txtSelectedSheets", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sel..
    '''</summary>
    Public Shared ReadOnly Property txtSelectedShort() As String
        Get
            Return ResourceManager.GetString("txtSelectedShort", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select For Export.
    '''</summary>
    Public Shared ReadOnly Property txtSelectForExport() As String
        Get
            Return ResourceManager.GetString("txtSelectForExport", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Selection.
    '''</summary>
    Public Shared ReadOnly Property txtSelection() As String
        Get
            Return ResourceManager.GetString("txtSelection", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Selection Tool.
    '''</summary>
    Public Shared ReadOnly Property txtSelectionTool() As String
        Get
            Return ResourceManager.GetString("txtSelectionTool", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select/Pan.
    '''</summary>
    Public Shared ReadOnly Property txtSelectPan() As String
        Get
            Return ResourceManager.GetString("txtSelectPan", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select Region.
    '''</summary>
    Public Shared ReadOnly Property txtSelectRegion() As String
        Get
            Return ResourceManager.GetString("txtSelectRegion", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select the drawing region.
    '''</summary>
    Public Shared ReadOnly Property txtSelectRegionTTip() As String
        Get
            Return ResourceManager.GetString("txtSelectRegionTTip", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select Replacement Drawing.
    '''</summary>
    Public Shared ReadOnly Property txtSelectReplacementDrawing() As String
        Get
            Return ResourceManager.GetString("txtSelectReplacementDrawing", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select Rows.
    '''</summary>
    Public Shared ReadOnly Property txtSelectRows() As String
        Get
            Return ResourceManager.GetString("txtSelectRows", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select sheet..
    '''</summary>
    Public Shared ReadOnly Property txtSelectSheet() As String
        Get
            Return ResourceManager.GetString("txtSelectSheet", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Send Timeout.
    '''</summary>
    Public Shared ReadOnly Property txtSendTimeout() As String
        Get
            Return ResourceManager.GetString("txtSendTimeout", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Insert the default value of the Send Time Out..
    '''</summary>
    Public Shared ReadOnly Property txtSendTimeoutTTip() As String
        Get
            Return ResourceManager.GetString("txtSendTimeoutTTip", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Separate PDF for each selected sheet.
    '''</summary>
    Public Shared ReadOnly Property txtSeparatePDFForEach() As String
        Get
            Return ResourceManager.GetString("txtSeparatePDFForEach", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sequence Name.
    '''</summary>
    Public Shared ReadOnly Property txtSeqName() As String
        Get
            Return ResourceManager.GetString("txtSeqName", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sequence.
    '''</summary>
    Public Shared ReadOnly Property txtSequence() As String
        Get
            Return ResourceManager.GetString("txtSequence", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sequence/Starting Value.
    '''</summary>
    Public Shared ReadOnly Property txtSequenceOrStartingValue() As String
        Get
            Return ResourceManager.GetString("txtSequenceOrStartingValue", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Serial.
    '''</summary>
    Public Shared ReadOnly Property txtSerial() As String
        Get
            Return ResourceManager.GetString("txtSerial", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Serialization Error.
    '''</summary>
    Public Shared ReadOnly Property txtSerializationError() As String
        Get
            Return ResourceManager.GetString("txtSerializationError", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Serial Number.
    '''</summary>
    Public Shared ReadOnly Property txtSerialNumber() As String
        Get
            Return ResourceManager.GetString("txtSerialNumber", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Server.
    '''</summary>
    Public Shared ReadOnly Property txtServer() As String
        Get
            Return ResourceManager.GetString("txtServer", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Server Name.
    '''</summary>
    Public Shared ReadOnly Property txtServerName() As String
        Get
            Return ResourceManager.GetString("txtServerName", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Insert the Server Name of your MaxarCheck License.
    '''</summary>
    Public Shared ReadOnly Property txtServerNameTTip() As String
        Get
            Return ResourceManager.GetString("txtServerNameTTip", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Set template as currently active. DrariVia will initialize to this template when opening programs, highlighting the selected template tab in the Template Bar..
    '''</summary>
    Public Shared ReadOnly Property txtSetTemplateAsCurrentlyActive() As String
        Get
            Return ResourceManager.GetString("txtSetTemplateAsCurrentlyActive", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Settings.
    '''</summary>
    Public Shared ReadOnly Property txtSettings() As String
        Get
            Return ResourceManager.GetString("txtSettings", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Setup.
    '''</summary>
    Public Shared ReadOnly Property txtSetupGrid() As String
        Get
            Return ResourceManager.GetString("txtSetupGrid", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Setup.
    '''</summary>
    Public Shared ReadOnly Property txtSetupGridHint() As String
        Get
            Return ResourceManager.GetString("txtSetupGridHint", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Surface finish symbol starting offset (X axis translation)..
    '''</summary>
    Public Shared ReadOnly Property txtSFSymbolXOffsetTTip() As String
        Get
            Return ResourceManager.GetString("txtSFSymbolXOffsetTTip", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Surface finish symbol starting offset (Y axis translation)..
    '''</summary>
    Public Shared ReadOnly Property txtSFSymbolYOffsetTTip() As String
        Get
            Return ResourceManager.GetString("txtSFSymbolYOffsetTTip", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Shaft fit.
    '''</summary>
    Public Shared ReadOnly Property txtShaftFit() As String
        Get
            Return ResourceManager.GetString("txtShaftFit", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Shape.
    '''</summary>
    Public Shared ReadOnly Property txtShape() As String
        Get
            Return ResourceManager.GetString("txtShape", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Share the Credit.
    '''</summary>
    Public Shared ReadOnly Property txtShareTheCredit() As String
        Get
            Return ResourceManager.GetString("txtShareTheCredit", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sharpen.
    '''</summary>
    Public Shared ReadOnly Property txtSharpen() As String
        Get
            Return ResourceManager.GetString("txtSharpen", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specify a value to sharpen characters..
    '''</summary>
    Public Shared ReadOnly Property txtSharpenFilterTTip() As String
        Get
            Return ResourceManager.GetString("txtSharpenFilterTTip", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sheet.
    '''</summary>
    Public Shared ReadOnly Property txtSheet() As String
        Get
            Return ResourceManager.GetString("txtSheet", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sheet Format.
    '''</summary>
    Public Shared ReadOnly Property txtSheetFormat() As String
        Get
            Return ResourceManager.GetString("txtSheetFormat", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sheet Name.
    '''</summary>
    Public Shared ReadOnly Property txtSheetName() As String
        Get
            Return ResourceManager.GetString("txtSheetName", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sheets.
    '''</summary>
    Public Shared ReadOnly Property txtSheets() As String
        Get
            Return ResourceManager.GetString("txtSheets", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Show.
    '''</summary>
    Public Shared ReadOnly Property txtShow() As String
        Get
            Return ResourceManager.GetString("txtShow", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Show column.
    '''</summary>
    Public Shared ReadOnly Property txtShowColumn() As String
        Get
            Return ResourceManager.GetString("txtShowColumn", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Shown.
    '''</summary>
    Public Shared ReadOnly Property txtShown() As String
        Get
            Return ResourceManager.GetString("txtShown", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Show toolbar above.
    '''</summary>
    Public Shared ReadOnly Property txtShowToolbarAbove() As String
        Get
            Return ResourceManager.GetString("txtShowToolbarAbove", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Show toolbar below.
    '''</summary>
    Public Shared ReadOnly Property txtShowToolbarBelow() As String
        Get
            Return ResourceManager.GetString("txtShowToolbarBelow", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Single/Multiline Notes.
    '''</summary>
    Public Shared ReadOnly Property txtSingleMultilineNotes() As String
        Get
            Return ResourceManager.GetString("txtSingleMultilineNotes", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Size.
    '''</summary>
    Public Shared ReadOnly Property txtSize() As String
        Get
            Return ResourceManager.GetString("txtSize", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Solid.
    '''</summary>
    Public Shared ReadOnly Property txtSolid() As String
        Get
            Return ResourceManager.GetString("txtSolid", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sort.
    '''</summary>
    Public Shared ReadOnly Property txtSort() As String
        Get
            Return ResourceManager.GetString("txtSort", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sort Ascending.
    '''</summary>
    Public Shared ReadOnly Property txtSortAscending() As String
        Get
            Return ResourceManager.GetString("txtSortAscending", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sort Characteristics.
    '''</summary>
    Public Shared ReadOnly Property txtSortCharacteristics() As String
        Get
            Return ResourceManager.GetString("txtSortCharacteristics", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sort Descending.
    '''</summary>
    Public Shared ReadOnly Property txtSortDescending() As String
        Get
            Return ResourceManager.GetString("txtSortDescending", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Source.
    '''</summary>
    Public Shared ReadOnly Property txtSource() As String
        Get
            Return ResourceManager.GetString("txtSource", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Source Path.
    '''</summary>
    Public Shared ReadOnly Property txtSourcePath() As String
        Get
            Return ResourceManager.GetString("txtSourcePath", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Spec Data.
    '''</summary>
    Public Shared ReadOnly Property txtSpecData() As String
        Get
            Return ResourceManager.GetString("txtSpecData", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specification.
    '''</summary>
    Public Shared ReadOnly Property txtSpecification() As String
        Get
            Return ResourceManager.GetString("txtSpecification", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specification image.
    '''</summary>
    Public Shared ReadOnly Property txtSpecificationImage() As String
        Get
            Return ResourceManager.GetString("txtSpecificationImage", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specification (No GD_T).
    '''</summary>
    Public Shared ReadOnly Property txtSpecificationNoGDT() As String
        Get
            Return ResourceManager.GetString("txtSpecificationNoGDT", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specification Number.
    '''</summary>
    Public Shared ReadOnly Property txtSpecificationNumber() As String
        Get
            Return ResourceManager.GetString("txtSpecificationNumber", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specification Numeric.
    '''</summary>
    Public Shared ReadOnly Property txtSpecificationNumeric() As String
        Get
            Return ResourceManager.GetString("txtSpecificationNumeric", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specifications.
    '''</summary>
    Public Shared ReadOnly Property txtSpecifications() As String
        Get
            Return ResourceManager.GetString("txtSpecifications", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specification Tag.
    '''</summary>
    Public Shared ReadOnly Property txtSpecificationTag() As String
        Get
            Return ResourceManager.GetString("txtSpecificationTag", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specify export file format.
    '''</summary>
    Public Shared ReadOnly Property txtSpecifyExportFileFormat() As String
        Get
            Return ResourceManager.GetString("txtSpecifyExportFileFormat", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specify Number of Times.
    '''</summary>
    Public Shared ReadOnly Property txtSpecifyNumberOfTimes() As String
        Get
            Return ResourceManager.GetString("txtSpecifyNumberOfTimes", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specify port number.
    '''</summary>
    Public Shared ReadOnly Property txtSpecifyPortNumber() As String
        Get
            Return ResourceManager.GetString("txtSpecifyPortNumber", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specify region.
    '''</summary>
    Public Shared ReadOnly Property txtSpecifyRegion() As String
        Get
            Return ResourceManager.GetString("txtSpecifyRegion", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specify zoom percentage.
    '''</summary>
    Public Shared ReadOnly Property txtSpecifyZoomPercentage() As String
        Get
            Return ResourceManager.GetString("txtSpecifyZoomPercentage", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Split Chamfer Dimensions.
    '''</summary>
    Public Shared ReadOnly Property txtSplitChamferDimensions() As String
        Get
            Return ResourceManager.GetString("txtSplitChamferDimensions", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Split the Dimension Note in individual notes.
    '''</summary>
    Public Shared ReadOnly Property txtSplitDimTTip() As String
        Get
            Return ResourceManager.GetString("txtSplitDimTTip", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Unable to create the spreadsheet file: {0}.
    '''</summary>
    Public Shared ReadOnly Property txtSpreadsheetCreateErrorFmt() As String
        Get
            Return ResourceManager.GetString("txtSpreadsheetCreateErrorFmt", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Square.
    '''</summary>
    Public Shared ReadOnly Property txtSquare() As String
        Get
            Return ResourceManager.GetString("txtSquare", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Square&apos;Circle.
    '''</summary>
    Public Shared ReadOnly Property txtSquareCircle() As String
        Get
            Return ResourceManager.GetString("txtSquareCircle", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Standard Colors.
    '''</summary>
    Public Shared ReadOnly Property txtStandardColors() As String
        Get
            Return ResourceManager.GetString("txtStandardColors", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Standard Deviation.
    '''</summary>
    Public Shared ReadOnly Property txtStandardDeviation() As String
        Get
            Return ResourceManager.GetString("txtStandardDeviation", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Starting Value.
    '''</summary>
    Public Shared ReadOnly Property txtStartingValue() As String
        Get
            Return ResourceManager.GetString("txtStartingValue", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Start no.
    '''</summary>
    Public Shared ReadOnly Property txtStartNumber() As String
        Get
            Return ResourceManager.GetString("txtStartNumber", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Start Value.
    '''</summary>
    Public Shared ReadOnly Property txtStartValue() As String
        Get
            Return ResourceManager.GetString("txtStartValue", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Start Values.
    '''</summary>
    Public Shared ReadOnly Property txtStartValues() As String
        Get
            Return ResourceManager.GetString("txtStartValues", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Status.
    '''</summary>
    Public Shared ReadOnly Property txtStatus() As String
        Get
            Return ResourceManager.GetString("txtStatus", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Straightness.
    '''</summary>
    Public Shared ReadOnly Property txtStraightness() As String
        Get
            Return ResourceManager.GetString("txtStraightness", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Specify a value to stretch characters..
    '''</summary>
    Public Shared ReadOnly Property txtStretchFilterTTip() As String
        Get
            Return ResourceManager.GetString("txtStretchFilterTTip", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Stretch Percentage.
    '''</summary>
    Public Shared ReadOnly Property txtStretchPercentage() As String
        Get
            Return ResourceManager.GetString("txtStretchPercentage", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Style.
    '''</summary>
    Public Shared ReadOnly Property txtStyle() As String
        Get
            Return ResourceManager.GetString("txtStyle", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Subset.
    '''</summary>
    Public Shared ReadOnly Property txtSubset() As String
        Get
            Return ResourceManager.GetString("txtSubset", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Sub Type.
    '''</summary>
    Public Shared ReadOnly Property txtSubType() As String
        Get
            Return ResourceManager.GetString("txtSubType", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Supplier Code.
    '''</summary>
    Public Shared ReadOnly Property txtSupplierCode() As String
        Get
            Return ResourceManager.GetString("txtSupplierCode", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Surface Finish.
    '''</summary>
    Public Shared ReadOnly Property txtSurfaceFinish() As String
        Get
            Return ResourceManager.GetString("txtSurfaceFinish", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Surface Finishes.
    '''</summary>
    Public Shared ReadOnly Property txtSurfaceFinishes() As String
        Get
            Return ResourceManager.GetString("txtSurfaceFinishes", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Surface Finish Symbol.
    '''</summary>
    Public Shared ReadOnly Property txtSurfaceFinishSymbol() As String
        Get
            Return ResourceManager.GetString("txtSurfaceFinishSymbol", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Surface pattern.
    '''</summary>
    Public Shared ReadOnly Property txtSurfacePattern() As String
        Get
            Return ResourceManager.GetString("txtSurfacePattern", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to When marking a drawing GD_Ts as Surface Profile, be careful to mark the correct line, not the entire area..
    '''</summary>
    Public Shared ReadOnly Property txtSurfaceProfileTTip() As String
        Get
            Return ResourceManager.GetString("txtSurfaceProfileTTip", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Symbols.
    '''</summary>
    Public Shared ReadOnly Property txtSymbol() As String
        Get
            Return ResourceManager.GetString("txtSymbol", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Symbol Balloon Position.
    '''</summary>
    Public Shared ReadOnly Property txtSymbolBalloonPosition() As String
        Get
            Return ResourceManager.GetString("txtSymbolBalloonPosition", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Symmetry.
    '''</summary>
    Public Shared ReadOnly Property txtSymmetry() As String
        Get
            Return ResourceManager.GetString("txtSymmetry", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Table Manager.
    '''</summary>
    Public Shared ReadOnly Property txtTableManager() As String
        Get
            Return ResourceManager.GetString("txtTableManager", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Template.
    '''</summary>
    Public Shared ReadOnly Property txtTemplate() As String
        Get
            Return ResourceManager.GetString("txtTemplate", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to The Inspection Plan window packet contains actions. These actions cannot be converted to a Template..
    '''</summary>
    Public Shared ReadOnly Property txtTemplateConversionWarning() As String
        Get
            Return ResourceManager.GetString("txtTemplateConversionWarning", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Template Editor.
    '''</summary>
    Public Shared ReadOnly Property txtTemplateEditor() As String
        Get
            Return ResourceManager.GetString("txtTemplateEditor", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Template file is missing.
    '''</summary>
    Public Shared ReadOnly Property txtTemplateMissing() As String
        Get
            Return ResourceManager.GetString("txtTemplateMissing", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Template Name.
    '''</summary>
    Public Shared ReadOnly Property txtTemplateName() As String
        Get
            Return ResourceManager.GetString("txtTemplateName", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Template Path.
    '''</summary>
    Public Shared ReadOnly Property txtTemplatePath() As String
        Get
            Return ResourceManager.GetString("txtTemplatePath", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Templates.
    '''</summary>
    Public Shared ReadOnly Property txtTemplates() As String
        Get
            Return ResourceManager.GetString("txtTemplates", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Templates Dictionary.
    '''</summary>
    Public Shared ReadOnly Property txtTemplatesDictionary() As String
        Get
            Return ResourceManager.GetString("txtTemplatesDictionary", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Template Type.
    '''</summary>
    Public Shared ReadOnly Property txtTemplateType() As String
        Get
            Return ResourceManager.GetString("txtTemplateType", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Text.
    '''</summary>
    Public Shared ReadOnly Property txtText() As String
        Get
            Return ResourceManager.GetString("txtText", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Text Color.
    '''</summary>
    Public Shared ReadOnly Property txtTextColor() As String
        Get
            Return ResourceManager.GetString("txtTextColor", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Text Extraction.
    '''</summary>
    Public Shared ReadOnly Property txtTextExtraction() As String
        Get
            Return ResourceManager.GetString("txtTextExtraction", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Text Size.
    '''</summary>
    Public Shared ReadOnly Property txtTextSize() As String
        Get
            Return ResourceManager.GetString("txtTextSize", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Theme Colors.
    '''</summary>
    Public Shared ReadOnly Property txtThemeColors() As String
        Get
            Return ResourceManager.GetString("txtThemeColors", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Third_Requirement.
    '''</summary>
    Public Shared ReadOnly Property txtThirdRequirement() As String
        Get
            Return ResourceManager.GetString("txtThirdRequirement", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Three.
    '''</summary>
    Public Shared ReadOnly Property txtThree() As String
        Get
            Return ResourceManager.GetString("txtThree", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Thumbnails.
    '''</summary>
    Public Shared ReadOnly Property txtThumbnails() As String
        Get
            Return ResourceManager.GetString("txtThumbnails", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Tight.
    '''</summary>
    Public Shared ReadOnly Property txtTight() As String
        Get
            Return ResourceManager.GetString("txtTight", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Tightened.
    '''</summary>
    Public Shared ReadOnly Property txtTightened() As String
        Get
            Return ResourceManager.GetString("txtTightened", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Title.
    '''</summary>
    Public Shared ReadOnly Property txtTitle() As String
        Get
            Return ResourceManager.GetString("txtTitle", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Toggle Case.
    '''</summary>
    Public Shared ReadOnly Property txtToggleCase() As String
        Get
            Return ResourceManager.GetString("txtToggleCase", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Toggle Framed Chars.
    '''</summary>
    Public Shared ReadOnly Property txtToggleFramedChars() As String
        Get
            Return ResourceManager.GetString("txtToggleFramedChars", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Toggle OCR.
    '''</summary>
    Public Shared ReadOnly Property txtToggleOCR() As String
        Get
            Return ResourceManager.GetString("txtToggleOCR", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Toggle visibility.
    '''</summary>
    Public Shared ReadOnly Property txtToggleVisibility() As String
        Get
            Return ResourceManager.GetString("txtToggleVisibility", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Tolerance.
    '''</summary>
    Public Shared ReadOnly Property txtTolerance() As String
        Get
            Return ResourceManager.GetString("txtTolerance", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Select the the tolerance value to parse it..
    '''</summary>
    Public Shared ReadOnly Property txtToleranceOCRTTip() As String
        Get
            Return ResourceManager.GetString("txtToleranceOCRTTip", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Tolerance Settings.
    '''</summary>
    Public Shared ReadOnly Property txtToleranceSettings() As String
        Get
            Return ResourceManager.GetString("txtToleranceSettings", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Tolerance Source.
    '''</summary>
    Public Shared ReadOnly Property txtToleranceSource() As String
        Get
            Return ResourceManager.GetString("txtToleranceSource", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Top.
    '''</summary>
    Public Shared ReadOnly Property txtTop() As String
        Get
            Return ResourceManager.GetString("txtTop", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Top center.
    '''</summary>
    Public Shared ReadOnly Property txtTopCenter() As String
        Get
            Return ResourceManager.GetString("txtTopCenter", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Top left.
    '''</summary>
    Public Shared ReadOnly Property txtTopLeft() As String
        Get
            Return ResourceManager.GetString("txtTopLeft", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Define the Anchor Point to the Top left..
    '''</summary>
    Public Shared ReadOnly Property txtTopLeftHint() As String
        Get
            Return ResourceManager.GetString("txtTopLeftHint", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Top right.
    '''</summary>
    Public Shared ReadOnly Property txtTopRight() As String
        Get
            Return ResourceManager.GetString("txtTopRight", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Define the Anchor Point to the Top Right (topright, advanceLeft, advanceDown).
    '''</summary>
    Public Shared ReadOnly Property txtTopRightHint() As String
        Get
            Return ResourceManager.GetString("txtTopRightHint", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Top To Bottom.
    '''</summary>
    Public Shared ReadOnly Property txtToptoBottom() As String
        Get
            Return ResourceManager.GetString("txtToptoBottom", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Total Runout.
    '''</summary>
    Public Shared ReadOnly Property txtTotalRunout() As String
        Get
            Return ResourceManager.GetString("txtTotalRunout", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to traineddata files (*.traineddata)|*.traineddata.
    '''</summary>
    Public Shared ReadOnly Property txtTraineddataDictionaryFilter() As String
        Get
            Return ResourceManager.GetString("txtTraineddataDictionaryFilter", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Transfer.
    '''</summary>
    Public Shared ReadOnly Property txtTransfer() As String
        Get
            Return ResourceManager.GetString("txtTransfer", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Triangle.
    '''</summary>
    Public Shared ReadOnly Property txtTriangle() As String
        Get
            Return ResourceManager.GetString("txtTriangle", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Two.
    '''</summary>
    Public Shared ReadOnly Property txtTwo() As String
        Get
            Return ResourceManager.GetString("txtTwo", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Type.
    '''</summary>
    Public Shared ReadOnly Property txtType() As String
        Get
            Return ResourceManager.GetString("txtType", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Unassigned.
    '''</summary>
    Public Shared ReadOnly Property txtUnassigned() As String
        Get
            Return ResourceManager.GetString("txtUnassigned", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Unassign results.
    '''</summary>
    Public Shared ReadOnly Property txtUnassignResults() As String
        Get
            Return ResourceManager.GetString("txtUnassignResults", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Undefined Paper Size.
    '''</summary>
    Public Shared ReadOnly Property txtUndefinedPaperSize() As String
        Get
            Return ResourceManager.GetString("txtUndefinedPaperSize", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Underline.
    '''</summary>
    Public Shared ReadOnly Property txtUnderline() As String
        Get
            Return ResourceManager.GetString("txtUnderline", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Unexpected units.
    '''</summary>
    Public Shared ReadOnly Property txtUnexpectedUnits() As String
        Get
            Return ResourceManager.GetString("txtUnexpectedUnits", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Ungroup.
    '''</summary>
    Public Shared ReadOnly Property txtUngroup() As String
        Get
            Return ResourceManager.GetString("txtUngroup", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Unit Of Measure.
    '''</summary>
    Public Shared ReadOnly Property txtUnitOfMeasure() As String
        Get
            Return ResourceManager.GetString("txtUnitOfMeasure", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Units.
    '''</summary>
    Public Shared ReadOnly Property txtUnits() As String
        Get
            Return ResourceManager.GetString("txtUnits", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Unit System.
    '''</summary>
    Public Shared ReadOnly Property txtUnitSystem() As String
        Get
            Return ResourceManager.GetString("txtUnitSystem", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Unknown.
    '''</summary>
    Public Shared ReadOnly Property txtUnknown() As String
        Get
            Return ResourceManager.GetString("txtUnknown", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Unknown hole fit.
    '''</summary>
    Public Shared ReadOnly Property txtUnknownHoleFit() As String
        Get
            Return ResourceManager.GetString("txtUnknownHoleFit", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Unknown shaft fit.
    '''</summary>
    Public Shared ReadOnly Property txtUnknownShaftFit() As String
        Get
            Return ResourceManager.GetString("txtUnknownShaftFit", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Unlock Balloon.
    '''</summary>
    Public Shared ReadOnly Property txtUnLockBalloon() As String
        Get
            Return ResourceManager.GetString("txtUnLockBalloon", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Unrecognized Prompt.
    '''</summary>
    Public Shared ReadOnly Property txtUnrecognizedPrompt() As String
        Get
            Return ResourceManager.GetString("txtUnrecognizedPrompt", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Unrecognized symbols.
    '''</summary>
    Public Shared ReadOnly Property txtUnrecognizedSymbols() As String
        Get
            Return ResourceManager.GetString("txtUnrecognizedSymbols", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Unspecified.
    '''</summary>
    Public Shared ReadOnly Property txtUnspecified() As String
        Get
            Return ResourceManager.GetString("txtUnspecified", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Update Project.
    '''</summary>
    Public Shared ReadOnly Property txtUpdateProject() As String
        Get
            Return ResourceManager.GetString("txtUpdateProject", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Upgrade.
    '''</summary>
    Public Shared ReadOnly Property txtUpgrade() As String
        Get
            Return ResourceManager.GetString("txtUpgrade", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Upgrade Settings for add-ins.
    '''</summary>
    Public Shared ReadOnly Property txtUpgradeForAddins() As String
        Get
            Return ResourceManager.GetString("txtUpgradeForAddins", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Upper.
    '''</summary>
    Public Shared ReadOnly Property txtUpper() As String
        Get
            Return ResourceManager.GetString("txtUpper", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Upper Limit.
    '''</summary>
    Public Shared ReadOnly Property txtUpperLimit() As String
        Get
            Return ResourceManager.GetString("txtUpperLimit", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Up Lim..
    '''</summary>
    Public Shared ReadOnly Property txtUpperLimitShort() As String
        Get
            Return ResourceManager.GetString("txtUpperLimitShort", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Use Custom Font Size.
    '''</summary>
    Public Shared ReadOnly Property txtUseCustomFontSize() As String
        Get
            Return ResourceManager.GetString("txtUseCustomFontSize", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Use Custom Lists Source.
    '''</summary>
    Public Shared ReadOnly Property txtUseCustomListsSource() As String
        Get
            Return ResourceManager.GetString("txtUseCustomListsSource", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Use Default.
    '''</summary>
    Public Shared ReadOnly Property txtUseDefault() As String
        Get
            Return ResourceManager.GetString("txtUseDefault", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Use drag handles to move the selected modifier..
    '''</summary>
    Public Shared ReadOnly Property txtUseDragHandles() As String
        Get
            Return ResourceManager.GetString("txtUseDragHandles", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Use MXpert Display Settings.
    '''</summary>
    Public Shared ReadOnly Property txtUseMXpertDisplaySettings() As String
        Get
            Return ResourceManager.GetString("txtUseMXpertDisplaySettings", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Use NodeLocked as Backup.
    '''</summary>
    Public Shared ReadOnly Property txtUseNodelockedAsBackup() As String
        Get
            Return ResourceManager.GetString("txtUseNodelockedAsBackup", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Use the nodelocked license if available as a backup to the cloud license key.
    '''</summary>
    Public Shared ReadOnly Property txtUseNodeLockedAsBackupTTip() As String
        Get
            Return ResourceManager.GetString("txtUseNodeLockedAsBackupTTip", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Use Overridden Value.
    '''</summary>
    Public Shared ReadOnly Property txtUseOverriddenValue() As String
        Get
            Return ResourceManager.GetString("txtUseOverriddenValue", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to User.
    '''</summary>
    Public Shared ReadOnly Property txtUser() As String
        Get
            Return ResourceManager.GetString("txtUser", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to User Defined.
    '''</summary>
    Public Shared ReadOnly Property txtUserDefined() As String
        Get
            Return ResourceManager.GetString("txtUserDefined", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to User Error Message.
    '''</summary>
    Public Shared ReadOnly Property txtUserErrorMessage() As String
        Get
            Return ResourceManager.GetString("txtUserErrorMessage", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Error Message.
    '''</summary>
    Public Shared ReadOnly Property txtUserErrorMessageClose() As String
        Get
            Return ResourceManager.GetString("txtUserErrorMessageClose", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to User Name.
    '''</summary>
    Public Shared ReadOnly Property txtUserName() As String
        Get
            Return ResourceManager.GetString("txtUserName", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Use Secondary Value.
    '''</summary>
    Public Shared ReadOnly Property txtUseSecondaryValue() As String
        Get
            Return ResourceManager.GetString("txtUseSecondaryValue", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Use Selected Custom Dictionary.
    '''</summary>
    Public Shared ReadOnly Property txtUseSelectedCustDictionary() As String
        Get
            Return ResourceManager.GetString("txtUseSelectedCustDictionary", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Use Specific Layer.
    '''</summary>
    Public Shared ReadOnly Property txtUseSpecificLayer() As String
        Get
            Return ResourceManager.GetString("txtUseSpecificLayer", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Use System Decimal Separator.
    '''</summary>
    Public Shared ReadOnly Property txtUseSystemDecimalSeparator() As String
        Get
            Return ResourceManager.GetString("txtUseSystemDecimalSeparator", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Validation.
    '''</summary>
    Public Shared ReadOnly Property txtValidation() As String
        Get
            Return ResourceManager.GetString("txtValidation", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Value.
    '''</summary>
    Public Shared ReadOnly Property txtValue() As String
        Get
            Return ResourceManager.GetString("txtValue", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Values.
    '''</summary>
    Public Shared ReadOnly Property txtValues() As String
        Get
            Return ResourceManager.GetString("txtValues", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Various.
    '''</summary>
    Public Shared ReadOnly Property txtVarious() As String
        Get
            Return ResourceManager.GetString("txtVarious", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to VDA.
    '''</summary>
    Public Shared ReadOnly Property txtVDA() As String
        Get
            Return ResourceManager.GetString("txtVDA", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to VDA Balloon.
    '''</summary>
    Public Shared ReadOnly Property txtVDABalloon() As String
        Get
            Return ResourceManager.GetString("txtVDABalloon", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Vendor.
    '''</summary>
    Public Shared ReadOnly Property txtVendor() As String
        Get
            Return ResourceManager.GetString("txtVendor", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Vendor Number.
    '''</summary>
    Public Shared ReadOnly Property txtVendorNumber() As String
        Get
            Return ResourceManager.GetString("txtVendorNumber", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Vendors.
    '''</summary>
    Public Shared ReadOnly Property txtVendors() As String
        Get
            Return ResourceManager.GetString("txtVendors", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Vertical-Based Template.
    '''</summary>
    Public Shared ReadOnly Property txtVerticalBasedTemplate() As String
        Get
            Return ResourceManager.GetString("txtVerticalBasedTemplate", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to View.
    '''</summary>
    Public Shared ReadOnly Property txtView() As String
        Get
            Return ResourceManager.GetString("txtView", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Viewer Optimization.
    '''</summary>
    Public Shared ReadOnly Property txtViewerOptimization() As String
        Get
            Return ResourceManager.GetString("txtViewerOptimization", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to View part: .
    '''</summary>
    Public Shared ReadOnly Property txtViewPart() As String
        Get
            Return ResourceManager.GetString("txtViewPart", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Visibility.
    '''</summary>
    Public Shared ReadOnly Property txtVisibility() As String
        Get
            Return ResourceManager.GetString("txtVisibility", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Wait.
    '''</summary>
    Public Shared ReadOnly Property txtWait() As String
        Get
            Return ResourceManager.GetString("txtWait", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Want to create NEW template.
    '''</summary>
    Public Shared ReadOnly Property txtWantToCreateNewTemplate() As String
        Get
            Return ResourceManager.GetString("txtWantToCreateNewTemplate", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Warning.
    '''</summary>
    Public Shared ReadOnly Property txtWarning() As String
        Get
            Return ResourceManager.GetString("txtWarning", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Warning the BOM will not be published.
    '''</summary>
    Public Shared ReadOnly Property txtWarningBOMWillNotBePublished() As String
        Get
            Return ResourceManager.GetString("txtWarningBOMWillNotBePublished", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Compilation missing labels: was unable to find a required label..
    '''</summary>
    Public Shared ReadOnly Property txtWarningFAIRequired() As String
        Get
            Return ResourceManager.GetString("txtWarningFAIRequired", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to One or more required fields are empty. These field are: {0}..
    '''</summary>
    Public Shared ReadOnly Property txtWarningPartialFAIRequiredFieldEmpty() As String
        Get
            Return ResourceManager.GetString("txtWarningPartialFAIRequiredFieldEmpty", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Waviness Value.
    '''</summary>
    Public Shared ReadOnly Property txtWavinessValue() As String
        Get
            Return ResourceManager.GetString("txtWavinessValue", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Web Safe.
    '''</summary>
    Public Shared ReadOnly Property txtWebSafe() As String
        Get
            Return ResourceManager.GetString("txtWebSafe", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Welcome.
    '''</summary>
    Public Shared ReadOnly Property txtWelcome() As String
        Get
            Return ResourceManager.GetString("txtWelcome", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Weld.
    '''</summary>
    Public Shared ReadOnly Property txtWeld() As String
        Get
            Return ResourceManager.GetString("txtWeld", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Welds.
    '''</summary>
    Public Shared ReadOnly Property txtWelds() As String
        Get
            Return ResourceManager.GetString("txtWelds", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Weld Symbol.
    '''</summary>
    Public Shared ReadOnly Property txtWeldSymbol() As String
        Get
            Return ResourceManager.GetString("txtWeldSymbol", resourceCulture)
        End Get
    End Property

    '''<summary>
    '''  Looks up a localized string similar to Weld Symbol starting offset (X axis translation)..
    '''</summary>
    Public Shared ReadOnly Property txtWeldSymbolXOffsetTTip() As String
        Get
            Return ResourceManager.GetString("txtWeldSymbolXOffsetTTip", resourceCulture)
        End Get
    End Property

End Class
