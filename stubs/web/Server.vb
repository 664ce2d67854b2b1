' Stand-in for the program's web host, which can't be had here: the ASP page jgzsjk.asp over an
' Access database and time.asp at emoji-host.example, and the preview pictures at panda.example.
' It answers those addresses, unchanged, on port 8080 when the program runs with
' http_proxy=http://127.0.0.1:8080, over an SQLite database built from schema.sql at its start.
Imports System.Net
Imports System.Text
Imports Mono.Data.Sqlite

Module Server
    ' The key that access.sqloperation sends, and the text that the host adds to each page (My.Resources.zjw).
    Const Key As String = "YOUR_SERVICE_KEY"
    Const Banner As String = "<!--zjw-->"

    Private db As SqliteConnection

    Sub Main()
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        db = New SqliteConnection("Data Source=:memory:")
        db.Open()
        Using c As New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(folder, "schema.sql")), db)
            c.ExecuteNonQuery()
        End Using
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://*:8080/")
        listener.Start()
        Console.WriteLine("web stand-in on http://*:8080/")
        Do
            Dim ctx = listener.GetContext()
            Try
                Answer(ctx, folder)
            Catch ex As Exception
                ctx.Response.StatusCode = 500
            End Try
            ctx.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ByVal ctx As HttpListenerContext, ByVal folder As String)
        Dim path = ctx.Request.Url.AbsolutePath
        Dim body As Byte()
        If path.EndsWith("/jgzsjk.asp") Then
            Dim form = Web.HttpUtility.ParseQueryString(New IO.StreamReader(ctx.Request.InputStream, Encoding.UTF8).ReadToEnd(), Encoding.UTF8)
            body = Encoding.UTF8.GetBytes(If(form("key") = Key, Sql(form("sql")), "error") & Banner)
        ElseIf path.EndsWith("/time.asp") Then
            body = Encoding.UTF8.GetBytes(Today.Year & " " & Today.Month & " " & Today.Day & Banner)
        Else
            Dim file = IO.Path.Combine(folder, "www", path.TrimStart("/"c))
            If Not IO.File.Exists(file) Then
                ctx.Response.StatusCode = 404
                Return
            End If
            body = IO.File.ReadAllBytes(file)
        End If
        ctx.Response.OutputStream.Write(body, 0, body.Length)
    End Sub

    ' Runs one statement as the host does: a select answers its rows, fields joined by a space and
    ' each row followed by vbCr, or "error" when it has none; any other statement answers "true".
    Private Function Sql(ByVal text As String) As String
        ' Undoes the program's encoding, which turned "/" into "~", then " " into "/", then "+" into "\".
        text = Limit(text.Replace("\", "+").Replace("/", " ").Replace("~", "/"))
        Try
            Using c As New SqliteCommand(text, db)
                If Not text.TrimStart().StartsWith("select", StringComparison.OrdinalIgnoreCase) Then
                    c.ExecuteNonQuery()
                    Return "true"
                End If
                Dim rows As New StringBuilder()
                Using r = c.ExecuteReader()
                    While r.Read()
                        For i = 0 To r.FieldCount - 1
                            rows.Append(If(i = 0, "", " ")).Append(r.GetValue(i))
                        Next
                        rows.Append(vbCr)
                    End While
                End Using
                Return If(rows.Length = 0, "error", rows.ToString())
            End Using
        Catch ex As SqliteException
            Return "error"
        End Try
    End Function

    ' Turns each Access "select top N ..." into SQLite's "select ... limit N", the limit at the end of
    ' that same select: where the bracket around it closes, or at the end. Innermost first.
    Private Function Limit(ByVal text As String) As String
        Dim top = RegularExpressions.Regex.Match(text, "select\s+top\s+(\d+)\s", RegularExpressions.RegexOptions.IgnoreCase Or RegularExpressions.RegexOptions.RightToLeft)
        If Not top.Success Then Return text
        Dim depth = 0, quoted = False, i = top.Index
        Do While i < text.Length
            If text(i) = "'"c Then quoted = Not quoted
            If Not quoted AndAlso text(i) = "("c Then depth += 1
            If Not quoted AndAlso text(i) = ")"c Then depth -= 1
            If depth < 0 Then Exit Do
            i += 1
        Loop
        text = text.Insert(i, " limit " & top.Groups(1).Value)
        Return Limit(text.Remove(top.Index, top.Length).Insert(top.Index, "select "))
    End Function
End Module
