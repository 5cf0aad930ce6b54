''' <summary>
''' Lets the user pick a hotkey for each window action from combo boxes, and set the transparency
''' and the sticky options. Each box's change handler stores the chosen text and its converted code
''' in a matching per-action variable. Button1 writes those codes and the other options to
''' My.Settings, saves them, reloads the hotkeys and then closes through Okay_Click. Okay_Click is
''' the single exit path, and closing the form runs it too. It hides the form, reloads the hotkeys
''' and enables Main.CheckKeys last. Button2 restores all defaults after asking the user to confirm.
''' </summary>
Public Class frmControls
    Private Sub frmControls_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Okay_Click(sender, e)
    End Sub

    Private Sub frmControls_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the button horizontally. For example, a form 300 wide and a button 80 wide give
        ' 150 - 40 = 110.
        Okay.Left = Me.Width / 2 - Okay.Width / 2

        ' The label colours copy the colours of the matching controls on Main, so the two forms
        ' look alike.
        Label1.ForeColor = Main.frmHidden.ForeColor
        Label2.ForeColor = Main.frmHidden.ForeColor
        Label4.ForeColor = Main.frmGroup.ForeColor
        Label5.ForeColor = Main.frmGroup.ForeColor
        Label6.ForeColor = Main.frmGroup.ForeColor
        Label7.ForeColor = Main.frmTitle.ForeColor
    End Sub

    Private Sub Okay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Okay.Click
        Me.Hide()
        LoadHotKeys()
        ' This is enabled only after LoadHotKeys has run, so it never runs while the hotkeys are
        ' being reloaded.
        Main.CheckKeys.Enabled = True
    End Sub

    Private Sub MainWindow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainWindow.TextChanged, MainWindow.SelectedIndexChanged
        ' Empty text is skipped, so clearing the box keeps the previous key. The name is set first
        ' because the code is derived from it. Every other key box follows the same pattern.
        If MainWindow.Text <> "" Then vMainWindow.KeyName = MainWindow.Text
        If MainWindow.Text <> "" Then vMainWindow.KeyCode = ConvertToCodes(vMainWindow.KeyName)
    End Sub

    Private Sub ShowAll_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAll.TextChanged, ShowAll.SelectedIndexChanged
        If ShowAll.Text <> "" Then vShowAll.KeyName = ShowAll.Text
        If ShowAll.Text <> "" Then vShowAll.KeyCode = ConvertToCodes(vShowAll.KeyName)
    End Sub

    Private Sub HideActive_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideActive.TextChanged, HideActive.SelectedIndexChanged
        If HideActive.Text <> "" Then vHideActive.KeyName = HideActive.Text
        If HideActive.Text <> "" Then vHideActive.KeyCode = ConvertToCodes(vHideActive.KeyName)
    End Sub

    Private Sub Group_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Group.TextChanged, Group.SelectedIndexChanged
        If Group.Text <> "" Then vGroup.KeyName = Group.Text
        If Group.Text <> "" Then vGroup.KeyCode = ConvertToCodes(vGroup.KeyName)
    End Sub

    Private Sub GroupShow_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupShow.TextChanged, GroupShow.SelectedIndexChanged
        If GroupShow.Text <> "" Then vGroupShow.KeyName = GroupShow.Text
        If GroupShow.Text <> "" Then vGroupShow.KeyCode = ConvertToCodes(vGroupShow.KeyName)
    End Sub

    Private Sub GroupAdd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupAdd.TextChanged, GroupAdd.SelectedIndexChanged
        If GroupAdd.Text <> "" Then vGroupAdd.KeyName = GroupAdd.Text
        If GroupAdd.Text <> "" Then vGroupAdd.KeyCode = ConvertToCodes(vGroupAdd.KeyName)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The saved values are the KeyCode fields, not the box text. A box the user never changed
        ' saves whatever its variable already held.
        My.Settings.HotKeyGroupAdd = vGroupAdd.KeyCode
        My.Settings.HotKeyGroupButton = vGroup.KeyCode
        My.Settings.HotKeyGroupShow = vGroupShow.KeyCode
        My.Settings.HotKeyHideActive = vHideActive.KeyCode
        My.Settings.HotKeyShowAll = vShowAll.KeyCode
        My.Settings.HotKeyToggleMain = vMainWindow.KeyCode
        My.Settings.HotKeyWindowTitle = vChangeTitle.KeyCode
        My.Settings.TransBarValue = TransBar.Value
        My.Settings.StickyTitles = StickyTitles.CheckState
        My.Settings.StickyHidden = StickyHidden.CheckState

        ' The settings are saved before LoadHotKeys runs, so the reload happens with the new
        ' values in place.
        My.Settings.Save()
        LoadHotKeys()

        MsgBox("Setting Saved", MsgBoxStyle.Information, "Saved")
        ' LoadHotKeys above has already set both timers to the saved options; these lines start a
        ' checked one again.
        If My.Settings.StickyHidden = True Then Main.StickyHiddenTimer.Enabled = True
        If My.Settings.StickyTitles = True Then Main.StickyTitlesTimer.Enabled = True

        ' This hides the form through the shared exit path, so LoadHotKeys runs a second time
        ' there.
        Okay_Click(sender, e)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim vMSGBox As Integer = MsgBox("Are you sure you wish to reset to default keys?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Reset Keys")

        If vMSGBox = MsgBoxResult.Yes Then
            ' This resets every setting to its default, not only the keys, so transparency and
            ' both sticky options also revert.
            My.Settings.Reset()
            Try
                ' Any exception from the import is ignored, and the success message below still
                ' appears.
                ImportKeysFromSettings()
            Catch ex As Exception
            End Try
            MsgBox("Keys have been reset", MsgBoxStyle.Information, "Reset")
        End If
    End Sub

    Private Sub ChangeTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeTitle.TextChanged, ChangeTitle.SelectedIndexChanged
        If ChangeTitle.Text <> "" Then vChangeTitle.KeyName = ChangeTitle.Text
        If ChangeTitle.Text <> "" Then vChangeTitle.KeyCode = ConvertToCodes(vChangeTitle.KeyName)
    End Sub

    Private Sub TransBar_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles TransBar.Scroll
        ' The bar value is read as a percentage. For example, 75 becomes an opacity of 0.75.
        Dim vTransBar As Double = TransBar.Value / 100

        ' The new opacity applies at once to these four forms. It is stored only when Button1
        ' saves it.
        Me.Opacity = vTransBar
        Main.Opacity = vTransBar
        frmAbout.Opacity = vTransBar
        EnterPassword.Opacity = vTransBar
        Label8.Text = "Transparency: " & TransBar.Value & "%"
    End Sub
End Class
