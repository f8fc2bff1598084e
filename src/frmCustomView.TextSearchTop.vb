' Runs an advanced search on one column of a SQL Server table and shows the rows in a grid with a
' navigator. stcbo reads the operator, row limit, column, value, table and connection string from
' the form's controls. It checks the table with ExistingTableName, brackets the column with
' QuotedColumn, and fills the shared dataset ds through the shared connection con with the value
' passed as a parameter. It then builds a literal SQL text of the same search, writes it as
' space-separated 8-bit binary to an .ini file, and decodes that binary back into txthidecustom.
' Any failure in a branch is shown in a message box.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.Encoding
Imports System.Text.RegularExpressions
Imports System.Text

Partial Public Class frmCustomView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks the server for OBJECT_ID of the trimmed table text. The connection must already be
    ''' open, so callers run this after con.Open. It returns txthidetable.Text exactly as entered,
    ''' untrimmed, for the caller to splice into the query.
    ''' </summary>
    Private Function ExistingTableName(ByVal connection As SqlConnection) As String
        Using cmdobj As New SqlCommand("SELECT OBJECT_ID(@tabla)", connection)
            cmdobj.Parameters.AddWithValue("@tabla", txthidetable.Text.Trim())
            ' OBJECT_ID yields NULL for a name the server cannot resolve, and that reaches
            ' ExecuteScalar as DBNull. The thrown message becomes the Cause line in the caller's
            ' message box, and no query is run.
            If IsDBNull(cmdobj.ExecuteScalar()) Then
                Throw New ArgumentException("Invalid object name '" & txthidetable.Text.Trim() & "'.")
            End If
        End Using
        Return txthidetable.Text
    End Function

    ''' <summary>
    ''' Wraps the selected column name in brackets and doubles any closing bracket inside it, so a
    ''' column named a]b becomes [a]]b]. If no item is selected, SelectedItem is Nothing and
    ''' ToString throws, which the caller's Catch handles.
    ''' </summary>
    Private Function QuotedColumn() As String
        Return "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Picks one of eight operator branches by the exact text of ComboBox2. Each branch has the
    ''' same steps: open, validate, parameterized fill, rebind, binary round trip of a literal
    ''' query. Operator text that matches none of the eight does nothing.
    ''' </summary>
    Private Sub stcbo()
        ' This outer Catch has an empty body, so an exception outside the inner Try blocks ends
        ' the search with no message. One example is ComboBox2 having no selection.
        Try
            Dim operatorText As String = ComboBox2.SelectedItem.ToString
            If operatorText = "Begins with" Then
                Try
                    ' A new connection is built from the hidden connection-string box on every
                    ' search and stored in the form-level con, which each Catch closes again.
                    con = New SqlConnection(txthidecnn.Text)
                    'OPEN CONNECTION
                    con.Open()
                    ' The TOP count is the text of the cbotop item. DISTINCT applies across every
                    ' column returned by *, and SQL Server refuses DISTINCT over text, ntext or
                    ' image columns, which ends up in the Catch below.
                    Dim scan1 As String = "SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & ExistingTableName(con) & "where" & QuotedColumn() & "like" & " " & "@valor"
                    'to store the query
                    Dim da1 As New SqlDataAdapter(scan1, con)
                    ' Begins with appends a single trailing wildcard, so a value of ab becomes the
                    ' pattern ab%. Rows whose column is NULL never match LIKE.
                    da1.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text & "%")
                    'to store connection and query 
                    ds.Clear()
                    ' ds.Clear on the line above empties the rows of every table in ds. Without
                    ' it, Fill would merge the new rows into Customtable alongside the previous
                    ' search's rows.
                    da1.Fill(ds, "Customtable")
                    'to fill data from database into dataset

                    con.Close()
                    'CLOSE CONNECTION
                    Dim dt As DataTable
                    ' Tables(0) is the first table in ds, which is Customtable whenever that is
                    ' the only table the dataset holds.
                    dt = ds.Tables(0)
                    'to retrieve table
                    dgv1.DataSource = dt
                    ' The grid is first bound to the table directly, then rebound to
                    ' BindingSource1 once the navigator shares that source. This final binding
                    ' lets navigator moves and grid selection follow one current row.
                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim savedata1 As String
                    savedata1 = Nothing
                    Dim stbin1 As New StringBuilder
                    ' Builds a literal-SQL copy of the search rather than a parameterized one.
                    ' Quotes in the value are doubled, so O'Brien becomes 'O''Brien%'. The table
                    ' text is used as typed, without going through ExistingTableName.
                    ' Encoding.ASCII replaces any character above 127 with a question mark.
                    For Each ascii1 As Byte In Encoding.ASCII.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where" & QuotedColumn() & "like" & " " & "'" & txtvalor.Text.Replace("'", "''") & "%'")
                        ' Each byte becomes eight binary digits with leading zeros plus a space.
                        ' For example, S (83) is written as 01010011 followed by a space.
                        stbin1.Append(System.Convert.ToString(ascii1, 2).PadLeft(8, "0"c))
                        stbin1.Append(" ")
                    Next
                    ' Length - 0 keeps the whole string, trailing space included.
                    savedata1 = stbin1.ToString.Substring(0, stbin1.ToString.Length - 0)
                    txthidecustom.Text = savedata1
                    ' The path is relative, so it resolves against the process's current directory
                    ' and the folder must already exist. Each search overwrites the file. A write
                    ' failure lands in the Catch after the grid has already been refreshed.
                    Using writetxtbin As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                        writetxtbin.Write(txthidecustom.Text.ToCharArray)
                        writetxtbin.Close()
                    End Using

                    Dim convert1 As String
                    convert1 = Nothing
                    ' Removing everything except 0 and 1 drops the separating spaces and leaves a
                    ' digit string whose length is a multiple of eight.
                    Dim binarytocode1 As String = Regex.Replace(txthidecustom.Text, "[^01]", "")
                    ' The array's upper bound is digit count / 8 - 1. For example, 16 digits give
                    ' bound 1, which is two bytes. The division is exact here, so CType has no
                    ' fraction to round.
                    Dim bf1 As Byte() = New Byte(CType(binarytocode1.Length / 8 - 1, Integer)) {}
                    For x5 As Integer = 0 To bf1.Length - 1
                        bf1(x5) = System.Convert.ToByte(binarytocode1.Substring(x5 * 8, 8), 2)
                    Next
                    ' Decoding reverses the encoding above, so 01010011 01000101 comes back as SE.
                    ' Characters already turned into question marks stay that way.
                    convert1 = Encoding.ASCII.GetString(bf1)
                    ' After this, txthidecustom holds the readable literal query, while the file
                    ' keeps the binary form.
                    txthidecustom.Text() = convert1
                Catch ex As Exception
                    ' Closing here releases the connection if the failure came after Open, for
                    ' example from ExistingTableName, Fill or the file write.
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf operatorText = "Contains" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    'OPEN CONNECTION
                    con.Open()
                    ' Same query shape as Begins with. Only the pattern built for @valor differs.
                    Dim scan2 As String = "SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & ExistingTableName(con) & "where" & QuotedColumn() & "like" & " " & "@valor"
                    'to store the query
                    Dim da2 As New SqlDataAdapter(scan2, con)
                    ' Contains wraps the value in wildcards on both sides, so ab becomes %ab%. An
                    ' empty value gives %%, which matches every non-NULL entry.
                    da2.SelectCommand.Parameters.AddWithValue("@valor", "%" & txtvalor.Text & "%")
                    'to store connection and query 
                    ds.Clear()
                    ' The rows go into the same Customtable as every other operator, so whichever
                    ' search ran last owns the grid.
                    da2.Fill(ds, "Customtable")
                    'to fill data from database into dataset

                    con.Close()
                    'CLOSE CONNECTION
                    Dim dt As DataTable
                    dt = ds.Tables(0)
                    'to retrieve table
                    dgv1.DataSource = dt
                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    ' Same rebinding order as the other branches, leaving the navigator and grid
                    ' on one BindingSource.
                    dgv1.DataSource = BindingSource1

                    Dim savedata2 As String
                    savedata2 = Nothing
                    Dim stbin2 As New StringBuilder
                    ' The literal copy mirrors the parameter pattern as '%value%', with single
                    ' quotes doubled.
                    For Each ascii2 As Byte In Encoding.ASCII.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where" & QuotedColumn() & "like" & " " & "'%" & txtvalor.Text.Replace("'", "''") & "%'")
                        stbin2.Append(System.Convert.ToString(ascii2, 2).PadLeft(8, "0"c))
                        stbin2.Append(" ")
                    Next
                    savedata2 = stbin2.ToString.Substring(0, stbin2.ToString.Length - 0)
                    txthidecustom.Text = savedata2
                    ' Writes to the same file as every branch, replacing the previous operator's
                    ' query.
                    Using writetxtbin As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                        writetxtbin.Write(txthidecustom.Text.ToCharArray)
                        writetxtbin.Close()
                    End Using

                    Dim convert2 As String
                    convert2 = Nothing
                    Dim binarytocode2 As String = Regex.Replace(txthidecustom.Text, "[^01]", "")
                    ' Same bound computation as the other branches: one byte for each eight
                    ' digits.
                    Dim bf2 As Byte() = New Byte(CType(binarytocode2.Length / 8 - 1, Integer)) {}
                    For x6 As Integer = 0 To bf2.Length - 1
                        bf2(x6) = System.Convert.ToByte(binarytocode2.Substring(x6 * 8, 8), 2)
                    Next
                    convert2 = Encoding.ASCII.GetString(bf2)
                    ' txthidecustom ends with the literal Contains query text.
                    txthidecustom.Text() = convert2
                Catch ex As Exception
                    ' Failures from any step of this branch are reported with the exception text
                    ' after the Cause label.
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf operatorText = "Equals" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    'OPEN CONNECTION
                    con.Open()
                    ' Equals is expressed with LIKE rather than =, so the comparison follows
                    ' LIKE's rules against the value.
                    Dim scan3 As String = "SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & ExistingTableName(con) & "where" & QuotedColumn() & "like" & " " & "@valor"
                    'to store the query
                    Dim da3 As New SqlDataAdapter(scan3, con)
                    ' No wildcard is added, but LIKE still treats % or _ typed into the value as
                    ' pattern characters.
                    da3.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                    'to store connection and query 
                    ds.Clear()
                    ' Fill gets its rows through the same adapter path as the other branches.
                    da3.Fill(ds, "Customtable")
                    'to fill data from database into dataset

                    con.Close()
                    'CLOSE CONNECTION
                    Dim dt As DataTable
                    dt = ds.Tables(0)
                    'to retrieve table
                    dgv1.DataSource = dt
                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim savedata3 As String
                    savedata3 = Nothing
                    Dim stbin3 As New StringBuilder
                    ' The literal copy quotes the value with no wildcards, matching the parameter
                    ' above.
                    For Each ascii3 As Byte In Encoding.ASCII.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where" & QuotedColumn() & "like" & " " & "'" & txtvalor.Text.Replace("'", "''") & "'")
                        stbin3.Append(System.Convert.ToString(ascii3, 2).PadLeft(8, "0"c))
                        stbin3.Append(" ")
                    Next
                    savedata3 = stbin3.ToString.Substring(0, stbin3.ToString.Length - 0)
                    txthidecustom.Text = savedata3
                    Using writetxtbin As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                        writetxtbin.Write(txthidecustom.Text.ToCharArray)
                        writetxtbin.Close()
                    End Using

                    Dim convert3 As String
                    convert3 = Nothing
                    Dim binarytocode3 As String = Regex.Replace(txthidecustom.Text, "[^01]", "")
                    ' The same decode runs here, with the loop variable named x.
                    Dim bf3 As Byte() = New Byte(CType(binarytocode3.Length / 8 - 1, Integer)) {}
                    For x As Integer = 0 To bf3.Length - 1
                        bf3(x) = System.Convert.ToByte(binarytocode3.Substring(x * 8, 8), 2)
                    Next
                    convert3 = Encoding.ASCII.GetString(bf3)
                    ' txthidecustom ends with the literal Equals query text.
                    txthidecustom.Text() = convert3

                Catch ex As Exception
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf operatorText = "Do not Equal" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    'OPEN CONNECTION
                    con.Open()
                    ' This is the only branch using the <> comparison instead of LIKE. Rows whose
                    ' column is NULL are not returned, because NULL <> value is not true in SQL.
                    Dim scan4 As String = "SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & ExistingTableName(con) & "where" & QuotedColumn() & "<>" & " " & "@valor"
                    'to store the query
                    Dim da4 As New SqlDataAdapter(scan4, con)
                    ' The value is passed as an nvarchar parameter from the text box, so the
                    ' server converts it when the column has another type. A value it cannot
                    ' convert fails inside Fill.
                    da4.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                    'to store connection and query 
                    ds.Clear()
                    ' A conversion or query error raised here skips the rebinding, so the grid
                    ' keeps the previous result.
                    da4.Fill(ds, "Customtable")
                    'to fill data from database into dataset

                    con.Close()
                    'CLOSE CONNECTION
                    Dim dt As DataTable
                    dt = ds.Tables(0)
                    'to retrieve table
                    dgv1.DataSource = dt
                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim savedata4 As String
                    savedata4 = Nothing
                    Dim stbin4 As New StringBuilder
                    ' The literal copy uses <> with the quoted value.
                    For Each ascii4 As Byte In Encoding.ASCII.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where" & QuotedColumn() & "<>" & " " & "'" & txtvalor.Text.Replace("'", "''") & "'")
                        stbin4.Append(System.Convert.ToString(ascii4, 2).PadLeft(8, "0"c))
                        stbin4.Append(" ")
                    Next
                    savedata4 = stbin4.ToString.Substring(0, stbin4.ToString.Length - 0)
                    txthidecustom.Text = savedata4
                    Using writetxtbin As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                        writetxtbin.Write(txthidecustom.Text.ToCharArray)
                        writetxtbin.Close()
                    End Using

                    Dim convert4 As String
                    convert4 = Nothing
                    Dim binarytocode4 As String = Regex.Replace(txthidecustom.Text, "[^01]", "")
                    ' Decoding follows the same eight-digit grouping as the encoding above it.
                    Dim bf4 As Byte() = New Byte(CType(binarytocode4.Length / 8 - 1, Integer)) {}
                    For x As Integer = 0 To bf4.Length - 1
                        bf4(x) = System.Convert.ToByte(binarytocode4.Substring(x * 8, 8), 2)
                    Next
                    convert4 = Encoding.ASCII.GetString(bf4)
                    ' txthidecustom ends with the literal Do not Equal query text.
                    txthidecustom.Text() = convert4
                Catch ex As Exception
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf operatorText = "Does not Contain" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    'OPEN CONNECTION
                    con.Open()
                    ' NOT LIKE also excludes rows whose column is NULL, so they appear in neither
                    ' Contains nor Does not Contain.
                    Dim scan5 As String = "SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & ExistingTableName(con) & "where" & QuotedColumn() & "not like" & " " & "@valor"
                    'to store the query
                    Dim da5 As New SqlDataAdapter(scan5, con)
                    ' The pattern is %value%, the same one Contains uses, applied here under NOT
                    ' LIKE.
                    da5.SelectCommand.Parameters.AddWithValue("@valor", "%" & txtvalor.Text & "%")
                    'to store connection and query 
                    ds.Clear()
                    ' Fill goes into the cleared Customtable.
                    da5.Fill(ds, "Customtable")
                    'to fill data from database into dataset

                    con.Close()
                    'CLOSE CONNECTION
                    Dim dt As DataTable
                    dt = ds.Tables(0)
                    'to retrieve table
                    dgv1.DataSource = dt
                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim savedata5 As String
                    savedata5 = Nothing
                    Dim stbin5 As New StringBuilder
                    ' The literal copy carries NOT LIKE with '%value%'.
                    For Each ascii5 As Byte In Encoding.ASCII.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where" & QuotedColumn() & "not like" & " " & "'%" & txtvalor.Text.Replace("'", "''") & "%'")
                        stbin5.Append(System.Convert.ToString(ascii5, 2).PadLeft(8, "0"c))
                        stbin5.Append(" ")
                    Next
                    savedata5 = stbin5.ToString.Substring(0, stbin5.ToString.Length - 0)
                    txthidecustom.Text = savedata5
                    Using writetxtbin As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                        writetxtbin.Write(txthidecustom.Text.ToCharArray)
                        writetxtbin.Close()
                    End Using

                    Dim convert5 As String
                    convert5 = Nothing
                    Dim binarytocode5 As String = Regex.Replace(txthidecustom.Text, "[^01]", "")
                    ' Same array-size rule as the other branches.
                    Dim bf5 As Byte() = New Byte(CType(binarytocode5.Length / 8 - 1, Integer)) {}
                    For x As Integer = 0 To bf5.Length - 1
                        bf5(x) = System.Convert.ToByte(binarytocode5.Substring(x * 8, 8), 2)
                    Next
                    convert5 = Encoding.ASCII.GetString(bf5)
                    ' txthidecustom ends with the literal Does not Contain query text.
                    txthidecustom.Text() = convert5
                Catch ex As Exception
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf operatorText = "Does not Begin with" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    'OPEN CONNECTION
                    con.Open()
                    ' NOT LIKE with a trailing-wildcard pattern.
                    Dim scan6 As String = "SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & ExistingTableName(con) & "where" & QuotedColumn() & "not like" & " " & "@valor"
                    'to store the query
                    Dim da6 As New SqlDataAdapter(scan6, con)
                    ' The pattern is value%, the same as Begins with, so ab excludes every entry
                    ' that starts with ab.
                    da6.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text & "%")
                    'to store connection and query 
                    ds.Clear()
                    ' Fill goes into the cleared Customtable.
                    da6.Fill(ds, "Customtable")
                    'to fill data from database into dataset

                    con.Close()
                    'CLOSE CONNECTION
                    Dim dt As DataTable
                    dt = ds.Tables(0)
                    'to retrieve table
                    dgv1.DataSource = dt
                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim savedata6 As String
                    savedata6 = Nothing
                    Dim stbin6 As New StringBuilder
                    ' The literal copy carries NOT LIKE with 'value%'.
                    For Each ascii6 As Byte In Encoding.ASCII.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where" & QuotedColumn() & "not like" & " " & "'" & txtvalor.Text.Replace("'", "''") & "%'")
                        stbin6.Append(System.Convert.ToString(ascii6, 2).PadLeft(8, "0"c))
                        stbin6.Append(" ")
                    Next
                    savedata6 = stbin6.ToString.Substring(0, stbin6.ToString.Length - 0)
                    txthidecustom.Text = savedata6
                    Using writetxtbin As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                        writetxtbin.Write(txthidecustom.Text.ToCharArray)
                        writetxtbin.Close()
                    End Using

                    Dim convert6 As String
                    convert6 = Nothing
                    Dim binarytocode6 As String = Regex.Replace(txthidecustom.Text, "[^01]", "")
                    ' Same array-size rule as the other branches.
                    Dim bf6 As Byte() = New Byte(CType(binarytocode6.Length / 8 - 1, Integer)) {}
                    For x As Integer = 0 To bf6.Length - 1
                        bf6(x) = System.Convert.ToByte(binarytocode6.Substring(x * 8, 8), 2)
                    Next
                    convert6 = Encoding.ASCII.GetString(bf6)
                    ' txthidecustom ends with the literal Does not Begin with query text.
                    txthidecustom.Text() = convert6
                Catch ex As Exception
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf operatorText = "Does not end with" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    'OPEN CONNECTION
                    con.Open()
                    ' NOT LIKE with a leading-wildcard pattern.
                    Dim scan7 As String = "SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & ExistingTableName(con) & "where" & QuotedColumn() & "not like" & " " & "@valor"
                    'to store the query
                    Dim da7 As New SqlDataAdapter(scan7, con)
                    ' The pattern is %value, so ab excludes every entry ending in ab. Trailing
                    ' spaces in a char column can count as part of the stored value.
                    da7.SelectCommand.Parameters.AddWithValue("@valor", "%" & txtvalor.Text)
                    'to store connection and query 
                    ds.Clear()
                    ' Fill goes into the cleared Customtable.
                    da7.Fill(ds, "Customtable")
                    'to fill data from database into dataset

                    con.Close()
                    'CLOSE CONNECTION
                    Dim dt As DataTable
                    dt = ds.Tables(0)
                    'to retrieve table
                    dgv1.DataSource = dt
                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim savedata7 As String
                    savedata7 = Nothing
                    Dim stbin7 As New StringBuilder
                    ' The literal copy carries NOT LIKE with '%value'.
                    For Each ascii7 As Byte In Encoding.ASCII.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where" & QuotedColumn() & "not like" & " " & "'%" & txtvalor.Text.Replace("'", "''") & "'")
                        stbin7.Append(System.Convert.ToString(ascii7, 2).PadLeft(8, "0"c))
                        stbin7.Append(" ")
                    Next
                    savedata7 = stbin7.ToString.Substring(0, stbin7.ToString.Length - 0)
                    txthidecustom.Text = savedata7
                    Using writetxtbin As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                        writetxtbin.Write(txthidecustom.Text.ToCharArray)
                        writetxtbin.Close()
                    End Using

                    Dim convert7 As String
                    convert7 = Nothing
                    Dim binarytocode7 As String = Regex.Replace(txthidecustom.Text, "[^01]", "")
                    ' Same array-size rule as the other branches.
                    Dim bf7 As Byte() = New Byte(CType(binarytocode7.Length / 8 - 1, Integer)) {}
                    For x As Integer = 0 To bf7.Length - 1
                        bf7(x) = System.Convert.ToByte(binarytocode7.Substring(x * 8, 8), 2)
                    Next
                    convert7 = Encoding.ASCII.GetString(bf7)
                    ' txthidecustom ends with the literal Does not end with query text.
                    txthidecustom.Text() = convert7
                Catch ex As Exception
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf operatorText = "End with" Then
                Try
                    con = New SqlConnection(txthidecnn.Text)
                    'OPEN CONNECTION
                    con.Open()
                    ' The positive form of the previous branch: LIKE with a leading wildcard.
                    Dim scan8 As String = "SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & ExistingTableName(con) & "where" & QuotedColumn() & "like" & " " & "@valor"
                    'to store the query
                    Dim da8 As New SqlDataAdapter(scan8, con)
                    ' The pattern is %value, so ab matches entries such as cab or ab.
                    da8.SelectCommand.Parameters.AddWithValue("@valor", "%" & txtvalor.Text)
                    'to store connection and query 
                    ds.Clear()
                    ' Fill goes into the cleared Customtable.
                    da8.Fill(ds, "Customtable")
                    'to fill data from database into dataset

                    con.Close()
                    'CLOSE CONNECTION
                    Dim dt As DataTable
                    dt = ds.Tables(0)
                    'to retrieve table
                    dgv1.DataSource = dt
                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim savedata8 As String
                    savedata8 = Nothing
                    Dim stbin8 As New StringBuilder
                    ' The literal copy carries LIKE with '%value'.
                    For Each ascii8 As Byte In Encoding.ASCII.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where" & QuotedColumn() & "like" & " " & "'%" & txtvalor.Text.Replace("'", "''") & "'")
                        stbin8.Append(System.Convert.ToString(ascii8, 2).PadLeft(8, "0"c))
                        stbin8.Append(" ")
                    Next
                    savedata8 = stbin8.ToString.Substring(0, stbin8.ToString.Length - 0)
                    txthidecustom.Text = savedata8
                    Using writetxtbin As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                        writetxtbin.Write(txthidecustom.Text.ToCharArray)
                        writetxtbin.Close()
                    End Using

                    Dim convert8 As String
                    convert8 = Nothing
                    Dim binarytocode8 As String = Regex.Replace(txthidecustom.Text, "[^01]", "")
                    ' Same array-size rule as the other branches.
                    Dim bf8 As Byte() = New Byte(CType(binarytocode8.Length / 8 - 1, Integer)) {}
                    For x As Integer = 0 To bf8.Length - 1
                        bf8(x) = System.Convert.ToByte(binarytocode8.Substring(x * 8, 8), 2)
                    Next
                    convert8 = Encoding.ASCII.GetString(bf8)
                    ' txthidecustom ends with the literal End with query text.
                    txthidecustom.Text() = convert8
                Catch ex As Exception
                    con.Close()
                    ' This is the last operator branch. Its errors are reported the same way, and
                    ' anything outside the branches goes to the silent outer Catch.
                    MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
