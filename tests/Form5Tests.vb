''' <summary>
''' The jobs of Form5, each from its control, on the demo spectrum.
''' </summary>
Public Class Form5Tests
    ''' <summary>
    ''' Points CurFileOpen at DEMO.SP beside the test assembly and reads it into the shared spectrum
    ''' state. Each test then starts from the same collected peaks, scale and labels, and several
    ''' tests that change that state call it again before they end.
    ''' </summary>
    Friend Shared Sub OpenDemo()
        ReaderTests.Choose("DEMO.SP")
        Forms.Form5.OpenIrFile()
    End Sub

    ''' <summary>The pixel column of a wavenumber on the current scale.</summary>
    Private Shared Function Column(ByVal Wavenumber As Double) As Integer
        ' Rounds the fractional pixel that PosHpix gives to the nearest whole column, since mouse
        ' events take integer coordinates.
        Return CInt(Math.Round(PosHpix(Wavenumber)))
    End Function

    ''' <summary>
    ''' Each scale button sets a pair of HScaleMode and XScale, and each pair has its own set of
    ''' peak labels, indexed PkLbl(peak, HScaleMode, XScale). Switching scale therefore hides one
    ''' set and shows another.
    ''' </summary>
    <Fact>
    Sub EachScaleRedrawsWithItsOwnLabelPositions()
        UI.Run(Sub()
                   OpenDemo()
                   Dim F As ReadIR3Mod2014.Form5 = Forms.Form5
                   F.Button7.PerformClick()
                   Assert.Equal({0S, 0S}, {HScaleMode, XScale})
                   ' Button7 selects HScaleMode 0 with XScale 0. The left edge of the first label
                   ' there is kept so it can be compared with scale 1.
                   Dim Left20 As Integer = PkLbl(1, 0, 0).Left
                   F.Button8.PerformClick()
                   Assert.Equal({1S, 0S}, {HScaleMode, XScale})
                   Assert.True(PkLbl(1, 1, 0).Visible)
                   Assert.False(PkLbl(1, 0, 0).Visible)
                   ' The same peak sits at a different pixel on scale 1, so its label there must
                   ' have been placed anew, not left where the scale 0 label was.
                   Assert.NotEqual(Left20, PkLbl(1, 1, 0).Left)
                   ' Button5 keeps HScaleMode 1 and switches XScale to 1, micrometres. The first
                   ' peak's label then reads 10000 / 698 = 14.3266, rounded to two decimals as
                   ' 14.33.
                   F.Button5.PerformClick()
                   Assert.Equal(1S, XScale)
                   Assert.Equal(CStr(Math.Round(10000 / 698, 2)), PkLbl(1, 1, 1).Text)
                   F.Button6.PerformClick()
                   Assert.Equal({2S, 0S}, {HScaleMode, XScale})
                   ' Button6 selects HScaleMode 2, where the first collected peak is labelled in
                   ' wavenumbers as 698.
                   Assert.Equal("698", PkLbl(1, 2, 0).Text)
                   ' The Y grid: absorbance lines differ from the transmittance lines.
                   Dim Grid = Function() Enumerable.Range(0, BitPic.Height).Select(Function(Y) BitPic.GetPixel(3, Y).ToArgb()).ToArray()
                   Dim Transmittance() As Integer = Grid()
                   ' Button9 switches YGridLines to 1 and Button10 switches back. The column must
                   ' first differ from the first reading and then match it pixel for pixel, so
                   ' each redraw replaces the whole grid.
                   F.Button9.PerformClick()
                   Assert.Equal(1S, YGridLines)
                   Assert.NotEqual(Transmittance, Grid())
                   F.Button10.PerformClick()
                   Assert.Equal(Transmittance, Grid())
               End Sub)
    End Sub

    <Fact>
    Sub PixelsAndWavenumbersAreEachOthersInverseOnEveryScale()
        UI.Run(Sub()
                   OpenDemo()
                   Dim F As ReadIR3Mod2014.Form5 = Forms.Form5
                   ' Each of the four scale buttons is tried. Precision 6 compares to six decimal
                   ' places, so the two conversions must invert each other without rounding to
                   ' whole pixels.
                   For Each Scale As Button In {F.Button5, F.Button6, F.Button7, F.Button8}
                       Scale.PerformClick()
                       For Each Wavenumber As Double In {3500, 2000, 1500, 1000, 600}
                           Assert.Equal(Wavenumber, PosHcm(PosHpix(Wavenumber)), 6)
                       Next
                   Next
                   ' Ends on Button6's scale (HScaleMode 2, XScale 0), so the shared scale does
                   ' not stay on whichever button the loop clicked last.
                   F.Button6.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Sub TheCursorIsReadOutAndClearedOnLeaving()
        UI.Run(Sub()
                   OpenDemo()
                   Dim F As ReadIR3Mod2014.Form5 = Forms.Form5
                   ' Label1A(3) shows the column's wavenumber, and Label1A(2) shows 10000 / 2000 =
                   ' 5 um.
                   UI.Mouse(F.PictureBox1, "MouseMove", Column(2000), 38)
                   Assert.Equal(" X (cm-1) = 2000", F.Label1A(3).Text)
                   Assert.Equal(" X (um) = 5", F.Label1A(2).Text)
                   ' 38 of 380 rows is a tenth of the range from Ytop0 down to Ybott0.
                   Dim Y As Double = Ytop0 - (Ytop0 - Ybott0) / 10
                   Assert.Equal(" Y (%T) = " & Y, F.Label1A(1).Text)
                   ' Absorbance is log10(100 / %T) to three decimals: 10 %T reads 1, and 50 %T
                   ' reads 0.301.
                   Assert.Equal(" Y (abs) = " & Math.Round(Math.Log10(100 / Y), 3), F.Label1A(0).Text)
                   Assert.Equal(CStr(Y), F.Label17.Text)
                   UI.Mouse(F.PictureBox1, "MouseLeave")
                   ' Leaving the picture blanks all four read-out labels.
                   Assert.All(F.Label1A, Sub(L) Assert.Equal("", L.Text))
               End Sub)
    End Sub

    <Fact>
    Sub PeakMarkAddsAndRemovesTheLabelOfTheNearestPeak()
        UI.Run(Sub()
                   OpenDemo()
                   Dim F As ReadIR3Mod2014.Form5 = Forms.Form5
                   Dim Collected As Integer = NNPCollec
                   ' Picks the first peak top not already in NPCollec. Take(NNPCollec + 1) covers
                   ' slots 0 to NNPCollec, so marking this peak adds a label instead of removing
                   ' one.
                   Dim Top As Integer = Enumerable.Range(1, NNPeakTops).First(Function(K) Not NPCollec.Take(NNPCollec + 1).Contains(NPeakTop(K)))
                   Dim Wavenumber As Single = Xir(NPeakTop(Top))
                   F.Button2.PerformClick()
                   Assert.Equal("End Mark", F.Button2.Text)
                   ' One pixel off the peak's column, the marker still lands on that peak. Label19
                   ' names its wavenumber padded by two spaces on each side, and LabelLine is
                   ' shown.
                   UI.Mouse(F.PictureBox1, "MouseMove", Column(Wavenumber) + 1, 150)
                   Assert.True(F.Label19.Visible)
                   Assert.Equal("  " & Wavenumber & "  ", F.Label19.Text)
                   Assert.True(F.LabelLine.Visible)
                   ' The first left click adds the peak as the last collected one, and its label
                   ' on the current scale shows the wavenumber. A second click at the same place
                   ' removes it again.
                   UI.Mouse(F.PictureBox1, "MouseDown", Column(Wavenumber) + 1, 150, MouseButtons.Left)
                   Assert.Equal(Collected + 1, NNPCollec)
                   Assert.Equal(CStr(Wavenumber), PkLbl(NNPCollec, HScaleMode, XScale).Text)
                   Assert.True(PkLbl(NNPCollec, HScaleMode, XScale).Visible)
                   UI.Mouse(F.PictureBox1, "MouseDown", Column(Wavenumber) + 1, 150, MouseButtons.Left)
                   Assert.Equal(Collected, NNPCollec)
                   Assert.DoesNotContain(NPeakTop(Top), NPCollec.Take(NNPCollec + 1))
                   ' Button2 toggles between "Peak Mark" and "End Mark", and ending the mode hides
                   ' the marker label.
                   F.Button2.PerformClick()
                   Assert.Equal("Peak Mark", F.Button2.Text)
                   Assert.False(F.Label19.Visible)
               End Sub)
    End Sub

    <Fact>
    Sub NoMoreThan30PeaksAreLabelled()
        UI.Run(Sub()
                   OpenDemo()
                   ' Fills all 30 slots with one peak top, reaching the limit directly rather than
                   ' through the mouse.
                   For N As Integer = 1 To 30
                       NPCollec(N) = NPeakTop(1)
                   Next
                   NNPCollec = 30
                   ' With AddRemove 2 the full list refuses the addition, the call yields "Too
                   ' many peaks!" and the count stays at 30. With AddRemove 1 one peak is still
                   ' removed.
                   AddRemove = 2
                   Assert.Equal("Too many peaks!", UI.Answering(DialogResult.OK, Sub() Forms.Form5.TopCollecModify()))
                   Assert.Equal(30S, NNPCollec)
                   ' A labelled peak is still removed.
                   AddRemove = 1
                   Forms.Form5.TopCollecModify()
                   Assert.Equal(29S, NNPCollec)
                   ' NPCollec was overwritten, so the demo is reloaded to give the other tests its
                   ' own collected peaks back.
                   OpenDemo()
               End Sub)
    End Sub

    <Fact>
    Sub MoveLabelsTakesALabelUpAndPutsItDownWithItsLeadLine()
        UI.Run(Sub()
                   OpenDemo()
                   Dim F As ReadIR3Mod2014.Form5 = Forms.Form5
                   ' The first click of Button3 yields "Information", answered Yes, and turns the
                   ' button into "End Move". The labels of the current scale then show the SizeAll
                   ' cursor.
                   Assert.Equal("Information", UI.Answering(DialogResult.Yes, Sub() F.Button3.PerformClick()))
                   Assert.Equal("End Move", F.Button3.Text)
                   Dim Label As VerticalLabel90.VerticalLabel90 = PkLbl(1, HScaleMode, XScale)
                   Assert.Equal(Cursors.SizeAll, Label.Cursor)
                   ' Pressing on a label hides it and shows VerticalLabel901 with the same text in
                   ' its place while it moves.
                   UI.Mouse(Label, "MouseDown", 2, 2, MouseButtons.Left)
                   Assert.True(F.VerticalLabel901.Visible)
                   Assert.False(Label.Visible)
                   Assert.Equal(Label.Text, F.VerticalLabel901.Text)
                   ' Where the drag leaves the label, its lead line is drawn to it.
                   Dim Lead = Function() Enumerable.Range(0, BitPic.Height).Count(Function(Y) BitPic.GetPixel(Label.Left + 6 - F.PictureBox1.Left, Y).ToArgb() = Drawing.Color.Blue.ToArgb())
                   ' Moves the label 40 px and counts before the release, so only the lead line
                   ' drawn on MouseUp can raise the count.
                   Label.Left += 40
                   Dim Before As Integer = Lead()
                   UI.Mouse(Label, "MouseUp", 2, 2, MouseButtons.Left)
                   Assert.False(F.VerticalLabel901.Visible)
                   Assert.True(Label.Visible)
                   Assert.True(Lead() > Before)
                   ' The warning comes once only.
                   Assert.Equal("", UI.Answering(DialogResult.Yes, Sub() F.Button3.PerformClick()))
                   Assert.Equal("Move Labels", F.Button3.Text)
                   Assert.Equal(Cursors.Default, Label.Cursor)
                   ' Reloads the demo so the moved label is put back for the other tests.
                   OpenDemo()
               End Sub)
    End Sub

    <Fact>
    Sub TheGraphHeightIsAShareOfTheFirstHeight()
        UI.Run(Sub()
                   OpenDemo()
                   Dim F As ReadIR3Mod2014.Form5 = Forms.Form5
                   ' RadioButton4 gives 266 px, 0.7 of the first 380. Panel1 changes by the same
                   ' -114 px, from 555 to 441, and RadioButton1 restores both.
                   F.RadioButton4.PerformClick()
                   Assert.Equal(266, F.PictureBox1.Height)
                   Assert.Equal(266 + 555 - 380, F.Panel1.Height)
                   F.RadioButton1.PerformClick()
                   Assert.Equal(380, F.PictureBox1.Height)
                   Assert.Equal(555, F.Panel1.Height)
               End Sub)
    End Sub

    <Fact>
    Sub ExpandLimitsRedrawsOverTheRangeEntered()
        UI.Run(Sub()
                   OpenDemo()
                   Dim Limits As ReadIR3Mod2014.FormLimits = Nothing
                   ' While FormLimits is open, its boxes hold the file's whole range. Entering
                   ' 3000 and 1000 and clicking Command1 applies them and closes the form.
                   UI.During(Sub() Forms.Form5.Button16.PerformClick(),
                             Sub()
                                 Limits = Forms.FormLimits
                                 Assert.Equal({"4000", "400"}, {Limits.Text1.Text, Limits.Text2.Text})
                                 Limits.Text1.Text = "3000"
                                 Limits.Text2.Text = "1000"
                                 Limits.Command1.PerformClick()
                             End Sub)
                   Assert.Equal({3000.0, 1000.0}, {InicHcm, FinHcm})
                   ' The point indices follow from the 2 cm-1 step down from 4000: (4000 - 3000) /
                   ' 2 + 1 = 501 and (4000 - 1000) / 2 + 1 = 1501. Button11 returns them to 1 and
                   ' 1801.
                   Assert.Equal({501S, 1501S}, {InicN, FinN})
                   Assert.False(Limits.Visible)
                   Forms.Form5.Button11.PerformClick()
                   Assert.Equal({4000.0, 400.0}, {InicHcm, FinHcm})
                   Assert.Equal({1S, 1801S}, {InicN, FinN})
               End Sub)
    End Sub

    <Fact>
    Sub TheLimitsAreOrderedKeptInsideTheFileAndWideEnough()
        UI.Run(Sub()
                   OpenDemo()
                   Dim Limits As ReadIR3Mod2014.FormLimits = Nothing
                   ' Enter reopens FormLimits when an earlier OK has closed it, fills both boxes
                   ' and clicks Command1. It returns the Answering result that each assert below
                   ' compares.
                   Dim Enter = Function(Low As String, High As String, Answer As DialogResult) As String
                                   ' OK closes the form, and the next entry opens it anew.
                                   Limits = Forms.FormLimits
                                   If Not Limits.Visible Then Limits.Show()
                                   Limits.Text1.Text = Low
                                   Limits.Text2.Text = High
                                   Return UI.Answering(Answer, Sub() Limits.Command1.PerformClick())
                               End Function
                   ' Swapped, then clamped to the file's range.
                   Assert.Equal("", Enter("1000", "3000", DialogResult.OK))
                   Assert.Equal({3000.0, 1000.0}, {InicHcm, FinHcm})
                   Assert.Equal("", Enter("100", "5000", DialogResult.OK))
                   Assert.Equal({4000.0, 400.0}, {InicHcm, FinHcm})
                   ' Too short a range: No leaves it, Yes enlarges it by 1.1.
                   Assert.Equal("Too Short Range", Enter("2000", "1900", DialogResult.No))
                   Assert.Equal({4000.0, 400.0}, {InicHcm, FinHcm})
                   Assert.Equal("Too Short Range", Enter("2000", "1900", DialogResult.Yes))
                   ' 1818 matches 2000 / 1.1 = 1818.18 with the fraction dropped.
                   Assert.Equal({2000.0, 1818.0}, {InicHcm, FinHcm})
                   ' An entry that is not a number keeps the text and the limits.
                   Assert.Equal("Error!", Enter("abc", "1000", DialogResult.OK))
                   Assert.Equal({"abc", "1000"}, {Limits.Text1.Text, Limits.Text2.Text})
                   Assert.Equal({2000.0, 1818.0}, {InicHcm, FinHcm})
                   ' The other unit converts the text; Restore Original Size gives the whole range back.
                   Limits.Text1.Text = "4000"
                   Limits.Text2.Text = "500"
                   ' Checking Option2 rewrites the boxes in micrometres: 10000 / 4000 = 2.5 and
                   ' 10000 / 500 = 20.
                   Limits.Option2.Checked = True
                   Assert.Equal({"2.5", "20"}, {Limits.Text1.Text, Limits.Text2.Text})
                   Limits.Command3.PerformClick()
                   Assert.Equal({4000.0, 400.0}, {InicHcm, FinHcm})
                   Assert.False(Limits.Visible)
               End Sub)
    End Sub

    <Fact>
    Sub TheHeaderCaptionsAreEditedInForm2()
        UI.Run(Sub()
                   OpenDemo()
                   Dim F As ReadIR3Mod2014.Form5 = Forms.Form5
                   ' Double-clicking the first header caption opens Form2, with each caption in
                   ' its TextBox1_n and each line's visibility in its CheckBox1_n.
                   UI.Mouse(F.Label14_0, "DoubleClick")
                   Dim Captions As ReadIR3Mod2014.Form2 = Forms.Form2
                   Assert.True(Captions.Visible)
                   Assert.Equal(F.Label14_0.Text, Captions.TextBox1_0.Text)
                   Captions.TextBox1_3.Text = "Sample prep. as: film"
                   Captions.CheckBox1_5.Checked = False
                   ' OK copies TextBox1_3 into Label14A(3) and hides Label14A(5) because
                   ' CheckBox1_5 was cleared. Label14A(4), still checked, stays visible.
                   Captions.Command1.PerformClick()
                   Assert.False(Captions.Visible)
                   Assert.Equal("Sample prep. as: film", F.Label14A(3).Text)
                   Assert.False(F.Label14A(5).Visible)
                   Assert.True(F.Label14A(4).Visible)
                   ' Opened again, Form2 shows the hidden line unchecked, and OK keeps it hidden.
                   UI.Mouse(F.Label14_0, "DoubleClick")
                   Assert.False(Forms.Form2.CheckBox1_5.Checked)
                   Forms.Form2.Command1.PerformClick()
                   Assert.False(F.Label14A(5).Visible)
                   ' Shows the line again so the shared Form5 keeps all its header captions for
                   ' the other tests.
                   F.Label14A(5).Visible = True
               End Sub)
    End Sub

    <Fact>
    Sub FormCheckShowsThePeakTopsAndTheCollectedPeaks()
        UI.Run(Sub()
                   OpenDemo()
                   ' FormCheck's rows are 0-based while the peak arrays start at 1. Row 0 holds
                   ' peak top 1 with its wavenumber in column 3, column 7 lists the collected
                   ' peaks, and column 0 numbers the rows from 1 up to NNPeakTops.
                   Forms.MDIParent1.FormCheckToolStripMenuItem.PerformClick()
                   Dim Grid As DataGridView = Forms.FormCheck.DataGridView1
                   Assert.True(Forms.FormCheck.Visible)
                   Assert.Equal(Xir(NPeakTop(1)), Grid.Rows(0).Cells(3).Value)
                   Assert.Equal(Xir(NPCollec(NNPCollec)), Grid.Rows(NNPCollec - 1).Cells(7).Value)
                   Assert.Equal(NNPeakTops, Grid.Rows(NNPeakTops - 1).Cells(0).Value)
                   Forms.FormCheck.Hide()
               End Sub)
    End Sub
End Class
