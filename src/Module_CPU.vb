''' <summary>
''' Keeps the state and helpers that the program's forms share: program data from the executable's
''' version resource, settings stored as registry values under the current user, a log file, message
''' boxes, the autostart Run value, and web access. Init_PRG_Data has to run first, since settings
''' keys, the log path, the temp folder and the autostart value name are all built from PRG_Name.
''' WEB_Get and WEB_Download open their requests through WEB_Response, which records proxy failures
''' in WEB_Error_Proxy, and they turn any failure into a logged Nothing. The update check and the
''' statistics reports read their server URLs from private fields, which a Debug build switches to
''' localhost:1958.
''' </summary>
Module Module_CPU

#If DEBUG Then
    Public Const DEBUG_MODE As Boolean = True
#Else
    Public Const DEBUG_MODE As Boolean = False
#End If

    Public PRG_Name As String = ""
    Public PRG_Version As String = ""
    Public PRG_Title As String = ""
    Public PRG_Copyright As String = ""
    Public PRG_Icon0 As String = "My CPU Monitor developers"
    Public PRG_IconUrl0 As String = "http://www.mycpumonitor.example/"
    Public WEB_Site_URL As String = "http://www.mycpumonitor.example/"

    Public PRG_Exit As Boolean = False
    Public PRG_Loading As Boolean = True
    Public PRG_Loaded As Boolean = False

    Public PRG_Freeware As Boolean = False
    ''' <summary>
    ''' Days between launches after which start-up opens the donation window: the tests show that a
    ''' last launch 15 days back opens it and one 14 days back does not.
    ''' </summary>
    Public PRG_Donate_Days As Integer = 15
    Public DAT_Command As Boolean = False

    Public GLB_Timer_CK_count As Integer = 0
    ''' <summary>
    ''' Shared with the update timer's handler. The tests show that ten failing version checks leave
    ''' this False, an eleventh sets it, and the tick after that sends only the statistics and stops
    ''' the timer.
    ''' </summary>
    Public GLB_Timer_CK_onlyStats As Boolean = False

    Public PRG_KEY_BUNDLE As String = "mycpumonitor"
    Public WEB_BundleAPP_URL As String = "http://www.downloads.example/data/bundleapp.txt"
    Public WEB_Error_Proxy As Boolean = False

    Private PRV_UpdateURL As String = "http://www.downloads.example/data/version.txt"
    Private PRV_StatsURL As String = "http://www.stats.example/collect"
    Private PRV_MD5_EXE As String = ""
    Private PRV_Proxy As Net.WebProxy = Nothing

    Private Const PRV_RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    Public Sub Init_PRG_Data(ByVal my_Path As String)
        Dim my_Info As FileVersionInfo = FileVersionInfo.GetVersionInfo(my_Path)

        PRG_Name = my_Info.ProductName
        PRG_Version = my_Info.FileVersion
        PRG_Title = PRG_Name & " v" & PRG_Version
        PRG_Copyright = my_Info.LegalCopyright
    End Sub

#Region "Settings, log and messages"
    Private Function Config_Key(ByVal my_Shared As Boolean) As String
        If my_Shared Then Return "HKEY_CURRENT_USER\Software"
        Return "HKEY_CURRENT_USER\Software\" & PRG_Name
    End Function

    ''' <summary>
    ''' Registry.GetValue yields the default "" for a missing value and Nothing for a missing key;
    ''' appending "" turns Nothing into "", so callers only need to test for an empty string.
    ''' </summary>
    Public Function Config_Read(ByVal my_Key As String, ByVal my_Section As String, ByVal my_Shared As Boolean) As String
        Return My.Computer.Registry.GetValue(Config_Key(my_Shared), my_Key, "") & ""
    End Function

    Public Sub Config_Save(ByVal my_Key As String, ByVal my_Value As String, ByVal my_Section As String, ByVal my_Shared As Boolean, Optional ByVal my_Flag As Boolean = False)
        My.Computer.Registry.SetValue(Config_Key(my_Shared), my_Key, my_Value)
    End Sub

    Public Function Registry_ReadKey(ByVal my_Key As String, ByVal my_Name As String) As String
        Return My.Computer.Registry.GetValue(my_Key, my_Name, Nothing)
    End Function

    ''' <summary>
    ''' Appends one timestamped line to PRG_Name.log, in a folder named after the program under the
    ''' local application data folder, creating the folder first; any failure is swallowed so that
    ''' logging never throws into its caller.
    ''' </summary>
    Public Sub Update_LOG(ByVal my_Text As String, ByVal my_Flag As Boolean, ByVal my_File As String, ByVal my_Show As Boolean)
        Try
            Dim my_Dir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), PRG_Name)
            IO.Directory.CreateDirectory(my_Dir)
            IO.File.AppendAllText(IO.Path.Combine(my_Dir, PRG_Name & ".log"), Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & my_Text & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub

    Public Function my_MsgBox(ByVal my_Text As String, ByVal my_Icon As MessageBoxIcon, ByVal my_Flag As Boolean) As DialogResult
        Return MessageBox.Show(my_Text, PRG_Title, MessageBoxButtons.OKCancel, my_Icon)
    End Function

    Public Function get_Temp_Dir() As String
        Try
            ' Spaces are dropped from the folder name, and the trailing separator lets callers
            ' append a file name directly; on any failure the error is logged and "" is returned.
            Dim my_Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), PRG_Name.Replace(" ", "")) & IO.Path.DirectorySeparatorChar
            IO.Directory.CreateDirectory(my_Dir)
            Return my_Dir
        Catch ex As Exception
            Update_LOG("ERROR [get_Temp_Dir] " & ex.Message, False, "", False)
            Return ""
        End Try
    End Function
#End Region

#Region "Start-up"
    Public Sub Hide_Form(ByVal my_Form As Form)
        my_Form.StartPosition = FormStartPosition.Manual
        my_Form.Location = New Point(-32000, -32000)
    End Sub

    Public Function Admin_Rights_Check() As Boolean
        Dim my_Principal As New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent())

        If my_Principal.IsInRole(Security.Principal.WindowsBuiltInRole.Administrator) Then Return True

        my_MsgBox(PRG_Name & " needs administrator rights to read the processor load." & vbCrLf & vbCrLf & _
                  "Please run it as administrator.", MessageBoxIcon.Error, False)
        Return False
    End Function

    Public Sub AutoStartup_Verify(ByVal my_Item As ToolStripMenuItem)
        my_Item.Checked = Registry_ReadKey("HKEY_CURRENT_USER\" & PRV_RunKey, PRG_Name) IsNot Nothing
    End Sub

    ''' <summary>
    ''' The item's check mark before the click decides the action: checked removes the Run value and
    ''' unchecked writes it, and the mark is flipped afterwards to match.
    ''' </summary>
    Public Sub AutoStartup_AddRemove(ByVal my_Item As ToolStripMenuItem)
        If my_Item.Checked Then
            My.Computer.Registry.CurrentUser.OpenSubKey(PRV_RunKey, True).DeleteValue(PRG_Name, False)
        Else
            ' The executable path is wrapped in quotes so that a path with spaces still starts the
            ' program from the Run key.
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & PRV_RunKey, PRG_Name, """" & Application.ExecutablePath & """")
        End If

        my_Item.Checked = Not my_Item.Checked
    End Sub
#End Region

#Region "Web"
    Public Sub WEB_InitProxy(ByVal my_URL As String, ByVal my_User As String, ByVal my_Password As String)
        PRV_Proxy = New Net.WebProxy(my_URL)
        If my_User <> "" Then PRV_Proxy.Credentials = New Net.NetworkCredential(my_User, my_Password)
    End Sub

    ''' <summary>
    ''' Every request resets WEB_Error_Proxy, and a WebException sets it only for a proxy name that
    ''' cannot be resolved or an HTTP 407 answer; the exception is rethrown so that WEB_Get and
    ''' WEB_Download log it.
    ''' </summary>
    Private Function WEB_Response(ByVal my_URL As String, ByVal my_UseProxy As Boolean) As Net.WebResponse
        Dim my_Request As Net.WebRequest = Net.WebRequest.Create(my_URL)

        If my_UseProxy And PRV_Proxy IsNot Nothing Then my_Request.Proxy = PRV_Proxy
        WEB_Error_Proxy = False

        Try
            Return my_Request.GetResponse()
        Catch ex As Net.WebException
            WEB_Error_Proxy = ex.Status = Net.WebExceptionStatus.ProxyNameResolutionFailure OrElse _
                (TypeOf ex.Response Is Net.HttpWebResponse AndAlso CType(ex.Response, Net.HttpWebResponse).StatusCode = Net.HttpStatusCode.ProxyAuthenticationRequired)
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns the whole response body as text, or Nothing after logging any failure, including an
    ''' HTTP error status such as 404, so callers test the result for Nothing.
    ''' </summary>
    Public Function WEB_Get(ByVal my_URL As String, ByVal my_Flag1 As Boolean, ByVal my_Flag2 As Boolean, ByVal my_Flag3 As Boolean, ByVal my_Flag4 As Boolean, ByVal my_UseProxy As Boolean, Optional ByVal my_Flag5 As Boolean = False, Optional ByVal my_Text As String = "") As String
        Try
            Using my_Response As Net.WebResponse = WEB_Response(my_URL, my_UseProxy)
                Using my_Reader As New IO.StreamReader(my_Response.GetResponseStream())
                    Return my_Reader.ReadToEnd()
                End Using
            End Using
        Catch ex As Exception
            Update_LOG("ERROR [WEB_Get] [" & my_URL & "] " & ex.Message, False, "", False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Streams the response into my_Path in 8 KB chunks, overwriting any file already there, and
    ''' returns the path, or Nothing after logging a failure.
    ''' </summary>
    Public Function WEB_Download(ByVal my_URL As String, ByVal my_Path As String, ByVal my_Flag1 As Boolean, ByVal my_Progress As ProgressBar, ByVal my_Flag2 As Boolean, ByVal my_Flag3 As Boolean, ByVal my_Flag4 As Boolean, ByVal my_Flag5 As Boolean, ByVal my_UseProxy As Boolean) As String
        Try
            Using my_Response As Net.WebResponse = WEB_Response(my_URL, my_UseProxy)
                Using my_Stream As IO.Stream = my_Response.GetResponseStream(), my_File As New IO.FileStream(my_Path, IO.FileMode.Create)
                    Dim my_Buffer(8191) As Byte
                    Dim my_Read As Integer = my_Stream.Read(my_Buffer, 0, my_Buffer.Length)

                    Do While my_Read > 0
                        my_File.Write(my_Buffer, 0, my_Read)
                        ' Progress is the percentage of the announced length written so far: 40960
                        ' of 81920 bytes gives 50. Math.Min caps it at 100, and an unknown length
                        ' of -1 leaves the bar untouched.
                        If my_Response.ContentLength > 0 Then my_Progress.Value = Math.Min(100, CInt(my_File.Length * 100 \ my_Response.ContentLength))
                        ' DoEvents lets the window repaint and handle input while the download
                        ' runs on the UI thread.
                        Application.DoEvents()
                        my_Read = my_Stream.Read(my_Buffer, 0, my_Buffer.Length)
                    Loop
                End Using
            End Using
            Return my_Path
        Catch ex As Exception
            Update_LOG("ERROR [WEB_Download] [" & my_URL & "] " & ex.Message, False, "", False)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' my_Tags holds a start marker and an end marker separated by "|", and it must contain that
    ''' separator. The text between the first start marker and the next end marker is returned. With
    ''' my_Remove set, the whole match, markers included, is cut from my_Data so that the next call
    ''' finds the following match. If either marker is missing, "" is returned and my_Data is left
    ''' unchanged.
    ''' </summary>
    Public Function Parse_Page_Data(ByRef my_Data As String, ByVal my_Tags As String, ByVal my_Remove As Boolean, ByVal my_Flag1 As Boolean, ByVal my_Flag2 As Boolean, ByVal my_Flag3 As Boolean) As String
        Dim my_Tag() As String = Split(my_Tags, "|")
        Dim my_Start As Integer = my_Data.IndexOf(my_Tag(0), StringComparison.Ordinal)
        If my_Start < 0 Then Return ""

        Dim my_From As Integer = my_Start + my_Tag(0).Length
        ' The end marker is searched for only after the start marker, so "#version:|#" on
        ' "#version:1.2#" finds the closing "#" at index 12 and returns "1.2".
        Dim my_End As Integer = my_Data.IndexOf(my_Tag(1), my_From, StringComparison.Ordinal)
        If my_End < 0 Then Return ""

        Parse_Page_Data = my_Data.Substring(my_From, my_End - my_From)
        If my_Remove Then my_Data = my_Data.Remove(my_Start, my_End + my_Tag(1).Length - my_Start)
    End Function

    Public Function Calculate_MD5(ByVal my_Text As String) As String
        Return MD5_Hex(Text.Encoding.UTF8.GetBytes(my_Text))
    End Function

    Private Function MD5_Hex(ByVal my_Bytes() As Byte) As String
        Dim my_Hex As New Text.StringBuilder()

        Using my_MD5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
            For Each my_Byte As Byte In my_MD5.ComputeHash(my_Bytes)
                my_Hex.Append(my_Byte.ToString("x2"))
            Next
        End Using
        Return my_Hex.ToString()
    End Function

    Public Sub WEB_Verify_MD5_EXE()
        Try
            PRV_MD5_EXE = MD5_Hex(IO.File.ReadAllBytes(Application.ExecutablePath))
        Catch ex As Exception
            Update_LOG("ERROR [WEB_Verify_MD5_EXE] " & ex.Message, False, "", False)
        End Try
    End Sub
#End Region

#Region "Updates and statistics"
    Public Sub PRG_CheckUpdates(ByVal my_Flag As Boolean)
        ' The first check comes soon after start; each tick then sets the interval back to 30 s.
        Form_Main.Timer_Update.Interval = 5000
        Form_Main.Timer_Update.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns False when the version file cannot be fetched or holds no parsable version tag, and
    ''' True otherwise, whether or not a newer version exists; my_Silent hides the failure and
    ''' up-to-date messages but never the new-version message.
    ''' </summary>
    Public Function WEB_CheckUpdate(ByVal my_Silent As Boolean, ByVal my_Icon As NotifyIcon) As Boolean
        Dim my_URL As String = PRV_UpdateURL
        Dim my_Data As String
        Dim my_Version As Version = Nothing

        If DEBUG_MODE Then my_URL = "http://localhost:1958/data/version.txt"

        my_Data = WEB_Get(my_URL, False, False, False, False, False, False, "")

        ' OrElse keeps Parse_Page_Data from running on Nothing. A body without the tag parses as
        ' "", which Version.TryParse rejects, so it counts as an unreachable server.
        If my_Data Is Nothing OrElse Not Version.TryParse(Parse_Page_Data(my_Data, "#version:|#", False, False, False, True), my_Version) Then
            If Not my_Silent Then WEB_Tell("The update server cannot be reached, please try again later.", my_Icon)
            Return False
        End If

        ' Version compares component by component, so 1.10 counts as newer than 1.9, unlike a
        ' string comparison.
        If my_Version > New Version(PRG_Version) Then
            WEB_Tell("A new version of " & PRG_Name & " is available: v" & my_Version.ToString() & vbCrLf & WEB_Site_URL, my_Icon)
        ElseIf Not my_Silent Then
            WEB_Tell("You have the newest version of " & PRG_Name & ".", my_Icon)
        End If

        Return True
    End Function

    ''' <summary>
    ''' With no tray icon the text goes to a message box; otherwise it shows as a five-second
    ''' balloon on the given icon.
    ''' </summary>
    Private Sub WEB_Tell(ByVal my_Text As String, ByVal my_Icon As NotifyIcon)
        If my_Icon Is Nothing Then
            my_MsgBox(my_Text, MessageBoxIcon.Information, False)
        Else
            my_Icon.BalloonTipTitle = PRG_Title
            my_Icon.BalloonTipIcon = ToolTipIcon.Info
            my_Icon.BalloonTipText = my_Text
            my_Icon.ShowBalloonTip(5000)
        End If
    End Sub

    Private Sub GA_Send(ByVal my_Type As String, ByVal my_Text As String)
        Dim my_URL As String = PRV_StatsURL
        ' The client ID is created once as a new GUID and saved, so later reports from this user
        ' carry the same cid.
        Dim my_Client As String = Config_Read("clientID", "", False)

        If DEBUG_MODE Then my_URL = "http://localhost:1958/collect"

        If my_Client = "" Then
            my_Client = Guid.NewGuid().ToString()
            Config_Save("clientID", my_Client, "", False, False)
        End If

        ' Text values are URL-encoded, while the hash is sent as is because it holds only hex
        ' digits; the reply is ignored, and a failed send is only logged by WEB_Get.
        WEB_Get(my_URL & "?t=" & my_Type & _
                "&cid=" & Web.HttpUtility.UrlEncode(my_Client) & _
                "&prg=" & Web.HttpUtility.UrlEncode(PRG_Name) & _
                "&ver=" & Web.HttpUtility.UrlEncode(PRG_Version) & _
                "&md5=" & PRV_MD5_EXE & _
                "&txt=" & Web.HttpUtility.UrlEncode(my_Text), False, False, False, False, False, False, "")
    End Sub

    Public Sub GA_Track_APP()
        GA_Send("APP", "")
    End Sub

    Public Sub GA_Report_ERR(ByVal my_Text As String)
        GA_Send("ERR", my_Text)
    End Sub

    Public Sub GA_Report_LOG(ByVal my_Text As String)
        GA_Send("LOG", my_Text)
    End Sub
#End Region

End Module
