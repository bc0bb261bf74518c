Imports System.Globalization

<System.CodeDom.Compiler.GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0")>
<System.Diagnostics.DebuggerNonUserCode>
Partial Public Class AppStrings
    Inherits Object

    ''' <summary>
    ''' Stays Nothing until the ResourceManager property is first read. From then on, that one
    ''' instance serves every string in this class for the life of the process.
    ''' </summary>
    Private Shared resourceMan As System.Resources.ResourceManager

    ''' <summary>
    ''' Every member is Shared, so no instance is ever needed. The Friend constructor keeps other
    ''' assemblies from creating one.
    ''' </summary>
    Friend Sub New()
    End Sub

    ''' <summary>
    ''' Advanced hides this member from the default IntelliSense list. It can still be called from
    ''' anywhere.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Shared ReadOnly Property ResourceManager As System.Resources.ResourceManager
        Get
            ' ReferenceEquals tests for Nothing directly, with no operator overload involved. The
            ' manager is built on first use, not when the class loads.
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                ' The base name must match the manifest name of the embedded .resources file: the
                ' namespace plus the resource file's name without its extension. If the file is
                ' moved or renamed, or the root namespace changes, this constructor still
                ' succeeds. The first GetString then throws MissingManifestResourceException.
                ' Satellite assemblies for other display languages are looked up relative to this
                ' class's assembly.
                resourceMan = New System.Resources.ResourceManager("Inspection.AppStrings", GetType(AppStrings).Assembly)
            End If
            ' Every property goes through this same instance. Its per-culture resource-set cache
            ' is loaded once and shared, rather than reopened on each read.
            Return resourceMan
        End Get
    End Property

    ''' <summary>
    ''' Pins all lookups to one culture, whatever the thread's UI culture is.
    ''' </summary>
    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Shared Property Culture As CultureInfo
        Get
            ' Returns Nothing unless a caller has set a culture. Nothing here means "use the
            ' current thread's UI culture", not invariant or neutral text.
            Return resourceCulture
        End Get
        Set(value As CultureInfo)
            ' The field is Shared, so a new value affects every thread and every property from the
            ' next read onward. Text already copied into controls is not refreshed. Assigning
            ' Nothing restores per-thread culture selection.
            resourceCulture = value
        End Set
    End Property

    ''' <summary>
    ''' Every property below follows one pattern. It reads the resource named by the string literal,
    ''' using the pinned culture or else the thread's UI culture. If that culture lacks the key,
    ''' GetString falls back through parent cultures to the neutral resources. If no culture has it,
    ''' GetString returns Nothing rather than throwing. So a misspelled or deleted key shows up as
    ''' missing text, not as an error. The literal is matched against the resource name, not against
    ''' the property name. Renaming a property leaves the lookup unchanged, while renaming a
    ''' resource entry needs the literal changed too. Nothing is cached in this class, so reading
    ''' again after a culture change returns the new language. If this value is passed to
    ''' String.Format, every translation must use only placeholder indices that the caller supplies.
    ''' An index beyond the supplied arguments throws FormatException at run time.
    ''' </summary>
    Public Shared ReadOnly Property aboutPlusParameterFmt As String
        Get
            ' Lookup is case sensitive, because the manager's IgnoreCase setting is left at its
            ' default.
            Return ResourceManager.GetString("aboutPlusParameterFmt", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property aboutString As String
        Get
            ' GetString with a Nothing culture argument reads CultureInfo.CurrentUICulture at the
            ' moment of the call. Two threads with different UI cultures can therefore get
            ' different text from this same property at the same time, as long as Culture is
            ' unset.
            Return ResourceManager.GetString("aboutString", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The keys "aboutString" and "aboutStringLocal" are two unrelated entries, and each one falls
    ''' back on its own. One can resolve to a satellite translation while the other resolves to
    ''' neutral text, so a caller that shows both may mix languages.
    ''' </summary>
    Public Shared ReadOnly Property aboutStringLocal As String
        Get
            ' If the entry stored under this key holds something other than a string, such as an
            ' image or byte array added to the same resource file, GetString throws
            ' InvalidOperationException instead of returning Nothing.
            Return ResourceManager.GetString("aboutStringLocal", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The property has no setter. Different text comes only from a different resource entry,
    ''' either by editing the neutral file and rebuilding, or by adding a satellite entry with the
    ''' same key for a culture.
    ''' </summary>
    Public Shared ReadOnly Property acceptReplacement As String
        Get
            Return ResourceManager.GetString("acceptReplacement", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Fallback worked through: with Culture unset and the UI culture fr-CA, the lookup tries the
    ''' fr-CA satellite, then fr, then the neutral embedded set. If only fr has this key, the French
    ''' text is returned and no exception is raised for the missing fr-CA entry.
    ''' </summary>
    Public Shared ReadOnly Property accessToPDFisDenied As String
        Get
            ' A culture with no satellite assembly at all is not an error. The manager moves
            ' straight on to the parent culture, so a missing language pack shows up as
            ' untranslated text rather than as an exception.
            Return ResourceManager.GetString("accessToPDFisDenied", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Each read calls GetString again. After the first read for a culture, that culture's resource
    ''' set stays in memory, so repeated reads cost an in-memory lookup rather than a new load from
    ''' the assembly.
    ''' </summary>
    Public Shared ReadOnly Property applicationName As String
        Get
            Return ResourceManager.GetString("applicationName", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' This key is looked up independently of "applicationName". Translating one entry does not
    ''' translate the other, and deleting one does not make the other fall back.
    ''' </summary>
    Public Shared ReadOnly Property applicationNameLocal As String
        Get
            Return ResourceManager.GetString("applicationNameLocal", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' If no other property has run yet, reading this one goes through ResourceManager and builds
    ''' the shared manager first. After that, this read costs the same as any other.
    ''' </summary>
    Public Shared ReadOnly Property btnAddRangeTTip As String
        Get
            ' In Visual Basic, comparing a string to "" with = treats Nothing as empty. So a test
            ' such as `= ""` is True both when this key is missing and when its entry is empty,
            ' while `Is Nothing` is True only when the key is missing.
            Return ResourceManager.GetString("btnAddRangeTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The key is matched whole, not by prefix. "btnBrowseBalloonFavoriteSpecialTTip" and the
    ''' "btnBrowseBalloonFavoriteTTip" key below do not affect each other even though one name
    ''' begins with most of the other.
    ''' </summary>
    Public Shared ReadOnly Property btnBrowseBalloonFavoriteSpecialTTip As String
        Get
            Return ResourceManager.GetString("btnBrowseBalloonFavoriteSpecialTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' A separate entry from the longer key above. Renaming either resource entry needs only its
    ''' own literal updated.
    ''' </summary>
    Public Shared ReadOnly Property btnBrowseBalloonFavoriteTTip As String
        Get
            Return ResourceManager.GetString("btnBrowseBalloonFavoriteTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Example of pinning: after Culture is set to a Japanese CultureInfo, this returns the
    ''' Japanese entry, or its fallback, on every thread, even one whose UI culture is English.
    ''' </summary>
    Public Shared ReadOnly Property btnCancelTTip As String
        Get
            Return ResourceManager.GetString("btnCancelTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Reads that happen while another thread is changing Culture can return either language,
    ''' because the getter reads the shared field once per call and takes no lock.
    ''' </summary>
    Public Shared ReadOnly Property btnChangeColorTTip As String
        Get
            Return ResourceManager.GetString("btnChangeColorTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' An entry that exists but is empty returns "" and stops the fallback there. A blank value in
    ''' a satellite file therefore hides the neutral text instead of letting it show through.
    ''' </summary>
    Public Shared ReadOnly Property btnChangeTTip As String
        Get
            Return ResourceManager.GetString("btnChangeTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The returned text is the stored entry exactly as written, with no trimming. Leading or
    ''' trailing spaces in a translation reach the caller unchanged.
    ''' </summary>
    Public Shared ReadOnly Property btnCheckLicenseTTip As String
        Get
            Return ResourceManager.GetString("btnCheckLicenseTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Adding a new string takes two matching pieces: a resource entry and a property whose literal
    ''' equals that entry's name. Nothing here lists keys dynamically, so an entry without a
    ''' property cannot be read through this class.
    ''' </summary>
    Public Shared ReadOnly Property btnClose As String
        Get
            Return ResourceManager.GetString("btnClose", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Passing CultureInfo.InvariantCulture as Culture makes this lookup go straight to the neutral
    ''' embedded resources. That can be used to get the base text regardless of installed
    ''' satellites.
    ''' </summary>
    Public Shared ReadOnly Property btnDownTTip As String
        Get
            Return ResourceManager.GetString("btnDownTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property btnExportTTip As String
        Get
            Return ResourceManager.GetString("btnExportTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' A caller that caches this value in a field keeps the old language after a Culture change.
    ''' Only a fresh read picks up the new culture.
    ''' </summary>
    Public Shared ReadOnly Property btnFinishedTTip As String
        Get
            Return ResourceManager.GetString("btnFinishedTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property btnInsertTTip As String
        Get
            Return ResourceManager.GetString("btnInsertTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The literal must stay identical to the resource name, including case. "btnLoadTTip" would
    ''' not match an entry named "BtnLoadTTip".
    ''' </summary>
    Public Shared ReadOnly Property btnLoadTTip As String
        Get
            Return ResourceManager.GetString("btnLoadTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property btnNextTTip As String
        Get
            Return ResourceManager.GetString("btnNextTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' This key has no "TTip" suffix, unlike most of its neighbours. The lookup pays no attention
    ''' to naming patterns, so only the exact literal "btnPrevious" matters.
    ''' </summary>
    Public Shared ReadOnly Property btnPrevious As String
        Get
            Return ResourceManager.GetString("btnPrevious", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property btnRemoveRangeTTip As String
        Get
            Return ResourceManager.GetString("btnRemoveRangeTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property btnUpTTip As String
        Get
            Return ResourceManager.GetString("btnUpTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The keys "burnNote" and "burnNoteIntoDrawing" are independent entries. A missing translation
    ''' for one does not cause the other to fall back.
    ''' </summary>
    Public Shared ReadOnly Property burnNote As String
        Get
            Return ResourceManager.GetString("burnNote", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property burnNoteIntoDrawing As String
        Get
            Return ResourceManager.GetString("burnNoteIntoDrawing", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' A missing entry here returns Nothing. If the caller passes Nothing as message text to a
    ''' display method, what appears depends on that method, not on this class.
    ''' </summary>
    Public Shared ReadOnly Property cantFindDefaultInspectionList As String
        Get
            Return ResourceManager.GetString("cantFindDefaultInspectionList", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Read fresh on every access, so a dialog built after a culture change gets the new language.
    ''' </summary>
    Public Shared ReadOnly Property captionError As String
        Get
            ' The caption is looked up with the culture in effect at the time of the read. A
            ' caption read before a culture change and a message read after it can differ in
            ' language.
            Return ResourceManager.GetString("captionError", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property captionFileSize As String
        Get
            Return ResourceManager.GetString("captionFileSize", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property captionFileUpload As String
        Get
            Return ResourceManager.GetString("captionFileUpload", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Like every getter, this goes through the ResourceManager property rather than the field.
    ''' That guarantees the manager exists even if this is the first string read in the process.
    ''' </summary>
    Public Shared ReadOnly Property cboAngularUnitsTTip As String
        Get
            Return ResourceManager.GetString("cboAngularUnitsTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The key keeps its exact mixed casing, "cboAQLTTip". Because the lookup is case sensitive, a
    ''' resource entry spelled with different capitals is treated as missing and this returns
    ''' Nothing.
    ''' </summary>
    Public Shared ReadOnly Property cboAQLTTip As String
        Get
            Return ResourceManager.GetString("cboAQLTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Reading many properties in a row, for example while filling a form, hits the cached resource
    ''' set for one culture each time. Only the first read for a new culture loads a set.
    ''' </summary>
    Public Shared ReadOnly Property cboBalloonFitTTip As String
        Get
            Return ResourceManager.GetString("cboBalloonFitTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cboBalloonShapeTTip As String
        Get
            Return ResourceManager.GetString("cboBalloonShapeTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cboDefaultClassTTip As String
        Get
            Return ResourceManager.GetString("cboDefaultClassTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The value is read on demand, so a caller may read it as late as needed. It does not have to
    ''' be prepared when the class loads.
    ''' </summary>
    Public Shared ReadOnly Property cboDefaultSortTTip As String
        Get
            Return ResourceManager.GetString("cboDefaultSortTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cboExportTemplatesTTip As String
        Get
            Return ResourceManager.GetString("cboExportTemplatesTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' For a culture with no satellite assembly at all, such as one never translated, this lookup
    ''' falls through to the neutral resources on the first read and is served from there afterward.
    ''' </summary>
    Public Shared ReadOnly Property cboExtractionMethodTTip As String
        Get
            Return ResourceManager.GetString("cboExtractionMethodTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cboInspectLevelTTip As String
        Get
            Return ResourceManager.GetString("cboInspectLevelTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cboInspectTypeTTip As String
        Get
            Return ResourceManager.GetString("cboInspectTypeTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cboLinearFormatTTip As String
        Get
            Return ResourceManager.GetString("cboLinearFormatTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cboLinearUnitsTTip As String
        Get
            Return ResourceManager.GetString("cboLinearUnitsTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' If the text is shown next to a numeric setting, any digits in it come straight from the
    ''' resource entry. Nothing here formats or localizes numbers.
    ''' </summary>
    Public Shared ReadOnly Property cboPortNumberTTip As String
        Get
            Return ResourceManager.GetString("cboPortNumberTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cboReceiveTimeoutTTip As String
        Get
            Return ResourceManager.GetString("cboReceiveTimeoutTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cboSendTimeoutTTip As String
        Get
            Return ResourceManager.GetString("cboSendTimeoutTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The literal "cboSpecifiedDrawingLayerTTip" is the only link to its entry. A search for the
    ''' key in the resource file finds the text this property returns.
    ''' </summary>
    Public Shared ReadOnly Property cboSpecifiedDrawingLayerTTip As String
        Get
            Return ResourceManager.GetString("cboSpecifiedDrawingLayerTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The caller receives whatever GetString returns, Nothing included. Null checks belong at the
    ''' point of use.
    ''' </summary>
    Public Shared ReadOnly Property cboVendorTTip As String
        Get
            Return ResourceManager.GetString("cboVendorTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' These values come from localized resources and differ between display languages. Comparing
    ''' them with stored or parsed text only works within a single culture.
    ''' </summary>
    Public Shared ReadOnly Property charTypeDimension As String
        Get
            ' Worked case: with a French pinned culture this returns the French entry, and with a
            ' German one the German entry. A value saved under one and compared under the other
            ' does not match, even though both came from this same property.
            Return ResourceManager.GetString("charTypeDimension", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property charTypeGTolerance As String
        Get
            ' Each entry in this group has its own key. Translating one leaves the others at
            ' whatever culture level they resolve to.
            Return ResourceManager.GetString("charTypeGTolerance", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property charTypeHoleCallout As String
        Get
            Return ResourceManager.GetString("charTypeHoleCallout", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property charTypeHoleTable As String
        Get
            Return ResourceManager.GetString("charTypeHoleTable", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property charTypeNote As String
        Get
            Return ResourceManager.GetString("charTypeNote", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property charTypeOther As String
        Get
            ' A misspelling of "charTypeOther" in the resource file makes this return Nothing. A
            ' caller that matches text against these values would then find no match for this
            ' case, rather than an error.
            Return ResourceManager.GetString("charTypeOther", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property charTypeSymbol As String
        Get
            Return ResourceManager.GetString("charTypeSymbol", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The keys "chkAutoSizeCellHeightTTip" and "chkAutoSizeCellWidthTTip" differ by one word. A
    ''' typo that swaps them in the resource file swaps the returned texts, with no warning.
    ''' </summary>
    Public Shared ReadOnly Property chkAutoSizeCellHeightTTip As String
        Get
            Return ResourceManager.GetString("chkAutoSizeCellHeightTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chkAutoSizeCellWidthTTip As String
        Get
            Return ResourceManager.GetString("chkAutoSizeCellWidthTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chkAutoSizeImageTTip As String
        Get
            Return ResourceManager.GetString("chkAutoSizeImageTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chkIncludeWatermarkTTip As String
        Get
            Return ResourceManager.GetString("chkIncludeWatermarkTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Long keys like this one are still looked up whole and case sensitively. Only an exact match
    ''' of the full literal finds the entry.
    ''' </summary>
    Public Shared ReadOnly Property chkMarkBalloonsAsPDFAnnotationsTTip As String
        Get
            Return ResourceManager.GetString("chkMarkBalloonsAsPDFAnnotationsTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Also localized. Any list that shows these must be rebuilt after the culture changes, because
    ''' each read returns the text for the culture in effect at that moment.
    ''' </summary>
    Public Shared ReadOnly Property chrSubtypeAngular As String
        Get
            ' Each subtype string is a separate resource lookup. Building a list of all of them
            ' performs one GetString call per entry, each with the same culture argument.
            Return ResourceManager.GetString("chrSubtypeAngular", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeAngularity As String
        Get
            Return ResourceManager.GetString("chrSubtypeAngularity", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeCircularity As String
        Get
            Return ResourceManager.GetString("chrSubtypeCircularity", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeCircularRunout As String
        Get
            Return ResourceManager.GetString("chrSubtypeCircularRunout", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeConcentricity As String
        Get
            Return ResourceManager.GetString("chrSubtypeConcentricity", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeCylindricity As String
        Get
            ' If a list is built from these entries and one key is missing, that slot holds
            ' Nothing. The remaining entries still resolve normally.
            Return ResourceManager.GetString("chrSubtypeCylindricity", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeDiametric As String
        Get
            Return ResourceManager.GetString("chrSubtypeDiametric", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeFlatness As String
        Get
            Return ResourceManager.GetString("chrSubtypeFlatness", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeLinear As String
        Get
            Return ResourceManager.GetString("chrSubtypeLinear", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeParallelism As String
        Get
            Return ResourceManager.GetString("chrSubtypeParallelism", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypePerpendicularity As String
        Get
            Return ResourceManager.GetString("chrSubtypePerpendicularity", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypePosition As String
        Get
            ' Text shown for this entry depends on the culture at read time. An item already shown
            ' is not updated by later reads.
            Return ResourceManager.GetString("chrSubtypePosition", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeProfileLine As String
        Get
            Return ResourceManager.GetString("chrSubtypeProfileLine", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeProfileOfSurface As String
        Get
            Return ResourceManager.GetString("chrSubtypeProfileOfSurface", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeRadial As String
        Get
            Return ResourceManager.GetString("chrSubtypeRadial", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeStraightness As String
        Get
            Return ResourceManager.GetString("chrSubtypeStraightness", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeSurfFinish As String
        Get
            Return ResourceManager.GetString("chrSubtypeSurfFinish", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeSymmetry As String
        Get
            Return ResourceManager.GetString("chrSubtypeSymmetry", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property chrSubtypeTotalRunout As String
        Get
            Return ResourceManager.GetString("chrSubtypeTotalRunout", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Last of the subtype entries. Adding another needs a new resource entry plus a property here
    ''' with a matching literal.
    ''' </summary>
    Public Shared ReadOnly Property chrSubtypeWeld As String
        Get
            Return ResourceManager.GetString("chrSubtypeWeld", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckAttachToCharacteristicTTip As String
        Get
            ' The prefix "ck" here and "chk" above are only parts of the literals. Each key must
            ' match its own resource entry exactly, whatever prefix it uses.
            Return ResourceManager.GetString("ckAttachToCharacteristicTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckAutoBalloonTTip As String
        Get
            Return ResourceManager.GetString("ckAutoBalloonTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckBalloonBlockSymbolsTTip As String
        Get
            Return ResourceManager.GetString("ckBalloonBlockSymbolsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckBalloonDimsTTip As String
        Get
            Return ResourceManager.GetString("ckBalloonDimsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckBalloonGtolsTTip As String
        Get
            Return ResourceManager.GetString("ckBalloonGtolsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckBalloonHoleCalloutsTTip As String
        Get
            Return ResourceManager.GetString("ckBalloonHoleCalloutsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckBalloonMleaderNotesTTip As String
        Get
            Return ResourceManager.GetString("ckBalloonMleaderNotesTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckBalloonNotesTTip As String
        Get
            Return ResourceManager.GetString("ckBalloonNotesTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckBalloonProxyEntitiesTTip As String
        Get
            Return ResourceManager.GetString("ckBalloonProxyEntitiesTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' "ckBalloonSFSymbolsTTip" and "ckBalloonSurfaceFinishSymbolsTTip" are two different keys,
    ''' each backed by its own entry. Editing the text of one has no effect on the other.
    ''' </summary>
    Public Shared ReadOnly Property ckBalloonSFSymbolsTTip As String
        Get
            Return ResourceManager.GetString("ckBalloonSFSymbolsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckBalloonSurfaceFinishSymbolsTTip As String
        Get
            ' Read independently of the similarly named key above. Both may exist in the neutral
            ' file, and both must be translated separately for a satellite to cover them.
            Return ResourceManager.GetString("ckBalloonSurfaceFinishSymbolsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckBalloonWeldSymbolsTTip As String
        Get
            Return ResourceManager.GetString("ckBalloonWeldSymbolsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckCloseTemplateTTip As String
        Get
            Return ResourceManager.GetString("ckCloseTemplateTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckCreateEachInstanceTTip As String
        Get
            Return ResourceManager.GetString("ckCreateEachInstanceTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckExtractBlockSymbolsTTip As String
        Get
            Return ResourceManager.GetString("ckExtractBlockSymbolsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckExtractCustomSymbolsTTip As String
        Get
            ' A translator who adds this key to a satellite file must copy the literal exactly.
            ' Otherwise the fallback keeps serving the neutral text with no indication.
            Return ResourceManager.GetString("ckExtractCustomSymbolsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckExtractDimsTTip As String
        Get
            Return ResourceManager.GetString("ckExtractDimsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckExtractGtolsTTip As String
        Get
            Return ResourceManager.GetString("ckExtractGtolsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckExtractHoleCalloutsTTip As String
        Get
            Return ResourceManager.GetString("ckExtractHoleCalloutsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckExtractHoleTablesTTip As String
        Get
            Return ResourceManager.GetString("ckExtractHoleTablesTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckExtractMleaderNotesTTip As String
        Get
            Return ResourceManager.GetString("ckExtractMleaderNotesTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckExtractNotesTTip As String
        Get
            Return ResourceManager.GetString("ckExtractNotesTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckExtractProxyEntitiesTTip As String
        Get
            Return ResourceManager.GetString("ckExtractProxyEntitiesTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' "ckExtractSFTTip" and "ckExtractSurfaceFinishSymbolsTTip" are separate entries, just like
    ''' the balloon pair. Each one falls back on its own.
    ''' </summary>
    Public Shared ReadOnly Property ckExtractSFTTip As String
        Get
            Return ResourceManager.GetString("ckExtractSFTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckExtractSurfaceFinishSymbolsTTip As String
        Get
            Return ResourceManager.GetString("ckExtractSurfaceFinishSymbolsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckExtractWeldSymbolsTTip As String
        Get
            Return ResourceManager.GetString("ckExtractWeldSymbolsTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' As with every entry, a key present in the neutral file but absent from a satellite silently
    ''' returns the neutral text for that culture.
    ''' </summary>
    Public Shared ReadOnly Property ckIgnoreUserAddedTextTTip As String
        Get
            Return ResourceManager.GetString("ckIgnoreUserAddedTextTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckIncludeBasicDimsTTip As String
        Get
            Return ResourceManager.GetString("ckIncludeBasicDimsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckIncludeFeatureDimsTTip As String
        Get
            Return ResourceManager.GetString("ckIncludeFeatureDimsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckIncludeLeaderTTip As String
        Get
            Return ResourceManager.GetString("ckIncludeLeaderTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckIncludeRODimsTTip As String
        Get
            Return ResourceManager.GetString("ckIncludeRODimsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckIncludeSheetFormatNotesTTip As String
        Get
            Return ResourceManager.GetString("ckIncludeSheetFormatNotesTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckInspectionDimsOnlyTTip As String
        Get
            Return ResourceManager.GetString("ckInspectionDimsOnlyTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckLockBalloonsTTip As String
        Get
            Return ResourceManager.GetString("ckLockBalloonsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckRemoveTrailingZerosTTip As String
        Get
            Return ResourceManager.GetString("ckRemoveTrailingZerosTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckRotateBalloonTTip As String
        Get
            Return ResourceManager.GetString("ckRotateBalloonTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' The literal uses a lowercase "c" in "chamfers", unlike the capitalized words in neighbouring
    ''' keys. The resource entry must be named with that same casing, or the case-sensitive lookup
    ''' returns Nothing.
    ''' </summary>
    Public Shared ReadOnly Property ckSplitchamfersTTip As String
        Get
            ' Case example: an entry named "ckSplitChamfersTTip" with a capital C is not found by
            ' this literal, so this getter returns Nothing.
            Return ResourceManager.GetString("ckSplitchamfersTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckSplitHoleCalloutsTTip As String
        Get
            Return ResourceManager.GetString("ckSplitHoleCalloutsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckSplitNotesTTip As String
        Get
            Return ResourceManager.GetString("ckSplitNotesTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckUseDualDimValueTTip As String
        Get
            Return ResourceManager.GetString("ckUseDualDimValueTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckUseNodeLockedAsBackupTTip As String
        Get
            Return ResourceManager.GetString("ckUseNodeLockedAsBackupTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ckUseOverriddenValueTTip As String
        Get
            Return ResourceManager.GetString("ckUseOverriddenValueTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property classification As String
        Get
            ' The keys "classification" and "classifications" are distinct. One exact-match lookup
            ' never returns the other's text, even though one name is a prefix of the other.
            Return ResourceManager.GetString("classification", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property classifications As String
        Get
            Return ResourceManager.GetString("classifications", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdAbout As String
        Get
            ' The string is fetched when this property is read, not when any UI element is
            ' created. Text taken before the culture is set shows the earlier language.
            Return ResourceManager.GetString("cmdAbout", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdAddBalloons As String
        Get
            Return ResourceManager.GetString("cmdAddBalloons", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdAddCharacteristic As String
        Get
            Return ResourceManager.GetString("cmdAddCharacteristic", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdBalloonSequence As String
        Get
            Return ResourceManager.GetString("cmdBalloonSequence", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdCreateSheet As String
        Get
            Return ResourceManager.GetString("cmdCreateSheet", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdEditProject As String
        Get
            Return ResourceManager.GetString("cmdEditProject", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdHelp As String
        Get
            Return ResourceManager.GetString("cmdHelp", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdInspectionMethods As String
        Get
            Return ResourceManager.GetString("cmdInspectionMethods", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdLicensing As String
        Get
            Return ResourceManager.GetString("cmdLicensing", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' If the first string read in the process happens on a background thread, that read builds the
    ''' shared manager. Any thread can be the one that creates it.
    ''' </summary>
    Public Shared ReadOnly Property cmdNewInspectionProject As String
        Get
            Return ResourceManager.GetString("cmdNewInspectionProject", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdProcesses As String
        Get
            Return ResourceManager.GetString("cmdProcesses", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdQuickStartTour As String
        Get
            Return ResourceManager.GetString("cmdQuickStartTour", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdRefreshProject As String
        Get
            Return ResourceManager.GetString("cmdRefreshProject", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdRemoveBalloons As String
        Get
            Return ResourceManager.GetString("cmdRemoveBalloons", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdRemoveTags As String
        Get
            Return ResourceManager.GetString("cmdRemoveTags", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdSelectBalloons As String
        Get
            Return ResourceManager.GetString("cmdSelectBalloons", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Nothing is stored per instance. Every caller in every thread reads through the same shared
    ''' manager and culture field.
    ''' </summary>
    Public Shared ReadOnly Property cmdTemplateEditor As String
        Get
            Return ResourceManager.GetString("cmdTemplateEditor", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdUpdateProject As String
        Get
            Return ResourceManager.GetString("cmdUpdateProject", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property cmdVendors As String
        Get
            Return ResourceManager.GetString("cmdVendors", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' A single Nothing culture argument covers every thread. Each call picks up the calling
    ''' thread's own UI culture, so no per-thread setup is needed here.
    ''' </summary>
    Public Shared ReadOnly Property colSpecification As String
        Get
            Return ResourceManager.GetString("colSpecification", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Localized like the rest. The same item can have different text in different languages, so
    ''' its text cannot identify a selection across cultures.
    ''' </summary>
    Public Shared ReadOnly Property comboBoxItemLeft As String
        Get
            ' Storing a position or other code value instead of this text keeps a saved choice
            ' valid when the language changes. That works because the text read here varies with
            ' the culture while the set of keys stays fixed.
            Return ResourceManager.GetString("comboBoxItemLeft", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property comboBoxItemLower As String
        Get
            Return ResourceManager.GetString("comboBoxItemLower", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property comboBoxItemLowerLeft As String
        Get
            Return ResourceManager.GetString("comboBoxItemLowerLeft", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property comboBoxItemLowerRight As String
        Get
            ' Each of the eight combo box keys resolves separately. A partial translation can mix
            ' languages within one list.
            Return ResourceManager.GetString("comboBoxItemLowerRight", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property comboBoxItemRight As String
        Get
            Return ResourceManager.GetString("comboBoxItemRight", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property comboBoxItemUpper As String
        Get
            Return ResourceManager.GetString("comboBoxItemUpper", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property comboBoxItemUpperLeft As String
        Get
            Return ResourceManager.GetString("comboBoxItemUpperLeft", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property comboBoxItemUpperRight As String
        Get
            Return ResourceManager.GetString("comboBoxItemUpperRight", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' If this text is used as a lookup name in some other system, a translation changes that name
    ''' between cultures, because nothing here keeps it fixed.
    ''' </summary>
    Public Shared ReadOnly Property commandBarName As String
        Get
            Return ResourceManager.GetString("commandBarName", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property commitComparison As String
        Get
            ' The value is recomputed on every access. Reading it twice across a Culture change
            ' can give two different strings.
            Return ResourceManager.GetString("commitComparison", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property compareEntireDrawings As String
        Get
            Return ResourceManager.GetString("compareEntireDrawings", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property compareSelectedPages As String
        Get
            Return ResourceManager.GetString("compareSelectedPages", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property comparisonInProgress As String
        Get
            Return ResourceManager.GetString("comparisonInProgress", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' A message built from this entry gets the text for whatever culture is current at the time of
    ''' the read. An error raised on a worker thread uses that worker's UI culture, unless Culture
    ''' is pinned.
    ''' </summary>
    Public Shared ReadOnly Property custListSrcError As String
        Get
            Return ResourceManager.GetString("custListSrcError", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property dgvAttributesTTip As String
        Get
            Return ResourceManager.GetString("dgvAttributesTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property dgvExportTemplatesTTip As String
        Get
            Return ResourceManager.GetString("dgvExportTemplatesTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property dgvPrecisionTTip As String
        Get
            Return ResourceManager.GetString("dgvPrecisionTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property dgvRangesTTip As String
        Get
            Return ResourceManager.GetString("dgvRangesTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property dgvVendorsTTip As String
        Get
            Return ResourceManager.GetString("dgvVendorsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property epdmParentChildRelationMssg As String
        Get
            ' Keys are opaque to this class. The literal "epdmParentChildRelationMssg" is passed
            ' through unchanged and only needs to match its resource entry.
            Return ResourceManager.GetString("epdmParentChildRelationMssg", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property excelWriteToFolderDenied As String
        Get
            Return ResourceManager.GetString("excelWriteToFolderDenied", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property faProjectOpenFilesWereRenamedMsg As String
        Get
            Return ResourceManager.GetString("faProjectOpenFilesWereRenamedMsg", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' When the entry is missing, Nothing is returned. A message box or log call receives that
    ''' Nothing and handles it in its own way.
    ''' </summary>
    Public Shared ReadOnly Property fileWasRemovedFromMRU As String
        Get
            Return ResourceManager.GetString("fileWasRemovedFromMRU", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' If assigned to a FileDialog Filter, every translation must keep the form of description and
    ''' pattern pairs separated by vertical bars. A translation with an odd number of parts makes
    ''' the Filter setter throw ArgumentException.
    ''' </summary>
    Public Shared ReadOnly Property filterAdobePDFType As String
        Get
            ' Worked count: "PDF|*.pdf" splits into 2 parts, which is even and accepted. An entry
            ' of "PDF files *.pdf" with no bar is 1 part, which is odd and rejected by the Filter
            ' setter.
            Return ResourceManager.GetString("filterAdobePDFType", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Also subject to the FileDialog pairing rule when combined with other filter strings. Joining
    ''' two entries needs a vertical bar between them.
    ''' </summary>
    Public Shared ReadOnly Property filterAllFiles As String
        Get
            ' Worked join: filterAdobePDFType & "|" & filterAllFiles gives 4 parts, 2 pairs, and
            ' FilterIndex 1 selects the first pair. If filterAdobePDFType is missing, the result
            ' "|All|*.*" has 3 parts and the Filter setter throws.
            Return ResourceManager.GetString("filterAllFiles", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterCommaSeparatedValue As String
        Get
            ' Worked join without a bar: "CSV|*.csv" & "All|*.*" becomes "CSV|*.csvAll|*.*", which
            ' has 3 parts. The Filter setter rejects it, and the pattern "*.csvAll" would never
            ' match a file anyway.
            Return ResourceManager.GetString("filterCommaSeparatedValue", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterDrawingFile As String
        Get
            Return ResourceManager.GetString("filterDrawingFile", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterEdrawingAssemblyType As String
        Get
            Return ResourceManager.GetString("filterEdrawingAssemblyType", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterEdrawingDrawingType As String
        Get
            Return ResourceManager.GetString("filterEdrawingDrawingType", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterEdrawingPartType As String
        Get
            Return ResourceManager.GetString("filterEdrawingPartType", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterExcelType As String
        Get
            ' The order in which filter entries are joined decides their FilterIndex. FilterIndex
            ' is 1-based, so the second pair joined has index 2, in every language.
            Return ResourceManager.GetString("filterExcelType", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterInspectionListXml As String
        Get
            Return ResourceManager.GetString("filterInspectionListXml", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterInspectionPackage As String
        Get
            Return ResourceManager.GetString("filterInspectionPackage", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterInspectionProject As String
        Get
            Return ResourceManager.GetString("filterInspectionProject", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' A translation may change the description text freely. The pattern part after the bar is
    ''' matched against file names, so a changed pattern changes which files the dialog lists.
    ''' </summary>
    Public Shared ReadOnly Property filterInspectionProjectTemplate As String
        Get
            Return ResourceManager.GetString("filterInspectionProjectTemplate", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterIXFATemplates As String
        Get
            Return ResourceManager.GetString("filterIXFATemplates", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterProjectFileType As String
        Get
            Return ResourceManager.GetString("filterProjectFileType", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterTemplateFilesOffice11 As String
        Get
            ' The keys "filterTemplateFilesOffice11" and "filterTemplateFilesOffice12" are
            ' separate lookups. Each must keep the description and pattern pairing on its own.
            Return ResourceManager.GetString("filterTemplateFilesOffice11", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterTemplateFilesOffice12 As String
        Get
            Return ResourceManager.GetString("filterTemplateFilesOffice12", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterXLSFiles As String
        Get
            Return ResourceManager.GetString("filterXLSFiles", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterXLSXFiles As String
        Get
            Return ResourceManager.GetString("filterXLSXFiles", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property filterXMLFiles As String
        Get
            ' Last filter entry. Any combined filter built from these entries needs every part
            ' present, because one Nothing entry shifts the pairing as in the filterAllFiles
            ' example.
            Return ResourceManager.GetString("filterXMLFiles", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' If passed to String.Format, every translation must use only the placeholder indices the
    ''' caller supplies. A stray brace or an extra index throws FormatException when the message is
    ''' built, not when the resource is read.
    ''' </summary>
    Public Shared ReadOnly Property fmtDbLoadError As String
        Get
            ' If this entry is missing, GetString returns Nothing, and String.Format called with a
            ' Nothing format throws ArgumentNullException. That is a different exception from the
            ' FormatException caused by a bad placeholder.
            Return ResourceManager.GetString("fmtDbLoadError", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property fmtDbSaveError As String
        Get
            ' Literal braces in a format translation must be doubled. "{{0}}" prints "{0}" as
            ' text, while a single unmatched "{" throws FormatException.
            Return ResourceManager.GetString("fmtDbSaveError", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property fmtDBValidationError As String
        Get
            ' Worked check: if a caller supplies two arguments, {0} and {1} are valid and {2}
            ' throws. A translation may reorder or repeat {0} and {1}, and it may also leave one
            ' out without error.
            Return ResourceManager.GetString("fmtDBValidationError", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Also subject to the String.Format rule. A FormatException here would surface while reporting
    ''' the original failure.
    ''' </summary>
    Public Shared ReadOnly Property fmtFileSerializationError As String
        Get
            Return ResourceManager.GetString("fmtFileSerializationError", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property fmtInitialDbLoad As String
        Get
            ' Format items may carry alignment or format specifiers, such as {0,10} or {0:N2}.
            ' Those specifiers follow the culture passed to String.Format, which is separate from
            ' the culture used for this lookup.
            Return ResourceManager.GetString("fmtInitialDbLoad", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Also subject to the String.Format rule when used as a composite format. The returned text
    ''' depends on the culture in effect at the moment of the read.
    ''' </summary>
    Public Shared ReadOnly Property fmtLoadDataForDrawingConfirm As String
        Get
            Return ResourceManager.GetString("fmtLoadDataForDrawingConfirm", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property fmtPropertyExists As String
        Get
            ' A translation that drops a placeholder still formats without error. The dropped
            ' value is simply not shown, so a missing argument in a message is hard to notice in
            ' testing.
            Return ResourceManager.GetString("fmtPropertyExists", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property fmtRemoveDrawingConfirm As String
        Get
            ' Confirmation text is read in the current culture. If the caller checks the user's
            ' answer by button result rather than by comparing text, the answer stays valid in
            ' every language.
            Return ResourceManager.GetString("fmtRemoveDrawingConfirm", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property fmtTemplateLoadError As String
        Get
            ' Same format rules as the other fmt entries. Test each satellite by actually
            ' formatting with the real argument count, because the mismatches only appear at that
            ' point.
            Return ResourceManager.GetString("fmtTemplateLoadError", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property helpFileMissing As String
        Get
            ' A missing entry returns Nothing here too. Any message that reports missing help
            ' would then be blank rather than absent.
            Return ResourceManager.GetString("helpFileMissing", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property hideCaptures As String
        Get
            Return ResourceManager.GetString("hideCaptures", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property includeComments As String
        Get
            ' "includeComments" and "includeCommentsTTip" are separate keys. Translating only one
            ' leaves the other on its fallback text.
            Return ResourceManager.GetString("includeComments", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property includeCommentsTTip As String
        Get
            Return ResourceManager.GetString("includeCommentsTTip", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Read like every other entry. A missing resource yields Nothing, and callers that concatenate
    ''' it get an empty segment.
    ''' </summary>
    Public Shared ReadOnly Property ixEditionName As String
        Get
            Return ResourceManager.GetString("ixEditionName", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property ixEditionNameLocal As String
        Get
            ' "ixEditionNameLocal" resolves independently of "ixEditionName". Both can be pinned
            ' by Culture like every other entry.
            Return ResourceManager.GetString("ixEditionNameLocal", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lblBalloonFillColorTTip As String
        Get
            ' The balloon label keys in this group are each read with their own GetString call.
            ' Missing ones return Nothing without affecting the rest.
            Return ResourceManager.GetString("lblBalloonFillColorTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lblBalloonStartValueTTip As String
        Get
            Return ResourceManager.GetString("lblBalloonStartValueTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lblBalloonStyleTTip As String
        Get
            Return ResourceManager.GetString("lblBalloonStyleTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lblBalloonTextColorTTip As String
        Get
            Return ResourceManager.GetString("lblBalloonTextColorTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lblBalloonTextSizeTTip As String
        Get
            Return ResourceManager.GetString("lblBalloonTextSizeTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lblColumnsTTip As String
        Get
            Return ResourceManager.GetString("lblColumnsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lblFailValue As String
        Get
            ' The keys "lblFailValue", "lblMargPassValue" and "lblPassValue" are distinct lookups.
            ' A caller that tells outcomes apart by comparing this text depends on the culture in
            ' effect.
            Return ResourceManager.GetString("lblFailValue", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lblMargPassValue As String
        Get
            Return ResourceManager.GetString("lblMargPassValue", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lblMaxBalloonCharactersTTip As String
        Get
            Return ResourceManager.GetString("lblMaxBalloonCharactersTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lblPassValue As String
        Get
            ' Worked mismatch: text stored while the English entry was active will not equal the
            ' same property read under a German culture. Only a comparison made within one culture
            ' holds.
            Return ResourceManager.GetString("lblPassValue", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lblRowsTTip As String
        Get
            Return ResourceManager.GetString("lblRowsTTip", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lcgLeaderLines As String
        Get
            ' Keys with short prefixes such as "lcg" and "lci" are still matched character for
            ' character. A one-letter slip between the two prefixes in the resource file makes
            ' both lookups miss.
            Return ResourceManager.GetString("lcgLeaderLines", resourceCulture)
        End Get
    End Property
    Public Shared ReadOnly Property lciShowLeadLines As String
        Get
            Return ResourceManager.GetString("lciShowLeadLines", resourceCulture)
        End Get
    End Property
    ''' <summary>
    ''' Localized like the rest. Each language's resource entry supplies its own text.
    ''' </summary>
    Public Shared ReadOnly Property lnkSupportMail As String
        Get
            ' Like every other entry, a missing key here returns Nothing rather than throwing. A
            ' caller that uses this text needs its own check for Nothing.
            Return ResourceManager.GetString("lnkSupportMail", resourceCulture)
        End Get
    End Property
End Class
