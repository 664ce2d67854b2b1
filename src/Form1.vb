Namespace 金馆长熊猫表情生成器
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The panda art is missing: a blank white picture stands in for it.
        Dim tu As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Graphics.FromImage(tu).Clear(Color.White)
        PictureBox1.Image = tu
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' 涂鸦 lives in its own C# assembly, which references this one, so it is made by name.
        CreateObject("金馆长熊猫表情生成器.涂鸦").ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        分享.Show()
    End Sub
End Class
End Namespace
