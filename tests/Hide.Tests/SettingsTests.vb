''' <summary>
''' Drives the settings form opened from Main's menu. OpenSettings checks that the hotkey timer
''' stops while the form is open, and SaveAndClose answers the Saved message. The tests then compare
''' the live key names, Main's opacity and the stored per-user settings. Tests that save put the
''' stored settings back to their defaults in Finally, so one test's keys do not leak into the next.
''' </summary>
Public Class SettingsTests
    Private Shared Function OpenSettings(ByVal main As Global.Hide.Main) As Global.Hide.frmControls
        main.mnuControls.PerformClick()
        Application.DoEvents()
        Assert.True(Forms.frmControls.Visible)
        Assert.False(main.CheckKeys.Enabled)
        Return Forms.frmControls
    End Function

    Private Shared Sub SaveAndClose(ByVal settings As Global.Hide.frmControls)
        Answer("Saved", "OK")
        settings.Button1.PerformClick()
        ' Exactly one dialog, Saved, must have shown; the list is cleared so that a later call can
        ' check its own.
        Assert.Equal({"Saved"}, Answered)
        Answered.Clear()
    End Sub

    Private Shared Sub Restore()
        ' Saving after Reset writes the defaults back to the user's stored settings, not only to
        ' memory.
        Global.Hide.My.MySettings.Default.Reset()
        Global.Hide.My.MySettings.Default.Save()
    End Sub

    <Fact>
    Public Sub SaveAndClose_StoresTheKeysAndTransparencyPerUser()
        Run(Sub()
                Try
                    Dim main = ShowMain()
                    Dim settings = OpenSettings(main)
                    Assert.Equal("F8", settings.ShowAll.Text)
                    Assert.Equal("Shift", settings.GroupAdd.Text)
                    settings.ShowAll.SelectedItem = "F4"
                    settings.GroupAdd.SelectedItem = "Alt"
                    settings.TransBar.Value = 60
                    SaveAndClose(settings)

                    Assert.False(settings.Visible)
                    Assert.True(main.CheckKeys.Enabled)
                    Assert.Equal("F4", vShowAll.KeyName)
                    ' The bar's 60 becomes an opacity of 0.6, checked to two decimal places, on
                    ' Main and on the About form alike.
                    Assert.Equal(0.6, main.Opacity, 2)
                    Assert.Equal(0.6, Forms.frmAbout.Opacity, 2)
                    Dim stored As New Global.Hide.My.MySettings()
                    ' A new settings object reads what was stored; by the table in the last test,
                    ' F4 is &H73 and Alt is &H12.
                    Assert.Equal({"&H73", "&H12"}, {stored.HotKeyShowAll, stored.HotKeyGroupAdd})
                    Assert.Equal(60, stored.TransBarValue)
                Finally
                    Restore()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Defaults_AsksThenRestoresTheDefaultKeys()
        Run(Sub()
                Try
                    Dim settings = OpenSettings(ShowMain())
                    settings.ShowAll.SelectedItem = "F4"
                    SaveAndClose(settings)
                    settings = OpenSettings(Forms.Main)

                    Answer("Reset Keys", "No")
                    settings.Button2.PerformClick()
                    ' Answering No leaves the saved F4 code in place.
                    Assert.Equal("&H73", Global.Hide.My.MySettings.Default.HotKeyShowAll)

                    Answer("Reset Keys", "Yes")
                    Answer("Reset", "OK")
                    settings.Button2.PerformClick()
                    Assert.Equal({"Reset Keys", "Reset Keys", "Reset"}, Answered)
                    ' &H77 is F8, the default show-all key, and the open form's box shows it
                    ' again.
                    Assert.Equal("&H77", Global.Hide.My.MySettings.Default.HotKeyShowAll)
                    Assert.Equal("F8", settings.ShowAll.Text)
                Finally
                    Restore()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub CloseAndTheTitleBar_KeepNothingUnsaved()
        Run(Sub()
                Dim main = ShowMain()
                Dim settings = OpenSettings(main)
                settings.ShowAll.SelectedItem = "F4"
                ' Okay closes without saving, so the live key stays F8.
                settings.Okay.PerformClick()
                Assert.False(settings.Visible)
                Assert.True(main.CheckKeys.Enabled)
                Assert.Equal("F8", vShowAll.KeyName)

                settings = OpenSettings(main)
                settings.HideActive.SelectedItem = "F2"
                settings.Close()
                Assert.True(main.CheckKeys.Enabled)
                Assert.Equal("F9", vHideActive.KeyName)
                ' Closing from the title bar neither applies nor stores the choice; &H78 is F9.
                Assert.Equal("&H78", Global.Hide.My.MySettings.Default.HotKeyHideActive)
            End Sub)
    End Sub

    <Fact>
    Public Sub StickyHidden_SavedStartsTheTimer_WhichKeepsHiddenWindowsHidden_UntilSavedUnchecked()
        Run(Sub()
                Try
                    Dim main = ShowMain()
                    Dim settings = OpenSettings(main)
                    settings.StickyHidden.Checked = True
                    SaveAndClose(settings)
                    ' The timer is on while the saved option is on.
                    Assert.True(main.StickyHiddenTimer.Enabled)

                    Dim logo = Xlogo("Sticky")
                    HideByF9(logo)
                    ' xdotool maps the hidden window again; half a second later the timer must
                    ' have hidden it once more.
                    Sh("xdotool windowmap " & logo)
                    Until(Function() False, 0.5)
                    Assert.False(Mapped(logo))

                    settings = OpenSettings(main)
                    settings.StickyHidden.Checked = False
                    SaveAndClose(settings)
                    Assert.False(main.StickyHiddenTimer.Enabled)
                    ' With the option off, the same mapping stays, so nothing hides the window
                    ' again.
                    Sh("xdotool windowmap " & logo)
                    Until(Function() False, 0.5)
                    Assert.True(Mapped(logo))
                Finally
                    Restore()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub KeyNames_ConvertEachStoredCodeToItsNameAndBack()
        Dim names = {"F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12", "Shift", "Control", "Escape", "Alt"}
        Dim codes = {"&H70", "&H71", "&H72", "&H73", "&H74", "&H75", "&H76", "&H77", "&H78", "&H79", "&H7A", "&H7B", "&H10", "&H11", "&H1B", "&H12"}
        ' Each name and code maps both ways by its position in the two arrays.
        Assert.Equal(names, codes.Select(Function(c) CStr(ConvertFromCodes(c))))
        Assert.Equal(codes, names.Select(Function(n) CStr(ConvertToCodes(n))))
        ' An unknown code or name gives False, which CStr turns into the text False.
        Assert.Equal("False", CStr(ConvertFromCodes("&H99")))
        Assert.Equal("False", CStr(ConvertToCodes("F13")))
    End Sub
End Class
