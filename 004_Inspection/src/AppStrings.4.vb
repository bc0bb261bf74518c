Partial Public Class AppStrings

#Region "Strings"

  ''' <summary>
  ''' All properties follow the same pattern. The string literal is the lookup key, not the property
  ''' name, and it must match the resource entry character for character. Renaming the property
  ''' alone is harmless. Editing only the literal makes GetString find no entry in the culture or
  ''' its fallbacks and return Nothing. Callers that then call a String method on the result fail
  ''' with a NullReferenceException, and controls assigned the result show no text.
  ''' </summary>
  Public Shared ReadOnly Property txtNoteBackgroundColor() As String
    Get
      ' Text read once and copied into a control (a label caption or tooltip set at form load)
      ' keeps the language of that read. Changing the UI culture later affects only subsequent
      ' reads of these properties, so open forms must re-read them to switch language.
      Return ResourceManager.GetString("txtNoteBackgroundColor", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The note balloon position and the proxy entity balloon position are looked up under two
  ''' different keys. The two captions can therefore read differently in each culture, even though
  ''' both getters have the same shape.
  ''' </summary>
  Public Shared ReadOnly Property txtNoteBalloonPosition() As String
    Get
      ' GetString matches the key according to the manager's IgnoreCase setting, which defaults to
      ' False. With that default, a literal written as "txtNoteBalloonposition", with a lower-case
      ' p, would not match this entry and would return Nothing.
      Return ResourceManager.GetString("txtNoteBalloonPosition", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' txtNoteColor and txtNoteBackgroundColor are two separate keys. A culture that supplies only
  ''' one of them shows that caption translated and takes the other from whichever fallback culture
  ''' holds it.
  ''' </summary>
  Public Shared ReadOnly Property txtNoteColor() As String
    Get
      ' Nothing is cached in this class. Every get performs a new lookup, so two reads taken
      ' before and after a culture change can return different strings for the same property.
      Return ResourceManager.GetString("txtNoteColor", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Tooltip text is stored under its own "TTip" key, separate from the label key for the same
  ''' field, so the two can be translated to different lengths. A culture missing only the tooltip
  ''' entry falls back on its own, independently of the label.
  ''' </summary>
  Public Shared ReadOnly Property txtNoteCriteriaTTip() As String
    Get
      ' Every getter in this list passes the same shared resourceCulture as the second argument,
      ' so changing that one field switches all of them together for later reads. If the field is
      ' Nothing, GetString uses the calling thread's CurrentUICulture instead.
      Return ResourceManager.GetString("txtNoteCriteriaTTip", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This key has a capital T in "NoTemplate", and it is separate from the Note keys that sort
  ''' beside it. Its exact casing must be kept in every resource file for the lookup to succeed.
  ''' </summary>
  Public Shared ReadOnly Property txtNoTemplateSelected() As String
    Get
      ' This is message text only. The getter does not check whether a template has been selected,
      ' so the condition the message describes is decided by the code that shows it.
      Return ResourceManager.GetString("txtNoTemplateSelected", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtNotes() As String
    Get
      Return ResourceManager.GetString("txtNotes", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is caption text only. Reading it does not choose or change where note text comes from.
  ''' </summary>
  Public Shared ReadOnly Property txtNotesTextSource() As String
    Get
      Return ResourceManager.GetString("txtNotesTextSource", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This returns words, not a size. Nothing here parses a font size or applies one, so the length
  ''' of a translation has no effect on any size setting.
  ''' </summary>
  Public Shared ReadOnly Property txtNoteTextSize() As String
    Get
      Return ResourceManager.GetString("txtNoteTextSize", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' X and Y offset tooltips are separate entries rather than one text with an axis inserted. A
  ''' translation of one is not reused for the other.
  ''' </summary>
  Public Shared ReadOnly Property txtNoteXOffsetTTip() As String
    Get
      ' Example of the independence: a culture that translates txtNoteXOffsetTTip but not
      ' txtNoteYOffsetTTip shows the X tooltip in its own language and the Y tooltip in the
      ' fallback culture's language.
      Return ResourceManager.GetString("txtNoteXOffsetTTip", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The proxy-entity offset tooltips further down follow the same split into X and Y keys. They
  ''' are also separate from these note tooltips, so editing one family leaves the other unchanged.
  ''' </summary>
  Public Shared ReadOnly Property txtNoteYOffsetTTip() As String
    Get
      Return ResourceManager.GetString("txtNoteYOffsetTTip", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' txtNumber and txtNumbers are resolved one at a time. A culture that has only the plural entry
  ''' still gets this singular caption from its fallback chain.
  ''' </summary>
  Public Shared ReadOnly Property txtNumber() As String
    Get
      ' Fallback example: with resourceCulture set to fr-CA, where only a neutral fr resource
      ' defines this key, GetString checks fr-CA, then fr, then the invariant resources, and
      ' returns the fr text.
      Return ResourceManager.GetString("txtNumber", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The plural is a separate key, not derived from txtNumber. Each culture supplies its own plural
  ''' form, and nothing here adds or removes a suffix.
  ''' </summary>
  Public Shared ReadOnly Property txtNumbers() As String
    Get
      Return ResourceManager.GetString("txtNumbers", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' When this result is joined to a count with &amp;, a missing entry contributes an empty string,
  ''' because VB treats Nothing as empty in concatenation. For example, 3 &amp; " " &amp; Nothing
  ''' gives "3 " and throws no exception.
  ''' </summary>
  Public Shared ReadOnly Property txtOccurrences() As String
    Get
      Return ResourceManager.GetString("txtOccurrences", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is caption text only. Reading it does not load, locate or create any dictionary.
  ''' </summary>
  Public Shared ReadOnly Property txtOCRCustomDictionary() As String
    Get
      Return ResourceManager.GetString("txtOCRCustomDictionary", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The font caption here and the font tooltip at txtOCRFontTTip are two entries. Neither one
  ''' holds a font name that code could apply.
  ''' </summary>
  Public Shared ReadOnly Property txtOCRDictionaryFont() As String
    Get
      Return ResourceManager.GetString("txtOCRDictionaryFont", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The editor caption is independent of the other OCR-prefixed keys around it. Each one resolves
  ''' and falls back on its own.
  ''' </summary>
  Public Shared ReadOnly Property txtOCREditor() As String
    Get
      Return ResourceManager.GetString("txtOCREditor", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Because this tooltip has its own key, it can be longer than the caption at
  ''' txtOCRDictionaryFont without affecting how that caption is laid out.
  ''' </summary>
  Public Shared ReadOnly Property txtOCRFontTTip() As String
    Get
      Return ResourceManager.GetString("txtOCRFontTTip", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' GetString returns the stored value without reformatting. Any line breaks or spacing in this
  ''' note come straight from the resource entry of the culture that supplied it.
  ''' </summary>
  Public Shared ReadOnly Property txtOCRResultsNote() As String
    Get
      Return ResourceManager.GetString("txtOCRResultsNote", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This short connective word is fetched on its own. If a caller places it between two numbers,
  ''' the caller fixes the word order, and a translation of this entry alone cannot change that
  ''' order.
  ''' </summary>
  Public Shared ReadOnly Property txtOf() As String
    Get
      Return ResourceManager.GetString("txtOf", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' txtOn, txtOff and txtOnOff are three independent entries. The combined text is not built from
  ''' the other two, so changing one translation does not change the others.
  ''' </summary>
  Public Shared ReadOnly Property txtOff() As String
    Get
      ' Toggle captions are plain text, and nothing here maps them to a Boolean. Recovering a
      ' state by comparing displayed text with txtOff would give different answers under different
      ' cultures.
      Return ResourceManager.GetString("txtOff", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This plural heading is independent of the per-axis offset tooltips. Changing it leaves those
  ''' tooltip keys and their translations untouched.
  ''' </summary>
  Public Shared ReadOnly Property txtOffsets() As String
    Get
      Return ResourceManager.GetString("txtOffsets", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Each access repeats the resource lookup. Code that needs the same text many times in a loop or
  ''' paint handler can hold it in a local, and that local keeps the culture in effect at the moment
  ''' it was read.
  ''' </summary>
  Public Shared ReadOnly Property txtOK() As String
    Get
      ' A culture whose resources lack txtOK still gets a caption from its fallback chain. A
      ' partially translated culture therefore shows mixed languages rather than blank buttons.
      Return ResourceManager.GetString("txtOK", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtOn() As String
    Get
      ' The On caption is looked up under its own key. It is neither derived from txtOnOff nor
      ' used to build it.
      Return ResourceManager.GetString("txtOn", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is prompt text only. The getter does not check whether anything entered is a serial
  ''' number or an email address.
  ''' </summary>
  Public Shared ReadOnly Property txtOnDemandSerialNumberOrEmail() As String
    Get
      Return ResourceManager.GetString("txtOnDemandSerialNumberOrEmail", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is the word for one, stored as text. It is not a numeric value, and the getter does no
  ''' number formatting.
  ''' </summary>
  Public Shared ReadOnly Property txtOne() As String
    Get
      Return ResourceManager.GetString("txtOne", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Reading this caption yields only display text. This class holds no address or link for the
  ''' item the caption labels.
  ''' </summary>
  Public Shared ReadOnly Property txtOnlineResources() As String
    Get
      Return ResourceManager.GetString("txtOnlineResources", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This caption is separate from txtOnlineResources. Each resolves its own key, and neither is
  ''' built from a shared Online root.
  ''' </summary>
  Public Shared ReadOnly Property txtOnlineVideos() As String
    Get
      Return ResourceManager.GetString("txtOnlineVideos", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a caption for a mouse-click option. Reading it neither reacts to nor raises any mouse
  ''' event.
  ''' </summary>
  Public Shared ReadOnly Property txtOnMouseClick() As String
    Get
      Return ResourceManager.GetString("txtOnMouseClick", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Because the combined caption has its own entry, its separator and word order can differ from a
  ''' plain join of txtOn and txtOff in any culture.
  ''' </summary>
  Public Shared ReadOnly Property txtOnOff() As String
    Get
      Return ResourceManager.GetString("txtOnOff", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a label only. No opacity value or range is stored or checked in this getter.
  ''' </summary>
  Public Shared ReadOnly Property txtOpacity() As String
    Get
      Return ResourceManager.GetString("txtOpacity", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The permitted opacity range is not defined in this class. If the message states limits, they
  ''' must match the check made by the caller, and a change to either side must be carried into
  ''' every translation.
  ''' </summary>
  Public Shared ReadOnly Property txtOpacityValidation() As String
    Get
      Return ResourceManager.GetString("txtOpacityValidation", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Opening a drawing and opening one for comparison use two keys. The comparison caption is not
  ''' made by appending words to this one.
  ''' </summary>
  Public Shared ReadOnly Property txtOpenDrawing() As String
    Get
      Return ResourceManager.GetString("txtOpenDrawing", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Because this key is independent, a culture may translate it and still take txtOpenDrawing from
  ''' a fallback, or the reverse.
  ''' </summary>
  Public Shared ReadOnly Property txtOpenDrawingForComparison() As String
    Get
      Return ResourceManager.GetString("txtOpenDrawingForComparison", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The title and its longer description at txtOpenProjectDesc are paired only by naming. Each is
  ''' fetched independently, so the description can fall back while the title is translated.
  ''' </summary>
  Public Shared ReadOnly Property txtOpenProject() As String
    Get
      Return ResourceManager.GetString("txtOpenProject", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtOpenProjectDesc() As String
    Get
      Return ResourceManager.GetString("txtOpenProjectDesc", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Singular and plural again sit under separate keys, and no suffix is added to make
  ''' txtOperations from this entry.
  ''' </summary>
  Public Shared ReadOnly Property txtOperation() As String
    Get
      Return ResourceManager.GetString("txtOperation", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtOperations() As String
    Get
      Return ResourceManager.GetString("txtOperations", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This full-length caption is stored apart from the OCR-prefixed entries above. No text here is
  ''' derived from another entry.
  ''' </summary>
  Public Shared ReadOnly Property txtOpticalCharacterRecognition() As String
    Get
      Return ResourceManager.GetString("txtOpticalCharacterRecognition", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This options caption and txtOptionsImportExport resolve separately. A change to one wording
  ''' does not appear in the other.
  ''' </summary>
  Public Shared ReadOnly Property txtOptions() As String
    Get
      Return ResourceManager.GetString("txtOptions", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtOptionsImportExport() As String
    Get
      Return ResourceManager.GetString("txtOptionsImportExport", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This labels an input field. The organization name a user enters is not stored or checked here.
  ''' </summary>
  Public Shared ReadOnly Property txtOrganizationName() As String
    Get
      Return ResourceManager.GetString("txtOrganizationName", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The orientation caption and its tooltip at txtOrientationTTip are two entries. A short caption
  ''' does not limit the tooltip's length.
  ''' </summary>
  Public Shared ReadOnly Property txtOrientation() As String
    Get
      Return ResourceManager.GetString("txtOrientation", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtOrientationTTip() As String
    Get
      Return ResourceManager.GetString("txtOrientationTTip", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtOriginalDrawing() As String
    Get
      Return ResourceManager.GetString("txtOriginalDrawing", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtOriginalNoteTTip() As String
    Get
      Return ResourceManager.GetString("txtOriginalNoteTTip", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtOther() As String
    Get
      Return ResourceManager.GetString("txtOther", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' These texts name choices on a form. No roughness value is stored in or read from this class.
  ''' </summary>
  Public Shared ReadOnly Property txtOtherRoughValues() As String
    Get
      Return ResourceManager.GetString("txtOtherRoughValues", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This caption is independent of txtOther above, despite the shared prefix. Each key must be
  ''' spelled exactly in its own resource entries.
  ''' </summary>
  Public Shared ReadOnly Property txtOtherSide() As String
    Get
      Return ResourceManager.GetString("txtOtherSide", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a label only. Reading it does not override or restore any value.
  ''' </summary>
  Public Shared ReadOnly Property txtOverriddenValue() As String
    Get
      Return ResourceManager.GetString("txtOverriddenValue", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is confirmation wording only. The decision to overwrite is made by the code that shows
  ''' the text and reads the user's answer, not by this getter.
  ''' </summary>
  Public Shared ReadOnly Property txtOverwriteFAI() As String
    Get
      Return ResourceManager.GetString("txtOverwriteFAI", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is an owner label. No owner identity is stored here.
  ''' </summary>
  Public Shared ReadOnly Property txtOwner() As String
    Get
      Return ResourceManager.GetString("txtOwner", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The plural page caption and the page size caption at txtPageSize are separate keys with no
  ''' shared stem.
  ''' </summary>
  Public Shared ReadOnly Property txtPages() As String
    Get
      Return ResourceManager.GetString("txtPages", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a caption only. No list of paper sizes or dimensions is held in this class.
  ''' </summary>
  Public Shared ReadOnly Property txtPageSize() As String
    Get
      Return ResourceManager.GetString("txtPageSize", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The pan caption is short, and the hint at txtPanHint carries the longer explanation. Because
  ''' each has its own entry, the caption's width and the hint's length are set independently per
  ''' culture.
  ''' </summary>
  Public Shared ReadOnly Property txtPan() As String
    Get
      Return ResourceManager.GetString("txtPan", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPanHint() As String
    Get
      Return ResourceManager.GetString("txtPanHint", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Each geometric characteristic name, such as this one, txtPerpendicularity and the profile
  ''' entries, is an individual entry. None is assembled from shared words.
  ''' </summary>
  Public Shared ReadOnly Property txtParallelism() As String
    Get
      Return ResourceManager.GetString("txtParallelism", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The part-related captions from here through txtPartSerialNumber each resolve their own key. A
  ''' culture may translate any subset and fall back for the rest.
  ''' </summary>
  Public Shared ReadOnly Property txtPartDetails() As String
    Get
      Return ResourceManager.GetString("txtPartDetails", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This caption and txtReasonForPartialFAI are looked up independently. The reason prompt does
  ''' not reuse this wording.
  ''' </summary>
  Public Shared ReadOnly Property txtPartialFAI() As String
    Get
      Return ResourceManager.GetString("txtPartialFAI", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPartName() As String
    Get
      Return ResourceManager.GetString("txtPartName", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The part number label is separate from txtPartNumberDashRev. Changing its wording does not
  ''' change the combined caption.
  ''' </summary>
  Public Shared ReadOnly Property txtPartNumber() As String
    Get
      Return ResourceManager.GetString("txtPartNumber", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This combined caption has its own key. It is not assembled from txtPartNumber and txtRevision,
  ''' so the separator between the two parts, and their order, come from each translation.
  ''' </summary>
  Public Shared ReadOnly Property txtPartNumberDashRev() As String
    Get
      Return ResourceManager.GetString("txtPartNumberDashRev", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPartRevision() As String
    Get
      ' txtPartRevision and txtRevision are separate keys looked up independently. Changing one
      ' entry does not change the other.
      Return ResourceManager.GetString("txtPartRevision", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a serial number label. No serial value is formatted or validated by reading it.
  ''' </summary>
  Public Shared ReadOnly Property txtPartSerialNumber() As String
    Get
      Return ResourceManager.GetString("txtPartSerialNumber", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Pass and reject wording is display text that changes with culture. A stored result compared
  ''' against this string would stop matching once the UI language changes.
  ''' </summary>
  Public Shared ReadOnly Property txtPass() As String
    Get
      Return ResourceManager.GetString("txtPass", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The field label, the invalid-password message and the prompt at txtPasswordPrompt are three
  ''' keys. No password value passes through this class.
  ''' </summary>
  Public Shared ReadOnly Property txtPassword() As String
    Get
      Return ResourceManager.GetString("txtPassword", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This message is fetched when it is shown. The getter does not decide whether a password is
  ''' invalid.
  ''' </summary>
  Public Shared ReadOnly Property txtPasswordInvalid() As String
    Get
      Return ResourceManager.GetString("txtPasswordInvalid", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPasswordPrompt() As String
    Get
      Return ResourceManager.GetString("txtPasswordPrompt", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a label for a percentage field. Nothing here parses or limits the percentage itself.
  ''' </summary>
  Public Shared ReadOnly Property txtPassZonePercentage() As String
    Get
      Return ResourceManager.GetString("txtPassZonePercentage", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The paste entries from here to txtPasteWithoutConverting each resolve their own key. Renaming
  ''' one menu item means editing that item's literal and every resource entry for it, with no
  ''' shared root to update.
  ''' </summary>
  Public Shared ReadOnly Property txtPaste() As String
    Get
      Return ResourceManager.GetString("txtPaste", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPasteBalloon() As String
    Get
      Return ResourceManager.GetString("txtPasteBalloon", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPasteBalloonAndChar() As String
    Get
      Return ResourceManager.GetString("txtPasteBalloonAndChar", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This caption and the tooltip at txtPasteP22TTip are separate entries. A tooltip that is
  ''' missing in one culture falls back without affecting the caption.
  ''' </summary>
  Public Shared ReadOnly Property txtPasteP22() As String
    Get
      Return ResourceManager.GetString("txtPasteP22", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPasteP22TTip() As String
    Get
      Return ResourceManager.GetString("txtPasteP22TTip", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPasteTTip() As String
    Get
      Return ResourceManager.GetString("txtPasteTTip", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a caption only. No conversion is performed or skipped by this getter.
  ''' </summary>
  Public Shared ReadOnly Property txtPasteWithoutConverting() As String
    Get
      Return ResourceManager.GetString("txtPasteWithoutConverting", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a path label. No file system path is read, built or checked here.
  ''' </summary>
  Public Shared ReadOnly Property txtPath() As String
    Get
      Return ResourceManager.GetString("txtPath", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The bare format caption is separate from the combined captions that follow. Those are whole
  ''' entries, not joins of this one with other format names.
  ''' </summary>
  Public Shared ReadOnly Property txtPDF() As String
    Get
      Return ResourceManager.GetString("txtPDF", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This caption and txtPDFandXML are complete texts per culture. Word order and the joining word
  ''' come from each translation, not from code.
  ''' </summary>
  Public Shared ReadOnly Property txtPDFandExcel() As String
    Get
      Return ResourceManager.GetString("txtPDFandExcel", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This hint is independent of the txtPDFandExcel caption, so it can explain the export at any
  ''' length without changing the caption's width.
  ''' </summary>
  Public Shared ReadOnly Property txtPDFandExcelExportHint() As String
    Get
      Return ResourceManager.GetString("txtPDFandExcelExportHint", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPDFandXML() As String
    Get
      Return ResourceManager.GetString("txtPDFandXML", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The value comes from the resource for the current culture like every other entry here.
  ''' Anything built from it therefore follows the same culture fallback, and if the entry is
  ''' missing it is Nothing rather than an empty string.
  ''' </summary>
  Public Shared ReadOnly Property txtPDFFileDefaultSuffix() As String
    Get
      Return ResourceManager.GetString("txtPDFFileDefaultSuffix", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This export caption resolves separately from txtPDFFileDefaultSuffix and txtPDFFilter. Each of
  ''' the three falls back on its own.
  ''' </summary>
  Public Shared ReadOnly Property txtPDFFileExport() As String
    Get
      Return ResourceManager.GetString("txtPDFFileExport", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The returned text is used exactly as stored in the resource. If it is assigned to a FileDialog
  ''' Filter, every translation must keep the description and pattern pairs separated by the pipe
  ''' character, or the assignment throws an ArgumentException when the dialog is set up.
  ''' </summary>
  Public Shared ReadOnly Property txtPDFFilter() As String
    Get
      ' Shape example: "PDF files (*.pdf)|*.pdf" is one description and one pattern. A translation
      ' that drops the pipe leaves an odd number of parts, which the Filter setter rejects.
      Return ResourceManager.GetString("txtPDFFilter", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a label only. Resolution values are not parsed here, so a translation may use any
  ''' wording.
  ''' </summary>
  Public Shared ReadOnly Property txtPDFResolution() As String
    Get
      Return ResourceManager.GetString("txtPDFResolution", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Shape names such as this one and txtRoundedRectangle are plain captions. Reading them does not
  ''' create or select a shape.
  ''' </summary>
  Public Shared ReadOnly Property txtPentagon() As String
    Get
      Return ResourceManager.GetString("txtPentagon", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPerformance() As String
    Get
      Return ResourceManager.GetString("txtPerformance", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPerpendicularity() As String
    Get
      Return ResourceManager.GetString("txtPerpendicularity", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPlacement() As String
    Get
      Return ResourceManager.GetString("txtPlacement", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The plus/minus tooltip is separate from the four plus-tolerance keys that follow. Editing
  ''' those keys leaves this tooltip unchanged.
  ''' </summary>
  Public Shared ReadOnly Property txtPlusMinusTTip() As String
    Get
      Return ResourceManager.GetString("txtPlusMinusTTip", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPlusTol() As String
    Get
      Return ResourceManager.GetString("txtPlusTol", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This tooltip describes a default but holds no default tolerance value, so no number comes from
  ''' this getter.
  ''' </summary>
  Public Shared ReadOnly Property txtPlusTolDefaultTTip() As String
    Get
      Return ResourceManager.GetString("txtPlusTolDefaultTTip", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPlusTolerance() As String
    Get
      Return ResourceManager.GetString("txtPlusTolerance", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Long, default-tooltip and short forms of the plus tolerance text are four separate keys.
  ''' Layouts that need the short form for narrow columns must keep using this key, since nothing
  ''' here truncates the longer text.
  ''' </summary>
  Public Shared ReadOnly Property txtPlusTolShort() As String
    Get
      Return ResourceManager.GetString("txtPlusTolShort", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPoint() As String
    Get
      Return ResourceManager.GetString("txtPoint", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This purchase-order label and the other number labels are independent keys. None of them
  ''' formats or checks a number.
  ''' </summary>
  Public Shared ReadOnly Property txtPONumber() As String
    Get
      Return ResourceManager.GetString("txtPONumber", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The port caption and txtPortNumber are two entries. Neither stores or validates a port value.
  ''' </summary>
  Public Shared ReadOnly Property txtPort() As String
    Get
      Return ResourceManager.GetString("txtPort", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPortNumber() As String
    Get
      Return ResourceManager.GetString("txtPortNumber", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPosition() As String
    Get
      Return ResourceManager.GetString("txtPosition", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a label only. No rounding or digit count is applied when it is read.
  ''' </summary>
  Public Shared ReadOnly Property txtPrecision() As String
    Get
      Return ResourceManager.GetString("txtPrecision", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a caption for a prefix field. The prefix text a user enters is not held here.
  ''' </summary>
  Public Shared ReadOnly Property txtPrefix() As String
    Get
      Return ResourceManager.GetString("txtPrefix", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The previous-item captions and hints, this one, txtPrevious, txtPreviousBoxHint and
  ''' txtPrevPageHint, are four distinct keys that can be worded differently per culture.
  ''' </summary>
  Public Shared ReadOnly Property txtPrevCharacteristic() As String
    Get
      Return ResourceManager.GetString("txtPrevCharacteristic", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPreviewAndPrintDrawing() As String
    Get
      Return ResourceManager.GetString("txtPreviewAndPrintDrawing", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPrevious() As String
    Get
      Return ResourceManager.GetString("txtPrevious", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPreviousBoxHint() As String
    Get
      Return ResourceManager.GetString("txtPreviousBoxHint", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPrevPageHint() As String
    Get
      Return ResourceManager.GetString("txtPrevPageHint", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The print captions from here to txtPrintPreviewDesc resolve independently. A description may
  ''' fall back while its title is translated.
  ''' </summary>
  Public Shared ReadOnly Property txtPrint() As String
    Get
      Return ResourceManager.GetString("txtPrint", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPrintComparison() As String
    Get
      Return ResourceManager.GetString("txtPrintComparison", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPrintPreview() As String
    Get
      Return ResourceManager.GetString("txtPrintPreview", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPrintPreviewDesc() As String
    Get
      Return ResourceManager.GetString("txtPrintPreviewDesc", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' A missing key makes GetString return Nothing. If no usable resources can be found at all,
  ''' including the neutral ones, it throws MissingManifestResourceException instead, so an error
  ''' path that shows this text can itself fail in that case.
  ''' </summary>
  Public Shared ReadOnly Property txtProblemLoadingFile() As String
    Get
      Return ResourceManager.GetString("txtProblemLoadingFile", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' txtProcess and txtProcessProcess are distinct keys. Neither is built from the other, and each
  ''' can carry different wording.
  ''' </summary>
  Public Shared ReadOnly Property txtProcess() As String
    Get
      Return ResourceManager.GetString("txtProcess", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The key literal is looked up exactly as written here. Any entry added for a new culture must
  ''' use this same spelling, or that culture falls back to the neutral text.
  ''' </summary>
  Public Shared ReadOnly Property txtProcessAllTemplateWorsheetsExporting() As String
    Get
      Return ResourceManager.GetString("txtProcessAllTemplateWorsheetsExporting", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtProcessProcess() As String
    Get
      Return ResourceManager.GetString("txtProcessProcess", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtProductionMethod() As String
    Get
      Return ResourceManager.GetString("txtProductionMethod", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' A separate key from txtProductionMethod. The two are looked up and translated independently,
  ''' and nothing in this class relates one value to the other.
  ''' </summary>
  Public Shared ReadOnly Property txtProductionMethod2() As String
    Get
      Return ResourceManager.GetString("txtProductionMethod2", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a label for a name field. No product name value is stored in this class.
  ''' </summary>
  Public Shared ReadOnly Property txtProductName() As String
    Get
      Return ResourceManager.GetString("txtProductName", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtProfile() As String
    Get
      Return ResourceManager.GetString("txtProfile", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The two profile captions are separate entries, not one text with a word substituted, so each
  ''' translation is complete on its own.
  ''' </summary>
  Public Shared ReadOnly Property txtProfileOfLine() As String
    Get
      Return ResourceManager.GetString("txtProfileOfLine", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtProfileOfSurface() As String
    Get
      Return ResourceManager.GetString("txtProfileOfSurface", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The project captions from here through txtProjectTemplatesFolder each have their own key.
  ''' Changing the word for project in one does not change it in the others.
  ''' </summary>
  Public Shared ReadOnly Property txtProject() As String
    Get
      Return ResourceManager.GetString("txtProject", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtProjectOptions() As String
    Get
      Return ResourceManager.GetString("txtProjectOptions", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtProjectProperties() As String
    Get
      Return ResourceManager.GetString("txtProjectProperties", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtProjectProperty() As String
    Get
      Return ResourceManager.GetString("txtProjectProperty", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtProjectSettings() As String
    Get
      Return ResourceManager.GetString("txtProjectSettings", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The template caption, the selection prompt and the folder label are independent entries, even
  ''' though they appear together in one selection flow.
  ''' </summary>
  Public Shared ReadOnly Property txtProjectTemplate() As String
    Get
      Return ResourceManager.GetString("txtProjectTemplate", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Like txtPDFFilter, the text is returned unchanged from the resource, so any structure a
  ''' consumer expects must be kept in each translation.
  ''' </summary>
  Public Shared ReadOnly Property txtProjectTemplateFilter() As String
    Get
      Return ResourceManager.GetString("txtProjectTemplateFilter", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtProjectTemplateSelection() As String
    Get
      Return ResourceManager.GetString("txtProjectTemplateSelection", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a folder label only. No folder path is stored or resolved here.
  ''' </summary>
  Public Shared ReadOnly Property txtProjectTemplatesFolder() As String
    Get
      Return ResourceManager.GetString("txtProjectTemplatesFolder", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is message text only. Whether the XML exists is not checked by this getter.
  ''' </summary>
  Public Shared ReadOnly Property txtProjectTemplateXMLMissing() As String
    Get
      Return ResourceManager.GetString("txtProjectTemplateXMLMissing", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This prompt text does not open a dialog or choose a file name. It is only the wording shown.
  ''' </summary>
  Public Shared ReadOnly Property txtPromptforPDFfilename() As String
    Get
      Return ResourceManager.GetString("txtPromptforPDFfilename", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtProperties() As String
    Get
      Return ResourceManager.GetString("txtProperties", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a caption for an extraction option. Reading it performs no extraction.
  ''' </summary>
  Public Shared ReadOnly Property txtPropTableExtraction() As String
    Get
      Return ResourceManager.GetString("txtPropTableExtraction", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Message text only. This property does not check any value itself, so the rule the message
  ''' states is enforced wherever the message is shown.
  ''' </summary>
  Public Shared ReadOnly Property txtProvideNonzeroValue() As String
    Get
      Return ResourceManager.GetString("txtProvideNonzeroValue", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The singular and plural proxy-entity captions are separate keys, with no plural rule applied
  ''' in code.
  ''' </summary>
  Public Shared ReadOnly Property txtProxyEntities() As String
    Get
      Return ResourceManager.GetString("txtProxyEntities", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtProxyEntity() As String
    Get
      Return ResourceManager.GetString("txtProxyEntity", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtProxyEntityBalloonPosition() As String
    Get
      Return ResourceManager.GetString("txtProxyEntityBalloonPosition", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This tooltip parallels txtNoteXOffsetTTip but is keyed separately, so proxy-entity offsets can
  ''' carry wording of their own.
  ''' </summary>
  Public Shared ReadOnly Property txtProxyEntityXOffsetTTip() As String
    Get
      Return ResourceManager.GetString("txtProxyEntityXOffsetTTip", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtProxyEntityYOffsetTTip() As String
    Get
      Return ResourceManager.GetString("txtProxyEntityYOffsetTTip", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The publish captions, this one, txtPublishAll and txtPublishFiltered, resolve independently.
  ''' Nothing here selects which items are published.
  ''' </summary>
  Public Shared ReadOnly Property txtPublish() As String
    Get
      Return ResourceManager.GetString("txtPublish", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPublishAll() As String
    Get
      Return ResourceManager.GetString("txtPublishAll", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPublishFiltered() As String
    Get
      Return ResourceManager.GetString("txtPublishFiltered", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPublishNetInspectDesc() As String
    Get
      Return ResourceManager.GetString("txtPublishNetInspectDesc", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPublishToArasDesc() As String
    Get
      Return ResourceManager.GetString("txtPublishToArasDesc", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPublishToPdfAnsExcelDesc() As String
    Get
      ' The key literal is looked up exactly as written, independent of the property name. Both
      ' must be kept as they are for existing resource entries to be found.
      Return ResourceManager.GetString("txtPublishToPdfAnsExcelDesc", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtPublishToXMLDesc() As String
    Get
      Return ResourceManager.GetString("txtPublishToXMLDesc", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtQAApproval() As String
    Get
      Return ResourceManager.GetString("txtQAApproval", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a date label only. No date is formatted by this getter, so how a date appears depends
  ''' on the culture the caller formats it with.
  ''' </summary>
  Public Shared ReadOnly Property txtQAApprovalDate() As String
    Get
      Return ResourceManager.GetString("txtQAApprovalDate", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' txtQty and txtQuantity are separate keys, which lets each culture supply both an abbreviated
  ''' and a full form.
  ''' </summary>
  Public Shared ReadOnly Property txtQty() As String
    Get
      Return ResourceManager.GetString("txtQty", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This caption is independent of txtQty. No split of any quantity happens when it is read.
  ''' </summary>
  Public Shared ReadOnly Property txtQtySplit() As String
    Get
      Return ResourceManager.GetString("txtQtySplit", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtQuantity() As String
    Get
      Return ResourceManager.GetString("txtQuantity", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The quick-action captions and the description at txtQuickPrintDesc are separate entries with
  ''' independent fallback.
  ''' </summary>
  Public Shared ReadOnly Property txtQuickMeasure() As String
    Get
      Return ResourceManager.GetString("txtQuickMeasure", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtQuickPrint() As String
    Get
      Return ResourceManager.GetString("txtQuickPrint", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtQuickPrintDesc() As String
    Get
      Return ResourceManager.GetString("txtQuickPrintDesc", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtQuickStartTour() As String
    Get
      Return ResourceManager.GetString("txtQuickStartTour", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRadial() As String
    Get
      Return ResourceManager.GetString("txtRadial", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a unit name only. No angle is converted between radians and any other unit here.
  ''' </summary>
  Public Shared ReadOnly Property txtRadians() As String
    Get
      Return ResourceManager.GetString("txtRadians", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a range label. No bounds are stored or compared in this class.
  ''' </summary>
  Public Shared ReadOnly Property txtRange() As String
    Get
      Return ResourceManager.GetString("txtRange", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReasonForPartialFAI() As String
    Get
      Return ResourceManager.GetString("txtReasonForPartialFAI", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This caption and its tooltip at txtRecaptureCharacteristicTTip resolve separately. Each may
  ''' fall back on its own.
  ''' </summary>
  Public Shared ReadOnly Property txtRecaptureCharacteristic() As String
    Get
      Return ResourceManager.GetString("txtRecaptureCharacteristic", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRecaptureCharacteristicTTip() As String
    Get
      Return ResourceManager.GetString("txtRecaptureCharacteristicTTip", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The label and its tooltip name a timeout but hold no duration. Any unit mentioned in a
  ''' translation must match the unit the setting actually uses.
  ''' </summary>
  Public Shared ReadOnly Property txtReceiveTimeout() As String
    Get
      Return ResourceManager.GetString("txtReceiveTimeout", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReceiveTimeoutTTip() As String
    Get
      Return ResourceManager.GetString("txtReceiveTimeoutTTip", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRecentColors() As String
    Get
      Return ResourceManager.GetString("txtRecentColors", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a caption only. The list of recent projects is not read or stored by this getter.
  ''' </summary>
  Public Shared ReadOnly Property txtRecentProjects() As String
    Get
      Return ResourceManager.GetString("txtRecentProjects", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReduced() As String
    Get
      Return ResourceManager.GetString("txtReduced", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Validation messages are plain text fetched on demand. Showing one repeats the lookup, so it
  ''' appears in the UI culture current at the time of the failure.
  ''' </summary>
  Public Shared ReadOnly Property txtRedValidation() As String
    Get
      Return ResourceManager.GetString("txtRedValidation", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The short form at txtRefShort is an independent entry, not a truncation of this caption.
  ''' Narrow layouts get the short text only by using that key.
  ''' </summary>
  Public Shared ReadOnly Property txtReference() As String
    Get
      Return ResourceManager.GetString("txtReference", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This option caption is separate from txtReferenceDims. A change to either wording leaves the
  ''' other as it was.
  ''' </summary>
  Public Shared ReadOnly Property txtReferenceDimensionsAsReportable() As String
    Get
      Return ResourceManager.GetString("txtReferenceDimensionsAsReportable", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReferenceDims() As String
    Get
      Return ResourceManager.GetString("txtReferenceDims", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRefShort() As String
    Get
      Return ResourceManager.GetString("txtRefShort", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRegionofGrid() As String
    Get
      Return ResourceManager.GetString("txtRegionofGrid", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a caption for a format choice. No value is formatted when it is read.
  ''' </summary>
  Public Shared ReadOnly Property txtRegularFormat() As String
    Get
      Return ResourceManager.GetString("txtRegularFormat", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReject() As String
    Get
      Return ResourceManager.GetString("txtReject", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This caption is independent of txtReject. Each can change without affecting the other in any
  ''' culture.
  ''' </summary>
  Public Shared ReadOnly Property txtRejectReplacement() As String
    Get
      Return ResourceManager.GetString("txtRejectReplacement", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRelativeLocationtoSelection() As String
    Get
      Return ResourceManager.GetString("txtRelativeLocationtoSelection", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReload() As String
    Get
      Return ResourceManager.GetString("txtReload", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The reload tip and the txtReload caption are two keys. The tip can be longer without widening
  ''' the caption's control.
  ''' </summary>
  Public Shared ReadOnly Property txtReloadInspListTip() As String
    Get
      Return ResourceManager.GetString("txtReloadInspListTip", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The remove captions from here through txtRemoveTTip each resolve their own key. Nothing is
  ''' removed by reading any of them.
  ''' </summary>
  Public Shared ReadOnly Property txtRemove() As String
    Get
      Return ResourceManager.GetString("txtRemove", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRemoveAll() As String
    Get
      Return ResourceManager.GetString("txtRemoveAll", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRemoveBalloons() As String
    Get
      Return ResourceManager.GetString("txtRemoveBalloons", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRemoveDrawing() As String
    Get
      Return ResourceManager.GetString("txtRemoveDrawing", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRemoveDrawingHint() As String
    Get
      Return ResourceManager.GetString("txtRemoveDrawingHint", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRemoveFiles() As String
    Get
      Return ResourceManager.GetString("txtRemoveFiles", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRemoveFromQAToolbar() As String
    Get
      Return ResourceManager.GetString("txtRemoveFromQAToolbar", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRemoveSelectedListValue() As String
    Get
      Return ResourceManager.GetString("txtRemoveSelectedListValue", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRemoveSelectedTemplate() As String
    Get
      Return ResourceManager.GetString("txtRemoveSelectedTemplate", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a caption only. No number is formatted and no zeros are trimmed by this getter.
  ''' </summary>
  Public Shared ReadOnly Property txtRemoveTrailingZeros() As String
    Get
      Return ResourceManager.GetString("txtRemoveTrailingZeros", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRemoveTTip() As String
    Get
      Return ResourceManager.GetString("txtRemoveTTip", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRename() As String
    Get
      Return ResourceManager.GetString("txtRename", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The reorder captions and progress texts from here through txtReorderNotesInView are separate
  ''' entries. None is composed from a shared verb and object.
  ''' </summary>
  Public Shared ReadOnly Property txtReorderByView() As String
    Get
      Return ResourceManager.GetString("txtReorderByView", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReorderingBalloons() As String
    Get
      Return ResourceManager.GetString("txtReorderingBalloons", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReorderingNotes() As String
    Get
      Return ResourceManager.GetString("txtReorderingNotes", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReorderingViews() As String
    Get
      Return ResourceManager.GetString("txtReorderingViews", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReorderInSameSheet() As String
    Get
      Return ResourceManager.GetString("txtReorderInSameSheet", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReorderInSameView() As String
    Get
      Return ResourceManager.GetString("txtReorderInSameView", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReorderNotesInView() As String
    Get
      Return ResourceManager.GetString("txtReorderNotesInView", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a caption only. Reading it starts no repair.
  ''' </summary>
  Public Shared ReadOnly Property txtRepairInstallation() As String
    Get
      Return ResourceManager.GetString("txtRepairInstallation", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReplace() As String
    Get
      Return ResourceManager.GetString("txtReplace", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The replace-drawing caption, its hint and the related replacement texts resolve independently.
  ''' A translated caption may appear beside a fallback hint.
  ''' </summary>
  Public Shared ReadOnly Property txtReplaceDrawing() As String
    Get
      Return ResourceManager.GetString("txtReplaceDrawing", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReplaceDrawingHint() As String
    Get
      Return ResourceManager.GetString("txtReplaceDrawingHint", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReplacementDrawing() As String
    Get
      Return ResourceManager.GetString("txtReplacementDrawing", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This message states that a replacement is prohibited, but the getter enforces no such rule.
  ''' </summary>
  Public Shared ReadOnly Property txtReplacementProhibited() As String
    Get
      Return ResourceManager.GetString("txtReplacementProhibited", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReportNumber() As String
    Get
      Return ResourceManager.GetString("txtReportNumber", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a single fixed text. The names of unfilled fields are not inserted by this property.
  ''' </summary>
  Public Shared ReadOnly Property txtRequiredFields() As String
    Get
      Return ResourceManager.GetString("txtRequiredFields", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtResBanner() As String
    Get
      Return ResourceManager.GetString("txtResBanner", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtReset() As String
    Get
      Return ResourceManager.GetString("txtReset", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtResources() As String
    Get
      Return ResourceManager.GetString("txtResources", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRestoreOrder() As String
    Get
      Return ResourceManager.GetString("txtRestoreOrder", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The results captions from here through txtResultsModule are independent keys. The module name
  ''' is not used to build the others.
  ''' </summary>
  Public Shared ReadOnly Property txtResultsCMM() As String
    Get
      Return ResourceManager.GetString("txtResultsCMM", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtResultsMeasurementInputNote() As String
    Get
      Return ResourceManager.GetString("txtResultsMeasurementInputNote", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtResultsMeasurements() As String
    Get
      Return ResourceManager.GetString("txtResultsMeasurements", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtResultsModule() As String
    Get
      Return ResourceManager.GetString("txtResultsModule", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a caption only. No number is reused or allocated when it is read.
  ''' </summary>
  Public Shared ReadOnly Property txtReuseNumber() As String
    Get
      Return ResourceManager.GetString("txtReuseNumber", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRevert() As String
    Get
      Return ResourceManager.GetString("txtRevert", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This caption and txtRevertToNodeLockedLicenseOnFail are separate entries. Reading either one
  ''' does not change any licensing state.
  ''' </summary>
  Public Shared ReadOnly Property txtRevertToNodeLocked() As String
    Get
      Return ResourceManager.GetString("txtRevertToNodeLocked", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRevertToNodeLockedLicenseOnFail() As String
    Get
      Return ResourceManager.GetString("txtRevertToNodeLockedLicenseOnFail", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' txtRevision is looked up under its own key. Changing its wording does not change
  ''' txtPartRevision or the combined txtPartNumberDashRev caption.
  ''' </summary>
  Public Shared ReadOnly Property txtRevision() As String
    Get
      Return ResourceManager.GetString("txtRevision", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRight() As String
    Get
      Return ResourceManager.GetString("txtRight", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a caption only. Reading it does not set the RightToLeft layout of any control.
  ''' </summary>
  Public Shared ReadOnly Property txtRighttoLeft() As String
    Get
      Return ResourceManager.GetString("txtRighttoLeft", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The angle in the property name is part of the key literal, and the getter takes no angle
  ''' argument.
  ''' </summary>
  Public Shared ReadOnly Property txtRotate180() As String
    Get
      Return ResourceManager.GetString("txtRotate180", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRotate270() As String
    Get
      Return ResourceManager.GetString("txtRotate270", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Rotation captions for 90, 180 and 270 degrees, and for the counter-clockwise 90 variant, are
  ''' separate entries. No caption is composed from an angle number, so adding a new angle needs its
  ''' own key here and in every resource file.
  ''' </summary>
  Public Shared ReadOnly Property txtRotate90() As String
    Get
      Return ResourceManager.GetString("txtRotate90", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRotate90CounterClockwise() As String
    Get
      Return ResourceManager.GetString("txtRotate90CounterClockwise", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' Tooltip and hint texts for rotation are keyed separately from the button captions above.
  ''' Reordering or renaming captions does not move these.
  ''' </summary>
  Public Shared ReadOnly Property txtRotate90TTip() As String
    Get
      Return ResourceManager.GetString("txtRotate90TTip", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRotateBalloon() As String
    Get
      Return ResourceManager.GetString("txtRotateBalloon", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The clockwise and counter-clockwise captions are two keys. Neither is produced from the other
  ''' by adding a prefix.
  ''' </summary>
  Public Shared ReadOnly Property txtRotateClockwise() As String
    Get
      Return ResourceManager.GetString("txtRotateClockwise", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRotateCounter90TTip() As String
    Get
      Return ResourceManager.GetString("txtRotateCounter90TTip", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRotateCounterClockwise() As String
    Get
      Return ResourceManager.GetString("txtRotateCounterClockwise", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The drawing rotation hints are separate from the balloon and fine-rotation captions. Each
  ''' falls back independently.
  ''' </summary>
  Public Shared ReadOnly Property txtRotateDrawing90TTipHint() As String
    Get
      Return ResourceManager.GetString("txtRotateDrawing90TTipHint", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRotateDrawingCounterClockwiseHint() As String
    Get
      Return ResourceManager.GetString("txtRotateDrawingCounterClockwiseHint", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This is a caption for fine rotation. No step size or angle is stored here.
  ''' </summary>
  Public Shared ReadOnly Property txtRotateFine() As String
    Get
      Return ResourceManager.GetString("txtRotateFine", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRotation() As String
    Get
      Return ResourceManager.GetString("txtRotation", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRotations() As String
    Get
      Return ResourceManager.GetString("txtRotations", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' The roughness caption and txtRoughSpacing are separate entries. Neither holds a measured
  ''' value.
  ''' </summary>
  Public Shared ReadOnly Property txtRoughness() As String
    Get
      Return ResourceManager.GetString("txtRoughness", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRoughSpacing() As String
    Get
      Return ResourceManager.GetString("txtRoughSpacing", resourceCulture)
    End Get
  End Property

  Public Shared ReadOnly Property txtRoundedRectangle() As String
    Get
      Return ResourceManager.GetString("txtRoundedRectangle", resourceCulture)
    End Get
  End Property

  ''' <summary>
  ''' This row caption is the last entry in the region. A new key needs its own property with an
  ''' identical literal, and the region markers have no effect on lookup.
  ''' </summary>
  Public Shared ReadOnly Property txtRow() As String
    Get
      Return ResourceManager.GetString("txtRow", resourceCulture)
    End Get
  End Property

#End Region

End Class
