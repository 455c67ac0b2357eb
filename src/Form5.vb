' Reads an infrared spectrum from a JCAMP-DX file or a tab-separated PRN text file into the shared
' arrays Xir and Yir, sets the shared range and axis values, then draws it. Each Open or Reading
' routine calls its reader, which sets Erro when the file is rejected. The caller then clears Erro
' and skips GraphIr4Bas, so a failed read never redraws. On rejection both readers give back
' LendadIr and DivT, and the PRN reader also gives back Xir and Yir, so the spectrum already open
' stays usable.
Option Explicit On

Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    Dim Carregando As Boolean
    ''' <summary>
    ''' Set True by a reader that rejects the file; the calling Open routine clears it after
    ''' deciding whether to draw.
    ''' </summary>
    Dim Erro As Boolean
    Dim FirstTime As Boolean
    ''' <summary>
    ''' Header display labels: index 0 title, 1 date, 2 state, 4 spectrometer, 5 XUNITS, 6 YUNITS;
    ''' the JCAMP reader clears indexes 0 to 6, so the array needs at least seven elements.
    ''' </summary>
    Public Label14A() As System.Windows.Forms.Label
    ''' <summary>
    ''' Receives diagnostic values (factors, point count, first two X values, direction, limits)
    ''' while a JCAMP file is read.
    ''' </summary>
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Receives the raw header lines of a JCAMP file, up to and including the ##XYDATA line.
    ''' </summary>
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Shows the MultGlobal value when a JCAMP header sets it.
    ''' </summary>
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label

    'Read a file jcamp-dx (*.dx) Only for single spectrum files.
    Sub OpenIrFileJCamp()
        ReadFileDataJCamp()
        If Erro Then
            Erro = False
        Else
            GraphIr4Bas()
        End If
    End Sub

    Sub LimpF()
    End Sub

    ''' <summary>
    ''' Works in two passes: it first copies the file byte by byte into JCAMPPROV.txt in the program
    ''' folder with normalised line ends, then scans that copy for header fields and reads the XY
    ''' table. In the table each line holds one X value followed by a run of Y values, and the X of
    ''' every further value on the line is derived by stepping by DELTAX.
    ''' </summary>
    Sub ReadFileDataJCamp()
        Dim c1 As Byte, c2 As Byte, i As Integer, n As Short, nn2 As Short, StepIr As Double
        Dim PrimX As Double, UltX As Double, PosAntes As Integer, VarArr As String, XUnits As String
        Dim NoInvert As Boolean, NUseless As Short, IR3Format As Boolean, ii As Integer
        Dim Vals() As Double, varL As String, XFactor As Double, YFactor As Double
        Dim YirmaxL As Double, YirminL As Double
        Dim Afirst As Single, Allfirst As Single
        Dim Resolution As Single, Qualquer As String, YUnits As String
        Dim Linha As String, NewYirmaxL As Double

        Dim AuxYirmax As Double, AuxYirmin As Double
        Dim AuxleSY0 As Single, AuxleSY1 As Single

        Carregando = True
        Erro = False
        Call LimpF()
        FirstTime = True
        ScChg = True
        ' This is the same scale constant as in the PRN reader. Y values are kept multiplied by
        ' it. A file that cannot be read gives the open spectrum's scale back.
        Dim DivTBefore As Double = DivT
        DivT = 41943.04

        For i = 0 To 6
            Label14A(i).Text = ""
        Next i


        Dim MensErro As String : MensErro = ""
        ' A file that cannot be read leaves the number of points of the spectrum already open.
        Dim PointsBefore As Integer = LendadIr

        Me.Text = "Infrared Spectrum: File - (" + CurFileOpenSafe + ")"
        ' Reading single bytes lets files with either CR LF or bare LF line ends be split the same
        ' way.
        FileOpen(1, CurFileOpen, OpenMode.Binary, OpenAccess.Read)
        FileOpen(2, My.Application.Info.DirectoryPath + "\" + "JCAMPPROV.txt", OpenMode.Output)

        Do While Not EOF(1)
            ' c2 keeps the previous byte, so when LF arrives after CR the CR already appended to
            ' varL is removed; a last line with no LF after it is not written to the copy.
            c2 = c1
            FileGet(1, c1)
            If c1 = 10 Then
                If c2 = 13 Then varL = Mid(varL, 1, Len(varL) - 1)
                PrintLine(2, varL)
                varL = ""
            Else
                varL = varL + Chr(c1)
            End If
        Loop

        FileClose(2)
        FileClose(1)

        ' The copy is reopened in binary mode so that Seek can return to the first data line
        ' later.
        FileOpen(1, My.Application.Info.DirectoryPath + "\" + "JCAMPPROV.txt", OpenMode.Binary, OpenAccess.Read)

        ListBox2.Items.Clear()
        IR3Format = False
        NoInvert = False

        StepIr = 1
        ListBox1.Items.Clear()
        ' Only the first 80 lines are scanned for header fields. If ##XYDATA is not among them,
        ' or the file ends before it, IR3Format stays False and the file is rejected.
        For n = 0 To 79
            If EOF(1) Then Exit For
            Qualquer = LineInput(1)
            ListBox2.Items.Add(Qualquer)
            ' Tags are matched with exact case, and a field is only seen if it appears before
            ' ##XYDATA within the first 80 lines.
            If Mid(Qualquer, 1, 8) = "##XYDATA" Then
                ' ii is the file position just after the ##XYDATA line, and both later passes over
                ' the data rewind to it.
                ii = Seek(1)
                IR3Format = True
                Exit For
            ElseIf Mid(Qualquer, 1, 8) = "##TITLE=" Then
                Label14A(0).Text = Mid(Qualquer, 9, Len(Qualquer) - 8)
            ElseIf Mid(Qualquer, 1, 7) = "##DATE=" Then
                Label14A(1).Text = Mid(Qualquer, 8, Len(Qualquer) - 7)
            ElseIf Mid(Qualquer, 1, 27) = "##SPECTROMETER/DATA SYSTEM=" Then
                Label14A(4).Text = Mid(Qualquer, 28, Len(Qualquer) - 27) ' spectrometer
                ' A spectrometer line longer than 60 characters is cut to its first 32 value
                ' characters plus "...".
                If Len(Qualquer) > 60 Then
                    Label14A(4).Text = Mid(Qualquer, 28, 32) + "..."
                End If
            ElseIf Mid(Qualquer, 1, 8) = "##STATE=" Then
                Label14A(2).Text = Mid(Qualquer, 9, Len(Qualquer) - 8)
                If Len(Qualquer) > 28 Then
                    Label14A(2).Text = Mid(Qualquer, 9, 20) + "..."
                End If
            ElseIf Mid(Qualquer, 1, 13) = "##RESOLUTION=" Then 'Resolution (if available)
                Qualquer = Mid(Qualquer, 14, Len(Qualquer) - 13)
                Resolution = Val(Qualquer)
            ElseIf Mid(Qualquer, 1, 9) = "##XUNITS=" Then  'Para controle do X  1/cm ou micrometers
                XUnits = Mid(Qualquer, 10, Len(Qualquer) - 9)
                Label14A(5).Text = "XUNITS=" + XUnits
            ElseIf Mid(Qualquer, 1, 9) = "##YUNITS=" Then 'Transmittance or absorbance
                Qualquer = Mid(Qualquer, 10, Len(Qualquer) - 9)
                YUnits = Qualquer
                Label14A(6).Text = "YUNITS=" + YUnits 'label for Ordinates (Y) TRAnsmittance or ABsorbance
            ElseIf Mid(Qualquer, 1, 10) = "##XFACTOR=" Then 'To find the XFactor
                Qualquer = Mid(Qualquer, 11, Len(Qualquer) - 10)
                XFactor = Val(Qualquer)
            ElseIf Mid(Qualquer, 1, 10) = "##YFACTOR=" Then 'To find the YFactor
                Qualquer = Mid(Qualquer, 11, Len(Qualquer) - 10)
                YFactor = Val(Qualquer)
                ListBox1.Items.Add("Yfactor = " & YFactor)
            ElseIf Mid(Qualquer, 1, 9) = "##DELTAX=" Then  '9 character size in ##deltax=xxx
                Qualquer = Mid(Qualquer, 10, Len(Qualquer) - 9)
                ' Only the size of DELTAX is kept; the direction of the data is worked out later
                ' from the first two data lines.
                StepIr = Math.Abs(Val(Qualquer))
            ElseIf Mid(Qualquer, 1, 10) = "##NPOINTS=" Then
                Qualquer = Mid(Qualquer, 11, Len(Qualquer) - 10)
                ' LendadIr changes here, before the file is validated, which is why PointsBefore
                ' is kept for the failure path.
                LendadIr = Val(Qualquer)
                ListBox1.Items.Add("LendadIr = " & LendadIr)
            ElseIf Mid(Qualquer, 1, 9) = "##FIRSTX=" Then
                Qualquer = Mid(Qualquer, 10, Len(Qualquer) - 9)
                PrimX = Val(Qualquer)
            ElseIf Mid(Qualquer, 1, 8) = "##LASTX=" Then
                Qualquer = Mid(Qualquer, 9, Len(Qualquer) - 8)
                UltX = Val(Qualquer)
            ElseIf Mid(Qualquer, 1, 7) = "##MINY=" Then
                Qualquer = Mid(Qualquer, 8, Len(Qualquer) - 7)
                YirminL = Val(Qualquer)
            ElseIf Mid(Qualquer, 1, 7) = "##MAXY=" Then
                Qualquer = Mid(Qualquer, 8, Len(Qualquer) - 7)
                YirmaxL = Val(Qualquer)
            ElseIf Mid(Qualquer, 1, 13) = "##MultGlobal=" Then 'If there is a global multiplication factor
                Qualquer = Mid(Qualquer, 14, Len(Qualquer) - 13)
                ' If the header has no ##MultGlobal= field, MultGlobal keeps whatever value it had
                ' before this read.
                MultGlobal = Val(Qualquer)
                TextBox3.Text = MultGlobal
                ListBox1.Items.Add("MultGlobal = " & MultGlobal)
            End If
        Next n
        ListBox1.Items.Add("YirminL = " & YirminL)
        ListBox1.Items.Add("YirmaxL = " & YirmaxL)
        ' LOF gives the size of the copy in bytes, and a file cannot hold more points than it has
        ' bytes, so larger counts are rejected along with counts under 2.
        If Not IR3Format OrElse LendadIr < 2 OrElse LendadIr > LOF(1) Then
            MensErro = "Cannot open!" + vbCrLf + _
           "This file is corrupted," + vbCrLf + _
           "or has unsupported format."
        Else
            ' MultGlobal is folded into YFactor so it reaches every data value, and it scales MINY
            ' and MAXY the same way.
            YFactor = YFactor * MultGlobal
            YirminL = YirminL * MultGlobal
            YirmaxL = YirmaxL * MultGlobal
            ' StepHO holds the negated size of DELTAX, whose sign follows the file's direction. The
            ' unit and NoInvert decide whether each step adds or subtracts it.
            StepHO = -StepIr
            Seek(1, ii)
            ReDim Vals(30)
            ' Reads the leading X of the first two data lines. Their difference over the step
            ' gives the number of Y values per line, for example X 4000 then 3984 with DELTAX 2
            ' gives nn2 = -8, eight values per line in falling order.
            For n = 1 To 2
                Qualquer = LineInput(1)
                PosAntes = InStr(1, Qualquer, " ")
                If PosAntes <> 0 Then
                    varL = Mid(Qualquer, 1, PosAntes - 1)
                Else
                    varL = Qualquer
                End If
                Vals(n) = Val(varL)
                ListBox1.Items.Add("XP(" & n & ")=" & Vals(n))
            Next
            nn2 = (Vals(2) - Vals(1)) / StepIr
            ListBox1.Items.Add("MaxG=" & nn2)
            ' The final Xir runs from high to low wavenumber in both units. For 1/CM a falling
            ' file (nn2 < 0) is kept in order and starts at FIRSTX, and a rising file is reversed
            ' later and starts at LASTX. For MICROMETERS a rising file is kept, because rising
            ' micrometers are falling wavenumbers. Any other XUNITS value takes neither branch.
            If XUnits = "1/CM" Then
                If nn2 < 0 Then
                    nn2 = -nn2
                    NoInvert = True
                    InicHcm = PrimX
                Else
                    InicHcm = UltX
                End If
            ElseIf XUnits = "MICROMETERS" Then
                If nn2 > 0 Then
                    NoInvert = True
                    InicHcm = 10000 / PrimX
                Else
                    nn2 = -nn2
                    InicHcm = 10000 / UltX
                End If
            End If

            ListBox1.Items.Add("NoInvert=" & NoInvert)
            ListBox1.Items.Add("InicHcm=" & InicHcm)

            ' The arrays are 1-based and index 0 is not filled.
            ReDim Yir(LendadIr)
            ReDim Xir(LendadIr)
            ReDim YirRev(LendadIr)
            ReDim XirRev(LendadIr)
            Seek(1, ii)

            n = 0
            Do While Not EOF(1)
                n = n + 1
                Qualquer = LineInput(1)
                ' i is the index of the first Y value on data line n, for example with nn2 = 8 the
                ' third line starts at 1 + 8 * 2 = 17.
                i = 1 + nn2 * (n - 1)
                ' Reading stops at the end of the copy or at a line that would start past
                ' LendadIr.
                If i < 1 OrElse i > LendadIr Then Exit Do
                Linha = Qualquer
                PosAntes = InStr(1, Linha, " ")
                If PosAntes <> 0 Then
                    VarArr = Mid(Linha, 1, PosAntes - 1)
                Else
                    VarArr = Linha
                End If
                ' Fields are split on single spaces, and the X printed on each line is only used
                ' for that line's first value.
                XirRev(i) = Val(VarArr)
                Linha = Mid(Linha, PosAntes + 1, Len(Linha) - PosAntes)
                PosAntes = InStr(1, Linha, " ")
                If PosAntes <> 0 Then
                    VarArr = Mid(Linha, 1, PosAntes - 1)
                Else
                    VarArr = Linha
                End If
                YirRev(i) = Val(VarArr) * YFactor

                ' Reads the remaining nn2 - 1 values on the line, moving past one space each time.
                For NUseless = 2 To nn2
                    PosAntes = InStr(1, Linha, " ")
                    Linha = Mid(Linha, PosAntes + 1, Len(Linha) - PosAntes)
                    i = i + 1
                    If i > LendadIr Then Exit Do
                    PosAntes = InStr(1, Linha, " ")
                    If PosAntes <> 0 Then
                        VarArr = Mid(Linha, 1, PosAntes - 1)
                    Else
                        VarArr = Linha
                    End If
                    ' StepHO is -StepIr, so for 1/CM a rising file (NoInvert False) gets prev +
                    ' StepIr and a falling one gets prev - StepIr. MICROMETERS uses the opposite
                    ' signs because its NoInvert case is the rising one.
                    If XUnits = "1/CM" Then
                        If NoInvert = False Then
                            XirRev(i) = XirRev(i - 1) - StepHO
                        Else
                            XirRev(i) = XirRev(i - 1) + StepHO
                        End If
                    ElseIf XUnits = "MICROMETERS" Then
                        If NoInvert = False Then
                            XirRev(i) = XirRev(i - 1) + StepHO
                        Else
                            XirRev(i) = XirRev(i - 1) - StepHO
                        End If
                    End If
                    YirRev(i) = Val(VarArr) * YFactor
                Next
            Loop

            ' Absorbance A becomes transmittance 10^-A, for example A = 2 gives 0.01. The larger
            ' absorbance limit becomes the smaller transmittance, so MINY and MAXY swap roles.
            If YUnits = "ABSORBANCE" Then
                NewYirmaxL = 1 / 10 ^ (YirminL)
                YirminL = 1 / 10 ^ (YirmaxL)
                YirmaxL = NewYirmaxL
                For n = 1 To LendadIr
                    YirRev(n) = 1 / Math.Pow(10, YirRev(n))
                Next
            End If

            If XUnits = "MICROMETERS" Then
                For n = 1 To LendadIr
                    ' Converts micrometers to wavenumber, for example 2.5 µm gives 4000 cm^(-1).
                    XirRev(n) = 10000.0# / XirRev(n)
                Next
            End If
            ListBox1.Items.Add("YirminL = " & YirminL)
            ListBox1.Items.Add("YirmaxL = " & YirmaxL)
            ' Reversing puts the highest wavenumber first. Each fraction is made a percentage and
            ' then multiplied by DivT, so a transmittance of 0.5 is stored as 50 * DivT.
            If NoInvert = False Then
                For n = 1 To LendadIr
                    Xir(n) = XirRev(LendadIr - (n - 1))
                    Yir(n) = YirRev(LendadIr - (n - 1)) * 100 * DivT
                Next
            Else
                For n = 1 To LendadIr
                    Xir(n) = XirRev(n)
                    Yir(n) = YirRev(n) * 100 * DivT
                Next
            End If
            Yirmin = YirminL * 100 * DivT
            Yirmax = YirmaxL * 100 * DivT
            ListBox1.Items.Add("Yirmin = " & Yirmin / DivT)
            ListBox1.Items.Add("Yirmax = " & Yirmax / DivT)
            ' After the 1/x conversion the wavenumber spacing is no longer constant, so the step
            ' shown and used is taken from the first two converted points.
            If XUnits = "MICROMETERS" Then StepHO = Xir(2) - Xir(1)
            FileClose(1)
            NSpacesHO = LendadIr - 1
            Label9.Text = "Number of points: " & LendadIr
            Label11.Text = "points: " & StepHO & " cm^(-1)"
            If XUnits = "1/CM" Then
                ' StepHO is negative here, so the range falls from the start, for example a start
                ' of 4000 with 1801 points and StepHO of -2 ends at 4000 - 1800 * 2 = 400.
                FinHcm = InicHcm + NSpacesHO * StepHO
            Else
                ' The end is the other end of the file from the one InicHcm was taken from.
                FinHcm = 10000.0# / If(NoInvert, UltX, PrimX)
            End If
            ' The micrometer ends are the reciprocals of the wavenumber ends, and the Orig copies
            ' with InicN and FinN record the full range as first read.
            InicHmu = 10000.0# / InicHcm
            FinHmu = 10000.0# / FinHcm
            InicHcmOrig = InicHcm
            InicN = 1
            FinHcmOrig = FinHcm
            FinN = LendadIr
            InicHmuOrig = InicHmu
            FinHmuOrig = FinHmu
            Label8.Text = "First point: " & InicHcm & " cm^(-1)"
            AuxYirmax = Yirmax / DivT
            AuxYirmin = Yirmin / DivT
            ' Scale Yir
            Allfirst = AuxYirmax
            AuxleSY1 = AuxYirmin
            Afirst = Math.Round(Allfirst, 2)
            AuxleSY0 = Math.Round(AuxleSY1, 2)
            ' Ytop0 is the next multiple of 10 above the rounded maximum, lowered by 5 when the
            ' maximum is at least 5 below it. For example 93.4 gives 100 and then 95 with Start05
            ' True, while 97 stays at 100.
            Ytop0 = (Int(Afirst / 10) + 1) * 10
            Start05 = False
            If Ytop0 - Afirst >= 5 Then
                Ytop0 = Ytop0 - 5
                Start05 = True
            End If
            ' Ybott0 is the multiple of 10 at or below the minimum, raised by 5 when the minimum
            ' is at least 5 above it. For example 12.3 stays at 10, while 17 gives 15 with End05
            ' True.
            Ybott0 = Int(AuxleSY0 / 10) * 10
            End05 = False
            If AuxleSY0 - Ybott0 >= 5 Then
                Ybott0 = Ybott0 + 5
                End05 = True
            End If
            ' JaLido is only set on a successful read.
            JaLido = True

            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Erro = True
        ' Gives back the point count and the scale of the spectrum already open, so later drawing
        ' matches the arrays left in place.
        LendadIr = PointsBefore : DivT = DivTBefore
        If MensErro = "" Then MensErro = "Something is wrong here!!"
        MensErro = MensErro + vbCrLf + "Try to look in 'File Details'"
        MsgBox(MensErro, MsgBoxStyle.Critical, "Cannot open file!")
        FileClose(1)
        Call LimpF()
    End Sub

    Sub ReadingPRN() ' read indata from fIle
        ReadFilePRN()
        ' The graph is drawn only when reading succeeded.
        If Erro Then
            Erro = False
        Else
            Call GraphIr4Bas()
        End If
    End Sub

    ''' <summary>
    ''' Reads one point per line, X and Y separated by a tab, into Xir and Yir in reverse file order
    ''' with Y multiplied by DivT. The Y range found while reading sets the axis limits the same way
    ''' the JCAMP reader does.
    ''' </summary>
    Sub ReadFilePRN() 'read indata from file
        ' Lines past 10000 raise an index error, which jumps to CannotOpen.
        Dim Bval(10000) As Double, Mom(10000) As String
        Dim n As Integer, nn As Integer
        Dim PosAntes As Integer, PosAntes2 As Integer

        Dim Afirst As Single, Allfirst As Single, AuxleSY1 As Single, AuxleSY0 As Single
        Dim AuxYirmin As Double, AuxYirmax As Double
        ' A file that cannot be read leaves the spectrum already open.
        Dim PointsBefore As Integer = LendadIr, XirBefore() As Single = Xir, YirBefore() As Integer = Yir, DivTBefore As Double = DivT

        Carregando = True
        Erro = False

        Call LimpF()
        FirstTime = True

        ScChg = True
        DivT = 41943.04

        On Error GoTo CannotOpen      'Permite intervir sobre o erro.

        Me.Text = "Infrared Spectrum: File - (" + CurFileOpenSafe + ")"
        FileOpen(1, CurFileOpen, OpenMode.Input)
        n = 0
        Do While Not EOF(1)     ' Para detectar o EOF em arquivos
            n = n + 1
            ' Every line counts as a point, blank ones included, and Mom is filled from index 1.
            Mom(n) = LineInput(1)
        Loop
        FileClose(1)
        LendadIr = n
        NSpacesHO = LendadIr - 1
        Label9.Text = "Number of points: " & LendadIr
        ReDim Xir(LendadIr)
        ReDim Yir(LendadIr)

        ' Yirmin starts at Integer.MaxValue so the first point always replaces it, and Yirmax
        ' starts at 0.
        Yirmin = Integer.MaxValue
        Yirmax = 0

        For n = 1 To LendadIr

            ' Turns up to three decimal commas into dots because Val only reads dots, for example
            ' "4000,5<tab>95,2" becomes "4000.5<tab>95.2".
            For nn = 1 To 3
                PosAntes2 = InStr(1, Mom(n), ",")
                If PosAntes2 = 0 Then
                    Exit For
                Else
                    Mid(Mom(n), PosAntes2, 1) = "."
                End If
            Next

            ' With no tab, PosAntes is 0, so X reads as 0 and the whole line is taken as Y.
            PosAntes = InStr(1, Mom(n), vbTab)
            ' File line n is stored at index LendadIr - n + 1, so the first line of the file
            ' becomes the last point.
            Xir(LendadIr - n + 1) = Val(Mid(Mom(n), 1, PosAntes))
            Bval(n) = Val(Mid(Mom(n), PosAntes + 1, Len(Mom(n)) - PosAntes))
            Yir(LendadIr - n + 1) = DivT * Bval(n)

            If Yir(LendadIr - n + 1) > Yirmax Then
                Yirmax = Yir(LendadIr - n + 1)
            End If
            If Yir(LendadIr - n + 1) < Yirmin Then
                Yirmin = Yir(LendadIr - n + 1)
            End If
        Next n

        ' A file with fewer than two lines makes Xir(2) raise an index error, which is handled at
        ' CannotOpen.
        StepHO = Xir(2) - Xir(1)
        Label11.Text = "points: " & Math.Round(Xir(2) - Xir(1), 3) & " cm^(-1)"
        InicHcm = Xir(1)
        FinHcm = Xir(LendadIr)
        InicHmu = 10000.0# / InicHcm
        FinHmu = 10000.0# / FinHcm
        InicHcmOrig = InicHcm
        InicN = 1
        FinHcmOrig = FinHcm
        FinN = LendadIr
        InicHmuOrig = InicHmu
        FinHmuOrig = FinHmu
        Label8.Text = "First point: " & Xir(1) & " cm^(-1)"
        AuxYirmax = Yirmax / DivT
        AuxYirmin = Yirmin / DivT

        Allfirst = AuxYirmax
        AuxleSY1 = AuxYirmin
        Afirst = Math.Round(Allfirst, 2)
        AuxleSY0 = Math.Round(AuxleSY1, 2)

        Ytop0 = (Int(Afirst / 10) + 1) * 10
        Start05 = False
        If Ytop0 - Afirst >= 5 Then
            Ytop0 = Ytop0 - 5
            Start05 = True
        End If
        ' The bottom limit uses the same multiple-of-5 rounding as the JCAMP reader, here applied
        ' to the unrounded minimum.
        Ybott0 = Int(AuxleSY1 / 10) * 10
        End05 = False
        If AuxleSY1 - Ybott0 >= 5 Then
            Ybott0 = Ybott0 + 5
            End05 = True
        End If
        Exit Sub

' Any runtime error while reading lands here: the file is closed, the open spectrum given back
' and the file rejected, as the other readers do.
CannotOpen:  'rotina para o erro programado.
        FileClose(1)
        Erro = True
        LendadIr = PointsBefore : Xir = XirBefore : Yir = YirBefore : DivT = DivTBefore
        Label9.Text = "Number of points: " & LendadIr
        MsgBox("Cannot open!" + vbCrLf + "This file is corrupted," + vbCrLf + "or has unsupported format.", MsgBoxStyle.Critical, "Cannot open file!")
    End Sub

    ''' <summary>
    ''' Same flow as the other Open routines, but the form-header and view menus of MDIParent1 are
    ''' shown before drawing.
    ''' </summary>
    Sub OpenIrFile()
        ReadFileData()
        If Erro Then
            Erro = False
        Else
            MDIParent1.FormHeaderToolStripMenuItem.Visible = True
            MDIParent1.ViewMenu.Visible = True

            GraphIr4Bas()
        End If
    End Sub

End Class
