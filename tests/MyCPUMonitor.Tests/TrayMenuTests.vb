''' <summary>
''' Drives the main form's tray menu by clicking its items, then checks the check marks, tray icons
''' and saved registry values that the clicks leave. Each test begins with Start, which resets the
''' settings and may seed saved values first, so the form's state comes from those values;
''' ProgramTest disposes the forms after each test.
''' </summary>
Public Class TrayMenuTests
    Inherits ProgramTest

    <Fact>
    Public Sub StartsWithSavedSettings()
        ' Saved values seed the start: blinking at 90, warning at 85, the rainbow style, and "N"
        ' to hide the percentage icon.
        Dim main As Form_Main = Start("blinkValue", "90", "warningValue", "85", "iconCPUstyle", "R", "iconCPUPRC", "N")

        Assert.True(main.TSM_Blink_90.Checked)
        Assert.False(main.TSM_Blink_OFF.Checked)
        Assert.True(main.TSM_Warning_85.Checked)
        Assert.True(main.TSM_CPU_Style_Rainbow.Checked)
        Assert.False(main.TSM_CPU_Style_Gradient.Checked)
        Assert.True(main.TSM_HIDE_CPU_P.Checked)
        Assert.False(main.NotifyIcon_CPU.Visible)
        Assert.True(main.NotifyIcon_GFX.Visible)
        ' An unregistered start keeps the Donate item, and the bar icon's tooltip is the title.
        Assert.True(main.TSM_Donate.Available)
        Assert.Equal(PRG_Title, main.NotifyIcon_GFX.Text)
    End Sub

    <Fact>
    Public Sub BlinkAndWarningItemsSaveTheirThreshold()
        Dim main As Form_Main = Start()
        Assert.True(main.TSM_Blink_OFF.Checked)

        main.TSM_Blink_85.PerformClick()
        main.TSM_Warning_95.PerformClick()

        Assert.True(main.TSM_Blink_85.Checked)
        Assert.False(main.TSM_Blink_OFF.Checked)
        Assert.Equal("85", Setting("blinkValue"))
        Assert.True(main.TSM_Warning_95.Checked)
        Assert.Equal("95", Setting("warningValue"))

        main.TSM_Blink_OFF.PerformClick()
        Assert.Equal("666", Setting("blinkValue"))
        Assert.False(main.TSM_Blink_85.Checked)
    End Sub

    <Fact>
    Public Sub TickBlinksAndWarnsPastTheThresholds()
        Dim main As Form_Main = Start()
        ' The blank icon is private, so it is read through reflection and compared by identity.
        Dim blank As Drawing.Icon = GetType(Form_Main).GetField("PRV_IconBlank", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main)

        ' Thresholds below any reading, set through the items' own handler.
        main.TSM_Blink_80.Tag = "-2"
        main.TSM_Blink_80.PerformClick()
        main.TSM_Warning_80.Tag = "-2"
        main.TSM_Warning_80.PerformClick()
        ' One direct call of the CPU timer's handler stands in for a timer tick.
        Tick(main, "Timer_CPU_Tick")

        ' The first blinking tick blanks the percentage icon only.
        Assert.Same(blank, main.NotifyIcon_CPU.Icon)
        Assert.NotSame(blank, main.NotifyIcon_GFX.Icon)
        ' Only the percentage icon gets the warning balloon title.
        Assert.StartsWith("Warning! High CPU usage! [", main.NotifyIcon_CPU.BalloonTipTitle)
        Assert.Equal("", main.NotifyIcon_GFX.BalloonTipTitle)
    End Sub

    <Fact>
    Public Sub StyleItemsSwitchAndSaveTheStyle()
        Dim main As Form_Main = Start()
        Assert.True(main.TSM_CPU_Style_Gradient.Checked)

        main.TSM_CPU_Style_Rainbow.PerformClick()
        Assert.True(main.TSM_CPU_Style_Rainbow.Checked)
        Assert.False(main.TSM_CPU_Style_Gradient.Checked)
        ' Each style click saves its letter, R or G, and unchecks the other item.
        Assert.Equal("R", Setting("iconCPUstyle"))

        main.TSM_CPU_Style_Gradient.PerformClick()
        Assert.False(main.TSM_CPU_Style_Rainbow.Checked)
        Assert.Equal("G", Setting("iconCPUstyle"))
    End Sub

    <Fact>
    Public Sub HidesOneIconButNeverBoth()
        Dim main As Form_Main = Start()

        main.TSM_HIDE_CPU_G.PerformClick()
        Assert.False(main.NotifyIcon_GFX.Visible)
        Assert.True(main.TSM_HIDE_CPU_G.Checked)
        Assert.Equal("N", Setting("iconCPUGFX"))

        ' Hiding the second icon is refused with a message box, and neither the icon, its check
        ' mark nor the saved setting changes.
        Dim told As List(Of String) = Answered(Sub() main.TSM_HIDE_CPU_P.PerformClick())
        Assert.Equal({"At least one icon should be visible!"}, told)
        Assert.True(main.NotifyIcon_CPU.Visible)
        Assert.False(main.TSM_HIDE_CPU_P.Checked)
        Assert.Equal("", Setting("iconCPUPRC"))

        main.TSM_HIDE_CPU_G.PerformClick()
        Assert.True(main.NotifyIcon_GFX.Visible)
        Assert.Equal("Y", Setting("iconCPUGFX"))
    End Sub

    <Fact>
    Public Sub AutostartItemAddsAndRemovesTheRunValue()
        Dim main As Form_Main = Start()
        ' The Run key is opened once, read-only, and it still shows values written and removed
        ' later.
        Dim run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RunKey)
        Assert.False(main.TSM_Autostart.Checked)

        main.TSM_Autostart.PerformClick()
        Assert.True(main.TSM_Autostart.Checked)
        ' The value is the quoted executable path, as AutoStartup_AddRemove writes it.
        Assert.Equal(Chr(34) & Application.ExecutablePath & Chr(34), run.GetValue(PRG_Name))

        ' A new start finds the value and checks the item.
        main = Restart()
        Assert.True(main.TSM_Autostart.Checked)

        main.TSM_Autostart.PerformClick()
        Assert.False(main.TSM_Autostart.Checked)
        Assert.Null(run.GetValue(PRG_Name))
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramData()
        Dim main As Form_Main = Start()

        main.TSM_About.PerformClick()

        Dim about As Form_About = My_CPU_Monitor.My.MyProject.Forms.Form_About
        Assert.True(about.Visible)
        Assert.Equal(PRG_Name & " v" & PRG_Version, about.Label_Title.Text)
        Assert.Equal(PRG_Copyright & " - " & WEB_Site_URL, about.Label_C.Text)
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgram()
        Dim main As Form_Main = Start()

        main.TSM_Exit.PerformClick()

        Assert.True(PRG_Exit)
        Assert.True(main.IsDisposed)
        ' Both tray icons are hidden, so none stays in the tray once the form is disposed.
        Assert.False(main.NotifyIcon_CPU.Visible)
        Assert.False(main.NotifyIcon_GFX.Visible)
    End Sub
End Class
