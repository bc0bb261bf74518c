Imports System.Text

Namespace SolidWorksInspectionControl
''' <summary>
''' Text helpers of the note dialog, whose sub-note editor shows its text in the GDT (P22) font.
''' </summary>
Public NotInheritable Class SwConstants

    ''' <summary>
    ''' Pairs of a symbol as ordinary text writes it and the character the GDT font draws it with,
    ''' the same characters the dialog's symbol menu inserts.
    ''' </summary>
    Private Shared ReadOnly mP22Characters As String(,) = {
        {"Ø", "w"}, {"⌀", "w"}, {"±", ","}, {"°", "/"}, {"⌴", "$"}, {"⌵", "%"}, {"↧", "^"},
        {"⏤", "a"}, {"⏥", "b"}, {"○", "d"}, {"⌭", "e"}, {"⌒", "g"}, {"⌓", "h"},
        {"∠", "i"}, {"⟂", "j"}, {"⊥", "j"}, {"∥", "k"}, {"⌖", "n"}, {"◎", "o"}, {"⌯", "q"},
        {"↗", "u"}, {"⌰", "v"}}

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Replaces each symbol of ordinary text by its GDT font character; with toUnicode the other
    ''' way round. Other characters stay, so the text keeps its length.
    ''' </summary>
    Public Shared Function ConvertCharactersForP22Font(ByVal text As String, ByVal toUnicode As Boolean) As String
        If String.IsNullOrEmpty(text) Then Return text
        Dim result As New StringBuilder(text.Length)
        For Each character As Char In text
            Dim converted As String = character
            For index As Integer = 0 To mP22Characters.GetLength(0) - 1
                If mP22Characters(index, If(toUnicode, 1, 0)) = character Then
                    converted = mP22Characters(index, If(toUnicode, 0, 1))
                    Exit For
                End If
            Next
            result.Append(converted)
        Next
        Return result.ToString
    End Function

    ''' <summary>
    ''' True when the text holds at least one character.
    ''' </summary>
    Public Shared Function IsNonEmptyString(ByVal text As String) As Boolean
        Return Not String.IsNullOrEmpty(text)
    End Function

End Class
End Namespace
