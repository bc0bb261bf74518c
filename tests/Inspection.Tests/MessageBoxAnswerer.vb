' Windows Forms under Mono shares one message loop and one list of open forms: the tests run one
' at a time, so that no test answers another's message boxes.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the message boxes that an action shows on this thread, as a user closing them would, and
''' keeps their texts. A Windows Forms timer ticks inside the message box's own modal loop.
''' </summary>
Public Module MessageBoxAnswerer

    Public Function Answer(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(form) form.GetType().Name = "MessageBoxForm").ToList()
                        ' Mono keeps the message in msgbox_text; the caption is the form's Text.
                        Dim field = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        texts.Add(If(field Is Nothing, box.Text, CStr(field.GetValue(box))))
                        box.Close()
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

End Module
