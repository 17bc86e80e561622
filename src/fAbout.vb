Public Class fAbout

    Public Event AboutClosed()

    Private Sub fAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Title.Text = My.Application.Info.ProductName
        Version.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    ''' <summary>
    ''' A user's close is cancelled and told to fMain, which hides this instance, so it can be shown
    ''' again. Closing for any other reason, such as the program ending, goes through.
    ''' </summary>
    Private Sub fAbout_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            RaiseEvent AboutClosed()
        End If
    End Sub

    Private Sub CloseAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAbout.Click
        Me.Close()
    End Sub
End Class
