/*
 * A fixed-size doodle dialog that copies the main form's picture into a 212x229 white bitmap and
 * lets the user draw on it with freehand strokes, lines, ellipses or rectangles, in a chosen color
 * and width. Confirming hands the edited bitmap to the main form's picture box, while cancelling
 * just closes. The three mouse handlers share the mode, the start point and the point lists.
 * MouseDown picks a mode from the checked radio button and records the start, MouseMove draws pen
 * strokes or collects ellipse points, and MouseUp draws the finished shape and then resets the
 * mode to 0.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace 金馆长熊猫表情生成器
{
    public class 涂鸦 : Form
    {
        #region 控件字段
        private IContainer components;
        internal PictureBox PictureBox1;
        internal RadioButton RadioButton1;
        internal RadioButton RadioButton2;
        internal Label Label1;
        internal NumericUpDown NumericUpDown1;
        internal Label Label2;
        internal Label Label3;
        internal Button Button1;
        internal RadioButton RadioButton3;
        internal RadioButton RadioButton4;
        internal ColorDialog ColorDialog1;
        internal Button Button2;
        internal Button Button3;
        internal GroupBox GroupBox1;
        internal RadioButton RadioButton6;
        internal RadioButton RadioButton5;
        #endregion

        #region 绘图状态字段
        /// <summary>
        /// The mode is zero between presses, both at construction and after each MouseUp, so moving
        /// the mouse with no button held draws nothing.
        /// </summary>
        private byte mode;//当前绘图模式：1画笔 2直线 3圆形 4矩形
        /// <summary>
        /// This is the start point of a line or rectangle; for the pen it is the previous point,
        /// advanced on each move so that consecutive segments join.
        /// </summary>
        private float x;
        private float y;
        /// <summary>
        /// These lists hold every cursor position seen during an ellipse drag, and their extremes
        /// become the bounding box.
        /// </summary>
        private List<float> x1 = new List<float>();
        private List<float> y1 = new List<float>();
        /// <summary>
        /// The bitmap matches PictureBox1's size, so mouse coordinates map one-to-one onto pixels.
        /// </summary>
        private Bitmap imag = new Bitmap(212, 229);
        #endregion

        public 涂鸦()
        {
            Load += 涂鸦_Load;
            InitializeComponent();
        }

        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        #region 界面布局
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(涂鸦));
            RadioButton1 = new RadioButton();
            RadioButton2 = new RadioButton();
            NumericUpDown1 = new NumericUpDown();
            Label1 = new Label();
            Label2 = new Label();
            Label3 = new Label();
            Button1 = new Button();
            RadioButton3 = new RadioButton();
            RadioButton4 = new RadioButton();
            ColorDialog1 = new ColorDialog();
            Button2 = new Button();
            Button3 = new Button();
            GroupBox1 = new GroupBox();
            RadioButton6 = new RadioButton();
            RadioButton5 = new RadioButton();
            PictureBox1 = new PictureBox();
            ((ISupportInitialize)NumericUpDown1).BeginInit();
            GroupBox1.SuspendLayout();
            ((ISupportInitialize)PictureBox1).BeginInit();
            SuspendLayout();
            //
            // RadioButton1
            //
            RadioButton1.AutoSize = true;
            RadioButton1.BackColor = Color.Transparent;
            RadioButton1.Checked = true;
            RadioButton1.Location = new Point(218, 12);
            RadioButton1.Name = "RadioButton1";
            RadioButton1.Size = new Size(47, 16);
            RadioButton1.TabIndex = 9;
            RadioButton1.TabStop = true;
            RadioButton1.Text = "画笔";
            RadioButton1.UseVisualStyleBackColor = false;
            //
            // RadioButton2
            //
            RadioButton2.AutoSize = true;
            RadioButton2.BackColor = Color.Transparent;
            RadioButton2.Location = new Point(307, 12);
            RadioButton2.Name = "RadioButton2";
            RadioButton2.Size = new Size(47, 16);
            RadioButton2.TabIndex = 10;
            RadioButton2.TabStop = true;
            RadioButton2.Text = "直线";
            RadioButton2.UseVisualStyleBackColor = false;
            //
            // NumericUpDown1
            //
            NumericUpDown1.Location = new Point(275, 117);
            NumericUpDown1.Maximum = new decimal(new int[] { 50, 0, 0, 0 });
            NumericUpDown1.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            NumericUpDown1.Name = "NumericUpDown1";
            NumericUpDown1.Size = new Size(67, 21);
            NumericUpDown1.TabIndex = 0;
            NumericUpDown1.Value = new decimal(new int[] { 1, 0, 0, 0 });
            //
            // Label1
            //
            Label1.AutoSize = true;
            Label1.BackColor = Color.Transparent;
            Label1.Location = new Point(229, 120);
            Label1.Name = "Label1";
            Label1.Size = new Size(29, 12);
            Label1.TabIndex = 1;
            Label1.Text = "宽度";
            //
            // Label2
            //
            Label2.AutoSize = true;
            Label2.BackColor = Color.Transparent;
            Label2.Location = new Point(229, 155);
            Label2.Name = "Label2";
            Label2.Size = new Size(29, 12);
            Label2.TabIndex = 2;
            Label2.Text = "颜色";
            //
            // Label3
            //
            Label3.AutoSize = true;
            Label3.BackColor = Color.Black;
            Label3.Font = new Font("宋体", 14.25f, FontStyle.Regular, GraphicsUnit.Point, (byte)134);
            Label3.Location = new Point(271, 149);
            Label3.Name = "Label3";
            Label3.Size = new Size(79, 19);
            Label3.TabIndex = 26;
            Label3.Text = "       ";
            //
            // Button1
            //
            Button1.Location = new Point(360, 148);
            Button1.Name = "Button1";
            Button1.Size = new Size(75, 23);
            Button1.TabIndex = 27;
            Button1.Text = "选择";
            Button1.UseVisualStyleBackColor = true;
            Button1.Click += Button1_Click;
            //
            // RadioButton3
            //
            RadioButton3.AutoSize = true;
            RadioButton3.BackColor = Color.Transparent;
            RadioButton3.Location = new Point(385, 12);
            RadioButton3.Name = "RadioButton3";
            RadioButton3.Size = new Size(47, 16);
            RadioButton3.TabIndex = 28;
            RadioButton3.TabStop = true;
            RadioButton3.Text = "圆形";
            RadioButton3.UseVisualStyleBackColor = false;
            //
            // RadioButton4
            //
            RadioButton4.AutoSize = true;
            RadioButton4.BackColor = Color.Transparent;
            RadioButton4.Location = new Point(218, 50);
            RadioButton4.Name = "RadioButton4";
            RadioButton4.Size = new Size(47, 16);
            RadioButton4.TabIndex = 29;
            RadioButton4.TabStop = true;
            RadioButton4.Text = "矩形";
            RadioButton4.UseVisualStyleBackColor = false;
            //
            // Button2
            //
            Button2.Location = new Point(238, 184);
            Button2.Name = "Button2";
            Button2.Size = new Size(75, 33);
            Button2.TabIndex = 30;
            Button2.Text = "确定";
            Button2.UseVisualStyleBackColor = true;
            Button2.Click += Button2_Click;
            //
            // Button3
            //
            Button3.Location = new Point(344, 184);
            Button3.Name = "Button3";
            Button3.Size = new Size(75, 33);
            Button3.TabIndex = 31;
            Button3.Text = "取消";
            Button3.UseVisualStyleBackColor = true;
            Button3.Click += Button3_Click;
            //
            // GroupBox1
            //
            GroupBox1.BackColor = Color.Transparent;
            GroupBox1.Controls.Add(RadioButton6);
            GroupBox1.Controls.Add(RadioButton5);
            GroupBox1.Location = new Point(238, 68);
            GroupBox1.Name = "GroupBox1";
            GroupBox1.Size = new Size(168, 37);
            GroupBox1.TabIndex = 32;
            GroupBox1.TabStop = false;
            //
            // RadioButton6
            //
            RadioButton6.AutoSize = true;
            RadioButton6.Location = new Point(95, 15);
            RadioButton6.Name = "RadioButton6";
            RadioButton6.Size = new Size(47, 16);
            RadioButton6.TabIndex = 1;
            RadioButton6.Text = "实心";
            RadioButton6.UseVisualStyleBackColor = true;
            //
            // RadioButton5
            //
            RadioButton5.AutoSize = true;
            RadioButton5.Checked = true;
            RadioButton5.Location = new Point(15, 15);
            RadioButton5.Name = "RadioButton5";
            RadioButton5.Size = new Size(47, 16);
            RadioButton5.TabIndex = 0;
            RadioButton5.TabStop = true;
            RadioButton5.Text = "空心";
            RadioButton5.UseVisualStyleBackColor = true;
            //
            // PictureBox1
            //
            PictureBox1.Location = new Point(0, 0);
            PictureBox1.Name = "PictureBox1";
            PictureBox1.Size = new Size(212, 229);
            PictureBox1.TabIndex = 8;
            PictureBox1.TabStop = false;
            PictureBox1.MouseUp += PictureBox1_MouseUp;
            PictureBox1.MouseMove += PictureBox1_MouseMove;
            PictureBox1.MouseDown += PictureBox1_MouseDown;
            //
            // 涂鸦
            //
            AutoScaleDimensions = new SizeF(6f, 12f);
            AutoScaleMode = AutoScaleMode.Font;
            BackgroundImageLayout = ImageLayout.Stretch;
            ClientSize = new Size(442, 229);
            Controls.Add(GroupBox1);
            Controls.Add(Button3);
            Controls.Add(Button2);
            Controls.Add(RadioButton4);
            Controls.Add(RadioButton3);
            Controls.Add(Button1);
            Controls.Add(Label3);
            Controls.Add(Label2);
            Controls.Add(Label1);
            Controls.Add(RadioButton2);
            Controls.Add(NumericUpDown1);
            Controls.Add(RadioButton1);
            Controls.Add(PictureBox1);
            Icon = (Icon)resources.GetObject("$this.Icon");
            MaximizeBox = false;
            MaximumSize = new Size(458, 268);
            MinimumSize = new Size(458, 268);
            Name = "涂鸦";
            Text = "涂鸦";
            ((ISupportInitialize)NumericUpDown1).EndInit();
            GroupBox1.ResumeLayout(false);
            GroupBox1.PerformLayout();
            ((ISupportInitialize)PictureBox1).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }
        #endregion

        #region 事件处理
        private void 涂鸦_Load(object sender, EventArgs e)
        {
            try
            {
                // An empty setting skips the background, and a load failure only shows a message,
                // so the drawing bitmap below is still prepared.
                if (!string.IsNullOrEmpty(My.MySettingsProperty.Settings.beijing))
                {
                    // A copy, so that the file is not held open.
                    using (Image file = Image.FromFile(My.MySettingsProperty.Settings.beijing))
                    {
                        BackgroundImage = new Bitmap(file);
                    }
                }
            }
            catch (Exception)
            {
                Microsoft.VisualBasic.Interaction.MsgBox("载入背景图片错误！", Microsoft.VisualBasic.MsgBoxStyle.Exclamation, null);
            }
            // The source picture is stretched to 212x229 over white, whatever its own size.
            Graphics g = Graphics.FromImage(imag);
            g.Clear(Color.White);
            g.DrawImage(My.MyProject.Forms.Form1.PictureBox1.Image, 0, 0, 212, 229);
            g.Dispose();
            PictureBox1.Image = imag;
        }

        private void Button1_Click(object sender, EventArgs e)
        {
            if (ColorDialog1.ShowDialog() == DialogResult.OK)
            {
                // The label's back color is the only place the chosen color is stored; both mouse
                // handlers read it for the pen.
                Label3.BackColor = ColorDialog1.Color;
            }
        }

        private void PictureBox1_MouseDown(object sender, MouseEventArgs e)
        {
            if (RadioButton1.Checked)
            {
                mode = 1;
                x = e.X;
                y = e.Y;
            }
            else if (RadioButton2.Checked)
            {
                mode = 2;
                x = e.X;
                y = e.Y;
            }
            else if (RadioButton3.Checked)
            {
                mode = 3;
                // The press point is not recorded, so a click without movement leaves the lists
                // empty and MouseUp draws no ellipse.
                x1.Clear();
                y1.Clear();
            }
            else if (RadioButton4.Checked)
            {
                mode = 4;
                x = e.X;
                y = e.Y;
            }
        }

        private void PictureBox1_MouseMove(object sender, MouseEventArgs e)
        {
            // The handler draws straight into the displayed bitmap, and because the Image
            // reference does not change, Invalidate is what makes the new stroke appear.
            imag = (Bitmap)PictureBox1.Image;
            Graphics g = Graphics.FromImage(imag);
            Pen pen = new Pen(Label3.BackColor, Convert.ToSingle(NumericUpDown1.Value));
            if (mode == 1)
            {
                g.DrawLine(pen, x, y, e.X, e.Y);
                x = e.X;
                y = e.Y;
                PictureBox1.Invalidate();
            }
            else if (mode == 3)
            {
                x1.Add(e.X);
                y1.Add(e.Y);
            }
            g.Dispose();
            pen.Dispose();
        }

        private void PictureBox1_MouseUp(object sender, MouseEventArgs e)
        {
            imag = (Bitmap)PictureBox1.Image;
            Graphics g = Graphics.FromImage(imag);
            Pen pen = new Pen(Label3.BackColor, Convert.ToSingle(NumericUpDown1.Value));
            Rectangle ellipseRect = default(Rectangle), rect = default(Rectangle);
            if (mode == 2)
            {
                g.DrawLine(pen, x, y, e.X, e.Y);
            }
            else if (mode == 3)
            {
                // For example, the points (10,20), (50,5) and (30,60) give X=10, Y=5, Width=40 and
                // Height=55.
                if (x1.Count > 0)
                {
                    ellipseRect.X = (int)Math.Round(x1.Min());
                    ellipseRect.Y = (int)Math.Round(y1.Min());
                    ellipseRect.Width = (int)Math.Round(x1.Max() - x1.Min());
                    ellipseRect.Height = (int)Math.Round(y1.Max() - y1.Min());
                    // When RadioButton5 is checked, the shape is drawn as an outline; otherwise it
                    // is filled with the pen's color.
                    if (RadioButton5.Checked)
                    {
                        g.DrawEllipse(pen, ellipseRect);
                    }
                    else
                    {
                        g.FillEllipse(pen.Brush, ellipseRect);
                    }
                }
            }
            else if (mode == 4)
            {
                // Min and Abs let the drag go in any direction: pressing at (100,80) and releasing
                // at (40,120) gives X=40, Y=80, Width=60 and Height=40.
                rect.X = (int)Math.Round(Math.Min(x, e.X));
                rect.Y = (int)Math.Round(Math.Min(y, e.Y));
                rect.Width = (int)Math.Round(Math.Abs(e.X - x));
                rect.Height = (int)Math.Round(Math.Abs(e.Y - y));
                if (RadioButton5.Checked)
                {
                    g.DrawRectangle(pen, rect);
                }
                else
                {
                    g.FillRectangle(pen.Brush, rect);
                }
            }
            g.Dispose();
            pen.Dispose();
            PictureBox1.Image = imag;
            mode = 0;
        }

        private void Button2_Click(object sender, EventArgs e)
        {
            // The main form receives this dialog's bitmap, which was separate from its original
            // image, so cancelling leaves the main picture untouched.
            My.MyProject.Forms.Form1.PictureBox1.Image = PictureBox1.Image;
            Close();
        }

        private void Button3_Click(object sender, EventArgs e)
        {
            Close();
        }
        #endregion
    }
}
