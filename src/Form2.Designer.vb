<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Command1 = New System.Windows.Forms.Button()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.CheckBox1_0 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1_1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1_2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1_3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1_4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1_5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1_6 = New System.Windows.Forms.CheckBox()
        Me.TextBox1_0 = New System.Windows.Forms.TextBox()
        Me.TextBox1_1 = New System.Windows.Forms.TextBox()
        Me.TextBox1_2 = New System.Windows.Forms.TextBox()
        Me.TextBox1_3 = New System.Windows.Forms.TextBox()
        Me.TextBox1_4 = New System.Windows.Forms.TextBox()
        Me.TextBox1_5 = New System.Windows.Forms.TextBox()
        Me.TextBox1_6 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(160, 192)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(113, 25)
        Me.Command1.TabIndex = 6
        Me.Command1.Text = "OK"
        Me.Command1.UseVisualStyleBackColor = False
        '
        '_Label1_6
        '
        Me._Label1_6.AutoSize = True
        Me._Label1_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_6.Location = New System.Drawing.Point(72, 162)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_6.Size = New System.Drawing.Size(58, 13)
        Me._Label1_6.TabIndex = 13
        Me._Label1_6.Text = "Remarks2:"
        Me._Label1_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_5
        '
        Me._Label1_5.AutoSize = True
        Me._Label1_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_5.Location = New System.Drawing.Point(72, 138)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(58, 13)
        Me._Label1_5.TabIndex = 5
        Me._Label1_5.Text = "Remarks1:"
        Me._Label1_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_4
        '
        Me._Label1_4.AutoSize = True
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_4.Location = New System.Drawing.Point(71, 114)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(59, 13)
        Me._Label1_4.TabIndex = 4
        Me._Label1_4.Text = "Instrument:"
        Me._Label1_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(26, 90)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(104, 13)
        Me._Label1_3.TabIndex = 3
        Me._Label1_3.Text = "Sample preparation: "
        Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(79, 66)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(51, 13)
        Me._Label1_2.TabIndex = 2
        Me._Label1_2.Text = "Operator:"
        Me._Label1_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(97, 42)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(33, 13)
        Me._Label1_1.TabIndex = 1
        Me._Label1_1.Text = "Date:"
        Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(20, 18)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(110, 13)
        Me._Label1_0.TabIndex = 0
        Me._Label1_0.Text = "Sample identification: "
        Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CheckBox1_0
        '
        Me.CheckBox1_0.AutoSize = True
        Me.CheckBox1_0.Checked = True
        Me.CheckBox1_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1_0.Location = New System.Drawing.Point(320, 16)
        Me.CheckBox1_0.Name = "CheckBox1_0"
        Me.CheckBox1_0.Size = New System.Drawing.Size(56, 17)
        Me.CheckBox1_0.TabIndex = 22
        Me.CheckBox1_0.Text = "Visible"
        Me.CheckBox1_0.UseVisualStyleBackColor = True
        '
        'CheckBox1_1
        '
        Me.CheckBox1_1.AutoSize = True
        Me.CheckBox1_1.Checked = True
        Me.CheckBox1_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1_1.Location = New System.Drawing.Point(320, 40)
        Me.CheckBox1_1.Name = "CheckBox1_1"
        Me.CheckBox1_1.Size = New System.Drawing.Size(56, 17)
        Me.CheckBox1_1.TabIndex = 23
        Me.CheckBox1_1.Text = "Visible"
        Me.CheckBox1_1.UseVisualStyleBackColor = True
        '
        'CheckBox1_2
        '
        Me.CheckBox1_2.AutoSize = True
        Me.CheckBox1_2.Checked = True
        Me.CheckBox1_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1_2.Location = New System.Drawing.Point(320, 64)
        Me.CheckBox1_2.Name = "CheckBox1_2"
        Me.CheckBox1_2.Size = New System.Drawing.Size(56, 17)
        Me.CheckBox1_2.TabIndex = 24
        Me.CheckBox1_2.Text = "Visible"
        Me.CheckBox1_2.UseVisualStyleBackColor = True
        '
        'CheckBox1_3
        '
        Me.CheckBox1_3.AutoSize = True
        Me.CheckBox1_3.Checked = True
        Me.CheckBox1_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1_3.Location = New System.Drawing.Point(320, 88)
        Me.CheckBox1_3.Name = "CheckBox1_3"
        Me.CheckBox1_3.Size = New System.Drawing.Size(56, 17)
        Me.CheckBox1_3.TabIndex = 25
        Me.CheckBox1_3.Text = "Visible"
        Me.CheckBox1_3.UseVisualStyleBackColor = True
        '
        'CheckBox1_4
        '
        Me.CheckBox1_4.AutoSize = True
        Me.CheckBox1_4.Checked = True
        Me.CheckBox1_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1_4.Location = New System.Drawing.Point(320, 112)
        Me.CheckBox1_4.Name = "CheckBox1_4"
        Me.CheckBox1_4.Size = New System.Drawing.Size(56, 17)
        Me.CheckBox1_4.TabIndex = 26
        Me.CheckBox1_4.Text = "Visible"
        Me.CheckBox1_4.UseVisualStyleBackColor = True
        '
        'CheckBox1_5
        '
        Me.CheckBox1_5.AutoSize = True
        Me.CheckBox1_5.Checked = True
        Me.CheckBox1_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1_5.Location = New System.Drawing.Point(320, 136)
        Me.CheckBox1_5.Name = "CheckBox1_5"
        Me.CheckBox1_5.Size = New System.Drawing.Size(56, 17)
        Me.CheckBox1_5.TabIndex = 27
        Me.CheckBox1_5.Text = "Visible"
        Me.CheckBox1_5.UseVisualStyleBackColor = True
        '
        'CheckBox1_6
        '
        Me.CheckBox1_6.AutoSize = True
        Me.CheckBox1_6.Checked = True
        Me.CheckBox1_6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1_6.Location = New System.Drawing.Point(320, 160)
        Me.CheckBox1_6.Name = "CheckBox1_6"
        Me.CheckBox1_6.Size = New System.Drawing.Size(56, 17)
        Me.CheckBox1_6.TabIndex = 28
        Me.CheckBox1_6.Text = "Visible"
        Me.CheckBox1_6.UseVisualStyleBackColor = True
        '
        'TextBox1_0
        '
        Me.TextBox1_0.AcceptsReturn = True
        Me.TextBox1_0.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1_0.Location = New System.Drawing.Point(132, 14)
        Me.TextBox1_0.MaxLength = 0
        Me.TextBox1_0.Name = "TextBox1_0"
        Me.TextBox1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1_0.Size = New System.Drawing.Size(177, 20)
        Me.TextBox1_0.TabIndex = 29
        Me.TextBox1_0.Text = "TextBox1_0"
        '
        'TextBox1_1
        '
        Me.TextBox1_1.AcceptsReturn = True
        Me.TextBox1_1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1_1.Location = New System.Drawing.Point(132, 38)
        Me.TextBox1_1.MaxLength = 0
        Me.TextBox1_1.Name = "TextBox1_1"
        Me.TextBox1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1_1.Size = New System.Drawing.Size(177, 20)
        Me.TextBox1_1.TabIndex = 30
        Me.TextBox1_1.Text = "TextBox1_1"
        '
        'TextBox1_2
        '
        Me.TextBox1_2.AcceptsReturn = True
        Me.TextBox1_2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1_2.Location = New System.Drawing.Point(132, 62)
        Me.TextBox1_2.MaxLength = 0
        Me.TextBox1_2.Name = "TextBox1_2"
        Me.TextBox1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1_2.Size = New System.Drawing.Size(177, 20)
        Me.TextBox1_2.TabIndex = 31
        Me.TextBox1_2.Text = "TextBox1_2"
        '
        'TextBox1_3
        '
        Me.TextBox1_3.AcceptsReturn = True
        Me.TextBox1_3.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1_3.Location = New System.Drawing.Point(132, 86)
        Me.TextBox1_3.MaxLength = 0
        Me.TextBox1_3.Name = "TextBox1_3"
        Me.TextBox1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1_3.Size = New System.Drawing.Size(177, 20)
        Me.TextBox1_3.TabIndex = 32
        Me.TextBox1_3.Text = "TextBox1_3"
        '
        'TextBox1_4
        '
        Me.TextBox1_4.AcceptsReturn = True
        Me.TextBox1_4.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1_4.Location = New System.Drawing.Point(132, 110)
        Me.TextBox1_4.MaxLength = 0
        Me.TextBox1_4.Name = "TextBox1_4"
        Me.TextBox1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1_4.Size = New System.Drawing.Size(177, 20)
        Me.TextBox1_4.TabIndex = 33
        Me.TextBox1_4.Text = "TextBox1_4"
        '
        'TextBox1_5
        '
        Me.TextBox1_5.AcceptsReturn = True
        Me.TextBox1_5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1_5.Location = New System.Drawing.Point(132, 134)
        Me.TextBox1_5.MaxLength = 0
        Me.TextBox1_5.Name = "TextBox1_5"
        Me.TextBox1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1_5.Size = New System.Drawing.Size(177, 20)
        Me.TextBox1_5.TabIndex = 34
        Me.TextBox1_5.Text = "TextBox1_5"
        '
        'TextBox1_6
        '
        Me.TextBox1_6.AcceptsReturn = True
        Me.TextBox1_6.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1_6.Location = New System.Drawing.Point(132, 158)
        Me.TextBox1_6.MaxLength = 0
        Me.TextBox1_6.Name = "TextBox1_6"
        Me.TextBox1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1_6.Size = New System.Drawing.Size(177, 20)
        Me.TextBox1_6.TabIndex = 35
        Me.TextBox1_6.Text = "TextBox1_6"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(404, 223)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox1_6)
        Me.Controls.Add(Me.TextBox1_5)
        Me.Controls.Add(Me.TextBox1_4)
        Me.Controls.Add(Me.TextBox1_3)
        Me.Controls.Add(Me.TextBox1_2)
        Me.Controls.Add(Me.TextBox1_1)
        Me.Controls.Add(Me.TextBox1_0)
        Me.Controls.Add(Me.CheckBox1_6)
        Me.Controls.Add(Me.CheckBox1_5)
        Me.Controls.Add(Me.CheckBox1_4)
        Me.Controls.Add(Me.CheckBox1_3)
        Me.Controls.Add(Me.CheckBox1_2)
        Me.Controls.Add(Me.CheckBox1_1)
        Me.Controls.Add(Me.CheckBox1_0)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me._Label1_6)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "Form2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Header Editor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox1_0 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1_1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1_2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1_3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1_4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1_5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1_6 As System.Windows.Forms.CheckBox
    Public WithEvents TextBox1_0 As System.Windows.Forms.TextBox
    Public WithEvents TextBox1_1 As System.Windows.Forms.TextBox
    Public WithEvents TextBox1_2 As System.Windows.Forms.TextBox
    Public WithEvents TextBox1_3 As System.Windows.Forms.TextBox
    Public WithEvents TextBox1_4 As System.Windows.Forms.TextBox
    Public WithEvents TextBox1_5 As System.Windows.Forms.TextBox
    Public WithEvents TextBox1_6 As System.Windows.Forms.TextBox
End Class
