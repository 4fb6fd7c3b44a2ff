Imports System
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.IO
Imports System.Security
Imports Microsoft.Win32
Public Class LicenseCheckFrm
    ''' <summary>
    ''' Set to 1 once the direct request has read a response body, or 0 if the request threw.
    ''' </summary>
    Dim WebsiteFlag As Integer
    Dim FlagSetup As Integer = 0
    Dim mywebRequest As HttpWebRequest
    Dim responseReader As StreamReader = Nothing
    Dim responseData As String = ""
    Dim url As String
    Dim params As String
    Private onceshowflag As Integer = 1
    Dim actfrm As New LicenseActivateFrm
    ''' <summary>
    ''' False from Load until DocumentCompleted has finished.
    ''' </summary>
    Public PageLoadComplete As Boolean
    Dim UserIDValue As String
    Dim MsgVariable As String
    'Success Section
    Private SucSysDate As Date
    Private SucSysDay As String
    Private SucSysDateString As String
    Private SucSysYear As String
    Private SucSysMonth As String
    Private SucSysDateArray(15) As String
    Dim SucLicenceConfirm As String = ""
    Dim SucLastUsedDate As String = ""
    Dim SucNoofDays As Integer = 0
    Dim LicConfirm As String = ""
    Dim NoofDays As Integer
    Dim regflag As Integer = 0
    Dim registration(10) As String
    Dim datearray() As String
    Dim monthvalue As Integer
    Private ReadSysDate As Date
    Private ReadSysDay As String
    Private ReadSysMonth As String
    Private ReadSysYear As String
    Private ReadLicDate As Date
    Private ReadTotal As Integer
    Private ReadSysDateArray() As String
    Private ReadSysDateString As String
    Private ReadLastUsedDateNo As Integer
    Dim LicenceConfirm As String = ""
    Dim LastUsedDate As String = ""
    Dim RegNoofDays As Integer
    Dim ExpiryDate As Date
    Dim LicenceConfirmMonth As Integer
    Dim LicenceConfirmDay As Integer
    Dim LicenceConfirmYear As Integer
    Dim LicenceConfirmDate As String


    'Convert Date Into approximate number
    Private Function ConvertDateToApproxNumber(ByVal Dt As Date) As Integer
        Dim tday As Integer
        Dim tdays As Date
        Dim calNum As Integer
        Dim calNum1 As Integer
        Dim tMonth As Integer
        Dim tYear As Integer

        ' Builds a rough day number: year times 365, plus the year divided by 4, plus the full
        ' length of every month before Dt's month, plus the day. For example, 15 March 2024 gives
        ' 738760 + 506 + 31 (January) + 29 (February) + 15 = 739341.
        tday = Dt.Day
        tMonth = Dt.Month
        tYear = Dt.Year

        ' Find the days from year Values
        calNum = tYear * 365
        ' CInt rounds the quotient to the nearest whole number, so 2023 / 4 = 505.75 gives 506,
        ' the same value as 2024 / 4.
        calNum1 = CInt(tYear / 4)
        calNum = calNum + calNum1
        ' Find the days from month Values
        If tMonth > 1 Then
            calNum = calNum + 31
        End If

        ' February counts as 29 days for any year divisible by 4.
        If (tYear Mod 4) = 0 Then
            If tMonth > 2 Then
                calNum = calNum + 29
            End If
        Else
            If tMonth > 2 Then
                calNum = calNum + 28
            End If
        End If
        If tMonth > 3 Then
            calNum = calNum + 31
        End If
        If tMonth > 4 Then
            calNum = calNum + 30
        End If
        If tMonth > 5 Then
            calNum = calNum + 31
        End If
        If tMonth > 6 Then
            calNum = calNum + 30
        End If
        If tMonth > 7 Then
            calNum = calNum + 31
        End If
        If tMonth > 8 Then
            calNum = calNum + 31
        End If
        If tMonth > 9 Then
            calNum = calNum + 30
        End If
        If tMonth > 10 Then
            calNum = calNum + 31
        End If
        If tMonth > 11 Then
            calNum = calNum + 30
        End If
        calNum = calNum + tday
        Return calNum
    End Function

    ''' <summary>
    ''' Fires after the browser has loaded the URL set in Load. The handler then requests the same
    ''' URL again with HttpWebRequest and bases its decision on that response body, not on the page
    ''' the browser shows.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' This writable key is stored in the module's shared field so the success branch can write
        ' to it. It is closed at the end of this handler.
        LicenseMod.LicenseRegKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Windows", True)
        Try
            ' Any exception here sets WebsiteFlag to 0. In that case neither branch below runs,
            ' and LicensingIsSucessful keeps whatever value it already had.
            mywebRequest = WebRequest.Create(url)
            responseReader = New StreamReader(mywebRequest.GetResponse.GetResponseStream)
            responseData = responseReader.ReadToEnd()
            WebsiteFlag = 1
            responseReader.Close()
        Catch
            WebsiteFlag = 0
        End Try

        If WebsiteFlag = 1 Then
            ' The decision rests on an exact hidden input tag. Value 0 means not licensed and
            ' value 1 means licensed. A body with neither tag changes no state and leaves the
            ' waiting message on screen.
            If responseData.Contains("<input type='hidden' value='0' name='flagvaluename' id='flagvalueid' />") Then
                Message.ForeColor = Color.Red
                Message.Text = "BELBEZA is Not Licensed in this computer"
                LicenseMod.LicensingIsSucessful = 0
            ElseIf responseData.Contains("<input type='hidden' value='1' name='flagvaluename' id='flagvalueid' />") Then


                ' On success, today's day number is saved as both AppLic and AppUse and AppNo is
                ' reset to 0. The names carry the software id as a prefix, so id 2 writes
                ' "2AppLic", "2AppUse" and "2AppNo". This restarts the day count that
                ' CheckRegistry keeps.
                SucSysDate = Today.Date
                Dim todayvalue As Integer = ConvertDateToApproxNumber(SucSysDate)

                LicenseMod.LicenseRegKey.SetValue(LicenseMod.LicenceSoftwareId.ToString + "AppLic", todayvalue.ToString)
                LicenseMod.LicenseRegKey.SetValue(LicenseMod.LicenceSoftwareId.ToString + "AppUse", todayvalue.ToString)
                LicenseMod.LicenseRegKey.SetValue(LicenseMod.LicenceSoftwareId.ToString + "AppNo", 0)
                Message.ForeColor = Color.GreenYellow
                Message.Text = "BELBEZA is licensed in this computer"
                LicenseMod.LicensingIsSucessful = 1
            End If
        End If


        Message.Refresh()
        CheckLicenceButton.Enabled = True
        ActivateButton.Enabled = True
        Me.Cursor = Cursors.Default
        PageLoadComplete = True
        ' Hiding the form ends its ShowDialog call, so CheckLicenseModule goes on and reads
        ' LicensingIsSucessful.
        Me.Visible = False
        LicenseMod.LicenseRegKey.Close()
    End Sub

    ''' <summary>
    ''' Shows a waiting message and disables both buttons until DocumentCompleted turns them back
    ''' on. It then builds the query from the stored user id ("None" if it is missing) and the disk
    ''' id of drive c.
    ''' </summary>
    Private Sub ARASLicensingForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ActivateButton.Enabled = True
        Me.Cursor = Cursors.Default
        Message.ForeColor = Color.Gold
        Message.Text = "Contacting to IxbeLio Server " + vbCrLf + "Please Wait..."
        Message.Refresh()
        CheckLicenceButton.Enabled = False
        ActivateButton.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        UserIDValue = BeatStudioRegKey.GetValue("LicRegUserId", "None")
        Dim hdcode As String
        Dim actfrm As New LicenseActivateFrm()
        hdcode = actfrm.GetHardDiskID("c").ToString
        params = "UserIDInfo=" & UserIDValue & "&HDIDInfo=" & hdcode
        url = LicenseMod.LicenceCheckUrl & "?" & params
        PageLoadComplete = False

        ' Setting Url starts the navigation. The actual license decision happens in
        ' DocumentCompleted.
        WebBrowser1.Url = New System.Uri(url)

    End Sub

    Private Sub ActivateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivateButton.Click
    End Sub
End Class
