Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class frmCustomView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the connection for the latest query. Each search replaces it with a new SqlConnection
    ''' and closes it after the fill, or in the Catch if the search fails.
    ''' </summary>
    Dim con As SqlConnection
    ''' <summary>
    ''' Holds the results of every search in one table named Customtable. It must hold a DataSet
    ''' before any search runs, because ds.Clear on Nothing throws and the search then shows only
    ''' its error message.
    ''' </summary>
    Dim ds As DataSet

    ''' <summary>
    ''' Asks INFORMATION_SCHEMA for the data type of the column picked in ComboBox1 and puts it in
    ''' txthidesearch. The column name goes in as a parameter, but the table name does not.
    ''' </summary>
    Private Sub datatype()
        Try
            con = New SqlConnection()
            con.ConnectionString = txthidecnn.Text
            ' txthidetable1's text is placed after "=" as it stands, so it must already be a valid
            ' SQL expression, such as a quoted table name, for the comparison to run.
            Dim strQuery = "select DATA_TYPE from INFORMATION_SCHEMA.COLUMNS IC where TABLE_NAME =" + txthidetable1.Text + " and COLUMN_NAME = @column"

            con.Open()
            Dim dsDatatype As New DataSet
            Dim adp As New SqlDataAdapter(strQuery, con)
            ' With nothing picked in ComboBox1, SelectedItem is Nothing, ToString throws, and the
            ' Catch shows the message.
            adp.SelectCommand.Parameters.AddWithValue("@column", ComboBox1.SelectedItem.ToString)
            adp.Fill(dsDatatype, "CustomTable")
            Dim dt As DataTable = dsDatatype.Tables(0)

            ' Each row overwrites txthidesearch, so the last row wins. If the same table and
            ' column names exist under several schemas, only the last one's type is kept; if no
            ' row matches, txthidesearch keeps its earlier value.
            For Each row As DataRow In dt.Rows
                txthidesearch.Text = row.Item(0)

            Next
            ' This Close runs only on success. If an error occurs after Open, the Catch shows the
            ' message and the connection stays open.
            con.Close()

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Runs a search that compares the ComboBox1 column of the txthidetable table against txtvalor,
    ''' using the operator picked in ComboBox2. It shows the rows in dgv1 and saves the query text,
    ''' as bits, to the custom ini file.
    ''' </summary>
    Private Sub Op()
        Try
            ' With nothing selected, ToString throws and the outer Catch ends the call without a
            ' message. An item that matches no Case string runs no query.
            Select Case ComboBox2.SelectedItem.ToString
                Case "="

                    Try
                        ' If the connection string is rejected here, con still holds the previous
                        ' connection or Nothing. Close on Nothing then throws inside the Catch,
                        ' and the outer Catch swallows it silently.
                        con = New SqlConnection(txthidecnn.Text)

                        con.Open()
                        ' The column name is placed inside brackets as it stands. Only the
                        ' compared value travels as a parameter.
                        Dim strQuery = "SELECT DISTINCT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]= @valor"
                        Dim adp As New SqlDataAdapter(strQuery, con)
                        ' The value is sent as a string, and SQL Server converts between it and
                        ' the column by type precedence. For an int column "10" compares as 10,
                        ' and text that is not a number fails with a conversion error. For a text
                        ' column the comparison is textual, so "9" > "10".
                        adp.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ' Clear removes rows only. Columns added to Customtable by an earlier fill
                        ' on another table stay and show up empty in the grid.
                        ds.Clear()
                        adp.Fill(ds, "Customtable")
                        con.Close()
                        ' Tables(0) is Customtable only while it is the first table added to ds.
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        ' The final binding goes through BindingSource1, so the grid and
                        ' BindingNavigator1 share one current row.
                        dgv1.DataSource = BindingSource1


                        ' The saved text places txtvalor as it stands, without quotes, where the
                        ' query that ran used @valor. A text value therefore appears bare in the
                        ' saved query.
                        Dim sinput As String = "SELECT DISTINCT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]= " + txtvalor.Text + ""

                        Dim ByteResult As String = Nothing

                        Dim strb As New StringBuilder

                        ' Each ASCII byte becomes 8 binary digits plus a space, so "SE" gives
                        ' "01010011 01000101 ". Characters above 127 become "?" first, so the
                        ' saved text can differ from what ran.
                        For Each b As Byte In ASCIIEncoding.ASCII.GetBytes(sinput)
                            strb.Append(Convert.ToString(b, 2).PadLeft(8, "0"))
                            strb.Append(" ")
                        Next

                        ' Length - 0 keeps the whole string, including the trailing space.
                        ByteResult = strb.ToString.Substring(0, strb.ToString().Length - 0)
                        txthidecustom.Text = ByteResult

                        ' The path is relative to the current directory, and each search
                        ' overwrites the file. If the My settings\Custom folder is missing, the
                        ' write throws into the Catch, but the grid keeps its new rows.
                        Using sw As StreamWriter = New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            sw.Write(txthidecustom.Text.ToCharArray())
                            sw.Close()
                        End Using

                        Dim decodedQuery As String = Nothing

                        ' Dropping everything but 0 and 1 leaves exactly 8 digits per byte written
                        ' above.
                        Dim clean = Regex.Replace(txthidecustom.Text, "[^01]", "")

                        ' "/" is floating-point division here, and the result is converted back to
                        ' an Integer bound. For 3 bytes, 24 digits give 24 / 8 - 1 = 2, which
                        ' makes an array of 3.
                        Dim number As Byte() = New Byte((clean.Length / 8) - 1) {}
                        For n As Integer = 0 To number.Length - 1
                            number(n) = Convert.ToByte(clean.Substring(8 * n, 8), 2)
                        Next

                        ' From here txthidecustom holds the readable query; it held the bit text
                        ' only while the file was being written.
                        decodedQuery = Encoding.ASCII.GetString(number)

                        txthidecustom.Text = decodedQuery
                        ' Exit Sub skips the remaining Cases and the outer Try. Nothing runs after
                        ' the Select, so it ends the call the same way falling through would.
                        Exit Sub

                    Catch ex As Exception
                        ' Steps that finished before the failure stay done, so a failed file write
                        ' still leaves the new rows in the grid.
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" + vbCrLf + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                        Exit Sub
                    End Try

                Case "<>"
                    Try
                        con = New SqlConnection(txthidecnn.Text)

                        con.Open()
                        ' A row whose column is NULL matches no comparison, so "<>" also leaves
                        ' out NULL rows, just as the other operators do.
                        Dim strQuery = "SELECT DISTINCT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]<> @valor"
                        Dim adp As New SqlDataAdapter(strQuery, con)
                        adp.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()
                        adp.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1


                        Dim sinput As String = "SELECT DISTINCT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]<> " + txtvalor.Text + ""

                        Dim ByteResult As String = Nothing

                        Dim strb As New StringBuilder

                        For Each b As Byte In ASCIIEncoding.ASCII.GetBytes(sinput)
                            strb.Append(Convert.ToString(b, 2).PadLeft(8, "0"))
                            strb.Append(" ")
                        Next

                        ByteResult = strb.ToString.Substring(0, strb.ToString().Length - 0)
                        txthidecustom.Text = ByteResult

                        Using sw As StreamWriter = New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            sw.Write(txthidecustom.Text.ToCharArray())
                            sw.Close()
                        End Using

                        Dim decodedQuery As String = Nothing

                        Dim clean = Regex.Replace(txthidecustom.Text, "[^01]", "")

                        Dim number As Byte() = New Byte((clean.Length / 8) - 1) {}
                        For n As Integer = 0 To number.Length - 1
                            number(n) = Convert.ToByte(clean.Substring(8 * n, 8), 2)
                        Next

                        decodedQuery = Encoding.ASCII.GetString(number)

                        txthidecustom.Text = decodedQuery

                        Exit Sub

                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" + vbCrLf + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                        Exit Sub
                    End Try


                Case ">"
                    Try
                        con = New SqlConnection(txthidecnn.Text)

                        con.Open()
                        ' On a date column the string is converted to a date under the server's
                        ' language and date-format settings, so a value like "03/04/2020" can be
                        ' read as either day-month or month-day.
                        Dim strQuery = "SELECT DISTINCT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]> @valor"
                        Dim adp As New SqlDataAdapter(strQuery, con)
                        adp.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()
                        adp.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1


                        Dim sinput As String = "SELECT DISTINCT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]> " + txtvalor.Text + ""

                        Dim ByteResult As String = Nothing

                        Dim strb As New StringBuilder

                        For Each b As Byte In ASCIIEncoding.ASCII.GetBytes(sinput)
                            strb.Append(Convert.ToString(b, 2).PadLeft(8, "0"))
                            strb.Append(" ")
                        Next

                        ByteResult = strb.ToString.Substring(0, strb.ToString().Length - 0)
                        txthidecustom.Text = ByteResult

                        Using sw As StreamWriter = New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            sw.Write(txthidecustom.Text.ToCharArray())
                            sw.Close()
                        End Using

                        Dim decodedQuery As String = Nothing

                        Dim clean = Regex.Replace(txthidecustom.Text, "[^01]", "")

                        Dim number As Byte() = New Byte((clean.Length / 8) - 1) {}
                        For n As Integer = 0 To number.Length - 1
                            number(n) = Convert.ToByte(clean.Substring(8 * n, 8), 2)
                        Next

                        decodedQuery = Encoding.ASCII.GetString(number)

                        txthidecustom.Text = decodedQuery

                        Exit Sub

                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" + vbCrLf + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                        Exit Sub
                    End Try


                Case "<"
                    Try
                        con = New SqlConnection(txthidecnn.Text)

                        con.Open()
                        Dim strQuery = "SELECT DISTINCT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]< @valor"
                        Dim adp As New SqlDataAdapter(strQuery, con)
                        adp.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()
                        adp.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1

                        Dim sinput As String = "SELECT DISTINCT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]< " + txtvalor.Text + ""

                        Dim ByteResult As String = Nothing

                        Dim strb As New StringBuilder

                        For Each b As Byte In ASCIIEncoding.ASCII.GetBytes(sinput)
                            strb.Append(Convert.ToString(b, 2).PadLeft(8, "0"))
                            strb.Append(" ")
                        Next

                        ByteResult = strb.ToString.Substring(0, strb.ToString().Length - 0)
                        txthidecustom.Text = ByteResult

                        Using sw As StreamWriter = New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            sw.Write(txthidecustom.Text.ToCharArray())
                            sw.Close()
                        End Using

                        Dim decodedQuery As String = Nothing

                        Dim clean = Regex.Replace(txthidecustom.Text, "[^01]", "")

                        Dim number As Byte() = New Byte((clean.Length / 8) - 1) {}
                        For n As Integer = 0 To number.Length - 1
                            number(n) = Convert.ToByte(clean.Substring(8 * n, 8), 2)
                        Next

                        decodedQuery = Encoding.ASCII.GetString(number)

                        txthidecustom.Text = decodedQuery
                        Exit Sub

                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" + vbCrLf + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                        Exit Sub
                    End Try

                Case ">="
                    Try
                        con = New SqlConnection(txthidecnn.Text)

                        con.Open()
                        ' This query has no DISTINCT, so duplicate rows stay in the grid, yet the
                        ' saved text below still says DISTINCT.
                        Dim strQuery = "SELECT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]>= @valor"
                        Dim adp As New SqlDataAdapter(strQuery, con)
                        adp.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()
                        adp.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1


                        Dim sinput As String = "SELECT DISTINCT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]>= " + txtvalor.Text + ""

                        Dim ByteResult As String = Nothing

                        Dim strb As New StringBuilder

                        For Each b As Byte In ASCIIEncoding.ASCII.GetBytes(sinput)
                            strb.Append(Convert.ToString(b, 2).PadLeft(8, "0"))
                            strb.Append(" ")
                        Next

                        ByteResult = strb.ToString.Substring(0, strb.ToString().Length - 0)
                        txthidecustom.Text = ByteResult

                        Using sw As StreamWriter = New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            sw.Write(txthidecustom.Text.ToCharArray())
                            sw.Close()
                        End Using

                        Dim decodedQuery As String = Nothing

                        Dim clean = Regex.Replace(txthidecustom.Text, "[^01]", "")

                        Dim number As Byte() = New Byte((clean.Length / 8) - 1) {}
                        For n As Integer = 0 To number.Length - 1
                            number(n) = Convert.ToByte(clean.Substring(8 * n, 8), 2)
                        Next

                        decodedQuery = Encoding.ASCII.GetString(number)

                        txthidecustom.Text = decodedQuery

                        Exit Sub

                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" + vbCrLf + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                        Exit Sub
                    End Try


                Case "<="
                    Try
                        con = New SqlConnection(txthidecnn.Text)

                        con.Open()
                        ' Same flow as the other Cases. Being the last Case, it ends through End
                        ' Select rather than Exit Sub.
                        Dim strQuery = "SELECT DISTINCT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]<= @valor"
                        Dim adp As New SqlDataAdapter(strQuery, con)
                        adp.SelectCommand.Parameters.AddWithValue("@valor", txtvalor.Text)
                        ds.Clear()
                        adp.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1

                        Dim sinput As String = "SELECT DISTINCT * FROM " + txthidetable.Text + "where [" + ComboBox1.SelectedItem.ToString + "]<= " + txtvalor.Text + ""

                        Dim ByteResult As String = Nothing

                        Dim strb As New StringBuilder

                        For Each b As Byte In ASCIIEncoding.ASCII.GetBytes(sinput)
                            strb.Append(Convert.ToString(b, 2).PadLeft(8, "0"))
                            strb.Append(" ")
                        Next

                        ByteResult = strb.ToString.Substring(0, strb.ToString().Length - 0)
                        txthidecustom.Text = ByteResult

                        Using sw As StreamWriter = New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            sw.Write(txthidecustom.Text.ToCharArray())
                            sw.Close()
                        End Using


                        Dim decodedQuery As String = Nothing

                        Dim clean = Regex.Replace(txthidecustom.Text, "[^01]", "")

                        Dim number As Byte() = New Byte((clean.Length / 8) - 1) {}
                        For n As Integer = 0 To number.Length - 1
                            number(n) = Convert.ToByte(clean.Substring(8 * n, 8), 2)
                        Next

                        decodedQuery = Encoding.ASCII.GetString(number)

                        ' No Exit Sub follows; control falls out of the Select and reaches the end
                        ' of the method.
                        txthidecustom.Text = decodedQuery

                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" + vbCrLf + "Cause :" + ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try

            End Select


        Catch ex As Exception
        Finally
        End Try

    End Sub
End Class
