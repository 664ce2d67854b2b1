Namespace 金馆长熊猫表情生成器
Public Class 详细信息
    ''' <summary>
    ''' Loads the entry whose 名称 matches 分享.ming from the table named by 分享.lei. If the query fails,
    ''' the form closes. Otherwise it fills the labels, image and average score, then shows page 1
    ''' of the comments.
    ''' </summary>
    Private Sub 详细信息_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim item As String
        ' Any single quote in 分享.ming is doubled, so the name stays one SQL string literal. The
        ' same escaping is used in every query below.
        item = sqloperation("select * from " & biaoming() & " where 名称='" & Replace(分享.ming, "'", "''") & "'")
        If item = "error" Then
            Me.Close()
        Else
            ' Label9 holds the current comment page number. The paging links read and change it as
            ' an integer.
            Label9.Text = 1
            ' The code treats the result as one row with space-separated fields, read by position
            ' 1 to 8.
            Dim tmp() As String = Split(item)
            Dim intro As String
            Dim str As String
            Dim i As Integer
            Dim num As Integer
            Label4.Text = "用户:" & tmp(1)
            Label1.Text = "作者:" & tmp(2)
            Label2.Text = "名称:" & tmp(3)
            Label3.Text = "时间:" & tmp(4)
            Label5.Text = "下载次数:" & tmp(7)
            intro = "简介:" & tmp(5)
            str = ""
            num = 0
            ' Inserts a line break when num reaches 26, then resets it to 0. The first line gets
            ' 25 characters and each later line gets 26.
            For i = 1 To intro.Length
                num = num + 1
                If num = 26 Then
                    str = str & vbCrLf
                    num = 0
                End If
                str = str & Mid(intro, i, 1)
            Next
            Label6.Text = str
            Dim avg As String
            avg = sqloperation("select avg(评分) as avgvalue from 评论 where 名称='" & Replace(分享.ming, "'", "''") & "' and 类型='" & Replace(分享.lei, "'", "''") & "'")
            Label12.Text = "平均评分:" & avg
            PictureBox1.Image = webimage("http://panda.example/jgz/" & tmp(8))
            ' zongshu runs first so NumericUpDown1.Maximum is set before any paging link clamps
            ' against it.
            Call zongshu()
            Call pinglun(Label9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Shows comment page ye, two comments per page. Both boxes are hidden first, so a short last
    ''' page leaves the unused box hidden.
    ''' </summary>
    Sub pinglun(ByVal ye As Integer)
        GroupBox1.Visible = False
        GroupBox2.Visible = False
        Dim b As Integer
        Dim rows As String
        Dim tmp(), str, info As String
        Dim count, pagerows, i, num As Integer
        Dim boxes() As GroupBox
        Dim labels() As Label
        count = Val(sqloperation("select count(*) as totalcount from 评论 where 名称='" & Replace(分享.ming, "'", "''") & "' and 类型='" & Replace(分享.lei, "'", "''") & "'"))
        pagerows = 0
        ' For count=5 and ye=3, 6 is greater than 5, so pagerows is 5-4=1. For ye=2, pagerows is
        ' 2.
        If ye * 2 > count Then
            pagerows = count - (ye - 1) * 2
        Else
            pagerows = ye * 2 - (ye - 1) * 2
        End If
        ' The inner query takes the first ye*2 comments by ascending id. The outer query keeps the
        ' last pagerows of those, newest first. With count=5 and ye=2, that gives comments 4 and
        ' 3.
        rows = sqloperation("select top " & pagerows & " * from (select top " & ye * 2 & " * from 评论 where 名称='" & Replace(分享.ming, "'", "''") & "' and 类型='" & Replace(分享.lei, "'", "''") & "' order by id asc)  order by id desc")
        If rows = "error" Then
            Label7.Text = "评论:暂无评论"
        Else
            Label7.Text = "评论:"
            boxes = {GroupBox1, GroupBox2}
            labels = {Label10, Label11}
            ' Rows are split on vbCr. The loop stops before the last piece, so the code expects
            ' each row to end with vbCr. At most two rows fit the two boxes.
            tmp = Split(rows, vbCr)
            For i = 0 To tmp.Length - 2
                Dim str1() As String
                str1 = Split(tmp(i))
                boxes(i).Text = "用户:" & str1(1) & "    评分:" & str1(5)
                num = 0
                str = ""
                info = "评论信息:" & str1(4)
                ' Uses the same wrapping as the introduction, with a threshold of 45: 44
                ' characters on the first line, then 45 on each line after.
                For b = 1 To info.Length
                    num = num + 1
                    If num = 45 Then
                        str = str & vbCrLf
                        num = 0
                    End If
                    str = str & Mid(info, b, 1)
                Next
                labels(i).Text = str
                boxes(i).Visible = True
            Next
        End If
    End Sub
    Sub zongshu()
        Dim total As String
        Dim pages As Integer
        total = sqloperation("select count(*) as totalcount from 评论 where 名称='" & Replace(分享.ming, "'", "''") & "' and 类型='" & Replace(分享.lei, "'", "''") & "'")
        ' On failure, Label8 and the maximum keep their previous values.
        If total = "error" Then

        Else
            pages = 分享.qvzheng(Int(total) / 2)
            Label8.Text = "共" & pages & "页"
            NumericUpDown1.Maximum = pages
        End If
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        评论.ShowDialog()
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Label9.Text is converted to a number implicitly. The page is then clamped to
        ' NumericUpDown1.Minimum.
        Label9.Text -= 1
        If Label9.Text < NumericUpDown1.Minimum Then
            Label9.Text = NumericUpDown1.Minimum
        End If
        Call zongshu()
        Call pinglun(Label9.Text)
    End Sub

    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' Clamped to the maximum page count set by zongshu.
        Label9.Text += 1
        If Label9.Text > NumericUpDown1.Maximum Then
            Label9.Text = NumericUpDown1.Maximum
        End If
        Call zongshu()
        Call pinglun(Label9.Text)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        发留言.ShowDialog()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The code reads two space-separated fields: the download path and the current download
        ' count.
        Dim xz As String = sqloperation("select 下载地址,下载次数 from " & biaoming() & " where 名称='" & Replace(分享.ming, "'", "''") & "'")
        If xz = "error" Then
            MsgBox("出现错误，请联系开发者", MsgBoxStyle.Exclamation)
        Else
            Dim tmp() As String = Split(xz)
            If SaveFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
            Dim xz1 As String
            ' tmp(1) + 1 adds numerically because one operand is a number. The count is written
            ' before the download is attempted, so a failed download still leaves it incremented.
            xz1 = sqloperation("update " & biaoming() & " set 下载次数=" & tmp(1) + 1 & " where 名称='" & Replace(分享.ming, "'", "''") & "'")
            If xz1 = "true" Then
            Else
                MsgBox("出现错误，请联系开发者", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Try
                My.Computer.Network.DownloadFile(My.Settings.ftpdizhi & tmp(0), SaveFileDialog1.FileName, "pandauser", "PASSWORD_PLACEHOLDER")
            Catch ex As Exception
                MsgBox("出现错误，请联系开发者", MsgBoxStyle.Exclamation)
                Exit Sub
            End Try

            MsgBox("下载成功！", MsgBoxStyle.Information)
        End If
    End Sub


    Private Function biaoming() As String
        ' Wraps 分享.lei in brackets and doubles any "]" so it stays one identifier. For example,
        ' "a]b" becomes "[a]]b]".
        Return "[" & Replace(分享.lei, "]", "]]") & "]"
    End Function

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        ' Jumps straight to the page chosen in NumericUpDown1. Its Minimum and Maximum bound the
        ' value.
        Label9.Text = NumericUpDown1.Value
        Call zongshu()
        Call pinglun(Label9.Text)
    End Sub
End Class
End Namespace
