<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ReDim Label1A(3)
        ReDim Label14A(6)
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label14_0 = New System.Windows.Forms.Label()
        Me.Label14_1 = New System.Windows.Forms.Label()
        Me.Label14_2 = New System.Windows.Forms.Label()
        Me.Label14_3 = New System.Windows.Forms.Label()
        Me.Label14_4 = New System.Windows.Forms.Label()
        Me.Label14_5 = New System.Windows.Forms.Label()
        Me.Label14_6 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.LabelLine = New System.Windows.Forms.Label()
        Me.VerticalLabel901 = New VerticalLabel90.VerticalLabel90()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1_0 = New System.Windows.Forms.Label()
        Me.Label1_1 = New System.Windows.Forms.Label()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.Label1_3 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Size = New System.Drawing.Size(1216, 555)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label14_0)
        Me.Panel1.Controls.Add(Me.Label14_1)
        Me.Panel1.Controls.Add(Me.Label14_2)
        Me.Panel1.Controls.Add(Me.Label14_3)
        Me.Panel1.Controls.Add(Me.Label14_4)
        Me.Panel1.Controls.Add(Me.Label14_5)
        Me.Panel1.Controls.Add(Me.Label14_6)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.LabelLine)
        Me.Panel1.Controls.Add(Me.VerticalLabel901)
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(55, 130)
        Me.PictureBox1.Size = New System.Drawing.Size(1101, 380)
        Me.PictureBox1.Name = "PictureBox1"
        Me.Label14_0.AutoSize = True
        Me.Label14_0.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label14_0.Location = New System.Drawing.Point(560, 6)
        Me.Label14_0.Name = "Label14_0"
        Me.Label14_0.Text = "Title"
        Me.Label14_1.AutoSize = True
        Me.Label14_1.Location = New System.Drawing.Point(20, 30)
        Me.Label14_1.Name = "Label14_1"
        Me.Label14_2.AutoSize = True
        Me.Label14_2.Location = New System.Drawing.Point(20, 48)
        Me.Label14_2.Name = "Label14_2"
        Me.Label14_3.AutoSize = True
        Me.Label14_3.Location = New System.Drawing.Point(20, 66)
        Me.Label14_3.Name = "Label14_3"
        Me.Label14_4.AutoSize = True
        Me.Label14_4.Location = New System.Drawing.Point(640, 30)
        Me.Label14_4.Name = "Label14_4"
        Me.Label14_5.AutoSize = True
        Me.Label14_5.Location = New System.Drawing.Point(640, 48)
        Me.Label14_5.Name = "Label14_5"
        Me.Label14_6.AutoSize = True
        Me.Label14_6.Location = New System.Drawing.Point(640, 66)
        Me.Label14_6.Name = "Label14_6"
        Me.Label19.Size = New System.Drawing.Size(64, 18)
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label19.BackColor = System.Drawing.Color.LightYellow
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Name = "Label19"
        Me.Label19.Visible = False
        Me.LabelLine.BackColor = System.Drawing.Color.Blue
        Me.LabelLine.Location = New System.Drawing.Point(55, 130)
        Me.LabelLine.Size = New System.Drawing.Size(1, 380)
        Me.LabelLine.Name = "LabelLine"
        Me.LabelLine.Visible = False
        Me.VerticalLabel901.BackColor = System.Drawing.Color.Yellow
        Me.VerticalLabel901.ForeColor = System.Drawing.Color.Blue
        Me.VerticalLabel901.Name = "VerticalLabel901"
        Me.VerticalLabel901.Visible = False
        Me.Button2.Location = New System.Drawing.Point(6, 560)
        Me.Button2.Size = New System.Drawing.Size(80, 24)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Peak Mark"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button3.Location = New System.Drawing.Point(90, 560)
        Me.Button3.Size = New System.Drawing.Size(85, 24)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Move Labels"
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button4.Location = New System.Drawing.Point(179, 560)
        Me.Button4.Size = New System.Drawing.Size(85, 24)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Copy / Print"
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button5.Location = New System.Drawing.Point(280, 560)
        Me.Button5.Size = New System.Drawing.Size(60, 24)
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "µm"
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button6.Location = New System.Drawing.Point(342, 560)
        Me.Button6.Size = New System.Drawing.Size(70, 24)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "cm-1 log"
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button7.Location = New System.Drawing.Point(414, 560)
        Me.Button7.Size = New System.Drawing.Size(70, 24)
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "cm-1 2:1"
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button8.Location = New System.Drawing.Point(486, 560)
        Me.Button8.Size = New System.Drawing.Size(75, 24)
        Me.Button8.Name = "Button8"
        Me.Button8.Text = "cm-1 linear"
        Me.Button8.UseVisualStyleBackColor = False
        Me.Button9.Location = New System.Drawing.Point(575, 560)
        Me.Button9.Size = New System.Drawing.Size(70, 24)
        Me.Button9.Name = "Button9"
        Me.Button9.Text = "Abs grid"
        Me.Button9.UseVisualStyleBackColor = False
        Me.Button10.Location = New System.Drawing.Point(647, 560)
        Me.Button10.Size = New System.Drawing.Size(70, 24)
        Me.Button10.Name = "Button10"
        Me.Button10.Text = "%T grid"
        Me.Button10.UseVisualStyleBackColor = False
        Me.Button11.Location = New System.Drawing.Point(730, 560)
        Me.Button11.Size = New System.Drawing.Size(95, 24)
        Me.Button11.Name = "Button11"
        Me.Button11.Text = "Original Limits"
        Me.Button11.UseVisualStyleBackColor = False
        Me.Button16.Location = New System.Drawing.Point(827, 560)
        Me.Button16.Size = New System.Drawing.Size(95, 24)
        Me.Button16.Name = "Button16"
        Me.Button16.Text = "Expand Limits"
        Me.Button16.UseVisualStyleBackColor = False
        Me.TextBox3.Location = New System.Drawing.Point(930, 562)
        Me.TextBox3.Size = New System.Drawing.Size(40, 20)
        Me.TextBox3.Name = "TextBox3"
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(255, 150, 150)
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(980, 563)
        Me.Label4.Size = New System.Drawing.Size(18, 18)
        Me.Label4.Name = "Label4"
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(210, 210, 210)
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(1000, 563)
        Me.Label5.Size = New System.Drawing.Size(18, 18)
        Me.Label5.Name = "Label5"
        Me.Label18.BackColor = System.Drawing.Color.Blue
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Location = New System.Drawing.Point(1020, 563)
        Me.Label18.Size = New System.Drawing.Size(18, 18)
        Me.Label18.Name = "Label18"
        Me.GroupBox1.Location = New System.Drawing.Point(6, 588)
        Me.GroupBox1.Size = New System.Drawing.Size(360, 42)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Graph Height"
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.RadioButton1.Location = New System.Drawing.Point(8, 16)
        Me.RadioButton1.Size = New System.Drawing.Size(58, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "100 %"
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.RadioButton2.Location = New System.Drawing.Point(66, 16)
        Me.RadioButton2.Size = New System.Drawing.Size(58, 20)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Text = "90 %"
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.RadioButton3.Location = New System.Drawing.Point(124, 16)
        Me.RadioButton3.Size = New System.Drawing.Size(58, 20)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Text = "80 %"
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.RadioButton4.Location = New System.Drawing.Point(182, 16)
        Me.RadioButton4.Size = New System.Drawing.Size(58, 20)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Text = "70 %"
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.RadioButton5.Location = New System.Drawing.Point(240, 16)
        Me.RadioButton5.Size = New System.Drawing.Size(58, 20)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Text = "60 %"
        Me.GroupBox1.Controls.Add(Me.RadioButton6)
        Me.RadioButton6.Location = New System.Drawing.Point(298, 16)
        Me.RadioButton6.Size = New System.Drawing.Size(58, 20)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Text = "50 %"
        Me.RadioButton1.Checked = True
        Me.GroupBox2.Location = New System.Drawing.Point(370, 588)
        Me.GroupBox2.Size = New System.Drawing.Size(175, 42)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Copy"
        Me.GroupBox2.Controls.Add(Me.RadioButton7)
        Me.RadioButton7.Location = New System.Drawing.Point(8, 16)
        Me.RadioButton7.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Text = "Smaller"
        Me.GroupBox2.Controls.Add(Me.RadioButton8)
        Me.RadioButton8.Location = New System.Drawing.Point(90, 16)
        Me.RadioButton8.Size = New System.Drawing.Size(80, 20)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Text = "Full size"
        Me.RadioButton7.Checked = True
        Me.Label1_3.Location = New System.Drawing.Point(550, 592)
        Me.Label1_3.Size = New System.Drawing.Size(150, 16)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_2.Location = New System.Drawing.Point(550, 612)
        Me.Label1_2.Size = New System.Drawing.Size(150, 16)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_1.Location = New System.Drawing.Point(705, 592)
        Me.Label1_1.Size = New System.Drawing.Size(150, 16)
        Me.Label1_1.Name = "Label1_1"
        Me.Label1_0.Location = New System.Drawing.Point(705, 612)
        Me.Label1_0.Size = New System.Drawing.Size(150, 16)
        Me.Label1_0.Name = "Label1_0"
        Me.Label16.Location = New System.Drawing.Point(860, 592)
        Me.Label16.Size = New System.Drawing.Size(80, 16)
        Me.Label16.Name = "Label16"
        Me.Label17.Location = New System.Drawing.Point(860, 612)
        Me.Label17.Size = New System.Drawing.Size(80, 16)
        Me.Label17.Name = "Label17"
        Me.Label8.Location = New System.Drawing.Point(945, 588)
        Me.Label8.Size = New System.Drawing.Size(200, 16)
        Me.Label8.Name = "Label8"
        Me.Label9.Location = New System.Drawing.Point(945, 604)
        Me.Label9.Size = New System.Drawing.Size(200, 16)
        Me.Label9.Name = "Label9"
        Me.Label11.Location = New System.Drawing.Point(945, 620)
        Me.Label11.Size = New System.Drawing.Size(200, 16)
        Me.Label11.Name = "Label11"
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(1222, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "File Details"
        Me.ListBox2.Location = New System.Drawing.Point(1222, 20)
        Me.ListBox2.Size = New System.Drawing.Size(125, 535)
        Me.ListBox2.HorizontalScrollbar = True
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox1.Location = New System.Drawing.Point(1222, 560)
        Me.ListBox1.Size = New System.Drawing.Size(60, 40)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Visible = False
        Me.RichTextBox1.Location = New System.Drawing.Point(1222, 560)
        Me.RichTextBox1.Size = New System.Drawing.Size(60, 40)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Visible = False
        Me.RichTextBox2.Location = New System.Drawing.Point(1222, 560)
        Me.RichTextBox2.Size = New System.Drawing.Size(60, 40)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Visible = False
        Me.ToolTip1.SetToolTip(Me.Button2, "Click here, move the mouse over the spectrum and click to add or remove a peak label")
        Me.ToolTip1.SetToolTip(Me.Button3, "Click here then press the left mouse button over a peak label and drag to move it")
        Me.ToolTip1.SetToolTip(Me.Button4, "Copy or print the figure")
        Me.ToolTip1.SetToolTip(Me.TextBox3, "Multiplier")
        Me.ToolTip1.SetToolTip(Me.Label4, "Colour of the major grid lines")
        Me.ToolTip1.SetToolTip(Me.Label5, "Colour of the minor grid lines")
        Me.ToolTip1.SetToolTip(Me.Label18, "Colour of the peak labels")
        Me.ToolTip1.SetToolTip(Me.Label14_0, "Double-click to edit the captions")
        Me.Timer1.Interval = 100
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1350, 640)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1_3)
        Me.Controls.Add(Me.Label1_2)
        Me.Controls.Add(Me.Label1_1)
        Me.Controls.Add(Me.Label1_0)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.RichTextBox2)
        Me.Name = "Form5"
        Me.Text = "Infrared Spectrum"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label14_0 As System.Windows.Forms.Label
    Friend WithEvents Label14_1 As System.Windows.Forms.Label
    Friend WithEvents Label14_2 As System.Windows.Forms.Label
    Friend WithEvents Label14_3 As System.Windows.Forms.Label
    Friend WithEvents Label14_4 As System.Windows.Forms.Label
    Friend WithEvents Label14_5 As System.Windows.Forms.Label
    Friend WithEvents Label14_6 As System.Windows.Forms.Label
    Friend WithEvents VerticalLabel901 As VerticalLabel90.VerticalLabel90
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1_0 As System.Windows.Forms.Label
    Friend WithEvents Label1_1 As System.Windows.Forms.Label
    Friend WithEvents Label1_2 As System.Windows.Forms.Label
    Friend WithEvents Label1_3 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
End Class
