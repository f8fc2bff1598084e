' Runs a date-range search against a table and column picked on the form, then shows the rows in a
' grid paged by a navigator. ComboBox2 picks the range shape; cbotop gives the row limit,
' txthidetable the table, ComboBox1 the date column, and DateTimePicker1 the bound date. Each
' branch works in the same order: open con, clear the shared ds, fill it, close, and bind through
' BindingSource1. It then encodes the query text as 8-bit binary groups, writes them to an .ini
' file, and decodes them back into txthidecustom. The two helpers bracket-quote the names so they
' can be placed directly in the SQL text.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.IO
Partial Public Class frmCustomView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every closing bracket so the name can sit inside [ ] without ending the identifier
    ''' early. For example, a]b becomes a]]b, and the caller's brackets turn that into [a]]b]. The
    ''' caller adds the outer brackets; this function only escapes.
    ''' </summary>
    Private Shared Function QuoteIdentifierPart(ByVal name As String) As String
        Return name.Replace("]", "]]")
    End Function

    ''' <summary>
    ''' Quotes each dot-separated part of a possibly qualified name. For example, dbo.[My]]Table]
    ''' splits into dbo and [My]]Table]; the second part is unwrapped to My]Table and re-escaped,
    ''' giving [dbo].[My]]Table]. Splitting happens before any brackets are looked at, so every dot
    ''' acts as a separator. An empty name yields a single part and returns [].
    ''' </summary>
    Private Shared Function QuoteTableName(ByVal name As String) As String
        Dim parts() As String = name.Split("."c)
        For i As Integer = 0 To parts.Length - 1
            Dim p As String = parts(i).Trim()
            ' A part that is already bracketed is unwrapped and un-doubled first, so quoting it
            ' again does not produce nested or doubled brackets.
            If p.Length >= 2 AndAlso p.StartsWith("[") AndAlso p.EndsWith("]") Then
                p = p.Substring(1, p.Length - 2).Replace("]]", "]")
            End If
            parts(i) = "[" & QuoteIdentifierPart(p) & "]"
        Next
        ' The part count is unchanged, so a one-, two- or three-part name keeps its shape.
        Return String.Join(".", parts)
    End Function

    ''' <summary>
    ''' Builds and runs one of five date filters chosen by the text of ComboBox2. Only the WHERE
    ''' clause differs between the branches. Each branch catches its own failures and shows them in
    ''' a message box. Anything thrown outside those inner blocks, such as no item being selected in
    ''' ComboBox2, is swallowed by the outer Catch with no message.
    ''' </summary>
    Private Sub timecbo()
        Try
            ' The Select Case matches the exact item text. Any other text falls through every
            ' Case, so the grid and file stay as they were.
            Dim operatorText As String = ComboBox2.SelectedItem.ToString ' combobox Have today
            Select Case operatorText
                Case "Today"
                    Try
                        ' con is replaced on every search and closed after the fill, or in the
                        ' Catch when the search fails.
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        ' DISTINCT compares whole rows, so a table with text, ntext or image
                        ' columns fails here and the message box shows the server error. The
                        ' cbotop item is placed after TOP as it is, so it must be a row count SQL
                        ' Server accepts. Both sides go through Convert(date, ...), which drops the
                        ' time of day, so every row stamped today matches, not only midnight.
                        Dim strSQL = "SELECT " _
                                     & "DISTINCT TOP " _
                                     & cbotop.SelectedItem.ToString() _
                                      & " * FROM " _
                                      & QuoteTableName(txthidetable.Text) _
                                    & " where Convert(date, [" _
                                     & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                                     & "])= Convert(date, getdate())"
                        ' The adapter is given the already-open con, so Fill uses it and leaves it
                        ' open; the Close that follows is what ends it.
                        Dim da As New SqlDataAdapter(strSQL, con)
                        ' Clears rows in every table of the shared ds so the new results replace
                        ' the previous search instead of being appended to them.
                        ds.Clear()
                        ' Rows load into the table named Customtable, which the next lines read
                        ' back as Tables(0).
                        da.Fill(ds, "Customtable")
                        con.Close()
                        Dim dt As DataTable
                        ' Index 0 is taken as Customtable, which holds when that is the first
                        ' table in ds.
                        dt = ds.Tables(0)
                        dgv1.DataSource = dt
                        BindingSource1.DataSource = dt
                        BindingNavigator1.BindingSource = BindingSource1
                        ' The grid is pointed at BindingSource1 last, so the grid and
                        ' BindingNavigator1 share one current position and row count.
                        dgv1.DataSource = BindingSource1
                        Dim orgText As String = Nothing
                        ' Convert  the  string into a byte array.
                        Dim b As Byte
                        Dim bStr As String
                        Dim sBuilder As New StringBuilder()
                        ' Loop through each byte in the array.
                        Dim asciiEncoding As Encoding = System.Text.Encoding.ASCII
                        ' Rebuilds the same text as strSQL, so the saved copy matches the query
                        ' that ran; a change to one string needs the same change to the other.
                        Dim encodedBytes() As Byte = asciiEncoding.GetBytes("SELECT " _
                                                                            & "DISTINCT TOP " _
                                                                            & cbotop.SelectedItem.ToString() _
                                                                            & " * FROM " _
                                                                            & QuoteTableName(txthidetable.Text) _
                                                                            & " where Convert(date, [" _
                                                                            & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                                                     & "])= Convert(date, getdate())")
                        For Each b In encodedBytes
                            ' Convert  the  number expressed in base-10 to binary.
                            sBuilder.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
                            sBuilder.Append(" ")
                        Next b
                        ' Subtracting zero keeps the whole string, including the final space after
                        ' the last group.
                        orgText = sBuilder.ToString().Substring(0, sBuilder.ToString().Length - 0)
                        txthidecustom.Text = orgText
                        ' The path is relative to the current directory, and the file is
                        ' overwritten on each search. If the My settings\Custom folder is missing,
                        ' the write throws and the inner Catch shows the message. The grid keeps
                        ' the new rows either way.
                        Using destination As StreamWriter = New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            ' The binary text is written as a char array, so the file holds the
                            ' digits and spaces exactly as they appear in txthidecustom.
                            destination.Write(txthidecustom.Text.ToCharArray)
                            destination.Close() ' close file
                        End Using
                        Dim newText As String = Nothing
                        ' Removing everything but 0 and 1 drops the separating spaces, leaving
                        ' exactly eight digits per original character.
                        bStr = Regex.Replace(txthidecustom.Text, "[^01]", "")
                        ' Convert  8  characters  at  a  time  from  the  bit  String
                        ' To a byte array.
                        Dim bytes(Math.Round(bStr.Length / 8 - 1)) As Byte
                        Dim ivalue As Integer
                        ' The array's upper bound is Math.Round(length / 8 - 1). A 16-digit string
                        ' gives bound 1, so the array has two bytes, one per group. The query is
                        ' never empty, so the bound is at least 0.
                        For ivalue = 0 To bytes.Length - 1
                            ' Each 8-digit slice is read in base 2, which reverses the encoding
                            ' loop above.
                            bytes(ivalue) = Convert.ToByte(bStr.Substring(ivalue * 8, 8), 2)
                        Next ivalue
                        ' Place  the  byte  array  into  the  result  string.
                        newText = System.Text.Encoding.ASCII.GetString(bytes)
                        ' After this line, txthidecustom holds the plain query text again and no
                        ' longer holds the binary form that went to the file.
                        txthidecustom.Text = newText

                    Catch ex As Exception
                        ' Close on a connection that was never opened, or is already closed, does
                        ' nothing. This lets the same line serve a failure before or after Open.
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message,
                                                            MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try
                ' Keeps rows whose column is on or after today's midnight and at or before the
                ' picked date. The column is compared as stored, so a value after midnight on the
                ' picked day is outside an upper bound given as a date only.
                Case "Today To (x)"
                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim strSQL2 = "SELECT " _
                            & "DISTINCT TOP " _
                            & cbotop.SelectedItem.ToString() _
                              & " * FROM " _
                              & QuoteTableName(txthidetable.Text) _
                              & " where [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "]>= Convert(date, getdate()) and [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "] <= @date"
                        Dim daa As New SqlDataAdapter(strSQL2, con)
                        ' The picker's display text is sent as a string parameter, and SQL Server
                        ' converts it to the column's type. A format it cannot read raises an
                        ' error, which the Catch below reports.
                        daa.SelectCommand.Parameters.AddWithValue("@date", DateTimePicker1.Text)
                        ds.Clear()
                        daa.Fill(ds, "Customtable")
                        con.Close()
                        Dim dtt As DataTable
                        dtt = ds.Tables(0)
                        dgv1.DataSource = dtt
                        BindingSource1.DataSource = dtt
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim orgText As String = Nothing
                        ' Convert  the  string into a byte array.
                        Dim b As Byte
                        Dim bStr As String
                        Dim sBuilder As New StringBuilder()
                        ' Loop through each byte in the array.
                        Dim asciiEncoding As Encoding = System.Text.Encoding.ASCII
                        ' Unlike strSQL2, this copy puts the picker text inline between single
                        ' quotes where the executed query uses @date. The saved and decoded text
                        ' therefore shows the actual date.
                        Dim encodedBytes() As Byte = asciiEncoding.GetBytes("SELECT " _
                                                                            & "DISTINCT TOP " _
                                                                            & cbotop.SelectedItem.ToString() _
                                                                            & " * FROM " _
                                                                            & QuoteTableName(txthidetable.Text) _
                                                                            & " where [" _
                                                                            & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                                                                                     & "]>= Convert(date, getdate()) and [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "] <= '" _
                              & DateTimePicker1.Text _
                              & "'")
                        For Each b In encodedBytes
                            ' Convert  the  number expressed in base-10 to binary.
                            sBuilder.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
                            sBuilder.Append(" ")
                        Next b
                        ' As in the first branch, the full binary string is kept, trailing space
                        ' included.
                        orgText = sBuilder.ToString().Substring(0, sBuilder.ToString().Length - 0)
                        txthidecustom.Text = orgText
                        ' Every branch writes to this same relative path, so only the most recent
                        ' search's text remains in the file.
                        Using destination As StreamWriter = New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            destination.Write(txthidecustom.Text.ToCharArray)
                            destination.Close() ' close file
                        End Using
                        Dim newText As String = Nothing
                        bStr = Regex.Replace(txthidecustom.Text, "[^01]", "")
                        ' Convert  8  characters  at  a  time  from  the  bit  String
                        ' To a byte array.
                        Dim bytes(Math.Round(bStr.Length / 8 - 1)) As Byte
                        Dim ivalue As Integer
                        For ivalue = 0 To bytes.Length - 1
                            bytes(ivalue) = Convert.ToByte(bStr.Substring(ivalue * 8, 8), 2)
                        Next ivalue
                        ' Place  the  byte  array  into  the  result  string.
                        newText = System.Text.Encoding.ASCII.GetString(bytes)
                        ' txthidecustom ends with the readable query, including the inlined date
                        ' rather than the @date placeholder.
                        txthidecustom.Text = newText

                    Catch ex As Exception
                        ' Any failure in this branch closes con and reports the server or
                        ' conversion message. Rows filled before the failure stay bound in the
                        ' grid.
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message,
                                                            MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try

                ' This mirrors the previous case. Rows run from the picked date up to today's
                ' midnight, so with a datetime column, values later today are outside the upper
                ' bound.
                Case "From (x) To Today"
                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        Dim strSQL3 = "SELECT " _
                            & "DISTINCT TOP " _
                            & cbotop.SelectedItem.ToString() _
                              & " * FROM " _
                              & QuoteTableName(txthidetable.Text) _
                              & " where [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "]<= Convert(date, getdate()) and [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "] >= @date"
                        Dim dab As New SqlDataAdapter(strSQL3, con)
                        ' As in the previous branch, the date travels as text and is converted by
                        ' the server before the comparison.
                        dab.SelectCommand.Parameters.AddWithValue("@date", DateTimePicker1.Text)
                        ds.Clear()
                        dab.Fill(ds, "Customtable")
                        con.Close()
                        Dim dtb As DataTable
                        dtb = ds.Tables(0)
                        dgv1.DataSource = dtb
                        BindingSource1.DataSource = dtb
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim orgText As String = Nothing
                        ' Convert  the  string into a byte array.
                        Dim b As Byte
                        Dim bStr As String
                        Dim sBuilder As New StringBuilder()
                        ' Loop through each byte in the array.
                        Dim asciiEncoding As Encoding = System.Text.Encoding.ASCII
                        ' Again the saved copy inlines the date in quotes, here as the lower
                        ' bound.
                        Dim encodedBytes() As Byte = asciiEncoding.GetBytes("SELECT " _
                                                                            & "DISTINCT TOP " _
                                                                            & cbotop.SelectedItem.ToString() _
                                                                            & " * FROM " _
                                                                            & QuoteTableName(txthidetable.Text) _
                                                                            & " where [" _
                                                                            & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                                                                                     & "]<= Convert(date, getdate()) and [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "] >= '" _
                              & DateTimePicker1.Text _
                              & "'")
                        For Each b In encodedBytes
                            ' Convert  the  number expressed in base-10 to binary.
                            sBuilder.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
                            sBuilder.Append(" ")
                        Next b
                        orgText = sBuilder.ToString().Substring(0, sBuilder.ToString().Length - 0)
                        txthidecustom.Text = orgText
                        Using destination As StreamWriter = New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            destination.Write(txthidecustom.Text.ToCharArray)
                            destination.Close() ' close file
                        End Using
                        Dim newText As String = Nothing
                        bStr = Regex.Replace(txthidecustom.Text, "[^01]", "")
                        ' Convert  8  characters  at  a  time  from  the  bit  String
                        ' To a byte array.
                        Dim bytes(Math.Round(bStr.Length / 8 - 1)) As Byte
                        Dim ivalue As Integer
                        For ivalue = 0 To bytes.Length - 1
                            ' Bytes are rebuilt in order from consecutive 8-digit slices, so the
                            ' decoded text keeps the original character order.
                            bytes(ivalue) = Convert.ToByte(bStr.Substring(ivalue * 8, 8), 2)
                        Next ivalue
                        ' Place  the  byte  array  into  the  result  string.
                        newText = System.Text.Encoding.ASCII.GetString(bytes)
                        txthidecustom.Text = newText

                    Catch ex As Exception
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message,
                                                            MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try

                ' Keeps rows up to the picked date, excluding those equal to today's date. The <>
                ' test compares the raw column with today at midnight, so for a datetime column it
                ' removes only values at that exact instant; for a date column it removes all of
                ' today.
                Case "From End To (x)"
                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        ' Only the first condition differs from the Today To (x) branch: <>
                        ' replaces >=, so there is no lower bound.
                        Dim strSQL4 = "SELECT " _
                            & "DISTINCT TOP " _
                            & cbotop.SelectedItem.ToString() _
                              & " * FROM " _
                              & QuoteTableName(txthidetable.Text) _
                              & " where [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "]<> Convert(date, getdate()) and [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "] <= @date"
                        Dim dac As New SqlDataAdapter(strSQL4, con)
                        ' The single parameter @date is used only in the upper bound; the <> side
                        ' uses the server clock through getdate().
                        dac.SelectCommand.Parameters.AddWithValue("@date", DateTimePicker1.Text)
                        ds.Clear()
                        dac.Fill(ds, "Customtable")
                        con.Close()
                        Dim dtc As DataTable
                        dtc = ds.Tables(0)
                        dgv1.DataSource = dtc
                        BindingSource1.DataSource = dtc
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim orgText As String = Nothing
                        ' Convert  the  string into a byte array.
                        Dim b As Byte
                        Dim bStr As String
                        Dim sBuilder As New StringBuilder()
                        ' Loop through each byte in the array.
                        Dim asciiEncoding As Encoding = System.Text.Encoding.ASCII
                        ' The inlined copy must keep the <> and <= operators in the same order as
                        ' strSQL4 for the decoded text to match what ran.
                        Dim encodedBytes() As Byte = asciiEncoding.GetBytes("SELECT " _
                                                                            & "DISTINCT TOP " _
                                                                            & cbotop.SelectedItem.ToString() _
                                                                            & " * FROM " _
                                                                            & QuoteTableName(txthidetable.Text) _
                                                                            & " where [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "]<> Convert(date, getdate()) and [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "] <= '" _
                              & DateTimePicker1.Text _
                              & "'")
                        For Each b In encodedBytes
                            ' Convert  the  number expressed in base-10 to binary.
                            sBuilder.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
                            sBuilder.Append(" ")
                        Next b
                        orgText = sBuilder.ToString().Substring(0, sBuilder.ToString().Length - 0)
                        txthidecustom.Text = orgText
                        ' Like the other branches, this overwrites the file opened relative to the
                        ' current directory.
                        Using destination As StreamWriter = New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            destination.Write(txthidecustom.Text.ToCharArray)
                            destination.Close() ' close file
                        End Using
                        Dim newText As String = Nothing
                        bStr = Regex.Replace(txthidecustom.Text, "[^01]", "")
                        ' Convert  8  characters  at  a  time  from  the  bit  String
                        ' To a byte array.
                        Dim bytes(Math.Round(bStr.Length / 8 - 1)) As Byte
                        Dim ivalue As Integer
                        For ivalue = 0 To bytes.Length - 1
                            bytes(ivalue) = Convert.ToByte(bStr.Substring(ivalue * 8, 8), 2)
                        Next ivalue
                        ' Place  the  byte  array  into  the  result  string.
                        newText = System.Text.Encoding.ASCII.GetString(bytes)
                        txthidecustom.Text = newText

                    Catch ex As Exception
                        ' The message shows ex.Message from whichever step failed: open, fill,
                        ' file write or decoding.
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message,
                                                            MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try
                ' Keeps rows from the picked date onward, excluding values equal to today's
                ' midnight. This is the mirror of From End To (x), with no upper bound.
                Case "From (x) To End"
                    Try
                        con = New SqlConnection(txthidecnn.Text)
                        con.Open()
                        ' The same identifier quoting is applied to the column in both conditions,
                        ' so a bracket in the column name is escaped in each.
                        Dim strSQL5 = "SELECT " _
                            & "DISTINCT TOP " _
                            & cbotop.SelectedItem.ToString() _
                              & " * FROM " _
                              & QuoteTableName(txthidetable.Text) _
                              & " where [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "]<> Convert(date, getdate()) and [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "] >= @date"
                        Dim dad As New SqlDataAdapter(strSQL5, con)
                        ' The parameter name matches the @date placeholder in strSQL5. Renaming
                        ' one without the other makes Fill fail and the Catch report it.
                        dad.SelectCommand.Parameters.AddWithValue("@date", DateTimePicker1.Text)
                        ds.Clear()
                        dad.Fill(ds, "Customtable")
                        con.Close()
                        Dim dtd As DataTable
                        dtd = ds.Tables(0)
                        dgv1.DataSource = dtd
                        BindingSource1.DataSource = dtd
                        BindingNavigator1.BindingSource = BindingSource1
                        dgv1.DataSource = BindingSource1
                        Dim orgText As String = Nothing
                        ' Convert  the  string into a byte array.
                        Dim b As Byte
                        Dim bStr As String
                        Dim sBuilder As New StringBuilder()
                        ' Loop through each byte in the array.
                        Dim asciiEncoding As Encoding = System.Text.Encoding.ASCII
                        ' The quoted date here is the lower bound, matching the >= @date in the
                        ' executed query.
                        Dim encodedBytes() As Byte = asciiEncoding.GetBytes("SELECT " _
                                                                            & "DISTINCT TOP " _
                                                                            & cbotop.SelectedItem.ToString() _
                                                                            & " * FROM " _
                                                                            & QuoteTableName(txthidetable.Text) _
                                                                            & " where [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "]<> Convert(date, getdate()) and [" _
                              & QuoteIdentifierPart(ComboBox1.SelectedItem.ToString()) _
                              & "] >= '" _
                              & DateTimePicker1.Text _
                              & "'")
                        For Each b In encodedBytes
                            ' Convert  the  number expressed in base-10 to binary.
                            sBuilder.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
                            sBuilder.Append(" ")
                        Next b
                        orgText = sBuilder.ToString().Substring(0, sBuilder.ToString().Length - 0)
                        txthidecustom.Text = orgText
                        Using destination As StreamWriter = New StreamWriter("My settings\Custom\NORVEDEX_Customcnn1.ini")
                            destination.Write(txthidecustom.Text.ToCharArray)
                            destination.Close() ' close file
                        End Using
                        Dim newText As String = Nothing
                        bStr = Regex.Replace(txthidecustom.Text, "[^01]", "")
                        ' Convert  8  characters  at  a  time  from  the  bit  String
                        ' To a byte array.
                        Dim bytes(Math.Round(bStr.Length / 8 - 1)) As Byte
                        Dim ivalue As Integer
                        For ivalue = 0 To bytes.Length - 1
                            ' As in each branch, decoding depends on the file text having been
                            ' built from whole 8-digit groups.
                            bytes(ivalue) = Convert.ToByte(bStr.Substring(ivalue * 8, 8), 2)
                        Next ivalue
                        ' Place  the  byte  array  into  the  result  string.
                        newText = System.Text.Encoding.ASCII.GetString(bytes)
                        ' The branch ends with the grid bound to the new rows and txthidecustom
                        ' holding the readable query.
                        txthidecustom.Text = newText

                    Catch ex As Exception
                        ' Closing here also covers a failure after Fill but before the file write,
                        ' when con was already closed by the line after Fill.
                        con.Close()
                        MsgBox("Avdanced search cannot be performed" & vbCrLf & "Cause :" & ex.Message,
                                                            MsgBoxStyle.Exclamation, "Advanced Search info")
                    End Try
            End Select
        Catch ex As Exception

        End Try
    End Sub

End Class
