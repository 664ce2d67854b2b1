Imports System.Drawing
Imports System.IO
Imports System.Net

Namespace 金馆长熊猫表情生成器
Public Class access
    Public Shared Function sqloperation(ByVal sql As String) As String
        Try
            ' Slashes become tildes before spaces become slashes, so the slashes that stand for
            ' spaces can be told apart from original ones.
            sql = Replace(sql, "/", "~")
            sql = Replace(sql, " ", "/")
            sql = Replace(sql, "+", "\")
            ' "%" is escaped before "&" so the "%" in "%26" is not escaped again: "a&b" becomes
            ' "a%26b", whereas the reverse order would give "a%2526b".
            sql = Replace(sql, "%", "%25")
            sql = Replace(sql, "&", "%26")
            Dim WebClientObject As WebClient = New WebClient()
            WebClientObject.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
            Dim bytesToSend As Byte() = System.Text.Encoding.UTF8.GetBytes("key=YOUR_SERVICE_KEY&sql=" & sql)
            Dim bytes As Byte() = WebClientObject.UploadData("http://emoji-host.example/jgz/jgzsjk.asp", "POST", bytesToSend)
            Dim temp As String = System.Text.Encoding.UTF8.GetString(bytes)
            ' Text matching the zjw resource is cut out of every response before it is checked or
            ' returned.
            temp = Replace(temp, My.Resources.zjw, "")
            ' A response containing this error-page marker is reported with the same "error"
            ' sentinel as a thrown exception, so callers only need to check for one value.
            If InStr(temp, "http://www.zhujiwu.com/WebStop/500.htm") > 0 Then
                Return "error"
            Else
                Return temp
            End If
        Catch
            Return "error"
        End Try
    End Function

    Public Shared Function weburl(ByVal url As String, ByVal postget As String, Optional ByVal post As String = "")
        Try
            Dim WebClientObject As WebClient = New WebClient()
            WebClientObject.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
            Dim bytes As Byte()
            ' Only the exact lowercase "post" sends the body; any other value does a GET and
            ' ignores the post argument.
            If postget = "post" Then
                Dim bytesToSend As Byte() = System.Text.Encoding.UTF8.GetBytes(post)
                bytes = WebClientObject.UploadData(url, postget, bytesToSend)
            Else
                bytes = WebClientObject.DownloadData(url)
            End If
            Dim temp As String = System.Text.Encoding.UTF8.GetString(bytes)
            temp = Replace(temp, My.Resources.zjw, "")
            Return temp
        Catch
            ' The message box appears on every failure, and "error" is still returned for the
            ' caller to compare against.
            MsgBox("出现错误,此功能需要网络,请连接网络后使用！" & vbCrLf & _
                "如果已连接网络,请在反馈建议里反馈错误详细信息联系作者,谢谢！", vbExclamation)
            Return "error"
        End Try
    End Function

    Public Shared Function webimage(ByVal url As String) As Bitmap
        Dim WebClientObject As WebClient = New WebClient()
        WebClientObject.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
        ' There is no Try here, so download or decode failures reach the caller.
        Dim bytes As Byte() = WebClientObject.DownloadData(url)
        Dim streamObject As MemoryStream = New MemoryStream
        streamObject.Write(bytes, 0, bytes.Length)
        streamObject.Position = 0
        ' The image reads from the stream for as long as it lives, so the stream stays open.
        Dim returnImage As Image = Image.FromStream(streamObject)
        GC.Collect()
        Return returnImage
    End Function

    Public Shared Function shijian()
        Dim temp As String = weburl("http://emoji-host.example/jgz/time.asp", "get")
        If temp = "error" Then Return temp
        ' The reply is split on spaces and the first three parts fill year, month and day, so "a b
        ' c" becomes "a年b月c日". Fewer than three parts throws an exception that is not caught here.
        Dim timeitem() As String = Split(temp, " ")
        Return timeitem(0) + "年" + timeitem(1) + "月" + timeitem(2) + "日"
    End Function
End Class
End Namespace
