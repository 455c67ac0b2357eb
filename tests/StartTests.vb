Public Class StartTests
    <Fact>
    Sub TheProgramStartsWithTheDemoSpectrumReadAndItsPeaksCollected()
        UI.Run(Sub()
                   ' MDIParent1's first timer tick opens the demo spectrum, as at the start.
                   Forms.MDIParent1.Timer1.Enabled = True
                   UI.Pump(Function() Not Forms.MDIParent1.Timer1.Enabled)
                   Assert.True(Forms.Form5.Visible)
                   Assert.Equal("Infrared Spectrum: File - (DEMO.SP)", Forms.Form5.Text)
                   Assert.Equal(1801, LendadIr)
                   Assert.Equal(4000.0, InicHcm)
                   Assert.Equal(400.0, FinHcm)
                   Assert.InRange(NNPCollec, 5, 11)
                   Assert.Equal("Sample: Polystyrene film (demo)", Forms.Form5.Label14_0.Text)
                   ' The strongest band of the demo spectrum is collected first, with its label shown.
                   Assert.Equal(698.0!, Xir(NPCollec(1)))
                   Assert.True(PkLbl(1, HScaleMode, XScale).Visible)
               End Sub)
    End Sub
End Class
