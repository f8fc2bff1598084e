Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.IO
''' <summary>
''' Form for creating one table: a name and its columns, each added with a name, a type from
''' table_update's list, a length and NOT NULL. Preview builds the CREATE TABLE statement and
''' Create runs it on the database of the connection decoded from the config files.
''' </summary>
Public Class table_new
    ''' <summary>
    ''' These are replaced on each Create, as in the login form.
    ''' </summary>
    Dim con As SqlConnection
    Dim cmd As SqlCommand

    Private Sub Esc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub table_new_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ComboBox1.Items.AddRange({"[nvarchar]", "[varchar]", "[nchar]", "[char]", "[text] ", "[int] ", "[real]", "[smallint]", "[money] ", "[float]", "[decimal]", "[time] ", "[date] ", "[datetime] ", "[bit]", "[uniqueidentifier]", "[xml] ", "[sql_variant] ", "[image]", "[smalldatetime]", "[graphic]"})
        ' Both config files are decoded the same way, as eight 0/1 characters per ASCII byte. Any
        ' error is swallowed. txtdbshow is only displayed, and the table is created in whatever
        ' database the connection string selects.
        Try
            txtcnn.Visible = False
            Dim path As String = "My settings\Cfg\NORVEDEX_Cnn.ini"
            Using b As New StreamReader(path)
                txtcnn.Text = b.ReadToEnd
            End Using
            'DECODE connect file
            Dim binaryDigits As String = Regex.Replace(txtcnn.Text, "[^01]", "")
            Dim byteArray(binaryDigits.Length / 8 - 1) As Byte
            For i As Integer = 0 To byteArray.Length - 1
                byteArray(i) = Convert.ToByte(binaryDigits.Substring(i * 8, 8), 2)
            Next
            txtcnn.Text = System.Text.Encoding.ASCII.GetString(byteArray)
            Dim pathdb As String = "My settings\Cfg\NORVEDEX_Database.ini"
            Using b As New StreamReader(pathdb)
                txtdbshow.Text = b.ReadToEnd
            End Using
            'DECODE DATABASE FILE
            binaryDigits = Regex.Replace(txtdbshow.Text, "[^01]", "")
            Dim byteArray1(binaryDigits.Length / 8 - 1) As Byte
            For i As Integer = 0 To byteArray1.Length - 1
                byteArray1(i) = Convert.ToByte(binaryDigits.Substring(i * 8, 8), 2)
            Next
            txtdbshow.Text = System.Text.Encoding.ASCII.GetString(byteArray1)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If ComboBox1.Text <> "" And txtcolumn.Text <> "" Then
            ' The cells are name, type, length and NOT NULL, in that order, and btnPreview reads
            ' them by index 0 to 3. Length and NOT NULL are optional.
            dgv1.Rows.Add(txtcolumn.Text, ComboBox1.Text, txtlength.Text, CheckBox1.Checked)
            txtcolumn.Clear()
            txtlength.Clear()
            CheckBox1.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Example: table T with rows (id, [bit], "", True) and (qty, [decimal], "9,2", False) produces
    ''' "CREATE TABLE [T]", "(", "[id] [bit] NOT NULL,", "[qty] [decimal] (9,2)", ")" on separate
    ''' lines.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' Names are bracket-quoted with ] doubled, so a]b becomes [a]]b].
        txtresult.Text = "CREATE TABLE [" & txttable.Text.Replace("]", "]]") & "]"
        txtresult.Text &= vbNewLine & "("
        For Each row As DataGridViewRow In dgv1.Rows
            ' Only the column name is bracket-quoted. The type and the length are inserted exactly
            ' as chosen or typed.
            txtresult.Text &= vbNewLine & "[" & CStr(row.Cells(0).Value).Replace("]", "]]") & "] " & CStr(row.Cells(1).Value)
            If CStr(row.Cells(2).Value) <> "" Then
                txtresult.Text &= " (" & CStr(row.Cells(2).Value) & ")"
            End If
            If row.Cells(3).Value = True Then
                txtresult.Text &= " NOT NULL"
            End If
            ' Every row except the last gets a trailing comma, decided by its index in the grid.
            If row.Index < dgv1.Rows.Count - 1 Then txtresult.Text &= ","
        Next
        txtresult.Text &= vbNewLine & ")"
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        Try
            ' The statement is rebuilt from the grid first, so any hand edits made in txtresult
            ' are overwritten before it runs.
            btnPreview_Click(sender, e)
            con = New SqlConnection(txtcnn.Text)
            cmd = con.CreateCommand
            con.Open()
            ' The whole generated text runs as one batch. Any SQL Server error, such as an
            ' existing table or a bad type or length, is reported by the Catch below.
            cmd.CommandText = txtresult.Text
            cmd.ExecuteNonQuery()
            con.Close()
            ' The grid and table name are kept after success, so pressing Create again tries to
            ' create the same table again.
            MsgBox("Table '" & txttable.Text & "' was created", MsgBoxStyle.Information, "New table info")
        Catch ex As Exception
            MsgBox("Error creating table" & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "New table info")
        End Try
    End Sub
End Class
