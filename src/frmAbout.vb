''' <summary>
''' About window: the program's name, version and author, as Main shows them.
''' </summary>
Public Class frmAbout
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lVersion.Text = "Version " & ndCurrentVersion
        lAuthor.Text = Main.Label1.Text
        ' Main always carries the shared transparency, also after this form was closed and made anew.
        Me.Opacity = Main.Opacity
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        Main.CheckKeys.Enabled = True
    End Sub
End Class
