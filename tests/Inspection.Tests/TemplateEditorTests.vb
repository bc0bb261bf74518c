Imports Inspection

Public Class TemplateEditorTests

    <Fact>
    Public Sub ArgumentsAfterCustomBecomeCustomPropertyChoices()
        ' Each argument after "-custom" becomes one cbo_CustomProp item, in the order given.
        Using editor As New frm_xPathEditor({"templates", "params.xml", "-custom", "Colour", "Finish"})
            Dim combo = CType(editor.Controls.Find("cbo_CustomProp", True).Single(), ComboBox)
            Assert.Equal({"Colour", "Finish"}, combo.Items.Cast(Of String)())
        End Using
    End Sub

End Class
