''' <summary>
''' These tests drive the doodle dialog that Form1's first button opens: they feed it synthetic
''' mouse events and read back one pixel of Form1's picture. Draw picks two radio buttons, presses
''' at (20, 20) and releases at (60, 60). Pixel samples (40, 40), inside that rectangle, so white
''' means the drawing was dropped and black means it came back. The second test points the beijing
''' setting first at a saved copy of the picture, then at a path that does not exist.
''' </summary>
Public Class DoodleTests
    ' A solid rectangle from (20, 20) to (60, 60) in the default black.
    Private Shared Sub Draw(ByVal f As 涂鸦)
        f.RadioButton4.Checked = True
        f.RadioButton6.Checked = True
        ' OnMouseDown and OnMouseUp are protected on Control, so reflection raises them on
        ' PictureBox1 and fires the dialog's handlers without a real cursor.
        Dim mouse = GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        mouse.Invoke(f.PictureBox1, {New MouseEventArgs(MouseButtons.Left, 1, 20, 20, 0)})
        mouse = GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        mouse.Invoke(f.PictureBox1, {New MouseEventArgs(MouseButtons.Left, 1, 60, 60, 0)})
    End Sub

    Private Shared Function Pixel(ByVal main As Form1) As Integer
        Return CType(main.PictureBox1.Image, Bitmap).GetPixel(40, 40).ToArgb()
    End Function

    ' Form1's 涂鸦 button opens the doodle on a copy of the main picture: 取消 drops the drawing, 确定 hands it back.
    <Fact>
    Sub 确定交回涂鸦取消丢弃()
        Dim main = My.MyProject.Forms.Form1
        main.Show()
        ' Ui.Modal runs the click, whose ShowDialog blocks, and hands the dialog that comes up to
        ' the step.
        Ui.Modal(AddressOf main.Button1.PerformClick, Sub(f)
                                                          Draw(f)
                                                          CType(f, 涂鸦).Button3.PerformClick()
                                                      End Sub)
        ' The second round repeats the same strokes but presses Button2, so only the return path
        ' differs between the two checks.
        Assert.Equal(Color.White.ToArgb(), Pixel(main))
        Ui.Modal(AddressOf main.Button1.PerformClick, Sub(f)
                                                          Draw(f)
                                                          CType(f, 涂鸦).Button2.PerformClick()
                                                      End Sub)
        Assert.Equal(Color.Black.ToArgb(), Pixel(main))
        main.Close()
    End Sub

    ' The background picture comes from the setting beijing; one that can't be loaded is reported.
    <Fact>
    Sub 背景图片来自设置()
        Dim main = My.MyProject.Forms.Form1
        main.Show()
        Dim file = IO.Path.GetTempFileName()
        ' Saving the current picture to a temp file gives the setting a path that loads.
        main.PictureBox1.Image.Save(file)
        Dim background As Image = Nothing
        Dim message As String = Nothing
        Try
            My.MySettingsProperty.Settings.beijing = file
            Ui.Modal(AddressOf main.Button1.PerformClick, Sub(f)
                                                              background = f.BackgroundImage
                                                              f.Close()
                                                          End Sub)
            My.MySettingsProperty.Settings.beijing = file & ".missing"
            ' With the path broken, the error box comes up before the dialog: the first step reads
            ' and closes it, the second closes the dialog.
            Ui.Modal(AddressOf main.Button1.PerformClick, Sub(m)
                                                              message = Ui.Said(m)
                                                              m.Close()
                                                          End Sub, Sub(f) f.Close())
        Finally
            ' Finally restores the setting and closes Form1 even when a step fails, so later tests
            ' start without a background path.
            My.MySettingsProperty.Settings.beijing = ""
            main.Close()
        End Try
        Assert.NotNull(background)
        Assert.Equal("载入背景图片错误！", message)
    End Sub
End Class
