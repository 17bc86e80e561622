''' <summary>
''' Lists the machine's network shares by running "net share" when the form is built. It parses the
''' text output into a map from share name to path and puts the names into two list boxes. Picking a
''' name in either list saves that name and its mapped path to application settings and shows the
''' path. The load handler fills the text boxes from settings, and the browse button saves a chosen
''' executable path. The map is filled only in the constructor, so the selection handlers can only
''' look up names found then.
''' </summary>
Public Class pConfiguration
    ''' <summary>
    ''' Removes every CRLF pair, then strips spaces one at a time from both ends, so "  D:\Media  "
    ''' becomes "D:\Media". Tabs and other whitespace are kept.
    ''' </summary>
    Private Function GetRealString(ByVal str As String) As String
        str = str.Replace(vbCrLf, "")
        While str.EndsWith(" ")
            str = str.Substring(0, str.Length - 1)
        End While
        While str.StartsWith(" ")
            str = str.Substring(1)
        End While
        Return str
    End Function
    ''' <summary>
    ''' Maps share name to path. Assigning through the indexer means a repeated name overwrites the
    ''' earlier path, while the name is still added to both lists again.
    ''' </summary>
    Dim SortedList As New SortedList

    Sub New()
        InitializeComponent()


        MediaDirectories.Items.Clear()
        WriteDirectories.Items.Clear()

        Dim Line As String
        Dim Name As String
        Dim Link As String
        Dim Proc As New Process
        Dim Output As RichTextBox
        Dim Index As Integer

        With Proc.StartInfo
            .FileName = "net"
            .Arguments = "share"
            .RedirectStandardOutput = True
            .UseShellExecute = False
            .CreateNoWindow = True
        End With
        Proc.Start()
        Output = New RichTextBox
        ' All output is read synchronously; the RichTextBox serves only to split the text into
        ' Lines.
        Output.Text = Proc.StandardOutput.ReadToEnd
        Line = ""
        Index = 0
        Name = ""
        Link = ""


        For i As Integer = 0 To Output.Lines.Length - 1

            Line = Output.Lines(i)
            ' The status column texts are removed so they don't end up inside the path.
            Line = Line.Replace("Caching disabled", "")
            Line = Line.Replace("Caching enabled", "")
            Line = Line.Replace("Default share", "")

            ' Any line containing "$" is skipped, whether the "$" is in the name or in the path.
            If Not Line.Contains("$") Then
                If Line.Contains(":") Then
                    ' The split is one character before the first colon, so the drive letter goes
                    ' to the path. For example, with the colon at index 14, characters 0 to 12
                    ' give the name and the path starts at 13.
                    Index = Line.IndexOf(":")
                    Name = GetRealString(Line.Substring(0, Index - 1))
                    Link = GetRealString(Line.Substring(Index - 1))
                    Try
                        ' Any exception from storing or listing is swallowed, so that share is
                        ' just left out.
                        SortedList(Name) = Link
                        MediaDirectories.Items.Add(Name)
                        WriteDirectories.Items.Add(Name)
                    Catch ex As Exception
                    End Try
                Else
                    ' A long share name pushes its path onto the next line. That line counts as
                    ' the path only if it is indented and contains a colon, and i is then advanced
                    ' past it.
                    If Not Line.Replace(" ", "") = "" And Not Line.Replace(vbCrLf, "") = "" And i + 1 < Output.Lines.Length Then
                        Name = GetRealString(Line)
                        Link = Output.Lines(i + 1)
                        Link = Link.Replace("Caching disabled", "")
                        Link = Link.Replace("Caching enabled", "")
                        Link = Link.Replace("Default share", "")
                        Link = GetRealString(Link)

                        If Link.Contains(":") And Output.Lines(i + 1).StartsWith(" ") Then
                            i += 1
                            Try
                                SortedList(Name) = Link
                                ' A line containing "---" is still stored in the map but is not
                                ' offered in the lists.
                                If Not Name.Contains("---") Then
                                    MediaDirectories.Items.Add(Name)
                                    WriteDirectories.Items.Add(Name)
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If
            End If
        Next
        Proc.Dispose()
        Output.Dispose()

    End Sub

    Private Sub pConfiguration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MediaDir.Text = My.Settings.MediaDir
        WriteDir.Text = My.Settings.WriteDir
        VlcBinary.Text = My.Settings.Vlc
    End Sub

    Private Sub MediaDirectories_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MediaDirectories.SelectedValueChanged
        Try
            ' With nothing selected, SelectedItem is Nothing and the exception leaves settings
            ' unchanged, but the text box is still refreshed below.
            My.Settings.MediaDir = CStr(SortedList(MediaDirectories.SelectedItem.ToString))
            My.Settings.MountName = MediaDirectories.SelectedItem.ToString
        Catch ex As Exception

        End Try
        MediaDir.Text = My.Settings.MediaDir
    End Sub

    Private Sub WriteDirectories_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WriteDirectories.SelectedValueChanged
        Try
            My.Settings.WriteDir = CStr(SortedList(WriteDirectories.SelectedItem.ToString))
            My.Settings.WriteName = WriteDirectories.SelectedItem.ToString
        Catch ex As Exception

        End Try
        WriteDir.Text = My.Settings.WriteDir
    End Sub

    Private Sub SearchVlc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchVlc.Click
        SearchDialog.ShowDialog()
        ' The path is saved only when the dialog's file name names an existing file.
        If System.IO.File.Exists(SearchDialog.FileName) Then
            VlcBinary.Text = SearchDialog.FileName
            My.Settings.Vlc = VlcBinary.Text
        End If

    End Sub
End Class
