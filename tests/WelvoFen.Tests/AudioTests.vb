Imports WelvoFen

''' <summary>Audio tracks: a WAV file added, its waveform, play, volume and zoom, through the forms' handlers.</summary>
Public Class AudioTests
    ''' <summary>Writes a 16-bit PCM WAVE file at 8000 Hz of the given sides.</summary>
    Friend Shared Function MakeWave(ByVal Name As String, ByVal ParamArray Sides As Short()()) As String
        ' Each side is one channel, written interleaved frame by frame, and every side must be at
        ' least as long as Sides(0), which sets the frame count. For the stereo test, 8000 frames
        ' × 2 bytes × 2 sides give a DataSize of 32000 and a RIFF size of 32036.
        Dim FileName As String = Path.Combine(Path.GetTempPath(), Name)
        Using Writer As New BinaryWriter(File.Create(FileName))
            Dim DataSize As Integer = Sides(0).Length * 2 * Sides.Length
            Writer.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
            Writer.Write(36 + DataSize)
            Writer.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            ' The fmt chunk is 16 bytes: format 1 (PCM), the channel count, the 8000 Hz rate, the
            ' byte rate and the block alignment (2 bytes per side), then 16 bits per sample.
            Writer.Write(16)
            Writer.Write(CShort(1))
            Writer.Write(CShort(Sides.Length))
            Writer.Write(8000)
            Writer.Write(8000 * 2 * Sides.Length)
            Writer.Write(CShort(2 * Sides.Length))
            Writer.Write(CShort(16))
            Writer.Write(Text.Encoding.ASCII.GetBytes("data"))
            Writer.Write(DataSize)
            For I As Integer = 0 To Sides(0).Length - 1
                For Each Side As Short() In Sides
                    Writer.Write(Side(I))
                Next
            Next
        End Using
        Return FileName
    End Function

    ''' <summary>
    ''' Gives 8000 samples, one second at 8000 Hz, repeating every 200 samples from -100×Scale to
    ''' 99×Scale. For Scale 100, samples 0 and 1 are -10000 and -9900, and sample 200 starts the
    ''' next cycle at -10000.
    ''' </summary>
    Friend Shared Function Ramp(ByVal Scale As Integer) As Short()
        Return Enumerable.Range(0, 8000).Select(Function(I) CShort((I Mod 200 - 100) * Scale)).ToArray()
    End Function

    ''' <summary>
    ''' Reads both sides of a track in two passes, because the caller does not know the length in
    ''' advance.
    ''' </summary>
    Friend Shared Function Samples(ByVal TrackNo As Integer) As Short()()
        Dim Count As Integer
        Dim Lower(0), Upper(0) As Short
        ' The first call passes zero-byte buffers, so only Count is filled in.
        CallObject(225, 4, TrackNo, 4, Count, 0, Lower(0), 0, Upper(0))
        ReDim Lower(Count - 1), Upper(Count - 1)
        ' Once both arrays hold Count samples, the call is repeated with buffers of Count×2 bytes
        ' to receive the samples themselves.
        CallObject(225, 4, TrackNo, 4, Count, Count * 2, Lower(0), Count * 2, Upper(0))
        Return {Lower, Upper}
    End Function

    <Fact>
    Public Sub AStereoAndAMonoFileBecomeAudioTracksWithTheirWaveformsVolumeAndPlay()
        Gui.Run(Sub()
                    Gui.NewSong()
                    Dim Forms = Global.WelvoFen.My.MyProject.Forms
                    Dim Editor As AudioEditor = Forms.AudioEditor
                    Dim Stereo As String = MakeWave("welvofen-stereo.wav", Ramp(100), Ramp(-50))
                    Dim Mono As String = MakeWave("welvofen-mono.wav", Ramp(30))
                    ' The stereo file is added first and becomes track 0; the mono file becomes
                    ' track 1.
                    For Each FileName As String In {Stereo, Mono}
                        Forms.TrackFrm.FileOpenAddAudTrk.FileName = FileName
                        Gui.Raise(Forms.TrackFrm.FileOpenAddAudTrk, "OnFileOk", New ComponentModel.CancelEventArgs())
                    Next
                    Assert.Equal({1, 1}, {EngineTests.Out(223, 0), EngineTests.Out(223, 1)})
                    Assert.Equal(1, EngineTests.Out(203))
                    Assert.True(Editor.AudioEditPnl.Visible)
                    ' A mono file's single side is checked on both the lower and upper side of its
                    ' track.
                    Assert.Equal(Ramp(30), Samples(1)(0))
                    Assert.Equal(Ramp(30), Samples(1)(1))
                    Assert.Equal(Ramp(100), Samples(0)(0))
                    Assert.Equal(Ramp(-50), Samples(0)(1))

                    ' Sample 200 of Ramp(30) is (0 - 100)×30 = -3000, and one decrease leaves
                    ' -2400 (four fifths). The next increase must restore the ramp exactly.
                    Gui.Click(Editor.VolDecBtn)
                    Assert.Equal(CShort(-2400), Samples(1)(0)(200))
                    Gui.Click(Editor.VolIncBtn)
                    Assert.Equal(Ramp(30), Samples(1)(0))
                    ' Zooming in and then out returns ZoomWav to 0.
                    Gui.Click(Editor.ZoomInBtn)
                    Gui.Click(Editor.ZoomOutBtn)
                    Assert.Equal(0, Editor.ZoomWav)
                    Gui.Click(Editor.PlayAudioBtn)
                    Gui.Click(Editor.StopBtn)
                End Sub)
    End Sub

    <Fact>
    Public Sub TheWaveformEndsWhereTheFileEnds()
        Gui.Run(Sub()
                    Gui.NewSong()
                    Dim Forms = Global.WelvoFen.My.MyProject.Forms
                    ' Ten samples a column, the last column holding seven: the picture's last column is the file's last.
                    Dim Count As Integer = Forms.AudioEditor.WavDisplayPic.Width * 10 - 3
                    Forms.TrackFrm.FileOpenAddAudTrk.FileName = MakeWave("welvofen-end.wav", Ramp(100).Take(Count).ToArray())
                    Gui.Raise(Forms.TrackFrm.FileOpenAddAudTrk, "OnFileOk", New ComponentModel.CancelEventArgs())
                    Dim Wave As Bitmap = Forms.AudioEditor.WavDisplayPic.Image
                    ' The loudest sample, 10000 of 32768, is scaled to the picture height, with
                    ' two pixels of slack. With a height of 100 this is 1000000 \ 32768 + 2 = 32
                    ' rows either side of the middle.
                    Dim Reach As Integer = 10000 * Wave.Height \ 32768 + 2
                    Dim Last As Integer = -1
                    For X As Integer = 0 To Wave.Width - 1
                        For Y As Integer = 0 To Wave.Height - 1
                            ' Fully transparent pixels are background. Every other pixel is part
                            ' of the waveform and must stay within Reach of the middle row.
                            If Wave.GetPixel(X, Y).A = 0 Then Continue For
                            Assert.InRange(Y, Wave.Height \ 2 - Reach, Wave.Height \ 2 + Reach)
                            Last = X
                        Next
                    Next
                    ' The rightmost column holding any waveform pixel must be the picture's final
                    ' column.
                    Assert.Equal(Wave.Width - 1, Last)
                End Sub)
    End Sub

    <Fact>
    Public Sub VolumeButtonsChangeOnlyTheGivenRangeByTheStep()
        ' This test calls the engine directly rather than inside Gui.Run, and makes the same call
        ' at its start and end.
        CallObject(202)
        ' The file name is passed as Short codes, together with its count and its byte length.
        Dim FileName As Short() = Gui.Codes(MakeWave("welvofen-range.wav", Ramp(100)))
        Assert.Equal(1, CallObject(224, 4, FileName.Length, FileName.Length * 2, FileName(0)))
        Assert.Equal(1, CallObject(227, 4, 0, 4, 2, 4, 4, 4, 1))
        Dim Lower As Short() = Samples(0)(0)
        ' Only samples 2 and 3 change, each by five fourths: -9800 becomes -12250 and -9700
        ' becomes -12125. Samples 0, 1 and 4 keep their ramp values.
        Assert.Equal({-10000S, -9900S, -12250S, -12125S, -9600S}, Lower.Take(5))
        CallObject(202)
    End Sub
End Class
