' Runs the time-column search for the custom view form and prepares the operator choices it
' depends on. When a column is picked, the ComboBox1 handler rebuilds ComboBox2 with operators
' suited to the type text in txthidesearch, and shows either txtvalor or DateTimePicker1. hourcbo
' then combines the chosen time operator, the row limit in cbotop, the table name in txthidetable,
' the column from ColumnName() and the value in txtvalor into a SELECT DISTINCT TOP query. It
' fills the form-level dataset ds through the form-level connection con and binds the result to
' dgv1 via BindingSource1 and BindingNavigator1. Each of its branches also writes a binary-digit
' form of the query, with the value inlined, to a settings file, then decodes it back into
' readable text in txthidecustom.
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO

Partial Public Class frmCustomView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks one of five WHERE shapes by the exact text of ComboBox2's selected item; text matching
    ''' none of them does nothing. Each branch compares the column from ColumnName() with SQL
    ''' Server's current time, Convert(time, getdate()), and all but "Now" also compare it with
    ''' txtvalor. A failure before a branch starts lands in the outer Catch, which shows no message.
    ''' </summary>
    Private Sub hourcbo()
        Try
            Dim operatorText As String
            ' SelectedItem is Nothing when no operator is chosen, so ToString throws and the empty
            ' outer Catch ends the method silently.
            operatorText = ComboBox2.SelectedItem.ToString
            Select Case operatorText

                ' Matches only rows whose stored time equals the server clock at that instant,
                ' fractions of a second included, because getdate() is cut to its time part before
                ' the equality test.
                Case Is = "Now"

                    Try
                        ' A new connection is built for every search from the string in txthidecnn
                        ' and kept in con so the Catch can close it. If this constructor throws,
                        ' con still holds the earlier connection or Nothing; with Nothing,
                        ' con.Close in the Catch throws and the outer Catch swallows it.
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        ' TOP takes cbotop's item text directly, so "10" gives SELECT DISTINCT TOP
                        ' 10 *. The table name and column are concatenated into the text rather
                        ' than passed as parameters, so they must already be valid SQL identifier
                        ' text.
                        Dim cmdstring = "SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where [" & ColumnName() & "]= Convert(time, getdate())"
                        Dim SqlAptr As New SqlDataAdapter(cmdstring, con)
                        ' Clear removes the rows of every table in ds but keeps the tables, so
                        ' Fill replaces the previous result instead of appending to it.
                        ds.Clear()
                        SqlAptr.Fill(ds, "Customtable")
                        ' Fill leaves a connection it found open still open, so it is closed here;
                        ' the grid works from the filled DataTable from now on, not from the
                        ' connection.
                        con.Close()
                        ' Tables(0) is taken as the table just filled, which holds while
                        ' "Customtable" is the first table in ds.
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        ' The grid and the navigator share BindingSource1, so the navigator's
                        ' buttons move the grid's current row and its count shows the rows
                        ' returned; the next line replaces the direct DataTable binding set above.
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim encryptedString As String = Nothing
                        Dim byteStr As New StringBuilder()
                        ' The query text is rebuilt here instead of reusing cmdstring; for "Now"
                        ' no value is involved, so both texts are identical. Encoding.ASCII turns
                        ' each character into one byte and replaces any character outside ASCII
                        ' with '?'.
                        For Each b As Byte In Encoding.ASCII.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where [" & ColumnName() & "]= Convert(time, getdate())")
                            ' Each byte becomes eight binary digits, zero-padded on the left, then
                            ' a space; for example "S" is 83 and gives "01010011 ", so the text
                            ' grows to nine characters per query character.
                            byteStr.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
                            byteStr.Append(" ")
                        Next
                        ' Substring from 0 over the full length returns the whole string, trailing
                        ' space included; the decoding step removes spaces anyway.
                        encryptedString = byteStr.ToString().Substring(0, byteStr.ToString().Length - 0)
                        ' txthidecustom holds the binary text only until the end of the branch,
                        ' when the decoded query replaces it; if a step in between throws, the box
                        ' keeps the binary form.
                        txthidecustom.Text = encryptedString
                        ' The path is relative to the current directory, and "My settings\Custom"
                        ' must already exist, or the Catch below reports the error. StreamWriter
                        ' overwrites the file, so only the last search is kept.
                        Using outfile As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            ' Writes the binary text with no trailing newline; Dispose at End
                            ' Using after the explicit Close does nothing further.
                            outfile.Write(txthidecustom.Text.ToCharArray)
                            outfile.Close()
                        End Using

                        Dim decryptedString As String = Nothing
                        ' Keeps only the characters 0 and 1, so the separating spaces drop out and
                        ' the digits run in unbroken groups of eight.
                        Dim cipherString As String = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")
                        ' New Byte(n) takes an upper bound, so length / 8 - 1 yields length / 8
                        ' bytes; a 3-character query gives 24 digits, upper bound 2, and 3 bytes.
                        ' The division is floating-point, but it is exact because every group has
                        ' eight digits.
                        Dim bytes As Byte() = New Byte(CInt(cipherString.Length / 8 - 1)) {}
                        For c As Integer = 0 To bytes.Length - 1
                            ' Each eight-digit slice is parsed in base 2 back to its byte,
                            ' reversing the encoding loop; "01010011" gives 83.
                            bytes(c) = Convert.ToByte(cipherString.Substring(c * 8, 8), 2)
                        Next
                        ' ASCII decoding returns the query as it was encoded, with '?' in place of
                        ' any non-ASCII characters.
                        decryptedString = Encoding.ASCII.GetString(bytes)
                        txthidecustom.Text = decryptedString
                    Catch ex As Exception
                        ' Closing a connection that is already closed has no effect, so this is
                        ' harmless when the failure comes after the Close above; the message shows
                        ' the exception's own text.
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try

                ' Returns rows whose time lies between the current server time and txtvalor, both
                ' ends included; time values do not wrap past midnight, so a value earlier than
                ' now matches nothing.
                Case Is = "Now To (x)"

                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim cmdstring = "SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where [" & ColumnName() & "]>= Convert(time, getdate()) and [" & ColumnName() & "] <= @valor"
                        Dim SqlAptr As New SqlDataAdapter(cmdstring, con)
                        ' AddWithValue with a String makes @valor an nvarchar parameter that SQL
                        ' Server converts to time for the comparison; text that is not a valid
                        ' time, such as "noon", fails at Fill and reaches the Catch below.
                        SqlAptr.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()
                        SqlAptr.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim encryptedString As String = Nothing
                        Dim byteStr As New StringBuilder()
                        ' The stored text inlines txtvalor as a quoted literal in place of @valor,
                        ' so "12:00" becomes <= '12:00'; each single quote in the value is
                        ' doubled, which keeps it inside the literal.
                        For Each b As Byte In Encoding.ASCII.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where [" & ColumnName() & "]>= Convert(time, getdate()) and [" & ColumnName() & "] <= '" & txtvalor.Text.Replace("'", "''") & "'")
                            byteStr.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
                            byteStr.Append(" ")
                        Next
                        encryptedString = byteStr.ToString().Substring(0, byteStr.ToString().Length - 0)
                        txthidecustom.Text = encryptedString
                        Using outfile As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            outfile.Write(txthidecustom.Text.ToCharArray)
                            outfile.Close()
                        End Using

                        Dim decryptedString As String = Nothing
                        Dim cipherString As String = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")
                        Dim bytes As Byte() = New Byte(CInt(cipherString.Length / 8 - 1)) {}
                        For c As Integer = 0 To bytes.Length - 1
                            bytes(c) = Convert.ToByte(cipherString.Substring(c * 8, 8), 2)
                        Next
                        decryptedString = Encoding.ASCII.GetString(bytes)
                        txthidecustom.Text = decryptedString
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try

                ' Returns rows from txtvalor up to the current server time, both ends included; a
                ' value later than now matches nothing.
                Case Is = "From (x) To Now"

                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        ' Same bounds as the previous branch with the operators swapped: the
                        ' current time is the upper limit and @valor the lower one.
                        Dim cmdstring = "SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where [" & ColumnName() & "]<= Convert(time, getdate()) and [" & ColumnName() & "] >= @valor"
                        Dim SqlAptr As New SqlDataAdapter(cmdstring, con)
                        SqlAptr.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()
                        SqlAptr.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim encryptedString As String = Nothing
                        Dim byteStr As New StringBuilder()
                        For Each b As Byte In Encoding.ASCII.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where [" & ColumnName() & "]<= Convert(time, getdate()) and [" & ColumnName() & "] >= '" & txtvalor.Text.Replace("'", "''") & "'")
                            byteStr.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
                            byteStr.Append(" ")
                        Next
                        encryptedString = byteStr.ToString().Substring(0, byteStr.ToString().Length - 0)
                        txthidecustom.Text = encryptedString
                        Using outfile As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            outfile.Write(txthidecustom.Text.ToCharArray)
                            outfile.Close()
                        End Using

                        Dim decryptedString As String = Nothing
                        Dim cipherString As String = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")
                        Dim bytes As Byte() = New Byte(CInt(cipherString.Length / 8 - 1)) {}
                        For c As Integer = 0 To bytes.Length - 1
                            bytes(c) = Convert.ToByte(cipherString.Substring(c * 8, 8), 2)
                        Next
                        decryptedString = Encoding.ASCII.GetString(bytes)
                        txthidecustom.Text = decryptedString
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try

                ' Returns rows at or before the time in txtvalor, leaving out any row whose time
                ' exactly equals the current server time.
                Case Is = "From End To (x)"

                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        ' The <> test against the current time only removes an exact match; the <=
                        ' @valor test alone sets the range.
                        Dim cmdstring = "SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where [" & ColumnName() & "]<> Convert(time, getdate()) and [" & ColumnName() & "] <= @valor"
                        Dim SqlAptr As New SqlDataAdapter(cmdstring, con)
                        SqlAptr.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()
                        SqlAptr.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim encryptedString As String = Nothing
                        Dim byteStr As New StringBuilder()
                        For Each b As Byte In Encoding.ASCII.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where [" & ColumnName() & "]<> Convert(time, getdate()) and [" & ColumnName() & "] <= '" & txtvalor.Text.Replace("'", "''") & "'")
                            byteStr.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
                            byteStr.Append(" ")
                        Next
                        encryptedString = byteStr.ToString().Substring(0, byteStr.ToString().Length - 0)
                        txthidecustom.Text = encryptedString
                        Using outfile As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            outfile.Write(txthidecustom.Text.ToCharArray)
                            outfile.Close()
                        End Using

                        Dim decryptedString As String = Nothing
                        Dim cipherString As String = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")
                        Dim bytes As Byte() = New Byte(CInt(cipherString.Length / 8 - 1)) {}
                        For c As Integer = 0 To bytes.Length - 1
                            bytes(c) = Convert.ToByte(cipherString.Substring(c * 8, 8), 2)
                        Next
                        decryptedString = Encoding.ASCII.GetString(bytes)
                        txthidecustom.Text = decryptedString
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try

                ' Returns rows at or after the time in txtvalor, leaving out any row whose time
                ' exactly equals the current server time.
                Case Is = "From (x) To End"

                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        ' As in the previous branch, only the >= @valor test limits the range; the
                        ' <> test removes an exact match with the current time.
                        Dim cmdstring = "SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where [" & ColumnName() & "]<> Convert(time, getdate()) and [" & ColumnName() & "] >= @valor"
                        Dim SqlAptr As New SqlDataAdapter(cmdstring, con)
                        SqlAptr.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()
                        SqlAptr.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim encryptedString As String = Nothing
                        Dim byteStr As New StringBuilder()
                        For Each b As Byte In Encoding.ASCII.GetBytes("SELECT DISTINCT TOP " & cbotop.SelectedItem.ToString & " * FROM " & txthidetable.Text & "where [" & ColumnName() & "]<> Convert(time, getdate()) and [" & ColumnName() & "] >= '" & txtvalor.Text.Replace("'", "''") & "'")
                            byteStr.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
                            byteStr.Append(" ")
                        Next
                        encryptedString = byteStr.ToString().Substring(0, byteStr.ToString().Length - 0)
                        txthidecustom.Text = encryptedString
                        Using outfile As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            outfile.Write(txthidecustom.Text.ToCharArray)
                            outfile.Close()
                        End Using

                        Dim decryptedString As String = Nothing
                        Dim cipherString As String = System.Text.RegularExpressions.Regex.Replace(txthidecustom.Text, "[^01]", "")
                        Dim bytes As Byte() = New Byte(CInt(cipherString.Length / 8 - 1)) {}
                        For c As Integer = 0 To bytes.Length - 1
                            bytes(c) = Convert.ToByte(cipherString.Substring(c * 8, 8), 2)
                        Next
                        decryptedString = Encoding.ASCII.GetString(bytes)
                        txthidecustom.Text = decryptedString
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try
            End Select


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the operator list each time the chosen column changes. A type text that matches no
    ''' Case leaves ComboBox2 empty and keeps whatever visibility DateTimePicker1 and txtvalor
    ''' already had.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim columnIndex As Integer
        columnIndex = ComboBox1.SelectedIndex
        ' datatype() runs before the Select Case reads txthidesearch.Text, so any value it leaves
        ' there is what picks the list.
        datatype()
        ' Clearing the items also clears the selection, so hourcbo run before a new operator is
        ' picked ends in its silent outer Catch.
        ComboBox2.Items.Clear()
        Select Case txthidesearch.Text
            ' Character types share the same eight word operators and take their value from
            ' txtvalor.
            Case Is = "nvarchar"
                ComboBox2.Items.Add("Equals")
                ComboBox2.Items.Add("Do not Equal")
                ComboBox2.Items.Add("Contains")
                ComboBox2.Items.Add("Does not Contain")
                ComboBox2.Items.Add("Begins with")
                ComboBox2.Items.Add("Does not Begin with")
                ComboBox2.Items.Add("End with")
                ComboBox2.Items.Add("Does not end with")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
            Case Is = "xml"
                ComboBox2.Items.Add("Equals")
                ComboBox2.Items.Add("Do not Equal")
                ComboBox2.Items.Add("Contains")
                ComboBox2.Items.Add("Does not Contain")
                ComboBox2.Items.Add("Begins with")
                ComboBox2.Items.Add("Does not Begin with")
                ComboBox2.Items.Add("End with")
                ComboBox2.Items.Add("Does not end with")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
            ' Numeric types share six symbol operators, also with the value typed in txtvalor.
            Case Is = "int"
                ComboBox2.Items.Add(">")
                ComboBox2.Items.Add("<")
                ComboBox2.Items.Add("=")
                ComboBox2.Items.Add(">=")
                ComboBox2.Items.Add("<=")
                ComboBox2.Items.Add("<>")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
            Case Is = "sql_variant"
                ComboBox2.Items.Add(">")
                ComboBox2.Items.Add("<")
                ComboBox2.Items.Add("=")
                ComboBox2.Items.Add(">=")
                ComboBox2.Items.Add("<=")
                ComboBox2.Items.Add("<>")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
            Case Is = "real"
                ComboBox2.Items.Add(">")
                ComboBox2.Items.Add("<")
                ComboBox2.Items.Add("=")
                ComboBox2.Items.Add(">=")
                ComboBox2.Items.Add("<=")
                ComboBox2.Items.Add("<>")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
            Case Is = "decimal"
                ComboBox2.Items.Add(">")
                ComboBox2.Items.Add("<")
                ComboBox2.Items.Add("=")
                ComboBox2.Items.Add(">=")
                ComboBox2.Items.Add("<=")
                ComboBox2.Items.Add("<>")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
            Case Is = "money"
                ComboBox2.Items.Add(">")
                ComboBox2.Items.Add("<")
                ComboBox2.Items.Add("=")
                ComboBox2.Items.Add(">=")
                ComboBox2.Items.Add("<=")
                ComboBox2.Items.Add("<>")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
            Case Is = "float"
                ComboBox2.Items.Add(">")
                ComboBox2.Items.Add("<")
                ComboBox2.Items.Add("=")
                ComboBox2.Items.Add(">=")
                ComboBox2.Items.Add("<=")
                ComboBox2.Items.Add("<>")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True

            ' Date types show DateTimePicker1 and hide txtvalor; their "Today" items match none of
            ' hourcbo's Case strings.
            Case Is = "date"
                ComboBox2.Items.Add("Today")
                ComboBox2.Items.Add("Today To (x)")
                ComboBox2.Items.Add("From (x) To Today")
                ComboBox2.Items.Add("From End To (x)")
                ComboBox2.Items.Add("From (x) To End")
                DateTimePicker1.Visible = True
                txtvalor.Visible = False
            Case Is = "datetime"
                ComboBox2.Items.Add("Today")
                ComboBox2.Items.Add("Today To (x)")
                ComboBox2.Items.Add("From (x) To Today")
                ComboBox2.Items.Add("From End To (x)")
                ComboBox2.Items.Add("From (x) To End")
                DateTimePicker1.Visible = True
                txtvalor.Visible = False
            ' These item texts must match hourcbo's Case strings exactly for a search to run.
            ' "From End To (x)" and "From (x) To End" also appear in the date lists. The picker
            ' stays hidden, so time values are typed into txtvalor.
            Case Is = "time"
                ComboBox2.Items.Add("Now")
                ComboBox2.Items.Add("Now To (x)")
                ComboBox2.Items.Add("From (x) To Now")
                ComboBox2.Items.Add("From End To (x)")
                ComboBox2.Items.Add("From (x) To End")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
            ' text, char and varchar get the same list as nvarchar.
            Case Is = "text"
                ComboBox2.Items.Add("Equals")
                ComboBox2.Items.Add("Do not Equal")
                ComboBox2.Items.Add("Contains")
                ComboBox2.Items.Add("Does not Contain")
                ComboBox2.Items.Add("Begins with")
                ComboBox2.Items.Add("Does not Begin with")
                ComboBox2.Items.Add("End with")
                ComboBox2.Items.Add("Does not end with")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
            Case Is = "char"
                ComboBox2.Items.Add("Equals")
                ComboBox2.Items.Add("Do not Equal")
                ComboBox2.Items.Add("Contains")
                ComboBox2.Items.Add("Does not Contain")
                ComboBox2.Items.Add("Begins with")
                ComboBox2.Items.Add("Does not Begin with")
                ComboBox2.Items.Add("End with")
                ComboBox2.Items.Add("Does not end with")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
            Case Is = "varchar"
                ComboBox2.Items.Add("Equals")
                ComboBox2.Items.Add("Do not Equal")
                ComboBox2.Items.Add("Contains")
                ComboBox2.Items.Add("Does not Contain")
                ComboBox2.Items.Add("Begins with")
                ComboBox2.Items.Add("Does not Begin with")
                ComboBox2.Items.Add("End with")
                ComboBox2.Items.Add("Does not end with")
                DateTimePicker1.Visible = False
                txtvalor.Visible = True
        End Select
    End Sub
End Class
