' Draws the track view and handles its mouse work. Every track row, its control strip (play,
' delete, on/off, volume, pan) and its pattern blocks are painted onto the off-screen bitmap
' TrkImg, along with a small song strip and two drawn scrollbars. Track data is read and changed
' only through numbered CallObject requests, and most edits are followed by ResizeTrackPanel and
' then TrackDraw, in that order, because TrackDraw paints into the bitmap that ResizeTrackPanel
' creates. Each draw rebuilds the hit maps (TrkScreenMap, PtnBlkScreenMap, TrkScrlScreenMap),
' which the mouse handlers search with GetScreenObjectAtMousePostion, so a click is matched
' against the last thing drawn. Scroll state is shared through TrkDrawStrtStpNo, counted in steps,
' and TrkDrawStrtY, counted in pixels.
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.Math
Partial Public Class TrackFrm
    ''' <summary>
    ''' Number of entries in TrkScreenMap, which is six per track and is set by TrackDraw before it
    ''' fills the map.
    ''' </summary>
    Private TrkScreenMapCnt As Integer
    ''' <summary>
    ''' Six hit regions per track, stored in blocks of NoOfTrks: the row, then delete, play, on/off,
    ''' volume and pan (ItemType 1 to 6). ItemNo holds the track index, so the region of kind k for
    ''' track t is at t + NoOfTrks * k.
    ''' </summary>
    Private TrkScreenMap() As ScreenObjectType
    ''' <summary>
    ''' Running total of pattern blocks drawn in the last TrackDraw, summed over all tracks.
    ''' </summary>
    Private PtnBlkScreenMapCnt As Integer
    ''' <summary>
    ''' One entry per drawn pattern block, in TrackPic coordinates: ItemNo is the track and ItemNo2
    ''' is the block's index within that track.
    ''' </summary>
    Private PtnBlkScreenMap() As ScreenObjectType
    ''' <summary>
    ''' Always two: entry 0 is the horizontal thumb and entry 1 the vertical thumb.
    ''' </summary>
    Private TrkScrlScreenMapcnt As Integer = 2
    ''' <summary>
    ''' Entry 0 (ItemType 1) is in TrkHScrlPic coordinates and entry 1 (ItemType 2) in TrkVScrlPic
    ''' coordinates. InitializeTrack must allocate the array before the scrollbar draw routines
    ''' write into it.
    ''' </summary>
    Private TrkScrlScreenMap() As ScreenObjectType
    ''' <summary>
    ''' Off-screen image shown in TrackPic. ResizeTrackPanel creates it again at TrackPic's current
    ''' size, and TrackDraw paints into it through TrkGph.
    ''' </summary>
    Private TrkImg As Bitmap
    Private TrkGph As Graphics
    Private DummyTrkCnt As Integer = 0
    ''' <summary>
    ''' Left pixel of the horizontal thumb inside TrkHScrlPic. TrkHScrlPic_MouseDown compares the
    ''' click X with it to decide which way to page.
    ''' </summary>
    Private MidImgLft As Integer
    ''' <summary>
    ''' Top pixel of the vertical thumb inside TrkVScrlPic. It is used with VscrlMidImgLen to tell a
    ''' click above the thumb from one below it.
    ''' </summary>
    Private VScrlMidImgTop As Integer
    Private VscrlMidImgLen As Integer

    ''' <summary>
    ''' Width in pixels of the control strip left of the track area. Every conversion from a pixel X
    ''' to a step subtracts it first.
    ''' </summary>
    Public TrkLeftSpace As Integer = 100
    ''' <summary>
    ''' Height of one track row. Rows are placed TrackHt + 5 apart, so with 70 each row takes 75
    ''' pixels.
    ''' </summary>
    Private TrackHt As Integer = 70

    ''' <summary>
    ''' TrackPic X of the right-click that opened the Paste menu. PtnBlkPaste moves the copied
    ''' blocks by X2Paste - PtnBlkXOnCpy pixels.
    ''' </summary>
    Private X2Paste As Integer
    ''' <summary>
    ''' True from a left press on the block overlay PtnBlkPic until its MouseUp. While true,
    ''' PtnBlkPic_MouseMove drags the overlay.
    ''' </summary>
    Private IsOnPtnBlkPic As Boolean = False

    ''' <summary>
    ''' Set by the Copy menu item. A right-click in TrackPic offers Paste only while this is true,
    ''' and PtnBlkPaste clears it.
    ''' </summary>
    Private IsPtnBlkCopied As Boolean = False
    ''' <summary>
    ''' Number of entries of PtnBlks2Mov in use. Loops run from 0 to PtnBlks2MovCnt - 1, and the
    ''' array may hold one spare slot beyond them.
    ''' </summary>
    Private PtnBlks2MovCnt As Integer
    ''' <summary>
    ''' Selected blocks as "track,pattern" text, matched against PtnBlkPic.Tag. During a paste or a
    ''' drag each entry is rewritten as "track,start,length" before the blocks are added again.
    ''' </summary>
    Private PtnBlks2Mov() As String
    ''' <summary>
    ''' PtnBlkPic.Left when the drag began. The drop offset is measured from it.
    ''' </summary>
    Private PtnBlkXOnMov As Integer
    ''' <summary>
    ''' PtnBlkPic.Left when the Copy/Delete menu was opened. It is the reference point for the paste
    ''' offset.
    ''' </summary>
    Private PtnBlkXOnCpy As Integer

    ''' <summary>
    ''' True while the horizontal thumb is held. HscrllMouseDownXpos is the X of the last accepted
    ''' drag position.
    ''' </summary>
    Private IsMouseOnHscrll As Boolean = False
    Private HscrllMouseDownXpos As Integer
    ''' <summary>
    ''' Vertical thumb drag state. VscrllMouseDownYpos is the Y of the last accepted drag position.
    ''' </summary>
    Private VscrllIsMouseDown As Boolean = False
    Private VscrllMouseDownYpos As Integer
    ''' <summary>
    ''' True while the volume slider is held. It keeps TrackPic_MouseMove from moving the slider
    ''' back to the stored volume mid-drag.
    ''' </summary>
    Private IsMouseOnVolSlider As Boolean = False
    Private YonVolSlider As Integer
    ''' <summary>
    ''' Pan slider drag state. XonPanSlider is the X of the press, measured inside the slider.
    ''' </summary>
    Private IsMouseOnPanSlider As Boolean = False
    Private XonPanSlider As Integer

    ''' <summary>
    ''' Lays out the panel, the track picture, both scroll columns and the song strip from the track
    ''' count and the song length. It then creates TrkImg again and repaints both scrollbars. Layout
    ''' must run before drawing, because the scrollbars read the new sizes.
    ''' </summary>
    Public Sub ResizeTrackPanel()
        Dim TrkPnlWd As Integer
        Dim TrkPnlHt As Integer
        Dim Result As Integer
        Dim NoOfTimeLen As Integer

        ' The size covers every row plus the panel under the selected track. Only the height is
        ' capped here; the width is already capped inside CalculateTrkPnlHtWd.
        CalculateTrkPnlHtWd(TrkPnlWd, TrkPnlHt)
        TrackPnl.Height = TrkPnlHt
        ' Keeps the panel 175 pixels shorter than the main form. The vertical scrollbar reaches
        ' any rows that no longer fit.
        If TrackPnl.Height > MainFrm.Height - 175 Then TrackPnl.Height = MainFrm.Height - 175
        TrackPnl.Width = TrkPnlWd

        TrackPic.Height = TrackPnl.Height - AddTrkBtn.Height - 30
        TrackPic.Width = TrackPnl.Width

        ' The song strip lines up with the track area: it starts right of the control strip and
        ' ends before the vertical scroll column.
        MainFrm.SongPnl.Left = TrkLeftSpace + TrackPnl.Left + TrackPic.Left
        MainFrm.SongPnl.Width = TrackPic.Width - TrkLeftSpace - VScrlMidPic.Width
        MainFrm.SongPic.Width = MainFrm.SongPnl.Width
        ' The strip goes back to the empty designer image here. TrackDraw replaces it with a drawn
        ' copy.
        MainFrm.SongPic.Image = TrackOutImage.Image

        MainFrm.TopPnl.Width = MainFrm.Width
        MainFrm.TopPic.Width = MainFrm.Width
        MainFrm.DisplayLbl.Top = MainFrm.TopPic.Top + _
            MainFrm.TopPic.Height - MainFrm.DisplayLbl.Height - 2

        ' When call 207 does not return 1, the method stops here. The scroll controls, TrkImg and
        ' the scrollbar images are then left as they were.
        Result = CallObject(207, Len(NoOfTimeLen), NoOfTimeLen)
        If Result <> 1 Then
            Exit Sub
        End If


        ' Makes room right of TrackPic for the vertical scroll column (its width plus 20 pixels).
        TrackPic.Width = TrackPnl.Width - VScrlMidPic.Width - 20
        If TrackPic.Width > TrackPnl.Width Then TrackPic.Width = TrackPnl.Width

        TrackPic.Top = AddTrkBtn.Top + AddTrkBtn.Height + 2

        ' Vertical scroll column: the up button sits at TrackPic's top-right edge, the down button
        ' at its bottom, and TrkVScrlPic fills the space between them.
        TrkMoveUp.Width = 25
        TrkMoveUp.Height = 20
        TrkMoveUp.Left = TrackPic.Left + TrackPic.Width + 2
        TrkMoveUp.Top = TrackPic.Top

        TrkMoveDown.Width = 25
        TrkMoveDown.Height = 20
        TrkMoveDown.Left = TrackPic.Left + TrackPic.Width + 2
        TrkMoveDown.Top = TrackPic.Top + TrackPic.Height - TrkMoveDown.Height

        TrkVScrlPic.Height = TrkMoveDown.Top - TrkMoveUp.Top - TrkMoveUp.Height
        TrkVScrlPic.Top = TrkMoveUp.Top + TrkMoveUp.Height
        TrkVScrlPic.Left = TrkMoveUp.Left
        TrkVScrlPic.BackColor = Color.Aquamarine

        ' Horizontal scroll row under TrackPic: TrkMovRght sits at the left end, TrkMovLft at the
        ' right end, and TrkHScrlPic fills the space between them.
        TrkMovLft.Width = 25
        TrkMovLft.Left = TrackPic.Width - TrkMovRght.Width
        TrkMovRght.Width = 25
        TrkMovRght.Left = TrackPic.Left
        TrkMovLft.Top = TrackPic.Top + TrackPic.Height + 2
        TrkMovRght.Top = TrackPic.Top + TrackPic.Height + 2

        TrkHScrlPic.Width = TrkMovLft.Left - TrkMovRght.Left - TrkMovRght.Width
        TrkHScrlPic.Left = TrkMovRght.Left + TrkMovRght.Width
        TrkHScrlPic.Top = TrkMovLft.Top
        TrkHScrlPic.BackColor = Color.Aquamarine

        ' A new bitmap for each layout, sized to TrackPic. TrackDraw only paints into it, so
        ' InitializeTrack calls this method once at load before any draw.
        TrkImg = New Bitmap(TrackPic.Width, TrackPic.Height)
        TrkGph = Graphics.FromImage(TrkImg)
        ' Both thumbs are sized from TrackPic's new width and height, so these calls come after
        ' the layout above.
        HScrlPicDraw()
        VScrlPicDraw()
    End Sub

    ''' <summary>
    ''' Returns, through its ByRef arguments, the full size the track content would need. Height is
    ''' 75 pixels per track plus 50, plus the height of the panel under the selected track. For 3
    ''' tracks and a 200-pixel channel panel that is 3 * 75 + 50 + 200 = 475. Width is steps *
    ''' NoteLengthTrkPix + 100, capped at MainFrm.Width - 50.
    ''' </summary>
    Public Sub CalculateTrkPnlHtWd(ByRef TrkWd As Integer, ByRef TrkHt As Integer)
        Dim ChnlPnlHt As Integer
        Dim ChnlPnlWd As Integer
        Dim NoOfTrk As Integer
        Dim TrkNoSelected As Integer
        Dim MusicCtrlPnlShowFlg As Integer
        Dim NoOfTimeLen As Integer

        CallObject(201, Len(NoOfTrk), NoOfTrk)
        ' The channel panel height is worked out even when the audio panel ends up being added
        ' instead.
        CalculateChnlPnlWdHt(ChnlPnlWd, ChnlPnlHt)
        CallObject(203, Len(TrkNoSelected), TrkNoSelected)
        ' The selected track's type, read with the same call 223 that TrackDraw uses, picks which
        ' panel's height to add. For a type other than 0 or 1, TrkHt keeps the value the caller
        ' passed in.
        CallObject(223, Len(TrkNoSelected), TrkNoSelected, _
                          Len(MusicCtrlPnlShowFlg), MusicCtrlPnlShowFlg)

        If MusicCtrlPnlShowFlg = 0 Then
            TrkHt = NoOfTrk * (TrackHt + 5) + 50 + ChnlPnlHt
        ElseIf MusicCtrlPnlShowFlg = 1 Then
            TrkHt = NoOfTrk * (TrackHt + 5) + 50 + AudioEditor.AudioEditPnl.Height
        End If

        CallObject(207, Len(NoOfTimeLen), NoOfTimeLen)
        ' With 64 steps at 10 pixels a step this gives 640 + 100 = 740 pixels, before the cap.
        TrkWd = NoOfTimeLen * NoteLengthTrkPix + 50 + 50
        If TrkWd > MainFrm.Width - 50 Then TrkWd = MainFrm.Width - 50
    End Sub

    ''' <summary>
    ''' Draws the horizontal scrollbar so the thumb's share of the bar matches the visible share of
    ''' the song. Example: TrackPic 700 wide, TrkLeftSpace 100 and 10 pixels a step give 60 visible
    ''' steps; with 240 steps and a 300-pixel bar the thumb is 60 * 300 \ 240 = 75 pixels wide. At
    ''' start step 40 its left edge is 40 * 300 \ 240 = 50. TotalSteps must be non-zero, since it is
    ''' an integer divisor.
    ''' </summary>
    Private Sub HScrlPicDraw()
        Dim ScrlBar As Bitmap
        Dim ScrlGrph As Graphics
        Dim VisibleSteps As Integer
        Dim TotalSteps As Integer
        Dim VisibleAreaLen As Integer
        Dim TotalAreaLen As Integer
        Dim VscrlXpos As Integer
        Dim VscrlYpos As Integer

        ScrlBar = New Bitmap(TrkHScrlPic.Width, TrkHScrlPic.Height)
        ScrlGrph = Graphics.FromImage(ScrlBar)

        CallObject(207, Len(TotalSteps), TotalSteps)
        TotalAreaLen = TotalSteps * NoteLengthTrkPix
        VisibleSteps = (TrackPic.Width - TrkLeftSpace) \ NoteLengthTrkPix
        VisibleAreaLen = VisibleSteps * TrkHScrlPic.Width \ TotalSteps
        MidImgLft = TrkDrawStrtStpNo * TrkHScrlPic.Width \ TotalSteps


        ScrlGrph.DrawImage(HscrollBgImg.Image, 0, 0, ScrlBar.Width, ScrlBar.Height)
        ScrlGrph.DrawImage(HscrollMidImg.Image, MidImgLft, 0, VisibleAreaLen, ScrlBar.Height)

        ' Centers the grip image on the thumb. The "/" result is a Double, rounded when it is
        ' stored in the Integer.
        VscrlXpos = MidImgLft + (VisibleAreaLen - HscrllMidLineImg.Width) / 2
        VscrlYpos = (ScrlBar.Height - HscrllMidLineImg.Height) / 2
        ScrlGrph.DrawImage(HscrllMidLineImg.Image, VscrlXpos, VscrlYpos, _
                HscrllMidLineImg.Width, HscrllMidLineImg.Height)

        ' Saves the thumb rectangle as entry 0, so TrkHScrlPic_MouseDown can tell a press on the
        ' thumb from a press on the bar around it.
        TrkScrlScreenMap(0).ItemType = 1
        TrkScrlScreenMap(0).ItemNo = 1
        TrkScrlScreenMap(0).left = MidImgLft
        TrkScrlScreenMap(0).right = TrkScrlScreenMap(0).left + VisibleAreaLen
        TrkScrlScreenMap(0).top = 0
        TrkScrlScreenMap(0).bottom = TrkScrlScreenMap(0).top + ScrlBar.Height

        TrkHScrlPic.Image = ScrlBar
    End Sub

    ''' <summary>
    ''' Draws the vertical scrollbar in pixels instead of steps. The total is 75 per track plus the
    ''' channel panel height. Example: 6 tracks and a 150-pixel panel give 600; with TrackPic 300
    ''' high and the bar 200 high, the thumb is 300 * 200 \ 600 = 100 pixels tall, and its top is
    ''' TrkDrawStrtY * 200 \ 600.
    ''' </summary>
    Private Sub VScrlPicDraw()
        Dim ScrlBar As Bitmap
        Dim ScrlGrph As Graphics
        Dim VisiblePixels As Integer
        Dim TotalPixels As Integer
        Dim VisibleAreaLen As Integer
        Dim TotalAreaLen As Integer
        Dim VscrlXpos As Integer
        Dim VscrlYpos As Integer
        Dim ChnlPnlHt As Integer
        Dim ChnlPnlWd As Integer
        Dim NoOfTrk As Integer


        CallObject(201, Len(NoOfTrk), NoOfTrk)

        CalculateChnlPnlWdHt(ChnlPnlWd, ChnlPnlHt)
        TotalPixels = NoOfTrk * (TrackHt + 5) + ChnlPnlHt
        VisiblePixels = TrackPic.Height
        VisibleAreaLen = VisiblePixels * TrkVScrlPic.Height \ TotalPixels
        VscrlMidImgLen = VisibleAreaLen
        TotalAreaLen = TotalPixels
        VScrlMidImgTop = TrkDrawStrtY * TrkVScrlPic.Height \ TotalPixels

        ' The bitmap is as wide as the up button, which shares the column with TrkVScrlPic.
        ScrlBar = New Bitmap(TrkMoveUp.Width, TrkVScrlPic.Height)
        ScrlGrph = Graphics.FromImage(ScrlBar)

        ScrlGrph.DrawImage(VscrollBgImg.Image, 0, 0, TrkVScrlPic.Width, ScrlBar.Height)
        ScrlGrph.DrawImage(VscrollMidImg.Image, 0, VScrlMidImgTop, TrkVScrlPic.Width, VscrlMidImgLen)

        VscrlYpos = VScrlMidImgTop + (VscrlMidImgLen - VscrllMidLineImg.Height) / 2
        VscrlXpos = (TrkVScrlPic.Width - VscrllMidLineImg.Width) / 2
        ScrlGrph.DrawImage(VscrllMidLineImg.Image, VscrlXpos, VscrlYpos, _
                    VscrllMidLineImg.Width, VscrllMidLineImg.Height)

        ' Entry 1 with ItemType 2 lets TrkVScrlPic_MouseDown find the vertical thumb.
        TrkScrlScreenMap(1).ItemType = 2
        TrkScrlScreenMap(1).ItemNo = 1
        TrkScrlScreenMap(1).left = 0
        TrkScrlScreenMap(1).right = TrkScrlScreenMap(1).left + ScrlBar.Width
        TrkScrlScreenMap(1).top = VScrlMidImgTop
        TrkScrlScreenMap(1).bottom = TrkScrlScreenMap(1).top + VscrlMidImgLen

        TrkVScrlPic.Image = ScrlBar
    End Sub
    ''' <summary>
    ''' Repaints everything from the current track data. For each track it works out the row top
    ''' from the index, TrkDrawStrtY and VertOffset, then draws the row background, the controls and
    ''' the pattern blocks. The blocks go both into the track-area bitmap and into the song strip.
    ''' It also refills both hit maps, then positions the channel panel or the audio editor under
    ''' the selected track. Needs TrkImg from ResizeTrackPanel.
    ''' </summary>
    Public Sub TrackDraw()
        Dim PlayPicLeftCenter As Integer
        Dim DelPicLeftCenter As Integer
        Dim TrkTop As Integer
        Dim CtrlPlayTop As Integer
        Dim CtrlDelTop As Integer
        Dim CtrlTrkOnOffTop As Integer
        Dim CtrlTrkOnOffLeft As Integer
        Dim CtrlVolTop As Integer
        Dim CtrlPanTop As Integer
        Dim CtrlVolLeft As Integer
        Dim CtrlPanLeft As Integer
        Dim PanPicOffset As Integer
        Dim VolOffset As Integer
        Dim VolPnlWd As Integer = TrkLeftSpace
        Dim ChnlPnlWd As Integer = 0
        Dim VertOffset As Integer = 0
        Dim PtnBlkNo As Integer = 0
        Dim TimeCnt As Integer
        Dim SelPtnBlk As Integer
        Dim PtnBlkWd As Integer
        Dim BeatsCnt As Integer
        Dim SelBeatsCnt As Integer
        Dim PatternCnt As Integer
        Dim LeftOffset As Integer
        Dim PtnBlkTop As Integer
        Dim I As Integer
        Dim J As Integer
        Dim TrkOnOff As Integer
        Dim TrkNo As Integer
        Dim PtnBlkCnt As Integer
        Dim AudioTrkPic As Bitmap
        Dim AudioTrkGph As Graphics
        Dim SongImg As Bitmap
        Dim SongGph As Graphics
        Dim Result As Integer
        Dim TrackVol As Integer
        Dim TrackPan As Integer
        Dim TrkType As Integer
        ' -1 stays when no track is selected, so neither panel is shown for it.
        Dim SelTrkType As Integer = -1
        Dim TrkNoSelected As Integer
        Dim NoOfTrks As Integer
        ' Created on each draw and disposed at the end of it.
        Dim VolFont As New Font("Times New Roman", 10, FontStyle.Regular)

        ' Clears the control strip for the full panel height before the rows are drawn on top.
        TrkGph.DrawImage(TrackCtrlImage.Image, 0, 0, TrkLeftSpace, TrackPnl.Height)

        ' Holds only the area right of the control strip. Block X positions are relative to it,
        ' and the hit map adds VolPnlWd to turn them into TrackPic coordinates.
        AudioTrkPic = New Bitmap(TrkImg.Width - TrkLeftSpace, TrkImg.Height)
        AudioTrkGph = Graphics.FromImage(AudioTrkPic)
        SongImg = New Bitmap(MainFrm.SongPic.Width, MainFrm.SongPic.Height)
        SongGph = Graphics.FromImage(SongImg)
        ' The song strip starts from the empty designer image on every draw.
        SongGph.DrawImage(TrackOutImage.Image, 0, 0, SongImg.Width, SongImg.Height)
        AudioTrkGph.DrawImage(TrackImage.Image, 0, 0, AudioTrkPic.Width, AudioTrkPic.Height)

        CallObject(201, Len(NoOfTrks), NoOfTrks)
        Result = CallObject(203, Len(TrkNoSelected), TrkNoSelected)

        ' With no selected track, -1 never matches a TrkNo, so no row is highlighted and no panel
        ' is placed. The three panels are hidden here.
        If Result <> 1 Then
            TrkNoSelected = -1
            ChannelFrm.ChannelPanel.Visible = False
            InstrumentChooser.InstrumentChoosenPnl.Visible = False
            Piano.PitchMapPnl.Visible = False
        End If

        ' Six regions per track; see TrkScreenMap. With zero tracks, ReDim to -1 gives an empty
        ' array.
        TrkScreenMapCnt = NoOfTrks * 6
        ReDim TrkScreenMap(TrkScreenMapCnt - 1)
        ' The block map grows one track at a time with ReDim Preserve, and PtnBlkNo indexes it
        ' across all tracks.
        PtnBlkScreenMapCnt = 0
        ' Hidden first. It becomes visible again only when the loop reaches a selected audio
        ' track.
        AudioEditor.AudioEditPnl.Visible = False


        For TrkNo = 0 To NoOfTrks - 1
            ' VertOffset stays 0 until the selected track has been drawn, then holds the height of
            ' the panel placed under it, which pushes every later row below that panel. Example:
            ' track 2, no offset, scrolled by 30 gives 2 * 75 - 30 = 120.
            TrkTop = TrkNo * (TrackHt + 5) + VertOffset - TrkDrawStrtY
            ' Type 0 rows get only the selection highlight. Other types use AudioTrackImage when
            ' they are not selected.
            CallObject(223, Len(TrkNo), TrkNo, Len(TrkType), TrkType)

            AudioTrkGph.DrawImage(TrackImage.Image, 0, TrkTop, TrackPic.Width, TrackHt)
            TrkGph.DrawImage(TrackCtrlImage.Image, 0, TrkTop, TrkLeftSpace, TrackHt)
            If TrkType = 0 Then
                If TrkNo = TrkNoSelected Then
                    TrkGph.DrawImage(TrackSelCtrlImage.Image, 0, TrkTop, TrkLeftSpace, TrackHt)
                    AudioTrkGph.DrawImage(TrackSelImage.Image, 0, TrkTop, TrackPic.Width - TrkLeftSpace, TrackHt)
                End If
            Else
                If TrkNo = TrkNoSelected Then
                    TrkGph.DrawImage(TrackSelCtrlImage.Image, 0, TrkTop, TrkLeftSpace, TrackHt)
                    AudioTrkGph.DrawImage(TrackSelImage.Image, 0, TrkTop, TrackPic.Width - TrkLeftSpace, TrackHt)
                Else
                    AudioTrkGph.DrawImage(AudioTrackImage.Image, 0, TrkTop, TrackPic.Width - TrkLeftSpace, TrackHt)
                End If
            End If

            ' The names are swapped with respect to use: the delete image is drawn at CtrlPlayTop
            ' (near the row top) and the play image at CtrlDelTop (near the bottom). The hit map
            ' entries below follow the drawn positions.
            CtrlPlayTop = TrkTop + 5
            CtrlDelTop = TrkTop + TrackHt - PlayTrkPic.Height - 5

            ' The on/off button sits 1 pixel below the top icon and shares the play icon's left
            ' edge.
            CtrlTrkOnOffTop = CtrlPlayTop + PlayTrkPic.Height + 1


            CtrlVolTop = TrkTop + 6
            ' Aligns the bottom of the pan bar 2 pixels above the bottom of the volume bar.
            CtrlPanTop = CtrlVolTop + TrkVolPic.Height - TrkPanPic.Height - 2

            PlayPicLeftCenter = VolPnlWd - PlayTrkPic.Width - 5
            DelPicLeftCenter = VolPnlWd - DelTrkPic.Width - 5
            CtrlTrkOnOffLeft = PlayPicLeftCenter
            CtrlVolLeft = 7
            CtrlPanLeft = CtrlVolLeft + TrkVolPic.Width + 2

            TrkGph.DrawImage(PlayTrkPic.Image, PlayPicLeftCenter, CtrlDelTop, _
                             PlayTrkPic.Width, PlayTrkPic.Height)
            TrkGph.DrawImage(DelTrkPic.Image, DelPicLeftCenter, CtrlPlayTop, _
                             DelTrkPic.Width, DelTrkPic.Height)

            CallObject(218, Len(TrkNo), TrkNo, Len(TrkOnOff), TrkOnOff)
            ' A value of 1 draws the on image and anything else the off image, both at
            ' TrkOnNormal's size.
            If TrkOnOff = 1 Then
                TrkGph.DrawImage(TrkOnNormal.Image, CtrlTrkOnOffLeft, CtrlTrkOnOffTop, _
                      TrkOnNormal.Width, TrkOnNormal.Height)
            Else
                TrkGph.DrawImage(TrkOffNormal.Image, CtrlTrkOnOffLeft, CtrlTrkOnOffTop, _
                      TrkOnNormal.Width, TrkOnNormal.Height)
            End If

            CallObject(220, Len(TrkNo), TrkNo, Len(TrackVol), TrackVol)
            CallObject(221, Len(TrkNo), TrkNo, Len(TrackPan), TrackPan)

            ' Maps volume 0 to 200 onto the bar's usable height. For a 58-pixel bar, volume 120
            ' gives 50 / 200 * 120 = 30, so the slider top lands at CtrlVolTop + 50 - 30 = 20: 200
            ' puts it at the top and 0 at the bottom. VolSliderPic_MouseUp reads the volume back
            ' at 4 units per pixel.
            VolOffset = (TrkVolPic.Height - 8) / 200 * TrackVol
            ' Maps pan -20 to 20 onto the slider's travel. With a 60-pixel bar and a 10-pixel
            ' slider, pan 10 gives 30 / 40 * 50 = 37.5, which rounds to 38; pan 0 puts the slider
            ' in the middle.
            PanPicOffset = (TrackPan + 20) / 40 * _
                           (TrkPanPic.Width - PanSliderPic.Width)

            TrkGph.DrawImage(TrkVolPic.Image, CtrlVolLeft, CtrlVolTop, _
                             TrkVolPic.Width, TrkVolPic.Height)
            TrkGph.DrawImage(VolSliderPic.Image, CtrlVolLeft, CtrlVolTop + _
                      (TrkVolPic.Height - 8) - VolOffset, TrkVolPic.Width, 10)

            ' The Integer volume is converted to text for DrawString.
            TrkGph.DrawString(TrackVol, VolFont, Brushes.Red, _
                        CtrlVolLeft + TrkVolPic.Width, CtrlVolTop)

            TrkGph.DrawImage(TrkPanPic.Image, CtrlPanLeft, CtrlPanTop, _
                             TrkPanPic.Width, TrkPanPic.Height)
            TrkGph.DrawImage(PanSliderPic.Image, CtrlPanLeft + PanPicOffset, CtrlPanTop, _
                              PanSliderPic.Width, PanSliderPic.Height)

            ' Row region: the whole row right of the control strip. TrackPic_MouseDown uses it to
            ' select a track and to add blocks.
            TrkScreenMap(TrkNo).top = TrkTop
            TrkScreenMap(TrkNo).bottom = TrkTop + TrackHt
            TrkScreenMap(TrkNo).left = VolPnlWd
            TrkScreenMap(TrkNo).right = TrkScreenMap(TrkNo).left + TrackPic.Width

            TrkScreenMap(TrkNo).ItemType = 1
            TrkScreenMap(TrkNo).ItemNo = TrkNo

            ' Delete icon region (ItemType 2), matching where DelTrkPic was drawn.
            TrkScreenMap(TrkNo + NoOfTrks).top = CtrlPlayTop
            TrkScreenMap(TrkNo + NoOfTrks).bottom = TrkScreenMap(TrkNo + NoOfTrks).top + DelTrkPic.Height
            TrkScreenMap(TrkNo + NoOfTrks).left = DelPicLeftCenter
            TrkScreenMap(TrkNo + NoOfTrks).right = TrkScreenMap(TrkNo + NoOfTrks).left + DelTrkPic.Width
            TrkScreenMap(TrkNo + NoOfTrks).ItemType = 2
            TrkScreenMap(TrkNo + NoOfTrks).ItemNo = TrkNo

            ' Play icon region (ItemType 3), matching where PlayTrkPic was drawn.
            TrkScreenMap(TrkNo + NoOfTrks * 2).top = CtrlDelTop
            TrkScreenMap(TrkNo + NoOfTrks * 2).bottom = TrkScreenMap(TrkNo + NoOfTrks * 2).top + PlayTrkPic.Height
            TrkScreenMap(TrkNo + NoOfTrks * 2).left = PlayPicLeftCenter
            TrkScreenMap(TrkNo + NoOfTrks * 2).right = TrkScreenMap(TrkNo + NoOfTrks * 2).left + PlayTrkPic.Width
            TrkScreenMap(TrkNo + NoOfTrks * 2).ItemType = 3
            TrkScreenMap(TrkNo + NoOfTrks * 2).ItemNo = TrkNo

            ' On/off region (ItemType 4). TrackPic_MouseMove sizes TrkOnOffBtn to it.
            TrkScreenMap(TrkNo + NoOfTrks * 3).top = CtrlTrkOnOffTop
            TrkScreenMap(TrkNo + NoOfTrks * 3).bottom = TrkScreenMap(TrkNo + NoOfTrks * 3).top + TrkOnNormal.Height
            TrkScreenMap(TrkNo + NoOfTrks * 3).left = CtrlTrkOnOffLeft
            TrkScreenMap(TrkNo + NoOfTrks * 3).right = TrkScreenMap(TrkNo + NoOfTrks * 3).left + TrkOnNormal.Width
            TrkScreenMap(TrkNo + NoOfTrks * 3).ItemType = 4
            TrkScreenMap(TrkNo + NoOfTrks * 3).ItemNo = TrkNo

            ' Volume bar region (ItemType 5).
            TrkScreenMap(TrkNo + NoOfTrks * 4).top = CtrlVolTop
            TrkScreenMap(TrkNo + NoOfTrks * 4).bottom = TrkScreenMap(TrkNo + NoOfTrks * 4).top + TrkVolPic.Height
            TrkScreenMap(TrkNo + NoOfTrks * 4).left = CtrlVolLeft
            TrkScreenMap(TrkNo + NoOfTrks * 4).right = TrkScreenMap(TrkNo + NoOfTrks * 4).left + TrkVolPic.Width
            TrkScreenMap(TrkNo + NoOfTrks * 4).ItemType = 5
            TrkScreenMap(TrkNo + NoOfTrks * 4).ItemNo = TrkNo

            ' Pan bar region (ItemType 6).
            TrkScreenMap(TrkNo + NoOfTrks * 5).top = CtrlPanTop
            TrkScreenMap(TrkNo + NoOfTrks * 5).bottom = TrkScreenMap(TrkNo + NoOfTrks * 5).top + TrkPanPic.Height
            TrkScreenMap(TrkNo + NoOfTrks * 5).left = CtrlPanLeft
            TrkScreenMap(TrkNo + NoOfTrks * 5).right = TrkScreenMap(TrkNo + NoOfTrks * 5).left + TrkPanPic.Width
            TrkScreenMap(TrkNo + NoOfTrks * 5).ItemType = 6
            TrkScreenMap(TrkNo + NoOfTrks * 5).ItemNo = TrkNo

            Result = CallObject(209, Len(TrkNo), TrkNo, Len(PtnBlkCnt), PtnBlkCnt)
            ' The map is enlarged before the blocks are stored, so PtnBlkNo stays inside it. A
            ' count of 0 with an empty map gives an empty array.
            PtnBlkScreenMapCnt = PtnBlkScreenMapCnt + PtnBlkCnt
            ReDim Preserve PtnBlkScreenMap(PtnBlkScreenMapCnt - 1)

            If Result = 1 Then
                For PatternCnt = 0 To PtnBlkCnt - 1
                    CallObject(210, _
                            Len(TrkNo), TrkNo, _
                            Len(PatternCnt), PatternCnt, Len(TimeCnt), _
                            TimeCnt, Len(BeatsCnt), BeatsCnt)
                    ' Width comes from the block's beat count and X from its start step relative
                    ' to the scroll start. Example: start 12, scroll 8, 10 pixels a step gives X
                    ' 40. Blocks that start before the scroll start get a negative X and are
                    ' clipped.
                    PtnBlkWd = BeatsCnt * NoteLengthTrkPix
                    LeftOffset = (TimeCnt - TrkDrawStrtStpNo) * NoteLengthTrkPix

                    PtnBlkTop = TrkTop + 2
                    AudioTrkGph.DrawImage(PtnBlkImage.Image, LeftOffset, _
                            PtnBlkTop, PtnBlkWd, TrackHt - 4)

                    ' Each selected entry is split back into track and pattern numbers. A match
                    ' draws the highlight over the block.
                    For J = 0 To PtnBlks2MovCnt - 1
                        Dim Arry() As String = Split(PtnBlks2Mov(J), ",")
                        I = Arry(0)
                        SelPtnBlk = Arry(1)
                        If I = TrkNo And SelPtnBlk = PatternCnt Then
                            AudioTrkGph.DrawImage(PtnBlkCpyHilit.Image, LeftOffset, _
                                                PtnBlkTop, PtnBlkWd, TrackHt - 4)
                        End If
                    Next
                    ' The song strip uses the same X and width as the track area, inset 10 pixels
                    ' at the top and bottom.
                    SongGph.DrawImage(PtnBlkImage.Image, (TimeCnt - TrkDrawStrtStpNo) * _
                                        NoteLengthTrkPix, 10, PtnBlkWd, SongImg.Height - 20)

                    ' Stored in TrackPic coordinates by adding the control-strip width, so
                    ' TrackPic_MouseMove can place the PtnBlkPic overlay exactly over the block.
                    PtnBlkScreenMap(PtnBlkNo).left = VolPnlWd + LeftOffset
                    PtnBlkScreenMap(PtnBlkNo).right = PtnBlkScreenMap(PtnBlkNo).left + PtnBlkWd
                    PtnBlkScreenMap(PtnBlkNo).top = PtnBlkTop
                    PtnBlkScreenMap(PtnBlkNo).bottom = TrkTop + TrackHt - 4
                    PtnBlkScreenMap(PtnBlkNo).ItemNo = TrkNo
                    PtnBlkScreenMap(PtnBlkNo).ItemNo2 = PatternCnt
                    PtnBlkScreenMap(PtnBlkNo).ItemType = 1

                    PtnBlkNo += 1

                Next
            End If

            ' The whole track-area bitmap is copied after each row, so the copy made on the last
            ' pass holds every row.
            TrkGph.DrawImage(AudioTrkPic, TrkLeftSpace, 0)

            ' For a selected type 0 track, the channel panel goes under the row and the beat count
            ' from call 120 fills the combo box. StepDrawStartNo goes back to 0, the channel and
            ' instrument views are redrawn, and CalculateChnlPnlWdHt writes the panel height into
            ' VertOffset.
            If TrkNo = TrkNoSelected And TrkType = 0 Then
                Result = CallObject(120, _
                            Len(TrkNo), TrkNo, Len(SelBeatsCnt), SelBeatsCnt)
                ChannelFrm.BeatsCntCmbo.Text = SelBeatsCnt
                ChannelFrm.ChannelPanel.Top = TrkTop + TrackHt
                ChannelFrm.ChannelPanel.Left = VolPnlWd
                StepDrawStartNo = 0
                ChannelFrm.DrawChannels()
                InstrumentChooser.DrawInstrumentChoosen()
                CalculateChnlPnlWdHt(ChnlPnlWd, VertOffset)
            ElseIf TrkNo = TrkNoSelected And TrkType = 1 Then
                ' For a selected type 1 track, the audio editor panel moves into TrackPic under
                ' the row, its play button is tagged with the track, and the waveform is drawn.
                ' Its height becomes VertOffset.
                AudioEditor.PlayAudioBtn.Tag = TrkNo
                AudioEditor.AudioEditPnl.Parent = TrackPic
                AudioEditor.AudioEditPnl.Top = TrkTop + TrackHt
                AudioEditor.AudioEditPnl.Left = VolPnlWd
                AudioEditor.AudioEditPnl.BringToFront()
                AudioEditor.AudioEditPnl.Visible = True
                DrawAudioEditor(TrkNo)
                VertOffset = AudioEditor.AudioEditPnl.Height
            End If
        Next

        ' After the loop, the selected track's type decides whether the channel panel is shown.
        ' Without a selection, SelTrkType is left at -1 and visibility is not changed here.
        CallObject(223, Len(TrkNoSelected), TrkNoSelected, Len(SelTrkType), SelTrkType)

        If SelTrkType = 0 Then
            ChannelFrm.ChannelPanel.Show()
        ElseIf SelTrkType = 1 Then
            ChannelFrm.ChannelPanel.Hide()
        End If

        TrackPic.Image = TrkImg
        ' The last draw's song strip goes; the designer's empty strip stays for the next resize.
        If MainFrm.SongPic.Image IsNot Nothing AndAlso MainFrm.SongPic.Image IsNot TrackOutImage.Image Then MainFrm.SongPic.Image.Dispose()
        ' The new strip stays on screen and is not disposed. The graphics objects and the
        ' track-area bitmap are no longer needed once copied.
        MainFrm.SongPic.Image = SongImg
        SongGph.Dispose()
        AudioTrkGph.Dispose()
        AudioTrkPic.Dispose()
        VolFont.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the selected audio track's two sample arrays as vertical min-max bars, LwrShort in red
    ''' and UperShort in black, one column per group of SampZm samples. Call 225 is made twice:
    ''' first with one-element buffers, then, after both arrays are sized from NoOfSamples, with
    ''' buffers of that length.
    ''' </summary>
    Public Sub DrawAudioEditor(ByVal TrkNo As Object)
        Dim LwrShrtPntr As Long
        Dim UperShrtPntr As Long
        Dim Y As Integer
        Dim LwrShrtMax As Integer
        Dim UperShrtMax As Integer
        Dim TrkWavImg As Bitmap
        Dim TrkWavGph As Graphics
        Dim ScaleFactor As Single
        Dim AmplitudeFactor As Single
        Dim NoOfSamples As Integer
        AudioEditor.WavDisplayPic.BackColor = Color.White

        Dim UperArryPntr As Integer = 0
        Dim LwrArryPntr As Integer = 0
        Dim UperShort() As Int16
        Dim LwrShort() As Int16
        ReDim LwrShort(0)
        ReDim UperShort(0)

        CallObject(225, Len(TrkNo), TrkNo, Len(NoOfSamples), NoOfSamples, Len(LwrShort(0)) * NoOfSamples, _
                        LwrShort(0), Len(UperShort(0)) * NoOfSamples, UperShort(0))

        ' NoOfSamples must be positive here. With 0, ReDim to -1 leaves empty arrays, and the
        ' later index (0) throws.
        ReDim LwrShort(NoOfSamples - 1)
        ReDim UperShort(NoOfSamples - 1)

        CallObject(225, Len(TrkNo), TrkNo, Len(NoOfSamples), NoOfSamples, Len(LwrShort(0)) * LwrShort.Length, _
                        LwrShort(0), Len(UperShort(0)) * UperShort.Length, UperShort(0))

        TrkWavImg = New Bitmap(AudioEditor.WavDisplayPic.Width, AudioEditor.WavDisplayPic.Height)
        TrkWavGph = Graphics.FromImage(TrkWavImg)

        ScaleFactor = TrkWavImg.Width / NoOfSamples 'Setting Up Horizontal Scale
        ' 32768 maps to the full bitmap height. With a 100-pixel image, a spread of 16384 gives a
        ' 50-pixel bar.
        AmplitudeFactor = TrkWavImg.Height / (2 ^ 15)


        Dim NoOfPoints As Integer
        Dim I As Integer
        Dim J As Integer
        Dim LwrBarTop As Integer
        Dim UperBarTop As Integer
        Dim UperShrtMin As Integer
        Dim LwrShrtMin As Integer
        Dim SampZm As Integer

        SampZm = NoOfSamples / TrkWavImg.Width - AudioEditor.ZoomWav
        If SampZm < 7 Then SampZm = 7
        If SampZm > NoOfSamples / TrkWavImg.Width Then SampZm = NoOfSamples / TrkWavImg.Width
        NoOfPoints = NoOfSamples / SampZm

        ' The volume buttons' tags hold the sample range from 0 to the array length.
        AudioEditor.VolDecBtn.Tag = 0
        AudioEditor.VolIncBtn.Tag = LwrShort.Length

        Dim UperBarHt As Integer
        Dim LwrBarHt As Integer

        ' J is not reset between columns, so each column takes up the next SampZm samples.
        For I = 0 To NoOfPoints
            ' Each column starts with the minimum above any absolute Int16 value and the maximum
            ' at 0.
            LwrShrtMin = 32768
            LwrShrtMax = 0
            UperShrtMin = 32768
            UperShrtMax = 0

            ' The last group is shortened so J stays inside the arrays; no column is drawn past them.
            If J >= LwrShort.Length Then Exit For
            If J + SampZm > LwrShort.Length Then SampZm = LwrShort.Length - J

            ' For each group, the loop tracks the smallest and largest absolute sample of each
            ' array. LwrShrtMin and LwrShrtMax hold the smallest and largest for LwrShort, and
            ' UperShrtMin and UperShrtMax for UperShort.
            For Y = 0 To SampZm - 1
                ' Long values let -32768 be negated without overflowing the Int16 range.
                LwrShrtPntr = LwrShort(J)
                UperShrtPntr = UperShort(J)
                If LwrShrtPntr < 0 Then LwrShrtPntr = LwrShrtPntr * -1
                If UperShrtPntr < 0 Then UperShrtPntr = UperShrtPntr * -1

                If LwrShrtPntr < LwrShrtMin Then LwrShrtMin = LwrShrtPntr
                If LwrShrtPntr > LwrShrtMax Then LwrShrtMax = LwrShrtPntr

                If UperShrtPntr < UperShrtMin Then UperShrtMin = UperShrtPntr
                If UperShrtPntr > UperShrtMax Then UperShrtMax = UperShrtPntr
                J += 1
            Next

            ' The bar spans the spread between the smallest and largest absolute sample, centered
            ' vertically. Example: 1000 to 17384 on a 100-pixel image gives 16384 * 100 / 32768 =
            ' 50 pixels, drawn from Y 25.
            LwrBarHt = (LwrShrtMax - LwrShrtMin) * AmplitudeFactor
            UperBarHt = (UperShrtMax - UperShrtMin) * AmplitudeFactor

            LwrBarTop = (TrkWavImg.Height - LwrBarHt) / 2
            UperBarTop = (TrkWavImg.Height - UperBarHt) / 2


            TrkWavGph.DrawLine(Pens.Red, I, LwrBarTop, I, LwrBarTop + LwrBarHt)
            TrkWavGph.DrawLine(Pens.Black, I, UperBarTop, I, UperBarTop + UperBarHt)

        Next

        AudioEditor.WavDisplayPic.Image = TrkWavImg

    End Sub

    ''' <summary>
    ''' Runs the one-time setup when the form loads.
    ''' </summary>
    Private Sub TrackFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeTrack()
    End Sub


    ''' <summary>
    ''' Allocates the two scrollbar hit entries before ResizeTrackPanel, whose scrollbar draws write
    ''' entries 0 and 1. It then places the add-track label and button, and moves the channel panel
    ''' into TrackPic so TrackDraw can place it in TrackPic coordinates.
    ''' </summary>
    Public Sub InitializeTrack()
        TrkScrlScreenMapcnt = 2
        ReDim TrkScrlScreenMap(TrkScrlScreenMapcnt - 1)

        ResizeTrackPanel()

        TrkAddLbl.Left = 10
        TrkAddLbl.Top = 10
        AddTrkBtn.Top = 5
        AddTrkBtn.Left = TrkAddLbl.Left + TrkAddLbl.Width + 7
        ChannelFrm.ChannelPanel.Parent = TrackPic
    End Sub

    ''' <summary>
    ''' Adds a track through call 204, then lays out again. If the content is now taller than the
    ''' panel, it scrolls to the bottom so the new row shows. Example: content 600 and panel 400
    ''' give an offset of -200, so TrkDrawStrtY becomes 200. The instrument chooser's selections are
    ''' then reset to -1.
    ''' </summary>
    Private Sub AddTrkBtn_ClickUser(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddTrkBtn.ClickUser
        Dim TrkPixOffset As Integer
        Dim NoOfTrk As Integer
        Dim TrkPnlWd As Integer
        Dim TrkPnlHt As Integer

        ' The hover controls were placed for the old layout, so they are hidden before rows move.
        HideTrackCtrls()

        CallObject(201, Len(NoOfTrk), NoOfTrk)
        If LicensingIsSucessful = 0 Or _
            (LicensingIsSucessful = 2 And NoOfTrk = 2) Then
            MsgBox("Only Two Tracks Are Allowed, Please Register To Enjoy All The Features.", _
                    vbOKOnly + vbInformation, "Unlisenced User")
        End If

        MainFrm.Cursor = Cursors.WaitCursor

        CallObject(204, Len(0), 0)
        ' Runs before the height check, so TrackPnl.Height already holds the new, capped height.
        ResizeTrackPanel()
        CalculateTrkPnlHtWd(TrkPnlWd, TrkPnlHt)
        If TrkPnlHt > TrackPnl.Height Then
            TrkPixOffset = TrackPnl.Height - TrkPnlHt
            TrkDrawStrtY = 0 - TrkPixOffset
        Else
            TrkDrawStrtY = 0
        End If
        TrackDraw()
        InstrumentChooser.CategoryChoosen = -1
        InstrumentChooser.InstrumentChoosen = -1
        InstrumentChooser.SoundChoosen = -1
        MainFrm.Cursor = Cursors.Default
    End Sub

    Private Sub TrackPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackPic.Click
    End Sub

    ''' <summary>
    ''' Hides the hover controls that TrackPic_MouseMove places over the drawn icons.
    ''' </summary>
    Private Sub HideTrackCtrls()
        DelTrkBtn.Visible = False
        TrkOnOffBtn.Visible = False
        TrkVolPic.Visible = False
        VolLbl.Visible = False
        TrkPanPic.Visible = False
        PlayTrkBtn.Visible = False

    End Sub

    ''' <summary>
    ''' A left press clears the block selection first. Presses on a block are left to the PtnBlkPic
    ''' overlay. A press on another track's region selects that track through call 205 and redraws.
    ''' On the already-selected track, the X is turned into a step and a block of the track's beat
    ''' count (from call 120) is added there through call 208. A right press opens the Paste menu
    ''' when blocks have been copied.
    ''' </summary>
    Private Sub TrackPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackPic.MouseDown
        Dim ScrnObj As ScreenObjectType = Nothing
        Dim TimeCnt As Integer
        Dim CurrTrk As Integer
        Dim TrkNoSelected As Integer
        Dim Result As Integer
        Dim BeatsCnt As Integer

        If e.Button = Windows.Forms.MouseButtons.Left Then
            PtnBlks2MovCnt = 0
            ' Leaves one empty slot with a count of 0, which is the empty-selection state the
            ' other handlers expect.
            ReDim PtnBlks2Mov(PtnBlks2MovCnt)

            If GetScreenObjectAtMousePostion(e.X, e.Y, PtnBlkScreenMapCnt, _
                                             PtnBlkScreenMap, ScrnObj) Then

            ElseIf GetScreenObjectAtMousePostion(e.X, e.Y, TrkScreenMapCnt, _
                                                 TrkScreenMap, ScrnObj) Then
                CurrTrk = ScrnObj.ItemNo
                Result = CallObject(203, _
                                          Len(TrkNoSelected), TrkNoSelected)

                ' With no selected track there is nothing to compare against, so the press is
                ' ignored.
                If Result <> 1 Then Exit Sub
                If CurrTrk <> TrkNoSelected Then
                    CallObject(205, _
                            Len(CurrTrk), CurrTrk)
                    HideTrackCtrls()
                    ResizeTrackPanel()
                    TrackDraw()
                    Exit Sub
                Else
                    If ScrnObj.ItemNo2 = 0 Then
                        ' Example: X 250, TrkLeftSpace 100, 10 pixels a step, scrolled to step 8
                        ' gives 8 + 150 \ 10 = 23. The TimeCnt > 0 check keeps step 0 and presses
                        ' left of the track area (when not scrolled) from adding blocks.
                        TimeCnt = TrkDrawStrtStpNo + (e.X - TrkLeftSpace) \ NoteLengthTrkPix
                        Result = CallObject(120, Len(CurrTrk), CurrTrk, Len(BeatsCnt), BeatsCnt)
                        If Result = 1 And TimeCnt > 0 Then
                            CallObject(208, _
                                Len(CurrTrk), CurrTrk, Len(TimeCnt), TimeCnt, _
                                Len(BeatsCnt), BeatsCnt)
                        End If
                    End If
                End If
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            If Not IsPtnBlkCopied Then Exit Sub
            PtnBlkMnu.Items.Clear()
            PtnBlkMnu.Items.Add("Paste", Nothing, AddressOf PtnBlkPaste)
            ' Remembered so PtnBlkPaste can measure how far right or left of the copied block the
            ' paste was requested.
            X2Paste = e.X
            PtnBlkMnu.Show(TrackPic, New Point(e.X, e.Y))
            Exit Sub
        End If

        ' Only a handled left click redraws. A click on empty space leaves Result at 0.
        If Result = 1 Then
            ResizeTrackPanel()
            TrackDraw()
        End If

    End Sub

    Private Sub DelTrkPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelTrkPic.Click

    End Sub

    Private Sub PlayTrkPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayTrkPic.Click
    End Sub

    ''' <summary>
    ''' Runs on every pointer move over TrackPic. Over a block, it lays the PtnBlkPic overlay
    ''' exactly on it and shows the block's step and time. Over a row, it hides the overlay and
    ''' shows the step under the pointer. Elsewhere, it hides the status label. A separate check
    ''' then shows the real button or slider over whichever drawn control is under the pointer.
    ''' </summary>
    Private Sub TrackPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackPic.MouseMove
        Dim ScrnObj As ScreenObjectType = Nothing
        Dim CurrTime As Integer
        Dim NoOfSec As Integer
        Dim NoOfMin As Integer
        Dim ShortName As String
        Dim BeatsUsed As Integer
        Dim TrkOnOff As Integer

        If GetScreenObjectAtMousePostion(e.X, e.Y, PtnBlkScreenMapCnt, _
                                         PtnBlkScreenMap, ScrnObj) And e.X > TrkLeftSpace Then
            MainFrm.Cursor = Cursors.Hand
            PtnBlkPic.Parent = TrackPic
            PtnBlkPic.Top = ScrnObj.top
            PtnBlkPic.Left = ScrnObj.left
            ' For a block scrolled partly under the control strip, the method leaves before
            ' sizing, tagging or showing the overlay.
            If PtnBlkPic.Left < TrkLeftSpace Then Exit Sub
            PtnBlkPic.Height = ScrnObj.bottom - ScrnObj.top
            PtnBlkPic.Width = ScrnObj.right - ScrnObj.left
            ' The "track,pattern" tag is what the delete, copy and drag handlers split to find the
            ' block.
            ShortName = ScrnObj.ItemNo & "," & ScrnObj.ItemNo2
            PtnBlkPic.Tag = ShortName
            DelPtnBlkBtn.Parent = PtnBlkPic
            DelPtnBlkBtn.Top = 0
            DelPtnBlkBtn.Left = PtnBlkPic.Width - DelPtnBlkBtn.Width
            PtnBlkPic.Visible = True

            CallObject(210, Len(ScrnObj.ItemNo), ScrnObj.ItemNo, _
                       Len(ScrnObj.ItemNo2), ScrnObj.ItemNo2, Len(CurrTime), CurrTime, Len(BeatsUsed), BeatsUsed)
            ' Step time in minutes and seconds. Example: step 100 with StepSeconds 2 is 200
            ' seconds, which gives 3 minutes and 20 seconds.
            NoOfMin = CurrTime * StepSeconds \ 60
            NoOfSec = CurrTime * StepSeconds Mod 60
            MainFrm.DisplayLbl.Text = "Patternblock No:" & ScrnObj.ItemNo2 & _
                ", Step No: " & CurrTime & ", Minute:" & NoOfMin & ", Second: " & NoOfSec

        ElseIf GetScreenObjectAtMousePostion(e.X, e.Y, TrkScreenMapCnt, _
                                             TrkScreenMap, ScrnObj) Then
            PtnBlkPic.Visible = False
            MainFrm.Cursor = Cursors.Default
            CurrTime = TrkDrawStrtStpNo + (e.X - TrkLeftSpace) \ NoteLengthTrkPix
            NoOfMin = CurrTime * StepSeconds \ 60
            NoOfSec = CurrTime * StepSeconds Mod 60
            MainFrm.DisplayLbl.Text = "Step No: " & CurrTime & ", Min: " & _
                                NoOfMin & ",Sec: " & NoOfSec
            MainFrm.DisplayLbl.Visible = True
        Else
            MainFrm.DisplayLbl.Visible = False
        End If


        ' The hover controls are placed at the region's position plus TrackPic's offset, since
        ' they sit in TrackPic's container and not inside TrackPic. Each one stores the track
        ' index in Tag for its click handler.
        If GetScreenObjectAtMousePostion(e.X, e.Y, TrkScreenMapCnt, _
                                         TrkScreenMap, ScrnObj) Then
            If ScrnObj.ItemType = 2 Then
                DelTrkBtn.Tag = ScrnObj.ItemNo
                DelTrkBtn.Left = ScrnObj.left + TrackPic.Left
                DelTrkBtn.Top = ScrnObj.top + TrackPic.Top
                DelTrkBtn.Visible = True
                DelTrkBtn.BringToFront()
            ElseIf ScrnObj.ItemType = 3 Then
                PlayTrkBtn.Tag = ScrnObj.ItemNo
                PlayTrkBtn.Left = ScrnObj.left + TrackPic.Left
                PlayTrkBtn.Top = ScrnObj.top + TrackPic.Top
                PlayTrkBtn.Visible = True
                PlayTrkBtn.BringToFront()

            ElseIf ScrnObj.ItemType = 4 Then
                TrkOnOffBtn.Tag = ScrnObj.ItemNo
                TrkOnOffBtn.Left = ScrnObj.left + TrackPic.Left
                TrkOnOffBtn.Top = ScrnObj.top + TrackPic.Top
                TrkOnOffBtn.Width = ScrnObj.right - ScrnObj.left
                TrkOnOffBtn.Height = ScrnObj.bottom - ScrnObj.top
                ' The button's three images are chosen from the track's current on/off state, so
                ' the hover look matches what TrackDraw drew.
                CallObject(218, _
                          Len(ScrnObj.ItemNo), ScrnObj.ItemNo, Len(TrkOnOff), TrkOnOff)
                If TrkOnOff = 1 Then
                    TrkOnOffBtn.UserPictureNormal = TrkOnNormal.Image
                    TrkOnOffBtn.UserPictureMouseOver = TrkOnUp.Image
                    TrkOnOffBtn.UserPictureMouseDown = TrkOnDwn.Image
                Else
                    TrkOnOffBtn.UserPictureNormal = TrkOffNormal.Image
                    TrkOnOffBtn.UserPictureMouseOver = TrkOffUp.Image
                    TrkOnOffBtn.UserPictureMouseDown = TrkOffDwn.Image
                End If
                TrkOnOffBtn.Visible = True
                TrkOnOffBtn.BringToFront()
            ElseIf ScrnObj.ItemType = 5 Then
                TrkVolPic.Tag = ScrnObj.ItemNo
                TrkVolPic.Left = ScrnObj.left + TrackPic.Left
                TrkVolPic.Top = ScrnObj.top + TrackPic.Top
                TrkVolPic.Width = 20
                VolLbl.Left = TrkVolPic.Left + TrkVolPic.Width
                VolLbl.Top = TrkVolPic.Top
                VolLbl.Visible = True
                VolLbl.BringToFront()
                ' The slider is placed from the stored volume only while it is not being dragged,
                ' so move events here do not pull it back mid-drag.
                If IsMouseOnVolSlider = False Then
                    Dim TrackVol As Integer
                    Dim VolOffset As Integer
                    CallObject(220, Len(ScrnObj.ItemNo), ScrnObj.ItemNo, Len(TrackVol), TrackVol)
                    VolOffset = (TrkVolPic.Height - 8) / 200 * TrackVol
                    VolSliderPic.Parent = TrkVolPic
                    VolSliderPic.Top = TrkVolPic.Height - 8 - VolOffset
                    VolSliderPic.Left = 0
                    VolLbl.ForeColor = Color.Red
                    VolLbl.Text = TrackVol
                    VolSliderPic.Visible = True
                End If
                TrkVolPic.Visible = True
                TrkVolPic.BringToFront()
            ElseIf ScrnObj.ItemType = 6 Then
                TrkPanPic.Tag = ScrnObj.ItemNo
                TrkPanPic.Left = ScrnObj.left + TrackPic.Left
                TrkPanPic.Top = ScrnObj.top + TrackPic.Top
                TrkPanPic.Visible = True
                TrkPanPic.BringToFront()
                Dim TrackPan As Integer
                CallObject(221, Len(ScrnObj.ItemNo), ScrnObj.ItemNo, Len(TrackPan), TrackPan)
                PanSliderPic.Parent = TrkPanPic
                PanSliderPic.Top = 0
                ' Same pan mapping as in TrackDraw, so the live slider covers the drawn one.
                PanSliderPic.Left = (TrackPan + 20) / 40 * (TrkPanPic.Width - PanSliderPic.Width)
                PanSliderPic.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the track whose index was stored in Tag on hover (call 206), then lays out and
    ''' redraws.
    ''' </summary>
    Private Sub DelTrkBtn_ClickUser(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelTrkBtn.ClickUser
        Dim TrkNo As Integer
        TrkNo = DelTrkBtn.Tag
        HideTrackCtrls()
        CallObject(206, Len(TrkNo), TrkNo)
        ResizeTrackPanel()
        TrackDraw()
        DelTrkBtn.Visible = False
    End Sub

    ''' <summary>
    ''' Passes the hovered track index from Tag to call 211, then hides the button.
    ''' </summary>
    Private Sub PlayTrkBtn_ClickUser(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayTrkBtn.ClickUser
        CallObject(211, Len(PlayTrkBtn.Tag), PlayTrkBtn.Tag)
        PlayTrkBtn.Visible = False
    End Sub

    ''' <summary>
    ''' Hover buttons exist only while the pointer is over their drawn icon.
    ''' </summary>
    Private Sub PlayTrkBtn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayTrkBtn.MouseLeave
        PlayTrkBtn.Visible = False

    End Sub

    Private Sub DelTrkBtn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelTrkBtn.MouseLeave
        DelTrkBtn.Visible = False
    End Sub

    ''' <summary>
    ''' Deletes the block under the overlay, found from its "track,pattern" tag. A zero result from
    ''' call 212 leaves the display unchanged.
    ''' </summary>
    Private Sub DelPtnBlkBtn_ClickUser(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelPtnBlkBtn.ClickUser
        Dim CurrTrk As Integer
        Dim PtnBlkNo As Integer

        Dim Arry() As String = Split(PtnBlkPic.Tag, ",")
        CurrTrk = Arry(0)
        PtnBlkNo = Arry(1)

        If CallObject(212, Len(CurrTrk), CurrTrk, Len(PtnBlkNo), PtnBlkNo) <> 0 Then
            PtnBlkPic.Visible = False
            ResizeTrackPanel()
            TrackDraw()
        End If

    End Sub

    Private Sub PtnBlkPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtnBlkPic.Click

    End Sub

    ''' <summary>
    ''' Delete item of the block menu. It works the same way as the overlay's delete button.
    ''' </summary>
    Private Sub PtnBlkDelete()
        Dim CurrTrk As Integer
        Dim PtnBlkNo As Integer

        Dim Arry() As String = Split(PtnBlkPic.Tag, ",")
        CurrTrk = Arry(0)
        PtnBlkNo = Arry(1)

        If CallObject(212, Len(CurrTrk), CurrTrk, Len(PtnBlkNo), PtnBlkNo) <> 0 Then
            PtnBlkPic.Visible = False
            ResizeTrackPanel()
            TrackDraw()
        End If

    End Sub

    ''' <summary>
    ''' Copies the block under the overlay only when nothing is selected yet; otherwise the existing
    ''' selection is what gets copied. Setting IsPtnBlkCopied lets the next right-click in TrackPic
    ''' offer Paste.
    ''' </summary>
    Private Sub PtnBlkCopy()
        If PtnBlks2MovCnt = 0 Then
            PtnBlks2MovCnt = PtnBlks2MovCnt + 1
            ' ReDim Preserve to the new count keeps one spare slot past the last entry.
            ReDim Preserve PtnBlks2Mov(PtnBlks2MovCnt)
            PtnBlks2Mov(PtnBlks2MovCnt - 1) = PtnBlkPic.Tag
        End If
        IsPtnBlkCopied = True
    End Sub

    ''' <summary>
    ''' Adds a copy of each selected block, shifted by the pixel distance between the copied block
    ''' and the paste click. The original blocks are not removed. Example: block copied at X 300,
    ''' paste at X 420, 10 pixels a step gives +12 steps, so a block starting at 30 is added at 42.
    ''' Starts below 0 are clamped to 0. The selection and the copy flag are cleared afterward.
    ''' </summary>
    Private Sub PtnBlkPaste()
        Dim I As Integer
        Dim PtnBlkStart As Integer
        Dim NewStart As Integer
        Dim PtnBlkLen As Integer
        Dim TrkNo As Integer
        Dim J As Integer
        Dim PtnBlkNo As Integer

        ' First pass: each "track,pattern" entry is replaced by that block's track, start step and length.
        For I = 0 To PtnBlks2MovCnt - 1
            Dim Arry() As String = Split(PtnBlks2Mov(I), ",")
            TrkNo = Arry(0)
            PtnBlkNo = Arry(1)
            CallObject(210, Len(TrkNo), TrkNo, Len(PtnBlkNo), PtnBlkNo, Len(PtnBlkStart), _
                            PtnBlkStart, Len(PtnBlkLen), PtnBlkLen)
            PtnBlks2Mov(I) = TrkNo & "," & PtnBlkStart & "," & PtnBlkLen
        Next


        ' Each copy is added on its own track with its old length.
        For J = 0 To PtnBlks2MovCnt - 1
            Dim Arry() As String = Split(PtnBlks2Mov(J), ",")
            TrkNo = Arry(0)
            PtnBlkLen = Arry(2)
            NewStart = X2Paste - PtnBlkXOnCpy
            NewStart = NewStart \ NoteLengthTrkPix
            NewStart = Arry(1) + NewStart
            If NewStart < 0 Then NewStart = 0
            CallObject(208, _
                        Len(TrkNo), TrkNo, Len(NewStart), NewStart, Len(PtnBlkLen), PtnBlkLen)

        Next

        IsPtnBlkCopied = False
        PtnBlks2MovCnt = 0
        ' ReDim to -1 leaves an empty array, which matches the count of 0.
        ReDim PtnBlks2Mov(PtnBlks2MovCnt - 1)
        ResizeTrackPanel()
        TrackDraw()

    End Sub

    ''' <summary>
    ''' A right press opens the Copy/Delete menu and records where the overlay was. A left press
    ''' with Ctrl toggles this block in the selection. Without Ctrl, the selection becomes just this
    ''' block unless it was already selected, so a selected group moves together. Any left press
    ''' then starts a drag and redraws to show the highlight.
    ''' </summary>
    Private Sub PtnBlkPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PtnBlkPic.MouseDown
        Dim J As Integer
        Dim J2 As Integer
        Dim K As Integer

        Dim UsedBefore As Boolean = False

        If e.Button = Windows.Forms.MouseButtons.Right Then
            PtnBlkMnu.Items.Clear()
            PtnBlkMnu.Items.Add("Copy", Nothing, AddressOf PtnBlkCopy)
            PtnBlkMnu.Items.Add("Delete", Nothing, AddressOf PtnBlkDelete)
            PtnBlkXOnCpy = PtnBlkPic.Left
            PtnBlkMnu.Show(PtnBlkPic, New Point(e.X, e.Y))
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            If ControlHeld Then
                For J = 0 To PtnBlks2MovCnt - 1
                    If PtnBlks2Mov(J) = PtnBlkPic.Tag Then
                        UsedBefore = True
                        ' Removes the matching entry by moving the later ones down one place, then
                        ' shrinks the array. Example: length 4 gives a count of 2 and a new length
                        ' of 3.
                        For J2 = J To PtnBlks2Mov.Length - 2
                            PtnBlks2Mov(J2) = PtnBlks2Mov(J2 + 1)
                        Next
                        PtnBlks2MovCnt = PtnBlks2Mov.Length - 2
                        ReDim Preserve PtnBlks2Mov(PtnBlks2MovCnt)
                    End If
                Next
                If Not UsedBefore Then
                    PtnBlks2MovCnt = PtnBlks2MovCnt + 1
                    ReDim Preserve PtnBlks2Mov(PtnBlks2MovCnt)
                    PtnBlks2Mov(PtnBlks2MovCnt - 1) = PtnBlkPic.Tag
                End If
            Else
                For K = 0 To PtnBlks2MovCnt - 1
                    If PtnBlks2Mov(K) = PtnBlkPic.Tag Then
                        UsedBefore = True
                    End If
                Next
                If Not UsedBefore Then
                    PtnBlks2MovCnt = 1
                    ReDim PtnBlks2Mov(PtnBlks2MovCnt - 1)
                    PtnBlks2Mov(PtnBlks2MovCnt - 1) = PtnBlkPic.Tag
                End If
            End If

            ' The drop offset in PtnBlkPic_MouseUp is measured from this left edge.
            PtnBlkXOnMov = PtnBlkPic.Left
            IsOnPtnBlkPic = True
            TrackDraw()
        End If

    End Sub

    ''' <summary>
    ''' During a drag, e.X is measured inside the overlay, so adding it to Left moves the overlay's
    ''' left edge to the pointer. The edge is kept right of the control strip, and the status label
    ''' shows the step under it.
    ''' </summary>
    Private Sub PtnBlkPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PtnBlkPic.MouseMove
        Dim CurrTime As Integer


        If Not IsOnPtnBlkPic Then Exit Sub
        PtnBlkPic.Left = PtnBlkPic.Left + e.X
        If PtnBlkPic.Left < TrkLeftSpace Then PtnBlkPic.Left = TrkLeftSpace

        CurrTime = TrkDrawStrtStpNo + (PtnBlkPic.Left - TrkLeftSpace) \ NoteLengthTrkPix
        Dim NoOfMin As Integer = CurrTime * StepSeconds \ 60
        Dim NoOfSec As Integer = CurrTime * StepSeconds Mod 60
        MainFrm.DisplayLbl.Text = "Step No: " & CurrTime & ", Min: " & _
                                NoOfMin & ",Sec: " & NoOfSec
    End Sub


    ''' <summary>
    ''' Sorts the array by the integer in the last comma field of each entry, smallest first. For
    ''' each position it compares every later element and swaps in any smaller one. Only indexes 0
    ''' to UBound - 1 take part, so the final slot stays where it is. Example: "0,3", "1,1", "0,2"
    ''' and a spare slot become "1,1", "0,2", "0,3".
    ''' </summary>
    Private Sub ArngArryInAsscending(ByRef Arry() As String)
        Dim X2 As Integer = 0
        Dim Y As Integer
        Dim TempArryName As String
        Dim I As Integer
        Dim J As Integer
        Dim Z As Integer
        Dim TempArryNo As Integer
        Dim ShortName() As String
        Dim NumberArry() As Integer

        ReDim NumberArry(UBound(Arry) - 1)
        For I = 0 To UBound(Arry) - 1
            ShortName = Split(Arry(I), ",")
            NumberArry(I) = ShortName(ShortName.Length - 1)
        Next

        For J = 0 To UBound(Arry) - 1
            Y = 0
            For Z = X2 To UBound(Arry) - 1
                If NumberArry(X2) > NumberArry(X2 + Y) Then
                    TempArryName = Arry(X2)
                    TempArryNo = NumberArry(X2)
                    Arry(X2) = Arry(X2 + Y)
                    NumberArry(X2) = NumberArry(X2 + Y)
                    Arry(X2 + Y) = TempArryName
                    NumberArry(X2 + Y) = TempArryNo
                End If
                Y = Y + 1
            Next
            X2 = X2 + 1
        Next
    End Sub

    ''' <summary>
    ''' Ends a block drag. With Ctrl held, only the drag flag is cleared. Otherwise each selected
    ''' block is read and deleted, then added again on its own track at its old start plus the drag
    ''' offset in steps, with its old length. The selection is then cleared and the view redrawn.
    ''' </summary>
    Private Sub PtnBlkPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PtnBlkPic.MouseUp
        Dim I As Integer
        Dim PtnBlkStart As Integer
        Dim TrkNo As Integer
        Dim NewStart As Integer
        Dim PtnBlkNo As Integer
        Dim PtnBlkLen As Integer

        If Not IsOnPtnBlkPic Then Exit Sub
        IsOnPtnBlkPic = False

        If Not ControlHeld Then
            I = PtnBlks2MovCnt - 1
            ' Sorted by pattern number and walked from the end, so blocks are read and deleted in
            ' descending pattern order.
            ArngArryInAsscending(PtnBlks2Mov)
            Do Until I = -1
                Dim Arry() As String = Split(PtnBlks2Mov(I), ",")
                TrkNo = Arry(0)
                PtnBlkNo = Arry(1)
                CallObject(210, Len(TrkNo), TrkNo, Len(PtnBlkNo), PtnBlkNo, Len(PtnBlkStart), _
                            PtnBlkStart, Len(PtnBlkLen), PtnBlkLen)
                ' Any non-zero result counts as True and hides the overlay.
                If CallObject(212, Len(TrkNo), TrkNo, Len(PtnBlkNo), PtnBlkNo) Then
                    PtnBlkPic.Visible = False
                End If
                ' The entry now holds the block's track, old start step and length instead of
                ' its "track,pattern" text.
                PtnBlks2Mov(I) = TrkNo & "," & PtnBlkStart & "," & PtnBlkLen
                I = I - 1
            Loop


            For I = 0 To PtnBlks2MovCnt - 1
                Dim Arry() As String = Split(PtnBlks2Mov(I), ",")
                TrkNo = Arry(0)
                PtnBlkLen = Arry(2)
                ' The offset is the overlay's travel plus the release X inside it. Example: moved
                ' from 300 to 350 and released at X 5 gives 55 \ 10 = 5 steps at 10 pixels a step.
                NewStart = PtnBlkPic.Left - PtnBlkXOnMov + e.X
                NewStart = NewStart \ NoteLengthTrkPix
                NewStart = Arry(1) + NewStart
                If NewStart < 0 Then NewStart = 0
                CallObject(208, _
                            Len(TrkNo), TrkNo, Len(NewStart), NewStart, Len(PtnBlkLen), PtnBlkLen)
            Next

            PtnBlks2MovCnt = 0
            ReDim PtnBlks2Mov(PtnBlks2MovCnt - 1)
            ResizeTrackPanel()
            TrackDraw()
        End If

    End Sub

    ''' <summary>
    ''' Hides the block overlay once the pointer leaves it.
    ''' </summary>
    Private Sub PtnBlkPic_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PtnBlkPic.MouseLeave
        PtnBlkPic.Visible = False
    End Sub

    ''' <summary>
    ''' TrkMovLft, at the right end of the scroll row, moves the view 5 steps later; TrkMovRght
    ''' moves it 5 steps earlier. TrackMoveLeftRight clamps the result and redraws.
    ''' </summary>
    Private Sub TrkMovLftRght_ClickUser(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrkMovLft.ClickUser, TrkMovRght.ClickUser
        If sender.Equals(TrkMovLft) Then TrkDrawStrtStpNo += 5
        If sender.Equals(TrkMovRght) Then TrkDrawStrtStpNo -= 5

        TrackMoveLeftRight()
    End Sub

    ''' <summary>
    ''' Clamps the horizontal start to the range 0 to total minus visible steps, then redraws.
    ''' Example: 240 steps with 60 visible limits the start to 180. Nothing changes when call 207
    ''' does not return 1.
    ''' </summary>
    Private Sub TrackMoveLeftRight()
        Dim Result As Integer
        Dim BeatsCnt As Integer
        Dim VisibleStepCnt As Integer

        Result = CallObject(207, _
                             Len(BeatsCnt), BeatsCnt)
        If Result <> 1 Then Exit Sub

        VisibleStepCnt = (TrackPic.Width - TrkLeftSpace) \ NoteLengthTrkPix

        If TrkDrawStrtStpNo < 0 Then TrkDrawStrtStpNo = 0
        If TrkDrawStrtStpNo > BeatsCnt - VisibleStepCnt Then TrkDrawStrtStpNo = BeatsCnt - VisibleStepCnt

        ResizeTrackPanel()
        TrackDraw()


    End Sub

    ''' <summary>
    ''' Scrolls up 10 pixels, stopping at the top.
    ''' </summary>
    Private Sub TrkMoveUp_ClickUser(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrkMoveUp.ClickUser
        TrkDrawStrtY = TrkDrawStrtY - 10

        If TrkDrawStrtY < 0 Then TrkDrawStrtY = 0
        ResizeTrackPanel()
        TrackDraw()
    End Sub

    ''' <summary>
    ''' Scrolls down 10 pixels, at most to the content height minus the panel height. Example: 600
    ''' of content in a 400-pixel panel allows a start of up to 200.
    ''' </summary>
    Private Sub TrkMoveDown_ClickUser(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrkMoveDown.ClickUser
        Dim TrkPnlHt As Integer
        Dim TrkPnlWd As Integer
        Dim VisibleArea As Integer
        CallObject(214)

        TrkDrawStrtY = TrkDrawStrtY + 10

        CalculateTrkPnlHtWd(TrkPnlWd, TrkPnlHt)
        VisibleArea = TrkPnlHt - TrackPnl.Height
        If TrkDrawStrtY > VisibleArea Then TrkDrawStrtY = VisibleArea
        If TrkDrawStrtY < 0 Then TrkDrawStrtY = 0
        ResizeTrackPanel()
        TrackDraw()
    End Sub

    Private Sub TrkHScrlPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrkHScrlPic.Click
    End Sub

    ''' <summary>
    ''' A press on the thumb starts a drag. A press elsewhere on the bar pages one screen of steps
    ''' toward the press: back when it is left of the thumb, forward otherwise. The page is clamped
    ''' to the valid range and applied only if it falls inside it.
    ''' </summary>
    Private Sub TrkHScrlPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrkHScrlPic.MouseDown
        Dim ScrnObj As ScreenObjectType = Nothing
        Dim DrawStartPtn As Integer
        Dim BeatsCnt As Integer
        Dim VisibleAreaLen As Integer

        GetScreenObjectAtMousePostion(e.X, e.Y, TrkScrlScreenMapcnt, _
                                      TrkScrlScreenMap, ScrnObj)

        If ScrnObj.ItemType = 1 Then
            IsMouseOnHscrll = True
            HscrllMouseDownXpos = e.X
        Else
            CallObject(207, _
                             Len(BeatsCnt), BeatsCnt)
            VisibleAreaLen = (TrackPic.Width - TrkLeftSpace) \ NoteLengthTrkPix

            If e.X < MidImgLft Then
                DrawStartPtn = TrkDrawStrtStpNo - VisibleAreaLen
                If DrawStartPtn < 0 Then DrawStartPtn = 0
            Else
                DrawStartPtn = TrkDrawStrtStpNo + VisibleAreaLen
                If DrawStartPtn > BeatsCnt - VisibleAreaLen Then _
                                DrawStartPtn = BeatsCnt - VisibleAreaLen
            End If

            If DrawStartPtn >= 0 And DrawStartPtn <= BeatsCnt - VisibleAreaLen Then
                TrkDrawStrtStpNo = DrawStartPtn
                ResizeTrackPanel()
                TrackDraw()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns the pointer's pixel travel into steps at the ratio of total steps to bar width.
    ''' Example: 30 pixels on a 300-pixel bar with 240 steps is 24 steps. A move that would leave
    ''' the range changes nothing, including the anchor X, so travel keeps adding up from the last
    ''' accepted position.
    ''' </summary>
    Private Sub TrkHScrlPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrkHScrlPic.MouseMove
        Dim DownPixDiff As Integer
        Dim DownPtnDiff As Integer
        Dim NewDrawStartPtnNo As Integer
        Dim BeatsCnt As Integer
        Dim VisibleAreaLen As Integer

        If IsMouseOnHscrll Then
            CallObject(207, _
                         Len(BeatsCnt), BeatsCnt)

            DownPixDiff = e.X - HscrllMouseDownXpos
            DownPtnDiff = DownPixDiff * BeatsCnt \ TrkHScrlPic.Width
            NewDrawStartPtnNo = TrkDrawStrtStpNo + DownPtnDiff
            VisibleAreaLen = (TrackPic.Width - TrkLeftSpace) \ NoteLengthTrkPix

            If NewDrawStartPtnNo >= 0 And NewDrawStartPtnNo <= BeatsCnt - VisibleAreaLen Then
                TrkDrawStrtStpNo = NewDrawStartPtnNo
                HscrllMouseDownXpos = e.X
                ResizeTrackPanel()
                TrackDraw()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Ends the horizontal drag.
    ''' </summary>
    Private Sub TrkHScrlPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrkHScrlPic.MouseUp
        IsMouseOnHscrll = False
    End Sub

    Private Sub HScrlMidPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrlMidPic.Click
    End Sub

    Private Sub TrkVScrlPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrkVScrlPic.Click
    End Sub

    ''' <summary>
    ''' A press on the thumb starts a drag. A press above or below it pages by TrackPic's height,
    ''' clamped between 0 and the content height from CalculateTrkPnlHtWd minus TrackPic's height.
    ''' Example: start 100, paging up by 300 gives -200, which becomes 0.
    ''' </summary>
    Private Sub TrkVScrlPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrkVScrlPic.MouseDown
        Dim ScrnObj As ScreenObjectType = Nothing
        Dim DrawStartPtn As Integer
        Dim TrkPnlWd As Integer
        Dim TotalPixels As Integer
        Dim VisiblePixels As Integer

        GetScreenObjectAtMousePostion(e.X, e.Y, TrkScrlScreenMapcnt, _
                                      TrkScrlScreenMap, ScrnObj)

        If ScrnObj.ItemType = 2 Then
            VscrllIsMouseDown = True
            VscrllMouseDownYpos = e.Y
        Else
            CalculateTrkPnlHtWd(TrkPnlWd, TotalPixels)
            VisiblePixels = TrackPic.Height

            If e.Y < VScrlMidImgTop Then
                DrawStartPtn = TrkDrawStrtY - VisiblePixels
            ElseIf e.Y > VScrlMidImgTop + VscrlMidImgLen Then
                DrawStartPtn = TrkDrawStrtY + VisiblePixels
            End If

            If DrawStartPtn <= 0 Then
                DrawStartPtn = 0
            ElseIf DrawStartPtn >= TotalPixels - VisiblePixels Then
                DrawStartPtn = TotalPixels - VisiblePixels
            End If
            TrkDrawStrtY = DrawStartPtn
            ResizeTrackPanel()
            TrackDraw()

        End If

    End Sub

    ''' <summary>
    ''' Turns the pointer's pixel travel into content pixels at the ratio of total height to bar
    ''' height. Here the total is 75 per track plus the channel panel height. The Refresh calls
    ''' repaint right away during the drag.
    ''' </summary>
    Private Sub TrkVScrlPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrkVScrlPic.MouseMove
        Dim DownPixDiff As Integer
        Dim DownPtnDiff As Integer
        Dim NewDrawStartPtnNo As Integer
        Dim ChnlPnlHt As Integer
        Dim ChnlPnlWd As Integer
        Dim NoOfTrks As Integer
        Dim TotalPixels As Integer
        Dim VisiblePixels As Integer

        If VscrllIsMouseDown Then
            DownPixDiff = e.Y - VscrllMouseDownYpos
            CallObject(201, _
                             Len(NoOfTrks), NoOfTrks)
            CalculateChnlPnlWdHt(ChnlPnlWd, ChnlPnlHt)

            TotalPixels = NoOfTrks * (TrackHt + 5) + ChnlPnlHt

            VisiblePixels = TrackPic.Height

            DownPtnDiff = DownPixDiff * TotalPixels \ TrkVScrlPic.Height
            NewDrawStartPtnNo = TrkDrawStrtY + DownPtnDiff
            If NewDrawStartPtnNo >= 0 And NewDrawStartPtnNo <= TotalPixels - VisiblePixels Then
                TrkDrawStrtY = NewDrawStartPtnNo
                VscrllMouseDownYpos = e.Y
                ResizeTrackPanel()
                TrackDraw()
                TrkVScrlPic.Refresh()
                TrackPic.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends the vertical drag.
    ''' </summary>
    Private Sub TrkVScrlPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrkVScrlPic.MouseUp
        VscrllIsMouseDown = False
    End Sub

    Private Sub SongDurCmbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PtnBlkMnu_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles PtnBlkMnu.ItemClicked
    End Sub

    Private Sub PtnBlkMnu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PtnBlkMnu.MouseDown
    End Sub

    Private Sub PtnBlkMnu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles PtnBlkMnu.Opening

    End Sub

    ''' <summary>
    ''' Only .wav files are offered. The chosen file is handled in FileOpenAddAudTrk_FileOk.
    ''' </summary>
    Private Sub AddAudTrk_ClickUser(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddAudTrk.ClickUser
        FileOpenAddAudTrk.Filter = "Wave Files (*.Wav)| *.wav"
        FileOpenAddAudTrk.ShowDialog()
    End Sub

    ''' <summary>
    ''' Passes the chosen path to call 224 as an Int16 array of character codes, along with its
    ''' length and its byte size (2 bytes per element). It then lays out and redraws to show the new
    ''' track.
    ''' </summary>
    Private Sub FileOpenAddAudTrk_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FileOpenAddAudTrk.FileOk
        Dim ArryOfChar() As Char
        Dim AudioName As String
        Dim ArryOfNumber() As Int16
        Dim I As Integer

        HideTrackCtrls()

        AudioName = FileOpenAddAudTrk.FileName

        ArryOfChar = AudioName.ToCharArray()
        ReDim ArryOfNumber(ArryOfChar.Length - 1)
        For I = 0 To ArryOfChar.Length - 1
            ' Asc gives each character's code in the current ANSI code page.
            ArryOfNumber(I) = Asc(ArryOfChar(I))
        Next I
        CallObject(224, Len(ArryOfNumber.Length), ArryOfNumber.Length, Len(ArryOfNumber(0)) * ArryOfNumber.Length, ArryOfNumber(0))

        ResizeTrackPanel()
        TrackDraw()


    End Sub

    ''' <summary>
    ''' Toggles the hovered track through call 217 and redraws without a layout pass, since no size
    ''' changes. Hiding the button makes the next hover reload its images for the new state.
    ''' </summary>
    Private Sub TrkOnOffBtn_ClickUser(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrkOnOffBtn.ClickUser
        CallObject(217, Len(TrkOnOffBtn.Tag), TrkOnOffBtn.Tag)
        TrackDraw()
        TrkOnOffBtn.Visible = False
    End Sub

    Private Sub PtnBlkPic_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles PtnBlkPic.PreviewKeyDown

    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub VolSliderPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VolSliderPic.Click


    End Sub

    ''' <summary>
    ''' Records the press Y inside the slider, which is the grab point for the drag.
    ''' </summary>
    Private Sub VolSliderPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VolSliderPic.MouseDown
        IsMouseOnVolSlider = True
        YonVolSlider = e.Y
    End Sub

    ''' <summary>
    ''' e.Y is measured inside the slider, which moves with the pointer, so YMoved is the distance
    ''' from the grab point. The top is kept between 0 and the bar height minus 8. The label shows
    ''' 200 - Top * 4: Top 0 gives 200, 25 gives 100 and 50 gives 0.
    ''' </summary>
    Private Sub VolSliderPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VolSliderPic.MouseMove
        Dim YMoved As Integer
        VolSliderPic.Parent = TrkVolPic
        YMoved = e.Y - YonVolSlider

        If IsMouseOnVolSlider Then
            Dim VolLvl As Integer
            VolSliderPic.Top = VolSliderPic.Top + YMoved
            If VolSliderPic.Top < 0 Then VolSliderPic.Top = 0
            If VolSliderPic.Top > TrkVolPic.Height - 8 Then VolSliderPic.Top = TrkVolPic.Height - 8

            VolLvl = 200 - VolSliderPic.Top * 4
            VolLbl.Text = VolLvl
            TrkVolPic.Refresh()
            VolSliderPic.Refresh()

        End If
    End Sub

    ''' <summary>
    ''' Stores the dragged volume for the track in TrkVolPic.Tag through call 219, using the same 4
    ''' units per pixel, then redraws.
    ''' </summary>
    Private Sub VolSliderPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VolSliderPic.MouseUp
        Dim VolLevel As Integer
        IsMouseOnVolSlider = False
        VolLevel = 200 - VolSliderPic.Top * 4
        CallObject(219, Len(TrkVolPic.Tag), TrkVolPic.Tag, Len(VolLevel), VolLevel)
        TrackDraw()
    End Sub

    Private Sub PanSliderPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PanSliderPic.Click


    End Sub

    Private Sub PanSliderPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanSliderPic.MouseDown
        IsMouseOnPanSlider = True
        ' The pan slider moves horizontally, so the X of the press is kept.
        XonPanSlider = e.X
    End Sub

    ''' <summary>
    ''' Same grab-point drag as the volume slider, but horizontal. The slider stays inside the bar,
    ''' and nothing is stored until MouseUp.
    ''' </summary>
    Private Sub PanSliderPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanSliderPic.MouseMove
        Dim XMoved As Integer
        PanSliderPic.Parent = TrkPanPic
        XMoved = e.X - XonPanSlider

        If IsMouseOnPanSlider Then
            PanSliderPic.Left = PanSliderPic.Left + XMoved
            If PanSliderPic.Left < 0 Then PanSliderPic.Left = 0
            If PanSliderPic.Left > TrkPanPic.Width - PanSliderPic.Width Then PanSliderPic.Left = TrkPanPic.Width - PanSliderPic.Width

        End If
    End Sub

    ''' <summary>
    ''' Converts the slider position back to pan -20 to 20. With 50 pixels of travel, Left 25 gives
    ''' 0 and Left 50 gives 20. The value is sent for the track in TrkPanPic.Tag through call 222,
    ''' then the view is redrawn.
    ''' </summary>
    Private Sub PanSliderPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanSliderPic.MouseUp
        Dim PanLvl As Integer
        IsMouseOnPanSlider = False
        PanLvl = PanSliderPic.Left / (TrkPanPic.Width - PanSliderPic.Width) * 40 - 20
        CallObject(222, Len(TrkPanPic.Tag), TrkPanPic.Tag, Len(PanLvl), PanLvl)
        TrackDraw()
    End Sub

    Private Sub TrkVolPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrkVolPic.Click
    End Sub

    ''' <summary>
    ''' The volume bar and its label are hidden together when the pointer leaves the bar.
    ''' </summary>
    Private Sub TrkVolPic_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrkVolPic.MouseLeave
        TrkVolPic.Visible = False
        VolLbl.Visible = False
    End Sub

    Private Sub TrkPanPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrkPanPic.Click
    End Sub

    Private Sub TrkPanPic_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrkPanPic.MouseLeave
        TrkPanPic.Visible = False
    End Sub

    Private Sub TrkOnOffBtn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrkOnOffBtn.MouseLeave
        TrkOnOffBtn.Visible = False
    End Sub
End Class
