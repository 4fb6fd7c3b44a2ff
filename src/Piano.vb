Public Class Piano
    Structure TempChnlStruct
        Dim IsOn As Integer
        Dim Duration As Integer
        Dim KeyNo As Integer
        Dim xPos As Integer
        Dim yPos As Integer
    End Structure


    Private BeatNumPicImg As Bitmap
    Private BeatNumPicGph As Graphics
    Private KeyBoardPicImg As Bitmap
    Private KeyBoardPicGph As Graphics
    ''' <summary>
    ''' A 38-pixel-wide copy of the keyboard, one grid step wide: x 0 to 19 holds the left column's
    ''' rows and x 19 to 38 the lettered white keys. DrawOnPitchMap paints it into the grid at
    ''' BeatPosOnMov.
    ''' </summary>
    Public DummyKbImg As Bitmap
    Public DummyKbGph As Graphics
    Private PitchMapPicImg As Bitmap
    Private PitchMapPicGph As Graphics
    ''' <summary>
    ''' Entry i of PianoScreenMap and entry i of DummyKbScreenMap describe the same key, because
    ''' both are written at the same KSOcntr index on every draw step.
    ''' </summary>
    Private PianoScreenMap() As ScreenObjectType
    Private DummyKbScreenMap() As ScreenObjectType
    Private PitchMapScreenMap() As ScreenObjectType
    ''' <summary>
    ''' Counts the filled entries of PitchMapScreenMap; the array itself is one element longer.
    ''' </summary>
    Public PitchMapScreenMapCnt As Integer
    Private DummyKbScreenMapCnt As Integer
    Private PianoScreenMapCnt As Integer
    Private KeyBrdYArry() As Integer
    ''' <summary>
    ''' The next free slot in both key maps. DrawFirstWhite writes at this index, so it must be 0
    ''' before a keyboard draw starts, or the writes run past the 139-entry arrays.
    ''' </summary>
    Public KSOcntr As Integer = 0
    Private LeftKeyBrdX As Integer = 0
    Public DefStartY As Integer = -222
    ''' <summary>
    ''' Field initializers run in declaration order, so StartY, LeftKeyBrdY and RightKeyBrdY all
    ''' begin at -222.
    ''' </summary>
    Public StartY As Integer = DefStartY
    Public LeftKeyBrdY As Integer = StartY
    Private RightKeyBrdX As Integer = 0
    Public RightKeyBrdY As Integer = StartY
    Private TotalOctaves As Integer = 7
    ''' <summary>
    ''' The number given to the next left-column row. It starts at 43 and drops by one per row, so
    ''' it must be reset to 43 before each redraw.
    ''' </summary>
    Public PianoKeyNumber As Integer = 43
    Private CurrentPianoTop As Integer
    Private DrawLength As Integer
    Private DelPinImg As Bitmap
    Private DelPinGph As Graphics
    Private DurationPicImg As Bitmap
    Private DurationPicGph As Graphics
    Private DurationPicPrevWid As Integer
    ''' <summary>
    ''' Height in pixels of every note bar drawn in the grid and of its hit rectangle.
    ''' </summary>
    Private BeatHt As Integer = 8
    ''' <summary>
    ''' The x position where the dummy keyboard column is painted into the grid;
    ''' PitchMapPic_MouseMove sets it.
    ''' </summary>
    Private BeatPosOnMov As Integer = 0

    Private Sub Piano_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializePiano()

    End Sub
    ''' <summary>
    ''' Prepares the overlay images and draws the keyboard once. It expects KSOcntr at 0 and
    ''' BeatNumPicGph already created.
    ''' </summary>
    Public Sub InitializePiano()
        DelBtn.UserPictureNormal = DelPic.Image
        DelBtn.UserPictureMouseDown = DelDwnPic.Image
        DelBtn.UserPictureMouseOver = DelUpPic.Image
        ' The duration bar is a stretched middle image with a left cap at x 0 and a right cap
        ' flush with the right edge; the later redraws of the bar repeat this layout at new
        ' widths.
        DurationPicImg = New Bitmap(DurationPic.Width, DurationPic.Height)
        DurationPicGph = Graphics.FromImage(DurationPicImg)
        DurationPicGph.DrawImage(MidImg.Image, 0, 0, DurationPic.Width, DurationPic.Height)
        DurationPicGph.DrawImage(DrgLeftPic.Image, 0, 0, DrgLeftPic.Width, DrgLeftPic.Height)
        DurationPicGph.DrawImage(DragRightPic.Image, DurationPic.Width - DragRightPic.Width, 0, DragRightPic.Width, DragRightPic.Height)
        DurationPic.Image = DurationPicImg
        KeyBoardPicImg = New Bitmap(KeyBoardPic.Width, KeyBoardPic.Height)
        KeyBoardPicGph = Graphics.FromImage(KeyBoardPicImg)
        DummyKbImg = New Bitmap(38, DummyKeyBrdPic.Height)
        DummyKbGph = Graphics.FromImage(DummyKbImg)
        ' The delete/pin strip shows the delete image with the unpinned-pin image directly to its
        ' right.
        DelPinImg = New Bitmap(DelPinPic.Width, DelPinPic.Height)
        DelPinGph = Graphics.FromImage(DelPinImg)
        DelPinGph.DrawImage(DelPic.Image, 0, 0, DelPic.Width, DelPic.Height)
        DelPinGph.DrawImage(BeatUnPinedPicNormal.Image, DelPic.Width, 0, BeatUnPinedPicNormal.Width, BeatUnPinedPicNormal.Height)
        DelPinPic.Image = DelPinImg
        ' Parenting the overlays to PitchMapPic puts their Left and Top in the grid's own
        ' coordinates, the same ones PitchMapScreenMap rectangles use, so a note's rectangle can
        ' be copied straight onto DurationPic.
        DurationPic.Parent = PitchMapPic
        DelPinPnl.Parent = PitchMapPic
        PianoKeyNumber = 43
        DrawBeatsNum()
        ' DrawFirstWhite must come first: it reallocates both key maps and sets the starting Y
        ' that the two column draws continue from.
        DrawFirstWhite()
        CallLeftKeyBrdDraw()
        CallRightKeyBrdDraw()
        ReDim KeyBrdYArry(87)
    End Sub
    ''' <summary>
    ''' Sizes the grid to the beat count, capped by the space ChannelFrm leaves. For example, 8
    ''' beats with a 60-pixel KeyBrdPnl give a panel of 8*38+60+5 = 369 and a grid of 304 pixels.
    ''' </summary>
    Public Sub ResizePitchMap()
        Dim TotalBeats As Integer
        ' When call 120 does not return 1, the grid falls back to 8 beats.
        If CallObject(120, Len(-1), -1, Len(TotalBeats), TotalBeats) <> 1 Then
            TotalBeats = 8
        End If
        PitchMapPnl.Width = TotalBeats * 38 + KeyBrdPnl.Width + 5
        If PitchMapPnl.Width > ChannelFrm.ChannelPic.Width - ChannelFrm.CurChnlPrptyPnl.Width Then
            PitchMapPnl.Width = ChannelFrm.ChannelPic.Width - ChannelFrm.CurChnlPrptyPnl.Width
        End If
        PitchMapPic.Width = PitchMapPnl.Width - (KeyBrdPnl.Width + 5)
        ScrlRight.Left = PitchMapPnl.Width - ScrlRight.Width - 10
        ' Each arrow shows while steps lie beyond its edge, by the bounds their handlers keep.
        ScrlRight.Visible = StepDrawStartNo > PitchMapPnl.Width - KeyBrdPnl.Width - (TotalBeats * 38)
        ScrlLft.Visible = StepDrawStartNo < 0
        BeatNumPic.Width = PitchMapPic.Width

        ' The bitmaps are rebuilt at the new widths, since bitmaps keep their size; all later
        ' drawing goes through these Graphics objects.
        BeatNumPicImg = New Bitmap(BeatNumPic.Width, BeatNumPic.Height)
        BeatNumPicGph = Graphics.FromImage(BeatNumPicImg)
        PitchMapPicImg = New Bitmap(PitchMapPic.Width, PitchMapPic.Height)
        PitchMapPicGph = Graphics.FromImage(PitchMapPicImg)
        DrawBeatsNum()
    End Sub
    ''' <summary>
    ''' Repaints the beat-number strip from its background image, then writes one label per beat.
    ''' </summary>
    Public Sub DrawBeatsNum()
        Dim BNCnt As Double
        Dim TotalBeats As Integer
        If CallObject(120, Len(-1), -1, Len(TotalBeats), TotalBeats) <> 1 Then
            TotalBeats = 8
        End If
        Dim BeatFont As New Font("Trebuchet MS", 10, FontStyle.Regular)

        ' Drawing the background first wipes labels left from an earlier scroll position.
        BeatNumPicGph.DrawImage(BeatsNumImage.Image, 0, 0, BeatNumPic.Width, BeatNumPic.Height)
        For BNCnt = 0 To TotalBeats - 1
            ' Labels are 1-based and placed every 38 pixels, the grid's step width, shifted by the
            ' horizontal scroll offset StepDrawStartNo.
            BeatNumPicGph.DrawString(BNCnt + 1, BeatFont, Brushes.White, 38 * BNCnt + StepDrawStartNo, 2)
        Next
        BeatFont.Dispose()
        BeatNumPic.Image = BeatNumPicImg
    End Sub
    ''' <summary>
    ''' Reallocates both key maps, picks the keyboard's top Y and draws the single top C row as
    ''' entry KSOcntr, numbered 43.
    ''' </summary>
    Public Sub DrawFirstWhite()
        Dim PntrWhite As New Font("Trebuchet MS", 8, FontStyle.Regular)
        Dim SavedTopY As Integer
        ' 19 entries per octave (12 left rows plus 7 right keys) plus 6 extra: this top row, 3
        ' trailing left rows and 2 trailing right keys, so 7 octaves give 139.
        PianoScreenMapCnt = TotalOctaves * 19 + 6
        DummyKbScreenMapCnt = TotalOctaves * 19 + 6
        ReDim PianoScreenMap(PianoScreenMapCnt - 1)
        ReDim DummyKbScreenMap(DummyKbScreenMapCnt - 1)

        ' The top is taken from call 116 when it returns 1, otherwise from StartY; both columns
        ' start at the same Y.
        If CallObject(116, Len(SavedTopY), SavedTopY) = 1 Then
            LeftKeyBrdY = SavedTopY
            RightKeyBrdY = SavedTopY
        Else
            LeftKeyBrdY = StartY
            RightKeyBrdY = StartY
        End If
        TopKeyYpos = LeftKeyBrdY
        KeyBoardPicGph.DrawImage(WholeWhite.Image, LeftKeyBrdX, LeftKeyBrdY, WholeWhite.Width, WholeWhite.Height)
        DummyKbGph.DrawImage(WholeWhite_Opc.Image, LeftKeyBrdX, LeftKeyBrdY, DummyKeyBrdPic.Width, WholeWhite.Height)
        DummyKbGph.DrawString("C", PntrWhite, Brushes.Gray, 20, 1)
        KeyBoardPicGph.DrawString("C", PntrWhite, Brushes.Black, LeftKeyBrdX + 50, 1)
        ' Left needs no assignment here, because ReDim has just cleared it to 0.
        PianoScreenMap(KSOcntr).top = LeftKeyBrdY
        PianoScreenMap(KSOcntr).right = LeftKeyBrdX + WholeWhite.Width
        PianoScreenMap(KSOcntr).bottom = LeftKeyBrdY + WholeWhite.Height
        PianoScreenMap(KSOcntr).ItemType = 1
        PianoScreenMap(KSOcntr).ItemNo = 43

        DummyKbScreenMap(KSOcntr).top = LeftKeyBrdY
        DummyKbScreenMap(KSOcntr).right = LeftKeyBrdX + DummyKeyBrdPic.Width
        DummyKbScreenMap(KSOcntr).bottom = LeftKeyBrdY + WholeWhite.Height
        DummyKbScreenMap(KSOcntr).ItemType = 1
        DummyKbScreenMap(KSOcntr).ItemNo = 43


        ' Moves the shared counters past this row so the left column continues below it, numbered
        ' from 42.
        PianoKeyNumber -= 1
        LeftKeyBrdY += WholeWhite.Height
        RightKeyBrdY += WholeWhite.Height
        KSOcntr += 1
    End Sub
    ''' <summary>
    ''' Draws the left column top-down as 12 rows per octave in the repeating order
    ''' 10,0,8,0,8,0,10,10,0,8,0,10, where 0 is a black key. Each row takes its number from
    ''' PianoKeyNumber, so 87 rows run from 42 down to -44.
    ''' </summary>
    Public Sub CallLeftKeyBrdDraw()
        Dim Cntr1 As Integer = 0
        Dim Cntr2 As Integer = 0
        LeftKeyBrdX = 0
        For i = 0 To TotalOctaves - 1
            DrawKeyBoardLeftPart(10, Cntr2)
            KSOcntr += 1

            DrawKeyBoardLeftPart(0, Cntr1)
            KSOcntr += 1
            Cntr2 = Cntr2 + 1

            DrawKeyBoardLeftPart(8, Cntr2)
            KSOcntr += 1
            Cntr1 += 1

            DrawKeyBoardLeftPart(0, Cntr1)
            KSOcntr += 1
            Cntr2 = Cntr2 + 1

            DrawKeyBoardLeftPart(8, Cntr2)
            KSOcntr += 1
            Cntr1 += 1

            DrawKeyBoardLeftPart(0, Cntr1)
            KSOcntr += 1
            Cntr2 = Cntr2 + 1

            DrawKeyBoardLeftPart(10, Cntr2)
            KSOcntr += 1

            Cntr2 = Cntr2 + 1

            DrawKeyBoardLeftPart(10, Cntr2)
            KSOcntr += 1

            Cntr1 += 1
            DrawKeyBoardLeftPart(0, Cntr1)
            KSOcntr += 1
            Cntr2 = Cntr2 + 1

            DrawKeyBoardLeftPart(8, Cntr2)
            KSOcntr += 1
            Cntr1 += 1

            DrawKeyBoardLeftPart(0, Cntr1)
            Cntr1 += 1
            KSOcntr += 1
            Cntr2 = Cntr2 + 1

            DrawKeyBoardLeftPart(10, Cntr2)
            KSOcntr += 1

            Cntr2 = Cntr2 + 1
        Next
        ' Three trailing rows finish the column below the last octave: a 10, a black key and the
        ' tall 12.
        DrawKeyBoardLeftPart(10, Cntr2)
        KSOcntr += 1

        Cntr2 = Cntr2 + 1
        DrawKeyBoardLeftPart(0, Cntr1)
        KSOcntr += 1
        DrawKeyBoardLeftPart(12, Cntr2)
        KSOcntr += 1
        Cntr2 = Cntr2 + 1
        ' The finished bitmap is shown only after all rows are drawn.
        KeyBoardPic.Image = KeyBoardPicImg
    End Sub
    ''' <summary>
    ''' Draws the right column of lettered white keys B to C per octave, beside the black keys,
    ''' continuing at KSOcntr after the left column.
    ''' </summary>
    Public Sub CallRightKeyBrdDraw()
        Dim tempStr As String
        Dim Cntr As Integer
        Dim Bounds As Integer = Piano_Black.Width
        Cntr = 42
        ' The right column starts where the black-key image ends.
        RightKeyBrdX = Piano_Black.Width
        For p = 0 To TotalOctaves - 1
            ' Selects which letter is bold in this octave: p 0 gives "G", p 1 gives "F", and so on
            ' to "A" for p 6.
            tempStr = Chr(71 - p)
            DrawKeyBoardRightPart(14, Cntr, "B", tempStr)
            KSOcntr += 1
            ' Numbers step by 2 between white keys that have a black key between them and by 1 for
            ' F to E and C to B. This keeps each white key's number equal to the left-column row
            ' at the same height: B 42, A 40, G 38, F 36, E 35, D 33, C 31, then B 30.
            Cntr = Cntr - 2

            DrawKeyBoardRightPart(16, Cntr, "A", tempStr)
            KSOcntr += 1
            Cntr = Cntr - 2

            DrawKeyBoardRightPart(16, Cntr, "G", tempStr)
            KSOcntr += 1
            Cntr = Cntr - 2

            DrawKeyBoardRightPart(14, Cntr, "F", tempStr)
            KSOcntr += 1
            Cntr = Cntr - 1

            DrawKeyBoardRightPart(14, Cntr, "E", tempStr)
            KSOcntr += 1
            Cntr = Cntr - 2

            DrawKeyBoardRightPart(16, Cntr, "D", tempStr)
            KSOcntr += 1
            Cntr = Cntr - 2

            DrawKeyBoardRightPart(14, Cntr, "C", tempStr)
            KSOcntr += 1
            Cntr = Cntr - 1
        Next
        ' The two trailing keys get an empty bold letter, so they are never bold.
        DrawKeyBoardRightPart(14, Cntr, "B", "")
        KSOcntr += 1
        Cntr = Cntr - 2

        DrawKeyBoardRightPart(16, Cntr, "A", "")
        KSOcntr += 1

    End Sub
    ''' <summary>
    ''' Records the row's rectangle in both maps at KSOcntr, paints it into both bitmaps and moves
    ''' LeftKeyBrdY down by the image height. ItemNum is not read; the number comes from
    ''' PianoKeyNumber.
    ''' </summary>
    Private Sub DrawKeyBoardLeftPart(ByVal KeyType As Integer, ByVal ItemNum As Integer)
        PianoScreenMap(KSOcntr).left = LeftKeyBrdX
        PianoScreenMap(KSOcntr).top = LeftKeyBrdY
        PianoScreenMap(KSOcntr).ItemNo = PianoKeyNumber
        DummyKbScreenMap(KSOcntr).left = LeftKeyBrdX
        DummyKbScreenMap(KSOcntr).top = LeftKeyBrdY
        DummyKbScreenMap(KSOcntr).ItemNo = PianoKeyNumber
        PianoKeyNumber -= 1
        ' Only types 10, 8, 0 and 12 are drawn; any other value leaves the rectangle with only
        ' left, top and number set and LeftKeyBrdY unchanged.
        Select Case KeyType
            Case 10
                KeyBoardPicGph.DrawImage(Piano_White_10.Image, LeftKeyBrdX, LeftKeyBrdY, Piano_White_10.Width, Piano_White_10.Height)
                DummyKbGph.DrawImage(Piano_White_10_Opc.Image, LeftKeyBrdX, LeftKeyBrdY, 19, Piano_White_10.Height)
                PianoScreenMap(KSOcntr).right = LeftKeyBrdX + Piano_White_10.Width
                PianoScreenMap(KSOcntr).bottom = LeftKeyBrdY + Piano_White_10.Height
                PianoScreenMap(KSOcntr).ItemType = 1
                DummyKbScreenMap(KSOcntr).right = LeftKeyBrdX + 19
                DummyKbScreenMap(KSOcntr).bottom = LeftKeyBrdY + Piano_White_10.Height
                DummyKbScreenMap(KSOcntr).ItemType = 1
                LeftKeyBrdY += Piano_White_10.Height
            Case 8
                KeyBoardPicGph.DrawImage(Piano_White_8.Image, LeftKeyBrdX, LeftKeyBrdY, Piano_White_8.Width, Piano_White_8.Height)
                DummyKbGph.DrawImage(Piano_White_8_Opc.Image, LeftKeyBrdX, LeftKeyBrdY, 19, Piano_White_8.Height)
                PianoScreenMap(KSOcntr).right = LeftKeyBrdX + Piano_White_8.Width
                PianoScreenMap(KSOcntr).bottom = LeftKeyBrdY + Piano_White_8.Height
                PianoScreenMap(KSOcntr).ItemType = 1
                DummyKbScreenMap(KSOcntr).right = LeftKeyBrdX + 19
                DummyKbScreenMap(KSOcntr).bottom = LeftKeyBrdY + Piano_White_8.Height
                DummyKbScreenMap(KSOcntr).ItemType = 1
                LeftKeyBrdY += Piano_White_8.Height
            Case 0
                KeyBoardPicGph.DrawImage(Piano_Black.Image, LeftKeyBrdX, LeftKeyBrdY, Piano_Black.Width, Piano_Black.Height)
                DummyKbGph.DrawImage(Piano_Black_Opc.Image, LeftKeyBrdX, LeftKeyBrdY, 19, Piano_Black.Height)
                PianoScreenMap(KSOcntr).right = LeftKeyBrdX + Piano_Black.Width
                PianoScreenMap(KSOcntr).bottom = LeftKeyBrdY + Piano_Black.Height
                ' Black keys get item type 3, left-column white rows type 1; the dummy copy always
                ' uses x 0 to 19.
                PianoScreenMap(KSOcntr).ItemType = 3
                DummyKbScreenMap(KSOcntr).right = LeftKeyBrdX + 19
                DummyKbScreenMap(KSOcntr).bottom = LeftKeyBrdY + Piano_Black.Height
                DummyKbScreenMap(KSOcntr).ItemType = 3
                LeftKeyBrdY += Piano_Black.Height
            Case 12
                KeyBoardPicGph.DrawImage(Piano_White_12.Image, LeftKeyBrdX, LeftKeyBrdY, Piano_White_12.Width, Piano_White_12.Height)
                DummyKbGph.DrawImage(Piano_White_12_Opc.Image, LeftKeyBrdX, LeftKeyBrdY, 19, Piano_White_12.Height)
                PianoScreenMap(KSOcntr).right = LeftKeyBrdX + Piano_White_12.Width
                PianoScreenMap(KSOcntr).bottom = LeftKeyBrdY + Piano_White_12.Height
                PianoScreenMap(KSOcntr).ItemType = 1
                DummyKbScreenMap(KSOcntr).right = LeftKeyBrdX + 19
                DummyKbScreenMap(KSOcntr).bottom = LeftKeyBrdY + Piano_White_12.Height
                DummyKbScreenMap(KSOcntr).ItemType = 1
                LeftKeyBrdY += Piano_White_12.Height
        End Select
    End Sub
    ''' <summary>
    ''' Records and paints one right-column white key; its number comes from ItemNum, and both maps
    ''' get item type 2.
    ''' </summary>
    Private Sub DrawKeyBoardRightPart(ByVal KeyType As Integer, ByVal ItemNum As Integer, ByVal KeyLetter As String, ByVal BoldTxt As String)
        Dim PntrBoldFont As New Font("Trebuchet MS", 8, FontStyle.Bold), PntrRegularFont As New Font("Trebuchet MS", 8, FontStyle.Regular)
        PianoScreenMap(KSOcntr).left = RightKeyBrdX
        PianoScreenMap(KSOcntr).top = RightKeyBrdY
        PianoScreenMap(KSOcntr).ItemNo = ItemNum
        ' On the dummy keyboard the right column always occupies x 19 to 38, regardless of
        ' RightKeyBrdX.
        DummyKbScreenMap(KSOcntr).left = 19
        DummyKbScreenMap(KSOcntr).top = RightKeyBrdY
        DummyKbScreenMap(KSOcntr).ItemNo = ItemNum

        Select Case KeyType
            Case 14
                KeyBoardPicGph.DrawImage(Piano_White_14.Image, RightKeyBrdX, RightKeyBrdY, Piano_White_14.Width, Piano_White_14.Height)
                DummyKbGph.DrawImage(Piano_White_14_Opc.Image, 19, RightKeyBrdY, 19, Piano_White_14.Height)
                ' The letter is bold only when it equals the octave's chosen letter from
                ' CallRightKeyBrdDraw.
                If KeyLetter = BoldTxt Then
                    KeyBoardPicGph.DrawString(KeyLetter, PntrBoldFont, Brushes.Black, RightKeyBrdX + 7, RightKeyBrdY + 1)
                    DummyKbGph.DrawString(KeyLetter, PntrBoldFont, Brushes.Gray, 20, RightKeyBrdY + 1)
                Else
                    KeyBoardPicGph.DrawString(KeyLetter, PntrRegularFont, Brushes.Black, RightKeyBrdX + 7, RightKeyBrdY + 1)
                    DummyKbGph.DrawString(KeyLetter, PntrRegularFont, Brushes.Gray, 20, RightKeyBrdY + 1)
                End If
                PianoScreenMap(KSOcntr).right = RightKeyBrdX + Piano_White_14.Width
                PianoScreenMap(KSOcntr).bottom = RightKeyBrdY + Piano_White_14.Height
                PianoScreenMap(KSOcntr).ItemType = 2
                DummyKbScreenMap(KSOcntr).right = 38
                DummyKbScreenMap(KSOcntr).bottom = RightKeyBrdY + Piano_White_14.Height
                DummyKbScreenMap(KSOcntr).ItemType = 2
                RightKeyBrdY += Piano_White_14.Height
            Case 16
                KeyBoardPicGph.DrawImage(Piano_White_16.Image, RightKeyBrdX, RightKeyBrdY, Piano_White_16.Width, Piano_White_16.Height)
                DummyKbGph.DrawImage(Piano_White_16_Opc.Image, 19, RightKeyBrdY, 19, Piano_White_16.Height)
                If KeyLetter = BoldTxt Then
                    KeyBoardPicGph.DrawString(KeyLetter, PntrBoldFont, Brushes.Black, RightKeyBrdX + 7, RightKeyBrdY + 1)
                    DummyKbGph.DrawString(KeyLetter, PntrBoldFont, Brushes.Gray, 20, RightKeyBrdY + 1)
                Else
                    KeyBoardPicGph.DrawString(KeyLetter, PntrRegularFont, Brushes.Black, RightKeyBrdX + 7, RightKeyBrdY + 1)
                    DummyKbGph.DrawString(KeyLetter, PntrRegularFont, Brushes.Gray, 20, RightKeyBrdY + 1)
                End If
                PianoScreenMap(KSOcntr).right = RightKeyBrdX + Piano_White_16.Width
                PianoScreenMap(KSOcntr).bottom = RightKeyBrdY + Piano_White_16.Height
                PianoScreenMap(KSOcntr).ItemType = 2
                DummyKbScreenMap(KSOcntr).right = 38
                DummyKbScreenMap(KSOcntr).bottom = RightKeyBrdY + Piano_White_16.Height
                DummyKbScreenMap(KSOcntr).ItemType = 2
                RightKeyBrdY += Piano_White_16.Height
        End Select
    End Sub

    ''' <summary>
    ''' Repaints the whole grid: beat numbers, background, the dummy keyboard column, then every
    ''' note, and rebuilds PitchMapScreenMap.
    ''' </summary>
    Public Sub DrawOnPitchMap()
        Dim Cnctr As Integer
        Dim n() As FmBeatSimpleTyp
        Dim KeyY As Integer
        Dim BeatX As Integer
        Dim BeatWd As Integer
        Dim BeatSinCnt As Integer
        Dim BrdBeatCnt As Integer
        DrawBeatsNum()
        PitchMapPicGph.DrawImage(PianoMapImage.Image, 0, 0, PitchMapPic.Width, PitchMapPic.Height)
        ReDim n(0)
        ' The first call is made with a zero-length buffer; the count it leaves in BrdBeatCnt
        ' sizes the array, and the second call passes room for that many records.
        If CallObject(104, Len(BrdBeatCnt), BrdBeatCnt, BrdBeatCnt * Len(n(0)), n(0)) = 1 Then
            If BrdBeatCnt <> 0 Then
                ReDim n(BrdBeatCnt - 1)
                PitchMapScreenMapCnt = BrdBeatCnt
                ' ReDim takes an upper bound, so this allocates one slot more than the notes fill.
                ReDim PitchMapScreenMap(PitchMapScreenMapCnt)
                ' The keyboard column goes down before the notes, so notes draw over it.
                PitchMapPicGph.DrawImage(DummyKbImg, BeatPosOnMov, 0, DummyKbImg.Width, DummyKbImg.Height)
                If CallObject(104, Len(BrdBeatCnt), BrdBeatCnt, BrdBeatCnt * Len(n(0)), n(0)) = 1 Then
                    BeatSinCnt = 0
                    For Cnctr = 0 To BrdBeatCnt - 1
                        ' The note's key number is turned into the Y of its keyboard row.
                        Call GetYusingKeyNo(n(Cnctr).Key, KeyY)
                        ' Position and length use 16 units per 38-pixel step: Position 24 gives
                        ' 24*38\16 = 57 pixels, then the scroll offset is added; NoteLength 16
                        ' gives 38.
                        BeatX = n(Cnctr).Position * 38 \ 16 + StepDrawStartNo
                        BeatWd = n(Cnctr).NoteLength * 38 \ 16
                        PitchMapPicGph.DrawImage(MidImg.Image, BeatX, KeyY, BeatWd, BeatHt)
                        If n(Cnctr).Pined = 1 Then
                            PitchMapPicGph.DrawImage(DrgLftPinnedPic.Image, BeatX, KeyY, DrgLeftPic.Width, BeatHt)
                        Else
                            PitchMapPicGph.DrawImage(DrgLeftPic.Image, BeatX, KeyY, DrgLeftPic.Width, BeatHt)
                        End If
                        PitchMapPicGph.DrawImage(DragRightPic.Image, BeatX + BeatWd - DragRightPic.Width, KeyY, DragRightPic.Width, BeatHt)
                        PitchMapScreenMap(BeatSinCnt).top = KeyY
                        PitchMapScreenMap(BeatSinCnt).bottom = KeyY + BeatHt
                        PitchMapScreenMap(BeatSinCnt).left = BeatX
                        PitchMapScreenMap(BeatSinCnt).right = BeatX + BeatWd
                        ' ItemNo is the note's index in the fetched list, the value hover stores
                        ' in DurationPic.Tag and later calls receive.
                        PitchMapScreenMap(BeatSinCnt).ItemNo = Cnctr
                        PitchMapScreenMap(BeatSinCnt).ItemType = 1
                        BeatSinCnt += 1
                    Next
                    PitchMapPic.Image = PitchMapPicImg
                    ' The success path returns here, so the fallback below runs only when a call
                    ' fails or there are no notes.
                    Exit Sub
                End If
            End If
        End If
        ' With no notes the hit map is emptied and only the background and keyboard column remain.
        PitchMapScreenMapCnt = 0
        ReDim PitchMapScreenMap(PitchMapScreenMapCnt)
        PitchMapPicGph.DrawImage(DummyKbImg, BeatPosOnMov, 0, DummyKbImg.Width, DummyKbImg.Height)
        PitchMapPic.Image = PitchMapPicImg
    End Sub
    ''' <summary>
    ''' Returns the top of the first dummy-map entry with that number. Left-column rows come before
    ''' right keys in the map, so a note lands on its row even when a white key shares the number.
    ''' If no entry matches, y is left as it was.
    ''' </summary>
    Public Sub GetYusingKeyNo(ByVal KeyNo As Integer, ByRef y As Integer)
        Dim KSI As Integer
        For KSI = 0 To DummyKbScreenMapCnt - 1
            If KeyNo = DummyKbScreenMap(KSI).ItemNo Then
                y = DummyKbScreenMap(KSI).top
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Tests every rectangle without stopping, so when rectangles overlap, the highest index wins
    ''' and right-column keys take precedence. On a miss, Type and KeyNum keep the caller's values.
    ''' </summary>
    Private Sub GetKeyTypeNdNum(ByVal x As Integer, ByVal y As Integer, ByRef Type As Integer, ByRef KeyNum As Integer)
        Dim KSI As Integer
        For KSI = 0 To PianoScreenMapCnt - 1
            If x >= PianoScreenMap(KSI).left And x <= PianoScreenMap(KSI).right And y >= PianoScreenMap(KSI).top And y <= PianoScreenMap(KSI).bottom Then
                Type = PianoScreenMap(KSI).ItemType
                KeyNum = PianoScreenMap(KSI).ItemNo
            End If
        Next
    End Sub
    ''' <summary>
    ''' Matches on Y alone and stops at the first hit, showing the type and number in Label1.
    ''' </summary>
    Private Sub GetKeyNumNdKeyTyp(ByVal y As Integer, ByRef KeyNo As Integer, ByRef KeyType As Integer)

        Dim KSI As Integer
        For KSI = 0 To PianoScreenMapCnt - 1
            If y >= PianoScreenMap(KSI).top And y <= PianoScreenMap(KSI).bottom Then
                KeyNo = PianoScreenMap(KSI).ItemNo
                KeyType = PianoScreenMap(KSI).ItemType
                Label1.Text = KeyType & " , " & KeyNo
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads the pin state of the note in DurationPic.Tag through call 108 and sets the pin button
    ''' images and the bar's left cap to match. Nothing changes unless the call returns 1.
    ''' </summary>
    Private Sub GetPinStatus()
        Dim BeatIndex As Integer
        Dim PinStat As Integer


        ' Tag holds the note index stored by PitchMapPic_MouseMove.
        BeatIndex = CInt(DurationPic.Tag)
        If CallObject(108, Len(BeatIndex), BeatIndex, Len(PinStat), PinStat) = 1 Then
            If PinStat = 1 Then
                PinBtn.UserPictureNormal = BeatPinedPicNormal.Image
                PinBtn.UserPictureMouseDown = BeatPinedPicDown.Image
                PinBtn.UserPictureMouseOver = BeatPinedPicUp.Image
                DurationPicGph.DrawImage(MidImg.Image, 0, 0, DurationPic.Width, DurationPic.Height)
                DurationPicGph.DrawImage(DrgLftPinnedPic.Image, 0, 0, DrgLeftPic.Width, DrgLeftPic.Height)
                DurationPicGph.DrawImage(DragRightPic.Image, DurationPic.Width - DragRightPic.Width, 0, DragRightPic.Width, DragRightPic.Height)
            Else
                PinBtn.UserPictureNormal = BeatUnPinedPicNormal.Image
                PinBtn.UserPictureMouseDown = BeatUnPinedPicDown.Image
                PinBtn.UserPictureMouseOver = BeatUnPinedPicUp.Image
                DurationPicGph.DrawImage(MidImg.Image, 0, 0, DurationPic.Width, DurationPic.Height)
                DurationPicGph.DrawImage(DrgLeftPic.Image, 0, 0, DrgLeftPic.Width, DrgLeftPic.Height)
                DurationPicGph.DrawImage(DragRightPic.Image, DurationPic.Width - DragRightPic.Width, 0, DragRightPic.Width, DragRightPic.Height)
            End If
            DurationPic.Image = DurationPicImg
        End If
    End Sub


    Private Sub KeyBoardPic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyBoardPic.Click

    End Sub

    ''' <summary>
    ''' Both locals start at 0, so a press outside every key sends 0 to call 110.
    ''' </summary>
    Private Sub KeyBoardPic_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles KeyBoardPic.MouseDown
        Dim KnumTyp, KNum As Integer
        Call GetKeyTypeNdNum(e.X, e.Y, KnumTyp, KNum)
        Call CallObject(110, Len(KNum), KNum)
    End Sub

    Private Sub PitchMapPic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PitchMapPic.Click

    End Sub

    ''' <summary>
    ''' Turns a click on empty grid into a note request for the step and key under the mouse, then
    ''' redraws if call 103 returns 1.
    ''' </summary>
    Private Sub PitchMapPic_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PitchMapPic.MouseClick
        Dim ToBoxScreenObj As ScreenObjectType
        Dim RetValue As Integer
        Dim TotalBeats, XpostOnKBC, YpostOnKBC, CurrentBoxXcntr As Integer
        RetValue = CallObject(120, Len(-1), -1, Len(TotalBeats), TotalBeats)
        ' The step and the x inside it are counted from the scroll offset. With e.X 100 and offset
        ' -38, column 138\38 = 3 and x 138-114 = 24.
        CurrentBoxXcntr = (e.X - StepDrawStartNo) \ 38
        XpostOnKBC = e.X - StepDrawStartNo - CurrentBoxXcntr * 38
        YpostOnKBC = e.Y
        ' The in-step x is hit-tested against the dummy keyboard, so x below 19 picks a
        ' left-column row and x from 19 to 38 picks a lettered key.
        If GetScreenObjectAtMousePostion(XpostOnKBC, YpostOnKBC, DummyKbScreenMapCnt, DummyKbScreenMap, ToBoxScreenObj) = True Then
            Dim NotePosition, PitchNum As Integer
            ' The position is 16 units per step, so column 3 gives 48.
            NotePosition = CurrentBoxXcntr * 16
            PitchNum = ToBoxScreenObj.ItemNo
            RetValue = CallObject(103, Len(PitchNum), PitchNum, Len(NotePosition), NotePosition)
            If RetValue = 1 Then
                Call DrawOnPitchMap()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the resize bar and the delete/pin strip over the note under the mouse, or repaints the
    ''' grid so the keyboard column follows the pointer.
    ''' </summary>
    Private Sub PitchMapPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PitchMapPic.MouseMove
        InstrumentChooser.PopUpPnl.Visible = False

        Dim FromBoxScreenObj As ScreenObjectType
        Dim BeatIndex As Integer
        Dim RetValue As Integer
        Dim BeatsInScr() As FmBeatSimpleTyp
        Dim BeatPartCnt As Integer
        ' Snaps the hover column to the step under the mouse, counted from the scroll offset
        ' StepDrawStartNo as a click counts it. For example, e.X 100 gives 76 with no scroll.
        ' DrawOnPitchMap paints the dummy keyboard there.
        BeatPosOnMov = ((e.X - StepDrawStartNo) \ 38) * 38 + StepDrawStartNo

        ' Only rectangles from the last DrawOnPitchMap are tested, so notes are hit where they
        ' were last drawn.
        If GetScreenObjectAtMousePostion(e.X, e.Y, PitchMapScreenMapCnt, PitchMapScreenMap, FromBoxScreenObj) = True Then
            DurationPic.Left = FromBoxScreenObj.left
            DurationPic.Top = FromBoxScreenObj.top
            DurationPic.BringToFront()
            DurationPic.Show()
            ' The note's index is kept in Tag for the resize, delete and pin handlers.
            DurationPic.Tag = FromBoxScreenObj.ItemNo
            ReDim BeatsInScr(0)
            ' The note list is fetched in the same two steps as DrawOnPitchMap to read this note's
            ' length and pin flag.
            If CallObject(104, Len(BeatPartCnt), BeatPartCnt, BeatPartCnt * Len(BeatsInScr(0)), BeatsInScr(0)) = 1 Then
                ReDim BeatsInScr(BeatPartCnt)
                BeatIndex = DurationPic.Tag
                RetValue = CallObject(104, Len(BeatPartCnt), BeatPartCnt, BeatPartCnt * Len(BeatsInScr(0)), BeatsInScr(0))
                If BeatPartCnt > 0 Then
                    ' The bar's width is set from the note's length: NoteLength 32 gives 32*38\16
                    ' = 76 pixels.
                    DurationPic.Width = BeatsInScr(BeatIndex).NoteLength * 38 \ 16
                End If
            Else
                DurationPic.Width = 38
            End If
            ' The last move's bitmap, on screen until the new one replaces it, goes with its Graphics.
            DurationPicGph.Dispose()
            DurationPicImg = New Bitmap(DurationPic.Width, DurationPic.Height)
            DurationPicGph = Graphics.FromImage(DurationPicImg)
            DurationPicGph.DrawImage(MidImg.Image, 0, 0, DurationPic.Width, DurationPic.Height)
            If BeatsInScr(BeatIndex).Pined = 1 Then
                DurationPicGph.DrawImage(DrgLftPinnedPic.Image, 0, 0, DrgLeftPic.Width, DrgLeftPic.Height)
            Else
                DurationPicGph.DrawImage(DrgLeftPic.Image, 0, 0, DrgLeftPic.Width, DrgLeftPic.Height)
            End If
            DurationPicGph.DrawImage(DragRightPic.Image, DurationPic.Width - DragRightPic.Width, 0, DragRightPic.Width, DragRightPic.Height)
            DurationPic.Image.Dispose()
            DurationPic.Image = DurationPicImg
            Call GetPinStatus()
            ' The strip sits left of the bar when there is room for it, otherwise to its right.
            If DurationPic.Left > DelPinPnl.Width Then
                DelPinPnl.Left = (DurationPic.Left) - DelPinPnl.Width
            Else
                DelPinPnl.Left = DurationPic.Left + DurationPic.Width
            End If
            ' Centres the strip vertically on the bar: a 20-pixel strip on an 8-pixel bar sits 6
            ' pixels above it.
            DelPinPnl.Top = (DurationPic.Top) - ((DelPinPnl.Height - DurationPic.Height) \ 2)
            DelPinPnl.Visible = True
        Else
            ' Off any note, the overlays are hidden and the grid is repainted with the keyboard
            ' column at the new BeatPosOnMov.
            DurationPic.Visible = False
            DelPinPnl.Visible = False
            Call DrawOnPitchMap()
            PitchMapPic.Image = PitchMapPicImg
        End If
    End Sub

    Private Sub PianoCtrlsPnl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PianoCtrlsPnl.MouseLeave
        DummyKeyBrdPic.Hide()
    End Sub

    Private Sub DummyKeyBrdPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DummyKeyBrdPic.Click

    End Sub


    Private Sub DurationPic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DurationPic.Click

    End Sub
    ''' <summary>
    ''' Set by a press on the resize handle; DurationPic_MouseMove resizes only while it is set, and
    ''' a resize release clears it.
    ''' </summary>
    Private DurPicMouseDwn As Boolean

    Private Sub DurationPic_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DurationPic.MouseDown
        Dim KnumTyp, KNum As Integer


        ' The rightmost 16 pixels are the resize handle. A press elsewhere on the bar sends the
        ' note's key to call 110, the same call KeyBoardPic_MouseDown uses: the keyboard's left
        ' slice at the bar's middle row, since the bar is drawn at its key's slice.
        If Not e.X >= DurationPic.Width - 16 Then
            Call GetKeyTypeNdNum(0, DurationPic.Top + DurationPic.Height \ 2, KnumTyp, KNum)
            Call CallObject(110, Len(KNum), KNum)
        Else
            DurPicMouseDwn = True
        End If


    End Sub

    ''' <summary>
    ''' Shows the resize cursor over the rightmost 16 pixels and, during a handle drag, makes the
    ''' bar's right edge follow the pointer.
    ''' </summary>
    Private Sub DurationPic_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DurationPic.MouseMove
        If e.X > DurationPic.Width - 16 Then
            DurationPic.Cursor = Cursors.SizeWE
        Else
            DurationPic.Cursor = Cursors.Default
        End If
        If DurationPic.Cursor = Cursors.SizeWE And DurPicMouseDwn = True Then
            DurationPic.Width = e.X
            ' The bar never shrinks below 16 pixels; at that limit the image is left as it was.
            If DurationPic.Width < 16 Then
                DurationPic.Width = 16
                Exit Sub
            End If
            DurationPicImg = New Bitmap(DurationPic.Width, DurationPic.Height)
            DurationPicGph = Graphics.FromImage(DurationPicImg)
            DurationPicGph.DrawImage(MidImg.Image, 0, 0, DurationPic.Width, DurationPic.Height)
            DurationPicGph.DrawImage(DrgLeftPic.Image, 0, 0, DrgLeftPic.Width, DrgLeftPic.Height)
            DurationPicGph.DrawImage(DragRightPic.Image, DurationPic.Width - DragRightPic.Width, 0, DragRightPic.Width, DragRightPic.Height)
            DurationPic.Image = DurationPicImg
        End If
    End Sub

    ''' <summary>
    ''' A release with the resize cursor showing snaps the width, converts it to note length and
    ''' sends it with the note index through call 109.
    ''' </summary>
    Private Sub DurationPic_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DurationPic.MouseUp
        If DurationPic.Cursor = Cursors.SizeWE Then
            ' The width snaps down to a multiple of 16 pixels: a drag to 90 gives 80.
            DurationPic.Width = (DurationPic.Width \ 16) * 16
            DurationPicImg = New Bitmap(DurationPic.Width, DurationPic.Height)
            DurationPicGph = Graphics.FromImage(DurationPicImg)
            DurationPicGph.DrawImage(MidImg.Image, 0, 0, DurationPic.Width, DurationPic.Height)
            DurationPicGph.DrawImage(DrgLeftPic.Image, 0, 0, DrgLeftPic.Width, DrgLeftPic.Height)
            DurationPicGph.DrawImage(DragRightPic.Image, DurationPic.Width - DragRightPic.Width, 0, DragRightPic.Width, DragRightPic.Height)
            DurationPic.Image = DurationPicImg
            Dim IndxNo, NoteTim As Integer
            IndxNo = CType(DurationPic.Tag, Integer)
            ' Pixels are converted back to length at 16 units per 38 pixels: 80 gives 1280\38 =
            ' 33.
            NoteTim = DurationPic.Width * 16 \ 38
            Call CallObject(109, Len(IndxNo), IndxNo, Len(NoteTim), NoteTim)
            DrawOnPitchMap()
            DurPicMouseDwn = False
        End If
    End Sub
    Private Sub ResizeDurationPic()

    End Sub
    ''' <summary>
    ''' Sends the hovered note's index to call 106 and hides the overlays.
    ''' </summary>
    Private Sub DelBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelBtn.ClickUser
        Dim Indx As Integer

        Indx = CType(DurationPic.Tag, Integer)
        Call CallObject(106, Len(Indx), Indx)
        ' The redraw rebuilds PitchMapScreenMap from the fresh list, so hit rectangles and Tag
        ' indices match the list again.
        Call DrawOnPitchMap()
        DelPinPnl.Visible = False
        DurationPic.Visible = False
    End Sub

    ''' <summary>
    ''' Sends the note index to call 107, then reads the state back through GetPinStatus so the
    ''' button and bar show what the call left.
    ''' </summary>
    Private Sub PinBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles PinBtn.ClickUser
        Dim Indx As Integer

        Indx = CType(DurationPic.Tag, Integer)
        Call CallObject(107, Len(Indx), Indx)
        Call GetPinStatus()
    End Sub

    Private Sub ScrlLft_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrlLft.ClickUser
        ' Content moves right by one step; the offset stays at most 0, so the first step cannot
        ' move past the left edge.
        StepDrawStartNo += 38
        If StepDrawStartNo > 0 Then
            StepDrawStartNo = 0
        End If
        ' Redrawing after the scroll, arrows included (ResizePitchMap), is left to ChannelFrm.DrawChannels.
        ChannelFrm.DrawChannels()
    End Sub

    ''' <summary>
    ''' Moves content left one step, down to the offset where the last beat's right edge meets the
    ''' panel edge. For example, panel 600, keyboard 60 and 32 beats give a floor of 600-60-1216 =
    ''' -676, so -684 is raised to -676.
    ''' </summary>
    Private Sub ScrlRight_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrlRight.ClickUser
        Dim TotalBeats As Integer
        StepDrawStartNo -= 38
        Call CallObject(120, Len(-1), -1, Len(TotalBeats), TotalBeats)
        If StepDrawStartNo < PitchMapPnl.Width - KeyBrdPnl.Width - (TotalBeats * 38) Then
            StepDrawStartNo = PitchMapPnl.Width - KeyBrdPnl.Width - (TotalBeats * 38)
        End If
        ChannelFrm.DrawChannels()
    End Sub

    Private Sub KeyBoardPic_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles KeyBoardPic.MouseMove
        InstrumentChooser.PopUpPnl.Visible = False
    End Sub


    Public TopKeyYpos As Integer
    ''' <summary>
    ''' Moves the keyboard down by 104 pixels, the per-octave height MovDwnBtn's limit also uses,
    ''' with StartY capped at 0: -222 becomes -118, then -14, then 0. It then redraws the keyboard
    ''' and grid.
    ''' </summary>
    Private Sub MovUpBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles MovUpBtn.ClickUser
        If StartY < 0 Then
            RightKeyBrdY = StartY + 104
            LeftKeyBrdY = StartY + 104
            StartY = StartY + 104
        End If
        ' When StartY is already 0, RightKeyBrdY still holds the bottom from the last draw, which
        ' is positive, so this check also returns the draw position to 0.
        If RightKeyBrdY > 0 Then
            RightKeyBrdY = 0
            LeftKeyBrdY = 0
            StartY = 0
        End If
        ' Both counters go back to their starting values, because DrawFirstWhite and the row draws
        ' write and number from them.
        PianoKeyNumber = 43
        KSOcntr = 0
        TopKeyYpos = RightKeyBrdY
        ' Call 115 receives the new top. DrawFirstWhite takes its top from call 116 when that
        ' succeeds, so the position drawn is whatever that call returns.
        Call CallObject(115, Len(TopKeyYpos), TopKeyYpos)
        DrawFirstWhite()
        CallLeftKeyBrdDraw()
        CallRightKeyBrdDraw()
        DrawOnPitchMap()
    End Sub

    Private Sub MovDwnBtn1_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Moves the keyboard up by 104 pixels, stopping at the lowest allowed StartY, and redraws only
    ''' when a move happens.
    ''' </summary>
    Private Sub MovDwnBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles MovDwnBtn.ClickUser
        ' The lowest top is 312 - (7*104 + 44) = -460, so from -222 the steps go -326, -430, then
        ' -534 is raised to -460.
        Dim MaxVal As Integer = (312 - (TotalOctaves * 104 + 44))
        If StartY > MaxVal Then
            RightKeyBrdY = StartY - 104
            LeftKeyBrdY = StartY - 104
            StartY = StartY - 104
            If StartY < MaxVal Then
                RightKeyBrdY = MaxVal
                LeftKeyBrdY = MaxVal
                StartY = MaxVal
            End If
            ' The counters are reset before the redraw so the maps are rewritten from slot 0 and
            ' key 43.
            KSOcntr = 0
            PianoKeyNumber = 43
            TopKeyYpos = RightKeyBrdY
            Call CallObject(115, Len(TopKeyYpos), TopKeyYpos)
            DrawFirstWhite()
            CallLeftKeyBrdDraw()
            CallRightKeyBrdDraw()
            DrawOnPitchMap()
        End If
    End Sub

    Private Sub DragRightPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DragRightPic.Click

    End Sub

    Private Sub MidImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MidImg.Click

    End Sub

End Class
