<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Answers the program's screens as a user would: while act runs, each step is handed the next
' form that comes up (a message box, a dialog, a screen) and answers it.
Module Ui
    Sub Modal(ByVal act As Action, ByVal ParamArray steps() As Action(Of Form))
        Dim todo As New Queue(Of Action(Of Form))(steps)
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso Not seen.Contains(x))
                               If f IsNot Nothing AndAlso todo.Count > 0 Then
                                   seen.Add(f)
                                   ' Posted, so that a step that opens another modal form leaves the timer free.
                                   f.BeginInvoke(todo.Dequeue(), f)
                               End If
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
        Assert.Empty(todo)
    End Sub

    ' The text of a message box.
    Function Said(ByVal f As Form) As String
        Return f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function
End Module
