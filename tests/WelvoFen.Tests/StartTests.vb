Imports WelvoFen

Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensUnlicensedWithAnEmptySong()
        Gui.Run(Sub()
                    Dim Main As MainFrm = Gui.MainWindow()
                    Assert.True(Main.Visible)
                    Assert.Equal(2, Gui.StartLicensing)
                    Assert.Equal(0, Gui.StartTrackCount)
                    Assert.False(Main.SaveAsBtn.Enabled)
                    Assert.False(Main.SavAsWavBtn.Enabled)
                    Assert.Equal(160, Gui.StartSteps)
                    Assert.True(FormLoadingComplete)
                End Sub)
    End Sub
End Class
