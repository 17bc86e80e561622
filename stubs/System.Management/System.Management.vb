' Stand-in for the members of System.Management (WMI) that LT Stream2Dream calls, built in its place
' off Windows, where WMI is not to be had. Its search for win32_operatingsystem yields this
' machine's one operating system, and InvokeMethod only writes a line to standard error: nothing is
' shut down.
Namespace System.Management

    Public Enum ImpersonationLevel
        Impersonate = 3
    End Enum

    Public Enum AuthenticationLevel
        Packet = 4
    End Enum

    Public Class ConnectionOptions
        Public Property Impersonation As ImpersonationLevel
        Public Property Authentication As AuthenticationLevel
        Public Property EnablePrivileges As Boolean
    End Class

    Public Class ManagementScope
        Friend ReadOnly mPath As String

        Public Sub New(ByVal path As String, ByVal options As ConnectionOptions)
            mPath = path
        End Sub
    End Class

    Public Class SelectQuery
        Friend ReadOnly mQuery As String

        Public Sub New(ByVal queryString As String)
            mQuery = queryString
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly mScope As ManagementScope
        Private ReadOnly mQuery As SelectQuery

        Public Sub New(ByVal scope As ManagementScope, ByVal query As SelectQuery)
            mScope = scope
            mQuery = query
        End Sub

        ''' <summary>
        ''' The scope's path is \\machine\namespace; a machine has one operating system.
        ''' </summary>
        Public Function [Get]() As List(Of ManagementObject)
            Dim found As New List(Of ManagementObject)
            If mQuery.mQuery.Trim().ToLower().EndsWith("from win32_operatingsystem") Then
                found.Add(New ManagementObject(mScope.mPath.TrimStart("\"c).Split("\"c)(0)))
            End If
            Return found
        End Function
    End Class

    Public Class ManagementObject
        Private ReadOnly mMachine As String

        Friend Sub New(ByVal machine As String)
            mMachine = machine
        End Sub

        Public Function InvokeMethod(ByVal methodName As String, ByVal args As Object()) As Object
            Console.Error.WriteLine("[WMI stand-in] " & methodName & " on " & mMachine & " (" & String.Join(", ", args) & ")")
            Return 0
        End Function
    End Class

End Namespace
