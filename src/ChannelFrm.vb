''' <summary>
''' Draws every channel as a stacked strip on one off-screen bitmap, expands the active channel to
''' hold the piano pitch map, instrument panel and a properties panel, and maps clicks on the strips
''' back to channel requests. Channel data comes from CallObject requests, which report success by
''' returning 1. DrawChannels rebuilds ChnlScreenMap, a flat array of hit rectangles that the mouse
''' handlers search with GetScreenObjectAtMousePostion. ResizeChnlImg must run before drawing,
''' because it recreates ChannelImg and ChannelGph at the picture box's current size. After a
''' channel is added, selected, deleted or played, handlers send a request and then redraw the
''' strips, the piano keyboards or TrackFrm.
''' </summary>
Public Class ChannelFrm
    Public Structure FmDataChannelTyp
        Dim BeatCount As Integer
        Dim CatgName As String
        Dim InstrName As String
        Dim SndName As String
        Dim Edited As Integer
    End Structure
    Public Structure FmDataTrackTyp
        ''' <summary>
        ''' Channels is a single FmDataChannelTyp, not an array, so a track record carries the data
        ''' of one channel only.
        ''' </summary>
        Dim StepCount As Integer
        Dim ChannelCount As Integer
        Dim ChannelCur As Integer
        Dim PtnBlkCnt As Integer
        Dim IsOn As Integer
        Dim Volume As Integer
        Dim Pan As Integer
        Dim EditedPtn As Integer
        Dim EditedTrk As Integer
        Dim TrackName As String
        Dim Channels As FmDataChannelTyp
    End Structure

    ''' <summary>
    ''' The locals of the same name in AddChnlBtn_ClickUser and DrawChannels shadow this field, so
    ''' neither method reads or writes it.
    ''' </summary>
    Private ChannelCount As Integer
    ''' <summary>
    ''' Canvas for all strips; ChannelGph draws into it, and ResizeChnlImg replaces both together
    ''' whenever the box changes size.
    ''' </summary>
    Private ChannelImg As Bitmap
    Private ChannelGph As Graphics
    ''' <summary>
    ''' Three blocks of ChannelCount entries: delete icons at 0..n-1, play icons at n..2n-1 and
    ''' whole strips at 2n..3n-1, so a channel's index recurs at the same offset in each block.
    ''' </summary>
    Private ChnlScreenMap() As ScreenObjectType
    Private ChnlScreenMapCnt As Integer
    ''' <summary>
    ''' Pixel height of a collapsed strip; only the active strip grows, to the pitch map's height.
    ''' </summary>
    Private ChannelHt As Integer = 30
    Private Sub ChannelFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeChannel()
    End Sub
    Public Sub InitializeChannel()
        ' Sizing runs first so ChannelPic already has its final bounds when the shared panels are
        ' moved into it.
        ResizeChnlImg()
        ' These panels become children of ChannelPic so that DrawChannels can place them in
        ' picture-box coordinates on the active strip.
        Piano.PitchMapPnl.Parent = ChannelPic
        InstrumentChooser.InstrumentChoosenPnl.Parent = ChannelPic
        ' The properties panel goes in behind the box at its left edge, before DrawChannels reads its Left.
        CurChnlPrptyPnl.Parent = ChannelPic
        CurChnlPrptyPnl.Left = 0

    End Sub
    Public Sub ResizeChnlImg()

        CalculateChnlPnlWdHt(ChannelPanel.Width, ChannelPanel.Height)
        ' The box fills the panel below the add button. With a 400-pixel panel and a 25-pixel
        ' button it is 350 tall, with its top at 35.
        ChannelPic.Height = ChannelPanel.Height - AddChnlBtn.Height * 2
        ChannelPic.Width = ChannelPanel.Width - 30
        ChannelPic.Top = AddChnlBtn.Height + 10
        ChannelPic.Left = 10
        ' The old bitmap goes unless it is on screen, where DrawChannels replaces it.
        If ChannelImg IsNot Nothing AndAlso ChannelImg IsNot ChannelPic.Image Then ChannelImg.Dispose()
        If ChannelGph IsNot Nothing Then ChannelGph.Dispose()
        ' The Bitmap constructor throws if the box has zero width or height, so the panel must be
        ' large enough before this runs.
        ChannelImg = New Bitmap(ChannelPic.Width, ChannelPic.Height)
        ChannelGph = Graphics.FromImage(ChannelImg)
        Piano.ResizePitchMap()

    End Sub

    Private Sub AddChnlBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddChnlBtn.ClickUser
        Dim ChannelCount As Integer
        ' 38 pixels matches the width of one step used by DrawChannels.
        Piano.DurationPic.Width = 38
        CallObject(113, Len(ChannelCount), ChannelCount)
        ' The message appears when LicensingIsSucessful is 0, or when it is 2 and exactly two
        ' channels exist.
        If LicensingIsSucessful = 0 Or (LicensingIsSucessful = 2 And ChannelCount = 2) Then
            MsgBox("Only Two Channels Are Allowed, Please Register To Enjoy All The Features.", MsgBoxStyle.Information, "Unlisenced User")
        End If

        MainFrm.Cursor = Cursors.WaitCursor
        ' Only a successful add rebuilds the strip canvas and the track view, and clears the three
        ' chooser selections to -1.
        If CallObject(101) = 1 Then
            Dim DefStrtY2 As Integer = Piano.DefStartY
            CallObject(115, Len(DefStrtY2), DefStrtY2)
            ResizeChnlImg()
            TrackFrm.ResizeTrackPanel()
            TrackFrm.TrackDraw()
            InstrumentChooser.CategoryChoosen = -1
            InstrumentChooser.InstrumentChoosen = -1
            InstrumentChooser.SoundChoosen = -1
        End If
        MainFrm.Cursor = Cursors.Default
    End Sub
    Private Sub SetCurChnlPrptys()
        ' The panel takes the pitch map's height and is 20 pixels wider than the instrument panel,
        ' so its background lines up with the expanded strip.
        CurChnlPrptyPnl.Height = Piano.PitchMapPnl.Height
        CurChnlPrptyPnl.Width = InstrumentChooser.InstrumentChoosenPnl.Width + 20
        CurChnlPrptyPic.Height = CurChnlPrptyPnl.Height
        CurChnlPrptyPic.Width = CurChnlPrptyPnl.Width
        Dim tmpGph As Graphics
        Dim tmpImage As Bitmap

        tmpImage = New Bitmap(CurChnlPrptyPic.Width, CurChnlPrptyPic.Height)
        tmpGph = Graphics.FromImage(tmpImage)
        ' The background has the beat-number strip drawn at the top and at the bottom, with the
        ' piano map image stretched into the space between them.
        tmpGph.DrawImage(Piano.BeatsNumImage.Image, 0, 0, tmpImage.Width, Piano.BeatNumPic.Height)
        tmpGph.DrawImage(Piano.PianoMapImage.Image, 0, Piano.BeatNumPic.Height + 1, tmpImage.Width, tmpImage.Height - Piano.BeatNumPic.Height)
        tmpGph.DrawImage(Piano.BeatsNumImage.Image, 0, tmpImage.Height - Piano.BeatNumPic.Height, tmpImage.Width, Piano.BeatNumPic.Height)
        tmpGph.Dispose()
        ' The previous background is disposed before being replaced, so each redraw keeps just one
        ' bitmap for this box.
        If CurChnlPrptyPic.Image IsNot Nothing Then CurChnlPrptyPic.Image.Dispose()
        CurChnlPrptyPic.Image = tmpImage

    End Sub
    ''' <summary>
    ''' Returns early when a request does not return 1. An exit at the step-count request comes
    ''' after the ReDim, so it leaves ChnlScreenMap empty and the old image on screen.
    ''' </summary>
    Public Sub DrawChannels()
        Dim Result As Integer
        Dim ActiveChannel As Integer
        Dim ChannelCount As Integer
        Dim CurChannel As Integer
        Dim ChnlDrawHt As Integer
        Dim ChnlDrawTop As Integer
        Dim ChnlDrawLeft As Integer
        Dim PtnWdth As Integer
        Dim CurChnlDelPosn As Integer
        Dim CurChnlDelPosnTop As Integer
        Dim CurChnlPlayPosn As Integer
        Dim CurChnlPlayPosnTop As Integer
        Dim ChnlBeatCnt As Integer
        Dim CurChnlExtraHt As Integer

        ' A fresh canvas gives a blank background, so strips from the previous frame do not show
        ' through.
        ResizeChnlImg()
        Result = CallObject(113, Len(ChannelCount), ChannelCount)
        If Result <> 1 Then Exit Sub
        InstrumentChooser.InstrumentChoosenPnl.Visible = True
        Result = CallObject(114, Len(ActiveChannel), ActiveChannel)
        If Result <> 1 Then Exit Sub
        ChnlScreenMapCnt = ChannelCount * 3
        ReDim ChnlScreenMap(ChnlScreenMapCnt)
        Dim StepCount As Integer
        CurChnlExtraHt = 0
        ' StepCount sets the pattern width for every strip, so it is fetched once, before the
        ' loop.
        Result = CallObject(120, Len(-1), -1, Len(StepCount), StepCount)
        If Result <> 1 Then Exit Sub
        For CurChannel = 0 To ChannelCount - 1
            ' Patterns start to the right of the properties panel and keyboard column. With a
            ' panel at 0 that is 120 wide and a 40-pixel keyboard, this is 160.
            ChnlDrawLeft = Piano.KeyBrdPnl.Width + CurChnlPrptyPnl.Left + CurChnlPrptyPnl.Width
            ' Strips are 35 pixels apart starting at 5. CurChnlExtraHt stays 0 until the
            ' active channel is drawn, then pushes every later strip down.
            ChnlDrawTop = 5 + CurChannel * (ChannelHt + 5) + CurChnlExtraHt
            ' Each step is 38 pixels wide, so 16 steps give 608.
            PtnWdth = StepCount * 38
            ChnlDrawHt = ChannelHt
            If CurChannel = ActiveChannel Then
                ' The buttons sit on the properties background, just below its beat-number strip,
                ' and only on the active channel.
                DelCurChnlBtn.Parent = CurChnlPrptyPic
                PlyCurChnlBtn.Parent = CurChnlPrptyPic
                DelCurChnlBtn.Top = Piano.BeatNumPic.Height + 5
                PlyCurChnlBtn.Top = DelCurChnlBtn.Top
                DelCurChnlBtn.Left = 10
                ' The click handlers read the channel index from these Tags.
                PlyCurChnlBtn.Tag = CurChannel
                DelCurChnlBtn.Tag = CurChannel
                ' Must run before the pitch map is placed, because PitchMapPnl.Left below uses the
                ' panel width set here.
                SetCurChnlPrptys()
                ' Worked example with a PitchMapPnl height of 150: this gives 120, so ChnlDrawHt
                ' becomes 30 + 90 = 120 and each following strip moves down by 120.
                CurChnlExtraHt = Piano.PitchMapPnl.Height - ChannelHt
                ChnlDrawHt = ChnlDrawHt + (CurChnlExtraHt - ChannelHt)
                Piano.PitchMapPnl.Top = ChnlDrawTop
                Piano.PitchMapPnl.Left = CurChnlPrptyPnl.Left + CurChnlPrptyPnl.Width
                Piano.PitchMapPnl.Visible = True
                Piano.DrawBeatsNum()
                Piano.DrawOnPitchMap()
                ' The instrument panel goes 5 pixels below the delete and play buttons, inside the
                ' expanded strip.
                InstrumentChooser.InstrumentChoosenPnl.Top = ChnlDrawTop + DelCurChnlBtn.Top + DelCurChnlBtn.Height + 5
                CurChnlPrptyPnl.Parent = ChannelPic
                CurChnlPrptyPnl.Top = Piano.PitchMapPnl.Top
                CurChnlPrptyPnl.Left = 0
                CurChnlPrptyPnl.Visible = True
            End If
            ' Only the pattern background stretches to ChnlDrawHt; the left-side images keep the
            ' collapsed ChannelHt.
            ChannelGph.DrawImage(ChnlPic.Image, ChnlDrawLeft, ChnlDrawTop, PtnWdth, ChnlDrawHt)
            ChannelGph.DrawImage(ChnlLeftPic.Image, CurChnlPrptyPnl.Left, ChnlDrawTop, CurChnlPrptyPnl.Width, ChannelHt)

            ChannelGph.DrawImage(ChnlLeftKbPic.Image, ChnlDrawLeft - Piano.KeyBrdPnl.Width, ChnlDrawTop, Piano.KeyBrdPnl.Width, ChannelHt)

            ' The play icon ends where the keyboard column begins. With ChnlDrawLeft 160, keyboard
            ' 40 and PlayPic 20 it sits at x 100.
            CurChnlPlayPosn = ChnlDrawLeft - PlayPic.Width - Piano.KeyBrdPnl.Width
            CurChnlPlayPosnTop = ChnlDrawTop

            CurChnlDelPosn = 10 'channel left
            CurChnlDelPosnTop = ChnlDrawTop

            'Delete ChannelBtn
            ChannelGph.DrawImage(DelPic.Image, CurChnlDelPosn, CurChnlDelPosnTop, DelPic.Width, DelPic.Height)
            'play channel
            ChannelGph.DrawImage(PlayPic.Image, CurChnlPlayPosn, CurChnlPlayPosnTop, PlayPic.Width, PlayPic.Height)


            'creating screen map for Delete Channel btn
            ChnlScreenMap(CurChannel).left = CurChnlDelPosn
            ChnlScreenMap(CurChannel).right = CurChnlDelPosn + DelPic.Width
            ChnlScreenMap(CurChannel).top = CurChnlDelPosnTop
            ChnlScreenMap(CurChannel).bottom = CurChnlDelPosnTop + DelPic.Height
            ChnlScreenMap(CurChannel).ItemType = 2
            ChnlScreenMap(CurChannel).ItemNo = CurChannel
            'creating screen map for Play Channel btn
            ChnlScreenMap(CurChannel + ChannelCount).left = CurChnlPlayPosn
            ChnlScreenMap(CurChannel + ChannelCount).right = CurChnlPlayPosn + PlayPic.Width
            ChnlScreenMap(CurChannel + ChannelCount).top = CurChnlPlayPosnTop
            ChnlScreenMap(CurChannel + ChannelCount).bottom = CurChnlPlayPosnTop + PlayPic.Height
            ChnlScreenMap(CurChannel + ChannelCount).ItemType = 3
            ChnlScreenMap(CurChannel + ChannelCount).ItemNo = CurChannel
            'creating screenmap for pattern blk
            ChnlScreenMap(CurChannel + (ChannelCount * 2)).left = ChnlDrawLeft - Piano.KeyBrdPnl.Width - CurChnlPrptyPnl.Width
            ChnlScreenMap(CurChannel + (ChannelCount * 2)).right = ChnlScreenMap(CurChannel + (ChannelCount * 2)).left + PtnWdth + Piano.KeyBrdPnl.Width + CurChnlPrptyPnl.Width
            ChnlScreenMap(CurChannel + (ChannelCount * 2)).top = ChnlDrawTop
            ' ChnlDrawHt is used so the taller active strip stays clickable over its full height.
            ChnlScreenMap(CurChannel + (ChannelCount * 2)).bottom = ChnlDrawTop + ChnlDrawHt
            ChnlScreenMap(CurChannel + (ChannelCount * 2)).ItemType = 1
            ChnlScreenMap(CurChannel + (ChannelCount * 2)).ItemNo = CurChannel

            ChnlBeatCnt = 0
            ' The first call only learns the beat count. The second call passes a buffer of
            ' ChnlBeatCnt records, sized in bytes, to be filled.
            Result = CallObject(112, Len(CurChannel), CurChannel, Len(ChnlBeatCnt), ChnlBeatCnt)
            Dim Beats() As FmBeatSimpleTyp
            ' Channels with no beats get only their background, with no note blocks.
            If Result = 1 AndAlso ChnlBeatCnt <> 0 Then
                ReDim Beats(ChnlBeatCnt - 1)
                CallObject(112, Len(CurChannel), CurChannel, Len(ChnlBeatCnt), ChnlBeatCnt, ChnlBeatCnt * Len(Beats(0)), Beats(0))
                Dim BlockImage As Bitmap
                Dim BlockGph As Graphics
                ' PtnWdth must be positive here, or the Bitmap constructor throws.
                BlockImage = New Bitmap(PtnWdth, ChnlDrawHt)
                BlockGph = Graphics.FromImage(BlockImage)
                Dim MaxKey As Integer
                Dim MinKey As Integer
                Dim YPosnBeat As Integer
                Dim XPosnBeat As Integer

                ' The key range is needed before any note is placed, so that the highest and
                ' lowest keys span the strip height.
                Call GetMaxNdMinKeys(MaxKey, MinKey, Beats, ChnlBeatCnt)

                Dim Range As Integer
                Dim Wdth As Integer
                Range = MaxKey - MinKey
                ' A pattern that uses a single key would divide by zero, so Range is at least 1
                ' and all its notes are drawn at y 0.
                If Range < 1 Then
                    Range = 1
                End If

                Dim BeatNumber As Integer
                For BeatNumber = 0 To ChnlBeatCnt - 1
                    ' The highest key is drawn at the top and the lowest at ChannelHt - 8, leaving
                    ' room for the 8-pixel note. With keys from 48 to 60, key 54 gives 22 * 6 \ 12
                    ' = 11. ChannelHt is used, so on the taller active strip the notes stay within
                    ' the top 30 pixels.
                    YPosnBeat = (((ChannelHt - 8) * (MaxKey - Beats(BeatNumber).Key)) \ Range)
                    ' Sixteen position units make one 38-pixel step, so a Position of 32 lands at
                    ' 76 plus StepDrawStartNo.
                    XPosnBeat = (Beats(BeatNumber).Position * 38 \ 16) + StepDrawStartNo
                    ' The note length uses the same scale: a NoteLength of 8 gives 19 pixels.
                    Wdth = (Beats(BeatNumber).NoteLength * 38) \ 16
                    BlockGph.DrawImage(Piano.DurationPic.Image, XPosnBeat, YPosnBeat, Wdth, 8)
                Next
                ' The block is drawn 20 pixels narrower than it was built, so with 608 it is
                ' squeezed into 588 pixels.
                ChannelGph.DrawImage(BlockImage, ChnlDrawLeft, ChnlDrawTop, PtnWdth - 20, ChnlDrawHt)
                BlockGph.Dispose()
                BlockImage.Dispose()

            End If


        Next
        ' The shown image is disposed before ChannelImg replaces it; ResizeChnlImg relies on this,
        ' because it skips the bitmap that is on screen.
        If ChannelPic.Image IsNot Nothing Then ChannelPic.Image.Dispose()
        ChannelPic.Image = ChannelImg
    End Sub
    ''' <summary>
    ''' Seeds both keys from Beats(0), so it needs at least one beat; DrawChannels calls it only
    ''' when ChnlBeatCnt is not 0.
    ''' </summary>
    Private Sub GetMaxNdMinKeys(ByRef MaxKey As Integer, ByRef MinKey As Integer, ByVal Beats() As FmBeatSimpleTyp, ByVal BeatCount As Integer)
        MaxKey = Beats(0).Key
        MinKey = Beats(0).Key
        Dim CurBeat As Integer
        For CurBeat = 0 To BeatCount - 1
            If MaxKey < Beats(CurBeat).Key Then
                MaxKey = Beats(CurBeat).Key
            End If
            If MinKey > Beats(CurBeat).Key Then
                MinKey = Beats(CurBeat).Key
            End If
        Next
    End Sub
    Private Sub ChannelPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChannelPic.MouseDown
        Dim ChnlNo As Integer
        Dim ScrnObjectFound As ScreenObjectType
        Dim Result As Integer

        InstrumentChooser.PopUpPnl.Visible = False
        ' With no hit nothing changes, apart from the popup hidden above.
        If GetScreenObjectAtMousePostion(e.X, e.Y, ChnlScreenMapCnt, ChnlScreenMap, ScrnObjectFound) = False Then Exit Sub
        ChnlNo = ScrnObjectFound.ItemNo
        ' Item types match the map blocks: 1 selects a strip, 2 deletes a channel, 3 plays a
        ' channel.
        If ScrnObjectFound.ItemType = 1 Then
            Result = CallObject(111, Len(ChnlNo), ChnlNo)
        ElseIf ScrnObjectFound.ItemType = 2 Then
            Result = CallObject(117, Len(ChnlNo), ChnlNo)
        ElseIf ScrnObjectFound.ItemType = 3 Then
            Result = CallObject(118, Len(ChnlNo), ChnlNo)
        End If
        ' Result stays 0 for any other item type, so only a successful request leads to the redraw
        ' below.
        If Result <> 1 Then Exit Sub
        ResizeChnlImg()
        DrawChannels()
        InstrumentChooser.DrawInstrumentChoosen()
        ' The keyboard state is reset and starts again from PianoKeyNumber 43, and request 115
        ' receives the piano's TopKeyYpos before both keyboards are redrawn.
        Piano.KSOcntr = 0
        Piano.PianoKeyNumber = 43
        Dim TopKeyYpos As Integer = Piano.TopKeyYpos
        CallObject(115, Len(TopKeyYpos), TopKeyYpos)
        Piano.DrawFirstWhite()
        Piano.CallLeftKeyBrdDraw()
        Piano.CallRightKeyBrdDraw()

    End Sub

    Private Sub PlayPtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlayPtn.ClickUser
        CallObject(121)
    End Sub

    Private Sub BeatsCntCmbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeatsCntCmbo.SelectedIndexChanged

        BeatCntCmbChange()

    End Sub
    Private Sub BeatCntCmbChange()
        Dim BeatCount As String
        Dim BeatCnt As Integer

        BeatCount = BeatsCntCmbo.Text
        ' Changes made while the form is still loading are ignored, so setting the initial combo
        ' value sends no request.
        If FormLoadingComplete = False Then Exit Sub
        If BeatCount = "Others" Then
            BeatCount = InputBox("Enter the Steps Count:", "Step Count")
            ' A cancelled InputBox returns an empty string, which VB treats as equal to Nothing,
            ' so cancelling leaves the step count as it was.
            If BeatCount = Nothing Then Exit Sub
            If IsNumeric(BeatCount) = False Then
                Exit Sub
            End If

        End If
        ' Val returns a Double that is rounded when stored, so "12.7" becomes 13.
        BeatCnt = Val(BeatCount)
        If BeatCnt <= 0 Then Exit Sub
        ' The count is kept between 1 and 64, so an entry of 100 sends 64.
        If BeatCnt > 64 Then BeatCnt = 64
        CallObject(119, Len(BeatCnt), BeatCnt)
        TrackFrm.ResizeTrackPanel()
        TrackFrm.TrackDraw()
    End Sub

    Private Sub ChannelPic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChannelPic.Click

    End Sub

    Private Sub DelCurChnlBtn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DelCurChnlBtn.MouseDown

    End Sub

    Private Sub PlyChnlBtn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub DelCurChnlBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelCurChnlBtn.ClickUser
        Dim Result As Integer
        ' Deletes the active channel, whose index DrawChannels stored in this Tag.
        Result = CallObject(117, Len(DelCurChnlBtn.Tag), DelCurChnlBtn.Tag)
        If Result <> 1 Then Exit Sub

        ResizeChnlImg()

        Piano.KSOcntr = 0
        Piano.PianoKeyNumber = 43
        Piano.DrawFirstWhite()
        Piano.CallLeftKeyBrdDraw()
        Piano.CallRightKeyBrdDraw()

        TrackFrm.ResizeTrackPanel()
        TrackFrm.TrackDraw()
    End Sub

    Private Sub PlyCurChnlBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlyCurChnlBtn.ClickUser
        ' Passes -1, not the channel index kept in the Tag.
        CallObject(118, Len(-1), -1)

    End Sub

    Private Sub ChannelPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChannelPic.MouseMove
        Dim ScrnObjectFound As ScreenObjectType
        Dim ChnlNo As Integer
        ' Over empty space the handler returns without hiding anything; the buttons' MouseLeave
        ' handlers hide them instead.
        If GetScreenObjectAtMousePostion(e.X, e.Y, ChnlScreenMapCnt, ChnlScreenMap, ScrnObjectFound) = False Then Exit Sub
        ChnlNo = ScrnObjectFound.ItemNo
        ' One floating button is shown over the icon under the pointer, at its map rectangle's
        ' top-left corner, with the channel index in its Tag; the other button is hidden.
        If ScrnObjectFound.ItemType = 2 Then
            DelChnlBtn.Parent = ChannelPic
            DelChnlBtn.Top = ScrnObjectFound.top
            DelChnlBtn.Left = ScrnObjectFound.left
            DelChnlBtn.Visible = True
            DelChnlBtn.Tag = ChnlNo
            PlyChnlBtn.Visible = False
        ElseIf ScrnObjectFound.ItemType = 3 Then
            PlyChnlBtn.Parent = ChannelPic
            PlyChnlBtn.Top = ScrnObjectFound.top
            PlyChnlBtn.Left = ScrnObjectFound.left
            PlyChnlBtn.Visible = True
            PlyChnlBtn.Tag = ChnlNo
            DelChnlBtn.Visible = False
        Else
            PlyChnlBtn.Visible = False
            DelChnlBtn.Visible = False
        End If


    End Sub

    Private Sub PlyChnlBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlyChnlBtn.ClickUser

        ' Plays the channel whose play icon was hovered.
        CallObject(118, Len(PlyChnlBtn.Tag), PlyChnlBtn.Tag)
    End Sub

    Private Sub DelChnlBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelChnlBtn.ClickUser
        Dim Result As Integer
        Result = CallObject(117, Len(DelChnlBtn.Tag), DelChnlBtn.Tag)
        If Result <> 1 Then Exit Sub

        ResizeChnlImg()

        Piano.KSOcntr = 0
        Piano.PianoKeyNumber = 43
        Piano.DrawFirstWhite()
        Piano.CallLeftKeyBrdDraw()
        Piano.CallRightKeyBrdDraw()

        TrackFrm.ResizeTrackPanel()
        TrackFrm.TrackDraw()
        ' The button is hidden only after a successful delete; if the request fails it stays
        ' visible.
        DelChnlBtn.Visible = False
    End Sub

    Private Sub DelChnlBtn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelChnlBtn.MouseLeave
        DelChnlBtn.Visible = False
    End Sub

    Private Sub PlyChnlBtn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlyChnlBtn.MouseLeave
        PlyChnlBtn.Visible = False
    End Sub

    Private Sub ChannelPanel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ChannelPanel.MouseMove
        ' Moving over the panel outside the picture box closes the instrument popup, as a click on
        ' the strips does.
        InstrumentChooser.PopUpPnl.Visible = False
    End Sub

    Private Sub ChannelPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ChannelPanel.Paint

    End Sub

    Private Sub CurChnlPrptyPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurChnlPrptyPic.Click

    End Sub

    Private Sub ChannelPic_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChannelPic.MouseEnter

    End Sub
End Class
