Imports System.Net.Sockets

''' <summary>
''' Each case talks to the panel over port 9916. Commands are a leading digit followed by arguments,
''' and most answers end with ###.
''' </summary>
Public Class StreamingTests
    Private ReadOnly WriteDir As String = Path.Combine(Path.GetTempPath(), "s2d")
    ''' <summary>
    ''' Command 0 logs in with the client IP, then, after $, the transcode template. In the
    ''' template, $$ is later filled with the quoted movie path and the final $ with the quoted
    ''' stream file, as the Options check in the movie case shows.
    ''' </summary>
    Private ReadOnly Login As String = "0127.0.0.1$-I dummy $$ --sout=file/ts:$"
    ''' <summary>
    ''' The login answer is compared verbatim, so placeholders such as $r and $u reach the client
    ''' unfilled.
    ''' </summary>
    Private Const Mount As String = "ok$1.6$mount -t cifs //$/Videos /tmp/mp -o ro,nolock,rsize=$r,wsize=$w,user=$u,password=$p; mount -t cifs //$/Stream /tmp/mpstream -o ro,nolock,rsize=$r,wsize=$w,user=$u,password=$p###"

    Public Sub New()
        ' xUnit builds a new instance per case, so the settings are reset before every case: media
        ' in D:\Videos, output under the temp s2d folder.
        Configure("D:\Videos", WriteDir)
    End Sub

    <Fact>
    Public Sub WithoutMediaDirectoryThePanelLogsTheErrorAndEnablesTheButtons()
        ' With MediaDir blank, Start logs an error instead of listening, and PortIsFree confirms
        ' that nothing holds 9916.
        My.Settings.MediaDir = ""
        Using main As New fMain
            main.Show()
            Click(main.StartOn)
            Dim starter As pStreamStarter = Panel(Of pStreamStarter)(main)
            Assert.Contains("[Error] Could not find the Media-Directory", starter.Log.Text)
            Assert.True(main.StartOn.Enabled And main.ConfigOn.Enabled And main.ExitOn.Enabled)
            Assert.True(PortIsFree())
        End Using
    End Sub

    <Fact>
    Public Sub WithMediaDirectoryTheListenerStartsAndOnlyTheSpecialButtonsComeBack()
        Using s As New Streaming
            s.Logged("[TCP-Server] Starting listener...")
            ' Once listening, Config and Start are disposed rather than just disabled.
            Assert.True(s.Main.ConfigOn.IsDisposed And s.Main.StartOn.IsDisposed)
            Assert.True(s.Main.ExitOn.Enabled And s.Main.InfoOn.Enabled And s.Main.LTOn.Enabled And s.Main.ConfigOff.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub LogInAnswersTheMountCommandsAndKeepsTheTranscodeTemplate()
        ' Transcode is cleared so that it can only hold the template afterwards if the login
        ' command stored it.
        My.Settings.Transcode = ""
        Using s As New Streaming
            Assert.Equal(Mount, s.Ask(Login))
            s.Logged("Client: 127.0.0.1 logged in")
            Assert.Equal("-I dummy $$ --sout=file/ts:$", My.Settings.Transcode)
        End Using
    End Sub

    <Fact>
    Public Sub MovieStartsVlcAndStopEndsItAndDeletesTheStreamFile()
        Dim streamFile As String = WriteDir & "\MPStream.ts"
        Using s As New Streaming
            s.Ask(Login)
            ' Command 1 takes a path relative to the media directory: Films/movie.mkv becomes
            ' D:\Videos\Films\movie.mkv. Command 2 stops playback and removes the stream file and
            ' its .cuts companion.
            Assert.Equal("ok###", s.Ask("1Films/movie.mkv"))
            s.Logged("Movie: D:\Videos\Films\movie.mkv")
            Dim vlc As cVlc = CType(Member(s.Starter, "mVlc"), cVlc)
            Assert.Equal("-I dummy ""D:\Videos\Films\movie.mkv"" --sout=file/ts:""" & streamFile & """", vlc.Options)
            Dim process As Process = CType(Member(vlc, "mProcess"), Process)
            Assert.False(process.HasExited)
            Dim pid As Integer = process.Id

            File.WriteAllText(streamFile, "ts")
            File.WriteAllText(streamFile & ".cuts", "cuts")
            Assert.Equal("ok###", s.Ask("2"))
            Assert.False(File.Exists(streamFile) Or File.Exists(streamFile & ".cuts"))
            ' The process has ended once its /proc entry is gone.
            WaitFor(Function() Not Directory.Exists("/proc/" & pid))
        End Using
    End Sub

    <Fact>
    Public Sub PlayerThatWritesMuchToItsOutputIsNotBlocked()
        Dim played As String = Path.Combine(Path.GetTempPath(), "s2d-played")
        File.Delete(played)
        ' With /bin/sh as the player and -c in the template, the script writes a megabyte to
        ' standard output before touching the marker. The marker therefore appears only if that
        ' large write does not stall the process.
        My.Settings.Vlc = "/bin/sh"
        Using s As New Streaming
            s.Ask("0127.0.0.1$-c ""yes | head -c 1000000; touch " & played & """ $$")
            Assert.Equal("ok###", s.Ask("1movie.mkv"))
            WaitFor(Function() File.Exists(played))
        End Using
    End Sub

    <Fact>
    Public Sub ServerHandsOnWhatWasSentAndTakesTheNextClientWhenOneCloses()
        ' Listen runs on its own thread. Its private listener is polled until Active, so no client
        ' connects before it listens.
        Dim server As New cTcpServer
        Dim received As New Concurrent.ConcurrentQueue(Of String)
        AddHandler server.OnDataArrival, Sub(data) received.Enqueue(data)
        Dim listen As New Threading.Thread(AddressOf server.Listen)
        listen.Start()
        WaitFor(Function() Member(server, "listener") IsNot Nothing AndAlso CBool(Member(Member(server, "listener"), "Active")))
        Dim messages = {"first" & vbLf, "second" & vbLf}
        For Each message As String In messages
            Using client As New TcpClient("127.0.0.1", 9916)
                ' The byte count equals the string length because the text is ASCII. The wait also
                ' ends once all messages have arrived.
                client.GetStream().Write(Text.Encoding.ASCII.GetBytes(message), 0, message.Length)
                WaitFor(Function() received.Contains(message) Or received.Count >= messages.Length)
            End Using
        Next
        ' CloseListener must end Listen, or Join never returns. The queue must hold both messages
        ' in send order, each sent by a separate client.
        server.CloseListener()
        listen.Join()
        Assert.Equal(messages, received.Take(messages.Length))
    End Sub

    <Fact>
    Public Sub LogOutAnswersOkAndLogsTheClientOut()
        Using s As New Streaming
            s.Ask(Login)
            Assert.Equal("ok###", s.Ask("9"))
            s.Logged("Client: 127.0.0.1 logged out")
            Assert.Equal(Mount, s.Ask("0127.0.0.2"))
        End Using
    End Sub

    <Fact>
    Public Sub GetAnswersHttpOk()
        Using s As New Streaming
            ' An HTTP GET gets a 200 reply whose two-byte body is ok, with no ### ending.
            Dim answer As String = s.Ask("GET / HTTP/1.0")
            Assert.StartsWith("HTTP/1.0 200 OK" & vbCrLf, answer)
            Assert.EndsWith("Content-Length: 2" & vbCrLf & vbCrLf & "ok", answer)
        End Using
    End Sub

    <Fact>
    Public Sub UnknownCommandsAreAnsweredAndLogged()
        Using s As New Streaming
            ' A command with no leading digit is answered without ###, while 7x gets the ###
            ' ending.
            Assert.Equal("Unknown Command", s.Ask("x"))
            Assert.Equal("Unknown Command###", s.Ask("7x"))
            s.Logged("Received an unknown command.")
        End Using
    End Sub

    <Fact>
    Public Sub LogInRefusesMissingWriteDirEmptyIpAndASecondIp()
        Using s As New Streaming
            My.Settings.WriteDir = ""
            Assert.Equal("error###", s.Ask(Login))
            My.Settings.WriteDir = WriteDir
            ' An empty IP before the $ has its own refusal text.
            Assert.Equal("No IP given!###", s.Ask("0$x"))
            Assert.Equal("error###", s.Ask("0127.0.0.2"))
            s.Logged("Client: 127.0.0.2 couldn't log in")
        End Using
    End Sub

    <Fact>
    Public Sub MovieIsRefusedWithoutVlcBinaryOrOutsideTheMediaDirectory()
        Using s As New Streaming
            s.Ask(Login)
            ' A path containing a NUL character is refused with the outside-the-media-directory
            ' message. Neither refusal here leaves an mVlc behind.
            Assert.Equal("error###", s.Ask("1a" & ChrW(0) & "b.mkv"))
            s.Logged("Movie is not inside the Media-Directory")
            My.Settings.Vlc = "/nonexistent/vlc.exe"
            Assert.Equal("error###", s.Ask("1movie.mkv"))
            s.Logged("[Error] Could not find the vlc-binary")
            Assert.Null(Member(s.Starter, "mVlc"))
        End Using
    End Sub

    <Fact>
    Public Sub AutostartFileOpensTheStreamingPanel()
        Dim here As String = Directory.GetCurrentDirectory()
        Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "s2d-autostart")).FullName
        ' An empty file named autostart in the working directory makes Show open the streaming
        ' panel without a click. MediaDir is blank so that no listener is started. The old
        ' directory is restored in Finally.
        File.WriteAllText(Path.Combine(dir, "autostart"), "")
        Directory.SetCurrentDirectory(dir)
        My.Settings.MediaDir = ""
        Try
            Using main As New fMain
                main.Show()
                Assert.NotNull(Panel(Of pStreamStarter)(main))
            End Using
        Finally
            Directory.SetCurrentDirectory(here)
        End Try
    End Sub

    <Fact>
    Public Sub F8SendsTheWindowToTheTrayAndTheTrayBringsItBackAndExits()
        Using s As New Streaming
            Dim tray As Object = Member(s.Main, "mTray")
            Dim icon As NotifyIcon = CType(Member(tray, "niSysTray"), NotifyIcon)
            ' F8 on the log box hides the window behind the tray icon. The Return item and a
            ' double click both bring it back, and Exit disposes the window and hides the icon.
            Raise(s.Starter.Log, "OnKeyUp", New KeyEventArgs(Keys.F8))
            Assert.False(s.Main.Visible)
            Assert.True(icon.Visible)
            CType(Member(tray, "miReturn"), MenuItem).PerformClick()
            Assert.True(s.Main.Visible)
            Assert.False(icon.Visible)

            Raise(s.Starter.Log, "OnKeyUp", New KeyEventArgs(Keys.F8))
            Raise(icon, "OnDoubleClick", EventArgs.Empty)
            Assert.True(s.Main.Visible)

            Raise(s.Starter.Log, "OnKeyUp", New KeyEventArgs(Keys.F8))
            CType(Member(tray, "miExit"), MenuItem).PerformClick()
            Assert.True(s.Main.IsDisposed)
            Assert.False(icon.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ExitSavesClosesListenerAndClientStopsVlcAndClosesTheWindow()
        Using s As New Streaming
            s.Ask(Login)
            s.Ask("1movie.mkv")
            Dim pid As Integer = CType(Member(Member(s.Starter, "mVlc"), "mProcess"), Process).Id
            ' MountName is changed without saving just before Exit. After Reload, Saved comes back
            ' only if exit saved the settings.
            My.Settings.MountName = "Saved"
            Click(s.Main.ExitOn)
            Assert.True(s.Main.IsDisposed)
            WaitFor(Function() Not Directory.Exists("/proc/" & pid))
            Assert.True(PortIsFree())
            My.Settings.MountName = ""
            My.Settings.Reload()
            Assert.Equal("Saved", My.Settings.MountName)
        End Using
    End Sub

    <Fact>
    Public Sub StartStopAndShutDownNeedALogInAndShutDownCallsWin32ShutdownForThisMachine()
        Dim errors As New StringWriter
        Dim console As TextWriter = System.Console.Error
        System.Console.SetError(errors)
        Try
            Using s As New Streaming
                ' Commands 8, 1 and 2 are all refused before a login, so no player starts and
                ' standard error gets no Win32Shutdown line.
                Assert.Equal("error###", s.Ask("8"))
                Assert.Equal("error###", s.Ask("1movie.mkv"))
                Assert.Equal("error###", s.Ask("2"))
                s.Logged("No client is logged in")
                Assert.Null(Member(s.Starter, "mVlc"))
                Assert.DoesNotContain("Win32Shutdown", errors.ToString())
                s.Ask(Login)
                Assert.Equal("ok###", s.Ask("8"))
                ' After login, command 8 answers ok before the shutdown call is made. That call is
                ' invoked with arguments 1 and 0 on this machine's name, taken from the scope's
                ' \\machine path.
                WaitFor(Function() errors.ToString().Contains("Win32Shutdown on " & Environment.MachineName & " (1, 0)"))
                Assert.Equal("ok###", s.Ask("9"))
            End Using
        Finally
            ' Standard error is restored even when an assertion fails, so later cases write to the
            ' real stream.
            System.Console.SetError(console)
        End Try
    End Sub
End Class
