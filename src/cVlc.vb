Imports System.Diagnostics
Public Class cVlc
    Private WithEvents mProcess As New Process
    Public Options As String = ""

    Public Sub StopVlc()
        Try
            mProcess.Kill()
        Catch ex As Exception

        End Try

        Try

            mProcess.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    Public Function StartVlc() As Boolean
        ' The path comes from My.Settings.Vlc, and Options becomes the command line, so Options
        ' must be set beforehand.
        Dim info As New ProcessStartInfo(My.Settings.Vlc, Options)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.CreateNoWindow = True
        mProcess.StartInfo = info

        Try

            mProcess.Start()
            ' Standard output is redirected and read asynchronously line by line, but this class
            ' attaches no handler for the lines.
            mProcess.BeginOutputReadLine()

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function


End Class
