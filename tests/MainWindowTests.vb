''' <summary>
''' Checks fMain's five buttons, each an Off and an On picture box on the same bounds, with Off
''' lower in the child order so it is drawn in front. Hovering swaps that order. Info disables the
''' window while a single fAbout instance is shown, hidden on close and shown again.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub MainWindowShowsFiveButtonsWithOffImagesInFrontAndTheLogo()
        Using main As New fMain
            main.Show()
            Dim pairs = {({main.StartOff, main.StartOn}), ({main.ConfigOff, main.ConfigOn}), ({main.InfoOff, main.InfoOn}), ({main.LTOff, main.LTOn}), ({main.ExitOff, main.ExitOn})}
            For Each pair In pairs
                ' A lower child index is nearer the front, so Off covers On until the pointer
                ' enters it.
                Assert.True(main.Controls.GetChildIndex(pair(0)) < main.Controls.GetChildIndex(pair(1)), pair(0).Name)
                Assert.Equal(pair(0).Bounds, pair(1).Bounds)
                Assert.NotNull(pair(0).Image)
                Assert.NotNull(pair(1).Image)
            Next
            Assert.True(main.Logo.Visible)
            Assert.Equal(New Size(500, 400), main.Logo.Image.Size)
            Assert.NotNull(main.Icon)
        End Using
    End Sub

    <Fact>
    Public Sub EnteringOffBringsOnForwardAndLeavingOnPutsOffBack()
        Using main As New fMain
            main.Show()
            Raise(main.ConfigOff, "OnMouseEnter", EventArgs.Empty)
            Assert.True(main.Controls.GetChildIndex(main.ConfigOn) < main.Controls.GetChildIndex(main.ConfigOff))
            Raise(main.ConfigOn, "OnMouseLeave", EventArgs.Empty)
            Assert.True(main.Controls.GetChildIndex(main.ConfigOff) < main.Controls.GetChildIndex(main.ConfigOn))
        End Using
    End Sub

    <Fact>
    Public Sub InfoDisablesTheMainWindowUntilAboutIsClosedAndShowsTheSameAboutAgain()
        Using main As New fMain
            main.Show()
            Click(main.InfoOn)
            Dim about As fAbout = CType(Member(main, "About"), fAbout)
            Assert.False(main.Enabled)
            Assert.True(about.Visible)
            Assert.Contains("LT Stream2Dream", about.Title.Text)

            ' DoEvents lets the AboutClosed handling run before the window's state is read. The
            ' cancelled close only hides fAbout, so the same instance is neither disposed nor
            ' recreated.
            about.CloseAbout.PerformClick()
            Application.DoEvents()
            Assert.True(main.Enabled)
            Assert.False(about.Visible)
            Assert.False(about.IsDisposed)

            Click(main.InfoOn)
            Assert.Same(about, Member(main, "About"))
            Assert.True(about.Visible)
            Assert.False(main.Enabled)
        End Using
    End Sub
End Class
