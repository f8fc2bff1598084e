' Runs a time-of-day search against a SQL Server table and shows the matching rows in the grid.
' hour reads the search column from ComboBox1, the mode from ComboBox2 and the bound from
' txtvalor, and takes the connection string and table name from hidden text boxes. Each mode
' refills the shared data set ds and rebinds dgv1 and BindingNavigator1 through BindingSource1. It
' then saves a copy of the query, with the bound written in as a literal, to a settings file as
' space-separated binary, and decodes that binary back into readable text in txthidecustom.
' ColumnName and ValueLiteral supply the quoted column and literal that the query text and that
' copy need.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Text

Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Math


Partial Public Class frmCustomView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each closing bracket so the name stays inside the [ ] delimiters the callers put
    ''' around it; a column named a]b becomes [a]]b]. When ComboBox1 has no selection, SelectedItem
    ''' is Nothing and ToString throws.
    ''' </summary>
    Private Function ColumnName() As String
        Return ComboBox1.SelectedItem.ToString().Replace("]", "]]")
    End Function

    Private Function ValueLiteral() As String
        Return txtvalor.Text.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Each Case repeats the same steps: open, fill, bind, save the binary copy, decode it. A
    ''' change to one mode usually has to be repeated in all five.
    ''' </summary>
    Private Sub hour()
        Try


            ' A missing selection throws here and is caught by the outer Try, which shows the
            ' message. Text that matches no Case runs no query and leaves the grid unchanged.
            Select Case ComboBox2.SelectedItem.ToString
                ' Matches rows whose column equals the server's current time of day; converting
                ' getdate() to time drops the date part, so only the clock time is compared.
                Case "Now"
                    Try

                        ' con is a form-level field shared by every case, so the Catch below can
                        ' close whichever connection this case opened.
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim sqlstr As String

                        ' This mode needs no bound, so txtvalor is not read and no parameter is
                        ' added.
                        sqlstr = "SELECT DISTINCT * FROM " & txthidetable.Text & "where [" & ColumnName() & "]= Convert(time, getdate())"

                        Dim da As SqlDataAdapter

                        da = New SqlDataAdapter(sqlstr, con)
                        ' Clearing the rows first makes each search replace the previous result
                        ' instead of adding to the Customtable rows already in ds.
                        ds.Clear()

                        ' The connection was opened explicitly, so Fill leaves it open; that is
                        ' why it is closed on the next line.
                        da.Fill(ds, "Customtable")
                        con.Close()

                        ' Tables(0) is the Customtable filled above as long as it is the first
                        ' table in ds.
                        Dim dst As DataTable = ds.Tables(0)
                        dgv1.DataSource = dst
                        BindingSource1.DataSource = dst
                        BindingNavigator1.BindingSource = BindingSource1
                        ' The final binding goes through BindingSource1, replacing the direct
                        ' assignment above, so the grid and the navigator share one current row.
                        dgv1.DataSource = BindingSource1

                        '.ini
                        Dim Display_Text As String = Nothing
                        'convert string to Binary
                        Dim i As Byte
                        ' Each ASCII byte of the query becomes eight binary digits followed by a
                        ' space, e.g. "SE" gives 83 and 69, written as "01010011 01000101 ". ASCII
                        ' encoding turns any non-ASCII character into '?'.
                        Dim binarySingleString As New StringBuilder

                        ' Loop through each byte
                        For Each i In System.Text.Encoding.ASCII.GetBytes(("SELECT DISTINCT * FROM " & txthidetable.Text & "where [" & ColumnName() & "]= Convert(time, getdate())"))
                            ' Convert the number to the string of binary digits
                            binarySingleString.Append(Convert.ToString(i, 2).PadLeft(8, "0"))

                            ' Add a space after each byte
                            binarySingleString.Append(" ")
                        Next

                        ' Subtracting 0 keeps the whole string, including the space after the last
                        ' byte.
                        Display_Text = binarySingleString.ToString.Substring(0, binarySingleString.ToString.Length - 0)
                        'Original string to binary
                        txthidecustom.Text = Display_Text
                        'ini
                        Using outfile As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            ' The path is relative to the current working directory, and the My
                            ' settings\Custom folder must exist; otherwise StreamWriter throws and
                            ' the Catch shows the message after the grid has already been
                            ' refreshed. Each search overwrites the file.
                            outfile.Write(txthidecustom.Text.ToCharArray)
                            outfile.Close()
                        End Using


                        ' Decoding removes the spaces and leaves a multiple of eight digits; for a
                        ' 3-character query, 24 digits give an upper bound of 24 / 8 - 1 = 2,
                        ' which is three bytes.
                        Dim Display_Text_2 As String = Nothing
                        'convert binary to original 
                        Dim str As String = Regex.Replace(txthidecustom.Text, "[^01]", "")  'Textbox1: A tes 01000001 , B tes 01000010 , C tes 01000011 ...(binary)

                        Dim exactBytes As Byte() = New Byte(str.Length / 8 - 1) {}
                        For i2 = 0 To exactBytes.Length - 1
                            ' Each eight-digit slice is read in base 2 back into one byte, so the
                            ' result equals the encoded query text, with any '?' substitutions
                            ' kept.
                            exactBytes(i2) = Convert.ToByte(str.Substring((i2 * 8), 8), 2)
                        Next
                        Display_Text_2 = System.Text.Encoding.ASCII.GetString(exactBytes)
                        ' After this line txthidecustom holds the readable query text, not the
                        ' binary form written to the file.
                        txthidecustom.Text = Display_Text_2
                    Catch ex As Exception
                        ' Reached for connection, query, conversion or file errors. The connection
                        ' is closed on this path too.
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")

                    End Try
                ' Keeps rows from the current time up to the bound, both ends included. At 09:00
                ' with a bound of 17:30, rows from 09:00 to 17:30 match; a bound earlier than now
                ' leaves the grid empty.
                Case "Now To (x)"
                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim sqlstr As String

                        ' The bound reaches the server through @valor rather than being spliced
                        ' into the text.
                        sqlstr = "SELECT DISTINCT * FROM " & txthidetable.Text & "where [" & ColumnName() & "]>= Convert(time, getdate()) and [" & ColumnName() & "] <= @valor"

                        Dim da As SqlDataAdapter

                        da = New SqlDataAdapter(sqlstr, con)
                        ' AddWithValue types the parameter from the .NET String, so it is sent as
                        ' nvarchar and SQL Server converts it for the comparison. Text that does
                        ' not convert to the column's type fails in Fill and ends in the Catch
                        ' below.
                        da.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()

                        da.Fill(ds, "Customtable")
                        con.Close()

                        Dim dst As DataTable = ds.Tables(0)
                        dgv1.DataSource = dst
                        BindingSource1.DataSource = dst
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1

                        '.ini
                        Dim Display_Text As String = Nothing
                        'convert string to Binary
                        Dim i As Byte
                        ' The encoded copy differs from the executed query: in place of @valor,
                        ' the bound is written in as a quoted literal by ValueLiteral, so the
                        ' saved text needs no parameter.
                        Dim binarySingleString As New StringBuilder

                        ' Loop through each byte
                        For Each i In System.Text.Encoding.ASCII.GetBytes(("SELECT DISTINCT * FROM " & txthidetable.Text & "where [" & ColumnName() & "]>= Convert(time, getdate()) and [" & ColumnName() & "] <= '" & ValueLiteral() & "'"))
                            ' Convert the number to the string of binary digits
                            binarySingleString.Append(Convert.ToString(i, 2).PadLeft(8, "0"))

                            ' Add a space after each byte
                            binarySingleString.Append(" ")
                        Next

                        Display_Text = binarySingleString.ToString.Substring(0, binarySingleString.ToString.Length - 0)
                        'Original string to binary
                        txthidecustom.Text = Display_Text
                        'ini
                        Using outfile As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            outfile.Write(txthidecustom.Text.ToCharArray)
                            outfile.Close()
                        End Using


                        Dim Display_Text_2 As String = Nothing
                        'convert binary to original 
                        Dim str As String = Regex.Replace(txthidecustom.Text, "[^01]", "")  'Textbox1: A tes 01000001 , B tes 01000010 , C tes 01000011 ...(binary)

                        ' Same decoding as the "Now" case; the eight-digit grouping holds because
                        ' the encoder pads every byte.
                        Dim exactBytes As Byte() = New Byte(str.Length / 8 - 1) {}
                        For i2 = 0 To exactBytes.Length - 1
                            exactBytes(i2) = Convert.ToByte(str.Substring((i2 * 8), 8), 2)
                        Next
                        Display_Text_2 = System.Text.Encoding.ASCII.GetString(exactBytes)
                        txthidecustom.Text = Display_Text_2
                    Catch ex As Exception
                        ' As in the other modes, a failure at any stage shows the same message.
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")

                    End Try

                ' Keeps rows from the bound up to the current time. With a bound of 08:00 at
                ' 12:00, rows from 08:00 to 12:00 match; a bound later than now yields no rows.
                Case "From (x) To Now"
                    Try

                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim sqlstr As String

                        ' Same shape as "Now To (x)" with the operators swapped, so the current
                        ' time is the upper limit and @valor the lower one.
                        sqlstr = "SELECT DISTINCT * FROM " & txthidetable.Text & "where [" & ColumnName() & "]<= Convert(time, getdate()) and [" & ColumnName() & "] >= @valor"

                        Dim da As SqlDataAdapter

                        da = New SqlDataAdapter(sqlstr, con)
                        da.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()

                        da.Fill(ds, "Customtable")
                        con.Close()

                        Dim dst As DataTable = ds.Tables(0)
                        dgv1.DataSource = dst
                        BindingSource1.DataSource = dst
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1

                        '.ini
                        Dim Display_Text As String = Nothing
                        'convert string to Binary
                        Dim i As Byte
                        ' The saved copy keeps the same >= comparison as the executed query, with
                        ' the bound written in as a literal.
                        Dim binarySingleString As New StringBuilder

                        ' Loop through each byte
                        For Each i In System.Text.Encoding.ASCII.GetBytes(("SELECT DISTINCT * FROM " & txthidetable.Text & "where [" & ColumnName() & "]<= Convert(time, getdate()) and [" & ColumnName() & "] >= '" & ValueLiteral() & "'"))
                            ' Convert the number to the string of binary digits
                            binarySingleString.Append(Convert.ToString(i, 2).PadLeft(8, "0"))

                            ' Add a space after each byte
                            binarySingleString.Append(" ")
                        Next

                        Display_Text = binarySingleString.ToString.Substring(0, binarySingleString.ToString.Length - 0)
                        'Original string to binary
                        txthidecustom.Text = Display_Text
                        'ini
                        Using outfile As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            outfile.Write(txthidecustom.Text.ToCharArray)
                            outfile.Close()
                        End Using


                        Dim Display_Text_2 As String = Nothing
                        'convert binary to original 
                        Dim str As String = Regex.Replace(txthidecustom.Text, "[^01]", "")  'Textbox1: A tes 01000001 , B tes 01000010 , C tes 01000011 ...(binary)

                        Dim exactBytes As Byte() = New Byte(str.Length / 8 - 1) {}
                        For i2 = 0 To exactBytes.Length - 1
                            exactBytes(i2) = Convert.ToByte(str.Substring((i2 * 8), 8), 2)
                        Next
                        Display_Text_2 = System.Text.Encoding.ASCII.GetString(exactBytes)
                        txthidecustom.Text = Display_Text_2
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")

                    End Try
                ' Keeps every row from the start of the day up to and including the bound, except
                ' a row equal to the current time. A bound of 10:00 keeps 00:00 through 10:00
                ' minus that one instant.
                Case "From End To (x)"
                    Try

                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim sqlstr As String

                        ' The <> test against the current time is the only thing that differs from
                        ' a plain upper-bound search.
                        sqlstr = "SELECT DISTINCT * FROM " & txthidetable.Text & "where [" & ColumnName() & "]<> Convert(time, getdate()) and [" & ColumnName() & "] <= @valor"

                        Dim da As SqlDataAdapter

                        da = New SqlDataAdapter(sqlstr, con)
                        da.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()

                        da.Fill(ds, "Customtable")
                        con.Close()

                        Dim dst As DataTable = ds.Tables(0)
                        dgv1.DataSource = dst
                        BindingSource1.DataSource = dst
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1

                        '.ini
                        Dim Display_Text As String = Nothing
                        'convert string to Binary
                        Dim i As Byte
                        ' The saved copy uses <= with the literal bound, matching the executed
                        ' comparison.
                        Dim binarySingleString As New StringBuilder

                        ' Loop through each byte
                        For Each i In System.Text.Encoding.ASCII.GetBytes(("SELECT DISTINCT * FROM " & txthidetable.Text & "where [" & ColumnName() & "]<> Convert(time, getdate()) and [" & ColumnName() & "] <= '" & ValueLiteral() & "'"))
                            ' Convert the number to the string of binary digits
                            binarySingleString.Append(Convert.ToString(i, 2).PadLeft(8, "0"))

                            ' Add a space after each byte
                            binarySingleString.Append(" ")
                        Next

                        Display_Text = binarySingleString.ToString.Substring(0, binarySingleString.ToString.Length - 0)
                        'Original string to binary
                        txthidecustom.Text = Display_Text
                        'ini
                        Using outfile As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            outfile.Write(txthidecustom.Text.ToCharArray)
                            outfile.Close()
                        End Using


                        Dim Display_Text_2 As String = Nothing
                        'convert binary to original 
                        Dim str As String = Regex.Replace(txthidecustom.Text, "[^01]", "")  'Textbox1: A tes 01000001 , B tes 01000010 , C tes 01000011 ...(binary)

                        Dim exactBytes As Byte() = New Byte(str.Length / 8 - 1) {}
                        For i2 = 0 To exactBytes.Length - 1
                            exactBytes(i2) = Convert.ToByte(str.Substring((i2 * 8), 8), 2)
                        Next
                        Display_Text_2 = System.Text.Encoding.ASCII.GetString(exactBytes)
                        txthidecustom.Text = Display_Text_2
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")

                    End Try

                ' Keeps rows from the bound to the end of the day, minus one equal to the current
                ' time. A bound of 18:00 keeps 18:00 through the day's last time value.
                Case "From (x) To End"
                    Try

                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim sqlstr As String

                        ' Mirrors "From End To (x)" with >= in place of <=.
                        sqlstr = "SELECT DISTINCT * FROM " & txthidetable.Text & "where [" & ColumnName() & "]<> Convert(time, getdate()) and [" & ColumnName() & "] >= @valor"

                        Dim da As SqlDataAdapter

                        da = New SqlDataAdapter(sqlstr, con)
                        da.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()

                        da.Fill(ds, "Customtable")
                        con.Close()

                        Dim dst As DataTable = ds.Tables(0)
                        dgv1.DataSource = dst
                        BindingSource1.DataSource = dst
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1

                        '.ini
                        Dim Display_Text As String = Nothing
                        'convert string to Binary
                        Dim i As Byte
                        ' The saved copy uses >= with the literal bound, matching the executed
                        ' query.
                        Dim binarySingleString As New StringBuilder

                        ' Loop through each byte
                        For Each i In System.Text.Encoding.ASCII.GetBytes(("SELECT DISTINCT * FROM " & txthidetable.Text & "where [" & ColumnName() & "]<> Convert(time, getdate()) and [" & ColumnName() & "] >= '" & ValueLiteral() & "'"))
                            ' Convert the number to the string of binary digits
                            binarySingleString.Append(Convert.ToString(i, 2).PadLeft(8, "0"))

                            ' Add a space after each byte
                            binarySingleString.Append(" ")
                        Next

                        Display_Text = binarySingleString.ToString.Substring(0, binarySingleString.ToString.Length - 0)
                        'Original string to binary
                        txthidecustom.Text = Display_Text
                        'ini
                        Using outfile As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            outfile.Write(txthidecustom.Text.ToCharArray)
                            outfile.Close()
                        End Using


                        Dim Display_Text_2 As String = Nothing
                        'convert binary to original 
                        Dim str As String = Regex.Replace(txthidecustom.Text, "[^01]", "")  'Textbox1: A tes 01000001 , B tes 01000010 , C tes 01000011 ...(binary)

                        ' Same decoding as the other modes; txthidecustom ends with the readable
                        ' form of this mode's query.
                        Dim exactBytes As Byte() = New Byte(str.Length / 8 - 1) {}
                        For i2 = 0 To exactBytes.Length - 1
                            exactBytes(i2) = Convert.ToByte(str.Substring((i2 * 8), 8), 2)
                        Next
                        Display_Text_2 = System.Text.Encoding.ASCII.GetString(exactBytes)
                        txthidecustom.Text = Display_Text_2
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")

                    End Try

            End Select
        Catch ex As Exception
            ' Also receives any exception raised inside an inner Catch block, since those blocks
            ' have no handler of their own.
            MsgBox("Avdanced search cannot be performed" & vbNewLine & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
        End Try
    End Sub

End Class
