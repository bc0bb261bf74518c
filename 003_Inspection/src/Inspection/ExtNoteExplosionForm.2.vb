' Lets the user split one CAD note into a numbered list of sub-notes shown in a grid bound to
' ExplodedNoteBindingSource, then hands the result back through the Notes property. Both
' constructors load the note text into memoMainNote with LF turned into CRLF, and the list-taking
' constructor also fills the grid at once. The grid can later be rebuilt from the memo text with
' Auto Explode, or grown one row at a time from the memo's selected text. The context-menu
' handlers all edit mSubNoteEdit: cut, copy and paste, insert GD&T symbols, and convert typed or
' pasted characters through ConvertCharactersForP22Font.
Imports system.io
Imports SolidWorksInspectionControl.SwConstants

Namespace Inspection
Partial Class ExtNoteExplosionForm
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Member variables"

    ''' <summary>
    ''' Reset to False by both constructors.
    ''' </summary>
    Private mDirtyBit As Boolean = False
    ''' <summary>
    ''' Raised only while the binding source is being cleared, and set back to False by the Finally
    ''' blocks even when the split throws.
    ''' </summary>
    Private mIgnoreEvents As Boolean = False
    ''' <summary>
    ''' Starts as Nothing; the menu handlers use mSubNoteEdit without a null check, so it must be
    ''' assigned before the context menu is used.
    ''' </summary>
    Private WithEvents mSubNotePopupForm As DevExpress.XtraEditors.Popup.MemoExPopupForm = Nothing
    Private WithEvents mSubNoteEdit As DevExpress.XtraEditors.MemoEdit = Nothing
    Private GDTFont As Font = New Font("SOLIDWORKS GDT", 10)
#End Region

#Region "Construction / Destruction"

    ''' <summary>
    ''' Merges the incoming notes into mCADNote for display but passes the original list to
    ''' populateExplodedNotes, so two or more notes become grid rows as they are rather than being
    ''' re-split. InitializeComponent must run first because the controls are used right after it.
    ''' </summary>
    Public Sub New(ByRef notes As ArrayList,
                   ByVal splitCriteria As String)
        InitializeComponent()
        mCADNote = ExtNoteProcessor.MergeNotes(notes)
        mSplitCriteria = splitCriteria

        mIgnoreEvents = False
        mDirtyBit = False

        ' ValueString separates lines with bare LF, which the memo would not show as line breaks;
        ' populateExplodedNotesBasic turns CRLF back into LF before splitting.
        mNoteText = mCADNote.ValueString.Replace(vbLf, vbCrLf)
        memoMainNote.Text = mNoteText

        setResourceStrings()
        populateExplodedNotes(notes)
    End Sub

    ''' <summary>
    ''' Unlike the list constructor, this one leaves the grid empty until the user runs Auto Explode
    ''' or adds rows from a selection.
    ''' </summary>
    Public Sub New(ByRef CADNote As ExtNote,
                   ByVal splitCriteria As String)
        InitializeComponent()
        mCADNote = CADNote
        mSplitCriteria = splitCriteria

        mIgnoreEvents = False
        mDirtyBit = False

        mNoteText = CADNote.ValueString.Replace(vbLf, vbCrLf)
        memoMainNote.Text = mNoteText

        setResourceStrings()
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' The array list of ext note objects resulting from the editing process.
    ''' </summary>
    Public ReadOnly Property Notes() As ArrayList
        Get
            ' Falls back to a new one-element list holding the unsplit note, so callers never get
            ' Nothing or an empty list.
            If Not mSubNotes Is Nothing AndAlso mSubNotes.Count > 0 Then
                Return mSubNotes
            Else
                Return New ArrayList() From {mCADNote}
            End If
        End Get
    End Property

#End Region

#Region "Private methods"

    Private Sub setResourceStrings()
        Text = AppStrings.txtExplodeNote
        LabelControl1.Text = AppStrings.txtEntireNote
        btnOk.Text = AppStrings.txtSave
        btnCancel.Text = AppStrings.txtCancel
        memoMainNote.ToolTip = AppStrings.txtOriginalNoteTTip
        btnCreateNote.ToolTip = AppStrings.txtAddRow
        btnCopy.ToolTip = AppStrings.toolTipCopyText
        btnCombineRows.ToolTip = AppStrings.toolTipCombineRows
        btnMoveRowUp.ToolTip = AppStrings.toolTipMoveRowUp
        btnMoveRowDown.ToolTip = AppStrings.toolTipMoveRowDown
        btnDeleteRow.ToolTip = AppStrings.toolTipDeleteRow
        btnDeleteAll.ToolTip = AppStrings.toolTipDeleteAllRows
        NoteText.Caption = AppStrings.txtNote
    End Sub

    ''' <summary>
    ''' Re-splits the current memo text, which the user may have edited, not mCADNote. The binding
    ''' source is cleared first, so Count + 1 numbers the rows from 1: a split into three notes
    ''' gives rows 1, 2 and 3, and focus moves to row index 2.
    ''' </summary>
    Private Sub populateExplodedNotesBasic()
        Try
            mIgnoreEvents = True
            ExplodedNoteBindingSource.Clear()
            mIgnoreEvents = False
            ' With an empty memo the grid stays cleared and Delete All is not enabled.
            If Not String.IsNullOrEmpty(memoMainNote.Text) Then
                Dim note As New ExtNote
                ' Back to LF: the split drops one character (the LF) before each item.
                note.ValueString = memoMainNote.Text.Replace(vbCrLf, vbLf)
                ' The temporary note always gets attribute number "1"; only its ValueString is
                ' copied into the rows.
                note.AttributeNumber = "1"
                Dim rawNotes As ArrayList = ExtNoteProcessor.SplitNote(note, mSplitCriteria)
                For i As Integer = 0 To rawNotes.Count - 1
                    ExplodedNoteBindingSource.Add(New ExplodedNote(ExplodedNoteBindingSource.Count + 1, CType(rawNotes(i), ExtNote).ValueString))
                Next
                btnDeleteAll.Enabled = True
                SetFocusedRow(GridView1.RowCount - 1)
            End If
        Catch ex As Exception
            ' Any failure is rethrown as a plain Exception whose message is the localized failure
            ' text followed by the original message.
            Throw New Exception(AppStrings.msgNoteExplosionFailed + ex.Message)
        Finally
            mIgnoreEvents = False
        End Try
    End Sub

    ''' <summary>
    ''' With zero or one incoming note, the merged mCADNote is split by mSplitCriteria; with two or
    ''' more, each incoming note becomes one row unchanged.
    ''' </summary>
    Private Sub populateExplodedNotes(ByRef notes As ArrayList)
        Try
            mIgnoreEvents = True
            ExplodedNoteBindingSource.Clear()
            Dim subNotes As ArrayList
            If notes.Count <= 1 Then
                subNotes = ExtNoteProcessor.SplitNote(mCADNote, mSplitCriteria)
            Else
                subNotes = notes
            End If

            ' Lowered before any row is added, so only the Clear runs with the flag raised.
            mIgnoreEvents = False
            If Not subNotes Is Nothing AndAlso subNotes.Count > 0 Then
                For Each mNote As ExtNote In subNotes
                    ExplodedNoteBindingSource.Add(New ExplodedNote(ExplodedNoteBindingSource.Count + 1, mNote.ValueString))
                Next
                SetFocusedRow(GridView1.RowCount - 1)
                btnDeleteAll.Enabled = True
            End If
        Catch ex As Exception
            Throw New Exception(AppStrings.msgNoteExplosionFailed + ex.Message)
        Finally
            mIgnoreEvents = False
        End Try
    End Sub

#Region "Popup menu event handler"

    ''' <summary>
    ''' Removes the selection by rebuilding the text from substrings. Example: text "ABCDE" with
    ''' SelectionStart 1 and length 2 takes the last branch, giving "A" &amp; "DE" = "ADE", puts
    ''' "BC" on the clipboard and leaves the caret at 1. A selection covering the whole text gives
    ''' "".
    ''' </summary>
    Private Sub toolStripMenuCut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItemCut.Click
        ' Captured before the text is replaced, because replacing the text loses the selection.
        Dim selectedText As String = mSubNoteEdit.SelectedText
        If Not IsNonEmptyString(selectedText) Then
            Return
        End If
        Dim restOfTheText As String
        Dim selStart As Integer = mSubNoteEdit.SelectionStart
        If selStart = 0 Then
            If mSubNoteEdit.SelectionLength = mSubNoteEdit.Text.Length Then
                restOfTheText = ""
            Else
                restOfTheText = mSubNoteEdit.Text.Substring(0 + mSubNoteEdit.SelectionLength)
            End If
        ElseIf ((selStart + mSubNoteEdit.SelectionLength) = mSubNoteEdit.Text.Length) Then
            restOfTheText = mSubNoteEdit.Text.Substring(0, selStart)
        Else
            restOfTheText = mSubNoteEdit.Text.Substring(0, selStart) & mSubNoteEdit.Text.Substring(selStart + mSubNoteEdit.SelectionLength)
        End If
        mSubNoteEdit.Text = restOfTheText
        Clipboard.SetText(selectedText)
        ' Puts the caret back where the removed text began.
        mSubNoteEdit.SelectionStart = selStart
    End Sub

    Private Sub toolStripMenuItemCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemCopy.Click
        If IsNonEmptyString(mSubNoteEdit.SelectedText) Then
            Clipboard.SetText(mSubNoteEdit.SelectedText)
        End If
    End Sub

    Private Sub toolStripMenuItemPaste_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemPaste.Click
        ' A normal paste runs the clipboard text through the P22 character conversion, while the
        ' P22 paste below inserts it unchanged.
        Dim t As String = ConvertCharactersForP22Font(Clipboard.GetText, False)
        pasteText(t)
    End Sub

    Private Sub toolStripMenuPasteP22_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemPasteP22.Click
        pasteText(Clipboard.GetText)
    End Sub

#Region "Characters for P22 Font"

    ''' <summary>
    ''' Each symbol handler writes the menu item's own Text into the current selection, so the
    ''' inserted glyph is whatever that item displays.
    ''' </summary>
    Private Sub toolStripMenuItemStraightness_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemStraightness.Click
        mSubNoteEdit.SelectedText = MenuItemStraightness.Text
    End Sub

    Private Sub toolStripMenuItemFlatness_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemFlatness.Click
        mSubNoteEdit.SelectedText = MenuItemFlatness.Text
    End Sub

    Private Sub toolStripMenuItemCircularity_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemCircularity.Click
        mSubNoteEdit.SelectedText = MenuItemCircularity.Text
    End Sub

    Private Sub toolStripMenuItemCylindricity_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemCylindricity.Click
        mSubNoteEdit.SelectedText = MenuItemCylindricity.Text
    End Sub

    Private Sub toolStripMenuItemDiameter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemDiameter.Click
        mSubNoteEdit.SelectedText = MenuItemDiameter.Text
    End Sub

    Private Sub toolStripMenuItemPlusMinus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemPlusMinus.Click
        mSubNoteEdit.SelectedText = MenuItemPlusMinus.Text
    End Sub

    Private Sub toolStripMenuItemDegree_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemDegree.Click
        mSubNoteEdit.SelectedText = MenuItemDegree.Text
    End Sub

    Private Sub toolStripMenuItemAllAround_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemAllAround.Click
        mSubNoteEdit.SelectedText = MenuItemAllAround.Text
    End Sub

    Private Sub toolStripMenuItemCounterbore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemCounterbore.Click
        mSubNoteEdit.SelectedText = MenuItemCounterbore.Text
    End Sub

    Private Sub toolStripMenuItemCountersink_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemCountersink.Click
        mSubNoteEdit.SelectedText = MenuItemCountersink.Text
    End Sub

    Private Sub toolStripMenuItemDepth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemDepth.Click
        mSubNoteEdit.SelectedText = MenuItemDepth.Text
    End Sub

    Private Sub toolStripMenuItemPosition_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemPosition.Click
        mSubNoteEdit.SelectedText = MenuItemPosition.Text
    End Sub

    Private Sub toolStripMenuItemConcentricity_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemConcentricity.Click
        mSubNoteEdit.SelectedText = MenuItemConcentricity.Text
    End Sub

    Private Sub toolStripMenuItemSymmetry_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemSymmetry.Click
        mSubNoteEdit.SelectedText = MenuItemSymmetry.Text
    End Sub

    Private Sub toolStripMenuItemAngularity_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemAngularity.Click
        mSubNoteEdit.SelectedText = MenuItemAngularity.Text
    End Sub

    Private Sub toolStripMenuItemPerpendicularity_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemPerpendicularity.Click
        mSubNoteEdit.SelectedText = MenuItemPerpendicularity.Text
    End Sub

    Private Sub toolStripMenuItemParallelism_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemParallelism.Click
        mSubNoteEdit.SelectedText = MenuItemParallelism.Text
    End Sub

    Private Sub toolStripMenuItemLineProfile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemLineProfile.Click
        mSubNoteEdit.SelectedText = MenuItemLineProfile.Text
    End Sub

    Private Sub toolStripMenuItemSurfaceProfile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemSurfaceProfile.Click
        mSubNoteEdit.SelectedText = MenuItemSurfaceProfile.Text
    End Sub

    Private Sub toolStripMenuItemLineRunout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemCircularRunout.Click
        mSubNoteEdit.SelectedText = MenuItemCircularRunout.Text
    End Sub

    Private Sub toolStripMenuItemTotalRunout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemTotalRunout.Click
        mSubNoteEdit.SelectedText = MenuItemTotalRunout.Text
    End Sub

    ''' <summary>
    ''' Converts each typed character, but only the first character of the converted string is kept,
    ''' so a result of several characters is cut to one.
    ''' </summary>
    Private Sub mSubNoteEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mSubNoteEdit.KeyPress
        e.KeyChar = ConvertCharactersForP22Font(e.KeyChar.ToString, False)(0)
    End Sub

#End Region


#End Region

#End Region

#Region "Event handlers"

    ''' <summary>
    ''' Adds the selected part of the main note as a new row numbered after the existing rows and
    ''' focuses it; nothing happens without a selection.
    ''' </summary>
    Private Sub btnCreateNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateNote.Click
        If Not String.IsNullOrEmpty(memoMainNote.SelectedText) Then
            ExplodedNoteBindingSource.Add(New ExplodedNote(ExplodedNoteBindingSource.Count + 1, memoMainNote.SelectedText))
            btnDeleteAll.Enabled = True
            SetFocusedRow(GridView1.RowCount - 1)
        End If
    End Sub

    ''' <summary>
    ''' Puts the main-note selection in front of the sub-note text with a CRLF between them; the
    ''' next handler appends it after in the same way.
    ''' </summary>
    Private Sub btnAppendBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not String.IsNullOrEmpty(memoMainNote.SelectedText) Then
            mSubNoteEdit.Text = memoMainNote.SelectedText + vbCrLf + mSubNoteEdit.Text
        End If
    End Sub

    Private Sub btnAppendAfter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not String.IsNullOrEmpty(memoMainNote.SelectedText) Then
            mSubNoteEdit.Text = mSubNoteEdit.Text + vbCrLf + memoMainNote.SelectedText
        End If
    End Sub

    ''' <summary>
    ''' Throws away the current rows, including any manual edits, and re-splits the memo text.
    ''' </summary>
    Private Sub btnAutoExplode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoExplode.Click
        populateExplodedNotesBasic()
    End Sub

    ''' <summary>
    ''' Copies only the main note's selection; with no selection the clipboard is left as it was.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        If Not String.IsNullOrEmpty(memoMainNote.SelectedText) Then
            Clipboard.SetText(memoMainNote.SelectedText)
        End If
    End Sub

    Private Sub btnPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Inserts the clipboard text at SelectionStart and ignores SelectionLength, so selected
        ' text is kept, not replaced: "ABCD" with the caret at 2 and "X" on the clipboard becomes
        ' "ABXCD".
        mSubNoteEdit.Text = mSubNoteEdit.Text.Substring(0, mSubNoteEdit.SelectionStart) + Clipboard.GetText + mSubNoteEdit.Text.Substring(mSubNoteEdit.SelectionStart)
    End Sub


#End Region

#Region "Do things with user"

    ''' <summary>
    ''' Returns OK every time without asking the user.
    ''' </summary>
    Private Function userWantstoProceed() As DialogResult
        Return DialogResult.OK
    End Function

#End Region

End Class
End Namespace
