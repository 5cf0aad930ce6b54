<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHelp))
        Me.lProgramGroups = New System.Windows.Forms.LinkLabel
        Me.lPasswordProtection = New System.Windows.Forms.LinkLabel
        Me.lUpdating = New System.Windows.Forms.LinkLabel
        Me.tHelp = New System.Windows.Forms.RichTextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lProgramGroups
        '
        Me.lProgramGroups.AutoSize = True
        Me.lProgramGroups.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lProgramGroups.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lProgramGroups.LinkColor = System.Drawing.Color.Blue
        Me.lProgramGroups.Location = New System.Drawing.Point(12, 9)
        Me.lProgramGroups.Name = "lProgramGroups"
        Me.lProgramGroups.Size = New System.Drawing.Size(83, 13)
        Me.lProgramGroups.TabIndex = 11
        Me.lProgramGroups.TabStop = True
        Me.lProgramGroups.Text = "Program Groups"
        Me.lProgramGroups.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lPasswordProtection
        '
        Me.lPasswordProtection.AutoSize = True
        Me.lPasswordProtection.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lPasswordProtection.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lPasswordProtection.LinkColor = System.Drawing.Color.Blue
        Me.lPasswordProtection.Location = New System.Drawing.Point(12, 33)
        Me.lPasswordProtection.Name = "lPasswordProtection"
        Me.lPasswordProtection.Size = New System.Drawing.Size(104, 13)
        Me.lPasswordProtection.TabIndex = 12
        Me.lPasswordProtection.TabStop = True
        Me.lPasswordProtection.Text = "Password Protection"
        Me.lPasswordProtection.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'lUpdating
        '
        Me.lUpdating.AutoSize = True
        Me.lUpdating.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lUpdating.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lUpdating.LinkColor = System.Drawing.Color.Blue
        Me.lUpdating.Location = New System.Drawing.Point(12, 55)
        Me.lUpdating.Name = "lUpdating"
        Me.lUpdating.Size = New System.Drawing.Size(50, 13)
        Me.lUpdating.TabIndex = 13
        Me.lUpdating.TabStop = True
        Me.lUpdating.Text = "Updating"
        Me.lUpdating.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'tHelp
        '
        Me.tHelp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.tHelp.Enabled = False
        Me.tHelp.Location = New System.Drawing.Point(134, 12)
        Me.tHelp.Name = "tHelp"
        Me.tHelp.ReadOnly = True
        Me.tHelp.Size = New System.Drawing.Size(260, 286)
        Me.tHelp.TabIndex = 14
        Me.tHelp.Text = "Click on what you need help with to get started."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(20, 81)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Done"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(406, 310)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.tHelp)
        Me.Controls.Add(Me.lUpdating)
        Me.Controls.Add(Me.lPasswordProtection)
        Me.Controls.Add(Me.lProgramGroups)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHelp"
        Me.ShowInTaskbar = False
        Me.Text = "Hide Help"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lProgramGroups As System.Windows.Forms.LinkLabel
    Friend WithEvents lPasswordProtection As System.Windows.Forms.LinkLabel
    Friend WithEvents lUpdating As System.Windows.Forms.LinkLabel
    Friend WithEvents tHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
