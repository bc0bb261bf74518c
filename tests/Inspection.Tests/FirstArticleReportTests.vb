Imports System.Xml.Linq
Imports Inspection.FirstArticleDataLoader

''' <summary>
''' Tests that a report touching all three forms survives a save and load through a file, and that
''' loading anything else fails without throwing.
''' </summary>
Public Class FirstArticleReportTests

    ''' <summary>
    ''' The saved root element is expected in this namespace; the failure test also uses it to write
    ''' a well-formed element that is not a report.
    ''' </summary>
    Private Const SchemaNamespace As String = "http://schemas.net-inspect.com/2014/05/01/public"

    Private Shared Function Dec(value As Decimal) As DecimalBase
        ' Every decimal carries three places, so the original and the loaded report compare with
        ' the same place count in their serialized text.
        Return New DecimalBase With {.Value = value, .DecimalPlaces = 3}
    End Function

    Private Shared Function Characteristic(balloon As String, spec As CharacteristicSpecification) As FirstArticleCharacteristicType
        ' FeatureNumber comes from the balloon text, so the balloon must parse as a number: "2"
        ' gives a value of 2 with three places.
        Return New FirstArticleCharacteristicType With {.BalloonNumber = balloon, .FeatureNumber = Dec(CDec(balloon)), .Specification = spec}
    End Function

    <Fact>
    Public Sub ReportWithThreeFormsSavedToFileLoadsBackEqual()
        Dim formOne As New FirstArticleFormOneType With {.FairNumber = "FAI-7", .PartNumber = "P-100", .IsFull = True,
            .CompletionStatus = FirstArticleCompletionStatusEnumType.Complete,
            .Subassemblies = New FirstArticleSubassemblyCollection(),
            .Signature = New FirstArticleSignatureType With {.UserId = "jdoe", .Type = FirstArticleSignatureEnumType.Signature,
                .SignatureDate = New Date(2024, 5, 1), .Comments = "checked"}}
        formOne.Subassemblies.Items.Add(New FirstArticleSubassemblyType With {.PartNumber = "P-101", .PartName = "Bracket"})

        Dim formTwo As New FirstArticleFormTwoType With {.Materials = New FirstArticleMaterialCollection(), .Processes = New FirstArticleProcessCollection(),
            .FunctionalTests = New FirstArticleFunctionalTestCollection()}
        formTwo.Materials.Items.Add(New FirstArticleMaterialType With {.Material = "AL 6061-T6", .SpecificationNumber = "AMS 4027",
            .CustomerApprovalVerification = ApprovalVerificationEnumType.Verified})
        formTwo.Processes.Items.Add(New FirstArticleProcessType With {.Process = "Anodize", .SupplierName = "Coat Co"})
        formTwo.FunctionalTests.Items.Add(New FirstArticleFunctionalTestType With {.ProcedureNumber = "FT-1"})

        ' A diameter of 10 with tolerances of -0.05 and +0.05 and one numeric result, 10.012,
        ' whose exact decimal is checked after loading.
        Dim dimension = Characteristic("1", New CharacteristicSpecification With {.SpecificationType = SpecificationEnumType.Dimension,
            .Dimension = New DimensionSpecification With {.DimensionType = DimensionEnumType.Diameter, .Nominal = Dec(10D),
                .LowTolerance = Dec(-0.05D), .HighTolerance = Dec(0.05D), .ToleranceType = ToleranceEnumType.Tolerance, .Units = "mm"}})
        dimension.NumericResults.Add(New NumericMeasurement With {.Actual = Dec(10.012D), .SerialNumber = "SN1"})
        ' Modifiers is an array of nullable values, hence the CType to ModifiersEnumType? for each
        ' element.
        Dim segment As New GDTSegmentSpecification With {.ToleranceType = GeometricToleranceEnumType.Position,
            .ToleranceValue = New GDTTolerance With {.Zone = GDTZoneShapeEnumType.Cylindrical, .Tolerance = Dec(0.1D),
                .Modifiers = {CType(ModifiersEnumType.MaxMaterial, ModifiersEnumType?)}},
            .PrimaryDatum = New DatumReference With {.Datum = "A"},
            .SecondaryDatum = New DatumReference With {.Datum = "B", .Modifiers = {CType(ModifiersEnumType.MaxMaterial, ModifiersEnumType?)}}}
        Dim gdt = Characteristic("2", New CharacteristicSpecification With {.SpecificationType = SpecificationEnumType.GeometricTolerance,
            .GeometricTolerance = New GDTSpecification With {.GDTType = GDTEnumType.Location, .IsCylindrical = True,
                .Callout = New GDTCallout With {.Value = "|POS|0.1|A|B|", .FontId = FontEnumType.GDT}}})
        ' The segment goes into the Specifications collection of the newly built GDTSpecification,
        ' which the test relies on existing without being set.
        gdt.Specification.GeometricTolerance.Specifications.Add(segment)
        gdt.AttributeResults.Add(New AttributeMeasurement With {.IsPass = True})
        Dim note = Characteristic("3", New CharacteristicSpecification With {.SpecificationType = SpecificationEnumType.Note,
            .Note = New NoteSpecification With {.Value = "BREAK ALL SHARP EDGES", .MeasurementType = MeasurementEnumType.Attribute}})
        note.AttributeResults.Add(New AttributeMeasurement With {.IsPass = False, .MetrologyTechnicianUsername = "jdoe"})

        Dim formThree As New FirstArticleFormThreeType With {.Characteristics = New FirstArticleCharacteristicCollection()}
        formThree.Characteristics.Items.AddRange({dimension, gdt, note})
        Dim report As New FirstArticleReportType With {.Uid = "R-1", .FormOne = formOne, .FormTwo = formTwo, .FormThree = formThree,
            .Organization = New Organization With {.Name = "Supplier"}}

        ' GetTempFileName creates an empty file that SaveToFile overwrites; Finally removes it
        ' even when an assertion fails.
        Dim fileName = Path.GetTempFileName()
        Try
            report.SaveToFile(fileName)
            Dim root = XDocument.Load(fileName).Root
            Assert.Equal(XName.Get("FirstArticleReportType", SchemaNamespace), root.Name)

            Dim loaded = FirstArticleReportType.LoadFromFile(fileName)
            ' Comparing the serialized text of both reports checks the whole graph at once; the
            ' asserts below then check chosen values directly on the loaded objects.
            Assert.Equal(report.Serialize(), loaded.Serialize())
            Dim items = loaded.FormThree.Characteristics.Items
            Assert.Equal(10.012D, items(0).NumericResults.Single().Actual.Value)
            Dim loadedSegment = items(1).Specification.GeometricTolerance.Specifications.Single()
            Assert.Equal({"A", "B"}, {loadedSegment.PrimaryDatum.Datum, loadedSegment.SecondaryDatum.Datum})
            Assert.Equal(ModifiersEnumType.MaxMaterial, loadedSegment.ToleranceValue.Modifiers.Single())
            Assert.False(items(2).AttributeResults.Single().IsPass)
            Assert.Equal("AL 6061-T6", loaded.FormTwo.Materials.Items.Single().Material)
            Assert.Equal(New Date(2024, 5, 1), loaded.FormOne.Signature.SignatureDate)
        Finally
            File.Delete(fileName)
        End Try
    End Sub

    <Fact>
    Public Sub FileThatIsNotAReportLoadsAsFalseWithItsException()
        Dim fileName = Path.GetTempFileName()
        Try
            ' Two bad inputs: text that is not XML, and well-formed XML in the schema namespace
            ' whose root is an Organization, not a report.
            For Each content In {"not xml at all", "<Organization xmlns=""" & SchemaNamespace & """><Name>x</Name></Organization>"}
                File.WriteAllText(fileName, content)
                ' Both out values start as Nothing; on failure the overload is expected to return
                ' False, leave report Nothing and hand back an InvalidOperationException instead
                ' of throwing.
                Dim report As FirstArticleReportType = Nothing
                Dim failure As Exception = Nothing
                Assert.False(FirstArticleReportType.LoadFromFile(fileName, report, failure))
                Assert.Null(report)
                Assert.IsType(Of InvalidOperationException)(failure)
            Next
        Finally
            File.Delete(fileName)
        End Try
    End Sub

End Class
