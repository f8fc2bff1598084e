Partial Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectionPanel))
        Me.btnExecute.Image = CType(resources.GetObject("btnExecute.Image"), System.Drawing.Image)
        Me.btnExecute.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExecute.Location = New System.Drawing.Point(796, 156)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(69, 24)
        Me.btnExecute.TabIndex = 39
        Me.btnExecute.Text = "Execute"
        Me.btnExecute.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExecute.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Location = New System.Drawing.Point(80, 160)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(0, 13)
        Me.lblMessage.TabIndex = 88
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtresult)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(883, 187)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Results"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtresult
        '
        Me.txtresult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtresult.Location = New System.Drawing.Point(3, 3)
        Me.txtresult.Multiline = True
        Me.txtresult.Name = "txtresult"
        Me.txtresult.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtresult.Size = New System.Drawing.Size(877, 181)
        Me.txtresult.TabIndex = 0
        '
        'btnAddDb
        '
        Me.btnAddDb.BackColor = System.Drawing.Color.White
        Me.btnAddDb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAddDb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnAddDb.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnAddDb.Image = CType(resources.GetObject("btnAddDb.Image"), System.Drawing.Image)
        Me.btnAddDb.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddDb.Location = New System.Drawing.Point(4, 12)
        Me.btnAddDb.Name = "btnAddDb"
        Me.btnAddDb.Size = New System.Drawing.Size(62, 53)
        Me.btnAddDb.TabIndex = 22
        Me.btnAddDb.Text = "Add"
        Me.btnAddDb.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddDb.UseVisualStyleBackColor = False
        '
        'btnDeleteDb
        '
        Me.btnDeleteDb.BackColor = System.Drawing.Color.White
        Me.btnDeleteDb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDeleteDb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnDeleteDb.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnDeleteDb.Image = CType(resources.GetObject("btnDeleteDb.Image"), System.Drawing.Image)
        Me.btnDeleteDb.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDeleteDb.Location = New System.Drawing.Point(70, 12)
        Me.btnDeleteDb.Name = "btnDeleteDb"
        Me.btnDeleteDb.Size = New System.Drawing.Size(62, 53)
        Me.btnDeleteDb.TabIndex = 23
        Me.btnDeleteDb.Text = "Delete"
        Me.btnDeleteDb.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDeleteDb.UseVisualStyleBackColor = False
        '
        'btnNewTable
        '
        Me.btnNewTable.BackColor = System.Drawing.Color.White
        Me.btnNewTable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnNewTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnNewTable.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnNewTable.Image = CType(resources.GetObject("btnNewTable.Image"), System.Drawing.Image)
        Me.btnNewTable.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnNewTable.Location = New System.Drawing.Point(4, 12)
        Me.btnNewTable.Name = "btnNewTable"
        Me.btnNewTable.Size = New System.Drawing.Size(56, 53)
        Me.btnNewTable.TabIndex = 91
        Me.btnNewTable.Text = "New"
        Me.btnNewTable.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNewTable.UseVisualStyleBackColor = False
        '
        'btnDeleteTable
        '
        Me.btnDeleteTable.BackColor = System.Drawing.Color.White
        Me.btnDeleteTable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDeleteTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnDeleteTable.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnDeleteTable.Image = CType(resources.GetObject("btnDeleteTable.Image"), System.Drawing.Image)
        Me.btnDeleteTable.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDeleteTable.Location = New System.Drawing.Point(63, 12)
        Me.btnDeleteTable.Name = "btnDeleteTable"
        Me.btnDeleteTable.Size = New System.Drawing.Size(56, 53)
        Me.btnDeleteTable.TabIndex = 92
        Me.btnDeleteTable.Text = "Delete"
        Me.btnDeleteTable.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDeleteTable.UseVisualStyleBackColor = False
        '
        'btnUpdateTable
        '
        Me.btnUpdateTable.BackColor = System.Drawing.Color.White
        Me.btnUpdateTable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUpdateTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnUpdateTable.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnUpdateTable.Image = CType(resources.GetObject("btnUpdateTable.Image"), System.Drawing.Image)
        Me.btnUpdateTable.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnUpdateTable.Location = New System.Drawing.Point(122, 12)
        Me.btnUpdateTable.Name = "btnUpdateTable"
        Me.btnUpdateTable.Size = New System.Drawing.Size(56, 53)
        Me.btnUpdateTable.TabIndex = 93
        Me.btnUpdateTable.Text = "Update"
        Me.btnUpdateTable.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnUpdateTable.UseVisualStyleBackColor = False
        '
        'txthidecustom
        '
        Me.txthidecustom.Location = New System.Drawing.Point(425, 567)
        Me.txthidecustom.Name = "txthidecustom"
        Me.txthidecustom.Size = New System.Drawing.Size(40, 20)
        Me.txthidecustom.TabIndex = 178
        '
        'txttableshow
        '
        Me.txttableshow.BackColor = System.Drawing.Color.White
        Me.txttableshow.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txttableshow.Location = New System.Drawing.Point(325, 138)
        Me.txttableshow.Name = "txttableshow"
        Me.txttableshow.ReadOnly = True
        Me.txttableshow.Size = New System.Drawing.Size(250, 13)
        Me.txttableshow.TabIndex = 179
        '
        'txtdbshow
        '
        Me.txtdbshow.BackColor = System.Drawing.Color.White
        Me.txtdbshow.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtdbshow.Location = New System.Drawing.Point(100, 138)
        Me.txtdbshow.Name = "txtdbshow"
        Me.txtdbshow.ReadOnly = True
        Me.txtdbshow.Size = New System.Drawing.Size(135, 13)
        Me.txtdbshow.TabIndex = 180
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtTest)
        Me.Panel4.Controls.Add(Me.btnSearchInTree)
        Me.Panel4.Controls.Add(Me.btnEsc)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Location = New System.Drawing.Point(5, 155)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(232, 24)
        Me.Panel4.TabIndex = 181
        '
        'txtTest
        '
        Me.txtTest.Location = New System.Drawing.Point(40, 2)
        Me.txtTest.Name = "txtTest"
        Me.txtTest.Size = New System.Drawing.Size(165, 20)
        Me.txtTest.TabIndex = 0
        '
        'btnSearchInTree
        '
        Me.btnSearchInTree.Image = CType(resources.GetObject("btnSearchInTree.Image"), System.Drawing.Image)
        Me.btnSearchInTree.Location = New System.Drawing.Point(207, 0)
        Me.btnSearchInTree.Name = "btnSearchInTree"
        Me.btnSearchInTree.Size = New System.Drawing.Size(24, 24)
        Me.btnSearchInTree.TabIndex = 1
        Me.btnSearchInTree.UseVisualStyleBackColor = True
        '
        'btnEsc
        '
        Me.btnEsc.Location = New System.Drawing.Point(207, 0)
        Me.btnEsc.Name = "btnEsc"
        Me.btnEsc.Size = New System.Drawing.Size(24, 24)
        Me.btnEsc.TabIndex = 2
        Me.btnEsc.Text = "X"
        Me.btnEsc.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label19.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label19.Location = New System.Drawing.Point(1, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(36, 13)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Find : "
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.btnStop)
        Me.Panel3.Controls.Add(Me.btnBuscarWeb)
        Me.Panel3.Controls.Add(Me.btnForward)
        Me.Panel3.Controls.Add(Me.btnHome)
        Me.Panel3.Controls.Add(Me.btnBack)
        Me.Panel3.Controls.Add(Me.btnRefresh)
        Me.Panel3.Controls.Add(Me.txtBuscar)
        Me.Panel3.Controls.Add(Me.btnSearch)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.txtColRow)
        Me.Panel3.Controls.Add(Me.txtCellContent)
        Me.Panel3.Controls.Add(Me.ProgressBar1)
        Me.Panel3.Controls.Add(Me.btnRefreshtable)
        Me.Panel3.Location = New System.Drawing.Point(241, 155)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(889, 24)
        Me.Panel3.TabIndex = 182
        '
        'btnStop
        '
        Me.btnStop.Location = New System.Drawing.Point(96, 0)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(24, 24)
        Me.btnStop.TabIndex = 0
        Me.btnStop.Text = "X"
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnBuscarWeb
        '
        Me.btnBuscarWeb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBuscarWeb.Location = New System.Drawing.Point(865, 0)
        Me.btnBuscarWeb.Name = "btnBuscarWeb"
        Me.btnBuscarWeb.Size = New System.Drawing.Size(24, 24)
        Me.btnBuscarWeb.TabIndex = 1
        Me.btnBuscarWeb.Text = "Go"
        Me.btnBuscarWeb.UseVisualStyleBackColor = True
        '
        'btnForward
        '
        Me.btnForward.Location = New System.Drawing.Point(24, 0)
        Me.btnForward.Name = "btnForward"
        Me.btnForward.Size = New System.Drawing.Size(24, 24)
        Me.btnForward.TabIndex = 2
        Me.btnForward.Text = ">"
        Me.btnForward.UseVisualStyleBackColor = True
        '
        'btnHome
        '
        Me.btnHome.Location = New System.Drawing.Point(48, 0)
        Me.btnHome.Name = "btnHome"
        Me.btnHome.Size = New System.Drawing.Size(24, 24)
        Me.btnHome.TabIndex = 3
        Me.btnHome.Text = "H"
        Me.btnHome.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(0, 0)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(24, 24)
        Me.btnBack.TabIndex = 4
        Me.btnBack.Text = "<"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(72, 0)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(24, 24)
        Me.btnRefresh.TabIndex = 5
        Me.btnRefresh.Text = "R"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'txtBuscar
        '
        Me.txtBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Italic)
        Me.txtBuscar.ForeColor = System.Drawing.Color.LightGray
        Me.txtBuscar.Location = New System.Drawing.Point(645, 2)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(190, 20)
        Me.txtBuscar.TabIndex = 6
        Me.txtBuscar.Text = "Search for words"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(838, 0)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(24, 24)
        Me.btnSearch.TabIndex = 7
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.StatusStrip2)
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(70, 24)
        Me.Panel5.TabIndex = 8
        '
        'StatusStrip2
        '
        Me.StatusStrip2.BackColor = System.Drawing.Color.White
        Me.StatusStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSplitButton2})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(70, 24)
        Me.StatusStrip2.SizingGrip = False
        Me.StatusStrip2.TabIndex = 0
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'ToolStripSplitButton2
        '
        Me.ToolStripSplitButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.RefreshTableToolStripMenuItem, Me.FindReplaceToolStripMenuItem1})
        Me.ToolStripSplitButton2.ForeColor = System.Drawing.Color.DarkBlue
        Me.ToolStripSplitButton2.Name = "ToolStripSplitButton2"
        Me.ToolStripSplitButton2.Size = New System.Drawing.Size(43, 22)
        Me.ToolStripSplitButton2.Text = "Cell"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'RefreshTableToolStripMenuItem
        '
        Me.RefreshTableToolStripMenuItem.Name = "RefreshTableToolStripMenuItem"
        Me.RefreshTableToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.RefreshTableToolStripMenuItem.Text = "Refresh table"
        '
        'FindReplaceToolStripMenuItem1
        '
        Me.FindReplaceToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReplaceToolStripMenuItem1})
        Me.FindReplaceToolStripMenuItem1.Name = "FindReplaceToolStripMenuItem1"
        Me.FindReplaceToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.FindReplaceToolStripMenuItem1.Text = "Find/Replace"
        '
        'ReplaceToolStripMenuItem1
        '
        Me.ReplaceToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox1, Me.ToolStripSeparator6, Me.ToolStripMenuItem7})
        Me.ReplaceToolStripMenuItem1.Name = "ReplaceToolStripMenuItem1"
        Me.ReplaceToolStripMenuItem1.Size = New System.Drawing.Size(115, 22)
        Me.ReplaceToolStripMenuItem1.Text = "Replace"
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.BackColor = System.Drawing.Color.Gainsboro
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(100, 23)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(157, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(160, 22)
        Me.ToolStripMenuItem7.Text = "Accept"
        '
        'txtColRow
        '
        Me.txtColRow.Location = New System.Drawing.Point(72, 2)
        Me.txtColRow.Name = "txtColRow"
        Me.txtColRow.Size = New System.Drawing.Size(50, 20)
        Me.txtColRow.TabIndex = 9
        '
        'txtCellContent
        '
        Me.txtCellContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCellContent.Location = New System.Drawing.Point(125, 2)
        Me.txtCellContent.Name = "txtCellContent"
        Me.txtCellContent.Size = New System.Drawing.Size(515, 20)
        Me.txtCellContent.TabIndex = 10
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(645, 4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(190, 16)
        Me.ProgressBar1.TabIndex = 11
        '
        'btnRefreshtable
        '
        Me.btnRefreshtable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefreshtable.Image = CType(resources.GetObject("btnRefreshtable.Image"), System.Drawing.Image)
        Me.btnRefreshtable.Location = New System.Drawing.Point(838, 0)
        Me.btnRefreshtable.Name = "btnRefreshtable"
        Me.btnRefreshtable.Size = New System.Drawing.Size(24, 24)
        Me.btnRefreshtable.TabIndex = 12
        Me.btnRefreshtable.UseVisualStyleBackColor = True
        '
        'StatusStrip6
        '
        Me.StatusStrip6.AutoSize = False
        Me.StatusStrip6.BackColor = System.Drawing.Color.White
        Me.StatusStrip6.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel7, Me.ToolStripDropDownButton9, Me.ToolStripSplitButton1})
        Me.StatusStrip6.Location = New System.Drawing.Point(3, 14)
        Me.StatusStrip6.Name = "StatusStrip6"
        Me.StatusStrip6.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.StatusStrip6.Size = New System.Drawing.Size(106, 51)
        Me.StatusStrip6.SizingGrip = False
        Me.StatusStrip6.TabIndex = 93
        Me.StatusStrip6.Text = "StatusStrip6"
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(0, 46)
        '
        'ToolStripDropDownButton9
        '
        Me.ToolStripDropDownButton9.BackColor = System.Drawing.Color.White
        Me.ToolStripDropDownButton9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem6})
        Me.ToolStripDropDownButton9.ForeColor = System.Drawing.Color.DarkBlue
        Me.ToolStripDropDownButton9.Image = CType(resources.GetObject("ToolStripDropDownButton9.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton9.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripDropDownButton9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton9.Name = "ToolStripDropDownButton9"
        Me.ToolStripDropDownButton9.Size = New System.Drawing.Size(44, 49)
        Me.ToolStripDropDownButton9.Text = "Font"
        Me.ToolStripDropDownButton9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripDropDownButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem5.Text = "Font cell"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem6.Text = "Font row"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.BackColor = System.Drawing.Color.White
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackcolorCellToolStripMenuItem, Me.WordColorCellToolStripMenuItem, Me.ToolStripSeparator37, Me.BackcolorRowToolStripMenuItem2, Me.WordColorRowToolStripMenuItem, Me.ToolStripSeparator36, Me.BackcolorGridToolStripMenuItem})
        Me.ToolStripSplitButton1.ForeColor = System.Drawing.Color.DarkBlue
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripSplitButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(48, 49)
        Me.ToolStripSplitButton1.Text = "Color"
        Me.ToolStripSplitButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripSplitButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BackcolorCellToolStripMenuItem
        '
        Me.BackcolorCellToolStripMenuItem.Name = "BackcolorCellToolStripMenuItem"
        Me.BackcolorCellToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.BackcolorCellToolStripMenuItem.Text = "Backcolor cell"
        '
        'WordColorCellToolStripMenuItem
        '
        Me.WordColorCellToolStripMenuItem.Name = "WordColorCellToolStripMenuItem"
        Me.WordColorCellToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.WordColorCellToolStripMenuItem.Text = "Word color cell"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(160, 6)
        '
        'BackcolorRowToolStripMenuItem2
        '
        Me.BackcolorRowToolStripMenuItem2.Name = "BackcolorRowToolStripMenuItem2"
        Me.BackcolorRowToolStripMenuItem2.Size = New System.Drawing.Size(163, 22)
        Me.BackcolorRowToolStripMenuItem2.Text = "Backcolor row"
        '
        'WordColorRowToolStripMenuItem
        '
        Me.WordColorRowToolStripMenuItem.Name = "WordColorRowToolStripMenuItem"
        Me.WordColorRowToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.WordColorRowToolStripMenuItem.Text = "Word color row"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(160, 6)
        '
        'BackcolorGridToolStripMenuItem
        '
        Me.BackcolorGridToolStripMenuItem.Name = "BackcolorGridToolStripMenuItem"
        Me.BackcolorGridToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.BackcolorGridToolStripMenuItem.Text = "Backcolor grid"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(3, 14)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(140, 51)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 92
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.BackColor = System.Drawing.Color.White
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Top50ToolStripMenuItem, Me.ToolStripSeparator7, Me.Top100ToolStripMenuItem, Me.ToolStripSeparator12, Me.Top250ToolStripMenuItem, Me.ToolStripSeparator9, Me.Top1000ToolStripMenuItem})
        Me.ToolStripDropDownButton1.ForeColor = System.Drawing.Color.DarkBlue
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(64, 49)
        Me.ToolStripDropDownButton1.Text = "Top rows"
        Me.ToolStripDropDownButton1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripDropDownButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Top50ToolStripMenuItem
        '
        Me.Top50ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColumnsToolStripMenuItem, Me.ToolStripSeparator10, Me.AllToolStripMenuItem1})
        Me.Top50ToolStripMenuItem.Name = "Top50ToolStripMenuItem"
        Me.Top50ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.Top50ToolStripMenuItem.Text = "Top 50"
        '
        'ColumnsToolStripMenuItem
        '
        Me.ColumnsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboBox5})
        Me.ColumnsToolStripMenuItem.Name = "ColumnsToolStripMenuItem"
        Me.ColumnsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ColumnsToolStripMenuItem.Text = "Columns"
        '
        'ToolStripComboBox5
        '
        Me.ToolStripComboBox5.DropDownWidth = 200
        Me.ToolStripComboBox5.Name = "ToolStripComboBox5"
        Me.ToolStripComboBox5.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(149, 6)
        '
        'AllToolStripMenuItem1
        '
        Me.AllToolStripMenuItem1.Name = "AllToolStripMenuItem1"
        Me.AllToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.AllToolStripMenuItem1.Text = "All"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(149, 6)
        '
        'Top100ToolStripMenuItem
        '
        Me.Top100ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColumnsToolStripMenuItem1, Me.ToolStripSeparator11, Me.AllToolStripMenuItem2})
        Me.Top100ToolStripMenuItem.Name = "Top100ToolStripMenuItem"
        Me.Top100ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.Top100ToolStripMenuItem.Text = "Top 100"
        '
        'ColumnsToolStripMenuItem1
        '
        Me.ColumnsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboBox6})
        Me.ColumnsToolStripMenuItem1.Name = "ColumnsToolStripMenuItem1"
        Me.ColumnsToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.ColumnsToolStripMenuItem1.Text = "Columns"
        '
        'ToolStripComboBox6
        '
        Me.ToolStripComboBox6.DropDownWidth = 200
        Me.ToolStripComboBox6.Name = "ToolStripComboBox6"
        Me.ToolStripComboBox6.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(149, 6)
        '
        'AllToolStripMenuItem2
        '
        Me.AllToolStripMenuItem2.Name = "AllToolStripMenuItem2"
        Me.AllToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.AllToolStripMenuItem2.Text = "All"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(149, 6)
        '
        'Top250ToolStripMenuItem
        '
        Me.Top250ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColumnsToolStripMenuItem2, Me.AllToolStripMenuItem3})
        Me.Top250ToolStripMenuItem.Name = "Top250ToolStripMenuItem"
        Me.Top250ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.Top250ToolStripMenuItem.Text = "Top 250"
        '
        'ColumnsToolStripMenuItem2
        '
        Me.ColumnsToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboBox7})
        Me.ColumnsToolStripMenuItem2.Name = "ColumnsToolStripMenuItem2"
        Me.ColumnsToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ColumnsToolStripMenuItem2.Text = "Columns"
        '
        'ToolStripComboBox7
        '
        Me.ToolStripComboBox7.DropDownWidth = 200
        Me.ToolStripComboBox7.Name = "ToolStripComboBox7"
        Me.ToolStripComboBox7.Size = New System.Drawing.Size(121, 23)
        '
        'AllToolStripMenuItem3
        '
        Me.AllToolStripMenuItem3.Name = "AllToolStripMenuItem3"
        Me.AllToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.AllToolStripMenuItem3.Text = "All"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(149, 6)
        '
        'Top1000ToolStripMenuItem
        '
        Me.Top1000ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColumnsToolStripMenuItem3, Me.ToolStripSeparator13, Me.AllToolStripMenuItem4})
        Me.Top1000ToolStripMenuItem.Name = "Top1000ToolStripMenuItem"
        Me.Top1000ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.Top1000ToolStripMenuItem.Text = "Top 1000"
        '
        'ColumnsToolStripMenuItem3
        '
        Me.ColumnsToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboBox8})
        Me.ColumnsToolStripMenuItem3.Name = "ColumnsToolStripMenuItem3"
        Me.ColumnsToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.ColumnsToolStripMenuItem3.Text = "Columns"
        '
        'ToolStripComboBox8
        '
        Me.ToolStripComboBox8.DropDownWidth = 200
        Me.ToolStripComboBox8.Name = "ToolStripComboBox8"
        Me.ToolStripComboBox8.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(149, 6)
        '
        'AllToolStripMenuItem4
        '
        Me.AllToolStripMenuItem4.Name = "AllToolStripMenuItem4"
        Me.AllToolStripMenuItem4.Size = New System.Drawing.Size(152, 22)
        Me.AllToolStripMenuItem4.Text = "All"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 46)
        '
        'StatusStrip7
        '
        Me.StatusStrip7.AutoSize = False
        Me.StatusStrip7.BackColor = System.Drawing.Color.White
        Me.StatusStrip7.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel8, Me.ToolStripDropDownButton4, Me.ToolStripStatusLabel10, Me.ToolStripStatusLabel11, Me.ToolStripSplitButton5})
        Me.StatusStrip7.Location = New System.Drawing.Point(3, 14)
        Me.StatusStrip7.Name = "StatusStrip7"
        Me.StatusStrip7.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.StatusStrip7.Size = New System.Drawing.Size(123, 51)
        Me.StatusStrip7.SizingGrip = False
        Me.StatusStrip7.TabIndex = 93
        Me.StatusStrip7.Text = "StatusStrip7"
        '
        'ToolStripStatusLabel8
        '
        Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
        Me.ToolStripStatusLabel8.Size = New System.Drawing.Size(0, 46)
        '
        'ToolStripDropDownButton4
        '
        Me.ToolStripDropDownButton4.BackColor = System.Drawing.Color.White
        Me.ToolStripDropDownButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddOneRowToolStripMenuItem1, Me.AddRowToolStripMenuItem, Me.ToolStripMenuItem8})
        Me.ToolStripDropDownButton4.ForeColor = System.Drawing.Color.DarkBlue
        Me.ToolStripDropDownButton4.Image = CType(resources.GetObject("ToolStripDropDownButton4.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripDropDownButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton4.Name = "ToolStripDropDownButton4"
        Me.ToolStripDropDownButton4.Size = New System.Drawing.Size(44, 49)
        Me.ToolStripDropDownButton4.Text = "Add"
        Me.ToolStripDropDownButton4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripDropDownButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripDropDownButton4.ToolTipText = "Add row to table "
        '
        'AddOneRowToolStripMenuItem1
        '
        Me.AddOneRowToolStripMenuItem1.Name = "AddOneRowToolStripMenuItem1"
        Me.AddOneRowToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.AddOneRowToolStripMenuItem1.Text = "Add one row"
        '
        'AddRowToolStripMenuItem
        '
        Me.AddRowToolStripMenuItem.Name = "AddRowToolStripMenuItem"
        Me.AddRowToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AddRowToolStripMenuItem.Text = "Add more than one row"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripComboBox9})
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem8.Text = "How many rows"
        '
        'ToolStripComboBox9
        '
        Me.ToolStripComboBox9.DropDownWidth = 200
        Me.ToolStripComboBox9.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.ToolStripComboBox9.Name = "ToolStripComboBox9"
        Me.ToolStripComboBox9.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripStatusLabel10
        '
        Me.ToolStripStatusLabel10.Name = "ToolStripStatusLabel10"
        Me.ToolStripStatusLabel10.Size = New System.Drawing.Size(0, 46)
        '
        'ToolStripStatusLabel11
        '
        Me.ToolStripStatusLabel11.Name = "ToolStripStatusLabel11"
        Me.ToolStripStatusLabel11.Size = New System.Drawing.Size(0, 46)
        '
        'ToolStripSplitButton5
        '
        Me.ToolStripSplitButton5.BackColor = System.Drawing.Color.White
        Me.ToolStripSplitButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.RemoveAllSelectedRowsToolStripMenuItem})
        Me.ToolStripSplitButton5.ForeColor = System.Drawing.Color.DarkBlue
        Me.ToolStripSplitButton5.Image = CType(resources.GetObject("ToolStripSplitButton5.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripSplitButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripSplitButton5.Name = "ToolStripSplitButton5"
        Me.ToolStripSplitButton5.Size = New System.Drawing.Size(59, 49)
        Me.ToolStripSplitButton5.Text = "Remove"
        Me.ToolStripSplitButton5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolStripSplitButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripSplitButton5.ToolTipText = "Remove row(s) from the table"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(208, 22)
        Me.ToolStripMenuItem3.Text = "Remove current row"
        '
        'RemoveAllSelectedRowsToolStripMenuItem
        '
        Me.RemoveAllSelectedRowsToolStripMenuItem.Name = "RemoveAllSelectedRowsToolStripMenuItem"
        Me.RemoveAllSelectedRowsToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.RemoveAllSelectedRowsToolStripMenuItem.Text = "Remove all selected rows"
        '
        'txthidetable1
        '
        Me.txthidetable1.Location = New System.Drawing.Point(655, 567)
        Me.txthidetable1.Name = "txthidetable1"
        Me.txthidetable1.Size = New System.Drawing.Size(40, 20)
        Me.txthidetable1.TabIndex = 183
        '
        'txthidesearch
        '
        Me.txthidesearch.Location = New System.Drawing.Point(750, 567)
        Me.txthidesearch.Name = "txthidesearch"
        Me.txthidesearch.Size = New System.Drawing.Size(40, 20)
        Me.txthidesearch.TabIndex = 184
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblDatabase.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblDatabase.Location = New System.Drawing.Point(241, 138)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(80, 13)
        Me.lblDatabase.TabIndex = 185
        Me.lblDatabase.Text = "Current table : "
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TreeView1.Location = New System.Drawing.Point(7, 212)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(230, 350)
        Me.TreeView1.TabIndex = 186
        '
        'btnAddUser
        '
        Me.btnAddUser.BackColor = System.Drawing.Color.White
        Me.btnAddUser.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAddUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnAddUser.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnAddUser.Image = CType(resources.GetObject("btnAddUser.Image"), System.Drawing.Image)
        Me.btnAddUser.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAddUser.Location = New System.Drawing.Point(4, 12)
        Me.btnAddUser.Name = "btnAddUser"
        Me.btnAddUser.Size = New System.Drawing.Size(62, 53)
        Me.btnAddUser.TabIndex = 46
        Me.btnAddUser.Text = "Add"
        Me.btnAddUser.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddUser.UseVisualStyleBackColor = False
        '
        'btnDeleteUser
        '
        Me.btnDeleteUser.BackColor = System.Drawing.Color.White
        Me.btnDeleteUser.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDeleteUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnDeleteUser.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnDeleteUser.Image = CType(resources.GetObject("btnDeleteUser.Image"), System.Drawing.Image)
        Me.btnDeleteUser.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDeleteUser.Location = New System.Drawing.Point(70, 12)
        Me.btnDeleteUser.Name = "btnDeleteUser"
        Me.btnDeleteUser.Size = New System.Drawing.Size(62, 53)
        Me.btnDeleteUser.TabIndex = 47
        Me.btnDeleteUser.Text = "Delete"
        Me.btnDeleteUser.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDeleteUser.UseVisualStyleBackColor = False
        '
        'btnExportExcel
        '
        Me.btnExportExcel.BackColor = System.Drawing.Color.White
        Me.btnExportExcel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExportExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnExportExcel.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnExportExcel.Image = CType(resources.GetObject("btnExportExcel.Image"), System.Drawing.Image)
        Me.btnExportExcel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExportExcel.Location = New System.Drawing.Point(12, 12)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(62, 53)
        Me.btnExportExcel.TabIndex = 111
        Me.btnExportExcel.Text = "Excel"
        Me.btnExportExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExportExcel.UseVisualStyleBackColor = False
        '
        'btnRollBack
        '
        Me.btnRollBack.BackColor = System.Drawing.Color.White
        Me.btnRollBack.FlatAppearance.BorderColor = System.Drawing.Color.RoyalBlue
        Me.btnRollBack.FlatAppearance.BorderSize = 0
        Me.btnRollBack.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Lavender
        Me.btnRollBack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.CornflowerBlue
        Me.btnRollBack.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRollBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnRollBack.ForeColor = System.Drawing.Color.DarkBlue
        Me.btnRollBack.Image = CType(resources.GetObject("btnRollBack.Image"), System.Drawing.Image)
        Me.btnRollBack.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRollBack.Location = New System.Drawing.Point(131, 11)
        Me.btnRollBack.Name = "btnRollBack"
        Me.btnRollBack.Size = New System.Drawing.Size(60, 53)
    End Sub
End Class
