' Main window of the program: it lays out the toolbar at load, restores and stores its bounds
' through the WinState registry value, and turns toolbar clicks into numbered CallObject requests.
' Every file path, whether for saving, opening or wave export, goes out the same way: each
' character becomes a UTF-16 code in a Short array, and CallObject receives the count, the array's
' byte size and the first element. The file dialogs' FileOk handlers do the actual save, open and
' export, so buttons and the closing prompt only show a dialog, or save directly when a name is
' already remembered in SaveProjectDlg.FileName. FormLoadingComplete holds back resize redraws
' until Load has initialized the track, channel, piano and instrument views.
Imports System.Windows.Forms
Public Class MainFrm

    Private Sub MainFrm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' Stores the window layout first, then asks about saving; Cancel at the prompt, or cancelling
    ''' the save dialog, sets e.Cancel so the form stays open, while No closes without saving.
    ''' </summary>
    Private Sub MainFrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Not Me.WindowState = FormWindowState.Minimized Then
            ' The format is state,left,top,width,height, e.g. "Normal,100,50,1024,768"; New splits
            ' it on commas, and a maximized window writes "Maximized,..." so New maximizes it
            ' again.
            BeatStudioRegKey.SetValue("WinState", Me.WindowState.ToString & "," & Me.Left.ToString & "," & Me.Top.ToString & "," & Me.Width.ToString & "," & Me.Height.ToString)
        Else
            ' A minimized window's bounds are not stored; writing "Maximized" makes the next start
            ' open maximized.
            BeatStudioRegKey.SetValue("WinState", "Maximized")
        End If
        Select Case MsgBox("Do you want to save the project?", MsgBoxStyle.YesNoCancel)
            Case MsgBoxResult.Yes
                ' With no remembered name, saving happens in SaveProjectDlg_FileOk once the user
                ' picks a file; a cancelled dialog keeps the window open.
                If Me.SaveProjectDlg.FileName = "" Then
                    Me.SaveProjectDlg.Filter = "BeatStudio Project (*.Bsp) | *.Bsp"
                    If Me.SaveProjectDlg.ShowDialog() <> DialogResult.OK Then e.Cancel = True

                Else
                    ' A name is already remembered, so the project is saved straight away with no
                    ' dialog.
                    Dim StrFileNameArr() As Char = Me.SaveProjectDlg.FileName.ToCharArray
                    Dim sngFilNme(StrFileNameArr.Length - 1) As Short
                    Dim x As Integer
                    For x = 0 To StrFileNameArr.Length - 1
                        sngFilNme(x) = AscW(StrFileNameArr(x))
                    Next
                    ' The arguments are the byte size of an Integer (4), the character count, the
                    ' array's byte size (2 per Short) and the first element; for "C:\s.Bsp" that
                    ' gives 4, 8, 16 and 67.
                    CallObject(300, Len(sngFilNme.Length), sngFilNme.Length, Len(sngFilNme(0)) * sngFilNme.Length, sngFilNme(0))

                End If


            Case MsgBoxResult.Cancel
                e.Cancel = True
                Exit Sub
        End Select
    End Sub


    Private Sub MainFrm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview is on, so the form sees keys before the focused control.
        If e.KeyValue = Keys.Escape Then
            ' Escape closes the instrument pop-up panel wherever focus is.
            InstrumentChooser.PopUpPnl.Hide()
        ElseIf e.KeyCode = Keys.ControlKey Then
            ' ControlHeld follows the Control key between this handler and MainFrm_KeyUp below.
            ControlHeld = True
        End If
    End Sub

    Private Sub MainFrm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.ControlKey Then
            ControlHeld = False
        End If
    End Sub

    Private Sub MainFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Command() returns the raw command-line text, e.g. a project path when the program is
        ' started with a file; it is empty on a plain start.
        Dim strFileNme As String = Command()

        MainToolTip.SetToolTip(NewSngBtn, "New Song")
        MainToolTip.SetToolTip(OpenBtn, "Open Song")
        MainToolTip.SetToolTip(SaveBtn, "Save Song")
        MainToolTip.SetToolTip(SaveAsBtn, "Save Song As")
        MainToolTip.SetToolTip(SavAsWavBtn, "Save as Wav")
        MainToolTip.SetToolTip(PlySngBtn, "Play Song")
        MainToolTip.SetToolTip(StopBtn, "Stop Song")
        MainToolTip.SetToolTip(SngDurBtn, "Song Duration")
        MainToolTip.SetToolTip(AboutBtn, "About")
        MainToolTip.SetToolTip(TrackFrm.TrkOnOffBtn, "On/Off Track")

        DisplayLbl.Text = ""
        Me.Visible = True
        TopPnl.Top = 0
        TopPnl.Left = 0
        TopPnl.Width = Me.Width
        TopPnl.Height = 70
        TopPic.Top = 0
        TopPic.Height = TopPnl.Height
        TopPic.Left = 0
        TopPic.Width = TopPnl.Width
        NewSngBtn.Left = 10
        NewSngBtn.Parent = TopPic
        SaveBtn.Parent = TopPic
        SaveAsBtn.Parent = TopPic
        SavAsWavBtn.Parent = TopPic
        OpenBtn.Parent = TopPic
        PlySngBtn.Parent = TopPic
        StopBtn.Parent = TopPic
        SngDurBtn.Parent = TopPic
        AboutBtn.Parent = TopPic

        ' All buttons are centred using NewSngBtn's height, e.g. a 40-pixel button in the 70-pixel
        ' bar gets Top = 15.
        NewSngBtn.Top = (TopPnl.Height - NewSngBtn.Height) / 2
        SaveBtn.Top = (TopPnl.Height - NewSngBtn.Height) / 2
        SaveAsBtn.Top = (TopPnl.Height - NewSngBtn.Height) / 2
        SavAsWavBtn.Top = (TopPnl.Height - NewSngBtn.Height) / 2
        OpenBtn.Top = (TopPnl.Height - NewSngBtn.Height) / 2
        PlySngBtn.Top = (TopPnl.Height - NewSngBtn.Height) / 2
        StopBtn.Top = (TopPnl.Height - NewSngBtn.Height) / 2
        SngDurBtn.Top = (TopPnl.Height - NewSngBtn.Height) / 2
        AboutBtn.Top = (TopPnl.Height - NewSngBtn.Height) / 2

        NewSngBtn.Left = 10
        ' Buttons are chained left to right with 10-pixel gaps, and a 30-pixel gap separates the
        ' file buttons from the playback group that starts at PlySngBtn.
        OpenBtn.Left = NewSngBtn.Left + NewSngBtn.Width + 10
        SaveBtn.Left = OpenBtn.Left + OpenBtn.Width + 10
        SaveAsBtn.Left = SaveBtn.Left + SaveBtn.Width + 10
        SavAsWavBtn.Left = SaveAsBtn.Left + SaveAsBtn.Width + 10
        PlySngBtn.Left = SavAsWavBtn.Left + SavAsWavBtn.Width + 30
        StopBtn.Left = PlySngBtn.Left + PlySngBtn.Width + 10
        SngDurBtn.Left = StopBtn.Left + StopBtn.Width + 10
        AboutBtn.Left = SngDurBtn.Left + SngDurBtn.Width + 10
        NoteLengthTrkPix = 5
        TrackFrm.TrackPnl.Top = 145
        TrackFrm.TrackPnl.Left = 20
        SongPnl.Top = TopPnl.Top + TopPnl.Height
        SongPnl.Height = 70
        SongPic.Height = SongPnl.Height
        SongPnl.Left = 50
        SongPic.Left = 0
        TrackFrm.TrackPnl.Parent = Me
        OutTrkLbl.Top = SongPnl.Top + 30

        OutTrkLbl.Left = TrackFrm.TrkLeftSpace
        OutTrkLbl.Left = 30
        InstrumentChooser.PopUpPnl.Parent = Me

        ' The form's window handle goes to CallObject with code 0 before any other CallObject
        ' request in Load.
        Dim tempint As Integer = Me.Handle
        CallObject(0, Len(tempint), tempint)

        ' When no file is given on the command line, this result decides whether the new-song
        ' setup below runs (only on 1).
        Dim CanOpenOrCreateNewSng As Integer = CallObject(200)
        ' The four views are initialized before any song is opened or created, because both
        ' branches below resize and draw them.
        TrackFrm.InitializeTrack()
        ChannelFrm.InitializeChannel()
        Piano.InitializePiano()
        InstrumentChooser.InitializeInstrumentChooser()
        If Not strFileNme = "" Then
            ' Strips one pair of surrounding quotes, e.g. "C:\My Songs\a.Bsp" in quotes becomes
            ' C:\My Songs\a.Bsp; the length check stops a lone quote character from reaching
            ' Substring with a length of -1.
            If strFileNme.Length >= 2 AndAlso strFileNme.StartsWith("""") AndAlso strFileNme.EndsWith("""") Then
                strFileNme = strFileNme.Substring(1, strFileNme.Length - 2)
            End If
            Dim StrFileNameArr() As Char = strFileNme.ToCharArray
            Dim sngFilNme(StrFileNameArr.Length - 1) As Short
            Dim x As Integer
            For x = 0 To StrFileNameArr.Length - 1
                sngFilNme(x) = AscW(StrFileNameArr(x))
            Next
            ' Same path encoding as the save calls, here sent with code 301, after which the track
            ' panel is resized and redrawn for the loaded song.
            CallObject(301, Len(sngFilNme.Length), sngFilNme.Length, Len(sngFilNme(0)) * sngFilNme.Length, sngFilNme(0))
            TrackFrm.ResizeTrackPanel()
            TrackFrm.TrackDraw()
        Else
            If CanOpenOrCreateNewSng = 1 Then
                ' New-song setup, also done in NewSngBtn_ClickUser: reset the duration picture
                ' width, send the piano's top key position with code 115, then redraw the views,
                ' with SetOrder last.
                Piano.DurationPic.Width = 38
                Dim tempYpos As Integer = Piano.TopKeyYpos
                CallObject(115, Len(tempYpos), tempYpos)
                TrackFrm.ResizeTrackPanel()
                TrackFrm.TrackDraw()
                ChannelFrm.ResizeChnlImg()
                ChannelFrm.DrawChannels()
                InstrumentChooser.DrawInstrumentChoosen()
                SetOrder()
            End If
        End If

        ' Set last so that MainFrm_Resize, which can fire during the layout above, redraws only
        ' once every view has been initialized.
        FormLoadingComplete = True

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Public Sub New()
        InitializeComponent()
        ApplicationInitialize()
        CheckLicenseModule()
        ' A licence result of 0 or 2 sends code 303 and disables Save As and Save as Wav; the
        ' plain Save button stays enabled.
        If LicensingIsSucessful = 0 Or LicensingIsSucessful = 2 Then
            CallObject(303)
            SavAsWavBtn.Enabled = False
            SaveAsBtn.Enabled = False
        End If
        Dim str2() As String
        ' When WinState has never been written, CStr(Nothing) gives an empty string and Split
        ' returns one empty element, so the first start opens maximized.
        Dim strWinState As String = CStr(BeatStudioRegKey.GetValue("WinState"))
        str2 = Split(strWinState, ",")

        ' Only an entry whose state is not Maximized restores bounds, e.g.
        ' "Normal,100,50,1024,768" gives location (100,50) and size 1024x768.
        If Not (str2(0) = "Maximized") And Not str2(0) = "" Then
            ' Val returns Double; the values are narrowed to Integer pixels. A manual start
            ' position keeps the system from placing the window itself.
            Me.StartPosition = FormStartPosition.Manual
            Me.Location = New Point(Val(str2(1)), Val(str2(2)))
            Me.Size = New Size(Val(str2(3)), Val(str2(4)))
        Else
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CallObject(215)
    End Sub

    Private Sub MainFrm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize events raised by New and by the layout in Load arrive before the views are
        ' initialized, so they are ignored.
        If FormLoadingComplete = False Then
            Exit Sub
        End If
        ' No redraw while minimized; restoring raises Resize again and redraws then.
        If Me.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If
        TrackFrm.ResizeTrackPanel()
        TrackFrm.TrackDraw()
        ChannelFrm.ResizeChnlImg()
        ChannelFrm.DrawChannels()
    End Sub
    Private Sub NewSngBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewSngBtn.ClickUser

        ' Yes shows the save dialog, whose FileOk handler writes the project before the new song
        ' is created below.
        Dim resp As MsgBoxResult = MsgBox("Do you want to save the project?", MsgBoxStyle.YesNoCancel, "IxbeLioBeatStudioJunior")
        ' Cancel, here or in the file dialog, keeps the current song.
        If resp = vbCancel Then Exit Sub
        If resp = vbYes Then
            Me.SaveProjectDlg.Filter = "BeatStudio Project (*.Bsp) | *.Bsp"
            If Me.SaveProjectDlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        End If
        ' Code 202 plays the part here that 200 plays in Load; only a result of 1 leads to the
        ' new-song layout.
        Dim CanOpenOrCreateNewSng As Integer = CallObject(202)
        If CanOpenOrCreateNewSng = 1 Then
            Piano.DurationPic.Width = 38
            Dim tempYpos As Integer = Piano.TopKeyYpos
            CallObject(115, Len(tempYpos), tempYpos)
            TrackFrm.ResizeTrackPanel()
            TrackFrm.TrackDraw()
        End If
        ' The old project name is forgotten so the next Save asks for a file instead of writing
        ' over the previous project.
        SaveProjectDlg.FileName = ""

    End Sub

    Private Sub PlySngBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles PlySngBtn.ClickUser
        CallObject(213)

    End Sub

    Private Sub SongDurCmbo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyValue = Keys.ControlKey Then
            IsCtrlPressed = True
        End If
    End Sub

    Private Sub SongDurCmbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SaveAsBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsBtn.ClickUser
        Me.SaveProjectDlg.Filter = "BeatStudio Project (*.Bsp) | *.Bsp"
        ' The dialog result is not checked here; SaveProjectDlg_FileOk writes the file, and the
        ' chosen name stays in FileName for later Save clicks.
        Me.SaveProjectDlg.ShowDialog()
    End Sub

    Private Sub OpenBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenBtn.ClickUser
        OpenProjectDlg.Filter = ("BeatStudio Project (*.Bsp)|*.Bsp")
        ' Loading happens in OpenProjectDlg_FileOk once a file is accepted.
        OpenProjectDlg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs for every accepted save dialog, whether from Save, Save As, New or the closing prompt,
    ''' and sends the path with code 300 using the same encoding as in MainFrm_FormClosing.
    ''' </summary>
    Private Sub SaveProjectDlg_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveProjectDlg.FileOk
        Dim StrFileNameArr() As Char = SaveProjectDlg.FileName.ToCharArray
        Dim sngFilNme(StrFileNameArr.Length - 1) As Short
        Dim x As Integer
        For x = 0 To StrFileNameArr.Length - 1
            sngFilNme(x) = AscW(StrFileNameArr(x))
        Next
        CallObject(300, Len(sngFilNme.Length), sngFilNme.Length, Len(sngFilNme(0)) * sngFilNme.Length, sngFilNme(0))
    End Sub

    Private Sub OpenProjectDlg_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenProjectDlg.FileOk
        Dim StrFileNameArr() As Char = OpenProjectDlg.FileName.ToCharArray
        Dim sngFilNme(StrFileNameArr.Length - 1) As Short
        Dim x As Integer
        For x = 0 To StrFileNameArr.Length - 1
            sngFilNme(x) = AscW(StrFileNameArr(x))
        Next
        CallObject(301, Len(sngFilNme.Length), sngFilNme.Length, Len(sngFilNme(0)) * sngFilNme.Length, sngFilNme(0))
        TrackFrm.ResizeTrackPanel()
        TrackFrm.TrackDraw()
        GetCurCtgInstrSndIndex(InstrumentChooser.CategoryChoosen, InstrumentChooser.InstrumentChoosen, InstrumentChooser.SoundChoosen)
        ' Remembering the opened path makes a later Save write back to this file without a dialog;
        ' the Char array is converted to a String on assignment.
        SaveProjectDlg.FileName = StrFileNameArr
    End Sub

    Private Sub MainFrm_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin

    End Sub

    Private Sub SavAsWavBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles SavAsWavBtn.ClickUser

        ExportWav.Filter = "Wave Files (*.wav) | *.wav"
        ' The export itself happens in ExportWav_FileOk once a file name is accepted.
        ExportWav.ShowDialog()

    End Sub

    Private Sub ExportWav_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ExportWav.FileOk
        Dim StrFileNameArr() As Char = ExportWav.FileName.ToCharArray
        Dim sngFilNme(StrFileNameArr.Length - 1) As Short
        Dim x As Integer
        For x = 0 To StrFileNameArr.Length - 1
            sngFilNme(x) = AscW(StrFileNameArr(x))
        Next
        ' Same encoding as the project save, sent with code 302.
        CallObject(302, Len(sngFilNme.Length), sngFilNme.Length, Len(sngFilNme(0)) * sngFilNme.Length, sngFilNme(0))
    End Sub

    Private Sub StopBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopBtn.ClickUser
        CallObject(216)
    End Sub

    Private Sub SngDurBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles SngDurBtn.ClickUser
        ' Shown modally, so the main window waits until the duration dialog closes.
        SongDurationFrm.ShowDialog()
    End Sub

    Private Sub SaveBtn_ClickUser(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBtn.ClickUser
        ' Without a remembered name, the dialog's FileOk handler does the save; otherwise the
        ' project is written directly to the remembered path.
        If SaveProjectDlg.FileName = "" Then
            Me.SaveProjectDlg.Filter = "BeatStudio Project (*.Bsp) | *.Bsp"
            Me.SaveProjectDlg.ShowDialog()

        Else
            Dim StrFileNameArr() As Char = SaveProjectDlg.FileName.ToCharArray
            Dim sngFilNme(StrFileNameArr.Length - 1) As Short
            Dim x As Integer
            For x = 0 To StrFileNameArr.Length - 1
                sngFilNme(x) = AscW(StrFileNameArr(x))
            Next

            CallObject(300, Len(sngFilNme.Length), sngFilNme.Length, Len(sngFilNme(0)) * sngFilNme.Length, sngFilNme(0))
        End If
    End Sub

    Private Sub AboutBtn_ClickUser(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutBtn.ClickUser
        About_Frm.ShowDialog()
    End Sub
End Class
