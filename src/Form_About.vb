' Fills the about window from shared program constants when it loads, and opens the site or
' icon-credit link when the matching label is clicked.
Option Strict On
Option Explicit On
Public Class Form_About

    Private Sub Form_About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = Form_Main.Icon
        Text = PRG_Name & " - About"
        Label_Title.Text = PRG_Name & " v" & PRG_Version
        Label_C.Text = PRG_Copyright & " - " & WEB_Site_URL
        Label_Icon0.Text = "Icons by: " & PRG_Icon0
    End Sub

    Private Sub Label_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_C.Click
        ' Starting a URL hands it to the shell's default browser.
        Process.Start(WEB_Site_URL)
    End Sub

    Private Sub Label_Icon0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Icon0.Click
        Process.Start(PRG_IconUrl0)
    End Sub

End Class
