Imports System.IO

''' <summary>
''' The readers, called as MDIParent1.OpenFile calls them once a file is chosen.
''' </summary>
Public Class ReaderTests
    ''' <summary>
    ''' Example and data files are found next to the test assembly, so every name passed to Choose
    ''' is relative to this folder.
    ''' </summary>
    Friend Shared Function Folder() As String
        Return Path.GetDirectoryName(GetType(ReaderTests).Assembly.Location)
    End Function

    ''' <summary>
    ''' The readers take the file from these shared fields. CurFileOpen holds the full path and
    ''' CurFileOpenSafe only the name, so "Examples/BenzoicAcid.sp" gives "BenzoicAcid.sp", which
    ''' the Form5 title then shows.
    ''' </summary>
    Friend Shared Sub Choose(ByVal Name As String)
        CurFileOpen = Path.Combine(Folder(), Name)
        CurFileOpenSafe = Path.GetFileName(Name)
    End Sub

    ''' <summary>The %T values of a JCAMP-DX file's data lines, in file order.</summary>
    Private Shared Function JCampValues(ByVal Name As String, ByVal Factor As Double) As List(Of Double)
        Dim Values As New List(Of Double)
        For Each Line As String In File.ReadAllLines(Path.Combine(Folder(), Name))
            If Line.StartsWith("##") Then Continue For
            For Each Token As String In Line.Split(" "c).Skip(1)
                Values.Add(Double.Parse(Token, Globalization.CultureInfo.InvariantCulture) * Factor)
            Next
        Next
        Return Values
    End Function

    <Fact>
    Sub AnSpFileInTransmittanceIsRead()
        UI.Run(Sub()
                   Choose("Examples/BenzoicAcid.sp")
                   Forms.Form5.OpenIrFile()
                   Dim Raw() As Byte = File.ReadAllBytes(CurFileOpen)
                   ' The 1801 points are taken as the last 4 * 1801 bytes of the file, one Int32
                   ' each, and the asserts compare them with Yir unscaled.
                   Dim Start As Integer = Raw.Length - 4 * 1801
                   Assert.Equal("Infrared Spectrum: File - (BenzoicAcid.sp)", Forms.Form5.Text)
                   Assert.Equal(1801, LendadIr)
                   Assert.Equal(4000.0, InicHcm)
                   Assert.Equal(400.0, FinHcm)
                   For I As Integer = 1 To LendadIr Step 100
                       ' X falls from 4000 in steps of 2, so point 1801 lands on 4000 - 2 * 1800 =
                       ' 400.
                       Assert.Equal(4000.0! - 2 * (I - 1), Xir(I))
                       Assert.Equal(BitConverter.ToInt32(Raw, Start + 4 * (I - 1)), Yir(I))
                   Next
                   Assert.Equal(95.0!, Ytop0)
                   Assert.Equal(5.0!, Ybott0)
                   Assert.Equal(1684.0!, Xir(NPCollec(1)))
                   Assert.Equal("Sample: Benzoic acid (KBr disc)", Forms.Form5.Label14A(0).Text)
                   Assert.True(Forms.MDIParent1.FormHeaderToolStripMenuItem.Available)
               End Sub)
    End Sub

    <Fact>
    Sub AnSpFileInAbsorbanceIsTurnedIntoTransmittance()
        UI.Run(Sub()
                   Choose("Examples/Acetone_ABS.sp")
                   Forms.Form5.OpenIrFile()
                   Dim Raw() As Byte = File.ReadAllBytes(CurFileOpen)
                   Dim Start As Integer = Raw.Length - 4 * 1801
                   For I As Integer = 1 To LendadIr Step 150
                       ' %T is 100 / 10 ^ A, so A = 1 gives 10 %T and A = 0 gives 100 %T. Yir
                       ' holds that value multiplied by DivT.
                       Dim Absorbance As Double = BitConverter.ToInt32(Raw, Start + 4 * (I - 1)) / 8388608.0
                       Assert.Equal(100 / 10 ^ Absorbance, Yir(I) / DivT, 0.0001)
                   Next
                   Assert.Equal(1714.0!, Xir(NPCollec(1)))
                   Assert.True(Ytop0 > Ybott0)
               End Sub)
    End Sub

    <Fact>
    Sub AJCampFileInWavenumbersPutsEveryValueAtItsOwnX()
        UI.Run(Sub()
                   Choose("Examples/Ethanol.dx")
                   Forms.Form5.OpenIrFileJCamp()
                   ' The file's Y values are multiplied by 0.0001 to give %T.
                   Dim Expected As List(Of Double) = JCampValues("Examples/Ethanol.dx", 0.0001)
                   Assert.Equal(1801, LendadIr)
                   Assert.Equal(4000.0, InicHcm)
                   Assert.Equal(400.0, FinHcm)
                   ' The file runs from 400 up; Xir runs from 4000 down.
                   For I As Integer = 1 To LendadIr
                       Assert.Equal(4000.0! - 2 * (I - 1), Xir(I))
                       ' Expected(LendadIr - I) reverses the file order. Point 1, at 4000, takes
                       ' the file's last value, Expected(1800), and point 1801, at 400, takes its
                       ' first.
                       Assert.Equal(Expected(LendadIr - I), Yir(I) / DivT, 0.0001)
                   Next
                   Assert.Equal(1048.0!, Xir(NPCollec(1)))
                   Assert.Equal("Ethanol (liquid film)", Forms.Form5.Label14A(0).Text)
                   ' A file written from 4000 down, with the negative DELTAX of that direction.
                   Choose("data/DescendingWavenumbers.dx")
                   Forms.Form5.OpenIrFileJCamp()
                   Assert.Equal(4000.0, InicHcm)
                   Assert.Equal(3984.0, FinHcm)
                   Assert.Equal(3998.0!, Xir(2))
                   Assert.Equal(80.0, Yir(2) / DivT, 4)
               End Sub)
    End Sub

    <Fact>
    Sub AJCampFileInMicrometresAndAbsorbanceIsTurnedIntoWavenumbersAndTransmittance()
        UI.Run(Sub()
                   Choose("Examples/Toluene.jdx")
                   Forms.Form5.OpenIrFileJCamp()
                   Dim Expected As List(Of Double) = JCampValues("Examples/Toluene.jdx", 0.000001)
                   Assert.Equal(1801, LendadIr)
                   For I As Integer = 1 To LendadIr
                       ' X in um rises from 2.5 by 0.0125 per point, up to 2.5 + 0.0125 * 1800 =
                       ' 25 um. 10000 / um turns that into 4000 down to 400 cm-1, checked to one
                       ' decimal because the steps are no longer even in wavenumber.
                       Assert.Equal(10000 / (2.5 + 0.0125 * (I - 1)), Xir(I), 1)
                       ' Here the file order already matches Xir, so Expected(I - 1) needs no
                       ' reversal. Absorbance, scaled by 0.000001, becomes %T as 100 / 10 ^ A.
                       Assert.Equal(100 / 10 ^ Expected(I - 1), Yir(I) / DivT, 0.0001)
                   Next
                   Assert.Equal(4000.0, InicHcm, 6)
                   Assert.Equal(400.0, FinHcm, 6)
                   ' A file whose X runs down from 25 um spans the same range.
                   Choose("data/DescendingMicrometres.jdx")
                   Forms.Form5.OpenIrFileJCamp()
                   Assert.Equal(4000.0, InicHcm, 6)
                   Assert.Equal(400.0, FinHcm, 6)
               End Sub)
    End Sub

    <Fact>
    Sub APrnFileIsRead()
        UI.Run(Sub()
                   Choose("Examples/Chloroform.prn")
                   Forms.Form5.ReadingPRN()
                   Dim Lines() As String = File.ReadAllLines(CurFileOpen)
                   Assert.Equal(1801, LendadIr)
                   Assert.Equal(4000.0, InicHcm)
                   Assert.Equal(400.0, FinHcm)
                   ' StepHO is -2 because Xir falls by 2 per point.
                   Assert.Equal(-2.0, StepHO)
                   ' The file's first line is its 400 cm-1 point, Xir(LendadIr), written as X, a
                   ' tab and %T with three decimals in the invariant culture.
                   Assert.Equal(Lines(0), Xir(LendadIr) & vbTab & (Yir(LendadIr) / DivT).ToString("0.000", Globalization.CultureInfo.InvariantCulture))
                   ' The scale reaches from the rounded top down to the rounded lowest point.
                   Dim Lowest As Double = Lines.Min(Function(L) Double.Parse(L.Split(vbTab)(1), Globalization.CultureInfo.InvariantCulture))
                   ' Ybott0 is the lowest %T taken down to a multiple of 5: 23.7 gives 20, and
                   ' 27.3 gives 25.
                   Assert.Equal(Int(Lowest / 10) * 10 + If(Lowest Mod 10 >= 5, 5, 0), Ybott0)
                   Assert.Equal(760.0!, Xir(NPCollec(1)))
                   ' Every value of this file lies above 2.4 %T; the scale still reaches down to the lowest.
                   Choose("data/HighTransmittance.prn")
                   Forms.Form5.ReadingPRN()
                   ' A bottom of 45 puts this file's lowest value between 45 and 50 %T.
                   Assert.Equal(45.0!, Ybott0)
               End Sub)
    End Sub

    ''' <summary>Opens a file that can't be read, after the demo spectrum, and checks that the demo stays.</summary>
    Private Shared Sub CannotOpen(ByVal Name As String, ByVal Read As Action)
        UI.Run(Sub()
                   Form5Tests.OpenDemo()
                   ' Yir is copied before the failed read so the assert can show the demo's values
                   ' survive. LendadIr 1801 and StepHO -2 are also the demo's values.
                   Dim Before() As Integer = CType(Yir.Clone(), Integer())
                   Choose(Name)
                   Assert.Equal("Cannot open file!", UI.Answering(DialogResult.OK, Read))
                   Assert.Equal(1801, LendadIr)
                   Assert.Equal(-2.0, StepHO)
                   Assert.Equal(Before, Yir)
                   ' The program goes on: the spectrum is drawn and read out under the mouse.
                   Forms.Form5.GraphIr4Bas()
                   UI.Mouse(Forms.Form5.PictureBox1, "MouseMove", 1090, 100)
                   Assert.StartsWith(" X (cm-1) = 4", Forms.Form5.Label1A(3).Text)
               End Sub)
    End Sub

    <Fact>
    Sub AnSpFileWithoutDataCannotBeOpened()
        CannotOpen("data/NoData.sp", Sub() Forms.Form5.OpenIrFile())
    End Sub

    <Fact>
    Sub AnSpFileWhoseAbscissaIsNotInWavenumbersCannotBeOpened()
        CannotOpen("data/Nanometres.sp", Sub() Forms.Form5.OpenIrFile())
    End Sub

    <Fact>
    Sub AJCampFileWithoutXYDataInItsFirst80LinesCannotBeOpened()
        CannotOpen("data/NoXYData.dx", Sub() Forms.Form5.OpenIrFileJCamp())
        ' A file shorter than 80 lines must not be read past its end.
        CannotOpen("data/EndsBeforeXYData.dx", Sub() Forms.Form5.OpenIrFileJCamp())
    End Sub

    <Fact>
    Sub APrnFileWithASingleLineCannotBeOpened()
        CannotOpen("data/OneLine.prn", Sub() Forms.Form5.ReadingPRN())
    End Sub

    <Fact>
    Sub AFileThatCannotBeOpenedLeavesTheScaleOfAnAbsorbanceSpectrum()
        UI.Run(Sub()
                   Choose("Examples/Acetone_ABS.sp")
                   Forms.Form5.OpenIrFile()
                   ' Shown is the %T of the first point, Yir(1) / DivT. It must be the same after
                   ' each failed JCAMP and PRN read, so the ratio the display uses stays
                   ' unchanged.
                   Dim Shown As Double = Yir(1) / DivT
                   Choose("data/NoXYData.dx")
                   UI.Answering(DialogResult.OK, Sub() Forms.Form5.OpenIrFileJCamp())
                   Assert.Equal(Shown, Yir(1) / DivT)
                   Choose("data/OneLine.prn")
                   UI.Answering(DialogResult.OK, Sub() Forms.Form5.ReadingPRN())
                   Assert.Equal(Shown, Yir(1) / DivT)
               End Sub)
    End Sub
End Class
