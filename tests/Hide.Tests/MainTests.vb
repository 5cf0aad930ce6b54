Imports System.IO

''' <summary>
''' Each test runs Main on its own UI thread through Run, which first resets the shared nd flags,
''' and drives it with real keys on xlogo windows.
''' </summary>
Public Class MainTests
    <Fact>
    Public Sub Start_ShowsTitleWithVersionAndLoadsDefaultKeys()
        Run(Sub()
                Dim main = ShowMain()
                Assert.Equal("Hide! v1.0.0", main.Text)
                ' The expected order is toggle, show all, hide active, change title, group, group
                ' show and group add; the tests below press these default keys.
                Assert.Equal({"F10", "F8", "F9", "F7", "F6", "Control", "Shift"},
                             {vMainWindow.KeyName, vShowAll.KeyName, vHideActive.KeyName, vChangeTitle.KeyName,
                              vGroup.KeyName, vGroupShow.KeyName, vGroupAdd.KeyName})
            End Sub)
    End Sub

    <Fact>
    Public Sub HideActive_HidesFocusedWindowAndHideItself()
        Run(Sub()
                Dim main = ShowMain()
                Dim logo = Xlogo("Alpha")
                Focus(logo)
                ' It waits for one entry in lstHidden, which holds the hidden window's title.
                Assert.True(Hold("F9", Function() main.lstHidden.Items.Count = 1))
                Assert.Equal("Alpha", main.lstHidden.Items(0))
                Assert.False(Mapped(logo))
                ' Hide's own window goes too because chkHideMe starts checked, as the next test
                ' shows by unchecking it.
                Assert.False(Mapped(Top(main)))
            End Sub)
    End Sub

    <Fact>
    Public Sub HideActive_SkipsHideOwnWindow_AndLeavesHideShownWhenUnchecked()
        Run(Sub()
                Dim main = ShowMain()
                Focus(Top(main))
                ' The condition never holds, so F9 is simply held for half a second; with Hide's
                ' own window focused, nothing may be added.
                Hold("F9", Function() False, 0.5)
                Assert.Equal(0, main.lstHidden.Items.Count)
                Assert.True(Mapped(Top(main)))

                main.chkHideMe.Checked = False
                Dim logo = Xlogo("Beta")
                Focus(logo)
                Assert.True(Hold("F9", Function() main.lstHidden.Items.Count = 1))
                Assert.False(Mapped(logo))
                Assert.True(Mapped(Top(main)))
            End Sub)
    End Sub

    <Fact>
    Public Sub ShowAll_ShowsEveryListedWindowAndEmptiesTheList()
        Run(Sub()
                Dim main = ShowMain()
                Dim logos = {Xlogo("One"), Xlogo("Two")}
                For Each logo In logos
                    HideByF9(logo)
                Next
                Assert.Equal(2, main.lstHidden.Items.Count)
                ' One press of F8 shows both windows and leaves the list empty.
                Assert.True(Hold("F8", Function() main.lstHidden.Items.Count = 0))
                Assert.True(logos.All(Function(l) Mapped(l)))
            End Sub)
    End Sub

    <Fact>
    Public Sub ShowAll_FromTheMenu_ShowsMinimisedWhenChecked()
        Run(Sub()
                Dim main = ShowMain()
                main.chkHideMe.Checked = False
                main.chkMinWhenShown.Checked = True
                Dim logo = Xlogo("Three")
                HideByF9(logo)
                main.ShowAllToolStripMenuItem.PerformClick()
                Assert.Equal(0, main.lstHidden.Items.Count)
                ' The window is mapped again in the iconic, that is minimised, state, which xprop
                ' reports in its WM_HINTS.
                Assert.Contains("Iconic", Sh("xprop -id " & logo & " WM_HINTS"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ShowOne_FromTheMenuAndByDoubleClick()
        Run(Sub()
                Dim main = ShowMain()
                main.chkHideMe.Checked = False
                Dim logos = {Xlogo("Four"), Xlogo("Five")}
                For Each logo In logos
                    HideByF9(logo)
                Next
                main.lstHidden.SelectedIndex = 1
                ' Only the selected second entry is shown; the first stays hidden and listed.
                main.ShowToolStripMenuItem1.PerformClick()
                Assert.True(Mapped(logos(1)))
                Assert.False(Mapped(logos(0)))
                Assert.Equal({"Four"}, main.lstHidden.Items.Cast(Of String))

                ' Two clicks 80 ms apart in the middle of row 0 make a double click, which shows
                ' that entry.
                Click(main.lstHidden, main.lstHidden.GetItemRectangle(0), 2)
                Assert.True(Until(Function() Mapped(logos(0))))
                Assert.Equal(0, main.lstHidden.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub Toggle_HidesAndShowsTheMainWindow()
        Run(Sub()
                Dim main = ShowMain()
                Dim window = Top(main)
                Assert.True(Hold("F10", Function() Not Mapped(window)))
                Assert.False(ndShown)
                ' After a toggle, ndCanToggle must be back to True before the second F10 press is
                ' awaited.
                Assert.True(Until(Function() ndCanToggle))
                Assert.True(Hold("F10", Function() Mapped(window)))
                Assert.True(ndShown)
            End Sub)
    End Sub

    <Fact>
    Public Sub ChangeTitle_SetsTheActiveWindowsTitleToTheTitleBox()
        Run(Sub()
                Dim main = ShowMain()
                Dim logo = Xlogo("Six")
                main.txtTitle.Text = "A new title"
                Focus(logo)
                ' Hold keeps F7 down until xdotool reads the new name back from the focused
                ' window.
                Assert.True(Hold("F7", Function() Sh("xdotool getwindowname " & logo) = "A new title"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Autohide_MinimisingHideHidesIt()
        Run(Sub()
                Dim main = ShowMain()
                Dim window = Top(main)
                ' What a window manager records when it minimises a window.
                Sh("xprop -id " & window & " -f WM_STATE 32c -set WM_STATE 3")
                ' Hide reacts to the minimised state by hiding its window and clearing ndShown.
                Assert.True(Until(Function() Not Mapped(window)))
                Assert.False(ndShown)
            End Sub)
    End Sub

    <Fact>
    Public Sub StartupCleanup_DeletesLeftoverUpdateFilesAfterTwoSeconds()
        Run(Sub()
                Dim folder = Global.Hide.My.MyProject.Application.Info.DirectoryPath
                Dim leftovers = {"NewUpdater.exe", "NewHide.exe", "UpdateInfo.Shal", "NewHide.Shal", "HideUpdater.exe"}.Select(Function(f) Path.Combine(folder, f)).ToArray()
                For Each file In leftovers
                    IO.File.WriteAllText(file, "left over")
                Next
                Dim started = Now
                ShowMain()
                Assert.True(Until(Function() leftovers.All(Function(f) Not IO.File.Exists(f))))
                ' The files go only after a delay: at least 1.5 seconds must pass from the start,
                ' a margin below the two seconds in the test's name.
                Assert.True(Now - started > TimeSpan.FromSeconds(1.5))
            End Sub)
    End Sub

    <Fact>
    Public Sub Closing_AsksWhileWindowsAreHidden_ThenShowsThemAndEnds()
        Run(Sub()
                ' It runs as its own mono process from a copy, since closing it ends that process
                ' and not the test run.
                Dim program = StartProgram(CopyOfProgram())
                Dim logo = Xlogo("Seven")
                HideByF9(logo)

                CloseWindow(program)
                ' Waits for the dialog titled Closing and clicks its No button; the program keeps
                ' running and the window stays hidden.
                Sh("xdotool search --sync --name ^Closing$ && xdotool mousemove --window $(xdotool search --name ^No$) 5 5 click 1")
                Until(Function() False, 1)
                Assert.False(Mapped(logo))

                CloseWindow(program)
                ' Yes shows the hidden window again, and the program's window is destroyed, which
                ' xwininfo reports as no such window.
                Sh("xdotool search --sync --name ^Closing$ && xdotool mousemove --window $(xdotool search --name ^Yes$) 5 5 click 1")
                Assert.True(Until(Function() Mapped(logo)))
                Assert.True(Until(Function() Sh("xwininfo -id " & program & " 2>&1").Contains("No such window")))
            End Sub)
    End Sub
End Class
