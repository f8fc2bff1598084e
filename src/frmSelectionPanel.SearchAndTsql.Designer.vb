Partial Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectionPanel))
        '
        'contexTab
        '
        Me.contexTab.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmAdd, Me.tsmRemove, Me.CloseOthersTabsToolStripMenuItem, Me.tsmSeparator, Me.ReloadToolStripMenuItem, Me.RenameTabToolStripMenuItem, Me.DuplicateToolStripMenuItem, Me.ToolStripSeparator3, Me.tsmExportExcel, Me.tsmExportText, Me.ToolStripSeparator14, Me.SaveChangesToolStripMenuItem})
        Me.contexTab.Name = "contexTab"
        Me.contexTab.Size = New System.Drawing.Size(214, 220)
        '
        'tsmAdd
        '
        Me.tsmAdd.Image = CType(resources.GetObject("tsmAdd.Image"), System.Drawing.Image)
        Me.tsmAdd.Name = "tsmAdd"
        Me.tsmAdd.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.tsmAdd.Size = New System.Drawing.Size(213, 22)
        Me.tsmAdd.Text = "New tab"
        '
        'tsmRemove
        '
        Me.tsmRemove.Image = CType(resources.GetObject("tsmRemove.Image"), System.Drawing.Image)
        Me.tsmRemove.Name = "tsmRemove"
        Me.tsmRemove.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmRemove.Size = New System.Drawing.Size(213, 22)
        Me.tsmRemove.Text = "Close tab"
        '
        'CloseOthersTabsToolStripMenuItem
        '
        Me.CloseOthersTabsToolStripMenuItem.Name = "CloseOthersTabsToolStripMenuItem"
        Me.CloseOthersTabsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.CloseOthersTabsToolStripMenuItem.Text = "Close other tabs"
        '
        'tsmSeparator
        '
        Me.tsmSeparator.Name = "tsmSeparator"
        Me.tsmSeparator.Size = New System.Drawing.Size(210, 6)
        '
        'ReloadToolStripMenuItem
        '
        Me.ReloadToolStripMenuItem.Name = "ReloadToolStripMenuItem"
        Me.ReloadToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ReloadToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ReloadToolStripMenuItem.Text = "Reload"
        '
        'RenameTabToolStripMenuItem
        '
        Me.RenameTabToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtTabRename})
        Me.RenameTabToolStripMenuItem.Name = "RenameTabToolStripMenuItem"
        Me.RenameTabToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.RenameTabToolStripMenuItem.Text = "Rename Tab"
        '
        'txtTabRename
        '
        Me.txtTabRename.Name = "txtTabRename"
        Me.txtTabRename.Size = New System.Drawing.Size(100, 23)
        '
        'DuplicateToolStripMenuItem
        '
        Me.DuplicateToolStripMenuItem.Image = CType(resources.GetObject("DuplicateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DuplicateToolStripMenuItem.Name = "DuplicateToolStripMenuItem"
        Me.DuplicateToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.DuplicateToolStripMenuItem.Text = "Duplicate "
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(210, 6)
        '
        'tsmExportExcel
        '
        Me.tsmExportExcel.Image = CType(resources.GetObject("tsmExportExcel.Image"), System.Drawing.Image)
        Me.tsmExportExcel.Name = "tsmExportExcel"
        Me.tsmExportExcel.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.tsmExportExcel.Size = New System.Drawing.Size(213, 22)
        Me.tsmExportExcel.Text = "Export to Excel"
        '
        'tsmExportText
        '
        Me.tsmExportText.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WithHeaderColumnsToolStripMenuItem, Me.WithoutHeaderColumnsToolStripMenuItem1})
        Me.tsmExportText.Image = CType(resources.GetObject("tsmExportText.Image"), System.Drawing.Image)
        Me.tsmExportText.Name = "tsmExportText"
        Me.tsmExportText.Size = New System.Drawing.Size(213, 22)
        Me.tsmExportText.Text = "Export to Text Files"
        '
        'WithHeaderColumnsToolStripMenuItem
        '
        Me.WithHeaderColumnsToolStripMenuItem.Name = "WithHeaderColumnsToolStripMenuItem"
        Me.WithHeaderColumnsToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.WithHeaderColumnsToolStripMenuItem.Text = "With Header Columns"
        '
        'WithoutHeaderColumnsToolStripMenuItem1
        '
        Me.WithoutHeaderColumnsToolStripMenuItem1.Name = "WithoutHeaderColumnsToolStripMenuItem1"
        Me.WithoutHeaderColumnsToolStripMenuItem1.Size = New System.Drawing.Size(212, 22)
        Me.WithoutHeaderColumnsToolStripMenuItem1.Text = "Without Header Columns "
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(210, 6)
        '
        'SaveChangesToolStripMenuItem
        '
        Me.SaveChangesToolStripMenuItem.Image = CType(resources.GetObject("SaveChangesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveChangesToolStripMenuItem.Name = "SaveChangesToolStripMenuItem"
        Me.SaveChangesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveChangesToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SaveChangesToolStripMenuItem.Text = "Save Changes "
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel10.Controls.Add(Me.Label21)
        Me.Panel10.Controls.Add(Me.Label12)
        Me.Panel10.Controls.Add(Me.NumericUpDown1)
        Me.Panel10.Controls.Add(Me.BindingNavigator1)
        Me.Panel10.Controls.Add(Me.cboRowPage)
        Me.Panel10.Location = New System.Drawing.Point(821, 564)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(311, 28)
        Me.Panel10.TabIndex = 176
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label21.Location = New System.Drawing.Point(9, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 15)
        Me.Label21.TabIndex = 185
        Me.Label21.Text = "Rows"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label12.Location = New System.Drawing.Point(93, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 15)
        Me.Label12.TabIndex = 184
        Me.Label12.Text = "Pages"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(136, 5)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(47, 20)
        Me.NumericUpDown1.TabIndex = 178
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Me.BindingNavigatorAddNewItem
        Me.BindingNavigator1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BindingNavigator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BindingNavigator1.CountItem = Nothing
        Me.BindingNavigator1.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigator1.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.BindingNavigator1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorSeparator, Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorDeleteItem, Me.BindingNavigatorAddNewItem, Me.ToolStripButton3, Me.ToolStripButton4})
        Me.BindingNavigator1.Location = New System.Drawing.Point(186, 2)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Nothing
        Me.BindingNavigator1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.BindingNavigator1.Size = New System.Drawing.Size(117, 25)
        Me.BindingNavigator1.TabIndex = 178
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorAddNewItem.Text = "Add new"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorDeleteItem.Text = "Delete"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Move previous"
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Move last"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton3.ToolTipText = "Change Server"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton4.ToolTipText = "Open Chart"
        '
        'cboRowPage
        '
        Me.cboRowPage.FormattingEnabled = True
        Me.cboRowPage.Location = New System.Drawing.Point(48, 4)
        Me.cboRowPage.Name = "cboRowPage"
        Me.cboRowPage.Size = New System.Drawing.Size(44, 21)
        Me.cboRowPage.TabIndex = 176
        '
        'lblAllCount
        '
        Me.lblAllCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAllCount.AutoSize = True
        Me.lblAllCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllCount.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblAllCount.Location = New System.Drawing.Point(4, 6)
        Me.lblAllCount.Name = "lblAllCount"
        Me.lblAllCount.Size = New System.Drawing.Size(13, 13)
        Me.lblAllCount.TabIndex = 182
        Me.lblAllCount.Text = "?"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSplitButton3, Me.ToolStripButton6, Me.ToolStripButton5, Me.ToolStripProgressBar1})
        Me.ToolStrip1.Location = New System.Drawing.Point(7, 183)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(234, 28)
        Me.ToolStrip1.TabIndex = 167
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton1.Text = "Minimize the tree-view pane"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton2.Text = "Expand the tree-view pane"
        '
        'ToolStripSplitButton3
        '
        Me.ToolStripSplitButton3.BackColor = System.Drawing.Color.Gainsboro
        Me.ToolStripSplitButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ServerToolStripMenuItem, Me.DatabaseToolStripMenuItem})
        Me.ToolStripSplitButton3.Image = CType(resources.GetObject("ToolStripSplitButton3.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton3.Name = "ToolStripSplitButton3"
        Me.ToolStripSplitButton3.Size = New System.Drawing.Size(32, 25)
        Me.ToolStripSplitButton3.ToolTipText = "Change server or database"
        '
        'ServerToolStripMenuItem
        '
        Me.ServerToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.ServerToolStripMenuItem.BackgroundImage = CType(resources.GetObject("ServerToolStripMenuItem.BackgroundImage"), System.Drawing.Image)
        Me.ServerToolStripMenuItem.Image = CType(resources.GetObject("ServerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ServerToolStripMenuItem.Name = "ServerToolStripMenuItem"
        Me.ServerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ServerToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.ServerToolStripMenuItem.Text = "Server"
        '
        'DatabaseToolStripMenuItem
        '
        Me.DatabaseToolStripMenuItem.BackColor = System.Drawing.Color.White
        Me.DatabaseToolStripMenuItem.BackgroundImage = CType(resources.GetObject("DatabaseToolStripMenuItem.BackgroundImage"), System.Drawing.Image)
        Me.DatabaseToolStripMenuItem.Image = CType(resources.GetObject("DatabaseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DatabaseToolStripMenuItem.Name = "DatabaseToolStripMenuItem"
        Me.DatabaseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DatabaseToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.DatabaseToolStripMenuItem.Text = "Database"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton6.ToolTipText = "Connection Status"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton5.ToolTipText = "Refresh all content of tree-view pane"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.ForeColor = System.Drawing.Color.White
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(105, 25)
        '
        'btnTsql
        '
        Me.btnTsql.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnTsql.BackColor = System.Drawing.Color.White
        Me.btnTsql.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold)
        Me.btnTsql.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnTsql.Image = CType(resources.GetObject("btnTsql.Image"), System.Drawing.Image)
        Me.btnTsql.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTsql.Location = New System.Drawing.Point(33, 564)
        Me.btnTsql.Name = "btnTsql"
        Me.btnTsql.Size = New System.Drawing.Size(174, 26)
        Me.btnTsql.TabIndex = 160
        Me.btnTsql.Text = "T-SQL"
        Me.btnTsql.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTsql.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox6.BackColor = System.Drawing.Color.White
        Me.GroupBox6.Controls.Add(Me.btnSearching)
        Me.GroupBox6.Controls.Add(Me.Panel1)
        Me.GroupBox6.Controls.Add(Me.StatusStrip3)
        Me.GroupBox6.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox6.Controls.Add(Me.cbotop)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.RadioButton4)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.RadioButton2)
        Me.GroupBox6.Controls.Add(Me.txtvalor)
        Me.GroupBox6.Controls.Add(Me.ComboBox1)
        Me.GroupBox6.Controls.Add(Me.ComboBox2)
        Me.GroupBox6.Location = New System.Drawing.Point(459, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(647, 75)
        Me.GroupBox6.TabIndex = 150
        Me.GroupBox6.TabStop = False
        '
        'btnSearching
        '
        Me.btnSearching.Image = CType(resources.GetObject("btnSearching.Image"), System.Drawing.Image)
        Me.btnSearching.Location = New System.Drawing.Point(604, 33)
        Me.btnSearching.Name = "btnSearching"
        Me.btnSearching.Size = New System.Drawing.Size(34, 28)
        Me.btnSearching.TabIndex = 178
        Me.btnSearching.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.RoyalBlue
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Location = New System.Drawing.Point(456, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(140, 16)
        Me.Panel1.TabIndex = 84
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label18.Location = New System.Drawing.Point(3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 13)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Show rows"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'StatusStrip3
        '
        Me.StatusStrip3.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.ToolStripDropDownButton2})
        Me.StatusStrip3.Location = New System.Drawing.Point(598, 9)
        Me.StatusStrip3.Name = "StatusStrip3"
        Me.StatusStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip3.Size = New System.Drawing.Size(46, 22)
        Me.StatusStrip3.TabIndex = 83
        Me.StatusStrip3.Text = "StatusStrip3"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripSeparator8, Me.ToolStripMenuItem1})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(29, 20)
        Me.ToolStripDropDownButton2.Text = "ToolStripDropDownButton7"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(247, 22)
        Me.ToolStripMenuItem2.Text = "Save As New Search"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(244, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.D7), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(247, 22)
        Me.ToolStripMenuItem1.Text = "Open a Saved Search"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.DateTimePicker1.Location = New System.Drawing.Point(316, 30)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(134, 20)
        Me.DateTimePicker1.TabIndex = 74
        Me.DateTimePicker1.Value = New Date(2013, 12, 25, 0, 0, 0, 0)
        '
        'cbotop
        '
        Me.cbotop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cbotop.FormattingEnabled = True
        Me.cbotop.Location = New System.Drawing.Point(547, 32)
        Me.cbotop.Name = "cbotop"
        Me.cbotop.Size = New System.Drawing.Size(52, 21)
        Me.cbotop.TabIndex = 83
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label6.Location = New System.Drawing.Point(320, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Value"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label3.Location = New System.Drawing.Point(183, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Filter"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RadioButton4.Location = New System.Drawing.Point(460, 34)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton4.TabIndex = 81
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "All"
        Me.RadioButton4.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(16, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Column"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.RadioButton2.Location = New System.Drawing.Point(502, 34)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(46, 17)
        Me.RadioButton2.TabIndex = 82
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Only"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'txtvalor
        '
        Me.txtvalor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.txtvalor.Location = New System.Drawing.Point(316, 29)
        Me.txtvalor.Multiline = True
        Me.txtvalor.Name = "txtvalor"
        Me.txtvalor.Size = New System.Drawing.Size(134, 23)
        Me.txtvalor.TabIndex = 6
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownWidth = 200
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(11, 27)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(164, 23)
        Me.ComboBox1.TabIndex = 4
        '
        'ComboBox2
        '
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(181, 28)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(129, 23)
        Me.ComboBox2.TabIndex = 5
        '
        'btnTsql1
        '
        Me.btnTsql1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnTsql1.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnTsql1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold)
        Me.btnTsql1.ForeColor = System.Drawing.Color.White
        Me.btnTsql1.Image = CType(resources.GetObject("btnTsql1.Image"), System.Drawing.Image)
        Me.btnTsql1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTsql1.Location = New System.Drawing.Point(33, 565)
        Me.btnTsql1.Name = "btnTsql1"
        Me.btnTsql1.Size = New System.Drawing.Size(174, 26)
        Me.btnTsql1.TabIndex = 161
        Me.btnTsql1.Text = "T-SQL"
        Me.btnTsql1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTsql1.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(241, 348)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(891, 214)
        Me.TabControl1.TabIndex = 156
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.RoyalBlue
        Me.TabPage1.Controls.Add(Me.StatusStrip5)
        Me.TabPage1.Controls.Add(Me.PictureBox3)
        Me.TabPage1.Controls.Add(Me.btnclearall)
        Me.TabPage1.Controls.Add(Me.btnOpen)
        Me.TabPage1.Controls.Add(Me.txthidedb)
        Me.TabPage1.Controls.Add(Me.btnSaveQuery)
        Me.TabPage1.Controls.Add(Me.lblquery)
        Me.TabPage1.Controls.Add(Me.txt)
        Me.TabPage1.Controls.Add(Me.RichTextBox1)
        Me.TabPage1.Controls.Add(Me.btnparser)
        Me.TabPage1.Controls.Add(Me.btnExecute)
        Me.TabPage1.Controls.Add(Me.lblMessage)
        Me.TabPage1.ImageKey = "1388906351_write.png"
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(883, 187)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Statement"
        '
        'StatusStrip5
        '
        Me.StatusStrip5.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel6, Me.ToolStripDropDownButton7})
        Me.StatusStrip5.Location = New System.Drawing.Point(30, 6)
        Me.StatusStrip5.Name = "StatusStrip5"
        Me.StatusStrip5.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip5.Size = New System.Drawing.Size(108, 22)
        Me.StatusStrip5.TabIndex = 94
        Me.StatusStrip5.Text = "StatusStrip5"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel6.Text = "Templates"
        '
        'ToolStripDropDownButton7
        '
        Me.ToolStripDropDownButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoginToolStripMenuItem, Me.RoleToolStripMenuItem, Me.ToolStripSeparator34, Me.FunctionToolStripMenuItem, Me.SchemaToolStripMenuItem, Me.StoredProcedureToolStripMenuItem, Me.ToolStripSeparator35, Me.SynonymToolStripMenuItem, Me.TableToolStripMenuItem, Me.UserToolStripMenuItem, Me.ViewToolStripMenuItem})
        Me.ToolStripDropDownButton7.Image = CType(resources.GetObject("ToolStripDropDownButton7.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton7.Name = "ToolStripDropDownButton7"
        Me.ToolStripDropDownButton7.Size = New System.Drawing.Size(29, 20)
        Me.ToolStripDropDownButton7.Text = "ToolStripDropDownButton7"
        '
        'LoginToolStripMenuItem
        '
        Me.LoginToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateWindowsAuthenticationToolStripMenuItem, Me.CreateSqlAuthenticationToolStripMenuItem})
        Me.LoginToolStripMenuItem.Image = CType(resources.GetObject("LoginToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LoginToolStripMenuItem.Name = "LoginToolStripMenuItem"
        Me.LoginToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.LoginToolStripMenuItem.Text = "Login"
        '
        'CreateWindowsAuthenticationToolStripMenuItem
        '
        Me.CreateWindowsAuthenticationToolStripMenuItem.Image = CType(resources.GetObject("CreateWindowsAuthenticationToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateWindowsAuthenticationToolStripMenuItem.Name = "CreateWindowsAuthenticationToolStripMenuItem"
        Me.CreateWindowsAuthenticationToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.CreateWindowsAuthenticationToolStripMenuItem.Text = "Create Windows Authentication"
        '
        'CreateSqlAuthenticationToolStripMenuItem
        '
        Me.CreateSqlAuthenticationToolStripMenuItem.Image = CType(resources.GetObject("CreateSqlAuthenticationToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateSqlAuthenticationToolStripMenuItem.Name = "CreateSqlAuthenticationToolStripMenuItem"
        Me.CreateSqlAuthenticationToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.CreateSqlAuthenticationToolStripMenuItem.Text = "Create SQL Authentication"
        '
        'RoleToolStripMenuItem
        '
        Me.RoleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateDatabaseRoleToolStripMenuItem1})
        Me.RoleToolStripMenuItem.Image = CType(resources.GetObject("RoleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RoleToolStripMenuItem.Name = "RoleToolStripMenuItem"
        Me.RoleToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.RoleToolStripMenuItem.Text = "Role"
        '
        'CreateDatabaseRoleToolStripMenuItem1
        '
        Me.CreateDatabaseRoleToolStripMenuItem1.Image = CType(resources.GetObject("CreateDatabaseRoleToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CreateDatabaseRoleToolStripMenuItem1.Name = "CreateDatabaseRoleToolStripMenuItem1"
        Me.CreateDatabaseRoleToolStripMenuItem1.Size = New System.Drawing.Size(185, 22)
        Me.CreateDatabaseRoleToolStripMenuItem1.Text = "Create Database Role"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(162, 6)
        '
        'FunctionToolStripMenuItem
        '
        Me.FunctionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateInlineTableFunctionToolStripMenuItem, Me.BeginEndToolStripMenuItem, Me.CreateMultiStatementToolStripMenuItem, Me.CreateScalarFunctionToolStripMenuItem, Me.IfToolStripMenuItem, Me.WhileToolStripMenuItem})
        Me.FunctionToolStripMenuItem.Image = CType(resources.GetObject("FunctionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FunctionToolStripMenuItem.Name = "FunctionToolStripMenuItem"
        Me.FunctionToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.FunctionToolStripMenuItem.Text = "Function"
        '
        'CreateInlineTableFunctionToolStripMenuItem
        '
        Me.CreateInlineTableFunctionToolStripMenuItem.Image = CType(resources.GetObject("CreateInlineTableFunctionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateInlineTableFunctionToolStripMenuItem.Name = "CreateInlineTableFunctionToolStripMenuItem"
        Me.CreateInlineTableFunctionToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.CreateInlineTableFunctionToolStripMenuItem.Text = "Create Inline Table Function"
        '
        'BeginEndToolStripMenuItem
        '
        Me.BeginEndToolStripMenuItem.Image = CType(resources.GetObject("BeginEndToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BeginEndToolStripMenuItem.Name = "BeginEndToolStripMenuItem"
        Me.BeginEndToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.BeginEndToolStripMenuItem.Text = "Begin End"
        '
        'CreateMultiStatementToolStripMenuItem
        '
        Me.CreateMultiStatementToolStripMenuItem.Image = CType(resources.GetObject("CreateMultiStatementToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateMultiStatementToolStripMenuItem.Name = "CreateMultiStatementToolStripMenuItem"
        Me.CreateMultiStatementToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.CreateMultiStatementToolStripMenuItem.Text = "Create Multi-Statement table function"
        '
        'CreateScalarFunctionToolStripMenuItem
        '
        Me.CreateScalarFunctionToolStripMenuItem.Image = CType(resources.GetObject("CreateScalarFunctionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateScalarFunctionToolStripMenuItem.Name = "CreateScalarFunctionToolStripMenuItem"
        Me.CreateScalarFunctionToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.CreateScalarFunctionToolStripMenuItem.Text = "Create Scalar Function"
        '
        'IfToolStripMenuItem
        '
        Me.IfToolStripMenuItem.Image = CType(resources.GetObject("IfToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IfToolStripMenuItem.Name = "IfToolStripMenuItem"
        Me.IfToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.IfToolStripMenuItem.Text = "If"
        '
        'WhileToolStripMenuItem
        '
        Me.WhileToolStripMenuItem.Image = CType(resources.GetObject("WhileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WhileToolStripMenuItem.Name = "WhileToolStripMenuItem"
        Me.WhileToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.WhileToolStripMenuItem.Text = "While"
        '
        'SchemaToolStripMenuItem
        '
        Me.SchemaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateSchemaToolStripMenuItem1})
        Me.SchemaToolStripMenuItem.Image = CType(resources.GetObject("SchemaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SchemaToolStripMenuItem.Name = "SchemaToolStripMenuItem"
        Me.SchemaToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SchemaToolStripMenuItem.Text = "Schema"
        '
        'CreateSchemaToolStripMenuItem1
        '
        Me.CreateSchemaToolStripMenuItem1.Image = CType(resources.GetObject("CreateSchemaToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CreateSchemaToolStripMenuItem1.Name = "CreateSchemaToolStripMenuItem1"
        Me.CreateSchemaToolStripMenuItem1.Size = New System.Drawing.Size(153, 22)
        Me.CreateSchemaToolStripMenuItem1.Text = "Create Schema"
        '
        'StoredProcedureToolStripMenuItem
        '
        Me.StoredProcedureToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateStoredProcedureToolStripMenuItem, Me.CreateStoredProcedureToolStripMenuItem1, Me.CreateStoredProcedureToolStripMenuItem2})
        Me.StoredProcedureToolStripMenuItem.Image = CType(resources.GetObject("StoredProcedureToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StoredProcedureToolStripMenuItem.Name = "StoredProcedureToolStripMenuItem"
        Me.StoredProcedureToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.StoredProcedureToolStripMenuItem.Text = "Stored Procedure"
        '
        'CreateStoredProcedureToolStripMenuItem
        '
        Me.CreateStoredProcedureToolStripMenuItem.Image = CType(resources.GetObject("CreateStoredProcedureToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateStoredProcedureToolStripMenuItem.Name = "CreateStoredProcedureToolStripMenuItem"
        Me.CreateStoredProcedureToolStripMenuItem.Size = New System.Drawing.Size(329, 22)
        Me.CreateStoredProcedureToolStripMenuItem.Text = "Create Stored Procedure"
        '
        'CreateStoredProcedureToolStripMenuItem1
        '
        Me.CreateStoredProcedureToolStripMenuItem1.Image = CType(resources.GetObject("CreateStoredProcedureToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CreateStoredProcedureToolStripMenuItem1.Name = "CreateStoredProcedureToolStripMenuItem1"
        Me.CreateStoredProcedureToolStripMenuItem1.Size = New System.Drawing.Size(329, 22)
        Me.CreateStoredProcedureToolStripMenuItem1.Text = "Create Stored Procedure with output Cursor"
        '
        'CreateStoredProcedureToolStripMenuItem2
        '
        Me.CreateStoredProcedureToolStripMenuItem2.Image = CType(resources.GetObject("CreateStoredProcedureToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.CreateStoredProcedureToolStripMenuItem2.Name = "CreateStoredProcedureToolStripMenuItem2"
        Me.CreateStoredProcedureToolStripMenuItem2.Size = New System.Drawing.Size(329, 22)
        Me.CreateStoredProcedureToolStripMenuItem2.Text = "Create Stored Procedure with output Parameters"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(162, 6)
        '
        'SynonymToolStripMenuItem
        '
        Me.SynonymToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateSynonymToolStripMenuItem1})
        Me.SynonymToolStripMenuItem.Image = CType(resources.GetObject("SynonymToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SynonymToolStripMenuItem.Name = "SynonymToolStripMenuItem"
        Me.SynonymToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SynonymToolStripMenuItem.Text = "Synonym"
        '
        'CreateSynonymToolStripMenuItem1
        '
        Me.CreateSynonymToolStripMenuItem1.Image = CType(resources.GetObject("CreateSynonymToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CreateSynonymToolStripMenuItem1.Name = "CreateSynonymToolStripMenuItem1"
        Me.CreateSynonymToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.CreateSynonymToolStripMenuItem1.Text = "Create Synonym"
        '
        'TableToolStripMenuItem
        '
        Me.TableToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateTableToolStripMenuItem1})
        Me.TableToolStripMenuItem.Image = CType(resources.GetObject("TableToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TableToolStripMenuItem.Name = "TableToolStripMenuItem"
        Me.TableToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.TableToolStripMenuItem.Text = "Table"
        '
        'CreateTableToolStripMenuItem1
        '
        Me.CreateTableToolStripMenuItem1.Image = CType(resources.GetObject("CreateTableToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CreateTableToolStripMenuItem1.Name = "CreateTableToolStripMenuItem1"
        Me.CreateTableToolStripMenuItem1.Size = New System.Drawing.Size(140, 22)
        Me.CreateTableToolStripMenuItem1.Text = "Create Table"
        '
        'UserToolStripMenuItem
        '
        Me.UserToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateUserToolStripMenuItem})
        Me.UserToolStripMenuItem.Image = CType(resources.GetObject("UserToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UserToolStripMenuItem.Name = "UserToolStripMenuItem"
        Me.UserToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.UserToolStripMenuItem.Text = "User"
        '
        'CreateUserToolStripMenuItem
        '
        Me.CreateUserToolStripMenuItem.Image = CType(resources.GetObject("CreateUserToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateUserToolStripMenuItem.Name = "CreateUserToolStripMenuItem"
        Me.CreateUserToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.CreateUserToolStripMenuItem.Text = "Create User"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateViewToolStripMenuItem1})
        Me.ViewToolStripMenuItem.Image = CType(resources.GetObject("ViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'CreateViewToolStripMenuItem1
        '
        Me.CreateViewToolStripMenuItem1.Image = CType(resources.GetObject("CreateViewToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CreateViewToolStripMenuItem1.Name = "CreateViewToolStripMenuItem1"
        Me.CreateViewToolStripMenuItem1.Size = New System.Drawing.Size(136, 22)
        Me.CreateViewToolStripMenuItem1.Text = "Create View"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.InitialImage = CType(resources.GetObject("PictureBox3.InitialImage"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(36, 156)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(17, 15)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 93
        Me.PictureBox3.TabStop = False
        '
        'btnclearall
        '
        Me.btnclearall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnclearall.Image = CType(resources.GetObject("btnclearall.Image"), System.Drawing.Image)
        Me.btnclearall.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnclearall.Location = New System.Drawing.Point(649, 156)
        Me.btnclearall.Name = "btnclearall"
        Me.btnclearall.Size = New System.Drawing.Size(67, 24)
        Me.btnclearall.TabIndex = 92
        Me.btnclearall.Text = "Clear all"
        Me.btnclearall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnclearall.UseVisualStyleBackColor = True
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpen.Image = CType(resources.GetObject("btnOpen.Image"), System.Drawing.Image)
        Me.btnOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpen.Location = New System.Drawing.Point(715, 6)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(69, 23)
        Me.btnOpen.TabIndex = 91
        Me.btnOpen.Text = "Open"
        Me.btnOpen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'txthidedb
        '
        Me.txthidedb.Location = New System.Drawing.Point(482, 156)
        Me.txthidedb.Name = "txthidedb"
        Me.txthidedb.Size = New System.Drawing.Size(38, 20)
        Me.txthidedb.TabIndex = 175
        '
        'btnSaveQuery
        '
        Me.btnSaveQuery.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveQuery.Image = CType(resources.GetObject("btnSaveQuery.Image"), System.Drawing.Image)
        Me.btnSaveQuery.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSaveQuery.Location = New System.Drawing.Point(789, 6)
        Me.btnSaveQuery.Name = "btnSaveQuery"
        Me.btnSaveQuery.Size = New System.Drawing.Size(71, 23)
        Me.btnSaveQuery.TabIndex = 90
        Me.btnSaveQuery.Text = "Save"
        Me.btnSaveQuery.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveQuery.UseVisualStyleBackColor = True
        '
        'lblquery
        '
        Me.lblquery.AutoSize = True
        Me.lblquery.BackColor = System.Drawing.Color.Transparent
        Me.lblquery.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.lblquery.Location = New System.Drawing.Point(57, 156)
        Me.lblquery.Name = "lblquery"
        Me.lblquery.Size = New System.Drawing.Size(14, 15)
        Me.lblquery.TabIndex = 89
        Me.lblquery.Text = "?"
        '
        'txt
        '
        Me.txt.Location = New System.Drawing.Point(435, 156)
        Me.txt.Multiline = True
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(41, 20)
        Me.txt.TabIndex = 87
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.RichTextBox1.ForeColor = System.Drawing.Color.Blue
        Me.RichTextBox1.Location = New System.Drawing.Point(23, 33)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(842, 117)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'btnparser
        '
        Me.btnparser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnparser.Image = CType(resources.GetObject("btnparser.Image"), System.Drawing.Image)
        Me.btnparser.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnparser.Location = New System.Drawing.Point(724, 156)
        Me.btnparser.Name = "btnparser"
        Me.btnparser.Size = New System.Drawing.Size(69, 24)
        Me.btnparser.TabIndex = 38
        Me.btnparser.Text = "Parser"
        Me.btnparser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnparser.UseVisualStyleBackColor = True
        '
        'btnExecute
        '
        Me.btnExecute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    End Sub
End Class
