Imports System.IO

''' <summary>
''' Form3, the copy/print mode, with Copy through the metafile of the gdi32 stand-in and Print
''' through FormPaper to the printer stand-in.
''' </summary>
Public Class CopyPrintTests
    ''' <summary>
    ''' The records of CurPic.emf: their types, their first words (the object index of object
    ''' records), and the texts of the text records.
    ''' </summary>
    Private Shared Function Records(ByRef Texts As List(Of String), Optional ByRef Words As List(Of Integer) = Nothing) As List(Of Integer)
        ' Walks the file record by record. Each EMF record starts with its type and its byte size,
        ' and adding that size to the offset reaches the next record, so the loop ends at the file
        ' length.
        Dim Data() As Byte = File.ReadAllBytes(CurPicAddr)
        Dim Types As New List(Of Integer)
        Texts = New List(Of String)
        Words = New List(Of Integer)
        Dim Offset As Integer = 0
        While Offset < Data.Length
            Dim Kind As Integer = BitConverter.ToInt32(Data, Offset)
            Types.Add(Kind)
            ' The word at offset 8 is taken for every record, whatever its type. For the create,
            ' select and delete records it is the object index that DeletesASelectedObject
            ' matches.
            Words.Add(BitConverter.ToInt32(Data, Offset + 8))
            If Kind = 84 Then 'EMR_EXTTEXTOUTW
                ' In an EMR_EXTTEXTOUTW record the character count sits at 44 and the string's
                ' offset, counted from the record start, sits at 48. UTF-16 needs two bytes per
                ' character.
                Dim Count As Integer = BitConverter.ToInt32(Data, Offset + 44)
                Texts.Add(Text.Encoding.Unicode.GetString(Data, Offset + BitConverter.ToInt32(Data, Offset + 48), 2 * Count))
            End If
            Offset += BitConverter.ToInt32(Data, Offset + 4)
        End While
        Return Types
    End Function

    ''' <summary>Whether the records, with their first words, delete a pen or font while it is selected.</summary>
    Private Shared Function DeletesASelectedObject(ByVal Types As List(Of Integer), ByVal Words As List(Of Integer)) As Boolean
        ' KindOf maps each created object index to its record type. Selected keeps, for each kind,
        ' the index selected last, so a new pen or font selection replaces the earlier one.
        Dim KindOf As New Dictionary(Of Integer, Integer), Selected As New Dictionary(Of Integer, Integer)
        For I As Integer = 0 To Types.Count - 1
            Dim Kind As Integer = Types(I), Index As Integer = Words(I)
            Select Case Kind
                Case 38, 82 'EMR_CREATEPEN, EMR_EXTCREATEFONTINDIRECTW
                    KindOf(Index) = Kind
                Case 37 'EMR_SELECTOBJECT; stock object 13 is the system font
                    ' Indices never created in this file are stock objects: a low byte of 13
                    ' counts as a font, and any other index counts as a pen.
                    Selected(If(KindOf.ContainsKey(Index), KindOf(Index), If((Index And &HFF) = 13, 82, 38))) = Index
                Case 40 'EMR_DELETEOBJECT
                    ' Deleting an index that is still the current pen or font makes the answer
                    ' true at once.
                    If Selected.ContainsValue(Index) Then Return True
            End Select
        Next
        Return False
    End Function

    Private Shared Function StartCopyMode() As ReadIR3Mod2014.Form3
        ' Opens the demo spectrum, then Button4 puts Form5 into copy mode. The pump lets Form3
        ' show before it is returned.
        Form5Tests.OpenDemo()
        Forms.Form5.Button4.PerformClick()
        UI.Pump()
        Return Forms.Form3
    End Function

    <Fact>
    Sub CopyPrintModeTogglesItsPartsAndGivesForm5Back()
        UI.Run(Sub()
                   Dim Copy As ReadIR3Mod2014.Form3 = StartCopyMode()
                   Assert.True(Copy.Visible)
                   ' In copy mode the File menu is hidden and the graph is narrowed to 673 pixels.
                   Assert.False(Forms.MDIParent1.FileMenu.Available)
                   Assert.Equal(673, Forms.Form5.PictureBox1.Width)
                   Assert.True(Copy.Command15.Enabled)
                   ' Each of the six toggles must flip its caption from Remove to Replace and
                   ' back, ending where it started.
                   For Each Toggle As Button In {Copy.Button5, Copy.Button6, Copy.Button7, Copy.Button8, Copy.Button13, Copy.Button14}
                       Dim Caption As String = Toggle.Text
                       Assert.StartsWith("Remove ", Caption)
                       Toggle.PerformClick()
                       Assert.Equal(Caption.Replace("Remove", "Replace"), Toggle.Text)
                       Toggle.PerformClick()
                       Assert.Equal(Caption, Toggle.Text)
                   Next
                   ' After its round trip Button7 is back in its first state, so one more click
                   ' clears DoFrame.
                   Copy.Button7.PerformClick()
                   Assert.False(DoFrame)
                   Copy.Button9.PerformClick()
                   Assert.Equal("Colorful", Copy.Button9.Text)
                   Assert.True(BW)
                   Copy.Button9.PerformClick()
                   Assert.Equal("Black + White", Copy.Button9.Text)
                   ' Button12 leaves copy mode: Form3 hides, the menus return and the graph gets
                   ' back its 1101 by 380 size.
                   Copy.Button12.PerformClick()
                   UI.Pump()
                   Assert.False(Copy.Visible)
                   Assert.True(Forms.MDIParent1.FileMenu.Available)
                   Assert.True(Forms.MDIParent1.HelpMenu.Available)
                   Assert.Equal(1101, Forms.Form5.PictureBox1.Width)
                   Assert.Equal(380, Forms.Form5.PictureBox1.Height)
               End Sub)
    End Sub

    <Fact>
    Sub CopyWritesTheFigureOfTheOpenSpectrumAsAMetafile()
        UI.Run(Sub()
                   Dim Copy As ReadIR3Mod2014.Form3 = StartCopyMode()
                   ' Deleting the file first ensures the records read below come from this copy.
                   File.Delete(CurPicAddr)
                   Copy.Command11.PerformClick()
                   Dim Texts As List(Of String) = Nothing, Words As List(Of Integer) = Nothing
                   Dim WithGrid As List(Of Integer) = Records(Texts, Words)
                   ' An EMF file begins with its header record, type 1, and ends with the
                   ' end-of-file record, type 14.
                   Assert.Equal(1, WithGrid.First())
                   Assert.Equal(14, WithGrid.Last())
                   ' The figure, mapped to device units, reaches down most of the height of Form3's picture.
                   Dim Data() As Byte = File.ReadAllBytes(CurPicAddr)
                   Dim Height As Integer = Copy.PictureBox2.ClientSize.Height
                   ' Offsets 12 and 20 of the header are the top and bottom of its bounds, so
                   ' their difference is the figure's height.
                   Assert.InRange(BitConverter.ToInt32(Data, 20) - BitConverter.ToInt32(Data, 12), 0.9 * Height, Height)
                   ' One text a collected peak label, the captions and the credit.
                   For N As Integer = 1 To NNPCollec
                       ' Each collected peak's label is its wavenumber, read from Xir at the index
                       ' held in NPCollec and rounded to a whole number.
                       Assert.Contains(CStr(Math.Round(Xir(NPCollec(N)))), Texts)
                   Next
                   Assert.Contains(Forms.Form5.Label14_0.Text, Texts)
                   Assert.Contains("ReadIR3Mod2014 - Example Lab - A. N. Author", Texts)
                   Assert.False(DeletesASelectedObject(WithGrid, Words))
                   ' In the smaller copy, each label's rectangle keeps the label's own width.
                   For N As Integer = 1 To NNPCollec
                       Assert.Equal(PkLbl(N, HScaleMode, XScale).Width, R(N, HScaleMode, XScale).Right_Renamed - R(N, HScaleMode, XScale).Left_Renamed)
                   Next
                   ' Without the grid and the peak labels, fewer lines and texts are drawn.
                   Copy.Button5.PerformClick()
                   Copy.Button14.PerformClick()
                   Copy.mnuCopy.PerformClick()
                   Dim Fewer As List(Of String) = Nothing
                   Dim WithoutGrid As List(Of Integer) = Records(Fewer)
                   ' Record type 54 is a line-to record, and removing the grid must leave fewer of
                   ' them.
                   Assert.True(WithoutGrid.Where(Function(K) K = 54).Count() < WithGrid.Where(Function(K) K = 54).Count())
                   ' There is exactly one text per collected peak, so the second copy has
                   ' NNPCollec fewer texts.
                   Assert.Equal(Texts.Count - NNPCollec, Fewer.Count)
                   Copy.mnuExit.PerformClick()
                   UI.Pump()
               End Sub)
    End Sub

    <Fact>
    Sub PrintPreviewsAndPrintsThePageOnThePrinter()
        UI.Run(Sub()
                   Dim Copy As ReadIR3Mod2014.Form3 = StartCopyMode()
                   ' Counting the files already in the PDF folder lets the wait below notice only
                   ' a new one.
                   Dim Printed As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
                   Dim Before As Integer = If(Directory.Exists(Printed), Directory.GetFiles(Printed).Length, 0)
                   Dim Paper As ReadIR3Mod2014.FormPaper = Nothing
                   UI.During(Sub() Copy.Command15.PerformClick(),
                             Sub()
                                 Paper = Forms.FormPaper
                                 ' Letter is chosen before the preview, so the preview's page
                                 ' settings must carry the Letter paper name.
                                 Paper.RadioButtonLetter.Checked = True
                                 Paper.ButtonPreview.PerformClick()
                                 Assert.True(Paper.PrintPreviewControl1.Visible)
                                 Assert.Equal("Letter", Paper.PrintDocument1.DefaultPageSettings.PaperSize.PaperName)
                                 UI.Pump()
                                 Paper.ButtonPrint.PerformClick()
                             End Sub)
                   Assert.False(Paper.Visible)
                   ' The printer stand-in writes the page as a PDF.
                   UI.Pump(Function() Directory.Exists(Printed) AndAlso Directory.GetFiles(Printed).Length > Before)
                   ' The figure, drawn the way PrintPage draws it, shows on the page, with the curve in its colour.
                   Using Figure As New Imaging.Metafile(CurPicAddr), Page As New Bitmap(850, 1100)
                       ' The 850 by 1100 bitmap is 8.5 by 11 inches at 100 pixels per inch. The
                       ' 650 by 900 rectangle at 100, 100 leaves a 100-pixel margin on each side.
                       Using Paint As Graphics = Graphics.FromImage(Page)
                           Paint.Clear(Color.White)
                           Paint.DrawImage(Figure, New Rectangle(100, 100, 650, 900))
                       End Using
                       ' Every pixel's ARGB value is collected, so the check passes if the curve
                       ' colour appears anywhere on the page.
                       Dim Colours As New HashSet(Of Integer)
                       For X As Integer = 0 To Page.Width - 1
                           For Y As Integer = 0 To Page.Height - 1
                               Colours.Add(Page.GetPixel(X, Y).ToArgb())
                           Next
                       Next
                       Assert.Contains(Color.FromArgb(192, 0, 0).ToArgb(), Colours)
                   End Using
                   ' Cancel closes the form and prints nothing.
                   UI.During(Sub() Copy.mnuPrint.PerformClick(), Sub() Forms.FormPaper.ButtonCancel.PerformClick())
                   ' Printing needs the graph at its full height.
                   Copy.Button12.PerformClick()
                   ' RadioButton2 is clicked outside copy mode, and in the copy mode started after
                   ' it Command15 stays disabled. RadioButton1 is clicked afterwards to put the
                   ' setting back.
                   Forms.Form5.RadioButton2.PerformClick()
                   Copy = StartCopyMode()
                   Assert.False(Copy.Command15.Enabled)
                   Copy.Button12.PerformClick()
                   Forms.Form5.RadioButton1.PerformClick()
               End Sub)
    End Sub
End Class
