<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.TopMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuControls = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.frmHidden = New System.Windows.Forms.GroupBox()
        Me.lstHidden = New System.Windows.Forms.ListBox()
        Me.HiddenRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lstHiddenHandles = New System.Windows.Forms.ListBox()
        Me.frmGroup = New System.Windows.Forms.GroupBox()
        Me.lstGroupHandles = New System.Windows.Forms.ListBox()
        Me.lstGroup = New System.Windows.Forms.ListBox()
        Me.GroupRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HideGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RemoveFromListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkHideMe = New System.Windows.Forms.CheckBox()
        Me.chkMinWhenShown = New System.Windows.Forms.CheckBox()
        Me.chkHideWithPass = New System.Windows.Forms.CheckBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.frmTitle = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckKeys = New System.Windows.Forms.Timer(Me.components)
        Me.ToggleTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CleanupOnStartup = New System.Windows.Forms.Timer(Me.components)
        Me.StickyTitlesTimer = New System.Windows.Forms.Timer(Me.components)
        Me.StickyHiddenTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TopMenu.SuspendLayout()
        Me.frmHidden.SuspendLayout()
        Me.HiddenRightClick.SuspendLayout()
        Me.frmGroup.SuspendLayout()
        Me.GroupRightClick.SuspendLayout()
        Me.frmTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'TopMenu
        '
        Me.TopMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout, Me.mnuControls, Me.HelpToolStripMenuItem, Me.mnuUpdate})
        Me.TopMenu.Location = New System.Drawing.Point(0, 0)
        Me.TopMenu.Name = "TopMenu"
        Me.TopMenu.Size = New System.Drawing.Size(659, 24)
        Me.TopMenu.TabIndex = 0
        Me.TopMenu.Text = "Menu"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(52, 20)
        Me.mnuAbout.Text = "About"
        '
        'mnuControls
        '
        Me.mnuControls.Name = "mnuControls"
        Me.mnuControls.Size = New System.Drawing.Size(61, 20)
        Me.mnuControls.Text = "Settings"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'mnuUpdate
        '
        Me.mnuUpdate.Name = "mnuUpdate"
        Me.mnuUpdate.Size = New System.Drawing.Size(113, 20)
        Me.mnuUpdate.Text = "Check For Update"
        Me.mnuUpdate.ToolTipText = resources.GetString("mnuUpdate.ToolTipText")
        '
        'frmHidden
        '
        Me.frmHidden.Controls.Add(Me.lstHidden)
        Me.frmHidden.ForeColor = System.Drawing.Color.Blue
        Me.frmHidden.Location = New System.Drawing.Point(13, 91)
        Me.frmHidden.Name = "frmHidden"
        Me.frmHidden.Size = New System.Drawing.Size(317, 151)
        Me.frmHidden.TabIndex = 1
        Me.frmHidden.TabStop = False
        Me.frmHidden.Text = "Currently Hidden Windows"
        '
        'lstHidden
        '
        Me.lstHidden.ContextMenuStrip = Me.HiddenRightClick
        Me.lstHidden.FormattingEnabled = True
        Me.lstHidden.Location = New System.Drawing.Point(7, 20)
        Me.lstHidden.Name = "lstHidden"
        Me.lstHidden.Size = New System.Drawing.Size(304, 121)
        Me.lstHidden.TabIndex = 0
        Me.ToolTips.SetToolTip(Me.lstHidden, "Windows that have been hidden. Right click for options.")
        '
        'HiddenRightClick
        '
        Me.HiddenRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowToolStripMenuItem1, Me.ShowAllToolStripMenuItem})
        Me.HiddenRightClick.Name = "HiddenRightClick"
        Me.HiddenRightClick.Size = New System.Drawing.Size(121, 48)
        '
        'ShowToolStripMenuItem1
        '
        Me.ShowToolStripMenuItem1.Name = "ShowToolStripMenuItem1"
        Me.ShowToolStripMenuItem1.Size = New System.Drawing.Size(120, 22)
        Me.ShowToolStripMenuItem1.Text = "&Show"
        '
        'ShowAllToolStripMenuItem
        '
        Me.ShowAllToolStripMenuItem.Name = "ShowAllToolStripMenuItem"
        Me.ShowAllToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ShowAllToolStripMenuItem.Text = "Show &All"
        '
        'lstHiddenHandles
        '
        Me.lstHiddenHandles.FormattingEnabled = True
        Me.lstHiddenHandles.Location = New System.Drawing.Point(159, 88)
        Me.lstHiddenHandles.Name = "lstHiddenHandles"
        Me.lstHiddenHandles.Size = New System.Drawing.Size(91, 17)
        Me.lstHiddenHandles.TabIndex = 9
        Me.lstHiddenHandles.Visible = False
        '
        'frmGroup
        '
        Me.frmGroup.Controls.Add(Me.lstGroupHandles)
        Me.frmGroup.Controls.Add(Me.lstGroup)
        Me.frmGroup.ForeColor = System.Drawing.Color.Green
        Me.frmGroup.Location = New System.Drawing.Point(336, 91)
        Me.frmGroup.Name = "frmGroup"
        Me.frmGroup.Size = New System.Drawing.Size(318, 151)
        Me.frmGroup.TabIndex = 2
        Me.frmGroup.TabStop = False
        Me.frmGroup.Text = "Program Group"
        '
        'lstGroupHandles
        '
        Me.lstGroupHandles.FormattingEnabled = True
        Me.lstGroupHandles.Location = New System.Drawing.Point(85, 0)
        Me.lstGroupHandles.Name = "lstGroupHandles"
        Me.lstGroupHandles.Size = New System.Drawing.Size(86, 17)
        Me.lstGroupHandles.TabIndex = 10
        Me.lstGroupHandles.Visible = False
        '
        'lstGroup
        '
        Me.lstGroup.ContextMenuStrip = Me.GroupRightClick
        Me.lstGroup.FormattingEnabled = True
        Me.lstGroup.Location = New System.Drawing.Point(7, 20)
        Me.lstGroup.Name = "lstGroup"
        Me.lstGroup.Size = New System.Drawing.Size(305, 121)
        Me.lstGroup.TabIndex = 0
        Me.ToolTips.SetToolTip(Me.lstGroup, "A list of programs that you have grouped. Right click for options.")
        '
        'GroupRightClick
        '
        Me.GroupRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideToolStripMenuItem, Me.ShowToolStripMenuItem, Me.ToolStripSeparator1, Me.HideGroupToolStripMenuItem, Me.ShowGroupToolStripMenuItem, Me.ToolStripSeparator2, Me.RemoveFromListToolStripMenuItem, Me.ClearListToolStripMenuItem})
        Me.GroupRightClick.Name = "ContextMenuStrip1"
        Me.GroupRightClick.Size = New System.Drawing.Size(170, 148)
        '
        'HideToolStripMenuItem
        '
        Me.HideToolStripMenuItem.Name = "HideToolStripMenuItem"
        Me.HideToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.HideToolStripMenuItem.Text = "&Hide Single"
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ShowToolStripMenuItem.Text = "&Show Single"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(166, 6)
        '
        'HideGroupToolStripMenuItem
        '
        Me.HideGroupToolStripMenuItem.Name = "HideGroupToolStripMenuItem"
        Me.HideGroupToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.HideGroupToolStripMenuItem.Text = "H&ide Group"
        '
        'ShowGroupToolStripMenuItem
        '
        Me.ShowGroupToolStripMenuItem.Name = "ShowGroupToolStripMenuItem"
        Me.ShowGroupToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ShowGroupToolStripMenuItem.Text = "S&how Group"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(166, 6)
        '
        'RemoveFromListToolStripMenuItem
        '
        Me.RemoveFromListToolStripMenuItem.Name = "RemoveFromListToolStripMenuItem"
        Me.RemoveFromListToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.RemoveFromListToolStripMenuItem.Text = "&Remove From List"
        '
        'ClearListToolStripMenuItem
        '
        Me.ClearListToolStripMenuItem.Name = "ClearListToolStripMenuItem"
        Me.ClearListToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ClearListToolStripMenuItem.Text = "&Clear List"
        '
        'chkHideMe
        '
        Me.chkHideMe.AutoSize = True
        Me.chkHideMe.Checked = True
        Me.chkHideMe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHideMe.Location = New System.Drawing.Point(12, 250)
        Me.chkHideMe.Name = "chkHideMe"
        Me.chkHideMe.Size = New System.Drawing.Size(197, 17)
        Me.chkHideMe.TabIndex = 3
        Me.chkHideMe.Text = "Hide Me when hiding other windows"
        Me.ToolTips.SetToolTip(Me.chkHideMe, "If this is checked, when you hide a window, it will hide this program as well.")
        Me.chkHideMe.UseVisualStyleBackColor = True
        '
        'chkMinWhenShown
        '
        Me.chkMinWhenShown.AutoSize = True
        Me.chkMinWhenShown.Location = New System.Drawing.Point(216, 250)
        Me.chkMinWhenShown.Name = "chkMinWhenShown"
        Me.chkMinWhenShown.Size = New System.Drawing.Size(199, 17)
        Me.chkMinWhenShown.TabIndex = 4
        Me.chkMinWhenShown.Text = "Windows are minimised when shown"
        Me.ToolTips.SetToolTip(Me.chkMinWhenShown, "If this is checked, when a window is shown again after being hidden, it will be mi" & _
                "nimised.")
        Me.chkMinWhenShown.UseVisualStyleBackColor = True
        '
        'chkHideWithPass
        '
        Me.chkHideWithPass.AutoSize = True
        Me.chkHideWithPass.Location = New System.Drawing.Point(421, 250)
        Me.chkHideWithPass.Name = "chkHideWithPass"
        Me.chkHideWithPass.Size = New System.Drawing.Size(109, 17)
        Me.chkHideWithPass.TabIndex = 5
        Me.chkHideWithPass.Text = "Password Protect"
        Me.ToolTips.SetToolTip(Me.chkHideWithPass, "If this is checked, to show any window you will require a password that you suppl" & _
                "y.")
        Me.chkHideWithPass.UseVisualStyleBackColor = True
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(6, 19)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(629, 20)
        Me.txtTitle.TabIndex = 6
        Me.txtTitle.Text = "Google - Microsoft Internet Explorer"
        Me.ToolTips.SetToolTip(Me.txtTitle, "When you change a window's title, this is the text that it will change it to.")
        '
        'frmTitle
        '
        Me.frmTitle.Controls.Add(Me.txtTitle)
        Me.frmTitle.ForeColor = System.Drawing.Color.Crimson
        Me.frmTitle.Location = New System.Drawing.Point(13, 27)
        Me.frmTitle.Name = "frmTitle"
        Me.frmTitle.Size = New System.Drawing.Size(641, 48)
        Me.frmTitle.TabIndex = 7
        Me.frmTitle.TabStop = False
        Me.frmTitle.Text = "Change the active window's title"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(551, 254)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Created by Drarovan"
        Me.ToolTips.SetToolTip(Me.Label1, "Drarovan is leet.")
        '
        'ToolTips
        '
        Me.ToolTips.BackColor = System.Drawing.Color.RoyalBlue
        Me.ToolTips.ForeColor = System.Drawing.Color.White
        Me.ToolTips.IsBalloon = True
        '
        'CheckKeys
        '
        Me.CheckKeys.Enabled = True
        Me.CheckKeys.Interval = 1
        '
        'ToggleTimer
        '
        Me.ToggleTimer.Enabled = True
        '
        'CleanupOnStartup
        '
        Me.CleanupOnStartup.Enabled = True
        Me.CleanupOnStartup.Interval = 2000
        '
        'StickyTitlesTimer
        '
        Me.StickyTitlesTimer.Interval = 10
        '
        'StickyHiddenTimer
        '
        Me.StickyHiddenTimer.Interval = 10
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(659, 273)
        Me.Controls.Add(Me.lstHiddenHandles)
        Me.Controls.Add(Me.frmGroup)
        Me.Controls.Add(Me.frmTitle)
        Me.Controls.Add(Me.frmHidden)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TopMenu)
        Me.Controls.Add(Me.chkHideMe)
        Me.Controls.Add(Me.chkHideWithPass)
        Me.Controls.Add(Me.chkMinWhenShown)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.TopMenu
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(675, 309)
        Me.MinimumSize = New System.Drawing.Size(675, 309)
        Me.Name = "Main"
        Me.Text = "Hide!"
        Me.TopMenu.ResumeLayout(False)
        Me.TopMenu.PerformLayout()
        Me.frmHidden.ResumeLayout(False)
        Me.HiddenRightClick.ResumeLayout(False)
        Me.frmGroup.ResumeLayout(False)
        Me.GroupRightClick.ResumeLayout(False)
        Me.frmTitle.ResumeLayout(False)
        Me.frmTitle.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TopMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuControls As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents frmHidden As System.Windows.Forms.GroupBox
    Friend WithEvents frmGroup As System.Windows.Forms.GroupBox
    Friend WithEvents chkHideMe As System.Windows.Forms.CheckBox
    Friend WithEvents chkMinWhenShown As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideWithPass As System.Windows.Forms.CheckBox
    Friend WithEvents lstHidden As System.Windows.Forms.ListBox
    Friend WithEvents lstGroup As System.Windows.Forms.ListBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents frmTitle As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
    Friend WithEvents CheckKeys As System.Windows.Forms.Timer
    Friend WithEvents ToggleTimer As System.Windows.Forms.Timer
    Friend WithEvents lstHiddenHandles As System.Windows.Forms.ListBox
    Friend WithEvents lstGroupHandles As System.Windows.Forms.ListBox
    Friend WithEvents GroupRightClick As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowGroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HiddenRightClick As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveFromListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CleanupOnStartup As System.Windows.Forms.Timer
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StickyTitlesTimer As System.Windows.Forms.Timer
    Friend WithEvents StickyHiddenTimer As System.Windows.Forms.Timer
End Class
