Public Class StartTests
    ' The start as the program runs it: My.Application makes Form1 the main form, showing its picture.
    <Fact>
    Sub 启动显示主窗口和图片()
        Dim picture As Bitmap = Nothing
        Ui.Modal(Sub() My.MyProject.Application.Run(New String() {}),
                 Sub(f)
                     picture = CType(f, Form1).PictureBox1.Image
                     f.Close()
                 End Sub)
        Assert.Equal(Color.White.ToArgb(), picture.GetPixel(100, 100).ToArgb())
    End Sub
End Class
