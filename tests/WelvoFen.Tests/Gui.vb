Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports WelvoFen

''' <summary>
''' Runs test code on one thread with a message loop, where the program's forms live (their
''' default instances belong to the thread that made them), and answers the dialogs that a step
''' opens, as a user would.
''' </summary>
Public Module Gui
    Private Invoker As Control
    Private ReadOnly Answers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    ''' <summary>The song's track count, its length in steps and LicensingIsSucessful seen as the main window first opened.</summary>
    Public StartTrackCount As Integer = -1
    Public StartSteps As Integer
    Public StartLicensing As Integer = -1
    ''' <summary>The channel panel's properties panel as the start left it: its parent and left edge.</summary>
    Public StartPropertiesPanel As (Parent As Control, Left As Integer)

    Public Sub Run(ByVal Work As Action)
        SyncLock Answers
            If Invoker Is Nothing Then
                Dim Ready As New ManualResetEvent(False)
                Dim Loop_ As New Thread(Sub()
                                            Invoker = New Control()
                                            Invoker.CreateControl()
                                            Dim Tick As New Windows.Forms.Timer With {.Interval = 50}
                                            AddHandler Tick.Tick, AddressOf AnswerDialogs
                                            Tick.Start()
                                            Ready.Set()
                                            Application.Run()
                                        End Sub)
                Loop_.IsBackground = True
                Loop_.SetApartmentState(ApartmentState.STA)
                Loop_.Start()
                Ready.WaitOne()
            End If
        End SyncLock
        Dim Failure As ExceptionDispatchInfo = Nothing
        Dim Done = Invoker.BeginInvoke(New MethodInvoker(Sub()
                                                             Try
                                                                 Answers.Clear()
                                                                 Work()
                                                                 Assert.Empty(Answers)
                                                             Catch ex As Exception
                                                                 Failure = ExceptionDispatchInfo.Capture(ex)
                                                             End Try
                                                         End Sub))
        If Not Done.AsyncWaitHandle.WaitOne(60000) Then Throw New TimeoutException("The program did not finish the step: a dialog waits for an answer.")
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    ''' <summary>The next open form that fits gets the action, once.</summary>
    Public Sub Answer(ByVal Fits As Func(Of Form, Boolean), ByVal Act As Action(Of Form))
        Answers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Fits, Act))
    End Sub

    ''' <summary>The next message box is answered with the button of this text (OK, Yes, No, Cancel).</summary>
    Public Sub AnswerMessage(ByVal ButtonText As String)
        Answer(Function(F) F.GetType().Name = "MessageBoxForm",
               Sub(F) Inside(Of Button)(F).First(Function(B) B.Text.Replace("&", "") = ButtonText).PerformClick())
    End Sub

    ''' <summary>The next input box gets this text and OK.</summary>
    Public Sub AnswerInput(ByVal Text As String)
        Answer(Function(F) Not F.GetType().Namespace.StartsWith("WelvoFen") AndAlso Inside(Of TextBox)(F).Any(),
               Sub(F)
                   Inside(Of TextBox)(F).First().Text = Text
                   Inside(Of Button)(F).First(Function(B) B.Text.Replace("&", "") = "OK").PerformClick()
               End Sub)
    End Sub

    ''' <summary>Every control of a kind within a parent, at any depth.</summary>
    Friend Function Inside(Of T As Control)(ByVal Parent As Control) As IEnumerable(Of T)
        Return Parent.Controls.OfType(Of T)().Concat(Parent.Controls.Cast(Of Control)().SelectMany(AddressOf Inside(Of T)))
    End Function

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        If Answers.Count = 0 Then Exit Sub
        For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Open.Visible AndAlso Answers(0).Key(Open) Then
                Dim Act As Action(Of Form) = Answers(0).Value
                Answers.RemoveAt(0)
                Act(Open)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>Lets the message loop run until every answer is used (or a time passes).</summary>
    Public Sub Settle(Optional ByVal Milliseconds As Integer = 300)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        Do While Now < Until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>The instruments shipped with the program, copied beside the tests.</summary>
    Public ReadOnly InstrumentsFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Instruments")

    ''' <summary>
    ''' Starts the main window once, as the program does, passing the licence dialogs as a user
    ''' would: close the check dialog, choose Free Trail, close the check dialog.
    ''' </summary>
    Public Function MainWindow() As MainFrm
        Dim Forms = Global.WelvoFen.My.MyProject.Forms
        If StartTrackCount = -1 Then
            Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\WelvoFen").SetValue("InstrumentsPath", InstrumentsFolder)
            PassLicenceDialogs()
            Forms.MainFrm.Show()
            Settle()
            StartLicensing = LicensingIsSucessful
            StartPropertiesPanel = (Forms.ChannelFrm.CurChnlPrptyPnl.Parent, Forms.ChannelFrm.CurChnlPrptyPnl.Left)
            CallObject(201, 4, StartTrackCount)
            CallObject(207, 4, StartSteps)
        End If
        Return Forms.MainFrm
    End Function

    ''' <summary>Answers a start's dialogs as a user would: close the check dialog, choose Free Trail, close the check dialog.</summary>
    Public Sub PassLicenceDialogs()
        Answer(Function(F) TypeOf F Is LicenseCheckFrm, Sub(F) F.Close())
        Answer(Function(F) TypeOf F Is LicenseActivateFrm, Sub(F) Click(DirectCast(F, LicenseActivateFrm).PrireDex1))
        Answer(Function(F) TypeOf F Is LicenseCheckFrm, Sub(F) F.Close())
    End Sub

    ''' <summary>Starts from an empty song, as New does without saving.</summary>
    Public Sub NewSong()
        MainWindow()
        AnswerMessage("No")
        Click(Global.WelvoFen.My.MyProject.Forms.MainFrm.NewSngBtn)
        Settle(100)
    End Sub

    ''' <summary>An empty song with one new beat track, added with Add Track.</summary>
    Public Sub NewBeatTrack()
        NewSong()
        Click(Global.WelvoFen.My.MyProject.Forms.TrackFrm.AddTrkBtn)
    End Sub

    ''' <summary>Text as the 16-bit character codes the forms pass to CallObject.</summary>
    Public Function Codes(ByVal Text As String) As Short()
        Return Text.Select(Function(C) CShort(AscW(C))).ToArray()
    End Function

    ''' <summary>Raises a control's protected On… method, as the user's action would.</summary>
    Public Sub Raise(ByVal Target As Object, ByVal Method As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public,
                                   Nothing, {Args.GetType()}, Nothing).Invoke(Target, {Args})
    End Sub

    Public Sub Click(ByVal Target As Control)
        Raise(Target, "OnClick", EventArgs.Empty)
    End Sub

    Public Sub Mouse(ByVal Target As Control, ByVal Kind As String, ByVal X As Integer, ByVal Y As Integer,
                     Optional ByVal Button As MouseButtons = MouseButtons.Left)
        Raise(Target, "OnMouse" & Kind, New MouseEventArgs(Button, 1, X, Y, 0))
    End Sub
End Module
