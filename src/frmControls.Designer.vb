<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmControls
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmControls))
        Me.Okay = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MainWindow = New System.Windows.Forms.ComboBox()
        Me.ShowAll = New System.Windows.Forms.ComboBox()
        Me.HideActive = New System.Windows.Forms.ComboBox()
        Me.ChangeTitle = New System.Windows.Forms.ComboBox()
        Me.Group = New System.Windows.Forms.ComboBox()
        Me.GroupShow = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupAdd = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TransBar = New System.Windows.Forms.HScrollBar()
        Me.StickyTitles = New System.Windows.Forms.CheckBox()
        Me.StickyHidden = New System.Windows.Forms.CheckBox()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Okay
        '
        Me.Okay.Location = New System.Drawing.Point(150, 255)
        Me.Okay.Name = "Okay"
        Me.Okay.Size = New System.Drawing.Size(109, 23)
        Me.Okay.TabIndex = 0
        Me.Okay.Text = "Close"
        Me.ToolTips.SetToolTip(Me.Okay, "Closes this dialog without saving changes.")
        Me.Okay.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Show All Windows:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Hide active window and this window:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Toggle Main Window:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Change Active Window's Title:"
        '
        'MainWindow
        '
        Me.MainWindow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MainWindow.FormattingEnabled = True
        Me.MainWindow.Items.AddRange(New Object() {"F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12"})
        Me.MainWindow.Location = New System.Drawing.Point(309, 9)
        Me.MainWindow.Name = "MainWindow"
        Me.MainWindow.Size = New System.Drawing.Size(97, 21)
        Me.MainWindow.TabIndex = 8
        '
        'ShowAll
        '
        Me.ShowAll.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ShowAll.FormattingEnabled = True
        Me.ShowAll.Items.AddRange(New Object() {"F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12"})
        Me.ShowAll.Location = New System.Drawing.Point(309, 31)
        Me.ShowAll.Name = "ShowAll"
        Me.ShowAll.Size = New System.Drawing.Size(97, 21)
        Me.ShowAll.TabIndex = 9
        '
        'HideActive
        '
        Me.HideActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HideActive.FormattingEnabled = True
        Me.HideActive.Items.AddRange(New Object() {"F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12"})
        Me.HideActive.Location = New System.Drawing.Point(309, 53)
        Me.HideActive.Name = "HideActive"
        Me.HideActive.Size = New System.Drawing.Size(97, 21)
        Me.HideActive.TabIndex = 10
        '
        'ChangeTitle
        '
        Me.ChangeTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ChangeTitle.FormattingEnabled = True
        Me.ChangeTitle.Items.AddRange(New Object() {"F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12"})
        Me.ChangeTitle.Location = New System.Drawing.Point(309, 75)
        Me.ChangeTitle.Name = "ChangeTitle"
        Me.ChangeTitle.Size = New System.Drawing.Size(97, 21)
        Me.ChangeTitle.TabIndex = 11
        '
        'Group
        '
        Me.Group.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Group.FormattingEnabled = True
        Me.Group.Items.AddRange(New Object() {"F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12"})
        Me.Group.Location = New System.Drawing.Point(309, 97)
        Me.Group.Name = "Group"
        Me.Group.Size = New System.Drawing.Size(97, 21)
        Me.Group.TabIndex = 12
        '
        'GroupShow
        '
        Me.GroupShow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GroupShow.FormattingEnabled = True
        Me.GroupShow.Items.AddRange(New Object() {"Control", "Alt", "Shift"})
        Me.GroupShow.Location = New System.Drawing.Point(309, 120)
        Me.GroupShow.Name = "GroupShow"
        Me.GroupShow.Size = New System.Drawing.Size(97, 21)
        Me.GroupShow.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(294, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Add active window to the program group: 'Group button' and:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(204, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Show Program Group: 'Group button' and:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(174, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Group Button/Hide Program Group:"
        '
        'GroupAdd
        '
        Me.GroupAdd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GroupAdd.FormattingEnabled = True
        Me.GroupAdd.Items.AddRange(New Object() {"Control", "Alt", "Shift"})
        Me.GroupAdd.Location = New System.Drawing.Point(309, 143)
        Me.GroupAdd.Name = "GroupAdd"
        Me.GroupAdd.Size = New System.Drawing.Size(97, 21)
        Me.GroupAdd.TabIndex = 18
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(11, 256)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 22)
        Me.Button1.TabIndex = 19
        Me.Button1.Text = "Save and Close"
        Me.ToolTips.SetToolTip(Me.Button1, "Closes this dialog and saves changes made. These settings are unique per user pe" & _
                "r computer.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(293, 255)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(109, 23)
        Me.Button2.TabIndex = 20
        Me.Button2.Text = "Defaults"
        Me.ToolTips.SetToolTip(Me.Button2, "Restores the settings to their default values.")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 216)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Transparency:"
        '
        'TransBar
        '
        Me.TransBar.Location = New System.Drawing.Point(116, 215)
        Me.TransBar.Maximum = 109
        Me.TransBar.Minimum = 15
        Me.TransBar.Name = "TransBar"
        Me.TransBar.Size = New System.Drawing.Size(291, 19)
        Me.TransBar.TabIndex = 24
        Me.ToolTips.SetToolTip(Me.TransBar, "Sets the transparency of all of Hide's windows.")
        Me.TransBar.Value = 109
        '
        'StickyTitles
        '
        Me.StickyTitles.AutoSize = True
        Me.StickyTitles.Enabled = False
        Me.StickyTitles.Location = New System.Drawing.Point(80, 185)
        Me.StickyTitles.Name = "StickyTitles"
        Me.StickyTitles.Size = New System.Drawing.Size(125, 17)
        Me.StickyTitles.TabIndex = 25
        Me.StickyTitles.Text = "Sticky Window Titles"
        Me.ToolTips.SetToolTip(Me.StickyTitles, resources.GetString("StickyTitles.ToolTip"))
        Me.StickyTitles.UseVisualStyleBackColor = True
        '
        'StickyHidden
        '
        Me.StickyHidden.AutoSize = True
        Me.StickyHidden.Location = New System.Drawing.Point(233, 185)
        Me.StickyHidden.Name = "StickyHidden"
        Me.StickyHidden.Size = New System.Drawing.Size(92, 17)
        Me.StickyHidden.TabIndex = 26
        Me.StickyHidden.Text = "Sticky Hidden"
        Me.ToolTips.SetToolTip(Me.StickyHidden, resources.GetString("StickyHidden.ToolTip"))
        Me.StickyHidden.UseVisualStyleBackColor = True
        '
        'ToolTips
        '
        Me.ToolTips.BackColor = System.Drawing.Color.RoyalBlue
        Me.ToolTips.ForeColor = System.Drawing.Color.White
        Me.ToolTips.IsBalloon = True
        '
        'frmControls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 290)
        Me.Controls.Add(Me.StickyHidden)
        Me.Controls.Add(Me.StickyTitles)
        Me.Controls.Add(Me.TransBar)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupAdd)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupShow)
        Me.Controls.Add(Me.Group)
        Me.Controls.Add(Me.ChangeTitle)
        Me.Controls.Add(Me.HideActive)
        Me.Controls.Add(Me.ShowAll)
        Me.Controls.Add(Me.MainWindow)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Okay)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmControls"
        Me.ShowInTaskbar = False
        Me.Text = "Settings (Saved per user per computer)"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Okay As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MainWindow As System.Windows.Forms.ComboBox
    Friend WithEvents ShowAll As System.Windows.Forms.ComboBox
    Friend WithEvents HideActive As System.Windows.Forms.ComboBox
    Friend WithEvents ChangeTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Group As System.Windows.Forms.ComboBox
    Friend WithEvents GroupShow As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupAdd As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TransBar As System.Windows.Forms.HScrollBar
    Friend WithEvents StickyTitles As System.Windows.Forms.CheckBox
    Friend WithEvents StickyHidden As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
End Class
