' Lets the user edit a note that has been split into rows: the rows sit in a grid bound to
' ExplodedNoteBindingSource, where they can be deleted, moved and combined, and on closing they
' become child ExtNote objects in mSubNotes. Button states follow the grid selection. Every change
' to the row structure ends with UpdateNoteNumbers, so the numbers always match row order.
' mIgnoreEvents stops BeforeLeaveRow from prompting during removals made by the code, and
' mDirtyBit, set by memo edits, makes leaving a row or closing ask for confirmation.
' ExtNoteProcessor splits note text into children built by AddChildToNote and merges them back.
' The template classes hold settings that XmlSerializer turns into XML and back.
Imports System.Text.RegularExpressions
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Popup

Namespace Inspection
Partial Class ExtNoteExplosionForm
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs on every selection change. With exactly one row selected, Combine is off and Move
    ''' Up/Down depend on the row's position; for example, with 4 rows, selecting index 3 disables
    ''' Move Down because RowCount - 1 = 3. Any other count, including none, enables Combine and
    ''' disables both move buttons.
    ''' </summary>
    Private Sub GridView1_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles GridView1.SelectionChanged
        Dim selectedRows() As Integer = GridView1.GetSelectedRows
        If Not selectedRows Is Nothing AndAlso selectedRows.Count() = 1 Then
            'if one row is selected then disable the Combine button
            btnCombineRows.Enabled = False

            Dim selectedRow As Integer
            selectedRow = selectedRows(0)
            ' The grid row handle is used directly as the binding-source index, so grid rows must
            ' stay in the same order as the list.
            Dim expNote As ExplodedNote = ExplodedNoteBindingSource.Item(selectedRow)
            If Not expNote Is Nothing Then
                btnDeleteRow.Enabled = True
            Else
                btnDeleteRow.Enabled = False
            End If
            If selectedRow = 0 Then
                btnMoveRowUp.Enabled = False
            Else
                btnMoveRowUp.Enabled = True
            End If
            If selectedRow = GridView1.RowCount - 1 Then
                btnMoveRowDown.Enabled = False
            Else
                btnMoveRowDown.Enabled = True
            End If
        Else
            btnCombineRows.Enabled = True
            mDirtyBit = False

            btnMoveRowDown.Enabled = False
            btnMoveRowUp.Enabled = False
        End If

        'Ensure that DirtyBit is set to false. It can get messed up if you select a row and then the DirtyBit gets set to true
        'after selecting the row due to some processing of the note that doesn't add the superscript.
        'This should not trip the DirtyBit but apparently it does
        mDirtyBit = False

    End Sub

    ''' <summary>
    ''' The flag is raised around Clear so that BeforeLeaveRow does not prompt about unsaved memo
    ''' edits while the focused row disappears.
    ''' </summary>
    Private Sub btnDeleteAll_Click(sender As Object, e As EventArgs) Handles btnDeleteAll.Click
        mIgnoreEvents = True
        Me.ExplodedNoteBindingSource.Clear()
        btnDeleteAll.Enabled = False
        btnDeleteRow.Enabled = False
        btnCombineRows.Enabled = False
        mIgnoreEvents = False
    End Sub

    ''' <summary>
    ''' Removes every selected row and then renumbers the rest.
    ''' </summary>
    Private Sub btnDeleteRow_Click(sender As Object, e As EventArgs) Handles btnDeleteRow.Click
        Dim selectedRows() As Integer = GridView1.GetSelectedRows
        If Not selectedRows Is Nothing Then
            'Sort the array of selected rows ascending
            Array.Sort(selectedRows)
            mIgnoreEvents = True
            ' Removing from the highest index down keeps the indexes still pending valid. With
            ' rows {1,3} selected, removing 1 first would shift the old row 3 to index 2.
            For index As Integer = selectedRows.Count - 1 To 0 Step -1
                'Loop through selected rows descending and delete them
                ExplodedNoteBindingSource.RemoveAt(selectedRows(index))
            Next
            mIgnoreEvents = False
            Me.UpdateNoteNumbers()
        End If

        'Set focus to the first row selected, unless there is no row selected or top row is selected
        'then app focus on top row.
        If selectedRows.Count > 0 AndAlso selectedRows(0) > 0 Then
            ' Focus goes to the row just above the first removed one; deleting from index 2
            ' focuses index 1.
            Me.SetFocusedRow(selectedRows(0) - 1)
        ElseIf ExplodedNoteBindingSource.Count > 0 Then
            ' The top row was among those deleted, so focus falls back to the new first row.
            Me.SetFocusedRow(0)
        Else
            ' The list is now empty, so nothing is left to delete or combine.
            btnDeleteRow.Enabled = False
            btnDeleteAll.Enabled = False
            btnCombineRows.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Sets each NoteNumber to its 1-based position. After the third row moves up, it becomes
    ''' number 2. ToString shows this number in the grid.
    ''' </summary>
    Private Sub UpdateNoteNumbers()
        For index As Integer = 0 To Me.ExplodedNoteBindingSource.Count - 1
            'Update column Number on each row
            Dim expNote As ExplodedNote = Me.ExplodedNoteBindingSource.Item(index)
            expNote.NoteNumber = (index + 1).ToString
        Next
    End Sub

    ''' <summary>
    ''' Clearing first leaves only the target selected, which raises SelectionChanged again and
    ''' resets the buttons. A handle outside 0 to RowCount - 1 leaves nothing selected.
    ''' </summary>
    Private Sub SetFocusedRow(ByVal focusedRowHandle As Integer)
        GridView1.ClearSelection()
        If focusedRowHandle >= 0 AndAlso focusedRowHandle < GridView1.RowCount Then
            GridView1.SelectRow(focusedRowHandle)
            GridView1.FocusedRowHandle = focusedRowHandle
        End If
    End Sub

    ''' <summary>
    ''' Moves the single selected row up by one. The note is taken out and reinserted at index - 1,
    ''' so row 2 lands at index 1, and the focus follows it.
    ''' </summary>
    Private Sub btnMoveRowUp_Click(sender As Object, e As EventArgs) Handles btnMoveRowUp.Click
        Dim selectedRows() As Integer = GridView1.GetSelectedRows
        If Not selectedRows Is Nothing AndAlso selectedRows.Count() = 1 AndAlso selectedRows(0) > 0 Then
            'Check that none of the selected rows is the top most row.
            'Shouldn't be the case as button should be disabled but just in case
            If Not selectedRows Is Nothing AndAlso selectedRows.Count() = 1 Then
                'If the row index is not the top one then we can move the row up
                Dim selectedRowIndex As Integer = CInt(selectedRows(0))
                Dim expNote As ExplodedNote = ExplodedNoteBindingSource.Item(selectedRowIndex)
                ' Remove finds the item by Equals. ExplodedNote does not override Equals, so the
                ' comparison is by reference, and this exact instance is removed.
                ExplodedNoteBindingSource.Remove(expNote)

                ExplodedNoteBindingSource.Insert(selectedRowIndex - 1, expNote)
                Me.UpdateNoteNumbers()
                Me.SetFocusedRow(selectedRowIndex - 1)
            End If
        Else
            ' A click that does not come with exactly one row below the top leaves the list as it
            ' is and only disables the button.
            btnMoveRowUp.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the move up: the note is reinserted at index + 1, and the last row (RowCount - 1)
    ''' cannot move.
    ''' </summary>
    Private Sub btnMoveRowDown_Click(sender As Object, e As EventArgs) Handles btnMoveRowDown.Click
        Dim selectedRows() As Integer = GridView1.GetSelectedRows
        If Not selectedRows Is Nothing AndAlso selectedRows.Count() = 1 AndAlso selectedRows(0) < GridView1.RowCount - 1 Then
            'Check that none of the selected rows is the bottom most row.
            'Shouldn't be the case as button should be disabled but just in case
            If Not selectedRows Is Nothing AndAlso selectedRows.Count() = 1 Then
                'If the row index is not the bottom one then we can move the row down
                Dim selectedRowIndex As Integer = CInt(selectedRows(0))
                Dim expNote As ExplodedNote = ExplodedNoteBindingSource.Item(selectedRowIndex)
                ExplodedNoteBindingSource.Remove(expNote)

                ExplodedNoteBindingSource.Insert(selectedRowIndex + 1, expNote)
                Me.UpdateNoteNumbers()
                Me.SetFocusedRow(selectedRowIndex + 1)
            End If
        Else
            btnMoveRowDown.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Marks an unsaved edit; BeforeLeaveRow and FormClosing read mDirtyBit.
    ''' </summary>
    Private Sub MemoEdit1_EditValueChanged(sender As Object, e As EventArgs)
        mDirtyBit = True
    End Sub

    ''' <summary>
    ''' With unsaved edits, leaving the current row is blocked when userWantstoProceed returns
    ''' Cancel. This check is skipped while mIgnoreEvents is set.
    ''' </summary>
    Private Sub GridView1_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles GridView1.BeforeLeaveRow
        If Not mIgnoreEvents Then
            If mDirtyBit Then
                Dim dlgRetVal As DialogResult = userWantstoProceed()
                If dlgRetVal = DialogResult.Cancel Then
                    e.Allow = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When there are unsaved edits, Cancel keeps the form open, OK saves, and any other result
    ''' closes without saving. When there are none, closing always saves.
    ''' </summary>
    Private Sub ExtNoteExplosionForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mDirtyBit Then
            Dim dlgRetVal As DialogResult = userWantstoProceed()
            If dlgRetVal = DialogResult.Cancel Then
                e.Cancel = True
            ElseIf dlgRetVal = DialogResult.OK Then
                Me.saveAllNotes()
            End If
        Else
            saveAllNotes()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds mSubNotes from the grid rows in order, using the first number parsed from
    ''' mCADNote.AttributeNumber as the base.
    ''' </summary>
    Private Sub saveAllNotes()
        mSubNotes = New ArrayList
        Dim baseNumbers As Integer() = Inspection.ParseNumberFromString2(mCADNote.AttributeNumber)
        Dim startingNumber As Integer = 1

        ' With several rows, startingNumber is passed ByRef from 1, so base 7 with three rows
        ' gives 7.1, 7.2 and 7.3. Blank rows are skipped without using up a number.
        If ExplodedNoteBindingSource.Count > 1 And Not baseNumbers Is Nothing AndAlso baseNumbers.Length > 0 Then
            For index As Integer = 0 To ExplodedNoteBindingSource.Count - 1
                ExtNoteProcessor.AddChildToNote(mSubNotes, mCADNote, CType(ExplodedNoteBindingSource.Item(index), ExplodedNote).NoteText, baseNumbers(0), startingNumber)
            Next
        ElseIf ExplodedNoteBindingSource.Count = 1 AndAlso baseNumbers.Length > 0 Then
            ' A single row is passed index 0, so the child keeps the plain base number, for
            ' example "7". With no rows, mSubNotes stays empty.
            ExtNoteProcessor.AddChildToNote(mSubNotes, mCADNote, CType(ExplodedNoteBindingSource.Item(0), ExplodedNote).NoteText, baseNumbers(0), 0)
        End If
    End Sub

    ''' <summary>
    ''' Joins two or more selected rows into one. Their texts are concatenated in ascending order
    ''' with CRLF, the rows are removed from the bottom up, and one trimmed note is inserted at the
    ''' lowest selected position. Selecting rows 1 and 3 out of 4 leaves 3 rows, with the joined
    ''' text at index 1.
    ''' </summary>
    Private Sub btnCombineRows_Click(sender As Object, e As EventArgs) Handles btnCombineRows.Click
        Dim selectedRows() As Integer = GridView1.GetSelectedRows
        If Not selectedRows Is Nothing AndAlso selectedRows.Count() > 1 Then
            'If more than one row is selected then we create a new row with all the selected rows text except for attributeNumber
            Array.Sort(selectedRows)
            Dim newText As New StringBuilder
            ' This is only a provisional number; UpdateNoteNumbers overwrites it after the insert.
            Dim rowCounter As Integer = selectedRows(0) + 1
            For row As Integer = 0 To selectedRows.Count - 1
                'Loop through selected rows ascending and concatenate text
                Dim expNote As ExplodedNote = ExplodedNoteBindingSource.Item(selectedRows(row))
                newText.Append(expNote.NoteText).Append(vbCrLf)
            Next
            For index As Integer = selectedRows.Count - 1 To 0 Step -1
                ExplodedNoteBindingSource.RemoveAt(selectedRows(index)) 'Just delete them
            Next
            'We have collected all the text that we need, now we can insert a new row in its place
            ExplodedNoteBindingSource.Insert(selectedRows(0), New ExplodedNote(rowCounter, newText.ToString.Trim))
            Me.UpdateNoteNumbers()
        End If
    End Sub

    ''' <summary>
    ''' Inserts text at the caret of the popup memo editor, which is set when the popup opens, and
    ''' then moves the caret to the end of the inserted text. With Text "AB", caret 1 and pasted
    ''' "x", the result is "AxB" with the caret at 2. Only SelectionStart is used, so any selected
    ''' text stays in place. Nothing happens when the text is empty or no popup has opened.
    ''' </summary>
    Private Sub pasteText(ByVal text As String)
        If String.IsNullOrEmpty(text) = False AndAlso Not mSubNoteEdit Is Nothing Then
            Dim newText As String
            Dim selStart As Integer = 0
            If mSubNoteEdit.SelectionStart = 0 Then
                newText = text & mSubNoteEdit.Text
                selStart = text.Length
            ElseIf mSubNoteEdit.SelectionStart = mSubNoteEdit.Text.Length Then
                newText = mSubNoteEdit.Text & text
                selStart = newText.Length
            Else
                Dim start As String = mSubNoteEdit.Text.Substring(0, mSubNoteEdit.SelectionStart)
                newText = start & text & mSubNoteEdit.Text.Substring(mSubNoteEdit.SelectionStart)
                selStart = start.Length + text.Length
            End If
            Me.mSubNoteEdit.Text = newText
            Me.mSubNoteEdit.SelectionStart = selStart 'Respositions the cursor after the pasted text.
        End If
    End Sub

    ''' <summary>
    ''' Gives grid rows a tooltip with the full note text. The hit test turns the mouse position
    ''' into a row handle, which is used as the binding-source index.
    ''' </summary>
    Private Sub ToolTipController1_GetActiveObjectInfo(sender As Object, e As DevExpress.Utils.ToolTipControllerGetActiveObjectInfoEventArgs) Handles ToolTipController1.GetActiveObjectInfo
        If e.Info Is Nothing AndAlso e.SelectedControl.Equals(GridControl1) Then
            Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(GridControl1.MainView, DevExpress.XtraGrid.Views.Grid.GridView)

            'Retrieve the GridHitInfo class corresponding to the mouse position using CalcHitInfo.
            Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(e.ControlMousePosition)
            If hi.InRow Then
                Dim expNote As ExplodedNote = CType(Me.ExplodedNoteBindingSource.Item(hi.RowHandle), ExplodedNote)

                'Create a new ToolTipControlInfo object for the GridView and pass it to the ToolTip Controller 
                e.Info = New DevExpress.Utils.ToolTipControlInfo(GridView1.Name & hi.RowHandle.ToString(), expNote.NoteText)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Owner-draws each symbol menu item in GDTFont, with the text 16 px in from the left and 3 px
    ''' down. The brush is disposed after each draw.
    ''' </summary>
    Private Sub MenuItem_DrawItem(sender As Object, e As DrawItemEventArgs) _
   Handles MenuItemTotalRunout.DrawItem, MenuItemCircularRunout.DrawItem, MenuItemSurfaceProfile.DrawItem, MenuItemLineProfile.DrawItem, MenuItemSymmetry.DrawItem, _
   MenuItemConcentricity.DrawItem, MenuItemPosition.DrawItem, MenuItemParallelism.DrawItem, MenuItemPerpendicularity.DrawItem, MenuItemAngularity.DrawItem, _
   MenuItemDepth.DrawItem, MenuItemCountersink.DrawItem, MenuItemCounterbore.DrawItem, MenuItemPlusMinus.DrawItem, MenuItemDiameter.DrawItem, _
   MenuItemDegree.DrawItem, MenuItemAllAround.DrawItem, MenuItemFlatness.DrawItem, MenuItemCylindricity.DrawItem, MenuItemCircularity.DrawItem, MenuItemStraightness.DrawItem
        Dim font As Font = GDTFont
        Dim brush As New SolidBrush(e.ForeColor)
        e.DrawBackground()
        e.Graphics.DrawString(CType(sender, MenuItem).Text, font, brush, e.Bounds.Left + 16, e.Bounds.Top + 3, StringFormat.GenericTypographic)
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Sizes each item for GDTFont: the text width plus the check-mark width plus 30 px, and the
    ''' text height plus 2. A 40x14 text with a 13 px check gives 83x16. Fix truncates the
    ''' fractions.
    ''' </summary>
    Private Sub MenuItem_MeasureItem(sender As Object, e As MeasureItemEventArgs) _
    Handles MenuItemTotalRunout.MeasureItem, MenuItemCircularRunout.MeasureItem, MenuItemSurfaceProfile.MeasureItem, MenuItemLineProfile.MeasureItem, MenuItemSymmetry.MeasureItem, _
    MenuItemConcentricity.MeasureItem, MenuItemPosition.MeasureItem, MenuItemParallelism.MeasureItem, MenuItemPerpendicularity.MeasureItem, MenuItemAngularity.MeasureItem, _
    MenuItemDepth.MeasureItem, MenuItemCountersink.MeasureItem, MenuItemCounterbore.MeasureItem, MenuItemPlusMinus.MeasureItem, MenuItemDiameter.MeasureItem, _
    MenuItemDegree.MeasureItem, MenuItemAllAround.MeasureItem, MenuItemFlatness.MeasureItem, MenuItemCylindricity.MeasureItem, MenuItemCircularity.MeasureItem, MenuItemStraightness.MeasureItem
        Dim size As SizeF = e.Graphics.MeasureString(CType(sender, MenuItem).Text, GDTFont, 1024, StringFormat.GenericTypographic)
        size.Width += System.Windows.Forms.SystemInformation.MenuCheckSize.Width
        size.Width += 30
        e.ItemHeight = CInt(Fix(size.Height + 2))
        e.ItemWidth = CInt(Fix(size.Width))
    End Sub

    Private Sub ExtNoteExplosionForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    'MemoExEdit_Popup event handler occurs when Popup Form is opened
    Private Sub RepositoryItemMemoExEdit1_Popup(sender As Object, e As EventArgs) Handles RepositoryItemMemoExEdit1.Popup
        ' Access the popup window
        Dim popupEdit As DevExpress.Utils.Win.IPopupControl = CType(sender, DevExpress.Utils.Win.IPopupControl)
        ' The popup window of the memo-ex editor is cast to MemoExPopupForm so that its child
        ' controls can be reached.
        mSubNotePopupForm = CType(popupEdit.PopupWindow, MemoExPopupForm)
        For iix As Integer = 0 To mSubNotePopupForm.Controls.Count - 1
            Dim ctrl As System.Windows.Forms.Control = mSubNotePopupForm.Controls(iix)
        Next
        ' The editor is taken by position, as the third child control, so this depends on the
        ' order of the popup's controls. It gets the symbols context menu and GDTFont, and
        ' pasteText later writes into it.
        mSubNoteEdit = CType(mSubNotePopupForm.Controls(2), DevExpress.XtraEditors.MemoEdit)
        mSubNoteEdit.ContextMenu = Me.contextMenuCADSymbols2
        mSubNoteEdit.Font = Me.GDTFont
    End Sub

    ''' <summary>
    ''' On a right click, shows the CAD symbols menu at the click point, relative to mSubNoteEdit.
    ''' </summary>
    Private Sub mSubNotePopupForm_MouseClick(sender As Object, e As MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            contextMenuCADSymbols.Show(mSubNoteEdit, e.Location)
        End If
    End Sub

End Class

''' <summary>
''' One grid row: a number shown through ToString and the note text. The number is only valid until
''' the next UpdateNoteNumbers.
''' </summary>
Friend Class ExplodedNote
    Private mNoteNumber As Integer
    Private mNoteText As String

    Public Sub New(ByVal noteNumber As Integer, ByVal noteText As String)
        mNoteNumber = noteNumber
        mNoteText = noteText
    End Sub

    Public Overrides Function ToString() As String
        Return mNoteNumber
    End Function

    Public Property NoteNumber() As Integer
        Get
            Return mNoteNumber
        End Get
        Set(ByVal value As Integer)
            mNoteNumber = value
        End Set
    End Property

    Public Property NoteText() As String
        Get
            Return mNoteText
        End Get
        Set(ByVal value As String)
            mNoteText = value
        End Set
    End Property

End Class

<System.Runtime.InteropServices.ComVisible(False)> Public Class ExtNoteProcessor

    ''' <summary>
    ''' Splits a note's ValueString into child ExtNote objects, numbered from base.1. The default
    ''' pattern, in Multiline mode, matches at a line start one or more digits or letters (the "|"
    ''' inside the brackets is a literal), optional spaces, then ":", "." or "|", then whitespace,
    ''' as in "1. " or "A: ". With no match the text is split per line. Otherwise each child runs
    ''' from one match start to the next, and text before the first match becomes its own child.
    ''' </summary>
    Public Shared Function SplitNote(ByRef CADNote As Inspection.ExtNote, Optional ByVal splitCriteria As String = Nothing) As ArrayList
        Dim subNote As Inspection.ExtNote
        Dim subNotes As New ArrayList
        Dim regex As Regex
        If Not splitCriteria Is Nothing Then
            regex = New Regex(splitCriteria, RegexOptions.Multiline Or RegexOptions.Compiled Or RegexOptions.IgnorePatternWhitespace Or RegexOptions.CultureInvariant)
        Else
            regex = New Regex("^[\p{N}|\p{Lu}|\p{Ll}]+\s*[:|\.]\s+", RegexOptions.Multiline Or RegexOptions.Compiled Or RegexOptions.IgnorePatternWhitespace Or RegexOptions.CultureInvariant)
        End If

        subNote = CType(CADNote, Inspection.ExtNote)
        ' Only the first parsed number is used as the base for every child.
        Dim attrNumbers As Integer() = ParseNumberFromString2(subNote.AttributeNumber)
        Dim strValue As String = subNote.ValueString
        Dim strName As String = subNote.Name

        If Not String.IsNullOrEmpty(strValue) Then
            Dim matches As MatchCollection
            matches = regex.Matches(strValue)
            Dim preMatch, match As Match
            Dim counter As Integer = 1
            If matches.Count = 0 Then
                ' Only LF splits, so a CR before it stays on each piece. Blank pieces are dropped
                ' inside AddChildToNote.
                Dim separators() As Char = {CType(vbLf, Char)}
                Dim words() As String
                ' It is possible that we do not have an id for each row. Multiple rows may have to be grouped together
                words = strValue.Split(separators)
                For index As Integer = 0 To words.Length - 1
                    ' counter is passed ByRef, so each added line gets the next sub-number and a
                    ' lower R.
                    Inspection.ExtNoteProcessor.AddChildToNote(subNotes, subNote, words(index), attrNumbers(0), counter)
                Next
            Else
                For index As Integer = 0 To matches.Count - 1
                    match = matches(index)
                    Dim txt As String
                    ' Leading text is taken up to one character before the match, which drops the
                    ' newline there. For "Notes\n1. A\n2. B" the matches sit at 6 and 11, so this
                    ' gives "Notes" (Substring(0,5)).
                    If index = 0 AndAlso match.Index <> 0 Then
                        txt = strValue.Substring(0, match.Index - 1)
                        Inspection.ExtNoteProcessor.AddChildToNote(subNotes, subNote, txt, attrNumbers(0), counter)
                    End If
                    If index = matches.Count - 1 Then
                        If index > 0 Then
                            preMatch = matches(index - 1)
                            ' The segment ends one character before the next match. In the
                            ' example, Substring(6, 11-6-1) gives "1. A", and the last match then
                            ' gives "2. B" from Substring(11).
                            txt = strValue.Substring(preMatch.Index, match.Index - preMatch.Index - 1)
                            Inspection.ExtNoteProcessor.AddChildToNote(subNotes, subNote, txt, attrNumbers(0), counter)
                        End If
                        txt = strValue.Substring(match.Index)
                        Inspection.ExtNoteProcessor.AddChildToNote(subNotes, subNote, txt, attrNumbers(0), counter)
                    Else
                        If index > 0 Then
                            preMatch = matches(index - 1)
                            txt = strValue.Substring(preMatch.Index, match.Index - preMatch.Index - 1)
                            Inspection.ExtNoteProcessor.AddChildToNote(subNotes, subNote, txt, attrNumbers(0), counter)
                        End If
                    End If
                Next
            End If
        End If

        Return subNotes
    End Function

    ''' <summary>
    ''' Adds a child only when newNoteText holds more than whitespace; it must not be Nothing,
    ''' because Trim is called on it. The child is the object returned by
    ''' ExtDrariViaCharacteristic.Copy for the reference note, with the untrimmed text. A base of -1
    ''' clears the number. Because index is ByRef and rises only when a child is added, the caller's
    ''' counter moves only for real children.
    ''' </summary>
    Public Shared Sub AddChildToNote(ByRef subNotes As ArrayList, ByRef referenceNote As Inspection.ExtNote, ByVal newNoteText As String,
                                     ByVal baseNumber As Integer, ByRef index As Integer)

        Dim newNote As Inspection.ExtNote
        If Not String.IsNullOrEmpty(newNoteText.Trim) Then
            newNote = CType(Inspection.ExtDrariViaCharacteristic.Copy(referenceNote, False, False), Inspection.ExtNote)
            newNote.ValueString = newNoteText
            ' Index 2 lowers R by 0.02.
            newNote.R = newNote.R - (0.01 * index) ' Decrement values so that sort holds
            If index = 0 Then
                newNote.AttributeNumber = baseNumber.ToString
            Else
                ' Base 12 with index 2 gives "12.2"; index 0 keeps the plain "12".
                newNote.AttributeNumber = baseNumber.ToString & "." & index.ToString
            End If
            If baseNumber = -1 Then
                newNote.AttributeNumber = String.Empty
            End If
            subNotes.Add(newNote)
            index += 1
        End If

    End Sub

    ''' <summary>
    ''' The reverse of splitting: the first sub-note is the template, and each later text is added
    ''' after a blank line. "A" and "B" give "A", newline, empty line, "B", newline. The attribute
    ''' number becomes the first number parsed from the first sub-note, or empty when none parses. A
    ''' Nothing or empty list returns Nothing.
    ''' </summary>
    Public Shared Function MergeNotes(ByRef subNotes As ArrayList) As ExtNote
        Dim outputNote As ExtNote = Nothing
        If Not subNotes Is Nothing AndAlso subNotes.Count > 0 Then
            outputNote = CType(ExtDrariViaCharacteristic.Copy(subNotes(0), False, False), ExtNote)
            Dim baseNumbers As Integer() = ParseNumberFromString2(outputNote.AttributeNumber)
            Dim newNoteText As New StringBuilder(outputNote.ValueString)

            For index As Integer = 1 To subNotes.Count - 1
                ' The later sub-notes are copied only to read their text; the list itself is not
                ' changed.
                Dim subNote As Inspection.ExtNote = CType(Inspection.ExtDrariViaCharacteristic.Copy(subNotes(index), False, False), Inspection.ExtNote)
                newNoteText.AppendLine()
                newNoteText.AppendLine(subNote.ValueString)
            Next
            outputNote.ValueString = newNoteText.ToString
            If Not baseNumbers Is Nothing AndAlso baseNumbers.Count > 0 Then
                outputNote.AttributeNumber = baseNumbers(0).ToString()
            Else
                outputNote.AttributeNumber = String.Empty
            End If
        End If
        Return outputNote
    End Function
End Class

''' <summary>
''' Template settings. XmlSerializer reads and writes the public read/write properties, so these
''' property names are the XML element names.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Public Class ExtOutputTemplate
    Private mName As String
    Private mPath As String
    Private mMultisheet As Boolean
    Private mOutputType As String
    Private mActive As Boolean

    Public Property TemplateName() As String
        Get
            Return mName
        End Get
        Set(value As String)
            mName = value
        End Set
    End Property

    Public Property TemplatePath() As String
        Get
            Return mPath
        End Get
        Set(value As String)
            mPath = value
        End Set
    End Property

    Public Property Multisheet() As Boolean
        Get
            Return mMultisheet
        End Get
        Set(value As Boolean)
            mMultisheet = value
        End Set
    End Property

    Public Property OutputType() As String
        Get
            Return mOutputType
        End Get
        Set(value As String)
            mOutputType = value
        End Set
    End Property

    Public Property Active() As Boolean
        Get
            Return mActive
        End Get
        Set(value As Boolean)
            mActive = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a new instance from XML without using Me. On failure it shows the error and returns
    ''' Nothing.
    ''' </summary>
    Public Function DeserializeObject(strVendor As String) As ExtOutputTemplate
        'Deserialize an XML string into an ExtOutputTemplate object
        Dim objResult As ExtOutputTemplate = Nothing
        Try
            Dim XMLDocument As New Xml.Serialization.XmlSerializer(GetType(ExtOutputTemplate))
            Dim strmReader As New IO.StringReader(strVendor)
            objResult = CType(XMLDocument.Deserialize(strmReader), ExtOutputTemplate)
            strmReader.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return objResult
    End Function

    'Serialize the object into xml
    Public Function SerializeObject(ByRef strVendor As String) As Boolean
        Dim blnResult As Boolean
        Try
            Dim XMLDocument As New Xml.Serialization.XmlSerializer(GetType(ExtOutputTemplate))
            Dim strmWriter As New IO.StringWriter
            XMLDocument.Serialize(strmWriter, Me)
            strVendor = ""
            strVendor = strmWriter.ToString
            strmWriter.Close()
            blnResult = True
        Catch ex As Exception
            MsgBox(ex.ToString)
            blnResult = False
        End Try
        Return blnResult
    End Function

    ''' <summary>
    ''' Called for each item by the collection's resuscitate after deserialization. It assigns each
    ''' property back to its own backing field, so the stored values stay the same.
    ''' </summary>
    Public Sub Resuscitate()

        Try

            'Make writable data available in memory, else object is not 'modifiable'
            Dim _Workpath As String = My.Application.Info.DirectoryPath
            mName = Me.TemplateName
            mPath = Me.TemplatePath
            mOutputType = Me.OutputType

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
End Class


''' <summary>
''' Typed list of output templates over CollectionBase. It is saved to and loaded from XML, and each
''' instance runs its items' Resuscitate once.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Public Class ExtOutputTemplateCollection
    Inherits System.Collections.CollectionBase

    Private mResuscitated As Boolean = False

    Public Function Add(ByVal Item As Inspection.ExtOutputTemplate) As Integer
        Return List.Add(Item)
    End Function

    Default Public Property Item(ByVal key As Integer) As ExtOutputTemplate
        Get
            Return CType(List.Item(key), ExtOutputTemplate)
        End Get
        Set(ByVal value As ExtOutputTemplate)
            List.Item(key) = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the first non-Nothing item whose Active is set, so when several are active the
    ''' lowest index wins. Returns Nothing when none is active or the list is empty.
    ''' </summary>
    Public Function ActiveTemplate() As ExtOutputTemplate
        Dim template As ExtOutputTemplate = Nothing
        If Not List Is Nothing AndAlso List.Count > 0 Then
            For Each templateItem As ExtOutputTemplate In List
                If Not templateItem Is Nothing AndAlso templateItem.Active Then
                    template = templateItem
                    Exit For
                End If
            Next
        End If
        Return template
    End Function
    ''' <summary>
    ''' mResuscitated makes later calls do nothing. If an item throws, the error is shown and the
    ''' flag stays unset, so a later call tries again.
    ''' </summary>
    Friend Sub resuscitate()
        Try
            If Not mResuscitated Then
                For Each _item As ExtOutputTemplate In Me.InnerList
                    _item.Resuscitate()
                Next
                mResuscitated = True
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites OutputTemplates.xml in the application folder using the system default encoding.
    ''' The Finally block closes the writer even when serialization fails. The error is shown and
    ''' then thrown again, so the caller still sees it.
    ''' </summary>
    Public Function Save() As Boolean
        Dim fnm As String = ""
        Try
            fnm = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "OutputTemplates.xml")
            Dim sw As New System.IO.StreamWriter(fnm, False, System.Text.Encoding.Default)
            Try
                sw.Write(Me.Serialize)
            Finally
                sw.Close()
            End Try
            Return True
        Catch ex As Exception
            MsgBox("Error serializing to file: " & fnm & " (" & ex.Message & ")" & vbCrLf & vbCrLf & ex.ToString, , "Serialization Error")
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Me.GetType gives the serializer the runtime type of this collection.
    ''' </summary>
    Private Function Serialize() As String
        Dim x As New System.Xml.Serialization.XmlSerializer(Me.GetType)
        Dim sw As New System.IO.StringWriter
        x.Serialize(sw, Me)
        Return sw.ToString
    End Function
    ''' <summary>
    ''' Parses the XML, then runs resuscitate on the result. Any error is shown and Nothing is
    ''' returned.
    ''' </summary>
    Public Shared Function DeserializeObject(strOutputTypesCollection As String) As ExtOutputTemplateCollection
        Dim objResult As ExtOutputTemplateCollection = Nothing
        Try
            Dim XMLDocument As New Xml.Serialization.XmlSerializer(GetType(ExtOutputTemplateCollection))
            Dim strmReader As New IO.StringReader(strOutputTypesCollection)
            objResult = CType(XMLDocument.Deserialize(strmReader), ExtOutputTemplateCollection)
            strmReader.Close()
            objResult.resuscitate()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return objResult
    End Function


End Class

''' <summary>
''' The same typed-list pattern for ExtProjectTemplateOptions, with the first-active lookup and the
''' one-time resuscitate but without file save or load.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> Public Class ExtProjectTemplateCollection
    Inherits System.Collections.CollectionBase
    Private mResuscitated As Boolean = False

    Public Function Add(ByVal Item As Inspection.ExtProjectTemplateOptions) As Integer
        Return List.Add(Item)
    End Function

    Default Public Property Item(ByVal key As Integer) As ExtProjectTemplateOptions
        Get
            Return CType(List.Item(key), ExtProjectTemplateOptions)
        End Get
        Set(ByVal value As ExtProjectTemplateOptions)
            List.Item(key) = value
        End Set
    End Property

    Public Function ActiveTemplate() As ExtProjectTemplateOptions
        Dim template As ExtProjectTemplateOptions = Nothing
        If Not List Is Nothing AndAlso List.Count > 0 Then
            For Each templateItem As ExtProjectTemplateOptions In List
                If Not templateItem Is Nothing AndAlso templateItem.Active Then
                    template = templateItem
                    Exit For
                End If
            Next
        End If
        Return template
    End Function

    ''' <summary>
    ''' Runs each item's Resuscitate once per instance. An exception leaves the flag unset so the
    ''' next call retries.
    ''' </summary>
    Friend Sub resuscitate()
        Try
            If Not mResuscitated Then
                For Each _item As ExtProjectTemplateOptions In Me.InnerList
                    _item.Resuscitate()
                Next
                mResuscitated = True
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

End Class

End Namespace
