' Lets the user choose a paper size, previews the metafile opened from CurPicAddr in landscape,
' then prints it. Load shows the small layout with the size choice and the preview button. The
' preview button enlarges the form, sets the page settings and shows the preview, which swaps that
' button for the print button. Both preview and printing draw each page through the same PrintPage
' handler.
Partial Friend Class FormPaper
    Inherits System.Windows.Forms.Form
    Private Sub ButtonPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonPreview.Click
        Dim pSize As System.Drawing.Printing.PaperSize
        Dim pageset As Drawing.Printing.PageSettings

        Me.WindowState = FormWindowState.Maximized
        Me.Text = "Print Preview"
        PrintPreviewControl1.Width = 990
        PrintPreviewControl1.Left = 200
        PrintPreviewControl1.Height = 700
        If RadioButtonA4.Checked = True Then
            ' PaperSize takes hundredths of an inch, so this is 8.27 by 11.69 inches.
            pSize = New System.Drawing.Printing.PaperSize("A4", 827, 1169)
        ElseIf RadioButtonLetter.Checked = True Then
            pSize = New System.Drawing.Printing.PaperSize("Letter", 850, 1100)
        End If
        'Define and set attributes for a custom pagesetup.
        pageset = New Drawing.Printing.PageSettings()
        pageset.Landscape = True
        ' Each margin of 100 is one inch.
        pageset.Margins.Left = 100
        pageset.Margins.Right = 100
        pageset.Margins.Top = 100
        pageset.Margins.Bottom = 100

        pageset.PaperSize = pSize
        ' Preview and printing both read these defaults, so they must be set before the document
        ' is assigned or printed.
        PrintDocument1.DefaultPageSettings = pageset

        PrintPreviewControl1.Visible = True
        ' Assigning the document makes the control render the pages through PrintPage.
        PrintPreviewControl1.Document = PrintDocument1
        ButtonPreview.Visible = False
        GroupBox1.Visible = False
        ButtonPrint.Visible = True
    End Sub
    Private Sub ButtonCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
    Private Sub FormPaper_Activated(sender As Object, e As System.EventArgs) Handles MyBase.Activated
    End Sub
    Private Sub FormPaper_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Text = "Printing"
        Me.WindowState = FormWindowState.Normal
        Me.Width = 474
        Me.Height = 320
        PrintPreviewControl1.Visible = False
        ButtonPreview.Visible = True
        ButtonPrint.Visible = False
        GroupBox1.Visible = True
    End Sub


    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Using metafile As New Imaging.Metafile(CurPicAddr)
            ' Create rectangle and use it to draw the image.
            Dim newRect As New Rectangle(e.MarginBounds.Left, e.MarginBounds.Top, e.MarginBounds.Width,
            e.MarginBounds.Height)
            ' The metafile is stretched into the margin box; for landscape A4 that box is 1169−200
            ' = 969 wide by 827−200 = 627 high.
            e.Graphics.DrawImage(metafile, newRect)
        End Using
    End Sub
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ' Under Mono the preview leaves its own controller on the document, which would only preview
        ' the page again; the usual controller sends it to the printer.
        PrintDocument1.PrintController = New PrintControllerWithStatusDialog(New Drawing.Printing.StandardPrintController())
        PrintDocument1.Print()
        ' The form closes once Print returns.
        Me.Close()
    End Sub
End Class
