Imports WelvoFen

''' <summary>The instrument chooser over the shipped instruments folder, through its own handlers.</summary>
Public Class InstrumentTests
    ''' <summary>
    ''' This is the default instance, which belongs to the thread Gui.Run works on, so it is read
    ''' only inside Gui.Run.
    ''' </summary>
    Private ReadOnly Property Chooser As InstrumentChooser
        Get
            Return Global.WelvoFen.My.MyProject.Forms.InstrumentChooser
        End Get
    End Property

    Private Function Names() As String
        Dim Group As String = "", Instrument As String = "", Sound As String = ""
        ' The call must report 1. A channel with no sound gives three empty names, which join to
        ' "//".
        Assert.Equal(1, GetCurCtgInstrSndNames(Group, Instrument, Sound))
        Return Group & "/" & Instrument & "/" & Sound
    End Function

    ''' <summary>Opens the pop-up and clicks a category, an instrument and a sound by name, hovering the sound first.</summary>
    Private Sub Choose(ByVal Group As String, ByVal Instrument As String, ByVal Sound As String)
        ' The pop-up opens from a mouse-down on the chosen-instrument picture, and Choose checks
        ' that it became visible.
        Gui.Mouse(Chooser.InstrumentChoosenPic, "Down", 5, 5)
        Assert.True(Chooser.PopUpPnl.Visible)
        ' FindIndex and IndexOf return -1 for an unknown name, which would break the lookups and
        ' row sums below.
        Dim C As Integer = Array.FindIndex(Chooser.InstrCat, Function(G) G.GrpName = Group)
        Dim I As Integer = Array.FindIndex(Chooser.InstrCat(C).Instrs, Function(N) N.InstrName = Instrument)
        Dim S As Integer = Array.IndexOf(Chooser.InstrCat(C).Instrs(I).Sounds, Sound)
        ' Category C's row starts at C times the category image's height, and +5 puts the pointer
        ' inside it. Move comes before Down, as a real pointer would.
        Gui.Mouse(Chooser.PopUpInstrPic, "Move", 50, C * Chooser.CategoryImg.Height + 5)
        Gui.Mouse(Chooser.PopUpInstrPic, "Down", 50, C * Chooser.CategoryImg.Height + 5)
        ' The opened category's instruments start below CatgTopPic. For example, C = 1 and I = 2
        ' give one category height, plus CatgTopPic's height, plus two instrument heights.
        Dim InstrumentTop As Integer = C * Chooser.CategoryImg.Height + Chooser.CatgTopPic.Height + I * Chooser.InstrumentImg.Height
        Gui.Mouse(Chooser.PopUpInstrPic, "Move", 50, InstrumentTop + 5)
        Gui.Mouse(Chooser.PopUpInstrPic, "Down", 50, InstrumentTop + 5)
        ' Sounds start under the chosen instrument's own row, one SoundImg height each.
        Dim SoundY As Integer = InstrumentTop + Chooser.InstrumentImg.Height + S * Chooser.SoundImg.Height + 5
        ' The state is cleared so the assert below can only pass if the hover itself set it to 2.
        Chooser.PlySnd.PlayRunningDx7State = 0
        Gui.Mouse(Chooser.PopUpInstrPic, "Move", 50, SoundY)
        Assert.Equal(2, Chooser.PlySnd.PlayRunningDx7State)
        Gui.Mouse(Chooser.PopUpInstrPic, "Down", 50, SoundY)
        ' A click on a sound closes the pop-up, which is how Choose knows the choice was taken.
        Assert.False(Chooser.PopUpPnl.Visible)
    End Sub

    <Fact>
    Public Sub ThePopUpListsTheFoldersByTheirOwnNamesWithoutImages()
        Gui.Run(Sub()
                    Gui.MainWindow()
                    ' Take keeps only the counted entries, and both levels are sorted by name, so
                    ' the result doesn't rest on folder enumeration order.
                    Dim Listed = Chooser.InstrCat.Take(Chooser.InstrCatCnt).OrderBy(Function(G) G.GrpName).Select(
                        Function(G) G.GrpName & ":" & String.Join(",", G.Instrs.Take(G.InstrCnt).OrderBy(Function(I) I.InstrName).Select(
                            Function(I) I.InstrName & "=" & String.Join("+", I.Sounds.OrderBy(Function(S) S)) & "#" & I.SoundsCnt)))
                    ' Each entry reads group:instrument=sounds#count, with the sound names shown
                    ' without .wav.
                    Assert.Equal({"Drums:Kick=Kick#1,Snare=Rim+Snare#2", "Synth:Bass=Bass#1,Lead=Sine+Square#2"}, Listed)
                End Sub)
    End Sub

    <Fact>
    Public Sub AFolderWithoutImagesListsEveryInstrumentAndASoundNameKeepsItsDots()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    ' A throwaway folder with two instruments and no images. Soft.v2.wav checks
                    ' that only the last extension is cut from the name.
                    Dim Folder As String = Path.Combine(Path.GetTempPath(), "welvofen-instruments")
                    If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
                    Directory.CreateDirectory(Path.Combine(Folder, "Keys", "Organ"))
                    Directory.CreateDirectory(Path.Combine(Folder, "Keys", "Piano"))
                    AudioTests.MakeWave(Path.Combine(Folder, "Keys", "Organ", "Low.wav"), AudioTests.Ramp(1))
                    AudioTests.MakeWave(Path.Combine(Folder, "Keys", "Piano", "Soft.v2.wav"), AudioTests.Ramp(1))
                    ' The path is switched before InitializeInstrumentChooser rebuilds the lists,
                    ' and the Finally restores the shipped folder and rebuilds again so later
                    ' tests see the usual categories.
                    BeatStudioRegKey.SetValue("InstrumentsPath", Folder)
                    Try
                        Chooser.InitializeInstrumentChooser()
                        ' Keys is the only category here, so its index is 0.
                        Assert.Equal(2, Chooser.InstrCat(0).InstrCnt)
                        Choose("Keys", "Piano", "Soft.v2")
                        Assert.Equal("Keys/Piano/Soft.v2", Names())
                    Finally
                        BeatStudioRegKey.SetValue("InstrumentsPath", Gui.InstrumentsFolder)
                        Chooser.InitializeInstrumentChooser()
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub AListFileEndingInANewlineAddsItsLinesAndPreviewsStillReadTheFolder()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    ' The list's fixed path, "E:\Projects\...", opens under the working folder with MONO_IOMAP.
                    Dim Drive As String = Path.Combine(Environment.CurrentDirectory, "E:")
                    Directory.CreateDirectory(Path.Combine(Drive, "Projects", "BeatStudioSl"))
                    ' The trailing vbCrLf must not add an empty entry: only Pads, the one group
                    ' not already listed, raises the category count by one.
                    File.WriteAllText(Path.Combine(Drive, "Projects", "BeatStudioSl", "InstrumentsList.brl"), "Pads,Warm,Soft" & vbCrLf & "Synth,Lead,Sine" & vbCrLf)
                    Try
                        Dim Count As Integer = Chooser.InstrCatCnt
                        Chooser.LoadInstrumentListFromFile()
                        Assert.Equal(Count + 1, Chooser.InstrCatCnt)
                        Assert.Equal("Pads", Chooser.InstrCat(Count).GrpName)
                        ' A sound from the shipped folder can still be chosen, and its preview
                        ' still plays, after the list is merged in.
                        Choose("Synth", "Lead", "Sine")
                        Assert.Equal("Synth/Lead/Sine", Names())
                    Finally
                        ' Removes the fake drive folder and rebuilds the lists from the registry
                        ' path.
                        Directory.Delete(Drive, True)
                        Chooser.InitializeInstrumentChooser()
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub TheFirstClickAfterThePopUpReopensOpensWhatItNames()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    Dim Drums As Integer = Array.FindIndex(Chooser.InstrCat, Function(G) G.GrpName = "Drums")
                    ' The y of the first instrument row under the opened Drums category, 5 pixels
                    ' into it.
                    Dim First As Integer = Drums * Chooser.CategoryImg.Height + Chooser.CatgTopPic.Height + 5
                    ' Instrument 1 is chosen, so the remembered instrument differs from the first
                    ' row clicked later.
                    Choose("Drums", Chooser.InstrCat(Drums).Instrs(1).InstrName, Chooser.InstrCat(Drums).Instrs(1).Sounds(0))
                    Gui.Click(Global.WelvoFen.My.MyProject.Forms.ChannelFrm.AddChnlBtn)
                    ' The new channel's pop-up shows nothing: Drums, clicked in the last pop-up, opens on one click.
                    Gui.Mouse(Chooser.InstrumentChoosenPic, "Down", 5, 5)
                    Gui.Mouse(Chooser.PopUpInstrPic, "Down", 50, Drums * Chooser.CategoryImg.Height + 5)
                    ' On the new channel's pop-up, a single click on the Drums row opens Drums.
                    Assert.Equal(Drums, Chooser.CategoryChoosen)
                    Gui.Mouse(Chooser.PopUpInstrPic, "Down", 50, First)
                    ' Escape on the main window leaves the pop-up before channel 0 is made active.
                    Gui.Raise(Gui.MainWindow(), "OnKeyDown", New KeyEventArgs(Keys.Escape))
                    ' The first channel's pop-up shows Drums and its second instrument: the first opens on one click, and a second closes it.
                    CallObject(111, 4, 0)
                    Gui.Mouse(Chooser.InstrumentChoosenPic, "Down", 5, 5)
                    Gui.Mouse(Chooser.PopUpInstrPic, "Down", 50, First)
                    ' A click on the first row opens it as index 0, and a second click on the same
                    ' row closes it, giving -1.
                    Assert.Equal(0, Chooser.InstrumentChoosen)
                    Gui.Mouse(Chooser.PopUpInstrPic, "Down", 50, First)
                    Assert.Equal(-1, Chooser.InstrumentChoosen)
                    ' Hidden directly so the next test starts with the pop-up shut.
                    Chooser.PopUpPnl.Hide()
                End Sub)
    End Sub

    <Fact>
    Public Sub EachChannelGetsTheSoundClickedAndTheBoxShowsTheActiveOne()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    ' A fresh beat track's channel has no sound, so all three names are empty.
                    Assert.Equal("//", Names())
                    Choose("Drums", "Snare", "Rim")
                    Assert.Equal("Drums/Snare/Rim", Names())
                    ' Hovering the chosen-instrument box, not the pop-up, also reaches state 2
                    ' once the channel has a sound.
                    Chooser.PlySnd.PlayRunningDx7State = 0
                    Gui.Mouse(Chooser.InstrumentChoosenPic, "Move", 5, 5)
                    Assert.Equal(2, Chooser.PlySnd.PlayRunningDx7State)

                    Gui.Click(Global.WelvoFen.My.MyProject.Forms.ChannelFrm.AddChnlBtn)
                    ' The added channel becomes the active one and starts without a sound.
                    Assert.Equal("//", Names())
                    Choose("Synth", "Bass", "Bass")
                    Assert.Equal("Synth/Bass/Bass", Names())
                    ' Making channel 0 active again brings back its own names, so each channel
                    ' keeps its own sound.
                    CallObject(111, 4, 0)
                    Assert.Equal("Drums/Snare/Rim", Names())
                    Dim C, I, S As Integer
                    ' The returned indices must point into the chooser's arrays at the same three
                    ' names, so index and name lookups agree.
                    GetCurCtgInstrSndIndex(C, I, S)
                    Assert.Equal("Drums/Snare/Rim", Chooser.InstrCat(C).GrpName & "/" & Chooser.InstrCat(C).Instrs(I).InstrName & "/" & Chooser.InstrCat(C).Instrs(I).Sounds(S))
                    Chooser.PopUpPnl.Hide()
                End Sub)
    End Sub
End Class
