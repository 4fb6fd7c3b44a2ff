Imports WelvoFen

''' <summary>Projects: New, Save, Open and the close prompt, through MainFrm's handlers, and the file round trip.</summary>
Public Class ProjectTests
    ''' <summary>Everything a song holds, as text.</summary>
    Friend Shared Function Describe(ByVal Song As SongEngine.Song) As String
        ' A missing sound is written as "-". Otherwise the text holds its rate, its length, both
        ' sides' sample sums, and whether left and right are one array, so a sound that shares one
        ' array for both sides must come back shared.
        Dim Sound = Function(S As SongEngine.SoundData) If(S Is Nothing, "-", S.Rate & ":" & S.Left.Length & ":" & S.Left.Sum() & ":" & S.Right.Sum() & ":" & (S.Left Is S.Right))
        Dim Text As New Text.StringBuilder(Song.LengthSteps & "|" & Song.SelectedTrack)
        For Each T In Song.Tracks
            ' Every field of each track, block, channel and note goes into the text, so a round
            ' trip that drops or changes any of them changes the string.
            Text.Append($"|{T.TrackType},{T.IsOn},{T.Volume},{T.Pan},{T.StepCount},{T.ActiveChannel},{Sound(T.Audio)};")
            Text.Append(String.Join(" ", T.Blocks.Select(Function(B) B.Start & "+" & B.Length)))
            For Each C In T.Channels
                Text.Append($";{C.GroupName}/{C.InstrumentName}/{C.SoundName}@{C.KeyboardTop}:{Sound(C.Sound)}:")
                Text.Append(String.Join(" ", C.Notes.Select(Function(N) $"{N.Key}.{N.Position}.{N.NoteLength}.{N.Pined}")))
            Next
        Next
        Return Text.ToString()
    End Function

    <Fact>
    Public Sub ASongOfEveryKindOfPartComesBackEqualAfterSaveAndOpen()
        Dim WasUnlicensed As Boolean = Unlicensed
        ' This class has no constructor to manage the flag, so it is cleared here, keeping the
        ' limits from refusing the extra parts, and restored at the end.
        Unlicensed = False
        CallObject(202)
        Dim Minutes As Single = 1
        ' The length goes as a Single, 4 bytes like the Integers.
        CallObject(215, 4, Minutes)
        CallObject(204, 4, 0)
        CallObject(119, 4, 16)
        CallObject(208, 4, 0, 4, 4, 4, 16)
        CallObject(208, 4, 0, 4, 40, 4, 16)
        CallObject(101)
        Dim Folder As Short() = Gui.Codes(Gui.InstrumentsFolder)
        ' Loads Kick into the newly added channel with the same 4, 1 and 5 codes the engine tests
        ' use.
        CallObject(4, 4, Folder.Length, Folder.Length * 2, Folder(0))
        Dim G As Short() = Gui.Codes("Drums"), I As Short() = Gui.Codes("Kick"), S As Short() = Gui.Codes("Kick")
        CallObject(1, 4, G.Length, 4, I.Length, 4, S.Length, G.Length * 2, G(0), I.Length * 2, I(0), S.Length * 2, S(0))
        CallObject(5)
        CallObject(103, 4, 3, 4, 16)
        ' A negative first argument, -7, checks that signed values survive the file.
        CallObject(103, 4, -7, 4, 40)
        CallObject(109, 4, 1, 4, 30)
        CallObject(107, 4, 0)
        CallObject(115, 4, -118)
        ' A stereo wave with different left and right ramps, so its two sides are distinct arrays.
        Dim Wave As Short() = Gui.Codes(AudioTests.MakeWave("welvofen-song.wav", AudioTests.Ramp(10), AudioTests.Ramp(20)))
        CallObject(224, 4, Wave.Length, Wave.Length * 2, Wave(0))
        CallObject(227, 4, 1, 4, 0, 4, 100, 4, 0)
        CallObject(217, 4, 1)
        CallObject(219, 4, 1, 4, 150)
        CallObject(222, 4, 1, 4, -5)
        CallObject(205, 4, 0)
        ' Taken after every change, so the file must carry all of them.
        Dim Before As String = Describe(CurrentSong)

        Dim FileName As Short() = Gui.Codes(Path.Combine(Path.GetTempPath(), "welvofen-round.Bsp"))
        ' Save with 300, clear with 202, then open with 301; each must report 1, and the text must
        ' match exactly.
        Assert.Equal(1, CallObject(300, 4, FileName.Length, FileName.Length * 2, FileName(0)))
        CallObject(202)
        Assert.Equal(1, CallObject(301, 4, FileName.Length, FileName.Length * 2, FileName(0)))
        Assert.Equal(Before, Describe(CurrentSong))
        ' Checks that the loaded Kick names really are in the song, so the comparison above covers
        ' them.
        Assert.Contains("Drums/Kick/Kick", Before)
        CallObject(202)
        Unlicensed = WasUnlicensed
    End Sub

    ''' <summary>
    ''' The next file dialog is answered as a user would: this name typed in its name box and Save
    ''' pressed, or Cancel pressed when the name is Nothing.
    ''' </summary>
    Private Shared Sub AnswerFile(ByVal FileName As String)
        ' Any visible Windows Forms dialog other than a message box is taken to be the file
        ' dialog.
        Gui.Answer(Function(F) F.GetType().Namespace = "System.Windows.Forms" AndAlso F.GetType().Name <> "MessageBoxForm",
                   Sub(F)
                       If FileName IsNot Nothing Then
                           ' Only a plain ComboBox with an editable drop-down counts as the name
                           ' box, which passes over other combos on the dialog.
                           Gui.Inside(Of ComboBox)(F).First(Function(C) C.GetType() Is GetType(ComboBox) AndAlso C.DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                       End If
                       Gui.Inside(Of Button)(F).First(Function(B) B.Text.Replace("&", "") = If(FileName Is Nothing, "Cancel", "Save")).PerformClick()
                   End Sub)
    End Sub

    <Fact>
    Public Sub NewSavesWhenAskedSaveUsesTheRememberedNameAndOpenBringsTheSongBack()
        Gui.Run(Sub()
                    Dim Main As MainFrm = Gui.MainWindow()
                    Gui.NewBeatTrack()
                    CallObject(208, 4, 0, 4, 12, 4, 8)
                    Dim FileName As String = Path.Combine(Path.GetTempPath(), "welvofen-new.Bsp")
                    File.Delete(FileName)
                    Dim Saved As String = Describe(CurrentSong)
                    ' Cancel, on the prompt or in the file dialog, keeps the song.
                    Gui.AnswerMessage("Cancel")
                    ' Cancel on the prompt, then Yes followed by Cancel in the file dialog:
                    ' neither changes the song or writes the file.
                    Gui.Click(Main.NewSngBtn)
                    Gui.AnswerMessage("Yes")
                    AnswerFile(Nothing)
                    Gui.Click(Main.NewSngBtn)
                    Assert.Equal(Saved, Describe(CurrentSong))
                    Assert.False(File.Exists(FileName))
                    Gui.AnswerMessage("Yes")
                    ' Yes with a name writes the file and leaves a song with no tracks, and the
                    ' save dialog's name is cleared for the new song.
                    AnswerFile(FileName)
                    Gui.Click(Main.NewSngBtn)
                    Assert.True(File.Exists(FileName))
                    Assert.Equal(0, EngineTests.Out(201))
                    Assert.Equal("", Main.SaveProjectDlg.FileName)

                    Main.OpenProjectDlg.FileName = FileName
                    ' OnFileOk is raised directly, so the dialog never shows and the handler reads
                    ' the FileName set above.
                    Gui.Raise(Main.OpenProjectDlg, "OnFileOk", New ComponentModel.CancelEventArgs())
                    Assert.Equal(Saved, Describe(CurrentSong))
                    ' Opening remembers the name, so the Save click below finishes without a
                    ' dialog being answered.
                    Assert.Equal(FileName, Main.SaveProjectDlg.FileName)
                    CallObject(208, 4, 0, 4, 30, 4, 8)
                    Gui.Click(Main.SaveBtn)
                    Dim Edited As String = Describe(CurrentSong)
                    Gui.NewSong()
                    ' OpenProjectDlg still holds the same FileName, so the edited file is what
                    ' reopens.
                    Gui.Raise(Main.OpenProjectDlg, "OnFileOk", New ComponentModel.CancelEventArgs())
                    Assert.Equal(Edited, Describe(CurrentSong))
                End Sub)
    End Sub

    <Fact>
    Public Sub AnOpenedProjectDrawsItsChannelPanelAsOneBuiltByHand()
        Gui.Run(Sub()
                    Dim Forms = Global.WelvoFen.My.MyProject.Forms
                    Dim Main As MainFrm = Gui.MainWindow()
                    ' From the start, the properties panel sits at the channel picture's left edge, behind the instrument box.
                    Assert.Same(Forms.ChannelFrm.ChannelPic, Gui.StartPropertiesPanel.Parent)
                    Assert.Equal(0, Gui.StartPropertiesPanel.Left)
                    Gui.NewBeatTrack()
                    Dim FileName As String = Path.Combine(Path.GetTempPath(), "welvofen-beat.Bsp")
                    Dim Codes As Short() = Gui.Codes(FileName)
                    ' Saved straight through code 300, with no dialog.
                    CallObject(300, 4, Codes.Length, Codes.Length * 2, Codes(0))
                    Gui.NewSong()
                    Main.OpenProjectDlg.FileName = FileName
                    Gui.Raise(Main.OpenProjectDlg, "OnFileOk", New ComponentModel.CancelEventArgs())
                    ' The properties panel's right edge must meet the pitch map's left edge. The
                    ' instrument box must have a lower child index, which in Windows Forms puts it
                    ' in front of the properties panel.
                    Assert.Equal(Forms.ChannelFrm.CurChnlPrptyPnl.Right, Forms.Piano.PitchMapPnl.Left)
                    Dim Order = Forms.ChannelFrm.ChannelPic.Controls
                    Assert.InRange(Order.GetChildIndex(Forms.InstrumentChooser.InstrumentChoosenPnl), 0, Order.GetChildIndex(Forms.ChannelFrm.CurChnlPrptyPnl) - 1)
                End Sub)
    End Sub

    <Fact>
    Public Sub CancelOnTheClosePromptKeepsTheWindowAndTheNextStartRestoresItsBounds()
        Gui.Run(Sub()
                    Dim Main As MainFrm = Gui.MainWindow()
                    Gui.AnswerMessage("Cancel")
                    ' Cancel on the close prompt cancels the close, so the window stays visible.
                    Main.Close()
                    Gui.Settle()
                    Assert.True(Main.Visible)
                    ' Yes with no remembered name, then Cancel in the file dialog, keeps it too.
                    Main.SaveProjectDlg.FileName = ""
                    Gui.AnswerMessage("Yes")
                    AnswerFile(Nothing)
                    Main.Close()
                    Gui.Settle()
                    Assert.True(Main.Visible)
                    ' The stored value must begin with the window's current state name.
                    Dim Saved As String = BeatStudioRegKey.GetValue("WinState")
                    Assert.StartsWith(Main.WindowState.ToString(), Saved)

                    ' A known value in the same comma form, giving the state and then x, y, width
                    ' and height, which the next start must restore as bounds.
                    BeatStudioRegKey.SetValue("WinState", "Normal,10,20,800,600")
                    ' A new MainFrm goes through the licence dialogs again, so their answers are
                    ' queued first.
                    Gui.PassLicenceDialogs()
                    Using NextStart As New MainFrm()
                        ' Making the window is where the system would place it itself.
                        Dim Made As IntPtr = NextStart.Handle
                        Assert.Equal(New Rectangle(10, 20, 800, 600), NextStart.Bounds)
                    End Using
                    ' The earlier value goes back, so later starts place the window as before.
                    BeatStudioRegKey.SetValue("WinState", Saved)
                End Sub)
    End Sub
End Class
