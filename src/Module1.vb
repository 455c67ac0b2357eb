Module Module1
    Public Const PS_SOLID As Short = 0
    Public Const PS_INSIDEFRAME As Short = 6
    Public Const MultT As Double = 0.0000238418579101563 'valor obtido no TTAG.ASM
    Public Const HORZRES As Short = 8
    Public Const VERTRES As Short = 10
    Public Const BLACK_BRUSH As Short = 4
    Public Const TRANSPARENT As Integer = 1
    Public DivT As Double
    Public Ytop As Single
    Public Ytop0 As Single
    Public Ybott As Single
    Public Ybott0 As Single
    Public Start05 As Boolean
    Public End05 As Boolean
    Public Yirmax As Integer
    Public Yirmin As Integer
    Public LendadIr As Integer
    Public Ampl As Short
    Public Yir() As Integer
    Public Xir() As Single
    Public YirRev() As Double
    Public XirRev() As Double
    Public NSpacesH As Short
    Public NSpacesHO As Short
    Public StepH As Double
    Public StepHO As Double
    Public InicHcm As Double
    Public InicN As Short
    Public FinHcm As Double
    Public FinN As Short
    Public InicHmu As Double
    Public FinHmu As Double
    Public InicHcmOrig As Double
    Public FinHcmOrig As Double
    Public InicHmuOrig As Double
    Public FinHmuOrig As Double
    Public AbsData As Boolean
    Public MultGlobal As Double
    Public Menor As Boolean
    Public NPeakTop() As Short
    Public NNPeakTops As Short
    Public JaLido As Boolean
    Public LblMov As Boolean
    Public NX2000 As Short
    Public ExAddr As String
    Public VScaleMode As Short
    Public HScaleMode As Short
    Public FileBoundScales As Short
    Public YGridLines As Short
    Public XScale As Short
    Public DoGridOp As Boolean
    Public DoFrameOp As Boolean
    Public DoScaleOp As Boolean
    Public DoGraphOp As Boolean
    Public DoPeakLabelOp As Boolean
    Public DoLabelOp As Boolean
    Public BWOp As Boolean
    Public PaperA4 As Boolean
    Public PaperLetter As Boolean
    Public CancelPrinting As Boolean
    Public CopyMenor As Boolean

    Public HScFac As Double
    Public VScFac As Double
    Public HScFacMold As Double 'as of correction in MakePicBasic as of 09/15/03 needed for correct zooming display
    Public VScFacMold As Double
    Public OldPicBoxHeight As Integer 'as of correction in MakePicBasic as of 09/15/03 needed for correct zooming display  
    Public CurFileOpen As String 'Stores pathname of original input file
    Public CurFileOpenSafe As String 'Stores Backup pathname of original input file without file extension

    'Variables for Curve Display in Form 2.  v07j.
    Public DCPicture As IntPtr  'Provides device context to Form2

    Const qw As Short = 0

    'The following stuff is for copying and pasting into Microsoft Word and AutoCad.
    'v07j changes variable names and uses .NET properties to reduce code length.
    Declare Function MoveToEx Lib "gdi32" (ByVal hDC As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByRef Null As Integer) As Integer
    Declare Function LineTo Lib "gdi32" (ByVal hDC As IntPtr, ByVal X As Integer, ByVal Y As Integer) As Integer
    Declare Function CreatePen Lib "gdi32" (ByVal nPenStyle As Integer, ByVal nWidth As Integer, ByVal crColor As Integer) As Integer
    Declare Function SelectObject Lib "gdi32" (ByVal hDC As IntPtr, ByVal hObject As Integer) As Integer
    Declare Function DeleteObject Lib "gdi32" (ByVal hObject As Integer) As Integer
    Declare Function CreateFont Lib "gdi32" Alias "CreateFontA" (ByVal H As Integer, ByVal W As Integer, ByVal E As Integer, ByVal O As Integer, ByVal p4 As Integer, ByVal I As Integer, ByVal u As Integer, ByVal S As Integer, ByVal C As Integer, ByVal OP As Integer, ByVal CP As Integer, ByVal Q As Integer, ByVal PAF As Integer, ByVal F As String) As Integer
    Declare Function SetTextColor Lib "gdi32" (ByVal hDC As IntPtr, ByVal crColor As Integer) As Integer
    ' The text goes in only (LPStr): Mono cannot copy the Symbol font's characters back out.
    Declare Function TextOut Lib "gdi32" Alias "TextOutA" (ByVal hDC As IntPtr, ByVal X As Integer, ByVal Y As Integer, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpString As String, ByVal nCount As Integer) As Integer
    Declare Function SetPixel Lib "gdi32" (ByVal hDC As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal crColor As Integer) As Integer
    Declare Function GetDeviceCaps Lib "gdi32" (ByVal hDC As IntPtr, ByVal nIndex As Integer) As Integer
    Declare Function SetTextAlign Lib "gdi32" (ByVal hDC As IntPtr, ByVal wFlags As Integer) As Integer
    'Memory Status variables
    Declare Sub GlobalMemoryStatus Lib "kernel32" (ByRef lpBuffer As MEMORYSTATUS) 'Computes global memory status
    Declare Function FrameRect Lib "user32" (ByVal hDC As IntPtr, ByRef lpRect As RECT, ByVal hBrush As Integer) As Integer
    Declare Function CreateSolidBrush Lib "gdi32" (ByVal crColor As Integer) As Integer
    Declare Function FillRect Lib "user32" (ByVal hDC As IntPtr, ByRef lpRect As RECT, ByVal hBrush As Integer) As Integer
    Declare Function GetStockObject Lib "gdi32" (ByVal nIndex As Integer) As Integer
    Declare Function GetPixel Lib "gdi32" (ByVal hDC As IntPtr, ByVal X As Integer, ByVal Y As Integer) As Integer
    Declare Function SetBkColor Lib "gdi32" (ByVal hdc As Integer, ByVal crColor As Integer) As Integer
    Declare Function SetBkMode Lib "gdi32" (ByVal hdc As Integer, ByVal nBkMode As Integer) As Integer
    'These pass the curve to Word
    Public Const TA_NOUPDATECP As Short = 0
    Public Const TA_UPDATECP As Short = 1
    Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As Point) As Integer 'Enables xy coordinates of cursor.
    Declare Function OpenClipboard Lib "user32" (ByVal hwnd As IntPtr) As Integer
    Declare Function CloseClipboard Lib "user32" () As Integer
    Declare Function SetClipboardData Lib "user32" (ByVal wFormat As Integer, ByVal hMem As IntPtr) As IntPtr
    Declare Function EmptyClipboard Lib "user32" () As Integer
    Public Const CF_ENHMETAFILE As Short = 14    'Metafile Enhanced Clipboard constant needed to copy picture into clipboard
    Declare Function GetEnhMetaFile Lib "gdi32" Alias "GetEnhMetaFileA" (ByVal lpszMetaFile As String) As Integer
    Declare Function GetDC Lib "user32" (ByVal hwnd As IntPtr) As IntPtr
    Declare Function ReleaseDC Lib "user32" (ByVal hwnd As IntPtr, ByVal hDC As IntPtr) As Integer
    Declare Function SetMapMode Lib "gdi32" (ByVal hDC As IntPtr, ByVal nMapMode As Integer) As Integer
    Declare Function SetWindowExtEx Lib "gdi32" (ByVal hDC As IntPtr, ByVal nX As Integer, ByVal nY As Integer, ByVal Null As Integer) As Integer
    Declare Function SetViewportExtEx Lib "gdi32" (ByVal hDC As IntPtr, ByVal nX As Integer, ByVal nY As Integer, ByVal Null As Integer) As Integer
    Declare Function CloseEnhMetaFile Lib "gdi32" (ByVal hDC As IntPtr) As Integer
    Declare Function CreateEnhMetaFile Lib "gdi32" Alias "CreateEnhMetaFileA" (ByVal hdcRef As IntPtr, ByVal lpFileName As String, ByRef lpRect As RECT, ByVal lpDescription As String) As Integer
    Declare Function DeleteEnhMetaFile Lib "gdi32" (ByVal hemf As IntPtr) As Integer
    ''' <summary>
    ''' Fixed file name beside the executable, so every copy writes to the same file.
    ''' </summary>
    Public CurPicAddr As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "CurPic.emf")
    Declare Function SetRect Lib "user32" (ByRef lpRect As RECT, ByVal X1 As Integer, ByVal Y1 As Integer,
                                           ByVal X2 As Integer, ByVal Y2 As Integer) As Integer

    'Types for MetaFile
    Structure RectMove
        Dim LR As Short
        Dim TB As Short
    End Structure

    ''' <summary>
    ''' Field order and 32-bit width match the Win32 RECT, which user32 and gdi32 fill ByRef.
    ''' </summary>
    Structure RECT
        Dim Left_Renamed As Integer
        Dim Top As Integer
        Dim Right_Renamed As Integer
        Dim Bottom As Integer
    End Structure
    'This structure is for memory status.
    Structure MEMORYSTATUS
        ''' <summary>
        ''' dwLength must hold the structure size (32 bytes) before GlobalMemoryStatus is called.
        ''' </summary>
        Dim dwLength As Integer
        Dim dwMemoryLoad As Integer
        Dim dwTotalPhys As Integer
        Dim dwAvailPhys As Integer
        Dim dwTotalPageFile As Integer
        Dim dwAvailPageFile As Integer
        Dim dwTotalVirtual As Integer
        Dim dwAvailVirtual As Integer
    End Structure
    Public Structure POINTAPI
        Dim X As Integer
        Dim Y As Integer
    End Structure
    Public Onde As POINTAPI
    Public BitPic, BitScales As Bitmap

    Public Sub ObjectsCreation()
    End Sub 'ObjectsCreation

    Public Sub ObjectsDeletion()
    End Sub 'ObjectsDeletion

    Public Sub HVGridBas(ByVal Lg As Integer, ByVal Wg As Integer, ByVal Tg As Integer, ByVal Hg As Integer)
        ' Any drawing error jumps to L2 and ends the routine without a message, leaving the grid
        ' drawn so far.
        On Error GoTo L2

        '(Lg, Tg) is the top-left window origin in pixels; (Wg, Hg) the window lengths in pixels.
        '(L,T): actual picture coordinates.
        Dim gpBas As System.Drawing.Graphics 'Defines pen for drawing in BasPic
        Dim myPenGray As New System.Drawing.Pen(Form5.Label5.BackColor)
        Dim myPenRed As New Pen(Form5.Label4.BackColor)
        Dim n, L, T As Integer

        gpBas = Graphics.FromImage(BitPic) 'Allocates image we will work on

        'Horizontal grid lines ................................................... Horizontal grid lines
        'Gray Lines Only
        Select Case YGridLines
            Case 0 'Linear Scale in Transmittance
                n = 0
                ' HStepW must be above zero, otherwise n * HStepW never passes Hg and this loop
                ' does not end.
                While n * HStepW <= Hg
                    T = Tg + n * HStepW
                    gpBas.DrawLine(myPenGray, Lg, T, Lg + Wg, T)
                    n = n + 1
                End While
            Case 1
                'Draw lines at visible locations, starting from top at 100%(or 99.995%) T
                For n = 0 To 10
                    ' Logarithmic grid: the offset from the top is (10 - 10^(1 - 0.05n)) * HStepS,
                    ' so n = 0 gives 0, n = 20 gives 9 * HStepS and n = 40 gives 9.9 * HStepS. The
                    ' last term moves the grid up by HStepW for every 5 units that Ytop sits below
                    ' 100.
                    T = Tg + (10 - (1 / (10 ^ ((n * 0.05) - 1)))) * HStepS - (HStepW * (100 - Ytop) / 5) 'n=0 for top block.
                    ' T only grows with n, so the first line below the window ends the loop, while
                    ' lines above it are skipped and later ones may still fall inside.
                    If T > (Tg + Hg) Then Exit For
                    If T < Tg Then
                    Else
                        gpBas.DrawLine(myPenGray, Lg, T, Lg + Wg, T)
                    End If
                Next
        End Select

        'Vertical grid lines ....................................................Vertical Grid Lines
        'Gray Lines Only
        For n = 0 To 10000 'runs leftward from StartE
            ' The vertical grid has three regions, each with its own spacing: left of StartE
            ' (StepWE), StartE to StartD (StepWC), and right of StartD (StepWD). All positions are
            ' offsets from Lg.
            L = StartE + Lg - (n * StepWE)
            If L < Lg Then Exit For
            If L > (Lg + StartD) Then
            Else
                gpBas.DrawLine(myPenGray, L, Tg, L, Tg + Hg)
            End If
        Next 'n
        For n = 0 To 10000 'runs rightward from StartE
            L = StartE + Lg + (n * StepWC)
            If L > (Lg + StartD) Then Exit For
            If L < Lg Then
            Else
                gpBas.DrawLine(myPenGray, L, Tg, L, Tg + Hg)
            End If
        Next 'n
        For n = 0 To 10000 'runs rightward from StartD
            L = StartD + Lg + (n * StepWD)
            If L > (Lg + Wg) Then Exit For
            gpBas.DrawLine(myPenGray, L, Tg, L, Tg + Hg)
        Next 'n

        'Horizontal Grid lines .............................................................Horizontal grid lines
        'Major Lines
        Select Case YGridLines
            Case 0
                n = 0
                While HStartS * HStepW + (n * HStepS) <= Hg
                    T = Tg + (HStartS * HStepW) + (n * HStepS)
                    gpBas.DrawLine(myPenRed, Lg, T, Lg + Wg, T)
                    n = n + 1
                End While
            Case 1
                For n = 12 To 30 Step 2
                    T = Tg + (10 - (1 / (10 ^ ((n * 0.05) - 1)))) * HStepS - (HStepW * (100 - Ytop) / 5) 'n=0 for top block.
                    If T > (Tg + Hg) Then Exit For
                    If T < Tg Then
                    Else
                        gpBas.DrawLine(myPenRed, Lg, T, Lg + Wg, T)
                    End If
                Next 'n
                ' When the bottom is at or below zero transmittance, two lines are added: the 9.9
                ' * HStepS line (n = 40) and the 10 * HStepS line that marks zero transmittance.
                If Ybott <= 0 Then 'Lines for 0 transmittance
                    n = 40
                    T = Tg + (10 - (1 / (10 ^ ((n * 0.05) - 1)))) * HStepS - (HStepW * (100 - Ytop) / 5) 'n=0 for top block.
                    gpBas.DrawLine(myPenRed, Lg, T, Lg + Wg, T)
                    T = Tg + (10 * HStepS) - (HStepW * (100 - Ytop) / 5)
                    gpBas.DrawLine(myPenRed, Lg, T, Lg + Wg, T)
                End If
                'Now draw lines at visible locations starting from n=0, top at 100% or 99.995% T 
                For n = 0 To 20 Step 2
                    T = Tg + (10 - (1 / (10 ^ ((n * 0.05) - 1)))) * HStepS - (HStepW * (100 - Ytop) / 5) 'n=0 for top block.
                    If T > (Tg + Hg) Then Exit For
                    If T < Tg Then
                    Else
                        gpBas.DrawLine(myPenRed, Lg, T, Lg + Wg, T)
                    End If
                Next 'n
        End Select

        'Vertical Grid Lines .................................................................Vertical Grid Lines
        'Major Lines
        For n = 0 To 10000 'runs leftward from StartE forming equally spaced lines with StepSE
            ' Major lines are drawn after the gray minor lines, so they stay on top where both
            ' coincide.
            L = StartE + Lg - (n * StepSE)
            If L < Lg Then Exit For
            gpBas.DrawLine(myPenRed, L, Tg, L, Tg + Hg)
        Next
        For n = 0 To 10000 'runs rightward from StartE
            L = StartE + Lg + (n * StepSC)
            If L > (StartD + Lg) Then Exit For
            gpBas.DrawLine(myPenRed, L, Tg, L, Tg + Hg)
        Next 'n
        For n = 0 To 10000 'runs rightward from StartD
            L = StartD + Lg + (n * StepSD)
            If L > (Lg + Wg) Then Exit For
            gpBas.DrawLine(myPenRed, L, Tg, L, Tg + Hg)
        Next 'n
L2:
        If gpBas IsNot Nothing Then gpBas.Dispose()
        myPenGray.Dispose()
        myPenRed.Dispose()
    End Sub 'HVGridBas


    Public Sub GrafBas(ByVal Lg As Integer, ByVal Wg As Integer, ByVal Tg As Integer, ByVal Hg As Integer)
        'Draws curve on BitPic in (L,T) with actual point coordinates now set for bmp with no offset.
        'Thick solid line with Small Points option removed Nov06.

        Dim Leftold, Topold As Integer
        Dim i As Short, L, T As Integer
        Dim DrawLine As Boolean = True
        Dim gpGraf As System.Drawing.Graphics 'Defines pen for drawing in gpBit after this line of code
        Dim myPen As System.Drawing.Pen      'Defines pen for drawing in grpgrp after this line of code
        'This is a likely kluge.
        On Error GoTo L0

        gpGraf = Graphics.FromImage(BitPic)
        myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromWin32(RGB(192, 0, 0)))

        'Calculate First pt, if there is a line join it to pt specified by InicN  ..............................First Pt
        T = Tg + (Hg / (Ytop - Ybott)) * (Ytop - (Yir(InicN) / DivT))
        If DrawLine Then  'No end point for line begins
            ' The curve starts at the left edge Lg, not at the pixel position of Xir(InicN).
            Leftold = Lg
            Topold = T
        Else
            gpGraf.DrawRectangle(myPen, Lg, T, 1, 1)   '((orig. SetPixelV Lg, Tg, RGB(RRed1, VVerde1, AAzul1)))
        End If

        'Connects all data points  ........................Graph
        If StepPt = 0 Then StepPt = 1
        ' StepPt is forced to at least 1 just before, since a Step of zero would never advance i.
        ' i is a Short, so FinN cannot exceed 32767.
        For i = InicN + 1 To FinN Step StepPt
            L = Lg + PosHpix(Xir(i))
            T = Tg + (Hg / (Ytop - Ybott)) * (Ytop - (Yir(i) / DivT))
            If DrawLine Then
                gpGraf.DrawLine(myPen, Leftold, Topold, L, T)   '< Note that Topold etc changes value below.
                Leftold = L
                Topold = T
            Else
                gpGraf.DrawRectangle(myPen, L, T, 1, 1)   '((orig. SetPixelV L, T, RGB(RRed1, VVerde1, AAzul1)))
            End If
        Next

        'Draws black frame around the SPWindows and covers loose ends. 
        gpGraf.DrawLine(System.Drawing.Pens.Black, 0, 0, Wg - 1, 0)
        ' The frame uses bitmap coordinates from 0 to Wg - 1 and Hg - 1, ignoring Lg and Tg. It is
        ' drawn after the curve so it covers line ends that reach the edges.
        gpGraf.DrawLine(System.Drawing.Pens.Black, Wg - 1, 0, Wg - 1, Hg - 1)
        gpGraf.DrawLine(System.Drawing.Pens.Black, Wg - 1, Hg - 1, 0, Hg - 1)
        gpGraf.DrawLine(System.Drawing.Pens.Black, 0, Hg - 1, 0, 0)

L0:
        If gpGraf IsNot Nothing Then gpGraf.Dispose()
        If myPen IsNot Nothing Then myPen.Dispose()
    End Sub 'GrafBas

    Public Sub PLRSetFirstBas()
        'Sets peak label positions for values [1 ... NNPCollec].
        Dim J As Short
        Dim LRSing As Double
        Dim sPkLbl As String
        Dim L, T As Integer

        For J = 1 To NNPCollec
            'Peaklabels blue number positions
            LRSing = Xir(NPCollec(J))     'LRSing = Peak Point NPCollec on Spectrum Line x04
            L = PosHpix(LRSing)       'PosHpix sets L from Xir. x03
            ' T is relative to the picture box top, without any Tg offset.
            T = (Form5.PictureBox1.Height / (Ytop - Ybott)) * (Ytop - (Yir(NPCollec(J)) / DivT))
            If XScale = 0 Then
                sPkLbl = Math.Round(Xir(NPCollec(J)), 0) '   'sPkLbl = Peak Label number in cm**-1.  x07
            Else
                ' Wavenumber to micrometres: 10000 / 1600 cm-1 gives 6.25.
                sPkLbl = Math.Round((10000 / Xir(NPCollec(J))), 2) '   'sPkLbl = Peak Label number in mu.  x07
            End If
            With PkLbl(J, HScaleMode, XScale)
                ' The default spot is 22 pixels below the peak and 4 pixels left of it.
                .Top = T + 22
                .Left = L - 4
                ' Near the bottom edge, the label is pinned 48 pixels above it and moved 20 more
                ' pixels left.
                If T + 5 > Form5.PictureBox1.Height - 48 Then
                    .Top = Form5.PictureBox1.Height - 48
                    .Left = L - 4 - 20
                End If
                ' Converts from picture box coordinates to form coordinates, which the label
                ' controls use.
                .Left = (.Left + Form5.PictureBox1.Left - 2)
                .Top = (.Top + Form5.PictureBox1.Top)

            End With 'PkLbl
        Next 'NPCollec(J)

    End Sub 'PLRSetFirstBas


    Public Sub PeakLabelBas(ByRef Lg As Integer, ByRef Tg As Integer)
        'Create peak labels and their lead lines on Graphics bitmap
        Dim J As Short
        Dim HMode, XMode As Short
        Dim gpM As System.Drawing.Graphics
        gpM = System.Drawing.Graphics.FromImage(BitPic)
        Dim sPkLblL, sPkLblT As Integer
        Dim sPkLbl As String
        Dim L, T As Integer
        Dim LeftSing As Double


        'Set peaktop labels
        If LblMov = False Then
            For J = 0 To 30 'Sets all PkLbls invisible while editing PkLbls 
                For HMode = 0 To 2
                    For XMode = 0 To 1
                        PkLbl(J, HMode, XMode).Visible = False
                    Next XMode
                Next HMode
            Next J
        End If

        ' Lg and Tg are ByRef, so the caller's variables are overwritten with the picture box
        ' origin; from here on, label positions are turned back from form coordinates into bitmap
        ' coordinates.
        Lg = Form5.PictureBox1.Left
        Tg = Form5.PictureBox1.Top
        For J = 1 To NNPCollec
            LeftSing = Xir(NPCollec(J))
            L = PosHpix(LeftSing)
            ' With a label at the default spot set by PLRSetFirstBas, its Left is L - 4 +
            ' PictureBox1.Left - 2, so adding 6 and subtracting Lg gives back L and the lead line
            ' ends straight under the peak.
            sPkLblL = (PkLbl(J, HScaleMode, XScale).Left + 6) - Lg
            T = (Form5.PictureBox1.Height / (Ytop - Ybott)) * (Ytop - (Yir(NPCollec(J)) / DivT))
            ' At the default spot this is T + 22, so the last lead segment runs from T + 15 to T +
            ' 20, just above the label.
            sPkLblT = (PkLbl(J, HScaleMode, XScale).Top) - Tg

            'Draw lead line -----------------------------------------------------------------------------
            gpM.DrawLine(Pens.Blue, L, T + 3, L, T + 10)
            ' A label whose top is no more than 20 pixels above the peak counts as lying below it
            ' and is joined at its top; otherwise the line goes to 7 pixels below the label's
            ' bottom edge and turns back up 5 pixels.
            If PkLbl(J, HScaleMode, XScale).Top >= T + Tg - 20 Then
                gpM.DrawLine(Pens.Blue, L, T + 10, sPkLblL, sPkLblT - 7)
                gpM.DrawLine(Pens.Blue, sPkLblL, sPkLblT - 7, sPkLblL, sPkLblT - 2)
            Else
                gpM.DrawLine(Pens.Blue, L, T + 10, sPkLblL, PkLbl(J, HScaleMode, XScale).Top + PkLbl(J, HScaleMode, XScale).Height - Tg + 7)
                gpM.DrawLine(Pens.Blue, sPkLblL, PkLbl(J, HScaleMode, XScale).Top + PkLbl(J, HScaleMode, XScale).Height - Tg + 7, sPkLblL, PkLbl(J, HScaleMode, XScale).Top + PkLbl(J, HScaleMode, XScale).Height - Tg + 2)
            End If
            'Draw peak label
            If XScale = 0 Then
                sPkLbl = Math.Round(Xir(NPCollec(J)), 0)
            Else
                sPkLbl = Math.Round(10000 / Xir(NPCollec(J)), 2)
            End If

            PkLbl(J, HScaleMode, XScale).Text = sPkLbl
            PkLbl(J, HScaleMode, XScale).Visible = True
        Next J 'v07h
        gpM.Dispose()
    End Sub 'PeakLabelBas

    Public Sub MetaFileCreation()
        Dim ScalingX, ScalingY As Single
        Dim pr, CurDC As IntPtr

        Dim rects As RECT
        Dim DCScreen As Integer

        DCScreen = GetDC(0)   'GetDC of screen device for meta file DC
        Dim HorizRes, VertRes, HorzSizeMm, VertSizeMm, LogPxPerInchX, LogPxPerInchY As Integer

        HorizRes = GetDeviceCaps(DCScreen, HORZRES)   ' Horizontal width of entire desktop, in pixels.
        VertRes = GetDeviceCaps(DCScreen, Module1.VERTRES)    ' Vertical height of entire desktop, in pixels.
        HorzSizeMm = GetDeviceCaps(DCScreen, 4)    ' Horizontal physical width of the screen in millimeters.
        VertSizeMm = GetDeviceCaps(DCScreen, 6)    ' Vertical physical height of the screen in millimeters.
        LogPxPerInchX = GetDeviceCaps(DCScreen, 88)    ' Horizontal resolution, in pixels per logical inch.
        LogPxPerInchY = GetDeviceCaps(DCScreen, 90)    ' Vertical resolution, in pixels per logical inch.

        'Making a metafile of a picture contained in PictureBox2.
        ScalingX = Form3.PictureBox2.ClientRectangle.Width / LogPxPerInchX
        ScalingY = Form3.PictureBox2.ClientRectangle.Height / LogPxPerInchY
        ' CreateEnhMetaFile takes the frame in hundredths of a millimetre, hence the factor of
        ' 2540 per inch.
        Call SetRect(rects, 0, 0, ScalingX * 2540, ScalingY * 2540)  'Specify the area covered by the picture.
        'Create the metafile stored at CurPicAddr for Microsoft Word and AutoCad.
        'Arguments = Device Context of screen device, file name, RECT structure describing dimensions of metafile.
        pr = CreateEnhMetaFile(DCScreen, CurPicAddr, rects, 0)
        If Not pr = 0 Then
            ' Mode 8 is MM_ANISOTROPIC. It must be set before the extents, since window and
            ' viewport extents only take effect in this mode, with separate X and Y scaling.
            Call SetMapMode(pr, 8)
            'Controls the 'X' and 'Y' axes margins.
            Call SetWindowExtEx(pr, ScalingX * LogPxPerInchX, ScalingY * LogPxPerInchY, 0)
            ' The viewport extent is the same size in device pixels: inches times 25.4 gives
            ' millimetres, and times HorizRes per screen millimetre gives pixels.
            Call SetViewportExtEx(pr, ScalingX * 25.4 * HorizRes / HorzSizeMm, ScalingY * 25.4 * VertRes / VertSizeMm, 0)
            'This draws the figure on the defined Enhanced Metafile CurPicAddr.
            Form3.FigComplete(pr)

            'Complete the rendering of the figure into the meta file.
            CurDC = CloseEnhMetaFile(pr)
            Form3.CopyClip(CurDC)  ' Sets clipboard events.
            'The meta file is now available for Microsoft Word, PaintShop, etc.
            'and its handle belongs to the clipboard.
        Else
            MsgBox("NECA DE PITIBIRIBA", MsgBoxStyle.OkOnly)
        End If

        ' The screen DC is released only after the metafile has been closed.
        Call ReleaseDC(0, DCScreen)
    End Sub 'MetafileCreation
End Module 'Module1
