''' <summary>
''' Audio edit panel whose buttons hand playback, stop and volume requests to CallObject, each
''' argument preceded by its Len, with PlayAudioBtn.Tag as the target. After a volume or zoom
''' change, TrackFrm.DrawAudioEditor redraws using that same tag.
''' </summary>
Public Class AudioEditor

    ''' <summary>
    ''' Each zoom click moves this by 10, unbounded here, so it can go below zero.
    ''' </summary>
    Public ZoomWav As Int32 = 0
    Dim IsMouseOnWavDisplay As Boolean = False

    Private Sub PlayAudioBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlayAudioBtn.ClickUser
        CallObject(226, Len(PlayAudioBtn.Tag), PlayAudioBtn.Tag)
    End Sub
    Private Sub StopBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopBtn.ClickUser
        CallObject(216)
    End Sub

    Private Sub VolIncBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles VolIncBtn.ClickUser
        ' Same call as decrease except the last pair: 1 here, 0 there; both pass VolIncBtn.Tag.
        CallObject(227, Len(PlayAudioBtn.Tag), PlayAudioBtn.Tag, Len(0), 0, Len(VolIncBtn.Tag), VolIncBtn.Tag, Len(1), 1)
        TrackFrm.DrawAudioEditor(PlayAudioBtn.Tag)
    End Sub

    Private Sub VolDecBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles VolDecBtn.ClickUser
        CallObject(227, Len(PlayAudioBtn.Tag), PlayAudioBtn.Tag, Len(0), 0, Len(VolIncBtn.Tag), VolIncBtn.Tag, Len(0), 0)
        TrackFrm.DrawAudioEditor(PlayAudioBtn.Tag)
    End Sub

    Private Sub WavDisplayPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WavDisplayPic.Click
    End Sub

    Private Sub WavDisplayPic_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles WavDisplayPic.MouseDown
        IsMouseOnWavDisplay = True
    End Sub

    Private Sub ZoomInBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZoomInBtn.ClickUser
        ' Redraw follows so the new zoom value is used.
        ZoomWav += 10
        TrackFrm.DrawAudioEditor(PlayAudioBtn.Tag)
    End Sub

    Private Sub ZoomOutBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles ZoomOutBtn.ClickUser
        ZoomWav -= 10
        TrackFrm.DrawAudioEditor(PlayAudioBtn.Tag)
    End Sub

    Private Sub AudioEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With AudioEditPic as Parent, the buttons sit inside that picture box and their Location
        ' becomes relative to it.
        PlayAudioBtn.Parent = AudioEditPic
        StopBtn.Parent = AudioEditPic
        VolIncBtn.Parent = AudioEditPic
        VolDecBtn.Parent = AudioEditPic
        ZoomInBtn.Parent = AudioEditPic
        ZoomOutBtn.Parent = AudioEditPic
    End Sub
End Class
