' Stands in for Microsoft SQL Server: runs each statement of a batch on SQLite (T-SQL translated as far as this
' program's SQL needs) and writes its result set (COLMETADATA, ROW, DONE) or its row count.
Partial Class TdsSession
    Private Class Col
        Public Name As String, Kind As String
        Public Prec As Byte = 18, Scale As Byte = 0
    End Class

    Private Class SqlError
        Inherits Exception
        Public Number As Integer
        Sub New(n As Integer, message As String)
            MyBase.New(message)
            Number = n
        End Sub
    End Class

    Private Const DateShape = "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$"
    Private Const IC As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

    Shared Function DateText(d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    ' Runs the statements one by one; the first error ends the batch.
    Private Sub Batch(sql As String, params As List(Of KeyValuePair(Of String, Object)), isRpc As Boolean)
        Dim statements = SplitStatements(sql)
        For i = 0 To statements.Count - 1
            w.Flush()
            Dim start = ms.Length
            Try
                Execute(statements(i), params, CByte(If(isRpc, &HFF, &HFD)), If(isRpc OrElse i < statements.Count - 1, 1, 0))
            Catch ex As Exception
                w.Flush()
                ms.SetLength(start)
                Dim lines = ex.Message.Split(New Char() {ChrW(13), ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
                Dim text = If(lines.Length > 1 AndAlso TypeOf ex Is SqliteException, String.Join(" ", lines.Skip(1)), ex.Message)
                ' Every failure other than SqlError is reported as error 50000 at severity 16, so
                ' SqlException.Number seen by a caller is only ever 50000 or 1801 from this stub,
                ' unlike SQL Server, which gives each error its own number. Also unlike SQL
                ' Server, where most statement-level errors end only the failing statement, here
                ' any error drops the rest of the batch.
                ErrorToken(If(TypeOf ex Is SqlError, DirectCast(ex, SqlError).Number, 50000), 16, text)
                Done(CByte(If(isRpc, &HFE, &HFD)), 2, 0, 0)
                Return
            End Try
        Next
        If isRpc Then
            w.Write(CByte(&H79)) : w.Write(0)
            Done(&HFE, 0, 0, 0)
        ElseIf statements.Count = 0 Then
            Done(&HFD, 0, 0, 0)
        End If
    End Sub

    ' Splits on ";" outside quotes and brackets.
    Private Shared Function SplitStatements(sql As String) As List(Of String)
        Dim list As New List(Of String)
        Dim start = 0, closeChar = ChrW(0)
        For i = 0 To sql.Length
            Dim c = If(i < sql.Length, sql(i), ";"c)
            If closeChar <> ChrW(0) Then
                If c = closeChar Then closeChar = ChrW(0)
            ElseIf c = "'"c OrElse c = """"c Then
                closeChar = c
            ElseIf c = "["c Then
                closeChar = "]"c
            ElseIf c = ";"c Then
                Dim s = sql.Substring(start, i - start)
                If s.Trim() <> "" Then list.Add(s)
                start = i + 1
            End If
        Next
        Return list
    End Function

    Private Sub Execute(stmt As String, params As List(Of KeyValuePair(Of String, Object)), doneType As Byte, more As Integer)
        ' Only the database name is taken from CREATE DATABASE and anything after it in the
        ' statement is ignored, unlike SQL Server, which applies clauses such as ON or COLLATE.
        ' The database is just a new empty SQLite file.
        Dim m = Regex.Match(stmt, "^\s*(IF\s+DB_ID\s*\(\s*N?'([^']*)'\s*\)\s+IS\s+NULL\s+)?CREATE\s+DATABASE\s+\[?([^\]\s;]+)", IC)
        If m.Success Then
            Dim name = m.Groups(3).Value
            If DatabasePath(name) Is Nothing Then
                SqliteConnection.CreateFile(Path.Combine(DataFolder, name & ".db"))
            ElseIf Not m.Groups(1).Success Then
                Throw New SqlError(1801, "Database '" & name & "' already exists. Choose a different database name.")
            End If
            Done(doneType, more, 0, 0)
            Return
        End If
        ' Every SET statement is acknowledged and otherwise ignored here, unlike SQL Server, which
        ' applies the option. For example, SET NOCOUNT ON does not suppress the row counts that
        ' Execute reports afterwards.
        If Regex.IsMatch(stmt, "^\s*SET\s", IC) Then
            Done(doneType, more, 0, 0)
            Return
        End If
        Using cmd As New SqliteCommand(Translate(stmt), conn)
            cmd.Transaction = txn
            If params IsNot Nothing Then
                For Each p In params
                    cmd.Parameters.AddWithValue(p.Key, p.Value)
                Next
            End If
            Using r = cmd.ExecuteReader()
                If r.FieldCount = 0 Then
                    Dim verb = Regex.Match(stmt, "^\s*(\w+)").Groups(1).Value.ToUpper()
                    Dim cur = If(verb = "INSERT", &HC3, If(verb = "DELETE", &HC4, If(verb = "UPDATE", &HC5, 0)))
                    Done(doneType, more Or If(cur = 0, 0, &H10), cur, If(cur = 0, 0, r.RecordsAffected))
                    Return
                End If
                Dim n = r.FieldCount
                Dim cols(n - 1) As Col
                Dim rows As New List(Of Object())
                While r.Read()
                    Dim row(n - 1) As Object
                    For i = 0 To n - 1
                        Try
                            row(i) = r.GetValue(i)
                        Catch ex As Exception
                            row(i) = DBNull.Value
                        End Try
                    Next
                    rows.Add(row)
                End While
                For i = 0 To n - 1
                    cols(i) = ColumnOf(r.GetName(i), r.GetDataTypeName(i).ToUpper(), rows, i)
                Next
                WriteResult(cols, rows)
                Done(doneType, more Or &H10, &HC1, rows.Count)
            End Using
        End Using
    End Sub

    ' The column's SQL Server type: from the declared type, else from the values.
    Private Shared Function ColumnOf(name As String, decl As String, rows As List(Of Object()), i As Integer) As Col
        Dim c As New Col With {.Name = Left(name, 128)}
        Dim values = rows.Select(Function(x) x(i)).Where(Function(v) Not IsDBNull(v)).ToList()
        If decl.Contains("BIGINT") Then
            c.Kind = "bigint"
        ElseIf decl.Contains("INT") Then
            c.Kind = "int"
        ElseIf decl.StartsWith("BIT") Then
            c.Kind = "bit"
        ElseIf decl.Contains("DATE") OrElse decl.Contains("TIME") Then
            c.Kind = "datetime"
        ElseIf decl.Contains("FLOAT") OrElse decl.Contains("REAL") OrElse decl.Contains("DOUBLE") Then
            c.Kind = "float"
        ElseIf decl.Contains("MONEY") Then
            c.Kind = "money"
        ElseIf decl.Contains("DEC") OrElse decl.Contains("NUMERIC") Then
            c.Kind = "decimal"
            Dim ps = Regex.Matches(decl, "\d+")
            If ps.Count > 0 Then c.Prec = CByte(ps(0).Value)
            If ps.Count > 1 Then c.Scale = CByte(ps(1).Value)
        ElseIf decl.Contains("CHAR") OrElse decl.Contains("TEXT") OrElse decl.Contains("CLOB") Then
            c.Kind = "nvarchar"
        ElseIf decl.Contains("BINARY") OrElse decl.Contains("BLOB") OrElse decl.Contains("IMAGE") Then
            c.Kind = "varbinary"
        ElseIf values.Count = 0 Then
            c.Kind = "nvarchar"
        ElseIf values.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Integer) Then
            c.Kind = If(values.All(Function(v) CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue), "int", "bigint")
        ElseIf values.All(Function(v) TypeOf v Is Double OrElse TypeOf v Is Long) Then
            c.Kind = "float"
        ElseIf values.All(Function(v) TypeOf v Is Byte()) Then
            c.Kind = "varbinary"
        ElseIf values.All(Function(v) TypeOf v Is DateTime OrElse (TypeOf v Is String AndAlso Regex.IsMatch(CStr(v), DateShape))) Then
            c.Kind = "datetime"
        ElseIf values.All(Function(v) TypeOf v Is Boolean) Then
            c.Kind = "bit"
        ElseIf values.All(Function(v) TypeOf v Is Decimal) Then
            c.Kind = "money"
        Else
            c.Kind = "nvarchar"
        End If
        Return c
    End Function

    Private Sub WriteResult(cols As Col(), rows As List(Of Object()))
        w.Write(CByte(&H81)) : w.Write(CUShort(cols.Length))
        For Each c In cols
            w.Write(0) : w.Write(CUShort(1))
            Select Case c.Kind
                Case "int" : w.Write(New Byte() {&H26, 4})
                Case "bigint" : w.Write(New Byte() {&H26, 8})
                Case "bit" : w.Write(New Byte() {&H68, 1})
                Case "float" : w.Write(New Byte() {&H6D, 8})
                Case "money" : w.Write(New Byte() {&H6E, 8})
                Case "decimal" : w.Write(New Byte() {&H6A, 17, c.Prec, c.Scale})
                Case "datetime" : w.Write(New Byte() {&H6F, 8})
                ' Every text column is described as nvarchar(max) with one fixed collation, and
                ' every binary column as varbinary(max), whatever length was declared. SQL Server
                ' reports the declared length, so column sizes a client reads from the schema
                ' differ from it.
                Case "nvarchar" : w.Write(New Byte() {&HE7, &HFF, &HFF, 9, 4, &HD0, 0, &H34})
                Case "varbinary" : w.Write(New Byte() {&HA5, &HFF, &HFF})
            End Select
            BVarChar(w, c.Name)
        Next
        For Each row In rows
            w.Write(CByte(&HD1))
            For i = 0 To cols.Length - 1
                WriteValue(cols(i), row(i))
            Next
        Next
    End Sub

    Private Sub WriteValue(c As Col, v As Object)
        Dim inv = CultureInfo.InvariantCulture
        If IsDBNull(v) OrElse v Is Nothing Then
            If c.Kind = "nvarchar" OrElse c.Kind = "varbinary" Then w.Write(&HFFFFFFFFFFFFFFFFUL) Else w.Write(CByte(0))
            Return
        End If
        Select Case c.Kind
            Case "int" : w.Write(CByte(4)) : w.Write(Convert.ToInt32(v, inv))
            Case "bigint" : w.Write(CByte(8)) : w.Write(Convert.ToInt64(v, inv))
            Case "bit" : w.Write(CByte(1)) : w.Write(CByte(If(Convert.ToBoolean(v, inv), 1, 0)))
            Case "float" : w.Write(CByte(8)) : w.Write(Convert.ToDouble(v, inv))
            Case "money"
                Dim x = CLng(Decimal.Round(Convert.ToDecimal(v, inv) * 10000D))
                w.Write(CByte(8)) : w.Write(CInt(x >> 32)) : w.Write(CUInt(x And &HFFFFFFFFL))
            Case "decimal"
                Dim d = Decimal.Round(Convert.ToDecimal(v, inv) * CDec(10 ^ c.Scale))
                Dim bits = Decimal.GetBits(d)
                w.Write(CByte(17)) : w.Write(CByte(If(d < 0, 0, 1)))
                w.Write(bits(0)) : w.Write(bits(1)) : w.Write(bits(2)) : w.Write(0)
            Case "datetime"
                Dim d = If(TypeOf v Is DateTime, CDate(v), DateTime.Parse(CStr(v), inv))
                w.Write(CByte(8)) : w.Write((d.Date - #1/1/1900#).Days)
                w.Write(CUInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3)))
            Case Else
                Dim b As Byte()
                If TypeOf v Is Byte() Then
                    b = If(c.Kind = "varbinary", DirectCast(v, Byte()), Bytes(Encoding.UTF8.GetString(DirectCast(v, Byte()))))
                Else
                    Dim s = If(TypeOf v Is DateTime, DateText(CDate(v)), If(TypeOf v Is Double, CDbl(v).ToString("R", inv), Convert.ToString(v, inv)))
                    b = If(c.Kind = "varbinary", Encoding.UTF8.GetBytes(s), Bytes(s))
                End If
                w.Write(CULng(b.Length))
                If b.Length > 0 Then w.Write(b.Length) : w.Write(b)
                w.Write(0)
        End Select
    End Sub

    ' T-SQL to SQLite, outside string literals.
    Shared Function Translate(sql As String) As String
        Dim lits As New List(Of String)
        sql = Regex.Replace(sql, "(?<![\w\]])[Nn]?'(?:[^']|'')*'",
            Function(m As Match)
                lits.Add(m.Value.TrimStart("N"c, "n"c))
                Return ChrW(1) & (lits.Count - 1) & ChrW(1)
            End Function)
        sql = Regex.Replace(sql, "\bINT\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)(\s+NOT\s+NULL)?\s+PRIMARY\s+KEY", "INTEGER PRIMARY KEY AUTOINCREMENT", IC)
        sql = Regex.Replace(sql, "\(\s*MAX\s*\)", "(2147483647)", IC)
        sql = Regex.Replace(sql, "\bSCOPE_IDENTITY\s*\(\s*\)|@@IDENTITY\b", "last_insert_rowid()", IC)
        sql = Regex.Replace(sql, "\bGETDATE\s*\(\s*\)", "strftime('%Y-%m-%d %H:%M:%f','now','localtime')", IC)
        sql = Regex.Replace(sql, "\bISNULL\s*\(", "IFNULL(", IC)
        sql = Regex.Replace(sql, "\[dbo\]\.|\bdbo\.", "", IC)
        Dim top = Regex.Match(sql, "^\s*SELECT\s+(DISTINCT\s+)?TOP\s*\(?\s*(\d+)\s*\)?", IC)
        If top.Success Then sql = "SELECT " & top.Groups(1).Value & sql.Substring(top.Length) & " LIMIT " & top.Groups(2).Value
        sql = Calls(sql, "CAST", Function(a)
                                     Dim m = Regex.Match(a, "^(.*)\s+AS\s+DATE\s*$", IC)
                                     Return If(m.Success, "(date(" & m.Groups(1).Value & ") || ' 00:00:00.000')", "CAST(" & a & ")")
                                 End Function)
        sql = Calls(sql, "CONVERT", Function(a)
                                        Dim m = Regex.Match(a, "^\s*DATE\s*,(.*)$", IC)
                                        Return If(m.Success, "(date(" & m.Groups(1).Value & ") || ' 00:00:00.000')", "CONVERT(" & a & ")")
                                    End Function)
        ' Only the functions rewritten above are translated; any other T-SQL-only syntax goes to
        ' SQLite unchanged and fails there with a SQLite error message, where SQL Server would run
        ' it.
        sql = Calls(sql, "YEAR", Function(a) "CAST(strftime('%Y', " & a & ") AS INTEGER)")
        sql = Calls(sql, "MONTH", Function(a) "CAST(strftime('%m', " & a & ") AS INTEGER)")
        sql = Calls(sql, "DAY", Function(a) "CAST(strftime('%d', " & a & ") AS INTEGER)")
        Return Regex.Replace(sql, ChrW(1) & "(\d+)" & ChrW(1), Function(m As Match) lits(CInt(m.Groups(1).Value)))
    End Function

    ' Rewrites each call NAME(arg) (rightmost first) to f(arg).
    Private Shared Function Calls(sql As String, name As String, f As Func(Of String, String)) As String
        Dim matches = Regex.Matches(sql, "\b" & name & "\s*\(", IC).Cast(Of Match)().Reverse().ToList()
        For Each m In matches
            Dim depth = 1, j = m.Index + m.Length
            While j < sql.Length AndAlso depth > 0
                If sql(j) = "("c Then depth += 1
                If sql(j) = ")"c Then depth -= 1
                j += 1
            End While
            If depth > 0 Then Continue For
            Dim arg = sql.Substring(m.Index + m.Length, j - 1 - m.Index - m.Length)
            sql = sql.Substring(0, m.Index) & f(arg) & sql.Substring(j)
        Next
        Return sql
    End Function
End Class
