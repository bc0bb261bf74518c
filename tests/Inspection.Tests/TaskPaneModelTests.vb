Imports Inspection

Public Class TaskPaneModelTests

    ''' <summary>
    ''' This is the folder of the assembly holding ExtVendor; the tests expect Save to write
    ''' Vendors.xml and OutputTemplates.xml there.
    ''' </summary>
    Private Shared ReadOnly ProgramFolder As String = Path.GetDirectoryName(GetType(ExtVendor).Assembly.Location)

    <Fact>
    Public Sub VendorListIsSavedBesideTheProgramAndLoadedBack()
        Dim vendors As New ExtVendorsCollection()
        vendors.Add(New ExtVendor With {.VendorName = "Acme", .InspectionType = "Tightened", .ConsecutiveGoodLots = "3"})
        Assert.True(vendors.Save())

        ' The file is read back with Encoding.Default and parsed by the collection's shared
        ' DeserializeObject.
        Dim loaded = ExtVendorsCollection.DeserializeObject(File.ReadAllText(Path.Combine(ProgramFolder, "Vendors.xml"), Text.Encoding.Default))
        Assert.Equal({"Acme", "Tightened", "3"}, {loaded(0).VendorName, loaded(0).InspectionType, loaded(0).ConsecutiveGoodLots})
    End Sub

    <Fact>
    Public Sub OutputTemplatesAreSavedBesideTheProgramAndLoadedBack()
        Dim templates As New ExtOutputTemplateCollection()
        templates.Add(New ExtOutputTemplate With {.TemplateName = "Plain", .TemplatePath = "plain.xltx"})
        templates.Add(New ExtOutputTemplate With {.TemplateName = "AS9102", .TemplatePath = "as9102.xltx", .Multisheet = True, .Active = True})
        Assert.True(templates.Save())

        Dim loaded = ExtOutputTemplateCollection.DeserializeObject(File.ReadAllText(Path.Combine(ProgramFolder, "OutputTemplates.xml"), Text.Encoding.Default))
        Assert.Equal(2, loaded.Count)
        ' Of the two templates, ActiveTemplate is expected to return the one marked Active,
        ' together with its Multisheet flag.
        Assert.Equal("as9102.xltx", loaded.ActiveTemplate().TemplatePath)
        Assert.True(loaded.ActiveTemplate().Multisheet)
    End Sub

    <Fact>
    Public Sub ProjectTemplatesAreFoundInAFolderWithDefaultActiveAndReadBackFromProjectTemplatesXml()
        ' A new random folder under the temp path holds two empty .swidot files, so only these two
        ' can be found.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        File.WriteAllText(Path.Combine(folder, "Shop Default.swidot"), "")
        File.WriteAllText(Path.Combine(folder, "Customer.swidot"), "")

        Dim found = ExtProjectTemplateXML.Instance({folder})
        Assert.Equal(2, found.ProjectTemplateCollection.Count)
        ' Of the two files found, the one named Shop Default is expected to be the active
        ' template.
        Assert.Equal("Shop Default.swidot", found.ProjectTemplateCollection.ActiveTemplate().Template)

        found.Serialize()
        ' After Serialize, ProjectTemplateInstance is expected to give back the full path of the
        ' active template and the folder list exactly as passed in.
        Dim stored = ExtProjectTemplateXML.ProjectTemplateInstance
        Assert.Equal(Path.Combine(folder, "Shop Default.swidot"), stored.ProjectTemplateCollection.ActiveTemplate().Path)
        Assert.Equal({folder}, stored.TemplatePaths)
    End Sub

    <Fact>
    Public Sub ProjectTemplateOptionsSerializeIntoTheCallersString()
        Dim options As New ExtProjectTemplateOptions With {.Template = "Shop Default.swidot", .Active = True}
        Dim xml As String = Nothing
        ' SerializeObject fills the ByRef string and returns True. Deserializing that string gives
        ' back the template name.
        Assert.True(options.SerializeObject(xml))
        Assert.Equal("Shop Default.swidot", options.DeserializeObject(xml).Template)
    End Sub

    <Fact>
    Public Sub DebugLogIsWrittenInTheUserDataFolder()
        ExtDebugLogger.Instance.messageToLog("Vendor list loaded")
        ' The log is opened with FileShare.ReadWrite so the read does not clash with a writer that
        ' may still hold it open. Each logged line is expected to end with " :::: ".
        Using log As New FileStream(Path.Combine(ExtCommonModule.GetUserAppDataFolder(), "Debug.log"), FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim text = New StreamReader(log).ReadToEnd()
            Assert.Contains("File created :::: ", text)
            Assert.Contains("Vendor list loaded :::: ", text)
        End Using
    End Sub

End Class
