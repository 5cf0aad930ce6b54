Imports System.Net
Imports System.IO


''' <summary>
''' Form that hides other top-level windows and shows them again, mostly through hotkeys polled in
''' CheckKeys. Each set of windows is held in two parallel list boxes, one of titles and one of
''' handles. Their indexes must match, because a handle is read by selecting the same index in the
''' handle list.
''' </summary>
Public Class Main

    ''' <summary>
    ''' Debounce for the toggle key. ShowSelf and CheckKeys clear ndCanToggle and start this timer,
    ''' and toggling is allowed again only once GetAsyncKeyState returns 0 for the key. Without it,
    ''' one held press would flip the form on every CheckKeys tick.
    ''' </summary>
    Private Sub ToggleTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleTimer.Tick
        ndRet = GetAsyncKeyState(vMainWindow.KeyCode)
        If ndRet = 0 Then
            ndCanToggle = True
            ToggleTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Hotkey polling stops while About is open, so typing there triggers no hotkeys.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        frmAbout.Show()
        CheckKeys.Enabled = False
    End Sub

    ''' <summary>
    ''' Closing restores every hidden and grouped window, since windows hidden with SW_HIDE would
    ''' stay invisible after the process ends. The prompt appears only when a list still has
    ''' entries, and answering No cancels the close.
    ''' </summary>
    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lstHidden.Items.Count <> 0 Or lstGroup.Items.Count <> 0 Then
            Dim result = MsgBox("Closing this program will show your hidden items. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, "Closing")
            If result = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' ndInput is set to ndPassword, the value the hotkey branches test before showing
        ' anything.
        ndInput = ndPassword
        ShowItems()
        ShowGroup()
        End
    End Sub

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Hide! v" & ndCurrentVersion
        LoadHotKeys()
    End Sub

    ''' <summary>
    ''' Downloads version.txt, reads it and deletes it. If a newer version exists, it writes the
    ''' executable's file name to UpdateInfo.Shal, downloads the updater and the new program, starts
    ''' the updater and ends this process. Each failure path re-enables the item and leaves a status
    ''' in its text.
    ''' </summary>
    Private Sub mnuCheckForUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        Dim ndFileLocation As String
        ndFileLocation = ndServer & "version.txt"

        ' The item stays disabled during the check because ndDownloadFile pumps DoEvents, and a
        ' second click would start another check inside this one.
        mnuUpdate.Enabled = False
        mnuUpdate.Text = "Checking for update..."

        Try
            ndDownloadFile(ndFileLocation, "version.txt")
        Catch ex As WebException
            ' Errors are classified by message text: "(407)" is the HTTP proxy-authentication
            ' status, and "could not be resolved" is a failed host-name lookup.
            If InStr(ex.Message, "(407)") Then
                MsgBox(ex.Message + vbNewLine & vbNewLine & "Using a proxy is currently not supported. This may become available in a later version" & vbNewLine & _
                    "If possible, disable your proxy and try again." & vbNewLine & vbNewLine & _
                    "If this is not possible then you can download it manually at" & vbNewLine & _
                    "http://hideupdates.example/Hide.zip", _
                     MsgBoxStyle.Exclamation, "Error")
            ElseIf InStr(ex.Message, "could not be resolved") Then
                MsgBox(ex.Message + vbNewLine & vbNewLine & "You may not be connected to the internet.", MsgBoxStyle.Exclamation, "Error")
            Else
                MsgBox(ex.Message + vbNewLine & vbNewLine & "Please report this error message to support@hideupdates.example", MsgBoxStyle.Critical, "Error")
            End If
            mnuUpdate.Text = "Update Failed"
            mnuUpdate.Enabled = True
            Exit Sub
        End Try

        ' Input reads the first delimited value into ndLatestVersion. Channel 1 is closed before
        ' the file is deleted and before the channel is reused below.
        FileOpen(1, ndDestination & "version.txt", OpenMode.Input)
        Input(1, ndLatestVersion)
        FileClose(1)

        Kill(ndDestination & "version.txt")

        If ndCurrentVersion < ndLatestVersion Then
            Try
                ' Only the file name, without its folder, is written. A failure here is reported,
                ' but the downloads still go ahead.
                FileOpen(1, My.Application.Info.DirectoryPath + "\UpdateInfo.Shal", OpenMode.Output)
                Print(1, Path.GetFileName(System.Windows.Forms.Application.ExecutablePath))
                FileClose(1)
            Catch ex As Exception
                MsgBox("Error writing update information" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Error")
            End Try

            Try
                mnuUpdate.Text = "Downloading updater"
                ' The remote .Shal files are saved locally under .exe names, and the menu text
                ' names each step before ndDownloadFile appends its percentage.
                ndDownloadFile(ndServer & "NewUpdater.Shal", "NewUpdater.exe")
                mnuUpdate.Text = "Downloading new version"
                ndDownloadFile(ndServer & "NewHide.Shal", "NewHide.exe")
            Catch ex As Exception
                MsgBox(ex.Message & vbNewLine & "Update required, but unable to download the updater." & vbNewLine & vbNewLine & _
                       "You can download the new version manually at http://hideupdates.example/Hide.zip")
                mnuUpdate.Text = "Update Failed"
                mnuUpdate.Enabled = True
                Exit Sub
            End Try

            Dim myProcessInfo As New ProcessStartInfo()
            myProcessInfo.Verb = "Open"
            myProcessInfo.WindowStyle = ProcessWindowStyle.Normal
            myProcessInfo.FileName = My.Application.Info.DirectoryPath + "\NewUpdater.exe"
            myProcessInfo.UseShellExecute = True

            ' A failed shell launch is reported, and the word "cancel" in the message separates a
            ' launch the user declined from other errors. On success, End stops this process at
            ' once.
            Try
                Process.Start(myProcessInfo)
            Catch ex As Exception
                MsgBox(ex.Message)
                If InStr(ex.Message, "cancel") Then
                    mnuUpdate.Text = "Update cancelled"
                Else
                    mnuUpdate.Text = "Error while updating"
                End If
                mnuUpdate.Enabled = True
                Exit Sub
            End Try

            End

        Else
            mnuUpdate.Text = "No update available"
        End If
        mnuUpdate.Enabled = True
    End Sub

    ''' <summary>
    ''' Central hotkey poll. Each tick reads the foreground window and its title, and does nothing
    ''' while the password dialog is visible. Otherwise it tests the combinations in this order: add
    ''' to group, hide group, show group, change title, hide active, show all, toggle form. Every
    ''' early exit jumps to EnableCheck.
    ''' </summary>
    Private Sub CheckKeys_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckKeys.Tick
        Dim ndTempGroup As String
        Dim ndTempHidden As String
        Dim ndShift As Integer
        Dim ndCtrl As Integer
        Dim ndF6 As Integer
        Dim ndAlt As Integer
        Dim ndForeground As Long
        Dim ndPresentHandle As String
        Dim ndTitle As String = ""
        ndForeground = GetForegroundWindow()
        ndTitle = GetWindowTitle(ndForeground)
        If EnterPassword.Visible = True Then GoTo EnableCheck
        ndShift = GetAsyncKeyState(VK_SHIFT)
        ndCtrl = GetAsyncKeyState(VK_CONTROL)
        ndF6 = GetAsyncKeyState(VK_F6)
        ndAlt = GetAsyncKeyState(VK_ALT)
        ndPresentHandle = ndForeground
        ' The timer is stopped during the tick because AskForPass pumps DoEvents, which could
        ' otherwise start a nested tick. EnableCheck turns it back on.
        CheckKeys.Enabled = False
        ' ADD TO GROUP
        If (GetAsyncKeyState(vGroupAdd.KeyCode) And GetAsyncKeyState(vGroup.KeyCode)) Then
            ' Key states are combined by bitwise And, so both must share a set bit. Two held keys
            ' give -32768 And -32768 = -32768 (True), but a held key with one only pressed since
            ' the last call gives -32768 And 1 = 0 (False). This form's own window is never added.
            If ndForeground = Me.Handle Then GoTo EnableCheck
            ' Selecting the last entry makes Text the newest handle, so a window is not added
            ' twice in a row; only that one entry is compared. On an empty list the index is -1,
            ' no entry matches, and the window is added.
            lstGroupHandles.SelectedIndex = lstGroupHandles.Items.Count - 1
            ndTempGroup = lstGroupHandles.Text
            If ndTempGroup <> ndPresentHandle Then
                lstGroupHandles.Items.Add(ndForeground)
                lstGroup.Items.Add(ndTitle)
                GoTo EnableCheck
            ElseIf ndTempGroup <> ndPresentHandle Then
                lstGroupHandles.Items.Add(ndForeground)
                lstGroup.Items.Add(ndTitle)
            End If
        End If
        ' HIDE GROUP
        If GetAsyncKeyState(vGroup.KeyCode) And Not CBool(ndShift) And Not CBool(ndCtrl) And Not CBool(ndAlt) Then
            ' The group key hides the group only when Shift, Ctrl and Alt all return zero. With
            ' chkHideMe checked, this form is hidden first.
            If chkHideMe.Checked = True Then HideMe()
            HideGroup()
        End If
        ' SHOW GROUP
        If GetAsyncKeyState(vGroupShow.KeyCode) And GetAsyncKeyState(vGroup.KeyCode) Then
            ' With protection on, the prompt appears only while this form is hidden; otherwise the
            ' check uses whatever ndInput already holds. Input matching neither ndPassword nor
            ' ndMasterPassword skips the action.
            If ndPasswordProtect = True And ndShown = False Then AskForPass()
            If ndPasswordProtect = True And ndInput <> ndPassword And ndInput <> ndMasterPassword Then GoTo EnableCheck
            ShowGroup()
        End If

        ' CHANGE TITLE
        If GetAsyncKeyState(vChangeTitle.KeyCode) Then SetWindowText(ndForeground, txtTitle.Text)
        ' HIDE ACTIVE
        If GetAsyncKeyState(vHideActive.KeyCode) Then
            ' This form's own window is never hidden this way. After SW_HIDE, the handle and title
            ' are appended to the hidden lists unless the handle equals the last one recorded.
            If ndForeground = Me.Handle Then GoTo EnableCheck
            If chkHideMe.Checked = True Then HideMe()
            ndRet = ShowWindow(ndForeground, SW_HIDE)
            lstHiddenHandles.SelectedIndex = lstHiddenHandles.Items.Count - 1
            ndTempHidden = lstHiddenHandles.Text
            If ndTempHidden <> ndPresentHandle Then
                lstHiddenHandles.Items.Add(ndForeground)
                lstHidden.Items.Add(ndTitle)
            End If
        End If
        ' SHOW ALL
        If GetAsyncKeyState(vShowAll.KeyCode) Then
            If ndPasswordProtect = True And ndShown = False Then AskForPass()
            If ndPasswordProtect = True And ndInput <> ndPassword And ndInput <> ndMasterPassword Then GoTo EnableCheck
            ShowItems()
        End If
        ' TOGGLE FORM
        If GetAsyncKeyState(vMainWindow.KeyCode) Then
            ' Showing the form prompts for the password whenever protection is on, and both
            ' directions require ndCanToggle. Hiding clears it and starts ToggleTimer, so a held
            ' key does not flip the form back on the next tick.
            If ndShown = False And ndCanToggle = True Then
                If ndPasswordProtect = True Then AskForPass()
                If ndPasswordProtect = True And ndInput <> ndPassword And ndInput <> ndMasterPassword Then GoTo EnableCheck
                ShowSelf()
            ElseIf ndCanToggle = True Then
                ndShown = False
                HideMe()
                ndCanToggle = False
                ToggleTimer.Enabled = True
            Else
                GoTo EnableCheck
            End If
        End If
' This exit must re-enable CheckKeys, or hotkeys would stop for good. A minimized form is then
' hidden, which puts it in the state the toggle key reverses.
EnableCheck:
        Me.CheckKeys.Enabled = True
        'AUTOHIDE
        If IsIconic(Me.Handle) Then HideMe()
    End Sub

    ''' <summary>
    ''' Always works on index 0: it shows that window, normally or minimized according to
    ''' chkMinWhenShown, then removes entry 0 from both lists until none remain. Remove by
    ''' SelectedItem drops the first equal item, which is the selected entry 0.
    ''' </summary>
    Sub ShowItems()
        Do While Not lstHiddenHandles.Items.Count = 0
            lstHiddenHandles.SelectedIndex = 0
            lstHidden.SelectedIndex = 0
            If chkMinWhenShown.Checked = False Then ndRet = ShowWindow(lstHiddenHandles.Text, SW_NORMAL)
            If chkMinWhenShown.Checked = True Then ndRet = ShowWindow(lstHiddenHandles.Text, WindowShowStyle.ShowMinimized)
            lstHiddenHandles.Items.Remove(lstHiddenHandles.SelectedItem)
            lstHidden.Items.Remove(lstHidden.SelectedItem)
        Loop
    End Sub

    ''' <summary>
    ''' Walks the handle indexes by the count of lstHidden, so both lists must be equally long.
    ''' StickyHiddenTimer calls this each tick, re-hiding any listed window that was made visible by
    ''' other means.
    ''' </summary>
    Sub HideAll()
        For i As Integer = 0 To lstHidden.Items.Count - 1
            If lstHidden.Items.Count <> 0 Then
                ShowWindow(lstHiddenHandles.Items.Item(i), SW_HIDE)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the group from last to first without removing entries, so the group can be hidden
    ''' again. Setting lstGroup.SelectedIndex fires lstGroup_SelectedIndexChanged, which selects the
    ''' same index in lstGroupHandles and so sets its Text.
    ''' </summary>
    Sub ShowGroup()
        For i As Integer = lstGroup.Items.Count To 1 Step -1
            lstGroup.SelectedIndex = i - 1
            If chkMinWhenShown.Checked = False Then ndRet = ShowWindow(lstGroupHandles.Text, SW_NORMAL)
            If chkMinWhenShown.Checked = True Then ndRet = ShowWindow(lstGroupHandles.Text, WindowShowStyle.ShowMinimized)
        Next
    End Sub

    ''' <summary>
    ''' Uses the same index synchronisation as ShowGroup; entries with no handle text are passed
    ''' over via snext.
    ''' </summary>
    Sub HideGroup()
        Dim i As Integer
        For i = lstGroup.Items.Count To 1 Step -1
            lstGroup.SelectedIndex = i - 1
            If lstGroupHandles.Text = "" Then GoTo snext
            ShowWindow(lstGroupHandles.Text, SW_HIDE)
snext:
        Next
    End Sub
    ''' <summary>
    ''' Starts the ToggleTimer debounce so the still-held toggle key does not hide the form again.
    ''' Escape is sent only when this form has the foreground, and errors from SendKeys are ignored.
    ''' </summary>
    Sub ShowSelf()
        ndShown = True
        ndRet = ShowWindow(Me.Handle, SW_NORMAL)
        Me.Visible = True
        ndCanToggle = False
        ToggleTimer.Enabled = True
        On Error Resume Next
        If GetForegroundWindow() = Me.Handle Then SendKeys.Send("{ESCAPE}") ' Gets rid of any "unsaved changes" dialogues still popping up.
    End Sub


    ''' <summary>
    ''' Turns the modeless EnterPassword form into a blocking prompt. Polling stops, the dialog
    ''' takes its one-box layout (height 137, buttons at 68), and DoEvents runs until the dialog
    ''' hides itself. Callers then compare ndInput with the passwords.
    ''' </summary>
    Sub AskForPass()
        CheckKeys.Enabled = False
        Dim EP As EnterPassword
        EP = EnterPassword
        EP.Show()
        EP.Text1.Text = ""
        EP.Text2.Text = ""
        EP.Text2.Visible = False
        EP.Text1.Focus()
        EP.Height = 137
        EP.Okay.Top = 68
        EP.Cancel.Top = 68
        EP.Label2.Visible = False
        While EP.Visible = True
            My.Application.DoEvents()
        End While
        EP.Visible = True
        EP.Hide()
        EP = Nothing
        CheckKeys.Enabled = True
    End Sub

    ''' <summary>
    ''' CheckKeys reads ndShown to choose between prompting and toggling.
    ''' </summary>
    Private Sub HideMe()
        ndRet = ShowWindow(Me.Handle, SW_HIDE)
        ndShown = False
    End Sub

    Private Sub ShowHwnd()
        If lstHiddenHandles.SelectedIndex = -1 Then Exit Sub
        If chkMinWhenShown.Checked = 0 Then ndRet = ShowWindow(lstHiddenHandles.Text, SW_NORMAL)
        If chkMinWhenShown.Checked = 1 Then ndRet = ShowWindow(lstHiddenHandles.Text, SW_MINIMIZE)
        lstHiddenHandles.Items.Remove(lstHiddenHandles.SelectedIndex)
        lstHidden.Items.Remove(lstHidden.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Unchecking turns protection off at once. Checking shows the two-box layout (height 181,
    ''' buttons at 110) and waits as AskForPass does, then restores the caption. It stores ndInput
    ''' as ndPassword and clears ndInput, so the new password is not taken as a later entry.
    ''' </summary>
    Private Sub chkHideWithPass_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHideWithPass.CheckedChanged
        If chkHideWithPass.Checked = False Then
            ndPasswordProtect = False
        Else
            ndPasswordProtect = True
            Dim EP As EnterPassword
            EP = EnterPassword
            EP.Show()
            EP.Text1.Text = ""
            EP.Text2.Text = ""
            EP.Label1.Text = "Enter password to protect with"
            EP.Height = 181
            EP.Okay.Top = 110
            EP.Cancel.Top = 110
            EP.Label2.Visible = True
            EP.Text2.Visible = True
            EP.Text1.Focus()
            While EP.Visible = True
                My.Application.DoEvents()
            End While
            EP.Visible = True
            EP.Label1.Text = "Enter password"
            EP.Hide()
            EP = Nothing
            ndPassword = ndInput
            ndInput = ""
        End If
    End Sub

    Private Sub lstGroup_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstGroup.MouseCaptureChanged
    End Sub

    ''' <summary>
    ''' On a right-click, the per-item entries need a selection and the whole-list entries need a
    ''' non-empty list.
    ''' </summary>
    Private Sub lstGroup_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstGroup.MouseDown
        If e.Button = MouseButtons.Right Then
            If lstGroup.SelectedIndex = -1 Then
                HideToolStripMenuItem.Enabled = False
                ShowToolStripMenuItem.Enabled = False
                RemoveFromListToolStripMenuItem.Enabled = False
            Else
                HideToolStripMenuItem.Enabled = True
                ShowToolStripMenuItem.Enabled = True
                RemoveFromListToolStripMenuItem.Enabled = True
            End If
            If lstGroup.Items.Count = 0 Then
                ClearListToolStripMenuItem.Enabled = False
                ShowGroupToolStripMenuItem.Enabled = False
                HideGroupToolStripMenuItem.Enabled = False
            Else
                ClearListToolStripMenuItem.Enabled = True
                ShowGroupToolStripMenuItem.Enabled = True
                HideGroupToolStripMenuItem.Enabled = True
            End If
        End If
    End Sub

    Private Sub lstGroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstGroup.TextChanged
        ' The guard avoids applying an index to an empty handle list, where any index other than
        ' -1 is out of range.
        If lstGroupHandles.Items.Count <> 0 Then lstGroupHandles.SelectedIndex = lstGroup.SelectedIndex
    End Sub

    Private Sub HideGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideGroupToolStripMenuItem.Click
        HideGroup()
    End Sub

    Private Sub ShowGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowGroupToolStripMenuItem.Click
        ShowGroup()
    End Sub

    ''' <summary>
    ''' The window is shown before its entry is dropped, so nothing leaves the list while still
    ''' invisible. The selection then falls back to the first entry, or to none.
    ''' </summary>
    Private Sub RemoveFromListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveFromListToolStripMenuItem.Click
        If lstGroup.SelectedIndex = -1 Then Exit Sub
        ndRet = ShowWindow(lstGroupHandles.Text, SW_NORMAL)
        lstGroupHandles.Items.Remove(lstGroupHandles.SelectedItem)
        lstGroup.Items.Remove(lstGroup.SelectedItem)
        If lstGroup.Items.Count <> 0 Then
            lstGroup.SelectedIndex = 0
        Else
            lstGroup.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' lstHiddenHandles already holds this selection through lstHidden_SelectedIndexChanged, and
    ''' the shown window leaves both lists.
    ''' </summary>
    Private Sub lstHidden_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstHidden.DoubleClick
        If lstHiddenHandles.SelectedIndex = -1 Then Exit Sub
        If chkMinWhenShown.Checked = False Then ndRet = ShowWindow(lstHiddenHandles.Text, SW_NORMAL)
        If chkMinWhenShown.Checked = True Then ndRet = ShowWindow(lstHiddenHandles.Text, SW_MINIMIZE)
        lstHiddenHandles.Items.Remove(lstHiddenHandles.SelectedItem)
        lstHidden.Items.Remove(lstHidden.SelectedItem)
    End Sub

    Private Sub lstHidden_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstHidden.MouseDown
        If e.Button = MouseButtons.Right Then
            If lstHidden.Items.Count = 0 Then
                ShowAllToolStripMenuItem.Enabled = False
            Else
                ShowAllToolStripMenuItem.Enabled = True
            End If

            If lstHidden.SelectedIndex = -1 Then
                ShowToolStripMenuItem1.Enabled = False
            Else
                ShowToolStripMenuItem1.Enabled = True
            End If
        End If
    End Sub


    Private Sub lstHidden_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstHidden.TextChanged
        If lstHiddenHandles.Items.Count <> 0 Then lstHiddenHandles.SelectedIndex = lstHidden.SelectedIndex
    End Sub

    ''' <summary>
    ''' Grouped windows are shown first, so clearing leaves none of them hidden and untracked.
    ''' </summary>
    Private Sub ClearListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearListToolStripMenuItem.Click
        ShowGroup()
        lstGroup.Items.Clear()
        lstGroupHandles.Items.Clear()
    End Sub

    ''' <summary>
    ''' Polling stops while Controls is open, and exceptions from ImportKeysFromSettings are
    ''' ignored.
    ''' </summary>
    Private Sub mnuControls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuControls.Click
        frmControls.Show()
        CheckKeys.Enabled = False
        Try
            ImportKeysFromSettings()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Hides the selected window but keeps it listed, so it can be shown again.
    ''' </summary>
    Private Sub HideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideToolStripMenuItem.Click
        ShowWindow(lstGroupHandles.SelectedItem, SW_HIDE)
    End Sub

    Private Sub ShowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowToolStripMenuItem.Click
        If chkMinWhenShown.Checked = False Then ShowWindow(lstGroupHandles.SelectedItem, SW_NORMAL)
        If chkMinWhenShown.Checked = True Then ShowWindow(lstGroupHandles.SelectedItem, WindowShowStyle.ShowMinimized)
    End Sub

    Private Sub ShowToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowToolStripMenuItem1.Click
        If lstHiddenHandles.SelectedIndex = -1 Then Exit Sub
        If chkMinWhenShown.Checked = False Then ndRet = ShowWindow(lstHiddenHandles.Text, SW_NORMAL)
        If chkMinWhenShown.Checked = True Then ndRet = ShowWindow(lstHiddenHandles.Text, SW_MINIMIZE)
        lstHiddenHandles.Items.Remove(lstHiddenHandles.SelectedItem)
        lstHidden.Items.Remove(lstHidden.SelectedItem)
    End Sub

    Private Sub ShowAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAllToolStripMenuItem.Click
        ShowItems()
    End Sub

    ''' <summary>
    ''' Reads the response byte by byte into a buffer sized from ContentLength, updating the menu
    ''' percentage and pumping DoEvents. After closing the response, it writes the buffer to
    ''' ndDestination &amp; ndDestinationName. Exceptions from the request reach the caller.
    ''' </summary>
    Sub ndDownloadFile(ByVal ndFile As String, ByVal ndDestinationName As String)
        My.Application.DoEvents()
        Dim ndWebReq As WebRequest = WebRequest.Create(ndFile)
        Dim ndWebResp As HttpWebResponse = ndWebReq.GetResponse()

        Dim ndWebStream As Stream = ndWebResp.GetResponseStream
        Dim BytesCount As Integer = ndWebResp.ContentLength
        ' A ContentLength of 200 gives indexes 0 to 199. An unknown length of -1 gives an empty
        ' array, so the loop never runs and an empty file is written.
        Dim SomeBytes(Math.Max(BytesCount, 0) - 1) As Byte
        Dim counter As Integer
        Dim Percentage As Integer
        For counter = 0 To (BytesCount - 1)
            SomeBytes(counter) = ndWebStream.ReadByte
            ' The Double is rounded on assignment: byte 50 of 200 gives 25, and the last byte of
            ' 300 (99.67) shows as 100. Destination names not listed below update no text.
            Percentage = (counter / BytesCount) * 100
            Select Case ndDestinationName
                Case "version.txt"
                    mnuUpdate.Text = "Checking for update..." & Percentage & "%"
                Case "NewHide.exe"
                    mnuUpdate.Text = "Downloading new version..." & Percentage & "%"
                Case "NewUpdater.exe"
                    mnuUpdate.Text = "Downloading updater..." & Percentage & "%"
            End Select
            My.Application.DoEvents()
        Next
        ndWebResp.Close()
        ' Finally disposes the stream even if Write throws.
        Dim theStream As FileStream = File.Create(ndDestination & ndDestinationName)
        Try
            theStream.Write(SomeBytes, 0, SomeBytes.Length)
        Finally
            theStream.Dispose()
        End Try
    End Sub

    Private Sub lstHidden_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstHidden.SelectedIndexChanged
        ' Keeps lstHiddenHandles on the same index as lstHidden, which every read of
        ' lstHiddenHandles.Text depends on.
        lstHiddenHandles.SelectedIndex = lstHidden.SelectedIndex
    End Sub

    Private Sub lstGroupHandles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstGroupHandles.SelectedIndexChanged

    End Sub

    Private Sub lstGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstGroup.SelectedIndexChanged
        ' Same synchronisation for the group lists; ShowGroup and HideGroup rely on it.
        lstGroupHandles.SelectedIndex = lstGroup.SelectedIndex
    End Sub

    Private Sub CleanupOnStartup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanupOnStartup.Tick
        ' The timer is disabled first so cleanup runs once. On Error Resume Next lets a missing
        ' file pass to the next Kill instead of stopping the rest.
        CleanupOnStartup.Enabled = False
        Dim ndLoc As String = My.Application.Info.DirectoryPath & "\"
        On Error Resume Next
        Kill(ndLoc & "HideUpdater.exe")
        Kill(ndLoc & "NewUpdater.exe")
        Kill(ndLoc & "UpdateInfo.Shal")
        Kill(ndLoc & "NewHide.Shal")
        Kill(ndLoc & "NewHide.exe")
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        frmHelp.Show()
        CheckKeys.Enabled = False
    End Sub

    ''' <summary>
    ''' Reapplies SW_HIDE to every listed hidden window on each tick.
    ''' </summary>
    Private Sub StickyHiddenTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StickyHiddenTimer.Tick
        HideAll()
    End Sub
End Class
