Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Text
Imports MySql.Data.MySqlClient

Partial Public Class frmCustomView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the advanced search chosen on the form. ComboBox2 gives the comparison operator,
    ''' ComboBox1 the column, cbotop the row limit, txthidetable the table, txthidecnn the SQL
    ''' Server connection string and txtvalor the value. Results go into ds and are shown through
    ''' BindingSource1, and a binary-encoded copy of a query text is saved to disk and decoded back
    ''' into txthidecustom.
    ''' </summary>
    Private Sub Opcbo()

        ' The outer Try catches what the inner ones do not, and shows the same message box. One
        ' case is ComboBox2 having no selection, where SelectedItem is Nothing and ToString
        ' throws. Another is an exception raised from inside an inner Catch.
        Try

            ' Each operator has its own branch. A value not listed here matches no Case and the
            ' method does nothing.
            Select Case (ComboBox2.SelectedItem.ToString())

                Case "="
                    ' Each branch runs a fixed sequence: open the connection, fill ds, bind the
                    ' grid, encode a query text to binary, write it to the settings file, then
                    ' decode it back into txthidecustom. A failure at any step jumps to the Catch
                    ' and skips the rest, so a failed file write leaves the grid already showing
                    ' the new rows.
                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim sql As String

                        ' The row limit, table and bracketed column come straight from the
                        ' controls into the text. Only the compared value goes through the @valor
                        ' parameter.
                        sql = "SELECT TOP " & cbotop.SelectedItem.ToString() & " * FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]= @valor"


                        Dim da As New SqlDataAdapter(sql, con)
                        ' AddWithValue infers NVarChar from the String, so typing 42 compares the
                        ' column with N'42' and SQL Server converts it to the column type.
                        da.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ' Clearing removes the rows of every table in ds, so Fill does not append
                        ' the new result to the previous search's rows.
                        ds.Clear()
                        ' Fill leaves the connection in the state it found it; since it was opened
                        ' above, it stays open until the explicit Close.
                        da.Fill(ds, "Customtable")
                        con.Close()
                        ' Reads the first table in ds, which is "Customtable" as long as ds holds
                        ' no other table.
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        ' The final DataSource is the BindingSource, so the grid and
                        ' BindingNavigator1 share one current row. The earlier assignment of dt is
                        ' replaced here.
                        dgv1.DataSource = BindingSource1


                        Dim str As String = Nothing
                        Dim sb As New StringBuilder
                        Dim ascii As Encoding = Encoding.ASCII

                        ' Each ASCII byte becomes eight binary digits plus a space, for example
                        ' "S" (83) gives "01010011 ". Encoding.ASCII turns any non-ASCII character
                        ' into "?" (63). This text begins with SELECT DISTINCT TOP and inserts
                        ' txtvalor unquoted, so it is not the same string as the sql executed
                        ' above.
                        For Each cp As Byte In ascii.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString() & " * FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]= " & txtvalor.Text & "")
                            sb.Append(Convert.ToString(cp, 2).PadLeft(8, "0"c))
                            sb.Append(" ")
                        Next

                        ' Substring from 0 with the full length returns the whole string, trailing
                        ' space included.
                        str = sb.ToString().Substring(0, sb.ToString().Length - 0)


                        txthidecustom.Text = str

                        ' The relative path resolves against the process's current directory. The
                        ' folder must exist, or the constructor throws and the Catch reports it.
                        ' The file is overwritten on every search, so it holds only the latest
                        ' query.
                        Dim File As New System.IO.StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")

                        Using (File)

                            ' Only the characters 0, 1 and space reach the file.
                            File.Write(txthidecustom.Text.ToCharArray())
                            File.Close()

                        End Using


                        Dim decodedData As String = Nothing

                        ' Decoding reverses the loop above. Dropping everything but 0 and 1
                        ' removes the separating spaces, leaving exactly eight digits per original
                        ' byte.
                        Dim binString As String = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")

                        ' The digit count is a multiple of eight, so the division is exact. A
                        ' 3-character text gives 24 digits, and 24/8 - 1 = 2 is the upper bound of
                        ' a three-byte array.
                        Dim byteArray As Byte() = New Byte(binString.Length / 8 - 1) {}
                        Dim i As Integer
                        For i = 0 To byteArray.Length - 1
                            ' Byte i is parsed in base 2 from the eight digits starting at i*8, so
                            ' "01010011" becomes 83 again.
                            byteArray(i) = Convert.ToByte(binString.Substring(i * 8, 8), 2)
                        Next
                        decodedData = Encoding.ASCII.GetString(byteArray)

                        ' From here on, txthidecustom holds the plain query text while the file
                        ' keeps the binary form.
                        txthidecustom.Text = decodedData

                        ' Return leaves the method on success, bypassing the later branches and
                        ' the outer handler.
                        Return
                    Catch ex As Exception
                        ' con is the form's shared connection. If New SqlConnection threw, con
                        ' still holds its earlier value. If that is Nothing, this Close throws and
                        ' the outer Catch shows that exception instead.
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Advanced Search info")

                    End Try

                ' Unlike "=", this branch writes the value into the SQL text as a quoted literal.
                Case "<>"
                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim sql As String

                        ' Doubling single quotes keeps the literal intact, so O'Brien becomes
                        ' 'O''Brien'. SQL Server converts the literal to the column type where it
                        ' can, such as '42' against an int column.
                        sql = "SELECT TOP " & cbotop.SelectedItem.ToString() & " * FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]<> '" & txtvalor.Text.Replace("'", "''") & "'"


                        Dim da As New SqlDataAdapter(sql, con)
                        ' Same reset before refilling as in the "=" branch.
                        ds.Clear()
                        da.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1


                        Dim str As String = Nothing
                        Dim sb As New StringBuilder
                        Dim ascii As Encoding = Encoding.ASCII

                        ' The encoded text again uses DISTINCT and the raw txtvalor, so it differs
                        ' from the sql actually run for "<>".
                        For Each cp As Byte In ascii.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString() & " * FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]<> " & txtvalor.Text & "")
                            sb.Append(Convert.ToString(cp, 2).PadLeft(8, "0"c))
                            sb.Append(" ")
                        Next

                        str = sb.ToString().Substring(0, sb.ToString().Length - 0)


                        txthidecustom.Text = str

                        ' This is the same file every branch writes, so a "<>" search replaces
                        ' whatever the previous search stored.
                        Dim File As New System.IO.StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")

                        Using (File)

                            File.Write(txthidecustom.Text.ToCharArray())
                            File.Close()

                        End Using


                        Dim decodedData As String = Nothing

                        Dim binString As String = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")

                        ' Same exact division: eight digits were produced per byte, so no partial
                        ' byte is left over.
                        Dim byteArray As Byte() = New Byte(binString.Length / 8 - 1) {}
                        Dim i As Integer
                        For i = 0 To byteArray.Length - 1
                            byteArray(i) = Convert.ToByte(binString.Substring(i * 8, 8), 2)
                        Next
                        decodedData = Encoding.ASCII.GetString(byteArray)

                        txthidecustom.Text = decodedData

                        ' Ends the method after a successful "<>" search.
                        Return
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Advanced Search info")

                    End Try


                ' ">" uses a parameter like "=", so txtvalor needs no quote escaping here.
                Case ">"
                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim sql As String

                        sql = "SELECT TOP " & cbotop.SelectedItem.ToString() & " * FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]> @valor"

                        Dim da As New SqlDataAdapter(sql, con)
                        ' The NVarChar parameter is converted to the column's type. A value that
                        ' cannot convert makes Fill throw, and the Catch shows the conversion
                        ' error.
                        da.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()
                        da.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        ' The grid ends up bound through BindingSource1, as in the other branches.
                        dgv1.DataSource = BindingSource1


                        Dim str As String = Nothing
                        Dim sb As New StringBuilder
                        Dim ascii As Encoding = Encoding.ASCII

                        ' Encoded with DISTINCT and the unquoted value, while the query run above
                        ' uses @valor.
                        For Each cp As Byte In ascii.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString() & " * FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]> " & txtvalor.Text & "")
                            sb.Append(Convert.ToString(cp, 2).PadLeft(8, "0"c))
                            sb.Append(" ")
                        Next

                        str = sb.ToString().Substring(0, sb.ToString().Length - 0)


                        txthidecustom.Text = str

                        Dim File As New System.IO.StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")

                        Using (File)

                            File.Write(txthidecustom.Text.ToCharArray())
                            File.Close()

                        End Using


                        Dim decodedData As String = Nothing

                        Dim binString As String = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")

                        ' The digits come in groups of eight from the loop above, so the array
                        ' length matches the original byte count.
                        Dim byteArray As Byte() = New Byte(binString.Length / 8 - 1) {}
                        Dim i As Integer
                        For i = 0 To byteArray.Length - 1
                            byteArray(i) = Convert.ToByte(binString.Substring(i * 8, 8), 2)
                        Next
                        decodedData = Encoding.ASCII.GetString(byteArray)

                        txthidecustom.Text = decodedData

                        ' Ends the method after a successful ">" search.
                        Return
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Advanced Search info")

                    End Try

                ' "<" builds a quoted literal with doubled single quotes, like "<>".
                Case "<"
                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim sql As String

                        sql = "SELECT TOP " & cbotop.SelectedItem.ToString() & " * FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]< '" & txtvalor.Text.Replace("'", "''") & "'"

                        Dim da As New SqlDataAdapter(sql, con)
                        ds.Clear()
                        da.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1


                        Dim str As String = Nothing
                        Dim sb As New StringBuilder
                        Dim ascii As Encoding = Encoding.ASCII

                        ' Here the encoded text starts with SELECT TOP without DISTINCT, unlike
                        ' the "=", "<>", ">" and ">=" branches.
                        For Each cp As Byte In ascii.GetBytes("SELECT TOP " & cbotop.SelectedItem.ToString() & " * FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]< " & txtvalor.Text & "")
                            sb.Append(Convert.ToString(cp, 2).PadLeft(8, "0"c))
                            sb.Append(" ")
                        Next

                        str = sb.ToString().Substring(0, sb.ToString().Length - 0)


                        txthidecustom.Text = str

                        Dim File As New System.IO.StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")

                        Using (File)

                            File.Write(txthidecustom.Text.ToCharArray())
                            File.Close()

                        End Using


                        Dim decodedData As String = Nothing

                        Dim binString As String = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")

                        ' For example, 40 digits give 40/8 - 1 = 4, an array of five bytes.
                        Dim byteArray As Byte() = New Byte(binString.Length / 8 - 1) {}
                        Dim i As Integer
                        For i = 0 To byteArray.Length - 1
                            byteArray(i) = Convert.ToByte(binString.Substring(i * 8, 8), 2)
                        Next
                        decodedData = Encoding.ASCII.GetString(byteArray)

                        txthidecustom.Text = decodedData

                        ' Ends the method after a successful "<" search.
                        Return
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Advanced Search info")

                    End Try


                ' ">=" also embeds the escaped value as a quoted literal rather than a parameter.
                Case ">="
                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim sql As String

                        sql = "SELECT TOP " & cbotop.SelectedItem.ToString() & " * FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]>= '" & txtvalor.Text.Replace("'", "''") & "'"


                        Dim da As New SqlDataAdapter(sql, con)
                        ds.Clear()
                        da.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1

                        Dim str As String = Nothing
                        Dim sb As New StringBuilder
                        Dim ascii As Encoding = Encoding.ASCII

                        ' Encoded with DISTINCT, matching the "=", "<>" and ">" branches rather
                        ' than "<" and "<=".
                        For Each cp As Byte In ascii.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString() & " * FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]>= " & txtvalor.Text & "")
                            sb.Append(Convert.ToString(cp, 2).PadLeft(8, "0"c))
                            sb.Append(" ")
                        Next

                        str = sb.ToString().Substring(0, sb.ToString().Length - 0)


                        txthidecustom.Text = str

                        Dim File As New System.IO.StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")

                        Using (File)

                            File.Write(txthidecustom.Text.ToCharArray())
                            File.Close()

                        End Using


                        Dim decodedData As String = Nothing

                        Dim binString As String = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")

                        ' Each group of eight digits yields one byte, so the array length equals
                        ' the encoded text's character count.
                        Dim byteArray As Byte() = New Byte(binString.Length / 8 - 1) {}
                        Dim i As Integer
                        For i = 0 To byteArray.Length - 1
                            byteArray(i) = Convert.ToByte(binString.Substring(i * 8, 8), 2)
                        Next
                        decodedData = Encoding.ASCII.GetString(byteArray)

                        txthidecustom.Text = decodedData

                        ' Ends the method after a successful ">=" search.
                        Return
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Advanced Search info")

                    End Try

                ' "<=" follows the quoted-literal pattern of "<>", "<" and ">=".
                Case "<="
                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim sql As String

                        sql = "SELECT TOP " & cbotop.SelectedItem.ToString() & " * FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]<= '" & txtvalor.Text.Replace("'", "''") & "'"


                        Dim da As New SqlDataAdapter(sql, con)
                        ds.Clear()
                        da.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1

                        Dim str As String = Nothing
                        Dim sb As New StringBuilder
                        Dim ascii As Encoding = Encoding.ASCII

                        ' As with "<", the encoded text has no DISTINCT.
                        For Each cp As Byte In ascii.GetBytes("SELECT TOP " & cbotop.SelectedItem.ToString() & " * FROM " & txthidetable.Text & "where [" & ComboBox1.SelectedItem.ToString() & "]<= " & txtvalor.Text & "")
                            sb.Append(Convert.ToString(cp, 2).PadLeft(8, "0"c))
                            sb.Append(" ")
                        Next

                        str = sb.ToString().Substring(0, sb.ToString().Length - 0)


                        txthidecustom.Text = str

                        Dim File As New System.IO.StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")

                        Using (File)

                            File.Write(txthidecustom.Text.ToCharArray())
                            File.Close()

                        End Using


                        Dim decodedData As String = Nothing

                        Dim binString As String = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")

                        Dim byteArray As Byte() = New Byte(binString.Length / 8 - 1) {}
                        Dim i As Integer
                        For i = 0 To byteArray.Length - 1
                            byteArray(i) = Convert.ToByte(binString.Substring(i * 8, 8), 2)
                        Next
                        decodedData = Encoding.ASCII.GetString(byteArray)

                        ' No Return follows. Execution leaves the Select Case, passes the empty
                        ' Finally and ends the method the same way.
                        txthidecustom.Text = decodedData

                    Catch ex As Exception
                        ' The same close-and-report handling as the other branches.
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Advanced Search info")

                    End Try


            End Select

        Catch ex As Exception
            ' Reached only for errors outside the inner Try blocks, or for errors thrown from
            ' their Catch blocks.
            MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Advanced Search info")
        Finally

        End Try

    End Sub

End Class
