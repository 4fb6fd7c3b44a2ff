Imports WelvoFen

''' <summary>The track area: tracks, their controls and pattern blocks, through TrackFrm's own handlers.</summary>
Public Class TrackTests
    Private ReadOnly Property Trk As TrackFrm
        Get
            Return Global.WelvoFen.My.MyProject.Forms.TrackFrm
        End Get
    End Property

    ''' <summary>The top of a track's row in TrackPic, with the view scrolled to the top.</summary>
    Private Function RowTop(ByVal TrackNo As Integer) As Integer
        ' Scrolls to the first step and the top and redraws, so hover and click points match a
        ' fresh layout; the shared scroll fields stay changed.
        TrkDrawStrtY = 0
        TrkDrawStrtStpNo = 0
        Trk.ResizeTrackPanel()
        Trk.TrackDraw()
        ' Rows are 75 pixels high from the top, so track 1 starts at 75.
        Return TrackNo * 75
    End Function

    Private Function Int(ByVal Code As Integer, ByVal TrackNo As Integer) As Integer
        Dim Value As Integer
        ' Value starts at 0 and the helper returns what the call leaves in it.
        CallObject(Code, 4, TrackNo, 4, Value)
        Return Value
    End Function

    Private Function Blocks(ByVal TrackNo As Integer) As String
        Dim Text As New List(Of String)
        ' Each block reads as start+length, e.g. "10+8 40+8"; with no blocks the loop runs zero
        ' times and the text is empty.
        For B As Integer = 0 To Int(209, TrackNo) - 1
            Dim Start, Length As Integer
            CallObject(210, 4, TrackNo, 4, B, 4, Start, 4, Length)
            Text.Add(Start & "+" & Length)
        Next
        Return String.Join(" ", Text)
    End Function

    Private Function Selected() As Integer
        Dim Value As Integer
        CallObject(203, 4, Value)
        Return Value
    End Function

    <Fact>
    Public Sub AddTrackSelectsItAndAThirdIsRefusedWhileUnlicensed()
        Gui.Run(Sub()
                    Gui.NewSong()
                    Gui.Click(Trk.AddTrkBtn)
                    Assert.Equal(0, Selected())
                    Gui.Click(Trk.AddTrkBtn)
                    Assert.Equal(1, Selected())
                    ' The answer is set before the click, since the third add is expected to raise
                    ' a message; Settle then lets the refusal finish.
                    Gui.AnswerMessage("OK")
                    Gui.Click(Trk.AddTrkBtn)
                    Gui.Settle()
                    Dim Count As Integer
                    CallObject(201, 4, Count)
                    Assert.Equal(2, Count)
                    Assert.Equal(0, Int(223, 1))
                End Sub)
    End Sub

    <Fact>
    Public Sub RowClickSelectsAndHoverControlsDeleteToggleAndSetVolumeAndPan()
        Gui.Run(Sub()
                    Gui.NewSong()
                    Gui.Click(Trk.AddTrkBtn)
                    Gui.Click(Trk.AddTrkBtn)
                    Gui.Mouse(Trk.TrackPic, "Down", 300, RowTop(0) + 30)
                    Assert.Equal(0, Selected())

                    ' Hover points for track 1 are measured from its row top plus the channel
                    ' panel's height.
                    Dim Top As Integer = RowTop(1) + ChannelPanelHeight()
                    Gui.Mouse(Trk.TrackPic, "Move", 85, Top + 30)
                    Assert.True(Trk.TrkOnOffBtn.Visible)
                    Gui.Click(Trk.TrkOnOffBtn)
                    Assert.Equal(0, Int(218, 1))

                    Gui.Mouse(Trk.TrackPic, "Move", 15, Top + 20)
                    Dim SliderTop As Integer = Trk.VolSliderPic.Top
                    Gui.Mouse(Trk.VolSliderPic, "Down", 2, 5)
                    ' Down at 5 and Move to -5 drag the slider 10 pixels up. Each pixel counts 4
                    ' down from 200 at the top: with SliderTop 30 the slider ends at 20 and the
                    ' volume at 200 - 20 * 4 = 120.
                    Gui.Mouse(Trk.VolSliderPic, "Move", 2, -5)
                    Gui.Mouse(Trk.VolSliderPic, "Up", 2, -5)
                    Assert.Equal(200 - (SliderTop - 10) * 4, Int(220, 1))

                    Gui.Mouse(Trk.TrackPic, "Move", 40, Top + 55)
                    Dim Range As Integer = Trk.TrkPanPic.Width - Trk.PanSliderPic.Width
                    Dim SliderLeft As Integer = Trk.PanSliderPic.Left
                    Gui.Mouse(Trk.PanSliderPic, "Down", 2, 2)
                    ' The pan slider moves 10 pixels right, and its left edge across Range maps to
                    ' -20 .. 20: with Range 100 and SliderLeft 40, (40 + 10) / 100 * 40 - 20 = 0.
                    Gui.Mouse(Trk.PanSliderPic, "Move", 12, 2)
                    Gui.Mouse(Trk.PanSliderPic, "Up", 12, 2)
                    Assert.Equal(CInt((SliderLeft + 10) / Range * 40 - 20), Int(221, 1))

                    Gui.Mouse(Trk.TrackPic, "Move", 85, Top + 10)
                    Assert.True(Trk.DelTrkBtn.Visible)
                    Gui.Click(Trk.DelTrkBtn)
                    Dim Count As Integer
                    CallObject(201, 4, Count)
                    Assert.Equal(1, Count)
                End Sub)
    End Sub

    Private Function ChannelPanelHeight() As Integer
        Dim Wd, Ht As Integer
        CalculateChnlPnlWdHt(Wd, Ht)
        Return Ht
    End Function

    ''' <summary>Copies with the hovered block's right-click menu, then pastes with TrackPic's at X, Y.</summary>
    Private Sub CopyAndPaste(ByVal X As Integer, ByVal Y As Integer)
        Gui.Mouse(Trk.PtnBlkPic, "Down", 5, 5, MouseButtons.Right)
        ' The same first menu item is clicked twice; opened from the block it copies, opened from
        ' TrackPic it pastes at the click point.
        Trk.PtnBlkMnu.Items(0).PerformClick()
        Gui.Mouse(Trk.TrackPic, "Down", X, Y, MouseButtons.Right)
        Trk.PtnBlkMnu.Items(0).PerformClick()
        Trk.PtnBlkMnu.Close()
    End Sub

    <Fact>
    Public Sub BlocksAreAddedHoveredCopiedPastedDraggedAndDeleted()
        Gui.Run(Sub()
                    Gui.NewSong()
                    Gui.Click(Trk.AddTrkBtn)
                    Dim Top As Integer = RowTop(0)
                    ' Steps are 5 pixels wide from x 100, so x 150 adds a block at step 10 and x
                    ' 300 one at 40, each 8 steps long; the click at x 100 adds nothing, as the
                    ' expected list shows.
                    Gui.Mouse(Trk.TrackPic, "Down", 150, Top + 30)
                    Trk.TrackDraw()
                    Gui.Mouse(Trk.TrackPic, "Down", 100 + 40 * 5, Top + 30)
                    Trk.TrackDraw()
                    Gui.Mouse(Trk.TrackPic, "Down", 100, Top + 30)
                    Assert.Equal("10+8 40+8", Blocks(0))

                    Gui.Mouse(Trk.TrackPic, "Move", 155, Top + 30)
                    Assert.True(Trk.PtnBlkPic.Visible)
                    ' Hovering at x 155, inside the block from step 10, shows PtnBlkPic and names
                    ' that block in DisplayLbl.
                    Assert.StartsWith("Patternblock No:0, Step No: 10, Minute:0, Second: 2", Gui.MainWindow().DisplayLbl.Text)

                    ' x 250 is step 30, where the copy lands.
                    CopyAndPaste(150 + 20 * 5, Top + 30)
                    Assert.Equal("10+8 30+8 40+8", Blocks(0))

                    Gui.Mouse(Trk.TrackPic, "Move", 100 + 40 * 5 + 5, Top + 30)
                    Gui.Mouse(Trk.PtnBlkPic, "Down", 0, 5)
                    ' The drag to x 20 moves the block from 40 to 45, the same 5 steps
                    ' DragCtrlGroup gets from Steps * 5 - 5.
                    Gui.Mouse(Trk.PtnBlkPic, "Move", 20, 5)
                    Gui.Mouse(Trk.PtnBlkPic, "Up", 5, 5)
                    Assert.Equal("10+8 30+8 45+8", Blocks(0))

                    Gui.Mouse(Trk.TrackPic, "Move", 100 + 30 * 5 + 5, Top + 30)
                    Gui.Click(Trk.DelPtnBlkBtn)
                    Assert.Equal("10+8 45+8", Blocks(0))
                End Sub)
    End Sub

    ''' <summary>Holds Ctrl while clicking the block at each TrackPic point, then releases it.</summary>
    Private Sub CtrlClick(ByVal Points As Point())
        Dim Main As MainFrm = Gui.MainWindow()
        ' A Ctrl press as Mono reports it: the key code with the modifier bit.
        Gui.Raise(Main, "OnKeyDown", New KeyEventArgs(Keys.ControlKey Or Keys.Control))
        For Each Block As Point In Points
            ' The hover moves PtnBlkPic onto the block under the point, so Down and Up at (0, 5)
            ' land on that block.
            Gui.Mouse(Trk.TrackPic, "Move", Block.X, Block.Y)
            Gui.Mouse(Trk.PtnBlkPic, "Down", 0, 5)
            Gui.Mouse(Trk.PtnBlkPic, "Up", 0, 5)
        Next
        Gui.Raise(Main, "OnKeyUp", New KeyEventArgs(Keys.ControlKey))
    End Sub

    ''' <summary>Ctrl-clicks the blocks at the points, then drags the last one Steps steps right (5 pixels a step).</summary>
    Private Sub DragCtrlGroup(ByVal Steps As Integer, ByVal ParamArray Points As Point())
        CtrlClick(Points)
        Gui.Mouse(Trk.PtnBlkPic, "Down", 0, 5)
        ' After CtrlClick, PtnBlkPic sits on the last point's block; for Steps 5 the move is to x
        ' 20.
        Gui.Mouse(Trk.PtnBlkPic, "Move", Steps * 5 - 5, 5)
        Gui.Mouse(Trk.PtnBlkPic, "Up", 5, 5)
    End Sub

    <Fact>
    Public Sub CtrlClickedBlocksDragTogether()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    Dim Top As Integer = RowTop(0)
                    Gui.Mouse(Trk.TrackPic, "Down", 150, Top + 30)
                    Trk.TrackDraw()
                    ' Blocks at steps 10 and 30 are both Ctrl-clicked, so the 5-step drag moves
                    ' both.
                    Gui.Mouse(Trk.TrackPic, "Down", 250, Top + 30)
                    DragCtrlGroup(5, New Point(155, Top + 30), New Point(255, Top + 30))
                    Assert.Equal("15+8 35+8", Blocks(0))
                End Sub)
    End Sub

    <Fact>
    Public Sub ACtrlGroupOnTwoTracksKeepsEachBlockOnItsTrack()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    Gui.Click(Trk.AddTrkBtn)
                    CallObject(208, 4, 0, 4, 10, 4, 8)
                    CallObject(208, 4, 0, 4, 90, 4, 16)
                    CallObject(208, 4, 1, 4, 20, 4, 8)
                    Dim Top As Integer = RowTop(0)
                    ' x 555 hovers the block from step 90 on track 0 and x 205 on row 1 the block
                    ' from 20 on track 1; the block at 10 is not clicked and stays put.
                    DragCtrlGroup(10, New Point(555, Top + 30), New Point(205, Top + 75 + 30))
                    Assert.Equal("10+8 100+16", Blocks(0))
                    Assert.Equal("30+8", Blocks(1))
                End Sub)
    End Sub

    <Fact>
    Public Sub ACopiedGroupOnTwoTracksPastesEachBlockOnItsTrackWithItsLength()
        Gui.Run(Sub()
                    Gui.NewBeatTrack()
                    Gui.Click(Trk.AddTrkBtn)
                    CallObject(208, 4, 0, 4, 10, 4, 16)
                    CallObject(208, 4, 1, 4, 20, 4, 8)
                    Dim Top As Integer = RowTop(0)
                    CtrlClick({New Point(155, Top + 30), New Point(205, Top + 75 + 30)})
                    ' The group is pasted at x 400, step 60: the expected values put the
                    ' right-clicked block, track 1's, at 60 and track 0's 10 steps earlier at 50,
                    ' each keeping its track and length.
                    CopyAndPaste(200 + 40 * 5, Top + 30)
                    Assert.Equal("10+16 50+16", Blocks(0))
                    Assert.Equal("20+8 60+8", Blocks(1))
                End Sub)
    End Sub

    <Fact>
    Public Sub ScrollButtonsKeepTheViewWithinTheSong()
        Gui.Run(Sub()
                    Gui.NewSong()
                    Gui.Click(Trk.AddTrkBtn)
                    RowTop(0)
                    ' Steps that fit right of TrkLeftSpace; with a width of 600, TrkLeftSpace 100
                    ' and 5 pixels a step, that is 100.
                    Dim Visible As Integer = (Trk.TrackPic.Width - Trk.TrkLeftSpace) \ NoteLengthTrkPix
                    For I As Integer = 1 To 100
                        Gui.Click(Trk.TrkMovLft)
                    Next
                    ' A hundred clicks of TrkMovLft stop at the last full view of the 160-step
                    ' song; with 100 visible that is step 60, and TrkMovRght then goes back 5.
                    Assert.Equal(160 - Visible, TrkDrawStrtStpNo)
                    Gui.Click(Trk.TrkMovRght)
                    Assert.Equal(155 - Visible, TrkDrawStrtStpNo)
                    Gui.Click(Trk.TrkMoveUp)
                    Assert.Equal(0, TrkDrawStrtY)
                End Sub)
    End Sub
End Class
