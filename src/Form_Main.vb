''' <summary>
''' Runs a tray CPU monitor that shows the total processor load as a percentage icon, a bar-graph
''' icon, or both. Load reads the saved options, builds the icon arrays, creates the performance
''' counter through init_CPU and only then starts Timer_CPU. Each Timer_CPU tick samples the counter
''' and uses the shared PRV_ fields to swap icons, blink, and show warning balloons. The menu
''' handlers change those same fields and store each choice with Config_Save, so Load restores it on
''' the next start. Timer_Update checks for updates first and then sends usage statistics once.
''' </summary>
Public Class Form_Main

    ''' <summary>
    ''' Created by init_CPU and read once per Timer_CPU tick with NextValue; a newly created counter
    ''' returns 0 on its first read.
    ''' </summary>
    Dim PRV_CPU As System.Diagnostics.PerformanceCounter

    ''' <summary>
    ''' Blink phase: 1 means the real icon is showing, so the next blink step shows the blank icon;
    ''' 0 means the blank is showing.
    ''' </summary>
    Dim PRV_Icon As Integer
    ''' <summary>
    ''' Icons refresh only when this counter passes 1, which is every second tick. Load sets it to
    ''' 5, so the first tick refreshes at once (6 &gt; 1).
    ''' </summary>
    Dim PRV_Tick As Integer

    ''' <summary>
    ''' Set on a refresh tick when the load is above PRV_BlinkValue. It stays set until a later
    ''' refresh tick finds the load at or below the threshold.
    ''' </summary>
    Dim PRV_Blink As Boolean
    ''' <summary>
    ''' One-shot request for a warning balloon. Timer_CPU clears it after showing the balloon.
    ''' </summary>
    Dim PRV_Warning As Boolean

    Dim PRV_IconBlank As Icon
    Dim PRV_IconWait As Icon
    ''' <summary>
    ''' The upper bound of 100 gives 101 slots, one for each whole percentage from 0 to 100, which
    ''' is used directly as the index.
    ''' </summary>
    Dim PRV_Icons(100) As Icon
    ''' <summary>
    ''' Seventeen bar images, indexes 0 to 16, filled by init_CPU_Style for the current style.
    ''' </summary>
    Dim PRV_IconsGFX(16) As Icon

    Dim PRV_CPU_PRC As Boolean 'if we show the CPU icon (%)
    Dim PRV_CPU_GFX As Boolean 'if we show the CPU icon (GFX)

    ''' <summary>
    ''' "R" or "G"; Load treats any saved value other than "R" as "G".
    ''' </summary>
    Dim PRV_CPU_Style As String 'which type of CPU icon we show on tray

    ''' <summary>
    ''' Thresholds in percent. The value 666 stands for OFF and lies above the 0–100 range of the
    ''' samples.
    ''' </summary>
    Dim PRV_BlinkValue As Integer
    Dim PRV_WarningValue As Integer

    Dim PRV_Size_Normal_H As Integer = 50
    Dim PRV_Size_Normal_R As Integer = 2
    Dim PRV_Size_Medium_H As Integer = 25
    Dim PRV_Size_Medium_R As Integer = 4
    ''' <summary>
    ''' The mini pair maps 0–100 percent onto the 17 bar images, since 100 / 6.25 = 16.
    ''' </summary>
    Dim PRV_Size_Mini_H As Integer = 16
    Dim PRV_Size_Mini_R As Single = 6.25F

    ''' <summary>
    ''' Samples the load, then refreshes, blinks and warns. The timer is switched off at the start
    ''' and on again at the end, even after a logged exception, so the handler never re-enters
    ''' itself.
    ''' </summary>
    Private Sub Timer_CPU_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_CPU.Tick
        Timer_CPU.Enabled = False

        Try
            Dim CPU As Integer

            PRV_Tick = PRV_Tick + 1

            ' Truncates the sample to a whole percent, for example 37.8 becomes 37. This value
            ' indexes PRV_Icons.
            CPU = Math.Floor(PRV_CPU.NextValue())

            ' Thresholds and the steady icon are evaluated only on every second tick. Blinking
            ' below runs on every tick.
            If PRV_Tick > 1 Then

                PRV_Tick = 0

                '-------------------------------------------------------------------
                'Set warning and blink, if requested by user on Options menu
                '-------------------------------------------------------------------
                If CPU > PRV_WarningValue Then
                    PRV_Warning = True
                End If

                ' Above the blink threshold the icons are not set here; the blink block below
                ' alternates them instead.
                If CPU > PRV_BlinkValue Then
                    PRV_Blink = True
                Else
                    '-------------------------------------------------------------------
                    'Set NotifyIcons
                    '-------------------------------------------------------------------
                    If PRV_CPU_PRC Then NotifyIcon_CPU.Icon = PRV_Icons(CPU)
                    ' Bar index = 16 - Floor(CPU / 6.25). For example, 0% gives 16, 50% gives 16 -
                    ' 8 = 8, and 100% gives 0.
                    If PRV_CPU_GFX Then NotifyIcon_GFX.Icon = PRV_IconsGFX(PRV_Size_Mini_H - Math.Floor(CPU / PRV_Size_Mini_R))
                    '
                    PRV_Blink = False
                    ' Resets the phase so that the next blink run starts by showing the blank
                    ' icon.
                    PRV_Icon = 1
                End If

            End If

            ' Runs on every tick while blinking, so the percentage icon alternates between the
            ' current value and blank once per tick.
            If PRV_Blink Then

                If PRV_Icon = 0 Then
                    ' Uses this tick's sample, so blinking icons stay current even on ticks that
                    ' do not refresh.
                    If PRV_CPU_PRC Then NotifyIcon_CPU.Icon = PRV_Icons(CPU)
                    If PRV_CPU_GFX Then NotifyIcon_GFX.Icon = PRV_IconsGFX(PRV_Size_Mini_H - Math.Floor(CPU / PRV_Size_Mini_R))
                    PRV_Icon = 1
                Else
                    ' Only the percentage icon is blanked. The bar icon keeps its last image
                    ' during the blank phase.
                    If PRV_CPU_PRC Then NotifyIcon_CPU.Icon = PRV_IconBlank
                    PRV_Icon = 0
                End If

            End If

            ' The balloon goes on the percentage icon when it is shown, otherwise on the bar icon.
            ' Load and the hide handlers keep at least one of the two visible.
            If PRV_Warning Then
                If PRV_CPU_PRC Then
                    NotifyIcon_CPU.BalloonTipTitle = "Warning! High CPU usage! [" & CPU & "%]"
                    NotifyIcon_CPU.BalloonTipIcon = ToolTipIcon.Info
                    ' ShowBalloonTip throws on empty BalloonTipText, so a single space is used.
                    NotifyIcon_CPU.BalloonTipText = " "
                    NotifyIcon_CPU.ShowBalloonTip(1000)
                Else
                    NotifyIcon_GFX.BalloonTipTitle = "Warning! High CPU usage! [" & CPU & "%]"
                    NotifyIcon_GFX.BalloonTipIcon = ToolTipIcon.Info
                    NotifyIcon_GFX.BalloonTipText = " "
                    NotifyIcon_GFX.ShowBalloonTip(1000)
                End If

                ' A refresh tick sets this flag again while the load stays above the threshold, so
                ' the balloon repeats every second tick.
                PRV_Warning = False
            End If

        Catch ex As Exception
            ' Logged only. Execution falls through to re-enable the timer.
            Update_LOG("ERROR [Timer_CPU_Tick]: " & ex.Message, False, "", False)
        End Try

        Timer_CPU.Enabled = True
    End Sub

    ''' <summary>
    ''' Startup order matters. Options and icons are loaded and init_CPU must succeed before
    ''' Timer_CPU starts. A failed admin check or a failed counter setup jumps to ExitIt with
    ''' PRG_Exit set.
    ''' </summary>
    Private Sub Form_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---------------------------------------------------------------------------
        'Init Consts and Variables
        '---------------------------------------------------------------------------
        Init_PRG_Data(Application.ExecutablePath)

        ' Hides the form so that only the tray icons are seen. Timer_Hide hides it again after
        ' Load finishes.
        Hide_Form(Me)

        '---------------------------------------------------------------------------
        'Load the program (check if we can run it, start timers, etc...)
        '---------------------------------------------------------------------------
        Dim CPU_Bitmap As Bitmap

        'check admin rights
        If Admin_Rights_Check() = False Then PRG_Exit = True : GoTo ExitIt

        '---------------------------------------------------------------------------
        'Load icons and init console arrays
        '---------------------------------------------------------------------------
        'init icons

        CPU_Bitmap = ImageList_Various.Images.Item(0)
        ' Placeholder icon shown on both tray icons until the first Timer_CPU tick replaces it.
        PRV_IconWait = Drawing.Icon.FromHandle(CPU_Bitmap.GetHicon)

        Dim x As Integer

        'Load forms and Tray icons to display
        Me.Text = PRG_Title

        NotifyIcon_CPU.Text = PRG_Title
        NotifyIcon_GFX.Text = PRG_Title


        'check if user wants to display CPU GFX icon
        If Config_Read("iconCPUGFX", "", False) = "N" Then
            'hide CPU GFX icon
            TSM_HIDE_CPU_G.Checked = True
            NotifyIcon_GFX.Visible = False
            PRV_CPU_GFX = False
        Else
            'display CPU GFX icon
            TSM_HIDE_CPU_G.Checked = False
            NotifyIcon_GFX.Visible = True
            NotifyIcon_GFX.Icon = PRV_IconWait
            PRV_CPU_GFX = True
        End If

        'check if user wants to display CPU PRC icon
        If Config_Read("iconCPUPRC", "", False) = "N" And NotifyIcon_GFX.Visible Then
            'hide CPU PRC icon
            TSM_HIDE_CPU_P.Checked = True
            ' Reached only when the saved value is "N" and the bar icon is visible, so both icons
            ' are never hidden at once.
            NotifyIcon_CPU.Visible = False
            PRV_CPU_PRC = False
        Else
            'display CPU PRC icon
            TSM_HIDE_CPU_P.Checked = False
            NotifyIcon_CPU.Visible = True
            NotifyIcon_CPU.Icon = PRV_IconWait
            PRV_CPU_PRC = True
        End If

        'init CPU_Style
        If Config_Read("iconCPUstyle", "", False) = "R" Then
            'CPU_Style = R = Ranbow
            PRV_CPU_Style = "R"
            ' Only "R" selects rainbow. A missing or other value falls through to gradient.
            TSM_CPU_Style_Rainbow.Checked = True
        Else
            'CPU_Style = G = Gradient
            PRV_CPU_Style = "G"
            TSM_CPU_Style_Gradient.Checked = True
        End If

        '---------------------------------------------------------------------------

        If init_CPU() = False Then PRG_Exit = True : GoTo ExitIt

        '---------------------------------------------------------------------------

        PRV_Tick = 5
        PRV_Blink = False
        PRV_Warning = False

        PRV_Icon = 1

        ' Builds the 101 percentage icons from ImageList_CPU by index. This must finish before
        ' Timer_CPU is enabled, because the tick indexes this array.
        For x = 0 To 100
            CPU_Bitmap = ImageList_CPU.Images.Item(x)
            PRV_Icons(x) = Drawing.Icon.FromHandle(CPU_Bitmap.GetHicon)
        Next

        '---------------------------------------------------------------------------

        'load styles
        init_CPU_Style()

        'load blank
        CPU_Bitmap = ImageList_Various.Images.Item(1)
        PRV_IconBlank = Drawing.Icon.FromHandle(CPU_Bitmap.GetHicon)

        'load blink config
        Select Case Config_Read("blinkValue", "", False)
            ' Only the strings "95", "90", "85" and "80" are recognised. A missing key or any
            ' other saved value, including the 666 that OFF stores, loads as OFF.
            Case "95"
                PRV_BlinkValue = 95
                TSM_Blink_95.Checked = True
            Case "90"
                PRV_BlinkValue = 90
                TSM_Blink_90.Checked = True
            Case "85"
                PRV_BlinkValue = 85
                TSM_Blink_85.Checked = True
            Case "80"
                PRV_BlinkValue = 80
                TSM_Blink_80.Checked = True
            Case Else
                PRV_BlinkValue = 666
                TSM_Blink_OFF.Checked = True
        End Select

        'load warning config
        Select Case Config_Read("warningValue", "", False)
            Case "95"
                PRV_WarningValue = 95
                TSM_Warning_95.Checked = True
            Case "90"
                PRV_WarningValue = 90
                TSM_Warning_90.Checked = True
            Case "85"
                PRV_WarningValue = 85
                TSM_Warning_85.Checked = True
            Case "80"
                PRV_WarningValue = 80
                TSM_Warning_80.Checked = True
            Case Else
                PRV_WarningValue = 666
                TSM_Warning_OFF.Checked = True
        End Select

        '---------------------------------------------------------------------------
        'Start timers
        '---------------------------------------------------------------------------
        Timer_CPU.Enabled = True
        ' Enabled only after the counter, icon arrays and thresholds are ready, because the tick
        ' reads all of them.
        Timer_Hide.Enabled = True

        '---------------------------------------------------------------------------
        'Updates and registration verification
        '---------------------------------------------------------------------------
        PRG_CheckUpdates(False)

        'verify if we need to autostart the application with Windows

        AutoStartup_Verify(TSM_Autostart)

        'update the EXE checksum (for GA version tracking)
        WEB_Verify_MD5_EXE()

        'get the donate data
        Donate_Check(PRG_Donate_Days)
        ' Refreshes the Donate menu item from the PRG_Donate result of Donate_Check.
        Donate_Set()

        '---------------------------------------------------------------------------

        NotifyIcon_CPU.Visible = PRV_CPU_PRC
        ' Reapplies the visibility chosen from the config.
        NotifyIcon_GFX.Visible = PRV_CPU_GFX

        '---------------------------------------------------------------------------
        'Load ended
        '---------------------------------------------------------------------------
ExitIt:
        ' Reached both on normal completion and on a failed check; PRG_Exit decides whether the
        ' application then exits.
        PRG_Loading = False
        PRG_Loaded = True

        If PRG_Exit Then Application.Exit()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Shows the Donate menu item only while PRG_Donate is False.
    ''' </summary>
    Public Sub Donate_Set()
        TSM_Donate.Visible = Not PRG_Donate
    End Sub

    ''' <summary>
    ''' Runs in two phases that share GLB_Timer_CK_count. First it checks for updates until one
    ''' check returns True or the count passes 10. Then it sends statistics once, when the network
    ''' is up or the count passes 5, and leaves the timer off. For example, after 11 failed checks
    ''' the count is already above 5, so the next tick sends statistics at once.
    ''' </summary>
    Private Sub Timer_Update_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Update.Tick

        Try

            'disable the timer while we update
            Timer_Update.Enabled = False
            ' All ticks after the first one run 30 seconds apart.
            Timer_Update.Interval = 30000 '30 seconds

            Dim val_re_enable As Boolean = True
            Dim val_DonateState As Boolean

            GLB_Timer_CK_count = GLB_Timer_CK_count + 1

            If GLB_Timer_CK_onlyStats Then
                If My.Computer.Network.IsAvailable = True Or GLB_Timer_CK_count > 5 Then

                    ' Once statistics are sent, the timer stays disabled for good.
                    val_re_enable = False

                    '--------------------------------------------------------------------
                    'Send GA data
                    GA_Track_APP()
                    '--------------------------------------------------------------------

                    'Check if its time to update the donate data (but only if we have no data get from the GA server!
                    If PRG_Freeware = False AndAlso (PRG_Donate_Last_State = "E" Or PRG_Donate_Last_State = "") Then
                        ' Keeps the old flag so that Donate_Set runs only when Donate_Check
                        ' changes PRG_Donate.
                        val_DonateState = PRG_Donate
                        Donate_Check(PRG_Donate_Days)
                        If val_DonateState <> PRG_Donate Then Donate_Set()
                    End If

                End If
            Else
                'check for updates
                'if it returns true then set the flag to stop checking for updates

                If WEB_CheckUpdate(True, Nothing) = True Then
                    GLB_Timer_CK_onlyStats = True
                Else
                    If GLB_Timer_CK_count > 10 Then GLB_Timer_CK_onlyStats = True
                End If
            End If

            'restart the timer
            Timer_Update.Enabled = val_re_enable

        Catch ex As Exception
            ' An exception here skips the re-enable step, so the timer remains disabled after the
            ' error is reported and logged.
            GA_Report_ERR("Timer_Update_Tick_" & ex.Message)
            Update_LOG("ERROR [Timer_Update_Tick] [" & ex.Message & "]", False, "", False)
        End Try
    End Sub

    Private Sub Timer_Close_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Close.Tick
        'close the program. If the program close itself, this means some error really happenned and we don't want it to pass unnoticed

        Try
            ' Sets PRG_Exit before exiting so that the rest of the program sees the close as
            ' intended. Any exception from exiting is ignored.
            PRG_Exit = True
            Application.Exit()
        Catch ex As Exception

        End Try
    End Sub

#Region "CPU icon style"
    ''' <summary>
    ''' Refills PRV_IconsGFX with images 0 to 16 from the rainbow or gradient list, according to
    ''' PRV_CPU_Style. Called from Load and after a style change; the bar icon shows the new style
    ''' at the next refresh tick.
    ''' </summary>
    Public Function init_CPU_Style() As Boolean
        Dim CPU_Bitmap As Bitmap
        Dim x As Integer

        '----------------------------------------------
        'load CPU styles if we don have user values
        '----------------------------------------------
        'load icons - default
        CPU_Bitmap = ImageList_Various.Images.Item(0)

        'load icons - mini GFX
        For x = 0 To PRV_Size_Mini_H
            If PRV_CPU_Style = "R" Then
                CPU_Bitmap = ImageList_CPUGFX_R.Images.Item(x)
            Else
                CPU_Bitmap = ImageList_CPUGFX_G.Images.Item(x)
            End If

            PRV_IconsGFX(x) = Drawing.Icon.FromHandle(CPU_Bitmap.GetHicon)
        Next
    End Function
#End Region

    ''' <summary>
    ''' Sets up a read-only counter for total processor time, using the _Total instance of the
    ''' Processor category. It returns True on success. On an exception it logs and reports the
    ''' error, shows guidance chosen by the error text, and returns False, which makes Load exit.
    ''' </summary>
    Public Function init_CPU() As Boolean
        Dim s_Err As String = ""

        Try 'set the CPU read
            PRV_CPU = New System.Diagnostics.PerformanceCounter()
            PRV_CPU.CategoryName = "Processor"
            PRV_CPU.CounterName = "% Processor Time"
            PRV_CPU.ReadOnly = True
            PRV_CPU.InstanceName = "_Total"
            ' The success path leaves at the Exit Function below and never reaches ExitIt.
            init_CPU = True
        Catch ex As Exception
            s_Err = "ERROR [init_CPU()] " & ex.Message & vbCrLf
            GoTo ExitIt
        End Try

        Exit Function

ExitIt:

        If s_Err <> "" Then
            Update_LOG(s_Err, False, "", False)
            GA_Report_ERR("init_CPU [" & s_Err & "]")

            ' Case-insensitive substring match on the exception message picks which help page to
            ' offer.
            If s_Err.ToUpper.Contains("INPUT STRING WAS NOT IN A CORRECT FORMAT") = True Then
                If my_MsgBox("No network interface found! Your Windows Performance Counter is corrupt." & vbCrLf & _
                             vbCrLf & _
                             "Read this to fix your problem: http://support.microsoft.com/kb/300956" & vbCrLf & _
                             vbCrLf & _
                             "Press OK to open the Microsoft KB page.", MessageBoxIcon.Warning, False) = Windows.Forms.DialogResult.OK Then


                    ' Opens the help page in the default handler only if the user confirms with
                    ' OK.
                    Process.Start("http://support.microsoft.com/kb/300956")
                End If
            ElseIf s_Err.ToUpper.Contains("CATEGORY DOES NOT EXIST") = True Then
                If my_MsgBox("No network interface found! Your Windows Performance Counter is disabled." & vbCrLf & _
                     vbCrLf & _
                     "Read this to fix your problem: http://technet.microsoft.com/en-us/library/cc784382%28WS.10%29.aspx" & vbCrLf & _
                     vbCrLf & _
                     "Press OK to open the Microsoft Technet page.", MessageBoxIcon.Warning, False) = Windows.Forms.DialogResult.OK Then

                    Process.Start("http://technet.microsoft.com/en-us/library/cc784382%28WS.10%29.aspx")
                End If
            Else
                ' For an unrecognised error, shows the raw error text first and then offers both
                ' help pages.
                my_MsgBox("No network interface found! Possible errors:" & vbCrLf & _
                      vbCrLf & _
                      s_Err, MessageBoxIcon.Warning, False)

                If my_MsgBox("You can try to fix these errors by following these tips:" & vbCrLf & _
                      vbCrLf & _
                      "http://support.microsoft.com/kb/300956" & vbCrLf & _
                      vbCrLf & _
                      "http://technet.microsoft.com/en-us/library/cc784382%28WS.10%29.aspx" & vbCrLf & _
                      vbCrLf & _
                      "Press OK to open the Microsoft KB pages.", MessageBoxIcon.Warning, False) = Windows.Forms.DialogResult.OK Then
                    Process.Start("http://support.microsoft.com/kb/300956")
                    Process.Start("http://technet.microsoft.com/en-us/library/cc784382%28WS.10%29.aspx")
                End If
            End If

            ' Shown for every failure before returning False.
            my_MsgBox("The application will close. Please fix this error and execute again the software.", MessageBoxIcon.Information, False)

            init_CPU = False
        Else
            init_CPU = True
        End If

    End Function

#Region "Blink and Warning click"
    ''' <summary>
    ''' One handler for all five blink items. It unchecks them all and checks the sender, so they
    ''' act as a single choice. The sender's Tag must hold a number, because Convert.ToInt16 parses
    ''' it; Load maps only 80 to 95 back to an item.
    ''' </summary>
    Private Sub TSM_Blink_OFF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Blink_OFF.Click, _
        TSM_Blink_95.Click, _
        TSM_Blink_90.Click, _
        TSM_Blink_85.Click, _
        TSM_Blink_80.Click

        TSM_Blink_OFF.Checked = False

        TSM_Blink_95.Checked = False
        TSM_Blink_90.Checked = False
        TSM_Blink_85.Checked = False
        TSM_Blink_80.Checked = False

        sender.checked = True

        PRV_BlinkValue = Convert.ToInt16(sender.tag)

        Config_Save("blinkValue", CStr(PRV_BlinkValue), "", False, False)
    End Sub
    ''' <summary>
    ''' Same scheme as the blink handler, for the warning threshold and the "warningValue" key.
    ''' </summary>
    Private Sub TSM_Warning_OFF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSM_Warning_OFF.Click, _
        TSM_Warning_95.Click, _
        TSM_Warning_90.Click, _
        TSM_Warning_85.Click, _
        TSM_Warning_80.Click

        TSM_Warning_OFF.Checked = False

        TSM_Warning_95.Checked = False
        TSM_Warning_90.Checked = False
        TSM_Warning_85.Checked = False
        TSM_Warning_80.Checked = False

        sender.checked = True

        PRV_WarningValue = Convert.ToInt16(sender.tag)

        Config_Save("warningValue", CStr(PRV_WarningValue), "", False, False)
    End Sub
#End Region

    Private Sub TSM_Autostart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Autostart.Click
        'check and add/remove it to the Autostart with Windows
        AutoStartup_AddRemove(TSM_Autostart)
    End Sub

#Region "Hide CPU icons"
    ''' <summary>
    ''' Checked means hidden. The click is refused when it would hide this icon while the bar icon
    ''' is already hidden. Otherwise it flips the state, saves it, and copies the visibility into
    ''' PRV_CPU_PRC so Timer_CPU starts or stops updating this icon.
    ''' </summary>
    Private Sub TSM_HIDE_CPU_P_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_HIDE_CPU_P.Click
        If TSM_HIDE_CPU_P.Checked = False And TSM_HIDE_CPU_G.Checked Then
            my_MsgBox("At least one icon should be visible!", MessageBoxIcon.Warning, False)
        Else
            If TSM_HIDE_CPU_P.Checked = True Then
                TSM_HIDE_CPU_P.Checked = False
                NotifyIcon_CPU.Visible = True

                Config_Save("iconCPUPRC", "Y", "", False, False)
            Else
                TSM_HIDE_CPU_P.Checked = True
                NotifyIcon_CPU.Visible = False

                Config_Save("iconCPUPRC", "N", "", False, False)
            End If

            PRV_CPU_PRC = NotifyIcon_CPU.Visible
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the percentage-icon handler, for the bar icon, PRV_CPU_GFX and the "iconCPUGFX"
    ''' key.
    ''' </summary>
    Private Sub TSM_HIDE_CPU_G_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_HIDE_CPU_G.Click
        If TSM_HIDE_CPU_G.Checked = False And TSM_HIDE_CPU_P.Checked Then
            my_MsgBox("At least one icon should be visible!", MessageBoxIcon.Warning, False)
        Else
            If TSM_HIDE_CPU_G.Checked = True Then
                TSM_HIDE_CPU_G.Checked = False
                NotifyIcon_GFX.Visible = True

                Config_Save("iconCPUGFX", "Y", "", False, False)
            Else
                TSM_HIDE_CPU_G.Checked = True
                NotifyIcon_GFX.Visible = False

                Config_Save("iconCPUGFX", "N", "", False, False)
            End If

            PRV_CPU_GFX = NotifyIcon_GFX.Visible
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Removes both tray icons before closing the form, with PRG_Exit marking the close as a
    ''' requested exit.
    ''' </summary>
    Private Sub TSM_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Exit.Click
        PRG_Exit = True
        NotifyIcon_CPU.Visible = False
        NotifyIcon_GFX.Visible = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Update results are reported through whichever tray icon is visible, preferring the
    ''' percentage icon.
    ''' </summary>
    Private Sub TSM_CkUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_CkUpdate.Click
        '----------------------------------------------------
        'check for updates but use the visible notifiyicon
        '----------------------------------------------------
        If NotifyIcon_CPU.Visible = True Then
            WEB_CheckUpdate(False, NotifyIcon_CPU)
        Else
            WEB_CheckUpdate(False, NotifyIcon_GFX)
        End If
    End Sub

#Region "Donate and About"
    Private Sub TSM_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Donate.Click
        Form_Donate.Show()
    End Sub

    Private Sub TSM_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_About.Click
        Form_About.Show()
    End Sub
#End Region

#Region "CPU Style"
    ''' <summary>
    ''' Clicking an already checked item keeps the style but still saves it and rebuilds the bar
    ''' icons.
    ''' </summary>
    Private Sub TSM_CPU_Style_Rainbow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_CPU_Style_Rainbow.Click
        If TSM_CPU_Style_Rainbow.Checked = False Then
            PRV_CPU_Style = "R"
            TSM_CPU_Style_Rainbow.Checked = True
            TSM_CPU_Style_Gradient.Checked = False
        End If

        Config_Save("iconCPUstyle", PRV_CPU_Style, "", False, False)

        init_CPU_Style()
    End Sub
    ''' <summary>
    ''' Gradient counterpart of the rainbow handler.
    ''' </summary>
    Private Sub TSM_CPU_Style_Gradient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_CPU_Style_Gradient.Click
        If TSM_CPU_Style_Gradient.Checked = False Then
            PRV_CPU_Style = "G"
            TSM_CPU_Style_Rainbow.Checked = False
            TSM_CPU_Style_Gradient.Checked = True
        End If

        Config_Save("iconCPUstyle", PRV_CPU_Style, "", False, False)

        init_CPU_Style()
    End Sub

#End Region

    ''' <summary>
    ''' One-shot: hides the form on its first tick, then disables itself.
    ''' </summary>
    Private Sub Timer_Hide_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Hide.Tick
        'hide the main form
        Me.Visible = False
        Timer_Hide.Enabled = False
    End Sub
End Class
