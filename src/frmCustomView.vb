' Sets up the form's controls when it loads, fills a row-count list, and reads five settings
' files. Each file stores text as groups of binary digits, and the form decodes each one into a
' text box. Four of the decoded values go into text boxes hidden during load, and the fifth goes
' into txtcurrentname. A Win32 SendMessage import lets the form send a message to each progress
' bar with a ProgressBarColor value. The file steps run one after another, so the first file that
' cannot be opened stops every step after it.
Partial Public Class frmCustomView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend WithEvents lets handler methods attach to these controls through Handles clauses, as
    ''' frmCustomView_Load does with MyBase.Load.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtvalor As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents btnAvSearch As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' The txthide text boxes are made invisible in frmCustomView_Load, so they hold decoded text
    ''' without showing it on screen.
    ''' </summary>
    Friend WithEvents txthidetable1 As System.Windows.Forms.TextBox
    Friend WithEvents txthidesearch As System.Windows.Forms.TextBox
    Friend WithEvents txthideview As System.Windows.Forms.TextBox
    Friend WithEvents txthidetable As System.Windows.Forms.TextBox
    Friend WithEvents txthidecnn As System.Windows.Forms.TextBox
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' cbotop is bound in frmCustomView_Load to an array of eight numeric strings from 50 to 10000.
    ''' </summary>
    Friend WithEvents cbotop As System.Windows.Forms.ComboBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txthidecustom As System.Windows.Forms.TextBox
    Friend WithEvents txthidecustom0 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtcurrentname As System.Windows.Forms.TextBox
    Friend WithEvents txtnameview As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveView As System.Windows.Forms.Button
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblbar As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents txthide0 As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

    ''' <summary>
    ''' The DllImport binds this declaration to the SendMessage export of user32.dll. With
    ''' SetLastError set, the Win32 error code from the call can be read afterwards through
    ''' Marshal.GetLastWin32Error.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    ''' <summary>
    ''' Sends message &amp;H410 to the progress bar's window handle, passing the ProgressBarColor
    ''' value as wParam and 0 as lParam. Reading Handle forces the control's window to be created if
    ''' it does not exist yet. The integer result of SendMessage is discarded.
    ''' </summary>
    Private Shared Sub ChangeProgBarColor(ByVal ProgressBar_Name As ProgressBar, ByVal ProgressBar_Color As ProgressBarColor)
        SendMessage(ProgressBar_Name.Handle, &H410, ProgressBar_Color, 0)
    End Sub

    ''' <summary>
    ''' Runs once before the form is first shown. Every file read below sits outside any Try block,
    ''' so a missing file or folder throws out of this handler and skips all the steps after it.
    ''' </summary>
    Private Sub frmCustomView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txthidecnn.Visible = False
        txthideview.Visible = False
        txthidetable.Visible = False
        txthidetable1.Visible = False
        txthidesearch.Visible = False
        txthidecustom.Visible = False
        txthidecustom0.Visible = False
        txthidesearch.Visible = False
        txthide0.Visible = False
        'CONTROL VIEW
        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "yyyy/MM/dd"
        DateTimePicker1.Visible = False
        ' The save button and the view-name box start disabled, so a view cannot be named or saved
        ' until something else enables them.
        btnSaveView.Enabled = False
        txtnameview.Enabled = False
        Timer1.Start()
        ' Both bars get the same color message, and ProgressBar2 is then hidden.
        ChangeProgBarColor(ProgressBar1, ProgressBarColor.Yellow)
        ChangeProgBarColor(ProgressBar2, ProgressBarColor.Yellow)
        ProgressBar2.Visible = False

        ' Setting Checked here picks the starting option in each radio group and raises any
        ' CheckedChanged handlers while the form is still loading.
        RadioButton6.Checked = True
        RadioButton4.Checked = True

        ' In VB the bound 7 is the upper index, so this array holds eight elements, indexes 0 to
        ' 7.
        Dim numbers(7) As String
        numbers(0) = CStr(50)
        numbers(1) = CStr(100)
        numbers(2) = CStr(250)
        numbers(3) = CStr(500)
        numbers(4) = CStr(1000)
        numbers(5) = CStr(2500)
        numbers(6) = CStr(5000)
        numbers(7) = CStr(10000)
        ' ToArray hands the combo box a new array that holds the same eight strings.
        cbotop.DataSource = numbers.ToArray

        'cnnstring
        Dim fileReader, file As String
        ' A relative path is resolved against the process's current working directory, not the
        ' executable's folder.
        file = "My settings\Cfg\NORVEDEX_Cnn.ini"
        Using read As New System.IO.StreamReader(file)
            fileReader = read.ReadToEnd
            ' The raw file text is first placed in txthidecnn, and the decoded result below
            ' replaces it.
            txthidecnn.Text = fileReader
        End Using
        If file IsNot Nothing Then
            Dim Bytes() As Byte
            Dim txtStr As String = Nothing
            ' The regex removes every character other than 0 or 1, including spaces and line
            ' breaks, so the digits may be split across lines or separated freely in the file.
            Dim txtStr2 As String = System.Text.RegularExpressions.Regex.Replace(txthidecnn.Text, "[^01]", "")
            ' One byte is reserved for every eight digits. For example, 16 digits give 16 / 8 - 1
            ' = 1, so the array holds two bytes, indexes 0 and 1.
            ReDim Bytes(txtStr2.Length / 8 - 1)
            For i As Integer = 0 To Bytes.Length - 1
                ' Each group of eight characters is parsed in base 2. For example, "01000001"
                ' becomes 65 and "01000010" becomes 66.
                Bytes(i) = Convert.ToByte(txtStr2.Substring(i * 8, 8), 2)
            Next
            ' ASCII decoding turns those two bytes into "AB". Any byte above 127 decodes as "?".
            txtStr = System.Text.Encoding.ASCII.GetString(Bytes)
            txthidecnn.Text = txtStr
        End If

        'table
        Dim fileReader3, file3 As String
        ' The same read-then-decode sequence fills txthidetable from its own file.
        file3 = "My settings\Cfg\NORVEDEX_Table.ini"
        Using read As New System.IO.StreamReader(file3)
            fileReader3 = read.ReadToEnd
            txthidetable.Text = fileReader3
        End Using
        If file3 IsNot Nothing Then
            Dim Bytes() As Byte
            Dim txtStr As String = Nothing
            Dim txtStr2 As String = System.Text.RegularExpressions.Regex.Replace(txthidetable.Text, "[^01]", "")
            ReDim Bytes(txtStr2.Length / 8 - 1)
            For i As Integer = 0 To Bytes.Length - 1
                Bytes(i) = Convert.ToByte(txtStr2.Substring(i * 8, 8), 2)
            Next
            txtStr = System.Text.Encoding.ASCII.GetString(Bytes)
            txthidetable.Text = txtStr
        End If

        'table1
        Dim fileReader4, file4 As String
        ' Here the sequence fills txthidetable1, using a third file in the same folder.
        file4 = "My settings\Cfg\NORVEDEX_Table1.ini"
        Using read As New System.IO.StreamReader(file4)
            fileReader4 = read.ReadToEnd
            txthidetable1.Text = fileReader4
        End Using
        If file4 IsNot Nothing Then
            Dim Bytes() As Byte
            Dim txtStr As String = Nothing
            Dim txtStr2 As String = System.Text.RegularExpressions.Regex.Replace(txthidetable1.Text, "[^01]", "")
            ReDim Bytes(txtStr2.Length / 8 - 1)
            For i As Integer = 0 To Bytes.Length - 1
                Bytes(i) = Convert.ToByte(txtStr2.Substring(i * 8, 8), 2)
            Next
            txtStr = System.Text.Encoding.ASCII.GetString(Bytes)
            txthidetable1.Text = txtStr
        End If

        'customuser
        Dim fileReader2, file2 As String
        ' This file comes from the Custom folder instead of Cfg, and its decoded text goes into
        ' txthidecustom0.
        file2 = "My settings\Custom\NORVEDEX_Customcnn0.ini"
        Using read As New System.IO.StreamReader(file2)
            fileReader2 = read.ReadToEnd
            txthidecustom0.Text = fileReader2
        End Using
        If file2 IsNot Nothing Then
            Dim Bytes() As Byte
            Dim txtStr As String = Nothing
            Dim txtStr2 As String = System.Text.RegularExpressions.Regex.Replace(txthidecustom0.Text, "[^01]", "")
            ReDim Bytes(txtStr2.Length / 8 - 1)
            For i As Integer = 0 To Bytes.Length - 1
                Bytes(i) = Convert.ToByte(txtStr2.Substring(i * 8, 8), 2)
            Next
            txtStr = System.Text.Encoding.ASCII.GetString(Bytes)
            txthidecustom0.Text = txtStr
        End If

        Dim fileReader5, file5 As String
        ' The last file is decoded into txtcurrentname, which this handler does not hide, unlike
        ' the other four targets.
        file5 = "My settings\Custom\NORVEDEX_Customview.ini"
        Using read As New System.IO.StreamReader(file5)
            fileReader5 = read.ReadToEnd
            txtcurrentname.Text = fileReader5
        End Using
        If file5 IsNot Nothing Then
            Dim Bytes() As Byte
            Dim txtStr As String = Nothing
            Dim txtStr2 As String = System.Text.RegularExpressions.Regex.Replace(txtcurrentname.Text, "[^01]", "")
            ReDim Bytes(txtStr2.Length / 8 - 1)
            For i As Integer = 0 To Bytes.Length - 1
                Bytes(i) = Convert.ToByte(txtStr2.Substring(i * 8, 8), 2)
            Next
            txtStr = System.Text.Encoding.ASCII.GetString(Bytes)
            ' The decoded text overwrites the raw binary digits that were placed in txtcurrentname
            ' a few lines earlier.
            txtcurrentname.Text = txtStr
        End If
    End Sub

End Class
