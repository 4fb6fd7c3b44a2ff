Imports WelvoFen

Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensUnlicensedWithAnEmptySong()
        Gui.Run(Sub()
                    Dim Main As MainFrm = Gui.MainWindow()
                    Assert.True(Main.Visible)
                    Assert.Equal(2, Gui.StartLicensing)
                    Assert.Equal(0, Gui.StartTrackCount)
                    ' With no tracks at start, both save-as buttons are disabled.
                    Assert.False(Main.SaveAsBtn.Enabled)
                    Assert.False(Main.SavAsWavBtn.Enabled)
                    ' 160 steps, the song length the mix tests also render.
                    Assert.Equal(160, Gui.StartSteps)
                    Assert.True(FormLoadingComplete)
                End Sub)
    End Sub

    <Fact>
    Public Sub AButtonLoadsWithThePictureOfItsPressedState()
        Gui.Run(Sub()
                    ' The bitmaps are never drawn; Assert.Same only checks which object each
                    ' button took as its BackgroundImage.
                    Dim Normal As New Bitmap(4, 4), Down As New Bitmap(4, 4)
                    ' A pressed select button shows its down picture; a normal button shows its normal one.
                    Dim Selected As New PictureButton With {.UserPictureNormal = Normal, .UserPictureMouseDown = Down,
                                                       .UserButtonPressType = PictureButton.ButtonPressType.SelectButtton, .UserIsButtonPressed = True}
                    ' Plain keeps the default press type, so even pressed it should show its
                    ' normal picture.
                    Dim Plain As New PictureButton With {.UserPictureNormal = Normal, .UserPictureMouseDown = Down, .UserIsButtonPressed = True}
                    Using Host As New Form()
                        Host.Controls.AddRange({Selected, Plain})
                        ' Show creates the form and its buttons, so the pictures are checked as
                        ' they stand once loaded.
                        Host.Show()
                        Assert.Same(Down, Selected.BackgroundImage)
                        Assert.Same(Normal, Plain.BackgroundImage)
                    End Using
                End Sub)
    End Sub
End Class
