Partial Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectionPanel))
        '
        'ToolStripComboBox11
        '
        Me.ToolStripComboBox11.Name = "ToolStripComboBox11"
        Me.ToolStripComboBox11.Size = New System.Drawing.Size(121, 23)
        '
        'Panel19
        '
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.Label23)
        Me.Panel19.Controls.Add(Me.StatusStrip1)
        Me.Panel19.Location = New System.Drawing.Point(248, 3)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(148, 71)
        Me.Panel19.TabIndex = 69
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label23.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label23.Location = New System.Drawing.Point(42, 1)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 12)
        Me.Label23.TabIndex = 93
        Me.Label23.Text = "Visualization"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabTableLayout
        '
        Me.TabTableLayout.Controls.Add(Me.Panel22)
        Me.TabTableLayout.Controls.Add(Me.Panel21)
        Me.TabTableLayout.Location = New System.Drawing.Point(4, 23)
        Me.TabTableLayout.Name = "TabTableLayout"
        Me.TabTableLayout.Size = New System.Drawing.Size(1119, 78)
        Me.TabTableLayout.TabIndex = 5
        Me.TabTableLayout.Text = "Table Layout"
        Me.TabTableLayout.UseVisualStyleBackColor = True
        '
        'Panel22
        '
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.Label25)
        Me.Panel22.Controls.Add(Me.MenuStrip1)
        Me.Panel22.Location = New System.Drawing.Point(121, 4)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(100, 69)
        Me.Panel22.TabIndex = 75
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label25.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label25.Location = New System.Drawing.Point(33, 1)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(35, 12)
        Me.Label25.TabIndex = 95
        Me.Label25.Text = "Format"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel21
        '
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.Label24)
        Me.Panel21.Controls.Add(Me.StatusStrip6)
        Me.Panel21.Location = New System.Drawing.Point(7, 4)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(114, 69)
        Me.Panel21.TabIndex = 74
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label24.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label24.Location = New System.Drawing.Point(40, 2)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(26, 12)
        Me.Label24.TabIndex = 94
        Me.Label24.Text = "Style"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabHelp
        '
        Me.TabHelp.Controls.Add(Me.Panel28)
        Me.TabHelp.Controls.Add(Me.Label27)
        Me.TabHelp.Controls.Add(Me.Panel27)
        Me.TabHelp.Controls.Add(Me.Panel25)
        Me.TabHelp.Controls.Add(Me.Panel23)
        Me.TabHelp.Location = New System.Drawing.Point(4, 23)
        Me.TabHelp.Name = "TabHelp"
        Me.TabHelp.Size = New System.Drawing.Size(1119, 78)
        Me.TabHelp.TabIndex = 6
        Me.TabHelp.Text = "Help"
        Me.TabHelp.UseVisualStyleBackColor = True
        '
        'Panel28
        '
        Me.Panel28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel28.Controls.Add(Me.lblAboutMessage)
        Me.Panel28.Location = New System.Drawing.Point(652, 9)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(463, 19)
        Me.Panel28.TabIndex = 26
        '
        'lblAboutMessage
        '
        Me.lblAboutMessage.AutoSize = True
        Me.lblAboutMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblAboutMessage.Location = New System.Drawing.Point(197, 2)
        Me.lblAboutMessage.Name = "lblAboutMessage"
        Me.lblAboutMessage.Size = New System.Drawing.Size(482, 13)
        Me.lblAboutMessage.TabIndex = 0
        Me.lblAboutMessage.Text = "Let us know how we can make ELRANEX SQL better. Send your opinion to : project@sqlto" & _
            "ol.example"
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic)
        Me.Label27.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label27.Location = New System.Drawing.Point(948, 55)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(163, 13)
        Me.Label27.TabIndex = 24
        Me.Label27.Text = "ELRANEX SQL Pro Plus Edition v6.1.7"
        '
        'Panel27
        '
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Controls.Add(Me.PictureBox5)
        Me.Panel27.Controls.Add(Me.PictureBox1)
        Me.Panel27.Controls.Add(Me.LinkLabel2)
        Me.Panel27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Panel27.Location = New System.Drawing.Point(285, 3)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(356, 69)
        Me.Panel27.TabIndex = 23
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(176, -2)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(170, 70)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 22
        Me.PictureBox5.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(47, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 39)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(7, 47)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(148, 13)
        Me.LinkLabel2.TabIndex = 20
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Make a donation and help us!"
        '
        'Panel25
        '
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.btnAbout)
        Me.Panel25.Controls.Add(Me.btnDonate)
        Me.Panel25.Controls.Add(Me.Panel26)
        Me.Panel25.Location = New System.Drawing.Point(142, 3)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(143, 69)
        Me.Panel25.TabIndex = 1
        '
        'btnAbout
        '
        Me.btnAbout.BackColor = System.Drawing.Color.White
        Me.btnAbout.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAbout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnAbout.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnAbout.Image = CType(resources.GetObject("btnAbout.Image"), System.Drawing.Image)
        Me.btnAbout.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAbout.Location = New System.Drawing.Point(74, 3)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(64, 61)
        Me.btnAbout.TabIndex = 3
        Me.btnAbout.Text = "About"
        Me.btnAbout.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAbout.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAbout.UseVisualStyleBackColor = False
        '
        'btnDonate
        '
        Me.btnDonate.BackColor = System.Drawing.Color.White
        Me.btnDonate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDonate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnDonate.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnDonate.Image = CType(resources.GetObject("btnDonate.Image"), System.Drawing.Image)
        Me.btnDonate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDonate.Location = New System.Drawing.Point(8, 3)
        Me.btnDonate.Name = "btnDonate"
        Me.btnDonate.Size = New System.Drawing.Size(64, 61)
        Me.btnDonate.TabIndex = 4
        Me.btnDonate.Text = "Donate"
        Me.btnDonate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDonate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDonate.UseVisualStyleBackColor = False
        '
        'Panel26
        '
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Location = New System.Drawing.Point(145, -1)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(143, 69)
        Me.Panel26.TabIndex = 1
        '
        'Panel23
        '
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.btnUpdates)
        Me.Panel23.Controls.Add(Me.btnELearning)
        Me.Panel23.Controls.Add(Me.Panel24)
        Me.Panel23.Location = New System.Drawing.Point(3, 3)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(139, 69)
        Me.Panel23.TabIndex = 0
        '
        'btnUpdates
        '
        Me.btnUpdates.BackColor = System.Drawing.Color.White
        Me.btnUpdates.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUpdates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnUpdates.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnUpdates.Image = CType(resources.GetObject("btnUpdates.Image"), System.Drawing.Image)
        Me.btnUpdates.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnUpdates.Location = New System.Drawing.Point(70, 3)
        Me.btnUpdates.Name = "btnUpdates"
        Me.btnUpdates.Size = New System.Drawing.Size(64, 61)
        Me.btnUpdates.TabIndex = 5
        Me.btnUpdates.Text = "Updates"
        Me.btnUpdates.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnUpdates.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnUpdates.UseVisualStyleBackColor = False
        '
        'btnELearning
        '
        Me.btnELearning.BackColor = System.Drawing.Color.White
        Me.btnELearning.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnELearning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnELearning.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnELearning.Image = CType(resources.GetObject("btnELearning.Image"), System.Drawing.Image)
        Me.btnELearning.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnELearning.Location = New System.Drawing.Point(5, 3)
        Me.btnELearning.Name = "btnELearning"
        Me.btnELearning.Size = New System.Drawing.Size(62, 61)
        Me.btnELearning.TabIndex = 2
        Me.btnELearning.Text = "E-learning"
        Me.btnELearning.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnELearning.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnELearning.UseVisualStyleBackColor = False
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Location = New System.Drawing.Point(145, -1)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(143, 69)
        Me.Panel24.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label7.Location = New System.Drawing.Point(1066, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 15)
        Me.Label7.TabIndex = 178
        Me.Label7.Text = "ELRANEX SQL"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.toolStripSeparator, Me.btnUpdatemenu, Me.ExitToolStripButton, Me.ToolStripDropDownButton3})
        Me.ToolStrip3.Location = New System.Drawing.Point(5, 1)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(153, 25)
        Me.ToolStrip3.TabIndex = 179
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "New"
        Me.NewToolStripButton.ToolTipText = "New task"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "Open"
        Me.OpenToolStripButton.ToolTipText = "Open a saved query"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "Save - Ctrl + S"
        Me.SaveToolStripButton.ToolTipText = "Save current table "
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'btnUpdatemenu
        '
        Me.btnUpdatemenu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUpdatemenu.Image = CType(resources.GetObject("btnUpdatemenu.Image"), System.Drawing.Image)
        Me.btnUpdatemenu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUpdatemenu.Name = "btnUpdatemenu"
        Me.btnUpdatemenu.Size = New System.Drawing.Size(23, 22)
        Me.btnUpdatemenu.Text = "Updates"
        Me.btnUpdatemenu.ToolTipText = "Check for updates"
        '
        'ExitToolStripButton
        '
        Me.ExitToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExitToolStripButton.Image = CType(resources.GetObject("ExitToolStripButton.Image"), System.Drawing.Image)
        Me.ExitToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExitToolStripButton.Name = "ExitToolStripButton"
        Me.ExitToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.ExitToolStripButton.Text = "Exit"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewTaskToolStripMenuItem, Me.OpenSavedQueryToolStripMenuItem, Me.SaveTableToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ToolStripDropDownButton3.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton3.Text = "ToolStripDropDownButton3"
        '
        'NewTaskToolStripMenuItem
        '
        Me.NewTaskToolStripMenuItem.CheckOnClick = True
        Me.NewTaskToolStripMenuItem.Name = "NewTaskToolStripMenuItem"
        Me.NewTaskToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.NewTaskToolStripMenuItem.Text = "New Task"
        '
        'OpenSavedQueryToolStripMenuItem
        '
        Me.OpenSavedQueryToolStripMenuItem.CheckOnClick = True
        Me.OpenSavedQueryToolStripMenuItem.Name = "OpenSavedQueryToolStripMenuItem"
        Me.OpenSavedQueryToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.OpenSavedQueryToolStripMenuItem.Text = "Open Query"
        '
        'SaveTableToolStripMenuItem
        '
        Me.SaveTableToolStripMenuItem.CheckOnClick = True
        Me.SaveTableToolStripMenuItem.Name = "SaveTableToolStripMenuItem"
        Me.SaveTableToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.SaveTableToolStripMenuItem.Text = "Save Table"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.CheckOnClick = True
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.CheckOnClick = True
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'txthideplatform
        '
        Me.txthideplatform.Location = New System.Drawing.Point(864, 572)
        Me.txthideplatform.Name = "txthideplatform"
        Me.txthideplatform.Size = New System.Drawing.Size(20, 20)
        Me.txthideplatform.TabIndex = 180
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.White
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.RoyalBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(165, 7)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(39, 13)
        Me.LinkLabel1.TabIndex = 181
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Sign in"
        '
        'pnlCount
        '
        Me.pnlCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlCount.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlCount.Controls.Add(Me.lblAllCount)
        Me.pnlCount.Location = New System.Drawing.Point(241, 566)
        Me.pnlCount.Name = "pnlCount"
        Me.pnlCount.Size = New System.Drawing.Size(180, 25)
        Me.pnlCount.TabIndex = 184
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.InitialImage = CType(resources.GetObject("PictureBox4.InitialImage"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(211, 5)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox4.TabIndex = 185
        Me.PictureBox4.TabStop = False
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.FlatAppearance.BorderSize = 0
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdate.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btnUpdate.Image = CType(resources.GetObject("btnUpdate.Image"), System.Drawing.Image)
        Me.btnUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUpdate.Location = New System.Drawing.Point(894, 1)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(135, 23)
        Me.btnUpdate.TabIndex = 186
        Me.btnUpdate.Text = "New version available"
        Me.btnUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.BackColor = System.Drawing.Color.LightYellow
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'lblshowuser
        '
        Me.lblshowuser.AutoSize = True
        Me.lblshowuser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblshowuser.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblshowuser.Location = New System.Drawing.Point(232, 2)
        Me.lblshowuser.Name = "lblshowuser"
        Me.lblshowuser.Size = New System.Drawing.Size(13, 13)
        Me.lblshowuser.TabIndex = 187
        Me.lblshowuser.Text = "?"
        '
        'frmSelectionPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1143, 594)
        Me.Controls.Add(Me.lblshowuser)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.pnlCount)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.txthideplatform)
        Me.Controls.Add(Me.btnTsql1)
        Me.Controls.Add(Me.btnTsql)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TabControl3)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.txthidetable)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.txthidecustom)
        Me.Controls.Add(Me.txttableshow)
        Me.Controls.Add(Me.txtdbshow)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.txthidetable1)
        Me.Controls.Add(Me.txthidesearch)
        Me.Controls.Add(Me.lblDatabase)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.txthidesv)
        Me.Controls.Add(Me.txthidecnn)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(760, 490)
        Me.Name = "frmSelectionPanel"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Main Menu"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContenuData.ResumeLayout(False)
        Me.contexTab.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.StatusStrip3.ResumeLayout(False)
        Me.StatusStrip3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.StatusStrip5.ResumeLayout(False)
        Me.StatusStrip5.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.StatusStrip6.ResumeLayout(False)
        Me.StatusStrip6.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.StatusStrip7.ResumeLayout(False)
        Me.StatusStrip7.PerformLayout()
        Me.TabControl3.ResumeLayout(False)
        Me.TabFile.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.TabEdition.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabManagement.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TabData.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.TabOperation.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.StatusStrip4.ResumeLayout(False)
        Me.StatusStrip4.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.TabTableLayout.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.TabHelp.ResumeLayout(False)
        Me.TabHelp.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel25.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.pnlCount.ResumeLayout(False)
        Me.pnlCount.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
