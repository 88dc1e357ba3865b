''' <summary>
''' Answers the message boxes that the program shows while an action runs, and gives their texts.
''' A Windows Forms timer ticks inside the message box's own loop.
''' </summary>
Friend Module MessageBoxes
    Function Answer(ByVal action As Action, Optional ByVal result As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "MessageBoxForm").ToList
                                       texts.Add(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f).ToString)
                                       f.DialogResult = result
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        Return texts
    End Function
End Module
