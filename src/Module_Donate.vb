''' <summary>
''' Decides at startup whether the user counts as a donor and, if not, shows a bundle question once
''' per new version and a donate form on a day-based interval. Donate_Check drives the flow: it
''' calls Donate_Verify, which checks the stored email, ID and code and may ask the server through
''' Donate_Check_Email. The server reply is turned into a one-letter state kept in
''' PRG_Donate_Last_State. Launch dates and donor details persist through Config_Read and
''' Config_Save, so results carry across runs.
''' </summary>
Module Module_Donate

    ''' <summary>
    ''' Set by Donate_Check to the final verification outcome, including on its exception paths.
    ''' </summary>
    Public PRG_Donate As Boolean = False
    ''' <summary>
    ''' Letter code of the latest verification path ("N", "D", "E", "B" or "I"), written by
    ''' Donate_Verify and Donate_Check_Email.
    ''' </summary>
    Public PRG_Donate_Last_State As String = ""

    Public DAT_Bundle_Question_Wait As Boolean = False
    Public DAT_Bundle_Question_ResponseY As Boolean = False
    Public DAT_Bundle_Wait As Boolean = False

    Public PRG_Donate_Mobile_URL As String = "http://pay.text2pay.com/?pub_id=YOUR_PUB_ID&brand_id=YOUR_BRAND_ID&campaign_id=YOUR_CAMPAIGN_ID"
    Public PRG_Donate_PayPal_URL As String = "https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=YOUR_PAYPAL_ID&item_name=YOUR_ITEM_NAME"

    Private PRV_DonateCheckURL As String = "http://www.donations.example/donateck.aspx"

    Public Sub Show_Bundle_Question()
        ' Saving the version before the form opens means the question is not repeated on the next
        ' launch, even if the program exits while it is open.
        Config_Save("lastInstalledVer", PRG_Version, "", False, False)
        DAT_Bundle_Question_Wait = True
        Form_Bundle_Q.Show()
        ' Blocks the caller but keeps the UI responsive until DAT_Bundle_Question_Wait turns False
        ' or PRG_Exit becomes True.
        While DAT_Bundle_Question_Wait
            If PRG_Exit Then Exit Sub
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Public Sub Donate_Bundle_Verify(ByVal my_Installed As Boolean)
        Config_Save("BIlicense", PRG_KEY_BUNDLE, "", True)
    End Sub

    Public Function Donate_Check(ByVal my_Days As Integer) As Boolean
        Try
            Dim my_skip_interval_zero As Boolean
            Dim my_lastLaunched_string As String
            Dim my_lastInstalledVer As String
            Dim my_time_current_string As String
            Dim my_lastLaunched_string_index() As String
            Dim my_lastLaunched_time_object As Date

            If Not Donate_Verify() Then

                PRG_Donate = False
                my_lastInstalledVer = Config_Read("lastInstalledVer", "", False)

                If my_lastInstalledVer <> PRG_Version Then
                    Show_Bundle_Question()
                    ' Returns True at once, skipping the launch-date bookkeeping and the donate
                    ' form.
                    If PRG_Exit Then Return True
                End If

                my_lastLaunched_string = Config_Read("lastLaunched", "", False)
                ' Builds the date as yyyy-MM-dd, zero-padding month and day, so March 5 gives
                ' month "03" and day "05"; the split below depends on this layout.
                my_time_current_string = Now.Year & "-" & Right("0" & Now.Month, 2) & "-" & Right("0" & Now.Day, 2)
                my_skip_interval_zero = True

                ' A missing lastLaunched marks a first run: today is stored and the zero-day
                ' shortcut is disarmed.
                If my_lastLaunched_string = "" Then
                    my_lastLaunched_string = my_time_current_string
                    my_skip_interval_zero = False
                    Config_Save("lastLaunched", my_time_current_string, "", False, False)
                End If

                my_lastLaunched_string_index = Split(my_lastLaunched_string, "-")
                ' A stored value that is not three dash-separated integers throws here, which
                ' sends control to the Catch block.
                my_lastLaunched_time_object = New Date(Convert.ToInt32(my_lastLaunched_string_index(0)), _
                                                       Convert.ToInt32(my_lastLaunched_string_index(1)), _
                                                       Convert.ToInt32(my_lastLaunched_string_index(2)))

                ' With my_Days = 0 the form shows on every launch except the very first.
                If my_Days = 0 And Not my_skip_interval_zero Then Return False

                ' Example: last launch stored three days ago with my_Days = 7 shows nothing, while
                ' my_Days = 2 shows the form; a stored date later than now, such as after a clock
                ' change, also shows it.
                If Now > my_lastLaunched_time_object.AddDays(my_Days) Or my_Days = 0 Or my_lastLaunched_time_object > Now Then
                    Config_Save("lastLaunched", my_time_current_string, "", False, False)
                    Form_Donate.Show()
                End If

                Return False

            Else
                PRG_Donate = True
                Return True
            End If
        Catch ex As Exception
            Try
                ' On any failure the launch date is reset to today before verification is retried
                ' once; a second failure returns False.
                Config_Save("lastLaunched", Now.Year & "-" & Right("0" & Now.Month, 2) & "-" & Right("0" & Now.Day, 2), "", False, False)

                If Not Donate_Verify() Then
                    PRG_Donate = False

                    Form_Donate.Show()
                    Return False
                Else
                    PRG_Donate = True
                    Return True
                End If
            Catch ex1 As Exception
                PRG_Donate = False
                Return False
            End Try
        End Try

    End Function

    Private Function Donate_Verify() As Boolean

        Dim my_Email As String = Config_Read("Donate_Email", "", False)
        Dim my_TID As String = Config_Read("Donate_ID", "", False)
        Dim my_Code As String
        Dim my_Verify As String

        my_Code = Config_Read("Donate_Code", "", False)

        ' All three stored values are required before anything is checked.
        If my_Email = "" Or my_Code = "" Or my_TID = "" Then
            PRG_Donate_Last_State = "N"
            Return False
        End If

        ' A stored code equal to the MD5 of the email accepts an "E" server result as well as "D";
        ' a mismatched code accepts only "D". Paths not returning True fall through to the default
        ' False.
        If my_Code = Calculate_MD5(my_Email) Then

            ' With DAT_Command set, a matching code is accepted without contacting the server.
            If DAT_Command Then
                PRG_Donate_Last_State = "D"
                Return True
            End If

            my_Verify = Donate_Check_Email(my_Email, my_TID)
            If my_Verify = "E" Or my_Verify = "D" Then Return True
        Else
            If Donate_Check_Email(my_Email, my_TID) = "D" Then Return True
        End If

    End Function

    Public Function Donate_Check_Email(ByVal my_Email As String, ByVal my_ID As String) As String

        Dim my_Data_HINT As String
        Dim my_Return As String = ""

        Dim my_URL As String = PRV_DonateCheckURL
        Dim my_URL_Full As String = ""
        Dim my_Email_Code As String = Calculate_MD5(my_Email)
        Dim my_TID_Code As String = Calculate_MD5(my_ID)
        Dim my_URL_Full_Bypass As String = ""
        Dim my_Temp As String

        If DEBUG_MODE Then my_URL = "http://localhost:1958/donateck.aspx"

        ' Only MD5 hashes of the email and ID go out here; the program tag is PRG_Name without
        ' spaces followed by PRG_Version.
        my_URL_Full = my_URL & "?RID=" & System.Web.HttpUtility.UrlEncode(my_Email_Code) & "&PID=" & System.Web.HttpUtility.UrlEncode(my_TID_Code) & "&PRG=" & System.Web.HttpUtility.UrlEncode(PRG_Name.Replace(" ", "") & PRG_Version)
        ' The second request adds the unhashed email and ID, joined with pipes; it is sent only on
        ' the PKO and no-match branches.
        my_URL_Full_Bypass = my_URL_Full & "&REPORT=" & System.Web.HttpUtility.UrlEncode(my_Email) & "|" & System.Web.HttpUtility.UrlEncode(my_ID) & "|" & System.Web.HttpUtility.UrlEncode(PRG_Name.Replace(" ", "") & PRG_Version)

        my_Return = WEB_Get(my_URL_Full, False, False, False, False, False, False, "")

        Donate_Check_Email = ""

        my_Temp = "EM[" & my_Email_Code & "]_TID[" & my_TID_Code & "]"

        If my_Return Is Nothing Then
            GA_Report_ERR("Donate.ERR0." & my_Temp)
            PRG_Donate_Last_State = "E"
            Donate_Check_Email = "E"
            Exit Function
        End If

        ' A reply lacking the #MPS.DCK marker, or carrying the error marker, is treated the same
        ' as an unreachable server.
        If my_Return = "" Or my_Return.Contains("#MPS.ERR#") Or Not my_Return.Contains("#MPS.DCK") Then
            GA_Report_ERR("Donate.ERR1." & my_Temp)
            PRG_Donate_Last_State = "E"
            Donate_Check_Email = "E"
            Exit Function
        End If

        ' Markers are tested in order, so a reply containing both BL and OK is classed as "B". BL
        ' and PKO clear the stored code, which makes later local checks in Donate_Verify fail the
        ' MD5 match.
        If my_Return.Contains("#MPS.DCK.BL#") Then
            Config_Save("Donate_Code", "", "", False, False)
            GA_Report_LOG("Donate.BL." & my_Temp)
            PRG_Donate_Last_State = "B"
            Donate_Check_Email = "B"
        ElseIf my_Return.Contains("#MPS.DCK.PKO#") Then
            my_Data_HINT = Parse_Page_Data(my_Return, "#MPS.DCK.HINT#|#", False, False, False, True)
            Config_Save("Donate_Code", "", "", False, False)
            GA_Report_LOG("Donate.PKO." & my_Temp)
            WEB_Get(my_URL_Full_Bypass, False, False, False, False, False, False, "")
            PRG_Donate_Last_State = "I"
            ' The result is "I" followed by the hint parsed from the reply.
            Donate_Check_Email = "I" & my_Data_HINT
        ElseIf my_Return.Contains("#MPS.DCK.OK#") Then
            Config_Save("Donate_Email", my_Email, "", False, False)
            Config_Save("Donate_ID", my_ID, "", False, False)
            ' Storing the email hash as Donate_Code is what lets Donate_Verify later match it
            ' against Calculate_MD5 of the email.
            Config_Save("Donate_Code", my_Email_Code, "", False, False)
            PRG_Donate_Last_State = "D"
            Donate_Check_Email = "D"
        Else
            GA_Report_LOG("Donate.NF." & my_Temp)
            WEB_Get(my_URL_Full_Bypass, False, False, False, False, False, False, "")
            PRG_Donate_Last_State = "N"
            ' No recognised marker yields state "N" but an empty return string.
            Donate_Check_Email = ""
        End If

    End Function

End Module
