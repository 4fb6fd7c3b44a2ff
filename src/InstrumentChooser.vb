Imports System.Collections.ObjectModel

Public Class InstrumentChooser
    ''' <summary>
    ''' Sound player used by both preview paths; PlayWavFile sets its format fields, frame count and
    ''' window handle before each PlayMe.
    ''' </summary>
    Public PlySnd As New PlaySoundCls
    ''' <summary>
    ''' Hit-test table for the pop-up, rebuilt on every DrawPopUpInstrButtons call with one
    ''' rectangle per drawn row; ItemType 1 is a category, 2 an instrument of the open category, 3 a
    ''' sound of the open instrument, and ItemNo is the row's index within its own level.
    ''' </summary>
    Private InstrScreenObject() As MainModule.ScreenObjectType
    ''' <summary>
    ''' Live entries in InstrScreenObject: the category count, plus the open category's InstrCnt,
    ''' plus the open instrument's SoundsCnt.
    ''' </summary>
    Private InstrScreenObjectCnt As Integer
    ''' <summary>
    ''' Both loaders fill InstrName, Sounds and SoundsCnt; sound names are kept without the .wav
    ''' extension so PlayWavFile's callers can rebuild the file path.
    ''' </summary>
    Public Structure InstrumentTyp
        Dim InstrName As String
        Dim FileName As String
        Dim OriginalKey As Integer
        Dim SoundsCnt As Integer
        Dim Sounds() As String
    End Structure
    ''' <summary>
    ''' Instrs can hold more slots than InstrCnt, because the folder scan sizes it before skipping
    ''' "Images"; the drawing and hit-test code reads only the first InstrCnt.
    ''' </summary>
    Public Structure InstrumentGroupTyp
        Dim GrpName As String
        Dim Instrs() As InstrumentTyp
        Dim InstrCnt As Integer
        Dim IsOpened As Boolean
    End Structure
    Public InstrCat() As InstrumentGroupTyp
    Public OthersInstrCat() As InstrumentGroupTyp
    Public OthersThisCat, ThisCat As InstrumentGroupTyp
    Public IListLookUp(,) As Integer
    Public OthersInstrCatCnt, InstrCatCnt As Integer
    Public ThisCatId, OthersThisCatId, OthersThisCatCnt As Integer
    ''' <summary>
    ''' -1 means no category is open. Whenever InstrumentChoosen is not -1, CategoryChoosen must be
    ''' valid, because every reader indexes InstrCat(CategoryChoosen) first.
    ''' </summary>
    Public CategoryChoosen As Integer = -1
    Public InstrumentChoosen As Integer = -1
    ''' <summary>
    ''' The Prev values start at -10, which matches neither a row index nor the -1 "closed" value.
    ''' The first click on any row therefore opens it, and a second click on the same row toggles it
    ''' back to -1.
    ''' </summary>
    Public PrevCategoryChoosen As Integer = -10
    Public PrevInstrumentChoosen As Integer = -10
    Public SoundChoosen As Integer = -1
    ''' <summary>
    ''' Hover state: the Prev values below hold the last hovered row, so a redraw, and for sounds a
    ''' preview, happens only when the pointer crosses into a different row.
    ''' </summary>
    Private CategoryMoved As Integer = -1
    Private InstrumentMoved As Integer = -1
    Private SoundMoved As Integer = -1
    Private CatgPrevMoved As Integer = -10
    Private SndPrevMoved As Integer = -10
    Private InstrPrevMoved As Integer = -10
    Private IYpos As Integer
    ''' <summary>
    ''' Vertical scroll offset added to every row position in the pop-up. Each button step is one
    ''' category height, and the up button clamps it at 0.
    ''' </summary>
    Private InstrPicTopPos As Integer = 0
    ''' <summary>
    ''' Content height of the pop-up as last summed by Dummy_Draw; pointer moves below it clear the
    ''' hover state.
    ''' </summary>
    Private DrawHeight As Integer = 0
    Private Path As String
    Private InstrumentChoosenImg As Bitmap
    Private InstrumentChoosenGph As Graphics
    Private Flag As Boolean = True
    ''' <summary>
    ''' Index of the sound last previewed from the summary display; -1 lets the next hover play
    ''' again.
    ''' </summary>
    Private PrevInstrChoosenPlayed As Integer = -1
    ''' <summary>
    ''' Flipped on each timer tick, so the prompt text shows on every other tick.
    ''' </summary>
    Private BlinkOn As Boolean = True
    Private Sub InstrumentChooser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeInstrumentChooser()
    End Sub
    ''' <summary>
    ''' The steps run in order. Path must be read before the folders are scanned and sent out. The
    ''' list must exist before the height sum and the pop-up drawing. The panel and picture must be
    ''' sized before the bitmap is created, because the bitmap takes the picture's size and
    ''' DrawInstrumentChoosen draws through InstrumentChoosenGph.
    ''' </summary>
    Public Sub InitializeInstrumentChooser()
        Path = BeatStudioRegKey.GetValue("InstrumentsPath")
        CreateInstrumentList(Path, InstrCat)
        Dummy_Draw()
        DrawPopUpInstrButtons()
        SendFolderName(Path)
        InstrumentChoosenPnl.Height = CategoryImg.Height + InstrumentImg.Height + SoundImg.Height
        InstrumentChoosenPnl.Width = CategoryImg.Width - 20
        InstrumentChoosenPic.Height = InstrumentChoosenPnl.Height
        InstrumentChoosenImg = New Bitmap(InstrumentChoosenPic.Width, InstrumentChoosenPic.Height)
        InstrumentChoosenGph = Graphics.FromImage(InstrumentChoosenImg)
        DrawInstrumentChoosen()
    End Sub
    ''' <summary>
    ''' Sends the instruments folder path out through CallObject code 4, as UTF-16 character codes.
    ''' </summary>
    Private Sub SendFolderName(ByVal FldrNm As String)
        Dim Temp1() As Char
        Dim FldrNmLen As Integer
        Dim Temp As Short()

        FldrNmLen = Len(Path)
        ReDim Temp(FldrNmLen)
        ReDim Temp1(FldrNmLen)
        Temp1 = FldrNm.ToCharArray

        For i = 0 To Temp1.Length - 1
            Temp(i) = AscW(Temp1(i))
        Next
        ' Len of an Integer is 4 and of a Short is 2. A 20-character path is sent as the pair 4
        ' and 20, then a byte size of 40 and the first code, Temp(0).
        CallObject(4, Len(FldrNmLen), FldrNmLen, FldrNmLen * Len(Temp(0)), Temp(0))
    End Sub
    ''' <summary>
    ''' InstrCat is passed ByRef and is called with the form's own field, so the ReDim below
    ''' replaces that field. Each subfolder of FolderName becomes a category, each of its subfolders
    ''' except "Images" an instrument, and each .wav file inside an instrument a sound.
    ''' GetDirectories throws if FolderName does not exist.
    ''' </summary>
    Private Sub CreateInstrumentList(ByVal FolderName As String, ByRef InstrCat() As InstrumentGroupTyp)
        Dim Folders As ReadOnlyCollection(Of String)
        Dim OpenFileDlg As New OpenFileDialog
        Dim SecSplits() As String
        Dim InstrList() As String
        Dim ThrSplits() As String
        Dim InstrNmList(), GrpList() As String
        Dim J As Integer

        Folders = My.Computer.FileSystem.GetDirectories(FolderName)
        ReDim GrpList(Folders.Count - 1)
        ReDim InstrNmList(Folders.Count - 1)
        InstrCatCnt = Folders.Count
        ReDim InstrCat(InstrCatCnt - 1)
        For i = 0 To Folders.Count - 1
            ' Splitting on the separator and taking the last piece gives the folder's own name: a
            ' path ending in "Drums" gives "Drums".
            SecSplits = Split(Folders.Item(i), IO.Path.DirectorySeparatorChar)
            GrpList(i) = SecSplits(SecSplits.Count - 1)
            InstrCat(i).GrpName = GrpList(i)
            ReDim InstrList(InstrNmList.Count - 1)
            InstrList = System.IO.Directory.GetDirectories(Folders.Item(i))
            ReDim ThrSplits(InstrList.Count - 1)
            ' Instrs gets one slot per subfolder, and InstrCnt ends as the count of kept folders.
            ' With one "Images" folder among five subfolders, J fills four slots and InstrCnt is
            ' 4, so the draw loops see every instrument.
            InstrCat(i).InstrCnt = InstrList.Count - 1
            ReDim InstrCat(i).Instrs(InstrCat(i).InstrCnt)

            ' J counts only the kept instrument folders, so skipping "Images" leaves no gap in
            ' Instrs.
            J = 0
            For InstrIdx = 0 To InstrList.Count - 1
                SecSplits = Split(InstrList(InstrIdx), IO.Path.DirectorySeparatorChar)
                If SecSplits(SecSplits.Count - 1) <> "Images" Then
                    InstrCat(i).Instrs(J).InstrName = SecSplits(SecSplits.Count - 1)
                    ThrSplits = System.IO.Directory.GetFiles(InstrList(InstrIdx), "*.wav")
                    ' Sounds gets one entry per .wav file, and SoundsCnt is that count, as the
                    ' draw loops read it.
                    InstrCat(i).Instrs(J).SoundsCnt = ThrSplits.Length
                    ' With no .wav files ThrSplits is empty, so the ReDim to -1 makes an empty
                    ' Sounds array and SoundsCnt is 0.
                    ReDim InstrCat(i).Instrs(J).Sounds(ThrSplits.Length - 1)
                    Dim Temp() As String
                    Dim FileName As String
                    For k = 0 To ThrSplits.Count - 1
                        Temp = Split(ThrSplits(k), IO.Path.DirectorySeparatorChar)
                        FileName = Temp(Temp.Count - 1)
                        ' The sound name is the file name less its extension: "snare.wav" gives
                        ' "snare" and "snare.v2.wav" gives "snare.v2".
                        Temp = Split(FileName, ".")
                        ReDim Preserve Temp(Temp.Count - 2)
                        InstrCat(i).Instrs(J).Sounds(k) = Join(Temp, ".")
                    Next
                    J += 1
                End If
            Next
            InstrCat(i).InstrCnt = J
        Next

    End Sub
    ''' <summary>
    ''' Merges a comma-separated list into InstrCat, one "Group,Instrument,Sound1,Sound2,..." per
    ''' line. A line whose group matches an existing category adds an instrument to it; any other
    ''' line appends a new category. A repeated instrument line adds a second entry. Lines are split
    ''' on vbNewLine (CR LF), so a file with bare LF line ends reads as a single line.
    ''' </summary>
    Public Sub LoadInstrumentListFromFile()
        Dim TotalText As String
        Dim I As Integer
        Dim J As Integer
        Dim LineArry(), ItemArry() As String
        Dim K As Integer

        ' The list file's full path (with file name); the instruments folder in Path stays.
        Dim ListPath As String = "E:\Projects\BeatStudioSl\InstrumentsList.brl"
        TotalText = My.Computer.FileSystem.ReadAllText(ListPath)

        LineArry = Split(TotalText, vbNewLine)
        For I = 0 To LineArry.Count - 1
            Dim thisLine As String = LineArry(I)
            ' A blank line, including one after a final newline, has no second field: it is skipped.
            If thisLine = "" Then Continue For
            ItemArry = Split(thisLine, ",")
            J = -1
            ' Linear search by exact group name; J stays -1 when nothing matches or the list is
            ' empty.
            If InstrCatCnt > 0 Then
                For K = 0 To InstrCatCnt - 1
                    If ItemArry(0) = InstrCat(K).GrpName Then
                        J = K
                        Exit For
                    End If
                Next
            End If
            If J = -1 Then
                ' Grows the array by one. The new element is a default structure with no Instrs
                ' and InstrCnt 0.
                ReDim Preserve InstrCat(InstrCatCnt)
                ThisCatId = InstrCatCnt
                ' ThisCat is a copy of the structure. Every change below goes into the copy and
                ' reaches InstrCat only when it is stored back at the end of the loop.
                ThisCat = InstrCat(ThisCatId)
                ThisCat.GrpName = ItemArry(0)
                ThisCat.IsOpened = False
                InstrCatCnt += 1
            Else
                ThisCatId = J
                ThisCat = InstrCat(J)
            End If
            ' Grows Instrs by one: a category with InstrCnt 2 gets index 2 as its new last slot.
            ' ReDim Preserve on a Nothing array creates the array.
            ReDim Preserve ThisCat.Instrs(ThisCat.InstrCnt)
            ThisCat.Instrs(ThisCat.InstrCnt).InstrName = ItemArry(1)
            ' Sounds gets one slot per field after the first two. "Drums,Kick,Soft,Hard" has 4
            ' fields, so Sounds(1) holds two names and SoundsCnt counts up to 2. A line with
            ' exactly two fields gives an empty Sounds array, and a line with one field fails at
            ' ItemArry(1).
            ReDim ThisCat.Instrs(ThisCat.InstrCnt).Sounds(ItemArry.Count - 3)
            For K = 0 To ItemArry.Count - 3
                ThisCat.Instrs(ThisCat.InstrCnt).Sounds(K) = ItemArry(K + 2)
                ThisCat.Instrs(ThisCat.InstrCnt).SoundsCnt += 1
            Next
            ThisCat.InstrCnt += 1

            ' Without this write-back the changes to the copy, including its new Instrs array,
            ' would be lost.
            InstrCat(ThisCatId) = ThisCat
        Next
    End Sub
    ''' <summary>
    ''' Paints the three-row summary of the current choice (category, instrument, sound) into
    ''' InstrumentChoosenImg. When GetCurCtgInstrSndNames returns 1, an empty group name starts the
    ''' blinking prompt timer, while a non-empty one stops it and prints the names, the sound in
    ''' orange. Any other return leaves only the row backgrounds and does not touch the timer.
    ''' </summary>
    Public Sub DrawInstrumentChoosen()
        Dim GroupName As String = String.Empty, InstrumentName As String = String.Empty, SoundName As String = String.Empty, IsSelectedAvailable As Integer

        InstrumentChoosenPnl.Left = 10
        InstrumentChoosenPic.Top = 0
        InstrumentChoosenPic.Left = 0
        InstrumentChoosenPic.Width = InstrumentChoosenPnl.Width
        InstrumentChoosenPic.Height = InstrumentChoosenPnl.Height
        ' Clearing to black first keeps earlier text from showing through the row images.
        InstrumentChoosenGph.FillRectangle(Brushes.Black, 0, 0, InstrumentChoosenPic.Width, InstrumentChoosenImg.Height)
        InstrumentChoosenGph.DrawImage(CategoryImg.Image, 0, 0, InstrumentChoosenPic.Width, CategoryImg.Height)
        InstrumentChoosenGph.DrawImage(InstrumentImg.Image, 0, CategoryImg.Height, InstrumentChoosenPic.Width, InstrumentImg.Height)
        InstrumentChoosenGph.DrawImage(SoundImg.Image, 0, CategoryImg.Height + InstrumentImg.Height, InstrumentChoosenPic.Width, SoundImg.Height)
        IsSelectedAvailable = GetCurCtgInstrSndNames(GroupName, InstrumentName, SoundName)
        If IsSelectedAvailable = 1 Then
            If GroupName = "" Then
                ChsInstrTimer.Start()
            Else
                ChsInstrTimer.Stop()
                InstrumentChoosenGph.DrawString(GroupName, GlobalFont, Brushes.White, 40, 5)
                InstrumentChoosenGph.DrawString(InstrumentName, GlobalFont, Brushes.White, 40, CategoryImg.Height + 5)
                InstrumentChoosenGph.DrawString(SoundName, GlobalFont, Brushes.Orange, 40, CategoryImg.Height + InstrumentImg.Height + 5)
            End If
        End If
        ' Reassigning Image makes the picture box show the redrawn bitmap.
        InstrumentChoosenPic.Image = InstrumentChoosenImg
    End Sub
    ''' <summary>
    ''' Sums the pop-up's content height: one category height per category, one instrument height
    ''' per instrument of the open category, and one sound height per sound of the open instrument.
    ''' Three 30-pixel categories with an open category of four 25-pixel instruments give 190. The
    ''' scroll offset and cap images are not included.
    ''' </summary>
    Private Sub Dummy_Draw()
        DrawHeight = 0

        For K As Integer = 0 To InstrCatCnt - 1
            DrawHeight += CategoryImg.Height
        Next
        If CategoryChoosen <> -1 Then
            For L As Integer = 0 To InstrCat(CategoryChoosen).InstrCnt - 1
                DrawHeight += InstrumentImg.Height
            Next

        End If
        If InstrumentChoosen <> -1 Then
            For M As Integer = 0 To InstrCat(CategoryChoosen).Instrs(InstrumentChoosen).SoundsCnt - 1
                DrawHeight += SoundImg.Height
            Next

        End If
    End Sub
    ''' <summary>
    ''' Redraws the whole pop-up list into a fresh bitmap and rebuilds the hit-test table to match
    ''' it. Categories are stacked top to bottom; the open category expands into its instruments
    ''' between cap images, and the open instrument expands into its sounds. Every position includes
    ''' InstrPicTopPos, and each scroll button is enabled only when some row lies beyond its edge.
    ''' </summary>
    Public Sub DrawPopUpInstrButtons()
        Dim InTypeImg As Bitmap
        Dim Graphic As Graphics
        Dim InstrImageBrush As SolidBrush
        Dim FullBackGrndBrush As SolidBrush
        Dim I, J, K, SoundTop As Integer
        Dim InstrPos, InstrPos1, InstrPos2 As Integer
        Dim PointerFor As Integer

        PopUpPnl.Height = 540
        PopUpPnl.Width = CategoryImg.Width + 20
        PopUpInstrPnl.Height = 482
        PopUpInstrPnl.Width = CategoryImg.Width
        PopUpInstrPnl.Top = 29
        PopUpInstrPnl.Left = 10
        PopUpInstrPic.Left = 0
        PopUpInstrPic.Top = 0
        PopUpInstrPic.Height = PopUpInstrPnl.Height
        PopUpInstrPic.Width = PopUpInstrPnl.Width
        MovUpBtn.Top = 5
        MovDwnBtn.Top = PopUpInstrPnl.Height + PopUpInstrPnl.Top
        MovUpBtn.BringToFront()
        MovDwnBtn.BringToFront()
        InTypeImg = New Bitmap(PopUpInstrPic.Width, PopUpInstrPic.Height)
        Graphic = Graphics.FromImage(InTypeImg)
        InstrImageBrush = _
        New SolidBrush(Color.FromArgb(255, 0, 255, 255))
        ' Alpha 0 makes this fill transparent, so the new bitmap stays transparent wherever no row
        ' is drawn.
        FullBackGrndBrush = _
        New SolidBrush(Color.FromArgb(0, 74, 74, 74))
        Graphic.FillRectangle(FullBackGrndBrush, 0, 0, InTypeImg.Width, InTypeImg.Height)
        InstrPos = 0
        PointerFor = 0
        InstrPos1 = 0
        InstrPos2 = 0
        K = 0
        MovDwnBtn.Enabled = False
        MovUpBtn.Enabled = False

        InstrScreenObjectCnt = InstrCatCnt
        I = 0
        ReDim Preserve InstrScreenObject(InstrScreenObjectCnt - 1)
        For PointerFor = 0 To InstrCatCnt - 1
            ' InstrPos1 is 0 until the open category has been drawn; after that it holds the extra
            ' height of the expansion and pushes every later category down. Take 30-pixel
            ' categories, 25-pixel instruments, a 10-pixel bottom cap, and four instruments in
            ' category 1 with none open: InstrPos1 is 4*25+10 = 110, so category 3 is drawn at
            ' 3*30+110 = 200.
            InstrPos = (PointerFor * CategoryImg.Height) + InstrPos1 + InstrPicTopPos
            ' A row above the top means the list is scrolled down, so scrolling up is possible.
            If InstrPos < 0 Then MovUpBtn.Enabled = True
            If InstrPos > (PopUpInstrPic.Height - CategoryImg.Height) Then MovDwnBtn.Enabled = True
            Graphic.DrawImage(CategoryImg.Image, 0, InstrPos, CategoryImg.Width, CategoryImg.Height)
            Graphic.DrawString(InstrCat(PointerFor).GrpName, GlobalFont, Brushes.White, 10, InstrPos + 2)
            InstrScreenObject(I).top = InstrPos
            InstrScreenObject(I).bottom = InstrPos + CategoryImg.Height
            InstrScreenObject(I).left = 0
            InstrScreenObject(I).right = 0 + PopUpInstrPic.Width
            InstrScreenObject(I).ItemType = 1
            InstrScreenObject(I).ItemNo = PointerFor
            I += 1
            If PointerFor = CategoryChoosen Then
                Dim CatSz As SizeF
                Dim RctX, RctY As Integer
                CatSz = Graphic.MeasureString(InstrCat(CategoryChoosen).GrpName & ":", GlobalFont)
                ' Centres the label in the row: a 200-pixel row and an 80-pixel label give an
                ' offset of 60.
                RctX = (CategoryImg.Width - CatSz.Width) \ 2
                RctY = (CategoryImg.Height - CatSz.Height) \ 2
                Graphic.DrawImage(CatgTopPic.Image, 0, InstrPos, CatgTopPic.Width, CatgTopPic.Height)
                Graphic.DrawString(InstrCat(CategoryChoosen).GrpName & ":", GlobalFont, Brushes.White, _
                         RctX, InstrPos + RctY)
                InstrScreenObjectCnt += InstrCat(CategoryChoosen).InstrCnt
                ReDim Preserve InstrScreenObject(InstrScreenObjectCnt - 1)
                For J = 0 To InstrCat(CategoryChoosen).InstrCnt - 1
                    ' InstrPos2 is 0 until the open instrument's sounds are drawn; after that it
                    ' adds their height, so later instruments sit below them.
                    IYpos = (PointerFor * CategoryImg.Height) + CatgTopPic.Height + (J * InstrumentImg.Height) + _
                                                    InstrPos2 + InstrPicTopPos
                    If IYpos > PopUpInstrPic.Height Then MovDwnBtn.Enabled = True
                    Graphic.DrawImage(CatgMiddlePic.Image, 0, IYpos, CatgMiddlePic.Width, CatgMiddlePic.Height)
                    Graphic.DrawImage(InstrumentImg.Image, 10, IYpos, InstrumentImg.Width, InstrumentImg.Height)
                    Graphic.DrawString(InstrCat(CategoryChoosen).Instrs(J).InstrName, GlobalFont, Brushes.White, _
                                                     25, IYpos + 2)

                    InstrScreenObject(I).top = IYpos
                    InstrScreenObject(I).bottom = IYpos + InstrumentImg.Height
                    InstrScreenObject(I).left = 10
                    InstrScreenObject(I).right = PopUpInstrPic.Width - 10
                    InstrScreenObject(I).ItemType = 2
                    InstrScreenObject(I).ItemNo = J
                    I += 1
                    If J = InstrumentChoosen Then
                        Dim InstSz As SizeF
                        InstSz = Graphic.MeasureString(InstrCat(CategoryChoosen).Instrs(J).InstrName & ":", GlobalFont)
                        RctX = (InstrumentImg.Width - InstSz.Width) \ 2
                        RctY = (InstrumentImg.Height - InstSz.Height) \ 2
                        Graphic.DrawImage(InstrTopPic.Image, 10, IYpos, InstrTopPic.Width, InstrTopPic.Height)
                        Graphic.DrawString(InstrCat(CategoryChoosen).Instrs(J).InstrName & ":", GlobalFont, Brushes.White, _
                         RctX, IYpos + RctY)
                        ' Sounds start directly under the open instrument's row.
                        SoundTop = IYpos + InstrumentImg.Height
                        InstrScreenObjectCnt += InstrCat(CategoryChoosen).Instrs(InstrumentChoosen).SoundsCnt
                        ReDim Preserve InstrScreenObject(InstrScreenObjectCnt - 1)
                        For N As Integer = 0 To InstrCat(CategoryChoosen).Instrs(InstrumentChoosen).SoundsCnt - 1
                            K = SoundTop + N * SoundImg.Height
                            If K > PopUpInstrPic.Height Then MovDwnBtn.Enabled = True
                            Graphic.DrawImage(CatgMiddlePic.Image, 0, K, CatgMiddlePic.Width, CatgMiddlePic.Height)
                            Graphic.DrawImage(InstrMiddlePic.Image, 10, K, InstrMiddlePic.Width, InstrMiddlePic.Height)
                            Graphic.DrawImage(SoundImg.Image, 20, K, SoundImg.Width, SoundImg.Height)
                            ' The selected sound gets the highlight image drawn over its normal
                            ' one, before the text.
                            If N = SoundChoosen Then
                                Graphic.DrawImage(SoundSelected.Image, 20, K, SoundImg.Width, SoundImg.Height)
                            End If
                            Graphic.DrawString(InstrCat(CategoryChoosen).Instrs(InstrumentChoosen).Sounds(N), _
                                             GlobalFont, Brushes.White, 30, K + 2)
                            InstrScreenObject(I).top = K
                            InstrScreenObject(I).bottom = K + SoundImg.Height
                            InstrScreenObject(I).left = 20
                            InstrScreenObject(I).right = PopUpInstrPic.Width - 20
                            InstrScreenObject(I).ItemType = 3
                            InstrScreenObject(I).ItemNo = N
                            I += 1
                            ' Recomputed for each sound, so after the loop it holds (SoundsCnt-1)
                            ' sound heights plus the instrument's top and bottom caps.
                            InstrPos2 = (N * SoundImg.Height) + InstrTopPic.Height + InstrBottomPic.Height
                        Next
                        ' Closes the open instrument with its bottom cap, placed relative to K,
                        ' the top of the last sound row.
                        Graphic.DrawImage(CatgMiddlePic.Image, 0, K + InstrTopPic.Height, CatgMiddlePic.Width, CatgMiddlePic.Height)
                        Graphic.DrawImage(InstrBottomPic.Image, 10, K + InstrTopPic.Height, InstrBottomPic.Width, InstrBottomPic.Height)
                        If K + InstrTopPic.Height > PopUpInstrPic.Height Then MovDwnBtn.Enabled = True
                    End If
                    ' Recomputed for each instrument. After the last one it equals InstrPos2 plus
                    ' InstrCnt instrument heights plus the category's bottom cap, the offset
                    ' applied to every category after this one.
                    InstrPos1 = (InstrPos2) + ((J + 1) * InstrumentImg.Height) + CatgBottomPic.Height
                Next
                ' If the open instrument is the last one, its sounds end the category, so the
                ' bottom cap goes below them; otherwise the cap goes under the last instrument
                ' row.
                If InstrumentChoosen = (InstrCat(CategoryChoosen).InstrCnt - 1) Then
                    Graphic.DrawImage(CatgBottomPic.Image, 0, IYpos + InstrumentImg.Height + InstrPos2, CatgBottomPic.Width, CatgBottomPic.Height)
                Else
                    Graphic.DrawImage(CatgBottomPic.Image, 0, IYpos + InstrumentImg.Height, CatgBottomPic.Width, _
                                                         CatgBottomPic.Height)
                End If
            End If
        Next
        Graphic.Dispose()
        InstrImageBrush.Dispose()
        FullBackGrndBrush.Dispose()
        ' The old picture image is disposed before the new bitmap replaces it, so each redraw
        ' releases the previous bitmap.
        If PopUpInstrPic.Image IsNot Nothing Then PopUpInstrPic.Image.Dispose()
        PopUpInstrPic.Image = InTypeImg
        PopUpInstrPic.Refresh()
    End Sub
    Private Sub FillScreenObjectType(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer, ByVal ItemType As Integer, ByVal ItemNo As Integer)

    End Sub
    ''' <summary>
    ''' A category click opens that category, or closes it if it was already open. An instrument
    ''' click does the same within the open category. Both reset the scroll to the top and redraw. A
    ''' sound click sends the choice out, and the pop-up closes if that call returns 1. A click on
    ''' no row leaves ItemType 0 and does nothing.
    ''' </summary>
    Private Sub PopUpInstrPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PopUpInstrPic.MouseDown
        Dim ItemNo As Integer
        Dim ItemType As Integer

        GetInstrType(e.X, e.Y, ItemType, ItemNo)
        Select Case ItemType
            Case 1
                CategoryChoosen = ItemNo
                ' Any category click closes the open instrument, so the next instrument click opens.
                InstrumentChoosen = -1
                PrevInstrumentChoosen = -10
                If CategoryChoosen = PrevCategoryChoosen Then
                    CategoryChoosen = -1
                End If
                InstrPicTopPos = 0
                Dummy_Draw()
                DrawPopUpInstrButtons()
                PrevCategoryChoosen = CategoryChoosen
            Case 2
                InstrumentChoosen = ItemNo
                If PrevInstrumentChoosen = InstrumentChoosen Then
                    InstrumentChoosen = -1
                End If
                PrevInstrumentChoosen = InstrumentChoosen
                ' Opening or closing an instrument clears the chosen sound.
                SoundChoosen = -1
                InstrPicTopPos = 0
                Dummy_Draw()
                DrawPopUpInstrButtons()
            Case 3
                SoundChoosen = ItemNo
                ' Names go out as character codes. AscW gives the UTF-16 code, as for the folder
                ' name and as code 2 gives them back. An empty name makes a zero-length array, and
                ' reading element 0 in the call below throws.
                Dim GrpChrs() As Char = InstrCat(CategoryChoosen).GrpName.ToArray
                Dim GrpCodes() As Short
                Dim InstrChrs() As Char = InstrCat(CategoryChoosen).Instrs(InstrumentChoosen).InstrName.ToArray
                Dim InstrCodes() As Short
                Dim SndChrs() As Char = InstrCat(CategoryChoosen).Instrs(InstrumentChoosen).Sounds(SoundChoosen).ToArray
                ReDim GrpCodes(GrpChrs.Length - 1)
                ReDim InstrCodes(InstrChrs.Length - 1)
                Dim SndCodes(SndChrs.Length - 1) As Short
                For M As Integer = 0 To GrpChrs.Length - 1
                    GrpCodes(M) = AscW(GrpChrs(M))
                Next
                For N As Integer = 0 To InstrChrs.Length - 1
                    InstrCodes(N) = AscW(InstrChrs(N))
                Next
                For O As Integer = 0 To SndChrs.Length - 1
                    SndCodes(O) = AscW(SndChrs(O))
                Next
                ' Each name goes out as its code count, with 4 (Len of an Integer) as that count's
                ' size, then its byte size and first code: "Drums" gives 5 codes and 10 bytes.
                ' Only a return of 1 refreshes the summary and hides the pop-up; otherwise the
                ' pop-up stays, with SoundChoosen set but not redrawn.
                If CallObject(1, Len(GrpCodes.Length), GrpCodes.Length, Len(InstrCodes.Length), InstrCodes.Length, _
                              Len(SndCodes.Length), SndCodes.Length, GrpCodes.Length * Len(GrpCodes(0)), GrpCodes(0), _
                              InstrCodes.Length * Len(InstrCodes(0)), InstrCodes(0), _
                              SndCodes.Length * Len(SndCodes(0)), SndCodes(0)) = 1 Then
                    CallObject(5)
                    DrawInstrumentChoosen()
                    PopUpPnl.Hide()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Clears all hover state and redraws when the pointer leaves the list.
    ''' </summary>
    Private Sub PopUpInstrPic_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpInstrPic.MouseLeave
        CategoryMoved = -1
        InstrumentMoved = -1
        SoundMoved = -1
        DrawPopUpInstrButtons()

    End Sub

    ''' <summary>
    ''' Redraws only when the pointer enters a different row than last time. Entering a row of one
    ''' level resets the hover values of the other two levels, so returning to them counts as a
    ''' change. Entering a new sound row also previews it, using a path built from Path, the open
    ''' category and instrument names, and the sound name plus ".wav", the same layout the folder
    ''' scan reads.
    ''' </summary>
    Private Sub PopUpInstrPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PopUpInstrPic.MouseMove
        Dim ItemNo As Integer
        Dim ItemType As Integer

        GetInstrType(e.X, e.Y, ItemType, ItemNo)
        Select Case ItemType
            Case 1
                CategoryMoved = ItemNo
                If CategoryMoved <> CatgPrevMoved Then
                    CatgPrevMoved = CategoryMoved
                    InstrumentMoved = -1
                    InstrPrevMoved = -10
                    SoundMoved = -1
                    SndPrevMoved = -10
                    Dummy_Draw()
                    DrawPopUpInstrButtons()
                End If
            Case 2
                InstrumentMoved = ItemNo
                If InstrumentMoved <> InstrPrevMoved Then
                    InstrPrevMoved = InstrumentMoved
                    CategoryMoved = -1
                    CatgPrevMoved = -10
                    SoundMoved = -1
                    SndPrevMoved = -10
                    Dummy_Draw()
                    DrawPopUpInstrButtons()
                End If
            Case 3
                SoundMoved = ItemNo
                If SoundMoved <> SndPrevMoved Then
                    SndPrevMoved = SoundMoved
                    CategoryMoved = -1
                    CatgPrevMoved = -10
                    InstrumentMoved = -1
                    InstrPrevMoved = -10
                    Dummy_Draw()
                    DrawPopUpInstrButtons()
                    PlayWavFile(Path & "\" & InstrCat(CategoryChoosen).GrpName & "\" & _
                     InstrCat(CategoryChoosen).Instrs(InstrumentChoosen).InstrName & "\" & _
                     InstrCat(CategoryChoosen).Instrs(InstrumentChoosen).Sounds(SoundMoved) & ".wav")
                End If
        End Select

        ' Below the summed content height nothing is hovered, so every hover value resets; this
        ' redraw runs on each such move, not only on a change.
        If e.Y > DrawHeight Then
            CategoryMoved = -1
            InstrumentMoved = -1
            SoundMoved = -1
            CatgPrevMoved = -10
            InstrPrevMoved = -10
            SndPrevMoved = -10
            DrawPopUpInstrButtons()
        End If
    End Sub
    ''' <summary>
    ''' Loads the whole .wav file into the player and has CallObject code 3 fill FmtInfo from it. It
    ''' then copies the channels, rate and bits into the player, sets the frame count and starts
    ''' playback.
    ''' </summary>
    Private Sub PlayWavFile(ByVal FileName As String)
        Dim FmtInfo As MainModule.WaveFormatEx
        Dim HdrSz As Integer = 24
        Dim BytsPrSmp As Integer
        Dim CalDtaSz As Integer

        PlySnd.PlayingWaveStream = My.Computer.FileSystem.ReadAllBytes(FileName)

        ' Passes the byte at offset 20, where the fmt chunk's body begins in a canonical RIFF WAVE
        ' file, together with the whole stream's byte size. A file shorter than 21 bytes fails on
        ' that index.
        CallObject(3, Len(HdrSz), HdrSz, PlySnd.PlayingWaveStream.Length * Len(PlySnd.PlayingWaveStream(0)), _
                      PlySnd.PlayingWaveStream(20), HdrSz, FmtInfo)
        PlySnd.LocHwnd = Me.Handle
        PlySnd.PlayingFmtChannal = FmtInfo.Channels
        PlySnd.PlayingFmtFriq = FmtInfo.SamplesPerSec
        PlySnd.PlayingFmtBits = FmtInfo.BitsPerSample

        ' Bytes per frame: 2 channels of 16 bits give 4, so a DataSz of 176400 gives 44100 frames.
        ' Zero channels or bits makes this 0, the division then gives infinity, and CInt cannot
        ' convert it.
        BytsPrSmp = CInt((FmtInfo.Channels * FmtInfo.BitsPerSample) / 8)
        CalDtaSz = CInt(FmtInfo.DataSz / BytsPrSmp)
        PlySnd.PlayingWaveINos = CalDtaSz
        PlySnd.PlayMe(True)

    End Sub

    ''' <summary>
    ''' Scans every table entry with strict bounds and keeps the last match. A point exactly on a
    ''' border hits nothing, and where rectangles overlap the entry added later wins. With no match
    ''' both ByRef outputs keep the caller's values, which both callers leave at 0.
    ''' </summary>
    Private Sub GetInstrType(ByVal x As Integer, ByVal y As Integer, ByRef ItemTyp As Integer, ByRef ItemNum As Integer)
        For Count As Integer = 0 To InstrScreenObjectCnt - 1
            If x > InstrScreenObject(Count).left And x < InstrScreenObject(Count).right And _
                                y > InstrScreenObject(Count).top And y < InstrScreenObject(Count).bottom Then
                ItemTyp = InstrScreenObject(Count).ItemType
                ItemNum = InstrScreenObject(Count).ItemNo
            End If
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub
    ''' <summary>
    ''' Opens the pop-up from the current choice. The three indices are reset and passed to
    ''' GetCurCtgInstrSndIndex, and the pop-up is placed at the summary's height within the main
    ''' form.
    ''' </summary>
    Private Sub InstrumentChoosenPic_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles InstrumentChoosenPic.MouseDown
        CategoryChoosen = -1
        InstrumentChoosen = -1
        SoundChoosen = -1
        InstrPicTopPos = 0
        GetCurCtgInstrSndIndex(CategoryChoosen, InstrumentChoosen, SoundChoosen)
        ' The toggles compare against what the pop-up now shows, not what the last one left.
        PrevCategoryChoosen = CategoryChoosen
        PrevInstrumentChoosen = InstrumentChoosen
        ' Adding the tops of each enclosing container turns the panel's top into a main-form
        ' position.
        PopUpPnl.Top = InstrumentChoosenPnl.Top + ChannelFrm.ChannelPanel.Top + ChannelFrm.ChannelPic.Top + TrackFrm.TrackPnl.Top + TrackFrm.TrackPic.Top

        ' Keeps the pop-up inside the form: a top of 500, a height of 540 and a 900-pixel form
        ' give 1040 ≥ 900, which moves the top up to 360.
        If PopUpPnl.Top + PopUpPnl.Height >= MainFrm.Height Then
            PopUpPnl.Top = MainFrm.Height - PopUpPnl.Height
        End If
        PopUpPnl.Left = ChannelFrm.ChannelPanel.Left + TrackFrm.TrackPnl.Left
        PopUpPnl.Show()
        PopUpPnl.BringToFront()
        ' Lets the hover preview over the summary play again once the pop-up has opened.
        PrevInstrChoosenPlayed = -1
        DrawPopUpInstrButtons()

    End Sub

    ''' <summary>
    ''' Leaving the summary lets the next hover preview play again.
    ''' </summary>
    Private Sub InstrumentChoosenPic_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles InstrumentChoosenPic.MouseLeave
        PrevInstrChoosenPlayed = -1
    End Sub

    ''' <summary>
    ''' Previews the chosen sound on hover. Names come back through CallObject code 2 in two calls.
    ''' The first uses all lengths 0 and one-element buffers. The buffers are then resized from
    ''' those lengths, and the second call's result decides whether the names are read.
    ''' </summary>
    Private Sub InstrumentChoosenPic_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles InstrumentChoosenPic.MouseMove

        Dim InstrumentGroup As String
        Dim Instrument, SoundNm As String
        Dim IsSelectedAvailable As Integer

        Dim ItmGrpNmLen As Integer
        ' Declared with an upper bound of 0, so element 0 exists for the first call.
        Dim ItmGrpNm(ItmGrpNmLen) As Short
        Dim ItmInstrNmLen As Integer
        Dim ItmInstrNm(ItmInstrNmLen) As Short
        Dim ItmSndNmLen As Integer
        Dim ItmSndNm(ItmSndNmLen) As Short

        ItmGrpNmLen = 0
        ItmInstrNmLen = 0
        ItmSndNmLen = 0
        CallObject(2, Len(ItmGrpNmLen), ItmGrpNmLen, Len(ItmInstrNmLen), ItmInstrNmLen, Len(ItmSndNmLen), _
                                ItmSndNmLen, ItmGrpNmLen * Len(ItmGrpNm(0)), ItmGrpNm(0), _
                                ItmInstrNmLen * Len(ItmInstrNm(0)), ItmInstrNm(0), _
                                ItmSndNmLen * Len(ItmSndNm(0)), ItmSndNm(0))

        ' A ReDim to the length gives length+1 elements, so element 0 still exists when a name is
        ' empty.
        ReDim ItmGrpNm(ItmGrpNmLen)
        ReDim ItmInstrNm(ItmInstrNmLen)
        ReDim ItmSndNm(ItmSndNmLen)
        IsSelectedAvailable = CallObject(2, Len(ItmGrpNmLen), ItmGrpNmLen, Len(ItmInstrNmLen), _
                                 ItmInstrNmLen, Len(ItmSndNmLen), ItmSndNmLen, _
                                 ItmGrpNmLen * Len(ItmGrpNm(0)), ItmGrpNm(0), _
                                 ItmInstrNmLen * Len(ItmInstrNm(0)), ItmInstrNm(0), _
                                 ItmSndNmLen * Len(ItmSndNm(0)), ItmSndNm(0))

        If IsSelectedAvailable = 1 Then
            InstrumentGroup = ""
            For I As Integer = 0 To ItmGrpNmLen - 1
                InstrumentGroup += ChrW(ItmGrpNm(I))
            Next
            Instrument = ""
            For J As Integer = 0 To ItmInstrNmLen - 1
                Instrument += ChrW(ItmInstrNm(J))
            Next
            SoundNm = ""
            For K As Integer = 0 To ItmSndNmLen - 1
                SoundNm += ChrW(ItmSndNm(K))
            Next
            ' Plays once per chosen sound until PrevInstrChoosenPlayed is reset, and only when all
            ' three names are non-empty.
            If PrevInstrChoosenPlayed <> SoundChoosen And Not InstrumentGroup = "" And Not Instrument = "" And Not SoundNm = "" Then
                PlayWavFile(Path & "\" & InstrumentGroup & "\" & Instrument & "\" & SoundNm & ".wav")
                PrevInstrChoosenPlayed = SoundChoosen
            End If
        End If
    End Sub

    Private Sub PopUpInstrPic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpInstrPic.Click

    End Sub

    ''' <summary>
    ''' Scrolls back by one category height and never past the top, 0.
    ''' </summary>
    Private Sub MovUpBtn_ClickUser(ByVal sender As Object, ByVal e As EventArgs) Handles MovUpBtn.ClickUser
        InstrPicTopPos += CategoryImg.Height
        If InstrPicTopPos > 0 Then
            InstrPicTopPos = 0
        End If
        DrawPopUpInstrButtons()

    End Sub

    ''' <summary>
    ''' Scrolls down by one category height; DrawPopUpInstrButtons then enables the down button only
    ''' if rows still run past the bottom.
    ''' </summary>
    Private Sub MovDwnBtn_ClickUser(ByVal sender As Object, ByVal e As EventArgs) Handles MovDwnBtn.ClickUser
        InstrPicTopPos -= CategoryImg.Height

        DrawPopUpInstrButtons()
    End Sub

    Private Sub InstrumentChoosenPic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InstrumentChoosenPic.Click

    End Sub

    ''' <summary>
    ''' Redraws the row backgrounds on every tick and writes the prompt only on alternate ticks, so
    ''' it blinks with a period of two ticks.
    ''' </summary>
    Private Sub ChsInstrTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChsInstrTimer.Tick
        BlinkOn = Not BlinkOn
        InstrumentChoosenGph.DrawImage(CategoryImg.Image, 0, 0, InstrumentChoosenPic.Width, CategoryImg.Height)
        InstrumentChoosenGph.DrawImage(InstrumentImg.Image, 0, CategoryImg.Height, InstrumentChoosenPic.Width, InstrumentImg.Height)
        InstrumentChoosenGph.DrawImage(SoundImg.Image, 0, CategoryImg.Height + InstrumentImg.Height, InstrumentChoosenPic.Width, SoundImg.Height)
        If BlinkOn Then
            InstrumentChoosenGph.DrawString("Click Here", GlobalFont, Brushes.White, 40, 5)
            InstrumentChoosenGph.DrawString("To Choose", GlobalFont, Brushes.White, 40, CategoryImg.Height + 5)
            InstrumentChoosenGph.DrawString("Instrument", GlobalFont, Brushes.White, 40, CategoryImg.Height + InstrumentImg.Height + 5)
        End If

        InstrumentChoosenPic.Image = InstrumentChoosenImg
    End Sub

    Private Sub PopUpPnl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopUpPnl.MouseLeave

    End Sub

    Private Sub PopUpPnl_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PopUpPnl.Paint

    End Sub

    Private Sub PopUpInstrPnl_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PopUpInstrPnl.Paint

    End Sub

    Private Sub MovUpBtn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MovUpBtn.MouseEnter

    End Sub
    ''' <summary>
    ''' Hides the pop-up without changing the chosen or hover indices.
    ''' </summary>
    Private Sub CloseInstrListBtn_ClickUser(ByVal sender As Object, ByVal e As EventArgs)
        PopUpPnl.Visible = False
    End Sub
End Class
