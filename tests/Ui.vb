<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Answers the program's screens as a user would: while act runs, each step is handed the next
' form that comes up (a message box, a dialog, a screen) and answers it. A step that fails, or
' 20 seconds gone, closes what came up, so that a broken job fails its test instead of hanging.
Module Ui
    Sub Modal(ByVal act As Action, ByVal ParamArray steps() As Action(Of Form))
        Dim todo As New Queue(Of Action(Of Form))(steps)
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim seen As New HashSet(Of Form)(before)
        Dim failure As Exception = Nothing, waiting As Form = Nothing
        Dim deadline = Now.AddSeconds(20)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso Not seen.Contains(x))
                               If failure IsNot Nothing OrElse Now > deadline Then
                                   For Each x In Application.OpenForms.Cast(Of Form).Where(Function(o) Not before.Contains(o)).Reverse().ToList()
                                       x.Close()
                                   Next
                               ElseIf f IsNot waiting Then
                                   ' A form is answered once it has stayed the newest for a tick: one
                                   ' that opens a message box from its Load has not come up yet.
                                   waiting = f
                               ElseIf f IsNot Nothing AndAlso todo.Count > 0 Then
                                   seen.Add(f)
                                   Dim [step] = todo.Dequeue()
                                   ' Posted, so that a step that opens another modal form leaves the timer free.
                                   f.BeginInvoke(Sub()
                                                     Try
                                                         [step](f)
                                                     Catch ex As Exception
                                                         failure = ex
                                                     End Try
                                                 End Sub)
                               End If
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
        If failure IsNot Nothing Then Throw New Exception("a step failed", failure)
        Assert.Empty(todo)
    End Sub

    ' The text of a message box.
    Function Said(ByVal f As Form) As String
        Return f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function

    Sub Click(ByVal link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ' Types a file name into a file dialog and presses its Save button.
    Sub Save(ByVal dialog As FileDialog, ByVal file As String)
        Dim part = Function(name As String) GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog)
        CType(part("fileNameComboBox"), ComboBox).Text = file
        CType(part("openSaveButton"), Button).PerformClick()
    End Sub
End Module
