Partial Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectionPanel))
        Dim dropDownItems() As System.Windows.Forms.ToolStripItem
        '
        'btnRollBack
        '
        Me.btnRollBack.TabIndex = 47
        Me.btnRollBack.Text = "Discard"
        Me.btnRollBack.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRollBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRollBack.UseVisualStyleBackColor = False
        '
        'btnReload
        '
        Me.btnReload.BackColor = System.Drawing.Color.White
        Me.btnReload.FlatAppearance.BorderColor = System.Drawing.Color.RoyalBlue
        Me.btnReload.FlatAppearance.BorderSize = 0
        Me.btnReload.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Lavender
        Me.btnReload.FlatAppearance.MouseOverBackColor = System.Drawing.Color.CornflowerBlue
        Me.btnReload.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnReload.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnReload.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnReload.Image = CType(resources.GetObject("btnReload.Image"), System.Drawing.Image)
        Me.btnReload.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnReload.Location = New System.Drawing.Point(66, 11)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(60, 53)
        Me.btnReload.TabIndex = 46
        Me.btnReload.Text = "Reload"
        Me.btnReload.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReload.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnReload.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.White
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Help
        Me.btnSave.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Lavender
        Me.btnSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnSave.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSave.Location = New System.Drawing.Point(2, 11)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(59, 53)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label15.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label15.Location = New System.Drawing.Point(3, 138)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(97, 13)
        Me.Label15.TabIndex = 173
        Me.Label15.Text = "Current database : "
        '
        'txthidetable
        '
        Me.txthidetable.Location = New System.Drawing.Point(617, 567)
        Me.txthidetable.Name = "txthidetable"
        Me.txthidetable.Size = New System.Drawing.Size(33, 20)
        Me.txthidetable.TabIndex = 176
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TabControl2.HotTrack = True
        Me.TabControl2.Location = New System.Drawing.Point(241, 179)
        Me.TabControl2.Multiline = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(889, 163)
        Me.TabControl2.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl2.TabIndex = 177
        '
        'TabControl3
        '
        Me.TabControl3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl3.Controls.Add(Me.TabFile)
        Me.TabControl3.Controls.Add(Me.TabEdition)
        Me.TabControl3.Controls.Add(Me.TabManagement)
        Me.TabControl3.Controls.Add(Me.TabData)
        Me.TabControl3.Controls.Add(Me.TabOperation)
        Me.TabControl3.Controls.Add(Me.TabTableLayout)
        Me.TabControl3.Controls.Add(Me.TabHelp)
        Me.TabControl3.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl3.ImageList = Me.ImageList1
        Me.TabControl3.Location = New System.Drawing.Point(5, 27)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(1127, 105)
        Me.TabControl3.TabIndex = 176
        '
        'TabFile
        '
        Me.TabFile.Controls.Add(Me.Panel18)
        Me.TabFile.Controls.Add(Me.Panel17)
        Me.TabFile.Controls.Add(Me.Panel16)
        Me.TabFile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabFile.Location = New System.Drawing.Point(4, 23)
        Me.TabFile.Name = "TabFile"
        Me.TabFile.Size = New System.Drawing.Size(1119, 78)
        Me.TabFile.TabIndex = 7
        Me.TabFile.Text = "File"
        Me.TabFile.UseVisualStyleBackColor = True
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.ToolStrip6)
        Me.Panel18.Location = New System.Drawing.Point(187, 4)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(90, 69)
        Me.Panel18.TabIndex = 2
        '
        'ToolStrip6
        '
        Me.ToolStrip6.BackColor = System.Drawing.Color.White
        Me.ToolStrip6.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton7})
        Me.ToolStrip6.Location = New System.Drawing.Point(12, 5)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Size = New System.Drawing.Size(67, 54)
        Me.ToolStrip6.TabIndex = 0
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'ToolStripSplitButton7
        '
        Me.ToolStripSplitButton7.BackColor = System.Drawing.Color.White
        dropDownItems = New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10, Me.ToolStripMenuItem11}
        Me.ToolStripSplitButton7.DropDownItems.AddRange(dropDownItems)
        Me.ToolStripSplitButton7.Image = CType(resources.GetObject("ToolStripSplitButton7.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton7.Name = "ToolStripSplitButton7"
        Me.ToolStripSplitButton7.Size = New System.Drawing.Size(64, 51)
        Me.ToolStripSplitButton7.Text = "Change"
        Me.ToolStripSplitButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem10.Text = "Change Server"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = CType(resources.GetObject("ToolStripMenuItem11.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem11.Text = "Change Database"
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.ToolStrip5)
        Me.Panel17.Location = New System.Drawing.Point(97, 4)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(90, 69)
        Me.Panel17.TabIndex = 1
        '
        'ToolStrip5
        '
        Me.ToolStrip5.BackColor = System.Drawing.Color.White
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton6})
        Me.ToolStrip5.Location = New System.Drawing.Point(20, 4)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(55, 54)
        Me.ToolStrip5.TabIndex = 0
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'ToolStripSplitButton6
        '
        Me.ToolStripSplitButton6.BackColor = System.Drawing.Color.White
        dropDownItems = New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripSeparator2, Me.ToolStripMenuItem9, Me.QueryInTSQLToolStripMenuItem, Me.ToolStripSeparator4, Me.PowershellToolStripMenuItem, Me.TSQLToolStripMenuItem}
        Me.ToolStripSplitButton6.DropDownItems.AddRange(dropDownItems)
        Me.ToolStripSplitButton6.Image = CType(resources.GetObject("ToolStripSplitButton6.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton6.Name = "ToolStripSplitButton6"
        Me.ToolStripSplitButton6.Size = New System.Drawing.Size(52, 51)
        Me.ToolStripSplitButton6.Text = "Open"
        Me.ToolStripSplitButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(252, 22)
        Me.ToolStripMenuItem4.Text = "Open Chart"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(249, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Image = CType(resources.GetObject("ToolStripMenuItem9.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(252, 22)
        Me.ToolStripMenuItem9.Text = "Query in current table"
        '
        'QueryInTSQLToolStripMenuItem
        '
        Me.QueryInTSQLToolStripMenuItem.Name = "QueryInTSQLToolStripMenuItem"
        Me.QueryInTSQLToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.D9), System.Windows.Forms.Keys)
        Me.QueryInTSQLToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.QueryInTSQLToolStripMenuItem.Text = "Query in T-SQL"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(249, 6)
        '
        'PowershellToolStripMenuItem
        '
        Me.PowershellToolStripMenuItem.Name = "PowershellToolStripMenuItem"
        Me.PowershellToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PowershellToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.PowershellToolStripMenuItem.Text = "Powershell"
        '
        'TSQLToolStripMenuItem
        '
        Me.TSQLToolStripMenuItem.Image = CType(resources.GetObject("TSQLToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TSQLToolStripMenuItem.Name = "TSQLToolStripMenuItem"
        Me.TSQLToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.D8), System.Windows.Forms.Keys)
        Me.TSQLToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.TSQLToolStripMenuItem.Text = "T-SQL"
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.ToolStrip4)
        Me.Panel16.Location = New System.Drawing.Point(7, 4)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(90, 69)
        Me.Panel16.TabIndex = 0
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackColor = System.Drawing.Color.White
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton4})
        Me.ToolStrip4.Location = New System.Drawing.Point(10, 9)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(67, 48)
        Me.ToolStrip4.TabIndex = 0
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripSplitButton4
        '
        Me.ToolStripSplitButton4.BackColor = System.Drawing.Color.White
        dropDownItems = New System.Windows.Forms.ToolStripItem() {Me.SaveCurrentTableToolStripMenuItem, Me.ToolStripSeparator1, Me.ExcelFormatToolStripMenuItem1, Me.NewSearchToolStripMenuItem1, Me.TextFilesToolStripMenuItem}
        Me.ToolStripSplitButton4.DropDownItems.AddRange(dropDownItems)
        Me.ToolStripSplitButton4.Image = CType(resources.GetObject("ToolStripSplitButton4.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton4.Name = "ToolStripSplitButton4"
        Me.ToolStripSplitButton4.Size = New System.Drawing.Size(64, 45)
        Me.ToolStripSplitButton4.Text = "Save as "
        Me.ToolStripSplitButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveCurrentTableToolStripMenuItem
        '
        Me.SaveCurrentTableToolStripMenuItem.Name = "SaveCurrentTableToolStripMenuItem"
        Me.SaveCurrentTableToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveCurrentTableToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SaveCurrentTableToolStripMenuItem.Text = "Save Current Table"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(210, 6)
        '
        'ExcelFormatToolStripMenuItem1
        '
        Me.ExcelFormatToolStripMenuItem1.Image = CType(resources.GetObject("ExcelFormatToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ExcelFormatToolStripMenuItem1.Name = "ExcelFormatToolStripMenuItem1"
        Me.ExcelFormatToolStripMenuItem1.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.ExcelFormatToolStripMenuItem1.Size = New System.Drawing.Size(213, 22)
        Me.ExcelFormatToolStripMenuItem1.Text = "Excel Format"
        '
        'NewSearchToolStripMenuItem1
        '
        Me.NewSearchToolStripMenuItem1.Image = CType(resources.GetObject("NewSearchToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.NewSearchToolStripMenuItem1.Name = "NewSearchToolStripMenuItem1"
        Me.NewSearchToolStripMenuItem1.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.NewSearchToolStripMenuItem1.Size = New System.Drawing.Size(213, 22)
        Me.NewSearchToolStripMenuItem1.Text = "New Search"
        '
        'TextFilesToolStripMenuItem
        '
        Me.TextFilesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WithoutHeaderColumnsToolStripMenuItem2, Me.WithHeaderColumnsToolStripMenuItem1})
        Me.TextFilesToolStripMenuItem.Name = "TextFilesToolStripMenuItem"
        Me.TextFilesToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.TextFilesToolStripMenuItem.Text = "Text Files"
        '
        'WithoutHeaderColumnsToolStripMenuItem2
        '
        Me.WithoutHeaderColumnsToolStripMenuItem2.Name = "WithoutHeaderColumnsToolStripMenuItem2"
        Me.WithoutHeaderColumnsToolStripMenuItem2.Size = New System.Drawing.Size(209, 22)
        Me.WithoutHeaderColumnsToolStripMenuItem2.Text = "Without Header Columns"
        '
        'WithHeaderColumnsToolStripMenuItem1
        '
        Me.WithHeaderColumnsToolStripMenuItem1.Name = "WithHeaderColumnsToolStripMenuItem1"
        Me.WithHeaderColumnsToolStripMenuItem1.Size = New System.Drawing.Size(209, 22)
        Me.WithHeaderColumnsToolStripMenuItem1.Text = "With Header Columns"
        '
        'TabEdition
        '
        Me.TabEdition.BackColor = System.Drawing.Color.White
        Me.TabEdition.Controls.Add(Me.Panel14)
        Me.TabEdition.Controls.Add(Me.Panel12)
        Me.TabEdition.Controls.Add(Me.GroupBox6)
        Me.TabEdition.Controls.Add(Me.Panel2)
        Me.TabEdition.Location = New System.Drawing.Point(4, 23)
        Me.TabEdition.Name = "TabEdition"
        Me.TabEdition.Padding = New System.Windows.Forms.Padding(3)
        Me.TabEdition.Size = New System.Drawing.Size(1119, 78)
        Me.TabEdition.TabIndex = 1
        Me.TabEdition.Text = "Main"
        Me.TabEdition.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label2)
        Me.Panel14.Controls.Add(Me.ToolStrip2)
        Me.Panel14.Location = New System.Drawing.Point(339, 3)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(68, 69)
        Me.Panel14.TabIndex = 177
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(18, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 12)
        Me.Label2.TabIndex = 93
        Me.Label2.Text = "Chart"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.White
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton5})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(5, 15)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(107, 44)
        Me.ToolStrip2.Stretch = True
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "Open"
        '
        'ToolStripDropDownButton5
        '
        Me.ToolStripDropDownButton5.AutoSize = False
        Me.ToolStripDropDownButton5.BackColor = System.Drawing.Color.White
        Me.ToolStripDropDownButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenChartToolStripMenuItem})
        Me.ToolStripDropDownButton5.Image = CType(resources.GetObject("ToolStripDropDownButton5.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripDropDownButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton5.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripDropDownButton5.Name = "ToolStripDropDownButton5"
        Me.ToolStripDropDownButton5.Size = New System.Drawing.Size(49, 35)
        Me.ToolStripDropDownButton5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripDropDownButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'OpenChartToolStripMenuItem
        '
        Me.OpenChartToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.OpenChartToolStripMenuItem.ForeColor = System.Drawing.Color.DarkBlue
        Me.OpenChartToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OpenChartToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.OpenChartToolStripMenuItem.Name = "OpenChartToolStripMenuItem"
        Me.OpenChartToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.OpenChartToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OpenChartToolStripMenuItem.Text = "Open Chart "
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.White
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Label17)
        Me.Panel12.Controls.Add(Me.StatusStrip7)
        Me.Panel12.Location = New System.Drawing.Point(208, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(131, 69)
        Me.Panel12.TabIndex = 176
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label17.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label17.Location = New System.Drawing.Point(49, 1)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 12)
        Me.Label17.TabIndex = 92
        Me.Label17.Text = "Rows"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.btnRollBack)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Controls.Add(Me.btnReload)
        Me.Panel2.ForeColor = System.Drawing.Color.Blue
        Me.Panel2.Location = New System.Drawing.Point(7, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(201, 69)
        Me.Panel2.TabIndex = 49
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(81, -1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 12)
        Me.Label5.TabIndex = 91
        Me.Label5.Text = "Edition "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabManagement
        '
        Me.TabManagement.Controls.Add(Me.Panel9)
        Me.TabManagement.Controls.Add(Me.Panel8)
        Me.TabManagement.Controls.Add(Me.Panel7)
        Me.TabManagement.Location = New System.Drawing.Point(4, 23)
        Me.TabManagement.Name = "TabManagement"
        Me.TabManagement.Size = New System.Drawing.Size(1119, 78)
        Me.TabManagement.TabIndex = 2
        Me.TabManagement.Text = "Management"
        Me.TabManagement.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label10)
        Me.Panel9.Controls.Add(Me.btnAddUser)
        Me.Panel9.Controls.Add(Me.btnDeleteUser)
        Me.Panel9.ForeColor = System.Drawing.Color.Blue
        Me.Panel9.Location = New System.Drawing.Point(329, 2)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(137, 70)
        Me.Panel9.TabIndex = 92
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Location = New System.Drawing.Point(49, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 12)
        Me.Label10.TabIndex = 48
        Me.Label10.Text = "Users"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Controls.Add(Me.btnAddDb)
        Me.Panel8.Controls.Add(Me.btnDeleteDb)
        Me.Panel8.ForeColor = System.Drawing.Color.Blue
        Me.Panel8.Location = New System.Drawing.Point(7, 2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(138, 70)
        Me.Panel8.TabIndex = 91
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label8.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label8.Location = New System.Drawing.Point(45, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 12)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Database"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.Label13)
        Me.Panel7.Controls.Add(Me.btnNewTable)
        Me.Panel7.Controls.Add(Me.btnDeleteTable)
        Me.Panel7.Controls.Add(Me.btnUpdateTable)
        Me.Panel7.ForeColor = System.Drawing.Color.Blue
        Me.Panel7.Location = New System.Drawing.Point(145, 2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(184, 70)
        Me.Panel7.TabIndex = 90
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label13.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label13.Location = New System.Drawing.Point(76, 1)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 12)
        Me.Label13.TabIndex = 90
        Me.Label13.Text = "Tables"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabData
        '
        Me.TabData.Controls.Add(Me.Panel15)
        Me.TabData.Controls.Add(Me.Panel11)
        Me.TabData.Location = New System.Drawing.Point(4, 23)
        Me.TabData.Name = "TabData"
        Me.TabData.Size = New System.Drawing.Size(1119, 78)
        Me.TabData.TabIndex = 3
        Me.TabData.Text = "Data "
        Me.TabData.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.cbPointImport)
        Me.Panel15.Controls.Add(Me.cbCommaImport)
        Me.Panel15.Controls.Add(Me.cbWithoutHeaderImport)
        Me.Panel15.Controls.Add(Me.cbHeaderImport)
        Me.Panel15.Controls.Add(Me.Label14)
        Me.Panel15.Controls.Add(Me.Label11)
        Me.Panel15.Controls.Add(Me.btnImportText)
        Me.Panel15.Controls.Add(Me.btnImportCSV)
        Me.Panel15.Location = New System.Drawing.Point(344, 3)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(471, 70)
        Me.Panel15.TabIndex = 113
        '
        'cbPointImport
        '
        Me.cbPointImport.AutoSize = True
        Me.cbPointImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbPointImport.Location = New System.Drawing.Point(343, 42)
        Me.cbPointImport.Name = "cbPointImport"
        Me.cbPointImport.Size = New System.Drawing.Size(91, 17)
        Me.cbPointImport.TabIndex = 125
        Me.cbPointImport.Text = "Point delimiter"
        Me.cbPointImport.UseVisualStyleBackColor = True
        '
        'cbCommaImport
        '
        Me.cbCommaImport.AutoSize = True
        Me.cbCommaImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbCommaImport.Location = New System.Drawing.Point(342, 19)
        Me.cbCommaImport.Name = "cbCommaImport"
        Me.cbCommaImport.Size = New System.Drawing.Size(102, 17)
        Me.cbCommaImport.TabIndex = 124
        Me.cbCommaImport.Text = "Comma delimiter"
        Me.cbCommaImport.UseVisualStyleBackColor = True
        '
        'cbWithoutHeaderImport
        '
        Me.cbWithoutHeaderImport.AutoSize = True
        Me.cbWithoutHeaderImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbWithoutHeaderImport.Location = New System.Drawing.Point(205, 43)
        Me.cbWithoutHeaderImport.Name = "cbWithoutHeaderImport"
        Me.cbWithoutHeaderImport.Size = New System.Drawing.Size(139, 17)
        Me.cbWithoutHeaderImport.TabIndex = 123
        Me.cbWithoutHeaderImport.Text = "Without Column Header"
        Me.cbWithoutHeaderImport.UseVisualStyleBackColor = True
        '
        'cbHeaderImport
        '
        Me.cbHeaderImport.AutoSize = True
        Me.cbHeaderImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbHeaderImport.Location = New System.Drawing.Point(205, 20)
        Me.cbHeaderImport.Name = "cbHeaderImport"
        Me.cbHeaderImport.Size = New System.Drawing.Size(124, 17)
        Me.cbHeaderImport.TabIndex = 122
        Me.cbHeaderImport.Text = "With Column Header"
        Me.cbHeaderImport.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label14.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label14.Location = New System.Drawing.Point(315, 2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 12)
        Me.Label14.TabIndex = 118
        Me.Label14.Text = "Options"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label11.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label11.Location = New System.Drawing.Point(74, -1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 12)
        Me.Label11.TabIndex = 113
        Me.Label11.Text = "Import"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnImportText
        '
        Me.btnImportText.BackColor = System.Drawing.Color.White
        Me.btnImportText.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnImportText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnImportText.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnImportText.Image = CType(resources.GetObject("btnImportText.Image"), System.Drawing.Image)
        Me.btnImportText.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImportText.Location = New System.Drawing.Point(96, 12)
        Me.btnImportText.Name = "btnImportText"
        Me.btnImportText.Size = New System.Drawing.Size(64, 53)
        Me.btnImportText.TabIndex = 112
        Me.btnImportText.Text = "Text "
        Me.btnImportText.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImportText.UseVisualStyleBackColor = False
        '
        'btnImportCSV
        '
        Me.btnImportCSV.BackColor = System.Drawing.Color.White
        Me.btnImportCSV.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnImportCSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnImportCSV.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnImportCSV.Image = CType(resources.GetObject("btnImportCSV.Image"), System.Drawing.Image)
        Me.btnImportCSV.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImportCSV.Location = New System.Drawing.Point(22, 12)
        Me.btnImportCSV.Name = "btnImportCSV"
        Me.btnImportCSV.Size = New System.Drawing.Size(62, 53)
        Me.btnImportCSV.TabIndex = 110
        Me.btnImportCSV.Text = "CSV"
        Me.btnImportCSV.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnImportCSV.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnImportCSV.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.cbWithoutHeader)
        Me.Panel11.Controls.Add(Me.cbHeaderCol)
        Me.Panel11.Controls.Add(Me.Label16)
        Me.Panel11.Controls.Add(Me.Label4)
        Me.Panel11.Controls.Add(Me.btnExportTxt)
        Me.Panel11.Controls.Add(Me.btnExportExcel)
        Me.Panel11.Location = New System.Drawing.Point(2, 3)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(342, 70)
        Me.Panel11.TabIndex = 112
        '
        'cbWithoutHeader
        '
        Me.cbWithoutHeader.AutoSize = True
        Me.cbWithoutHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbWithoutHeader.Location = New System.Drawing.Point(182, 43)
        Me.cbWithoutHeader.Name = "cbWithoutHeader"
        Me.cbWithoutHeader.Size = New System.Drawing.Size(139, 17)
        Me.cbWithoutHeader.TabIndex = 121
        Me.cbWithoutHeader.Text = "Without Column Header"
        Me.cbWithoutHeader.UseVisualStyleBackColor = True
        '
        'cbHeaderCol
        '
        Me.cbHeaderCol.AutoSize = True
        Me.cbHeaderCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbHeaderCol.Location = New System.Drawing.Point(182, 20)
        Me.cbHeaderCol.Name = "cbHeaderCol"
        Me.cbHeaderCol.Size = New System.Drawing.Size(124, 17)
        Me.cbHeaderCol.TabIndex = 120
        Me.cbHeaderCol.Text = "With Column Header"
        Me.cbHeaderCol.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label16.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label16.Location = New System.Drawing.Point(227, 4)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 12)
        Me.Label16.TabIndex = 119
        Me.Label16.Text = "Options"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(55, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 12)
        Me.Label4.TabIndex = 113
        Me.Label4.Text = "Export"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExportTxt
        '
        Me.btnExportTxt.BackColor = System.Drawing.Color.White
        Me.btnExportTxt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExportTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnExportTxt.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnExportTxt.Image = CType(resources.GetObject("btnExportTxt.Image"), System.Drawing.Image)
        Me.btnExportTxt.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExportTxt.Location = New System.Drawing.Point(80, 12)
        Me.btnExportTxt.Name = "btnExportTxt"
        Me.btnExportTxt.Size = New System.Drawing.Size(62, 53)
        Me.btnExportTxt.TabIndex = 112
        Me.btnExportTxt.Text = "Text "
        Me.btnExportTxt.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExportTxt.UseVisualStyleBackColor = False
        '
        'TabOperation
        '
        Me.TabOperation.Controls.Add(Me.Panel6)
        Me.TabOperation.Controls.Add(Me.Panel20)
        Me.TabOperation.Controls.Add(Me.Panel19)
        Me.TabOperation.Location = New System.Drawing.Point(4, 23)
        Me.TabOperation.Name = "TabOperation"
        Me.TabOperation.Size = New System.Drawing.Size(1119, 78)
        Me.TabOperation.TabIndex = 4
        Me.TabOperation.Text = "Operations"
        Me.TabOperation.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.btnExecuteDuplicates)
        Me.Panel6.Controls.Add(Me.rbForColumn)
        Me.Panel6.Controls.Add(Me.rbForAll)
        Me.Panel6.Controls.Add(Me.cboRemoveDuplicates)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Location = New System.Drawing.Point(396, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(264, 71)
        Me.Panel6.TabIndex = 178
        '
        'btnExecuteDuplicates
        '
        Me.btnExecuteDuplicates.FlatAppearance.BorderSize = 0
        Me.btnExecuteDuplicates.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnExecuteDuplicates.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExecuteDuplicates.Location = New System.Drawing.Point(130, 43)
        Me.btnExecuteDuplicates.Name = "btnExecuteDuplicates"
        Me.btnExecuteDuplicates.Size = New System.Drawing.Size(75, 23)
        Me.btnExecuteDuplicates.TabIndex = 101
        Me.btnExecuteDuplicates.Text = "Execute"
        Me.btnExecuteDuplicates.UseVisualStyleBackColor = True
        '
        'rbForColumn
        '
        Me.rbForColumn.AutoSize = True
        Me.rbForColumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbForColumn.Location = New System.Drawing.Point(3, 23)
        Me.rbForColumn.Name = "rbForColumn"
        Me.rbForColumn.Size = New System.Drawing.Size(119, 17)
        Me.rbForColumn.TabIndex = 98
        Me.rbForColumn.TabStop = True
        Me.rbForColumn.Text = "For a single column:"
        Me.rbForColumn.UseVisualStyleBackColor = True
        '
        'rbForAll
        '
        Me.rbForAll.AutoSize = True
        Me.rbForAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbForAll.Location = New System.Drawing.Point(4, 48)
        Me.rbForAll.Name = "rbForAll"
        Me.rbForAll.Size = New System.Drawing.Size(95, 17)
        Me.rbForAll.TabIndex = 97
        Me.rbForAll.TabStop = True
        Me.rbForAll.Text = "For all columns"
        Me.rbForAll.UseVisualStyleBackColor = True
        '
        'cboRemoveDuplicates
        '
        Me.cboRemoveDuplicates.DropDownWidth = 200
        Me.cboRemoveDuplicates.FormattingEnabled = True
        Me.cboRemoveDuplicates.Location = New System.Drawing.Point(128, 18)
        Me.cboRemoveDuplicates.Name = "cboRemoveDuplicates"
        Me.cboRemoveDuplicates.Size = New System.Drawing.Size(121, 21)
        Me.cboRemoveDuplicates.TabIndex = 96
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label9.Location = New System.Drawing.Point(76, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 12)
        Me.Label9.TabIndex = 95
        Me.Label9.Text = "Remove Duplicates"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.White
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.Label20)
        Me.Panel20.Controls.Add(Me.StatusStrip4)
        Me.Panel20.Location = New System.Drawing.Point(3, 3)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(245, 71)
        Me.Panel20.TabIndex = 177
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic)
        Me.Label20.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label20.Location = New System.Drawing.Point(91, 1)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(51, 12)
        Me.Label20.TabIndex = 92
        Me.Label20.Text = "Calculation"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip4
        '
        Me.StatusStrip4.AutoSize = False
        Me.StatusStrip4.BackColor = System.Drawing.Color.White
        Me.StatusStrip4.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.ToolStripSplitButton9, Me.ToolStripSplitButton8, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel9, Me.ToolStripStatusLabel12, Me.ToolStripSplitButton11, Me.ToolStripSplitButton10})
        Me.StatusStrip4.Location = New System.Drawing.Point(12, 13)
        Me.StatusStrip4.Name = "StatusStrip4"
        Me.StatusStrip4.Size = New System.Drawing.Size(225, 51)
        Me.StatusStrip4.SizingGrip = False
        Me.StatusStrip4.TabIndex = 74
        Me.StatusStrip4.Text = "Edit Row"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 46)
        '
        'ToolStripSplitButton9
        '
        Me.ToolStripSplitButton9.BackColor = System.Drawing.Color.White
        dropDownItems = New System.Windows.Forms.ToolStripItem() {Me.AllRowsOfColumnToolStripMenuItem1, Me.ToolStripComboBox12}
        Me.ToolStripSplitButton9.DropDownItems.AddRange(dropDownItems)
        Me.ToolStripSplitButton9.ForeColor = System.Drawing.Color.DarkBlue
        Me.ToolStripSplitButton9.Image = CType(resources.GetObject("ToolStripSplitButton9.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton9.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripSplitButton9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton9.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripSplitButton9.Name = "ToolStripSplitButton9"
        Me.ToolStripSplitButton9.Size = New System.Drawing.Size(47, 49)
        Me.ToolStripSplitButton9.Text = "Sum"
        Me.ToolStripSplitButton9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripSplitButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.ToolStripSplitButton9.ToolTipText = "Remove row(s) from the table"
        '
        'AllRowsOfColumnToolStripMenuItem1
        '
        Me.AllRowsOfColumnToolStripMenuItem1.BackColor = System.Drawing.Color.White
        Me.AllRowsOfColumnToolStripMenuItem1.BackgroundImage = CType(resources.GetObject("AllRowsOfColumnToolStripMenuItem1.BackgroundImage"), System.Drawing.Image)
        Me.AllRowsOfColumnToolStripMenuItem1.ForeColor = System.Drawing.Color.DarkBlue
        Me.AllRowsOfColumnToolStripMenuItem1.Name = "AllRowsOfColumnToolStripMenuItem1"
        Me.AllRowsOfColumnToolStripMenuItem1.Size = New System.Drawing.Size(181, 22)
        Me.AllRowsOfColumnToolStripMenuItem1.Text = "Sum value for"
        '
        'ToolStripComboBox12
        '
        Me.ToolStripComboBox12.DropDownWidth = 200
        Me.ToolStripComboBox12.Name = "ToolStripComboBox12"
        Me.ToolStripComboBox12.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripSplitButton8
        '
        Me.ToolStripSplitButton8.BackColor = System.Drawing.Color.White
        dropDownItems = New System.Windows.Forms.ToolStripItem() {Me.AllRowsOfColumnToolStripMenuItem, Me.ToolStripComboBox14}
        Me.ToolStripSplitButton8.DropDownItems.AddRange(dropDownItems)
        Me.ToolStripSplitButton8.ForeColor = System.Drawing.Color.DarkBlue
        Me.ToolStripSplitButton8.Image = CType(resources.GetObject("ToolStripSplitButton8.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton8.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripSplitButton8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton8.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripSplitButton8.Name = "ToolStripSplitButton8"
        Me.ToolStripSplitButton8.Size = New System.Drawing.Size(66, 49)
        Me.ToolStripSplitButton8.Text = "Average"
        Me.ToolStripSplitButton8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripSplitButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripSplitButton8.ToolTipText = "Add row to table "
        '
        'AllRowsOfColumnToolStripMenuItem
        '
        Me.AllRowsOfColumnToolStripMenuItem.BackgroundImage = CType(resources.GetObject("AllRowsOfColumnToolStripMenuItem.BackgroundImage"), System.Drawing.Image)
        Me.AllRowsOfColumnToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.AllRowsOfColumnToolStripMenuItem.ForeColor = System.Drawing.Color.DarkBlue
        Me.AllRowsOfColumnToolStripMenuItem.Name = "AllRowsOfColumnToolStripMenuItem"
        Me.AllRowsOfColumnToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.AllRowsOfColumnToolStripMenuItem.Text = "Average value for"
        '
        'ToolStripComboBox14
        '
        Me.ToolStripComboBox14.DropDownWidth = 200
        Me.ToolStripComboBox14.Name = "ToolStripComboBox14"
        Me.ToolStripComboBox14.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(0, 46)
        '
        'ToolStripStatusLabel9
        '
        Me.ToolStripStatusLabel9.Name = "ToolStripStatusLabel9"
        Me.ToolStripStatusLabel9.Size = New System.Drawing.Size(0, 46)
        '
        'ToolStripStatusLabel12
        '
        Me.ToolStripStatusLabel12.Name = "ToolStripStatusLabel12"
        Me.ToolStripStatusLabel12.Size = New System.Drawing.Size(0, 46)
        '
        'ToolStripSplitButton11
        '
        dropDownItems = New System.Windows.Forms.ToolStripItem() {Me.AllRowsOfColumnToolStripMenuItem3, Me.ToolStripComboBox13}
        Me.ToolStripSplitButton11.DropDownItems.AddRange(dropDownItems)
        Me.ToolStripSplitButton11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripSplitButton11.ForeColor = System.Drawing.Color.DarkBlue
        Me.ToolStripSplitButton11.Image = CType(resources.GetObject("ToolStripSplitButton11.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton11.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripSplitButton11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton11.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripSplitButton11.Name = "ToolStripSplitButton11"
        Me.ToolStripSplitButton11.Size = New System.Drawing.Size(48, 49)
        Me.ToolStripSplitButton11.Text = "Max"
        Me.ToolStripSplitButton11.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolStripSplitButton11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'AllRowsOfColumnToolStripMenuItem3
        '
        Me.AllRowsOfColumnToolStripMenuItem3.BackgroundImage = CType(resources.GetObject("AllRowsOfColumnToolStripMenuItem3.BackgroundImage"), System.Drawing.Image)
        Me.AllRowsOfColumnToolStripMenuItem3.ForeColor = System.Drawing.Color.DarkBlue
        Me.AllRowsOfColumnToolStripMenuItem3.Name = "AllRowsOfColumnToolStripMenuItem3"
        Me.AllRowsOfColumnToolStripMenuItem3.Size = New System.Drawing.Size(181, 22)
        Me.AllRowsOfColumnToolStripMenuItem3.Text = "Max value for"
        '
        'ToolStripComboBox13
        '
        Me.ToolStripComboBox13.DropDownWidth = 200
        Me.ToolStripComboBox13.Name = "ToolStripComboBox13"
        Me.ToolStripComboBox13.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripSplitButton10
        '
        dropDownItems = New System.Windows.Forms.ToolStripItem() {Me.AllRowsOfColumnToolStripMenuItem2, Me.ToolStripComboBox11}
        Me.ToolStripSplitButton10.DropDownItems.AddRange(dropDownItems)
        Me.ToolStripSplitButton10.ForeColor = System.Drawing.Color.DarkBlue
        Me.ToolStripSplitButton10.Image = CType(resources.GetObject("ToolStripSplitButton10.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton10.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripSplitButton10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton10.Name = "ToolStripSplitButton10"
        Me.ToolStripSplitButton10.Size = New System.Drawing.Size(48, 49)
        Me.ToolStripSplitButton10.Text = "Min"
        Me.ToolStripSplitButton10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripSplitButton10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'AllRowsOfColumnToolStripMenuItem2
        '
        Me.AllRowsOfColumnToolStripMenuItem2.BackColor = System.Drawing.Color.White
        Me.AllRowsOfColumnToolStripMenuItem2.BackgroundImage = CType(resources.GetObject("AllRowsOfColumnToolStripMenuItem2.BackgroundImage"), System.Drawing.Image)
        Me.AllRowsOfColumnToolStripMenuItem2.ForeColor = System.Drawing.Color.DarkBlue
        Me.AllRowsOfColumnToolStripMenuItem2.Name = "AllRowsOfColumnToolStripMenuItem2"
        Me.AllRowsOfColumnToolStripMenuItem2.Size = New System.Drawing.Size(181, 22)
        Me.AllRowsOfColumnToolStripMenuItem2.Text = "Min value for"
        '
        'ToolStripComboBox11
        '
        Me.ToolStripComboBox11.DropDownWidth = 200
    End Sub

End Class
