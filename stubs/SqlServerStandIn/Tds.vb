' Stand-in for Microsoft SQL Server, written for NORVEDEX (own code, not derived from any
' vendor source). This file: the TDS 7.4 wire format as far as Mono's System.Data.SqlClient
' uses it - packet framing, the tokens the server sends (LOGINACK, ENVCHANGE, COLMETADATA,
' TABNAME, COLINFO, ROW, DONE*, ERROR, RETURNSTATUS) and the typed values of RPC parameters.
Imports System.Globalization
Imports System.IO
Imports System.Numerics
Imports System.Text

''' <summary>One result column as sent in COLMETADATA (and TABNAME/COLINFO in browse mode).</summary>
Public Class ColDesc
    Public Name As String, TdsType As Byte, Size As Integer, Prec As Byte, Scale As Byte
    Public IsMax, Nullable, Identity, IsKey As Boolean
    Public BaseTable As String, BaseColumn As String
End Class

''' <summary>Collects outgoing tokens and sends them in packets of the negotiated size.</summary>
Public Class TdsWriter
    Public Const INTN As Byte = &H26, BITN As Byte = &H68, FLTN As Byte = &H6D, DECN As Byte = &H6A,
        GUIDT As Byte = &H24, DATEN As Byte = &H28, TIMEN As Byte = &H29, DT2N As Byte = &H2A,
        NVARCHAR As Byte = &HE7, VARBIN As Byte = &HA5
    ''' <summary>
    ''' Every NVARCHAR column and the collation ENVCHANGE carry this one fixed collation in this
    ''' stub, whereas SQL Server sends the actual collation of each column and of the database.
    ''' </summary>
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34} ' Latin1_General CI_AS
    Private ReadOnly _s As Stream, _buf As New MemoryStream()
    Private _id As Byte = 1
    Public PacketSize As Integer = 4096

    Sub New(s As Stream)
        _s = s
    End Sub

    Sub B(v As Integer)
        _buf.WriteByte(CByte(v And &HFF))
    End Sub
    ''' <summary>Bytes gathered and not yet sent; Truncate drops a half-written row.</summary>
    ReadOnly Property Length As Long
        Get
            Return _buf.Length
        End Get
    End Property
    Sub Truncate(n As Long)
        _buf.SetLength(n)
    End Sub
    Sub Bytes(a As Byte())
        _buf.Write(a, 0, a.Length)
    End Sub
    Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Sub I32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Sub I64(v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Sub BVar(s As String)
        s = If(s, "")
        If s.Length > 255 Then s = s.Substring(0, 255)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Sub UsVar(s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>Sends the complete packets gathered so far (for long result sets).</summary>
    Sub MaybeFlush()
        If _buf.Length >= PacketSize Then Send(False)
    End Sub
    ''' <summary>Ends the message: the last packet carries the EOM status.</summary>
    Sub Flush()
        Send(True)
    End Sub
    ''' <summary>Sends a whole message of another type (the PRELOGIN answer) at once.</summary>
    Sub Raw(data As Byte())
        Bytes(data) : Flush()
    End Sub

    Private Sub Send(final As Boolean)
        Dim data = _buf.ToArray(), max = PacketSize - 8, pos = 0
        Do
            Dim n = Math.Min(max, data.Length - pos), last = (pos + n = data.Length)
            If last AndAlso Not final Then Exit Do
            ' The SPID bytes of the header are always 0 and 51 and the window byte is 0 in this
            ' stub, whereas SQL Server puts the session's own SPID there.
            Dim h = New Byte() {4, If(last, 1, 0), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 51, _id, 0}
            _id = CByte((_id + 1) Mod 256)
            _s.Write(h, 0, 8) : _s.Write(data, pos, n)
            pos += n
            If last Then Exit Do
        Loop
        _s.Flush()
        _buf.SetLength(0) : _buf.Write(data, pos, data.Length - pos)
    End Sub

    ' ---- tokens ----
    Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Sub ErrorTok(number As Integer, cls As Integer, msg As String)
        Dim body As New TdsWriter(Nothing)
        ' State, server name, procedure name and line number are fixed here (1, "standin", empty,
        ' 1), whereas SQL Server reports the real ones for the failing statement.
        body.I32(number) : body.B(1) : body.B(cls) : body.UsVar(msg) : body.BVar("standin") : body.BVar("") : body.I32(1)
        Dim a = body._buf.ToArray()
        B(&HAA) : U16(a.Length) : Bytes(a)
    End Sub

    Sub EnvChange(type As Integer, newV As String, oldV As String)
        Dim body As New TdsWriter(Nothing)
        body.B(type) : body.BVar(newV) : body.BVar(oldV)
        Dim a = body._buf.ToArray()
        B(&HE3) : U16(a.Length) : Bytes(a)
    End Sub

    Sub EnvCollation()
        B(&HE3) : U16(8) : B(7) : B(5) : Bytes(Collation) : B(0)
    End Sub

    Sub LoginAck(progName As String, ver As Version)
        Dim body As New TdsWriter(Nothing)
        ' The acknowledged TDS version is always 7.4 here, whatever the client asked for in
        ' LOGIN7, while SQL Server answers with the version it negotiated with that client.
        body.B(1) : body.Bytes({&H74, 0, 0, 4}) : body.BVar(progName)
        body.B(ver.Major) : body.B(ver.Minor) : body.B(Math.Max(ver.Build, 0) >> 8) : body.B(Math.Max(ver.Build, 0))
        Dim a = body._buf.ToArray()
        B(&HAD) : U16(a.Length) : Bytes(a)
    End Sub

    Sub ColMetadata(cols As List(Of ColDesc))
        B(&H81) : U16(cols.Count)
        For Each c In cols
            I32(0)
            U16(If(c.Nullable, 1, 0) Or If(c.BaseTable <> "", 8, 0) Or If(c.Identity, &H10, 0))
            B(c.TdsType)
            Select Case c.TdsType
                Case INTN, BITN, FLTN, GUIDT : B(c.Size)
                Case DECN : B(17) : B(c.Prec) : B(c.Scale)
                Case TIMEN, DT2N : B(7)
                Case NVARCHAR : U16(If(c.IsMax, &HFFFF, c.Size)) : Bytes(Collation)
                Case VARBIN : U16(If(c.IsMax, &HFFFF, c.Size))
            End Select
            BVar(c.Name)
        Next
    End Sub

    ''' <summary>Browse-mode metadata: TABNAME then COLINFO, from MariaDB's own column metadata.</summary>
    Sub BrowseInfo(cols As List(Of ColDesc))
        Dim tables As New List(Of String)
        For Each c In cols
            If c.BaseTable <> "" AndAlso Not tables.Contains(c.BaseTable) Then tables.Add(c.BaseTable)
        Next
        Dim t As New TdsWriter(Nothing)
        For Each n In tables
            t.B(1) : t.UsVar(n)
        Next
        Dim a = t._buf.ToArray()
        B(&HA4) : U16(a.Length) : Bytes(a)
        Dim ci As New TdsWriter(Nothing)
        For i = 0 To cols.Count - 1
            Dim c = cols(i), tn = tables.IndexOf(c.BaseTable) + 1
            Dim diff = tn > 0 AndAlso c.BaseColumn <> "" AndAlso c.BaseColumn <> c.Name
            ci.B(i + 1) : ci.B(tn)
            ci.B(If(tn = 0, 4, 0) Or If(c.IsKey, 8, 0) Or If(diff, &H20, 0))
            If diff Then ci.BVar(c.BaseColumn)
        Next
        a = ci._buf.ToArray()
        B(&HA5) : U16(a.Length) : Bytes(a)
    End Sub

    ''' <summary>Writes one column value of a ROW in the column's TDS type; Nothing/DBNull is NULL.</summary>
    Sub Value(c As ColDesc, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case c.TdsType
            Case NVARCHAR, VARBIN
                Dim d As Byte() = Nothing
                If Not isNull Then d = If(TypeOf v Is Byte(), DirectCast(v, Byte()),
                    If(c.TdsType = VARBIN, Encoding.UTF8.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture)),
                       Encoding.Unicode.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture))))
                If Not c.IsMax Then
                    If isNull Then U16(&HFFFF) Else U16(d.Length) : Bytes(d)
                ElseIf isNull Then
                    I64(-1)
                Else
                    I64(d.Length)
                    If d.Length > 0 Then I32(d.Length) : Bytes(d)
                    I32(0)
                End If
                Return
        End Select
        If isNull Then B(0) : Return
        ' SqlClient reads a NOT NULL int, bit or float column as the fixed-length type: no length byte
        Dim fixedLen = Not c.Nullable AndAlso (c.TdsType = INTN OrElse c.TdsType = BITN OrElse c.TdsType = FLTN)
        If Not fixedLen AndAlso (c.TdsType = INTN OrElse c.TdsType = FLTN) Then B(c.Size)
        If Not fixedLen AndAlso c.TdsType = BITN Then B(1)
        Select Case c.TdsType
            Case INTN
                Dim a = BitConverter.GetBytes(Convert.ToInt64(v))
                _buf.Write(a, 0, c.Size)
            Case BITN : B(If(Convert.ToDecimal(v) <> 0, 1, 0))
            Case FLTN
                If c.Size = 4 Then Bytes(BitConverter.GetBytes(Convert.ToSingle(v))) Else Bytes(BitConverter.GetBytes(Convert.ToDouble(v)))
            Case DECN
                Dim s = Convert.ToString(v, CultureInfo.InvariantCulture), neg = s.StartsWith("-")
                s = s.TrimStart("-"c)
                Dim p = s.IndexOf("."c), ip = If(p < 0, s, s.Substring(0, p)), fp = If(p < 0, "", s.Substring(p + 1))
                fp = fp.PadRight(c.Scale, "0"c).Substring(0, c.Scale)
                Dim mag = BigInteger.Parse("0" & ip & fp).ToByteArray()
                Dim n = DecLen(c.Prec)
                B(n + 1) : B(If(neg, 0, 1))
                For k = 0 To n - 1
                    B(If(k < mag.Length, mag(k), 0))
                Next
            Case GUIDT
                B(16) : Bytes(If(TypeOf v Is Guid, DirectCast(v, Guid), Guid.Parse(v.ToString())).ToByteArray())
            Case DATEN
                B(3) : Days(Convert.ToDateTime(v))
            Case TIMEN
                Dim ts = DirectCast(v, TimeSpan)
                If ts.Ticks < 0 OrElse ts.Days > 0 Then Throw New InvalidDataException("time value " & ts.ToString() & " is outside the SQL Server time range")
                B(5) : Ticks5(ts.Ticks)
            Case DT2N
                Dim d = Convert.ToDateTime(v)
                B(8) : Ticks5(d.TimeOfDay.Ticks) : Days(d)
        End Select
    End Sub

    Shared Function DecLen(prec As Integer) As Integer
        Return If(prec <= 9, 4, If(prec <= 19, 8, If(prec <= 28, 12, 16)))
    End Function
    Private Sub Days(d As DateTime)
        Dim n = CInt((d.Date - DateTime.MinValue).TotalDays)
        B(n) : B(n >> 8) : B(n >> 16)
    End Sub
    Private Sub Ticks5(t As Long)
        Dim a = BitConverter.GetBytes(t)
        _buf.Write(a, 0, 5)
    End Sub
End Class

''' <summary>Reads the fields of a client message (LOGIN7, SQL batch, RPC).</summary>
Public Class TdsReader
    Public ReadOnly Data As Byte()
    Public Pos As Integer

    Sub New(d As Byte())
        Data = d
    End Sub
    Function B() As Byte
        Pos += 1 : Return Data(Pos - 1)
    End Function
    Function U16() As Integer
        Pos += 2 : Return Data(Pos - 2) Or (CInt(Data(Pos - 1)) << 8)
    End Function
    Function I32() As Integer
        Pos += 4 : Return BitConverter.ToInt32(Data, Pos - 4)
    End Function
    Function Take(n As Integer) As Byte()
        Dim a(n - 1) As Byte
        Array.Copy(Data, Pos, a, 0, n) : Pos += n : Return a
    End Function
    Function UStr(chars As Integer) As String
        Pos += chars * 2 : Return Encoding.Unicode.GetString(Data, Pos - chars * 2, chars * 2)
    End Function
    ''' <summary>Skips ALL_HEADERS at the start of a SQL batch or RPC request.</summary>
    Sub SkipHeaders()
        Dim n = BitConverter.ToInt32(Data, Pos)
        If n >= 4 AndAlso n <= Data.Length - Pos Then Pos += n
    End Sub

    ''' <summary>Reads one RPC parameter (name, status, TYPE_INFO, value) and returns its name and .NET value.</summary>
    Function Param(ByRef name As String) As Object
        ' The status byte, which marks output parameters, is read and discarded here, so this
        ' method cannot tell an output parameter from an input one, which SQL Server does.
        name = UStr(B()) : B()
        Dim t = B(), size = 0, scale = 0, isMax = False
        Select Case t
            Case &H30, &H32 : size = 1   ' INT1, BIT
            Case &H34 : size = 2
            Case &H38, &H3B, &H3A, &H7A : size = 4 ' INT4, FLT4, SMALLDATETIME, SMALLMONEY
            Case &H3C, &H3D, &H3E, &H7F : size = 8 ' MONEY, DATETIME, FLT8, INT8
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 : size = B()
            Case &H6A, &H6C : size = B() : B() : scale = B()
            Case &H28
            Case &H29, &H2A, &H2B : scale = B()
            Case &HE7, &HA7, &HAF, &HEF, &HA5, &HAD
                isMax = (U16() = &HFFFF)
                ' The five collation bytes of a character parameter are skipped, and non-Unicode
                ' text is later decoded as Latin-1 whatever that collation names, whereas SQL
                ' Server decodes it with the code page of the sent collation.
                If t <> &HA5 AndAlso t <> &HAD Then Pos += 5
            Case &H23, &H63, &H22
                I32()
                If t <> &H22 Then Pos += 5
            Case Else
                ' Any parameter type not listed above throws in this stub, whereas SQL Server
                ' accepts more types, such as table-valued parameters.
                Throw New NotSupportedException("The SQL Server stand-in does not decode parameter type 0x" & t.ToString("X2") & " (" & name & ").")
        End Select
        ' value
        Dim len As Integer
        Dim raw As Byte()
        Select Case t
            Case &H30, &H32, &H34, &H38, &H3B, &H3A, &H7A, &H3C, &H3D, &H3E, &H7F : len = size
            Case &HE7, &HA7, &HAF, &HEF, &HA5, &HAD
                If isMax Then
                    Dim total = BitConverter.ToInt64(Data, Pos) : Pos += 8
                    If total = -1 Then Return DBNull.Value
                    Dim ms As New MemoryStream()
                    Do
                        Dim n = I32()
                        If n = 0 Then Exit Do
                        ms.Write(Data, Pos, n) : Pos += n
                    Loop
                    raw = ms.ToArray()
                    GoTo text
                End If
                len = U16()
                If len = &HFFFF Then Return DBNull.Value
            Case &H23, &H63, &H22
                len = I32()
                If len = -1 Then Return DBNull.Value
            Case Else
                len = B()
                If len = 0 Then Return DBNull.Value
        End Select
        raw = Take(len)
text:
        Select Case t
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(raw)
            Case &HA7, &HAF, &H23 : Return Encoding.Latin1.GetString(raw)
            Case &HA5, &HAD, &H22 : Return raw
            Case &H32, &H68 : Return raw(0) <> 0
            Case &H30, &H34, &H38, &H7F, &H26
                Dim r As Long = 0
                For k = raw.Length - 1 To 0 Step -1
                    r = (r << 8) Or raw(k)
                Next
                If raw.Length = 1 Then Return CLng(raw(0))
                If raw.Length = 2 Then Return CLng(BitConverter.ToInt16(raw, 0))
                If raw.Length = 4 Then Return CLng(BitConverter.ToInt32(raw, 0))
                Return r
            Case &H3B, &H3E, &H6D
                ' A real is widened exactly, so that it compares equal with a MariaDB FLOAT column.
                Return If(raw.Length = 4, CDbl(BitConverter.ToSingle(raw, 0)), BitConverter.ToDouble(raw, 0))
            Case &H6A, &H6C
                Dim m As New BigInteger(raw.Skip(1).Concat({CByte(0)}).ToArray())
                Dim d = CDec(m) / CDec(Math.Pow(10, scale))
                Return If(raw(0) = 0, -d, d)
            Case &H3C, &H7A, &H6E
                Dim units As Long = If(raw.Length = 4, BitConverter.ToInt32(raw, 0),
                    (CLng(BitConverter.ToInt32(raw, 0)) << 32) Or BitConverter.ToUInt32(raw, 4))
                Return units / 10000D
            Case &H3D, &H3A, &H6F
                If raw.Length = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(raw, 0)).AddMinutes(BitConverter.ToUInt16(raw, 2))
                Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(raw, 0)).AddTicks(CLng(Math.Round(BitConverter.ToUInt32(raw, 4) * 100000L / 3.0)))
            Case &H24 : Return New Guid(raw)
            Case &H28 : Return DateTime.MinValue.AddDays(DayNum(raw, 0))
            Case &H29 : Return New TimeSpan(TimeUnits(raw, raw.Length, scale))
            Case &H2A, &H2B
                Dim tl = raw.Length - If(t = &H2B, 5, 3)
                Dim d = DateTime.MinValue.AddDays(DayNum(raw, tl)).AddTicks(TimeUnits(raw, tl, scale))
                ' A datetimeoffset parameter becomes a plain DateTime at the clock time of its
                ' offset, so the offset itself is lost, unlike SQL Server, which keeps it with the
                ' value.
                If t = &H2B Then d = d.AddMinutes(BitConverter.ToInt16(raw, tl + 3))
                Return d
        End Select
        Return DBNull.Value
    End Function

    Private Shared Function DayNum(a As Byte(), o As Integer) As Integer
        Return a(o) Or (CInt(a(o + 1)) << 8) Or (CInt(a(o + 2)) << 16)
    End Function
    Private Shared Function TimeUnits(a As Byte(), n As Integer, scale As Integer) As Long
        Dim r As Long = 0
        For k = n - 1 To 0 Step -1
            r = (r << 8) Or a(k)
        Next
        Return r * CLng(Math.Pow(10, 7 - scale))
    End Function
End Class
