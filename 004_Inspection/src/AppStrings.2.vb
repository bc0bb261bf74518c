' Returns culture-specific text as shared read-only string properties of AppStrings, each fetched
' from a resource entry whose key matches the property's own name. Every getter makes a fresh
' lookup through the class's shared ResourceManager and passes the shared resourceCulture, so
' nothing is cached and the wording follows whatever culture is set at the moment of the read. A
' caller reads a property such as AppStrings.msgError and gets the stored text back unchanged:
' nothing in these getters formats, trims, validates or combines it. No property depends on
' another, and no call order is needed. The properties are kept in case-insensitive alphabetical
' order of their keys, which shows where a new entry belongs.
Imports System.Globalization
Imports System.Text


Partial Public Class AppStrings

    ''' <summary>
    ''' Every property below repeats this pattern: a Shared ReadOnly getter with no backing field,
    ''' whose only work is one GetString call. The key is a string literal and is not derived from
    ''' the property name. Renaming the property therefore leaves the lookup unchanged, while
    ''' editing only the literal points the property at a different resource entry. Keep the two in
    ''' step when either changes.
    ''' </summary>
    Public Shared ReadOnly Property lstBoxBlockAttributesTTip() As String
        Get
            ' resourceCulture is read on every call, not captured once. If it changes between two
            ' reads of lstBoxBlockAttributesTTip, the second read can return different text, while
            ' a copy a caller kept from the first read keeps the old wording until it is read
            ' again.
            Return ResourceManager.GetString("lstBoxBlockAttributesTTip", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' Sits after lstBoxBlockAttributesTTip because the comparison is case-insensitive and "BlockA"
    ''' sorts before "Blocks" ('a' before 's'). A new lstBox entry goes where the same comparison
    ''' places it.
    ''' </summary>
    Public Shared ReadOnly Property lstBoxBlocksTTip() As String
        Get
            ' The literal must match the resource entry's name exactly as written, so a typo here
            ' or in the resource file makes the lookup miss without any compile-time error.
            Return ResourceManager.GetString("lstBoxBlocksTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' lstBoxHoleCalloutsTTip, lstBoxSurfaceFinishesTTip and lstBoxWeldSymbolsTTip have the same
    ''' shape. Each is an independent lookup, so adding, removing or rewording one of them affects
    ''' none of the others.
    ''' </summary>
    Public Shared ReadOnly Property lstBoxHoleCalloutsTTip() As String
        Get
            Return ResourceManager.GetString("lstBoxHoleCalloutsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lstBoxSurfaceFinishesTTip() As String
        Get
            Return ResourceManager.GetString("lstBoxSurfaceFinishesTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Last of the lstBox entries: "lstBoxW" sorts before "meas" because the comparison reaches 'l'
    ''' against 'm' at the first character.
    ''' </summary>
    Public Shared ReadOnly Property lstBoxWeldSymbolsTTip() As String
        Get
            Return ResourceManager.GetString("lstBoxWeldSymbolsTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' measFailStr, measMrgPassStr and measPassStr are three separate keys. Nothing here ties them
    ''' together or picks one of them, so any choice between them is made by the caller.
    ''' </summary>
    Public Shared ReadOnly Property measFailStr() As String
        Get
            ' The text depends on resourceCulture. A stored copy of this value matches a fresh
            ' read only while the culture stays the same, so comparing display text across a
            ' culture change gives false mismatches.
            Return ResourceManager.GetString("measFailStr", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' measMrgPassStr sorts before measPassStr because 'M' and 'P' are compared without regard to
    ''' case. Placement follows the whole key, not the words it may suggest.
    ''' </summary>
    Public Shared ReadOnly Property measMrgPassStr() As String
        Get
            Return ResourceManager.GetString("measMrgPassStr", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property measPassStr() As String
        Get
            Return ResourceManager.GetString("measPassStr", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' After the msg prefix the key continues with a digit, and a digit sorts ahead of every
    ''' letter. That is why this property opens the msg group, before msgAbout.
    ''' </summary>
    Public Shared ReadOnly Property msg32BitWarning() As String
        Get
            Return ResourceManager.GetString("msg32BitWarning", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Returned exactly as stored. If the entry spans several lines, the breaks reach the caller
    ''' unchanged, because the getter does no processing of its own.
    ''' </summary>
    Public Shared ReadOnly Property msgAbout() As String
        Get
            Return ResourceManager.GetString("msgAbout", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Like every getter here, this does no work beyond the lookup, so it can be read as often as
    ''' needed. Each read repeats the GetString call rather than reusing an earlier result.
    ''' </summary>
    Public Shared ReadOnly Property msgAddOrOverwriteBOMTable() As String
        Get
            Return ResourceManager.GetString("msgAddOrOverwriteBOMTable", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgAmpLessGreaterEntered() As String
        Get
            Return ResourceManager.GetString("msgAmpLessGreaterEntered", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgApplySettingsFirst() As String
        Get
            Return ResourceManager.GetString("msgApplySettingsFirst", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The five msgAras* properties, through msgArasViewPart, are separate lookups. Their shared
    ''' prefix only groups them in the sort order and implies no shared state. msgLoggingOutOfAras
    ''' and msgLogginInToAras sit elsewhere because their keys begin differently.
    ''' </summary>
    Public Shared ReadOnly Property msgArasBadRevisionLetter() As String
        Get
            Return ResourceManager.GetString("msgArasBadRevisionLetter", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgArasItemProcessed() As String
        Get
            Return ResourceManager.GetString("msgArasItemProcessed", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgArasNoPartNumber() As String
        Get
            Return ResourceManager.GetString("msgArasNoPartNumber", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgArasResult sorts between msgArasNoPartNumber and msgArasViewPart by its full key ('N'
    ''' &lt; 'R' &lt; 'V'), not by any relation between the messages.
    ''' </summary>
    Public Shared ReadOnly Property msgArasResult() As String
        Get
            Return ResourceManager.GetString("msgArasResult", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgArasViewPart() As String
        Get
            Return ResourceManager.GetString("msgArasViewPart", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgAreYouSureToDelete and msgAreYouSureToReload differ only after the shared
    ''' "ToDelete"/"ToReload" split. Each has its own resource entry and can be reworded alone.
    ''' </summary>
    Public Shared ReadOnly Property msgAreYouSureToDelete() As String
        Get
            Return ResourceManager.GetString("msgAreYouSureToDelete", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgAreYouSureToReload() As String
        Get
            Return ResourceManager.GetString("msgAreYouSureToReload", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The twelve properties from here through msgAskToUpgradeGDTFont share the msgAsk prefix and
    ''' stay together because of the sort order. "AskBypass" comes before "AskClear", which comes
    ''' before "AskTo".
    ''' </summary>
    Public Shared ReadOnly Property msgAskBypassCompare() As String
        Get
            Return ResourceManager.GetString("msgAskBypassCompare", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgAskClearCMMResults comes before msgAskClearExistingResults because 'C' sorts before 'E'
    ''' at the first differing character after "AskClear".
    ''' </summary>
    Public Shared ReadOnly Property msgAskClearCMMResults() As String
        Get
            Return ResourceManager.GetString("msgAskClearCMMResults", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgAskClearExistingResults() As String
        Get
            Return ResourceManager.GetString("msgAskClearExistingResults", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgAskToContinueUpload() As String
        Get
            Return ResourceManager.GetString("msgAskToContinueUpload", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgAskToInstallFonts() As String
        Get
            Return ResourceManager.GetString("msgAskToInstallFonts", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The long key is used in full. A shortened or abbreviated literal would name a different,
    ''' probably absent, entry.
    ''' </summary>
    Public Shared ReadOnly Property msgAskToProceedWithoutSavingCompare() As String
        Get
            Return ResourceManager.GetString("msgAskToProceedWithoutSavingCompare", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgAskToProvideNodeLockedKey() As String
        Get
            Return ResourceManager.GetString("msgAskToProvideNodeLockedKey", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgAskToRemoveCharacteristics() As String
        Get
            Return ResourceManager.GetString("msgAskToRemoveCharacteristics", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgAskToRemoveTemplate() As String
        Get
            Return ResourceManager.GetString("msgAskToRemoveTemplate", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgAskToRenumberRows sorts after msgAskToRemoveTemplate because "Ren" follows "Rem" ('n'
    ''' after 'm').
    ''' </summary>
    Public Shared ReadOnly Property msgAskToRenumberRows() As String
        Get
            Return ResourceManager.GetString("msgAskToRenumberRows", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgAskToSave is a separate entry from msgDoYouWantToSave and msgDoYouWantToSave1. Similar
    ''' names do not share text; each key is looked up alone.
    ''' </summary>
    Public Shared ReadOnly Property msgAskToSave() As String
        Get
            Return ResourceManager.GetString("msgAskToSave", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgAskToUpgradeGDTFont() As String
        Get
            Return ResourceManager.GetString("msgAskToUpgradeGDTFont", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgAutoExtract() As String
        Get
            Return ResourceManager.GetString("msgAutoExtract", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgBalloon() As String
        Get
            Return ResourceManager.GetString("msgBalloon", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgBalloonNotFound() As String
        Get
            Return ResourceManager.GetString("msgBalloonNotFound", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Differs from msgBtmLeftAlignmentForOriginal only in the suffix. The two keys are resolved
    ''' independently, so editing one resource entry never changes the other property's text.
    ''' </summary>
    Public Shared ReadOnly Property msgBtmLeftAlignmentForCompare() As String
        Get
            Return ResourceManager.GetString("msgBtmLeftAlignmentForCompare", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgBtmLeftAlignmentForOriginal() As String
        Get
            Return ResourceManager.GetString("msgBtmLeftAlignmentForOriginal", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgCannotOpenFieldLengthsFile and msgCannotSaveComparison share the "Cannot" prefix, while
    ''' msgCantFindServer and msgCantOpenProjectInXML use "Cant". The resource entries must keep
    ''' whichever spelling each literal uses.
    ''' </summary>
    Public Shared ReadOnly Property msgCannotOpenFieldLengthsFile() As String
        Get
            Return ResourceManager.GetString("msgCannotOpenFieldLengthsFile", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgCannotSaveComparison() As String
        Get
            Return ResourceManager.GetString("msgCannotSaveComparison", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgCantFindServer() As String
        Get
            Return ResourceManager.GetString("msgCantFindServer", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgCantOpenProjectInXML() As String
        Get
            Return ResourceManager.GetString("msgCantOpenProjectInXML", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgChangeBalloonColor() As String
        Get
            Return ResourceManager.GetString("msgChangeBalloonColor", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgChangeBalloonSize() As String
        Get
            Return ResourceManager.GetString("msgChangeBalloonSize", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgChangeFontWarning() As String
        Get
            Return ResourceManager.GetString("msgChangeFontWarning", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgClearCMMMappings, msgClearColumnSorting and msgClearExistingProject are ordered by the
    ''' letters after "Clear": "CM" before "Co" ('m' before 'o' when case is ignored), then "E".
    ''' </summary>
    Public Shared ReadOnly Property msgClearCMMMappings() As String
        Get
            Return ResourceManager.GetString("msgClearCMMMappings", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgClearColumnSorting() As String
        Get
            Return ResourceManager.GetString("msgClearColumnSorting", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgClearExistingProject() As String
        Get
            Return ResourceManager.GetString("msgClearExistingProject", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgCMMFileLoadFailure sorts after msgClearExistingProject and before
    ''' msgCommonNodeParentNotFound. Ignoring case, "cm" falls between "cl" and "co".
    ''' </summary>
    Public Shared ReadOnly Property msgCMMFileLoadFailure() As String
        Get
            Return ResourceManager.GetString("msgCMMFileLoadFailure", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgCommonNodeParentNotFound() As String
        Get
            Return ResourceManager.GetString("msgCommonNodeParentNotFound", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgCompareDrawing() As String
        Get
            Return ResourceManager.GetString("msgCompareDrawing", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgComparisonError() As String
        Get
            Return ResourceManager.GetString("msgComparisonError", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The four msgComparison* keys are resolved independently. The getter never reports whether
    ''' its key was found; the caller only sees what GetString returns.
    ''' </summary>
    Public Shared ReadOnly Property msgComparisonResultLocationEmpty() As String
        Get
            Return ResourceManager.GetString("msgComparisonResultLocationEmpty", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgComparisonTargetMissing() As String
        Get
            Return ResourceManager.GetString("msgComparisonTargetMissing", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgComparisonViewNotActive() As String
        Get
            Return ResourceManager.GetString("msgComparisonViewNotActive", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgConfirmUndo() As String
        Get
            Return ResourceManager.GetString("msgConfirmUndo", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The Fmt suffix is part of both the property name and the key, and nothing here substitutes
    ''' arguments. If the stored text holds a placeholder such as {0}, the caller fills it, for
    ''' example String.Format(AppStrings.msgContactTechnicalSupportFmt, detail), which puts detail
    ''' where {0} stands.
    ''' </summary>
    Public Shared ReadOnly Property msgContactTechnicalSupportFmt() As String
        Get
            Return ResourceManager.GetString("msgContactTechnicalSupportFmt", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Another raw template, returned unformatted like msgContactTechnicalSupportFmt. Arguments
    ''' passed by a caller must match the placeholders in the entry for every culture, because each
    ''' culture's text is stored separately.
    ''' </summary>
    Public Shared ReadOnly Property msgCouldNotLocateDrawingFmt() As String
        Get
            Return ResourceManager.GetString("msgCouldNotLocateDrawingFmt", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgCouldNotObtainImageFile() As String
        Get
            Return ResourceManager.GetString("msgCouldNotObtainImageFile", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgCreatingSheet() As String
        Get
            Return ResourceManager.GetString("msgCreatingSheet", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgCreatingXML() As String
        Get
            Return ResourceManager.GetString("msgCreatingXML", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgCSVFilesOnly sorts after msgCreatingXML because, ignoring case, "cs" follows "cr".
    ''' </summary>
    Public Shared ReadOnly Property msgCSVFilesOnly() As String
        Get
            Return ResourceManager.GetString("msgCSVFilesOnly", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgDanglingAnnotation() As String
        Get
            Return ResourceManager.GetString("msgDanglingAnnotation", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Only text is returned. The getter itself checks no part number; any test that leads to this
    ''' message is made by the caller.
    ''' </summary>
    Public Shared ReadOnly Property msgDashInPartNumberNotAllowed() As String
        Get
            Return ResourceManager.GetString("msgDashInPartNumberNotAllowed", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgDeleteMeasurementColumn() As String
        Get
            Return ResourceManager.GetString("msgDeleteMeasurementColumn", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgDifferentRotationsDetected() As String
        Get
            Return ResourceManager.GetString("msgDifferentRotationsDetected", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgDirectoryMissing() As String
        Get
            Return ResourceManager.GetString("msgDirectoryMissing", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgDisabledWhenDrwOpen() As String
        Get
            Return ResourceManager.GetString("msgDisabledWhenDrwOpen", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgDiskCaching and msgDisplayColor order by "Disk" before "Disp" ('k' before 'p').
    ''' </summary>
    Public Shared ReadOnly Property msgDiskCaching() As String
        Get
            Return ResourceManager.GetString("msgDiskCaching", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgDisplayColor() As String
        Get
            Return ResourceManager.GetString("msgDisplayColor", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgDoYouWantContinue() As String
        Get
            Return ResourceManager.GetString("msgDoYouWantContinue", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgDoYouWantToSave and msgDoYouWantToSave1 are distinct keys. The lookup compares the whole
    ''' literal, so asking for "msgDoYouWantToSave1" never returns the entry stored under
    ''' "msgDoYouWantToSave", and either can be changed without touching the other.
    ''' </summary>
    Public Shared ReadOnly Property msgDoYouWantToSave() As String
        Get
            Return ResourceManager.GetString("msgDoYouWantToSave", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The trailing digit makes this key sort right after msgDoYouWantToSave, since a shorter key
    ''' that is a prefix of a longer one comes first.
    ''' </summary>
    Public Shared ReadOnly Property msgDoYouWantToSave1() As String
        Get
            Return ResourceManager.GetString("msgDoYouWantToSave1", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgDuplicateNameNotValid() As String
        Get
            Return ResourceManager.GetString("msgDuplicateNameNotValid", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgEmptyEntryNotAllowed and msgEmptyValidNotAllowed differ only in their middle word. A
    ''' literal copied from the wrong property would quietly show the other message, so check the
    ''' literal against the property name.
    ''' </summary>
    Public Shared ReadOnly Property msgEmptyEntryNotAllowed() As String
        Get
            Return ResourceManager.GetString("msgEmptyEntryNotAllowed", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgEmptyValidNotAllowed() As String
        Get
            Return ResourceManager.GetString("msgEmptyValidNotAllowed", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgEnterANumber() As String
        Get
            Return ResourceManager.GetString("msgEnterANumber", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The shortest msgError key sorts before msgErrorBallooning and the other msgError* keys,
    ''' because a key that is a prefix of another comes first.
    ''' </summary>
    Public Shared ReadOnly Property msgError() As String
        Get
            Return ResourceManager.GetString("msgError", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgErrorBallooning() As String
        Get
            Return ResourceManager.GetString("msgErrorBallooning", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgErrorExporting() As String
        Get
            Return ResourceManager.GetString("msgErrorExporting", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgErrorInspectionMethodsPopulate() As String
        Get
            Return ResourceManager.GetString("msgErrorInspectionMethodsPopulate", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgErrorProcessingCharacteristic() As String
        Get
            Return ResourceManager.GetString("msgErrorProcessingCharacteristic", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgExcelFileNameBusy and msgExcelNoStart are separate entries. Nothing here checks any
    ''' application state; the getter returns text only.
    ''' </summary>
    Public Shared ReadOnly Property msgExcelFileNameBusy() As String
        Get
            Return ResourceManager.GetString("msgExcelFileNameBusy", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgExcelNoStart() As String
        Get
            Return ResourceManager.GetString("msgExcelNoStart", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgExportPath() As String
        Get
            Return ResourceManager.GetString("msgExportPath", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgExportSettings() As String
        Get
            Return ResourceManager.GetString("msgExportSettings", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFailedToActivate() As String
        Get
            Return ResourceManager.GetString("msgFailedToActivate", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFailedToComplete() As String
        Get
            Return ResourceManager.GetString("msgFailedToComplete", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFailedToCreatePDFFile() As String
        Get
            Return ResourceManager.GetString("msgFailedToCreatePDFFile", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFailedToFinishTemplateEditorOperation() As String
        Get
            Return ResourceManager.GetString("msgFailedToFinishTemplateEditorOperation", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFailedToInsert() As String
        Get
            Return ResourceManager.GetString("msgFailedToInsert", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFailedToLoadInspectionProject() As String
        Get
            Return ResourceManager.GetString("msgFailedToLoadInspectionProject", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFailedToLoadTemplate() As String
        Get
            Return ResourceManager.GetString("msgFailedToLoadTemplate", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' A Fmt template like msgContactTechnicalSupportFmt: returned with any placeholders intact for
    ''' the caller to fill.
    ''' </summary>
    Public Shared ReadOnly Property msgFailedToLocateFileFmt() As String
        Get
            Return ResourceManager.GetString("msgFailedToLocateFileFmt", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgFailedToOpenFile, msgFileNotFound, msgFileNotFoundInPath and msgFileNotFoundLookAgain are
    ''' four distinct keys. Choosing the right one is the caller's job, since every getter simply
    ''' returns its own text.
    ''' </summary>
    Public Shared ReadOnly Property msgFailedToOpenFile() As String
        Get
            Return ResourceManager.GetString("msgFailedToOpenFile", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFailedToReleaseLicense() As String
        Get
            Return ResourceManager.GetString("msgFailedToReleaseLicense", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFileCorruptedOrNotFoundInPath() As String
        Get
            Return ResourceManager.GetString("msgFileCorruptedOrNotFoundInPath", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFileMismatch() As String
        Get
            Return ResourceManager.GetString("msgFileMismatch", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFileNotFound() As String
        Get
            Return ResourceManager.GetString("msgFileNotFound", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgFileNotFoundInPath sorts after msgFileNotFound because a key that is a prefix of another
    ''' comes first, and before msgFileNotFoundLookAgain because 'I' sorts before 'L'.
    ''' </summary>
    Public Shared ReadOnly Property msgFileNotFoundInPath() As String
        Get
            Return ResourceManager.GetString("msgFileNotFoundInPath", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFileNotFoundLookAgain() As String
        Get
            Return ResourceManager.GetString("msgFileNotFoundLookAgain", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFileTooLargeForUpload() As String
        Get
            Return ResourceManager.GetString("msgFileTooLargeForUpload", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFontInstallationFailed() As String
        Get
            Return ResourceManager.GetString("msgFontInstallationFailed", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgFrozenColumn() As String
        Get
            Return ResourceManager.GetString("msgFrozenColumn", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgGDTFontOutOfDateWarning() As String
        Get
            Return ResourceManager.GetString("msgGDTFontOutOfDateWarning", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgGDTFontSupportNotOn() As String
        Get
            Return ResourceManager.GetString("msgGDTFontSupportNotOn", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The four msgGenerating* keys order by the word after "Generating": "Captures", "PDFs", then
    ''' "RequiredPDFFile" before "RequiredXMLFile" ('P' before 'X').
    ''' </summary>
    Public Shared ReadOnly Property msgGeneratingCaptures() As String
        Get
            Return ResourceManager.GetString("msgGeneratingCaptures", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgGeneratingPDFs() As String
        Get
            Return ResourceManager.GetString("msgGeneratingPDFs", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgGeneratingRequiredPDFFile() As String
        Get
            Return ResourceManager.GetString("msgGeneratingRequiredPDFFile", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgGeneratingRequiredXMLFile() As String
        Get
            Return ResourceManager.GetString("msgGeneratingRequiredXMLFile", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgImagingError() As String
        Get
            Return ResourceManager.GetString("msgImagingError", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgImportNewDefaultSettings() As String
        Get
            Return ResourceManager.GetString("msgImportNewDefaultSettings", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgImportSettingsWarning() As String
        Get
            Return ResourceManager.GetString("msgImportSettingsWarning", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgImportVendors() As String
        Get
            Return ResourceManager.GetString("msgImportVendors", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgIncludePDF() As String
        Get
            Return ResourceManager.GetString("msgIncludePDF", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgIncompleteCharacteristics() As String
        Get
            Return ResourceManager.GetString("msgIncompleteCharacteristics", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgIncorrectFormatXML() As String
        Get
            Return ResourceManager.GetString("msgIncorrectFormatXML", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgInitFailure() As String
        Get
            Return ResourceManager.GetString("msgInitFailure", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The key keeps the spelling "Inproperly". The resource entry is found only under that exact
    ''' spelling, so correcting the property name alone is harmless, but correcting only the literal
    ''' or only the resource entry makes the lookup miss.
    ''' </summary>
    Public Shared ReadOnly Property msgInproperlyScaledDrawingDetected() As String
        Get
            Return ResourceManager.GetString("msgInproperlyScaledDrawingDetected", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Same rule as msgInproperlyScaledDrawingDetected: the literal's spelling "Priveleges" must
    ''' match the resource entry exactly for the text to be found.
    ''' </summary>
    Public Shared ReadOnly Property msgInsufficientPrivelegesXML() As String
        Get
            Return ResourceManager.GetString("msgInsufficientPrivelegesXML", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Nothing here parses anything. This property returns stored text only; whether and when a
    ''' parse fails is decided by the caller.
    ''' </summary>
    Public Shared ReadOnly Property msgIntegerParseFailure() As String
        Get
            Return ResourceManager.GetString("msgIntegerParseFailure", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgInvalidArgument sorts before msgInvalidArgumentNumber because the shorter key is a prefix
    ''' of the longer. The other msgInvalid* keys then follow by their next word.
    ''' </summary>
    Public Shared ReadOnly Property msgInvalidArgument() As String
        Get
            Return ResourceManager.GetString("msgInvalidArgument", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgInvalidArgumentNumber() As String
        Get
            Return ResourceManager.GetString("msgInvalidArgumentNumber", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgInvalidCopy() As String
        Get
            Return ResourceManager.GetString("msgInvalidCopy", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgInvalidGroupNumber() As String
        Get
            Return ResourceManager.GetString("msgInvalidGroupNumber", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgInvalidInsertion() As String
        Get
            Return ResourceManager.GetString("msgInvalidInsertion", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgInvalidLicense() As String
        Get
            Return ResourceManager.GetString("msgInvalidLicense", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgInvalidLocation() As String
        Get
            Return ResourceManager.GetString("msgInvalidLocation", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgInvalidName() As String
        Get
            Return ResourceManager.GetString("msgInvalidName", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgInvalidNumber() As String
        Get
            Return ResourceManager.GetString("msgInvalidNumber", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgInvalidZoomRange is the last msgInvalid key. Only the returned text comes from here; any
    ''' zoom limits are checked elsewhere.
    ''' </summary>
    Public Shared ReadOnly Property msgInvalidZoomRange() As String
        Get
            Return ResourceManager.GetString("msgInvalidZoomRange", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Sits after msgInvalidZoomRange because the order ignores case: "in" sorts before "io" ('n'
    ''' before 'o'). Under a case-sensitive ordinal order, uppercase 'O' (code 79) would sort before
    ''' lowercase 'm' (109) and move this entry ahead of msgImagingError.
    ''' </summary>
    Public Shared ReadOnly Property msgIOErrorXML() As String
        Get
            Return ResourceManager.GetString("msgIOErrorXML", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The ten properties from here through msgLicenseCheckingResultUnknownResponse share the
    ''' msgLicenseCheckingResult prefix. Each maps to its own key, and nothing in this class chooses
    ''' among them, so mapping a licence outcome to one of them happens in the caller.
    ''' </summary>
    Public Shared ReadOnly Property msgLicenseCheckingResultCheckoutTooLong() As String
        Get
            Return ResourceManager.GetString("msgLicenseCheckingResultCheckoutTooLong", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLicenseCheckingResultEntitlementNotFound() As String
        Get
            Return ResourceManager.GetString("msgLicenseCheckingResultEntitlementNotFound", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLicenseCheckingResultException() As String
        Get
            Return ResourceManager.GetString("msgLicenseCheckingResultException", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLicenseCheckingResultExpiredEntitlement() As String
        Get
            Return ResourceManager.GetString("msgLicenseCheckingResultExpiredEntitlement", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLicenseCheckingResultExpiredTrial() As String
        Get
            Return ResourceManager.GetString("msgLicenseCheckingResultExpiredTrial", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgLicenseCheckingResultFailure sorts after msgLicenseCheckingResultExpiredTrial because 'F'
    ''' follows 'E'. Placement reflects only the key text.
    ''' </summary>
    Public Shared ReadOnly Property msgLicenseCheckingResultFailure() As String
        Get
            Return ResourceManager.GetString("msgLicenseCheckingResultFailure", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLicenseCheckingResultMachineNotFound() As String
        Get
            Return ResourceManager.GetString("msgLicenseCheckingResultMachineNotFound", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLicenseCheckingResultNoAvailableLicenses() As String
        Get
            Return ResourceManager.GetString("msgLicenseCheckingResultNoAvailableLicenses", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLicenseCheckingResultTamperedLicense() As String
        Get
            Return ResourceManager.GetString("msgLicenseCheckingResultTamperedLicense", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLicenseCheckingResultUnknownResponse() As String
        Get
            Return ResourceManager.GetString("msgLicenseCheckingResultUnknownResponse", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgLicenseCommunicationError follows the CheckingResult group because "Co" sorts after "Ch".
    ''' </summary>
    Public Shared ReadOnly Property msgLicenseCommunicationError() As String
        Get
            Return ResourceManager.GetString("msgLicenseCommunicationError", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLicenseFailure() As String
        Get
            Return ResourceManager.GetString("msgLicenseFailure", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLicenseFailureWithServer() As String
        Get
            Return ResourceManager.GetString("msgLicenseFailureWithServer", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgLicensesAlreadyUsed sorts between msgLicenseFailureWithServer and msgLicenseSuccess.
    ''' After "License" it has 's', which follows 'F', and "sA" comes before "Su".
    ''' </summary>
    Public Shared ReadOnly Property msgLicensesAlreadyUsed() As String
        Get
            Return ResourceManager.GetString("msgLicensesAlreadyUsed", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLicenseSuccess() As String
        Get
            Return ResourceManager.GetString("msgLicenseSuccess", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLicenseWithSpecificAddOnNotAvailable() As String
        Get
            Return ResourceManager.GetString("msgLicenseWithSpecificAddOnNotAvailable", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLinkNewCaptureRegion() As String
        Get
            Return ResourceManager.GetString("msgLinkNewCaptureRegion", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLinkToProperty() As String
        Get
            Return ResourceManager.GetString("msgLinkToProperty", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLoadControlFailure() As String
        Get
            Return ResourceManager.GetString("msgLoadControlFailure", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLockedLayerExists() As String
        Get
            Return ResourceManager.GetString("msgLockedLayerExists", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLogFileLocked() As String
        Get
            Return ResourceManager.GetString("msgLogFileLocked", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgLoggingOutOfAras and msgLogginInToAras are spelled differently ("Logging" and "Loggin"),
    ''' and each literal must match its own resource entry. With case ignored, "Loggin" then 'g'
    ''' sorts before "Loggin" then 'I', which fixes their order.
    ''' </summary>
    Public Shared ReadOnly Property msgLoggingOutOfAras() As String
        Get
            Return ResourceManager.GetString("msgLoggingOutOfAras", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The literal keeps "Loggin" without the second 'g'. Changing it requires renaming the
    ''' resource entry the same way, or the lookup fails to find it.
    ''' </summary>
    Public Shared ReadOnly Property msgLogginInToAras() As String
        Get
            Return ResourceManager.GetString("msgLogginInToAras", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgLoginFailed() As String
        Get
            Return ResourceManager.GetString("msgLoginFailed", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Returns text only. Nothing in the getter checks memory; any condition behind this message is
    ''' tested by the caller.
    ''' </summary>
    Public Shared ReadOnly Property msgLowMemoryWarning() As String
        Get
            Return ResourceManager.GetString("msgLowMemoryWarning", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgMissingExcelExportApp() As String
        Get
            Return ResourceManager.GetString("msgMissingExcelExportApp", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgMissingInfo() As String
        Get
            Return ResourceManager.GetString("msgMissingInfo", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgMissingSheet() As String
        Get
            Return ResourceManager.GetString("msgMissingSheet", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgMissingTemplate() As String
        Get
            Return ResourceManager.GetString("msgMissingTemplate", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgMissingView() As String
        Get
            Return ResourceManager.GetString("msgMissingView", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgMixingGroupedAndUngrouped, msgMultipleUngroupingsNotSupported and msgMustSelectAsGroup
    ''' are independent entries. Ordered by "Mi", "Mul" and "Mus", they reflect only alphabetical
    ''' placement.
    ''' </summary>
    Public Shared ReadOnly Property msgMixingGroupedAndUngrouped() As String
        Get
            Return ResourceManager.GetString("msgMixingGroupedAndUngrouped", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgMultipleUngroupingsNotSupported() As String
        Get
            Return ResourceManager.GetString("msgMultipleUngroupingsNotSupported", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgMustBeNumeric() As String
        Get
            Return ResourceManager.GetString("msgMustBeNumeric", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgMustSelectAsGroup() As String
        Get
            Return ResourceManager.GetString("msgMustSelectAsGroup", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgMustUngroupAlreadyGroupedItems() As String
        Get
            Return ResourceManager.GetString("msgMustUngroupAlreadyGroupedItems", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The name is used exactly as written in the literal, including its internal capital letters,
    ''' and must appear the same way in the resource entry.
    ''' </summary>
    Public Shared ReadOnly Property msgNeedsMeasurementXpert() As String
        Get
            Return ResourceManager.GetString("msgNeedsMeasurementXpert", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNewFieldEntryTitle() As String
        Get
            Return ResourceManager.GetString("msgNewFieldEntryTitle", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNewNote() As String
        Get
            Return ResourceManager.GetString("msgNewNote", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The msgNo* keys interleave with msgNon*, msgNote* and similar keys because sorting goes
    ''' letter by letter. For example msgNonSequentialUnsupported lands between
    ''' msgNoInspectionBalloonsFound and msgNonUniqueCharNumber.
    ''' </summary>
    Public Shared ReadOnly Property msgNoActiveTemplate() As String
        Get
            Return ResourceManager.GetString("msgNoActiveTemplate", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNoCharacteristicsFound() As String
        Get
            Return ResourceManager.GetString("msgNoCharacteristicsFound", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNoCurrentCapture() As String
        Get
            Return ResourceManager.GetString("msgNoCurrentCapture", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNoDrawing() As String
        Get
            Return ResourceManager.GetString("msgNoDrawing", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Another Fmt template. The stored text is returned untouched, and any arguments must be
    ''' supplied by the caller, consistently for every culture's version of the entry.
    ''' </summary>
    Public Shared ReadOnly Property msgNoExcelTemplateDuringExportFmt() As String
        Get
            Return ResourceManager.GetString("msgNoExcelTemplateDuringExportFmt", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNoExtraction() As String
        Get
            Return ResourceManager.GetString("msgNoExtraction", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNoHelpFile() As String
        Get
            Return ResourceManager.GetString("msgNoHelpFile", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNoInspectionBalloonsFound() As String
        Get
            Return ResourceManager.GetString("msgNoInspectionBalloonsFound", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNonSequentialUnsupported() As String
        Get
            Return ResourceManager.GetString("msgNonSequentialUnsupported", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgNonUniqueCharNumber and msgNonUniqueNumber are separate keys. "NonUniqueC" sorts before
    ''' "NonUniqueN", and neither shares text with the other.
    ''' </summary>
    Public Shared ReadOnly Property msgNonUniqueCharNumber() As String
        Get
            Return ResourceManager.GetString("msgNonUniqueCharNumber", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNonUniqueNumber() As String
        Get
            Return ResourceManager.GetString("msgNonUniqueNumber", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNoRowSelected() As String
        Get
            Return ResourceManager.GetString("msgNoRowSelected", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNoSaveInvalidLicense() As String
        Get
            Return ResourceManager.GetString("msgNoSaveInvalidLicense", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgNoteExplosionFailed sorts after msgNoSaveInvalidLicense because, ignoring case, "not"
    ''' follows "nos".
    ''' </summary>
    Public Shared ReadOnly Property msgNoteExplosionFailed() As String
        Get
            Return ResourceManager.GetString("msgNoteExplosionFailed", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNoTemplateEditor() As String
        Get
            Return ResourceManager.GetString("msgNoTemplateEditor", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgNoValueSpecifiedInRow() As String
        Get
            Return ResourceManager.GetString("msgNoValueSpecifiedInRow", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Nothing in this getter checks its own result. Whatever GetString returns for this key,
    ''' including Nothing, is passed straight to the caller.
    ''' </summary>
    Public Shared ReadOnly Property msgNullValuePassedIn() As String
        Get
            Return ResourceManager.GetString("msgNullValuePassedIn", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Only text is returned. No number of hours is stored or checked here; any value shown with
    ''' this message comes from the caller.
    ''' </summary>
    Public Shared ReadOnly Property msgNumberOfHoursToCheckOutLicense() As String
        Get
            Return ResourceManager.GetString("msgNumberOfHoursToCheckOutLicense", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The key uses "Outof" with a lowercase 'o'. The resource entry must carry the same letters,
    ''' and case must also match wherever the lookup compares it exactly.
    ''' </summary>
    Public Shared ReadOnly Property msgNumberOutofRange() As String
        Get
            Return ResourceManager.GetString("msgNumberOutofRange", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgNumTimesMustBeGreaterZero sorts after msgNumberOutofRange because "Numt" follows "Numb"
    ''' ('t' after 'b'). The getter does no numeric check of its own.
    ''' </summary>
    Public Shared ReadOnly Property msgNumTimesMustBeGreaterZero() As String
        Get
            Return ResourceManager.GetString("msgNumTimesMustBeGreaterZero", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgOCRFailure() As String
        Get
            Return ResourceManager.GetString("msgOCRFailure", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgOCRLicenseInvalid and msgOCRLicenseInvalidShort are two entries, and the shorter key
    ''' sorts first. Picking the long or short wording is left to the caller.
    ''' </summary>
    Public Shared ReadOnly Property msgOCRLicenseInvalid() As String
        Get
            Return ResourceManager.GetString("msgOCRLicenseInvalid", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgOCRLicenseInvalidShort() As String
        Get
            Return ResourceManager.GetString("msgOCRLicenseInvalidShort", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgOKToClose() As String
        Get
            Return ResourceManager.GetString("msgOKToClose", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgOldLicenseVersion() As String
        Get
            Return ResourceManager.GetString("msgOldLicenseVersion", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgOnlyOneRowSelectedAllowed() As String
        Get
            Return ResourceManager.GetString("msgOnlyOneRowSelectedAllowed", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgOpenReadOnlyProject sorts before msgOperationAborted because "Open" is followed by 'R'
    ''' and "Oper" by 'r'. Ignoring case, "openr" comes before "opera" because 'n' sorts before 'r'.
    ''' </summary>
    Public Shared ReadOnly Property msgOpenReadOnlyProject() As String
        Get
            Return ResourceManager.GetString("msgOpenReadOnlyProject", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgOperationAborted() As String
        Get
            Return ResourceManager.GetString("msgOperationAborted", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgOutOfSync() As String
        Get
            Return ResourceManager.GetString("msgOutOfSync", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgOverwriteResultsAssignment() As String
        Get
            Return ResourceManager.GetString("msgOverwriteResultsAssignment", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Text only. Whether a PDF already carries balloons is decided outside this getter, which just
    ''' returns the stored wording.
    ''' </summary>
    Public Shared ReadOnly Property msgPDFAlreadyBallooned() As String
        Get
            Return ResourceManager.GetString("msgPDFAlreadyBallooned", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgProgramAlreadyRunning() As String
        Get
            Return ResourceManager.GetString("msgProgramAlreadyRunning", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgProjectNameMismatch() As String
        Get
            Return ResourceManager.GetString("msgProjectNameMismatch", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgProjectTooLargeForUpload() As String
        Get
            Return ResourceManager.GetString("msgProjectTooLargeForUpload", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' msgProjectWillBeConverted follows msgProjectNameMismatch and msgProjectTooLargeForUpload by
    ''' the word after "Project": 'N', 'T', then 'W'.
    ''' </summary>
    Public Shared ReadOnly Property msgProjectWillBeConverted() As String
        Get
            Return ResourceManager.GetString("msgProjectWillBeConverted", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgQuantityMoreThanOne() As String
        Get
            Return ResourceManager.GetString("msgQuantityMoreThanOne", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgReadOnlyTemplate() As String
        Get
            Return ResourceManager.GetString("msgReadOnlyTemplate", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgRecovery() As String
        Get
            Return ResourceManager.GetString("msgRecovery", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgReloadData() As String
        Get
            Return ResourceManager.GetString("msgReloadData", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The msgRemove* properties order by what follows "Remove": "Char", "CMM", "Drawing" and
    ''' "FieldValueFmt". Ignoring case, "Ch" sorts before "CM" because 'h' comes before 'm'.
    ''' </summary>
    Public Shared ReadOnly Property msgRemoveCharacteristicsOnReplace() As String
        Get
            Return ResourceManager.GetString("msgRemoveCharacteristicsOnReplace", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgRemoveCMMFile() As String
        Get
            Return ResourceManager.GetString("msgRemoveCMMFile", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property msgRemoveDrawingConfirm() As String
        Get
            Return ResourceManager.GetString("msgRemoveDrawingConfirm", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The last entry and another Fmt template. It is returned raw, so the caller formats it, for
    ''' example String.Format(AppStrings.msgRemoveFieldValueFmt, name) if the stored text holds {0}.
    ''' </summary>
    Public Shared ReadOnly Property msgRemoveFieldValueFmt() As String
        Get
            ' Like every getter in the class, this performs one lookup with the current
            ' resourceCulture and returns its result directly, with no fallback text supplied
            ' here.
            Return ResourceManager.GetString("msgRemoveFieldValueFmt", resourceCulture)
        End Get
    End Property
End Class
