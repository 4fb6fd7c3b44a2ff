Imports WelvoFen

''' <summary>The channel panel and the piano roll of the selected beat track, through their own handlers.</summary>
Public Class ChannelTests
    ''' <summary>
    ''' The form's default instance, whose handlers the tests drive.
    ''' </summary>
    Private ReadOnly Property Chn As ChannelFrm
        Get
            Return Global.WelvoFen.My.MyProject.Forms.ChannelFrm
        End Get
    End Property

    Private ReadOnly Property Pno As Piano
        Get
            Return Global.WelvoFen.My.MyProject.Forms.Piano
        End Get
    End Property

    <Fact>
    Public Sub ChannelsAreAddedActivatedAndDeletedAndAThirdIsRefusedWhileUnlicensed()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    Gui.Click(Chn.AddChnlBtn)
                    ' The first Add gives a value of 2 from 113, and 114 reports 1 for the new
                    ' channel.
                    Assert.Equal(2, EngineTests.Out(113))
                    Assert.Equal(1, EngineTests.Out(114))
                    ' The message box from the refused third Add is answered with OK ahead of the
                    ' click, and 113 must stay at 2.
                    Gui.AnswerMessage("OK")
                    Gui.Click(Chn.AddChnlBtn)
                    Gui.Settle()
                    Assert.Equal(2, EngineTests.Out(113))

                    Gui.Mouse(Chn.ChannelPic, "Down", 3, 20)
                    Assert.Equal(0, EngineTests.Out(114))
                    Gui.Click(Chn.PlyCurChnlBtn)

                    ' A y offset of the pitch map panel's height plus 15 falls in the second
                    ' channel's row, so the delete button appears tagged with index 1.
                    Gui.Mouse(Chn.ChannelPic, "Move", 15, Pno.PitchMapPnl.Height + 15)
                    Assert.True(Chn.DelChnlBtn.Visible)
                    Assert.Equal(1, Chn.DelChnlBtn.Tag)
                    Gui.Click(Chn.DelChnlBtn)
                    Assert.Equal(1, EngineTests.Out(113))
                End Sub)
    End Sub

    <Fact>
    Public Sub StepsBoxSetsStepsAndOthersTakesOnlyAPositiveNumberUpTo64()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    Chn.BeatsCntCmbo.SelectedItem = "16"
                    Assert.Equal(16, EngineTests.Out(120, -1))
                    ' The answer is queued before Others is chosen; 100 is capped to 64.
                    Gui.AnswerInput("100")
                    Chn.BeatsCntCmbo.SelectedItem = "Others"
                    Assert.Equal(64, EngineTests.Out(120, -1))
                    ' Each rejected answer (text, empty or zero) must leave the 32 steps chosen
                    ' just before.
                    For Each Answer As String In {"abc", "", "0"}
                        Chn.BeatsCntCmbo.SelectedItem = "32"
                        Gui.AnswerInput(Answer)
                        Chn.BeatsCntCmbo.SelectedItem = "Others"
                        Assert.Equal(32, EngineTests.Out(120, -1))
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub PianoRollPlacesLengthensPinsDeletesNotesAndScrollsTheKeyboard()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    Dim High, Low As Integer
                    ' A higher key is drawn above a lower one, so key 10's row lies above key 5's.
                    Pno.GetYusingKeyNo(10, High)
                    Pno.GetYusingKeyNo(5, Low)
                    Assert.InRange(High, 0, Low - 1)
                    For Each Note As Point In {New Point(0, High), New Point(1, High), New Point(2, Low), New Point(3, Low)}
                        ' Columns are 38 pixels wide; the +5 and +2 offsets keep the click inside
                        ' the cell. Four notes are placed in columns 0 to 3.
                        Gui.Mouse(Pno.PitchMapPic, "Click", Note.X * 38 + 5, Note.Y + 2)
                    Next
                    Gui.Mouse(Pno.KeyBoardPic, "Down", 5, High + 2)

                    Gui.Mouse(Pno.PitchMapPic, "Move", 10, High + 2)
                    ' Hovering over the first note ties the duration bar to note index 0.
                    Assert.Equal(0, Pno.DurationPic.Tag)
                    Gui.Mouse(Pno.DurationPic, "Down", Pno.DurationPic.Width - 5, 3)
                    ' Dragging the right end of the duration bar to x 76 sets the first note's
                    ' length to 26.
                    Gui.Mouse(Pno.DurationPic, "Move", 76, 3)
                    Gui.Mouse(Pno.DurationPic, "Up", 76, 3)

                    Gui.Mouse(Pno.PitchMapPic, "Move", 38 + 30, High + 2)
                    Gui.Click(Pno.PinBtn)
                    ' The note in column 2 is deleted, leaving three notes: column 1 pinned, and
                    ' column 3 at position 48.
                    Gui.Mouse(Pno.PitchMapPic, "Move", 2 * 38 + 10, Low + 2)
                    Gui.Click(Pno.DelBtn)

                    Dim Count As Integer
                    Dim Notes(3) As FmBeatSimpleTyp
                    ' The buffer has room for four records; the byte size is four times the record
                    ' length.
                    CallObject(104, 4, Count, 4 * Len(Notes(0)), Notes(0))
                    Assert.Equal(3, Count)
                    ' Positions run 16 to a column, so columns 0, 1 and 3 give 0, 16 and 48.
                    Assert.Equal({"10@0x26p0", "10@16x16p1", "5@48x16p0"},
                                 Notes.Take(3).Select(Function(N) N.Key & "@" & N.Position & "x" & N.NoteLength & "p" & N.Pined))

                    Gui.Click(Pno.MovUpBtn)
                    ' The up click gives -118 and the down click gives -222, a step of 104 per
                    ' click.
                    Assert.Equal(-118, EngineTests.Out(116))
                    Gui.Click(Pno.MovDwnBtn)
                    Assert.Equal(-222, EngineTests.Out(116))
                End Sub)
    End Sub
    <Fact>
    Public Sub WithManyStepsTheArrowsScrollTheGridToTheLastStepAndBack()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    For Each Steps As String In {"16", "64"}
                        ' A new step count draws the grid from its first step.
                        Chn.BeatsCntCmbo.SelectedItem = Steps
                        ' The channel panel ends within the track area that shows it.
                        Assert.InRange(Chn.ChannelPanel.Right, 0, Global.WelvoFen.My.MyProject.Forms.TrackFrm.TrackPic.Width)
                        Assert.True(Pno.ScrlRight.Visible)
                        Assert.False(Pno.ScrlLft.Visible)
                        ' Up to 64 right clicks stop once the right arrow hides, which is the last
                        ' visible step.
                        For Clicks As Integer = 1 To 64
                            If Pno.ScrlRight.Visible Then Gui.Click(Pno.ScrlRight)
                        Next
                        Assert.False(Pno.ScrlRight.Visible)
                    Next
                    Dim Row As Integer
                    Pno.GetYusingKeyNo(10, Row)
                    ' A click near the right edge after scrolling lands on the last of 64 steps,
                    ' at position 63 × 16 = 1008.
                    Gui.Mouse(Pno.PitchMapPic, "Click", Pno.PitchMapPic.Width - 30, Row + 2)
                    Dim Count As Integer
                    Dim Notes(0) As FmBeatSimpleTyp
                    CallObject(104, 4, Count, 4 * Len(Notes(0)), Notes(0))
                    Assert.Equal("1:10@1008", Count & ":" & Notes(0).Key & "@" & Notes(0).Position)
                    For Clicks As Integer = 1 To 64
                        If Pno.ScrlLft.Visible Then Gui.Click(Pno.ScrlLft)
                    Next
                    ' Scrolling left back to the start brings the first drawn step to 0 and
                    ' restores the arrows to their starting visibility.
                    Assert.Equal(0, StepDrawStartNo)
                    Assert.True(Pno.ScrlRight.Visible And Not Pno.ScrlLft.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub EachStepNumberStandsOverItsOwnColumn()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    Dim Labels As New Bitmap(Pno.BeatNumPic.Image)
                    Dim Starts As New List(Of Integer)
                    ' Blank starts above 8 so that the first lit column counts as the start of a
                    ' label. Afterwards, a label starts only after more than 8 unlit columns.
                    Dim Blank As Integer = 99
                    For X As Integer = 0 To Labels.Width - 1
                        Dim Column As Integer = X
                        Dim Lit As Boolean = Enumerable.Range(0, Labels.Height).Any(Function(Y) Labels.GetPixel(Column, Y).GetBrightness() > 0.8)
                        If Lit And Blank > 8 Then Starts.Add(X)
                        Blank = If(Lit, 0, Blank + 1)
                    Next
                    Assert.Equal(8, Starts.Count)
                    For N As Integer = 0 To 7
                        ' Label N must begin 0 to 8 pixels right of its column's left edge at
                        ' 38×N.
                        Assert.InRange(Starts(N) - 38 * N, 0, 8)
                    Next
                End Sub)
    End Sub

    <Fact>
    Public Sub ANoteOnTheTopCKeepsItsRowWhenTheKeyboardScrolls()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    For Clicks As Integer = 1 To 3
                        ' Three up clicks bring key 43's row onto the grid so it can be clicked.
                        Gui.Click(Pno.MovUpBtn)
                    Next
                    Dim Row As Integer
                    Pno.GetYusingKeyNo(43, Row)
                    Gui.Mouse(Pno.PitchMapPic, "Click", 5, Row + 2)
                    Assert.Equal(43, EngineTests.Notes()(0).Key)
                    For Clicks As Integer = 1 To 3
                        Gui.Click(Pno.MovDwnBtn)
                    Next
                    Pno.GetYusingKeyNo(43, Row)
                    ' After scrolling back down, key 43's row must equal the value reported by
                    ' 116.
                    Assert.Equal(EngineTests.Out(116), Row)
                End Sub)
    End Sub

    <Fact>
    Public Sub AClickOnANoteSoundsItsOwnKey()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    Dim Flat As Single() = Enumerable.Repeat(1000.0F, 1000).ToArray()
                    ' The channel is given 1000 flat frames at the output rate, so there is a
                    ' sound to play.
                    CurrentSong.Tracks(0).Channels(0).Sound = New SongEngine.SoundData With {.Rate = OutRate, .Left = Flat, .Right = Flat}
                    Dim Player As PlaySoundCls = SoundTests.Player()
                    For Each Key As Integer In {10, 5}
                        Dim Row As Integer
                        Pno.GetYusingKeyNo(Key, Row)
                        ' Each note is placed in the column equal to its key, so keys 10 and 5
                        ' land in different columns.
                        Gui.Mouse(Pno.PitchMapPic, "Click", Key * 38 + 5, Row + 2)
                        Gui.Mouse(Pno.PitchMapPic, "Move", Key * 38 + 10, Row + 2)
                        Gui.Mouse(Pno.DurationPic, "Down", 5, 3)
                        ' The count is read after the press on the duration bar. The direct call
                        ' with the same key must leave it unchanged.
                        Dim Heard As Integer = Player.PlayingWaveINos
                        CallObject(110, 4, Key)
                        Assert.Equal(Player.PlayingWaveINos, Heard)
                    Next
                End Sub)
    End Sub
End Class
