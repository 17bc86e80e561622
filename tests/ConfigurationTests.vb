''' <summary>
''' Checks the configuration panel that fMain's Config button opens: which shares it lists, how
''' choosing one writes both the settings and the path boxes, and that these survive an exit and a
''' fresh fMain. It also checks how the share list read from the file named by NET_SHARES is
''' filtered. Configure resets the settings first, so each case starts from the same values.
''' </summary>
Public Class ConfigurationTests

    <Fact>
    Public Sub ChosenSharesAndVlcAreSetShownAndBackAfterExitAndANewStart()
        Configure("", "")
        Using main As New fMain
            main.Show()
            Click(main.ConfigOn)
            Dim config As pConfiguration = Panel(Of pConfiguration)(main)
            Dim shares = {"Videos", "Music", "Recordings-Archive", "Stream"}
            Assert.Equal(shares, config.MediaDirectories.Items.Cast(Of String)())
            Assert.Equal(shares, config.WriteDirectories.Items.Cast(Of String)())

            ' Going to the Start panel and back must reuse the same pConfiguration instance, or
            ' the Stream selection would be lost.
            config.WriteDirectories.SelectedItem = "Stream"
            Click(main.StartOn)
            Click(main.ConfigOn)
            Assert.Same(config, Panel(Of pConfiguration)(main))
            Assert.Equal("Stream", config.WriteDirectories.SelectedItem)

            config.MediaDirectories.SelectedItem = "Videos"
            ' Selecting a media share stores both its path and its name. The write settings
            ' checked next were stored by the earlier Stream selection.
            Assert.Equal("D:\Videos", My.Settings.MediaDir)
            Assert.Equal("Videos", My.Settings.MountName)
            Assert.Equal("D:\Stream", My.Settings.WriteDir)
            Assert.Equal("Stream", My.Settings.WriteName)
            Assert.Equal("D:\Videos", config.MediaDir.Text)
            Assert.Equal("D:\Stream", config.WriteDir.Text)
            Click(main.ExitOn)
        End Using

        ' The settings are overwritten in memory and then Reload discards those changes. So the
        ' paths and the vlc binary shown in the second window can only come from what was saved on
        ' exit.
        Dim vlc As String = My.Settings.Vlc
        Configure("", "")
        My.Settings.Vlc = ""
        My.Settings.Reload()
        Using main As New fMain
            main.Show()
            Click(main.ConfigOn)
            Dim config As pConfiguration = Panel(Of pConfiguration)(main)
            Assert.Equal("D:\Videos", config.MediaDir.Text)
            Assert.Equal("D:\Stream", config.WriteDir.Text)
            Assert.Equal(vlc, config.VlcBinary.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ParserSkipsDollarNamesStripsRemarksTakesLongNamesPathFromNextLine()
        Dim shares As String = Path.GetTempFileName()
        ' Lines are name|path|remark. Of these seven lines, four are expected in the list: the two
        ' names ending in $ and the Laser line are left out.
        File.WriteAllLines(shares, {"Films|D:\Films|Caching disabled", "ADMIN$|C:\Windows|Remote Admin", "Print$|C:\Spool|",
                                    "Laser|USB001|Spooled", "Docs|E:\My Docs|Default share", "A-Very-Long-Share-Name|G:\Long Path\Movies|Caching enabled", "Last|H:\Last|"})
        Environment.SetEnvironmentVariable("NET_SHARES", shares)
        Try
            Configure("", "")
            Using config As New pConfiguration
                Assert.Equal({"Films", "Docs", "A-Very-Long-Share-Name", "Last"}, config.MediaDirectories.Items.Cast(Of String)())
                Dim paths As New List(Of String)
                For Each share As String In config.MediaDirectories.Items
                    config.MediaDirectories.SelectedItem = share
                    paths.Add(config.MediaDir.Text)
                Next
                Assert.Equal({"D:\Films", "E:\My Docs", "G:\Long Path\Movies", "H:\Last"}, paths)

                ' Clearing the selection keeps the last stored path, H:\Last from the loop's final
                ' pick, in both the setting and the text box.
                config.MediaDirectories.SelectedIndex = -1
                Assert.Equal("H:\Last", My.Settings.MediaDir)
                Assert.Equal("H:\Last", config.MediaDir.Text)
            End Using
        Finally
            Environment.SetEnvironmentVariable("NET_SHARES", Nothing)
            File.Delete(shares)
        End Try
    End Sub
End Class
