''' <summary>
''' Downloads an installer bundle, checks it and runs it. The form then waits until the bundle's
''' installation is detected and marks the software as registered. Loading the form starts the
''' download right away, and the install button retries it. Bundle info comes from a text page: an
''' availability flag, then the main URL, MD5 and process name keyed by Module_CPU.PRG_KEY_BUNDLE,
''' then any mirror URLs. The loop that waits for installation is stopped by the shared flag
''' DAT_Bundle_Wait (cleared when the form closes), by PRV_Cancel (set by the cancel button), or by
''' PRG_Exit.
''' </summary>
Public Class Form_Bundle
    Dim PRV_MSG_Retry As String = "Download error, click to retry"
    Dim PRV_MSG_Download As String = "Download and install the full version"
    Dim PRV_Cancel As Boolean = False
    Dim PRV_MSG_Cancel_Cancel As String = "Cancel"
    Dim PRV_MSG_Cancel_Close As String = "Close"
    Dim PRV_Height_Proxy As Integer = 285
    Dim PRV_Height As Integer = 192

    Private Sub Form_Bundle_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing the flag here makes the registry polling loop in Button_Install_Bundle_Click
        ' return on its next pass.
        DAT_Bundle_Wait = False
    End Sub

    Private Sub Form_Bundle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set before the download starts, because the polling loop exits as soon as this is False.
        DAT_Bundle_Wait = True
        PRV_Cancel = False
        Button_Cancel.Text = PRV_MSG_Cancel_Cancel

        Me.Icon = Form_Main.Icon
        Me.Text = PRG_Name & " - FULL version download"
        ' The form is shown and painted before the synchronous download begins, so the window is
        ' visible while it runs.
        Me.Show()
        Application.DoEvents()

        Call Button_Install_Bundle_Click(Nothing, Nothing)
       
    End Sub

    Private Sub Button_Install_Bundle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Install_Bundle.Click
        Button_Cancel.Text = PRV_MSG_Cancel_Cancel
        PRV_Cancel = False

        Dim tmp_url As String
        Dim tmp_to_download_universal As String
        Dim tmp_to_download_appsite As String
        Dim tmp_page_data As String
        Dim tmp_main_key As String
        Dim md5 As String
        Dim process As String
        Dim tmp_download_url As String
        Dim tmp_download_urls As ArrayList
        Dim tmp_download_ok As Boolean
        Dim tmp_download_error As Boolean

        'path temp file
        Dim tmp_tmp_path As String = get_Temp_Dir()
        Dim tmp_filepath As String = ""
        tmp_to_download_universal = "http://www.downloads.example/dataupd/bundlebase.z"
        tmp_to_download_appsite = WEB_BundleAPP_URL
        ProgressBar_DWL.Visible = True
        ProgressBar_DWL.Value = 0
        If DEBUG_MODE Then
            tmp_to_download_universal = "http://localhost:1958/dataupd/bundlebase.z"
            tmp_to_download_appsite = "http://localhost:1958/data/bundleapp.txt"
        End If
        ' get_Temp_Dir returns an empty string on failure, so there is nowhere to save the file
        ' and the method stops early.
        If tmp_tmp_path = "" Then
            my_MsgBox("Cannot create temp directory, verify the log.", MessageBoxIcon.Error, False)
            Button_Cancel.Text = PRV_MSG_Cancel_Close
            Exit Sub
        End If
        tmp_filepath = tmp_tmp_path & "bundleapp.exe"

        Button_Install_Bundle.Enabled = False
        Button_Install_Bundle.Text = "Downloading bundle info..."


        'proxy init
        Dim tmp_proxy_url As String
        ' The proxy is only set up when a host is typed in; the port is appended as "host:port"
        ' only if it is given.
        If TB_Proxy_URL.Text <> "" Then
            tmp_proxy_url = TB_Proxy_URL.Text
            If TB_Proxy_Port.Text <> "" Then tmp_proxy_url = tmp_proxy_url & ":" & TB_Proxy_Port.Text
            WEB_InitProxy(tmp_proxy_url, TB_Proxy_User.Text, TB_Proxy_Password.Text)
        End If

        'scarica file 
        tmp_page_data = WEB_Get(tmp_to_download_appsite, False, False, False, False, True)

        'clean 
        tmp_url = ""
        md5 = ""
        process = ""
        tmp_main_key = ""
        tmp_download_urls = New ArrayList()
        tmp_download_error = False


        'estrai dati 
        If tmp_page_data Is Nothing Then
            tmp_page_data = ""
        End If

        tmp_main_key = Parse_Page_Data(tmp_page_data, "#bundle.available:|#", False, False, False, True)

        ' Only an explicit "N" stops here. A missing flag falls through and the download is still
        ' attempted.
        If tmp_main_key.ToUpper = "N" Then
            my_MsgBox("Sorry, currently there is no advertiser bundle available to download." & vbNewLine & vbNewLine & "Try again tomorrow.", MessageBoxIcon.Exclamation, False)
            Button_Cancel.Text = PRV_MSG_Cancel_Close
            Button_Install_Bundle.Enabled = True
            Button_Install_Bundle.Text = PRV_MSG_Download
            Exit Sub
        End If

        tmp_url = Parse_Page_Data(tmp_page_data, "#bundle.url." & Module_CPU.PRG_KEY_BUNDLE & ":|#", False, False, False, True)
        md5 = Parse_Page_Data(tmp_page_data, "#bundle.md5." & Module_CPU.PRG_KEY_BUNDLE & ":|#", False, False, False, True)
        process = Parse_Page_Data(tmp_page_data, "#bundle.proc." & Module_CPU.PRG_KEY_BUNDLE & ":|#", False, False, False, True)

        'default url (in caso di errore sul sito Web)
        If tmp_url = "" Then
            tmp_url = tmp_to_download_universal
        End If

        'default process 
        If process = "" Then
            process = "biclient.exe"
        End If

        'estrai eventuali mirror
        Dim page_data As String = tmp_page_data
        ' The main URL always comes first, so mirrors are only tried after it.
        tmp_download_urls.Add(tmp_url)
        Do
            ' Unlike the other lookups, this one passes True as its third argument. The loop ends
            ' only when Parse_Page_Data returns an empty string.
            tmp_download_url = Parse_Page_Data(page_data, "#bundle.url." & Module_CPU.PRG_KEY_BUNDLE & ".mirror:|#", True, False, False, True)
            If tmp_download_url = "" Then Exit Do
            tmp_download_urls.Add(tmp_download_url)
            Application.DoEvents()
        Loop

        tmp_download_ok = False
        tmp_download_url = ""

        Button_Install_Bundle.Text = "Downloading... please wait..."
        For Each tmp_download_url In tmp_download_urls
            ' A non-Nothing result from WEB_Download stops the loop and leaves tmp_download_ok
            ' False, which leads to the file check and launch below. If every URL returns Nothing,
            ' the flag ends up True and the proxy/retry branch runs instead.
            If WEB_Download(tmp_download_url, tmp_filepath, False, ProgressBar_DWL, False, False, False, False, True) Is Nothing = False Then
                tmp_download_ok = False
                Exit For
            Else
                tmp_download_ok = True
            End If
            Application.DoEvents()
        Next

        ProgressBar_DWL.Visible = True
        If tmp_download_ok = False Then

            'verifica esistenza file 
            If IO.File.Exists(tmp_filepath) = False Then
                my_MsgBox("ERROR bundle file " & tmp_url & " not found, verify the log!", MessageBoxIcon.Error, False)
                tmp_download_error = True
            Else

                'verififca integrita
                Try
                    ' An empty MD5 skips the check. The hash is compared as a Base64 string, so
                    ' the page value must use that encoding, not hex. An exception while hashing
                    ' is caught and leaves tmp_download_error unset.
                    If md5 <> "" Then
                        Dim MD5Provider As New System.Security.Cryptography.MD5CryptoServiceProvider
                        Dim FileStream As New IO.FileStream(tmp_filepath, IO.FileMode.Open, IO.FileAccess.Read)
                        Dim MD5Base64String As String = Convert.ToBase64String(MD5Provider.ComputeHash(FileStream))
                        FileStream.Close()

                        If MD5Base64String <> md5 Then
                            my_MsgBox("ERROR: bundle file has not been downloaded correctly, please retry!", MessageBoxIcon.Error, False)
                            tmp_download_error = True
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If

            If tmp_download_error Then
                Button_Install_Bundle.Text = PRV_MSG_Retry
            Else

                'lancia bundle
                Button_Install_Bundle.Text = "Waiting bundle installation..."
                Config_Save("BIlicense", "", "", True)
                ' Snapshot of every subkey name under HKCU\Software, joined into one string. Any
                ' later change to this list counts as an installation.
                Dim regstart As String = Join(My.Computer.Registry.CurrentUser.OpenSubKey("Software", False).GetSubKeyNames)


                Dim reg_ok As Boolean = False
                ' Process.Start returns at once, so installation is detected by polling below, not
                ' by waiting for the process to finish.
                Diagnostics.Process.Start(tmp_filepath)

                Do
                    Dim regnow As String = Join(My.Computer.Registry.CurrentUser.OpenSubKey("Software", False).GetSubKeyNames)
                    Dim bi_filename As String = Registry_ReadKey("HKEY_CURRENT_USER\Software\BI\", "biu_filename")
                    Dim bi_path As String = Registry_ReadKey("HKEY_CURRENT_USER\Software\BI\", "biu_path")
                    ' Success needs both values to be non-Nothing and non-empty, and the file they
                    ' name must exist on disk.
                    If bi_filename Is Nothing = False And bi_path Is Nothing = False Then
                        If bi_filename <> "" And bi_path <> "" Then
                            If IO.File.Exists(bi_path & "\" & bi_filename) Then
                                reg_ok = True
                            End If
                        End If
                    End If

                    If reg_ok Or regstart <> regnow Then
                        Donate_Bundle_Verify(True)
                        Donate_Check(0)
                        my_MsgBox("Thank you so much, software registered!", MessageBoxIcon.Information, False)
                        Form_Main.Donate_Set()
                        Me.Close()
                        Exit Sub
                    End If

                    ' DoEvents keeps the form responsive, and the 50 ms sleep sets the polling
                    ' rate. Clicks on cancel or close are handled here and seen by the exit check
                    ' below.
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)

                    'uscita 
                    If Me.Visible = False Or DAT_Bundle_Wait = False Or PRV_Cancel Or PRG_Exit Then
                        Exit Sub
                    End If

                Loop
            End If

        Else
            If WEB_Error_Proxy Then
                my_MsgBox("Proxy error, cannot download software bundle." & vbNewLine & vbNewLine & "You need to insert proxy info!", MessageBoxIcon.Error, False)
                ' Makes the form taller (PRV_Height_Proxy) after a proxy failure.
                Me.Height = PRV_Height_Proxy
            End If

            Button_Cancel.Text = PRV_MSG_Cancel_Close
            Button_Install_Bundle.Text = PRV_MSG_Retry
        End If


        Button_Install_Bundle.Enabled = True
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Button_Install_Bundle.Enabled = True
        Button_Install_Bundle.Text = PRV_MSG_Download
        PRV_Cancel = True

        ' The first click while the caption reads "Cancel" only sets PRV_Cancel and switches the
        ' caption to "Close". A second click closes the form.
        If Button_Cancel.Text = PRV_MSG_Cancel_Close Then
            Me.Close()
        Else
            Button_Cancel.Text = PRV_MSG_Cancel_Close
        End If
    End Sub
End Class
