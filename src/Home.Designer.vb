<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Home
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Home))
        Me.GBmedia = New System.Windows.Forms.GroupBox()
        Me.Cmd_Paste = New System.Windows.Forms.Button()
        Me.TxtLastURL = New System.Windows.Forms.TextBox()
        Me.CmdClear_search = New System.Windows.Forms.Button()
        Me.CmdDownload = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtURL = New System.Windows.Forms.TextBox()
        Me.GBOptions = New System.Windows.Forms.GroupBox()
        Me.ChkUpdt = New System.Windows.Forms.CheckBox()
        Me.lbldirectory = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbLang = New System.Windows.Forms.ComboBox()
        Me.CmdFBpath = New System.Windows.Forms.Button()
        Me.TxtPathDownloads = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DonationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FBpath = New System.Windows.Forms.FolderBrowserDialog()
        Me.OFdm = New System.Windows.Forms.OpenFileDialog()
        Me.CmdHome = New System.Windows.Forms.Button()
        Me.CmdOptions = New System.Windows.Forms.Button()
        Me.GBDownload = New System.Windows.Forms.GroupBox()
        Me.CmdClearDownload = New System.Windows.Forms.Button()
        Me.CmdTabDing = New System.Windows.Forms.Button()
        Me.CmdTabD = New System.Windows.Forms.Button()
        Me.CmdGoFolder_0 = New System.Windows.Forms.Button()
        Me.CmdTabQ = New System.Windows.Forms.Button()
        Me.CmdMnDownload = New System.Windows.Forms.Button()
        Me.Controldcompleted1 = New MangaBoxDownloader.controldcompleted()
        Me.Quequecontrol1 = New MangaBoxDownloader.quequecontrol()
        Me.ProgressControl1 = New MangaBoxDownloader.ProgressControl()
        Me.GBmedia.SuspendLayout()
        Me.GBOptions.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GBDownload.SuspendLayout()
        Me.SuspendLayout()
        '
        'GBmedia
        '
        Me.GBmedia.BackColor = System.Drawing.SystemColors.Control
        Me.GBmedia.Controls.Add(Me.Cmd_Paste)
        Me.GBmedia.Controls.Add(Me.TxtLastURL)
        Me.GBmedia.Controls.Add(Me.CmdClear_search)
        Me.GBmedia.Controls.Add(Me.CmdDownload)
        Me.GBmedia.Controls.Add(Me.Label1)
        Me.GBmedia.Controls.Add(Me.TxtURL)
        Me.GBmedia.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GBmedia.Location = New System.Drawing.Point(138, 27)
        Me.GBmedia.Name = "GBmedia"
        Me.GBmedia.Size = New System.Drawing.Size(656, 230)
        Me.GBmedia.TabIndex = 1
        Me.GBmedia.TabStop = False
        '
        'Cmd_Paste
        '
        Me.Cmd_Paste.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Cmd_Paste.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd_Paste.Image = CType(resources.GetObject("Cmd_Paste.Image"), System.Drawing.Image)
        Me.Cmd_Paste.Location = New System.Drawing.Point(66, 69)
        Me.Cmd_Paste.Name = "Cmd_Paste"
        Me.Cmd_Paste.Size = New System.Drawing.Size(33, 30)
        Me.Cmd_Paste.TabIndex = 48
        Me.Cmd_Paste.UseVisualStyleBackColor = False
        '
        'TxtLastURL
        '
        Me.TxtLastURL.BackColor = System.Drawing.SystemColors.Control
        Me.TxtLastURL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtLastURL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtLastURL.Location = New System.Drawing.Point(55, 18)
        Me.TxtLastURL.Name = "TxtLastURL"
        Me.TxtLastURL.Size = New System.Drawing.Size(477, 14)
        Me.TxtLastURL.TabIndex = 47
        '
        'CmdClear_search
        '
        Me.CmdClear_search.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdClear_search.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClear_search.Image = CType(resources.GetObject("CmdClear_search.Image"), System.Drawing.Image)
        Me.CmdClear_search.Location = New System.Drawing.Point(19, 69)
        Me.CmdClear_search.Name = "CmdClear_search"
        Me.CmdClear_search.Size = New System.Drawing.Size(33, 30)
        Me.CmdClear_search.TabIndex = 42
        Me.CmdClear_search.UseVisualStyleBackColor = False
        '
        'CmdDownload
        '
        Me.CmdDownload.BackColor = System.Drawing.Color.White
        Me.CmdDownload.Image = CType(resources.GetObject("CmdDownload.Image"), System.Drawing.Image)
        Me.CmdDownload.Location = New System.Drawing.Point(547, 22)
        Me.CmdDownload.Name = "CmdDownload"
        Me.CmdDownload.Size = New System.Drawing.Size(101, 58)
        Me.CmdDownload.TabIndex = 5
        Me.CmdDownload.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 14)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "URL:"
        '
        'TxtURL
        '
        Me.TxtURL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtURL.Location = New System.Drawing.Point(17, 41)
        Me.TxtURL.Name = "TxtURL"
        Me.TxtURL.Size = New System.Drawing.Size(515, 22)
        Me.TxtURL.TabIndex = 1
        '
        'GBOptions
        '
        Me.GBOptions.Controls.Add(Me.ChkUpdt)
        Me.GBOptions.Controls.Add(Me.lbldirectory)
        Me.GBOptions.Controls.Add(Me.Label5)
        Me.GBOptions.Controls.Add(Me.CmbLang)
        Me.GBOptions.Controls.Add(Me.CmdFBpath)
        Me.GBOptions.Controls.Add(Me.TxtPathDownloads)
        Me.GBOptions.Location = New System.Drawing.Point(138, 499)
        Me.GBOptions.Name = "GBOptions"
        Me.GBOptions.Size = New System.Drawing.Size(656, 230)
        Me.GBOptions.TabIndex = 42
        Me.GBOptions.TabStop = False
        Me.GBOptions.Visible = False
        '
        'ChkUpdt
        '
        Me.ChkUpdt.AutoSize = True
        Me.ChkUpdt.Location = New System.Drawing.Point(19, 102)
        Me.ChkUpdt.Name = "ChkUpdt"
        Me.ChkUpdt.Size = New System.Drawing.Size(184, 18)
        Me.ChkUpdt.TabIndex = 52
        Me.ChkUpdt.Text = "Check for updates at startup"
        Me.ChkUpdt.UseVisualStyleBackColor = True
        '
        'lbldirectory
        '
        Me.lbldirectory.AutoSize = True
        Me.lbldirectory.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldirectory.Location = New System.Drawing.Point(43, 41)
        Me.lbldirectory.Name = "lbldirectory"
        Me.lbldirectory.Size = New System.Drawing.Size(140, 16)
        Me.lbldirectory.TabIndex = 51
        Me.lbldirectory.Text = "Download directory:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 14)
        Me.Label5.TabIndex = 48
        Me.Label5.Tag = ""
        Me.Label5.Text = "Language:"
        '
        'CmbLang
        '
        Me.CmbLang.FormattingEnabled = True
        Me.CmbLang.Location = New System.Drawing.Point(17, 162)
        Me.CmbLang.Name = "CmbLang"
        Me.CmbLang.Size = New System.Drawing.Size(208, 22)
        Me.CmbLang.TabIndex = 47
        '
        'CmdFBpath
        '
        Me.CmdFBpath.Location = New System.Drawing.Point(609, 39)
        Me.CmdFBpath.Name = "CmdFBpath"
        Me.CmdFBpath.Size = New System.Drawing.Size(28, 20)
        Me.CmdFBpath.TabIndex = 44
        Me.CmdFBpath.Text = "..."
        Me.CmdFBpath.UseVisualStyleBackColor = True
        '
        'TxtPathDownloads
        '
        Me.TxtPathDownloads.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TxtPathDownloads.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPathDownloads.Location = New System.Drawing.Point(208, 38)
        Me.TxtPathDownloads.Name = "TxtPathDownloads"
        Me.TxtPathDownloads.ReadOnly = True
        Me.TxtPathDownloads.Size = New System.Drawing.Size(384, 21)
        Me.TxtPathDownloads.TabIndex = 41
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.DonationsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(799, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(30, 20)
        Me.ToolStripMenuItem1.Text = " ? "
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'DonationsToolStripMenuItem
        '
        Me.DonationsToolStripMenuItem.Image = CType(resources.GetObject("DonationsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DonationsToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DonationsToolStripMenuItem.Name = "DonationsToolStripMenuItem"
        Me.DonationsToolStripMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.DonationsToolStripMenuItem.Text = "Donate"
        '
        'OFdm
        '
        Me.OFdm.Filter = "*.exe|"
        '
        'CmdHome
        '
        Me.CmdHome.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdHome.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdHome.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdHome.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdHome.Image = CType(resources.GetObject("CmdHome.Image"), System.Drawing.Image)
        Me.CmdHome.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdHome.Location = New System.Drawing.Point(4, 36)
        Me.CmdHome.Name = "CmdHome"
        Me.CmdHome.Size = New System.Drawing.Size(122, 32)
        Me.CmdHome.TabIndex = 44
        Me.CmdHome.Text = "Home"
        Me.CmdHome.UseVisualStyleBackColor = False
        '
        'CmdOptions
        '
        Me.CmdOptions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdOptions.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdOptions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdOptions.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOptions.Image = CType(resources.GetObject("CmdOptions.Image"), System.Drawing.Image)
        Me.CmdOptions.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdOptions.Location = New System.Drawing.Point(4, 113)
        Me.CmdOptions.Name = "CmdOptions"
        Me.CmdOptions.Size = New System.Drawing.Size(122, 32)
        Me.CmdOptions.TabIndex = 43
        Me.CmdOptions.Text = "Options"
        Me.CmdOptions.UseVisualStyleBackColor = False
        '
        'GBDownload
        '
        Me.GBDownload.Controls.Add(Me.CmdClearDownload)
        Me.GBDownload.Controls.Add(Me.CmdTabDing)
        Me.GBDownload.Controls.Add(Me.Controldcompleted1)
        Me.GBDownload.Controls.Add(Me.CmdTabD)
        Me.GBDownload.Controls.Add(Me.Quequecontrol1)
        Me.GBDownload.Controls.Add(Me.CmdGoFolder_0)
        Me.GBDownload.Controls.Add(Me.ProgressControl1)
        Me.GBDownload.Controls.Add(Me.CmdTabQ)
        Me.GBDownload.Location = New System.Drawing.Point(138, 263)
        Me.GBDownload.Name = "GBDownload"
        Me.GBDownload.Size = New System.Drawing.Size(656, 230)
        Me.GBDownload.TabIndex = 45
        Me.GBDownload.TabStop = False
        Me.GBDownload.Visible = False
        '
        'CmdClearDownload
        '
        Me.CmdClearDownload.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdClearDownload.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClearDownload.Image = CType(resources.GetObject("CmdClearDownload.Image"), System.Drawing.Image)
        Me.CmdClearDownload.Location = New System.Drawing.Point(580, 192)
        Me.CmdClearDownload.Name = "CmdClearDownload"
        Me.CmdClearDownload.Size = New System.Drawing.Size(28, 30)
        Me.CmdClearDownload.TabIndex = 48
        Me.CmdClearDownload.UseVisualStyleBackColor = False
        '
        'CmdTabDing
        '
        Me.CmdTabDing.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdTabDing.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdTabDing.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdTabDing.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdTabDing.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdTabDing.Location = New System.Drawing.Point(16, 195)
        Me.CmdTabDing.Name = "CmdTabDing"
        Me.CmdTabDing.Size = New System.Drawing.Size(134, 25)
        Me.CmdTabDing.TabIndex = 74
        Me.CmdTabDing.Text = "Downloading..."
        Me.CmdTabDing.UseVisualStyleBackColor = False
        '
        'CmdTabD
        '
        Me.CmdTabD.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdTabD.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdTabD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdTabD.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdTabD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdTabD.Location = New System.Drawing.Point(150, 195)
        Me.CmdTabD.Name = "CmdTabD"
        Me.CmdTabD.Size = New System.Drawing.Size(134, 25)
        Me.CmdTabD.TabIndex = 72
        Me.CmdTabD.Text = "Completed"
        Me.CmdTabD.UseVisualStyleBackColor = False
        '
        'CmdGoFolder_0
        '
        Me.CmdGoFolder_0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdGoFolder_0.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdGoFolder_0.Image = CType(resources.GetObject("CmdGoFolder_0.Image"), System.Drawing.Image)
        Me.CmdGoFolder_0.Location = New System.Drawing.Point(614, 191)
        Me.CmdGoFolder_0.Name = "CmdGoFolder_0"
        Me.CmdGoFolder_0.Size = New System.Drawing.Size(33, 33)
        Me.CmdGoFolder_0.TabIndex = 70
        Me.CmdGoFolder_0.UseVisualStyleBackColor = False
        '
        'CmdTabQ
        '
        Me.CmdTabQ.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdTabQ.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdTabQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdTabQ.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdTabQ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdTabQ.Location = New System.Drawing.Point(284, 195)
        Me.CmdTabQ.Name = "CmdTabQ"
        Me.CmdTabQ.Size = New System.Drawing.Size(134, 25)
        Me.CmdTabQ.TabIndex = 67
        Me.CmdTabQ.Text = "Queue"
        Me.CmdTabQ.UseVisualStyleBackColor = False
        '
        'CmdMnDownload
        '
        Me.CmdMnDownload.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmdMnDownload.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.CmdMnDownload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdMnDownload.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdMnDownload.Image = CType(resources.GetObject("CmdMnDownload.Image"), System.Drawing.Image)
        Me.CmdMnDownload.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CmdMnDownload.Location = New System.Drawing.Point(4, 75)
        Me.CmdMnDownload.Name = "CmdMnDownload"
        Me.CmdMnDownload.Size = New System.Drawing.Size(122, 32)
        Me.CmdMnDownload.TabIndex = 71
        Me.CmdMnDownload.Text = "Downloading.."
        Me.CmdMnDownload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmdMnDownload.UseVisualStyleBackColor = False
        '
        'Controldcompleted1
        '
        Me.Controldcompleted1.Location = New System.Drawing.Point(66, 166)
        Me.Controldcompleted1.Name = "Controldcompleted1"
        Me.Controldcompleted1.Size = New System.Drawing.Size(49, 23)
        Me.Controldcompleted1.TabIndex = 73
        Me.Controldcompleted1.Visible = False
        '
        'Quequecontrol1
        '
        Me.Quequecontrol1.Location = New System.Drawing.Point(225, 166)
        Me.Quequecontrol1.Name = "Quequecontrol1"
        Me.Quequecontrol1.Size = New System.Drawing.Size(59, 23)
        Me.Quequecontrol1.TabIndex = 71
        Me.Quequecontrol1.Visible = False
        '
        'ProgressControl1
        '
        Me.ProgressControl1.Location = New System.Drawing.Point(6, 21)
        Me.ProgressControl1.Name = "ProgressControl1"
        Me.ProgressControl1.Size = New System.Drawing.Size(643, 148)
        Me.ProgressControl1.TabIndex = 68
        '
        'Home
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(799, 260)
        Me.Controls.Add(Me.CmdMnDownload)
        Me.Controls.Add(Me.GBDownload)
        Me.Controls.Add(Me.CmdHome)
        Me.Controls.Add(Me.CmdOptions)
        Me.Controls.Add(Me.GBOptions)
        Me.Controls.Add(Me.GBmedia)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Home"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MangaBoxDownloader"
        Me.GBmedia.ResumeLayout(False)
        Me.GBmedia.PerformLayout()
        Me.GBOptions.ResumeLayout(False)
        Me.GBOptions.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GBDownload.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GBmedia As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtURL As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CmdDownload As System.Windows.Forms.Button
    Friend WithEvents DonationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GBOptions As System.Windows.Forms.GroupBox
    Friend WithEvents CmdClear_search As System.Windows.Forms.Button
    Friend WithEvents TxtPathDownloads As System.Windows.Forms.TextBox
    Friend WithEvents FBpath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OFdm As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CmdFBpath As System.Windows.Forms.Button
    Friend WithEvents CmdHome As System.Windows.Forms.Button
    Friend WithEvents CmdOptions As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CmbLang As System.Windows.Forms.ComboBox
    Friend WithEvents TxtLastURL As System.Windows.Forms.TextBox
    Friend WithEvents GBDownload As System.Windows.Forms.GroupBox
    Friend WithEvents ProgressControl1 As MangaBoxDownloader.ProgressControl
    Friend WithEvents CmdTabQ As System.Windows.Forms.Button
    Friend WithEvents CmdMnDownload As System.Windows.Forms.Button
    Friend WithEvents CmdGoFolder_0 As System.Windows.Forms.Button
    Friend WithEvents Quequecontrol1 As MangaBoxDownloader.quequecontrol
    Friend WithEvents CmdTabD As System.Windows.Forms.Button
    Friend WithEvents Controldcompleted1 As MangaBoxDownloader.controldcompleted
    Friend WithEvents CmdTabDing As System.Windows.Forms.Button
    Friend WithEvents CmdClearDownload As System.Windows.Forms.Button
    Friend WithEvents lbldirectory As System.Windows.Forms.Label
    Friend WithEvents Cmd_Paste As System.Windows.Forms.Button
    Friend WithEvents ChkUpdt As System.Windows.Forms.CheckBox

End Class
