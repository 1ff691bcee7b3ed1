Imports System.Net
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's forms as the program joins them, with its settings reset, and answers
''' the modal boxes that would otherwise wait for a person.
''' </summary>
Friend Module Harness

    ''' <summary>Disposes the program's forms, and with them its tray icons.</summary>
    Public Sub CloseForms()
        ' Mono's NotifyIcon does not join the form's container, so the form leaves its icons to
        ' the finalizer, which fails once the display is gone.
        For Each main As Form_Main In Started
            main.NotifyIcon_CPU.Dispose()
            main.NotifyIcon_GFX.Dispose()
        Next
        Started.Clear()
        With My_CPU_Monitor.My.MyProject.Forms
            .Form_Main = Nothing
            .Form_About = Nothing
            .Form_Donate = Nothing
            .Form_Bundle_Q = Nothing
        End With
    End Sub

    Private ReadOnly Started As New List(Of Form_Main)

    Public Sub Reset()
        CloseForms()
        Init_PRG_Data(Application.ExecutablePath)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\" & PRG_Name, False)
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RunKey).DeleteValue(PRG_Name, False)
        PRG_Exit = False
        PRG_Donate = False
        PRG_Donate_Last_State = ""
        GLB_Timer_CK_count = 0
        GLB_Timer_CK_onlyStats = False
    End Sub

    Public Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    ''' <summary>Resets, saves the given settings (the bundle question already seen unless one is given) and shows the main form.</summary>
    Public Function Start(ByVal ParamArray settings() As String) As Form_Main
        Reset()
        Config_Save("lastInstalledVer", PRG_Version, "", False, False)
        For i As Integer = 0 To settings.Length - 1 Step 2
            Config_Save(settings(i), settings(i + 1), "", False, False)
        Next
        Return Restart()
    End Function

    ''' <summary>Closes the main form, if open, and shows it anew with the settings as they are.</summary>
    Public Function Restart() As Form_Main
        My_CPU_Monitor.My.MyProject.Forms.Form_Main = Nothing
        Dim main As Form_Main = My_CPU_Monitor.My.MyProject.Forms.Form_Main
        Started.Add(main)
        main.Show()
        main.Timer_Update.Enabled = False
        Return main
    End Function

    Public Function Setting(ByVal key As String) As String
        Return Config_Read(key, "", False)
    End Function

    ''' <summary>Runs the action, closing each message box and bundle question it opens; returns their texts.</summary>
    Public Function Answered(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If box.GetType().Name = "MessageBoxForm" Then
                            texts.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                            box.Close()
                        ElseIf TypeOf box Is Form_Bundle_Q Then
                            texts.Add("Form_Bundle_Q")
                            box.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    Public Function IsOpen(Of T As Form)() As Boolean
        Return Application.OpenForms.OfType(Of T).Any(Function(f) f.Visible)
    End Function

    Public Sub Tick(ByVal main As Form_Main, ByVal handler As String)
        GetType(Form_Main).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {Nothing, EventArgs.Empty})
    End Sub
End Module

''' <summary>Leaves no form of the program behind a test: an icon left to the finalizer fails the run.</summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
    End Sub
End Class

''' <summary>Answers the program's requests on localhost:1958, where the Debug build sends them.</summary>
Friend Class StubServer
    Implements IDisposable

    Private ReadOnly Listener As New HttpListener()
    Public ReadOnly Answers As New Dictionary(Of String, String)
    Private ReadOnly Requests As New List(Of String)

    Public Sub New(ByVal ParamArray answers() As String)
        For i As Integer = 0 To answers.Length - 1 Step 2
            Me.Answers(answers(i)) = answers(i + 1)
        Next
        Listener.Prefixes.Add("http://localhost:1958/")
        Listener.Start()
        Listener.BeginGetContext(AddressOf Answer, Nothing)
    End Sub

    Private Sub Answer(ByVal result As IAsyncResult)
        Dim context As HttpListenerContext
        Try
            context = Listener.EndGetContext(result)
        Catch ex As Exception
            Return
        End Try
        Listener.BeginGetContext(AddressOf Answer, Nothing)

        Dim body As String = Nothing
        SyncLock Requests
            Requests.Add(context.Request.RawUrl)
            Answers.TryGetValue(context.Request.Url.AbsolutePath, body)
        End SyncLock
        If body Is Nothing Then
            context.Response.StatusCode = 404
        Else
            Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(body)
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        End If
        context.Response.Close()
    End Sub

    ''' <summary>The requests to the path, each as its path and query.</summary>
    Public Function Hits(ByVal path As String) As List(Of String)
        SyncLock Requests
            Return Requests.Where(Function(r) r.StartsWith(path)).ToList()
        End SyncLock
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Close()
    End Sub
End Class
