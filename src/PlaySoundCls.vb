''' <summary>
''' Plays a WAV byte stream through a native sound-buffer library, either once or looping. The
''' caller fills the format fields, sample count, window handle and byte stream, then calls PlayMe.
''' PlayMe stops any current playback, opens a buffer sized from those fields, copies the sample
''' data in and starts it. The nonzero handle returned by the open call replaces MyClassID, which
''' every later native call, including StopPlayLocal, uses. Progress and failure are reported as
''' text through the MsgBoxOb event.
''' </summary>
Public Class PlaySoundCls
    Public Event MsgBoxOb(ByVal Msg As String, ByVal Ttl As String)
    Private DsoundBufON As Boolean
    Private CurLoopCount As Integer
    Public LocHwnd As Integer
    Public MyClassID As Integer

    Public PlayingFmtChannal As Integer 'Stores the wave format of the currently playing .wav file
    Public PlayingFmtFriq As Integer
    Public PlayingFmtBits As Integer
    Public PlayingWaveINos As Integer

    Public PlayRunningDx7State As Integer '0=Not Started 1=Playing 2=Loop Started 3=Loop Ending 
    Public PlayingWaveStream() As Byte

    Private Declare Function OpenSoundBufferDx9 Lib "IxbeLioService4.dll" Alias "Service02" (ByVal ClassID As Integer, ByVal hwnd As Integer, ByVal Channels As Integer, ByVal SamplesPerSec As Integer, ByVal BitsPerSample As Integer, ByVal BufferSize As Integer) As Integer
    Private Declare Function CloseSoundBufferDx9 Lib "IxbeLioService4.dll" Alias "Service03" (ByVal ClassID As Integer) As Integer
    Private Declare Function StartPlayDx9 Lib "IxbeLioService4.dll" Alias "Service04" (ByVal ClassID As Integer, ByVal StartFromPosi As Integer, ByVal newfrequency As Integer, ByVal newvolume As Integer, ByVal IsLooping As Integer) As Integer
    Private Declare Function StopPlayDx9 Lib "IxbeLioService4.dll" Alias "Service05" (ByVal ClassID As Integer) As Integer
    Private Declare Function FillBufferDx9 Lib "IxbeLioService4.dll" Alias "Service06" (ByVal ClassID As Integer, ByRef WavIntData As Byte, ByVal BuffSizeBytes As Integer, ByVal FillStartPos As Integer) As Integer
    Private Declare Function GetCurrentPlayPosition Lib "IxbeLioService4.dll" Alias "Service07" (ByVal ClassID As Integer, ByRef LoopCount As Integer, ByRef CursorPos As Integer, ByRef PlayStatus As Integer) As Integer
    Private Declare Function SetLooping Lib "IxbeLioService4.dll" Alias "Service09" (ByVal ClassID As Integer, ByVal IsLooping As Integer) As Integer

    Public Function PlayMe(ByVal LoopMe As Boolean) As Boolean

        Dim SoundSize As Integer
        Dim IsLoop As Integer
        Dim PlayNow As Integer

        ' Stops whatever is playing under the current MyClassID before a new buffer is opened.
        StopPlayLocal()
        ' Bytes to play are samples times channels times bytes per sample, so 1000 samples of
        ' 16-bit stereo give 1000 * 2 * 2 = 4000.
        SoundSize = PlayingWaveINos * PlayingFmtChannal * (PlayingFmtBits / 8)

        PlayNow = OpenSoundBufferDx9(MyClassID, LocHwnd, PlayingFmtChannal, PlayingFmtFriq, PlayingFmtBits, SoundSize)

        ' A nonzero result means the buffer opened, and that value becomes the handle for all
        ' later calls.
        If PlayNow Then
            MyClassID = PlayNow
            PlayRunningDx7State = 0
            ' Passing element 44 ByRef hands the native call the address of the data just after a
            ' canonical 44-byte WAV header.
            PlayNow = FillBufferDx9(MyClassID, PlayingWaveStream(44), SoundSize, 0)
            CurLoopCount = 0
            If (LoopMe = True) Then
                IsLoop = 1
                PlayNow = StartPlayDx9(MyClassID, 0, 0, 0, IsLoop)
                PlayRunningDx7State = 2
                RaiseEvent MsgBoxOb("S2", "Playing Loop" & Str(CurLoopCount))
            Else
                IsLoop = 0
                PlayNow = StartPlayDx9(MyClassID, 0, 0, 0, IsLoop)
                PlayRunningDx7State = 1
                RaiseEvent MsgBoxOb("S2", "Playing")
            End If

            DsoundBufON = True
            PlayMe = True
        Else
            PlayMe = False
            RaiseEvent MsgBoxOb("S2", "Play Failed")
        End If
    End Function

    Friend Function StopPlayLocal() As Boolean
        ' On any error, control jumps to the label and the function returns False.
        On Error GoTo insterror

        Dim playResult As Long

        playResult = StopPlayDx9(MyClassID)
        PlayRunningDx7State = 0

        DsoundBufON = False

        StopPlayLocal = True
        Exit Function
insterror:
    End Function

End Class
