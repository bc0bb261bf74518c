Partial Public Class AppStrings

    Public Shared ReadOnly Property txtHigh() As String
        Get
            Return ResourceManager.GetString("txtHigh", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHole() As String
        Get
            Return ResourceManager.GetString("txtHole", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHoleCallout() As String
        Get
            Return ResourceManager.GetString("txtHoleCallout", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHoleCallouts() As String
        Get
            Return ResourceManager.GetString("txtHoleCallouts", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHoleCalloutXOffsetTTip() As String
        Get
            Return ResourceManager.GetString("txtHoleCalloutXOffsetTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHoleCalloutYOffsetTTip() As String
        Get
            Return ResourceManager.GetString("txtHoleCalloutYOffsetTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHoleFit() As String
        Get
            Return ResourceManager.GetString("txtHoleFit", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHoleTable() As String
        Get
            Return ResourceManager.GetString("txtHoleTable", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHoleTables() As String
        Get
            Return ResourceManager.GetString("txtHoleTables", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHoleTableXOffsetTTip() As String
        Get
            Return ResourceManager.GetString("txtHoleTableXOffsetTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHoleTableYOffsetTTip() As String
        Get
            Return ResourceManager.GetString("txtHoleTableYOffsetTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHollow() As String
        Get
            Return ResourceManager.GetString("txtHollow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHome() As String
        Get
            Return ResourceManager.GetString("txtHome", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHorizontalBasedTemplate() As String
        Get
            Return ResourceManager.GetString("txtHorizontalBasedTemplate", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHorzScrollBarImageContrastDesc() As String
        Get
            Return ResourceManager.GetString("txtHorzScrollBarImageContrastDesc", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHorzScrollBarImageContrastName() As String
        Get
            Return ResourceManager.GetString("txtHorzScrollBarImageContrastName", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHowMany() As String
        Get
            Return ResourceManager.GetString("txtHowMany", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHue() As String
        Get
            Return ResourceManager.GetString("txtHue", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHueValidation() As String
        Get
            Return ResourceManager.GetString("txtHueValidation", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIdentifier() As String
        Get
            Return ResourceManager.GetString("txtIdentifier", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImageCaptureResolution() As String
        Get
            Return ResourceManager.GetString("txtImageCaptureResolution", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImageFormatting() As String
        Get
            Return ResourceManager.GetString("txtImageFormatting", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImageResizingOptTTip() As String
        Get
            Return ResourceManager.GetString("txtImageResizingOptTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImaging() As String
        Get
            Return ResourceManager.GetString("txtImaging", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImagingOCR() As String
        Get
            Return ResourceManager.GetString("txtImagingOCR", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImport() As String
        Get
            Return ResourceManager.GetString("txtImport", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImportFromPDFOrTIFF() As String
        Get
            Return ResourceManager.GetString("txtImportFromPDFOrTIFF", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImportNewDefaultSettings() As String
        Get
            Return ResourceManager.GetString("txtImportNewDefaultSettings", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImportProperty() As String
        Get
            Return ResourceManager.GetString("txtImportProperty", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImportValuesFromCSV() As String
        Get
            Return ResourceManager.GetString("txtImportValuesFromCSV", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImportXML() As String
        Get
            Return ResourceManager.GetString("txtImportXML", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImproperScalingDetected() As String
        Get
            Return ResourceManager.GetString("txtImproperScalingDetected", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtImproperScalingTooltip() As String
        Get
            Return ResourceManager.GetString("txtImproperScalingTooltip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInches() As String
        Get
            Return ResourceManager.GetString("txtInches", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIncidental() As String
        Get
            Return ResourceManager.GetString("txtIncidental", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInclude() As String
        Get
            Return ResourceManager.GetString("txtInclude", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIncludeAll() As String
        Get
            Return ResourceManager.GetString("txtIncludeAll", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIncludeHoleTables() As String
        Get
            Return ResourceManager.GetString("txtIncludeHoleTables", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIncludeLeader() As String
        Get
            Return ResourceManager.GetString("txtIncludeLeader", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIncomplete() As String
        Get
            Return ResourceManager.GetString("txtIncomplete", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInpsectionProjectTemplateDesc() As String
        Get
            Return ResourceManager.GetString("txtInpsectionProjectTemplateDesc", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsert() As String
        Get
            Return ResourceManager.GetString("txtInsert", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsertAfterTip() As String
        Get
            Return ResourceManager.GetString("txtInsertAfterTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsertAfterTTip() As String
        Get
            Return ResourceManager.GetString("txtInsertAfterTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsertBeforeTip() As String
        Get
            Return ResourceManager.GetString("txtInsertBeforeTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsertBeforeTTip() As String
        Get
            Return ResourceManager.GetString("txtInsertBeforeTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsertCADSymbol() As String
        Get
            Return ResourceManager.GetString("txtInsertCADSymbol", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsertChar() As String
        Get
            Return ResourceManager.GetString("txtInsertChar", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsertColumn() As String
        Get
            Return ResourceManager.GetString("txtInsertColumn", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsertCopyCharacteristic() As String
        Get
            Return ResourceManager.GetString("txtInsertCopyCharacteristic", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsertCopyCharacteristics() As String
        Get
            Return ResourceManager.GetString("txtInsertCopyCharacteristics", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsertCopyCharacteristicsWithBalloons() As String
        Get
            Return ResourceManager.GetString("txtInsertCopyCharacteristicsWithBalloons", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsertCutCharacteristics() As String
        Get
            Return ResourceManager.GetString("txtInsertCutCharacteristics", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsertNote() As String
        Get
            Return ResourceManager.GetString("txtInsertNote", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInsertRow() As String
        Get
            Return ResourceManager.GetString("txtInsertRow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInspectedBy() As String
        Get
            Return ResourceManager.GetString("txtInspectedBy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInspection() As String
        Get
            Return ResourceManager.GetString("txtInspection", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInspectionDimsOnly() As String
        Get
            Return ResourceManager.GetString("txtInspectionDimsOnly", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInspectionLevel() As String
        Get
            Return ResourceManager.GetString("txtInspectionLevel", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInspectionMethod() As String
        Get
            Return ResourceManager.GetString("txtInspectionMethod", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInspectionMethods() As String
        Get
            Return ResourceManager.GetString("txtInspectionMethods", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInspectionOnly() As String
        Get
            Return ResourceManager.GetString("txtInspectionOnly", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInspectionProject() As String
        Get
            Return ResourceManager.GetString("txtInspectionProject", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInspectionProjectTemplate() As String
        Get
            Return ResourceManager.GetString("txtInspectionProjectTemplate", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInspectionSheet() As String
        Get
            Return ResourceManager.GetString("txtInspectionSheet", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInspectionTag() As String
        Get
            Return ResourceManager.GetString("txtInspectionTag", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInspectionType() As String
        Get
            Return ResourceManager.GetString("txtInspectionType", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInspectionVariable() As String
        Get
            Return ResourceManager.GetString("txtInspectionVariable", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDrariViaCustomField() As String
        Get
            Return ResourceManager.GetString("txtDrariViaCustomField", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInstance() As String
        Get
            Return ResourceManager.GetString("txtInstance", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIntendedSheetSize() As String
        Get
            Return ResourceManager.GetString("txtIntendedSheetSize", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIntendedSheetSizeInfo1() As String
        Get
            Return ResourceManager.GetString("txtIntendedSheetSizeInfo1", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtIntendedSheetSizeInfo2() As String
        Get
            Return ResourceManager.GetString("txtIntendedSheetSizeInfo2", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInternational() As String
        Get
            Return ResourceManager.GetString("txtInternational", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInvalidCharsInPath() As String
        Get
            Return ResourceManager.GetString("txtInvalidCharsInPath", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInvalidMeasurementInputRange() As String
        Get
            Return ResourceManager.GetString("txtInvalidMeasurementInputRange", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInvalidPortNumberFmt() As String
        Get
            Return ResourceManager.GetString("txtInvalidPortNumberFmt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInvalidSelection() As String
        Get
            Return ResourceManager.GetString("txtInvalidSelection", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtInvalidValue() As String
        Get
            Return ResourceManager.GetString("txtInvalidValue", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtItemNo() As String
        Get
            Return ResourceManager.GetString("txtItemNo", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtJobdetails() As String
        Get
            Return ResourceManager.GetString("txtJobdetails", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtJobInformation() As String
        Get
            Return ResourceManager.GetString("txtJobInformation", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtJobNumber() As String
        Get
            Return ResourceManager.GetString("txtJobNumber", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtJOBNumberTTip() As String
        Get
            Return ResourceManager.GetString("txtJOBNumberTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKey() As String
        Get
            Return ResourceManager.GetString("txtKey", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKeyAttribute() As String
        Get
            Return ResourceManager.GetString("txtKeyAttribute", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKeyCharacteristics() As String
        Get
            Return ResourceManager.GetString("txtKeyCharacteristics", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKeyFormat() As String
        Get
            Return ResourceManager.GetString("txtKeyFormat", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKilometers() As String
        Get
            Return ResourceManager.GetString("txtKilometers", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtKnowledgeBase() As String
        Get
            Return ResourceManager.GetString("txtKnowledgeBase", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLabel() As String
        Get
            Return ResourceManager.GetString("txtLabel", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLabelColor() As String
        Get
            Return ResourceManager.GetString("txtLabelColor", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLast() As String
        Get
            Return ResourceManager.GetString("txtLast", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLastBoxHint() As String
        Get
            Return ResourceManager.GetString("txtLastBoxHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLastCharacteristic() As String
        Get
            Return ResourceManager.GetString("txtLastCharacteristic", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLastMeasurements() As String
        Get
            Return ResourceManager.GetString("txtLastMeasurements", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLastPageHint() As String
        Get
            Return ResourceManager.GetString("txtLastPageHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLatestNews() As String
        Get
            Return ResourceManager.GetString("txtLatestNews", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLaunchGridOptionsTTip() As String
        Get
            Return ResourceManager.GetString("txtLaunchGridOptionsTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLaunchTemplateEditor() As String
        Get
            Return ResourceManager.GetString("txtLaunchTemplateEditor", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLayDirection() As String
        Get
            Return ResourceManager.GetString("txtLayDirection", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLeadColor() As String
        Get
            Return ResourceManager.GetString("txtLeadColor", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLeader() As String
        Get
            Return ResourceManager.GetString("txtLeader", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLeaderLine() As String
        Get
            Return ResourceManager.GetString("txtLeaderLine", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLeft() As String
        Get
            Return ResourceManager.GetString("txtLeft", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLefttoRight() As String
        Get
            Return ResourceManager.GetString("txtLefttoRight", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLength() As String
        Get
            Return ResourceManager.GetString("txtLength", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLetters() As String
        Get
            Return ResourceManager.GetString("txtLetters", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLevel() As String
        Get
            Return ResourceManager.GetString("txtLevel", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLicenseServer() As String
        Get
            Return ResourceManager.GetString("txtLicenseServer", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLicenseServerName() As String
        Get
            Return ResourceManager.GetString("txtLicenseServerName", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLicenseServerPortNumber() As String
        Get
            Return ResourceManager.GetString("txtLicenseServerPortNumber", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLicenseServerSettings() As String
        Get
            Return ResourceManager.GetString("txtLicenseServerSettings", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLicenseType() As String
        Get
            Return ResourceManager.GetString("txtLicenseType", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLicensing() As String
        Get
            Return ResourceManager.GetString("txtLicensing", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLinear() As String
        Get
            Return ResourceManager.GetString("txtLinear", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLinearDims() As String
        Get
            Return ResourceManager.GetString("txtLinearDims", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLineColor() As String
        Get
            Return ResourceManager.GetString("txtLineColor", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLineProfileTTip() As String
        Get
            Return ResourceManager.GetString("txtLineProfileTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLineRunoutTTip() As String
        Get
            Return ResourceManager.GetString("txtLineRunoutTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtList() As String
        Get
            Return ResourceManager.GetString("txtList", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLists() As String
        Get
            Return ResourceManager.GetString("txtLists", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLoad() As String
        Get
            Return ResourceManager.GetString("txtLoad", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLoadCMMFile() As String
        Get
            Return ResourceManager.GetString("txtLoadCMMFile", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLoadData() As String
        Get
            Return ResourceManager.GetString("txtLoadData", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLoadDataFromDrawing() As String
        Get
            Return ResourceManager.GetString("txtLoadDataFromDrawing", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLoadDefaultInspectionListsPrompt() As String
        Get
            Return ResourceManager.GetString("txtLoadDefaultInspectionListsPrompt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLocation() As String
        Get
            Return ResourceManager.GetString("txtLocation", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLockBalloon() As String
        Get
            Return ResourceManager.GetString("txtLockBalloon", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLockBalloons() As String
        Get
            Return ResourceManager.GetString("txtLockBalloons", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLogin() As String
        Get
            Return ResourceManager.GetString("txtLogin", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLoginToNetInspect() As String
        Get
            Return ResourceManager.GetString("txtLoginToNetInspect", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLotSize() As String
        Get
            Return ResourceManager.GetString("txtLotSize", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLotSizeTTip() As String
        Get
            Return ResourceManager.GetString("txtLotSizeTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLow() As String
        Get
            Return ResourceManager.GetString("txtLow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLower() As String
        Get
            Return ResourceManager.GetString("txtLower", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLowerLimit() As String
        Get
            Return ResourceManager.GetString("txtLowerLimit", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLowerLimitShort() As String
        Get
            Return ResourceManager.GetString("txtLowerLimitShort", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLowMemoryWarning() As String
        Get
            Return ResourceManager.GetString("txtLowMemoryWarning", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtLuminance() As String
        Get
            Return ResourceManager.GetString("txtLuminance", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMachine() As String
        Get
            Return ResourceManager.GetString("txtMachine", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMagnification() As String
        Get
            Return ResourceManager.GetString("txtMagnification", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMajor() As String
        Get
            Return ResourceManager.GetString("txtMajor", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMakeKey() As String
        Get
            Return ResourceManager.GetString("txtMakeKey", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMakeNotKey() As String
        Get
            Return ResourceManager.GetString("txtMakeNotKey", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtmanual() As String
        Get
            Return ResourceManager.GetString("txtmanual", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtManufacturerName() As String
        Get
            Return ResourceManager.GetString("txtManufacturerName", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtManufacturingProcessReference() As String
        Get
            Return ResourceManager.GetString("txtManufacturingProcessReference", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMappedBOMField() As String
        Get
            Return ResourceManager.GetString("txtMappedBOMField", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMarginalPass() As String
        Get
            Return ResourceManager.GetString("txtMarginalPass", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMass() As String
        Get
            Return ResourceManager.GetString("txtMass", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMaterial() As String
        Get
            Return ResourceManager.GetString("txtMaterial", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMaterials() As String
        Get
            Return ResourceManager.GetString("txtMaterials", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMathematicalOperators() As String
        Get
            Return ResourceManager.GetString("txtMathematicalOperators", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMatRemovalAllowance() As String
        Get
            Return ResourceManager.GetString("txtMatRemovalAllowance", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMaxRoughness() As String
        Get
            Return ResourceManager.GetString("txtMaxRoughness", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMeasurementsTab() As String
        Get
            Return ResourceManager.GetString("txtMeasurementsTab", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMeasurementsToken() As String
        Get
            Return ResourceManager.GetString("txtMeasurementsToken", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMeasurementXpertSerialNumber() As String
        Get
            Return ResourceManager.GetString("txtMeasurementXpertSerialNumber", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMedium() As String
        Get
            Return ResourceManager.GetString("txtMedium", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMerge() As String
        Get
            Return ResourceManager.GetString("txtMerge", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMessage() As String
        Get
            Return ResourceManager.GetString("txtMessage", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMeters() As String
        Get
            Return ResourceManager.GetString("txtMeters", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMethod() As String
        Get
            Return ResourceManager.GetString("txtMethod", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMethods() As String
        Get
            Return ResourceManager.GetString("txtMethods", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMetric() As String
        Get
            Return ResourceManager.GetString("txtMetric", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMFGApproval() As String
        Get
            Return ResourceManager.GetString("txtMFGApproval", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMFGApprovalDate() As String
        Get
            Return ResourceManager.GetString("txtMFGApprovalDate", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMicroIn() As String
        Get
            Return ResourceManager.GetString("txtMicroIn", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMicrons() As String
        Get
            Return ResourceManager.GetString("txtMicrons", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMiddleLeft() As String
        Get
            Return ResourceManager.GetString("txtMiddleLeft", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMiddleRight() As String
        Get
            Return ResourceManager.GetString("txtMiddleRight", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMigration() As String
        Get
            Return ResourceManager.GetString("txtMigration", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMile() As String
        Get
            Return ResourceManager.GetString("txtMile", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMillimeters() As String
        Get
            Return ResourceManager.GetString("txtMillimeters", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMils() As String
        Get
            Return ResourceManager.GetString("txtMils", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMinimizeRibbon() As String
        Get
            Return ResourceManager.GetString("txtMinimizeRibbon", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMinor() As String
        Get
            Return ResourceManager.GetString("txtMinor", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMinRoughness() As String
        Get
            Return ResourceManager.GetString("txtMinRoughness", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMinusTol() As String
        Get
            Return ResourceManager.GetString("txtMinusTol", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMinusTolDefaultTTip() As String
        Get
            Return ResourceManager.GetString("txtMinusTolDefaultTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMinusTolerance() As String
        Get
            Return ResourceManager.GetString("txtMinusTolerance", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMinusTolShort() As String
        Get
            Return ResourceManager.GetString("txtMinusTolShort", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMinutes() As String
        Get
            Return ResourceManager.GetString("txtMinutes", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMiscSymbols() As String
        Get
            Return ResourceManager.GetString("txtMiscSymbols", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMissingAnnotation() As String
        Get
            Return ResourceManager.GetString("txtMissingAnnotation", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMm() As String
        Get
            Return ResourceManager.GetString("txtMm", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtModel() As String
        Get
            Return ResourceManager.GetString("txtModel", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtModelConfigSpecific() As String
        Get
            Return ResourceManager.GetString("txtModelConfigSpecific", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtModelParameterGroups() As String
        Get
            Return ResourceManager.GetString("txtModelParameterGroups", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtModelParameters() As String
        Get
            Return ResourceManager.GetString("txtModelParameters", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtModelProperty() As String
        Get
            Return ResourceManager.GetString("txtModelProperty", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtModify() As String
        Get
            Return ResourceManager.GetString("txtModify", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtModifyBalloons() As String
        Get
            Return ResourceManager.GetString("txtModifyBalloons", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtModifyingNotAllowedWhileOpen() As String
        Get
            Return ResourceManager.GetString("txtModifyingNotAllowedWhileOpen", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtModifyNotes() As String
        Get
            Return ResourceManager.GetString("txtModifyNotes", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtModifyProject() As String
        Get
            Return ResourceManager.GetString("txtModifyProject", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMoreColors() As String
        Get
            Return ResourceManager.GetString("txtMoreColors", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMouseWheelZoom() As String
        Get
            Return ResourceManager.GetString("txtMouseWheelZoom", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMove() As String
        Get
            Return ResourceManager.GetString("txtMove", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMoveBalloons() As String
        Get
            Return ResourceManager.GetString("txtMoveBalloons", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMultileaderNotes() As String
        Get
            Return ResourceManager.GetString("txtMultileaderNotes", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMultiMeasDisplay() As String
        Get
            Return ResourceManager.GetString("txtMultiMeasDisplay", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtMultisheet() As String
        Get
            Return ResourceManager.GetString("txtMultisheet", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNA() As String
        Get
            Return ResourceManager.GetString("txtNA", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNACapital() As String
        Get
            Return ResourceManager.GetString("txtNACapital", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtName() As String
        Get
            Return ResourceManager.GetString("txtName", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNanometers() As String
        Get
            Return ResourceManager.GetString("txtNanometers", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNavigateBack() As String
        Get
            Return ResourceManager.GetString("txtNavigateBack", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNavigateForward() As String
        Get
            Return ResourceManager.GetString("txtNavigateForward", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNavigateNoSuchPage() As String
        Get
            Return ResourceManager.GetString("txtNavigateNoSuchPage", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNetDashInspect() As String
        Get
            Return ResourceManager.GetString("txtNetDashInspect", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNetDashInspectExportHint() As String
        Get
            Return ResourceManager.GetString("txtNetDashInspectExportHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNetInspect() As String
        Get
            Return ResourceManager.GetString("txtNetInspect", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNetInspectAdditionalField() As String
        Get
            Return ResourceManager.GetString("txtNetInspectAdditionalField", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNetInspectUploadError() As String
        Get
            Return ResourceManager.GetString("txtNetInspectUploadError", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNewclassification() As String
        Get
            Return ResourceManager.GetString("txtNewclassification", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNewFAI() As String
        Get
            Return ResourceManager.GetString("txtNewFAI", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNewMethod() As String
        Get
            Return ResourceManager.GetString("txtNewMethod", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNewProcess() As String
        Get
            Return ResourceManager.GetString("txtNewProcess", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNewProject() As String
        Get
            Return ResourceManager.GetString("txtNewProject", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNewProjectDesc() As String
        Get
            Return ResourceManager.GetString("txtNewProjectDesc", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNewValue() As String
        Get
            Return ResourceManager.GetString("txtNewValue", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNewVendor() As String
        Get
            Return ResourceManager.GetString("txtNewVendor", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNext() As String
        Get
            Return ResourceManager.GetString("txtNext", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNextBoxHint() As String
        Get
            Return ResourceManager.GetString("txtNextBoxHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNextCharacteristic() As String
        Get
            Return ResourceManager.GetString("txtNextCharacteristic", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNextPageHint() As String
        Get
            Return ResourceManager.GetString("txtNextPageHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNo() As String
        Get
            Return ResourceManager.GetString("txtNo", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNoBalloonedDocument() As String
        Get
            Return ResourceManager.GetString("txtNoBalloonedDocument", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNoBalloonedDrawing() As String
        Get
            Return ResourceManager.GetString("txtNoBalloonedDrawing", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNodeLockedLicense() As String
        Get
            Return ResourceManager.GetString("txtNodeLockedLicense", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNomenclature() As String
        Get
            Return ResourceManager.GetString("txtNomenclature", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNominal() As String
        Get
            Return ResourceManager.GetString("txtNominal", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNominalOCRTTip() As String
        Get
            Return ResourceManager.GetString("txtNominalOCRTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNominalOutOfRange() As String
        Get
            Return ResourceManager.GetString("txtNominalOutOfRange", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNone() As String
        Get
            Return ResourceManager.GetString("txtNone", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNormal() As String
        Get
            Return ResourceManager.GetString("txtNormal", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtNote() As String
        Get
            Return ResourceManager.GetString("txtNote", resourceCulture)
        End Get
    End Property
End Class
