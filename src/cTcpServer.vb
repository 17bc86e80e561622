Option Explicit On
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
''' <summary>
''' Serves one client at a time. Listen blocks its calling thread and polls the client every 1.5
''' seconds, raising OnDataArrival with ASCII text. When a read fails, it accepts the next client.
''' </summary>
Public Class cTcpServer

    Public Event OnDataArrival(ByVal Data As String)
    Private mListen As Boolean = True
    Public Port As Integer
    Private listener As TcpListener
    Private client As TcpClient

    Public Sub New()
        ' Listen reads Port when it builds the listener, so any change must be made before Listen
        ' is called.
        Port = 9916
    End Sub

    Public Sub Listen()

        listener = New TcpListener(IPAddress.Any, Port)
        listener.Start()

        Try
            ' This blocks until a client connects. If it throws, client stays Nothing, and the
            ' first GetStream falls into the reconnect path below.
            client = listener.AcceptTcpClient()
        Catch ex As Exception

        End Try



        While 1
            Threading.Thread.Sleep(1500)
            Try

                If Not mListen Then
                    Exit While
                End If

                Dim stream As NetworkStream = client.GetStream()
                ' A VB array bound is the upper index, so a 8192-byte buffer size gives 8193
                ' elements; only the first 8192 are filled.
                Dim bytes(client.ReceiveBufferSize) As Byte
                Dim count As Integer = stream.Read(bytes, 0, client.ReceiveBufferSize)
                ' A zero-byte read means the peer has closed. Throwing here routes that case into
                ' the catch, which accepts a new client.
                If count = 0 Then Throw New IO.IOException("The client closed the connection")
                RaiseEvent OnDataArrival(Encoding.ASCII.GetString(bytes, 0, count))

            Catch ex As Exception


                ' Once CloseListener has closed the sockets, the blocked Read throws; this check
                ' leaves instead of accepting again.
                If Not mListen Then
                    Exit Sub
                End If
                Try
                    client.Close()
                    client = listener.AcceptTcpClient()
                Catch exc As Exception

                End Try
            End Try
        End While
    End Sub

    Public Sub CloseListener()

        mListen = False

        ' After the flag is cleared, closing the client and stopping the listener unblocks any
        ' Read or Accept that is pending in Listen.
        Threading.Thread.Sleep(1000)

        Try
            client.Close()
        Catch ex As Exception

        End Try
        Try
            listener.Stop()
        Catch ex As Exception

        End Try


    End Sub




    ''' <summary>
    ''' Writes only to the current client; if there is none, the failure is silently ignored.
    ''' </summary>
    Public Sub Send(ByVal Message As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(Message)

        Try
            Dim stream As NetworkStream = client.GetStream()
            stream.Write(bytes, 0, bytes.Length)
        Catch ex As Exception

        End Try

    End Sub
End Class
