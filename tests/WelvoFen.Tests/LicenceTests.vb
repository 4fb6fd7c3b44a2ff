Imports System.Reflection
Imports System.Threading
Imports WelvoFen

''' <summary>The licence dialogs and the About dialog's links, through their own handlers.</summary>
Public Class LicenceTests
    <Fact>
    Public Sub ActivationAsksForAllDataThenContactsTheServerAndFreeTrailGoesOnUnlicensed()
        Gui.Run(Sub()
                    Gui.MainWindow()
                    Dim Said As String = ""
                    ' The message box's text is read from its private msgbox_text field, and the
                    ' box is then closed without pressing a button.
                    Gui.Answer(Function(F) F.GetType().Name = "MessageBoxForm",
                               Sub(F)
                                   Said = F.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)
                                   F.Close()
                               End Sub)
                    ' A fresh form, not the default instance, so Using disposes only this one.
                    Using Activate As New LicenseActivateFrm()
                        Activate.Show()
                        Gui.Settle(100)
                        ' With only the user id filled, activation is refused with the message
                        ' below; the other two fields are filled next.
                        Activate.UserIdText.Text = "TEMP-1"
                        Activate.ActivateButton.PerformClick()
                        Assert.Equal("Enter all the Data!", Said)
                        Activate.UserNameText.Text = "A User"
                        Activate.EmailIdText.Text = "user@example.org"
                        Activate.ActivateButton.PerformClick()
                        ' With every field set, the form moves on to contacting the server, as its
                        ' message shows.
                        Assert.StartsWith("Contacting", Activate.Message.Text)
                        ' The flag is zeroed first, so the 2 seen afterwards can only come from
                        ' the Free Trail click, which also hides the form.
                        LicensingIsSucessful = 0
                        Gui.Click(Activate.PrireDex1)
                        Assert.Equal(2, LicensingIsSucessful)
                        Assert.False(Activate.Visible)
                    End Using
                End Sub)
    End Sub

    <Fact>
    Public Sub EachAboutLinkOpensItsAddressInTheBrowser()
        Dim Log As String = Path.Combine(Path.GetTempPath(), "welvofen-browser-test.log")
        File.Delete(Log)
        ' The test points this variable at a fresh log and expects one line per clicked link; the
        ' file is deleted first so only this run's lines count.
        Environment.SetEnvironmentVariable("WELVOFEN_BROWSER_LOG", Log)
        Gui.Run(Sub()
                    Gui.MainWindow()
                    Dim About As About_Frm = Global.WelvoFen.My.MyProject.Forms.About_Frm
                    For Each Link As LinkLabel In {About.WebsiteLinkLbl1, About.WebsiteLinkLbl2, About.WebsiteLinkLbl3, About.WebsiteLinkLbl4}
                        Dim Before As Integer = If(File.Exists(Log), File.ReadAllLines(Log).Length, 0)
                        Gui.Raise(Link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Link.Links(0)))
                        ' Waits up to 100 × 50 ms, 5 seconds, for the new line, because it may be
                        ' written after the handler returns.
                        For Wait As Integer = 1 To 100
                            If File.Exists(Log) AndAlso File.ReadAllLines(Log).Length > Before Then Exit For
                            Thread.Sleep(50)
                        Next
                    Next
                End Sub)
        ' The lines are compared in click order, so each link must add exactly its own one line.
        Assert.Equal({"http://www.ixbelio.example/#kidscompos", "http://www.ixbelio.example/order.htm#kidscompos",
                      "http://www.ixbelio.example/support.htm#kidscompos", "mailto:support@ixbelio.example?subject=IxbeLio Kids Composer Question"},
                     File.ReadAllLines(Log))
    End Sub
End Class
