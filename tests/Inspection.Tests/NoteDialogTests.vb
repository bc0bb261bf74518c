Imports Inspection

Public Class NoteDialogTests

    ''' <summary>
    ''' Runs an action that shows the note dialog modally and, once the dialog is up, answers it with
    ''' its own buttons from a Windows Forms timer ticking in the dialog's modal loop.
    ''' </summary>
    Private Shared Sub AnswerNoteDialog(ByVal answer As Action(Of ExtNoteExplosionForm), ByVal action As Action)
        ' An exception in the tick handler would be raised inside the dialog's modal loop, so it
        ' is kept here and rethrown once action returns.
        Dim failure As Exception = Nothing
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    Dim dialog = Application.OpenForms.OfType(Of ExtNoteExplosionForm)().FirstOrDefault()
                    ' The timer ticks every 100 ms until the dialog opens; stopping it first means
                    ' answer runs only once.
                    If dialog Is Nothing Then Return
                    timer.Stop()
                    Try
                        answer(dialog)
                    Catch ex As Exception
                        failure = ex
                        ' Closing the dialog ends its modal loop, so action returns and the kept
                        ' failure can be rethrown.
                        dialog.Close()
                    End Try
                End Sub
            timer.Start()
            action()
        End Using
        If failure IsNot Nothing Then Throw New InvalidOperationException("The note dialog failed.", failure)
    End Sub

    Private Shared Function Rows(ByVal dialog As ExtNoteExplosionForm) As String()
        ' Each row as its number and text joined by a space, in binding order.
        Return dialog.ExplodedNoteBindingSource.Cast(Of ExplodedNote)().Select(Function(r) r.NoteNumber & " " & r.NoteText).ToArray()
    End Function

    <Fact>
    Public Sub SplitNoteFromTheGridMenuGivesRowsNumberedBaseDotOneAndTwo()
        Using form As New Form(), pane As New XCTUserControl()
            form.Controls.Add(pane)
            form.Show()
            pane.DataSource = NewDrawing()
            pane.UpdateDataControls(False)
            Dim view = pane.gridViewCharacteristics
            ' Row 2 of the grid is a note; its text gets two numbered lines separated by a line
            ' feed.
            CType(view.GetRow(2), ExtNote).ValueString = "1. DEBURR" & vbLf & "2. BREAK EDGES"
            pane.SelectItem(2)

            ' The dialog helper runs inside Answer so that a message box shown during the split
            ' would be closed and recorded; none is expected.
            Dim messages = MessageBoxAnswerer.Answer(
                Sub() AnswerNoteDialog(Sub(dialog)
                                           dialog.btnAutoExplode.PerformClick()
                                           dialog.btnOk.PerformClick()
                                       End Sub,
                                       Sub() pane.contextMenuItemNoteSplit.PerformClick()))

            Assert.Empty(messages)
            Dim shown = pane.gridCtrlCharacteristics.Rows.Cast(Of DataGridViewRow)()
            ' Auto-explode splits the note at position 3 into 3.1 and 3.2; the rows around it keep
            ' their numbers.
            Assert.Equal({"1", "2", "3.1", "3.2", "4"}, shown.Select(Function(r) CStr(r.Cells("gridColCharNo").Value)))
            Assert.Equal({"25.4", "12.7", "1. DEBURR", "2. BREAK EDGES", "8.0"}, shown.Select(Function(r) CStr(r.Cells("gridColSpec").Value)))

            ' Saved as XML without the first part and loaded back, the second part keeps its
            ' subgroup and can be removed.
            Dim first As ExtNote = view.GetRow(2)
            first.Parent.RemoveChild(first)
            ' ExtDimension and ExtNote are listed as extra types so the serializer can write and
            ' read them among the drawing's children.
            Dim serializer As New Xml.Serialization.XmlSerializer(GetType(ExtCADDrawing), {GetType(ExtDimension), GetType(ExtNote)})
            Dim saved As New IO.StringWriter()
            serializer.Serialize(saved, pane.DataSource)
            Dim loaded As ExtCADDrawing = serializer.Deserialize(New IO.StringReader(saved.ToString()))
            Dim note As ExtCADAnnotation = CType(loaded.Children(0), ExtSheet).Children.OfType(Of ExtCADAnnotation)().Single()
            Dim second As ExtNote = note.Children(0)
            Assert.Equal({"2. BREAK EDGES"}, {second.ValueString})
            ' After the round trip, removing the remaining part is expected to return 0, while
            ' SubGroupCount still reads 2, the count from before the first part was removed.
            Assert.Equal({0, 2}, {note.RemoveChild(second), note.SubGroupCount})
        End Using
    End Sub

    <Fact>
    Public Sub MiddleRowMovesDownAndIsDeletedWithTheRowsRenumbered()
        Dim note As New ExtNote()
        note.AttributeNumber = "4"
        note.ValueString = "1. A" & vbLf & "2. B" & vbLf & "3. C"
        ' Shown modeless, so each button click runs synchronously within the test.
        Using dialog As New ExtNoteExplosionForm(note, Nothing)
            dialog.Show()
            dialog.btnAutoExplode.PerformClick()

            dialog.GridView1.ClearSelection()
            ' With the selection cleared, the focused row, handle 1 (2. B), is the one the button
            ' acts on.
            dialog.GridView1.FocusedRowHandle = 1
            dialog.btnMoveRowDown.PerformClick()
            ' Moving down swaps it with 3. C; the numbers follow the new positions.
            Assert.Equal({"1 1. A", "2 3. C", "3 2. B"}, Rows(dialog))

            dialog.GridView1.ClearSelection()
            dialog.GridView1.FocusedRowHandle = 1
            ' Handle 1 is now 3. C; deleting it leaves 2. B, renumbered from 3 to 2.
            dialog.btnDeleteRow.PerformClick()
            Assert.Equal({"1 1. A", "2 2. B"}, Rows(dialog))
            dialog.Close()
        End Using
    End Sub

End Class
