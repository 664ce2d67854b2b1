Namespace 金馆长熊猫表情生成器
Public Class 分享
    ' The chosen item's 名称 and its category, the server table that holds it; 详细信息 reads both.
    Public ming As String
    Public lei As String

    ' Rounds up: 详细信息 counts its pages of two comments with it.
    Public Function qvzheng(ByVal x As Double) As Integer
        Return Math.Ceiling(x)
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ListBox1.Items.Clear()
        Dim rows As String = sqloperation("select 名称 from [" & ComboBox1.Text & "]")
        If rows <> "error" Then
            ' Each answer row ends with vbCr.
            Dim tmp() As String = Split(rows, vbCr)
            For i As Integer = 0 To tmp.Length - 2
                ListBox1.Items.Add(tmp(i))
            Next
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListBox1.SelectedIndex >= 0 Then
            lei = ComboBox1.Text
            ming = ListBox1.Text
            详细信息.ShowDialog()
        End If
    End Sub
End Class
End Namespace
