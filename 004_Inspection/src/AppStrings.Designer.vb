Option Strict On
Option Explicit On


Partial Public Class AppStrings

    Private Shared resourceCulture As Global.System.Globalization.CultureInfo

    Public Shared ReadOnly Property msgRenumberCharacteristics() As String
        Get
            Return ResourceManager.GetString("msgRenumberCharacteristics", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgRenumberRemaining() As String
        Get
            Return ResourceManager.GetString("msgRenumberRemaining", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgReorderByView() As String
        Get
            Return ResourceManager.GetString("msgReorderByView", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgReportPath() As String
        Get
            Return ResourceManager.GetString("msgReportPath", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgRestrartFromScratchRequired() As String
        Get
            Return ResourceManager.GetString("msgRestrartFromScratchRequired", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgResultsToNetInspect() As String
        Get
            Return ResourceManager.GetString("msgResultsToNetInspect", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgRunBalloonCommand() As String
        Get
            Return ResourceManager.GetString("msgRunBalloonCommand", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgSaveIXPKGtoIXPRJ() As String
        Get
            Return ResourceManager.GetString("msgSaveIXPKGtoIXPRJ", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgSaveReadOnlyProject() As String
        Get
            Return ResourceManager.GetString("msgSaveReadOnlyProject", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgSaveTemplate() As String
        Get
            Return ResourceManager.GetString("msgSaveTemplate", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgSelectItemToInsert() As String
        Get
            Return ResourceManager.GetString("msgSelectItemToInsert", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgSelectOnlyGroupedRows() As String
        Get
            Return ResourceManager.GetString("msgSelectOnlyGroupedRows", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgSelectRowBeforeInsertion() As String
        Get
            Return ResourceManager.GetString("msgSelectRowBeforeInsertion", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgSelectRowBeforeResultsAssignment() As String
        Get
            Return ResourceManager.GetString("msgSelectRowBeforeResultsAssignment", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgSelectTemplate() As String
        Get
            Return ResourceManager.GetString("msgSelectTemplate", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgSpecifyCustomDictionary() As String
        Get
            Return ResourceManager.GetString("msgSpecifyCustomDictionary", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgSynchronizationNeeded() As String
        Get
            Return ResourceManager.GetString("msgSynchronizationNeeded", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgTargetIndexNotDetermined() As String
        Get
            Return ResourceManager.GetString("msgTargetIndexNotDetermined", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgTemplateDoesNotExist() As String
        Get
            Return ResourceManager.GetString("msgTemplateDoesNotExist", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgTemplateEditor() As String
        Get
            Return ResourceManager.GetString("msgTemplateEditor", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgTemplatePath() As String
        Get
            Return ResourceManager.GetString("msgTemplatePath", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgTopRightAlignmentForCompare() As String
        Get
            Return ResourceManager.GetString("msgTopRightAlignmentForCompare", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgTopRightAlignmentForOriginal() As String
        Get
            Return ResourceManager.GetString("msgTopRightAlignmentForOriginal", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgToSaveFileBeforeExportingToStandaloneProject() As String
        Get
            Return ResourceManager.GetString("msgToSaveFileBeforeExportingToStandaloneProject", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUnableToApplySettings() As String
        Get
            Return ResourceManager.GetString("msgUnableToApplySettings", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUnableToCreateCharacteristics() As String
        Get
            Return ResourceManager.GetString("msgUnableToCreateCharacteristics", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUnableToCreateSPart() As String
        Get
            Return ResourceManager.GetString("msgUnableToCreateSPart", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUnableToDeleteCharacteristics() As String
        Get
            Return ResourceManager.GetString("msgUnableToDeleteCharacteristics", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUnableToDeleteLicenseFile() As String
        Get
            Return ResourceManager.GetString("msgUnableToDeleteLicenseFile", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUnableToGetCharacteristics() As String
        Get
            Return ResourceManager.GetString("msgUnableToGetCharacteristics", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUnableToImportXML() As String
        Get
            Return ResourceManager.GetString("msgUnableToImportXML", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUnableToPublishPDF() As String
        Get
            Return ResourceManager.GetString("msgUnableToPublishPDF", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUnitSystemIsNotSet() As String
        Get
            Return ResourceManager.GetString("msgUnitSystemIsNotSet", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUnkownResponse() As String
        Get
            Return ResourceManager.GetString("msgUnkownResponse", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUnsupportedFileType() As String
        Get
            Return ResourceManager.GetString("msgUnsupportedFileType", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUnsupportedVersion() As String
        Get
            Return ResourceManager.GetString("msgUnsupportedVersion", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUpdateRequired() As String
        Get
            Return ResourceManager.GetString("msgUpdateRequired", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUpdateSortOrder() As String
        Get
            Return ResourceManager.GetString("msgUpdateSortOrder", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUploadFailed() As String
        Get
            Return ResourceManager.GetString("msgUploadFailed", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUploadingToAras() As String
        Get
            Return ResourceManager.GetString("msgUploadingToAras", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUploadingToNetInspect() As String
        Get
            Return ResourceManager.GetString("msgUploadingToNetInspect", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgUploadingToNetInspectComplete() As String
        Get
            Return ResourceManager.GetString("msgUploadingToNetInspectComplete", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgValidatingInput() As String
        Get
            Return ResourceManager.GetString("msgValidatingInput", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgVendorInfo() As String
        Get
            Return ResourceManager.GetString("msgVendorInfo", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgVersionXNeeded() As String
        Get
            Return ResourceManager.GetString("msgVersionXNeeded", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgXOffset() As String
        Get
            Return ResourceManager.GetString("msgXOffset", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property msgYOffset() As String
        Get
            Return ResourceManager.GetString("msgYOffset", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property noDocOpenCaption() As String
        Get
            Return ResourceManager.GetString("noDocOpenCaption", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property noDocOpenText() As String
        Get
            Return ResourceManager.GetString("noDocOpenText", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property noExcelApplication() As String
        Get
            Return ResourceManager.GetString("noExcelApplication", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property nonIdealScrResolutionPar() As String
        Get
            Return ResourceManager.GetString("nonIdealScrResolutionPar", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property nonVarMeasValues() As String
        Get
            Return ResourceManager.GetString("nonVarMeasValues", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property numUpDownStartingValTTip() As String
        Get
            Return ResourceManager.GetString("numUpDownStartingValTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optBOMTagTTip() As String
        Get
            Return ResourceManager.GetString("optBOMTagTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optChararesteristicVariableTTip() As String
        Get
            Return ResourceManager.GetString("optChararesteristicVariableTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optCustomDrwPropTTip() As String
        Get
            Return ResourceManager.GetString("optCustomDrwPropTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optCustomModelPropTTip() As String
        Get
            Return ResourceManager.GetString("optCustomModelPropTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optHideLeadLines() As String
        Get
            Return ResourceManager.GetString("optHideLeadLines", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optIncreaseBalloonGroupFit() As String
        Get
            Return ResourceManager.GetString("optIncreaseBalloonGroupFit", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optInspectionVariableTTip() As String
        Get
            Return ResourceManager.GetString("optInspectionVariableTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optionsCustomSourseNameEmpty() As String
        Get
            Return ResourceManager.GetString("optionsCustomSourseNameEmpty", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optionsDBListsLoadingError() As String
        Get
            Return ResourceManager.GetString("optionsDBListsLoadingError", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optionsDBListsSaveError() As String
        Get
            Return ResourceManager.GetString("optionsDBListsSaveError", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optMarkupAsComments() As String
        Get
            Return ResourceManager.GetString("optMarkupAsComments", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optMarkupMerge() As String
        Get
            Return ResourceManager.GetString("optMarkupMerge", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optParameterGroupTTip() As String
        Get
            Return ResourceManager.GetString("optParameterGroupTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optParameterTTip() As String
        Get
            Return ResourceManager.GetString("optParameterTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optReduceBalloonGroupFontSize() As String
        Get
            Return ResourceManager.GetString("optReduceBalloonGroupFontSize", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optShowLeadLines() As String
        Get
            Return ResourceManager.GetString("optShowLeadLines", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property optSpecTagTTip() As String
        Get
            Return ResourceManager.GetString("optSpecTagTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property otherProductsCopyrights() As String
        Get
            Return ResourceManager.GetString("otherProductsCopyrights", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property progressWndErrorOccured() As String
        Get
            Return ResourceManager.GetString("progressWndErrorOccured", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property projectCreatedWithNewerVersion() As String
        Get
            Return ResourceManager.GetString("projectCreatedWithNewerVersion", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property projectOpenError() As String
        Get
            Return ResourceManager.GetString("projectOpenError", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoActiveLayerTTip() As String
        Get
            Return ResourceManager.GetString("rdoActiveLayerTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoAllRowsTTip() As String
        Get
            Return ResourceManager.GetString("rdoAllRowsTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoLeftTTip() As String
        Get
            Return ResourceManager.GetString("rdoLeftTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoLowerTTip() As String
        Get
            Return ResourceManager.GetString("rdoLowerTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoNoRowsTTip() As String
        Get
            Return ResourceManager.GetString("rdoNoRowsTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoRightTTip() As String
        Get
            Return ResourceManager.GetString("rdoRightTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoSpecifiedLayerTTip() As String
        Get
            Return ResourceManager.GetString("rdoSpecifiedLayerTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoTolByDrawingTTip() As String
        Get
            Return ResourceManager.GetString("rdoTolByDrawingTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoTolByPrecisionTTip() As String
        Get
            Return ResourceManager.GetString("rdoTolByPrecisionTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoTolByRangeTTip() As String
        Get
            Return ResourceManager.GetString("rdoTolByRangeTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoUpperTTip() As String
        Get
            Return ResourceManager.GetString("rdoUpperTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoWatermarkBottomLeftTTip() As String
        Get
            Return ResourceManager.GetString("rdoWatermarkBottomLeftTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoWatermarkBottomRightTTip() As String
        Get
            Return ResourceManager.GetString("rdoWatermarkBottomRightTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoWatermarkLeftBottomTTip() As String
        Get
            Return ResourceManager.GetString("rdoWatermarkLeftBottomTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoWatermarkLeftTopTTip() As String
        Get
            Return ResourceManager.GetString("rdoWatermarkLeftTopTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoWatermarkRightBottomTTip() As String
        Get
            Return ResourceManager.GetString("rdoWatermarkRightBottomTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoWatermarkRightTopTTip() As String
        Get
            Return ResourceManager.GetString("rdoWatermarkRightTopTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoWatermarkTopLeftTTip() As String
        Get
            Return ResourceManager.GetString("rdoWatermarkTopLeftTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rdoWatermarkTopRightTTip() As String
        Get
            Return ResourceManager.GetString("rdoWatermarkTopRightTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property recaptureImagesPrompt() As String
        Get
            Return ResourceManager.GetString("recaptureImagesPrompt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property rejectComparison() As String
        Get
            Return ResourceManager.GetString("rejectComparison", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property reloadInspectionListsPrompt() As String
        Get
            Return ResourceManager.GetString("reloadInspectionListsPrompt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property removeNote() As String
        Get
            Return ResourceManager.GetString("removeNote", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property renumberBalloonsPrompt() As String
        Get
            Return ResourceManager.GetString("renumberBalloonsPrompt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property saveMarkupAs() As String
        Get
            Return ResourceManager.GetString("saveMarkupAs", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property scrollbarContrastTTip() As String
        Get
            Return ResourceManager.GetString("scrollbarContrastTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property separatePDFForEachDrawing() As String
        Get
            Return ResourceManager.GetString("separatePDFForEachDrawing", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property showCaptures() As String
        Get
            Return ResourceManager.GetString("showCaptures", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property specifyExportFilename() As String
        Get
            Return ResourceManager.GetString("specifyExportFilename", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property strClose() As String
        Get
            Return ResourceManager.GetString("strClose", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property strEULAMissing() As String
        Get
            Return ResourceManager.GetString("strEULAMissing", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property sureYouWannaBurnNote() As String
        Get
            Return ResourceManager.GetString("sureYouWannaBurnNote", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tabAttributesTTip() As String
        Get
            Return ResourceManager.GetString("tabAttributesTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tabBallooningTTip() As String
        Get
            Return ResourceManager.GetString("tabBallooningTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tabExportTemplatesTTip() As String
        Get
            Return ResourceManager.GetString("tabExportTemplatesTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tabInspectionSheetTTip() As String
        Get
            Return ResourceManager.GetString("tabInspectionSheetTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tabVendorsTTip() As String
        Get
            Return ResourceManager.GetString("tabVendorsTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tiffConversionNotification() As String
        Get
            Return ResourceManager.GetString("tiffConversionNotification", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipAbout() As String
        Get
            Return ResourceManager.GetString("toolTipAbout", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tooltipAddCharacteristic() As String
        Get
            Return ResourceManager.GetString("tooltipAddCharacteristic", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipAutoExplode() As String
        Get
            Return ResourceManager.GetString("toolTipAutoExplode", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipBalloonDocument() As String
        Get
            Return ResourceManager.GetString("toolTipBalloonDocument", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipCollapse() As String
        Get
            Return ResourceManager.GetString("toolTipCollapse", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipCombineRows() As String
        Get
            Return ResourceManager.GetString("toolTipCombineRows", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipCopyText() As String
        Get
            Return ResourceManager.GetString("toolTipCopyText", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tooltipCreateNote() As String
        Get
            Return ResourceManager.GetString("tooltipCreateNote", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipDeleteAllRows() As String
        Get
            Return ResourceManager.GetString("toolTipDeleteAllRows", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipDeleteRow() As String
        Get
            Return ResourceManager.GetString("toolTipDeleteRow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tooltipEditProject() As String
        Get
            Return ResourceManager.GetString("tooltipEditProject", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipExpand() As String
        Get
            Return ResourceManager.GetString("toolTipExpand", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipExportExcel() As String
        Get
            Return ResourceManager.GetString("toolTipExportExcel", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tooltipExtractAgain() As String
        Get
            Return ResourceManager.GetString("tooltipExtractAgain", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipHelp() As String
        Get
            Return ResourceManager.GetString("toolTipHelp", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tooltipLicense() As String
        Get
            Return ResourceManager.GetString("tooltipLicense", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipLoadBOMOriginal() As String
        Get
            Return ResourceManager.GetString("toolTipLoadBOMOriginal", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipModifyProject() As String
        Get
            Return ResourceManager.GetString("toolTipModifyProject", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipMoveRowDown() As String
        Get
            Return ResourceManager.GetString("toolTipMoveRowDown", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipMoveRowUp() As String
        Get
            Return ResourceManager.GetString("toolTipMoveRowUp", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tooltipNewProject() As String
        Get
            Return ResourceManager.GetString("tooltipNewProject", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipOpenProject() As String
        Get
            Return ResourceManager.GetString("toolTipOpenProject", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tooltipOptions() As String
        Get
            Return ResourceManager.GetString("tooltipOptions", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property toolTipSaveProject() As String
        Get
            Return ResourceManager.GetString("toolTipSaveProject", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tooltipTemplateEditor() As String
        Get
            Return ResourceManager.GetString("tooltipTemplateEditor", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tooltipUpdateDoc() As String
        Get
            Return ResourceManager.GetString("tooltipUpdateDoc", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property tooltTipExportNetInspect() As String
        Get
            Return ResourceManager.GetString("tooltTipExportNetInspect", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property trainableOCRApplicationName() As String
        Get
            Return ResourceManager.GetString("trainableOCRApplicationName", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttAbout() As String
        Get
            Return ResourceManager.GetString("ttAbout", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttCaptureBOM() As String
        Get
            Return ResourceManager.GetString("ttCaptureBOM", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttCaptureBOS() As String
        Get
            Return ResourceManager.GetString("ttCaptureBOS", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttCaptureProjProp() As String
        Get
            Return ResourceManager.GetString("ttCaptureProjProp", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttCreateSheet() As String
        Get
            Return ResourceManager.GetString("ttCreateSheet", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttEscapeKey() As String
        Get
            Return ResourceManager.GetString("ttEscapeKey", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttExportIxprj() As String
        Get
            Return ResourceManager.GetString("ttExportIxprj", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttHelp() As String
        Get
            Return ResourceManager.GetString("ttHelp", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttInspectionMethods() As String
        Get
            Return ResourceManager.GetString("ttInspectionMethods", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttLicensing() As String
        Get
            Return ResourceManager.GetString("ttLicensing", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttProcesses() As String
        Get
            Return ResourceManager.GetString("ttProcesses", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttRemoveInspectionBalloons() As String
        Get
            Return ResourceManager.GetString("ttRemoveInspectionBalloons", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttRemoveTags() As String
        Get
            Return ResourceManager.GetString("ttRemoveTags", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttSelectInspectionBalloons() As String
        Get
            Return ResourceManager.GetString("ttSelectInspectionBalloons", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttSelectTags() As String
        Get
            Return ResourceManager.GetString("ttSelectTags", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttSequenceInspectionBalloon() As String
        Get
            Return ResourceManager.GetString("ttSequenceInspectionBalloon", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttSmartExtract() As String
        Get
            Return ResourceManager.GetString("ttSmartExtract", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttTemplateEditor() As String
        Get
            Return ResourceManager.GetString("ttTemplateEditor", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property ttVendors() As String
        Get
            Return ResourceManager.GetString("ttVendors", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt1Character() As String
        Get
            Return ResourceManager.GetString("txt1Character", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt2Characters() As String
        Get
            Return ResourceManager.GetString("txt2Characters", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt2directions() As String
        Get
            Return ResourceManager.GetString("txt2directions", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt32BitWarning() As String
        Get
            Return ResourceManager.GetString("txt32BitWarning", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt3Characters() As String
        Get
            Return ResourceManager.GetString("txt3Characters", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt4Characters() As String
        Get
            Return ResourceManager.GetString("txt4Characters", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt4directions() As String
        Get
            Return ResourceManager.GetString("txt4directions", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txt8directions() As String
        Get
            Return ResourceManager.GetString("txt8directions", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAbout() As String
        Get
            Return ResourceManager.GetString("txtAbout", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAccept() As String
        Get
            Return ResourceManager.GetString("txtAccept", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAcceptAll() As String
        Get
            Return ResourceManager.GetString("txtAcceptAll", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAcceptEULA() As String
        Get
            Return ResourceManager.GetString("txtAcceptEULA", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAcceptNo() As String
        Get
            Return ResourceManager.GetString("txtAcceptNo", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAcceptShort() As String
        Get
            Return ResourceManager.GetString("txtAcceptShort", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtActivate() As String
        Get
            Return ResourceManager.GetString("txtActivate", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtActive() As String
        Get
            Return ResourceManager.GetString("txtActive", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtActiveDocUnits() As String
        Get
            Return ResourceManager.GetString("txtActiveDocUnits", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtActiveLayer() As String
        Get
            Return ResourceManager.GetString("txtActiveLayer", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtActiveTemplate() As String
        Get
            Return ResourceManager.GetString("txtActiveTemplate", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAdd() As String
        Get
            Return ResourceManager.GetString("txtAdd", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddActiveCapture() As String
        Get
            Return ResourceManager.GetString("txtAddActiveCapture", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddAlignmentPt() As String
        Get
            Return ResourceManager.GetString("txtAddAlignmentPt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddAlignmentPtHint() As String
        Get
            Return ResourceManager.GetString("txtAddAlignmentPtHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddColumn() As String
        Get
            Return ResourceManager.GetString("txtAddColumn", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddDrawing() As String
        Get
            Return ResourceManager.GetString("txtAddDrawing", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddDrawingHint() As String
        Get
            Return ResourceManager.GetString("txtAddDrawingHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddFiles() As String
        Get
            Return ResourceManager.GetString("txtAddFiles", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddIns() As String
        Get
            Return ResourceManager.GetString("txtAddIns", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddInsFolder() As String
        Get
            Return ResourceManager.GetString("txtAddInsFolder", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAdditionalChanges() As String
        Get
            Return ResourceManager.GetString("txtAdditionalChanges", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddLowerLeftAlignmentPt() As String
        Get
            Return ResourceManager.GetString("txtAddLowerLeftAlignmentPt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddNewListValue() As String
        Get
            Return ResourceManager.GetString("txtAddNewListValue", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddNewTemplate() As String
        Get
            Return ResourceManager.GetString("txtAddNewTemplate", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddOns() As String
        Get
            Return ResourceManager.GetString("txtAddOns", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddRow() As String
        Get
            Return ResourceManager.GetString("txtAddRow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddSelectedCaptures() As String
        Get
            Return ResourceManager.GetString("txtAddSelectedCaptures", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddToQAToolbar() As String
        Get
            Return ResourceManager.GetString("txtAddToQAToolbar", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddTTip() As String
        Get
            Return ResourceManager.GetString("txtAddTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAddUpperRightAlignmentPt() As String
        Get
            Return ResourceManager.GetString("txtAddUpperRightAlignmentPt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAfterBalloonNumber() As String
        Get
            Return ResourceManager.GetString("txtAfterBalloonNumber", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAlignmentPointNotAllowed() As String
        Get
            Return ResourceManager.GetString("txtAlignmentPointNotAllowed", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAll() As String
        Get
            Return ResourceManager.GetString("txtAll", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAllAroundTTip() As String
        Get
            Return ResourceManager.GetString("txtAllAroundTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAllCharacters() As String
        Get
            Return ResourceManager.GetString("txtAllCharacters", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAllMeasurements() As String
        Get
            Return ResourceManager.GetString("txtAllMeasurements", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAllOCRTTip() As String
        Get
            Return ResourceManager.GetString("txtAllOCRTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAllRows() As String
        Get
            Return ResourceManager.GetString("txtAllRows", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAllSheets() As String
        Get
            Return ResourceManager.GetString("txtAllSheets", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAngstrom() As String
        Get
            Return ResourceManager.GetString("txtAngstrom", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAngular() As String
        Get
            Return ResourceManager.GetString("txtAngular", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAngularDims() As String
        Get
            Return ResourceManager.GetString("txtAngularDims", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAngularity() As String
        Get
            Return ResourceManager.GetString("txtAngularity", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAppendExistingFAI() As String
        Get
            Return ResourceManager.GetString("txtAppendExistingFAI", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAppendOverwriteFAI() As String
        Get
            Return ResourceManager.GetString("txtAppendOverwriteFAI", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtApply() As String
        Get
            Return ResourceManager.GetString("txtApply", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtApplyColorToCellFill() As String
        Get
            Return ResourceManager.GetString("txtApplyColorToCellFill", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtApplyColorToCellFont() As String
        Get
            Return ResourceManager.GetString("txtApplyColorToCellFont", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtApplyStandardZoomFactorPercentage() As String
        Get
            Return ResourceManager.GetString("txtApplyStandardZoomFactorPercentage", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtApplyTo() As String
        Get
            Return ResourceManager.GetString("txtApplyTo", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtApplytoPage() As String
        Get
            Return ResourceManager.GetString("txtApplytoPage", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAppMsgTitle() As String
        Get
            Return ResourceManager.GetString("txtAppMsgTitle", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAppOptions() As String
        Get
            Return ResourceManager.GetString("txtAppOptions", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAppyToTTip() As String
        Get
            Return ResourceManager.GetString("txtAppyToTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtAQL() As String
        Get
            Return ResourceManager.GetString("txtAQL", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtArasExportAras() As String
        Get
            Return ResourceManager.GetString("txtArasExportAras", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtArasExportDeletePart() As String
        Get
            Return ResourceManager.GetString("txtArasExportDeletePart", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtArasExportIX() As String
        Get
            Return ResourceManager.GetString("txtArasExportIX", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtArasInnovator() As String
        Get
            Return ResourceManager.GetString("txtArasInnovator", resourceCulture)
        End Get
    End Property

End Class
