' Runs a filtered search on one table and shows the matching rows in the grid. The operator picked
' in ComboBox2 chooses one of eight branches. Each branch builds a SELECT DISTINCT on the column
' picked in ComboBox1, with the text in txtvalor bound as @valor and wrapped in % wildcards as the
' operator needs. The result goes into the shared dataset ds and is bound through BindingSource1
' to dgv1 and BindingNavigator1. A literal form of the same query is then written as
' space-separated 8-bit binary to a file under My settings\Custom, and read back and decoded into
' txthidecustom; the connection string and table name come from the hidden boxes txthidecnn and
' txthidetable.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Partial Public Class frmCustomView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments. It reads all input from form controls and writes its results to the
    ''' grid, the hidden txthidecustom box and the settings file. Operator text that matches none of
    ''' the eight strings does nothing, because the If chain has no Else.
    ''' </summary>
    Private Sub st()
        ' The outer handler catches without any message. It covers reading ComboBox2: with no
        ' operator selected, SelectedItem is Nothing, ToString throws, and the sub returns
        ' silently. Failures inside a branch go to that branch's own handler instead.
        Try
            Dim operatorText As String
            operatorText = ComboBox2.SelectedItem.ToString
            ' Each test compares against the exact item text, so renaming an item in ComboBox2
            ' means changing the matching string here.
            If operatorText = "Begins with" Then

                Try
                    Dim query As String
                    Dim da As SqlDataAdapter
                    Dim dt As DataTable
                    ' Every search makes a new connection from the hidden connection string and
                    ' stores it in the shared con field, so the handler below can close it.
                    con = New SqlClient.SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Only the column name is escaped. Doubling ] keeps a name such as a]b inside
                    ' its brackets as [a]]b]. The table name is inserted as typed, and the search
                    ' value goes in only through @valor.
                    query = "SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "like @valor"
                    da = New SqlDataAdapter(query, con)
                    ' Begins with appends a single %, so LIKE matches any tail: typing Smi sends
                    ' Smi%, which matches Smith and Smits. A % or _ typed into txtvalor still acts
                    ' as a LIKE wildcard.
                    da.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text & "%")
                    ' Clear removes the rows of every table in ds but keeps the tables and their
                    ' columns. Fill then adds the new rows to the existing Customtable rather than
                    ' piling them onto the previous result.
                    ds.Clear()
                    ' Fill leaves the connection in the state it found it, which here is open, so
                    ' Close below is what ends it.
                    da.Fill(ds, "Customtable")
                    con.Close()
                    ' Tables(0) is read rather than the table by name; the two are the same as
                    ' long as Customtable is the first table in ds.
                    dt = ds.Tables(0)
                    dgv1.DataSource = dt

                    ' Rebinding the grid through BindingSource1 lets the navigator and the grid
                    ' share one current row; it replaces the direct binding set just above.
                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim B As Byte
                    Dim binaryText As String = Nothing
                    Dim BinaryData As New StringBuilder
                    ' Rebuilds the same query with the value written as a quoted literal instead
                    ' of a parameter. Single quotes are doubled, so O'Brien becomes 'O''Brien'.
                    ' ASCII encoding turns any non-ASCII character into ?, so such characters do
                    ' not survive into the file or the decoded text.
                    For Each B In System.Text.Encoding.ASCII.GetBytes("SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "like '" & txtvalor.Text.Replace("'", "''") & "%" & "'")
                        ' Each byte becomes eight binary digits. S is 83, Convert gives 1010011,
                        ' and PadLeft restores the leading zero to make 01010011.
                        BinaryData.Append(Convert.ToString(B, 2).PadLeft(8, "0"))
                        ' A space follows every byte, the last one included.
                        BinaryData.Append(" ")
                    Next

                    ' Subtracting zero keeps the whole string, so the trailing space stays.
                    binaryText = BinaryData.ToString.Substring(0, BinaryData.ToString.Length() - 0)

                    txthidecustom.Text = binaryText
                    ' The path is relative, so it resolves against the process's current
                    ' directory. The My settings\Custom folder must already exist there, or the
                    ' constructor throws and the handler below reports it. An existing file is
                    ' overwritten.
                    Dim sw As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                    Using sw
                        ' Only binary digits and spaces are written; the file never holds the
                        ' readable query.
                        sw.Write(txthidecustom.Text.ToCharArray)
                        sw.Close()
                    End Using

                    '====START======

                    Dim binstr As String = Nothing
                    ' Decoding starts from the box, not from BinaryData. Stripping every character
                    ' but 0 and 1 removes the separators and leaves a run whose length is a
                    ' multiple of eight.
                    binstr = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")
                    ' VB's / gives a Double, and VB arrays take an upper bound. For 3 bytes, 24
                    ' digits give 24/8 - 1 = 2, which makes three elements.
                    Dim bytes((binstr.Length / 8) - 1) As Byte
                    Dim i As Integer

                    For i = 0 To bytes.Length - 1
                        ' Byte i is read in base 2 from digits i*8 through i*8+7, which undoes the
                        ' encoding above.
                        bytes(i) = Convert.ToByte(binstr.Substring(i * 8, 8), 2)

                    Next

                    Dim decodedQuery As String = Nothing
                    ' From here on txthidecustom holds the readable literal query, while the file
                    ' keeps the binary form.
                    decodedQuery = System.Text.Encoding.ASCII.GetString(bytes)
                    txthidecustom.Text = decodedQuery
                    '====END========

                Catch ex As Exception
                    ' Any failure in this branch, including a missing column selection, a bad
                    ' connection string or a file error, lands here. The connection is closed
                    ' first, since a failure may come before Close.
                    con.Close()
                    ' Binding happens before the file write. A file error therefore still leaves
                    ' the new rows in the grid, with txthidecustom holding the binary text rather
                    ' than the decoded query.
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf operatorText = "Contains" Then
                Try
                    Dim query As String
                    Dim da As SqlDataAdapter
                    Dim dt As DataTable
                    ' Same steps as Begins with; only the pattern given to @valor and the literal
                    ' rebuilt below differ.
                    con = New SqlClient.SqlConnection(txthidecnn.Text)
                    con.Open()
                    query = "SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "like @valor"
                    da = New SqlDataAdapter(query, con)
                    ' Contains puts % on both sides: abc is sent as %abc% and matches abc anywhere
                    ' in the column. An empty box sends %%, which matches every non-null value.
                    da.SelectCommand.Parameters.AddWithValue("@valor", "%" & txtvalor.Text & "%")
                    ds.Clear()
                    da.Fill(ds, "Customtable")
                    con.Close()
                    dt = ds.Tables(0)
                    dgv1.DataSource = dt

                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim B As Byte
                    Dim binaryText As String = Nothing
                    Dim BinaryData As New StringBuilder
                    ' The literal carries both wildcards, '%abc%', matching the parameter sent
                    ' above.
                    For Each B In System.Text.Encoding.ASCII.GetBytes("SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "like '%" & txtvalor.Text.Replace("'", "''") & "%" & "'")
                        BinaryData.Append(Convert.ToString(B, 2).PadLeft(8, "0"))
                        BinaryData.Append(" ")
                    Next

                    ' As in the first branch, the trailing space after the last byte is kept.
                    binaryText = BinaryData.ToString.Substring(0, BinaryData.ToString.Length() - 0)

                    txthidecustom.Text = binaryText
                    Dim sw As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                    Using sw
                        sw.Write(txthidecustom.Text.ToCharArray)
                        sw.Close()
                    End Using

                    '====START======

                    Dim binstr As String = Nothing
                    ' The separators are stripped again before regrouping the digits in eights.
                    binstr = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")
                    Dim bytes((binstr.Length / 8) - 1) As Byte
                    Dim i As Integer

                    For i = 0 To bytes.Length - 1
                        bytes(i) = Convert.ToByte(binstr.Substring(i * 8, 8), 2)

                    Next

                    Dim decodedQuery As String = Nothing
                    decodedQuery = System.Text.Encoding.ASCII.GetString(bytes)
                    txthidecustom.Text = decodedQuery
                    '====END========

                Catch ex As Exception
                    ' Closing here also covers an Open that failed. The message is shown and
                    ' control returns to the outer Try without rethrowing.
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf operatorText = "Equals" Then

                Try

                    Dim query As String
                    Dim da As SqlDataAdapter
                    Dim dt As DataTable
                    con = New SqlClient.SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Equals still uses LIKE, not =. With no wildcard added, the whole value must
                    ' match, but a % or _ the user types still acts as a wildcard, so 10% matches
                    ' any value starting with 10.
                    query = "SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "like @valor"
                    da = New SqlDataAdapter(query, con)
                    ' The value is passed unchanged. AddWithValue infers a string parameter from
                    ' the String.
                    da.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                    ds.Clear()
                    da.Fill(ds, "Customtable")
                    con.Close()
                    dt = ds.Tables(0)
                    dgv1.DataSource = dt

                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim B As Byte
                    Dim binaryText As String = Nothing
                    Dim BinaryData As New StringBuilder
                    ' The literal has no % at all, mirroring the parameter.
                    For Each B In System.Text.Encoding.ASCII.GetBytes("SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "like '" & txtvalor.Text.Replace("'", "''") & "'")
                        BinaryData.Append(Convert.ToString(B, 2).PadLeft(8, "0"))
                        BinaryData.Append(" ")
                    Next

                    binaryText = BinaryData.ToString.Substring(0, BinaryData.ToString.Length() - 0)

                    txthidecustom.Text = binaryText
                    ' The same file is rewritten by every branch, so it holds only the most recent
                    ' search.
                    Dim sw As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                    Using sw
                        sw.Write(txthidecustom.Text.ToCharArray)
                        sw.Close()
                    End Using

                    '====START======

                    Dim binstr As String = Nothing
                    binstr = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")
                    Dim bytes((binstr.Length / 8) - 1) As Byte
                    Dim i As Integer

                    For i = 0 To bytes.Length - 1
                        bytes(i) = Convert.ToByte(binstr.Substring(i * 8, 8), 2)

                    Next

                    Dim decodedQuery As String = Nothing
                    decodedQuery = System.Text.Encoding.ASCII.GetString(bytes)
                    txthidecustom.Text = decodedQuery
                    '====END========

                Catch ex As Exception
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf operatorText = "Do not Equal" Then
                Try
                    Dim query As String
                    Dim da As SqlDataAdapter
                    Dim dt As DataTable
                    con = New SqlClient.SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' This is the only branch using <> instead of LIKE, so % and _ in the value
                    ' are ordinary characters here. Rows where the column is NULL are not
                    ' returned, because <> against NULL is not true.
                    query = "SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "<> @valor"
                    da = New SqlDataAdapter(query, con)
                    ' The value is passed exactly as typed, with no wildcard added.
                    da.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                    ds.Clear()
                    da.Fill(ds, "Customtable")
                    con.Close()
                    dt = ds.Tables(0)
                    dgv1.DataSource = dt

                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim B As Byte
                    Dim binaryText As String = Nothing
                    Dim BinaryData As New StringBuilder
                    ' The literal keeps <> so the stored query matches the one that ran.
                    For Each B In System.Text.Encoding.ASCII.GetBytes("SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "<> '" & txtvalor.Text.Replace("'", "''") & "'")
                        BinaryData.Append(Convert.ToString(B, 2).PadLeft(8, "0"))
                        BinaryData.Append(" ")
                    Next

                    binaryText = BinaryData.ToString.Substring(0, BinaryData.ToString.Length() - 0)

                    txthidecustom.Text = binaryText
                    Dim sw As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                    Using sw
                        sw.Write(txthidecustom.Text.ToCharArray)
                        sw.Close()
                    End Using

                    '====START======

                    Dim binstr As String = Nothing
                    binstr = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")
                    Dim bytes((binstr.Length / 8) - 1) As Byte
                    Dim i As Integer

                    For i = 0 To bytes.Length - 1
                        bytes(i) = Convert.ToByte(binstr.Substring(i * 8, 8), 2)

                    Next

                    Dim decodedQuery As String = Nothing
                    decodedQuery = System.Text.Encoding.ASCII.GetString(bytes)
                    txthidecustom.Text = decodedQuery
                    '====END========

                Catch ex As Exception
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try

            ElseIf operatorText = "Does not Contain" Then
                Try
                    Dim query As String
                    Dim da As SqlDataAdapter
                    Dim dt As DataTable
                    con = New SqlClient.SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' NOT LIKE with %value% keeps the rows whose column lacks the text anywhere;
                    ' NULL values are left out, as with LIKE.
                    query = "SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "not like @valor"
                    da = New SqlDataAdapter(query, con)
                    ' An empty box sends %%, which every non-null value matches, so NOT LIKE then
                    ' returns no rows.
                    da.SelectCommand.Parameters.AddWithValue("@valor", "%" & txtvalor.Text & "%")
                    ds.Clear()
                    da.Fill(ds, "Customtable")
                    con.Close()
                    dt = ds.Tables(0)
                    dgv1.DataSource = dt

                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim B As Byte
                    Dim binaryText As String = Nothing
                    Dim BinaryData As New StringBuilder
                    ' The literal mirrors the parameter with '%value%' after not like.
                    For Each B In System.Text.Encoding.ASCII.GetBytes("SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "not like '%" & txtvalor.Text.Replace("'", "''") & "%" & "'")
                        BinaryData.Append(Convert.ToString(B, 2).PadLeft(8, "0"))
                        BinaryData.Append(" ")
                    Next

                    binaryText = BinaryData.ToString.Substring(0, BinaryData.ToString.Length() - 0)

                    txthidecustom.Text = binaryText
                    Dim sw As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                    Using sw
                        sw.Write(txthidecustom.Text.ToCharArray)
                        sw.Close()
                    End Using

                    '====START======

                    Dim binstr As String = Nothing
                    binstr = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")
                    Dim bytes((binstr.Length / 8) - 1) As Byte
                    Dim i As Integer

                    For i = 0 To bytes.Length - 1
                        bytes(i) = Convert.ToByte(binstr.Substring(i * 8, 8), 2)

                    Next

                    Dim decodedQuery As String = Nothing
                    decodedQuery = System.Text.Encoding.ASCII.GetString(bytes)
                    txthidecustom.Text = decodedQuery
                    '====END========

                Catch ex As Exception
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf operatorText = "Does not Begin with" Then
                Try
                    Dim query As String
                    Dim da As SqlDataAdapter
                    Dim dt As DataTable
                    con = New SqlClient.SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' The pattern is value% under NOT LIKE: typing Smi drops Smith but keeps John
                    ' Smith.
                    query = "SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "not like @valor"
                    da = New SqlDataAdapter(query, con)
                    ' Only a trailing % is added, the same as Begins with.
                    da.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text & "%")
                    ds.Clear()
                    da.Fill(ds, "Customtable")
                    con.Close()
                    dt = ds.Tables(0)
                    dgv1.DataSource = dt

                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim B As Byte
                    Dim binaryText As String = Nothing
                    Dim BinaryData As New StringBuilder
                    ' The literal keeps the trailing % and doubles any single quote in the value.
                    For Each B In System.Text.Encoding.ASCII.GetBytes("SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "not like '" & txtvalor.Text.Replace("'", "''") & "%" & "'")
                        BinaryData.Append(Convert.ToString(B, 2).PadLeft(8, "0"))
                        BinaryData.Append(" ")
                    Next

                    binaryText = BinaryData.ToString.Substring(0, BinaryData.ToString.Length() - 0)

                    txthidecustom.Text = binaryText
                    Dim sw As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                    Using sw
                        sw.Write(txthidecustom.Text.ToCharArray)
                        sw.Close()
                    End Using

                    '====START======

                    Dim binstr As String = Nothing
                    binstr = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")
                    Dim bytes((binstr.Length / 8) - 1) As Byte
                    Dim i As Integer

                    For i = 0 To bytes.Length - 1
                        bytes(i) = Convert.ToByte(binstr.Substring(i * 8, 8), 2)

                    Next

                    Dim decodedQuery As String = Nothing
                    decodedQuery = System.Text.Encoding.ASCII.GetString(bytes)
                    txthidecustom.Text = decodedQuery
                    '====END========

                Catch ex As Exception
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf operatorText = "Does not end with" Then
                Try
                    Dim query As String
                    Dim da As SqlDataAdapter
                    Dim dt As DataTable
                    con = New SqlClient.SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Only a leading % is used here: typing son excludes Wilson but keeps Sonia.
                    query = "SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "not like @valor"
                    da = New SqlDataAdapter(query, con)
                    da.SelectCommand.Parameters.AddWithValue("@valor", "%" & txtvalor.Text)
                    ds.Clear()
                    da.Fill(ds, "Customtable")
                    con.Close()
                    dt = ds.Tables(0)
                    dgv1.DataSource = dt

                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim B As Byte
                    Dim binaryText As String = Nothing
                    Dim BinaryData As New StringBuilder
                    ' The literal starts with '% and has no trailing wildcard, matching the
                    ' parameter.
                    For Each B In System.Text.Encoding.ASCII.GetBytes("SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "not like '%" & txtvalor.Text.Replace("'", "''") & "'")
                        BinaryData.Append(Convert.ToString(B, 2).PadLeft(8, "0"))
                        BinaryData.Append(" ")
                    Next

                    binaryText = BinaryData.ToString.Substring(0, BinaryData.ToString.Length() - 0)

                    txthidecustom.Text = binaryText
                    Dim sw As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                    Using sw
                        sw.Write(txthidecustom.Text.ToCharArray)
                        sw.Close()
                    End Using

                    '====START======

                    Dim binstr As String = Nothing
                    binstr = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")
                    Dim bytes((binstr.Length / 8) - 1) As Byte
                    Dim i As Integer

                    For i = 0 To bytes.Length - 1
                        bytes(i) = Convert.ToByte(binstr.Substring(i * 8, 8), 2)

                    Next

                    Dim decodedQuery As String = Nothing
                    decodedQuery = System.Text.Encoding.ASCII.GetString(bytes)
                    txthidecustom.Text = decodedQuery
                    '====END========

                Catch ex As Exception
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            ElseIf operatorText = "End with" Then
                Try
                    Dim query As String
                    Dim da As SqlDataAdapter
                    Dim dt As DataTable
                    con = New SqlClient.SqlConnection(txthidecnn.Text)
                    con.Open()
                    ' Same pattern as the previous branch but with LIKE, so son matches Wilson and
                    ' Dawson.
                    query = "SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "like @valor"
                    da = New SqlDataAdapter(query, con)
                    ' Only a leading % is added, so the value must sit at the very end of the
                    ' column.
                    da.SelectCommand.Parameters.AddWithValue("@valor", "%" & txtvalor.Text)
                    ds.Clear()
                    da.Fill(ds, "Customtable")
                    con.Close()
                    dt = ds.Tables(0)
                    dgv1.DataSource = dt


                    BindingSource1.DataSource = dt
                    BindingNavigator1.BindingSource = BindingSource1
                    dgv1.DataSource = BindingSource1

                    Dim B As Byte
                    Dim binaryText As String = Nothing
                    Dim BinaryData As New StringBuilder
                    ' The literal ends right after the value, with no trailing %.
                    For Each B In System.Text.Encoding.ASCII.GetBytes("SELECT DISTINCT * FROM " + txthidetable.Text & "where" & "[" & ComboBox1.SelectedItem.ToString.Replace("]", "]]") & "]" & "like '%" & txtvalor.Text.Replace("'", "''") & "'")
                        BinaryData.Append(Convert.ToString(B, 2).PadLeft(8, "0"))
                        BinaryData.Append(" ")
                    Next

                    binaryText = BinaryData.ToString.Substring(0, BinaryData.ToString.Length() - 0)

                    txthidecustom.Text = binaryText
                    Dim sw As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                    Using sw
                        sw.Write(txthidecustom.Text.ToCharArray)
                        sw.Close()
                    End Using

                    '====START======

                    Dim binstr As String = Nothing
                    binstr = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")
                    Dim bytes((binstr.Length / 8) - 1) As Byte
                    Dim i As Integer

                    For i = 0 To bytes.Length - 1
                        bytes(i) = Convert.ToByte(binstr.Substring(i * 8, 8), 2)

                    Next

                    Dim decodedQuery As String = Nothing
                    decodedQuery = System.Text.Encoding.ASCII.GetString(bytes)
                    txthidecustom.Text = decodedQuery
                    '====END========


                Catch ex As Exception
                    ' This is the last branch. Any other operator text passes through End If with
                    ' nothing done.
                    con.Close()
                    MsgBox("Avdanced search cannot be performed" + vbNewLine + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub
End Class
