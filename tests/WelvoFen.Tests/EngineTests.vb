Imports WelvoFen

''' <summary>The rules the song engine keeps, through CallObject as the forms call it.</summary>
Public Class EngineTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so this field captures the shared flag before the
    ''' constructor clears it, and Dispose can restore that value for whatever runs next.
    ''' </summary>
    Private ReadOnly WasUnlicensed As Boolean = Unlicensed

    Public Sub New()
        Unlicensed = False
        ' Code 202 runs after the flag is cleared, so each test begins from the state 202 leaves,
        ' under the licensed limits; Dispose repeats it once the flag is restored.
        CallObject(202)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Unlicensed = WasUnlicensed
        CallObject(202)
    End Sub

    ''' <summary>
    ''' Value goes by reference with its size of 4 bytes, so the engine writes the answer into it;
    ''' the call must also report 1, so a refused query fails the test instead of returning 0.
    ''' </summary>
    Friend Shared Function Out(ByVal Code As Integer) As Integer
        Dim Value As Integer
        Assert.Equal(1, CallObject(Code, 4, Value))
        Return Value
    End Function

    ''' <summary>
    ''' The index goes first as its own 4-byte argument, with the output after it; Out(120, -1)
    ''' shows that a negative index can be accepted.
    ''' </summary>
    Friend Shared Function Out(ByVal Code As Integer, ByVal Index As Integer) As Integer
        Dim Value As Integer
        Assert.Equal(1, CallObject(Code, 4, Index, 4, Value))
        Return Value
    End Function

    ''' <summary>
    ''' A two-pass read: the first call offers 0 bytes, so only Count is filled; the second offers
    ''' Count times the record size, e.g. 2 notes give 2 * Len(record) bytes.
    ''' </summary>
    Friend Shared Function Notes() As FmBeatSimpleTyp()
        Dim Count As Integer
        Dim Buffer(0) As FmBeatSimpleTyp
        CallObject(104, 4, Count, 0, Buffer(0))
        ' ReDim Buffer(Count) makes Count + 1 elements, so Take(Count) drops the spare last one,
        ' and Buffer(0) stays valid to pass even when Count is 0.
        ReDim Buffer(Count)
        CallObject(104, 4, Count, Count * Len(Buffer(0)), Buffer(0))
        Return Buffer.Take(Count).ToArray()
    End Function

    <Fact>
    Public Sub DeletingATrackKeepsTheSelectionOnTheSameOrPreviousTrack()
        For I As Integer = 1 To 3
            CallObject(204, 4, 0)
        Next
        CallObject(217, 4, 2)
        ' With tracks 0 to 2 and index 2 selected through 217, deleting index 0 moves the
        ' selection to 1, the index that same track now has.
        CallObject(206, 4, 0)
        Assert.Equal(1, Out(203))
        Assert.Equal(0, Out(218, 1))
        CallObject(206, 4, 1)
        Assert.Equal(0, Out(203))
        CallObject(206, 4, 0)
        Dim Selected As Integer
        ' Once the last track is deleted, 203 itself returns 0, so the Out helper, which demands
        ' 1, can't be used here.
        Assert.Equal(0, CallObject(203, 4, Selected))
    End Sub

    <Fact>
    Public Sub UnlicensedSongsKeepToTwoTracksAndTwoChannels()
        ' Set after the constructor's reset, and Dispose puts it back. The second 101 and the
        ' third 204 are refused with 0, and both counts stay at 2.
        Unlicensed = True
        Assert.Equal(1, CallObject(204, 4, 0))
        Assert.Equal(1, CallObject(101))
        Assert.Equal(0, CallObject(101))
        Assert.Equal(2, Out(113))
        Assert.Equal(1, CallObject(204, 4, 0))
        Assert.Equal(0, CallObject(204, 4, 0))
        Assert.Equal(2, Out(201))
    End Sub

    <Fact>
    Public Sub BlocksStayInStartOrderAndOutOfRangeIndicesAreRefused()
        CallObject(204, 4, 0)
        ' Starts are given out of order, each 8 long, and must read back sorted as 10, 25, 40.
        For Each Start As Integer In {40, 10, 25}
            Assert.Equal(1, CallObject(208, 4, 0, 4, Start, 4, 8))
        Next
        Dim Starts As New List(Of Integer)
        For B As Integer = 0 To Out(209, 0) - 1
            Dim Start, Length As Integer
            CallObject(210, 4, 0, 4, B, 4, Start, 4, Length)
            Starts.Add(Start)
        Next
        Assert.Equal({10, 25, 40}, Starts)
        ' Three blocks have indices 0 to 2, so 3 is refused, while removing 0 succeeds and leaves
        ' 2.
        Assert.Equal(0, CallObject(212, 4, 0, 4, 3))
        Assert.Equal(1, CallObject(212, 4, 0, 4, 0))
        Assert.Equal(2, Out(209, 0))
    End Sub

    <Fact>
    Public Sub ANewBeatTrackHasOneActiveChannelOfEightStepsAndStepsAreBounded()
        CallObject(204, 4, 0)
        Assert.Equal(1, Out(113))
        Assert.Equal(0, Out(114))
        ' Index -1 is answered with 8. Code 119 refuses 0, and 100 reads back as 64.
        Assert.Equal(8, Out(120, -1))
        Assert.Equal(0, CallObject(119, 4, 0))
        CallObject(119, 4, 100)
        Assert.Equal(64, Out(120, 0))
    End Sub

    <Fact>
    Public Sub NoteIndicesFollowTheListAfterADelete()
        CallObject(204, 4, 0)
        For Each Position As Integer In {0, 16, 32}
            ' Integer division gives first arguments 0, 1 and 2 for positions 0, 16 and 32.
            CallObject(103, 4, Position \ 16, 4, Position)
        Next
        ' Note 2 gets length 24 and goes to 107 before note 1 is deleted. The survivors sit at 0
        ' and 32, the 24 moves to index 1, 108 on index 1 answers 1, and index 2 no longer exists.
        CallObject(109, 4, 2, 4, 24)
        CallObject(107, 4, 2)
        CallObject(106, 4, 1)
        Dim Left As FmBeatSimpleTyp() = Notes()
        Assert.Equal({0, 32}, Left.Select(Function(N) N.Position))
        Assert.Equal(24, Left(1).NoteLength)
        Assert.Equal(1, Out(108, 1))
        Assert.Equal(0, CallObject(106, 4, 2))
    End Sub

    <Fact>
    Public Sub DeletingTheActiveChannelActivatesTheOneBefore()
        CallObject(204, 4, 0)
        CallObject(101)
        CallObject(101)
        ' Three channels: deleting index 2 moves the active index to 1, and after 111 on 0,
        ' deleting 1 leaves 0 active with one channel counted.
        CallObject(117, 4, 2)
        Assert.Equal(1, Out(114))
        CallObject(111, 4, 0)
        CallObject(117, 4, 1)
        Assert.Equal(0, Out(114))
        Assert.Equal(1, Out(113))
    End Sub
End Class

''' <summary>What the instrument chooser's calls rest on: the WAVE header copy and the names of a channel's sound.</summary>
Public Class InstrumentEngineTests
    <Fact>
    Public Sub HeaderCopyFillsWaveFormatExFromTheFmtBody()
        Dim Bytes As Byte() = File.ReadAllBytes(Path.Combine(Gui.InstrumentsFolder, "Drums", "Kick", "Kick.wav"))
        Dim Format As WaveFormatEx
        ' Bytes(20) is where the fmt chunk's body begins in a standard WAVE file. Its 24 bytes are
        ' asked for, and the data size must equal the file length less the 44-byte header.
        Assert.Equal(1, CallObject(3, 4, 24, Bytes.Length, Bytes(20), 24, Format))
        Assert.Equal({1, 22050, 16, Bytes.Length - 44}, {Format.Channels, Format.SamplesPerSec, Format.BitsPerSample, Format.DataSz})
    End Sub

    <Fact>
    Public Sub NamesSentWithCode1ComeBackWithCode2AndCode5LoadsTheSound()
        CallObject(202)
        CallObject(204, 4, 0)
        Dim Folder As Short() = Gui.Codes(Gui.InstrumentsFolder)
        ' The path travels as UTF-16 code units: a 4-byte count, then Length * 2 bytes from
        ' Folder(0).
        CallObject(4, 4, Folder.Length, Folder.Length * 2, Folder(0))
        Dim Group As Short() = {AscW("S"), AscW("y"), AscW("n"), AscW("t"), AscW("h")}
        Dim Instrument As Short() = {AscW("L"), AscW("e"), AscW("a"), AscW("d")}
        Dim Sound As Short() = {AscW("S"), AscW("i"), AscW("n"), AscW("e")}
        ' Three 4-byte lengths come first (5, 4, 4), then each name's bytes at twice its length:
        ' 10 for Synth, 8 each for Lead and Sine.
        Assert.Equal(1, CallObject(1, 4, 5, 4, 4, 4, 4, 10, Group(0), 8, Instrument(0), 8, Sound(0)))
        Assert.Equal(1, CallObject(5))
        ' 22050 \ 4 is 5512 samples by integer division, and the loaded sound's left side must
        ' hold exactly that many.
        Assert.Equal(22050 \ 4, CurrentSong.Tracks(0).Channels(0).Sound.Left.Length)
        Dim G As String = "", I As String = "", S As String = ""
        GetCurCtgInstrSndNames(G, I, S)
        Assert.Equal("Synth/Lead/Sine", G & "/" & I & "/" & S)
        ' Code 202 again, so this track and its loaded sound don't reach the next test.
        CallObject(202)
    End Sub
End Class
