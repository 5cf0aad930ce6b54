''' <summary>
''' Exercises password protection. Protect queues the answer to EnterPassword before it ticks
''' chkHideWithPass. Later answers are queued with TypePassword before the key that opens the prompt
''' is held, since the prompt is answered from inside the message loop that waits on it.
''' </summary>
Public Class PasswordTests
    Private Shared Function Protect(ByVal main As Global.Hide.Main, ByVal password As String, Optional ByVal confirm As String = Nothing) As Global.Hide.Main
        ' This is queued first because ticking the box shows the dialog and waits until it is
        ' answered; with no confirm given, both boxes get the same text.
        TypePassword(password, confirm)
        main.chkHideWithPass.Checked = True
        Return main
    End Function

    <Fact>
    Public Sub PasswordProtect_AsksTwice_ThenShowAllNeedsTheRightPassword()
        Run(Sub()
                Dim main = Protect(ShowMain(), "secret")
                Assert.True(ndPasswordProtect)
                Assert.Equal("secret", ndPassword)
                Dim logo = Xlogo("Locked")
                HideByF9(logo)
                Assert.False(ndShown)

                ' F8 is let go before answering; the wrong password leaves the window hidden and
                ' still listed.
                TypePassword("wrong", release:="F8")
                Hold("F8", Function() False, 1)
                Assert.False(Mapped(logo))
                Assert.Equal(1, main.lstHidden.Items.Count)

                TypePassword("secret", release:="F8")
                Assert.True(Hold("F8", Function() Mapped(logo)))
                Assert.Equal(0, main.lstHidden.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub MismatchedConfirmation_IsRefusedUntilBothMatch()
        Run(Sub()
                Answer("Password", "OK")
                ' This runs after the mismatch message, titled Password, has been answered: fixing
                ' the second box and pressing OK again is then accepted.
                Later(Function() Answered.Count = 1,
                      Sub()
                          Forms.EnterPassword.Text2.Text = "first"
                          Forms.EnterPassword.Okay.PerformClick()
                      End Sub)
                Protect(ShowMain(), "first", "second")
                Assert.Equal({"Password"}, Answered)
                ' Only the matching pair is stored, so the password is the first text.
                Assert.Equal("first", ndPassword)
            End Sub)
    End Sub

    <Fact>
    Public Sub ShowGroupAndToggle_AskWhileHidden_AndTheMasterPasswordPasses()
        Run(Sub()
                Dim main = Protect(ShowMain(), "secret")
                Dim logo = Xlogo("Member")
                Focus(logo)
                Hold("shift+F6", Function() main.lstGroup.Items.Count = 1)
                Assert.True(Hold("F6", Function() Not Mapped(logo)))
                Assert.False(ndShown)

                TypePassword("wrong", release:="ctrl+F6")
                Hold("ctrl+F6", Function() False, 1)
                Assert.False(Mapped(logo))
                ' ndMasterPassword opens a group show just as the set password does.
                TypePassword(ndMasterPassword, release:="ctrl+F6")
                Assert.True(Hold("ctrl+F6", Function() Mapped(logo)))

                Dim window = Top(main)
                ' Hiding the group also hid Hide's own window, so toggling it back asks for the
                ' password too.
                TypePassword("wrong", release:="F10")
                Hold("F10", Function() False, 1)
                Assert.False(Mapped(window))
                TypePassword("secret", release:="F10")
                Assert.True(Hold("F10", Function() Mapped(window)))
            End Sub)
    End Sub

    <Fact>
    Public Sub UncheckingTheBox_RemovesTheProtection()
        Run(Sub()
                Dim main = Protect(ShowMain(), "secret")
                main.chkHideWithPass.Checked = False
                Dim logo = Xlogo("Open")
                HideByF9(logo)
                Assert.True(Hold("F8", Function() Mapped(logo)))
                Assert.False(Forms.EnterPassword.Visible)
            End Sub)
    End Sub
End Class
