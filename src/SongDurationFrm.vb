''' <summary>
''' Applies a chosen song duration: OK parses the selected entry, passes it to CallObject with code
''' 215, resets TrkDrawStrtStpNo, then has TrackFrm resize and redraw before closing, while Cancel
''' only closes.
''' </summary>
Public Class SongDurationFrm

    Private Sub OkBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkBtn.ClickUser
        Dim SelDur As Single

        ' Val reads the leading number in the item's text, so an entry such as "2 min" gives 2.
        SelDur = Val(SelDurLst.SelectedItem)
        Me.Cursor = Cursors.WaitCursor
        ' Len of a Single variable is its storage size, 4 bytes.
        CallObject(215, Len(SelDur), SelDur)

        TrkDrawStrtStpNo = 0
        TrackFrm.ResizeTrackPanel()
        TrackFrm.TrackDraw()
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    Private Sub SongDurationFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Preselects the first entry (0.5 minutes), so OK never sees an empty selection.
        SelDurLst.SelectedIndex = 0

    End Sub

    Private Sub CancelBtn_ClickUser(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.ClickUser
        Me.Close()
    End Sub
End Class
