' Lets a user leave a message for another user. On load, the sender name from the 分享 form and the
' target name from the 详细信息 form are put into two labels. On click, those label prefixes are
' stripped off again and one unread row is inserted into 留言.
Namespace 金馆长熊猫表情生成器
Public Class 发留言

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then
            MsgBox("请输入留言内容！", MsgBoxStyle.Exclamation)
        Else
            Dim user As String
            Dim user1 As String
            user = Replace(Label1.Text, "当前用户:", "")
            user1 = Replace(Label2.Text, "留言用户:", "")
            ' Single quotes are doubled so each value stays inside its SQL literal; 是否已阅 starts as
            ' '否'.
            Dim reg As String = access.sqloperation("insert into 留言 (留言用户,目标用户,时间,内容,是否已阅) values ('" & Replace(user, "'", "''") & "','" & Replace(user1, "'", "''") & "','" & access.shijian() & "','" & Replace(TextBox1.Text, "'", "''") & "','否')")
            ' Only the exact string "true" counts as success.
            If reg = "true" Then
                MsgBox("留言成功！", MsgBoxStyle.Information)
            Else
                MsgBox("出现错误,请联系开发者", MsgBoxStyle.Exclamation)
            End If
            Me.Close()
        End If
    End Sub

    Private Sub 发留言_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load keeps running after Close and the login dialog, so both labels are still filled.
        If My.Forms.分享.Label4.Text = "未登录" Then
            MsgBox("请先登录", MsgBoxStyle.Exclamation)
            Me.Close()
            My.Forms.登录.ShowDialog()
        End If
        TextBox1.Text = ""
        Label1.Text = "当前用户:" + My.Forms.分享.Label4.Text
        Label2.Text = "留言用户:" + Replace(My.Forms.详细信息.Label4.Text, "用户:", "")
    End Sub
End Class
End Namespace
