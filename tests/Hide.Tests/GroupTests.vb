''' <summary>
''' Drives program groups end to end with real xlogo windows. Grouped focuses each new window and
''' holds shift+F6 until the group list grows by one. The tests then hide and show the members
''' through the hotkeys and through the list's menu items, checking whether each window is mapped.
''' The names in lstGroup and the handles in lstGroupHandles are expected to stay in step.
''' </summary>
Public Class GroupTests
    Private Shared Function Grouped(ByVal main As Global.Hide.Main, ParamArray titles As String()) As String()
        Dim logos = titles.Select(Function(t) Xlogo(t)).ToArray()
        For Each logo In logos
            Focus(logo)
            Dim count = main.lstGroup.Items.Count
            ' It waits on the count rather than a fixed time, so each add has landed before the
            ' next window is focused; two titles end with a count of 2.
            Hold("shift+F6", Function() main.lstGroup.Items.Count = count + 1)
        Next
        Return logos
    End Function

    <Fact>
    Public Sub Hotkeys_AddHideAndShowTheGroup()
        Run(Sub()
                Dim main = ShowMain()
                Dim logos = Grouped(main, "GroupA", "GroupB")
                Assert.Equal({"GroupA", "GroupB"}, main.lstGroup.Items.Cast(Of String))
                Assert.True(Hold("F6", Function() logos.All(Function(l) Not Mapped(l))))
                Assert.True(Hold("ctrl+F6", Function() logos.All(Function(l) Mapped(l))))
                ' Hiding and showing the group leaves its list as it was.
                Assert.Equal(2, main.lstGroup.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub Menu_HidesShowsRemovesAndClears()
        Run(Sub()
                Dim main = ShowMain()
                Dim logos = Grouped(main, "GroupC", "GroupD")
                main.lstGroup.SelectedIndex = 1
                main.HideToolStripMenuItem.PerformClick()
                Assert.False(Mapped(logos(1)))
                Assert.True(Mapped(logos(0)))
                main.ShowToolStripMenuItem.PerformClick()
                Assert.True(Mapped(logos(1)))

                main.HideGroupToolStripMenuItem.PerformClick()
                Assert.True(logos.All(Function(l) Not Mapped(l)))
                main.ShowGroupToolStripMenuItem.PerformClick()
                Assert.True(logos.All(Function(l) Mapped(l)))

                main.HideGroupToolStripMenuItem.PerformClick()
                main.lstGroup.SelectedIndex = 0
                ' Removing a member of a hidden group shows its window again and drops it from
                ' both lists, leaving one name and one handle.
                main.RemoveFromListToolStripMenuItem.PerformClick()
                Assert.True(Mapped(logos(0)))
                Assert.Equal({"GroupD"}, main.lstGroup.Items.Cast(Of String))
                Assert.Equal(1, main.lstGroupHandles.Items.Count)
                main.ClearListToolStripMenuItem.PerformClick()
                Assert.True(Mapped(logos(1)))
                Assert.Equal(0, main.lstGroup.Items.Count + main.lstGroupHandles.Items.Count)
            End Sub)
    End Sub
End Class
