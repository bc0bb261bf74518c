Partial Public Class AppStrings

    ''' <summary>
    ''' Every property below follows one pattern: a read-only shared getter that looks up one
    ''' resource key on each read and never caches the result. A change of culture therefore shows
    ''' up on the next read. A string a form copied earlier stays in the old language until the form
    ''' reads the property again.
    ''' </summary>
    Public Shared ReadOnly Property txtDeserializationError() As String
        Get
            ' The literal key is what finds the entry; the property name plays no part in the
            ' lookup. Renaming the property alone keeps working, but changing the literal without
            ' renaming the resource entry breaks the lookup. The result is whatever GetString
            ' yields for the key in the chosen culture, so callers should not assume a non-empty
            ' caption.
            Return ResourceManager.GetString("txtDeserializationError", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDetailFAI and txtFullFAI further down read two separate keys. Neither getter refers to
    ''' the other, so a wording change for one has to be made in its own entry for every culture
    ''' that carries it.
    ''' </summary>
    Public Shared ReadOnly Property txtDetailFAI() As String
        Get
            ' The literal keeps the upper-case run at its end exactly as the property name does.
            ' Resource data that spells the key with different letters would not be matched by
            ' this literal.
            Return ResourceManager.GetString("txtDetailFAI", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' Plain caption for the diameter entry. Its tooltip text lives under the separate
    ''' txtDiameterTTip key just below, so a control that shows both makes two lookups with the same
    ''' culture.
    ''' </summary>
    Public Shared ReadOnly Property txtDiameter() As String
        Get
            Return ResourceManager.GetString("txtDiameter", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The TTip suffix names a second entry next to the plain caption. Leaving this entry out of a
    ''' translation does not affect txtDiameter, and the reverse also holds.
    ''' </summary>
    Public Shared ReadOnly Property txtDiameterTTip() As String
        Get
            Return ResourceManager.GetString("txtDiameterTTip", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDiamond, txtHexagon, txtFlagPentagon and txtFlagTriangle each own a key. Nothing in this
    ''' class enumerates them, so adding another such entry means adding another property and
    ''' another resource entry.
    ''' </summary>
    Public Shared ReadOnly Property txtDiamond() As String
        Get
            Return ResourceManager.GetString("txtDiamond", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The getter takes no arguments and returns only the stored text. Any dictionary name or
    ''' detail a caller wants in the message must be joined on by that caller.
    ''' </summary>
    Public Shared ReadOnly Property txtDictionaryNotFound() As String
        Get
            Return ResourceManager.GetString("txtDictionaryNotFound", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' Caption for the dilate entry. Its tooltip sits under txtDilateFilterTTip, whose key adds the
    ''' word Filter, so a search for one exact key does not turn up the other.
    ''' </summary>
    Public Shared ReadOnly Property txtDilate() As String
        Get
            Return ResourceManager.GetString("txtDilate", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDilateFilterTTip() As String
        Get
            Return ResourceManager.GetString("txtDilateFilterTTip", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDimBalloonPosition and txtGTOLBalloonPosition are parallel keys with their own entries.
    ''' Changing one wording leaves the other as it was in every culture.
    ''' </summary>
    Public Shared ReadOnly Property txtDimBalloonPosition() As String
        Get
            Return ResourceManager.GetString("txtDimBalloonPosition", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDimension and txtDimensions are separate singular and plural entries, and the getter does
    ''' no pluralising. For example, a caller showing a count of 1 reads this property and one
    ''' showing 3 reads txtDimensions. Nothing in this class makes that choice.
    ''' </summary>
    Public Shared ReadOnly Property txtDimension() As String
        Get
            Return ResourceManager.GetString("txtDimension", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A single caption string. Whatever source the text describes is chosen elsewhere. This getter
    ''' neither reads nor sets any setting.
    ''' </summary>
    Public Shared ReadOnly Property txtDimensionalTextSource() As String
        Get
            Return ResourceManager.GetString("txtDimensionalTextSource", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' This is the plural partner of txtDimension. See the note there for how a caller chooses
    ''' between the two.
    ''' </summary>
    Public Shared ReadOnly Property txtDimensions() As String
        Get
            Return ResourceManager.GetString("txtDimensions", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The X and Y offset tooltips are two keys. A translation that supplies only one of them
    ''' leaves the other at whatever the lookup yields for its own key.
    ''' </summary>
    Public Shared ReadOnly Property txtDimXOffsetTTip() As String
        Get
            Return ResourceManager.GetString("txtDimXOffsetTTip", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' This is the Y counterpart of txtDimXOffsetTTip. It keeps the same Dim prefix and TTip
    ''' suffix, so the two sort next to each other in the resource data.
    ''' </summary>
    Public Shared ReadOnly Property txtDimYOffsetTTip() As String
        Get
            Return ResourceManager.GetString("txtDimYOffsetTTip", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A general caption looked up with the same culture argument as its neighbours. The word is
    ''' stored per culture rather than being built from parts.
    ''' </summary>
    Public Shared ReadOnly Property txtDirection() As String
        Get
            Return ResourceManager.GetString("txtDirection", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The disable and enable captions are stored as separate entries, not as one text plus a
    ''' negation built at run time. Each wording can therefore be phrased freely per culture.
    ''' </summary>
    Public Shared ReadOnly Property txtDisableGrid() As String
        Get
            Return ResourceManager.GetString("txtDisableGrid", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The hint is a separate key from the caption above it, so editing one entry never changes the
    ''' other. Both need translating for each culture.
    ''' </summary>
    Public Shared ReadOnly Property txtDisableGridHint() As String
        Get
            Return ResourceManager.GetString("txtDisableGridHint", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDisableGrouping and txtGrouping further down are distinct keys. Disabling is a wording of
    ''' its own, not the grouping caption with a prefix added by code.
    ''' </summary>
    Public Shared ReadOnly Property txtDisableGrouping() As String
        Get
            Return ResourceManager.GetString("txtDisableGrouping", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A caption-only getter. It reports no caching state and changes none; it returns the stored
    ''' text for the key.
    ''' </summary>
    Public Shared ReadOnly Property txtDiskCaching() As String
        Get
            Return ResourceManager.GetString("txtDiskCaching", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDisplay, txtDisplayAllValues and txtDisplayMonochrome share a stem but are three
    ''' independent entries. No getter composes one from another.
    ''' </summary>
    Public Shared ReadOnly Property txtDisplay() As String
        Get
            Return ResourceManager.GetString("txtDisplay", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDisplayAllValues() As String
        Get
            Return ResourceManager.GetString("txtDisplayAllValues", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The Monochrome wording is its own key. A culture without this entry does not borrow text
    ''' from txtDisplay.
    ''' </summary>
    Public Shared ReadOnly Property txtDisplayMonochrome() As String
        Get
            Return ResourceManager.GetString("txtDisplayMonochrome", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDocName, txtDocNumber and txtDocRevision each read their own key, separate from the
    ''' txtDocument... keys further down. The two sets can hold different text per culture, and
    ''' editing one does not change its partner.
    ''' </summary>
    Public Shared ReadOnly Property txtDocName() As String
        Get
            Return ResourceManager.GetString("txtDocName", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDocNumber() As String
        Get
            Return ResourceManager.GetString("txtDocNumber", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' This entry has no mirrored txtDocument... key among these getters, unlike Name, Number and
    ''' Revision. The pairing note on txtDocName does not apply to it.
    ''' </summary>
    Public Shared ReadOnly Property txtDocRestrictions() As String
        Get
            Return ResourceManager.GetString("txtDocRestrictions", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDocRevision() As String
        Get
            Return ResourceManager.GetString("txtDocRevision", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDocument and txtDrawing are separate captions. Code that labels one kind of item with the
    ''' other's property would show the wrong word, and the lookup gives no warning.
    ''' </summary>
    Public Shared ReadOnly Property txtDocument() As String
        Get
            Return ResourceManager.GetString("txtDocument", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A message entry returned as stored text. If the wording names the document, that naming is
    ''' supplied by the caller, not by this getter.
    ''' </summary>
    Public Shared ReadOnly Property txtDocumentAlreadyExists() As String
        Get
            Return ResourceManager.GetString("txtDocumentAlreadyExists", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A separate entry from txtDocName; see the note there.
    ''' </summary>
    Public Shared ReadOnly Property txtDocumentName() As String
        Get
            Return ResourceManager.GetString("txtDocumentName", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A separate entry from txtDocNumber; see the note there.
    ''' </summary>
    Public Shared ReadOnly Property txtDocumentNumber() As String
        Get
            Return ResourceManager.GetString("txtDocumentNumber", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' Like the other message texts, this comes back unchanged from the lookup. The getter plays no
    ''' part in deciding whether a document is read-only.
    ''' </summary>
    Public Shared ReadOnly Property txtDocumentReadOnly() As String
        Get
            Return ResourceManager.GetString("txtDocumentReadOnly", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A separate entry from txtDocRevision; see the note there.
    ''' </summary>
    Public Shared ReadOnly Property txtDocumentRevision() As String
        Get
            Return ResourceManager.GetString("txtDocumentRevision", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDone and txtFinished further down are separate keys. Text shared in wording must still be
    ''' entered twice per culture, once for each.
    ''' </summary>
    Public Shared ReadOnly Property txtDone() As String
        Get
            Return ResourceManager.GetString("txtDone", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The key begins DoNot, while txtDontAskMeAgainThisDrawing below begins Dont. Each literal
    ''' must appear in the resource data exactly as written here.
    ''' </summary>
    Public Shared ReadOnly Property txtDoNotModifyColors() As String
        Get
            Return ResourceManager.GetString("txtDoNotModifyColors", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' This is the second DoNot key. It shares no text with txtDoNotModifyColors even though the
    ''' two stems match.
    ''' </summary>
    Public Shared ReadOnly Property txtDoNotResize() As String
        Get
            Return ResourceManager.GetString("txtDoNotResize", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The spelling differs from the DoNot keys above, so a search by prefix across these entries
    ''' has to try both forms.
    ''' </summary>
    Public Shared ReadOnly Property txtDontAskMeAgainThisDrawing() As String
        Get
            Return ResourceManager.GetString("txtDontAskMeAgainThisDrawing", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDrawing starts a run of Drawing... keys. Each one, including this bare caption, is looked
    ''' up on its own and carries no text from the others.
    ''' </summary>
    Public Shared ReadOnly Property txtDrawing() As String
        Get
            Return ResourceManager.GetString("txtDrawing", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDrawingBorder() As String
        Get
            Return ResourceManager.GetString("txtDrawingBorder", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The report title is stored as one entry. Any drawing names in a report heading are joined on
    ''' by whoever builds the report.
    ''' </summary>
    Public Shared ReadOnly Property txtDrawingComparisonReport() As String
        Get
            Return ResourceManager.GetString("txtDrawingComparisonReport", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDrawingDefaults() As String
        Get
            Return ResourceManager.GetString("txtDrawingDefaults", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDrawingInfo and txtGatheredDrawingInfo further down read separate keys, so their wording
    ''' can differ even where the two entries appear together.
    ''' </summary>
    Public Shared ReadOnly Property txtDrawingInfo() As String
        Get
            Return ResourceManager.GetString("txtDrawingInfo", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDrawingLayer() As String
        Get
            Return ResourceManager.GetString("txtDrawingLayer", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDrawingName, txtDocName and txtDwgFileName are three unrelated keys. Changing one label
    ''' leaves the other two untouched in every culture.
    ''' </summary>
    Public Shared ReadOnly Property txtDrawingName() As String
        Get
            Return ResourceManager.GetString("txtDrawingName", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' This is the Drawing counterpart of txtDocNumber and txtDocumentNumber. All three are
    ''' distinct entries, none derived from another.
    ''' </summary>
    Public Shared ReadOnly Property txtDrawingNumber() As String
        Get
            Return ResourceManager.GetString("txtDrawingNumber", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDrawingProperty() As String
        Get
            Return ResourceManager.GetString("txtDrawingProperty", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A further Revision caption beside txtDocRevision and txtDocumentRevision. Each of the three
    ''' is translated on its own.
    ''' </summary>
    Public Shared ReadOnly Property txtDrawingRevision() As String
        Get
            Return ResourceManager.GetString("txtDrawingRevision", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDrawingScale() As String
        Get
            Return ResourceManager.GetString("txtDrawingScale", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDrawingSheet and txtExportSheet read different keys. A sheet caption in one place does
    ''' not follow edits made to the other.
    ''' </summary>
    Public Shared ReadOnly Property txtDrawingSheet() As String
        Get
            Return ResourceManager.GetString("txtDrawingSheet", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDrawingView() As String
        Get
            Return ResourceManager.GetString("txtDrawingView", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The abbreviation here is Drwg, while nearby keys use Dwg or the full word Drawing. The
    ''' literal must match the resource entry with this exact abbreviation.
    ''' </summary>
    Public Shared ReadOnly Property txtDrwgPaperSize() As String
        Get
            Return ResourceManager.GetString("txtDrwgPaperSize", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The getter returns a label only. Any date shown next to it is formatted by the caller,
    ''' outside this lookup.
    ''' </summary>
    Public Shared ReadOnly Property txtDueDate() As String
        Get
            Return ResourceManager.GetString("txtDueDate", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtDuplicateTemplate and txtDocumentAlreadyExists are separate messages. Neither getter
    ''' checks whether anything is duplicated; they return text.
    ''' </summary>
    Public Shared ReadOnly Property txtDuplicateTemplate() As String
        Get
            Return ResourceManager.GetString("txtDuplicateTemplate", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' This uses the Dwg abbreviation, as txtDwgPath below does. A key written with Drwg or Drawing
    ''' would name a different entry.
    ''' </summary>
    Public Shared ReadOnly Property txtDwgFileName() As String
        Get
            Return ResourceManager.GetString("txtDwgFileName", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtDwgPath() As String
        Get
            Return ResourceManager.GetString("txtDwgPath", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtEdgeEnhancement has its tooltip under txtEdgeFilterTTip, whose stem differs (Enhancement
    ''' versus Filter). A search for one exact key does not find the other.
    ''' </summary>
    Public Shared ReadOnly Property txtEdgeEnhancement() As String
        Get
            Return ResourceManager.GetString("txtEdgeEnhancement", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEdgeFilterTTip() As String
        Get
            Return ResourceManager.GetString("txtEdgeFilterTTip", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtEditInspectionMethods and txtEditOperations share only the Edit prefix. They are separate
    ''' entries with no text in common assumed by the code.
    ''' </summary>
    Public Shared ReadOnly Property txtEditInspectionMethods() As String
        Get
            Return ResourceManager.GetString("txtEditInspectionMethods", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEditOperations() As String
        Get
            Return ResourceManager.GetString("txtEditOperations", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' This is the enable caption partnered with txtDisableGrid. The two are opposite wordings held
    ''' under two keys rather than one key with a toggle.
    ''' </summary>
    Public Shared ReadOnly Property txtEnableGrid() As String
        Get
            Return ResourceManager.GetString("txtEnableGrid", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' Paired with txtEnableGrid as caption and hint under two keys, mirroring the disable pair
    ''' above. Keep the two pairs consistent when editing text.
    ''' </summary>
    Public Shared ReadOnly Property txtEnableGridHint() As String
        Get
            Return ResourceManager.GetString("txtEnableGridHint", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtEndCompare, txtEndInsertion and txtEndRecapture share the End prefix but are three
    ''' entries. None is built from a common word plus an action name.
    ''' </summary>
    Public Shared ReadOnly Property txtEndCompare() As String
        Get
            Return ResourceManager.GetString("txtEndCompare", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEndInsertion() As String
        Get
            Return ResourceManager.GetString("txtEndInsertion", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEndRecapture() As String
        Get
            Return ResourceManager.GetString("txtEndRecapture", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The caption is stored text only. No maximum or limit value is held or returned here,
    ''' whatever the key name suggests.
    ''' </summary>
    Public Shared ReadOnly Property txtEnforceNetInspectFieldMax() As String
        Get
            Return ResourceManager.GetString("txtEnforceNetInspectFieldMax", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The language name comes through the same culture lookup as everything else. The label for
    ''' this language may therefore itself appear in the culture being shown.
    ''' </summary>
    Public Shared ReadOnly Property txtEnglish() As String
        Get
            Return ResourceManager.GetString("txtEnglish", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A prompt entry returned without any page count inserted. A caller that needs the valid range
    ''' in the prompt must add it to the returned text.
    ''' </summary>
    Public Shared ReadOnly Property txtEnterNumberOfPageToShow() As String
        Get
            Return ResourceManager.GetString("txtEnterNumberOfPageToShow", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtEntireNote() As String
        Get
            Return ResourceManager.GetString("txtEntireNote", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtError and txtFailure further down are separate keys. A dialog that uses one as a title
    ''' and the other as a message reads two entries.
    ''' </summary>
    Public Shared ReadOnly Property txtError() As String
        Get
            Return ResourceManager.GetString("txtError", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' Only the caption is stored under this key. Agreement text, if any, is not returned by this
    ''' getter.
    ''' </summary>
    Public Shared ReadOnly Property txtEULACaption() As String
        Get
            Return ResourceManager.GetString("txtEULACaption", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExcel() As String
        Get
            Return ResourceManager.GetString("txtExcel", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExcelApiError() As String
        Get
            Return ResourceManager.GetString("txtExcelApiError", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExcelExport() As String
        Get
            Return ResourceManager.GetString("txtExcelExport", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExcelExportSettings() As String
        Get
            Return ResourceManager.GetString("txtExcelExportSettings", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' This value comes through the same culture lookup as the captions. Any code that builds file
    ''' names from it gets the text for the current culture, which can differ between cultures if a
    ''' translation supplies its own entry.
    ''' </summary>
    Public Shared ReadOnly Property txtExcelFileDefaultSuffix() As String
        Get
            Return ResourceManager.GetString("txtExcelFileDefaultSuffix", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExcelFileExport() As String
        Get
            Return ResourceManager.GetString("txtExcelFileExport", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' Read through the culture lookup like the captions, so a translated entry would change this
    ''' value per culture.
    ''' </summary>
    Public Shared ReadOnly Property txtExcelTemplatesFolder() As String
        Get
            Return ResourceManager.GetString("txtExcelTemplatesFolder", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExclude() As String
        Get
            Return ResourceManager.GetString("txtExclude", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExcludeTTip() As String
        Get
            Return ResourceManager.GetString("txtExcludeTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExit() As String
        Get
            Return ResourceManager.GetString("txtExit", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExpandCollapseProperties() As String
        Get
            Return ResourceManager.GetString("txtExpandCollapseProperties", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExpandPropManagerTTip() As String
        Get
            Return ResourceManager.GetString("txtExpandPropManagerTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExplodedNote() As String
        Get
            Return ResourceManager.GetString("txtExplodedNote", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExplodedNotes() As String
        Get
            Return ResourceManager.GetString("txtExplodedNotes", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExplodeNote() As String
        Get
            Return ResourceManager.GetString("txtExplodeNote", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtExport is the bare caption at the head of many Export... keys. Each longer key carries
    ''' its own complete text and does not append to this one.
    ''' </summary>
    Public Shared ReadOnly Property txtExport() As String
        Get
            Return ResourceManager.GetString("txtExport", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExportComparison() As String
        Get
            Return ResourceManager.GetString("txtExportComparison", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' An export failure message returned as stored text. Exception details or file names must be
    ''' added by the caller.
    ''' </summary>
    Public Shared ReadOnly Property txtExportError() As String
        Get
            Return ResourceManager.GetString("txtExportError", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtExporting and txtExportingSettings are separate entries. Progress wording for one does
    ''' not change when the other is edited.
    ''' </summary>
    Public Shared ReadOnly Property txtExporting() As String
        Get
            Return ResourceManager.GetString("txtExporting", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExportingSettings() As String
        Get
            Return ResourceManager.GetString("txtExportingSettings", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExportInspectionProject() As String
        Get
            Return ResourceManager.GetString("txtExportInspectionProject", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The literal keeps the mixed case Ixprj exactly as the property does. Resource data that
    ''' spells the key with different capitals is not what this literal names.
    ''' </summary>
    Public Shared ReadOnly Property txtExportIxprj() As String
        Get
            Return ResourceManager.GetString("txtExportIxprj", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExportName() As String
        Get
            Return ResourceManager.GetString("txtExportName", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExportProjectDesc() As String
        Get
            Return ResourceManager.GetString("txtExportProjectDesc", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtExportSelectedSheets and txtExportSheet read different keys. Their singular and plural
    ''' wording is chosen by which property a caller reads, not by a count.
    ''' </summary>
    Public Shared ReadOnly Property txtExportSelectedSheets() As String
        Get
            Return ResourceManager.GetString("txtExportSelectedSheets", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExportSheet() As String
        Get
            Return ResourceManager.GetString("txtExportSheet", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExportSingleExcel() As String
        Get
            Return ResourceManager.GetString("txtExportSingleExcel", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtExportTemplate and txtExportTemplates are singular and plural entries. For example, a
    ''' caller listing 1 template reads this one and a caller listing 4 reads the plural one.
    ''' Nothing here picks between them.
    ''' </summary>
    Public Shared ReadOnly Property txtExportTemplate() As String
        Get
            Return ResourceManager.GetString("txtExportTemplate", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExportTemplates() As String
        Get
            Return ResourceManager.GetString("txtExportTemplates", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The digit in 2DPDF is part of the key. txtExportTo3DPDF below differs from it only in that
    ''' digit, so a mistyped digit silently reads the other entry.
    ''' </summary>
    Public Shared ReadOnly Property txtExportTo2DPDF() As String
        Get
            Return ResourceManager.GetString("txtExportTo2DPDF", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExportTo3DPDF() As String
        Get
            Return ResourceManager.GetString("txtExportTo3DPDF", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExportToArasDesc() As String
        Get
            Return ResourceManager.GetString("txtExportToArasDesc", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExportToeDrawing() As String
        Get
            Return ResourceManager.GetString("txtExportToeDrawing", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExportToExcelDesc() As String
        Get
            Return ResourceManager.GetString("txtExportToExcelDesc", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtExportToPDF is a third PDF-related key beside the 2D and 3D ones. All three are
    ''' independent entries.
    ''' </summary>
    Public Shared ReadOnly Property txtExportToPDF() As String
        Get
            Return ResourceManager.GetString("txtExportToPDF", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The stem is written XML here, while txtExportToXmlDesc below writes Xml. Each literal has to
    ''' be kept exactly as written to go on finding its own entry.
    ''' </summary>
    Public Shared ReadOnly Property txtExportToXML() As String
        Get
            Return ResourceManager.GetString("txtExportToXML", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' This is the description partner of txtExportToXML. The mixed-case stem is part of this key
    ''' and must be left as it is.
    ''' </summary>
    Public Shared ReadOnly Property txtExportToXmlDesc() As String
        Get
            Return ResourceManager.GetString("txtExportToXmlDesc", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExportValue() As String
        Get
            Return ResourceManager.GetString("txtExportValue", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The lower-case of inside the key is part of its spelling. A resource entry named with a
    ''' capital O is not what this literal names.
    ''' </summary>
    Public Shared ReadOnly Property txtExtentsofDrawing() As String
        Get
            Return ResourceManager.GetString("txtExtentsofDrawing", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtExtract heads a run of Extract... keys. Each longer key holds complete text of its own
    ''' rather than being composed from this word.
    ''' </summary>
    Public Shared ReadOnly Property txtExtract() As String
        Get
            Return ResourceManager.GetString("txtExtract", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExtractCharacteristic() As String
        Get
            Return ResourceManager.GetString("txtExtractCharacteristic", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExtractCustom() As String
        Get
            Return ResourceManager.GetString("txtExtractCustom", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExtractDimension() As String
        Get
            Return ResourceManager.GetString("txtExtractDimension", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExtractFromDrawing() As String
        Get
            Return ResourceManager.GetString("txtExtractFromDrawing", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExtractGeometricTolerance() As String
        Get
            Return ResourceManager.GetString("txtExtractGeometricTolerance", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExtractHoleCallout() As String
        Get
            Return ResourceManager.GetString("txtExtractHoleCallout", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A progress text returned as stored. Counts or item names shown with it are joined on by the
    ''' caller after the lookup.
    ''' </summary>
    Public Shared ReadOnly Property txtExtractingCharacteristics() As String
        Get
            Return ResourceManager.GetString("txtExtractingCharacteristics", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtExtraction, txtExtractionCriteria and txtExtractionSettings are three separate entries
    ''' with no text shared by code.
    ''' </summary>
    Public Shared ReadOnly Property txtExtraction() As String
        Get
            Return ResourceManager.GetString("txtExtraction", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExtractionCriteria() As String
        Get
            Return ResourceManager.GetString("txtExtractionCriteria", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExtractionSettings() As String
        Get
            Return ResourceManager.GetString("txtExtractionSettings", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExtractNote() As String
        Get
            Return ResourceManager.GetString("txtExtractNote", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExtractOther() As String
        Get
            Return ResourceManager.GetString("txtExtractOther", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' Each Extract... caption is read with the same culture argument, so all of them switch
    ''' language together on their next reads.
    ''' </summary>
    Public Shared ReadOnly Property txtExtractSelectedArea() As String
        Get
            Return ResourceManager.GetString("txtExtractSelectedArea", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExtractSurfaceFinishSymbol() As String
        Get
            Return ResourceManager.GetString("txtExtractSurfaceFinishSymbol", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExtractSymbol() As String
        Get
            Return ResourceManager.GetString("txtExtractSymbol", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtExtractWeldSymbol() As String
        Get
            Return ResourceManager.GetString("txtExtractWeldSymbol", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A failure message with no arguments. Which annotation was not found is not part of this
    ''' getter's result.
    ''' </summary>
    Public Shared ReadOnly Property txtFailedToFindAnnotation() As String
        Get
            Return ResourceManager.GetString("txtFailedToFindAnnotation", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFailedToObtainLic and txtFailedToObtainLicFromServer are distinct messages. A caller
    ''' chooses between them; this code holds no rule for the choice.
    ''' </summary>
    Public Shared ReadOnly Property txtFailedToObtainLic() As String
        Get
            Return ResourceManager.GetString("txtFailedToObtainLic", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFailedToObtainLicFromServer() As String
        Get
            Return ResourceManager.GetString("txtFailedToObtainLicFromServer", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFailure() As String
        Get
            Return ResourceManager.GetString("txtFailure", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFAINumber and txtFAIReportNumber are separate labels. The number values they describe are
    ''' not stored or formatted here.
    ''' </summary>
    Public Shared ReadOnly Property txtFAINumber() As String
        Get
            Return ResourceManager.GetString("txtFAINumber", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The key keeps the mixed case Fai while neighbouring keys write FAI. The literal has to stay
    ''' exactly as written to find this entry.
    ''' </summary>
    Public Shared ReadOnly Property txtFaiOptions() As String
        Get
            Return ResourceManager.GetString("txtFaiOptions", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFAIReportNumber() As String
        Get
            Return ResourceManager.GetString("txtFAIReportNumber", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFeature() As String
        Get
            Return ResourceManager.GetString("txtFeature", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFeet and txtFeetInches are separate unit captions. The getters return words only and
    ''' perform no unit conversion.
    ''' </summary>
    Public Shared ReadOnly Property txtFeet() As String
        Get
            Return ResourceManager.GetString("txtFeet", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFeetInches() As String
        Get
            Return ResourceManager.GetString("txtFeetInches", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A message entry with no limit value filled in. Any field name or maximum length has to be
    ''' added by the caller.
    ''' </summary>
    Public Shared ReadOnly Property txtFieldEntryTooLong() As String
        Get
            Return ResourceManager.GetString("txtFieldEntryTooLong", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFieldName() As String
        Get
            Return ResourceManager.GetString("txtFieldName", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFile starts a group of File... keys, such as FileName, FilePath and FileLocations. Each
    ''' is read independently.
    ''' </summary>
    Public Shared ReadOnly Property txtFile() As String
        Get
            Return ResourceManager.GetString("txtFile", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFileAttachment() As String
        Get
            Return ResourceManager.GetString("txtFileAttachment", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The key literal ends in Fmt like the property. What the entry contains is decided by the
    ''' resource data, not by this getter.
    ''' </summary>
    Public Shared ReadOnly Property txtFileExistsPromptFmt() As String
        Get
            Return ResourceManager.GetString("txtFileExistsPromptFmt", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFileLocations() As String
        Get
            Return ResourceManager.GetString("txtFileLocations", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFileName() As String
        Get
            Return ResourceManager.GetString("txtFileName", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFilePath and txtDwgPath are separate entries, so changing the wording of one path label
    ''' does not change the other.
    ''' </summary>
    Public Shared ReadOnly Property txtFilePath() As String
        Get
            Return ResourceManager.GetString("txtFilePath", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A message returned as stored text. Sizes or limits that explain it are not supplied by this
    ''' getter.
    ''' </summary>
    Public Shared ReadOnly Property txtFileTooLargeForNetInspect() As String
        Get
            Return ResourceManager.GetString("txtFileTooLargeForNetInspect", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFill and txtFillColor are separate captions, as are txtFont and txtFontColor further
    ''' down. No getter derives a Color caption from its base word.
    ''' </summary>
    Public Shared ReadOnly Property txtFill() As String
        Get
            Return ResourceManager.GetString("txtFill", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFillColor() As String
        Get
            Return ResourceManager.GetString("txtFillColor", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFilterBy, txtFilterPublishing and txtFilters share a stem and nothing else. Each keeps
    ''' its own wording per culture.
    ''' </summary>
    Public Shared ReadOnly Property txtFilterBy() As String
        Get
            Return ResourceManager.GetString("txtFilterBy", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFilterPublishing() As String
        Get
            Return ResourceManager.GetString("txtFilterPublishing", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFilters() As String
        Get
            Return ResourceManager.GetString("txtFilters", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFindCMMResults() As String
        Get
            Return ResourceManager.GetString("txtFindCMMResults", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A caption entry. No rotation step or angle is held in this class.
    ''' </summary>
    Public Shared ReadOnly Property txtFineRotation() As String
        Get
            Return ResourceManager.GetString("txtFineRotation", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFinished() As String
        Get
            Return ResourceManager.GetString("txtFinished", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFirst and the First... hint and caption keys below are independent. The hints are not
    ''' composed from this word.
    ''' </summary>
    Public Shared ReadOnly Property txtFirst() As String
        Get
            Return ResourceManager.GetString("txtFirst", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFirstBoxHint and txtFirstPageHint are two hint entries. A hint edit for one does not
    ''' apply to the other.
    ''' </summary>
    Public Shared ReadOnly Property txtFirstBoxHint() As String
        Get
            Return ResourceManager.GetString("txtFirstBoxHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFirstCharacteristic() As String
        Get
            Return ResourceManager.GetString("txtFirstCharacteristic", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFirstPageHint() As String
        Get
            Return ResourceManager.GetString("txtFirstPageHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFirstRequirement() As String
        Get
            Return ResourceManager.GetString("txtFirstRequirement", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFit and txtFitAll start the Fit... group. In this group most captions and hints live
    ''' under separate keys, and each key is looked up with the same culture.
    ''' </summary>
    Public Shared ReadOnly Property txtFit() As String
        Get
            Return ResourceManager.GetString("txtFit", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFitAll() As String
        Get
            Return ResourceManager.GetString("txtFitAll", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFitCellHeightToImage and txtFitCellWidthToImage differ only in Height or Width. Swapping
    ''' the two properties in calling code would swap the shown texts without any error.
    ''' </summary>
    Public Shared ReadOnly Property txtFitCellHeightToImage() As String
        Get
            Return ResourceManager.GetString("txtFitCellHeightToImage", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFitCellWidthToImage() As String
        Get
            Return ResourceManager.GetString("txtFitCellWidthToImage", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFitGrade() As String
        Get
            Return ResourceManager.GetString("txtFitGrade", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFitHeight() As String
        Get
            Return ResourceManager.GetString("txtFitHeight", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The key literal is spelled exactly as the property name. The resource entry must carry the
    ''' same spelling or the lookup finds nothing.
    ''' </summary>
    Public Shared ReadOnly Property txtFithHeightHint() As String
        Get
            Return ResourceManager.GetString("txtFithHeightHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFitHint() As String
        Get
            Return ResourceManager.GetString("txtFitHint", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFitImageToCell reverses the word order of the FitCell... keys. It is a separate entry,
    ''' not an alias of either.
    ''' </summary>
    Public Shared ReadOnly Property txtFitImageToCell() As String
        Get
            Return ResourceManager.GetString("txtFitImageToCell", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFitPage() As String
        Get
            Return ResourceManager.GetString("txtFitPage", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A distinct key from txtFitPageHint. Each of the fit hints is its own entry and is translated
    ''' on its own.
    ''' </summary>
    Public Shared ReadOnly Property txtFitPage100Hint() As String
        Get
            Return ResourceManager.GetString("txtFitPage100Hint", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The Compare hint is another entry in the FitPage... family. It is translated on its own like
    ''' txtFitPage100Hint.
    ''' </summary>
    Public Shared ReadOnly Property txtFitPageCompareHint() As String
        Get
            Return ResourceManager.GetString("txtFitPageCompareHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFitPageHeightHint() As String
        Get
            Return ResourceManager.GetString("txtFitPageHeightHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFitPageHint() As String
        Get
            Return ResourceManager.GetString("txtFitPageHint", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFitPageWidthHint() As String
        Get
            Return ResourceManager.GetString("txtFitPageWidthHint", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFitType and txtFitGrade are captions only. No fit value or grade list is held or checked
    ''' here.
    ''' </summary>
    Public Shared ReadOnly Property txtFitType() As String
        Get
            Return ResourceManager.GetString("txtFitType", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFitWidth() As String
        Get
            Return ResourceManager.GetString("txtFitWidth", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFitWidthHint() As String
        Get
            Return ResourceManager.GetString("txtFitWidthHint", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The number word is stored as text for each culture. Nothing in this getter converts it to or
    ''' from a numeric value, as with txtFour.
    ''' </summary>
    Public Shared ReadOnly Property txtFive() As String
        Get
            Return ResourceManager.GetString("txtFive", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFlagPentagon() As String
        Get
            Return ResourceManager.GetString("txtFlagPentagon", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFlagTriangle() As String
        Get
            Return ResourceManager.GetString("txtFlagTriangle", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFlatness() As String
        Get
            Return ResourceManager.GetString("txtFlatness", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The getter returns only the heading text. The list of files that failed has to be appended
    ''' by the caller.
    ''' </summary>
    Public Shared ReadOnly Property txtFollowingFilesDidNotUpload() As String
        Get
            Return ResourceManager.GetString("txtFollowingFilesDidNotUpload", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFont() As String
        Get
            Return ResourceManager.GetString("txtFont", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFontColor() As String
        Get
            Return ResourceManager.GetString("txtFontColor", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFontSize() As String
        Get
            Return ResourceManager.GetString("txtFontSize", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtForm() As String
        Get
            Return ResourceManager.GetString("txtForm", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFormat is a caption unrelated to the Fmt-suffixed txtFileExistsPromptFmt key. The similar
    ''' word does not link the two entries.
    ''' </summary>
    Public Shared ReadOnly Property txtFormat() As String
        Get
            Return ResourceManager.GetString("txtFormat", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtForReference() As String
        Get
            Return ResourceManager.GetString("txtForReference", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFour() As String
        Get
            Return ResourceManager.GetString("txtFour", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A caption only. No fraction formatting or parsing happens in this getter.
    ''' </summary>
    Public Shared ReadOnly Property txtFractional() As String
        Get
            Return ResourceManager.GetString("txtFractional", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtFramedCharacters and txtFrequentlyUsedCharacters are two separate group captions. The
    ''' characters themselves are not held here.
    ''' </summary>
    Public Shared ReadOnly Property txtFramedCharacters() As String
        Get
            Return ResourceManager.GetString("txtFramedCharacters", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFrequentlyUsedCharacters() As String
        Get
            Return ResourceManager.GetString("txtFrequentlyUsedCharacters", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtFullFAI() As String
        Get
            Return ResourceManager.GetString("txtFullFAI", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A caption entry for a location label. No coordinates or paths are built by this getter.
    ''' </summary>
    Public Shared ReadOnly Property txtFullLocation() As String
        Get
            Return ResourceManager.GetString("txtFullLocation", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGatheredDrawingInfo() As String
        Get
            Return ResourceManager.GetString("txtGatheredDrawingInfo", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtGDTFontMode, txtGDTFontSupport and the longer key below are three entries sharing the GDT
    ''' prefix. Each is read on its own.
    ''' </summary>
    Public Shared ReadOnly Property txtGDTFontMode() As String
        Get
            Return ResourceManager.GetString("txtGDTFontMode", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGDTFontSupport() As String
        Get
            Return ResourceManager.GetString("txtGDTFontSupport", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGDTFontSupportForBasicAndReferenceAnnot() As String
        Get
            ' This is one of the longest key literals here. It must be copied whole into the
            ' resource data, since a shortened key names a different entry.
            Return ResourceManager.GetString("txtGDTFontSupportForBasicAndReferenceAnnot", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtGDTs and txtGTOL are separate captions with different spellings of their stems, so one is
    ''' not a plural form of the other.
    ''' </summary>
    Public Shared ReadOnly Property txtGDTs() As String
        Get
            Return ResourceManager.GetString("txtGDTs", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGeneral() As String
        Get
            Return ResourceManager.GetString("txtGeneral", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGeneralSettings() As String
        Get
            Return ResourceManager.GetString("txtGeneralSettings", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A caption entry. The balloon behaviour it labels is controlled by other code, not by this
    ''' getter.
    ''' </summary>
    Public Shared ReadOnly Property txtGenerateBalloonsInstead() As String
        Get
            Return ResourceManager.GetString("txtGenerateBalloonsInstead", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGeneratePDF() As String
        Get
            Return ResourceManager.GetString("txtGeneratePDF", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGeometricTolerance() As String
        Get
            Return ResourceManager.GetString("txtGeometricTolerance", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGetSupport() As String
        Get
            Return ResourceManager.GetString("txtGetSupport", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGettingStarted() As String
        Get
            Return ResourceManager.GetString("txtGettingStarted", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtGoOnline, txtGoOnlineInfo and txtGoOnlineSummary are three separate texts. Longer info
    ''' and summary wording need not repeat the caption.
    ''' </summary>
    Public Shared ReadOnly Property txtGoOnline() As String
        Get
            Return ResourceManager.GetString("txtGoOnline", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGoOnlineInfo() As String
        Get
            Return ResourceManager.GetString("txtGoOnlineInfo", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGoOnlineSummary() As String
        Get
            Return ResourceManager.GetString("txtGoOnlineSummary", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtGoTo, txtGoToFirstPage and txtGoToPrevPage are independent keys. No page number is
    ''' inserted into any of them.
    ''' </summary>
    Public Shared ReadOnly Property txtGoTo() As String
        Get
            Return ResourceManager.GetString("txtGoTo", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGoToFirstPage() As String
        Get
            Return ResourceManager.GetString("txtGoToFirstPage", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGoToPrevPage() As String
        Get
            Return ResourceManager.GetString("txtGoToPrevPage", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A unit caption returned as stored text. Angle values in this unit are not converted here.
    ''' </summary>
    Public Shared ReadOnly Property txtGradians() As String
        Get
            Return ResourceManager.GetString("txtGradians", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGray() As String
        Get
            Return ResourceManager.GetString("txtGray", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtGreenValidation and txtHexValidation are two separate message entries. No value is
    ''' validated by either getter.
    ''' </summary>
    Public Shared ReadOnly Property txtGreenValidation() As String
        Get
            Return ResourceManager.GetString("txtGreenValidation", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGrid() As String
        Get
            Return ResourceManager.GetString("txtGrid", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtGridandLabels (lower-case and) and txtGridLabels are distinct keys. Reading the wrong one
    ''' gives a different caption with no error.
    ''' </summary>
    Public Shared ReadOnly Property txtGridandLabels() As String
        Get
            Return ResourceManager.GetString("txtGridandLabels", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtGridColumnZoom and txtGridRowZoom differ only in Column or Row. Each caption is kept
    ''' under its own key.
    ''' </summary>
    Public Shared ReadOnly Property txtGridColumnZoom() As String
        Get
            Return ResourceManager.GetString("txtGridColumnZoom", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGridLabels() As String
        Get
            Return ResourceManager.GetString("txtGridLabels", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGridLines() As String
        Get
            Return ResourceManager.GetString("txtGridLines", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGridLocation() As String
        Get
            Return ResourceManager.GetString("txtGridLocation", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGridMargins() As String
        Get
            Return ResourceManager.GetString("txtGridMargins", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGridOnly() As String
        Get
            Return ResourceManager.GetString("txtGridOnly", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGridProperties() As String
        Get
            Return ResourceManager.GetString("txtGridProperties", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGridRowZoom() As String
        Get
            Return ResourceManager.GetString("txtGridRowZoom", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' Tooltip for grid visibility. It is separate from the enable and disable captions and hints
    ''' above, so it needs its own translation.
    ''' </summary>
    Public Shared ReadOnly Property txtGridVisibilityTTip() As String
        Get
            Return ResourceManager.GetString("txtGridVisibilityTTip", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtGroup, txtGrouping and txtGroupLevels are three entries. None is formed from another by
    ''' adding a suffix.
    ''' </summary>
    Public Shared ReadOnly Property txtGroup() As String
        Get
            Return ResourceManager.GetString("txtGroup", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGrouping() As String
        Get
            Return ResourceManager.GetString("txtGrouping", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGroupLevels() As String
        Get
            Return ResourceManager.GetString("txtGroupLevels", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' A caption entry. Whether characteristics share a balloon is decided elsewhere; this getter
    ''' returns text only.
    ''' </summary>
    Public Shared ReadOnly Property txtGroupWithSharedBalloon() As String
        Get
            Return ResourceManager.GetString("txtGroupWithSharedBalloon", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtGTOL and txtGtolXOffsetTTip write the stem in different cases. Each literal has to be
    ''' kept exactly as written to find its own entry.
    ''' </summary>
    Public Shared ReadOnly Property txtGTOL() As String
        Get
            Return ResourceManager.GetString("txtGTOL", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGTOLBalloonPosition() As String
        Get
            Return ResourceManager.GetString("txtGTOLBalloonPosition", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' The X and Y Gtol tooltips mirror the Dim ones above. They are separate keys, so translating
    ''' the Dim pair does not fill in these two.
    ''' </summary>
    Public Shared ReadOnly Property txtGtolXOffsetTTip() As String
        Get
            Return ResourceManager.GetString("txtGtolXOffsetTTip", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtGtolYOffsetTTip() As String
        Get
            Return ResourceManager.GetString("txtGtolYOffsetTTip", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' Like every property here, this returns the entry stored for the key in the current culture.
    ''' It does not create or format anything.
    ''' </summary>
    Public Shared ReadOnly Property txtGUID() As String
        Get
            Return ResourceManager.GetString("txtGUID", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtHeight is a bare caption separate from txtFitHeight and txtFitPageHeightHint. Its wording
    ''' does not carry over to them.
    ''' </summary>
    Public Shared ReadOnly Property txtHeight() As String
        Get
            Return ResourceManager.GetString("txtHeight", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtHelp and txtGetSupport are separate captions. A menu showing both reads two independent
    ''' entries.
    ''' </summary>
    Public Shared ReadOnly Property txtHelp() As String
        Get
            Return ResourceManager.GetString("txtHelp", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHexagon() As String
        Get
            Return ResourceManager.GetString("txtHexagon", resourceCulture)
        End Get
    End Property

    Public Shared ReadOnly Property txtHexValidation() As String
        Get
            Return ResourceManager.GetString("txtHexValidation", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' txtHideColumn and txtHidePropManagerTTip share only the Hide prefix. The tooltip is a
    ''' separate entry from any caption.
    ''' </summary>
    Public Shared ReadOnly Property txtHideColumn() As String
        Get
            Return ResourceManager.GetString("txtHideColumn", resourceCulture)
        End Get
    End Property

    ''' <summary>
    ''' Counterpart of txtExpandPropManagerTTip. Expand and hide tooltips are two keys rather than
    ''' one text with a toggled word.
    ''' </summary>
    Public Shared ReadOnly Property txtHidePropManagerTTip() As String
        Get
            Return ResourceManager.GetString("txtHidePropManagerTTip", resourceCulture)
        End Get
    End Property

End Class
