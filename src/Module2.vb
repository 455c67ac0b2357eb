' Draws an infrared spectrum plot onto a device context using raw GDI calls. HVGrid lays the grid,
' Graf draws the curve, HVScale adds the tick scales and axis titles, PeakLabel draws the peak
' labels with leader lines, and FramesAPI, LabelsMF and LabelMinha draw the boxes and captions.
' Most routines take the graph's left, top, width and height in pixels. PosHpix turns a wavenumber
' into a pixel offset from that left edge, either on a three-piece wavenumber axis (XScale 0) or a
' linear wavelength axis (XScale 1), and PosHcm goes the other way. The scale geometry lives in
' shared fields (StartE, StartD, the Step* and HStep* values) that must be set before drawing, and
' PLRSetFirst fills R with default label rectangles that PeakLabel later reads.
Option Strict Off
Option Explicit On
Imports VerticalLabel90
Module Module2

    ''' <summary>
    ''' A DC from GetDC has to be given back with ReleaseDC when drawing ends. Until then it stays
    ''' in DCPicture, and the next call gives it back before taking another.
    ''' </summary>
    Public Sub AcharDCPicture(ByVal hHandle As IntPtr)
        ' Releasing through DCWindow pairs the old DC with the window it came from, since hHandle
        ' may name a different window.
        If DCPicture <> IntPtr.Zero Then ReleaseDC(DCWindow, DCPicture)
        DCWindow = hHandle
        DCPicture = GetDC(hHandle)
    End Sub
    ''' <summary>
    ''' Window whose DC is currently held in DCPicture.
    ''' </summary>
    Private DCWindow As IntPtr

    ''' <summary>
    ''' Rounds a non-negative Num to Casas decimals, with halves going up: Num 1.25 and Casas 1 give
    ''' val0 12.5, then k 12, then a fraction of 0.5 makes k 13, so the result is 1.3. For a
    ''' negative Num the function value is never assigned, so the result is 0.
    ''' </summary>
    Public Function Arr(ByRef Num As Double, ByRef Casas As Short) As Double
        Dim k As Integer, val0 As Double
        If Num < 0 Then
            'N/a
        Else
            val0 = Num * 10 ^ Casas
            k = Int(val0)
            If val0 - k >= 0.5 Then k = k + 1
            Arr = k / 10 ^ Casas
        End If

    End Function
    ''' <summary>
    ''' Pixel offsets from the graph's left edge Lg. With XScale 0, PosHpix puts 2000 cm⁻¹ at
    ''' StartE, and StartD ends the middle piece of the axis. With XScale 1, StartE is where the
    ''' wavelength MuStart falls.
    ''' </summary>
    Public StartE, StartD As Double
    ''' <summary>
    ''' Suffix E is the step used left of StartE, C the step between StartE and StartD, and D the
    ''' step right of StartD. W steps space the main grid lines, and S steps space the finer lines
    ''' and ticks.
    ''' </summary>
    Public StepWE, StepWC, StepWD, StepSE, StepSC, StepSD As Double
    ''' <summary>
    ''' StepNE and StepNC count S steps between numbered wavelength ticks, and StepSE*StepNE is the
    ''' number of pixels per wavelength unit in PosHpix.
    ''' </summary>
    Public StepNE, StepNC, StepND As Short
    ''' <summary>
    ''' The left-scale labels treat HStepW as 5 Y units and HStepS as 10. HStartS is the number of
    ''' HStepW steps from the top to the first labelled line.
    ''' </summary>
    Public HStepW, HStepS As Double
    Public HStartS As Short
    ''' <summary>
    ''' Colours of the main and finer grid pens in HVGrid.
    ''' </summary>
    Public ColW, ColS As Integer
    ''' <summary>
    ''' Wavelength at StartE when XScale is 1; the top scale labels count from it.
    ''' </summary>
    Public MuStart As Short
    'General Levels
    Public Const PSWFic As Short = 10000 'parameter switch
    Public LimE, LimD As Double
    Public QAmpl As Double
    ''' <summary>
    ''' Expand 0 stops the XScale 1 wavenumber ticks at 3000 cm⁻¹.
    ''' </summary>
    Public Expand As Short
    Public NNPCollec As Short, NPCollec(30) As Short 'Preferred points of the very first scale. NPCollec stores index of elements, and NNPCollec index of the last stored element. Data to be used for other scales are stores in R (number of rectangles in collection) and PkLbl (label itself)
    Public AddRemove As Short
    Public RMov() As RectMove
    ''' <summary>
    ''' When set, the curve, peak labels and credit line are drawn in black.
    ''' </summary>
    Public BW As Boolean
    Public ScChg As Boolean
    ''' <summary>
    ''' Shared pixel coordinates; being Integer, each Double assigned to them is rounded to a whole
    ''' pixel.
    ''' </summary>
    Private yt, xt As Integer
    'R() holds the coordinates of the label rectangles
    ' Index 2 = HScaleMode, Index 3 = XScale (0-wavenumbers, 1-wavelength)
    Public R(30, 2, 1) As RECT
    Public PkLbl(30, 2, 1) As VerticalLabel90.VerticalLabel90
    Public DG1 As DataGridView = FormCheck.DataGridView1
    ''' <summary>
    ''' Returns 0 for any XScale other than 0 or 1.
    ''' </summary>
    Public Function PosHpix(ByRef X As Double) As Double 'Position in pixel units from a given X value
        If XScale = 1 Then
            ' PSWFic/X turns a wavenumber in cm⁻¹ into a wavelength in µm, and the result is
            ' linear in wavelength at StepSE*StepNE pixels per unit, with MuStart at StartE.
            PosHpix = StartE + (PSWFic / X - MuStart) * (StepSE * StepNE)
        ElseIf XScale = 0 Then
            ' Three linear pieces joined at 2000 and 1000 cm⁻¹, at StepWE, StepWC and StepWD
            ' pixels per 50 cm⁻¹, with x falling as wavenumber rises. X 800 gives StartE +
            ' (1200-200)/50*StepWC + 200/50*StepWD = StartE + 20*StepWC + 4*StepWD.
            PosHpix = StartE - PD(X, 2000) * StepWE / 50 + (PD(2000, X) - PD(1000, X)) * StepWC / 50 + PD(1000, X) * StepWD / 50
        End If
    End Function
    ''' <summary>
    ''' Returns X - Y when that is positive and 0 otherwise: PD(2500, 2000) = 500 and PD(1500, 2000)
    ''' = 0. It measures how far a value lies past each axis boundary.
    ''' </summary>
    Public Function PD(ByRef X As Double, ByRef Y As Double) As Double 'Positive Difference
        PD = (Math.Abs(X - Y) + (X - Y)) / 2
    End Function
    ''' <summary>
    ''' Maps a pixel offset from Lg back to a wavenumber, reversing PosHpix. For XScale 1 it solves
    ''' the PosHpix formula for X, so X = StartE returns 10000/MuStart. For XScale 0 it takes StartD
    ''' as the pixel where the middle piece ends, so it matches PosHpix when StartD equals
    ''' PosHpix(1000).
    ''' </summary>
    Public Function PosHcm(ByRef X As Double) As Double 'Position in cm from a given X value
        If XScale = 1 Then
            PosHcm = PSWFic * StepSE * StepNE / (X - StartE + MuStart * StepSE * StepNE)
        ElseIf XScale = 0 Then
            PosHcm = 2000 + 50 * PD(StartE, X) / StepWE - 50 * (PD(X, StartE) - PD(X, StartD)) / StepWC - 50 * PD(X, StartD) / StepWD
        End If
    End Function
    Private hPenW, hPenS As Integer
    Public NonBasic As Boolean
    ''' <summary>
    ''' Draws the main grid lines with the ColW pen and then the finer ones with the ColS pen. The
    ''' horizontal set follows YGridLines: 0 gives evenly spaced lines and 1 gives lines at fixed
    ''' absorbance values. Vertical lines always follow the three-piece steps.
    ''' </summary>
    Public Sub HVGrid(ByVal HpDC As Integer, ByVal Lg As Integer, ByVal Wg As Integer, ByVal Tg As Integer, ByVal Hg As Integer)
        ' Draw the Horizontal and vertical axes on DC
        Dim i As Short
        hPenW = CreatePen(PS_SOLID, 1, ColW) 'Exceptionally, I'll color the grid lines here. This is because as I apply a DashDot style, some color lines must prevail over the grey background.
        Dim hpenOld As Integer = SelectObject(HpDC, hPenW)
        hPenS = CreatePen(PS_SOLID, 1, ColS)
        Select Case YGridLines
            Case 0
                i = 0
                ' Main horizontals every HStepW from the top until past the height Hg.
                Do While i * HStepW <= Hg ' Horz big divs
                    yt = Tg + i * HStepW
                    MoveToEx(HpDC, Lg, yt, 0)
                    LineTo(HpDC, Lg + Wg, yt)
                    i = i + 1
                Loop
            Case 1
                ' Each i is an absorbance A = i*0.05, from 0 to 0.5. The term 1/10^(A-1) is %T/10,
                ' so 10 minus it is the distance below 100 %T in HStepS units, and the last term
                ' shifts lines up when Ytop is below 100. For A 0.3, %T is about 50.1, so the line
                ' falls about 4.99*HStepS below the 100 %T level.
                For i = 0 To 10
                    'Absorption Scale
                    yt = Tg + (10 - 1 / 10 ^ (i * 0.05 - 1)) * HStepS - HStepW * (100 - Ytop) / 5
                    ' Lines move down as A grows, so the first one below the graph ends the loop.
                    ' Lines above the top are skipped.
                    If yt > (Tg + Hg) Then Exit For
                    If yt < Tg Then
                        'N/A
                    Else
                        MoveToEx(HpDC, Lg, yt, 0)
                        LineTo(HpDC, Lg + Wg, yt)
                    End If
                Next

        End Select

        'Draw vertical PlateGrades (smaller divs)
        'From center to left

        For i = 0 To 10000
            ' Left of StartE, lines step back by StepWE until they reach the left edge.
            xt = StartE + Lg - i * StepWE
            If xt < Lg Then Exit For
            ' Lines right of StartD are left to the third loop.
            If xt > Lg + StartD Then Continue For
            MoveToEx(HpDC, xt, Tg, 0)
            LineTo(HpDC, xt, Tg + Hg)
        Next

        'From center to right
        For i = 0 To 10000
            ' Between StartE and StartD, lines step right by StepWC.
            xt = StartE + Lg + i * StepWC
            If xt > Lg + StartD Then Exit For
            If xt < Lg Then Continue For
            MoveToEx(HpDC, xt, Tg, 0)
            LineTo(HpDC, xt, Tg + Hg)
        Next
        'To the right of the first division (it occurs in low resolution mode)
        For i = 0 To 10000
            ' Beyond StartD, lines step by StepWD up to the right edge Lg + Wg.
            xt = StartD + Lg + i * StepWD
            If xt > Lg + Wg Then Exit For
            MoveToEx(HpDC, xt, Tg, 0)
            LineTo(HpDC, xt, Tg + Hg)
        Next
        ' The finer pen replaces hPenW in the DC, and both pens are deleted only at the end, after
        ' the original pen is back.
        SelectObject(HpDC, hPenS)
        Select Case YGridLines
            Case 0
                'Horz Small divs
                i = 0
                ' Finer horizontals start HStartS main steps from the top and repeat every HStepS.
                Do While HStartS * HStepW + i * HStepS <= Hg ' Horz Small divs
                    MoveToEx(HpDC, Lg, Tg + HStartS * HStepW + i * HStepS, 0)
                    LineTo(HpDC, Lg + Wg, Tg + HStartS * HStepW + i * HStepS)
                    i = i + 1
                Loop
            Case 1
                ' Covers A from 0.6 to 1.5 in steps of 0.1. Once a line falls below the graph, the
                ' GoTo also skips the A 2 and 0 %T lines, since they lie lower still.
                For i = 12 To 30 Step 2
                    'Absorption Scale: Smaller divs
                    yt = Tg + (10 - 1 / 10 ^ (i * 0.05 - 1)) * HStepS - HStepW * (100 - Ytop) / 5
                    If yt > (Tg + Hg) Then GoTo 10
                    If yt < Tg Then
                        'N/A
                    Else
                        MoveToEx(HpDC, Lg, yt, 0)
                        LineTo(HpDC, Lg + Wg, yt)
                    End If
                Next
                ' When Ybott reaches 0 or below, a line at A 2 is drawn, and so is one at 0 %T.
                ' The 0 %T line is the formula's limit as A grows, 10*HStepS below 100 %T.
                If Ybott <= 0 Then
                    i = 40
                    yt = Tg + (10 - 1 / 10 ^ (i * 0.05 - 1)) * HStepS - HStepW * (100 - Ytop) / 5
                    MoveToEx(HpDC, Lg, yt, 0)
                    LineTo(HpDC, Lg + Wg, yt)
                    yt = Tg + 10 * HStepS - HStepW * (100 - Ytop) / 5
                    MoveToEx(HpDC, Lg, yt, 0)
                    LineTo(HpDC, Lg + Wg, yt)
                End If
10:
                ' Redraws A 0 to 1 in steps of 0.1 with the finer pen.
                i = 0
                Do
                    yt = Tg + (10 - 1 / 10 ^ (i * 0.05 - 1)) * HStepS - HStepW * (100 - Ytop) / 5
                    If yt > (Tg + Hg) Then Exit Do
                    If yt < Tg Then
                        'The left y-scale 
                    Else
                        MoveToEx(HpDC, Lg, yt, 0)
                        LineTo(HpDC, Lg + Wg, yt)
                    End If

                    i = i + 2
                Loop Until i > 20


        End Select
        'From center to left
        For i = 0 To 10000
            ' The finer verticals repeat the three-piece walk with the S steps.
            xt = StartE + Lg - i * StepSE
            If xt < Lg Then Exit For
            MoveToEx(HpDC, xt, Tg, 0)
            LineTo(HpDC, xt, Tg + Hg)
        Next

        'From center to right
        For i = 0 To 10000
            xt = StartE + Lg + i * StepSC
            If xt > StartD + Lg Then Exit For
            MoveToEx(HpDC, xt, Tg, 0)
            LineTo(HpDC, xt, Tg + Hg)
        Next

        'To the right of initial division (low resolution mode)
        For i = 0 To 10000
            xt = StartD + Lg + i * StepSD
            If xt > Lg + Wg Then Exit For
            MoveToEx(HpDC, xt, Tg, 0)
            LineTo(HpDC, xt, Tg + Hg)
        Next
        ' The original pen goes back in before both pens are deleted, as GDI objects should not be
        ' deleted while selected.
        SelectObject(HpDC, hpenOld)

        DeleteObject(hPenW)
        DeleteObject(hPenS)


    End Sub
    ''' <summary>
    ''' Plots Yir against Xir from InicN to FinN, taking every StepPt-th point, as a polyline in
    ''' dark red, or in black with BW. Y maps linearly, so Ytop sits at Tg and Ybott at Tg + Hg:
    ''' with Ytop 100, Ybott 0, Hg 400 and Yir/DivT 75, yt is Tg + 100.
    ''' </summary>
    Public Sub Graf(ByVal hpDC As Integer, ByVal Lg As Integer, ByVal Wg As Integer, ByVal Tg As Integer, ByVal Hg As Integer) 'Draw the graph on DC

        Dim hPenInterp, Col0 As Integer
        Dim Ov2 As Boolean
        Dim hPenI, hpenOld As Integer 'GDI objects
        Dim ii As Short
        Dim Col3 As Integer = RGB(192, 0, 0) ' Color of Real outputs
        If BW Then Col3 = RGB(0, 0, 0)
        Col0 = ColorTranslator.ToWin32(Color.Black) ' Color of Interpolated Points
        ' With Ov2 True, each point is joined to the last by LineTo; when False, the SetPixel
        ' branch plots single pixels instead.
        Ov2 = True 'Flag to stop painting pixels
        hPenI = CreatePen(PS_SOLID, 1, Col3) 'Pen to Real outputs or peaks that are plotted
        hPenInterp = CreatePen(PS_SOLID, 1, Col0) 'Pen to interpolated points
        hpenOld = SelectObject(hpDC, hPenI) 'Change the pen to hPenI

        ' The first point is placed at the left edge Lg, not at PosHpix of its X.
        yt = Tg + (Hg / (Ytop - Ybott)) * (Ytop - (Yir(InicN)) / DivT)

        If Ov2 Then MoveToEx(hpDC, Lg, yt, 0) Else SetPixel(hpDC, Lg, yt, ColorTranslator.ToOle(Color.Black))

        ' A Step of 0 would keep the For loop from advancing, so 0 becomes 1.
        If StepPt = 0 Then StepPt = 1
        For ii = InicN + 1 To FinN Step StepPt
            xt = Lg + PosHpix(Xir(ii))
            yt = Tg + (Hg / (Ytop - Ybott)) * (Ytop - (Yir(ii)) / DivT) 'Position int pixel units
            If Ov2 Then LineTo(hpDC, xt, yt) Else SetPixel(hpDC, xt, yt, ColorTranslator.ToOle(Color.Black))
        Next
        SelectObject(hpDC, hpenOld)
        DeleteObject(hPenI)
        DeleteObject(hPenInterp)

    End Sub
    ''' <summary>
    ''' Draws the tick marks, numbers and titles outside the graph box. Sc2 draws the left %T scale,
    ''' Sc4 the right absorbance scale, Sc3 the top wavelength scale and Sc1 the bottom wavenumber
    ''' scale, each X scale laid out for the current XScale. WVU picks the X titles: 1 for
    ''' wavelength, 2 for wavenumbers, 3 for both. Nothing is drawn when HStepW exceeds the picture
    ''' box height.
    ''' </summary>
    Public Sub HVScale(ByVal hpDC As Integer, ByVal Lg As Integer, ByVal Wg As Integer, ByVal Tg As Integer, ByVal Hg As Integer, ByVal VScCol As Integer, ByVal Sc1 As Boolean, ByVal Sc2 As Boolean, ByVal Sc3 As Boolean, ByVal Sc4 As Boolean, ByVal WVU As Short)
        'Draw the scales, ticks and axis titles around the graph
        SetBkMode(hpDC, TRANSPARENT)
        Dim i As Integer
        Dim OffWL, OffWN As Single
        If HStepW > Form5.PictureBox1.Height Then
            'N/A
        Else
            If Sc2 Then
                'Left scale: Transmittance
                Lg = Lg - 2
                ' Lg and Wg are ByVal, so these shifts only move this call's left and right ticks
                ' outward by 2 and 1 pixels.
                Wg = Wg + 3
                For i = 0 To 20
                    yt = Tg + i * HStepW
                    If yt > Tg + Hg Then Exit For
                    MoveToEx(hpDC, Lg, yt, 0)
                    LineTo(hpDC, Lg - 4, yt)
                Next
                ' Negative heights ask for a character height in logical units. The three fonts
                ' are created in both branches because later code selects them regardless of Sc2,
                ' and hFontOld keeps the DC's own font so it can be restored.
                hFont = CreateFont(-9, 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
                hFontSymb = CreateFont(-10, 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Symbol")
                hFontPeq = CreateFont(-8, 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
                hFontOld = SelectObject(hpDC, hFont)
                For i = 0 To 12
                    yt = Tg + HStartS * HStepW + i * HStepS
                    If yt > Tg + Hg Then Exit For
                    MoveToEx(hpDC, Lg, yt, 0)
                    LineTo(hpDC, Lg - 6, yt)
                    ' Labels fall by 10 per HStepS, starting from Ytop - 5*HStartS: Ytop 100 with
                    ' HStartS 2 gives 90, 80 and so on. The x position right-aligns the text at
                    ' about 5 pixels per character.
                    sText = Str(Ytop - 10 * (i + 0.5 * HStartS))
                    TextOut(hpDC, Lg - 6 - 5 * Len(sText), yt - 6, sText, Len(sText))
                Next
            Else
                hFont = CreateFont(-9, 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
                hFontSymb = CreateFont(-10, 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Symbol")
                hFontPeq = CreateFont(-8, 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
                hFontOld = SelectObject(hpDC, hFont)
            End If
            If Sc4 Then
                'Right scale: Absorbance
                For i = 0 To 10
                    ' Absorbance ticks use the same mapping as HVGrid. Once one falls below the
                    ' graph, the GoTo jumps to the labelled ticks.
                    yt = Tg + (10 - 1 / 10 ^ (i * 0.05 - 1)) * HStepS - HStepW * (100 - Ytop) / 5
                    If yt > Tg + Hg Then GoTo 10
                    If yt < Tg Then
                        'N/A
                    Else
                        MoveToEx(hpDC, Lg + Wg, yt, 0)
                        LineTo(hpDC, Lg + Wg + 4, yt)
                    End If
                Next
                For i = 12 To 30 Step 2
                    yt = Tg + (10 - 1 / 10 ^ (i * 0.05 - 1)) * HStepS - HStepW * (100 - Ytop) / 5
                    If yt > Tg + Hg Then GoTo 10
                    If yt < Tg Then
                        'N/A
                    Else
                        MoveToEx(hpDC, Lg + Wg, yt, 0)
                        LineTo(hpDC, Lg + Wg + 5, yt)
                    End If
                Next
                ' When the range reaches 0 %T, this adds labelled ticks for A 1.5 and 2, and a
                ' tick with a Symbol-font mark at the 0 %T limit.
                If Ybott <= 0 Then
                    i = 30
                    yt = Tg + (10 - 1 / 10 ^ (i * 0.05 - 1)) * HStepS - HStepW * (100 - Ytop) / 5
                    MoveToEx(hpDC, Lg + Wg, yt, 0)
                    LineTo(hpDC, Lg + Wg + 12, yt)
                    sText = "1.5"
                    TextOut(hpDC, Lg + Wg + 12 + 3, yt - 5, sText, Len(sText))
                    i = 40
                    yt = Tg + (10 - 1 / 10 ^ (i * 0.05 - 1)) * HStepS - HStepW * (100 - Ytop) / 5
                    MoveToEx(hpDC, Lg + Wg, yt, 0)
                    LineTo(hpDC, Lg + Wg + 5, yt)
                    sText = "2"
                    TextOut(hpDC, Lg + Wg + 5 + 3, yt - 7, sText, 1)
                    SelectObject(hpDC, hFontSymb)
                    yt = Tg + 10 * HStepS - HStepW * (100 - Ytop) / 5
                    MoveToEx(hpDC, Lg + Wg, yt, 0)
                    LineTo(hpDC, Lg + Wg + 12, yt)
                    sText = "¥"
                    TextOut(hpDC, Lg + Wg + 12 + 3, yt - 7, sText, Len(sText))
                    SelectObject(hpDC, hFont)
                End If
10:
                ' Labelled ticks for A 0 to 1 in steps of 0.1; the label is i*0.05.
                For i = 0 To 20 Step 2
                    yt = Tg + (10 - 1 / 10 ^ (i * 0.05 - 1)) * HStepS - HStepW * (100 - Ytop) / 5
                    If yt > Tg + Hg Then Exit For
                    If yt < Tg Then
                        'N/A
                    Else
                        MoveToEx(hpDC, Lg + Wg, yt, 0)
                        LineTo(hpDC, Lg + Wg + 5, yt)
                        sText = CStr(i * 0.05)
                        TextOut(hpDC, Lg + Wg + 5 + 3, yt - 5, sText, Len(sText))
                    End If
                Next
            End If
            If NonBasic Then Lg = Lg + 2
            If XScale = 1 Then
                If Sc3 Then
                    'Top scale: Wavelength
                    For i = 0 To 10000
                        ' Finer ticks every StepSE to the left of StartE and every StepSC to its
                        ' right.
                        xt = StartE + Lg - i * StepSE
                        If xt < Lg Then Exit For
                        MoveToEx(hpDC, xt, Tg, 0)
                        LineTo(hpDC, xt, Tg - 4)
                    Next
                    For i = 0 To 10000
                        xt = StartE + Lg + i * StepSC
                        If xt > Lg + StartD Then Exit For
                        MoveToEx(hpDC, xt, Tg, 0)
                        LineTo(hpDC, xt, Tg - 4)
                    Next
                    ' Numbered ticks every StepNE finer steps, labelled MuStart minus whole units
                    ' going left. The text is centred at about 4.5 pixels per character.
                    For i = 0 To 10000 Step StepNE
                        xt = StartE + Lg - i * StepSE
                        If xt < Lg Then Exit For
                        MoveToEx(hpDC, xt, Tg, 0)
                        LineTo(hpDC, xt, Tg - 6)
                        sText = Str(MuStart - i / StepNE)
                        TextOut(hpDC, xt - 1 - Int(2.25 * Len(sText)), Tg - 6 - 10, sText, Len(sText))
                    Next
                    For i = 0 To 10000 Step StepNC
                        xt = StartE + Lg + i * StepSC
                        If xt > Lg + StartD Then Exit For
                        MoveToEx(hpDC, xt, Tg, 0)
                        LineTo(hpDC, xt, Tg - 6)
                        sText = Str(MuStart + i / StepNE)
                        TextOut(hpDC, xt - 1 - Int(2.25 * Len(sText)), Tg - 6 - 10, sText, Len(sText))
                    Next
                End If
                If Sc1 Then
                    'Bottom scale: Wavenumbers
                    SelectObject(hpDC, hFontPeq)
                    ' Wavenumber ticks every 100 cm⁻¹, placed with the XScale 1 formula of
                    ' PosHpix, where 10000/i is the wavelength. A rising i means a falling
                    ' wavelength, so values past FinHmu are skipped and the first below InicHmu
                    ' ends the loop.
                    For i = 100 To 5000 Step 100
                        If 10000 / i > FinHmu Then
                            'N/A
                        Else
                            If 10000 / i < InicHmu Then Exit For
                            If Expand = 0 And i > 3000 Then Exit For
                            xt = Lg + StartE + (10000 / i - MuStart) * (StepSE * StepNE)
                            MoveToEx(hpDC, xt, Tg + Hg, 0)
                            LineTo(hpDC, xt, Tg + Hg + 4)
                            xtAnt = xt
                            ' Only 600 to 900 get small labels here; 500 and 1000 get large ones
                            ' in the next loop.
                            If i > 500 And i < 1000 Then
                                sText = CStr(i)
                                TextOut(hpDC, xt - 2.0 * Len(sText), Tg + Hg + 4, sText, Len(sText))
                            End If
                        End If
                    Next
                    SelectObject(hpDC, hFont)
                    For i = 500 To 5000 Step 500
                        If 10000 / i > FinHmu Then
                            'N/A
                        Else
                            If 10000 / i < InicHmu Then Exit For
                            xt = Lg + StartE + (10000 / i - MuStart) * (StepSE * StepNE)
                            MoveToEx(hpDC, xt, Tg + Hg, 0)
                            LineTo(hpDC, xt, Tg + Hg + 6)
                            ' On a wavelength axis, neighbouring 500 cm⁻¹ marks crowd together at
                            ' high wavenumbers: 4000 and 4500 are about 0.28 µm apart, while 1000
                            ' and 1500 are about 3.33 µm apart. So 3500 and 4500 keep a tick but
                            ' get no label.
                            If i = 3500 Or i = 4500 Then Continue For
                            sText = CStr(i)
                            TextOut(hpDC, xt - 1 - Int(2.25 * Len(sText)), Tg + Hg + 6, sText, Len(sText))
                        End If
                    Next
                End If
            End If
            If XScale = 0 Then
                If Sc1 Then
                    'Bottom scale: Wavenumbers
                    For i = 0 To 10000
                        ' Bottom scale on the three-piece axis: finer ticks every StepSE to the
                        ' left of StartE and every StepSC to its right.
                        xt = StartE + Lg - i * StepSE
                        If xt < Lg Then Exit For
                        MoveToEx(hpDC, xt, Tg + Hg, 0)
                        LineTo(hpDC, xt, Tg + Hg + 4)
                    Next
                    For i = 0 To 10000
                        xt = StartE + Lg + i * StepSC
                        If xt > Lg + StartD Then Exit For
                        MoveToEx(hpDC, xt, Tg + Hg, 0)
                        LineTo(hpDC, xt, Tg + Hg + 4)
                    Next
                    SelectObject(hpDC, hFontPeq)
                    ' Past StartD, ticks step by StepSD, 100 cm⁻¹ each by the labels. With
                    ' HScaleMode 2 they get small labels, except at i 0 and 5, which the labelled
                    ' loop below marks as 1000 and 500.
                    For i = 0 To 10000
                        xt = StartD + Lg + i * StepSD
                        If xt > Lg + Wg Then Exit For
                        MoveToEx(hpDC, xt, Tg + Hg, 0)
                        LineTo(hpDC, xt, Tg + Hg + 4)
                        If i > 0 And Not (i = 5) And HScaleMode = 2 Then
                            sText = CStr(1000 - i * 100)
                            TextOut(hpDC, xt - 2.0 * Len(sText), Tg + Hg + 4, sText, Len(sText))
                        End If
                    Next
                    SelectObject(hpDC, hFont)
                    ' Numbered ticks every 5 steps: 2000, 2500 and so on going left; 2000, 1500
                    ' and so on up to StartD; and 1000, 500 and so on beyond it.
                    For i = 0 To 10000 Step 5
                        xt = StartE + Lg - i * StepSE
                        If xt < Lg Then Exit For
                        MoveToEx(hpDC, xt, Tg + Hg, 0)
                        LineTo(hpDC, xt, Tg + Hg + 6)
                        sText = CStr(2000 + i * 100)
                        TextOut(hpDC, xt - 1 - Int(2.25 * Len(sText)), Tg + Hg + 6, sText, Len(sText))
                    Next
                    For i = 0 To 10000 Step 5
                        xt = StartE + Lg + i * StepSC
                        If xt > Lg + StartD Then Exit For
                        MoveToEx(hpDC, xt, Tg + Hg, 0)
                        LineTo(hpDC, xt, Tg + Hg + 6)
                        sText = CStr(2000 - i * 100)
                        TextOut(hpDC, xt - 1 - Int(2.25 * Len(sText)), Tg + Hg + 6, sText, Len(sText))
                    Next
                    For i = 0 To 10000 Step 5
                        xt = Lg + StartD + i * StepSD
                        If xt > Lg + Wg Then Exit For
                        MoveToEx(hpDC, xt, Tg + Hg, 0)
                        LineTo(hpDC, xt, Tg + Hg + 6)
                        sText = CStr(1000 - i * 100)
                        TextOut(hpDC, xt - 1 - Int(2.25 * Len(sText)), Tg + Hg + 6, sText, Len(sText))
                    Next
                End If
                If Sc3 Then
                    'Top scale: Wavelength
                    For i = 1 To 80
                        xt = Lg + PosHpix(10000 / (i / 2))
                        If xt > Lg + Wg Then Exit For
                        If xt < Lg Then
                            'N/A
                        Else
                            MoveToEx(hpDC, xt, Tg, 0)
                            LineTo(hpDC, xt, Tg - 3)
                        End If
                    Next
                    ' xtAnt starts far left so the first whole-µm tick is always labelled. Later
                    ' labels need more than 10 pixels of space from the last one.
                    xtAnt = -100
                    For i = 1 To 40
                        xt = Lg + PosHpix(10000 / i)
                        If xt > Lg + Wg Then Exit For
                        If xt < Lg Then
                            'N/A
                        Else
                            MoveToEx(hpDC, xt, Tg, 0)
                            LineTo(hpDC, xt, Tg - 6)
                            If xt - xtAnt > 10 Then
                                sText = CStr(i)
                                TextOut(hpDC, xt - Int(2.25 * Len(sText)), Tg - 6 - 10, sText, Len(sText))
                                xtAnt = xt
                            End If
                        End If
                    Next
                End If
            End If
            'Axis titles
            SelectObject(hpDC, hFontOld)
            ' Titles use an 11-pixel Arial font, and the scale font is deleted only after hFontOld
            ' is back in the DC.
            DeleteObject(hFont)
            hFont = CreateFont(-11, 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
            SelectObject(hpDC, hFont)
            If WVU = 1 Or WVU = 3 Then
                sText = "Wavelength, "
                OffWL = 40
                TextOut(hpDC, Lg + Wg / 2 - OffWL, Tg - 30, sText, Len(sText))
                ' In the Symbol font the letter m shows as the Greek mu, so the title reads µm.
                SelectObject(hpDC, hFontSymb)
                sText = "m"
                TextOut(hpDC, Lg + Wg / 2 + OffWL - 16, Tg - 29, sText, 1)
                SelectObject(hpDC, hFont)
                sText = "m"
                TextOut(hpDC, Lg + Wg / 2 + OffWL - 8, Tg - 30, sText, Len(sText))
            End If
            If WVU = 2 Or WVU = 3 Then
                ' The superscript -1 is built from a raised dash and a small 1 placed beside cm.
                sText = "Wavenumbers, cm"
                OffWN = 46.2
                TextOut(hpDC, Lg + Wg / 2 - OffWN, Tg + Hg + 16, sText, Len(sText))
                sText = "-"
                TextOut(hpDC, Lg + Wg / 2 + OffWN, Tg + Hg + 12, sText, 1)
                SelectObject(hpDC, hFontPeq)
                sText = "1"
                TextOut(hpDC, Lg + Wg / 2 + OffWN + 5, Tg + Hg + 15, sText, Len(sText))
            End If
            If Sc2 Then
                SelectObject(hpDC, hFont)
                sText = "%T"
                TextOut(hpDC, Lg - 22, Tg - 20, sText, Len(sText))
                SelectObject(hpDC, hFontOld)
                DeleteObject(hFont)
                ' Escapement 900 is 90 degrees in tenths, so the title runs upward. Starting 2
                ' pixels per character below the middle roughly centres it vertically.
                hFont = CreateFont(-10, 4, 900, 900, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
                SelectObject(hpDC, hFont)
                sText = "%  T  r  a  n  s  m  i  t  t  a  n  c  e"
                TextOut(hpDC, Lg - 40, Tg + Hg / 2 + 2 * Len(sText), sText, Len(sText))
            End If
            If Sc4 Then
                SelectObject(hpDC, hFontSymb)
                sText = "A¯"
                TextOut(hpDC, Lg + Wg + 7 + 3, Tg - 20, sText, Len(sText))
                DeleteObject(hFont)
                ' An escapement of 2700 makes the text run downward, so it starts above the middle
                ' by the same amount.
                hFont = CreateFont(-10, 4, 2700, 2700, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
                SelectObject(hpDC, hFont)
                sText = "A  b  s  o  r  b  a  n  c  e"
                TextOut(hpDC, Lg + Wg + 40, Tg + Hg / 2 - 2 * Len(sText), sText, Len(sText))
            End If
            ' hFontOld goes back into the DC before the remaining fonts are deleted.
            SelectObject(hpDC, hFontOld)
            DeleteObject(hFont)
            DeleteObject(hFontPeq)
            DeleteObject(hFontSymb)
        End If
    End Sub
    ''' <summary>
    ''' Draws each collected peak's value as vertical text inside its rectangle R(n, HScaleMode,
    ''' XScale), which is stored relative to the graph origin. A leader line runs from just below
    ''' the peak to the label. The colour is Label18's back colour, or black with BW.
    ''' </summary>
    Public Sub PeakLabel(ByVal hpDC As Integer, ByVal Lg As Integer, ByVal Tg As Integer)
        'Draw the labels of the preferred peaks and the lines joining them to the peaks
        Dim OldTxtCol, LblCol, hFontV, hFontPrev, hPenL, hPenPrev As Integer
        Dim rLbl As RECT
        Dim n As Short
        Dim PkText As String
        Dim xPk, xLb, yPk, yLb As Integer
        If Not BW Then
            LblCol = ColorTranslator.ToOle(Form5.Label18.BackColor)
        Else
            LblCol = ColorTranslator.ToOle(Color.Black)
        End If
        hPenL = CreatePen(PS_SOLID, 1, LblCol)
        hPenPrev = SelectObject(hpDC, hPenL)
        hFontV = CreateFont(12, 5, 2700, 2700, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
        hFontPrev = SelectObject(hpDC, hFontV)
        OldTxtCol = SetTextColor(hpDC, LblCol)
        For n = 1 To NNPCollec
            xPk = Lg + PosHpix(Xir(NPCollec(n)))
            xLb = Lg + R(n, HScaleMode, XScale).Left_Renamed + 4
            ' The peak's y uses the picture box client height as the graph height, as PLRSetFirst
            ' does, so both agree on where the peak sits.
            yPk = Tg + Form5.PictureBox1.ClientRectangle.Height / (Ytop - Ybott) * (Ytop - Yir(NPCollec(n)) / DivT)
            yLb = Tg + R(n, HScaleMode, XScale).Top
            MoveToEx(hpDC, xPk, yPk + 5, 0)
            LineTo(hpDC, xPk, yPk + 10)
            ' If the label's top is no more than 20 pixels above the peak, the leader goes to 5
            ' pixels above the top and then down into it. Otherwise the label sits higher, and the
            ' leader meets its bottom from 5 pixels below.
            If R(n, HScaleMode, XScale).Top >= yPk - Tg - 20 Then
                LineTo(hpDC, xLb, yLb - 5)
                LineTo(hpDC, xLb, yLb)
            Else
                LineTo(hpDC, xLb, Tg + R(n, HScaleMode, XScale).Bottom + 5)
                LineTo(hpDC, xLb, Tg + R(n, HScaleMode, XScale).Bottom)
            End If
            ' XScale 0 shows the wavenumber rounded to whole units. Otherwise 10000/X gives the
            ' wavelength in µm to 2 places, so 1600 cm⁻¹ shows as 6.25.
            If XScale = 0 Then
                PkText = CStr(Math.Round(Xir(NPCollec(n)), 0))
            Else
                PkText = CStr(Math.Round(10000 / Xir(NPCollec(n)), 2))
            End If
            ' When RectLabel is set, rLbl receives the label rectangle in DC coordinates.
            If RectLabel Then
                rLbl.Top = Tg + R(n, HScaleMode, XScale).Top
                rLbl.Left_Renamed = Lg + R(n, HScaleMode, XScale).Left_Renamed
                rLbl.Bottom = Tg + R(n, HScaleMode, XScale).Bottom
                rLbl.Right_Renamed = Lg + R(n, HScaleMode, XScale).Right_Renamed
            End If
            TextOut(hpDC, xLb + 7, yLb + 1, PkText, Len(PkText))
        Next
        SelectObject(hpDC, hPenPrev)
        DeleteObject(hPenL)
        SelectObject(hpDC, hFontPrev)
        DeleteObject(hFontV)
        SetTextColor(hpDC, OldTxtCol)
    End Sub
    ''' <summary>
    ''' Gives each collected peak a default rectangle 22 pixels below its point, running from 4
    ''' pixels left to 6 pixels right of it, and 6 pixels tall per character plus 1: the text 1600
    ''' gives Bottom = Top + 25. Coordinates are relative to the graph origin and are saved only for
    ''' the current HScaleMode and XScale.
    ''' </summary>
    Public Sub PLRSetFirst()
        'Set the first position of the label rectangles of the preferred peaks
        Dim n As Short
        Dim PkText As String
        Dim xPk, yPk As Integer
        For n = 1 To NNPCollec
            xPk = PosHpix(Xir(NPCollec(n)))
            yPk = Form5.PictureBox1.ClientRectangle.Height / (Ytop - Ybott) * (Ytop - Yir(NPCollec(n)) / DivT)
            If XScale = 0 Then
                PkText = CStr(Math.Round(Xir(NPCollec(n)), 0))
            Else
                PkText = CStr(Math.Round(10000 / Xir(NPCollec(n)), 2))
            End If
            R(n, HScaleMode, XScale).Top = yPk + 22
            R(n, HScaleMode, XScale).Right_Renamed = xPk + 6
            R(n, HScaleMode, XScale).Left_Renamed = xPk - 4
            R(n, HScaleMode, XScale).Bottom = yPk + 22 + 6 * Len(PkText) + 1
            ' A peak within about 53 pixels of the picture bottom gets its label pinned 48 pixels
            ' above the bottom and moved 20 pixels left.
            If yPk + 5 > Form5.PictureBox1.Height - 48 Then
                R(n, HScaleMode, XScale).Top = Form5.PictureBox1.Height - 48
                R(n, HScaleMode, XScale).Right_Renamed = xPk + 6 - 20
                R(n, HScaleMode, XScale).Left_Renamed = xPk - 4 - 20
                R(n, HScaleMode, XScale).Bottom = Form5.PictureBox1.Height - 48 + 6 * Len(PkText) + 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes a fixed credit line in blue, or black with BW, 220 pixels left of the graph's right
    ''' edge and 22 pixels below its bottom, then restores the font and text colour.
    ''' </summary>
    Public Sub LabelMinha(ByVal hpDC As Integer, ByVal Lg As Integer, ByVal Wg As Integer, ByVal Tg As Integer, ByVal Hg As Integer)
        'Write the credit line below the graph
        Dim OldTxtCol As Integer
        Dim TxtCol As Integer = ColorTranslator.ToWin32(Color.Blue)
        If BW Then TxtCol = RGB(0, 0, 0)
        Dim hFontM, hFontPrev As Integer
        Dim Credit As String
        Dim xC, yC As Integer
        hFontM = CreateFont(-10, 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
        hFontPrev = SelectObject(hpDC, hFontM)
        SetBkMode(hpDC, TRANSPARENT)
        OldTxtCol = SetTextColor(hpDC, TxtCol)
        Credit = "ReadIR3Mod2014 - Example Lab - A. N. Author"
        xC = Lg + Wg - 220
        yC = Tg + Hg + 22
        TextOut(hpDC, xC, yC, Credit, Len(Credit))
        SelectObject(hpDC, hFontPrev)
        DeleteObject(hFontM)
        SetTextColor(hpDC, OldTxtCol)
    End Sub
    ''' <summary>
    ''' Copies the captions of Label14A(1) to Label14A(6) onto the DC at the controls' positions
    ''' scaled by HScFac and VScFac, skipping hidden ones. Label14A(0) is then drawn in bold whether
    ''' it is visible or not.
    ''' </summary>
    Public Sub LabelsMF(ByVal hDC As Integer)
        'Write the captions of the graph on DC
        Dim OldTxtCol, hFontN, hFontB, hFontPrev As Integer
        Dim n As Short
        Dim LblText As String
        Dim xL, yL As Integer
        hFontN = CreateFont(-11, 0, 0, 0, 400, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
        hFontPrev = SelectObject(hDC, hFontN)
        OldTxtCol = SetTextColor(hDC, ColorTranslator.ToOle(Color.Black))
        For n = 1 To 6
            If Not Form5.Label14A(n).Visible Then
                'N/A
            Else
                LblText = Form5.Label14A(n).Text
                ' The offsets 22 and 7 are added before scaling, so they scale with the picture.
                xL = HScFac * (Form5.Label14A(n).Left + 22)
                yL = VScFac * (Form5.Label14A(n).Top + 7)
                TextOut(hDC, xL, yL, LblText, Len(LblText))
            End If
        Next
        hFontB = CreateFont(-12, 0, 0, 0, 700, 0, 0, 0, 0, 0, 0, 0, 0, "Arial")
        SelectObject(hDC, hFontB)
        LblText = Form5.Label14A(0).Text
        xL = HScFac * (Form5.Label14A(0).Left + 22)
        yL = VScFac * (Form5.Label14A(0).Top + 7)
        TextOut(hDC, xL, yL, LblText, Len(LblText))
        SelectObject(hDC, hFontPrev)
        DeleteObject(hFontN)
        DeleteObject(hFontB)
    End Sub
    ''' <summary>
    ''' With DoFrame set, draws a one-pixel frame around the whole Wf by Hf picture plus a second
    ''' line along its right and bottom sides, giving those sides double thickness. The graph box is
    ''' always outlined in black.
    ''' </summary>
    Public Sub FramesAPI(ByVal hDC As Integer, ByVal Wf As Integer, ByVal Hf As Integer, ByVal Lg As Integer, ByVal Tg As Integer, ByVal Hg As Integer, ByVal Wg As Integer)
        'Draw the outer frame of the picture and the box around the graph
        Dim hPenF As Integer = CreatePen(PS_SOLID, 1, ColFrame)
        Dim hPenPrev As Integer = SelectObject(hDC, hPenF)
        If DoFrame Then
            MoveToEx(hDC, 0, 0, 0)
            LineTo(hDC, Wf - 2, 0)
            LineTo(hDC, Wf - 2, Hf - 2)
            LineTo(hDC, 0, Hf - 2)
            LineTo(hDC, 0, 0)
            MoveToEx(hDC, Wf - 1, 1, 0)
            LineTo(hDC, Wf - 1, Hf - 1)
            LineTo(hDC, 1, Hf - 1)
        End If
        ' The black pen is selected before the frame pen is deleted, so a pen is never deleted
        ' while in the DC.
        Dim hPenFrame As Integer = hPenF
        hPenF = CreatePen(PS_SOLID, 1, ColorTranslator.ToOle(Color.Black))
        SelectObject(hDC, hPenF)
        DeleteObject(hPenFrame)
        MoveToEx(hDC, Lg, Tg, 0)
        LineTo(hDC, Lg + Wg, Tg)
        LineTo(hDC, Lg + Wg, Tg + Hg)
        LineTo(hDC, Lg, Tg + Hg)
        LineTo(hDC, Lg, Tg)
        SelectObject(hDC, hPenPrev)
        DeleteObject(hPenF)
    End Sub
    Public hbrBack As Integer 'rectangle info
    Public RectLabel As Boolean
    Private xtAnt As Integer
    ''' <summary>
    ''' Point stride used by Graf; 0 is treated as 1.
    ''' </summary>
    Public StepPt As Short
    Dim sText As String
    ''' <summary>
    ''' Pen colour for the outer frame drawn by FramesAPI.
    ''' </summary>
    Public ColFrame As Integer
    ''' <summary>
    ''' Font handles shared by the sections of HVScale; they are created and deleted within each
    ''' call.
    ''' </summary>
    Private hFont, hFontOld, hFontPeq, hFontSymb As Integer
    Public DoFrame As Boolean
End Module
