Namespace 金馆长熊猫表情生成器
Public Class 登录

    ''' <summary>
    ''' Both fields must be filled before any server call. Doubling each quote keeps the typed text
    ''' inside its SQL literal. A matching user and password returns that user name as one row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Or TextBox2.Text = "" Then
            MsgBox("请输入用户名和密码！", MsgBoxStyle.Exclamation)
        Else
            ' A select with no row answers "error".
            Dim reg As String = access.sqloperation("select 用户名 from 用户 where 用户名='" & Replace(TextBox1.Text, "'", "''") & "' and 密码='" & Replace(TextBox2.Text, "'", "''") & "'")
            If reg = "error" Then
                MsgBox("用户名或密码错误！", MsgBoxStyle.Exclamation)
            Else
                ' The typed name goes into 分享's Label4, which is how the program records who is
                ' logged in. 评论 checks this label and inserts it as the comment's user.
                My.Forms.分享.Label4.Text = TextBox1.Text
                Me.Close()
            End If
        End If
    End Sub
End Class
End Namespace
