Imports System.Reflection
Imports WelvoFen

''' <summary>How the engine mixes a song: note timing and pitch, volume, pan, on/off and blocks.</summary>
Public Class MixTests
    Implements IDisposable

    ''' <summary>
    ''' Captured as xUnit builds the class for each test, so Dispose can restore the shared
    ''' Unlicensed flag afterwards.
    ''' </summary>
    Private ReadOnly WasUnlicensed As Boolean = Unlicensed
    Private ReadOnly Track As SongEngine.SongTrack

    ''' <summary>A beat track whose one channel sounds 100 samples of 1000 at the output rate.</summary>
    Public Sub New()
        Unlicensed = False
        CallObject(202)
        CallObject(204, 4, 0)
        Track = CurrentSong.Tracks(0)
        ' Flat(99) has 100 elements, so a note at base pitch sounds a 100-sample run at 1000, on
        ' both sides.
        Dim Flat(99) As Single
        For I As Integer = 0 To 99
            Flat(I) = 1000
        Next
        Track.Channels(0).Sound = New SongEngine.SoundData With {.Rate = OutRate, .Left = Flat, .Right = Flat}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Unlicensed = WasUnlicensed
        CallObject(202)
    End Sub

    ''' <summary>The stretches (first sample, count) where a side of the song is not silent.</summary>
    Friend Shared Function Sounding(ByVal Side() As Single) As String
        Dim Parts As New List(Of String)
        Dim Start As Integer = -1
        ' The loop runs one past the end and counts that index as silent, so a run reaching the
        ' last sample is still closed: {0, 1000, 1000} gives "1+2", and a silent or empty side
        ' gives "".
        For I As Integer = 0 To Side.Length
            Dim Loud As Boolean = I < Side.Length AndAlso Math.Abs(Side(I)) > 0.5
            If Loud And Start < 0 Then Start = I
            If Not Loud And Start >= 0 Then
                Parts.Add(Start & "+" & (I - Start))
                Start = -1
            End If
        Next
        Return String.Join(" ", Parts)
    End Function

    Private Sub Render(ByRef Left() As Single, ByRef Right() As Single)
        RenderSong(CurrentSong, Nothing, Left, Right)
    End Sub

    <Fact>
    Public Sub NotesSoundAtTheirStepInEveryBlockAtTheirPitchAndWithinThePattern()
        ' Two 8-step blocks at steps 2 and 20 repeat each note 18 steps later.
        CallObject(208, 4, 0, 4, 2, 4, 8)
        CallObject(208, 4, 0, 4, 20, 4, 8)
        ' Positions count sixteenths of a step: 8 is half a step, so in the block at 2 the note
        ' sounds from step 2.5. The note at 64, 12 higher, falls on step 6 and lasts 50 samples,
        ' half of 100. The one at 128 lies on step 8, past the 8-step block, and stays silent.
        CallObject(103, 4, 0, 4, 8)
        CallObject(103, 4, 12, 4, 64)
        CallObject(103, 4, 0, 4, 8 * 16)
        Dim Left() As Single = Nothing, Right() As Single = Nothing
        Render(Left, Right)
        Dim StepFrames As Double = StepSeconds * OutRate
        Dim At = Function(Steps As Double) CInt(Math.Round(Steps * StepFrames))
        Assert.Equal(String.Join(" ", {At(2.5) & "+100", At(6) & "+50", At(20.5) & "+100", At(24) & "+50"}), Sounding(Left))
        ' The render spans the whole 160-step song, not just up to its last note.
        Assert.Equal(160 * StepFrames, Left.Length)
        ' Ten samples into the first note the level is still 1000, so the default volume and pan
        ' leave it unscaled.
        Assert.Equal(1000, Left(At(2.5) + 10))
    End Sub

    <Fact>
    Public Sub ANoteStopsAfterItsLength()
        CallObject(208, 4, 0, 4, 0, 4, 8)
        CallObject(103, 4, 0, 4, 0)
        CallObject(109, 4, 0, 4, 1)
        ' 5000 samples outlast the note, so only its length of 1, one sixteenth of a step, can end
        ' the stretch the assert expects.
        Track.Channels(0).Sound.Left = Enumerable.Repeat(1000.0F, 5000).ToArray()
        Track.Channels(0).Sound.Right = Track.Channels(0).Sound.Left
        Dim Left() As Single = Nothing, Right() As Single = Nothing
        Render(Left, Right)
        Assert.Equal("0+" & CInt(Math.Round(StepSeconds / 16 * OutRate)), Sounding(Left))
    End Sub

    <Fact>
    Public Sub VolumePanAndOffApplyToTheTrack()
        CallObject(208, 4, 0, 4, 0, 4, 8)
        CallObject(103, 4, 0, 4, 0)
        Dim Left() As Single = Nothing, Right() As Single = Nothing
        CallObject(219, 4, 0, 4, 200)
        Render(Left, Right)
        Assert.Equal({2000.0F, 2000.0F}, {Left(10), Right(10)})
        CallObject(219, 4, 0, 4, 100)
        ' Pan 20 silences the left side; -10 below halves the right while the left stays full.
        CallObject(222, 4, 0, 4, 20)
        Render(Left, Right)
        Assert.Equal({0.0F, 1000.0F}, {Left(10), Right(10)})
        CallObject(222, 4, 0, 4, -10)
        Render(Left, Right)
        Assert.Equal({1000.0F, 500.0F}, {Left(10), Right(10)})
        CallObject(217, 4, 0)
        Render(Left, Right)
        Assert.Equal("", Sounding(Left) & Sounding(Right))
        ' The second 217 call comes with the volume at 0, so the track is silent after it whatever
        ' that call does.
        CallObject(219, 4, 0, 4, 0)
        CallObject(217, 4, 0)
        Render(Left, Right)
        Assert.Equal("", Sounding(Left))
    End Sub

    <Fact>
    Public Sub SongDurationSetsTheLengthInSteps()
        Dim Minutes As Single = 2
        ' Two minutes give 640 steps, so 320 a minute.
        CallObject(215, 4, Minutes)
        Assert.Equal(640, EngineTests.Out(207))
    End Sub
End Class

''' <summary>The play and stop buttons, Song Duration and Export WAV, through the forms' handlers.</summary>
Public Class SoundTests
    ''' <summary>The engine's sound player, which every play goes through.</summary>
    Friend Shared Function Player() As PlaySoundCls
        ' Player is a private shared field, so reflection reads it with no instance; the call
        ' fails if GetField finds no such field.
        Return GetType(SongEngine).GetField("Player", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
    End Function

    Private Shared Function PlayerState() As Integer
        Return Player().PlayRunningDx7State
    End Function

    <Fact>
    Public Sub EachPlayButtonPlaysAndStopStops()
        Gui.Run(Sub()
                    Dim Main As MainFrm = Gui.MainWindow()
                    Gui.NewBeatTrack()
                    Dim Forms = Global.WelvoFen.My.MyProject.Forms
                    CurrentSong.Tracks(0).Channels(0).Sound = New SongEngine.SoundData With {.Rate = 8000, .Left = {0, 1000, 0}, .Right = {0, 1000, 0}}
                    CallObject(103, 4, 0, 4, 0)
                    ' Five routes to playback are tried in turn: the song button, two ChannelFrm
                    ' buttons, a press on the piano picture at (5, 200) and the track play button.
                    For Each Play As Action In {Sub() Gui.Click(Main.PlySngBtn), Sub() Gui.Click(Forms.ChannelFrm.PlayPtn),
                                                Sub() Gui.Click(Forms.ChannelFrm.PlyCurChnlBtn),
                                                Sub() Gui.Mouse(Forms.Piano.KeyBoardPic, "Down", 5, 200),
                                                Sub()
                                                    Forms.TrackFrm.PlayTrkBtn.Tag = 0
                                                    Gui.Click(Forms.TrackFrm.PlayTrkBtn)
                                                End Sub}
                        Play()
                        ' Each route must leave the player in state 1, and Stop must bring it back
                        ' to 0 before the next one is tried.
                        Assert.Equal(1, PlayerState())
                        Gui.Click(Main.StopBtn)
                        Assert.Equal(0, PlayerState())
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub SongDurationAndExportWriteAWaveOfTheSongsLength()
        Gui.Run(Sub()
                    Dim Main As MainFrm = Gui.MainWindow()
                    Gui.NewSong()
                    Dim Duration As SongDurationFrm = Global.WelvoFen.My.MyProject.Forms.SongDurationFrm
                    Duration.SelDurLst.SelectedIndex = 1
                    Gui.Click(Duration.OkBtn)
                    ' Entry 1 of the duration list gives 320 steps, half the 640 that two minutes
                    ' give.
                    Assert.Equal(320, EngineTests.Out(207))
                    Gui.Click(Global.WelvoFen.My.MyProject.Forms.TrackFrm.AddTrkBtn)
                    ' Two samples of 500 at the output rate give the "+2" stretch checked at the
                    ' end.
                    CurrentSong.Tracks(0).Channels(0).Sound = New SongEngine.SoundData With {.Rate = OutRate, .Left = {500, 500}, .Right = {500, 500}}
                    CallObject(103, 4, 0, 4, 0)
                    CallObject(208, 4, 0, 4, 4, 4, 8)

                    Dim FileName As String = Path.Combine(Path.GetTempPath(), "welvofen-export.wav")
                    Main.ExportWav.FileName = FileName
                    ' FileDialog.OnFileOk raises FileOk, so the export handler runs as if the save
                    ' dialog had been confirmed, without the dialog showing.
                    Gui.Raise(Main.ExportWav, "OnFileOk", New ComponentModel.CancelEventArgs())
                    Dim Sound As SongEngine.SoundData = ReadWave(File.ReadAllBytes(FileName))
                    Assert.Equal(CInt(320 * StepSeconds * OutRate), Sound.Left.Length)
                    Assert.Equal(OutRate, Sound.Rate)
                    Assert.Equal(CInt(Math.Round(4 * StepSeconds * OutRate)) & "+2", MixTests.Sounding(Sound.Left))
                End Sub)
    End Sub
End Class
