' Loads a spectrum file made of a text header ending in a "#DATA" line followed by binary samples,
' then plots it. ReadFileData keeps the header lines in ListBox2 and reads the samples into Yir
' and Xir. It also works out rounded plot limits, builds the ZZ text columns and, for absorbance
' files, rescales the samples to a transmittance scale. GraphIr4 and GraphIr4Bas both use that
' shared state to compute the same pixel scale from Ytop0, Ybott0, XScale and HScaleMode before
' drawing. Every load sets FirstTime and ScChg, so FindPeakTops and the PLRSetFirst step run once,
' on the first draw after that load.
Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each string holds one value per line, ended by vbCrLf, in point order: ZZ holds raw samples,
    ''' ZZX the wavenumbers and ZZYE each sample divided by DivT.
    ''' </summary>
    Public ZZX, ZZ, ZZYE As String
    ''' <summary>
    ''' Per-block buffers: each element collects up to 100 points before the blocks are joined into
    ''' ZZ, ZZX and ZZYE.
    ''' </summary>
    Dim ZYProv(), ZXProv(), ZYElProv() As String

    Friend WithEvents Panel1 As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' Label5's BackColor supplies ColW, and Label4's BackColor supplies ColS.
    ''' </summary>
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label

    Sub ReadFileData()
        ' FirstTime and ScChg are set on every load so the next draw reruns FindPeakTops and the
        ' PLRSetFirst step.
        Carregando = True
        Erro = False
        LimpF()
        FirstTime = True
        ScChg = True

        ' Any runtime error in the parsing below also jumps to CannotOpen, with the generic
        ' message when ErroMs is still empty.
        On Error GoTo CannotOpen

        Dim I, I_, I2, J As Short
        Dim ErroMs As String

        ErroMs = ""

        Me.Text = "Infrared Spectrum: File - (" & CurFileOpenSafe & ")"
        If CurFileOpenSafe = "" Then Me.Text = "Infrared Spectrum: File - (Demo.sp)"
        ' The file is opened in binary mode but the header is read with LineInput; only the
        ' samples after "#DATA" are read as binary values.
        FileOpen(1, CurFileOpen, OpenMode.Binary, OpenAccess.Read)
        ListBox2.Items.Clear()

        Dim DataFound As Boolean
        DataFound = False

        Dim SDATA As Integer
        Dim LinSC As Short
        Dim LineT As String
        ' Reads the first line, then at most 80 more; a header with no "#DATA" line within those
        ' lines is rejected.
        LineT = LineInput(1)
        ListBox2.Items.Add(LineT)
        For LinSC = 0 To 79
            LineT = LineInput(1)
            ListBox2.Items.Add(LineT)
            If Mid(LineT, 1, 5) = "#DATA" Then
                ' Seek returns the byte position just after the "#DATA" line, which is where the
                ' samples begin once the file is reopened.
                SDATA = Seek(1)
                DataFound = True
                Exit For
            End If
        Next LinSC

        If Not DataFound Then
            ErroMs = "Cannot open!" & vbCrLf & "This file is corrupted," & vbCrLf & "or has unsupported format."
            GoTo CannotOpen
        End If

        FileClose(1)

        Dim MaxX, YPAux As Single

        ' "#DATA" is always the last list item, so each field is found by its distance back from
        ' it, e.g. Count - 1 is "#DATA" and Count - 11 is the abscissa unit. Setting SelectedIndex
        ' makes ListBox2.Text return that line.
        ListBox2.SelectedIndex = ListBox2.Items.Count - 11 'Magnitude
        If ListBox2.Text <> "CM-1" Then
            ErroMs = "This program can open only files" & vbCrLf & _
                     "with abscissa units in CM-1." & vbCrLf & _
                     "Sorry!"
            GoTo CannotOpen
        End If

        ListBox2.SelectedIndex = ListBox2.Items.Count - 10 ' Coord. Y    
        If ListBox2.Text = "ABS" Then
            DivT = 8388608.0#
            AbsData = True
        ElseIf ListBox2.Text = "%T" Then
            DivT = 41943.04
            AbsData = False
        Else
            ' Any other ordinate unit fails with the generic message, because ErroMs is still
            ' empty.
            GoTo CannotOpen
        End If
        ' 41943,04 = 8388608 / 200

        ListBox2.SelectedIndex = ListBox2.Items.Count - 2 'Endy10
        YPAux = Val(ListBox2.Text)

        ListBox2.SelectedIndex = ListBox2.Items.Count - 3 'Fin Hcm    
        MaxX = Val(ListBox2.Text)

        ListBox2.SelectedIndex = ListBox2.Items.Count - 5 ' no. pontos    
        LendadIr = Val(ListBox2.Text)
        NSpacesHO = LendadIr - 1
        Label9.Text = "Number of points: " & LendadIr

        ListBox2.SelectedIndex = ListBox2.Items.Count - 6 ' ponto/cm-1   
        StepHO = Val(ListBox2.Text)
        Label11.Text = "points: " & StepHO & " cm^(-1)"

        ListBox2.SelectedIndex = ListBox2.Items.Count - 7
        InicHcm = Val(ListBox2.Text)
        ' The last wavenumber comes from the start, the point count and the step. Example: InicHcm
        ' 4000, StepHO -2 and 1801 points give 4000 + 1800 * -2 = 400, so InicHmu = 2.5 and FinHmu
        ' = 25.
        FinHcm = InicHcm + NSpacesHO * StepHO
        InicHmu = 10000.0# / InicHcm
        FinHmu = 10000.0# / FinHcm

        ' The Orig copies and InicN/FinN keep the full range of the loaded file.
        InicHcmOrig = InicHcm
        InicN = 1
        FinHcmOrig = FinHcm
        FinN = LendadIr
        InicHmuOrig = InicHmu
        FinHmuOrig = FinHmu

        Label8.Text = "First point: " & InicHcm & " cm^(-1)"

        'Amostra:
        Label14A(0).Text = "Sample: " & ListBox2.GetItemText(ListBox2.Items(2))

        'Data:
        Dim StrK As String
        StrK = ListBox2.GetItemText(ListBox2.Items(3))
        ' Swaps the two-character fields at positions 1, 4 and 7 so the display reads 7-8/4-5/1-2.
        StrK = Mid(StrK, 7, 2) & "/" & Mid(StrK, 4, 2) & "/" & Mid(StrK, 1, 2)
        'Format: dd/mm/yy
        Label14A(1).Text = "Date: " & StrK

        'Operator:
        Label14A(2).Text = "Operator: " & ListBox2.GetItemText(ListBox2.Items(7))

        'Sample prep:
        Label14A(3).Text = "Sample prep. as: "

        'Perkin Elmer:
        Dim StrAux As String
        StrAux = ListBox2.GetItemText(ListBox2.Items(20))
        ' Keeps only the text before the first comma; with no comma, the whole line is kept.
        For I2 = 1 To Len(StrAux)
            If Mid(StrAux, I2, 1) = "," Then
                StrAux = Mid(StrAux, 1, I2 - 1)
                Exit For
            End If
        Next I2
        Label14A(4).Text = "Perkin-Elmer " & StrAux

        'Remarks1:
        Label14A(5).Text = "Remarks1: " & ListBox2.GetItemText(ListBox2.Items(8))

        'Remarks2:
        Label14A(6).Text = "Remarks2: "


        FileOpen(1, CurFileOpen, OpenMode.Binary, OpenAccess.Read)
        ' The file was closed after the header scan, so it is reopened and moved straight to the
        ' sample start saved in SDATA.
        Seek(1, SDATA)

        Application.DoEvents()

        ' The extremes start from fixed values. If every sample is negative, Yirmax stays 0, and
        ' if every sample is above 1000000000, Yirmin keeps that value.
        Yirmax = 0
        Yirmin = 1000000000

        ' ReDim gives indices 0 to LendadIr. Index 0 is left unused because the loop is 1-based.
        ReDim Yir(LendadIr)
        ReDim Xir(LendadIr)
        For I = 1 To LendadIr
            ' Each FileGet reads one value of Yir's element type from the current file position,
            ' so the samples must sit back to back after "#DATA".
            FileGet(1, Yir(I))
            Xir(I) = InicHcm + (I - 1) * StepHO
            If Yir(I) > Yirmax Then
                Yirmax = Yir(I)
            End If
            If Yir(I) < Yirmin Then
                Yirmin = Yir(I)
            End If
        Next I

        FileClose(1)

        Dim YtopE, YtopF, YbottE, YbottF As Single

        If AbsData Then
            ' Absorbance is Yir / DivT, and transmittance in percent is 100 / 10^A, so A = 1 gives
            ' 10. The smallest raw absorbance gives the highest transmittance, so YtopE is the top
            ' of the plot in both branches.
            YtopE = 100.0# / (10 ^ (Yirmin / DivT))
            YbottE = 100.0# / (10 ^ (Yirmax / DivT))
        Else
            YtopE = Yirmax / DivT
            YbottE = Yirmin / DivT
        End If

        YtopF = Math.Round(YtopE, 2)
        YbottF = Math.Round(YbottE, 2)

        ' Example of rounding the limits out to a multiple of 5: YtopF 93.4 gives 100, and since
        ' 100 - 93.4 is at least 5 it drops to 95 with Start05 set. YbottF 12.7 gives 10 and stays
        ' there, while 16 would give 15 with End05 set.
        Ytop0 = (Int(YtopF / 10) + 1) * 10
        Start05 = False
        If Ytop0 - YtopF >= 5 Then
            Ytop0 = Ytop0 - 5
            Start05 = True
        End If
        Ybott0 = Int(YbottF / 10) * 10
        End05 = False
        If YbottF - Ybott0 >= 5 Then
            Ybott0 = Ybott0 + 5
            End05 = True
        End If

        Dim SGInt As Short
        ' Example of the blocks: 250 points give SGInt = 2, so blocks 1 and 2 take 100 points each
        ' and the remainder loop puts 50 in block 3. With exactly 200 points the remainder loop
        ' does not run and block 3 adds nothing.
        SGInt = Int(LendadIr / 100)
        ReDim ZYProv(SGInt + 1)
        ReDim ZXProv(SGInt + 1)
        ReDim ZYElProv(SGInt + 1)
        I = 0

        For J = 1 To SGInt
            For I_ = 1 To 100
                I = I + 1
                ZYProv(J) = ZYProv(J) & Yir(I) & vbCrLf
                ZXProv(J) = ZXProv(J) & Xir(I) & vbCrLf
                ' ZYElProv divides by DivT while it still matches the file's ordinate unit. For
                ' ABS files this is absorbance, because the rescaling of Yir happens only after
                ' all the strings are built.
                ZYElProv(J) = ZYElProv(J) & (Yir(I) / DivT) & vbCrLf
            Next
        Next

        For I_ = (I + 1) To LendadIr
            I = I + 1
            ZYProv(SGInt + 1) = ZYProv(SGInt + 1) & Yir(I) & vbCrLf
            ZXProv(SGInt + 1) = ZXProv(SGInt + 1) & Xir(I) & vbCrLf
            ZYElProv(SGInt + 1) = ZYElProv(SGInt + 1) & (Yir(I) / DivT) & vbCrLf
        Next

        ZZ = ""
        ZZX = ""
        ZZYE = ""
        For J = 1 To SGInt + 1
            ZZ = ZZ & ZYProv(J)
            ZZX = ZZX & ZXProv(J)
            ZZYE = ZZYE & ZYElProv(J)
        Next

        RichTextBox1.Text = ZZ

        If AbsData Then
            For I = 1 To LendadIr
                ' Rescales absorbance so that Yir / DivT is percent transmittance. Example: a raw
                ' value of 8388608 is A = 1, which becomes 838860800 / 10 = 83886080, and divided
                ' by 8388608 that is 10.
                Yir(I) = 838860800.0# / (10 ^ (Yir(I) / DivT))
            Next

            DivT = 8388608.0#
        End If

        Exit Sub
' Resets the cursor, sets Erro and shows the message. It closes file number 1 whichever stage
' failed, then calls LimpF.
CannotOpen:
        Cursor.Current = Cursors.Default
        Erro = True
        If ErroMs = "" Then ErroMs = "Something is wrong here!!"
        ErroMs = ErroMs & vbCrLf & "Try to look in 'File Details'"
        MsgBox(ErroMs, MsgBoxStyle.Critical, "Cannot open file!")
        FileClose(1)
        LimpF()

    End Sub

    Sub GraphIr4()

        Dim AMu As Double

        ColS = ColorTranslator.ToOle(Me.Label4.BackColor)
        ColW = ColorTranslator.ToWin32(Me.Label5.BackColor)

        ' VScaleMode 1 always draws the full 0 to 100 range. Otherwise the rounded limits from
        ' ReadFileData are used.
        Ytop = Ytop0
        Ybott = Ybott0
        If VScaleMode = 1 Then Ytop = 100.0# : Ybott = 0

        If FirstTime Then
            FindPeakTops()
            FirstTime = False
        End If

        ' Pixels per 10 vertical units. Example: height 450, Ytop 100, Ybott 10 give 450 / 9 = 50,
        ' so HStepW is 25.
        HStepS = PictureBox1.ClientRectangle.Height / ((Ytop - Ybott) / 10)

        HStepW = HStepS / 2
        HStartS = 0
        ' HStartS is set only under automatic vertical scaling when the top limit was pulled down
        ' to a multiple of 5.
        If Start05 And VScaleMode = 0 Then HStartS = 1
        ' The micrometre scale is measured from 2; LimE and LimD place the first and last points,
        ' and QAmpl stretches that span to the control width. Example: InicHmu 2.5, FinHmu 25 and
        ' width 700 give QAmpl about 0.305 and AMu about 31.1, which picks the coarser tick
        ' spacing.
        If XScale = 1 Then
            AMu = 102.04081632653062
            MuStart = 5

            StartE = Math.Abs(MuStart - 2) * AMu

            LimE = (InicHmu - 2) * AMu
            LimD = (FinHmu - 2) * AMu

            StartE = StartE - LimE

            QAmpl = PictureBox1.ClientRectangle.Width / (LimD - LimE)
            AMu = AMu * QAmpl


            StartE = StartE * QAmpl
            If AMu > 35 Then   'AMU = app. 68 at 1/2 page.
                StepWE = AMu / 10
                StepSE = 5 * StepWE
                StepNE = 2
            Else
                StepWE = AMu / 2
                StepSE = AMu
                StepNE = 1
            End If
            StepSC = StepSE
            StepNC = StepNE
            StartD = PictureBox1.ClientRectangle.Width
            StepWC = StepWE
            StepWD = 0
        ElseIf XScale = 0 Then
            ' Each HScaleMode sets fixed wavenumber spacings. StartD is the point where the C/D
            ' spacings take over, 2000 or 1000 units after StartE.
            If HScaleMode = 0 Then
                AMu = 5100 / 3468
                StartE = 3000 * AMu
                StartD = StartE + 2000 * AMu
                StepWE = 50 * AMu
                StepWC = 2 * StepWE
                StepWD = StepWC
                StepSE = 2 * StepWE
                StepSC = 2 * StepSE
                StepSD = StepSC
            ElseIf HScaleMode = 1 Then
                AMu = 7000 / 3430
                StartE = 3000 * AMu
                StartD = StartE + 1000 * AMu
                StepWE = 50 * AMu
                StepWC = StepWE
                StepWD = StepWE
                StepSE = 2 * StepWE
                StepSC = StepSE
                StepSD = StepSC
            ElseIf HScaleMode = 2 Then
                AMu = 5000.0# / 4300
                StartE = 3000 * AMu
                StartD = StartE + 2000 * AMu
                StepWE = 50 * AMu
                StepWC = 2 * StepWE
                StepWD = 2 * StepWC
                StepSE = 2 * StepWE
                StepSC = 2 * StepWC
                StepSD = 2 * StepWD
            End If
            ' Every position is shifted by the first point's pixel and multiplied by QAmpl, so the
            ' range from InicHcm to FinHcm fills the control width.
            LimE = PosHpix(InicHcm)
            LimD = PosHpix(FinHcm)
            StartE = StartE - LimE
            StartD = StartD - LimE
            QAmpl = PictureBox1.ClientRectangle.Width / (LimD - LimE)
            StartE = StartE * QAmpl
            StartD = StartD * QAmpl
            StepWE = StepWE * QAmpl
            StepWC = StepWC * QAmpl
            StepWD = StepWD * QAmpl
            StepSE = StepSE * QAmpl
            StepSC = StepSC * QAmpl
            StepSD = StepSD * QAmpl

        End If
        Panel1.Refresh()
        ' The axis labels and scales go on Panel1 around PictureBox1, so the panel is refreshed
        ' first and its handle is looked up before the calls that draw with DCPicture.
        AcharDCPicture(Panel1.Handle)

        LabelMinha(DCPicture, PictureBox1.Left, PictureBox1.Width, PictureBox1.Top, PictureBox1.Height)

        HVScale(DCPicture, PictureBox1.Left, PictureBox1.Width, PictureBox1.Top, PictureBox1.Height, ColorTranslator.ToOle(Color.Black), False, True, False, True, 0)
        HVScale(DCPicture, PictureBox1.Left, PictureBox1.Width, PictureBox1.Top, PictureBox1.Height + 1, ColorTranslator.ToOle(Color.Black), True, False, False, False, 0)
        HVScale(DCPicture, PictureBox1.Left, PictureBox1.Width, PictureBox1.Top - 2, 0, ColorTranslator.ToOle(Color.Black), False, False, True, False, 0)

        HVScale(DCPicture, PictureBox1.Left, PictureBox1.Width, PictureBox1.Top, PictureBox1.Height, ColorTranslator.ToOle(Color.Black), False, False, False, False, 2)
        HVScale(DCPicture, PictureBox1.Left, PictureBox1.Width, PictureBox1.Top, 0, ColorTranslator.ToOle(Color.Black), False, False, False, False, 1)

        ' Clearing Image and refreshing, then pumping messages, lets the control finish its own
        ' repaint before the grid and curve are drawn on its device context, so that repaint
        ' cannot paint over them.
        If PictureBox1.Image IsNot Nothing Then
            PictureBox1.Image = Nothing
            Me.Focus()
        End If

        PictureBox1.Refresh()

        Application.DoEvents()


        ' Below: Vertical Grid, for grey only
        AcharDCPicture(PictureBox1.Handle)
        HVGrid(DCPicture, 0, PictureBox1.Width, 0, PictureBox1.Height)
        Graf(DCPicture, 0, PictureBox1.Width, 0, PictureBox1.Height)

        ' Runs once after each load, because ReadFileData sets ScChg.
        If ScChg Then
            PLRSetFirst()
            ScChg = False
        End If


        'Label labels:
        PeakLabel(DCPicture, 0, 0)


        Carregando = False
    End Sub

    ''' <summary>
    ''' Computes the same scales as GraphIr4, and the two copies must be kept in step. The axes
    ''' still go on Panel1's device context, but the grid, curve and peak labels are drawn into
    ''' BitPic, which is first filled with PictureBox1's back colour. The final Refresh repaints the
    ''' control once the bitmap is complete.
    ''' </summary>
    Sub GraphIr4Bas()

        Dim AMu As Double

        ColS = ColorTranslator.ToOle(Me.Label4.BackColor)
        ColW = ColorTranslator.ToWin32(Me.Label5.BackColor)

        Ytop = Ytop0
        Ybott = Ybott0
        If VScaleMode = 1 Then Ytop = 100.0# : Ybott = 0

        If FirstTime Then
            FindPeakTops()
            FirstTime = False
        End If

        HStepS = PictureBox1.ClientRectangle.Height / ((Ytop - Ybott) / 10)

        HStepW = HStepS / 2
        HStartS = 0
        If Start05 And VScaleMode = 0 Then HStartS = 1
        If XScale = 1 Then
            AMu = 102.04081632653062
            MuStart = 5

            StartE = Math.Abs(MuStart - 2) * AMu

            LimE = (InicHmu - 2) * AMu
            LimD = (FinHmu - 2) * AMu

            StartE = StartE - LimE

            QAmpl = PictureBox1.ClientRectangle.Width / (LimD - LimE)
            AMu = AMu * QAmpl


            StartE = StartE * QAmpl
            If AMu > 35 Then   'AMU = app. 68 at 1/2 page.
                StepWE = AMu / 10
                StepSE = 5 * StepWE
                StepNE = 2
            Else
                StepWE = AMu / 2
                StepSE = AMu
                StepNE = 1
            End If
            StepSC = StepSE
            StepNC = StepNE
            StartD = PictureBox1.ClientRectangle.Width
            StepWC = StepWE
            StepWD = 0
        ElseIf XScale = 0 Then
            If HScaleMode = 0 Then
                AMu = 5100 / 3468
                StartE = 3000 * AMu
                StartD = StartE + 2000 * AMu
                StepWE = 50 * AMu
                StepWC = 2 * StepWE
                StepWD = StepWC
                StepSE = 2 * StepWE
                StepSC = 2 * StepSE
                StepSD = StepSC
            ElseIf HScaleMode = 1 Then
                AMu = 7000 / 3430
                StartE = 3000 * AMu
                StartD = StartE + 1000 * AMu
                StepWE = 50 * AMu
                StepWC = StepWE
                StepWD = StepWE
                StepSE = 2 * StepWE
                StepSC = StepSE
                StepSD = StepSC
            ElseIf HScaleMode = 2 Then
                AMu = 5000.0# / 4300
                StartE = 3000 * AMu
                StartD = StartE + 2000 * AMu
                StepWE = 50 * AMu
                StepWC = 2 * StepWE
                StepWD = 2 * StepWC
                StepSE = 2 * StepWE
                StepSC = 2 * StepWC
                StepSD = 2 * StepWD
            End If
            LimE = PosHpix(InicHcm)
            LimD = PosHpix(FinHcm)
            StartE = StartE - LimE
            StartD = StartD - LimE
            QAmpl = PictureBox1.ClientRectangle.Width / (LimD - LimE)
            StartE = StartE * QAmpl
            StartD = StartD * QAmpl
            StepWE = StepWE * QAmpl
            StepWC = StepWC * QAmpl
            StepWD = StepWD * QAmpl
            StepSE = StepSE * QAmpl
            StepSC = StepSC * QAmpl
            StepSD = StepSD * QAmpl

        End If
        Panel1.Refresh()
        AcharDCPicture(Panel1.Handle)

        LabelMinha(DCPicture, PictureBox1.Left, PictureBox1.Width, PictureBox1.Top, PictureBox1.Height)


        HVScale(DCPicture, PictureBox1.Left, PictureBox1.Width, PictureBox1.Top, PictureBox1.Height, ColorTranslator.ToOle(Color.Black), False, True, False, True, 0)
        HVScale(DCPicture, PictureBox1.Left, PictureBox1.Width, PictureBox1.Top, PictureBox1.Height + 1, ColorTranslator.ToOle(Color.Black), True, False, False, False, 0)
        HVScale(DCPicture, PictureBox1.Left, PictureBox1.Width, PictureBox1.Top - 2, 0, ColorTranslator.ToOle(Color.Black), False, False, True, False, 0)

        HVScale(DCPicture, PictureBox1.Left, PictureBox1.Width, PictureBox1.Top, PictureBox1.Height, ColorTranslator.ToOle(Color.Black), False, False, False, False, 2)
        HVScale(DCPicture, PictureBox1.Left, PictureBox1.Width, PictureBox1.Top, 0, ColorTranslator.ToOle(Color.Black), False, False, False, False, 1)

        Dim gr As Graphics
        gr = Graphics.FromImage(BitPic)
        gr.Clear(PictureBox1.BackColor)
        gr.Dispose()

        ' Below: Vertical Grid, for grey only
        HVGridBas(0, PictureBox1.Width, 0, PictureBox1.Height)
        GrafBas(0, PictureBox1.Width, 0, PictureBox1.Height)

        If ScChg Then
            PLRSetFirstBas()
            ScChg = False
        End If


        'Label labels:
        PeakLabelBas(0, 0)


        PictureBox1.Refresh()

        Carregando = False
    End Sub

End Class
