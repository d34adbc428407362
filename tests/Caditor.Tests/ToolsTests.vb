Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>A plug-in as Starting finds one: this assembly's public type Caditor.Tests.Clugs.</summary>
Public Class Clugs
    Implements Global.Clugs.IPlugin
    ''' <summary>
    ''' This is shared so the test can read what Show received without holding the plug-in object.
    ''' </summary>
    Public Shared Shown As String
    Private owner As Global.Clugs.IPluginHost
    Public ReadOnly Property Name As String Implements Global.Clugs.IPlugin.Name
        Get
            Return "Test Clug"
        End Get
    End Property
    Public Property Host As Global.Clugs.IPluginHost Implements Global.Clugs.IPlugin.Host
        Get
            Return owner
        End Get
        Set(ByVal value As Global.Clugs.IPluginHost)
            owner = value
            ' Setting the host is when the plug-in registers itself with it.
            owner.Register(Me)
        End Set
    End Property
    Public Property ctxt As String Implements Global.Clugs.IPlugin.ctxt
    Public Property path As String Implements Global.Clugs.IPlugin.path
    Public Property rich As String Implements Global.Clugs.IPlugin.rich
    Public Sub Show() Implements Global.Clugs.IPlugin.Show
        ' Show copies the text the host put into ctxt.
        Shown = ctxt
    End Sub
End Class

Public Class ToolsTests
    ''' <summary>
    ''' The maker's sites, reached as the program's proxy: each request gets the same answer and is
    ''' kept as "host/path query+body". Once disposed, the proxy still points here: the site is down.
    ''' </summary>
    Private Class Site
        Implements IDisposable
        ''' <summary>
        ''' The serving thread adds to this list under its lock.
        ''' </summary>
        Public ReadOnly Received As New List(Of String)
        Private ReadOnly listener As New HttpListener()
        Private ReadOnly answer As Byte()

        Public Sub New(ByVal answer As String)
            Me.answer = Text.Encoding.UTF8.GetBytes(answer)
            Dim port As Integer = FreePort()
            ' Listening on every host name matters because proxied requests keep the target site's
            ' own host.
            listener.Prefixes.Add("http://*:" & port & "/")
            listener.Start()
            ' Pointing the default proxy here sends the program's web requests to this listener.
            ' The request URL then keeps the real host, so Received can record it.
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port & "/")
            Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
            t.Start()
        End Sub

        Private Sub Serve()
            Try
                While True
                    ' After Dispose closes the listener, GetContext throws, and the empty Catch
                    ' ends the thread quietly.
                    Dim c As HttpListenerContext = listener.GetContext()
                    Dim u As Uri = c.Request.Url
                    SyncLock Received
                        ' Each entry is host plus path, a space, then the query followed by the
                        ' request body.
                        Received.Add(u.Host & u.AbsolutePath & " " & u.Query & New StreamReader(c.Request.InputStream).ReadToEnd())
                    End SyncLock
                    ' Every request gets the same answer, whatever it asks for.
                    c.Response.OutputStream.Write(answer, 0, answer.Length)
                    c.Response.Close()
                End While
            Catch
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The proxy still points at this port, so later requests fail as if the site were
            ' down.
            listener.Close()
        End Sub
    End Class

    Private Shared Function FreePort() As Integer
        ' Port 0 lets the system choose a free port. It is stopped at once so that the caller can
        ' bind it.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>
    ''' This pumps the message loop while it waits, so work that finishes through window events can
    ''' complete. It gives up after ten seconds and leaves the assertions to report.
    ''' </summary>
    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim until As DateTime = DateTime.Now.AddSeconds(10)
        While Not done() AndAlso DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(50)
        End While
    End Sub

    <Fact>
    Public Sub BuildAndRunSavesTheTextBeforeTheBuild()
        Dim p As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
        File.WriteAllText(p, "old")
        ' The build command holds a [name] placeholder, which is expected to become the file name.
        Dim m = OpenMain("misc", "dcomp", "no", "misc", "build", "echo [name]")
        Try
            CallPrivate(m, "OpenFile", p)
            m.Box.Text = "new"
            ' Mono can't start the batch file (see the README).
            Try
                CallPrivate(m, "BRun", Nothing, Nothing)
            Catch ex As ComponentModel.Win32Exception
            End Try
            ' The box's new text reached the disk before the build was attempted.
            Assert.Equal("new", File.ReadAllText(p))
            ' The batch file under tmp beside the exe holds the command with the file's name
            ' filled in.
            Assert.Equal("echo " & Path.GetFileName(p), File.ReadAllText(Path.Combine(Application.StartupPath, "tmp", "build.bat")))
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub InstallRegistersAndFailsWithTheSiteDown()
        ' Start.Main is reached by reflection and given one argument, f.
        Dim start As Reflection.MethodInfo = GetType(Caditor.Main).Assembly.GetType("Caditor.Start").GetMethod("Main")
        Using site As New Site("OK")
            ' With the site up, it returns 0 after a single request that carries the version as
            ' its query.
            Assert.Equal(0, start.Invoke(Nothing, {New String() {"f"}}))
            Assert.Equal({"www.cadhost.example/cad/inst.php v=1.0.0"}, site.Received)
        End Using
        ' Once the site is gone, the same call returns 1.
        Assert.Equal(1, start.Invoke(Nothing, {New String() {"f"}}))
    End Sub

    <Fact>
    Public Sub StartReportsUsageAndChecksQuietlyWhenUpToDate()
        Using site As New Site("100")
            AnswerDialogs()
            ' Usage reporting and the update check are both switched on for this start.
            Dim m = OpenMain("startup", "usage", "yes", "startup", "updater", "yes")
            Try
                ' Both startup requests must arrive and st must read false before the checks run.
                WaitFor(Function() site.Received.Count = 2 AndAlso Not CBool(GetPrivate(m, "st")))
                Assert.Contains("www.usage-stats.example/cad/use.php ?a=1&b=0", site.Received)
                Assert.Contains("www.cadhost.example/cad/version.txt ", site.Received)
                ' With the site answering 100, neither startup check opened a window.
                Assert.Empty(Seen)
            Finally
                m.Dispose()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub UpdaterTellsOfANewerVersionOrThatThisIsNewest()
        Dim m = OpenMain()
        Try
            ' Each case pairs the site's answer with the title of the box it should raise.
            For Each c In {New With {.Newest = "999", .Title = "New Version"}, New With {.Newest = "100", .Title = "Up To Date"}}
                Using site As New Site(c.Newest)
                    AnswerDialogs(DialogResult.OK)
                    CallPrivate(m, "CheckUpd", Nothing, Nothing)
                    Assert.Equal({c.Title}, Seen)
                End Using
            Next
            AnswerDialogs(DialogResult.OK)
            CallPrivate(m, "CheckUpd", Nothing, Nothing)
            ' Outside the Using block the site is down, so the check raises an error box instead.
            Assert.Equal({"Updater Error"}, Seen)
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub FeedbackUnderTenCharactersIsRefusedAndALongerOneIsSent()
        Dim m = OpenMain()
        Try
            Using site As New Site("Thanks")
                ' Feedback opens its form without blocking, so the form is found among the open
                ' forms.
                CallPrivate(m, "Feedback", Nothing, Nothing)
                Dim f As Caditor.Feed = Application.OpenForms.OfType(Of Caditor.Feed)().Single()
                Dim box As TextBox = GetPrivate(f, "DescBox")
                ' These nine characters are one short of the ten-character minimum.
                box.Text = "too short"
                AnswerDialogs(DialogResult.OK)
                CallPrivate(f, "Submit", Nothing, Nothing)
                Assert.Equal({"Too Short"}, Seen)
                ' The refused text sent nothing to the site.
                Assert.Empty(site.Received)
                box.Text = "long enough"
                CallPrivate(f, "Submit", Nothing, Nothing)
                ' The accepted text is sent form-encoded, with its space as a plus, and the form
                ' then closes.
                Assert.Contains("body=long+enough", site.Received.Single())
                Assert.True(f.IsDisposed)
            End Using
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LanguageFileTranslatesTheMenusAndDefaultRestoresThem()
        ' Starting with Deutsch applies that language file to the menus.
        Dim m = OpenMain("global", "lang", "Deutsch")
        Try
            Dim ini As Caditor.IniFile = GetPrivate(m, "i")
            Dim fileMenu As ToolStripMenuItem = GetPrivate(m, "FileMenu")
            Dim setup As ToolStripMenuItem = GetPrivate(m, "ItemPSetup")
            Assert.Equal("Datei", fileMenu.Text)
            ini.IniWrite("global", "lang", "Default")
            ' ReadSett reads the settings again and puts back the menu texts for Default.
            CallPrivate(m, "ReadSett")
            Assert.Equal("File", fileMenu.Text)
            Assert.Equal("Page Setup", setup.Text)
            ' A language whose file is missing is reported and set back to Default.
            ini.IniWrite("global", "lang", "Missing")
            AnswerDialogs(DialogResult.OK)
            ' A missing language file raises one error box and writes Default back to the INI
            ' file.
            CallPrivate(m, "ReadSett")
            Assert.Equal({"Cadl Error"}, Seen)
            Assert.Equal("Default", ini.IniRead("global", "lang"))
        Finally
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PluginBesideTheExeIsListedAndGetsTheText()
        Dim m = OpenMain()
        Try
            m.Box.Text = "text for the plug-in"
            Dim menu As ToolStripMenuItem = GetPrivate(m, "ClugsMenu")
            ' The menu already lists this assembly's plug-in by its Name when the window starts.
            Dim item As ToolStripItem = menu.DropDownItems.Cast(Of ToolStripItem)().Single(Function(t) t.Text = "Test Clug")
            Clugs.Shown = Nothing
            ' LoadClug is given the menu item as sender, so it knows which plug-in to run.
            CallPrivate(m, "LoadClug", item, Nothing)
            ' Show is reached later, so the test waits for it.
            WaitFor(Function() Clugs.Shown IsNot Nothing)
            Assert.Equal("text for the plug-in", Clugs.Shown)
        Finally
            m.Dispose()
        End Try
    End Sub

    ''' <summary>Starts Debian's python3-pyftpdlib; its first log line says it listens.</summary>
    <Fact>
    Public Sub UploadedTextDownloadsBackIntoAnFtpTab()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(dir)
        Dim port As Integer = FreePort()
        ' The FTP server serves a new temp folder, allows writes and has one user and password.
        ' Standard error is redirected so its log can be read.
        Dim ftpd As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & port & " -w -d " & dir & " -u cad -P secret") With {.UseShellExecute = False, .RedirectStandardError = True})
        Dim m As Caditor.Main = Nothing
        Try
            ' Reading the first log line blocks until the server listens.
            ftpd.StandardError.ReadLine()
            ' The ftp settings give the target as host:port/path together with the login the
            ' server accepts.
            m = OpenMain("ftp", "file", "127.0.0.1:" & port & "/up.txt", "ftp", "user", "cad", "ftp", "pass", "secret")
            m.Box.Text = "sent by FTP"
            AnswerDialogs(DialogResult.OK)
            CallPrivate(m, "UploadC", Nothing, Nothing)
            ' Upload reports with one box and writes the box's text into the served folder.
            Assert.Equal({"Caditor FTP"}, Seen)
            Assert.Equal("sent by FTP", File.ReadAllText(Path.Combine(dir, "up.txt")))
            AnswerDialogs(DialogResult.OK)
            CallPrivate(m, "DownlC", Nothing, Nothing)
            Dim tabs As TabControl = GetPrivate(m, "MainTabs")
            ' Download opens the file in a new tab named after it with (FTP).
            Assert.Equal(2, tabs.TabCount)
            Assert.Equal("up.txt (FTP)", tabs.SelectedTab.Text)
            Assert.Equal("sent by FTP", m.Box.Text)
            Dim ini As Caditor.IniFile = GetPrivate(m, "i")
            ' Pointing at a file the server doesn't have makes the next download fail.
            ini.IniWrite("ftp", "file", "127.0.0.1:" & port & "/missing.txt")
            AnswerDialogs(DialogResult.OK, DialogResult.OK)
            CallPrivate(m, "DownlC", Nothing, Nothing)
            ' The failure shows the FTP box and then an error box, adds no tab and leaves the same
            ' tab selected.
            Assert.Equal({"Caditor FTP", "Download Error"}, Seen)
            Assert.Equal(2, tabs.TabCount)
            Assert.Equal("up.txt (FTP)", tabs.SelectedTab.Text)
        Finally
            If m IsNot Nothing Then m.Dispose()
            ' The server is killed even if a check failed, so no process outlives the test.
            ftpd.Kill()
        End Try
    End Sub
End Class
