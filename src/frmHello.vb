Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.IO
''' <summary>
''' Connection status: server name, product version, edition and logged-in user, asked from the
''' server with the main window's SERVERPROPERTY query over the connection in the config files.
''' </summary>
Public Class frmHello
    Dim adap As SqlDataAdapter
    Dim con As SqlConnection
    Dim ds As DataSet

    Private Sub Esc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmHello_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            txtcnn.Visible = False
            Dim path As String = "My settings\Cfg\NORVEDEX_Cnn.ini"
            Using b As New StreamReader(path)
                txtcnn.Text = b.ReadToEnd
            End Using
            'DECODE connect file
            Dim binaryDigits As String = Regex.Replace(txtcnn.Text, "[^01]", "")
            ' Stripping everything but 0 and 1 leaves groups of 8 digits; 16 digits give bound 1,
            ' so 2 bytes. With no digits the array is empty, the connection string is empty, and
            ' Open then throws into the Catch.
            Dim byteArray(binaryDigits.Length / 8 - 1) As Byte
            For i As Integer = 0 To byteArray.Length - 1
                byteArray(i) = Convert.ToByte(binaryDigits.Substring(i * 8, 8), 2)
            Next
            txtcnn.Text = System.Text.Encoding.ASCII.GetString(byteArray)
            ' The connection string is taken from the decoded box text, so it must be decoded
            ' before this line.
            con = New SqlConnection(txtcnn.Text)
            Dim sqla As String = "Select SERVERPROPERTY('servername') AS ServerName,SERVERPROPERTY('ProductVersion') AS Version,SERVERPROPERTY('Edition') AS Edition,SERVERPROPERTY('EngineEdition') AS Engine,SUSER_NAME () AS LoggedUser;"
            adap = New SqlDataAdapter(sqla, con)
            ds = New DataSet
            con.Open()
            adap.Fill(ds, "CustomTable")
            con.Close()
            ' A SELECT with no FROM clause returns exactly one row, so Rows(0) is always present
            ' after a successful Fill.
            Dim row As DataRow = ds.Tables(0).Rows(0)
            lblServer.Text = row.Item("ServerName").ToString
            lblVersion.Text = row.Item("Version").ToString
            lblEdition.Text = row.Item("Edition").ToString
            lblUser.Text = row.Item("LoggedUser").ToString
        Catch ex As Exception
            ' A missing file, a bad digit group, a failed connection or a failed query all end
            ' here. The labels then keep whatever text they had before.
            MsgBox("Error reading the connection status" & vbNewLine & "Cause : " & ex.Message, MsgBoxStyle.Exclamation, "Connection status info")
        End Try
    End Sub
End Class
