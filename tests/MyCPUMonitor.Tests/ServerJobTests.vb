''' <summary>
''' Exercises the jobs that talk to a server (the update check, the update timer with its
''' statistics, and donation registration), along with the start-up reminders and Parse_Page_Data.
''' Each test starts the main form with reset settings through Start and answers the program's
''' requests with a StubServer on localhost:1958, where the Debug build sends them. A path with no
''' answer gets a 404, which WEB_Get turns into Nothing. Answered closes and collects the message
''' boxes a step opens, and Tick calls a timer's handler directly instead of waiting for the timer.
''' </summary>
Public Class ServerJobTests
    Inherits ProgramTest

    Private Const VersionFile As String = "/data/version.txt"

    <Fact>
    Public Sub CheckForNewVersionTellsWhatTheServerSays()
        Dim main As Form_Main = Start()

        ' A major version of 99 is newer than the program's own, so the check announces an update.
        Using server As New StubServer(VersionFile, "#version:99.0.0.0#")
            main.TSM_CkUpdate.PerformClick()
            Assert.Equal("A new version of " & PRG_Name & " is available: v99.0.0.0" & vbCrLf & WEB_Site_URL, main.NotifyIcon_CPU.BalloonTipText)

            ' Text before the tag does not matter because Parse_Page_Data searches the whole body,
            ' and the program's own version gives the up-to-date message.
            server.Answers(VersionFile) = "Version file" & vbLf & "#version:" & PRG_Version & "#"
            main.TSM_CkUpdate.PerformClick()
            Assert.Equal("You have the newest version of " & PRG_Name & ".", main.NotifyIcon_CPU.BalloonTipText)

            ' An answer without a version is no answer.
            server.Answers(VersionFile) = "Not found"
            main.TSM_CkUpdate.PerformClick()
            Assert.Equal("The update server cannot be reached, please try again later.", main.NotifyIcon_CPU.BalloonTipText)
        End Using

        ' With the percentage icon hidden, the bar icon tells it.
        main.TSM_HIDE_CPU_P.PerformClick()
        main.TSM_CkUpdate.PerformClick()
        Assert.Equal("The update server cannot be reached, please try again later.", main.NotifyIcon_GFX.BalloonTipText)
    End Sub

    <Fact>
    Public Sub UpdateTimerChecksThenSendsTheStatisticsOnce()
        Dim main As Form_Main = Start()

        Using server As New StubServer(VersionFile, "#version:99.0.0.0#", "/collect", "OK")
            ' Timer_Update gets no icon, so a newer version is told in a message box.
            Dim told As List(Of String) = Answered(Sub() Tick(main, "Timer_Update_Tick"))
            Assert.Equal({"A new version of " & PRG_Name & " is available: v99.0.0.0" & vbCrLf & WEB_Site_URL}, told)
            ' The first tick only checks the version: the statistics are not sent yet, and the
            ' timer keeps running at the 30-second interval.
            Assert.Empty(server.Hits("/collect"))
            Assert.True(main.Timer_Update.Enabled)
            Assert.Equal(30000, main.Timer_Update.Interval)

            ' The statistics wait for the network, at most five ticks in all.
            For i As Integer = 1 To 5
                ' Ticks only while the timer is on, as the running program would, because the
                ' handler stops the timer once the statistics go out.
                If main.Timer_Update.Enabled Then Tick(main, "Timer_Update_Tick")
            Next

            Assert.False(main.Timer_Update.Enabled)
            ' The version file was fetched by the first tick alone, and the statistics went out
            ' once.
            Assert.Single(server.Hits(VersionFile))
            Dim hit As String = Assert.Single(server.Hits("/collect"))
            Dim md5 As String = String.Concat(Security.Cryptography.MD5.Create().ComputeHash(IO.File.ReadAllBytes(Application.ExecutablePath)).Select(Function(b) b.ToString("x2")))
            Assert.Contains("t=APP", hit)
            ' The saved client ID appears whole between delimiters, since a GUID needs no URL
            ' escaping.
            Assert.Contains("&cid=" & Setting("clientID") & "&", hit)
            Assert.Contains("&md5=" & md5 & "&", hit)
            Assert.NotEqual("", Setting("clientID"))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateTimerMovesOnToTheStatisticsAfterTenFailedChecks()
        Dim main As Form_Main = Start()

        ' No version file is answered, so each check gets a 404 and counts as a failure.
        Using server As New StubServer("/collect", "OK")
            For i As Integer = 1 To 10
                Tick(main, "Timer_Update_Tick")
            Next
            Assert.False(GLB_Timer_CK_onlyStats)

            ' The eleventh failing check switches the timer to statistics only, without sending
            ' them yet.
            Tick(main, "Timer_Update_Tick")
            Assert.True(GLB_Timer_CK_onlyStats)
            Assert.Empty(server.Hits("/collect"))

            ' The twelfth tick skips the version file, which stays at 11 hits, sends one APP
            ' report and stops the timer.
            Tick(main, "Timer_Update_Tick")
            Assert.Equal(11, server.Hits(VersionFile).Count)
            Assert.Single(server.Hits("/collect?t=APP"))
            Assert.False(main.Timer_Update.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DonationCheckGivesEachAnswersState()
        Start()
        Dim email As String = "someone@mail.example"

        Using server As New StubServer("/collect", "OK")
            Dim check =
                Function(answer As String, state As String) As String
                    server.Answers.Remove("/donateck.aspx")
                    If answer IsNot Nothing Then server.Answers("/donateck.aspx") = answer
                    Config_Save("Donate_Code", "saved", "", False, False)
                    Dim result As String = Donate_Check_Email(email, "T-1")
                    Assert.Equal(state, PRG_Donate_Last_State)
                    Return result
                End Function

            ' A blocked answer clears the saved code and sends one LOG report.
            Assert.Equal("B", check("#MPS.DCK.BL#", "B"))
            Assert.Equal("", Setting("Donate_Code"))
            Assert.Single(server.Hits("/collect?t=LOG"))

            Assert.Equal("Ibad id", check("#MPS.DCK.PKO##MPS.DCK.HINT#bad id#", "I"))
            Assert.Equal("", Setting("Donate_Code"))
            Assert.Contains("&REPORT=" & Uri.EscapeDataString(email) & "%7CT-1%7C", server.Hits("/donateck.aspx").Last())

            ' A NEW answer keeps the saved code and returns an empty state with N as the last
            ' state, and it sends the second report.
            Assert.Equal("", check("#MPS.DCK.NEW#", "N"))
            Assert.Equal("saved", Setting("Donate_Code"))
            Assert.Equal(2, server.Hits("/donateck.aspx").Where(Function(hit) hit.Contains("&REPORT=")).Count())

            Assert.Equal("E", check("#MPS.ERR#", "E"))
            Assert.Equal("E", check(Nothing, "E"))
            Assert.Equal("", Setting("Donate_Email"))

            ' Success saves the email, the ID, and the email's MD5 as Donate_Code, which is the
            ' same hash the request sends as RID.
            Assert.Equal("D", check("#MPS.DCK.OK#", "D"))
            Assert.Equal(email, Setting("Donate_Email"))
            Assert.Equal("T-1", Setting("Donate_ID"))
            Assert.Equal(Calculate_MD5(email), Setting("Donate_Code"))
            Assert.Contains("?RID=" & Calculate_MD5(email) & "&PID=" & Calculate_MD5("T-1") & "&", server.Hits("/donateck.aspx").Last())
        End Using

        ' No server: no answer.
        Assert.Equal("E", Donate_Check_Email(email, "T-1"))
    End Sub

    <Fact>
    Public Sub RegistrationAtStartFollowsTheServer()
        Dim email As String = "someone@mail.example"

        ' The server runs before Start, so the registration check made while the form loads finds
        ' it.
        Using server As New StubServer("/donateck.aspx", "#MPS.DCK.OK#")
            Dim main As Form_Main = Start("Donate_Email", email, "Donate_ID", "T-1", "Donate_Code", Calculate_MD5(email))
            Assert.True(PRG_Donate)
            Assert.False(main.TSM_Donate.Available)

            ' A registration whose code does not fit the email is checked again, and refused.
            server.Answers("/donateck.aspx") = "#MPS.DCK.BL#"
            Config_Save("Donate_Code", Calculate_MD5("other@mail.example"), "", False, False)
            main = Restart()
            Assert.False(PRG_Donate)
            Assert.True(main.TSM_Donate.Available)
        End Using

        ' A saved registration stays while the server cannot be reached.
        Start("Donate_Email", email, "Donate_ID", "T-1", "Donate_Code", Calculate_MD5(email))
        Assert.True(PRG_Donate)
    End Sub

    <Fact>
    Public Sub RegisteringFromFormDonateSendsOnlyAFullRequest()
        Dim main As Form_Main = Start()

        Using server As New StubServer("/donateck.aspx", "#MPS.DCK.NF#", "/collect", "OK")
            main.TSM_Donate.PerformClick()
            Dim donate As Form_Donate = My_CPU_Monitor.My.MyProject.Forms.Form_Donate
            Assert.True(donate.Visible)

            donate.TB_TID.Text = "T-1"
            Dim told As List(Of String) = Answered(Sub() donate.Button_Register.PerformClick())
            Assert.Equal({"Please insert the email and the transaction ID of your donation."}, told)
            Assert.Empty(server.Hits("/donateck.aspx"))

            donate.TB_Email.Text = "someone@mail.example"
            told = Answered(Sub() donate.Button_Register.PerformClick())
            Assert.Equal({"No donation was found for this email and transaction ID."}, told)
            Assert.False(PRG_Donate)
            Assert.True(donate.Visible)
            Assert.True(main.TSM_Donate.Available)

            server.Answers("/donateck.aspx") = "#MPS.DCK.OK#"
            told = Answered(Sub() donate.Button_Register.PerformClick())
            Assert.Equal({"Thank you so much, software registered!"}, told)
            Assert.True(PRG_Donate)
            Assert.False(donate.Visible)
            Assert.False(main.TSM_Donate.Available)
        End Using
    End Sub

    <Fact>
    Public Sub StartUpAsksOnceAVersionAndRemindsAfterTheDays()
        ' Reset without Start leaves no lastInstalledVer, so the first start asks the bundle
        ' question and saves the version, and the second start does not ask.
        Reset()
        Assert.Equal({"Form_Bundle_Q"}, Answered(Sub() Restart()))
        Assert.Equal(PRG_Version, Setting("lastInstalledVer"))
        Assert.Empty(Answered(Sub() Restart()))

        Dim today As String = Now.ToString("yyyy-MM-dd")
        Assert.Equal(today, Setting("lastLaunched"))
        Assert.False(IsOpen(Of Form_Donate)())

        Dim daysAgo = Function(days As Integer) Now.AddDays(-days).ToString("yyyy-MM-dd")
        ' With PRG_Donate_Days at 15, a launch 14 days back is too recent, so no window opens and
        ' lastLaunched keeps its old date; at 15 days the window opens and the date moves to
        ' today.
        Start("lastLaunched", daysAgo(PRG_Donate_Days - 1))
        Assert.False(IsOpen(Of Form_Donate)())
        Assert.Equal(daysAgo(PRG_Donate_Days - 1), Setting("lastLaunched"))

        Start("lastLaunched", daysAgo(PRG_Donate_Days))
        Assert.True(IsOpen(Of Form_Donate)())
        Assert.Equal(today, Setting("lastLaunched"))
    End Sub

    <Fact>
    Public Sub ParsePageDataCutsWhatItFindsWhenAsked()
        Dim page As String = "#version:1.2#"
        Assert.Equal("1.2", Parse_Page_Data(page, "#version:|#", False, False, False, True))
        Assert.Equal("", Parse_Page_Data(page, "#bundle.available:|#", False, False, False, True))
        Assert.Equal("", Parse_Page_Data(page, "#version:|$", False, False, False, True))
        Assert.Equal("#version:1.2#", page)

        Dim mirrors As String = "#m:http://a#x#m:http://b#"
        Assert.Equal("http://a", Parse_Page_Data(mirrors, "#m:|#", True, False, False, True))
        Assert.Equal("x#m:http://b#", mirrors)
        Assert.Equal("http://b", Parse_Page_Data(mirrors, "#m:|#", True, False, False, True))
        Assert.Equal("", Parse_Page_Data(mirrors, "#m:|#", True, False, False, True))
        Assert.Equal("x", mirrors)
    End Sub
End Class
