' The server-backed jobs, against the stand-ins that stubs/start runs.
Public Class ShareTests
    Implements IDisposable

    ''' <summary>
    ''' Every WebRequest in the process then goes through port 8080, where the server built from
    ''' schema.sql answers the program's host addresses. True lets local addresses bypass it.
    ''' </summary>
    Sub New()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:8080", True)
    End Sub

    ' What the message boxes said, each answered as a user does.
    Private ReadOnly said As New List(Of String)

    ''' <summary>
    ''' Closing the box lets the blocked MsgBox call return, so the code after it runs.
    ''' </summary>
    Private Sub Answer(ByVal m As Form)
        said.Add(Ui.Said(m))
        m.Close()
    End Sub

    ' Each test starts with a new 分享, not logged in.
    Sub Dispose() Implements IDisposable.Dispose
        ' Close disposes a modeless form, and My.Forms hands out a new instance once the old one
        ' is disposed.
        My.MyProject.Forms.分享.Close()
    End Sub

    ' Picks an item in 分享 as a user does, which opens its 详细信息; the steps answer what comes up.
    Private Shared Sub Details(ByVal category As String, ByVal name As String, ByVal ParamArray steps() As Action(Of Form))
        ' Setting SelectedItem fires SelectedIndexChanged, which fills ListBox1 from the server,
        ' so the name can be selected next.
        Dim share = My.MyProject.Forms.分享
        share.Show()
        share.ComboBox1.SelectedItem = category
        share.ListBox1.SelectedItem = name
        ' The steps go straight to Ui.Modal: the first answers 详细信息, and each later one answers
        ' the next form that comes up.
        Ui.Modal(AddressOf share.Button1.PerformClick, steps)
    End Sub

    <Fact>
    Sub 分享列出分类的作品并打开详细信息()
        Dim share = My.MyProject.Forms.分享
        share.Show()
        share.ComboBox1.SelectedItem = "表情"
        ' The loop's Length - 2 bound drops the empty piece after the last vbCr, leaving only the
        ' table's names in row order.
        Assert.Equal({"微笑熊猫", "大笑熊猫"}, share.ListBox1.Items.Cast(Of String))
        share.ListBox1.SelectedItem = "大笑熊猫"
        Dim shown As String = Nothing
        Ui.Modal(AddressOf share.Button1.PerformClick, Sub(f)
                                                           shown = CType(f, 详细信息).Label2.Text
                                                           f.Close()
                                                       End Sub)
        Assert.Equal("名称:大笑熊猫", shown)
    End Sub

    <Fact>
    Sub 详细信息显示作品评分图片和分页评论()
        Dim page1 As String() = Nothing, page2 As String() = Nothing, offline As String = Nothing
        Details("表情", "微笑熊猫", Sub(f)
                                    Dim d = CType(f, 详细信息)
                                    ' Three comments at two per page give qvzheng(1.5) = 2, hence
                                    ' 共2页; page one fills both group boxes.
                                    page1 = {d.Label4.Text, d.Label1.Text, d.Label3.Text, d.Label5.Text, d.Label6.Text, d.Label12.Text, d.Label8.Text,
                                             d.PictureBox1.Image.Width, d.GroupBox1.Text, d.Label10.Text, d.GroupBox2.Text, d.Label11.Text}
                                    ' On page two only the third comment is left, so GroupBox2 is
                                    ' hidden.
                                    Ui.Click(d.LinkLabel5)
                                    page2 = {d.Label9.Text, d.GroupBox1.Text, d.Label10.Text, d.GroupBox2.Visible}
                                    ' Port 1 refuses connections, so LinkLabel4's request fails
                                    ' and the page falls back to its no-comment text.
                                    Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
                                    Ui.Click(d.LinkLabel4)
                                    offline = d.Label7.Text
                                    f.Close()
                                End Sub)
        ' The average label keeps the vbCr that ends the server's row.
        Assert.Equal({"用户:熊猫", "作者:金馆长", "时间:2012年5月1日", "下载次数:3", "简介:金馆长的微笑，配上熊猫头。", "平均评分:4" & vbCr, "共2页",
                      "20", "用户:路人    评分:4", "评论信息:收藏了", "用户:熊猫    评分:5", "评论信息:太好笑了"}, page1)
        Assert.Equal({"2", "用户:熊猫    评分:3", "评论信息:第三条评论", "False"}, page2)
        ' With the host out of reach, a page has no comments to show.
        Assert.Equal("评论:暂无评论", offline)
    End Sub

    <Fact>
    Sub 下载增加次数并保存所选文件()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".png")
        ' Val reads the leading number and ignores the row's vbCr; reading before and after keeps
        ' the check independent of earlier runs.
        Dim before = Val(access.sqloperation("select 下载次数 from 素材 where 名称='熊猫头'"))
        Dim d As 详细信息 = Nothing
        Details("素材", "熊猫头", Sub(f)
                                   d = f
                                   ' Button1 blocks in SaveFileDialog1, so the next step types the
                                   ' path and the last answers the success box; f.Close runs after
                                   ' both.
                                   d.Button1.PerformClick()
                                   f.Close()
                               End Sub,
                Sub(dialog) Ui.Save(d.SaveFileDialog1, file),
                AddressOf Answer)
        Assert.Equal({"下载成功！"}, said)
        Assert.Equal(before + 1, Val(access.sqloperation("select 下载次数 from 素材 where 名称='熊猫头'")))
        ' The file under stubs/ftp is reached from the test's output folder four levels up.
        Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/ftp/Data/jgz/xiongmaotou.png")), IO.File.ReadAllBytes(file))
    End Sub

    <Fact>
    Sub 发留言存入发送人目标用户日期和内容()
        ' Setting the label is enough to count as logged in, skipping 登录.
        My.MyProject.Forms.分享.Label4.Text = "熊猫"
        Details("表情", "大笑熊猫", Sub(f)
                                    Ui.Click(CType(f, 详细信息).LinkLabel2)
                                    f.Close()
                                End Sub,
                Sub(f)
                    Dim m = CType(f, 发留言)
                    m.Button1.PerformClick()
                    ' "/", "+" and a quote are what the URL encoding rewrites and SQL quoting
                    ' doubles, so the stored row proves they travel intact.
                    m.TextBox1.Text = "你好/熊猫+1'"
                    m.Button1.PerformClick()
                End Sub,
                AddressOf Answer, AddressOf Answer)
        Assert.Equal({"请输入留言内容！", "留言成功！"}, said)
        ' The quote in the where literal is doubled to match the single quote that was stored.
        Assert.Equal("熊猫 熊猫 " & access.shijian() & " 你好/熊猫+1' 否" & vbCr, access.sqloperation("select 留言用户,目标用户,时间,内容,是否已阅 from 留言 where 内容='你好/熊猫+1'''"))
    End Sub

    ' 登录 comes up when 发留言 needs a user; it refuses an empty field and a wrong password.
    <Fact>
    Sub 登录设置当前用户()
        ' With no user set, the LinkLabel2 click brings up a 请先登录 box and then 登录. Of the last two
        ' steps, one answers the empty-field box and the other the wrong-password box; the third
        ' try closes 登录 without a box.
        Details("表情", "大笑熊猫", Sub(f)
                                    Ui.Click(CType(f, 详细信息).LinkLabel2)
                                    f.Close()
                                End Sub,
                AddressOf Answer,
                Sub(f)
                    Dim l = CType(f, 登录)
                    l.TextBox1.Text = "熊猫"
                    l.Button1.PerformClick()
                    l.TextBox2.Text = "wrong"
                    l.Button1.PerformClick()
                    l.TextBox2.Text = "panda123"
                    l.Button1.PerformClick()
                End Sub,
                AddressOf Answer, AddressOf Answer)
        Assert.Equal({"请先登录", "请输入用户名和密码！", "用户名或密码错误！"}, said)
        Assert.Equal("熊猫", My.MyProject.Forms.分享.Label4.Text)
    End Sub

    <Fact>
    Sub 评论存入评论和评分()
        My.MyProject.Forms.分享.Label4.Text = "熊猫"
        Details("素材", "熊猫头", Sub(f)
                                   Ui.Click(CType(f, 详细信息).LinkLabel1)
                                   f.Close()
                               End Sub,
                Sub(f)
                    Dim c = CType(f, 评论)
                    c.Button1.PerformClick()
                    c.TextBox1.Text = "好用"
                    c.NumericUpDown1.Value = 2
                    c.Button1.PerformClick()
                End Sub,
                AddressOf Answer, AddressOf Answer)
        Assert.Equal({"请输入评论内容！", "评论成功！"}, said)
        ' Fields come back in the insert's column order, with the score 2 from NumericUpDown1.
        Assert.Equal("熊猫 熊猫头 素材 好用 2" & vbCr, access.sqloperation("select 用户,名称,类型,内容,评分 from 评论 where 名称='熊猫头'"))
    End Sub

    ' access: SQL travels intact through the program's encoding, the host's added text is stripped,
    ' the host's date comes as 年月日, and a failed web call says so and answers "error", also for the date.
    <Fact>
    Sub 网络调用()
        ' A literal holding "/", "+" and a doubled quote comes back unchanged as one vbCr-ended
        ' row, so the encoding and decoding undo each other.
        Assert.Equal("1/2+3'4" & vbCr, access.sqloperation("select '1/2+3''4'"))
        Assert.Equal(Today.Year & "年" & Today.Month & "月" & Today.Day & "日", access.shijian())
        Dim answered As String = Nothing
        ' The server has no such path and answers 404, so weburl shows its network box and returns
        ' "error".
        Ui.Modal(Sub() answered = access.weburl("http://emoji-host.example/jgz/none.asp", "get"), AddressOf Answer)
        Assert.Equal("error", answered)
        Assert.StartsWith("出现错误,此功能需要网络", said.Single())
        ' With connections refused, shijian shows its own box and also answers "error".
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
        Ui.Modal(Sub() answered = access.shijian(), AddressOf Answer)
        Assert.Equal("error", answered)
    End Sub
End Class
