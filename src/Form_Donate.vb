''' <summary>
''' Shows the donation window, opens the two donation pages, and registers the program by passing
''' the typed email and transaction ID to Donate_Check_Email. The first letter of the returned state
''' picks the outcome: only "D" sets PRG_Donate, updates the main form through Donate_Set and closes
''' this window, while every other state leaves it open behind a message box.
''' </summary>
Public Class Form_Donate

    Private Sub Form_Donate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = Form_Main.Icon
        Text = PRG_Name & " - Donate and register"
        Label_Info.Text = "If you like " & PRG_Name & ", please support it with a donation. Then register it with " & _
                          "your email and the transaction ID of your donation."
    End Sub

    Private Sub Button_PayPal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PayPal.Click
        ' A URL passed to Process.Start is opened by the shell's default handler, usually the
        ' browser.
        Process.Start(PRG_Donate_PayPal_URL)
    End Sub

    Private Sub Button_Mobile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Mobile.Click
        Process.Start(PRG_Donate_Mobile_URL)
    End Sub

    Private Sub Button_Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Register.Click
        Dim my_State As String

        ' As at start-up, an empty email or transaction ID is not sent to the server.
        If TB_Email.Text = "" Or TB_TID.Text = "" Then
            my_MsgBox("Please insert the email and the transaction ID of your donation.", MessageBoxIcon.Warning, False)
            Exit Sub
        End If

        my_State = Donate_Check_Email(TB_Email.Text, TB_TID.Text)

        ' Strings.Left returns "" for an empty state, and that falls to Case Else like any unknown
        ' letter.
        Select Case Strings.Left(my_State, 1)
            Case "D"
                PRG_Donate = True
                Form_Main.Donate_Set()
                my_MsgBox("Thank you so much, software registered!", MessageBoxIcon.Information, False)
                Close()
            Case "B"
                my_MsgBox("This registration has been blocked.", MessageBoxIcon.Error, False)
            Case "I"
                ' The rest of the state is a hint from the server, so a state of "Ibad id" shows
                ' "bad id" below the message.
                my_MsgBox("The email or the transaction ID is not valid." & vbCrLf & vbCrLf & Mid(my_State, 2), MessageBoxIcon.Warning, False)
            Case "E"
                my_MsgBox("The registration server cannot be reached, please try again later.", MessageBoxIcon.Warning, False)
            Case Else
                my_MsgBox("No donation was found for this email and transaction ID.", MessageBoxIcon.Warning, False)
        End Select
    End Sub

End Class
