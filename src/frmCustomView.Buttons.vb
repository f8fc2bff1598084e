' Drives a custom saved-query view over SQL Server. A type name in txthidesearch picks which
' search routine runs. Radio buttons either load the saved query into dgv1 through a binding
' source or empty the saved view. Timer1 and Timer2 animate progress bars before loading column
' names or committing a save. Saving writes the view name and the query text to two .ini files
' under My settings\Custom as space-separated 8-bit binary groups. Hidden text boxes carry the
' shared state: txthidecnn holds the connection string, txthidecustom0 the query that loading
' runs, and txtcurrentname the saved view's name, which gates loading and removal.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports Microsoft.Win32
Imports System.Drawing.Color

Partial Public Class frmCustomView
    Inherits System.Windows.Forms.Form

#Region " Variables "
    ''' <summary>
    ''' Reassigned by both conn_radio and cbo, so it holds whichever adapter ran last.
    ''' </summary>
    Dim adap As SqlDataAdapter
#End Region

#Region " Enumeration "
    ' This enumeration allows use of meaningful words when choosing ProgressBar Color 
    ' in place of enumeration type values.
    Public Enum ProgressBarColor
        ''' <summary>
        ''' Numbering starts at 1, so no member has the value 0 that a default-initialized variable
        ''' of this type holds.
        ''' </summary>
        Green = 1
        Red = 2
        Yellow = 3
    End Enum
#End Region

#Region " General "
    'Columns 
    Private Sub btnAvSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAvSearch.Click
        ' Dispatches on the SQL type name in txthidesearch. With RadioButton4 checked, int,
        ' decimal, float, money and real go to Op, the string-like types to st, date and datetime
        ' to time, and time to hour. The first match exits, so these branches win whenever both
        ' conditions hold. A type name not listed runs nothing, and any exception is swallowed
        ' silently.
        Try
            'int
            If txthidesearch.Text = "int" AndAlso RadioButton4.Checked = True Then
                Call Op()
                Exit Sub
            End If
            'int

            'decimal
            If txthidesearch.Text = "decimal" AndAlso RadioButton4.Checked = True Then
                Call Op()
                Exit Sub
            End If
            'decimal

            'float
            If txthidesearch.Text = "float" AndAlso RadioButton4.Checked = True Then
                Call Op()
                Exit Sub
            End If
            'float

            'money
            If txthidesearch.Text = "money" AndAlso RadioButton4.Checked = True Then
                Call Op()
                Exit Sub
            End If
            'money

            'nvarchar
            If txthidesearch.Text = "nvarchar" AndAlso RadioButton4.Checked = True Then
                Call st()
                Exit Sub
            End If
            'nvarchar

            'char
            If txthidesearch.Text = "char" AndAlso RadioButton4.Checked = True Then
                Call st()
                Exit Sub
            End If
            'char

            'varchar
            If txthidesearch.Text = "varchar" AndAlso RadioButton4.Checked = True Then
                Call st()
                Exit Sub
            End If
            'varchar

            If txthidesearch.Text = "text" AndAlso RadioButton4.Checked = True Then
                Call st()
                Exit Sub
            End If


            If txthidesearch.Text = "xml" AndAlso RadioButton4.Checked = True Then
                Call st()
                Exit Sub
            End If


            If txthidesearch.Text = "sql_variant" AndAlso RadioButton4.Checked = True Then
                Call st()
                Exit Sub
            End If

            If txthidesearch.Text = "real" AndAlso RadioButton4.Checked = True Then
                Call Op()
                Exit Sub
            End If


            If txthidesearch.Text = "date" AndAlso RadioButton4.Checked = True Then
                Call time()
                Exit Sub
            End If

            If txthidesearch.Text = "datetime" AndAlso RadioButton4.Checked = True Then
                Call time()
                Exit Sub
            End If


            If txthidesearch.Text = "time" AndAlso RadioButton4.Checked = True Then
                Call hour()
                Exit Sub
            End If



            ' Reached only when no RadioButton4 branch above matched; each type here picks the
            ' cbo-suffixed counterpart of its routine above.
            If txthidesearch.Text = "int" AndAlso cbotop.Text = True Then
                Call Opcbo()
                Exit Sub
            End If
            If txthidesearch.Text = "decimal" AndAlso cbotop.Text = True Then
                Call Opcbo()
                Exit Sub
            End If
            If txthidesearch.Text = "float" AndAlso cbotop.Text = True Then
                Call Opcbo()
                Exit Sub
            End If
            If txthidesearch.Text = "money" AndAlso cbotop.Text = True Then
                Call Opcbo()
                Exit Sub
            End If
            If txthidesearch.Text = "nvarchar" AndAlso cbotop.Text = True Then
                Call stcbo()
                Exit Sub
            End If
            If txthidesearch.Text = "char" AndAlso cbotop.Text = True Then
                Call stcbo()
                Exit Sub
            End If
            If txthidesearch.Text = "varchar" AndAlso cbotop.Text = True Then
                Call stcbo()
                Exit Sub
            End If
            If txthidesearch.Text = "text" AndAlso cbotop.Text = True Then
                Call stcbo()
                Exit Sub
            End If
            If txthidesearch.Text = "xml" AndAlso cbotop.Text = True Then
                Call stcbo()
                Exit Sub
            End If
            If txthidesearch.Text = "sql_variant" AndAlso cbotop.Text = True Then
                Call stcbo()
                Exit Sub
            End If

            If txthidesearch.Text = "date" AndAlso cbotop.Text = True Then
                Call timecbo()
                Exit Sub
            End If
            If txthidesearch.Text = "datetime" AndAlso cbotop.Text = True Then
                Call timecbo()
                Exit Sub
            End If
            If txthidesearch.Text = "time" AndAlso cbotop.Text = True Then
                Call hourcbo()
                Exit Sub
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        ' Unchecking RadioButton4 leaves cbotop disabled; only RadioButton2 enables it again.
        If RadioButton4.Checked = True Then
            cbotop.Enabled = False
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' Enables cbotop and clears RadioButton4, so the first block of searches in
        ' btnAvSearch_Click stops matching.
        If RadioButton2.Checked = True Then
            cbotop.Enabled = True
            RadioButton4.Checked = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Unlocks the same two controls that save_settings sets after a save.
        btnSaveView.Enabled = True
        txtnameview.Enabled = True
    End Sub
#End Region

#Region " SaveView "
    Private Sub btnSaveView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveView.Click
        Try
            If txtnameview.Text <> "" Then
                ' Timer2 starts only once both files are written, so a failed write leaves the
                ' current view as it was. With an empty name nothing is saved and the timer
                ' never starts.
                Call save_view()
                Call save_settings()
                Timer2.Start()
            End If
        Catch ex As Exception
            ' A missing My settings\Custom folder or a locked file in either write ends up here
            ' with the exception message.
            MsgBox("View cannot be saved" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Save View info")
        End Try
    End Sub
#End Region

#Region " SearchRadio "
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Clears RadioButton2 and reloads the grid from the saved query each time this button
        ' becomes checked.
        If RadioButton1.Checked = True Then
            RadioButton2.Checked = False
            Call conn_radio()
        End If
    End Sub
    Private Sub conn_radio()
        Try
            ' With no current view name there is no saved query to run, so the grid is left as it
            ' is.
            If txtcurrentname.Text <> "" Then
                con = New SqlClient.SqlConnection(txthidecnn.Text)
                Dim sqlStr As String
                sqlStr = txthidecustom0.Text
                adap = New SqlClient.SqlDataAdapter(sqlStr, con)
                ds = New DataSet
                ' Fill opens and closes con itself when it is closed, so no explicit Open is
                ' needed. Because ds is new, Tables(0) is the "Customtable" just filled.
                adap.Fill(ds, "Customtable")
                Dim table As DataTable
                table = ds.Tables(0)
                dgv1.DataSource = table
                ' Routing the grid through BindingSource1 keeps BindingNavigator1's position and
                ' record count in step with dgv1. The earlier direct assignment to dgv1 is
                ' replaced by the binding source.
                Me.BindingSource1.DataSource = table
                Me.BindingNavigator1.BindingSource = BindingSource1
                dgv1.DataSource = BindingSource1
            End If
        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region " Remove "
    ''' <summary>
    ''' Empties NORVEDEX_Customview.ini, the saved-view name Load reads, rather than deleting it.
    ''' The relative path resolves against the working directory, and the folder must already exist. Nothing happens unless the user
    ''' answers Yes.
    ''' </summary>
    Private Sub remove()
        If txtcurrentname.Text <> "" Then
            Dim Msg, Title As String
            Dim Response As DialogResult
            Msg = "Do you want to delete saved search '" + txtcurrentname.Text + "'?"
            Title = "Delete View"
            Response = MessageBox.Show(Msg, Title, _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If Response = DialogResult.Yes Then
                Dim path As String = "My settings\Custom\NORVEDEX_Customview.ini"
                ' A StreamWriter opened without append truncates the file, which leaves it
                ' zero-length.
                Using writer As StreamWriter = New StreamWriter(path)
                    writer.Write("")
                    writer.Close()
                End Using
                ' Clearing txtcurrentname also stops conn_radio from loading anything until a new
                ' view is saved.
                txtcurrentname.Clear()
            End If
        End If
    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        ' RadioButton1 is cleared before the prompt, so the load option is deselected whether or
        ' not the user confirms.
        If RadioButton3.Checked = True Then
            RadioButton1.Checked = False
            Call remove()
        End If
    End Sub
#End Region

#Region " Combo_Custom "
    Private Sub cbo()
        Try
            con = New SqlClient.SqlConnection(txthidecnn.Text)
            Dim sqlstr As String
            ' Lists the columns of the user table (xtype 'u') whose name matches @tablename,
            ' sorted by name. The name is bound as a parameter rather than spliced into the SQL
            ' text.
            sqlstr = "select syscolumns.name as [Column] from sysobjects, syscolumns where(sysobjects.id = syscolumns.id)and   sysobjects.xtype = 'u'and   sysobjects.name = @tablename order by syscolumns.name"
            con.Open()
            ds = New DataSet
            adap = New SqlClient.SqlDataAdapter(sqlstr, con)
            ' Strips surrounding single quotes and spaces, so " 'Orders' " becomes Orders.
            adap.SelectCommand.Parameters.AddWithValue("@tablename", txthidetable1.Text.Trim("'"c, " "c))
            adap.Fill(ds)
            con.Close()
            Dim tb As DataTable
            tb = ds.Tables(0)
            For Each row As DataRow In tb.Rows
                ' Column names are appended to whatever ComboBox1 already contains.
                ComboBox1.Items.Add(row(0))
            Next
            ' The searches fill ds and show ds.Tables(0), so the column list must not stay in it.
            ds.Tables.Remove(tb)
        Catch ex As Exception
            If con IsNot Nothing Then con.Close()
            MsgBox("Columns cannot be loaded" & vbCrLf & "Cause :" & ex.Message, MsgBoxStyle.Exclamation, "Custom View info")
        End Try
    End Sub
#End Region

#Region " Progress_Bar "
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Increment clamps at Maximum. Starting from 0, eight ticks reach 96 and the ninth gives
        ' 100, which stops the timer and loads the column list via cbo.
        ProgressBar1.Increment(12)
        ProgressBar1.UseWaitCursor = True  ' waiting cursor
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 100
        ' Value*100/100 equals Value, so a value of 48 shows "48 %".
        lblbar.Text = CLng(ProgressBar1.Value * 100 / 100) & " %"
        lblbar.Visible = True
        ProgressBar1.Visible = True
        Dim i As Integer = ProgressBar1.Value
        If i = 100 Then
            Timer1.Stop()
            ProgressBar1.Visible = False
            lblbar.Visible = False
            Call cbo()
        End If
    End Sub
#End Region

#Region " Save_View "
    Private Sub save_view()
        Dim strBinary As String = Nothing
        Dim bld As New StringBuilder
        ' Encodes each character of the view name as its ASCII code in eight binary digits
        ' followed by a space, so "A" (65) becomes "01000001 ". Characters outside ASCII are
        ' encoded as "?" first.
        For Each b As Byte In Encoding.ASCII.GetBytes(txtnameview.Text)
            bld.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
            bld.Append(" ")
        Next b

        ' A substring from 0 over the full length is the whole string, trailing space included.
        strBinary = bld.ToString.Substring(0, bld.ToString.Length)
        txthideview.Text = strBinary

        ' The relative path resolves against the working directory. Opening the writer replaces
        ' any existing content.
        Using sw As New System.IO.StreamWriter("My settings\Custom\NORVEDEX_Customview.ini")
            sw.Write(txthideview.Text.ToCharArray)
            sw.Close()
        End Using
    End Sub

#End Region

#Region " Save_Settings "
    Private Sub save_settings()
        Dim strBinary As String = Nothing
        Dim bld As New StringBuilder
        ' Same encoding as save_view, applied to the query text in txthidecustom.
        For Each b As Byte In Encoding.ASCII.GetBytes(txthidecustom.Text)
            bld.Append(Convert.ToString(b, 2).PadLeft(8, "0"c))
            bld.Append(" ")
        Next b

        strBinary = bld.ToString.Substring(0, bld.ToString.Length)
        txthide0.Text = strBinary
        ' Written after the view-name file, so if this write fails the name file has already been
        ' replaced.
        Using sw As New System.IO.StreamWriter("My settings\Custom\NORVEDEX_Customcnn0.ini")
            sw.Write(txthide0.Text.ToCharArray)
            sw.Close()
        End Using
        btnSaveView.Enabled = True
        txtnameview.Enabled = True
    End Sub
#End Region

#Region " Timer2 "
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As EventArgs) Handles Timer2.Tick
        ' Runs the same nine-tick count to 100 as Timer1.
        ProgressBar2.Increment(12)
        ProgressBar2.UseWaitCursor = True  ' waiting cursor
        ProgressBar2.Visible = True
        ProgressBar2.Minimum = 0
        ProgressBar2.Maximum = 100
        Dim i As Integer = ProgressBar2.Value
        ' Commits the save. The new name becomes the current view, and the name box is cleared for
        ' the next save. txthidecustom0 takes the query, so conn_radio runs what was just saved.
        If i = 100 Then
            Timer2.Stop()
            ProgressBar2.Visible = False
            txtcurrentname.Clear()
            txtcurrentname.Text = txtnameview.Text
            txtnameview.Clear()
            txthidecustom0.Text = txthidecustom.Text
        End If
    End Sub
#End Region

End Class
