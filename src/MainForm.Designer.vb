Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private StatusStrip As System.Windows.Forms.StatusStrip
    Private TssProgressBar As System.Windows.Forms.ToolStripProgressBar
    Private TssStatus As System.Windows.Forms.ToolStripStatusLabel
    Private ToolStrip1 As System.Windows.Forms.ToolStrip
    Private BtnStart As System.Windows.Forms.ToolStripButton
    Private BtnCommit As System.Windows.Forms.ToolStripButton
    Private ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private BtnBackup As System.Windows.Forms.ToolStripButton
    Private MenuStrip1 As System.Windows.Forms.MenuStrip
    Private FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private ActionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private BtnRestore As System.Windows.Forms.ToolStripButton
    Private StartDefragToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private CommitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private CreateBackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private RestoreBackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private RegEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private DgHives As System.Windows.Forms.DataGridView
    Private ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private HelpToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Public _fileGrid As System.Windows.Forms.DataGridView
    Private ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private BtnClose As System.Windows.Forms.ToolStripButton
    Private DgcImage As System.Windows.Forms.DataGridViewImageColumn
    Private DgcName As System.Windows.Forms.DataGridViewTextBoxColumn
    Private DgcPct As System.Windows.Forms.DataGridViewTextBoxColumn
    Private DgcSize As System.Windows.Forms.DataGridViewTextBoxColumn
    Private DgcFreeSpace As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.TssStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TssProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.BtnStart = New System.Windows.Forms.ToolStripButton()
        Me.BtnCommit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BtnBackup = New System.Windows.Forms.ToolStripButton()
        Me.BtnRestore = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.BtnClose = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartDefragToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CreateBackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreBackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DgHives = New System.Windows.Forms.DataGridView()
        Me._fileGrid = New System.Windows.Forms.DataGridView()
        Me.DgcImage = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DgcName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgcPct = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgcSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DgcFreeSpace = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DgHives, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._fileGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TssStatus, Me.TssProgressBar})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 381)
        Me.StatusStrip.Name = StringResources.GetString(1083330908)
        Me.StatusStrip.Size = New System.Drawing.Size(683, 22)
        Me.StatusStrip.TabIndex = 4
        Me.StatusStrip.Text = StringResources.GetString(1083330908)
        '
        'TssStatus
        '
        Me.TssStatus.Name = StringResources.GetString(1083330927)
        Me.TssStatus.Size = New System.Drawing.Size(52, 17)
        Me.TssStatus.Text = StringResources.GetString(1083330927)
        '
        'TssProgressBar
        '
        Me.TssProgressBar.Name = StringResources.GetString(1083330943)
        Me.TssProgressBar.Size = New System.Drawing.Size(100, 16)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnStart, Me.BtnCommit, Me.ToolStripSeparator1, Me.BtnBackup, Me.BtnRestore, Me.ToolStripSeparator5, Me.BtnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = StringResources.GetString(1083330828)
        Me.ToolStrip1.Size = New System.Drawing.Size(683, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = StringResources.GetString(1083330828)
        '
        'BtnStart
        '
        Me.BtnStart.Image = CType(resources.GetObject(StringResources.GetString(1083330845)), System.Drawing.Image)
        Me.BtnStart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnStart.Name = StringResources.GetString(1083330870)
        Me.BtnStart.Size = New System.Drawing.Size(110, 22)
        Me.BtnStart.Text = StringResources.GetString(1083332289)
        AddHandler BtnStart.Click, AddressOf Me.BtnStart_Click
        '
        'BtnCommit
        '
        Me.BtnCommit.Image = CType(resources.GetObject(StringResources.GetString(1083332312)), System.Drawing.Image)
        Me.BtnCommit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnCommit.Name = StringResources.GetString(1083332337)
        Me.BtnCommit.Size = New System.Drawing.Size(118, 22)
        Me.BtnCommit.Text = StringResources.GetString(1083332236)
        AddHandler BtnCommit.Click, AddressOf Me.BtnCommit_Click
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = StringResources.GetString(1083332251)
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BtnBackup
        '
        Me.BtnBackup.Image = CType(resources.GetObject(StringResources.GetString(1083332285)), System.Drawing.Image)
        Me.BtnBackup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnBackup.Name = StringResources.GetString(1083332181)
        Me.BtnBackup.Size = New System.Drawing.Size(108, 22)
        Me.BtnBackup.Text = StringResources.GetString(1083332199)
        AddHandler BtnBackup.Click, AddressOf Me.BtnBackup_Click
        '
        'BtnRestore
        '
        Me.BtnRestore.Image = CType(resources.GetObject(StringResources.GetString(1083332221)), System.Drawing.Image)
        Me.BtnRestore.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnRestore.Name = StringResources.GetString(1083332118)
        Me.BtnRestore.Size = New System.Drawing.Size(108, 22)
        Me.BtnRestore.Text = StringResources.GetString(1083332129)
        AddHandler BtnRestore.Click, AddressOf Me.BtnRestore_Click
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = StringResources.GetString(1083332152)
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'BtnClose
        '
        Me.BtnClose.Image = CType(resources.GetObject(StringResources.GetString(1083332562)), System.Drawing.Image)
        Me.BtnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnClose.Name = StringResources.GetString(1083332584)
        Me.BtnClose.Size = New System.Drawing.Size(45, 22)
        Me.BtnClose.Text = StringResources.GetString(1083332600)
        AddHandler BtnClose.Click, AddressOf Me.BtnClose_Click
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ActionToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = StringResources.GetString(1083332483)
        Me.MenuStrip1.Size = New System.Drawing.Size(683, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = StringResources.GetString(1083332483)
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = StringResources.GetString(1083332508)
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = StringResources.GetString(1083332528)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = StringResources.GetString(1083332420)
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.CloseToolStripMenuItem.Text = StringResources.GetString(1083332438)
        AddHandler CloseToolStripMenuItem.Click, AddressOf Me.CloseToolStripMenuItem_Click
        '
        'ActionToolStripMenuItem
        '
        Me.ActionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartDefragToolStripMenuItem, Me.CommitToolStripMenuItem, Me.ToolStripSeparator2, Me.CreateBackupToolStripMenuItem, Me.RestoreBackupToolStripMenuItem})
        Me.ActionToolStripMenuItem.Name = StringResources.GetString(1083332442)
        Me.ActionToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.ActionToolStripMenuItem.Text = StringResources.GetString(1083332459)
        '
        'StartDefragToolStripMenuItem
        '
        Me.StartDefragToolStripMenuItem.Name = StringResources.GetString(1083332475)
        Me.StartDefragToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.StartDefragToolStripMenuItem.Text = StringResources.GetString(1083332380)
        AddHandler StartDefragToolStripMenuItem.Click, AddressOf Me.StartDefragToolStripMenuItem_Click
        '
        'CommitToolStripMenuItem
        '
        Me.CommitToolStripMenuItem.Name = StringResources.GetString(1083332387)
        Me.CommitToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.CommitToolStripMenuItem.Text = StringResources.GetString(1083331780)
        AddHandler CommitToolStripMenuItem.Click, AddressOf Me.CommitToolStripMenuItem_Click
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = StringResources.GetString(1083331787)
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(120, 6)
        '
        'CreateBackupToolStripMenuItem
        '
        Me.CreateBackupToolStripMenuItem.Name = StringResources.GetString(1083331821)
        Me.CreateBackupToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.CreateBackupToolStripMenuItem.Text = StringResources.GetString(1083331717)
        AddHandler CreateBackupToolStripMenuItem.Click, AddressOf Me.CreateBackupToolStripMenuItem_Click
        '
        'RestoreBackupToolStripMenuItem
        '
        Me.RestoreBackupToolStripMenuItem.Name = StringResources.GetString(1083331722)
        Me.RestoreBackupToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.RestoreBackupToolStripMenuItem.Text = StringResources.GetString(1083331747)
        AddHandler RestoreBackupToolStripMenuItem.Click, AddressOf Me.RestoreBackupToolStripMenuItem_Click
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegEditToolStripMenuItem, Me.ToolStripSeparator3, Me.OptionsToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.ToolStripSeparator4, Me.AboutToolStripMenuItem, Me.HelpToolStripMenuItem2})
        Me.HelpToolStripMenuItem.Name = StringResources.GetString(1083331761)
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = StringResources.GetString(1083331654)
        '
        'RegEditToolStripMenuItem
        '
        Me.RegEditToolStripMenuItem.Name = StringResources.GetString(1083331658)
        Me.RegEditToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.RegEditToolStripMenuItem.Text = StringResources.GetString(1083331680)
        AddHandler RegEditToolStripMenuItem.Click, AddressOf Me.RegEditToolStripMenuItem_Click
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = StringResources.GetString(1083331703)
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(197, 6)
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = StringResources.GetString(1083331593)
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.OptionsToolStripMenuItem.Text = StringResources.GetString(1083331619)
        AddHandler OptionsToolStripMenuItem.Click, AddressOf Me.OptionsToolStripMenuItem_Click
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = StringResources.GetString(1083331647)
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = StringResources.GetString(1083332052)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = StringResources.GetString(1083332076)
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(197, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = StringResources.GetString(1083331974)
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AboutToolStripMenuItem.Text = StringResources.GetString(1083331985)
        AddHandler AboutToolStripMenuItem.Click, AddressOf Me.AboutToolStripMenuItem_Click
        '
        'HelpToolStripMenuItem2
        '
        Me.HelpToolStripMenuItem2.Name = StringResources.GetString(1083332013)
        Me.HelpToolStripMenuItem2.Size = New System.Drawing.Size(200, 22)
        Me.HelpToolStripMenuItem2.Text = StringResources.GetString(1083332027)
        AddHandler HelpToolStripMenuItem2.Click, AddressOf Me.HelpToolStripMenuItem2_Click
        '
        'DgHives
        '
        Me.DgHives.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DgHives.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgHives.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgHives.Location = New System.Drawing.Point(0, 49)
        Me.DgHives.Name = StringResources.GetString(1083331928)
        Me.DgHives.Size = New System.Drawing.Size(683, 332)
        Me.DgHives.TabIndex = 7
        '
        '_fileGrid
        '
        Me._fileGrid.AllowUserToAddRows = False
        Me._fileGrid.AllowUserToDeleteRows = False
        Me._fileGrid.AllowUserToOrderColumns = True
        Me._fileGrid.AllowUserToResizeRows = False
        Me._fileGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me._fileGrid.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me._fileGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._fileGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._fileGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DgcImage, Me.DgcName, Me.DgcPct, Me.DgcSize, Me.DgcFreeSpace})
        Me._fileGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me._fileGrid.GridColor = System.Drawing.SystemColors.Control
        Me._fileGrid.Location = New System.Drawing.Point(0, 49)
        Me._fileGrid.MultiSelect = False
        Me._fileGrid.Name = StringResources.GetString(1083331956)
        Me._fileGrid.ReadOnly = True
        Me._fileGrid.RowHeadersVisible = False
        Me._fileGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._fileGrid.Size = New System.Drawing.Size(683, 332)
        Me._fileGrid.TabIndex = 8
        '
        'DgcImage
        '
        Me.DgcImage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DgcImage.Frozen = True
        Me.DgcImage.HeaderText = String.Empty
        Me.DgcImage.MinimumWidth = 20
        Me.DgcImage.Name = StringResources.GetString(1083331962)
        Me.DgcImage.ReadOnly = True
        Me.DgcImage.Width = 20
        '
        'DgcName
        '
        Me.DgcName.FillWeight = 181.1484!
        Me.DgcName.HeaderText = StringResources.GetString(1083331848)
        Me.DgcName.Name = StringResources.GetString(1083331876)
        Me.DgcName.ReadOnly = True
        '
        'DgcPct
        '
        Me.DgcPct.FillWeight = 50!
        Me.DgcPct.HeaderText = StringResources.GetString(1083331882)
        Me.DgcPct.Name = StringResources.GetString(1083329223)
        Me.DgcPct.ReadOnly = True
        '
        'DgcSize
        '
        Me.DgcSize.FillWeight = 60!
        Me.DgcSize.HeaderText = StringResources.GetString(1083329237)
        Me.DgcSize.Name = StringResources.GetString(1083329250)
        Me.DgcSize.ReadOnly = True
        '
        'DgcFreeSpace
        '
        Me.DgcFreeSpace.FillWeight = 40!
        Me.DgcFreeSpace.HeaderText = StringResources.GetString(1083329264)
        Me.DgcFreeSpace.Name = StringResources.GetString(1083329159)
        Me.DgcFreeSpace.ReadOnly = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(683, 403)
        Me.Controls.Add(Me._fileGrid)
        Me.Controls.Add(Me.DgHives)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringResources.GetString(1083329173)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringResources.GetString(1083329173)
        AddHandler Load, AddressOf Me.MainForm_Load
        AddHandler FormClosed, AddressOf Me.MainForm_FormClosed
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DgHives, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._fileGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
