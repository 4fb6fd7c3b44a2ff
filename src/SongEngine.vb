Imports System.IO
Imports System.Runtime.CompilerServices

''' <summary>
''' The song engine. Every form reaches it through CallObject: a code, then pairs of (size in
''' bytes, argument). An argument goes by reference; a buffer is passed as its first element and
''' its size says how many bytes after it may be read or written. Result 1 means done or found.
''' </summary>
Module SongEngine

    ''' <summary>One step of the song lasts 0.1875 seconds.</summary>
    Public Const StepSeconds As Double = 0.1875
    ''' <summary>
    ''' Every mix, playback and exported file uses this rate. One step is 0.1875 × 44100 = 8268.75
    ''' frames, so lengths in frames are rounded where they are computed.
    ''' </summary>
    Public Const OutRate As Integer = 44100
    ''' <summary>Key 0 plays a sound as recorded; each key number up or down is one semitone.</summary>
    Public Const RecordedKey As Integer = 0
    ''' <summary>A new note lasts one step: 16 sixteenths.</summary>
    Public Const DefaultNoteLength As Integer = 16
    ''' <summary>A new channel's piano keyboard top, as the piano starts (Piano.DefStartY).</summary>
    Public Const DefaultKeyboardTop As Integer = -222
    ''' <summary>One press of an audio track's volume button multiplies or divides its samples by this.</summary>
    Public Const AudioVolumeStep As Single = 1.25F
    ''' <summary>While unlicensed (code 303) a song keeps to this many tracks, and a track to this many channels.</summary>
    Public Const UnlicensedLimit As Integer = 2

    ''' <summary>
    ''' Samples are kept as Singles on the 16-bit scale, as ReadWave stores the Int16 values
    ''' unscaled. ToShort clamps them back to that range only on output. A mono sound has Right and
    ''' Left pointing at the same array, which code 227 and WriteSound test for with Is.
    ''' </summary>
    Public Class SoundData
        Public Rate As Integer
        Public Left() As Single
        Public Right() As Single
    End Class

    ''' <summary>
    ''' Holds one instrument sound of a beat track and the notes played with it. The three names
    ''' locate the wave file that code 5 loads into Sound. Until that succeeds Sound is Nothing, and
    ''' MixSound skips the channel silently.
    ''' </summary>
    Public Class SongChannel
        Public GroupName As String = ""
        Public InstrumentName As String = ""
        Public SoundName As String = ""
        Public Sound As SoundData
        ''' <summary>
        ''' Notes stay in the order they were added. Codes 104 and 106 to 109 address them by index
        ''' in this list.
        ''' </summary>
        Public Notes As New List(Of FmBeatSimpleTyp)
        Public KeyboardTop As Integer = DefaultKeyboardTop
    End Class

    ''' <summary>
    ''' Start is in steps from the beginning of the song and Length is in steps of the track's
    ''' pattern. MixPattern drops notes starting at or after Length × 16 sixteenths, but a kept note
    ''' may still sound past the block's end.
    ''' </summary>
    Public Structure PatternBlock
        Dim Start As Integer
        Dim Length As Integer
    End Structure

    Public Class SongTrack
        ''' <summary>0 beat, 1 audio.</summary>
        Public TrackType As Integer
        ''' <summary>
        ''' Code 217 flips this between 1 and 0. RenderSong tests it only when rendering the whole
        ''' song; playing a single track with 211 or 226 ignores it.
        ''' </summary>
        Public IsOn As Integer = 1
        ''' <summary>0..200; 100 plays as recorded.</summary>
        Public Volume As Integer = 100
        ''' <summary>-20 left .. 20 right.</summary>
        Public Pan As Integer = 0
        ''' <summary>Kept in start order, so a block's index follows time.</summary>
        Public Blocks As New List(Of PatternBlock)
        ''' <summary>
        ''' Sets the length of the beat pattern in steps. It is the buffer length for PlayPattern
        ''' and the note cutoff in MixPattern; code 119 caps it at 64.
        ''' </summary>
        Public StepCount As Integer = 8
        Public Channels As New List(Of SongChannel)
        ''' <summary>
        ''' Index into Channels that every active-channel code acts on through ActiveChannelOf; -1
        ''' when the track has no channel.
        ''' </summary>
        Public ActiveChannel As Integer = -1
        ''' <summary>
        ''' Filled only for tracks made by code 224; beat tracks leave it Nothing.
        ''' </summary>
        Public Audio As SoundData
    End Class

    Public Class Song
        ''' <summary>
        ''' 160 steps × 0.1875 s is 30 seconds. RenderSong sizes its output to this length, so
        ''' anything later is cut.
        ''' </summary>
        Public LengthSteps As Integer = 160
        Public Tracks As New List(Of SongTrack)
        ''' <summary>
        ''' -1 when no track is selected; TrackAt then returns Nothing for it.
        ''' </summary>
        Public SelectedTrack As Integer = -1
    End Class

    ''' <summary>
    ''' Codes 200, 202 and 301 replace this whole object rather than clearing it.
    ''' </summary>
    Public CurrentSong As New Song
    ''' <summary>
    ''' Set by code 303; no code here sets it back to False. While set, codes 101, 204 and 224
    ''' refuse to grow past UnlicensedLimit.
    ''' </summary>
    Public Unlicensed As Boolean = False
    ''' <summary>
    ''' Set by code 4; code 5 builds sound file paths under it.
    ''' </summary>
    Public InstrumentsFolder As String = ""
    ''' <summary>
    ''' One player serves all playback. Code 0 gives it a window handle, Play hands it each new
    ''' buffer, and code 216 stops it.
    ''' </summary>
    Private ReadOnly Player As New PlaySoundCls

#Region "CallObject"

    ''' <summary>
    ''' Pads all six argument slots with a size of 0 and the throwaway local N. Dispatch can then
    ''' always take six pairs, and a code that reads an argument it was not given sees 0.
    ''' </summary>
    Public Function CallObject(ByVal Code As Integer) As Integer
        Dim N As Integer
        Return Dispatch(Code, 0, N, 0, N, 0, N, 0, N, 0, N, 0, N)
    End Function

    ''' <summary>
    ''' The unused slots bind to N by reference, so any write a code makes to them lands in this
    ''' local and is lost.
    ''' </summary>
    Public Function CallObject(Of T1)(ByVal Code As Integer, ByVal Size1 As Integer, ByRef Arg1 As T1) As Integer
        Dim N As Integer
        Return Dispatch(Code, Size1, Arg1, 0, N, 0, N, 0, N, 0, N, 0, N)
    End Function

    ''' <summary>
    ''' Two-argument form, padded the same way as the one-argument form.
    ''' </summary>
    Public Function CallObject(Of T1, T2)(ByVal Code As Integer, ByVal Size1 As Integer, ByRef Arg1 As T1, _
                                          ByVal Size2 As Integer, ByRef Arg2 As T2) As Integer
        Dim N As Integer
        Return Dispatch(Code, Size1, Arg1, Size2, Arg2, 0, N, 0, N, 0, N, 0, N)
    End Function

    Public Function CallObject(Of T1, T2, T3)(ByVal Code As Integer, ByVal Size1 As Integer, ByRef Arg1 As T1, _
                                              ByVal Size2 As Integer, ByRef Arg2 As T2, ByVal Size3 As Integer, ByRef Arg3 As T3) As Integer
        Dim N As Integer
        Return Dispatch(Code, Size1, Arg1, Size2, Arg2, Size3, Arg3, 0, N, 0, N, 0, N)
    End Function

    ''' <summary>
    ''' Four-argument form; the two missing slots get size 0 and N.
    ''' </summary>
    Public Function CallObject(Of T1, T2, T3, T4)(ByVal Code As Integer, ByVal Size1 As Integer, ByRef Arg1 As T1, _
                                                  ByVal Size2 As Integer, ByRef Arg2 As T2, ByVal Size3 As Integer, ByRef Arg3 As T3, _
                                                  ByVal Size4 As Integer, ByRef Arg4 As T4) As Integer
        Dim N As Integer
        Return Dispatch(Code, Size1, Arg1, Size2, Arg2, Size3, Arg3, Size4, Arg4, 0, N, 0, N)
    End Function

    ''' <summary>
    ''' Passes all six pairs straight through, as codes 1 and 2 need for three counts and three text
    ''' buffers.
    ''' </summary>
    Public Function CallObject(Of T1, T2, T3, T4, T5, T6)(ByVal Code As Integer, ByVal Size1 As Integer, ByRef Arg1 As T1, _
                                                          ByVal Size2 As Integer, ByRef Arg2 As T2, ByVal Size3 As Integer, ByRef Arg3 As T3, _
                                                          ByVal Size4 As Integer, ByRef Arg4 As T4, ByVal Size5 As Integer, ByRef Arg5 As T5, _
                                                          ByVal Size6 As Integer, ByRef Arg6 As T6) As Integer
        Return Dispatch(Code, Size1, Arg1, Size2, Arg2, Size3, Arg3, Size4, Arg4, Size5, Arg5, Size6, Arg6)
    End Function

    ''' <summary>
    ''' The generic ByRef parameters let a caller pass either a scalar or the first element of an
    ''' array. ToInt and SetOut convert scalars through Object, while the Read and Write helpers
    ''' reach past a first element with Unsafe, bounded by its size. A code not listed falls through
    ''' to return 0.
    ''' </summary>
    Private Function Dispatch(Of T1, T2, T3, T4, T5, T6)(ByVal Code As Integer, ByVal S1 As Integer, ByRef A1 As T1, _
            ByVal S2 As Integer, ByRef A2 As T2, ByVal S3 As Integer, ByRef A3 As T3, ByVal S4 As Integer, ByRef A4 As T4, _
            ByVal S5 As Integer, ByRef A5 As T5, ByVal S6 As Integer, ByRef A6 As T6) As Integer
        ' Captures CurrentSong at entry. Codes that replace CurrentSong do not change this local,
        ' which is safe because each of them returns straight away.
        Dim Song As Song = CurrentSong
        Dim Track As SongTrack
        Dim Chnl As SongChannel
        Select Case Code
            Case 0
                Player.LocHwnd = ToInt(A1)
                Return 1
            ' A1 to A3 are the character counts and A4 to A6 the 16-bit code buffers with their
            ' byte sizes. Only the names change; code 5 has to run afterwards to load the matching
            ' sound.
            Case 1
                Chnl = ActiveChannelOf(SelectedBeatTrack())
                If Chnl Is Nothing Then Return 0
                Chnl.GroupName = ReadText(A4, ToInt(A1), S4)
                Chnl.InstrumentName = ReadText(A5, ToInt(A2), S5)
                Chnl.SoundName = ReadText(A6, ToInt(A3), S6)
                Return 1
            ' Always reports the three lengths, but copies a name only if its buffer holds all of
            ' it. GetCurCtgInstrSndNames relies on this. It calls once with sizes of 0 to learn
            ' the lengths, then again with buffers of exactly that many codes; a group name of 5
            ' characters needs 10 bytes.
            Case 2
                Chnl = ActiveChannelOf(SelectedBeatTrack())
                If Chnl Is Nothing Then Return 0
                SetOut(A1, Chnl.GroupName.Length)
                SetOut(A2, Chnl.InstrumentName.Length)
                SetOut(A3, Chnl.SoundName.Length)
                WriteText(A4, S4, Chnl.GroupName)
                WriteText(A5, S5, Chnl.InstrumentName)
                WriteText(A6, S6, Chnl.SoundName)
                Return 1
            ' Copies A1 bytes from the buffer at A2 to the buffer at A3, capped by both sizes.
            ' Sizes 8 and 6 with A1 = 10 copy 6 bytes.
            Case 3
                Dim Count As Integer = Math.Min(ToInt(A1), Math.Min(S2, S3))
                If Count <= 0 Then Return 0
                Unsafe.CopyBlockUnaligned(Unsafe.As(Of T3, Byte)(A3), Unsafe.As(Of T2, Byte)(A2), CUInt(Count))
                Return 1
            Case 4
                InstrumentsFolder = ReadText(A2, ToInt(A1), S2)
                Return 1
            ' The file looked for is InstrumentsFolder\Group\Instrument\Sound.wav. Sound takes
            ' ReadWave's result, which is Nothing for a format it does not read; the channel then
            ' stays silent.
            Case 5
                Chnl = ActiveChannelOf(SelectedBeatTrack())
                If Chnl Is Nothing OrElse Chnl.SoundName = "" Then Return 0
                Dim FileName As String = Path.Combine(InstrumentsFolder, Chnl.GroupName, Chnl.InstrumentName, Chnl.SoundName & ".wav")
                If Not File.Exists(FileName) Then Return 0
                Chnl.Sound = ReadWave(File.ReadAllBytes(FileName))
                Return 1
            ' The new channel becomes the active one. While unlicensed, a track that already has 2
            ' channels gets no more.
            Case 101
                Track = SelectedBeatTrack()
                If Track Is Nothing Then Return 0
                If Unlicensed And Track.Channels.Count >= UnlicensedLimit Then Return 0
                Track.Channels.Add(New SongChannel)
                Track.ActiveChannel = Track.Channels.Count - 1
                Return 1
            ' Notes are appended at key A1 and position A2 in sixteenths, unpinned, one step long.
            ' Nothing checks for an equal note, so duplicates are both kept and both sound.
            Case 103
                Chnl = ActiveChannelOf(SelectedBeatTrack())
                If Chnl Is Nothing Then Return 0
                Chnl.Notes.Add(New FmBeatSimpleTyp With {.Key = ToInt(A1), .Position = ToInt(A2), .NoteLength = DefaultNoteLength})
                Return 1
            ' The count is written even when the buffer is too small for the notes. Each note is
            ' 16 bytes (four Integers), so a buffer of 160 bytes takes the first 10 notes.
            Case 104
                Chnl = ActiveChannelOf(SelectedBeatTrack())
                If Chnl Is Nothing Then Return 0
                SetOut(A1, Chnl.Notes.Count)
                WriteNotes(A2, S2, Chnl.Notes)
                Return 1
            Case 106, 107, 108, 109
                Chnl = ActiveChannelOf(SelectedBeatTrack())
                Dim Index As Integer = ToInt(A1)
                If Chnl Is Nothing OrElse Index < 0 OrElse Index >= Chnl.Notes.Count Then Return 0
                Dim Note As FmBeatSimpleTyp = Chnl.Notes(Index)
                Select Case Code
                    Case 106
                        Chnl.Notes.RemoveAt(Index)
                        Return 1
                    Case 107
                        ' Flips between 0 and 1.
                        Note.Pined = 1 - Note.Pined
                    Case 108
                        SetOut(A2, Note.Pined)
                        Return 1
                    Case 109
                        ' A length of 0 or less is refused and leaves the note unchanged.
                        If ToInt(A2) <= 0 Then Return 0
                        Note.NoteLength = ToInt(A2)
                End Select
                Chnl.Notes(Index) = Note
                Return 1
            Case 110
                Chnl = ActiveChannelOf(SelectedBeatTrack())
                If Chnl Is Nothing OrElse Chnl.Sound Is Nothing Then Return 0
                ' Sizes the buffer to the pitched length. For example, a 1000-frame sound recorded
                ' at 44100 Hz has a ratio of 2 at key 12, giving 501 frames. MixSound then fills
                ' floor(999 / 2) + 1 = 500 of them.
                Dim Frames As Integer = CInt(Chnl.Sound.Left.Length / PitchRatio(Chnl.Sound, ToInt(A1))) + 1
                Dim OutL(Frames - 1), OutR(Frames - 1) As Single
                MixSound(Chnl.Sound, ToInt(A1), 0, -1, 1, 0, OutL, OutR)
                Return Play(OutL, OutR)
            ' 111 selects a channel, 117 deletes one and 118 plays one channel's pattern. For 118
            ' an index of -1 means the active channel.
            Case 111, 117, 118
                Track = SelectedBeatTrack()
                If Track Is Nothing Then Return 0
                Dim Index As Integer = ToInt(A1)
                If Code = 118 And Index = -1 Then Index = Track.ActiveChannel
                If Index < 0 Or Index >= Track.Channels.Count Then Return 0
                If Code = 111 Then
                    Track.ActiveChannel = Index
                ElseIf Code = 117 Then
                    Track.Channels.RemoveAt(Index)
                    ' Keeps the same channel active when an earlier one is removed. When the
                    ' active channel itself was last, it moves to the new last channel. With 4
                    ' channels and 3 active, removing 3 leaves 2 active; with a single channel,
                    ' removing it leaves -1.
                    If Track.ActiveChannel > Index Or Track.ActiveChannel >= Track.Channels.Count Then Track.ActiveChannel -= 1
                    ' Keeps an active channel whenever any remain, for example after removing
                    ' channel 0 while it was active.
                    If Track.ActiveChannel < 0 And Track.Channels.Count > 0 Then Track.ActiveChannel = 0
                Else
                    Return PlayPattern(Track, Track.Channels(Index))
                End If
                Return 1
            ' Like code 104 but for any channel by index, with the buffer in A3 and its size in
            ' S3.
            Case 112
                Track = SelectedBeatTrack()
                Dim Index As Integer = ToInt(A1)
                If Track Is Nothing OrElse Index < 0 OrElse Index >= Track.Channels.Count Then Return 0
                SetOut(A2, Track.Channels(Index).Notes.Count)
                WriteNotes(A3, S3, Track.Channels(Index).Notes)
                Return 1
            Case 113, 114
                Track = SelectedBeatTrack()
                If Track Is Nothing Then Return 0
                SetOut(A1, If(Code = 113, Track.Channels.Count, Track.ActiveChannel))
                Return 1
            ' Each channel keeps its own piano scroll position, so switching channels can restore
            ' it.
            Case 115, 116
                Chnl = ActiveChannelOf(SelectedBeatTrack())
                If Chnl Is Nothing Then Return 0
                If Code = 115 Then Chnl.KeyboardTop = ToInt(A1) Else SetOut(A1, Chnl.KeyboardTop)
                Return 1
            Case 119
                Track = SelectedBeatTrack()
                ' Counts below 1 are refused and counts above 64 are cut, so 100 becomes 64. Notes
                ' past the new end stay stored, but MixPattern skips them.
                If Track Is Nothing OrElse ToInt(A1) <= 0 Then Return 0
                Track.StepCount = Math.Min(ToInt(A1), 64)
                Return 1
            Case 120
                ' A1 is a track index, or -1 for the selected track. The code fails for audio
                ' tracks, and CalculateChnlPnlWdHt then falls back to 8 steps.
                Track = If(ToInt(A1) = -1, SelectedBeatTrack(), TrackAt(ToInt(A1)))
                If Track Is Nothing OrElse Track.TrackType <> 0 Then Return 0
                SetOut(A2, Track.StepCount)
                Return 1
            Case 121
                Track = SelectedBeatTrack()
                If Track Is Nothing Then Return 0
                ' Plays the selected track's pattern with all of its channels.
                Return PlayPattern(Track, Nothing)
            Case 200, 202
                ' The new song has no tracks, no selection and a length of 160 steps.
                CurrentSong = New Song
                Return 1
            Case 201
                SetOut(A1, Song.Tracks.Count)
                Return 1
            Case 203
                If TrackAt(Song.SelectedTrack) Is Nothing Then Return 0
                SetOut(A1, Song.SelectedTrack)
                Return 1
            ' Any type other than 0 is created with no channels. An audio track made here has no
            ' Audio, unlike one made by code 224.
            Case 204
                If Unlicensed And Song.Tracks.Count >= UnlicensedLimit Then Return 0
                Track = New SongTrack With {.TrackType = ToInt(A1)}
                ' A new beat track starts with one empty channel that is already active, so the
                ' channel codes work on it at once.
                If Track.TrackType = 0 Then
                    Track.Channels.Add(New SongChannel)
                    Track.ActiveChannel = 0
                End If
                Song.Tracks.Add(Track)
                Song.SelectedTrack = Song.Tracks.Count - 1
                Return 1
            Case 205
                If TrackAt(ToInt(A1)) Is Nothing Then Return 0
                Song.SelectedTrack = ToInt(A1)
                Return 1
            Case 206
                Dim Index As Integer = ToInt(A1)
                If TrackAt(Index) Is Nothing Then Return 0
                Song.Tracks.RemoveAt(Index)
                ' The same index adjustment as code 117, applied to the selected track.
                If Song.SelectedTrack > Index Or Song.SelectedTrack >= Song.Tracks.Count Then Song.SelectedTrack -= 1
                If Song.SelectedTrack < 0 And Song.Tracks.Count > 0 Then Song.SelectedTrack = 0
                Return 1
            Case 207
                SetOut(A1, Song.LengthSteps)
                Return 1
            ' Block from step A2, A3 steps long, on track A1. Overlapping blocks are both kept,
            ' and blocks on an audio track are stored but RenderSong does not use them.
            Case 208
                Track = TrackAt(ToInt(A1))
                If Track Is Nothing OrElse ToInt(A3) <= 0 OrElse ToInt(A2) < 0 Then Return 0
                AddBlock(Track, ToInt(A2), ToInt(A3))
                Return 1
            Case 209
                Track = TrackAt(ToInt(A1))
                If Track Is Nothing Then Return 0
                SetOut(A2, Track.Blocks.Count)
                Return 1
            ' Indexes follow the start order kept by AddBlock. Code 210 returns a block's start
            ' and length in A3 and A4, and code 212 removes it.
            Case 210, 212
                Track = TrackAt(ToInt(A1))
                Dim Index As Integer = ToInt(A2)
                If Track Is Nothing OrElse Index < 0 OrElse Index >= Track.Blocks.Count Then Return 0
                If Code = 212 Then
                    Track.Blocks.RemoveAt(Index)
                Else
                    SetOut(A3, Track.Blocks(Index).Start)
                    SetOut(A4, Track.Blocks(Index).Length)
                End If
                Return 1
            ' Plays one track alone, whether or not it is switched off.
            Case 211, 226
                Track = TrackAt(ToInt(A1))
                If Track Is Nothing Then Return 0
                Return PlaySong(Song, Track)
            Case 213
                Return PlaySong(Song, Nothing)
            Case 214
                Return 1
            Case 215
                ' A1 is read through Object, so a Single in minutes works. 2 minutes gives 120 /
                ' 0.1875 = 640 steps.
                Dim Minutes As Single = CSng(CObj(A1))
                If Minutes <= 0 Then Return 0
                Song.LengthSteps = CInt(Minutes * 60 / StepSeconds)
                Return 1
            Case 216
                Player.StopPlayLocal()
                Return 1
            ' Track settings for track A1. Volume is clamped to 0..200, so 250 becomes 200; pan is
            ' clamped to -20..20.
            Case 217 To 223
                Track = TrackAt(ToInt(A1))
                If Track Is Nothing Then Return 0
                Select Case Code
                    Case 217 : Track.IsOn = 1 - Track.IsOn
                    Case 218 : SetOut(A2, Track.IsOn)
                    Case 219 : Track.Volume = Math.Max(0, Math.Min(200, ToInt(A2)))
                    Case 220 : SetOut(A2, Track.Volume)
                    Case 221 : SetOut(A2, Track.Pan)
                    Case 222 : Track.Pan = Math.Max(-20, Math.Min(20, ToInt(A2)))
                    Case 223 : SetOut(A2, Track.TrackType)
                End Select
                Return 1
            ' The file is named by A1 characters in the A2 buffer. A readable 16-bit WAVE becomes
            ' a new, selected audio track, under the same unlicensed limit as code 204.
            Case 224
                If Unlicensed And Song.Tracks.Count >= UnlicensedLimit Then Return 0
                Dim FileName As String = ReadText(A2, ToInt(A1), S2)
                If Not File.Exists(FileName) Then Return 0
                Dim Audio As SoundData = ReadWave(File.ReadAllBytes(FileName))
                If Audio Is Nothing Then Return 0
                Song.Tracks.Add(New SongTrack With {.TrackType = 1, .Audio = Audio})
                Song.SelectedTrack = Song.Tracks.Count - 1
                Return 1
            Case 225
                Track = TrackAt(ToInt(A1))
                If Track Is Nothing OrElse Track.Audio Is Nothing Then Return 0
                ' Reports the frame count, then copies as many 16-bit samples as fit in each
                ' buffer. A mono track sends the same data to both.
                SetOut(A2, Track.Audio.Left.Length)
                WriteSamples(A3, S3, Track.Audio.Left)
                WriteSamples(A4, S4, Track.Audio.Right)
                Return 1
            Case 227
                Track = TrackAt(ToInt(A1))
                If Track Is Nothing OrElse Track.Audio Is Nothing Then Return 0
                ' A4 = 1 makes frames A2 up to A3 (exclusive) louder by 1.25; any other value
                ' divides by 1.25. Three presses up give about 1.95 times, and Singles above the
                ' 16-bit range are clipped only on output.
                Dim Factor As Single = If(ToInt(A4) = 1, AudioVolumeStep, 1 / AudioVolumeStep)
                Dim Last As Integer = Math.Min(ToInt(A3), Track.Audio.Left.Length) - 1
                For I As Integer = Math.Max(0, ToInt(A2)) To Last
                    Track.Audio.Left(I) *= Factor
                    ' A mono sound shares one array, so scaling Right as well would apply the
                    ' factor twice.
                    If Track.Audio.Right IsNot Track.Audio.Left Then Track.Audio.Right(I) *= Factor
                Next
                Return 1
            ' 300 saves the project, 301 loads one and 302 exports the rendered song as a WAVE
            ' file. In each case the file name is A1 characters in the A2 buffer.
            Case 300, 301, 302
                Dim FileName As String = ReadText(A2, ToInt(A1), S2)
                If Code = 300 Then
                    SaveSong(Song, FileName)
                ElseIf Code = 301 Then
                    If Not File.Exists(FileName) Then Return 0
                    ' LoadSong throws InvalidDataException for a file without the project mark,
                    ' and it is not caught here.
                    CurrentSong = LoadSong(FileName)
                Else
                    Dim OutL(), OutR() As Single
                    ' RenderSong allocates both arrays itself through its ByRef parameters.
                    RenderSong(Song, Nothing, OutL, OutR)
                    File.WriteAllBytes(FileName, WaveBytes(OutL, OutR))
                End If
                Return 1
            Case 303
                Unlicensed = True
                Return 1
        End Select
        Return 0
    End Function

#End Region

#Region "Arguments"

    ''' <summary>
    ''' Converts through Object with CInt, so a Short, Integer or Single argument all give an
    ''' Integer; a buffer passed by its first element gives that element.
    ''' </summary>
    Private Function ToInt(Of T)(ByRef Arg As T) As Integer
        Return CInt(CObj(Arg))
    End Function

    Private Sub SetOut(Of T)(ByRef Arg As T, ByVal Value As Integer)
        Arg = CType(CObj(Value), T)
    End Sub

    ''' <summary>Reads Count character codes (16-bit) from a buffer of Size bytes.</summary>
    Private Function ReadText(Of T)(ByRef First As T, ByVal Count As Integer, ByVal Size As Integer) As String
        ' Reads at most Size \ 2 characters. A count of 10 with an 8-byte buffer reads 4, and a
        ' negative count gives an empty string.
        Dim Chars(Math.Max(0, Math.Min(Count, Size \ 2)) - 1) As Char
        For I As Integer = 0 To Chars.Length - 1
            Chars(I) = ChrW(Unsafe.Add(Unsafe.As(Of T, Short)(First), I) And &HFFFF)
        Next
        Return New String(Chars)
    End Function

    Private Sub WriteText(Of T)(ByRef First As T, ByVal Size As Integer, ByVal Text As String)
        ' Writes nothing unless the whole text fits, and adds no terminator. Callers learn the
        ' length separately, as code 2 reports it.
        If Size < Text.Length * 2 Then Exit Sub
        For I As Integer = 0 To Text.Length - 1
            Unsafe.Add(Unsafe.As(Of T, Short)(First), I) = CShort(AscW(Text(I)) << 16 >> 16)
        Next
    End Sub

    Private Sub WriteNotes(Of T)(ByRef First As T, ByVal Size As Integer, ByVal Notes As List(Of FmBeatSimpleTyp))
        ' Copies whole notes only. A 40-byte buffer takes 2 notes of 16 bytes each, and the
        ' remaining 8 bytes are left alone.
        Dim Count As Integer = Math.Min(Notes.Count, Size \ Len(New FmBeatSimpleTyp))
        For I As Integer = 0 To Count - 1
            Unsafe.Add(Unsafe.As(Of T, FmBeatSimpleTyp)(First), I) = Notes(I)
        Next
    End Sub

    Private Sub WriteSamples(Of T)(ByRef First As T, ByVal Size As Integer, ByVal Samples() As Single)
        ' Each sample takes two bytes, so Size \ 2 samples are written.
        Dim Count As Integer = Math.Min(Samples.Length, Size \ 2)
        For I As Integer = 0 To Count - 1
            Unsafe.Add(Unsafe.As(Of T, Short)(First), I) = ToShort(Samples(I))
        Next
    End Sub

#End Region

#Region "Song model"

    Private Function TrackAt(ByVal Index As Integer) As SongTrack
        ' Any index out of range, including -1, gives Nothing, so callers test one value for both
        ' no selection and a bad index.
        If Index < 0 Or Index >= CurrentSong.Tracks.Count Then Return Nothing
        Return CurrentSong.Tracks(Index)
    End Function

    Private Function SelectedBeatTrack() As SongTrack
        Dim Track As SongTrack = TrackAt(CurrentSong.SelectedTrack)
        ' An audio track never counts as the selected beat track, so the channel and pattern codes
        ' all fail while one is selected.
        If Track Is Nothing OrElse Track.TrackType <> 0 Then Return Nothing
        Return Track
    End Function

    Private Function ActiveChannelOf(ByVal Track As SongTrack) As SongChannel
        ' Nothing for a missing track or an out-of-range ActiveChannel; every active-channel code
        ' turns that into a result of 0.
        If Track Is Nothing OrElse Track.ActiveChannel < 0 OrElse Track.ActiveChannel >= Track.Channels.Count Then Return Nothing
        Return Track.Channels(Track.ActiveChannel)
    End Function

    ''' <summary>Inserts a block after every block that starts at or before it.</summary>
    Private Sub AddBlock(ByVal Track As SongTrack, ByVal Start As Integer, ByVal Length As Integer)
        Dim Index As Integer = 0
        ' For blocks starting at 0, 8, 8 and 16, a new block at 8 goes in at index 3, after both
        ' blocks at 8.
        Do While Index < Track.Blocks.Count AndAlso Track.Blocks(Index).Start <= Start
            Index += 1
        Loop
        Track.Blocks.Insert(Index, New PatternBlock With {.Start = Start, .Length = Length})
    End Sub

#End Region

#Region "Sound"

    Private Function ToShort(ByVal Sample As Single) As Short
        ' Rounds and then clamps: 40000 becomes 32767, and Math.Round's default turns 2.5 into 2.
        Return CShort(Math.Max(-32768, Math.Min(32767, Math.Round(Sample))))
    End Function

    ''' <summary>Output frames per frame of the sound at a key.</summary>
    Private Function PitchRatio(ByVal Sound As SoundData, ByVal Key As Integer) As Double
        ' The ratio is how many source frames each output frame advances. Key 12 on a 22050 Hz
        ' sound gives 2 × 22050 / 44100 = 1.0. Key -12 on a 44100 Hz sound gives 0.5, which plays
        ' twice as long and an octave lower.
        Return 2 ^ ((Key - RecordedKey) / 12.0) * Sound.Rate / OutRate
    End Function

    ''' <summary>
    ''' Adds a sound at a key from StartSec, for at most MaxSec (all of it when negative), times
    ''' Gain, panned -20 left .. 20 right.
    ''' </summary>
    Public Sub MixSound(ByVal Sound As SoundData, ByVal Key As Integer, ByVal StartSec As Double, ByVal MaxSec As Double, _
                        ByVal Gain As Single, ByVal Pan As Integer, ByVal OutL() As Single, ByVal OutR() As Single)
        If Sound Is Nothing OrElse Sound.Left.Length = 0 Then Exit Sub
        Dim Ratio As Double = PitchRatio(Sound, Key)
        ' The start is rounded to the nearest output frame.
        Dim StartFrame As Integer = CInt(Math.Round(StartSec * OutRate))
        ' Counts the output frames whose source position stays inside the sound. 1000 frames at a
        ' ratio of 2 give floor(999 / 2) + 1 = 500 frames, reading positions 0 to 998.
        Dim Frames As Integer = CInt(Math.Floor((Sound.Left.Length - 1) / Ratio)) + 1
        ' One step's note length is 0.1875 × 44100 = 8268.75 seconds-frames, rounding to 8269
        ' frames, which caps a longer sound.
        If MaxSec >= 0 Then Frames = Math.Min(Frames, CInt(Math.Round(MaxSec * OutRate)))
        ' Only the far side is turned down. Pan 10 gives left 0.5 and right 1, and pan -20
        ' silences the right.
        Dim GainL As Single = Gain * Math.Min(1.0F, (20 - Pan) / 20.0F)
        Dim GainR As Single = Gain * Math.Min(1.0F, (20 + Pan) / 20.0F)
        For F As Integer = 0 To Frames - 1
            Dim Target As Integer = StartFrame + F
            ' Frames past the buffer end are dropped, so sounds near the end of a song or pattern
            ' are cut off.
            If Target >= OutL.Length Then Exit For
            Dim Position As Double = F * Ratio
            Dim I As Integer = CInt(Math.Floor(Position))
            Dim Frac As Single = CSng(Position - I)
            ' The last frame interpolates with itself rather than reading past the array.
            Dim J As Integer = Math.Min(I + 1, Sound.Left.Length - 1)
            ' Interpolates linearly between neighbouring frames and adds to the output, so
            ' overlapping notes and tracks sum.
            OutL(Target) += GainL * (Sound.Left(I) + (Sound.Left(J) - Sound.Left(I)) * Frac)
            OutR(Target) += GainR * (Sound.Right(I) + (Sound.Right(J) - Sound.Right(I)) * Frac)
        Next
    End Sub

    ''' <summary>Adds one pattern of a beat track's channels (all when Only is Nothing) from StartSec.</summary>
    Private Sub MixPattern(ByVal Track As SongTrack, ByVal Only As SongChannel, ByVal StartSec As Double, ByVal Steps As Integer, _
                           ByVal OutL() As Single, ByVal OutR() As Single)
        ' Volume 100 plays at gain 1.0 and 200 at gain 2.0.
        Dim Gain As Single = Track.Volume / 100.0F
        For Each Chnl As SongChannel In Track.Channels
            If Only IsNot Nothing AndAlso Chnl IsNot Only Then Continue For
            For Each Note As FmBeatSimpleTyp In Chnl.Notes
                ' With 8 steps, positions 0 to 127 play and later notes are skipped.
                If Note.Position >= Steps * 16 Then Continue For
                ' Position 24 is 1.5 steps, so the note starts 0.28125 s after StartSec.
                MixSound(Chnl.Sound, Note.Key, StartSec + Note.Position / 16.0 * StepSeconds, _
                         Note.NoteLength / 16.0 * StepSeconds, Gain, Track.Pan, OutL, OutR)
            Next
        Next
    End Sub

    ''' <summary>
    ''' The whole song, or one track of it, as stereo samples at OutRate: each beat track's
    ''' pattern in every block, each audio track from the start; tracks that are off are silent.
    ''' </summary>
    Public Sub RenderSong(ByVal Song As Song, ByVal Only As SongTrack, ByRef OutL() As Single, ByRef OutR() As Single)
        ' The default 160 steps give 160 × 0.1875 × 44100 = 1323000 frames.
        Dim Frames As Integer = CInt(Song.LengthSteps * StepSeconds * OutRate)
        ReDim OutL(Frames - 1), OutR(Frames - 1)
        For Each Track As SongTrack In Song.Tracks
            ' When a track is named, only it is mixed, even if it is off. Otherwise every
            ' switched-off track is skipped.
            If (Only IsNot Nothing And Track IsNot Only) OrElse (Only Is Nothing And Track.IsOn = 0) Then Continue For
            If Track.TrackType = 1 Then
                ' An audio track plays once from time 0 at its recorded pitch, and its blocks are
                ' not used.
                MixSound(Track.Audio, RecordedKey, 0, -1, Track.Volume / 100.0F, Track.Pan, OutL, OutR)
            Else
                For Each Block As PatternBlock In Track.Blocks
                    ' Each block replays the same pattern from its own start; a block at step 16
                    ' starts 3 s in.
                    MixPattern(Track, Nothing, Block.Start * StepSeconds, Block.Length, OutL, OutR)
                Next
            End If
        Next
    End Sub

    Private Function PlayPattern(ByVal Track As SongTrack, ByVal Only As SongChannel) As Integer
        ' A StepCount of 8 gives 8 × 0.1875 × 44100 = 66150 frames, one pass of the pattern.
        Dim Frames As Integer = CInt(Track.StepCount * StepSeconds * OutRate)
        Dim OutL(Frames - 1), OutR(Frames - 1) As Single
        MixPattern(Track, Only, 0, Track.StepCount, OutL, OutR)
        Return Play(OutL, OutR)
    End Function

    Private Function PlaySong(ByVal Song As Song, ByVal Only As SongTrack) As Integer
        Dim OutL(), OutR() As Single
        RenderSong(Song, Only, OutL, OutR)
        Return Play(OutL, OutR)
    End Function

    ''' <summary>Plays stereo samples once through the sound device.</summary>
    Private Function Play(ByVal OutL() As Single, ByVal OutR() As Single) As Integer
        ' Hands the player a complete WAVE image along with its format and frame count; PlayMe's
        ' Boolean result becomes 1 or 0.
        Player.PlayingWaveStream = WaveBytes(OutL, OutR)
        Player.PlayingFmtChannal = 2
        Player.PlayingFmtFriq = OutRate
        Player.PlayingFmtBits = 16
        Player.PlayingWaveINos = OutL.Length
        Return If(Player.PlayMe(False), 1, 0)
    End Function

    ''' <summary>A 16-bit stereo PCM WAVE file: the 44-byte header, then the samples.</summary>
    Public Function WaveBytes(ByVal OutL() As Single, ByVal OutR() As Single) As Byte()
        Dim Stream As New MemoryStream
        Dim Writer As New BinaryWriter(Stream)
        ' Each frame is 4 bytes: two channels of 16 bits.
        Dim DataSize As Integer = OutL.Length * 4
        Writer.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
        ' The RIFF size counts everything after its own 8 bytes: the 36 header bytes that follow,
        ' plus the data.
        Writer.Write(36 + DataSize)
        Writer.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
        ' These eight values follow the WaveFormatEx layout: a 16-byte PCM format body, then the
        ' data id and size. With 2 channels at 44100 Hz the byte rate is 176400 and a block is 4
        ' bytes.
        Writer.Write(16)
        Writer.Write(CShort(1))
        Writer.Write(CShort(2))
        Writer.Write(OutRate)
        Writer.Write(OutRate * 4)
        Writer.Write(CShort(4))
        Writer.Write(CShort(16))
        Writer.Write(Text.Encoding.ASCII.GetBytes("data"))
        Writer.Write(DataSize)
        ' Left and right samples are interleaved frame by frame.
        For I As Integer = 0 To OutL.Length - 1
            Writer.Write(ToShort(OutL(I)))
            Writer.Write(ToShort(OutR(I)))
        Next
        Writer.Flush()
        Return Stream.ToArray()
    End Function

    ''' <summary>
    ''' The samples of a 16-bit PCM WAVE file, mono or stereo; a mono file gives one array for both
    ''' sides. Nothing for any other format.
    ''' </summary>
    Public Function ReadWave(ByVal Bytes() As Byte) As SoundData
        Dim Reader As New BinaryReader(New MemoryStream(Bytes))
        If Bytes.Length < 12 OrElse Text.Encoding.ASCII.GetString(Bytes, 0, 4) <> "RIFF" Then Return Nothing
        ' Skips the 12-byte RIFF header to reach the first chunk.
        Reader.BaseStream.Position = 12
        Dim Channels As Integer = 0
        Dim Bits As Integer = 0
        Dim Sound As New SoundData
        ' Walks the chunks for as long as a full 8-byte chunk header remains.
        Do While Reader.BaseStream.Position + 8 <= Bytes.Length
            Dim Id As String = Text.Encoding.ASCII.GetString(Reader.ReadBytes(4))
            Dim Size As Integer = Reader.ReadInt32()
            Dim Start As Long = Reader.BaseStream.Position
            If Id = "fmt " Then
                ' The format tag is read only to move past it; after the channels and rate, the
                ' byte rate and block align are skipped the same way.
                Reader.ReadInt16()
                Channels = Reader.ReadInt16()
                Sound.Rate = Reader.ReadInt32()
                Reader.ReadInt32()
                Reader.ReadInt16()
                Bits = Reader.ReadInt16()
            ElseIf Id = "data" Then
                ' Also returns Nothing when the data chunk comes before any fmt chunk, since Bits
                ' is still 0.
                If Bits <> 16 Or Channels < 1 Or Channels > 2 Then Return Nothing
                ' Uses only the bytes actually present. A stereo chunk claiming 4000 bytes gives
                ' 1000 frames, and a leftover odd byte is dropped.
                Dim Frames As Integer = CInt(Math.Min(Size, Bytes.Length - Start) \ (2 * Channels))
                ReDim Sound.Left(Frames - 1)
                ' Mono shares one array for both sides, which WriteSound and code 227 rely on.
                Sound.Right = If(Channels = 1, Sound.Left, New Single(Frames - 1) {})
                For I As Integer = 0 To Frames - 1
                    Sound.Left(I) = Reader.ReadInt16()
                    If Channels = 2 Then Sound.Right(I) = Reader.ReadInt16()
                Next
                Return Sound
            End If
            ' Chunks are padded to an even size, so a 9-byte chunk is followed by one pad byte
            ' before the next.
            Reader.BaseStream.Position = Start + Size + (Size And 1)
        Loop
        Return Nothing
    End Function

#End Region

#Region "Project files"

    ''' <summary>
    ''' Written with its length prefix by BinaryWriter and compared first by LoadSong.
    ''' </summary>
    Private Const ProjectMagic As String = "WelvoFenSong1"

    ''' <summary>Writes everything the song holds to a project (.Bsp) file.</summary>
    Public Sub SaveSong(ByVal Song As Song, ByVal FileName As String)
        ' The field order here must match LoadSong exactly, since the file carries no field names.
        Using Writer As New BinaryWriter(File.Create(FileName))
            Writer.Write(ProjectMagic)
            Writer.Write(Song.LengthSteps)
            Writer.Write(Song.SelectedTrack)
            Writer.Write(Song.Tracks.Count)
            For Each Track As SongTrack In Song.Tracks
                Writer.Write(Track.TrackType)
                Writer.Write(Track.IsOn)
                Writer.Write(Track.Volume)
                Writer.Write(Track.Pan)
                Writer.Write(Track.StepCount)
                Writer.Write(Track.ActiveChannel)
                Writer.Write(Track.Blocks.Count)
                For Each Block As PatternBlock In Track.Blocks
                    Writer.Write(Block.Start)
                    Writer.Write(Block.Length)
                Next
                Writer.Write(Track.Channels.Count)
                For Each Chnl As SongChannel In Track.Channels
                    Writer.Write(Chnl.GroupName)
                    Writer.Write(Chnl.InstrumentName)
                    Writer.Write(Chnl.SoundName)
                    Writer.Write(Chnl.KeyboardTop)
                    Writer.Write(Chnl.Notes.Count)
                    For Each Note As FmBeatSimpleTyp In Chnl.Notes
                        Writer.Write(Note.Key)
                        Writer.Write(Note.Position)
                        Writer.Write(Note.NoteLength)
                        Writer.Write(Note.Pined)
                    Next
                    WriteSound(Writer, Chnl.Sound)
                Next
                WriteSound(Writer, Track.Audio)
            Next
        End Using
    End Sub

    Private Sub WriteSound(ByVal Writer As BinaryWriter, ByVal Sound As SoundData)
        ' A flag first tells ReadSound whether any sound follows.
        Writer.Write(Sound IsNot Nothing)
        If Sound Is Nothing Then Exit Sub
        Writer.Write(Sound.Rate)
        Writer.Write(Sound.Left.Length)
        ' Marks a mono sound, so only one side is written and ReadSound can share the array again.
        Writer.Write(Sound.Right Is Sound.Left)
        ' Samples are stored as Singles, so volume changes outside the 16-bit range are kept.
        For Each Side As Single() In If(Sound.Right Is Sound.Left, {Sound.Left}, {Sound.Left, Sound.Right})
            For Each Sample As Single In Side
                Writer.Write(Sample)
            Next
        Next
    End Sub

    ''' <summary>Reads a song written by SaveSong.</summary>
    Public Function LoadSong(ByVal FileName As String) As Song
        Dim Song As New Song
        Using Reader As New BinaryReader(File.OpenRead(FileName))
            ' Reading stops at once for a file that does not begin with the project mark.
            If Reader.ReadString() <> ProjectMagic Then Throw New InvalidDataException("Not a project file: " & FileName)
            Song.LengthSteps = Reader.ReadInt32()
            Song.SelectedTrack = Reader.ReadInt32()
            ' The For bound is read once, before the loop body reads the tracks it counts.
            For T As Integer = 1 To Reader.ReadInt32()
                ' The initializer reads fields in the order SaveSong wrote them.
                Dim Track As New SongTrack With {.TrackType = Reader.ReadInt32(), .IsOn = Reader.ReadInt32(), .Volume = Reader.ReadInt32(), _
                                                 .Pan = Reader.ReadInt32(), .StepCount = Reader.ReadInt32(), .ActiveChannel = Reader.ReadInt32()}
                For B As Integer = 1 To Reader.ReadInt32()
                    Track.Blocks.Add(New PatternBlock With {.Start = Reader.ReadInt32(), .Length = Reader.ReadInt32()})
                Next
                For C As Integer = 1 To Reader.ReadInt32()
                    Dim Chnl As New SongChannel With {.GroupName = Reader.ReadString(), .InstrumentName = Reader.ReadString(), _
                                                      .SoundName = Reader.ReadString(), .KeyboardTop = Reader.ReadInt32()}
                    For N As Integer = 1 To Reader.ReadInt32()
                        Chnl.Notes.Add(New FmBeatSimpleTyp With {.Key = Reader.ReadInt32(), .Position = Reader.ReadInt32(), _
                                                                .NoteLength = Reader.ReadInt32(), .Pined = Reader.ReadInt32()})
                    Next
                    ' Channel sounds come back from the file itself, so code 5 is not needed after
                    ' loading.
                    Chnl.Sound = ReadSound(Reader)
                    Track.Channels.Add(Chnl)
                Next
                Track.Audio = ReadSound(Reader)
                Song.Tracks.Add(Track)
            Next
        End Using
        Return Song
    End Function

    Private Function ReadSound(ByVal Reader As BinaryReader) As SoundData
        ' Mirrors WriteSound: flag, rate, frame count, mono flag, then one or two sides.
        If Not Reader.ReadBoolean() Then Return Nothing
        Dim Sound As New SoundData With {.Rate = Reader.ReadInt32()}
        Dim Frames As Integer = Reader.ReadInt32()
        Dim Mono As Boolean = Reader.ReadBoolean()
        ReDim Sound.Left(Frames - 1)
        For I As Integer = 0 To Frames - 1
            Sound.Left(I) = Reader.ReadSingle()
        Next
        If Mono Then
            Sound.Right = Sound.Left
        Else
            ReDim Sound.Right(Frames - 1)
            For I As Integer = 0 To Frames - 1
                Sound.Right(I) = Reader.ReadSingle()
            Next
        End If
        Return Sound
    End Function

#End Region

End Module
