''' <summary>
''' Shows a copy of the figure from Form5 in PictureBox2, lets the user remove or restore its layers
''' and switch between colour and black-and-white, and sends it on to the clipboard or to printing.
''' Each toggle button keeps its state in its own caption and in a matching Do flag. After any
''' change the box is refreshed, its device context is fetched through AcharDCPicture and DCPicture,
''' and FigComplete redraws every enabled layer. Load sizes the box from Form5's panel, maps peak
''' label positions into the shared R table and starts Timer1 for the first draw. Cancel and exit
''' restore the hidden parent menus and Form5's state before closing.
''' </summary>
Friend Class Form3
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' M is the margin in pixels around PictureBox2 inside Panel1. Tg, Lg, Wg and Hg copy the
	''' geometry of Form5's graph box so the drawing routines lay the figure out as Form5 does. Wf
	''' and Hf are the drawn area handed to FramesAPI.
	''' </summary>
	Dim M, Tg, Lg, Wg, Hg, Wf, Hf As Integer
	Dim DoGrid, DoScale, DoGraph, DoPeakLabel, DoLabel As Boolean
	Dim ColGraph As Integer
	Private Sub Command11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command11.Click
		mnuCopy_Click(mnuCopy, New System.EventArgs())
	End Sub

	Private Sub Button12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button12.Click
		mnuCancel_Click(mnuCancel, New System.EventArgs())
	End Sub

	Private Sub Button13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button13.Click
		' The caption is the only record of the current state. A caption matching neither text
		' leaves DoScale unchanged, but the figure is still redrawn.
		If Button13.Text = "Remove Scale" Then
			DoScale = False
			Button13.Text = "Replace Scale"
		ElseIf Button13.Text = "Replace Scale" Then
			DoScale = True
			Button13.Text = "Remove Scale"
		End If
		' Refresh repaints the box empty before drawing straight onto its device context. Without
		' it, a layer that was just removed would stay visible under the new drawing.
		PictureBox2.Refresh()
		AcharDCPicture(PictureBox2.Handle)
		FigComplete(DCPicture.ToInt32)
	End Sub

	Private Sub Button14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button14.Click
		If Button14.Text = "Remove Peak Labels" Then
			DoPeakLabel = False
			Button14.Text = "Replace Peak Labels"
		ElseIf Button14.Text = "Replace Peak Labels" Then
			DoPeakLabel = True
			Button14.Text = "Remove Peak Labels"
		End If
		PictureBox2.Refresh()
		AcharDCPicture(PictureBox2.Handle)
		FigComplete(DCPicture.ToInt32)
		PictureBox2.Focus()
	End Sub

	Private Sub Command15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command15.Click
		PictureBox2.Focus()
		' The metafile is built before the paper form opens.
		MetaFileCreation()
		FormPaper.Text = "Printing"
		FormPaper.WindowState = System.Windows.Forms.FormWindowState.Normal
		FormPaper.Width = 474
		FormPaper.Height = 320
		FormPaper.PrintPreviewControl1.Visible = False
		FormPaper.ButtonPreview.Visible = True
		FormPaper.ButtonPrint.Visible = False
		FormPaper.GroupBox1.Visible = True
		' ShowDialog is modal, so this handler returns only after the paper form closes.
		FormPaper.ShowDialog()
	End Sub

	Private Sub Button5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button5.Click
		If Button5.Text = "Remove Grid" = True Then
			DoGrid = False
			Button5.Text = "Replace Grid"
		ElseIf Button5.Text = "Replace Grid" = True Then
			DoGrid = True
			Button5.Text = "Remove Grid"
		End If
		PictureBox2.Refresh()
		AcharDCPicture(PictureBox2.Handle)
		FigComplete(DCPicture.ToInt32)
		PictureBox2.Focus()
	End Sub

	Private Sub Button6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button6.Click
		If Button6.Text = "Remove Graph" = True Then
			DoGraph = False
			Button6.Text = "Replace Graph"
		ElseIf Button6.Text = "Replace Graph" = True Then
			DoGraph = True
			Button6.Text = "Remove Graph"
		End If
		PictureBox2.Refresh()
		AcharDCPicture(PictureBox2.Handle)
		FigComplete(DCPicture.ToInt32)
		PictureBox2.Focus()
	End Sub

	Private Sub Button7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button7.Click
		If Button7.Text = "Remove Frame" = True Then
			DoFrame = False
			Button7.Text = "Replace Frame"
		ElseIf Button7.Text = "Replace Frame" = True Then
			DoFrame = True
			Button7.Text = "Remove Frame"
		End If
		PictureBox2.Refresh()
		AcharDCPicture(PictureBox2.Handle)
		FigComplete(DCPicture.ToInt32)
		PictureBox2.Focus()
	End Sub

	Private Sub Button8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button8.Click
		If Button8.Text = "Remove Labels" = True Then
			DoLabel = False
			Button8.Text = "Replace Labels"
		ElseIf Button8.Text = "Replace Labels" = True Then
			DoLabel = True
			Button8.Text = "Remove Labels"
		End If
		PictureBox2.Refresh()
		AcharDCPicture(PictureBox2.Handle)
		FigComplete(DCPicture.ToInt32)
		PictureBox2.Focus()
	End Sub

	Private Sub Button9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button9.Click
		' BW is shared state. ColorBW must run before the redraw so that every layer picks up the
		' new colours.
		If Button9.Text = "Black + White" = True Then
			BW = True
			Button9.Text = "Colorful"
		ElseIf Button9.Text = "Colorful" = True Then
			BW = False
			Button9.Text = "Black + White"
		End If
		ColorBW(BW)
		PictureBox2.Refresh()
		AcharDCPicture(PictureBox2.Handle)
		FigComplete(DCPicture.ToInt32)
		PictureBox2.Focus()
	End Sub

	Private Sub FormCopy_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		' RectLabel is cleared each time the form gains focus, not only on load.
		RectLabel = False
	End Sub

	Private Sub FormCopy_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' These parent menus stay hidden while this form is open. mnuCancel_Click makes them
		' visible again.
		MDIParent1.FileMenu.Visible = False
		MDIParent1.ViewMenu.Visible = False
		MDIParent1.HelpMenu.Visible = False
		MDIParent1.OpenToolStripButton.Visible = False
		NonBasic = True
		RectLabel = False
		Dim Escala As Short
		M = 12
		' Printing is offered only when RadioButton1 on Form5 is checked, and the tooltip explains
		' why it is disabled otherwise.
		If Form5.RadioButton1.Checked = True Then
			Command15.Enabled = True
			ToolTip1.SetToolTip(Command15, "Press to start the printing process")
			mnuPrint.Enabled = True
		Else
			Command15.Enabled = False
			ToolTip1.SetToolTip(Command15, "Can only print with ""Graph Height"" of 100 %")
			mnuPrint.Enabled = False
		End If
		' CopyMenor selects a reduced copy. The Mold factors size the picture box, the other
		' factors place the peak labels, and Escala adds a small horizontal shift (2 for the full
		' copy, 0 for the reduced one).
		If CopyMenor = False Then
			HScFac = 1
			HScFacMold = 1
			VScFac = 1
			VScFacMold = 1
			Escala = 2
		Else
			HScFac = 0.611262488
			HScFacMold = 0.64
			VScFac = 0.915789473
			VScFacMold = 0.94
			Escala = 0
		End If

		' For example, a Form5 panel 1000 wide with the reduced factor 0.64 gives a 640-wide box.
		' Panel1 then becomes 640 + 2*12 + 6 = 670, leaving room for the margin on both sides.
		PictureBox2.Width = HScFacMold * Form5.Panel1.Width
		PictureBox2.Height = Form5.Panel1.Height
		Panel1.Width = PictureBox2.Width + 2 * M + 6
		Panel1.Height = Form5.Panel1.Height + 2 * M + 6
		PictureBox2.Left = M
		PictureBox2.Top = M
		Wf = PictureBox2.Width
		Hf = PictureBox2.Height
		' The height is shrunk only when the copy is reduced and printing is allowed. Otherwise
		' the full Form5 panel height is kept.
		If CopyMenor = True And Form5.RadioButton1.Checked = True Then
			Panel1.Height = VScFacMold * Form5.Panel1.Height + 2 * M + 6
			Hf = VScFacMold * Hf
		End If

		Wg = Form5.PictureBox1.Width
		Hg = Form5.PictureBox1.Height
		Tg = Form5.PictureBox1.Top
		Lg = Form5.PictureBox1.Left
		Dim j As Integer
		' Each peak label is mapped into the picture's coordinates, relative to Form5's graph box.
		' With a label at Left 300, the box at Left 50, HScFac 1 and Escala 2, Left is 252 and
		' Right is 252 plus the unscaled label width. Top and Bottom work the same way with
		' VScFac.
		For j = 1 To NNPCollec
			R(j, HScaleMode, XScale).Top = VScFac * (PkLbl(j, HScaleMode, XScale).Top - Form5.PictureBox1.Top)
			R(j, HScaleMode, XScale).Left_Renamed = HScFac * (PkLbl(j, HScaleMode, XScale).Left - Form5.PictureBox1.Left) + Escala
			R(j, HScaleMode, XScale).Right_Renamed = HScFac * (PkLbl(j, HScaleMode, XScale).Left - Form5.PictureBox1.Left) + Escala + PkLbl(j, HScaleMode, XScale).Width
			R(j, HScaleMode, XScale).Bottom = VScFac * (PkLbl(j, HScaleMode, XScale).Top - Form5.PictureBox1.Top) + PkLbl(j, HScaleMode, XScale).Height
		Next j

		' Every layer starts switched on, and each caption is set from its flag so the two agree
		' when the form opens.
		DoGrid = True
		If DoGrid = True Then
			Button5.Text = "Remove Grid"
		Else
			Button5.Text = "Replace Grid"
		End If
		DoFrame = True
		If DoFrame = True Then
			Button7.Text = "Remove Frame"
		Else
			Button7.Text = "Replace Frame"
		End If
		DoScale = True
		If DoScale = True Then
			Button13.Text = "Remove Scale"
		Else
			Button13.Text = "Replace Scale"
		End If
		DoGraph = True
		If DoGraph = True Then
			Button6.Text = "Remove Graph"
		Else
			Button6.Text = "Replace Graph"
		End If
		DoPeakLabel = True
		If DoPeakLabel = True Then
			Button14.Text = "Remove Peak Labels"
		Else
			Button14.Text = "Replace Peak Labels"
		End If
		DoLabel = True
		If DoLabel = True Then
			Button8.Text = "Remove Labels"
		Else
			Button8.Text = "Replace Labels"
		End If
		BW = False
		If BW = False Then
			Button9.Text = "Black + White"
		Else
			Button9.Text = "Colorful"
		End If
		ColorBW(BW)
		' The first drawing happens on the timer's tick rather than here, while the form is still
		' loading and not yet on screen.
		Timer1.Enabled = True
	End Sub

	Sub mnuCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCancel.Click
		If CopyMenor = True Then
			' The reduced copy resized Form5's picture, so it is put back to width 1101 and the
			' saved OldPicBoxHeight.
			Form5.PictureBox1.Width = 1101
			Form5.PictureBox1.Height = OldPicBoxHeight
		End If
		NonBasic = False

		MDIParent1.FileMenu.Visible = True
		MDIParent1.ViewMenu.Visible = True
		MDIParent1.HelpMenu.Visible = True
		MDIParent1.OpenToolStripButton.Visible = True
		' Form5's timer is restarted so that Form5 can take over again once this form closes.
		Form5.Timer1.Enabled = True
		Me.Close()
	End Sub

	''' <summary>
	''' Layers are drawn in a fixed order, and each one paints over the ones before it: main labels,
	''' text labels, grid, scale, frames, graph, then peak labels. LabelMinha and FramesAPI are
	''' called whatever the flags here say.
	''' </summary>
	Sub FigComplete(ByRef hDC As Integer)
		LabelMinha(hDC, Lg, Wg, Tg, Hg)
		If DoLabel = True Then
			LabelsMF(hDC)
		End If
		If DoGrid = True Then
			HVGrid(hDC, Lg, Wg, Tg, Hg)
		End If
		If DoScale Then
			HVScale(hDC, Lg, Wg, Tg, Hg, ColorTranslator.ToOle(Color.Black), True, True, True, True, 3)
		End If
		FramesAPI(hDC, Wf, Hf, Lg, Tg, Hg, Wg)
		If DoGraph = True Then
			Graf(hDC, Lg, Wg, Tg, Hg)
		End If
		If DoPeakLabel = True Then
			PeakLabel(hDC, Lg, Tg)
		End If
	End Sub

	''' <summary>
	''' Colours are read from the swatch labels' back colours and stored in shared variables that
	''' the drawing routines use. BW true takes the black-and-white swatches, and the frame is drawn
	''' in black.
	''' </summary>
	Sub ColorBW(ByRef BW As Boolean)
		If BW = False Then
			ColS = ColorTranslator.ToOle(Label4.BackColor)
			ColW = ColorTranslator.ToOle(Label5.BackColor)
			ColFrame = ColorTranslator.ToOle(Color.Blue)
			ColGraph = 192
		Else
			ColS = ColorTranslator.ToOle(Label2.BackColor)
			ColW = ColorTranslator.ToOle(Label1.BackColor)
			ColFrame = ColorTranslator.ToOle(Color.Black)
			ColGraph = ColorTranslator.ToOle(Color.Black)
		End If
	End Sub

	''' <summary>
	''' Draws the figure without Refresh first, so anything already in the box stays underneath.
	''' </summary>
	Sub StartFigure()
		AcharDCPicture(PictureBox2.Handle)
		FigComplete(DCPicture.ToInt32)
		PictureBox2.Focus()
	End Sub

	Public Sub mnuCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCopy.Click
		MetaFileCreation()
	End Sub

	Sub CopyClip(ByVal hMDC As IntPtr)
		Dim hMeta As System.IntPtr
		OpenClipboard(Handle)
		' EmptyClipboard after OpenClipboard drops the old contents and makes this window the
		' clipboard owner, which SetClipboardData needs.
		EmptyClipboard()
		hMeta = SetClipboardData(CF_ENHMETAFILE, hMDC)
		CloseClipboard()
		' Once set, the metafile belongs to the clipboard; only one it refused is still ours.
		If hMeta = IntPtr.Zero Then DeleteEnhMetaFile(hMDC)
	End Sub

	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		Call mnuCancel_Click(mnuCancel, New System.EventArgs())
	End Sub

	Public Sub mnuFileHeaderDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileHeaderDetails.Click
		FormHeader.Show()
	End Sub

	Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
		Call Command15_Click(Command15, New System.EventArgs())
	End Sub

	Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
		' The timer turns itself off first, so the figure is drawn only once per enable.
		Timer1.Enabled = False
		PictureBox2.Refresh()
		AcharDCPicture(PictureBox2.Handle)
		FigComplete(DCPicture)
		PictureBox2.Focus()
	End Sub
End Class
