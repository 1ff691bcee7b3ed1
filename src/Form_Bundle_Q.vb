''' <summary>
''' Shows a prompt whose label text gets the program name substituted for %PRGNAME% on load. Both
''' buttons close the form, and the donate button first opens Form_Donate. Closing by any route
''' clears the shared DAT_Bundle_Question_Wait flag.
''' </summary>
Public Class Form_Bundle_Q

    Private FRM_Button_Click As Boolean = False

    Private Sub Form_Bundle_Q_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        DAT_Bundle_Question_Wait = False
    End Sub

    Private Sub Form_Bundle_Q_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = PRG_Title
        Icon = Form_Main.Icon
        WindowState = FormWindowState.Normal
        Label_Bundle.Text = Label_Bundle.Text.Replace("%PRGNAME%", PRG_Name)
        ' Setting TopMost and letting DoEvents process messages before clearing it raises the
        ' window to the front once, without keeping it pinned above other windows.
        TopMost = True
        System.Windows.Forms.Application.DoEvents()
        TopMost = False
    End Sub


    Private Sub Button_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Continue.Click
        Close()
    End Sub

    Private Sub Button_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Donate.Click
        Form_Donate.Show()
        Close()
    End Sub

End Class
