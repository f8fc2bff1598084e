Imports System.Data.SqlClient
Imports System.Text
Imports System.IO

Partial Public Class frmCustomView
    Inherits System.Windows.Forms.Form

#Region "Advanced search preview"
    ''' <summary>
    ''' Runs one of five date searches, picked by the text in ComboBox2, on the column chosen in
    ''' ComboBox1 of the table named in txthidetable. It shows the rows in dgv1 and leaves the
    ''' query's plain text in txthidecustom, where save_settings reads it when a view is saved.
    ''' btnAvSearch_Click calls it for date and datetime columns when RadioButton4 is checked.
    ''' </summary>
    Private Sub time()
        Try
            ' With nothing selected in ComboBox2, ToString on Nothing throws and the outer empty
            ' Catch ends the search without a message. A text that matches none of the five cases
            ' does nothing.
            Select Case ComboBox2.SelectedItem.ToString
                Case "Today"
                    Try
                        ' con is the form's shared connection field, and each case replaces it
                        ' before opening, so the Catch below closes this connection.
                        con = New SqlConnection(Me.txthidecnn.Text)
                        con.Open()
                        ' The table name and column are put into the text as they stand: the
                        ' column is wrapped in brackets, the table is not. Convert(date, ...) on
                        ' both sides drops the time of day, so a datetime of 15:30 today matches.
                        Dim tableselect As String = "SELECT DISTINCT * FROM " & txthidetable.Text & " where Convert(date, [" & ComboBox1.SelectedItem.ToString & "])= Convert(date, getdate())"
                        Dim da As New SqlDataAdapter(tableselect, con)
                        ' ds is the form-level DataSet that conn_radio also fills. Fill adds rows
                        ' to the existing Customtable, so without Clear the grid would keep rows
                        ' from the previous result.
                        ds.Clear()
                        da.Fill(ds, "Customtable")
                        con.Close()
                        ' This relies on Customtable being the first table in ds.
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim binaryText As String = Nothing
                        Dim binascii As StringBuilder = New StringBuilder()
                        Dim ascii As Encoding = Encoding.ASCII
                        ' The query is built a second time here rather than taken from
                        ' tableselect. The two strings must stay identical, or the saved text will
                        ' not be the query that ran.
                        For Each b As Byte In ascii.GetBytes("SELECT DISTINCT * FROM " & txthidetable.Text & " where Convert(date, [" & ComboBox1.SelectedItem.ToString & "])= Convert(date, getdate())")
                            ' This uses the save_view format: 8 binary digits and a space for each
                            ' ASCII byte, with a character outside ASCII turned into 00111111.
                            binascii.Append(Convert.ToString(b, 2).PadLeft(8, "0"))
                            binascii.Append(" ")
                        Next
                        binaryText = binascii.ToString.Substring(0, binascii.ToString.Length - 0)
                        Me.txthidecustom.Text = binaryText
                        ' The encoded query overwrites NORVEDEX_Customcnn1.ini under the working
                        ' directory, whose folder must already exist. A failed write goes to the
                        ' Catch after the grid already shows the new rows.
                        Using sw As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            sw.Write(txthidecustom.Text.ToCharArray())
                            sw.Close()
                        End Using
                        Dim customtextaddcopy As String = Nothing
                        ' Decoding reverses the step above: the regex strips the spaces and leaves
                        ' 8 digits per byte, so "01000001 01000010 " becomes "0100000101000010".
                        Dim input As String = System.Text.RegularExpressions.Regex.Replace(Me.txthidecustom.Text, "[^01]", "")
                        ' The upper bound is length / 8 - 1, so 16 digits give 16 / 8 - 1 = 1, an
                        ' array of 2 bytes that the loop fills with 65 and 66.
                        Dim output(CInt(input.Length / 8 - 1)) As Byte
                        For i = 0 To output.Length - 1
                            output(i) = Convert.ToByte(input.Substring(i * 8, 8), 2)
                        Next
                        ' txthidecustom ends up holding the plain query ("AB" again in the
                        ' example), with any non-ASCII character now a ?. save_settings encodes
                        ' this text to NORVEDEX_Customcnn0.ini, and Timer2 then copies it to
                        ' txthidecustom0 for conn_radio to run.
                        customtextaddcopy = System.Text.Encoding.ASCII.GetString(output)
                        Me.txthidecustom.Text = customtextaddcopy
                    Catch ex As Exception
                        ' This covers a failed connection, query, bind or file write. ComboBox1
                        ' with no selection also ends up here, because its ToString throws inside
                        ' this Try.
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try
                Case "Today To (x)"
                    Try
                        con = New SqlConnection(Me.txthidecnn.Text)
                        con.Open()
                        ' The range runs from today's date at midnight to the DateTimePicker1
                        ' text, placed as a quoted literal, so the server must be able to read the
                        ' picker's display format as a date. When that text holds only a date, a
                        ' datetime later on the end day is past its midnight and is left out.
                        Dim tableselect As String = "SELECT DISTINCT * FROM " & txthidetable.Text & " where [" & ComboBox1.SelectedItem.ToString & "]>= Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString & "] <= '" & DateTimePicker1.Text & "'"
                        Dim da As New SqlDataAdapter(tableselect, con)
                        ds.Clear()
                        da.Fill(ds, "Customtable")
                        ' The connection is closed as soon as Fill returns, because the DataTable
                        ' keeps the rows without it.
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim binaryText As String = Nothing
                        Dim binascii As StringBuilder = New StringBuilder()
                        Dim ascii As Encoding = Encoding.ASCII
                        ' This must match tableselect above character for character.
                        For Each b As Byte In ascii.GetBytes("SELECT DISTINCT * FROM " & txthidetable.Text & " where [" & ComboBox1.SelectedItem.ToString & "]>= Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString & "] <= '" & DateTimePicker1.Text & "'")
                            binascii.Append(Convert.ToString(b, 2).PadLeft(8, "0"))
                            binascii.Append(" ")
                        Next
                        binaryText = binascii.ToString.Substring(0, binascii.ToString.Length - 0)
                        Me.txthidecustom.Text = binaryText
                        Using sw As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            sw.Write(txthidecustom.Text.ToCharArray())
                            sw.Close()
                        End Using
                        Dim customtextaddcopy As String = Nothing
                        Dim input As String = System.Text.RegularExpressions.Regex.Replace(Me.txthidecustom.Text, "[^01]", "")
                        Dim output(CInt(input.Length / 8 - 1)) As Byte
                        For i = 0 To output.Length - 1
                            output(i) = Convert.ToByte(input.Substring(i * 8, 8), 2)
                        Next
                        customtextaddcopy = System.Text.Encoding.ASCII.GetString(output)
                        Me.txthidecustom.Text = customtextaddcopy
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try
                Case "From (x) To Today"
                    Try
                        con = New SqlConnection(Me.txthidecnn.Text)
                        con.Open()
                        ' This is the reverse range, from the picker's date up to today's date at
                        ' midnight. Values later today are left out for a datetime column, while a
                        ' date column includes today.
                        Dim tableselect As String = "SELECT DISTINCT * FROM " & txthidetable.Text & " where [" & ComboBox1.SelectedItem.ToString & "]<= Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString & "] >= '" & DateTimePicker1.Text & "'"
                        Dim da As New SqlDataAdapter(tableselect, con)
                        ds.Clear()
                        da.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim binaryText As String = Nothing
                        Dim binascii As StringBuilder = New StringBuilder()
                        Dim ascii As Encoding = Encoding.ASCII
                        For Each b As Byte In ascii.GetBytes("SELECT DISTINCT * FROM " & txthidetable.Text & " where [" & ComboBox1.SelectedItem.ToString & "]<= Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString & "] >= '" & DateTimePicker1.Text & "'")
                            binascii.Append(Convert.ToString(b, 2).PadLeft(8, "0"))
                            binascii.Append(" ")
                        Next
                        binaryText = binascii.ToString.Substring(0, binascii.ToString.Length - 0)
                        Me.txthidecustom.Text = binaryText
                        Using sw As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            sw.Write(txthidecustom.Text.ToCharArray())
                            sw.Close()
                        End Using
                        Dim customtextaddcopy As String = Nothing
                        Dim input As String = System.Text.RegularExpressions.Regex.Replace(Me.txthidecustom.Text, "[^01]", "")
                        ' The decoding is the same as in the Today case: n encoded bytes give an
                        ' upper bound of n - 1 and an array of n bytes.
                        Dim output(CInt(input.Length / 8 - 1)) As Byte
                        For i = 0 To output.Length - 1
                            output(i) = Convert.ToByte(input.Substring(i * 8, 8), 2)
                        Next
                        customtextaddcopy = System.Text.Encoding.ASCII.GetString(output)
                        Me.txthidecustom.Text = customtextaddcopy
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try
                Case "From End To (x)"
                    Try
                        con = New SqlConnection(Me.txthidecnn.Text)
                        con.Open()
                        ' This query has no lower bound, only the picker's date as the upper one.
                        ' The <> against today's date leaves out today for a date column, but a
                        ' datetime column is compared with today at midnight, so only values at
                        ' that exact instant are dropped.
                        Dim tableselect As String = "SELECT DISTINCT * FROM " & txthidetable.Text & " where [" & ComboBox1.SelectedItem.ToString & "]<> Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString & "] <= '" & DateTimePicker1.Text & "'"
                        Dim da As New SqlDataAdapter(tableselect, con)
                        ds.Clear()
                        da.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim binaryText As String = Nothing
                        Dim binascii As StringBuilder = New StringBuilder()
                        Dim ascii As Encoding = Encoding.ASCII
                        For Each b As Byte In ascii.GetBytes("SELECT DISTINCT * FROM " & txthidetable.Text & " where [" & ComboBox1.SelectedItem.ToString & "]<> Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString & "] <= '" & DateTimePicker1.Text & "'")
                            binascii.Append(Convert.ToString(b, 2).PadLeft(8, "0"))
                            binascii.Append(" ")
                        Next
                        binaryText = binascii.ToString.Substring(0, binascii.ToString.Length - 0)
                        Me.txthidecustom.Text = binaryText
                        Using sw As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            sw.Write(txthidecustom.Text.ToCharArray())
                            sw.Close()
                        End Using
                        Dim customtextaddcopy As String = Nothing
                        Dim input As String = System.Text.RegularExpressions.Regex.Replace(Me.txthidecustom.Text, "[^01]", "")
                        Dim output(CInt(input.Length / 8 - 1)) As Byte
                        For i = 0 To output.Length - 1
                            output(i) = Convert.ToByte(input.Substring(i * 8, 8), 2)
                        Next
                        customtextaddcopy = System.Text.Encoding.ASCII.GetString(output)
                        Me.txthidecustom.Text = customtextaddcopy
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try
                Case "From (x) To End"
                    Try
                        con = New SqlConnection(Me.txthidecnn.Text)
                        con.Open()
                        ' This is the case above with the bound turned, so it keeps everything
                        ' from the picker's date onward, with today handled by the same <> rule.
                        Dim tableselect As String = "SELECT DISTINCT * FROM " & txthidetable.Text & " where [" & ComboBox1.SelectedItem.ToString & "]<> Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString & "] >= '" & DateTimePicker1.Text & "'"
                        Dim da As New SqlDataAdapter(tableselect, con)
                        ds.Clear()
                        da.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim binaryText As String = Nothing
                        Dim binascii As StringBuilder = New StringBuilder()
                        Dim ascii As Encoding = Encoding.ASCII
                        For Each b As Byte In ascii.GetBytes("SELECT DISTINCT * FROM " & txthidetable.Text & " where [" & ComboBox1.SelectedItem.ToString & "]<> Convert(date, getdate()) and [" & ComboBox1.SelectedItem.ToString & "] >= '" & DateTimePicker1.Text & "'")
                            binascii.Append(Convert.ToString(b, 2).PadLeft(8, "0"))
                            binascii.Append(" ")
                        Next
                        binaryText = binascii.ToString.Substring(0, binascii.ToString.Length - 0)
                        Me.txthidecustom.Text = binaryText
                        Using sw As New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            sw.Write(txthidecustom.Text.ToCharArray())
                            sw.Close()
                        End Using
                        Dim customtextaddcopy As String = Nothing
                        Dim input As String = System.Text.RegularExpressions.Regex.Replace(Me.txthidecustom.Text, "[^01]", "")
                        Dim output(CInt(input.Length / 8 - 1)) As Byte
                        For i = 0 To output.Length - 1
                            output(i) = Convert.ToByte(input.Substring(i * 8, 8), 2)
                        Next
                        customtextaddcopy = System.Text.Encoding.ASCII.GetString(output)
                        ' As in every case, the plain query replaces the binary text in the box,
                        ' so only the ini file keeps the encoded form.
                        Me.txthidecustom.Text = customtextaddcopy
                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try
            End Select
        Catch
        End Try
    End Sub
#End Region
End Class
