''' <summary>
''' Opens Help and About from Main's menus and checks that each one disables Main's CheckKeys timer
''' while it is open. Each form's button must dispose it and turn the timer back on. AssertKeyStyled
''' is the check on the help text's styling.
''' </summary>
Public Class HelpAboutTests
    ''' <summary>
    ''' Selects the first place the key's name appears and requires bold lime green there. It then
    ''' selects the first five characters of the topic heading, which must not be green, so the
    ''' colour covers the key names and not the whole text.
    ''' </summary>
    Private Shared Sub AssertKeyStyled(ByVal help As Global.Hide.frmHelp, ByVal key As String)
        help.tHelp.Select(help.tHelp.Text.IndexOf(key), key.Length)
        Assert.Equal(Drawing.Color.LimeGreen.ToArgb(), help.tHelp.SelectionColor.ToArgb())
        Assert.True(help.tHelp.SelectionFont.Bold, key)
        help.tHelp.Select(0, 5)
        Assert.NotEqual(Drawing.Color.LimeGreen.ToArgb(), help.tHelp.SelectionColor.ToArgb())
    End Sub

    <Fact>
    Public Sub Help_EachLinkShowsItsTopicWithTheCurrentKeysInBoldGreen_AndDoneClosesIt()
        Run(Sub()
                Dim main = ShowMain()
                main.HelpToolStripMenuItem.PerformClick()
                Dim help = Forms.frmHelp
                Assert.True(Until(Function() help.Visible))
                Assert.False(main.CheckKeys.Enabled)

                Click(help.lProgramGroups)
                Assert.StartsWith("Using Program Groups", help.tHelp.Text)
                ' F6, Control and Shift are the default keys loaded at start, so the help text
                ' shows the keys in use.
                Assert.Contains("Your program group key is F6, your Group Show button is Control, and your Group Add button is Shift.", help.tHelp.Text)
                For Each key In {"F6", "Control", "Shift"}
                    AssertKeyStyled(help, key)
                Next

                Click(help.lPasswordProtection)
                Assert.StartsWith("Using Password Protection", help.tHelp.Text)
                Assert.Contains("your show-all key (F8)", help.tHelp.Text)
                For Each key In {"F8", "F10"}
                    AssertKeyStyled(help, key)
                Next

                Click(help.lUpdating)
                Assert.StartsWith("Updating", help.tHelp.Text)

                help.Button1.PerformClick()
                ' The button disposes the form rather than hiding it.
                Assert.True(help.IsDisposed)
                Assert.True(main.CheckKeys.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub About_ShowsTheVersion_AndItsButtonClosesItWithTheHotkeysOn()
        Run(Sub()
                Dim main = ShowMain()
                main.mnuAbout.PerformClick()
                Dim about = Forms.frmAbout
                Assert.True(Until(Function() about.Visible))
                Assert.False(main.CheckKeys.Enabled)
                Assert.Equal("Version 1.0.0", about.lVersion.Text)
                Assert.Equal("Created by Drarovan", about.lAuthor.Text)

                about.Button1.PerformClick()
                Assert.True(about.IsDisposed)
                Assert.True(main.CheckKeys.Enabled)
            End Sub)
    End Sub
End Class
