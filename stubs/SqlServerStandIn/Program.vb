' Stand-in for Microsoft SQL Server, written for NORVEDEX (own code, not derived from any
' vendor source). This file: the console program. It listens on 127.0.0.1 (port: first argument,
' else STANDIN_PORT, else 1433), takes each TDS connection on its own thread, opens one MariaDB
' session per connection with the login's user and password (MARIADB_HOST / MARIADB_PORT, default
' 127.0.0.1:3306) and hands every statement on to it. STANDIN_TRACE=1 logs each statement.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports MySqlConnector

''' <summary>
''' Each accepted connection gets a Session on its own background thread. A Session answers
''' PRELOGIN, and then LOGIN opens its MariaDB connection. Only after that can SQL batches and RPCs
''' run, each statement going through Translate to MariaDB with its rows returned as TDS tokens.
''' </summary>
Module Program
    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), CInt(If(Environment.GetEnvironmentVariable("STANDIN_PORT"), "1433")))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}, MariaDB at {Session.DbHost}:{Session.DbPort}")
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Call New Session(client).Run()) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub
End Module

''' <summary>One client connection and its MariaDB session.</summary>
Public Class Session
    Public Shared ReadOnly DbHost As String = If(Environment.GetEnvironmentVariable("MARIADB_HOST"), "127.0.0.1")
    Public Shared ReadOnly DbPort As Integer = CInt(If(Environment.GetEnvironmentVariable("MARIADB_PORT"), "3306"))
    Shared ReadOnly Trace As Boolean = Environment.GetEnvironmentVariable("STANDIN_TRACE") = "1"
    Private ReadOnly _client As TcpClient, _s As NetworkStream, _w As TdsWriter
    Private _conn As MySqlConnection
    Private _user, _db, _initialDb As String
    Private _fmtOnly, _browse, _noCount, _noExec, _parseOnly As Boolean

    Sub New(c As TcpClient)
        _client = c : _s = c.GetStream() : _w = New TdsWriter(_s)
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Byte, status As Byte
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                Dim r As New TdsReader(msg)
                If (status And 8) <> 0 AndAlso _conn IsNot Nothing Then ResetSession()
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10
                        If Not Login(r) Then Exit Do
                    Case &H1
                        r.SkipHeaders()
                        Execute(r.UStr((msg.Length - r.Pos) \ 2), Nothing, False)
                    Case &H3 : Rpc(r)
                    Case &H6 : _w.Done(&HFD, &H20, 0, 0) : _w.Flush()
                    Case Else
                        ' Other requests, such as bulk load or transaction manager requests that
                        ' SQL Server accepts, get an error here, and the connection stays open.
                        _w.ErrorTok(50000, 16, "The SQL Server stand-in does not handle TDS message type 0x" & type.ToString("X2") & ".")
                        _w.Done(&HFD, 2, 0, 0) : _w.Flush()
                End Select
            Loop
        Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is ObjectDisposedException
        Catch ex As Exception
            Console.WriteLine("session error: " & ex.ToString())
        Finally
            _conn?.Dispose()
            _client.Close()
        End Try
    End Sub

    Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim ms As New IO.MemoryStream(), h(7) As Byte
        Do
            If Not ReadFull(h) Then Return Nothing
            If ms.Length = 0 Then type = h(0) : status = h(1)
            Dim body((CInt(h(2)) << 8 Or h(3)) - 9) As Byte
            If Not ReadFull(body) Then Return Nothing
            ms.Write(body, 0, body.Length)
        Loop Until (h(1) And 1) <> 0
        Return ms.ToArray()
    End Function
    Private Function ReadFull(b As Byte()) As Boolean
        Dim n = 0
        While n < b.Length
            Dim k = _s.Read(b, n, b.Length - n)
            If k = 0 Then Return False
            n += k
        End While
        Return True
    End Function

    ''' <summary>PRELOGIN answer: version, encryption not supported, no instance, no MARS.</summary>
    Private Sub PreLogin()
        _w.Raw({0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF,
                10, 0, 0, 0, 0, 0, 2, 0, 0})
    End Sub

    Private Function Login(r As TdsReader) As Boolean
        Dim d = r.Data
        Dim field = Function(o As Integer) Text.Encoding.Unicode.GetString(d, BitConverter.ToUInt16(d, o), BitConverter.ToUInt16(d, o + 2) * 2)
        _w.PacketSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(d, 8)))
        _user = field(40)
        Dim pw = BitConverter.ToUInt16(d, 44), pl = BitConverter.ToUInt16(d, 46) * 2
        Dim pwb(pl - 1) As Byte
        For k = 0 To pl - 1
            Dim x = d(pw + k) Xor &HA5
            pwb(k) = CByte(((x << 4) Or (x >> 4)) And &HFF)
        Next
        _initialDb = field(68)
        Console.WriteLine($"login '{_user}' database '{_initialDb}'")
        Try
            If (d(25) And &H80) <> 0 Then Throw New Exception("Windows authentication (Integrated Security) is not supported by the SQL Server stand-in; use SQL Server authentication.")
            Dim cs As New MySqlConnectionStringBuilder With {.Server = DbHost, .Port = CUInt(DbPort), .UserID = _user,
                .Password = Text.Encoding.Unicode.GetString(pwb), .Database = _initialDb, .Pooling = False,
                .AllowUserVariables = True, .ConvertZeroDateTime = True, .TreatTinyAsBoolean = False,
                .GuidFormat = MySqlGuidFormat.Char36, .DefaultCommandTimeout = 0}
            _conn = New MySqlConnection(cs.ConnectionString)
            _conn.Open()
            Using c As New MySqlCommand("SET SESSION sql_mode = 'MSSQL,STRICT_ALL_TABLES,NO_ENGINE_SUBSTITUTION'", _conn)
                c.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            _w.ErrorTok(18456, 14, $"Login failed for user '{_user}'. {ex.Message}")
            _w.Done(&HFD, 2, 0, 0) : _w.Flush()
            Console.WriteLine("login failed: " & ex.Message)
            Return False
        End Try
        _db = _initialDb
        _w.EnvChange(1, _db, "master")
        _w.EnvCollation()
        _w.EnvChange(4, _w.PacketSize.ToString(), "4096")
        Dim v As Version = Nothing
        ' The version sent in LOGINACK is MariaDB's own (10.0.0 when it cannot be read), not a SQL
        ' Server version number.
        Version.TryParse(Text.RegularExpressions.Regex.Match(_conn.ServerVersion.Replace("5.5.5-", ""), "^\d+\.\d+\.\d+").Value, v)
        _w.LoginAck("MariaDB via SQL Server stand-in", If(v, New Version(10, 0, 0)))
        _w.Done(&HFD, 0, 0, 0) : _w.Flush()
        Return True
    End Function

    ''' <summary>RESETCONNECTION (a pooled connection used again): session options off, login database.</summary>
    Private Sub ResetSession()
        ' SQL Server's reset also ends open transactions and drops temporary tables. Here only
        ' these five options and the database are restored, and nothing else of the MariaDB
        ' session is reset.
        _fmtOnly = False : _browse = False : _noCount = False : _noExec = False : _parseOnly = False
        If _initialDb <> "" AndAlso _db <> _initialDb Then
            Using c As New MySqlCommand("USE `" & _initialDb.Replace("`", "``") & "`", _conn)
                c.ExecuteNonQuery()
            End Using
            _db = _initialDb
        End If
    End Sub

    ''' <summary>RPC: sp_executesql (procedure id 10 or by name) with its typed parameters.</summary>
    Private Sub Rpc(r As TdsReader)
        Dim prms As New List(Of MySqlParameter), sql As String = Nothing
        Try
            r.SkipHeaders()
            Dim nl = r.U16(), proc = If(nl = &HFFFF, "#" & r.U16(), r.UStr(nl))
            r.U16()
            ' Unlike SQL Server, any other procedure is refused, so stored procedure calls made by
            ' RPC fail.
            If proc <> "#10" AndAlso Not proc.EndsWith("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("The SQL Server stand-in only runs sp_executesql, not " & proc & ".")
            End If
            Dim name As String = Nothing, k = 0
            While r.Pos < r.Data.Length AndAlso r.Data(r.Pos) < &H80
                Dim v = r.Param(name)
                If k = 0 Then sql = Convert.ToString(v)
                If k >= 2 Then prms.Add(New MySqlParameter(name, v))
                k += 1
            End While
        Catch ex As Exception
            _w.ErrorTok(50000, 16, ex.Message) : _w.Done(&HFE, 2, 0, 0) : _w.Flush()
            Return
        End Try
        Execute(sql, prms, True)
    End Sub

    ''' <summary>Runs a batch statement by statement on MariaDB and sends the results.</summary>
    Private Sub Execute(sql As String, prms As List(Of MySqlParameter), rpc As Boolean)
        Dim doneTok = If(rpc, &HFF, &HFD), failed = False, wasNoExec = _noExec, wasParseOnly = _parseOnly
        Try
            ' The first error ends the whole batch and no later statement runs. SQL Server, by
            ' contrast, goes on after most run-time errors unless XACT_ABORT is on.
            For Each st In Translate.Split(sql)
                Dim w = Words(st), first = w(0).ToUpper()
                If first = "SET" AndAlso {"ON", "OFF"}.Contains(w(w.Count - 1).ToUpper()) Then
                    Dim isOn = w(w.Count - 1).ToUpper() = "ON"
                    Select Case w(1).ToUpper()
                        Case "FMTONLY" : _fmtOnly = isOn
                        Case "NO_BROWSETABLE" : _browse = isOn
                        Case "NOCOUNT" : _noCount = isOn
                        Case "NOEXEC" : _noExec = isOn
                        Case "PARSEONLY" : _parseOnly = isOn
                    End Select ' other T-SQL session options have no MariaDB counterpart and are accepted
                    Continue For
                End If
                ' Under FMTONLY, statements other than SELECT and WITH are skipped. SELECTs still
                ' run on MariaDB for their column list, with no rows sent, whereas SQL Server does
                ' not run the batch at all.
                If _fmtOnly AndAlso first <> "SELECT" AndAlso first <> "WITH" Then Continue For
                Dim text = Translate.ToMariaDb(st, _db)
                If Trace Then Console.WriteLine("[" & _user & "] " & If(_noExec OrElse _parseOnly, "(check) ", "") & text)
                If _noExec OrElse _parseOnly Then Check(text) : Continue For
                Using cmd As New MySqlCommand(text, _conn)
                    If prms IsNot Nothing Then
                        For Each p In prms
                            cmd.Parameters.Add(New MySqlParameter(p.ParameterName, p.Value))
                        Next
                    End If
                    ' An ATTENTION (SqlCommand timeout or Cancel) arriving meanwhile cancels the MariaDB query.
                    Dim running = True
                    Task.Run(Sub()
                                 While Volatile.Read(running)
                                     If _client.Client.Poll(50000, SelectMode.SelectRead) Then
                                         If Volatile.Read(running) Then cmd.Cancel()
                                         Exit While
                                     End If
                                 End While
                             End Sub)
                    Try
                        Using rd = cmd.ExecuteReader()
                            Dim hadRows = False
                            Do
                                If rd.FieldCount > 0 Then hadRows = True : SendResult(rd, doneTok)
                            Loop While rd.NextResult()
                            If Not hadRows Then
                                Dim dml = {"INSERT", "UPDATE", "DELETE", "REPLACE", "MERGE"}.Contains(first)
                                _w.Done(doneTok, 1 Or If(dml AndAlso Not _noCount, &H10, 0), If(dml, &HC3, 0), Math.Max(0, rd.RecordsAffected))
                            End If
                        End Using
                    Finally
                        Volatile.Write(running, False)
                    End Try
                End Using
                If first = "USE" Then
                    Dim old = _db
                    Using c As New MySqlCommand("SELECT DATABASE()", _conn)
                        _db = Convert.ToString(c.ExecuteScalar())
                    End Using
                    _w.EnvChange(1, _db, old)
                End If
            Next
        Catch ex As MySqlException When ex.ErrorCode = MySqlErrorCode.QueryInterrupted
            If Trace Then Console.WriteLine("  -> cancelled by the client")
        Catch ex As MySqlException
            _w.ErrorTok(If(ex.Number > 0, ex.Number, 50000), 16, ex.Message) : failed = True
            If Trace Then Console.WriteLine("  -> " & ex.Message)
        Catch ex As Exception
            _w.ErrorTok(50000, 16, ex.Message) : failed = True
            Console.WriteLine("error: " & ex.Message)
        End Try
        ' a failed batch counts as not run (as a compile error in SQL Server): its SET NOEXEC / PARSEONLY too
        If failed Then _noExec = wasNoExec : _parseOnly = wasParseOnly
        If rpc Then _w.B(&H79) : _w.I32(If(failed, -6, 0))
        _w.Done(If(rpc, &HFE, &HFD), If(failed, 2, 0), 0, 0)
        _w.Flush()
    End Sub

    ''' <summary>NOEXEC / PARSEONLY: MariaDB prepares the statement (parses it, resolves its names) without running it.</summary>
    Private Sub Check(text As String)
        Try
            Using c As New MySqlCommand("PREPARE standin_check FROM @standin_sql; DEALLOCATE PREPARE standin_check", _conn)
                c.Parameters.AddWithValue("@standin_sql", text)
                c.ExecuteNonQuery()
            End Using
        Catch ex As MySqlException When ex.ErrorCode = MySqlErrorCode.UnsupportedPreparedStatement
            Throw New NotSupportedException("Not checked: the SQL Server stand-in checks statements under NOEXEC/PARSEONLY with MariaDB's PREPARE, which does not take this one (" & ex.Message & ")")
        End Try
    End Sub

    Private Sub SendResult(rd As MySqlDataReader, doneTok As Integer)
        Dim cols As New List(Of ColDesc)
        Dim schema = rd.GetColumnSchema()
        For Each sc As MySqlDbColumn In schema
            cols.Add(Describe(sc))
        Next
        ' Like SQL Server's browse mode, a table without primary key is keyed by a unique column.
        If Not cols.Any(Function(c) c.IsKey) Then
            For k = 0 To cols.Count - 1
                cols(k).IsKey = schema(k).IsUnique = True
            Next
        End If
        _w.ColMetadata(cols)
        If _browse Then _w.BrowseInfo(cols)
        Dim n = 0L
        While Not _fmtOnly AndAlso rd.Read()
            Dim mark = _w.Length
            _w.B(&HD1)
            Try
                For k = 0 To cols.Count - 1
                    Dim v = If(rd.IsDBNull(k), Nothing, If(cols(k).TdsType = TdsWriter.DECN AndAlso cols(k).Scale > 0, rd.GetMySqlDecimal(k).ToString(), rd.GetValue(k)))
                    _w.Value(cols(k), v)
                Next
            Catch
                _w.Truncate(mark) ' the ERROR token then follows whole rows only
                Throw
            End Try
            n += 1
            _w.MaybeFlush()
        End While
        _w.Done(doneTok, 1 Or If(_noCount, 0, &H10), &HC1, n)
    End Sub

    ''' <summary>The TDS type for a MariaDB result column.</summary>
    Private Shared Function Describe(sc As MySqlDbColumn) As ColDesc
        Dim c As New ColDesc With {.Name = sc.ColumnName, .Nullable = sc.AllowDBNull <> False, .Identity = sc.IsAutoIncrement = True,
            .IsKey = sc.IsKey = True, .BaseTable = If(sc.BaseTableName, ""), .BaseColumn = If(sc.BaseColumnName, "")}
        Dim size = If(sc.ColumnSize, 0)
        Dim setT = Sub(t As Byte, s As Integer)
                       c.TdsType = t : c.Size = s
                   End Sub
        Select Case sc.ProviderType
            Case MySqlDbType.Bool : setT(TdsWriter.BITN, 1)
            Case MySqlDbType.Bit : If size <= 1 Then setT(TdsWriter.BITN, 1) Else setT(TdsWriter.INTN, 8)
            Case MySqlDbType.UByte : setT(TdsWriter.INTN, 1)
            Case MySqlDbType.Byte, MySqlDbType.Int16, MySqlDbType.Year : setT(TdsWriter.INTN, 2)
            Case MySqlDbType.UInt16, MySqlDbType.Int24, MySqlDbType.UInt24, MySqlDbType.Int32 : setT(TdsWriter.INTN, 4)
            Case MySqlDbType.UInt32, MySqlDbType.Int64 : setT(TdsWriter.INTN, 8)
            Case MySqlDbType.UInt64 : setT(TdsWriter.DECN, 17) : c.Prec = 20
            Case MySqlDbType.Float : setT(TdsWriter.FLTN, 4)
            Case MySqlDbType.Double : setT(TdsWriter.FLTN, 8)
            Case MySqlDbType.Decimal, MySqlDbType.NewDecimal
                setT(TdsWriter.DECN, 17)
                c.Prec = CByte(Math.Max(1, Math.Min(38, If(sc.NumericPrecision, 38))))
                c.Scale = CByte(Math.Min(c.Prec, If(sc.NumericScale, 0)))
            Case MySqlDbType.Date, MySqlDbType.Newdate : setT(TdsWriter.DATEN, 3)
            Case MySqlDbType.DateTime, MySqlDbType.Timestamp : setT(TdsWriter.DT2N, 8)
            Case MySqlDbType.Time : setT(TdsWriter.TIMEN, 5)
            Case MySqlDbType.Guid : setT(TdsWriter.GUIDT, 16)
            Case MySqlDbType.Null : setT(TdsWriter.INTN, 4)
            Case MySqlDbType.Binary, MySqlDbType.VarBinary, MySqlDbType.TinyBlob, MySqlDbType.Blob, MySqlDbType.MediumBlob,
                 MySqlDbType.LongBlob, MySqlDbType.Geometry
                setT(TdsWriter.VARBIN, size) : c.IsMax = size <= 0 OrElse size > 8000
            Case Else
                ' Types without a case of their own, such as strings, JSON or enums, are all sent
                ' as nvarchar, so a client never sees varchar or char columns as SQL Server would
                ' report them.
                setT(TdsWriter.NVARCHAR, size * 2) : c.IsMax = size <= 0 OrElse size > 4000
        End Select
        Return c
    End Function
End Class
