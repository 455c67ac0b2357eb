<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHeader
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.RText1 = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(600, 50)
        Me.RText1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RText1.Name = "RText1"
        Me.RText1.ReadOnly = True
        Me.ClientSize = New System.Drawing.Size(600, 520)
        Me.Controls.Add(Me.RText1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Name = "FormHeader"
        Me.Text = "Header Of Perkin-Elmer Files"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RText1 As System.Windows.Forms.RichTextBox
End Class
