Public Class TrayMenuTests

    <Fact>
    Public Sub StartsWithSavedSettings()
        Dim main As Form_Main = Start("blinkValue", "90", "warningValue", "85", "iconCPUstyle", "R", "iconCPUPRC", "N")

        Assert.True(main.TSM_Blink_90.Checked)
        Assert.False(main.TSM_Blink_OFF.Checked)
        Assert.True(main.TSM_Warning_85.Checked)
        Assert.True(main.TSM_CPU_Style_Rainbow.Checked)
        Assert.False(main.TSM_CPU_Style_Gradient.Checked)
        Assert.True(main.TSM_HIDE_CPU_P.Checked)
        Assert.False(main.NotifyIcon_CPU.Visible)
        Assert.True(main.NotifyIcon_GFX.Visible)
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
End Class
