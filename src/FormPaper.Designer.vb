<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPaper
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
    Public WithEvents ButtonCancel As System.Windows.Forms.Button
    Public WithEvents ButtonPreview As System.Windows.Forms.Button
    Public WithEvents RadioButtonA4 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButtonLetter As System.Windows.Forms.RadioButton
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPaper))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonPreview = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonA4 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonLetter = New System.Windows.Forms.RadioButton()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewControl1 = New System.Windows.Forms.PrintPreviewControl()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonCancel.Location = New System.Drawing.Point(27, 160)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonCancel.Size = New System.Drawing.Size(104, 25)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Cancel Printing"
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'ButtonPreview
        '
        Me.ButtonPreview.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonPreview.Location = New System.Drawing.Point(165, 160)
        Me.ButtonPreview.Name = "ButtonPreview"
        Me.ButtonPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonPreview.Size = New System.Drawing.Size(89, 25)
        Me.ButtonPreview.TabIndex = 3
        Me.ButtonPreview.Text = "Print Preview"
        Me.ButtonPreview.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.RadioButtonA4)
        Me.GroupBox1.Controls.Add(Me.RadioButtonLetter)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(11, 40)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(243, 89)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Choose paper size"
        '
        'RadioButtonA4
        '
        Me.RadioButtonA4.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButtonA4.Checked = True
        Me.RadioButtonA4.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButtonA4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonA4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButtonA4.Location = New System.Drawing.Point(16, 26)
        Me.RadioButtonA4.Name = "RadioButtonA4"
        Me.RadioButtonA4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButtonA4.Size = New System.Drawing.Size(129, 17)
        Me.RadioButtonA4.TabIndex = 1
        Me.RadioButtonA4.TabStop = True
        Me.RadioButtonA4.Text = "A4 (210 X 297 mm)"
        Me.RadioButtonA4.UseVisualStyleBackColor = False
        '
        'RadioButtonLetter
        '
        Me.RadioButtonLetter.BackColor = System.Drawing.SystemColors.Control
        Me.RadioButtonLetter.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadioButtonLetter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonLetter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RadioButtonLetter.Location = New System.Drawing.Point(16, 55)
        Me.RadioButtonLetter.Name = "RadioButtonLetter"
        Me.RadioButtonLetter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RadioButtonLetter.Size = New System.Drawing.Size(227, 17)
        Me.RadioButtonLetter.TabIndex = 2
        Me.RadioButtonLetter.TabStop = True
        Me.RadioButtonLetter.Text = "Letter (8½ X 11 in.)(215.9 X 279.4 mm)"
        Me.RadioButtonLetter.UseVisualStyleBackColor = False
        '
        'PrintDocument1
        '
        '
        'PrintPreviewControl1
        '
        Me.PrintPreviewControl1.Location = New System.Drawing.Point(321, 12)
        Me.PrintPreviewControl1.Name = "PrintPreviewControl1"
        Me.PrintPreviewControl1.Size = New System.Drawing.Size(162, 166)
        Me.PrintPreviewControl1.TabIndex = 5
        Me.PrintPreviewControl1.Visible = False
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Location = New System.Drawing.Point(27, 205)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(151, 38)
        Me.ButtonPrint.TabIndex = 6
        Me.ButtonPrint.Text = "Print"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        Me.ButtonPrint.Visible = False
        '
        'FormPaper
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(415, 282)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonPrint)
        Me.Controls.Add(Me.PrintPreviewControl1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonPreview)
        Me.Controls.Add(Me.GroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "FormPaper"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Printing"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewControl1 As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
End Class
