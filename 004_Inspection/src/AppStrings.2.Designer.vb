Partial Public Class AppStrings
	
	Public Shared ReadOnly Property txtArrowSide() As String
		Get
			Return ResourceManager.GetString("txtArrowSide", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAskToSaveChanges() As String
		Get
			Return ResourceManager.GetString("txtAskToSaveChanges", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAssemblyFAI() As String
		Get
			Return ResourceManager.GetString("txtAssemblyFAI", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAssignBy() As String
		Get
			Return ResourceManager.GetString("txtAssignBy", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAssignResults() As String
		Get
			Return ResourceManager.GetString("txtAssignResults", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAttachBalloon() As String
		Get
			Return ResourceManager.GetString("txtAttachBalloon", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAttachToJob() As String
		Get
			Return ResourceManager.GetString("txtAttachToJob", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAutoassign() As String
		Get
			Return ResourceManager.GetString("txtAutoassign", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAutoassignCMM() As String
		Get
			Return ResourceManager.GetString("txtAutoassignCMM", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAutoBalloon() As String
		Get
			Return ResourceManager.GetString("txtAutoBalloon", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAutoBalloonWizard() As String
		Get
			Return ResourceManager.GetString("txtAutoBalloonWizard", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAutoExtract() As String
		Get
			Return ResourceManager.GetString("txtAutoExtract", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtautomatic() As String
		Get
			Return ResourceManager.GetString("txtautomatic", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAutomatically() As String
		Get
			Return ResourceManager.GetString("txtAutomatically", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAutorecover() As String
		Get
			Return ResourceManager.GetString("txtAutorecover", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAutoSizeCellHeight() As String
		Get
			Return ResourceManager.GetString("txtAutoSizeCellHeight", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAutoSizeCellWidth() As String
		Get
			Return ResourceManager.GetString("txtAutoSizeCellWidth", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAutoSizeImage() As String
		Get
			Return ResourceManager.GetString("txtAutoSizeImage", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtAverageCase() As String
		Get
			Return ResourceManager.GetString("txtAverageCase", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBackgroundColor() As String
		Get
			Return ResourceManager.GetString("txtBackgroundColor", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloon() As String
		Get
			Return ResourceManager.GetString("txtBalloon", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonAppearance() As String
		Get
			Return ResourceManager.GetString("txtBalloonAppearance", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonBorderColor() As String
		Get
			Return ResourceManager.GetString("txtBalloonBorderColor", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonedBy() As String
		Get
			Return ResourceManager.GetString("txtBalloonedBy", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonFavoriteSpecialTTip() As String
		Get
			Return ResourceManager.GetString("txtBalloonFavoriteSpecialTTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonFavoriteTTip() As String
		Get
			Return ResourceManager.GetString("txtBalloonFavoriteTTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonFillColor() As String
		Get
			Return ResourceManager.GetString("txtBalloonFillColor", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonID() As String
		Get
			Return ResourceManager.GetString("txtBalloonID", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBallooning() As String
		Get
			Return ResourceManager.GetString("txtBallooning", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBallooningSettings() As String
		Get
			Return ResourceManager.GetString("txtBallooningSettings", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonLocationHint() As String
		Get
			Return ResourceManager.GetString("txtBalloonLocationHint", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonLocations() As String
		Get
			Return ResourceManager.GetString("txtBalloonLocations", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonNumber() As String
		Get
			Return ResourceManager.GetString("txtBalloonNumber", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonOnDrawing() As String
		Get
			Return ResourceManager.GetString("txtBalloonOnDrawing", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonPrefixSpecialTTip() As String
		Get
			Return ResourceManager.GetString("txtBalloonPrefixSpecialTTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonPrefixTTip() As String
		Get
			Return ResourceManager.GetString("txtBalloonPrefixTTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonSequence() As String
		Get
			Return ResourceManager.GetString("txtBalloonSequence", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonShape() As String
		Get
			Return ResourceManager.GetString("txtBalloonShape", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonStyle() As String
		Get
			Return ResourceManager.GetString("txtBalloonStyle", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonTextColor() As String
		Get
			Return ResourceManager.GetString("txtBalloonTextColor", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBalloonTextSize() As String
		Get
			Return ResourceManager.GetString("txtBalloonTextSize", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBaselinePartNumber() As String
		Get
			Return ResourceManager.GetString("txtBaselinePartNumber", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBasePtResize() As String
		Get
			Return ResourceManager.GetString("txtBasePtResize", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBasePtResizeHint() As String
		Get
			Return ResourceManager.GetString("txtBasePtResizeHint", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBasic() As String
		Get
			Return ResourceManager.GetString("txtBasic", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBasicDimensionsAsReportable() As String
		Get
			Return ResourceManager.GetString("txtBasicDimensionsAsReportable", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBasicDims() As String
		Get
			Return ResourceManager.GetString("txtBasicDims", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBeforeBalloonNumber() As String
		Get
			Return ResourceManager.GetString("txtBeforeBalloonNumber", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBillOfCharacteristics() As String
		Get
			Return ResourceManager.GetString("txtBillOfCharacteristics", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBlack() As String
		Get
			Return ResourceManager.GetString("txtBlack", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBlockSymbolMapping() As String
		Get
			Return ResourceManager.GetString("txtBlockSymbolMapping", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBlockSymbols() As String
		Get
			Return ResourceManager.GetString("txtBlockSymbols", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBlueValidation() As String
		Get
			Return ResourceManager.GetString("txtBlueValidation", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBOM() As String
		Get
			Return ResourceManager.GetString("txtBOM", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBOMData() As String
		Get
			Return ResourceManager.GetString("txtBOMData", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBOMTag() As String
		Get
			Return ResourceManager.GetString("txtBOMTag", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBonus() As String
		Get
			Return ResourceManager.GetString("txtBonus", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBonusTol() As String
		Get
			Return ResourceManager.GetString("txtBonusTol", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBorder() As String
		Get
			Return ResourceManager.GetString("txtBorder", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBorderColor() As String
		Get
			Return ResourceManager.GetString("txtBorderColor", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBottom() As String
		Get
			Return ResourceManager.GetString("txtBottom", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBottomCenter() As String
		Get
			Return ResourceManager.GetString("txtBottomCenter", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBottomLeft() As String
		Get
			Return ResourceManager.GetString("txtBottomLeft", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBottomLeftHint() As String
		Get
			Return ResourceManager.GetString("txtBottomLeftHint", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBottomRight() As String
		Get
			Return ResourceManager.GetString("txtBottomRight", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBottomRightHint() As String
		Get
			Return ResourceManager.GetString("txtBottomRightHint", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBottomtoTop() As String
		Get
			Return ResourceManager.GetString("txtBottomtoTop", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBox() As String
		Get
			Return ResourceManager.GetString("txtBox", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBoxCharacteristics() As String
		Get
			Return ResourceManager.GetString("txtBoxCharacteristics", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBrightness() As String
		Get
			Return ResourceManager.GetString("txtBrightness", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBrightnessValidation() As String
		Get
			Return ResourceManager.GetString("txtBrightnessValidation", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBrowse() As String
		Get
			Return ResourceManager.GetString("txtBrowse", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBrowseInspListTip() As String
		Get
			Return ResourceManager.GetString("txtBrowseInspListTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBrowseToTemplateLocation() As String
		Get
			Return ResourceManager.GetString("txtBrowseToTemplateLocation", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBtnNo() As String
		Get
			Return ResourceManager.GetString("txtBtnNo", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBtnYes() As String
		Get
			Return ResourceManager.GetString("txtBtnYes", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtByDocDefaults() As String
		Get
			Return ResourceManager.GetString("txtByDocDefaults", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtByPrecision() As String
		Get
			Return ResourceManager.GetString("txtByPrecision", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtByRange() As String
		Get
			Return ResourceManager.GetString("txtByRange", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtBytes() As String
		Get
			Return ResourceManager.GetString("txtBytes", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCacheDirectory() As String
		Get
			Return ResourceManager.GetString("txtCacheDirectory", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCADSymbols() As String
		Get
			Return ResourceManager.GetString("txtCADSymbols", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCalloutCriteriaTTip() As String
		Get
			Return ResourceManager.GetString("txtCalloutCriteriaTTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCancel() As String
		Get
			Return ResourceManager.GetString("txtCancel", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCancelTTip() As String
		Get
			Return ResourceManager.GetString("txtCancelTTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCaption() As String
		Get
			Return ResourceManager.GetString("txtCaption", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCapture() As String
		Get
			Return ResourceManager.GetString("txtCapture", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCaptureRectangle() As String
		Get
			Return ResourceManager.GetString("txtCaptureRectangle", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCaptures() As String
		Get
			Return ResourceManager.GetString("txtCaptures", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCentimeters() As String
		Get
			Return ResourceManager.GetString("txtCentimeters", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCertificateNumber() As String
		Get
			Return ResourceManager.GetString("txtCertificateNumber", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtChamferAngle() As String
		Get
			Return ResourceManager.GetString("txtChamferAngle", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtChamferSize() As String
		Get
			Return ResourceManager.GetString("txtChamferSize", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtChange() As String
		Get
			Return ResourceManager.GetString("txtChange", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtChangeNumber() As String
		Get
			Return ResourceManager.GetString("txtChangeNumber", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtChangeNumberNewNumber() As String
		Get
			Return ResourceManager.GetString("txtChangeNumberNewNumber", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtChangeNumberTitle() As String
		Get
			Return ResourceManager.GetString("txtChangeNumberTitle", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtChangeNumberUdateAll() As String
		Get
			Return ResourceManager.GetString("txtChangeNumberUdateAll", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtChangesbeforeautosave() As String
		Get
			Return ResourceManager.GetString("txtChangesbeforeautosave", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCharacteristic() As String
		Get
			Return ResourceManager.GetString("txtCharacteristic", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCharacteristicInfo() As String
		Get
			Return ResourceManager.GetString("txtCharacteristicInfo", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCharacteristicNumber() As String
		Get
			Return ResourceManager.GetString("txtCharacteristicNumber", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCharacteristics() As String
		Get
			Return ResourceManager.GetString("txtCharacteristics", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCharacteristicsTable() As String
		Get
			Return ResourceManager.GetString("txtCharacteristicsTable", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCharacteristicTree() As String
		Get
			Return ResourceManager.GetString("txtCharacteristicTree", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCharNo() As String
		Get
			Return ResourceManager.GetString("txtCharNo", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCharNumber() As String
		Get
			Return ResourceManager.GetString("txtCharNumber", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCharZone() As String
		Get
			Return ResourceManager.GetString("txtCharZone", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtChecked() As String
		Get
			Return ResourceManager.GetString("txtChecked", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCheckedBy() As String
		Get
			Return ResourceManager.GetString("txtCheckedBy", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCheckedByDate() As String
		Get
			Return ResourceManager.GetString("txtCheckedByDate", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCheckLicense() As String
		Get
			Return ResourceManager.GetString("txtCheckLicense", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCheckLicenseTTip() As String
		Get
			Return ResourceManager.GetString("txtCheckLicenseTTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCheckUncheck() As String
		Get
			Return ResourceManager.GetString("txtCheckUncheck", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtChkAutosave() As String
		Get
			Return ResourceManager.GetString("txtChkAutosave", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtChooseFilesToUpload() As String
		Get
			Return ResourceManager.GetString("txtChooseFilesToUpload", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtChooseXMLFile() As String
		Get
			Return ResourceManager.GetString("txtChooseXMLFile", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCircle() As String
		Get
			Return ResourceManager.GetString("txtCircle", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCircular() As String
		Get
			Return ResourceManager.GetString("txtCircular", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCircularity() As String
		Get
			Return ResourceManager.GetString("txtCircularity", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCircularRunout() As String
		Get
			Return ResourceManager.GetString("txtCircularRunout", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtClassification() As String
		Get
			Return ResourceManager.GetString("txtClassification", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtClear() As String
		Get
			Return ResourceManager.GetString("txtClear", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtClearAlignments() As String
		Get
			Return ResourceManager.GetString("txtClearAlignments", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtClearAlignmentsHint() As String
		Get
			Return ResourceManager.GetString("txtClearAlignmentsHint", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtClearCMM() As String
		Get
			Return ResourceManager.GetString("txtClearCMM", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtClearUpperRightAlignmentPt() As String
		Get
			Return ResourceManager.GetString("txtClearUpperRightAlignmentPt", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtClient() As String
		Get
			Return ResourceManager.GetString("txtClient", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtClockwise() As String
		Get
			Return ResourceManager.GetString("txtClockwise", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCloseProject() As String
		Get
			Return ResourceManager.GetString("txtCloseProject", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtClosestSheetSize() As String
		Get
			Return ResourceManager.GetString("txtClosestSheetSize", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCloseTemplate() As String
		Get
			Return ResourceManager.GetString("txtCloseTemplate", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCloseWhenFinished() As String
		Get
			Return ResourceManager.GetString("txtCloseWhenFinished", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCMMModule() As String
		Get
			Return ResourceManager.GetString("txtCMMModule", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCMMXpertSerialNumber() As String
		Get
			Return ResourceManager.GetString("txtCMMXpertSerialNumber", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCode() As String
		Get
			Return ResourceManager.GetString("txtCode", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCollapsibleMenus() As String
		Get
			Return ResourceManager.GetString("txtCollapsibleMenus", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtColor() As String
		Get
			Return ResourceManager.GetString("txtColor", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtColorSettings() As String
		Get
			Return ResourceManager.GetString("txtColorSettings", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtColumn() As String
		Get
			Return ResourceManager.GetString("txtColumn", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtColumnName() As String
		Get
			Return ResourceManager.GetString("txtColumnName", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtColumns() As String
		Get
			Return ResourceManager.GetString("txtColumns", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtColumns1to26() As String
		Get
			Return ResourceManager.GetString("txtColumns1to26", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtComments() As String
		Get
			Return ResourceManager.GetString("txtComments", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCommonCharacters() As String
		Get
			Return ResourceManager.GetString("txtCommonCharacters", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCommonTasks() As String
		Get
			Return ResourceManager.GetString("txtCommonTasks", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCompany() As String
		Get
			Return ResourceManager.GetString("txtCompany", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCompare() As String
		Get
			Return ResourceManager.GetString("txtCompare", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtComparisonDrawing() As String
		Get
			Return ResourceManager.GetString("txtComparisonDrawing", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtComplete() As String
		Get
			Return ResourceManager.GetString("txtComplete", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtConcentricity() As String
		Get
			Return ResourceManager.GetString("txtConcentricity", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtConcurrentLicense() As String
		Get
			Return ResourceManager.GetString("txtConcurrentLicense", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtConcurrentLicenseSettings() As String
		Get
			Return ResourceManager.GetString("txtConcurrentLicenseSettings", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtConfiguration() As String
		Get
			Return ResourceManager.GetString("txtConfiguration", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtConfigurePrint() As String
		Get
			Return ResourceManager.GetString("txtConfigurePrint", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtConflicting() As String
		Get
			Return ResourceManager.GetString("txtConflicting", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtContactus() As String
		Get
			Return ResourceManager.GetString("txtContactus", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtContactusInfo() As String
		Get
			Return ResourceManager.GetString("txtContactusInfo", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtContinue() As String
		Get
			Return ResourceManager.GetString("txtContinue", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtContinueFrmPrevSheet() As String
		Get
			Return ResourceManager.GetString("txtContinueFrmPrevSheet", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtContrast1low4high() As String
		Get
			Return ResourceManager.GetString("txtContrast1low4high", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtControls() As String
		Get
			Return ResourceManager.GetString("txtControls", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCopy() As String
		Get
			Return ResourceManager.GetString("txtCopy", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCopyToClipboard() As String
		Get
			Return ResourceManager.GetString("txtCopyToClipboard", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCopyXTimes() As String
		Get
			Return ResourceManager.GetString("txtCopyXTimes", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCounterboreTTip() As String
		Get
			Return ResourceManager.GetString("txtCounterboreTTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCounterClockwise() As String
		Get
			Return ResourceManager.GetString("txtCounterClockwise", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCountersinkTTip() As String
		Get
			Return ResourceManager.GetString("txtCountersinkTTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCreateCMMMachine() As String
		Get
			Return ResourceManager.GetString("txtCreateCMMMachine", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCreatedBy() As String
		Get
			Return ResourceManager.GetString("txtCreatedBy", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCreateForEachInstance() As String
		Get
			Return ResourceManager.GetString("txtCreateForEachInstance", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCreateNewTemplate() As String
		Get
			Return ResourceManager.GetString("txtCreateNewTemplate", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCreateSheet() As String
		Get
			Return ResourceManager.GetString("txtCreateSheet", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCreationTime() As String
		Get
			Return ResourceManager.GetString("txtCreationTime", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCredentials() As String
		Get
			Return ResourceManager.GetString("txtCredentials", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCriteria() As String
		Get
			Return ResourceManager.GetString("txtCriteria", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCritical() As String
		Get
			Return ResourceManager.GetString("txtCritical", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCrop() As String
		Get
			Return ResourceManager.GetString("txtCrop", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCropTTip() As String
		Get
			Return ResourceManager.GetString("txtCropTTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCurrentNote() As String
		Get
			Return ResourceManager.GetString("txtCurrentNote", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCurrentNoteTTip() As String
		Get
			Return ResourceManager.GetString("txtCurrentNoteTTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCurrentPage() As String
		Get
			Return ResourceManager.GetString("txtCurrentPage", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustom() As String
		Get
			Return ResourceManager.GetString("txtCustom", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustom1() As String
		Get
			Return ResourceManager.GetString("txtCustom1", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustom2() As String
		Get
			Return ResourceManager.GetString("txtCustom2", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustom3() As String
		Get
			Return ResourceManager.GetString("txtCustom3", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustom4() As String
		Get
			Return ResourceManager.GetString("txtCustom4", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomBalloonSize() As String
		Get
			Return ResourceManager.GetString("txtCustomBalloonSize", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomDrawingSize() As String
		Get
			Return ResourceManager.GetString("txtCustomDrawingSize", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomer() As String
		Get
			Return ResourceManager.GetString("txtCustomer", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomerApproval() As String
		Get
			Return ResourceManager.GetString("txtCustomerApproval", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomerApprovalVerification() As String
		Get
			Return ResourceManager.GetString("txtCustomerApprovalVerification", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomerNumber() As String
		Get
			Return ResourceManager.GetString("txtCustomerNumber", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomerRequirement() As String
		Get
			Return ResourceManager.GetString("txtCustomerRequirement", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomField() As String
		Get
			Return ResourceManager.GetString("txtCustomField", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomFieldMapping() As String
		Get
			Return ResourceManager.GetString("txtCustomFieldMapping", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomFieldName() As String
		Get
			Return ResourceManager.GetString("txtCustomFieldName", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomFontSizeUnits() As String
		Get
			Return ResourceManager.GetString("txtCustomFontSizeUnits", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomProp() As String
		Get
			Return ResourceManager.GetString("txtCustomProp", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomProperties() As String
		Get
			Return ResourceManager.GetString("txtCustomProperties", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomSubtypeUnits() As String
		Get
			Return ResourceManager.GetString("txtCustomSubtypeUnits", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCustomSymbols() As String
		Get
			Return ResourceManager.GetString("txtCustomSymbols", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCut() As String
		Get
			Return ResourceManager.GetString("txtCut", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCutoff() As String
		Get
			Return ResourceManager.GetString("txtCutoff", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCutSelectedCharacteristics() As String
		Get
			Return ResourceManager.GetString("txtCutSelectedCharacteristics", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtCylindricity() As String
		Get
			Return ResourceManager.GetString("txtCylindricity", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDashBallooned() As String
		Get
			Return ResourceManager.GetString("txtDashBallooned", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDatabase() As String
		Get
			Return ResourceManager.GetString("txtDatabase", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDate() As String
		Get
			Return ResourceManager.GetString("txtDate", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDateCompleted() As String
		Get
			Return ResourceManager.GetString("txtDateCompleted", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDateCreated() As String
		Get
			Return ResourceManager.GetString("txtDateCreated", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDeactivate() As String
		Get
			Return ResourceManager.GetString("txtDeactivate", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDecimal() As String
		Get
			Return ResourceManager.GetString("txtDecimal", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDecimalSeparator() As String
		Get
			Return ResourceManager.GetString("txtDecimalSeparator", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDeclineEULA() As String
		Get
			Return ResourceManager.GetString("txtDeclineEULA", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDefault() As String
		Get
			Return ResourceManager.GetString("txtDefault", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDefaultAngularUnit() As String
		Get
			Return ResourceManager.GetString("txtDefaultAngularUnit", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDefaultClassification() As String
		Get
			Return ResourceManager.GetString("txtDefaultClassification", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDefaultExcelPrefix() As String
		Get
			Return ResourceManager.GetString("txtDefaultExcelPrefix", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDefaultLengthUnit() As String
		Get
			Return ResourceManager.GetString("txtDefaultLengthUnit", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDefaultPDFPrefix() As String
		Get
			Return ResourceManager.GetString("txtDefaultPDFPrefix", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDefaultTolerances() As String
		Get
			Return ResourceManager.GetString("txtDefaultTolerances", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDefaultUnits() As String
		Get
			Return ResourceManager.GetString("txtDefaultUnits", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDefGtolUnits() As String
		Get
			Return ResourceManager.GetString("txtDefGtolUnits", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDefineOrigins() As String
		Get
			Return ResourceManager.GetString("txtDefineOrigins", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDefineOriginsHint() As String
		Get
			Return ResourceManager.GetString("txtDefineOriginsHint", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDegMin() As String
		Get
			Return ResourceManager.GetString("txtDegMin", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDegMinSec() As String
		Get
			Return ResourceManager.GetString("txtDegMinSec", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDegrees() As String
		Get
			Return ResourceManager.GetString("txtDegrees", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDegreesFmt() As String
		Get
			Return ResourceManager.GetString("txtDegreesFmt", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDegreeTTip() As String
		Get
			Return ResourceManager.GetString("txtDegreeTTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDelete() As String
		Get
			Return ResourceManager.GetString("txtDelete", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDeleteBalloon() As String
		Get
			Return ResourceManager.GetString("txtDeleteBalloon", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDeleteBalloonAndChar() As String
		Get
			Return ResourceManager.GetString("txtDeleteBalloonAndChar", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDeleteColumn() As String
		Get
			Return ResourceManager.GetString("txtDeleteColumn", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDeleteRow() As String
		Get
			Return ResourceManager.GetString("txtDeleteRow", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDensity() As String
		Get
			Return ResourceManager.GetString("txtDensity", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDepthTTip() As String
		Get
			Return ResourceManager.GetString("txtDepthTTip", resourceCulture)
		End Get
	End Property
	
	Public Shared ReadOnly Property txtDeselectForExport() As String
		Get
			Return ResourceManager.GetString("txtDeselectForExport", resourceCulture)
		End Get
	End Property
	
End Class
