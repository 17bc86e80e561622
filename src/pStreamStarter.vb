Imports System.Threading

Public Class pStreamStarter
   ' ##########################################################################################
   Private mVlc As cVlc
   ''' <summary>
   ''' The listener runs on its own thread, so the blocking Listen call in StartTCPServer does not
   ''' hold up the form. The Load handler starts it and CloseConnections aborts it.
   ''' </summary>
   Private mTcpThread As New System.Threading.Thread(AddressOf StartTCPServer)
   ''' <summary>
   ''' WithEvents routes each incoming message to mTcpServer_OnDataArrival. The object is created
   ''' only inside StartTCPServer, so it stays Nothing until the listener thread has run.
   ''' </summary>
   Private WithEvents mTcpServer As cTcpServer
   Private mMovie As String = ""
   ''' <summary>
   ''' The VLC output file set by command 1. Command 2 deletes it along with its ".ts.cuts"
   ''' companion.
   ''' </summary>
   Private mStreamFile As String = ""
   ''' <summary>
   ''' Address of the single logged-in client, empty when nobody is logged in. Command 0 sets it,
   ''' command 9 clears it, and commands 1, 2 and 8 are refused while it is empty.
   ''' </summary>
   Private mClientIp As String = ""
   Private mConfiguration As New pConfiguration
   Private mConfigurationLoaded As Boolean = False
   Private mWriteDir As String = ""
   ''' <summary>
   ''' VLC option template taken from the login argument or from settings, in which "$$" marks the
   ''' movie and "$" marks the stream file.
   ''' </summary>
   Private mTranscode As String = ""
   ' ##########################################################################################

   ' ##########################################################################################
   Public Event EnableSpecialButtons()
   Public Event DisableButtons()
   Public Event EnableButtons()
   Public Event ToSystray()
   Public Event ShutDownPC()
   ' ##########################################################################################

   ' ###################################################################################################################################
   Private Sub StartTCPServer()
      ' The server is created here rather than as a field initialiser, so it is built on the
      ' listener thread.
      mTcpServer = New cTcpServer
      mTcpServer.Listen()
   End Sub

   Public Sub CloseConnections()
      ' Each step has its own Try so that a listener still at Nothing, or a thread that is not
      ' running, does not skip the remaining cleanup.
      Try
         mTcpServer.CloseListener()
      Catch ex As Exception

      End Try

      Try
         mTcpThread.Abort()
      Catch ex As Exception

      End Try

      ' mVlc exists only after a command 1 has reached the start step.
      If Not mVlc Is Nothing Then
         mVlc.StopVlc()
      End If
   End Sub
   ' ###################################################################################################################################

   ' ###################################################################################################################################
   Public Delegate Sub UpdateTextbox(ByVal text As String)
   Private Sub SetText(ByVal text As String)
      ' Data arrival runs on the listener thread, so the call is re-sent through Invoke and lands
      ' in the Else branch on the UI thread.
      If Me.Log.InvokeRequired Then
         Dim x As New UpdateTextbox(AddressOf SetText)
         Me.Invoke(x, New Object() {text})
      Else
         Try
            ' Appends one line and moves the caret to the end so the newest entry scrolls into
            ' view.
            Log.Text = Log.Text + text + vbCrLf
            Log.SelectionStart = Log.TextLength
            Log.Focus()
            Log.Refresh()
         Catch ex As Exception

         End Try
      End If
   End Sub
   ' ###################################################################################################################################

   ' ###################################################################################################################################
   Private Sub mTcpServer_OnDataArrival(ByVal Data As String) Handles mTcpServer.OnDataArrival
      ' Cuts from the last line feed on, so "1a/b.ts" plus a line feed becomes "1a/b.ts". With
      ' several lines, only the text after the last line feed is dropped.
      If Data.Contains(vbLf) Then Data = Data.Substring(0, Data.LastIndexOf(vbLf))

      ' Any GET gets a fixed 200 reply with the body "ok" and runs no command.
      If Data.StartsWith("GET") Then
         Dim Header As String = ""
         Dim Content As String = "ok"

         Header = Header & "HTTP/1.0 200 OK" & vbCrLf
         Header = Header & "Server: CYRINO-Stream2Dream" & vbCrLf
         Header = Header & "Date: " & Now & vbCrLf
         Header = Header & "Content-Type: text/html" & vbCrLf
         Header = Header & "Accept-Ranges: bytes" & vbCrLf
         ' The content length is 2, the length of "ok".
         Header = Header & "Content-Length: " & Content.Length & vbCrLf
         Header = Header & vbCrLf
         Header = Header & Content

         mTcpServer.Send(Header)
      Else
         ' Rejects empty input and any single character other than 2, 8 or 9, such as "0" or "1"
         ' alone. Longer messages and those three one-letter commands go on.
         If Data.Length < 2 And Data <> "2" And Data <> "8" And Data <> "9" Then
            SetText("[TCP-Server] " & System.DateTime.Now.ToString & " - Received an unknown command")
            mTcpServer.Send("Unknown Command")
         Else
            ' The first character selects the command and the rest is its argument.
            Dim mCommand As String = Data.Substring(0, 1)

            ' Commands 1, 2 and 8 need a login, while 0 and 9 work without one.
            If mClientIp = "" And (mCommand = "1" Or mCommand = "2" Or mCommand = "8") Then
               SetText("[Error] " & DateTime() & " - No client is logged in")
               mTcpServer.Send("error###")
            ElseIf mCommand = "0" Then
               ' The argument is "ip" or "ip$template". For example, "host$opts" gives the address
               ' "host" and the template "opts".
               Dim mClientIpNew As String = Data.Substring(1).Replace(Chr(10), "")

               If mClientIpNew.Contains("$") Then
                  Dim mPos As Integer = mClientIpNew.IndexOf("$")

                  ' Transcode part
                  mTranscode = mClientIpNew.Substring(mPos + 1)
                  ' The template is also stored in settings, which command 1 falls back to when
                  ' none was received.
                  My.Settings.Transcode = mTranscode

                  ' Ip part
                  mClientIpNew = mClientIpNew.Substring(0, mPos)
               End If

               If mClientIpNew = "" Then
                  mTcpServer.Send("No IP given!###")
               Else
                  ' A new client logs in only when nobody is logged in. The same client may repeat
                  ' the login and gets the reply again.
                  If mClientIp = "" Or mClientIp = mClientIpNew Then
                     If mClientIp = "" Then
                        mClientIp = mClientIpNew
                        SetText("[TCP-Server] " & DateTime() & " - Client: " & mClientIp & " logged in")
                     End If

                     ' With no write directory the reply is an error, although the client has
                     ' already been recorded as logged in.
                     If My.Settings.WriteDir = "" Then
                        mTcpServer.Send("error###")
                     Else
                        ' The "ok" reply carries mount commands whose $, $r, $w, $u and $p
                        ' placeholders are filled by the client. Fields are split by "$" and the
                        ' reply ends with "###".
                        mTcpServer.Send("ok$1.6$mount -t cifs //$/" & My.Settings.MountName & " /tmp/mp -o ro,nolock,rsize=$r,wsize=$w,user=$u,password=$p; mount -t cifs //$/" & My.Settings.WriteName & " /tmp/mpstream -o ro,nolock,rsize=$r,wsize=$w,user=$u,password=$p###")
                     End If
                  Else
                     mTcpServer.Send("error###")
                     SetText("[TCP-Server] " & DateTime() & " - Client: " & mClientIpNew & " couldn't log in")
                  End If
               End If
            ElseIf mCommand = "1" Then
               ' We start the movie
               System.Threading.Thread.Sleep(1000)

               If Not System.IO.File.Exists(My.Settings.Vlc) Then
                  SetText("[Error] Could not find the vlc-binary")
                  mTcpServer.Send("error###")

                  RaiseEvent EnableSpecialButtons()
               Else
                  ' Forward slashes become backslashes and the path is put under MediaDir, so
                  ' "a/b.ts" becomes MediaDir\a\b.ts.
                  Dim mNewMovie As String = Data.Substring(1).Replace(Chr(10), "")
                  mNewMovie = mNewMovie.Replace("/", "\")
                  mNewMovie = My.Settings.MediaDir & "\" & mNewMovie

                  ' Collapses doubled separators, for example from a MediaDir ending in "\" or an
                  ' argument starting with "/".
                  If mNewMovie.Contains("\\") Then
                     mNewMovie = mNewMovie.Replace("\\", "\")
                  End If

                  ' A rejected path returns before mMovie or mVlc change, so the running VLC is
                  ' left as it was.
                  If Not IsInsideMediaDir(mNewMovie) Then
                     SetText("[Error] " & DateTime() & " - Movie is not inside the Media-Directory")
                     mTcpServer.Send("error###")
                     Return
                  End If

                  mMovie = mNewMovie
                  ' A new cVlc is made for each start, and an earlier instance is not stopped
                  ' here.
                  mVlc = New cVlc
                  mStreamFile = My.Settings.WriteDir & "\MPStream.ts"

                  If mTranscode = "" Then
                     mTranscode = My.Settings.Transcode
                  End If

                  ' "$$" must be replaced before "$", or each "$$" would become two quoted
                  ' stream-file paths.
                  mVlc.Options = mTranscode.Replace("$$", ChrW(34) & mNewMovie & ChrW(34))
                  mVlc.Options = mVlc.Options.Replace("$", ChrW(34) & mStreamFile & ChrW(34))

                  ' Doubled backslashes, for example from a WriteDir ending in "\", are collapsed
                  ' in the final option string.
                  If mVlc.Options.Contains("\\") Then
                     mVlc.Options = mVlc.Options.Replace("\\", "\")
                  End If

                  If mVlc.StartVlc() Then
                     mTcpServer.Send("ok###")
                     SetText("[vlc] " & DateTime() & " - Movie: " & mNewMovie)
                  Else
                     SetText("[Error] Could not start the vlc-binary")
                     mTcpServer.Send("error###")
                  End If
               End If
            ElseIf mCommand = "2" Then
               ' We stop the movie

               If Not mVlc Is Nothing Then
                  mVlc.StopVlc()
               End If

               ' The pause comes between stopping VLC and deleting its output. Delete errors, such
               ' as a missing or locked file, are ignored.
               System.Threading.Thread.Sleep(2000)

               Try
                  System.IO.File.Delete(mStreamFile)
               Catch ex As Exception

               End Try

               Try
                  ' "MPStream.ts" becomes "MPStream.ts.cuts".
                  System.IO.File.Delete(mStreamFile.Replace(".ts", ".ts.cuts"))
               Catch ex As Exception

               End Try

               mTcpServer.Send("ok###")
            ElseIf mCommand = "8" Then
               ' We shut down the pc
               mTcpServer.Send("ok###")

               ' The reply is sent before the event is raised.
               RaiseEvent ShutDownPC()
            ElseIf mCommand = "9" Then
               ' We logout
               If mClientIp <> "" Then
                  ' Logout answers "ok" whether or not a client was logged in.
                  mTcpServer.Send("ok###")

                  SetText("[TCP-Server] " & DateTime() & " - Client: " & mClientIp & " logged out")
                  mClientIp = ""
               Else
                  mTcpServer.Send("ok###")
               End If
            Else
               ' Reached by messages longer than one character whose first character is not 0, 1,
               ' 2, 8 or 9.
               SetText("[TCP-Server] " & System.DateTime.Now.ToString & " - Received an unknown command.")
               mTcpServer.Send("Unknown Command###")
            End If
         End If
      End If
   End Sub
   ' ###################################################################################################################################

   ' ###################################################################################################################################
   Private Sub pStreamStarter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
      ' We disable the buttons
      RaiseEvent DisableButtons()

      ' Cleanup the main textbox
      Log.Text = ""
      Log.Refresh()

      ' Without a media directory the listener is never started, so no client can connect.
      If My.Settings.MediaDir = "" Then
         SetText("[Error] Could not find the Media-Directory")

         RaiseEvent EnableButtons()
      Else
         ' We show an informational message
         SetText("[Info] Press F8 to minimize 'CYRINO Stream2Dream' to the systray")

         ' We start the TCP server
         SetText("[TCP-Server] Starting listener...")

         ' A Thread object can be started only once, so this relies on Load running once for the
         ' form.
         mTcpThread.Start()

         SetText("[Info] The 'CYRINO Stream-Player' can connect to us now :-)")

         ' We enable the buttons
         RaiseEvent EnableSpecialButtons()
      End If
   End Sub
   ' ###################################################################################################################################

   ' ###################################################################################################################################
   Private Function DateTime() As String
      Return System.DateTime.Now.ToString
   End Function

   Private Function IsInsideMediaDir(ByVal path As String) As Boolean
      Try
         ' The trailing backslash makes the prefix test match whole folder names, so a MediaDir of
         ' C:\Media rejects C:\Media2\x.
         Dim baseDir As String = (My.Settings.MediaDir & "\").Replace("\\", "\")
         baseDir = System.IO.Path.GetFullPath(baseDir)
         If Not baseDir.EndsWith("\") Then
            baseDir = baseDir & "\"
         End If

         ' GetFullPath resolves ".." segments, so "a\..\..\x" is compared after it climbs out of
         ' MediaDir.
         Dim fullPath As String = System.IO.Path.GetFullPath(path)
         Return fullPath.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase)
      Catch ex As Exception
         ' Any path that GetFullPath cannot resolve counts as outside MediaDir.
         Return False
      End Try
   End Function

   Private Sub Log_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Log.KeyUp
      ' F8 works only while the log box has focus, which SetText gives it after each line.
      If e.KeyCode = Keys.F8 Then
         RaiseEvent ToSystray()
      End If
   End Sub
   ' ###################################################################################################################################
End Class
