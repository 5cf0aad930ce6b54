''' <summary>
''' Password dialog. Callers show it, wait while it is visible, then read ndInput; with Text2 shown
''' it asks for a new password, which must be typed twice.
''' </summary>
Public Class EnterPassword
    Private Sub EnterPassword_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The callers show this instance again after their wait, so closing only hides it.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        e.Cancel = True
        Cancel_Click(sender, e)
    End Sub

    Private Sub Okay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Okay.Click
        If Text2.Visible = True And Text1.Text <> Text2.Text Then
            MsgBox("The passwords do not match.", MsgBoxStyle.Exclamation, "Password")
            Exit Sub
        End If
        ndInput = Text1.Text
        Me.Hide()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ndInput = ""
        Me.Hide()
    End Sub
End Class
