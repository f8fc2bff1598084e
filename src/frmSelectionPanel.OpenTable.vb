' Loads saved connection settings and opens a SQL Server table into the grid on the form's
' selected tab. convert_at_load reads six settings files of binary digits into hidden text boxes,
' turning each group of eight digits into one ASCII character; the open routines then read those
' boxes for the connection string, server, database and table names. open_first and open_firstb
' each bind the table to the grid through a BindingSource shared with BindingNavigator1, show the
' login name, and list the database's tables in TreeView1; open_firstb loads every row first and
' then calls open_after_first to reload a single page. Paging uses cboRowPage's text as the page
' size and writes a first-last-of-total summary into lblAllCount. Most steps sit in Try blocks
' with empty Catch parts, so a failing step leaves its controls as they were and the next step
' still runs.
Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports System.CodeDom
Imports System.IO.IsolatedStorage
Imports System.Resources
Imports System.Drawing.Printing

Partial Public Class frmSelectionPanel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exposes btnUpdate so code outside the form can read or replace the update button.
    ''' </summary>
    Public Property UpdateButton() As System.Windows.Forms.Button
        Get
            Return btnUpdate
        End Get
        Set(ByVal value As System.Windows.Forms.Button)
            btnUpdate = value
        End Set
    End Property

#Region "Progress Bar Colors"
    ''' <summary>
    ''' Sends window message &amp;H410 to the progress bar's handle, passing the ProgressBarColor
    ''' value as the first message argument and zero as the second.
    ''' </summary>
    Private Shared Sub ChangeProgBarColor(ByVal ProgressBar_Name As System.Windows.Forms.ProgressBar, ByVal ProgressBar_Color As ProgressBarColor)
        SendMessage(ProgressBar_Name.Handle, &H410, ProgressBar_Color, 0)
    End Sub


#End Region

    ''' <summary>
    ''' On the Webpage tab it only shows a notice, because only tabs holding records can be
    ''' exported. On any other tab it asks whether to export the shown table: Yes runs
    ''' faster_export, and No ends the application's message loop with Application.ExitThread.
    ''' </summary>
    Private Sub frmSelectionPanel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If TabControl2.SelectedTab.Text = "Webpage" Then
            MsgBox("ELRANEX SQL is closing ..." + ControlChars.NewLine + "Note: Only a tab page with records can be exported to Excel", MsgBoxStyle.Information, "EXIT -ELRANEX SQL Pro Plus")
        Else
            Dim result As DialogResult = MessageBox.Show("Would you like to export the current displayed table '" + TabControl2.SelectedTab.Text + "' to Excel?", "EXIT - ELRANEX SQL Pro Plus", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                faster_export()
            Else
                Application.ExitThread()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Fills the six hidden text boxes from their settings files, decoding each the same way:
    ''' characters other than 0 and 1 are dropped, each run of eight digits is read as a base-2
    ''' byte, and the bytes are read as ASCII. For example "01000001 01000010" becomes bytes 65 and
    ''' 66 and the text "AB". The paths are relative, so they resolve against the working directory.
    ''' Because the Catch is empty, a missing or malformed file stops every later file from being
    ''' read, and boxes already filled keep their values.
    ''' </summary>
    Private Sub convert_at_load()

        Try
            Dim Path As String = "My settings\Cfg\NORVEDEX_Platform.ini"
            ' read the stored value back from the file
            Using Reader As StreamReader = New StreamReader(Path)
                Dim CurrLine As String = Reader.ReadToEnd()
                ' The raw file text is held in the box only until the decoding below reads it back
                ' and overwrites it.
                txthideplatform.Text = CurrLine.ToString
            End Using
            If Not (Path Is Nothing) Then
                Dim sr As String = Nothing
                Dim sr2 As String = Regex.Replace(txthideplatform.Text, "[^01]", "") 'removes any character aside of 0 and 1
                ' The upper bound is length/8 - 1, rounded by CInt to the nearest whole number,
                ' halves to the even one. For 16 digits that is 1, so two bytes. For 0 digits it
                ' is -1, so an empty array and an empty result. For 12 digits 0.5 rounds to 0, so
                ' the last 4 digits are ignored. For 20 digits 1.5 rounds to 2, so the third
                ' Substring runs past the end and throws.
                Dim value2(CInt((sr2.Length / 8) - 1)) As Byte
                Dim count As Integer
                For count = 0 To value2.Length - 1 'split into bytes
                    ' Convert.ToByte with base 2 parses the eight digits; Encoding.ASCII turns any
                    ' byte above 127 into '?'.
                    value2(count) = Convert.ToByte(sr2.Substring(8 * count, 8), 2)
                Next count
                sr = Encoding.ASCII.GetString(value2)
                txthideplatform.Text = sr
            End If

            ' read the connection string back from the file
            Path = "My settings\Cfg\NORVEDEX_Cnn.ini"
            ' The decoded connection string is what every open routine passes to SqlConnection.
            Using Reader As StreamReader = New StreamReader(Path)
                Dim CurrLine As String = Reader.ReadToEnd()
                txthidecnn.Text = CurrLine.ToString
            End Using
            If Not (Path Is Nothing) Then
                Dim sr As String = Nothing
                Dim sr2 As String = Regex.Replace(txthidecnn.Text, "[^01]", "") 'removes any character aside of 0 and 1
                Dim value2(CInt((sr2.Length / 8) - 1)) As Byte
                Dim count As Integer
                For count = 0 To value2.Length - 1 'split into bytes
                    value2(count) = Convert.ToByte(sr2.Substring(8 * count, 8), 2)
                Next count
                sr = Encoding.ASCII.GetString(value2)
                txthidecnn.Text = sr
            End If

            ' Server name, shown by the open routines in the form title and as the tree's root
            ' node.
            Path = "My settings\Cfg\NORVEDEX_Server.ini"
            Using Reader As StreamReader = New StreamReader(Path)
                Dim CurrLine As String = Reader.ReadToEnd()
                txthidesv.Text = CurrLine.ToString
            End Using
            If Not (Path Is Nothing) Then
                Dim sr As String = Nothing
                Dim sr2 As String = Regex.Replace(txthidesv.Text, "[^01]", "") 'removes any character aside of 0 and 1
                Dim value2(CInt((sr2.Length / 8) - 1)) As Byte
                Dim count As Integer
                For count = 0 To value2.Length - 1 'split into bytes
                    value2(count) = Convert.ToByte(sr2.Substring(8 * count, 8), 2)
                Next count
                sr = Encoding.ASCII.GetString(value2)
                txthidesv.Text = sr
            End If

            ' Database name, shown in txtdbshow and as the tree's second-level node.
            Path = "My settings\Cfg\NORVEDEX_Database.ini"
            Using Reader As StreamReader = New StreamReader(Path)
                Dim CurrLine As String = Reader.ReadToEnd()
                txthidedb.Text = CurrLine.ToString
            End Using
            If Not (Path Is Nothing) Then
                Dim sr As String = Nothing
                Dim sr2 As String = Regex.Replace(txthidedb.Text, "[^01]", "") 'removes any character aside of 0 and 1
                Dim value2(CInt((sr2.Length / 8) - 1)) As Byte
                Dim count As Integer
                For count = 0 To value2.Length - 1 'split into bytes
                    value2(count) = Convert.ToByte(sr2.Substring(8 * count, 8), 2)
                Next count
                sr = Encoding.ASCII.GetString(value2)
                txthidedb.Text = sr
            End If

            ' Table name that the open routines place after "Select * from" in their queries.
            Path = "My settings\Cfg\NORVEDEX_Table.ini"
            Using Reader As StreamReader = New StreamReader(Path)
                Dim CurrLine As String = Reader.ReadToEnd()
                txthidetable.Text = CurrLine.ToString
            End Using
            If Not (Path Is Nothing) Then
                Dim sr As String = Nothing
                Dim sr2 As String = Regex.Replace(txthidetable.Text, "[^01]", "") 'removes any character aside of 0 and 1
                Dim value2(CInt((sr2.Length / 8) - 1)) As Byte
                Dim count As Integer
                For count = 0 To value2.Length - 1 'split into bytes
                    value2(count) = Convert.ToByte(sr2.Substring(8 * count, 8), 2)
                Next count
                sr = Encoding.ASCII.GetString(value2)
                txthidetable.Text = sr
            End If

            ' Text the open routines give the selected tab as its caption once the tree is built.
            Path = "My settings\Cfg\NORVEDEX_Table1.ini"
            Using Reader As StreamReader = New StreamReader(Path)
                Dim CurrLine As String = Reader.ReadToEnd()
                txthidetable1.Text = CurrLine.ToString
            End Using
            If Not (Path Is Nothing) Then
                Dim sr As String = Nothing
                Dim sr2 As String = Regex.Replace(txthidetable1.Text, "[^01]", "") 'removes any character aside of 0 and 1
                Dim value2(CInt((sr2.Length / 8) - 1)) As Byte
                Dim count As Integer
                For count = 0 To value2.Length - 1 'split into bytes
                    value2(count) = Convert.ToByte(sr2.Substring(8 * count, 8), 2)
                Next count
                sr = Encoding.ASCII.GetString(value2)
                txthidetable1.Text = sr
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reloads the table as one page: the first i rows go into ds for display, while a second Fill
    ''' of the whole table into mycount2 only serves to count the total rows. It then resets the
    ''' paging controls, refreshes the sign-in link and resets the position box. On any error it
    ''' closes the connection and leaves the grid unchanged.
    ''' </summary>
    Private Sub open_after_first()

        Try
            con = New SqlConnection(txthidecnn.Text)
            '==================================

            Dim query As String = "Select * from " & txthidetable.Text
            ' The table name is joined into the query text as is, so txthidetable must hold a name
            ' the server accepts as written.
            adap = New SqlDataAdapter(query, con)
            ds = New DataSet
            con.Open()
            Dim i As Integer
            ' The page size is read from the combo box's text before SelectedIndex is changed
            ' below; non-numeric text throws and skips the rest of the method.
            i = Convert.ToInt32(cboRowPage.Text)

            ' Fill with start record 0 and maximum i keeps only the first i rows, in a table named
            ' CustomTable.
            adap.Fill(ds, 0, i, "CustomTable")


            Dim mycount2 As New DataSet()
            adap.Fill(mycount2) ' to fetch all rows

            ' Example: with i = 100, a 40-row table shows "1-40 of 40 rows fetched" and a 250-row
            ' table shows "1-100 of 250 rows fetched". Both branches then set combo index 3 and
            ' page 1.
            If mycount2.Tables(0).Rows.Count <= i Then 'no more than ....
                lblAllCount.Text = 1 & "-" & mycount2.Tables(0).Rows.Count & " of " & mycount2.Tables(0).Rows.Count & " rows fetched"
                cboRowPage.SelectedIndex = 3
                NumericUpDown1.Value = 1
            Else
                lblAllCount.Text = 1 & "-" & i & " of " & mycount2.Tables(0).Rows.Count & " rows fetched"
                cboRowPage.SelectedIndex = 3
                NumericUpDown1.Value = 1
            End If



            con.Close()
            dt = New DataTable 'every time needs to create and clear data
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture 'to avoid future probs
            ' dt now refers to the page just filled, not to the new table created above.
            dt = ds.Tables(0)
            ' The first control on the selected tab must be a DataGridView; otherwise the
            ' conversion throws and the Catch runs.
            Dim grid As DataGridView = TabControl2.SelectedTab.Controls.Item(0) 'DataGridView1
            grid.DataSource = dt  ' set it to the DataSource

            ' Binding the grid through a BindingSource shared with BindingNavigator1 keeps the
            ' navigator's position and the grid's current row in step; it replaces the direct
            ' binding set just before.
            Dim bindSource As New BindingSource()
            bindSource.DataSource = dt
            BindingNavigator1.BindingSource = bindSource
            grid.DataSource = bindSource

            setrownumber(grid)


            Web_Update_AtLoad.Main()
            ' lblshowuser holds the login name fetched by open_first or open_firstb, so an empty
            ' label means no name was read.
            If lblshowuser.Text = "" Then
                LinkLabel1.Text = "Sign in"
            Else
                LinkLabel1.Text = "Sign out"
            End If


            ' Resets the position display to column 1, row 1.
            txtColRow.Text = "C" & "1" & "R" & "1"

        Catch ex As Exception
            ' Closes the connection in case Open succeeded before a later step threw.
            If con IsNot Nothing Then con.Close()

        End Try


    End Sub

    ''' <summary>
    ''' Opens the table on first load in four guarded stages: load all rows and bind them, show the
    ''' database and table names, fetch the login name, and build the table tree. It then calls
    ''' open_after_first, which reloads the table as one page and sets the row summary. Because
    ''' lblshowuser is set before that call, the Sign in/Sign out link reflects the fetched login.
    ''' </summary>
    Private Sub open_firstb()
        Try
            Me.Text = txthidesv.Text + " - " & "ELRANEX SQL Pro Plus Edition"
            con = New SqlConnection(txthidecnn.Text)
            '==================================
            Dim query As String = "Select * from " & txthidetable.Text
            adap = New SqlDataAdapter(query, con)
            ds = New DataSet
            con.Open()
            ' Without start and maximum arguments this Fill loads every row of the table.
            adap.Fill(ds, "CustomTable")
            con.Close()

            dt = New DataTable 'every time needs to create and clear data
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture 'to avoid future probs
            dt = ds.Tables(0)

            Dim grid As DataGridView = TabControl2.SelectedTab.Controls.Item(0) 'DataGridView1
            grid.DataSource = dt  ' set it to the DataSource

            Dim bindSource As New BindingSource()
            bindSource.DataSource = dt
            BindingNavigator1.BindingSource = bindSource
            grid.DataSource = bindSource

        Catch ex As Exception

        End Try

        Try
            ' The table name is shown only when the grid received rows; the database name is shown
            ' either way.
            If CType(TabControl2.SelectedTab.Controls.Item(0), DataGridView).Rows.Count > 0 Then
                txtdbshow.Text = txthidedb.Text
                txtdbshow.ForeColor = Color.Chocolate
                txttableshow.Text = txthidetable.Text
                txttableshow.ForeColor = Color.Chocolate
            Else
                txtdbshow.Text = txthidedb.Text
                txtdbshow.ForeColor = Color.Chocolate
            End If
        Catch ex As Exception

        End Try

        ' These two calls sit outside any Try, so an exception from them leaves the method before
        ' the login name, the tree and open_after_first run.
        setrownumber(CType(TabControl2.SelectedTab.Controls.Item(0), DataGridView))
        Fill_AllCombos_atload()

        Try
            con = New SqlConnection(txthidecnn.Text)
            '=========================================================

            Dim sqla As String = "Select SERVERPROPERTY('servername') AS ServerName,SERVERPROPERTY('ProductVersion') AS Version,SERVERPROPERTY('Edition') AS Edition,SERVERPROPERTY('EngineEdition') AS Engine,SUSER_NAME () AS LoggedUser;"
            adap = New SqlDataAdapter(sqla, con)
            ds = New DataSet
            con.Open()
            adap.Fill(ds, "CustomTable")
            con.Close()

            ' The query returns a single row, so row 0 holds the values.
            lblshowuser.Text = CStr(ds.Tables(0).Rows(0).Item("LoggedUser"))



        Catch ex As Exception

        End Try

        Try

            Dim imagelist1 As New System.Windows.Forms.ImageList
            ' The icon path is relative to the working directory; if the file is missing, the
            ' whole tree stage is skipped and the connection message is shown.
            imagelist1.Images.Add("Server", New Drawing.Icon("My settings\db16.ico"))
            TreeView1.ImageList = imagelist1
            con = New SqlConnection(txthidecnn.Text)
            '====================

            Dim sql As String = "Select name from sys.tables"
            con.Open()
            Dim cmd As New SqlCommand(sql, con)
            Dim rd As SqlDataReader = cmd.ExecuteReader
            ' Builds a three-level tree: the server as root, one database node under it, and one
            ' child per name returned from sys.tables, each added with the same key "Table".
            Me.Controls.Add(TreeView1)
            TreeView1.Nodes.Clear()
            TreeView1.Nodes.Add("Server", txthidesv.Text)
            TreeView1.Nodes(0).Nodes.Add("Database", txthidedb.Text)

            While rd.Read()
                TreeView1.Nodes(0).Nodes(0).Nodes.Add("Table", CStr(rd.Item(0)))
            End While



            ' Closing the connection also ends the open reader before the nodes are styled.
            con.Close()
            TreeView1.Nodes(0).Nodes(0).ForeColor = Color.Chocolate
            Dim tableCount As Integer = 0

            For Each newNode As TreeNode In TreeView1.Nodes(0).Nodes(0).Nodes
                newNode.ForeColor = Color.DarkBlue
                newNode.ToolTipText = "Click twice to load selected table"
                tableCount += 1
            Next
            TreeView1.BackColor = Color.WhiteSmoke

            ' The tab caption comes from the Table1 settings value rather than from the table name
            ' loaded above.
            TabControl2.SelectedTab.Text = txthidetable1.Text

        Catch ex As Exception
            ' This message covers any failure in the tree stage, such as the icon, the query or
            ' the nodes; the earlier stages fail without a message.
            MsgBox("Connection could not be established successfully, please try again", MsgBoxStyle.Exclamation, "Connection info")
        End Try

        ' Runs after the full load, so the grid ends up holding only the first page and
        ' lblAllCount gets its summary.
        open_after_first()

    End Sub

#Region "open first"
    ''' <summary>
    ''' Runs the same stages as open_firstb, but loads only the first page directly with the row
    ''' summary, and sets the sign-in link and position box at the end of the tree stage instead of
    ''' calling open_after_first. Because those last steps share the tree's Try, a failure while
    ''' building the tree also leaves the link label and position box unchanged.
    ''' </summary>
    Private Sub open_first()
        Try
            Me.Text = txthidesv.Text + " - " & "ELRANEX SQL Pro Plus Edition"
            con = New SqlConnection(txthidecnn.Text)
            '==================================
            Dim query As String = "Select * from " & txthidetable.Text
            adap = New SqlDataAdapter(query, con)
            ds = New DataSet
            con.Open()
            Dim i As Integer
            ' Convert.ToInt32 throws on non-numeric text, so the grid keeps its previous data and
            ' no summary is written.
            i = Convert.ToInt32(cboRowPage.Text)

            adap.Fill(ds, 0, i, "CustomTable")

            Dim mycount2 As New DataSet()
            adap.Fill(mycount2) ' to fetch all rows

            If mycount2.Tables(0).Rows.Count <= i Then 'no more than ....
                lblAllCount.Text = 1 & "-" & mycount2.Tables(0).Rows.Count & " of " & mycount2.Tables(0).Rows.Count & " rows fetched"
                cboRowPage.SelectedIndex = 3
                NumericUpDown1.Value = 1
            Else
                lblAllCount.Text = 1 & "-" & i & " of " & mycount2.Tables(0).Rows.Count & " rows fetched"
                cboRowPage.SelectedIndex = 3
                NumericUpDown1.Value = 1
            End If

            con.Close()

            ' Here dt is the filled table itself, so the invariant-culture locale is set on the
            ' table that is displayed.
            dt = ds.Tables(0)
            dt.Locale = System.Globalization.CultureInfo.InvariantCulture 'to avoid future probs

            Dim grid As DataGridView = TabControl2.SelectedTab.Controls.Item(0) 'DataGridView1
            grid.DataSource = dt ' set it to the DataSource

            Dim bindSource As New BindingSource()
            bindSource.DataSource = dt
            BindingNavigator1.BindingSource = bindSource
            grid.DataSource = bindSource

        Catch ex As Exception

        End Try

        Try
            If CType(TabControl2.SelectedTab.Controls.Item(0), DataGridView).Rows.Count > 0 Then
                txtdbshow.Text = txthidedb.Text
                txtdbshow.ForeColor = Color.Chocolate
                txttableshow.Text = txthidetable.Text
                txttableshow.ForeColor = Color.Chocolate
            Else
                txtdbshow.Text = txthidedb.Text
                txtdbshow.ForeColor = Color.Chocolate
            End If
        Catch ex As Exception

        End Try

        setrownumber(CType(TabControl2.SelectedTab.Controls.Item(0), DataGridView))

        Fill_AllCombos_atload()


        Try
            con = New SqlConnection(txthidecnn.Text)
            '=========================================================

            Dim sqla As String = "Select SERVERPROPERTY('servername') AS ServerName,SERVERPROPERTY('ProductVersion') AS Version,SERVERPROPERTY('Edition') AS Edition,SERVERPROPERTY('EngineEdition') AS Engine,SUSER_NAME () AS LoggedUser;" 'server
            adap = New SqlDataAdapter(sqla, con)
            ds = New DataSet
            con.Open()
            adap.Fill(ds, "CustomTable")
            con.Close()

            lblshowuser.Text = CStr(ds.Tables(0).Rows(0).Item("LoggedUser"))

        Catch ex As Exception

        End Try

        Try

            Dim imagelist1 As New System.Windows.Forms.ImageList
            imagelist1.Images.Add("Server", New Drawing.Icon("My settings\db16.ico"))
            TreeView1.ImageList = imagelist1
            con = New SqlConnection(txthidecnn.Text)
            '====================

            Dim sql As String = "Select name from sys.tables"
            con.Open()
            Dim cmd As New SqlCommand(sql, con)
            Dim rd As SqlDataReader = cmd.ExecuteReader
            Me.Controls.Add(TreeView1)
            TreeView1.Nodes.Clear()
            TreeView1.Nodes.Add("Server", txthidesv.Text)
            TreeView1.Nodes(0).Nodes.Add("Database", txthidedb.Text)

            While rd.Read()
                TreeView1.Nodes(0).Nodes(0).Nodes.Add("Table", CStr(rd.Item(0)))
            End While



            con.Close()
            TreeView1.Nodes(0).Nodes(0).ForeColor = Color.Chocolate
            Dim tableCount As Integer = 0

            For Each newNode As TreeNode In TreeView1.Nodes(0).Nodes(0).Nodes
                newNode.ForeColor = Color.DarkBlue
                newNode.ToolTipText = "Click twice to load selected table"
                tableCount += 1
            Next
            TreeView1.BackColor = Color.WhiteSmoke

            TabControl2.SelectedTab.Text = txthidetable1.Text

            ' Web_Update_AtLoad.Main runs only when the tree was built without an error.
            Web_Update_AtLoad.Main()

            If lblshowuser.Text = "" Then
                LinkLabel1.Text = "Sign in"
            Else
                LinkLabel1.Text = "Sign out"
            End If


            txtColRow.Text = "C" & "1" & "R" & "1"

        Catch ex As Exception

        End Try

    End Sub
#End Region

End Class
