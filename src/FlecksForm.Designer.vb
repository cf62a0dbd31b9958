Partial Class FlecksForm

    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents GameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewGame As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Quit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BoardSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Grootte5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Grootte7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Colors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrangeAndTurquoise As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlackAndWhite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VoorbeeldenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Grootte9 As System.Windows.Forms.ToolStripMenuItem

    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewGame = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Quit = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BoardSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.Grootte5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Grootte7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Grootte9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Colors = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrangeAndTurquoise = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlackAndWhite = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VoorbeeldenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GameToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1330, 28)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'GameToolStripMenuItem
        '
        Me.GameToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewGame, Me.ToolStripSeparator1, Me.Quit})
        Me.GameToolStripMenuItem.Name = "GameToolStripMenuItem"
        Me.GameToolStripMenuItem.ShowShortcutKeys = False
        Me.GameToolStripMenuItem.Size = New System.Drawing.Size(60, 24)
        Me.GameToolStripMenuItem.Text = "&Game"
        '
        'NewGame
        '
        Me.NewGame.Name = "NewGame"
        Me.NewGame.Size = New System.Drawing.Size(108, 24)
        Me.NewGame.Text = "&New"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(105, 6)
        '
        'Quit
        '
        Me.Quit.Name = "Quit"
        Me.Quit.Size = New System.Drawing.Size(108, 24)
        Me.Quit.Text = "&Quit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BoardSize, Me.ToolStripSeparator2, Me.Colors})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(73, 24)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'BoardSize
        '
        Me.BoardSize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Grootte5, Me.Grootte7, Me.Grootte9})
        Me.BoardSize.Name = "BoardSize"
        Me.BoardSize.Size = New System.Drawing.Size(147, 24)
        Me.BoardSize.Text = "&Board size"
        '
        'Grootte5
        '
        Me.Grootte5.Name = "Grootte5"
        Me.Grootte5.Size = New System.Drawing.Size(86, 24)
        Me.Grootte5.Text = "&5"
        '
        'Grootte7
        '
        Me.Grootte7.Name = "Grootte7"
        Me.Grootte7.Size = New System.Drawing.Size(86, 24)
        Me.Grootte7.Text = "&7"
        '
        'Grootte9
        '
        Me.Grootte9.Name = "Grootte9"
        Me.Grootte9.Size = New System.Drawing.Size(86, 24)
        Me.Grootte9.Text = "&9"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(144, 6)
        '
        'Colors
        '
        Me.Colors.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrangeAndTurquoise, Me.BlackAndWhite})
        Me.Colors.Name = "Colors"
        Me.Colors.Size = New System.Drawing.Size(147, 24)
        Me.Colors.Text = "&Colors"
        '
        'OrangeAndTurquoise
        '
        Me.OrangeAndTurquoise.Checked = True
        Me.OrangeAndTurquoise.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OrangeAndTurquoise.Name = "OrangeAndTurquoise"
        Me.OrangeAndTurquoise.Size = New System.Drawing.Size(222, 24)
        Me.OrangeAndTurquoise.Text = "&Orange and turquoise"
        '
        'BlackAndWhite
        '
        Me.BlackAndWhite.Name = "BlackAndWhite"
        Me.BlackAndWhite.Size = New System.Drawing.Size(222, 24)
        Me.BlackAndWhite.Text = "&Black and white"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VoorbeeldenToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(62, 24)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'VoorbeeldenToolStripMenuItem
        '
        Me.VoorbeeldenToolStripMenuItem.Name = "VoorbeeldenToolStripMenuItem"
        Me.VoorbeeldenToolStripMenuItem.Size = New System.Drawing.Size(164, 24)
        Me.VoorbeeldenToolStripMenuItem.Text = "Voorbeelden"
        '
        'FlecksForm
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1330, 899)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FlecksForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
