Imports Inspection

Public Class NoteRulesTests

    Private Shared Function NewNote(number As String, text As String) As ExtNote
        Dim note As New ExtNote()
        note.AttributeNumber = number
        note.ValueString = text
        Return note
    End Function

    <Fact>
    Public Sub NumberedNoteSplitsOnItsItemsIntoBaseDotOneAndTwo()
        ' The second argument is Nothing here. Items that start "1." and "2." are expected to
        ' become separate notes numbered 7.1 and 7.2 under the base 7, and each keeps its item
        ' prefix in its text.
        Dim parts = ExtNoteProcessor.SplitNote(NewNote("7", "1. Break edges" & vbLf & "2. Deburr"), Nothing).Cast(Of ExtNote)()
        Assert.Equal({"1. Break edges", "2. Deburr"}, parts.Select(Function(p) p.ValueString))
        Assert.Equal({"7.1", "7.2"}, parts.Select(Function(p) p.AttributeNumber))
    End Sub

    <Fact>
    Public Sub NoteWithoutItemNumbersSplitsOnLineBreaks()
        ' With no item numbers in the text, each line break ends a part, so two plain lines give
        ' two notes.
        Dim parts = ExtNoteProcessor.SplitNote(NewNote("7", "Break edges" & vbLf & "Deburr"), Nothing).Cast(Of ExtNote)()
        Assert.Equal({"Break edges", "Deburr"}, parts.Select(Function(p) p.ValueString))
    End Sub

    <Fact>
    Public Sub MergeNotesJoinsThePartsUnderTheBaseNumber()
        Dim merged = ExtNoteProcessor.MergeNotes(New ArrayList From {NewNote("7.1", "1. Break edges"), NewNote("7.2", "2. Deburr")})
        Assert.Equal("7", merged.AttributeNumber)
        ' The split accepts both CRLF and LF and drops empty entries, so the test only fixes the
        ' two item texts and their order, not which line break the merge writes between them.
        Assert.Equal({"1. Break edges", "2. Deburr"}, merged.ValueString.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

    <Fact>
    Public Sub SavingTheOneRowOfANoteWithoutNumberKeepsTheNote()
        Dim note = NewNote("", "Break edges")
        ' A note with an empty number opens the dialog with one row. Assert.Same checks that
        ' saving hands back the very same note object, not an equal copy.
        Using dialog As New ExtNoteExplosionForm(note, Nothing)
            dialog.Show()
            CType(dialog.Controls.Find("btnAutoExplode", True).Single(), Button).PerformClick()
            dialog.Close()
            Assert.Same(note, dialog.Notes.Cast(Of ExtNote)().Single())
        End Using
    End Sub

End Class
