Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports Brivifen.Launcher

''' <summary>
''' One test a job, through MainWindow's own buttons and pictures, against the stand-ins in stubs/
''' served on 127.0.0.1. Each test runs in a new work folder, where the launcher's C:\altV-Brivifen\...
''' names are made.
''' </summary>
Public Class LauncherTests
    Implements IDisposable

    Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(LauncherTests).Assembly.Location), "../../../.."))
    Shared ReadOnly RepositoryServer As String = Serve(Root)
    Shared ReadOnly Settings As Global.Brivifen.Launcher.My.MySettings = Global.Brivifen.Launcher.My.MySettings.Default
    ''' <summary>
    ''' Each instance gets its own random temp folder, and the constructor makes it the current
    ''' directory, so the relative names the launcher and the tests use are created inside it and
    ''' removed again by Dispose.
    ''' </summary>
    ReadOnly Work As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ReadOnly ExplorerLog As String = Path.Combine(Work, "explorer.log")
    ReadOnly Window As New MainWindow()

    ''' <summary>
    ''' Prepends stubs/ with a ":" separator, so programs placed there are found before any of the
    ''' same name elsewhere on PATH.
    ''' </summary>
    Shared Sub New()
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Root, "stubs") & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Public Sub New()
        Directory.SetCurrentDirectory(Work)
        ' The explorer program started from stubs/ writes the folder it was given to this file,
        ' which ExplorerOpened polls.
        Environment.SetEnvironmentVariable("EXPLORER_LOG", ExplorerLog)
        ' Settings is one shared object, and some tests point these URLs elsewhere, so every test
        ' starts by resetting both.
        Settings("ClientServerUrl") = RepositoryServer & "stubs/"
        Settings("RepositoryUrl") = RepositoryServer
        Window.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' OpenForms is copied first because closing a form removes it from that collection during
        ' the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
        Directory.Delete(Work, True)
    End Sub

    <Fact>
    Public Sub StartShowsVersionAndRemovesOldFile()
        ' Per the Update window, MainWindow_Load deletes this file; showing a second MainWindow
        ' runs that Load again after the file exists.
        Dim old = Path.GetDirectoryName(Assembly.GetEntryAssembly().Location) & "\" & Window.ProductName & ".old"
        File.WriteAllText(old, "")
        Dim second As New MainWindow()
        second.Show()
        Assert.Equal("1.0.0.0", second.ToolStripStatusLabel2.Text)
        Assert.NotNull(second.PictureBox1.Image)
        Assert.NotNull(second.PictureBox2.Image)
        Assert.False(File.Exists(old))
    End Sub

    <Fact>
    Public Sub InstallDownloadsClientAndConfigOnce()
        ' Root has no client/ folder, so the first download fails and each button shows exactly
        ' one error message.
        Settings("ClientServerUrl") = RepositoryServer ' serves no client/: the first download fails
        Assert.StartsWith("altV Stable konnte nicht installiert werden: ", Click(Window.Button1).Single())
        Assert.StartsWith("altV Dev konnte nicht installiert werden: ", Click(Window.Button6).Single())
        Assert.False(Directory.Exists("C:\altV-Brivifen\stable") OrElse Directory.Exists("C:\altV-Brivifen\dev"))
        Settings("ClientServerUrl") = RepositoryServer & "stubs/"

        Assert.Equal({"altV Stable Wurde Installiert."}, Click(Window.Button1))
        Assert.Equal(File.ReadAllText(Path.Combine(Root, "stubs/client/stable/x64_win32/altv.exe")), File.ReadAllText("C:\altV-Brivifen\stable\altv.exe"))
        Assert.Equal("branch: stable", File.ReadAllText("C:\altV-Brivifen\stable\altv.cfg").Trim())
        Assert.Contains("altV-Brivifen", ExplorerOpened())
        ' Once the stable client is installed, a second click shows no message at all.
        Assert.Empty(Click(Window.Button1))

        Assert.Equal({"altV DEV Wurde Installiert."}, Click(Window.Button6))
        Assert.True(File.Exists("C:\altV-Brivifen\dev\altv.exe"))
        Assert.Equal("branch: dev", File.ReadAllText("C:\altV-Brivifen\dev\altv.cfg").Trim())
    End Sub

    <Fact>
    Public Sub OpenFolderRunsExplorerOrSaysItIsMissing()
        Directory.CreateDirectory("C:\altV-Brivifen\stable")
        Assert.Empty(Click(Window.PictureBox1))
        Assert.Contains("altV-Brivifen", ExplorerOpened())
        ' Only the stable folder was created above, so the dev picture reports the missing
        ' installation.
        Assert.Equal({"altV Dev konnte nicht gefunden werden. Bitte führe die Installation aus!"}, Click(Window.PictureBox2))
    End Sub

    <Fact>
    Public Sub ClearCacheDeletesFolderWithContents()
        Directory.CreateDirectory("C:\altV-Brivifen\stable\cache")
        File.WriteAllText(Path.Combine("C:\altV-Brivifen\stable\cache", "data.bin"), "x")
        Assert.Equal({"Der Stable Cache Ordner wurde erfolgreich gelöscht."}, Click(Window.Button2))
        Assert.False(Directory.Exists("C:\altV-Brivifen\stable\cache"))
        ' After the deletion succeeds, the same button finds no cache folder and reports that
        ' instead.
        Assert.Equal({"Der Cache Ordner wurde nicht gefunden."}, Click(Window.Button2))
        Assert.Equal({"Der Dev Cache Ordner wurde nicht gefunden."}, Click(Window.Button5))
    End Sub

    <Fact>
    Public Sub PlaySaysClientIsMissing()
        Assert.Equal({"altV Stable nicht gefunden. Bitte starte die Installation."}, Click(Window.Button3))
        Assert.Equal({"altV Dev nicht gefunden. Bitte starte die Installation."}, Click(Window.Button4))
    End Sub

    <Fact>
    Public Sub CheckUpdateComparesWithPublishedVersion()
        Dim published = Directory.CreateDirectory(Path.Combine(Work, "published")).FullName
        ' The trailing line feed checks that Update_Load trims the published text before parsing
        ' it as a Version.
        File.WriteAllText(Path.Combine(published, "version.txt"), "1.2.0.0" & vbLf)
        Settings("RepositoryUrl") = Serve(published)
        ' The Update form is expected to be open afterwards, so Single finds exactly one.
        Window.ToolStripStatusLabel3.PerformClick()
        Dim update = Application.OpenForms.OfType(Of Update).Single()
        Assert.Equal("1.0.0.0", update.Label2.Text)
        Assert.Equal("1.2.0.0", update.Label4.Text)
        Assert.Equal("Eine neue Version ist verfügbar.", update.Label5.Text)
        update.Close()

        ' Root's own version.txt is not newer than the running version, so Button1 shows a message
        ' instead of replacing the executable.
        Settings("RepositoryUrl") = RepositoryServer
        Window.ToolStripStatusLabel3.PerformClick()
        update = Application.OpenForms.OfType(Of Update).Single()
        Assert.Equal("Der Launcher ist auf dem neuesten Stand.", update.Label5.Text)
        Assert.Equal({"Der Launcher ist auf dem neuesten Stand."}, Click(update.Button1))
    End Sub

    ' Clicks a control as a user would and returns the texts of the message boxes it showed,
    ' closing each of them.
    Private Function Click(control As Control) As List(Of String)
        Dim messages As New List(Of String)
        ' The clicked control's own form is excluded so that only dialogs opened by the click are
        ' collected.
        Dim owner = control.FindForm()
        ' A message box blocks OnClick but keeps pumping messages, so this Windows Forms timer
        ' still ticks every 50 ms on the same thread and closes the box, letting the click return.
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot owner AndAlso f.Modal).ToList()
                        ' Reads a private field of the message box form by reflection; if that
                        ' type has no such field, GetField returns Nothing and the call throws.
                        messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                        box.Close()
                    Next
                End Sub
            timer.Start()
            ' OnClick is protected, so reflection raises the Click handlers synchronously;
            ' disposing the timer afterwards stops the ticks.
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
        End Using
        Return messages
    End Function

    ' The folder the Explorer stand-in was asked to open; it runs on its own, so wait for it.
    Private Function ExplorerOpened() As String
        ' Waits at most 100 × 50 ms, about 5 seconds; an empty or missing log counts as not yet
        ' written, and the empty result makes the caller's Contains fail.
        For i = 1 To 100
            Dim opened = If(File.Exists(ExplorerLog), File.ReadAllText(ExplorerLog), "")
            If opened <> "" Then Return opened
            Threading.Thread.Sleep(50)
        Next
        Return ""
    End Function

    ' Serves a folder with python3 -m http.server on 127.0.0.1 and returns its address.
    Private Shared Function Serve(folder As String) As String
        ' Port 0 lets the system choose a free port, which is released right away so that python
        ' can bind it.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        ' UseShellExecute must be False for standard error to be redirected.
        Dim server = Process.Start(New ProcessStartInfo("python3", $"-m http.server {port} --bind 127.0.0.1 --directory ""{folder}""") With {.UseShellExecute = False, .RedirectStandardError = True})
        server.BeginErrorReadLine() ' drains the request log, so a full pipe never stalls the server
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() server.Kill()
        ' Retries a connection for up to about 5 seconds until the server accepts, then returns
        ' either way.
        For i = 1 To 100
            Try
                Using New TcpClient("127.0.0.1", port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(50)
            End Try
        Next
        ' The trailing slash lets callers append "version.txt", "stubs/" or file names directly.
        Return $"http://127.0.0.1:{port}/"
    End Function
End Class
