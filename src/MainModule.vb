Imports Microsoft.Win32

''' <summary>
''' The shared types, values and helpers that every form calls. The song itself lives in
''' SongEngine, reached through CallObject.
''' </summary>
Module MainModule

    ''' <summary>
    ''' One hit-test rectangle of a drawn picture: left and top inclusive, right and bottom
    ''' exclusive.
    ''' </summary>
    Public Structure ScreenObjectType
        Dim left As Integer
        Dim right As Integer
        Dim top As Integer
        Dim bottom As Integer
        Dim ItemType As Integer
        Dim ItemNo As Integer
        Dim ItemNo2 As Integer
    End Structure

    ''' <summary>
    ''' A note: Key in semitones (the piano numbers its keys 43 down to -44), Position and
    ''' NoteLength in sixteenths of a step, Pined 1 when pinned.
    ''' </summary>
    Public Structure FmBeatSimpleTyp
        Dim Key As Integer
        Dim Position As Integer
        Dim NoteLength As Integer
        Dim Pined As Integer
    End Structure

    ''' <summary>
    ''' The 16-byte body of a WAVE fmt chunk, then the id and size of the data chunk that follows
    ''' it: 24 bytes.
    ''' </summary>
    Public Structure WaveFormatEx
        Dim FormatTag As Short
        Dim Channels As Short
        Dim SamplesPerSec As Integer
        Dim AvgBytesPerSec As Integer
        Dim BlockAlign As Short
        Dim BitsPerSample As Short
        Dim DataId As Integer
        Dim DataSz As Integer
    End Structure

    Public BeatStudioRegKey As RegistryKey
    Public GlobalFont As Font
    Public FormLoadingComplete As Boolean = False
    Public ControlHeld As Boolean = False
    Public IsCtrlPressed As Boolean = False
    ''' <summary>Pixels per step in the track view.</summary>
    Public NoteLengthTrkPix As Integer = 5
    ''' <summary>First step shown in the track view.</summary>
    Public TrkDrawStrtStpNo As Integer = 0
    ''' <summary>Vertical scroll of the track view, in pixels.</summary>
    Public TrkDrawStrtY As Integer = 0
    ''' <summary>Horizontal scroll of the piano roll, in pixels (0 or less).</summary>
    Public StepDrawStartNo As Integer = 0

    ''' <summary>
    ''' Opens the program's own registry key, makes the shared font and points InstrumentsPath at
    ''' the instruments folder beside the program when it is not set.
    ''' </summary>
    Public Sub ApplicationInitialize()
        BeatStudioRegKey = Registry.CurrentUser.CreateSubKey("Software\WelvoFen")
        GlobalFont = New Font("Trebuchet MS", 9, FontStyle.Regular)
        If CStr(BeatStudioRegKey.GetValue("InstrumentsPath", "")) = "" Then
            BeatStudioRegKey.SetValue("InstrumentsPath", IO.Path.Combine(Application.StartupPath, "Instruments"))
        End If
    End Sub

    ''' <summary>2: the beat composer (see LicenseMod).</summary>
    Public Function GetSoftwareId() As Integer
        Return 2
    End Function

    ''' <summary>
    ''' Finds the first of Count entries of Map that holds the point; Found is left as it was when
    ''' none does.
    ''' </summary>
    Public Function GetScreenObjectAtMousePostion(ByVal x As Integer, ByVal y As Integer, ByVal Count As Integer, _
                                                  ByVal Map() As ScreenObjectType, ByRef Found As ScreenObjectType) As Boolean
        If Map Is Nothing Then Return False
        For I As Integer = 0 To Math.Min(Count, Map.Length) - 1
            If x >= Map(I).left And x < Map(I).right And y >= Map(I).top And y < Map(I).bottom Then
                Found = Map(I)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The size of the channel panel: a strip of 35 pixels a channel, the open piano roll beside
    ''' the active one, and the add button's row above and below. Wide enough for the selected
    ''' track's steps, within the track area that holds it, right of the track controls.
    ''' </summary>
    Public Sub CalculateChnlPnlWdHt(ByRef Wd As Integer, ByRef Ht As Integer)
        Dim ChnlCnt As Integer
        Dim Steps As Integer
        If CallObject(113, Len(ChnlCnt), ChnlCnt) <> 1 Then ChnlCnt = 0
        If CallObject(120, Len(-1), -1, Len(Steps), Steps) <> 1 Then Steps = 8
        Ht = ChannelFrm.AddChnlBtn.Height * 2 + 15 + ChnlCnt * 35 + Piano.PitchMapPnl.Height - 30
        Wd = ChannelFrm.CurChnlPrptyPnl.Width + Piano.KeyBrdPnl.Width + Steps * 38 + 45
        If Wd > TrackFrm.TrackPic.Width - TrackFrm.TrkLeftSpace Then Wd = TrackFrm.TrackPic.Width - TrackFrm.TrkLeftSpace
    End Sub

    ''' <summary>
    ''' The active channel's group, instrument and sound names (code 2); returns the call's result.
    ''' </summary>
    Public Function GetCurCtgInstrSndNames(ByRef GroupName As String, ByRef InstrumentName As String, ByRef SoundName As String) As Integer
        Dim GrpLen, InstrLen, SndLen As Integer
        Dim Grp(0), Instr(0), Snd(0) As Short
        CallObject(2, Len(GrpLen), GrpLen, Len(InstrLen), InstrLen, Len(SndLen), SndLen, 0, Grp(0), 0, Instr(0), 0, Snd(0))
        ReDim Grp(GrpLen), Instr(InstrLen), Snd(SndLen)
        Dim Result As Integer = CallObject(2, Len(GrpLen), GrpLen, Len(InstrLen), InstrLen, Len(SndLen), SndLen, _
                                           GrpLen * Len(Grp(0)), Grp(0), InstrLen * Len(Instr(0)), Instr(0), SndLen * Len(Snd(0)), Snd(0))
        GroupName = CodesToString(Grp, GrpLen)
        InstrumentName = CodesToString(Instr, InstrLen)
        SoundName = CodesToString(Snd, SndLen)
        Return Result
    End Function

    Private Function CodesToString(ByVal Codes() As Short, ByVal Count As Integer) As String
        Dim Text As String = ""
        For I As Integer = 0 To Count - 1
            Text &= ChrW(Codes(I))
        Next
        Return Text
    End Function

    ''' <summary>
    ''' The active channel's names as indices into InstrumentChooser.InstrCat; -1 where a name is
    ''' not found.
    ''' </summary>
    Public Sub GetCurCtgInstrSndIndex(ByRef CategoryNo As Integer, ByRef InstrumentNo As Integer, ByRef SoundNo As Integer)
        Dim GroupName As String = "", InstrumentName As String = "", SoundName As String = ""
        CategoryNo = -1
        InstrumentNo = -1
        SoundNo = -1
        If GetCurCtgInstrSndNames(GroupName, InstrumentName, SoundName) <> 1 Then Exit Sub
        With InstrumentChooser
            For C As Integer = 0 To .InstrCatCnt - 1
                If .InstrCat(C).GrpName <> GroupName Then Continue For
                CategoryNo = C
                For I As Integer = 0 To .InstrCat(C).InstrCnt - 1
                    If .InstrCat(C).Instrs(I).InstrName <> InstrumentName Then Continue For
                    InstrumentNo = I
                    SoundNo = Array.IndexOf(.InstrCat(C).Instrs(I).Sounds, SoundName)
                    Exit Sub
                Next
                Exit Sub
            Next
        End With
    End Sub

    ''' <summary>
    ''' Puts the instrument pop-up above the track area it opens over, and the toolbar above all.
    ''' </summary>
    Public Sub SetOrder()
        InstrumentChooser.PopUpPnl.BringToFront()
        MainFrm.TopPnl.BringToFront()
    End Sub

    ''' <summary>
    ''' Opens an address with the desktop's browser or mail program: the shell's own on Windows,
    ''' xdg-open elsewhere, since Mono's shell start finds no opener for an address.
    ''' </summary>
    Public Sub OpenWebPage(ByVal Url As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start(New ProcessStartInfo("xdg-open", """" & Url & """") With {.UseShellExecute = False})
        Else
            Process.Start(Url)
        End If
    End Sub

End Module
