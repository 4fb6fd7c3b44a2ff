Imports System.Runtime.InteropServices
Imports System.Security
Imports Microsoft.Win32
Module LicenseMod

    ''' <summary>
    ''' Opened and closed by LicenseCheckFrm's DocumentCompleted handler. It is only valid while
    ''' that handler runs.
    ''' </summary>
    Public LicenseRegKey As RegistryKey
    ''' <summary>
    ''' 1 means licensed. CheckRegistry and LicenseCheckFrm set it, and CheckLicenseModule reads it
    ''' to decide its result.
    ''' </summary>
    Public LicensingIsSucessful As Integer = 0
    Public OnceFlag As Integer = 0
    ' SoftwareId = 1 for FlexiSoundGenerator
    ' SoftwareId = 2 for BeatStudio and BeatStudioJunior
    Public LicenceSoftwareId As Integer = 2

    ''' <summary>
    ''' These default to the id 2 addresses. CheckLicenseModule replaces them when the id is 1.
    ''' </summary>
    Public LicenceCheckUrl As String = "http://licensing.example/licence/licencebeatstudio.php"
    Public LicenceActivationUrl As String = "http://licensing.example/licence/activationbeatstudio.php"


    'Convert Date Into approximate number
    Private Function ConvertDateToApproxNumber(ByVal Dt As Date) As Integer
        Dim tday As Integer
        Dim tdays As Date
        Dim calNum As Integer
        Dim calNum1 As Integer
        Dim tMonth As Integer
        Dim tYear As Integer

        ' Same calculation as the form's copy. CheckRegistry subtracts the stored AppUse value
        ' from this result to get the days that have passed.
        tday = Dt.Day
        tMonth = Dt.Month
        tYear = Dt.Year

        ' Find the days from year Values
        calNum = tYear * 365
        calNum1 = CInt(tYear / 4)
        calNum = calNum + calNum1
        ' Find the days from month Values
        If tMonth > 1 Then
            calNum = calNum + 31
        End If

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
    ''' Works in order: picks the id and URLs, then checks the registry. If that fails, it shows the
    ''' online check form. If still unlicensed, it shows activation and then a second check. It
    ''' returns True only when LicensingIsSucessful ends as 1.
    ''' </summary>
    Public Function CheckLicenseModule() As Boolean
        LicenceSoftwareId = GetSoftwareId
        Dim ActivateFrm As LicenseActivateFrm
        Dim checkForm As LicenseCheckFrm

        ' Id 0 returns False right away, without reading the registry or showing any form.
        If LicenceSoftwareId = 0 Then

            Return False
        ElseIf LicenceSoftwareId = 1 Then
            LicenceCheckUrl = "http://licensing.example/licence/licencesoundgenerator.php"
            LicenceActivationUrl = "http://licensing.example/licence/activationsoundgenerator.php"
        ElseIf LicenceSoftwareId = 2 Then

        End If

        ' This must run after the id is set, because the registry value names start with the id.
        CheckRegistry()
        If LicensingIsSucessful = 0 Then
            checkForm = New LicenseCheckFrm
            checkForm.ShowDialog()
            checkForm.Dispose()
            If LicensingIsSucessful = 0 Then
                ActivateFrm = New LicenseActivateFrm()
                ActivateFrm.ShowDialog()
                ActivateFrm.Dispose()
                checkForm = New LicenseCheckFrm
                checkForm.ShowDialog()
                checkForm.Dispose()
            End If

        End If
        If LicensingIsSucessful = 1 Then
            Return True
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Allows use without going online while the total days counted since the last online
    ''' confirmation stay within a limit.
    ''' </summary>
    Public Sub CheckRegistry()
        Dim CurDayValue As Integer
        Dim DayCount As Integer
        Dim DayLimit As Integer
        Dim NoofDays As Integer
        Dim TrDayExc As String
        Dim AppUseValue As Integer = 0
        Dim AppLicValue As Integer = 0
        Dim ValueRead As String
        Dim ApplicRegistry As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Windows", True)
        AppLicValue = 0
        ' A missing or non-numeric value leaves the number at 0.
        ValueRead = ApplicRegistry.GetValue("AppLic", "")
        If IsNumeric(ValueRead) Then
            AppLicValue = Val(ValueRead)
        End If

        AppUseValue = 0
        ' If AppUse is missing or non-numeric, it stays 0, which later marks the program as
        ' unlicensed and forces the online check.
        ValueRead = ApplicRegistry.GetValue(LicenceSoftwareId.ToString + "AppUse", "")
        If IsNumeric(ValueRead) Then
            AppUseValue = Val(ValueRead)
        End If
        If LicenceSoftwareId = 1 Then

        ElseIf LicenceSoftwareId = 2 Then
        End If

        DayLimit = 180
        TrDayExc = BeatStudioRegKey.GetValue("LicRegUserId", "None")
        ' The limit drops from 180 to 7 days when the user id starts with TEMP or TRAIN, ignoring
        ' case.
        If TrDayExc.StartsWith("TEMP", StringComparison.OrdinalIgnoreCase) _
                    Or TrDayExc.StartsWith("TRAIN", StringComparison.OrdinalIgnoreCase) Then
            DayLimit = 7
        End If


        DayCount = ApplicRegistry.GetValue(LicenceSoftwareId.ToString + "AppNo", 0)
        If AppUseValue = 0 Then
            LicensingIsSucessful = 0
        Else
            CurDayValue = ConvertDateToApproxNumber(Today.Date)
            ' Math.Abs means that moving the clock backwards also adds days. For example, AppUse
            ' 739326 and today 739341 give 15 days. With AppNo at 170 the total is 185, which is
            ' over 180, so the program is unlicensed. With AppNo at 100 the total is 115 and it
            ' stays licensed.
            NoofDays = Val(Math.Abs(CurDayValue - AppUseValue))
            DayCount = DayCount + NoofDays


            If DayCount <= DayLimit Then
                ' Writes only when at least one day has passed, so runs on the same day leave
                ' AppNo and AppUse unchanged.
                If NoofDays > 0 Then
                    ApplicRegistry.SetValue(LicenceSoftwareId.ToString + "AppNo", DayCount)
                    ApplicRegistry.SetValue(LicenceSoftwareId.ToString + "AppUse", CurDayValue.ToString)
                End If
                LicensingIsSucessful = 1
            Else
                LicensingIsSucessful = 0
            End If
        End If
        ApplicRegistry.Close()
    End Sub


End Module
