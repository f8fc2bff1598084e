' Stand-in for Microsoft SQL Server, written for NORVEDEX (own code, not derived from any
' vendor source). This file: splits a T-SQL batch into statements and rewrites only the T-SQL
' forms that NORVEDEX sends and MariaDB lacks; everything else goes to MariaDB unchanged.
'
' Rewrites (MariaDB sessions run with sql_mode MSSQL, so [names] and "names" are identifiers):
'  [name]                    -> `name` (also fixes keywords glued to brackets: [T]where[c]like)
'  'C:\x'                    -> 'C:\\x' (MariaDB treats backslash in literals as an escape, T-SQL doesn't)
'  SELECT [DISTINCT] TOP n   -> the same SELECT with LIMIT n at the end of its query level
'  sys.databases, sys.tables, sysobjects, syscolumns, INFORMATION_SCHEMA.COLUMNS,
'  sys.sql_logins, sys.server_principals, sys.database_principals
'                            -> derived tables over MariaDB's information_schema / mysql.user / mysql.db
'  OBJECT_ID(x), SERVERPROPERTY('...'), SUSER_NAME(), SUSER_SNAME(), DB_NAME(), GETDATE(),
'  CONVERT(type, expr[, style]) -> MariaDB expressions (CAST(expr AS type) for CONVERT)
'  CREATE TABLE / ALTER TABLE: SQL Server column types -> MariaDB types, ALTER COLUMN -> MODIFY
'  COLUMN, IDENTITY(s,i) -> AUTO_INCREMENT.
'  Types MariaDB lacks keep their SQL Server name so that INFORMATION_SCHEMA.COLUMNS.DATA_TYPE can
'  answer it: nvarchar/nchar are MariaDB's national (utf8mb3) varchar/char, nvarchar(max) is
'  utf8mb3 LONGTEXT, ntext utf8mb3 MEDIUMTEXT, real FLOAT, float DOUBLE, uniqueidentifier UUID;
'  money, smallmoney, datetime2, smalldatetime, image and xml get the SQL Server name as column
'  COMMENT.
'  CREATE LOGIN x WITH PASSWORD='p' -> CREATE USER 'x'@'localhost','x'@'127.0.0.1' IDENTIFIED BY 'p'
'  CREATE USER x [FOR|FROM LOGIN l] -> GRANT ALL ON current database TO those accounts
'  DROP USER x -> REVOKE ALL ON current database;  DROP LOGIN x -> DROP USER of both accounts.
Imports System.Text
Imports System.Text.RegularExpressions

Public Module Translate
    Private ReadOnly TokRx As New Regex("\s+|--[^\n]*|/\*[\s\S]*?\*/|'(?:[^']|'')*'?|""(?:[^""]|"""")*""?|\[(?:[^\]]|\]\])*\]?|`(?:[^`]|``)*`?|[A-Za-z_@#$\u0080-\uffff][\w@#$]*|0[xX][0-9a-fA-F]*|\d+(?:\.\d*)?(?:[eE][-+]?\d+)?|.", RegexOptions.Compiled)

    Const DbCond As String = "TABLE_SCHEMA = DATABASE()"
    Const ObjId As String = "CAST(CRC32(CONCAT(TABLE_SCHEMA, '.', TABLE_NAME)) >> 1 AS SIGNED)"
    Const MssqlType As String = "CASE WHEN COLUMN_COMMENT IN ('money','smallmoney','datetime2','smalldatetime','image','xml') THEN COLUMN_COMMENT " &
        "WHEN CHARACTER_SET_NAME = 'utf8mb3' AND DATA_TYPE IN ('varchar','char') THEN CONCAT('n', DATA_TYPE) " &
        "WHEN CHARACTER_SET_NAME = 'utf8mb3' AND DATA_TYPE = 'longtext' THEN 'nvarchar' " &
        "WHEN CHARACTER_SET_NAME = 'utf8mb3' AND DATA_TYPE = 'mediumtext' THEN 'ntext' " &
        "WHEN DATA_TYPE = 'longtext' THEN 'varchar' WHEN DATA_TYPE IN ('tinytext','mediumtext') THEN 'text' " &
        "WHEN DATA_TYPE LIKE '%blob' THEN 'varbinary' WHEN DATA_TYPE = 'float' THEN 'real' WHEN DATA_TYPE = 'double' THEN 'float' " &
        "WHEN DATA_TYPE = 'uuid' THEN 'uniqueidentifier' WHEN DATA_TYPE = 'mediumint' THEN 'int' WHEN DATA_TYPE = 'timestamp' THEN 'datetime' " &
        "ELSE DATA_TYPE END"
    Private ReadOnly Tables As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"sys.databases", "SELECT SCHEMA_NAME AS name, DEFAULT_COLLATION_NAME AS collation_name FROM information_schema.SCHEMATA"},
        {"sys.tables", "SELECT TABLE_NAME AS name, " & ObjId & " AS object_id, 'U' AS type, CREATE_TIME AS create_date, UPDATE_TIME AS modify_date FROM information_schema.TABLES WHERE " & DbCond & " AND TABLE_TYPE = 'BASE TABLE'"},
        {"sysobjects", "SELECT TABLE_NAME AS name, " & ObjId & " AS id, CASE TABLE_TYPE WHEN 'BASE TABLE' THEN 'U' ELSE 'V' END AS xtype, CREATE_TIME AS crdate FROM information_schema.TABLES WHERE " & DbCond},
        {"syscolumns", "SELECT COLUMN_NAME AS name, " & ObjId & " AS id, ORDINAL_POSITION AS colid FROM information_schema.COLUMNS WHERE " & DbCond},
        {"information_schema.columns", "SELECT TABLE_SCHEMA AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, TABLE_NAME, COLUMN_NAME, ORDINAL_POSITION, COLUMN_DEFAULT, IS_NULLABLE, " & MssqlType & " AS DATA_TYPE, CHARACTER_MAXIMUM_LENGTH, NUMERIC_PRECISION, NUMERIC_SCALE FROM information_schema.COLUMNS WHERE " & DbCond},
        {"sys.sql_logins", "SELECT DISTINCT User AS name, 'S' AS type, 'SQL_LOGIN' AS type_desc FROM mysql.user WHERE User <> ''"},
        {"sys.server_principals", "SELECT DISTINCT User AS name, 'S' AS type, 'SQL_LOGIN' AS type_desc FROM mysql.user WHERE User <> ''"},
        {"sys.database_principals", "SELECT DISTINCT User AS name, 'S' AS type, 'SQL_USER' AS type_desc FROM mysql.db WHERE Db = DATABASE()"}}
    Private ReadOnly NotAlias As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "where", "order", "group", "having", "join", "inner", "left", "right", "full", "cross", "on", "union", "limit", "for", "with", ",", ")", ";", ""}
    ' SQL Server column type -> MariaDB type ({0} = the length/precision arguments with parentheses)
    Private ReadOnly DdlTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"nvarchar(max)", "LONGTEXT CHARACTER SET utf8mb3"}, {"varchar(max)", "LONGTEXT"}, {"varbinary(max)", "LONGBLOB"},
        {"ntext", "MEDIUMTEXT CHARACTER SET utf8mb3"}, {"money", "DECIMAL(19,4) COMMENT 'money'"},
        {"smallmoney", "DECIMAL(10,4) COMMENT 'smallmoney'"}, {"real", "FLOAT"}, {"float", "DOUBLE"},
        {"datetime", "DATETIME(3)"}, {"datetime2", "DATETIME(6) COMMENT 'datetime2'"},
        {"smalldatetime", "DATETIME COMMENT 'smalldatetime'"}, {"uniqueidentifier", "UUID"},
        {"image", "LONGBLOB COMMENT 'image'"}, {"xml", "LONGTEXT COMMENT 'xml'"}, {"tinyint", "TINYINT UNSIGNED"},
        {"nvarchar", "NVARCHAR{0}"}, {"varchar", "VARCHAR{0}"}, {"nchar", "NCHAR{0}"}, {"char", "CHAR{0}"},
        {"text", "TEXT"}, {"int", "INT"}, {"bigint", "BIGINT"}, {"smallint", "SMALLINT"}, {"bit", "BIT"},
        {"decimal", "DECIMAL{0}"}, {"numeric", "DECIMAL{0}"}, {"date", "DATE"}, {"time", "TIME"},
        {"varbinary", "VARBINARY{0}"}, {"binary", "BINARY{0}"}}
    ' SQL Server CONVERT target type -> MariaDB CAST type
    Private ReadOnly CastTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"date", "DATE"}, {"time", "TIME"}, {"datetime", "DATETIME(3)"}, {"datetime2", "DATETIME(6)"}, {"smalldatetime", "DATETIME"},
        {"varchar", "CHAR{0}"}, {"nvarchar", "CHAR{0}"}, {"char", "CHAR{0}"}, {"nchar", "CHAR{0}"},
        {"int", "SIGNED"}, {"bigint", "SIGNED"}, {"smallint", "SIGNED"}, {"tinyint", "UNSIGNED"},
        {"decimal", "DECIMAL{0}"}, {"numeric", "DECIMAL{0}"}, {"money", "DECIMAL(19,4)"}, {"float", "DOUBLE"}, {"real", "FLOAT"},
        {"uniqueidentifier", "CHAR(36)"}}

    ''' <summary>Splits a batch into statements (token lists): at ";", GO lines, after "USE name", and
    ''' around "SET option ON|OFF" (SqlClient appends these to a command without a separator).</summary>
    Public Function Split(sql As String) As List(Of List(Of String))
        Dim all = TokRx.Matches(sql).Select(Function(m) m.Value).ToList()
        Dim res As New List(Of List(Of String)), cur As New List(Of String)
        Dim body = False
        For i = 0 To all.Count - 1
            Dim t = all(i)
            ' a routine body keeps its semicolons: the rest of the batch is one statement
            If Not body AndAlso Sig(t) AndAlso t.ToUpper() = "CREATE" AndAlso Not cur.Any(Function(x) Sig(x)) Then
                Dim j = i
                For n = 1 To 4
                    j = NextSig(all, j)
                    If j < all.Count AndAlso {"PROCEDURE", "PROC", "FUNCTION", "TRIGGER", "EVENT"}.Contains(all(j).ToUpper()) Then body = True
                Next
            End If
            If body Then cur.Add(t) : Continue For
            If t = ";" Then Flush(res, cur) : Continue For
            If t.ToUpper() = "GO" AndAlso LineAlone(all, i) Then Flush(res, cur) : Continue For
            If t.ToUpper() = "SET" AndAlso IsSetOption(all, i) Then Flush(res, cur)
            cur.Add(t)
            If t.ToUpper() = "SET" AndAlso IsSetOption(all, i) Then
                Dim j = i
                Do
                    j = NextSig(all, j)
                    cur.Add(" ") : cur.Add(all(j))
                Loop Until all(j).ToUpper() = "ON" OrElse all(j).ToUpper() = "OFF"
                For k = i + 1 To j : all(k) = "" : Next
                Flush(res, cur)
            ElseIf t.ToUpper() = "USE" AndAlso FirstSig(cur) = "USE" AndAlso NextSig(all, i) < all.Count Then
                Dim j = NextSig(all, i)
                cur.Add(" ") : cur.Add(all(j)) : all(j) = ""
                Flush(res, cur)
            End If
        Next
        Flush(res, cur)
        Return res
    End Function

    Private Sub Flush(res As List(Of List(Of String)), ByRef cur As List(Of String))
        If cur.Any(Function(x) Sig(x)) Then res.Add(cur)
        cur = New List(Of String)
    End Sub
    Private Function LineAlone(a As List(Of String), i As Integer) As Boolean
        Dim before = If(i = 0, vbLf, a(i - 1)), after = If(i + 1 < a.Count, a(i + 1), vbLf)
        Return (i = 0 OrElse before.Contains(vbLf)) AndAlso (i + 1 >= a.Count OrElse after.Contains(vbLf))
    End Function
    ''' <summary>SET name ON|OFF or SET name object ON|OFF (T-SQL session options).</summary>
    Private Function IsSetOption(a As List(Of String), i As Integer) As Boolean
        Dim j = NextSig(a, i), k = NextSig(a, j), m = NextSig(a, k)
        Dim onOff = Function(x As Integer) x < a.Count AndAlso (a(x).ToUpper() = "ON" OrElse a(x).ToUpper() = "OFF")
        Return j < a.Count AndAlso Regex.IsMatch(a(j), "^[A-Za-z_]+$") AndAlso (onOff(k) OrElse (k < a.Count AndAlso a(k) <> "=" AndAlso onOff(m)))
    End Function

    Function Sig(t As String) As Boolean
        Return t <> "" AndAlso Not Char.IsWhiteSpace(t(0)) AndAlso Not t.StartsWith("--") AndAlso Not t.StartsWith("/*")
    End Function
    Function NextSig(a As List(Of String), i As Integer) As Integer
        i += 1
        While i < a.Count AndAlso Not Sig(a(i))
            i += 1
        End While
        Return i
    End Function
    Function FirstSig(a As List(Of String)) As String
        Dim i = NextSig(a, -1)
        Return If(i < a.Count, a(i).ToUpper(), "")
    End Function
    Function Words(a As List(Of String)) As List(Of String)
        Return a.Where(Function(x) Sig(x)).ToList()
    End Function
    ''' <summary>The bare name of an identifier token: [a]]b] -> a]b, `x` -> x, "y" -> y.</summary>
    Function Unquote(t As String) As String
        If t.Length >= 2 AndAlso t(0) = "["c Then Return t.Substring(1, t.Length - 2).Replace("]]", "]")
        If t.Length >= 2 AndAlso (t(0) = "`"c OrElse t(0) = """"c) Then Return t.Substring(1, t.Length - 2).Replace(t(0) & t(0), t(0))
        Return t
    End Function
    Function Lit(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    ''' <summary>Rewrites one statement for MariaDB. db is the session's current database.</summary>
    Public Function ToMariaDb(tokens As List(Of String), db As String) As String
        Dim w = Words(tokens)
        Dim W0 = If(w.Count > 0, w(0).ToUpper(), ""), W1 = If(w.Count > 1, w(1).ToUpper(), "")
        ' logins and users
        If W0 = "CREATE" AndAlso W1 = "LOGIN" AndAlso w.Count >= 7 AndAlso w(3).ToUpper() = "WITH" AndAlso w(4).ToUpper() = "PASSWORD" Then
            Dim pw = w(6)
            If pw.ToUpper() = "N" AndAlso w.Count > 7 Then pw = w(7)
            If pw.StartsWith("N'", StringComparison.OrdinalIgnoreCase) Then pw = pw.Substring(1)
            Return "CREATE USER " & Accounts(w(2), " IDENTIFIED BY " & pw)
        End If
        If W0 = "CREATE" AndAlso W1 = "USER" AndAlso (w.Count = 3 OrElse (w.Count = 6 AndAlso w(4).ToUpper() = "LOGIN")) Then
            Return "GRANT ALL PRIVILEGES ON " & QuoteId(db) & ".* TO " & Accounts(w(w.Count - 1), "")
        End If
        If W0 = "DROP" AndAlso W1 = "USER" AndAlso w.Count = 3 Then Return "REVOKE ALL PRIVILEGES ON " & QuoteId(db) & ".* FROM " & Accounts(w(2), "")
        If W0 = "DROP" AndAlso W1 = "LOGIN" AndAlso w.Count = 3 Then Return "DROP USER " & Accounts(w(2), "")

        Dim ddl = (W0 = "CREATE" OrElse W0 = "ALTER") AndAlso W1 = "TABLE"
        Dim t = New List(Of String)(tokens)
        Dim i = 0
        While i < t.Count
            Dim u = t(i).ToUpper(), j = NextSig(t, i)
            Dim nx = If(j < t.Count, t(j), "")
            If ddl AndAlso IsType(t, i) Then
                i = DdlType(t, i)
                Continue While
            ElseIf ddl AndAlso u = "ALTER" AndAlso nx.ToUpper() = "COLUMN" AndAlso PrevSig(t, i) <> "" Then
                t(i) = "MODIFY"
            ElseIf ddl AndAlso u = "IDENTITY" Then
                Dim e = If(nx = "(", Close(t, j), i)
                Replace(t, i, e, "AUTO_INCREMENT")
            ElseIf u = "TOP" AndAlso i > 0 AndAlso {"SELECT", "DISTINCT", "ALL"}.Contains(PrevSig(t, i).ToUpper()) Then
                Dim e = j, n = nx
                If nx = "(" Then e = Close(t, j) : n = String.Concat(t.GetRange(j + 1, e - j - 1))
                Dim endAt = LevelEnd(t, e)
                While endAt > 0 AndAlso Not Sig(t(endAt - 1))
                    endAt -= 1
                End While
                t.Insert(endAt, " LIMIT " & n & " ")
                Replace(t, i, e, " ")
            ElseIf u.StartsWith("'") AndAlso u.Contains("\"c) Then
                t(i) = t(i).Replace("\", "\\") ' T-SQL has no backslash escapes
            ElseIf u.StartsWith("[") AndAlso u.Length > 1 Then
                t(i) = "`" & Unquote(t(i)).Replace("`", "``") & "`"
            ElseIf nx = "(" AndAlso Regex.IsMatch(u, "^(GETDATE|SUSER_S?NAME|DB_NAME|SERVERPROPERTY|OBJECT_ID|CONVERT)$") Then
                Dim e = Close(t, j)
                Dim args = String.Concat(t.GetRange(j + 1, Math.Max(0, e - j - 1))).Trim()
                Dim r As String = Nothing
                Select Case u
                    Case "GETDATE" : r = "NOW(3)"
                    Case "SUSER_NAME", "SUSER_SNAME" : r = "SUBSTRING_INDEX(USER(), '@', 1)"
                    Case "DB_NAME" : r = If(args = "", "DATABASE()", Nothing)
                    Case "SERVERPROPERTY"
                        Select Case args.Trim("'"c, "N"c).ToLowerInvariant()
                            Case "servername", "machinename" : r = "@@hostname"
                            Case "productversion" : r = "VERSION()"
                            Case "edition" : r = "CONCAT('MariaDB ', @@version_comment, ' (SQL Server stand-in)')"
                            Case "engineedition" : r = "3"
                            Case Else : r = "NULL"
                        End Select
                    Case "OBJECT_ID"
                        Dim inner = ToMariaDb(t.GetRange(j + 1, e - j - 1), db)
                        r = "(SELECT " & ObjId & " FROM information_schema.TABLES WHERE " & DbCond & " AND TABLE_NAME = REPLACE(REPLACE(SUBSTRING_INDEX(" & inner & ", '.', -1), '[', ''), ']', ''))"
                    Case "CONVERT"
                        r = ConvertCast(t, j, e, db)
                End Select
                If r IsNot Nothing Then Replace(t, i, e, r)
            Else
                Dim key = u
                If j < t.Count AndAlso nx = "." Then key = u & "." & t(NextSig(t, j)).ToUpper()
                If Tables.ContainsKey(key) AndAlso PrevSig(t, i) <> "." Then
                    Dim e = If(key.Contains("."c), NextSig(t, j), i)
                    Dim a = NextSig(t, e), alias1 = If(a < t.Count, t(a), "")
                    Dim name = key.Substring(key.LastIndexOf("."c) + 1).ToLowerInvariant()
                    Replace(t, i, e, "(" & Tables(key) & ")" & If(NotAlias.Contains(alias1), " AS `" & name & "`", " "))
                End If
            End If
            i += 1
        End While
        ' keywords glued to quotes or brackets get a space on both sides
        Dim sb As New StringBuilder()
        For k = 0 To t.Count - 1
            If k > 0 AndAlso Sig(t(k)) AndAlso Sig(t(k - 1)) AndAlso Glued(t(k - 1), t(k)) Then sb.Append(" "c)
            sb.Append(t(k))
        Next
        Return sb.ToString()
    End Function

    Private Function Glued(a As String, b As String) As Boolean
        Dim q = Function(s As String) "'[`""".Contains(s(0)) OrElse "'`]""".Contains(s(s.Length - 1))
        Dim wd = Function(s As String) Char.IsLetterOrDigit(s(0)) OrElse s(0) = "_"c
        ' N'..', X'..', B'..' and _charset'..' stay glued: they are one literal
        If b(0) = "'"c AndAlso (a.Length = 1 OrElse a(0) = "_"c) Then Return False
        Return (q(a) AndAlso wd(b)) OrElse (wd(a) AndAlso q(b)) OrElse (Char.IsDigit(a(0)) AndAlso Char.IsLetter(b(0)))
    End Function

    Private Function Accounts(name As String, suffix As String) As String
        Dim n = Lit(Unquote(name))
        Return n & "@'localhost'" & suffix & ", " & n & "@'127.0.0.1'" & suffix
    End Function
    Private Function QuoteId(n As String) As String
        Return "`" & If(n, "").Replace("`", "``") & "`"
    End Function
    Private Function PrevSig(a As List(Of String), i As Integer) As String
        i -= 1
        While i >= 0 AndAlso Not Sig(a(i))
            i -= 1
        End While
        Return If(i >= 0, a(i), "")
    End Function
    ''' <summary>Index of the ")" matching the "(" at index j.</summary>
    Private Function Close(a As List(Of String), j As Integer) As Integer
        Dim d = 0
        For k = j To a.Count - 1
            If a(k) = "(" Then d += 1
            If a(k) = ")" Then d -= 1 : If d = 0 Then Return k
        Next
        Return a.Count - 1
    End Function
    ''' <summary>Where the query level containing index i ends (its closing ")" or the end).</summary>
    Private Function LevelEnd(a As List(Of String), i As Integer) As Integer
        Dim d = 0
        For k = i + 1 To a.Count - 1
            If a(k) = "(" Then d += 1
            If a(k) = ")" Then
                If d = 0 Then Return k
                d -= 1
            End If
        Next
        Return a.Count
    End Function
    Private Sub Replace(a As List(Of String), i As Integer, e As Integer, s As String)
        a.RemoveRange(i, e - i + 1) : a.Insert(i, s)
    End Sub

    ''' <summary>A type name in a column definition: it follows the column name.</summary>
    Private Function IsType(t As List(Of String), i As Integer) As Boolean
        If Not Sig(t(i)) OrElse Not DdlTypes.ContainsKey(Unquote(t(i))) Then Return False
        Dim p = PrevSig(t, i)
        Return p <> "" AndAlso (Char.IsLetterOrDigit(p(0)) OrElse "[`""_".Contains(p(0))) AndAlso
            Not {"ADD", "COLUMN", "TABLE", "DROP", "ALTER", "MODIFY", "CONSTRAINT", "EXISTS"}.Contains(p.ToUpper())
    End Function
    Private Function DdlType(t As List(Of String), i As Integer) As Integer
        Dim name = Unquote(t(i)).ToLowerInvariant(), j = NextSig(t, i), e = i, args = ""
        If j < t.Count AndAlso t(j) = "(" Then
            e = Close(t, j) : args = String.Concat(t.GetRange(j, e - j + 1)).Replace(" ", "")
            If args.ToLowerInvariant() = "(max)" AndAlso DdlTypes.ContainsKey(name & "(max)") Then name &= "(max)" : args = ""
        End If
        Dim m = DdlTypes(name)
        If name = "time" AndAlso args <> "" Then m = "TIME({0})" : args = Math.Min(6, Val(args.Trim("("c, ")"c))).ToString()
        If name = "datetime2" AndAlso args <> "" Then m = "DATETIME({0}) COMMENT 'datetime2'" : args = Math.Min(6, Val(args.Trim("("c, ")"c))).ToString()
        Replace(t, i, e, " " & String.Format(m, args) & " ")
        Return i + 1
    End Function
    Private Function ConvertCast(t As List(Of String), j As Integer, e As Integer, db As String) As String
        Dim k = NextSig(t, j)
        If k >= e OrElse Not CastTypes.ContainsKey(Unquote(t(k))) Then Return Nothing
        Dim m = CastTypes(Unquote(t(k))), c = NextSig(t, k), args = ""
        If t(c) = "(" Then
            Dim ce = Close(t, c)
            args = String.Concat(t.GetRange(c, ce - c + 1)).Replace(" ", "")
            If args.ToLowerInvariant() = "(max)" Then args = ""
            c = NextSig(t, ce)
        End If
        If t(c) <> "," Then Return Nothing
        ' the expression runs to the next comma at this level (a style argument is dropped)
        Dim d = 0, x = c + 1
        While x < e AndAlso Not (d = 0 AndAlso t(x) = ",")
            If t(x) = "(" Then d += 1
            If t(x) = ")" Then d -= 1
            x += 1
        End While
        Return "CAST(" & ToMariaDb(t.GetRange(c + 1, x - c - 1), db) & " AS " & String.Format(m, args) & ")"
    End Function
End Module
