Partial Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectionPanel))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvancedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LightGrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LightGreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LightYellowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FloralWhiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LightBlueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkyBlueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeepPinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VioletToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlackWhiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RougeYellowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkyBlueWhiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrayWhiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrangeBlackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VioletLightPinkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txthidecnn = New System.Windows.Forms.TextBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txthidesv = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CreateDataBaseRoleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateSchemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateSynonymToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateUserAsDBOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ContenuData = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.FindReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtFindMenu = New System.Windows.Forms.ToolStripTextBox()
        Me.ReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtReplaceMenu = New System.Windows.Forms.ToolStripTextBox()
        Me.AccpetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sp3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsAddRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddOneRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HowManyRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox10 = New System.Windows.Forms.ToolStripComboBox()
        Me.cmsDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteOnlySelectedRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllSelectedRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsFirstRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsLastRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sp1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PagingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartInRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtStartRowMenu = New System.Windows.Forms.ToolStripTextBox()
        Me.EndInRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtMaxRowMenu = New System.Windows.Forms.ToolStripTextBox()
        Me.AcceptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsSort = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearAllFilterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sp2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmsExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsText = New System.Windows.Forms.ToolStripMenuItem()
        Me.WithHeaderColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WithoutHeaderColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.contexTab = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseOthersTabsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ReloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RenameTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtTabRename = New System.Windows.Forms.ToolStripTextBox()
        Me.DuplicateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmExportExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExportText = New System.Windows.Forms.ToolStripMenuItem()
        Me.WithHeaderColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WithoutHeaderColumnsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveChangesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.cboRowPage = New System.Windows.Forms.ComboBox()
        Me.lblAllCount = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButton3 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.btnTsql = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btnSearching = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.StatusStrip3 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.cbotop = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.txtvalor = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.btnTsql1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.StatusStrip5 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripDropDownButton7 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.LoginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateWindowsAuthenticationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateSqlAuthenticationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RoleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateDatabaseRoleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.FunctionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateInlineTableFunctionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeginEndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateMultiStatementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateScalarFunctionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateSchemaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StoredProcedureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateStoredProcedureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateStoredProcedureToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateStoredProcedureToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.SynonymToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateSynonymToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateTableToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateViewToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.btnclearall = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.txthidedb = New System.Windows.Forms.TextBox()
        Me.btnSaveQuery = New System.Windows.Forms.Button()
        Me.lblquery = New System.Windows.Forms.Label()
        Me.txt = New System.Windows.Forms.TextBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.btnparser = New System.Windows.Forms.Button()
        Me.btnExecute = New System.Windows.Forms.Button()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtresult = New System.Windows.Forms.TextBox()
        Me.btnAddDb = New System.Windows.Forms.Button()
        Me.btnDeleteDb = New System.Windows.Forms.Button()
        Me.btnNewTable = New System.Windows.Forms.Button()
        Me.btnDeleteTable = New System.Windows.Forms.Button()
        Me.btnUpdateTable = New System.Windows.Forms.Button()
        Me.txthidecustom = New System.Windows.Forms.TextBox()
        Me.txttableshow = New System.Windows.Forms.TextBox()
        Me.txtdbshow = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtTest = New System.Windows.Forms.TextBox()
        Me.btnSearchInTree = New System.Windows.Forms.Button()
        Me.btnEsc = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnBuscarWeb = New System.Windows.Forms.Button()
        Me.btnForward = New System.Windows.Forms.Button()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripSplitButton()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindReplaceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtColRow = New System.Windows.Forms.TextBox()
        Me.btnHome = New System.Windows.Forms.Button()
        Me.txtCellContent = New System.Windows.Forms.TextBox()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnRefreshtable = New System.Windows.Forms.Button()
        Me.StatusStrip6 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripDropDownButton9 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.BackcolorCellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordColorCellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackcolorRowToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordColorRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackcolorGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Top50ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox5 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Top100ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColumnsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox6 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.Top250ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColumnsToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox7 = New System.Windows.Forms.ToolStripComboBox()
        Me.AllToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.Top1000ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColumnsToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox8 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip7 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripDropDownButton4 = New System.Windows.Forms.ToolStripSplitButton()
        Me.AddOneRowToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox9 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripStatusLabel10 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel11 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSplitButton5 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAllSelectedRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txthidetable1 = New System.Windows.Forms.TextBox()
        Me.txthidesearch = New System.Windows.Forms.TextBox()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.btnAddUser = New System.Windows.Forms.Button()
        Me.btnDeleteUser = New System.Windows.Forms.Button()
        Me.btnExportExcel = New System.Windows.Forms.Button()
        Me.btnRollBack = New System.Windows.Forms.Button()
        Me.btnReload = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txthidetable = New System.Windows.Forms.TextBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabFile = New System.Windows.Forms.TabPage()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSplitButton7 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSplitButton6 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QueryInTSQLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PowershellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSQLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSplitButton4 = New System.Windows.Forms.ToolStripSplitButton()
        Me.SaveCurrentTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExcelFormatToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewSearchToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WithoutHeaderColumnsToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WithHeaderColumnsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabEdition = New System.Windows.Forms.TabPage()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton5 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.OpenChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabManagement = New System.Windows.Forms.TabPage()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabData = New System.Windows.Forms.TabPage()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.cbPointImport = New System.Windows.Forms.CheckBox()
        Me.cbCommaImport = New System.Windows.Forms.CheckBox()
        Me.cbWithoutHeaderImport = New System.Windows.Forms.CheckBox()
        Me.cbHeaderImport = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnImportText = New System.Windows.Forms.Button()
        Me.btnImportCSV = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.cbWithoutHeader = New System.Windows.Forms.CheckBox()
        Me.cbHeaderCol = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnExportTxt = New System.Windows.Forms.Button()
        Me.TabOperation = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnExecuteDuplicates = New System.Windows.Forms.Button()
        Me.rbForColumn = New System.Windows.Forms.RadioButton()
        Me.rbForAll = New System.Windows.Forms.RadioButton()
        Me.cboRemoveDuplicates = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.StatusStrip4 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSplitButton9 = New System.Windows.Forms.ToolStripSplitButton()
        Me.AllRowsOfColumnToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox12 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSplitButton8 = New System.Windows.Forms.ToolStripSplitButton()
        Me.AllRowsOfColumnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox14 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel9 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel12 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSplitButton11 = New System.Windows.Forms.ToolStripSplitButton()
        Me.AllRowsOfColumnToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox13 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSplitButton10 = New System.Windows.Forms.ToolStripSplitButton()
        Me.AllRowsOfColumnToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox11 = New System.Windows.Forms.ToolStripComboBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TabTableLayout = New System.Windows.Forms.TabPage()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabHelp = New System.Windows.Forms.TabPage()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.lblAboutMessage = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.btnDonate = New System.Windows.Forms.Button()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.btnUpdates = New System.Windows.Forms.Button()
        Me.btnELearning = New System.Windows.Forms.Button()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnUpdatemenu = New System.Windows.Forms.ToolStripButton()
        Me.ExitToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NewTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenSavedQueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.txthideplatform = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.pnlCount = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblshowuser = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContenuData.SuspendLayout()
        Me.contexTab.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.StatusStrip5.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.StatusStrip6.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.StatusStrip7.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabFile.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.TabEdition.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabManagement.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TabData.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.TabOperation.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.StatusStrip4.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.TabTableLayout.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.TabHelp.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel27.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel25.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.pnlCount.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.Color.White
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(19, 9)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(64, 58)
        Me.MenuStrip1.TabIndex = 21
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DoubleClickEnabled = True
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdvancedToolStripMenuItem, Me.SkinToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolsToolStripMenuItem.Image = CType(resources.GetObject("ToolsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ToolsToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 54)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        Me.ToolsToolStripMenuItem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolsToolStripMenuItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'AdvancedToolStripMenuItem
        '
        Me.AdvancedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultToolStripMenuItem, Me.LightGrayToolStripMenuItem, Me.LightGreenToolStripMenuItem, Me.LightYellowToolStripMenuItem, Me.FloralWhiteToolStripMenuItem, Me.LightBlueToolStripMenuItem, Me.SkyBlueToolStripMenuItem, Me.PinkToolStripMenuItem, Me.DeepPinkToolStripMenuItem, Me.VioletToolStripMenuItem, Me.OrangeToolStripMenuItem})
        Me.AdvancedToolStripMenuItem.Image = CType(resources.GetObject("AdvancedToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdvancedToolStripMenuItem.Name = "AdvancedToolStripMenuItem"
        Me.AdvancedToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AdvancedToolStripMenuItem.Text = "Themes"
        '
        'DefaultToolStripMenuItem
        '
        Me.DefaultToolStripMenuItem.Checked = True
        Me.DefaultToolStripMenuItem.CheckOnClick = True
        Me.DefaultToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DefaultToolStripMenuItem.Name = "DefaultToolStripMenuItem"
        Me.DefaultToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.DefaultToolStripMenuItem.Text = "Default"
        '
        'LightGrayToolStripMenuItem
        '
        Me.LightGrayToolStripMenuItem.CheckOnClick = True
        Me.LightGrayToolStripMenuItem.Name = "LightGrayToolStripMenuItem"
        Me.LightGrayToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.LightGrayToolStripMenuItem.Text = "Light Gray "
        '
        'LightGreenToolStripMenuItem
        '
        Me.LightGreenToolStripMenuItem.CheckOnClick = True
        Me.LightGreenToolStripMenuItem.Name = "LightGreenToolStripMenuItem"
        Me.LightGreenToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.LightGreenToolStripMenuItem.Text = "Light Green"
        '
        'LightYellowToolStripMenuItem
        '
        Me.LightYellowToolStripMenuItem.CheckOnClick = True
        Me.LightYellowToolStripMenuItem.Name = "LightYellowToolStripMenuItem"
        Me.LightYellowToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.LightYellowToolStripMenuItem.Text = "Light Yellow"
        '
        'FloralWhiteToolStripMenuItem
        '
        Me.FloralWhiteToolStripMenuItem.CheckOnClick = True
        Me.FloralWhiteToolStripMenuItem.Name = "FloralWhiteToolStripMenuItem"
        Me.FloralWhiteToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.FloralWhiteToolStripMenuItem.Text = "Floral White"
        '
        'LightBlueToolStripMenuItem
        '
        Me.LightBlueToolStripMenuItem.CheckOnClick = True
        Me.LightBlueToolStripMenuItem.Name = "LightBlueToolStripMenuItem"
        Me.LightBlueToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.LightBlueToolStripMenuItem.Text = "Light Blue"
        '
        'SkyBlueToolStripMenuItem
        '
        Me.SkyBlueToolStripMenuItem.CheckOnClick = True
        Me.SkyBlueToolStripMenuItem.Name = "SkyBlueToolStripMenuItem"
        Me.SkyBlueToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.SkyBlueToolStripMenuItem.Text = "SkyBlue"
        '
        'PinkToolStripMenuItem
        '
        Me.PinkToolStripMenuItem.CheckOnClick = True
        Me.PinkToolStripMenuItem.Name = "PinkToolStripMenuItem"
        Me.PinkToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.PinkToolStripMenuItem.Text = "Pink"
        '
        'DeepPinkToolStripMenuItem
        '
        Me.DeepPinkToolStripMenuItem.CheckOnClick = True
        Me.DeepPinkToolStripMenuItem.Name = "DeepPinkToolStripMenuItem"
        Me.DeepPinkToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.DeepPinkToolStripMenuItem.Text = "Deep Pink"
        '
        'VioletToolStripMenuItem
        '
        Me.VioletToolStripMenuItem.CheckOnClick = True
        Me.VioletToolStripMenuItem.Name = "VioletToolStripMenuItem"
        Me.VioletToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.VioletToolStripMenuItem.Text = "Violet"
        '
        'OrangeToolStripMenuItem
        '
        Me.OrangeToolStripMenuItem.CheckOnClick = True
        Me.OrangeToolStripMenuItem.Name = "OrangeToolStripMenuItem"
        Me.OrangeToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.OrangeToolStripMenuItem.Text = "Orange"
        '
        'SkinToolStripMenuItem
        '
        Me.SkinToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultToolStripMenuItem1, Me.BlackWhiteToolStripMenuItem, Me.RougeYellowToolStripMenuItem, Me.SkyBlueWhiteToolStripMenuItem, Me.GrayWhiteToolStripMenuItem, Me.OrangeBlackToolStripMenuItem, Me.VioletLightPinkToolStripMenuItem})
        Me.SkinToolStripMenuItem.Image = CType(resources.GetObject("SkinToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SkinToolStripMenuItem.Name = "SkinToolStripMenuItem"
        Me.SkinToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SkinToolStripMenuItem.Text = "Row templates"
        '
        'DefaultToolStripMenuItem1
        '
        Me.DefaultToolStripMenuItem1.Checked = True
        Me.DefaultToolStripMenuItem1.CheckOnClick = True
        Me.DefaultToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DefaultToolStripMenuItem1.Name = "DefaultToolStripMenuItem1"
        Me.DefaultToolStripMenuItem1.Size = New System.Drawing.Size(151, 22)
        Me.DefaultToolStripMenuItem1.Text = "Default"
        '
        'BlackWhiteToolStripMenuItem
        '
        Me.BlackWhiteToolStripMenuItem.CheckOnClick = True
        Me.BlackWhiteToolStripMenuItem.Name = "BlackWhiteToolStripMenuItem"
        Me.BlackWhiteToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.BlackWhiteToolStripMenuItem.Text = "Black/White"
        '
        'RougeYellowToolStripMenuItem
        '
        Me.RougeYellowToolStripMenuItem.CheckOnClick = True
        Me.RougeYellowToolStripMenuItem.Name = "RougeYellowToolStripMenuItem"
        Me.RougeYellowToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.RougeYellowToolStripMenuItem.Text = "Rouge/Yellow"
        '
        'SkyBlueWhiteToolStripMenuItem
        '
        Me.SkyBlueWhiteToolStripMenuItem.CheckOnClick = True
        Me.SkyBlueWhiteToolStripMenuItem.Name = "SkyBlueWhiteToolStripMenuItem"
        Me.SkyBlueWhiteToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.SkyBlueWhiteToolStripMenuItem.Text = "SkyBlue/White"
        '
        'GrayWhiteToolStripMenuItem
        '
        Me.GrayWhiteToolStripMenuItem.CheckOnClick = True
        Me.GrayWhiteToolStripMenuItem.Name = "GrayWhiteToolStripMenuItem"
        Me.GrayWhiteToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.GrayWhiteToolStripMenuItem.Text = "Gray/White"
        '
        'OrangeBlackToolStripMenuItem
        '
        Me.OrangeBlackToolStripMenuItem.CheckOnClick = True
        Me.OrangeBlackToolStripMenuItem.Name = "OrangeBlackToolStripMenuItem"
        Me.OrangeBlackToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.OrangeBlackToolStripMenuItem.Text = "Orange/Black"
        '
        'VioletLightPinkToolStripMenuItem
        '
        Me.VioletLightPinkToolStripMenuItem.CheckOnClick = True
        Me.VioletLightPinkToolStripMenuItem.Name = "VioletLightPinkToolStripMenuItem"
        Me.VioletLightPinkToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.VioletLightPinkToolStripMenuItem.Text = "Violet/Pink"
        '
        'txthidecnn
        '
        Me.txthidecnn.Location = New System.Drawing.Point(566, 566)
        Me.txthidecnn.Multiline = True
        Me.txthidecnn.Name = "txthidecnn"
        Me.txthidecnn.Size = New System.Drawing.Size(45, 20)
        Me.txthidecnn.TabIndex = 26
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "1388294463_85.png")
        Me.ImageList1.Images.SetKeyName(1, "1390935645_meanicons_24.png")
        Me.ImageList1.Images.SetKeyName(2, "1390956982_layout.png")
        Me.ImageList1.Images.SetKeyName(3, "1388906351_write.png")
        Me.ImageList1.Images.SetKeyName(4, "1388360110_config.png")
        Me.ImageList1.Images.SetKeyName(5, "1391908904_80980.ico")
        Me.ImageList1.Images.SetKeyName(6, "1391135139_database.png")
        '
        'txthidesv
        '
        Me.txthidesv.Location = New System.Drawing.Point(700, 567)
        Me.txthidesv.Name = "txthidesv"
        Me.txthidesv.Size = New System.Drawing.Size(45, 20)
        Me.txthidesv.TabIndex = 68
        '
        'CreateDataBaseRoleToolStripMenuItem
        '
        Me.CreateDataBaseRoleToolStripMenuItem.Image = CType(resources.GetObject("CreateDataBaseRoleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateDataBaseRoleToolStripMenuItem.Name = "CreateDataBaseRoleToolStripMenuItem"
        Me.CreateDataBaseRoleToolStripMenuItem.Size = New System.Drawing.Size(45, 139)
        Me.CreateDataBaseRoleToolStripMenuItem.Text = "Create Database Role"
        '
        'CreateSchemaToolStripMenuItem
        '
        Me.CreateSchemaToolStripMenuItem.Image = CType(resources.GetObject("CreateSchemaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateSchemaToolStripMenuItem.Name = "CreateSchemaToolStripMenuItem"
        Me.CreateSchemaToolStripMenuItem.Size = New System.Drawing.Size(45, 99)
        Me.CreateSchemaToolStripMenuItem.Text = "Create Schema"
        '
        'CreateSynonymToolStripMenuItem
        '
        Me.CreateSynonymToolStripMenuItem.Image = CType(resources.GetObject("CreateSynonymToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateSynonymToolStripMenuItem.Name = "CreateSynonymToolStripMenuItem"
        Me.CreateSynonymToolStripMenuItem.Size = New System.Drawing.Size(45, 106)
        Me.CreateSynonymToolStripMenuItem.Text = "Create Synonym"
        '
        'CreateTableToolStripMenuItem
        '
        Me.CreateTableToolStripMenuItem.Image = CType(resources.GetObject("CreateTableToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateTableToolStripMenuItem.Name = "CreateTableToolStripMenuItem"
        Me.CreateTableToolStripMenuItem.Size = New System.Drawing.Size(45, 86)
        Me.CreateTableToolStripMenuItem.Text = "Create Table"
        '
        'CreateUserAsDBOToolStripMenuItem
        '
        Me.CreateUserAsDBOToolStripMenuItem.Image = CType(resources.GetObject("CreateUserAsDBOToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateUserAsDBOToolStripMenuItem.Name = "CreateUserAsDBOToolStripMenuItem"
        Me.CreateUserAsDBOToolStripMenuItem.Size = New System.Drawing.Size(45, 128)
        Me.CreateUserAsDBOToolStripMenuItem.Text = "Create User as DBO"
        '
        'CreateViewToolStripMenuItem
        '
        Me.CreateViewToolStripMenuItem.Image = CType(resources.GetObject("CreateViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CreateViewToolStripMenuItem.Name = "CreateViewToolStripMenuItem"
        Me.CreateViewToolStripMenuItem.Size = New System.Drawing.Size(45, 81)
        Me.CreateViewToolStripMenuItem.Text = "Create View"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.InitialImage = CType(resources.GetObject("PictureBox2.InitialImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(1042, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(22, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 98
        Me.PictureBox2.TabStop = False
        '
        'ContenuData
        '
        Me.ContenuData.BackColor = System.Drawing.Color.White
        Me.ContenuData.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsCopy, Me.cmsDelete, Me.cmsPaste, Me.ToolStripSeparator5, Me.FindReplaceToolStripMenuItem, Me.Sp3, Me.cmsAddRow, Me.cmsDeleteRow, Me.cmsFirstRow, Me.cmsLastRow, Me.Sp1, Me.PagingToolStripMenuItem, Me.cmsSort, Me.Sp2, Me.cmsExcel, Me.cmsText})
        Me.ContenuData.Name = "ContextMenuStrip1"
        Me.ContenuData.Size = New System.Drawing.Size(151, 292)
        '
        'cmsCopy
        '
        Me.cmsCopy.Image = CType(resources.GetObject("cmsCopy.Image"), System.Drawing.Image)
        Me.cmsCopy.Name = "cmsCopy"
        Me.cmsCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.cmsCopy.Size = New System.Drawing.Size(150, 22)
        Me.cmsCopy.Text = "Copy"
        '
        'cmsDelete
        '
        Me.cmsDelete.Name = "cmsDelete"
        Me.cmsDelete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.cmsDelete.Size = New System.Drawing.Size(150, 22)
        Me.cmsDelete.Text = "Delete"
        '
        'cmsPaste
        '
        Me.cmsPaste.Image = CType(resources.GetObject("cmsPaste.Image"), System.Drawing.Image)
        Me.cmsPaste.Name = "cmsPaste"
        Me.cmsPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.cmsPaste.Size = New System.Drawing.Size(150, 22)
        Me.cmsPaste.Text = "Paste"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(147, 6)
        '
        'FindReplaceToolStripMenuItem
        '
        Me.FindReplaceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FindToolStripMenuItem, Me.ReplaceToolStripMenuItem, Me.AccpetToolStripMenuItem})
        Me.FindReplaceToolStripMenuItem.Name = "FindReplaceToolStripMenuItem"
        Me.FindReplaceToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.FindReplaceToolStripMenuItem.Text = "Find/Replace"
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtFindMenu})
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'txtFindMenu
        '
        Me.txtFindMenu.BackColor = System.Drawing.Color.Gainsboro
        Me.txtFindMenu.Name = "txtFindMenu"
        Me.txtFindMenu.Size = New System.Drawing.Size(100, 23)
        '
        'ReplaceToolStripMenuItem
        '
        Me.ReplaceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtReplaceMenu})
        Me.ReplaceToolStripMenuItem.Name = "ReplaceToolStripMenuItem"
        Me.ReplaceToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.ReplaceToolStripMenuItem.Text = "Replace"
        '
        'txtReplaceMenu
        '
        Me.txtReplaceMenu.BackColor = System.Drawing.Color.Gainsboro
        Me.txtReplaceMenu.Name = "txtReplaceMenu"
        Me.txtReplaceMenu.Size = New System.Drawing.Size(100, 23)
        '
        'AccpetToolStripMenuItem
        '
        Me.AccpetToolStripMenuItem.Image = CType(resources.GetObject("AccpetToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AccpetToolStripMenuItem.Name = "AccpetToolStripMenuItem"
        Me.AccpetToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.AccpetToolStripMenuItem.Text = "Accept"
        '
        'Sp3
        '
        Me.Sp3.Name = "Sp3"
        Me.Sp3.Size = New System.Drawing.Size(147, 6)
        '
        'cmsAddRow
        '
        Me.cmsAddRow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddOneRowToolStripMenuItem, Me.HowManyRowsToolStripMenuItem, Me.ToolStripComboBox10})
        Me.cmsAddRow.Name = "cmsAddRow"
        Me.cmsAddRow.Size = New System.Drawing.Size(150, 22)
        Me.cmsAddRow.Text = "Add one row"
        '
        'AddOneRowToolStripMenuItem
        '
        Me.AddOneRowToolStripMenuItem.Name = "AddOneRowToolStripMenuItem"
        Me.AddOneRowToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AddOneRowToolStripMenuItem.Text = "Add one row"
        '
        'HowManyRowsToolStripMenuItem
        '
        Me.HowManyRowsToolStripMenuItem.Name = "HowManyRowsToolStripMenuItem"
        Me.HowManyRowsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.HowManyRowsToolStripMenuItem.Text = "Add more than one row"
        '
        'ToolStripComboBox10
        '
        Me.ToolStripComboBox10.Items.AddRange(New Object() {"1" & Global.Microsoft.VisualBasic.ChrW(9), "2" & Global.Microsoft.VisualBasic.ChrW(9), "3", "4" & Global.Microsoft.VisualBasic.ChrW(9), "5", "6", "7", "8", "9", "10"})
        Me.ToolStripComboBox10.Name = "ToolStripComboBox10"
        Me.ToolStripComboBox10.Size = New System.Drawing.Size(121, 23)
        '
        'cmsDeleteRow
        '
        Me.cmsDeleteRow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteOnlySelectedRowToolStripMenuItem, Me.DeleteAllSelectedRowsToolStripMenuItem})
        Me.cmsDeleteRow.Name = "cmsDeleteRow"
        Me.cmsDeleteRow.Size = New System.Drawing.Size(150, 22)
        Me.cmsDeleteRow.Text = "Delete Row"
        '
        'DeleteOnlySelectedRowToolStripMenuItem
        '
        Me.DeleteOnlySelectedRowToolStripMenuItem.Name = "DeleteOnlySelectedRowToolStripMenuItem"
        Me.DeleteOnlySelectedRowToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DeleteOnlySelectedRowToolStripMenuItem.Text = "Delete only selected row"
        '
        'DeleteAllSelectedRowsToolStripMenuItem
        '
        Me.DeleteAllSelectedRowsToolStripMenuItem.Name = "DeleteAllSelectedRowsToolStripMenuItem"
        Me.DeleteAllSelectedRowsToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DeleteAllSelectedRowsToolStripMenuItem.Text = "Delete all selected rows"
        '
        'cmsFirstRow
        '
        Me.cmsFirstRow.Image = CType(resources.GetObject("cmsFirstRow.Image"), System.Drawing.Image)
        Me.cmsFirstRow.Name = "cmsFirstRow"
        Me.cmsFirstRow.Size = New System.Drawing.Size(150, 22)
        Me.cmsFirstRow.Text = "Move first row"
        '
        'cmsLastRow
        '
        Me.cmsLastRow.Image = CType(resources.GetObject("cmsLastRow.Image"), System.Drawing.Image)
        Me.cmsLastRow.Name = "cmsLastRow"
        Me.cmsLastRow.Size = New System.Drawing.Size(150, 22)
        Me.cmsLastRow.Text = "Move last row"
        '
        'Sp1
        '
        Me.Sp1.Name = "Sp1"
        Me.Sp1.Size = New System.Drawing.Size(147, 6)
        Me.Sp1.Tag = "Export menu :"
        '
        'PagingToolStripMenuItem
        '
        Me.PagingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartInRowToolStripMenuItem, Me.EndInRowToolStripMenuItem, Me.AcceptToolStripMenuItem})
        Me.PagingToolStripMenuItem.Image = CType(resources.GetObject("PagingToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PagingToolStripMenuItem.Name = "PagingToolStripMenuItem"
        Me.PagingToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.PagingToolStripMenuItem.Text = "Paging"
        '
        'StartInRowToolStripMenuItem
        '
        Me.StartInRowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtStartRowMenu})
        Me.StartInRowToolStripMenuItem.Name = "StartInRowToolStripMenuItem"
        Me.StartInRowToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.StartInRowToolStripMenuItem.Text = "Start in row :"
        '
        'txtStartRowMenu
        '
        Me.txtStartRowMenu.Name = "txtStartRowMenu"
        Me.txtStartRowMenu.Size = New System.Drawing.Size(100, 23)
        '
        'EndInRowToolStripMenuItem
        '
        Me.EndInRowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txtMaxRowMenu})
        Me.EndInRowToolStripMenuItem.Name = "EndInRowToolStripMenuItem"
        Me.EndInRowToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.EndInRowToolStripMenuItem.Text = "Max rows :"
        '
        'txtMaxRowMenu
        '
        Me.txtMaxRowMenu.Name = "txtMaxRowMenu"
        Me.txtMaxRowMenu.Size = New System.Drawing.Size(100, 23)
        '
        'AcceptToolStripMenuItem
        '
        Me.AcceptToolStripMenuItem.Image = CType(resources.GetObject("AcceptToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AcceptToolStripMenuItem.Name = "AcceptToolStripMenuItem"
        Me.AcceptToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.AcceptToolStripMenuItem.Text = "Accept"
        '
        'cmsSort
        '
        Me.cmsSort.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClearAllFilterToolStripMenuItem})
        Me.cmsSort.Name = "cmsSort"
        Me.cmsSort.Size = New System.Drawing.Size(150, 22)
        Me.cmsSort.Text = "Sort"
        '
        'ClearAllFilterToolStripMenuItem
        '
        Me.ClearAllFilterToolStripMenuItem.Image = CType(resources.GetObject("ClearAllFilterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ClearAllFilterToolStripMenuItem.Name = "ClearAllFilterToolStripMenuItem"
        Me.ClearAllFilterToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ClearAllFilterToolStripMenuItem.Text = "Clear All Filters"
        '
        'Sp2
        '
        Me.Sp2.Name = "Sp2"
        Me.Sp2.Size = New System.Drawing.Size(147, 6)
        '
        'cmsExcel
        '
        Me.cmsExcel.Image = CType(resources.GetObject("cmsExcel.Image"), System.Drawing.Image)
        Me.cmsExcel.Name = "cmsExcel"
        Me.cmsExcel.Size = New System.Drawing.Size(150, 22)
        Me.cmsExcel.Text = "Export to Excel"
        '
        'cmsText
        '
        Me.cmsText.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WithHeaderColumnToolStripMenuItem, Me.WithoutHeaderColumnsToolStripMenuItem})
        Me.cmsText.Name = "cmsText"
        Me.cmsText.Size = New System.Drawing.Size(150, 22)
        Me.cmsText.Text = "Export to Text"
        '
        'WithHeaderColumnToolStripMenuItem
        '
        Me.WithHeaderColumnToolStripMenuItem.Name = "WithHeaderColumnToolStripMenuItem"
        Me.WithHeaderColumnToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.WithHeaderColumnToolStripMenuItem.Text = "With Column Header"
        '
        'WithoutHeaderColumnsToolStripMenuItem
        '
        Me.WithoutHeaderColumnsToolStripMenuItem.Name = "WithoutHeaderColumnsToolStripMenuItem"
        Me.WithoutHeaderColumnsToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.WithoutHeaderColumnsToolStripMenuItem.Text = "Without Column Header"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
