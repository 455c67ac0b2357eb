' Finds the local minima of the Yir curve, keeps up to 11 well-separated ones as labelled peaks,
' and lets the user add or remove labelled peaks (at most 30) and drag their labels. It also works
' out the pixel scale and grid step sizes for the wavenumber and micrometre axes and redraws the
' spectrum bitmap. NPeakTop/NNPeakTops hold every top found, sorted by Yir, and NPCollec/NNPCollec
' hold the labelled subset. TopCollecModify reads NPeakTop through AddRemove, so FindPeakTops must
' have filled it first. The PkLbl grid holds one label per peak slot, HScaleMode and XScale, so
' each axis mode keeps its own label text and positions. The mode buttons close any active mark or
' move mode before switching.
Option Strict Off
Option Explicit On

Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    Sub FindPeakTops()
        RichTextBox2.Visible = False
        RichTextBox2.Text = ""

        ' DePk is True once the curve has stepped down, so the next upward step closes a dip. A
        ' flat stretch changes neither branch, so a flat bottom is recorded at its last point.
        Dim DePk As Boolean
        Dim N1, N2, Aux1 As Short
        Dim HV As Double
        Dim mgrDG As DataGridViewRow

        DePk = False
        NNPeakTops = 0
        ' NPeakTop can hold up to LendadIr tops and is indexed from 1. Entries left unset stay 0.
        ReDim NPeakTop(LendadIr)
        For N1 = 2 To LendadIr - 2
            ' A rise at N1 after an earlier fall makes N1-1 the lowest point of the dip. For Yir =
            ' 5, 3, 4 at N1-2..N1, index N1-1 is recorded.
            If Yir(N1) > Yir(N1 - 1) And DePk Then
                NNPeakTops = NNPeakTops + 1
                NPeakTop(NNPeakTops) = N1 - 1
                DePk = False
            ElseIf Yir(N1) < Yir(N1 - 1) Then
                DePk = True
            End If
        Next N1
        'Sort according to increasing absorbance
        For N1 = 1 To NNPeakTops
            ' This exchange sort leaves the smallest Yir first, so the deepest dips are considered
            ' first when choosing labels.
            For N2 = N1 + 1 To NNPeakTops
                If Yir(NPeakTop(N2)) < Yir(NPeakTop(N1)) Then
                    Aux1 = NPeakTop(N1)
                    NPeakTop(N1) = NPeakTop(N2)
                    NPeakTop(N2) = Aux1
                End If
            Next N2
        Next N1
        'Collect peaks in NPCollec
        ' If no top was found, the collection stays empty.
        NNPCollec = Math.Min(1, NNPeakTops)
        ' With no tops found, NNPCollec is 0, so this entry is ignored even though it copies an
        ' unset 0.
        NPCollec(1) = NPeakTop(1)

        ' HV converts a Yir difference to vertical pixels. For a 400-pixel client height,
        ' Ytop-Ybott = 100 and DivT = 1, HV is 4 pixels per unit.
        HV = (PictureBox1.ClientRectangle.Height) / ((Ytop - Ybott) * DivT)

        N1 = 1
        ' Collection stops once 11 peaks are held or the sorted list runs out.
        Do While NNPCollec < 11
            N1 = N1 + 1
            If N1 > NNPeakTops Then Exit Do
            ' A candidate is compared with every earlier top in the sorted list, collected or not.
            ' It is skipped when it lies within 50 X units and within 50 pixels vertically of any
            ' of them. With HV = 4, a Y gap of 10 is 40 pixels, which is close enough to skip.
            For N2 = 1 To N1 - 1
                If Math.Abs(Xir(NPeakTop(N1)) - Xir(NPeakTop(N2))) < 50! And (HV * (Math.Abs(Yir(NPeakTop(N1)) - Yir(NPeakTop(N2))))) < 50 Then
                    GoTo SonParejos
                End If
            Next N2
            NNPCollec = NNPCollec + 1
            NPCollec(NNPCollec) = NPeakTop(N1)
SonParejos:
        Loop
        ' Columns 0 to 3 list every top and columns 4 to 7 list the collected ones, sharing the
        ' same rows.
        DG1.Rows.Clear()
        DG1.Columns(0).HeaderText = "N"
        DG1.Columns(1).HeaderText = "NPeakTop(N)"
        DG1.Columns(2).HeaderText = "Yir(NPeakTop(N))/DivT"
        DG1.Columns(3).HeaderText = "Xir(NPeakTop(N)"
        For N1 = 1 To NNPeakTops
            DG1.Rows.Add()
            mgrDG = DG1.Rows(N1 - 1)
            mgrDG.Cells(0).Value = N1
            mgrDG.Cells(1).Value = NPeakTop(N1)
            mgrDG.Cells(2).Value = Yir(NPeakTop(N1)) / DivT
            mgrDG.Cells(3).Value = Xir(NPeakTop(N1))
        Next N1

        DG1.Columns(4).HeaderText = "N"
        DG1.Columns(5).HeaderText = "NPCollec(N)"
        DG1.Columns(6).HeaderText = "Yir(NPCollec(N))/DivT"
        DG1.Columns(7).HeaderText = "Xir(NPCollec(N)"
        For N1 = 1 To NNPCollec
            ' Rows already added for the full list are reused, and a row is added only when the
            ' collected list is longer.
            If DG1.Rows.Count < N1 Then DG1.Rows.Add()
            mgrDG = DG1.Rows(N1 - 1)
            mgrDG.Cells(4).Value = N1
            mgrDG.Cells(5).Value = NPCollec(N1)
            mgrDG.Cells(6).Value = Yir(NPCollec(N1)) / DivT
            mgrDG.Cells(7).Value = Xir(NPCollec(N1))
        Next N1

    End Sub


    Sub TopCollecModify()
        Dim N1, N2 As Short
        Dim Msg As String

        'Prevent more than 30 peaks:
        For N1 = 1 To NNPCollec
            ' If the clicked top is already labelled, it is removed by shifting every later entry
            ' and its label text and position down one slot, so labels stay paired with their
            ' peaks.
            If NPCollec(N1) = NPeakTop(AddRemove) Then
                For N2 = N1 To NNPCollec - 1
                    NPCollec(N2) = NPCollec(N2 + 1)
                    'Move peak label positions
                    PkLbl(N2, HScaleMode, XScale).Text = PkLbl(N2 + 1, HScaleMode, XScale).Text
                    PkLbl(N2, HScaleMode, XScale).Left = PkLbl(N2 + 1, HScaleMode, XScale).Left
                    PkLbl(N2, HScaleMode, XScale).Top = PkLbl(N2 + 1, HScaleMode, XScale).Top
                Next N2
                NNPCollec = NNPCollec - 1
                ' The label layout is rebuilt and the graph redrawn before the list box is
                ' refreshed with the new count and indices.
                PLRSetFirstBas()
                PeakLabelBas(0, 0)
                Application.DoEvents()
                ScChg = True
                GraphIr4Bas()
                ListBox1.Items.Clear()
                ListBox1.Items.Add(NNPCollec & "Peaks")
                For N2 = 1 To NNPCollec
                    ListBox1.Items.Add(NPCollec(N2))
                Next N2
                Exit Sub
            End If
        Next N1
        'Not found, add to collection
        NNPCollec = NNPCollec + 1
        ' NPCollec and the PkLbl slots are sized for 30 peaks, so the count is rolled back and
        ' nothing is added past that.
        If NNPCollec > 30 Then
            NNPCollec = NNPCollec - 1
            Msg = "Cannot mark more than 30 peaks!"
            MsgBox(Msg, vbCritical, "Too many peaks!")
            Exit Sub
        End If
        ' New peaks go at the end of the collection. Unlike removal, this path does not refresh
        ' the list box.
        NPCollec(NNPCollec) = NPeakTop(AddRemove)
        PLRSetFirstBas()
        PeakLabelBas(0, 0)
        ScChg = True
        GraphIr4Bas()
    End Sub

    ''' <summary>
    ''' Each time the form is activated, the picture takes focus, RectLabel is set and the graph is
    ''' redrawn.
    ''' </summary>
    Private Sub Form5_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        PictureBox1.Focus()
        RectLabel = True
        GraphIr4Bas()
    End Sub


    Private Sub Form5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        GraphIr4Bas()
    End Sub
    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CopyMenor = True
        OrigPanelHeight = Panel1.Height
        OrigPicHeight = PictureBox1.Height
        LabelLine.Height = PictureBox1.Height
        LabelLine.Top = PictureBox1.Top
        ' BitPic is the drawing surface shown by PictureBox1. BitScales is the off-screen bitmap
        ' that DrawScales clears and outlines.
        BitPic = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        BitScales = New Bitmap(Panel1.Width, Panel1.Height)
        PictureBox1.Image = BitPic
        Dim N1, N2, N3 As Integer
        For N1 = 0 To 3
            Label1A(N1) = New Label
            Me.Controls.Add(Label1A(N1))
        Next N1
        For N1 = 0 To 6
            Label14A(N1) = New Label
            Me.Controls.Add(Label14A(N1))
        Next N1
        ' The array entries are then pointed at the designer labels, so later code that goes
        ' through Label1A and Label14A addresses those.
        Label1A(0) = Label1_0
        Label1A(1) = Label1_1
        Label1A(2) = Label1_2
        Label1A(3) = Label1_3
        Label14A(0) = Label14_0
        Label14A(1) = Label14_1
        Label14A(2) = Label14_2
        Label14A(2).AutoSize = True
        Label14A(3) = Label14_3
        Label14A(4) = Label14_4
        Label14A(5) = Label14_5
        Label14A(6) = Label14_6
        ' Labels are created for 31 slots (0 to 30), three HScaleMode values and two XScale
        ' values. The Tag encodes slot, mode and unit as "NGmFx" so the shared mouse handlers can
        ' find the indices.
        For N1 = 0 To 30
            For N2 = 0 To 2
                For N3 = 0 To 1
                    PkLbl(N1, N2, N3) = New VerticalLabel90.VerticalLabel90
                    Panel1.Controls.Add(PkLbl(N1, N2, N3))
                    PkLbl(N1, N2, N3).Tag = "" & N1 & "G" & N2 & "F" & N3
                    PkLbl(N1, N2, N3).BackColor = System.Drawing.Color.Yellow
                    PkLbl(N1, N2, N3).ForeColor = System.Drawing.Color.Blue
                    PkLbl(N1, N2, N3).Visible = False
                    PkLbl(N1, N2, N3).BringToFront()
                    PkLbl(N1, N2, N3).Text = "" & N1 & ", " & N2 & ", " & N3
                    ' Initial positions keep the labels apart. Slot 3, mode 2, unit 1 starts 170
                    ' pixels below and 45 pixels right of the picture's top-left corner.
                    PkLbl(N1, N2, N3).Top = PictureBox1.Top + 20 + 50 * N2 + 50 * N3
                    PkLbl(N1, N2, N3).Left = PictureBox1.Left + N1 * 15
                    AddHandler PkLbl(N1, N2, N3).MouseDown, AddressOf PkLbl_MouseDown
                    AddHandler PkLbl(N1, N2, N3).MouseMove, AddressOf PkLbl_MouseMove
                    AddHandler PkLbl(N1, N2, N3).MouseUp, AddressOf PkLbl_MouseUp

                Next N3
            Next N2
        Next N1
        ' Simulated clicks set the starting state: log10 wavenumber axis (HScaleMode 2, XScale 0)
        ' and YGridLines 0, with their buttons highlighted.
        Button6_Click(Nothing, New System.EventArgs)
        Button10_Click(Nothing, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' NL, GL and FL are the slot, mode and unit indices of the label being dragged. The Dif fields
    ''' hold the offset between mouse and label, and OldMPX/OldMPY hold the last handled mouse
    ''' position.
    ''' </summary>
    Dim NL, GL, FL As Integer
    Dim DifLblMovLeft, DifLblMovTop, OldMPX, OldMPY As Integer
    Dim MovLab As Boolean

    Sub PkLbl_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim J1 As Integer
        Dim Valor As String
        Valor = CType(sender, VerticalLabel90.VerticalLabel90).Tag
        If Not MovLab Then Exit Sub
        ' Val reads the leading digits up to "G". Each letter is then followed by its own number,
        ' so the tag "12G2F1" gives NL 12, GL 2 and FL 1.
        NL = Val(Valor)
        For J1 = 1 To Len(Valor)
            If Mid(Valor, J1, 1) = "G" Then
                GL = Val(Mid(Valor, J1 + 1))
            ElseIf Mid(Valor, J1, 1) = "F" Then
                FL = Val(Mid(Valor, J1 + 1))
            End If
        Next J1
        '
        LblMov = True
        ' MousePosition is in screen coordinates while Left and Top are parent-relative. Only the
        ' difference is kept, and it stays constant during the drag because both move by the same
        ' amount.
        DifLblMovLeft = MousePosition.X - PkLbl(NL, GL, FL).Left
        DifLblMovTop = MousePosition.Y - PkLbl(NL, GL, FL).Top
        ' The proxy label takes the real label's text and place and is shown while the real label
        ' is hidden until MouseUp.
        VerticalLabel901.Text = PkLbl(NL, GL, FL).Text
        VerticalLabel901.Location = PkLbl(NL, GL, FL).Location
        PkLbl(NL, GL, FL).Visible = False
        VerticalLabel901.Visible = True

    End Sub


    Sub PkLbl_MouseMove(ByVal sender As Object, ByVal e As System.EventArgs)
        'Move the peak label with the mouse while the left button is down.
        If MousePosition.X = OldMPX And MousePosition.Y = OldMPY Then Exit Sub

        ' Dragging happens only when MovLab is set and the left button is held. Unchanged mouse
        ' positions are ignored so repeated events do not trigger a redraw.
        If Not MovLab Then Exit Sub
        If MouseButtons = Windows.Forms.MouseButtons.Left Then
            PkLbl(NL, GL, FL).Left = MousePosition.X - DifLblMovLeft
            PkLbl(NL, GL, FL).Top = MousePosition.Y - DifLblMovTop
            Application.DoEvents()
            VerticalLabel901.Left = PkLbl(NL, GL, FL).Left
            VerticalLabel901.Top = PkLbl(NL, GL, FL).Top
            ' The whole picture is redrawn on every move so the drawing follows the label's new
            ' position.
            RedrawLines()
            OldMPX = MousePosition.X
            OldMPY = MousePosition.Y
        End If
    End Sub

    Sub PkLbl_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not MovLab Then Exit Sub
        ' The drag ends: the real label is shown at its final place and the picture is redrawn
        ' once more.
        LblMov = False
        VerticalLabel901.Visible = False
        PkLbl(NL, GL, FL).Visible = True
        RedrawLines()
        Application.DoEvents()
    End Sub

    Sub RedrawLines()
        Dim StepMinE, AmplCm As Double
        Dim GraficData As System.Drawing.Graphics
        'YScale of the IR spectrum is the same as in the IR3 programming
        '
        ColS = ColorTranslator.ToOle(Label4.BackColor)
        ' ColS and ColW both hold the label colours as BGR integers for the drawing routines.
        ColW = ColorTranslator.ToWin32(Label5.BackColor)

        Ytop = Ytop0
        Ybott = Ybott0
        ' VScaleMode 1 fixes the vertical range at 0 to 100 instead of the stored Ytop0/Ybott0.
        If VScaleMode = 1 Then
            Ytop = 100!
            Ybott = 0!
        End If
        ' HStepS is pixels per 10 Y units. A height of 500 over a range of 100 gives 50 pixels for
        ' strong lines and 25 for weak ones.
        HStepS = PictureBox1.ClientRectangle.Height / ((Ytop - Ybott) / 10!)
        HStepW = HStepS / 2!
        HStartS = 0
        If Start05 And VScaleMode = 0 Then HStartS = 1
        ' XScale=1 is micrometres
        If XScale = 1 Then
            StepMinE = 102.04081632653062
            'Concentric intervals:
            MuStart = 5
            ' Positions are multiples of StepMinE offset by 2, then shifted so InicHmu sits at
            ' pixel 0 and scaled so FinHmu sits at the right edge. With InicHmu 2.5, FinHmu 15 and
            ' width 625, QAmpl makes one step 50 pixels and StartE 125 pixels.
            StartE = Math.Abs(MuStart - 2) * StepMinE
            LimE = (InicHmu - 2) * StepMinE
            LimD = (FinHmu - 2) * StepMinE
            StartE -= LimE
            QAmpl = PictureBox1.ClientRectangle.Width / (LimD - LimE)
            StepMinE *= QAmpl
            StartE *= QAmpl
            ' A scaled step over 35 pixels is split into tenths with a strong line every fifth, so
            ' 50 pixels gives weak lines every 5 and strong every 25. Otherwise weak lines fall at
            ' half steps and strong lines at whole steps.
            If StepMinE > 35! Then
                StepWE = StepMinE / 10!
                StepSE = 5 * StepWE
                StepNE = 2
            Else
                StepWE = StepMinE / 2!
                StepSE = StepMinE
                StepNE = 1
            End If
            StepSC = StepSE
            StepNC = StepNE
            StartD = PictureBox1.ClientRectangle.Width
            StepWC = StepWE
            StepWD = 0!
        ElseIf XScale = 0 Then 'XScale 0 is wavenumbers

            ' Each mode sets a base factor and step widths in unscaled units. In mode 1 all weak
            ' steps are equal, mode 0 doubles the C and D steps, and mode 2 doubles again for D.
            ' Any other HScaleMode keeps the previous step values.
            Select Case HScaleMode
                Case 0
                    AmplCm = 5100 / 3468
                    StartE = 3000 * AmplCm
                    StartD = StartE + 2000 * AmplCm
                    StepWE = 50 * AmplCm
                    StepWC = 2 * StepWE
                    StepWD = StepWC
                    StepSE = 2 * StepWE
                    StepSC = 2 * StepSE
                    StepSD = StepSC
                Case 1
                    AmplCm = 7000 / 3430
                    StartE = 3000 * AmplCm
                    StartD = StartE + 1000 * AmplCm
                    StepWE = 50 * AmplCm
                    StepWC = StepWE
                    StepWD = StepWE
                    StepSE = 2 * StepWE
                    StepSC = StepSE
                    StepSD = StepSC
                Case 2
                    AmplCm = 5000.0# / 4300
                    StartE = 3000 * AmplCm
                    StartD = StartE + 2000 * AmplCm
                    StepWE = 50 * AmplCm
                    StepWC = 2 * StepWE
                    StepWD = 2 * StepWC
                    StepSE = 2 * StepWE
                    StepSC = 2 * StepWC
                    StepSD = 2 * StepWD
            End Select
            ' Offsets are taken relative to PosHpix(InicHcm) and scaled so the span up to
            ' PosHpix(FinHcm) fills the picture width. Every start and step value gets the same
            ' factor.
            LimE = PosHpix(InicHcm)
            LimD = PosHpix(FinHcm)
            StartE -= LimE
            StartD -= LimE
            QAmpl = PictureBox1.ClientRectangle.Width / (LimD - LimE)
            StartE *= QAmpl
            StartD *= QAmpl
            StepWE *= QAmpl
            StepWC *= QAmpl
            StepWD *= QAmpl
            StepSE *= QAmpl
            StepSC *= QAmpl
            StepSD *= QAmpl
        End If


        ' The bitmap is cleared to the picture's back colour before the grid, curve and peak
        ' labels are drawn again in that order, and then the picture is refreshed.
        GraficData = System.Drawing.Graphics.FromImage(BitPic)
        GraficData.Clear(PictureBox1.BackColor)
        Call HVGridBas(0, PictureBox1.Width, 0, PictureBox1.Height)
        Call GrafBas(0, PictureBox1.Width, 0, PictureBox1.Height)
        Call PeakLabelBas(0, 0)
        GraficData.Dispose()
        PictureBox1.Refresh()
        Carregando = False


    End Sub
    Public Sub DrawScales()
        Dim GraphicsS As System.Drawing.Graphics
        ' The scales bitmap is cleared and a black frame is drawn one pixel outside the picture's
        ' bounds.
        GraphicsS = System.Drawing.Graphics.FromImage(BitScales)
        GraphicsS.Clear(Panel1.BackColor)
        ' Black box scales
        Dim RECTSC As System.Drawing.Rectangle
        RECTSC.X = PictureBox1.Left - 1
        RECTSC.Y = PictureBox1.Top - 1
        RECTSC.Width = PictureBox1.Width + 1
        RECTSC.Height = PictureBox1.Height + 1
        GraphicsS.DrawRectangle(Pens.Black, RECTSC)
        GraphicsS.Dispose()
    End Sub
    Private Sub Label14_0_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label14_0.DoubleClick
        ' Open mark or move modes are ended first, detected by the button captions, before the
        ' other form is shown.
        If Button2.Text = "End Mark" Then Button2_Click(Nothing, New System.EventArgs)
        If Button3.Text = "End Move" Then Button3_Click(Nothing, New System.EventArgs)
        Form2.Show()
    End Sub

    Private Sub Label14_0_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label14_0.SizeChanged
        ' Keeps the label centred in Panel1. A 600-pixel panel and a 200-pixel label give Left
        ' 200.
        Label14_0.Left = (Panel1.Width - Label14_0.Width) / 2
    End Sub

    Private Sub Label14_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14_0.TextChanged
    End Sub
    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint


    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If Button2.Text = "End Mark" Then Button2_Click(Nothing, New System.EventArgs)
        If Button3.Text = "End Move" Then Button3_Click(Nothing, New System.EventArgs)
        ' Buttons 5 to 8 act as a radio group: one is highlighted, the axis mode is set, and ScChg
        ' is raised before the redraw.
        ScChg = True
        HScaleMode = 1 'Linear in cm
        XScale = 0
        Button5.BackColor = System.Drawing.SystemColors.Control
        Button6.BackColor = System.Drawing.SystemColors.Control
        Button7.BackColor = System.Drawing.SystemColors.Control
        Button8.BackColor = System.Drawing.Color.FromArgb(128, 255, 255)
        PictureBox1.Focus()
        Application.DoEvents()
        GraphIr4Bas()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If Button2.Text = "End Mark" Then Button2_Click(Nothing, New System.EventArgs)
        If Button3.Text = "End Move" Then Button3_Click(Nothing, New System.EventArgs)
        ScChg = True
        HScaleMode = 0 'cm
        XScale = 0
        Button5.BackColor = System.Drawing.SystemColors.Control
        Button6.BackColor = System.Drawing.SystemColors.Control
        Button7.BackColor = System.Drawing.Color.FromArgb(128, 255, 255)
        Button8.BackColor = System.Drawing.SystemColors.Control
        PictureBox1.Focus()
        Application.DoEvents()
        GraphIr4Bas()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If Button2.Text = "End Mark" Then Button2_Click(Nothing, New System.EventArgs)
        If Button3.Text = "End Move" Then Button3_Click(Nothing, New System.EventArgs)
        ScChg = True
        HScaleMode = 2 'log10 cm
        XScale = 0
        Button5.BackColor = System.Drawing.SystemColors.Control
        Button6.BackColor = System.Drawing.Color.FromArgb(128, 255, 255)
        Button7.BackColor = System.Drawing.SystemColors.Control
        Button8.BackColor = System.Drawing.SystemColors.Control
        PictureBox1.Focus()
        Application.DoEvents()
        GraphIr4Bas()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Button2.Text = "End Mark" Then Button2_Click(Nothing, New System.EventArgs)
        If Button3.Text = "End Move" Then Button3_Click(Nothing, New System.EventArgs)
        ScChg = True
        ' Only XScale changes here, so HScaleMode keeps its last value and still selects which
        ' PkLbl set is used in micrometre mode.
        XScale = 1 'micrometres
        Button5.BackColor = System.Drawing.Color.FromArgb(128, 255, 255)
        Button6.BackColor = System.Drawing.SystemColors.Control
        Button7.BackColor = System.Drawing.SystemColors.Control
        Button8.BackColor = System.Drawing.SystemColors.Control
        PictureBox1.Focus()
        Application.DoEvents()
        GraphIr4Bas()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If Button2.Text = "End Mark" Then Button2_Click(Nothing, New System.EventArgs)
        If Button3.Text = "End Move" Then Button3_Click(Nothing, New System.EventArgs)
        ' Buttons 9 and 10 switch YGridLines between 1 and 0 and highlight the chosen one.
        YGridLines = 1
        Button9.BackColor = System.Drawing.Color.FromArgb(128, 255, 255)
        Button10.BackColor = System.Drawing.SystemColors.Control
        PictureBox1.Focus()
        Application.DoEvents()
        GraphIr4Bas()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If Button2.Text = "End Mark" Then Button2_Click(Nothing, New System.EventArgs)
        If Button3.Text = "End Move" Then Button3_Click(Nothing, New System.EventArgs)
        YGridLines = 0
        Button9.BackColor = System.Drawing.SystemColors.Control
        Button10.BackColor = System.Drawing.Color.FromArgb(128, 255, 255)
        PictureBox1.Focus()
        Application.DoEvents()
        GraphIr4Bas()
    End Sub
    Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Point label
        If Button3.Text = "End Move" Then Button3_Click(Button3, New System.EventArgs)
        PictureBox1.Focus()
        ' The caption holds the marking state. Entering sets PeakPick and updates the tooltip, and
        ' leaving also hides LabelLine and Label19.
        If Button2.Text = "Peak Mark" Then
            PeakPick = True
            Button2.Text = "End Mark"
            Button2.BackColor = ColorTranslator.FromOle(12632319)
            ToolTip1.SetToolTip(Button2, "Click to end peak marking")
        Else
            PeakPick = False
            Button2.Text = "Peak Mark"
            Button2.BackColor = System.Drawing.SystemColors.Control
            LabelLine.Visible = False
            Label19.Visible = False
            ToolTip1.SetToolTip(Button2, "Click here, move the mouse over the spectrum and click to add or remove a peak label")
        End If
    End Sub

End Class
