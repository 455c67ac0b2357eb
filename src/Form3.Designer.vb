<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		MDIParent1.Show()
		'Add any initialization after the InitializeComponent() call
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSep As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileHeaderDetails As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCancel As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents PictureBox4 As System.Windows.Forms.PictureBox
	Public WithEvents Command15 As System.Windows.Forms.Button
	Public WithEvents Button14 As System.Windows.Forms.Button
	Public WithEvents Button13 As System.Windows.Forms.Button
	Public WithEvents Button6 As System.Windows.Forms.Button
	Public WithEvents Button12 As System.Windows.Forms.Button
	Public WithEvents Command11 As System.Windows.Forms.Button
	Public WithEvents Button10 As System.Windows.Forms.Button
	Public WithEvents Button8 As System.Windows.Forms.Button
	Public WithEvents Button9 As System.Windows.Forms.Button
	Public WithEvents Button7 As System.Windows.Forms.Button
	Public WithEvents Button5 As System.Windows.Forms.Button
	Public WithEvents Picture3 As System.Windows.Forms.Panel
	Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Public WithEvents Panel1 As System.Windows.Forms.Panel
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuSep = New System.Windows.Forms.ToolStripSeparator
		Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuFileHeaderDetails = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuCancel = New System.Windows.Forms.ToolStripMenuItem
		Me.Picture3 = New System.Windows.Forms.Panel
		Me.Button14 = New System.Windows.Forms.Button
		Me.Button13 = New System.Windows.Forms.Button
		Me.Button6 = New System.Windows.Forms.Button
		Me.Button12 = New System.Windows.Forms.Button
		Me.Button10 = New System.Windows.Forms.Button
		Me.Button8 = New System.Windows.Forms.Button
		Me.Button9 = New System.Windows.Forms.Button
		Me.Button7 = New System.Windows.Forms.Button
		Me.Button5 = New System.Windows.Forms.Button
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
		Me.PictureBox4 = New System.Windows.Forms.PictureBox
		Me.Command15 = New System.Windows.Forms.Button
		Me.Command11 = New System.Windows.Forms.Button
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
		Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem
		Me.MainMenu1.SuspendLayout()
		Me.Picture3.SuspendLayout()
		Me.Panel1.SuspendLayout()
		CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuOptions, Me.mnuCancel})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(1022, 24)
		Me.MainMenu1.TabIndex = 19
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPrint, Me.mnuSep, Me.mnuExit})
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(37, 20)
		Me.mnuFile.Text = "File"
		Me.mnuSep.Name = "mnuSep"
		Me.mnuSep.Size = New System.Drawing.Size(184, 6)
		Me.mnuExit.Name = "mnuExit"
		Me.mnuExit.Size = New System.Drawing.Size(187, 22)
		Me.mnuExit.Text = "Exit Copy/Print Mode"
		Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopy})
		Me.mnuEdit.Name = "mnuEdit"
		Me.mnuEdit.Size = New System.Drawing.Size(39, 20)
		Me.mnuEdit.Text = "Edit"
		Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileHeaderDetails})
		Me.mnuView.Name = "mnuView"
		Me.mnuView.Size = New System.Drawing.Size(44, 20)
		Me.mnuView.Text = "View"
		Me.mnuView.Visible = False
		Me.mnuFileHeaderDetails.Name = "mnuFileHeaderDetails"
		Me.mnuFileHeaderDetails.Size = New System.Drawing.Size(171, 22)
		Me.mnuFileHeaderDetails.Text = "File Header Details"
		Me.mnuOptions.Name = "mnuOptions"
		Me.mnuOptions.Size = New System.Drawing.Size(61, 20)
		Me.mnuOptions.Text = "Options"
		Me.mnuOptions.Visible = False
		Me.mnuCancel.Name = "mnuCancel"
		Me.mnuCancel.Size = New System.Drawing.Size(48, 20)
		Me.mnuCancel.Text = "Close"
		Me.mnuCancel.Visible = False
		Me.Picture3.BackColor = System.Drawing.SystemColors.Control
		Me.Picture3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Picture3.Controls.Add(Me.Command15)
		Me.Picture3.Controls.Add(Me.Button14)
		Me.Picture3.Controls.Add(Me.Button13)
		Me.Picture3.Controls.Add(Me.Button6)
		Me.Picture3.Controls.Add(Me.Button12)
		Me.Picture3.Controls.Add(Me.Command11)
		Me.Picture3.Controls.Add(Me.Button10)
		Me.Picture3.Controls.Add(Me.Button8)
		Me.Picture3.Controls.Add(Me.Button9)
		Me.Picture3.Controls.Add(Me.Button7)
		Me.Picture3.Controls.Add(Me.Button5)
		Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture3.Location = New System.Drawing.Point(4, 24)
		Me.Picture3.Name = "Picture3"
		Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture3.Size = New System.Drawing.Size(855, 28)
		Me.Picture3.TabIndex = 2
		Me.Picture3.TabStop = True
		Me.Button14.BackColor = System.Drawing.SystemColors.Control
		Me.Button14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button14.Location = New System.Drawing.Point(500, 0)
		Me.Button14.Name = "Button14"
		Me.Button14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button14.Size = New System.Drawing.Size(121, 25)
		Me.Button14.TabIndex = 16
		Me.Button14.Text = "Remove Peak Labels"
		Me.Button14.UseVisualStyleBackColor = False
		Me.Button13.BackColor = System.Drawing.SystemColors.Control
		Me.Button13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button13.Location = New System.Drawing.Point(320, 0)
		Me.Button13.Name = "Button13"
		Me.Button13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button13.Size = New System.Drawing.Size(93, 25)
		Me.Button13.TabIndex = 15
		Me.Button13.Text = "Remove Scales"
		Me.Button13.UseVisualStyleBackColor = False
		Me.Button6.BackColor = System.Drawing.SystemColors.Control
		Me.Button6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button6.Location = New System.Drawing.Point(412, 0)
		Me.Button6.Name = "Button6"
		Me.Button6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button6.Size = New System.Drawing.Size(89, 25)
		Me.Button6.TabIndex = 10
		Me.Button6.Text = "Remove Graph"
		Me.Button6.UseVisualStyleBackColor = False
		Me.Button12.BackColor = System.Drawing.SystemColors.Control
		Me.Button12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button12.Location = New System.Drawing.Point(802, 0)
		Me.Button12.Name = "Button12"
		Me.Button12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button12.Size = New System.Drawing.Size(41, 25)
		Me.Button12.TabIndex = 9
		Me.Button12.Text = "Close"
		Me.Button12.UseVisualStyleBackColor = False
		Me.Button10.BackColor = System.Drawing.SystemColors.Control
		Me.Button10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button10.Location = New System.Drawing.Point(743, 0)
		Me.Button10.Name = "Button10"
		Me.Button10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button10.Size = New System.Drawing.Size(49, 25)
		Me.Button10.TabIndex = 7
		Me.Button10.Text = "Options"
		Me.Button10.UseVisualStyleBackColor = False
		Me.Button10.Visible = False
		Me.Button8.BackColor = System.Drawing.SystemColors.Control
		Me.Button8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button8.Location = New System.Drawing.Point(232, 0)
		Me.Button8.Name = "Button8"
		Me.Button8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button8.Size = New System.Drawing.Size(89, 25)
		Me.Button8.TabIndex = 6
		Me.Button8.Text = "Remove Labels"
		Me.Button8.UseVisualStyleBackColor = False
		Me.Button9.BackColor = System.Drawing.SystemColors.Control
		Me.Button9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button9.Location = New System.Drawing.Point(620, 0)
		Me.Button9.Name = "Button9"
		Me.Button9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button9.Size = New System.Drawing.Size(94, 25)
		Me.Button9.TabIndex = 5
		Me.Button9.Text = "Black + White"
		Me.Button9.UseVisualStyleBackColor = False
		Me.Button7.BackColor = System.Drawing.SystemColors.Control
		Me.Button7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button7.Location = New System.Drawing.Point(56, 0)
		Me.Button7.Name = "Button7"
		Me.Button7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button7.Size = New System.Drawing.Size(89, 25)
		Me.Button7.TabIndex = 4
		Me.Button7.Text = "Remove Frame"
		Me.Button7.UseVisualStyleBackColor = False
		Me.Button5.BackColor = System.Drawing.SystemColors.Control
		Me.Button5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button5.Location = New System.Drawing.Point(144, 0)
		Me.Button5.Name = "Button5"
		Me.Button5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button5.Size = New System.Drawing.Size(89, 25)
		Me.Button5.TabIndex = 3
		Me.Button5.Text = "Remove Grid"
		Me.Button5.UseVisualStyleBackColor = False
		Me.Panel1.BackColor = System.Drawing.SystemColors.Window
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel1.Controls.Add(Me.PictureBox2)
		Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Panel1.Location = New System.Drawing.Point(24, 64)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Panel1.Size = New System.Drawing.Size(201, 137)
		Me.Panel1.TabIndex = 0
		Me.Panel1.TabStop = True
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(120, 440)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(57, 17)
		Me.Label2.TabIndex = 14
		Me.Label2.Text = "Label2"
		Me.Label2.Visible = False
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(48, 440)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(57, 17)
		Me.Label1.TabIndex = 13
		Me.Label1.Text = "Label1"
		Me.Label1.Visible = False
		Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(120, 416)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(57, 17)
		Me.Label5.TabIndex = 12
		Me.Label5.Text = "Label5"
		Me.Label5.Visible = False
		Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(48, 416)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(57, 17)
		Me.Label4.TabIndex = 11
		Me.Label4.Text = "Label4"
		Me.Label4.Visible = False
		Me.PrintDialog1.UseEXDialog = True
		Me.PictureBox4.BackColor = System.Drawing.SystemColors.Control
		Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureBox4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PictureBox4.Location = New System.Drawing.Point(56, 272)
		Me.PictureBox4.Name = "PictureBox4"
		Me.PictureBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureBox4.Size = New System.Drawing.Size(49, 49)
		Me.PictureBox4.TabIndex = 18
		Me.PictureBox4.TabStop = False
		Me.PictureBox4.Visible = False
		Me.Command15.BackColor = System.Drawing.SystemColors.Control
		Me.Command15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command15.Image = CType(resources.GetObject("Command15.Image"), System.Drawing.Image)
		Me.Command15.Location = New System.Drawing.Point(28, 0)
		Me.Command15.Name = "Command15"
		Me.Command15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command15.Size = New System.Drawing.Size(28, 25)
		Me.Command15.TabIndex = 17
		Me.Command15.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Command15.UseVisualStyleBackColor = False
		Me.Command11.BackColor = System.Drawing.SystemColors.Menu
		Me.Command11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command11.Image = CType(resources.GetObject("Command11.Image"), System.Drawing.Image)
		Me.Command11.Location = New System.Drawing.Point(0, 0)
		Me.Command11.Name = "Command11"
		Me.Command11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command11.Size = New System.Drawing.Size(28, 25)
		Me.Command11.TabIndex = 8
		Me.Command11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.Command11.UseVisualStyleBackColor = False
		Me.PictureBox2.BackColor = System.Drawing.SystemColors.Window
		Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Default
		Me.PictureBox2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.PictureBox2.Location = New System.Drawing.Point(24, 16)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PictureBox2.Size = New System.Drawing.Size(105, 65)
		Me.PictureBox2.TabIndex = 1
		Me.PictureBox2.TabStop = False
		Me.mnuPrint.Image = My.Resources.Resources.PrintHS
		Me.mnuPrint.Name = "mnuPrint"
		Me.mnuPrint.Size = New System.Drawing.Size(187, 22)
		Me.mnuPrint.Text = "Print"
		Me.mnuCopy.Image = My.Resources.Resources.CopyHS
		Me.mnuCopy.Name = "mnuCopy"
		Me.mnuCopy.Size = New System.Drawing.Size(152, 22)
		Me.mnuCopy.Text = "Copy"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(1022, 578)
		Me.ControlBox = False
		Me.Controls.Add(Me.PictureBox4)
		Me.Controls.Add(Me.Picture3)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 42)
		Me.Name = "Form3"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Text = "Copy Preview"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.Picture3.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Timer1 As System.Windows.Forms.Timer
	Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
#End Region
End Class
