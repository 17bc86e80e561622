Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's own forms as a user would: raises control events, reads private parts
''' and keeps the message loop pumping while a test waits.
''' </summary>
Friend Module Ui
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    Friend Sub Raise(ByVal target As Object, ByVal handler As String, ByVal e As EventArgs)
        target.GetType().GetMethod(handler, Flags, Nothing, New Type() {e.GetType()}, Nothing).Invoke(target, New Object() {e})
        Application.DoEvents()
    End Sub

    Friend Sub Click(ByVal target As Control)
        Raise(target, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    Friend Function Member(ByVal target As Object, ByVal name As String) As Object
        Dim t As Type = target.GetType()
        Dim p As PropertyInfo = t.GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(target, Nothing)
        Return t.GetField(name, Flags).GetValue(target)
    End Function

    Friend Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(20)
        While Not condition() And Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Assert.True(condition(), "timed out")
    End Sub

    Friend Function Panel(Of T As Control)(ByVal main As fMain) As T
        Return main.Controls.OfType(Of T)().SingleOrDefault()
    End Function

    Friend Function OnPath(ByVal name As String) As String
        Return Environment.GetEnvironmentVariable("PATH").Split(":"c).Select(Function(d) Path.Combine(d, name)).First(AddressOf File.Exists)
    End Function

    Friend Function PortIsFree() As Boolean
        Dim listener As New TcpListener(Net.IPAddress.Any, 9916)
        Try
            listener.Start()
            Return True
        Catch ex As SocketException
            Return False
        Finally
            listener.Stop()
        End Try
    End Function

    Friend Sub Configure(ByVal mediaDir As String, ByVal writeDir As String)
        My.Settings.MediaDir = mediaDir
        My.Settings.MountName = "Videos"
        My.Settings.WriteDir = writeDir
        My.Settings.WriteName = "Stream"
        My.Settings.Vlc = OnPath("vlc.exe")
        My.Settings.Transcode = "-I dummy $$ --sout=file/ts:$"
    End Sub
End Module

''' <summary>
''' The main window with streaming started from its Start button, and a client connected to port
''' 9916 on this machine. Disposing exits through the Exit button.
''' </summary>
Friend Class Streaming
    Implements IDisposable

    Friend ReadOnly Main As New fMain
    Friend ReadOnly Starter As pStreamStarter
    Private ReadOnly Client As New TcpClient

    Friend Sub New()
        Main.Show()
        Click(Main.StartOn)
        Starter = Panel(Of pStreamStarter)(Main)
        Dim connect As IAsyncResult = Client.BeginConnect("127.0.0.1", 9916, Nothing, Nothing)
        WaitFor(Function() connect.IsCompleted)
        Client.EndConnect(connect)
    End Sub

    ''' <summary>Waits until the panel's log holds the text: some commands log after they answer.</summary>
    Friend Sub Logged(ByVal text As String)
        WaitFor(Function() Starter.Log.Text.Contains(text))
    End Sub

    ''' <summary>Sends a command ended by a line feed and returns the answer.</summary>
    Friend Function Ask(ByVal command As String) As String
        Dim stream As NetworkStream = Client.GetStream()
        Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes(command & vbLf)
        stream.Write(bytes, 0, bytes.Length)
        WaitFor(Function() Client.Available > 0)
        Thread.Sleep(100)
        Dim answer(Client.Available - 1) As Byte
        stream.Read(answer, 0, answer.Length)
        Return Text.Encoding.ASCII.GetString(answer)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Client.Close()
        If Not Main.IsDisposed Then Click(Main.ExitOn)
    End Sub
End Class
