Imports System.Net
Imports System
Imports System.IO
Imports System.Text


Partial Public Class LicenseActivateFrm


    ''' <summary>
    ''' Calls the ANSI entry point of the Win32 volume query; only the serial number is used, and
    ''' both 260-character name buffers are filled and then dropped.
    ''' </summary>
    Private Declare Function GetVolumeInformation Lib "kernel32" Alias _
   "GetVolumeInformationA" (ByVal lpRootPathName As String, _
   ByVal lpVolumeNameBuffer As StringBuilder, ByVal nVolumeNameSize As Integer, _
   ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As _
   Integer, ByRef lpFileSystemFlags As Integer, ByVal _
   lpFileSystemNameBuffer As StringBuilder, ByVal nFileSystemNameSize As _
   Integer) As Integer

    ''' <summary>
    ''' Returns the volume serial number of the root of the given drive letter, so "c" queries
    ''' "c:\". The API's return value is not checked, so if the query fails the result stays 0.
    ''' Serials above the signed 32-bit range come back as negative numbers.
    ''' </summary>
    Function GetHardDiskID(ByVal drive As String) As Integer

        Dim SerialNum As Integer, _
        ignore As Integer, ignore2 As Integer, buffer1 As StringBuilder, buffer2 As StringBuilder
        buffer1 = New StringBuilder(260)
        buffer2 = New StringBuilder(260)
        GetVolumeInformation(drive & ":\", buffer1, 260, SerialNum, _
        ignore, ignore2, buffer2, 260)
        GetHardDiskID = SerialNum
    End Function

    Private mywebRequest As HttpWebRequest
    Private responseReader As StreamReader
    Private responseData As String
    Private url As String
    ''' <summary>
    ''' Set to 1 when the direct HTTP request for the activation URL returns a body, and to 0 when
    ''' it throws.
    ''' </summary>
    Private ActivateWebsiteFlag As Integer
    Private UsernameTxt As String
    Private EmailTxt As String
    Private CommentsTxt As String
    Private HDDSerialTxt As String
    Private CurrentURL As String
    Private UserId As String
    Private UserName As String
    Private UserEmail As String
    Private firsttimeload As Boolean
    ''' <summary>
    ''' While True, the text-changed handler leaves the status message alone, so the form can change
    ''' the text boxes itself without wiping the message.
    ''' </summary>
    Private contactserverflag As Boolean
    ''' <summary>
    ''' 1 after a successful activation and 0 after any failure; only the success path copies it
    ''' into LicenseMod.
    ''' </summary>
    Private localresultflag As Integer = 0
    ''' <summary>
    ''' Reset to 0 when an activation request starts and set to 1 once its result has been handled.
    ''' </summary>
    Public ActivatePageLoadComplete As Integer = 0


    'Variables used with file proccessiong
    Private LicenceConfirm As String
    Private LastUsedDate As String
    Private RegisteredDate As String
    Private NoofDays As String
    Private regflag As Integer = 0

    Private Sub LicenseActivateFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        firsttimeload = False
        contactserverflag = False
        UserIdText.Enabled = True
        UserNameText.Enabled = True
        EmailIdText.Enabled = True
        ' Clearing the email box fires the text-changed handler, so the flag is raised around it
        ' to keep that handler from clearing the message.
        contactserverflag = True
        EmailIdText.Text = ""
        contactserverflag = False
        ActivateButton.Enabled = True
        Message.Text = ""

        If LicenseMod.LicenceSoftwareId = 1 Then

        ElseIf LicenseMod.LicenceSoftwareId = 2 Then

        End If
        ' The user id and name saved by earlier activations prefill the boxes, with empty strings
        ' if none are stored. The email is not prefilled.
        UserId = CStr(BeatStudioRegKey.GetValue("LicRegUserId", ""))
        UserIdText.Text = UserId
        UserName = CStr(BeatStudioRegKey.GetValue("LicRegUserName", ""))
        UserNameText.Text = UserName

    End Sub

    Private Sub ActivateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivateButton.Click

        If UserIdText.Text = "" Or UserNameText.Text = "" Or EmailIdText.Text = "" Then

            MsgBox("Enter all the Data!")
            Exit Sub
        End If

        If ActivateButton.Enabled = True Then
            ActivateButton.Enabled = False
            Cursor = Cursors.WaitCursor
        End If
        UserId = UserIdText.Text
        UserName = UserNameText.Text
        UserEmail = EmailIdText.Text
        Dim urlmod As String
        Dim HardDiskId As Integer
        ' Eight slots (0 to 7) alternate query keys and values. With id "u1", serial 12345, name
        ' "Bob" and email "b@x", the joined query is
        ' "UserId=u1&HDDSerial=12345&UserName=Bob&EmailId=b@x".
        Dim urlstr(7) As String

        urlstr(0) = "UserId="
        urlstr(1) = UserId
        urlstr(2) = "&HDDSerial="
        HardDiskId = GetHardDiskID("c")
        urlstr(3) = HardDiskId.ToString
        urlstr(4) = "&UserName="
        urlstr(5) = UserName
        urlstr(6) = "&EmailId="
        urlstr(7) = UserEmail
        urlmod = urlstr(0) & urlstr(1) & urlstr(2) & urlstr(3) & urlstr(4) & urlstr(5) & urlstr(6) & urlstr(7)
        url = LicenseMod.LicenceActivationUrl & "?" & urlmod
        ActivatePageLoadComplete = 0

        contactserverflag = True
        UserIdText.Enabled = False
        UserNameText.Enabled = False
        EmailIdText.Enabled = False
        ActivateButton.Enabled = False

        Message.ForeColor = Color.Gold
        Message.Text = "Contacting to IxbeLio Server " + vbCrLf + "Please Wait..."

        Cursor = Cursors.WaitCursor

        ' Setting Url starts the browser navigation. The outcome is handled in
        ' WebBrowser2_DocumentCompleted.
        WebBrowser2.Url = New System.Uri(url)

    End Sub

    ''' <summary>
    ''' Decides the result from two sources. The hidden flag input is read from a separate
    ''' HttpWebRequest to the same URL, and the "#"-separated status text is read from the page the
    ''' browser loaded. Success needs flag value 1 and no status entry starting with "Fail".
    ''' </summary>
    Private Sub WebBrowser2_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted

        Dim WebSiteStatus(100) As String
        Dim ResultFlag(100) As String
        Dim index As Integer = 0
        Dim fail As Integer = 0
        Dim successful As Integer = 0
        Dim pass As Integer = 0
        Dim ResultMesg(100) As String
        Dim failmess(100) As String

        Cursor = Cursors.Default

        Try
            ' Any exception here, including a network or server error, only sets
            ' ActivateWebsiteFlag to 0.
            mywebRequest = HttpWebRequest.Create(url)
            responseReader = New StreamReader(mywebRequest.GetResponse.GetResponseStream)
            responseData = responseReader.ReadToEnd()
            responseReader.Close()

            ActivateWebsiteFlag = 1
        Catch

            ActivateWebsiteFlag = 0

        End Try
        If ActivateWebsiteFlag = 1 Then
            If responseData.Contains("<input type='hidden' value='0' name='flagvaluename' id='flagvalueid' />") Then
                fail = 1
            ElseIf responseData.Contains("<input type='hidden' value='1' name='flagvaluename' id='flagvalueid' />") Then
                ' The user id is saved as soon as the flag reads 1, even if the status check below
                ' then fails.
                BeatStudioRegKey.SetValue("LicRegUserId", UserId)
            Else
                fail = 1
            End If

            Try
                ' If there is no element with id "errormsgid", GetElementById returns Nothing and
                ' the exception is caught as a failure.
                WebSiteStatus(0) = WebBrowser2.Document.GetElementById("errormsgid").GetAttribute("Value")
                ' The array is replaced by the split result, so its length now equals the number
                ' of "#"-separated entries.
                WebSiteStatus = WebSiteStatus(0).Split("#"c)

                For i As Integer = 0 To WebSiteStatus.Length - 1
                    If WebSiteStatus(i).StartsWith("Fail") Then 'This tag checks the number of failures bcos the output is variable
                        fail = 1
                        failmess(index) = WebSiteStatus(i)
                        index = index + 1
                        ' Together with Next, this moves past the entry that follows each Fail
                        ' entry, so that entry is never examined.
                        i = i + 1
                    ElseIf WebSiteStatus(i).StartsWith("Pass") Then
                        ResultMesg(pass) = WebSiteStatus(i)
                        pass = pass + 1
                    End If
                Next i
            Catch ex As Exception
                ' This also covers more than 101 Fail or Pass entries, which would overrun
                ' failmess or ResultMesg.
                fail = 1
            End Try

            If fail = 1 Then
                Message.ForeColor = Color.Red
                Message.Text = "Invalid Information" + vbCrLf + "or " + vbCrLf + "Registered in another computer!"
                localresultflag = 0

            Else
                Message.ForeColor = Color.GreenYellow
                Message.Text = "ARAS360 Successfully Activated!"
                localresultflag = 1
                LicenseMod.LicensingIsSucessful = localresultflag

                BeatStudioRegKey.SetValue("LicRegUserName", UserName)
                BeatStudioRegKey.SetValue("LicRegUserEmail", UserEmail)
                ' Close does not end this handler, so the reset steps below still run.
                Close()

            End If

        ElseIf ActivateWebsiteFlag = 0 Then
            Message.ForeColor = Color.Red
            Message.Text = "Internet Connection Error or Server Error"
            localresultflag = 0
        End If


        ActivateButton.Enabled = True
        Cursor = Cursors.Default
        UserIdText.Enabled = True
        UserNameText.Enabled = True
        EmailIdText.Enabled = True
        ' contactserverflag is still True at this point, so clearing these boxes keeps the result
        ' message on screen.
        UserIdText.Text = ""
        UserNameText.Text = ""
        EmailIdText.Text = ""
        ActivateButton.Enabled = True
        contactserverflag = False
        ActivatePageLoadComplete = 1

    End Sub

    ''' <summary>
    ''' Shared by all three input boxes: once the user types, any earlier status message is cleared.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserNameText.TextChanged, UserIdText.TextChanged, EmailIdText.TextChanged
        If contactserverflag = True Then
            Exit Sub
        Else
            Message.Text = ""
        End If


    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub Message_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Message.Click

    End Sub

    Private Sub PrireDex1_ClickUser(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrireDex1.ClickUser
        ' Sets status 2, which differs from the 1 set on success, and hides the form instead of
        ' closing it.
        LicenseMod.LicensingIsSucessful = 2
        Visible = False
    End Sub

End Class
