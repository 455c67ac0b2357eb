Imports System.IO

''' <summary>
''' The help and information windows, each from its menu in MDIParent1.
''' </summary>
Public Class HelpTests
    <Fact>
    Sub AboutShowsTheProgramsInformation()
        UI.Run(Sub()
                   ' The About menu item shows AboutBox1, filled from the running program's
                   ' assembly information.
                   Forms.MDIParent1.AboutToolStripMenuItem.PerformClick()
                   Dim About As ReadIR3Mod2014.AboutBox1 = Forms.AboutBox1
                   Assert.True(About.Visible)
                   ' My.Application.Info describes the program that was started: here, the test runner.
                   Dim Info As ApplicationServices.AssemblyInfo = Global.ReadIR3Mod2014.My.MyProject.Application.Info
                   Assert.Equal(Info.ProductName, About.LabelProductName.Text)
                   Assert.Equal("Version " & Info.Version.ToString, About.LabelVersion.Text)
                   Assert.Equal(Info.Copyright, About.LabelCopyright.Text)
                   Assert.Equal(Info.Description, About.TextBoxDescription.Text)
                   ' The program's own information, which About shows when the program is started.
                   Dim Program As New ApplicationServices.AssemblyInfo(GetType(ReadIR3Mod2014.AboutBox1).Assembly)
                   Assert.Equal({"ReadIR3Mod2014", "3.0.2014.0"}, {Program.ProductName, Program.Version.ToString})
                   Assert.Contains("infrared spectra", Program.Description)
                   ' OKButton hides the box.
                   About.OKButton.PerformClick()
                   Assert.False(About.Visible)
               End Sub)
    End Sub

    <Fact>
    Sub TheExamplesFolderHelpShowsAndCopiesTheProgramsFolder()
        UI.Run(Sub()
                   ' Form8 names the folder the program runs from. Under test that is the test
                   ' assembly's folder, as ReaderTests.Folder gives it.
                   Forms.MDIParent1.HowToFindAndModifyTheExamplesFolderToolStripMenuItem.PerformClick()
                   Dim Help As ReadIR3Mod2014.Form8 = Forms.Form8
                   Assert.Contains("'Examples' folder", Help.Label1.Text)
                   Assert.Equal(ReaderTests.Folder(), Help.Label2.Text)
                   ' Button1 copies Label2's path to the clipboard, and Button2 closes the window.
                   Help.Button1.PerformClick()
                   Assert.Equal(Help.Label2.Text, Clipboard.GetText())
                   Help.Button2.PerformClick()
                   Assert.False(Help.Visible)
               End Sub)
    End Sub

    <Fact>
    Sub TheHeaderOfPerkinElmerFilesIsShownFromItsFiles()
        UI.Run(Sub()
                   ' The header form shows the Perkin-Elmer header notes in RichTextBox1 and, in
                   ' RText1, a text that holds "#DATA".
                   Forms.MDIParent1.FormHeaderToolStripMenuItem.PerformClick()
                   Dim Header As ReadIR3Mod2014.FormHeader = Forms.FormHeader
                   Assert.True(Header.Visible)
                   Assert.Contains("Header of Perkin-Elmer", Header.RichTextBox1.Text)
                   Assert.Contains("#DATA", Header.RText1.Text)
                   Header.Close()
                   ' Form3's View > File Header Details shows the same form.
                   Forms.Form3.mnuFileHeaderDetails.PerformClick()
                   Assert.True(Forms.FormHeader.Visible)
                   Forms.FormHeader.Close()
               End Sub)
    End Sub

    <Fact>
    Sub TheSplashShowsTheNameAndVersionUntilClicked()
        UI.Run(Sub()
                   Forms.MDIParent1.SplashToolStripMenuItem.PerformClick()
                   ' The splash takes its title and version from My.Application.Info, the same
                   ' source About uses, and a click on the title hides it.
                   Dim Splash As ReadIR3Mod2014.SplashScreen1 = Forms.SplashScreen1
                   Assert.True(Splash.Visible)
                   Dim Info As ApplicationServices.AssemblyInfo = Global.ReadIR3Mod2014.My.MyProject.Application.Info
                   Assert.Equal(Info.Title, Splash.ApplicationTitle.Text)
                   Assert.Equal("Version " & Info.Version.ToString, Splash.Version.Text)
                   UI.Mouse(Splash.ApplicationTitle, "Click")
                   Assert.False(Splash.Visible)
               End Sub)
    End Sub

    <Fact>
    Sub ExitClosesTheMainFormWhichEndsTheProgram()
        UI.Run(Sub()
                   Dim Main As ReadIR3Mod2014.MDIParent1 = Forms.MDIParent1
                   ' Closing records that FormClosing was raised, even though the close itself
                   ' never happens.
                   Dim Closing As Boolean
                   ' The close is asked for and refused here, so that the other tests keep the program.
                   Dim Refuse As FormClosingEventHandler = Sub(Sender, E)
                                                               Closing = True
                                                               E.Cancel = True
                                                           End Sub
                   ' The handler is attached only for this one click and removed straight after,
                   ' so later closes of MDIParent1 are not refused.
                   AddHandler Main.FormClosing, Refuse
                   Main.ExitToolStripMenuItem.PerformClick()
                   RemoveHandler Main.FormClosing, Refuse
                   Assert.True(Closing)
               End Sub)
    End Sub
End Class
