Namespace 金馆长熊猫表情生成器
Public Class 评论

    ''' <summary>
    ''' Empty text is refused and the form stays open. Otherwise the comment is stored with the user
    ''' from 分享.Label4 and the item 分享 chose, and the form closes whatever the reply.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then
            MsgBox("请输入评论内容！", MsgBoxStyle.Exclamation)
        Else
            ' 详细信息.pinglun reads the row back by position: 用户, 名称, 类型, 内容, 评分 after the id.
            Dim reg As String = access.sqloperation("insert into 评论 (用户,名称,类型,内容,评分) values ('" & Replace(My.Forms.分享.Label4.Text, "'", "''") & "','" & Replace(分享.ming, "'", "''") & "','" & Replace(分享.lei, "'", "''") & "','" & Replace(TextBox1.Text, "'", "''") & "'," & NumericUpDown1.Value & ")")
            ' Only the exact reply "true" counts as success; "error" or anything else shows the
            ' contact message.
            If reg = "true" Then
                MsgBox("评论成功！", MsgBoxStyle.Information)
            Else
                MsgBox("出现错误,请联系开发者", MsgBoxStyle.Exclamation)
            End If
            Me.Close()
        End If
    End Sub

    Private Sub 评论_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form closes itself and then shows 登录 modally. So a user who is not logged in sees
        ' the 请先登录 box first and then the login dialog.
        If My.Forms.分享.Label4.Text = "未登录" Then
            MsgBox("请先登录", MsgBoxStyle.Exclamation)
            Me.Close()
            My.Forms.登录.ShowDialog()
        End If
        TextBox1.Text = ""
    End Sub
End Class
End Namespace
