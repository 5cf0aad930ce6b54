''' <summary>
''' Help form that swaps topic text into the rich text box tHelp when a topic link is clicked. The
''' program-group and password topics build their text from the current key names of vGroup,
''' vGroupAdd, vGroupShow, vShowAll and vMainWindow, so the text matches whatever keys are set at
''' click time. Those key names are then styled with the shared font and colour fields. The close
''' button closes the form and sets Main.CheckKeys.Enabled back to True.
''' </summary>
Public Class frmHelp

    ''' <summary>
    ''' Declared without As, so both fields are Object and are late-bound when assigned to
    ''' SelectionFont and SelectionColor; the size "8.25" is passed as a string and converted at run
    ''' time.
    ''' </summary>
    Protected ndFont = New Drawing.Font("MS Sans Serif", "8.25", Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, 1)
    Protected ndColour = Drawing.Color.LimeGreen

    Private Sub lProgramGroups_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lProgramGroups.LinkClicked
        ' Clear empties the box before each topic is built, so text and styling from the previous
        ' topic do not carry over.
        tHelp.Clear()
        tHelp.Text = "Using Program Groups" & vbNewLine & vbNewLine & "Program Groups are used when you want to show or hide multiple windows at once. This is handy if you are showing or hiding them often."
        ' The example sentence puts vGroupAdd before vGroup, so the add key is held while the
        ' group key is pressed.
        tHelp.Text = tHelp.Text & vbNewLine & vbNewLine & "Your program group key is " & vGroup.KeyName & ", your Group Show button is " & vGroupShow.KeyName & ", and your Group Add button is " & vGroupAdd.KeyName & "." & vbNewLine & vbNewLine _
                     & "For example, if you wanted to add the active window to the group, you would hold down " & vGroupAdd.KeyName & " and press " & vGroup.KeyName & "."

        ' Styling must follow the last Text assignment, since setting Text again drops all
        ' formatting. Find gives only the first match, ignoring case, and it is selected (Mono's Find
        ' does not select it), so each key name is styled once, wherever it first appears.
        tHelp.Select(tHelp.Find(vGroup.KeyName), vGroup.KeyName.Length) : tHelp.SelectionFont = ndFont : tHelp.SelectionColor = ndColour
        tHelp.Select(tHelp.Find(vGroupAdd.KeyName), vGroupAdd.KeyName.Length) : tHelp.SelectionFont = ndFont : tHelp.SelectionColor = ndColour
        tHelp.Select(tHelp.Find(vGroupShow.KeyName), vGroupShow.KeyName.Length) : tHelp.SelectionFont = ndFont : tHelp.SelectionColor = ndColour

    End Sub

    Private Sub lPasswordProtection_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lPasswordProtection.LinkClicked
        tHelp.Clear()
        tHelp.Text = "Using Password Protection" & vbNewLine & vbNewLine & "Password protecting your windows can be handy if you don't want others to access what you have hidden, or you are leaving your computer and you think someone that knows about Hide might access it."
        tHelp.Text = tHelp.Text & vbNewLine & vbNewLine & "Well. To password protect, just click on the checkbox on the main window, and it will ask you for a password to protect your stuff with. " _
                     & "Just enter it (don't forget it) and click ok. " _
                     & "Now, if your main window is hidden, you will require a password to show anything, or access the main window."
        ' The group-show combination is written as vGroupShow then vGroup joined by "+", the same
        ' order used in the program-group topic.
        tHelp.Text = tHelp.Text & vbNewLine & vbNewLine & "Hotkeys that will require a password include your show-all key (" & vShowAll.KeyName & "), showing the program group (" & vGroupShow.KeyName & "+" & vGroup.KeyName & "), and the key you use to toggle the main window (" & vMainWindow.KeyName & ")."
        tHelp.Text = tHelp.Text & vbNewLine & vbNewLine & "To remove the password, just uncheck the box again."

        ' Each line selects and styles one match on its own, so the order of these four lines does
        ' not change the result. If one key name contains another, the shorter name's first match
        ' may fall inside the longer name.
        tHelp.Select(tHelp.Find(vGroup.KeyName), vGroup.KeyName.Length) : tHelp.SelectionFont = ndFont : tHelp.SelectionColor = ndColour
        tHelp.Select(tHelp.Find(vMainWindow.KeyName), vMainWindow.KeyName.Length) : tHelp.SelectionFont = ndFont : tHelp.SelectionColor = ndColour
        tHelp.Select(tHelp.Find(vGroupShow.KeyName), vGroupShow.KeyName.Length) : tHelp.SelectionFont = ndFont : tHelp.SelectionColor = ndColour
        tHelp.Select(tHelp.Find(vShowAll.KeyName), vShowAll.KeyName.Length) : tHelp.SelectionFont = ndFont : tHelp.SelectionColor = ndColour
    End Sub

    Private Sub lUpdating_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lUpdating.LinkClicked
        tHelp.Clear()
        ' This topic has no key names, so it ends without a styling pass.
        tHelp.Text = "Updating" & vbNewLine & vbNewLine & "Updating in Hide is very easy. All you have to do is click on the update menu item on the main window, and it will check for an update. If one is available, it will download and update automatically in seconds, then run the new version." & vbNewLine & vbNewLine & "You are unable to use a proxy while updating. If your work/school has a proxy, then you will have to update from home."
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        ' Main.CheckKeys is set back to True after Close, because the rest of the handler still
        ' runs once Close returns.
        Main.CheckKeys.Enabled = True
    End Sub
End Class
