' Tracks the mouse over the spectrum drawn in PictureBox1 and fills the Label1A readouts with
' wavenumber, micrometres, %T and absorbance. When PeakPick is set it shows the nearest peak top
' instead, using Label19 as a floating tag and LabelLine as a marker. Other handlers toggle
' label-moving mode, scale the plot height, reset limits and copy the figure into Form3. They
' share module-level state such as Xir, StepHO, ScChg, MovLab and CopyMenor, and each change of
' size or limits sets ScChg where needed and then calls GraphIr4Bas.
Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, MouseMove takes the peak-picking branch, and a left click may call
    ''' TopCollecModify.
    ''' </summary>
    Private PeakPick As Boolean
    ''' <summary>
    ''' Slot 0 holds absorbance, 1 holds %T, 2 holds micrometres and 3 holds wavenumber; MouseLeave
    ''' blanks all four.
    ''' </summary>
    Public Label1A() As Label
    ''' <summary>
    ''' Base heights that the height radio buttons scale from; their difference is kept as Panel1's
    ''' fixed margin around the picture.
    ''' </summary>
    Private OrigPanelHeight As Single
    Private OrigPicHeight As Single

    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LabelLine As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton

    Public Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Static, so the warning appears only once per form instance; answering No still sets it,
        ' and the next click proceeds without asking.
        Static WarningShown As Boolean
        PictureBox1.Focus()
        Dim i As Short
        Dim j As Short
        Dim k As Short
        Dim msg As String
        Dim response As Integer

        If Not WarningShown Then
            WarningShown = True

            msg = "Label moving should be the last operation" & vbCrLf & _
                  "to be performed before copying or printing" & vbCrLf & _
                  "the spectrum." & vbCrLf & _
                  "This is because most of other operations" & vbCrLf & _
                  "will cancel this one." & vbCrLf & _
                  "Do you wish to proceed?"

            ' Display message.
            response = MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "Information")
            If response = MsgBoxResult.No Then Exit Sub ' User chose No.
        End If

        ' The button caption is the mode flag, and Button4 also tests it, so the caption strings
        ' must stay in step.
        If Button3.Text = "Move Labels" Then

            MovLab = True
            ' Covers every PkLbl entry (1..30 by 0..2 by 0..1) so each peak label shows the drag
            ' cursor.
            For i = 1 To 30
                For j = 0 To 2
                    For k = 0 To 1
                        PkLbl(i, j, k).Cursor = Cursors.SizeAll
                    Next
                Next
            Next
            ' While marking is active (caption "End Mark"), Button2's handler is called before
            ' label moving starts.
            If Button2.Text = "End Mark" Then
                Button2_Click(Button2, New System.EventArgs)
            End If
            Button3.BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0FF)
            Button3.Text = "End Move"
            ToolTip1.SetToolTip(Button3, "Click to end label moving")

        Else

            Button3.Text = "Move Labels"
            Button3.BackColor = SystemColors.Control
            MovLab = False
            For i = 1 To 30
                For j = 0 To 2
                    For k = 0 To 1
                        PkLbl(i, j, k).Cursor = Cursors.Default
                    Next
                Next
            Next
            ToolTip1.SetToolTip(Button3, "Click here then press the left mouse button over a peak label and drag to move it")


        End If
    End Sub

    Private Sub PictureBox1_CursorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.CursorChanged

    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' Acts only on a left click in peak-pick mode, and only while MouseMove has left Label19
        ' visible, that is, while the pointer is in the zone where the tag fits.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If PeakPick Then

                If Label19.Visible Then
                    TopCollecModify()
                End If

            End If
        End If
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        Dim i As Short

        Label19.Visible = False

        For i = 1 To 4
            Label1A(i - 1).Text = ""
        Next i

    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Dim NearPk As Short
        Dim XximMin As Short
        Dim XximMax As Short
        Dim DistX As Double
        Dim KXim As Short
        Dim KK As Short
        Dim RoundPos As Double
        Dim PosOrigX As Single = e.X
        Dim PosOrigY As Single = e.Y
        Dim PosTmp As Double

        If Carregando Then Exit Sub
        If StepHO = 0 Then Exit Sub

        Dim PosHorX As Double = PosHcm(CDbl(PosOrigX))
        Label16.Text = CStr(PosHorX)

        If PeakPick Then GoTo PkPicking

        ' Maps the pixel row linearly from Ytop at row 0 to Ybott at the bottom edge.
        Dim PosY As Double = Ytop - PosOrigY * (Ytop - Ybott) / PictureBox1.ClientRectangle.Height
        RoundPos = Math.Round(PosY / 5, 0) * 5
        ' Snaps to a multiple of 5 only if that value maps back to exactly the pointer row. With
        ' Ytop=100, Ybott=0 and a height of 400, row 100 gives 75 and snaps; row 101 gives 74.75,
        ' whose rounded 75 maps to row 100, so it stays and shows as 74.8.
        If Math.Round(PictureBox1.ClientRectangle.Height / (Ytop - Ybott) * (Ytop - RoundPos), 0) = PosOrigY Then
            PosY = RoundPos
        End If
        PosY = Math.Round(PosY, 1)
        Label17.Text = CStr(PosY)
        Label1A(1).Text = " Y (%T) = " & CStr(PosY)
        If PosY > 0 Then
            ' Absorbance is log10(100/%T), so 50 %T gives 0.301; %T at or below zero has no
            ' logarithm, so "inf" is shown.
            Dim Xabs As Double = Math.Round(Math.Log(100 / PosY) / Math.Log(10), 3)
            Label1A(0).Text = " Y (abs) = " & CStr(Xabs)
        Else
            Label1A(0).Text = " Y (abs) = inf"
        End If

        ' Int applies only to the difference, and the quotient is rounded on conversion to Short.
        ' With InicHcmOrig=4000, PosHorX=3990 and StepHO=-2, this gives 1+10/2=6.
        KXim = 1 + Int(InicHcmOrig - PosHorX) / -StepHO
        ' Clamps to 1..LendadIr-1 so both neighbours KXim-1 and KXim+1 are valid indexes for the
        ' comparison below, which moves at most one step.
        If KXim <= 0 Then KXim = 1
        If KXim >= LendadIr Then KXim = LendadIr - 1
        If Math.Abs(Xir(KXim - 1) - PosHorX) < Math.Abs(Xir(KXim) - PosHorX) Then
            KXim = KXim - 1
        ElseIf Math.Abs(Xir(KXim + 1) - PosHorX) < Math.Abs(Xir(KXim) - PosHorX) Then
            KXim = KXim + 1
        Else
            'no changes
        End If

        ' The window of ±10 points, clamped to 1..LendadIr, bounds the search for a round-number
        ' point.
        XximMin = KXim - 10
        If XximMin < 1 Then XximMin = 1
        XximMax = KXim + 10
        If XximMax > LendadIr Then XximMax = LendadIr

        ' Rounds to a multiple of 50 cm-1 (1498 becomes 1500). It jumps to that point only when
        ' the value's pixel column equals the pointer column and some Xir in the window equals it
        ' exactly.
        RoundPos = Math.Round(Xir(KXim) / 50, 0) * 50

        If Math.Round(PosHpix(RoundPos), 0) = PosOrigX Then

            For KK = XximMin To XximMax
                If Xir(KK) = RoundPos Then
                    KXim = KK
                    Exit For
                End If
            Next
        Else
            'don't change
        End If

        ' Collected peaks override the snapping when their column matches the pointer; with no
        ' Exit For, the last match wins.
        For KK = 1 To NNPCollec
            PosTmp = Xir(NPCollec(KK))

            If Math.Round(PosHpix(PosTmp), 0) = PosOrigX Then
                KXim = NPCollec(KK)

            End If

        Next

        Label1A(3).Text = " X (cm-1) = " & CStr(Xir(KXim))
        ' Micrometres are 10000 divided by wavenumber, so 1500 cm-1 shows as 6.67.
        Label1A(2).Text = " X (um) = " & CStr(Math.Round(10000 / Xir(KXim), 2))

        Exit Sub

PkPicking:
        ' Starting distance for the nearest-peak search over NPeakTop(1..NNPeakTops); the first
        ' peak closer than this replaces it.
        DistX = 100000
        For KK = 1 To NNPeakTops
            If Math.Abs(Xir(NPeakTop(KK)) - PosHorX) < DistX Then
                DistX = Math.Abs(Xir(NPeakTop(KK)) - PosHorX)
                NearPk = KK
            End If
        Next KK
        ' AddRemove receives the position in the peak-top list, not an Xir index.
        AddRemove = NearPk

        LabelLine.Left = PictureBox1.Left + PosHpix(CDbl(Xir(NPeakTop(NearPk))))
        Label1A(3).Text = " X (cm-1) = " & CStr(Xir(NPeakTop(NearPk)))
        Label1A(2).Text = " X (um) = " & CStr(Math.Round(10000 / Xir(NPeakTop(NearPk)), 2))
        ' XScale 0 tags the peak in cm-1; any other value tags it in micrometres.
        If XScale = 0 Then
            Label19.Text = "  " & Xir(NPeakTop(NearPk)) & "  "
        Else
            Label19.Text = "  " & CStr(Math.Round(10000 / Xir(NPeakTop(NearPk)), 2)) & "  "
        End If

        ' In the right-most 10% of the width (past 630 px on a 700 px box), the tag flips to the
        ' left of the pointer so it stays inside the picture.
        If PosOrigX > 0.9 * PictureBox1.ClientRectangle.Width Then
            Label19.Left = PictureBox1.Left + PosOrigX - Label19.Width - 10
        Else
            Label19.Left = PictureBox1.Left + PosOrigX + 10
        End If
        Label19.Top = PictureBox1.Top + PosOrigY - Label19.Height / 2
        ' Since Label19.Top depends on PosOrigY, the third test reduces to PosOrigY >
        ' Label19.Height/4 + 5, and the fourth keeps the tag's lower half within the box.
        If PosOrigX > 0 And PosOrigX < PictureBox1.Width And PosOrigY > PictureBox1.Top - Label19.Top + 10 And PosOrigY < PictureBox1.Height - Label19.Height / 2 Then
            Label19.Visible = True
            Label19.BringToFront()
            LabelLine.Visible = True
        Else
            Label19.Visible = False
            LabelLine.Visible = False
        End If

    End Sub

    Private Sub RadioButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.Click, RadioButton5.Click, RadioButton4.Click, RadioButton3.Click, RadioButton2.Click, RadioButton1.Click

        ' Panel1 keeps this margin. With OrigPicHeight 400 and OrigPanelHeight 450, the 80% button
        ' gives a picture of 320 and a panel of 370.
        Dim HeightDiff As Single = OrigPanelHeight - OrigPicHeight

        ' The six buttons give 100, 90, 80, 70, 60 and 50% of the original height; LabelLine is
        ' resized to span the new plot, and ScChg is set before each redraw.
        If Me.RadioButton1.Checked Then
            PictureBox1.Height = OrigPicHeight
            Panel1.Height = OrigPanelHeight
            LabelLine.Height = PictureBox1.Height
            LabelLine.Top = PictureBox1.Top
            ScChg = True
            GraphIr4Bas()

        ElseIf Me.RadioButton2.Checked Then
            PictureBox1.Height = 0.9 * OrigPicHeight
            Panel1.Height = PictureBox1.Height + HeightDiff
            LabelLine.Height = PictureBox1.Height
            LabelLine.Top = PictureBox1.Top
            ScChg = True
            GraphIr4Bas()
        ElseIf Me.RadioButton3.Checked Then
            PictureBox1.Height = 0.8 * OrigPicHeight
            Panel1.Height = PictureBox1.Height + HeightDiff
            LabelLine.Height = PictureBox1.Height
            LabelLine.Top = PictureBox1.Top
            ScChg = True
            GraphIr4Bas()
        ElseIf Me.RadioButton4.Checked Then
            PictureBox1.Height = 0.7 * OrigPicHeight
            Panel1.Height = PictureBox1.Height + HeightDiff
            LabelLine.Height = PictureBox1.Height
            LabelLine.Top = PictureBox1.Top
            ScChg = True
            GraphIr4Bas()
        ElseIf Me.RadioButton5.Checked Then
            PictureBox1.Height = 0.6 * OrigPicHeight
            Panel1.Height = PictureBox1.Height + HeightDiff
            LabelLine.Height = PictureBox1.Height
            LabelLine.Top = PictureBox1.Top
            ScChg = True
            GraphIr4Bas()
        ElseIf Me.RadioButton6.Checked Then
            PictureBox1.Height = 0.5 * OrigPicHeight
            Panel1.Height = PictureBox1.Height + HeightDiff
            LabelLine.Height = PictureBox1.Height
            LabelLine.Top = PictureBox1.Top
            ScChg = True
            GraphIr4Bas()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Ends marking and label moving through their own handlers first. Button3 can only read
        ' "End Move" after its warning has run, so no dialog appears here.
        If Button2.Text = "End Mark" Then
            Button2_Click(Nothing, New System.EventArgs)
        End If
        If Button3.Text = "End Move" Then
            Button3_Click(Nothing, New System.EventArgs)
        End If

        ' For the smaller copy, the width is fixed at 673 and the old height is kept in
        ' OldPicBoxHeight; a height of exactly 380 becomes 348 before the redraw.
        If CopyMenor Then
            PictureBox1.Width = 673
            OldPicBoxHeight = PictureBox1.Height
            If OldPicBoxHeight = 380 Then PictureBox1.Height = 348
            GraphIr4Bas()
        End If
        Form3.MdiParent = MDIParent1
        Form3.Show()
        ' Gets a device context for Form3.PictureBox2's window handle and hands DCPicture to
        ' FigComplete.
        AcharDCPicture(Form3.PictureBox2.Handle)
        Form3.FigComplete(CInt(DCPicture))

    End Sub
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first, so each enable produces exactly one redraw.
        Timer1.Enabled = False
        GraphIr4Bas()
    End Sub
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged

    End Sub
    Private Sub RadioButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.Click, RadioButton7.Click
        ' CopyMenor follows RadioButton7; clicking RadioButton8 clears it, because RadioButton7 is
        ' then unchecked.
        If RadioButton7.Checked Then
            CopyMenor = True
        Else
            CopyMenor = False
        End If
    End Sub
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        FormLimits.ShowDialog()
    End Sub
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        'Reset to original limits
        InicHcm = InicHcmOrig
        ' Index 1 through LendadIr spans the whole data array, matching the original cm-1 and
        ' micrometre limits.
        InicN = 1
        FinHcm = FinHcmOrig
        FinN = LendadIr
        InicHmu = InicHmuOrig
        FinHmu = FinHmuOrig
        ScChg = True
        GraphIr4Bas()
    End Sub

    Private Sub Label14_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14_0.Click

    End Sub
End Class
