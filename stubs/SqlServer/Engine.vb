' Part of the SQL Server stand-in for this program: the T-SQL engine (batches, variables, control flow) over SQLite.
Imports Mono.Data.Sqlite

Public Class ResultColumn
    Public Name As String
    Public ClrType As Type
    Public Precision As Byte = 18, Scale As Byte = 2
    Public MaxLength As Integer = 4000
End Class

Public Class StatementResult
    Public Columns As List(Of ResultColumn)
    Public Rows As List(Of Object())
    Public RowCount As Integer = -1
End Class

Public Class TSqlException : Inherits Exception
    Public Number As Integer
    Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

Partial Public Class Engine
    Private ReadOnly Conn As SqliteConnection
    Private Tran As Boolean
    Private Vars As Dictionary(Of String, TVar)
    Private Prms As Dictionary(Of String, Object)
    Private Results As List(Of StatementResult)
    Private ReadOnly Tables As New Dictionary(Of String, Src)(StringComparer.OrdinalIgnoreCase)

    Private Class TVar
        Public T As TT, V As Object = DBNull.Value
    End Class

    Public Sub New(conn As SqliteConnection)
        Me.Conn = conn
    End Sub

    Public Function Execute(sql As String, parameters As IDictionary(Of String, Object)) As List(Of StatementResult)
        Results = New List(Of StatementResult)
        Vars = New Dictionary(Of String, TVar)(StringComparer.OrdinalIgnoreCase)
        Prms = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        If parameters IsNot Nothing Then
            For Each kv In parameters
                Prms(If(kv.Key.StartsWith("@"), kv.Key, "@" & kv.Key)) = kv.Value
            Next
        End If
        Try
            Toks = Lex(sql) : Pos = 0
            While Cur.K <> "E"c
                Statement(True)
            End While
        Catch ex As Exception
            Dim e = If(TryCast(ex, TSqlException), MapError(ex))
            e.Data("Results") = Results
            Throw e
        End Try
        Return Results
    End Function

    Public Sub BeginTransaction()
        Raw("BEGIN IMMEDIATE") : Tran = True
    End Sub
    Public Sub Commit()
        ' A COMMIT with no open transaction does nothing here, while SQL Server raises error 3902.
        If Tran Then Tran = False : Raw("COMMIT")
    End Sub
    Public Sub Rollback()
        ' A ROLLBACK with no open transaction is ignored here, while SQL Server raises error 3903;
        ' a failing SQLite ROLLBACK is also swallowed.
        If Not Tran Then Return
        Tran = False
        Try
            Raw("ROLLBACK")
        Catch
        End Try
    End Sub
    Public ReadOnly Property InTransaction As Boolean
        Get
            Return Tran
        End Get
    End Property

    Private Function MapError(ex As Exception) As TSqlException
        Dim m = ex.Message
        Dim g = Text.RegularExpressions.Regex.Match(m, "(no such table|no such column|UNIQUE constraint failed|NOT NULL constraint failed): *([\w.\[\]]+)")
        If g.Success Then
            Dim n = g.Groups(2).Value
            Select Case g.Groups(1).Value
                Case "no such table" : Return New TSqlException(208, "Invalid object name '" & n & "'.")
                Case "no such column" : Return New TSqlException(207, "Invalid column name '" & n & "'.")
                ' Every SQLite unique failure is reported as a primary key violation, error 2627,
                ' with the constraint name built as PK_ plus the table. SQL Server would instead
                ' name the declared unique constraint, or report a unique index as error 2601.
                Case "UNIQUE constraint failed"
                    Dim t = n.Split("."c)(0)
                    Return New TSqlException(2627, "Violation of PRIMARY KEY constraint 'PK_" & t & "'. Cannot insert duplicate key in object 'dbo." & t & "'.")
                Case Else : Return New TSqlException(515, "Cannot insert the value NULL into column '" & n & "'; column does not allow nulls.")
            End Select
        End If
        If m.Contains("syntax error") Then Return New TSqlException(102, "Incorrect syntax: " & m)
        ' Any other SQLite error keeps SQLite's own message under number 50000, where SQL Server
        ' would give its own error number and text.
        Return New TSqlException(50000, m)
    End Function

    ' ---- statements ----
    Private Sub Statement(run As Boolean)
        Ctes = New Dictionary(Of String, Src)(StringComparer.OrdinalIgnoreCase)
        Used = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        If Acc(";") Then Return
        If Acc("DECLARE") Then
            Do
                Dim n = VarName()
                Acc("AS")
                Dim v As New TVar With {.T = ParseType()}
                Vars(n) = v
                If Acc("=") Then
                    Dim e = Expr(Nothing)
                    If run Then v.V = Eval(e, v.T)
                End If
            Loop While Acc(",")
        ElseIf Acc("SET") Then
            If Cur.K = "V"c Then
                Dim n = VarName()
                If Not Vars.ContainsKey(n) Then Throw New TSqlException(137, "Must declare the scalar variable """ & n & """.")
                Need("=")
                Dim e = Expr(Nothing)
                If run Then Vars(n).V = Eval(e, Vars(n).T)
            Else
                ' The option and its ON/OFF word are skipped unread, so SET NOCOUNT and similar
                ' options have no effect here. Row counts are still recorded for every INSERT,
                ' UPDATE and DELETE that runs.
                Pos += 1 : Pos += 1 ' SET option ON/OFF
            End If
        ElseIf Acc("IF") Then
            Dim c = Expr(Nothing)
            Dim yes = run AndAlso CLng(Scalar("CASE WHEN " & c.Sql & " THEN 1 ELSE 0 END")) = 1
            Statement(yes)
            If Acc("ELSE") Then Statement(run AndAlso Not yes)
        ElseIf Acc("BEGIN") Then
            If Acc("TRAN") OrElse Acc("TRANSACTION") Then
                ' A nested BEGIN TRAN is passed on to SQLite, which refuses a second BEGIN inside
                ' a transaction, while SQL Server nests it and raises @@TRANCOUNT.
                If run Then BeginTransaction()
            Else
                While Not Acc("END")
                    If Cur.K = "E"c Then Throw Syntax()
                    Statement(run)
                End While
            End If
        ElseIf Acc("COMMIT") OrElse Acc("ROLLBACK") Then
            Dim commit = Toks(Pos - 1).T.ToUpper = "COMMIT"
            If Not (Acc("TRAN") OrElse Acc("TRANSACTION")) Then Acc("WORK")
            If run AndAlso commit Then Me.Commit()
            If run AndAlso Not commit Then Me.Rollback()
        ElseIf Kw("CREATE") Then
            CreateTable(run)
        ElseIf Acc("DROP") Then
            Need("TABLE")
            Dim ifx = Acc("IF")
            If ifx Then Need("EXISTS")
            Dim db = "", n = TableName(db)
            If run Then Raw("DROP TABLE " & If(ifx, "IF EXISTS ", "") & SchemaOf(db) & ".[" & n & "]") : Tables.Clear()
        ElseIf Kw("SELECT") OrElse Kw("WITH") OrElse Kw("INSERT") OrElse Kw("UPDATE") OrElse Kw("DELETE") OrElse Cur.T = "(" Then
            Dml(run)
        Else
            Throw Syntax()
        End If
    End Sub

    Private Sub Dml(run As Boolean)
        Dim prefix = ""
        If Acc("WITH") Then
            Dim parts As New List(Of String)
            Do
                Dim n = Name()
                Need("AS") : Need("(")
                Dim q = Query(Nothing, False)
                Need(")")
                Ctes(n) = New Src With {.Alias = n, .Cols = q.Cols}
                parts.Add("[" & n & "] AS (" & q.Sql & ")")
            Loop While Acc(",")
            prefix = "WITH " & String.Join(", ", parts) & " "
        End If
        If Acc("INSERT") Then
            Acc("INTO")
            Dim db = "", tn = TableName(db), tb = Table(db, tn)
            Dim cols As New List(Of Col)
            If Cur.T = "(" AndAlso Not Toks(Pos + 1).T.ToUpper.Equals("SELECT") Then
                Pos += 1
                Do
                    Dim cn = Name()
                    Dim c = tb.Cols.Find(Function(x) x.Name.Equals(cn, StringComparison.OrdinalIgnoreCase))
                    If c Is Nothing Then Throw New TSqlException(207, "Invalid column name '" & cn & "'.")
                    cols.Add(c)
                Loop While Acc(",")
                Need(")")
            Else
                cols.AddRange(tb.Cols)
            End If
            Dim types = cols.Select(Function(c) c.T).ToList
            Dim sql = prefix & "INSERT INTO " & SchemaOf(db) & ".[" & tn & "] (" & String.Join(",", cols.Select(Function(c) "[" & c.Name & "]")) & ") "
            If Acc("VALUES") Then
                Dim rows As New List(Of String)
                Do
                    Need("(")
                    Dim vals As New List(Of String)
                    Do
                        Dim e = Expr(Nothing)
                        If vals.Count >= types.Count Then Throw New TSqlException(110, "There are fewer columns in the INSERT statement than values specified in the VALUES clause.")
                        vals.Add(Conv(e, types(vals.Count)))
                    Loop While Acc(",")
                    Need(")")
                    If vals.Count < types.Count Then Throw New TSqlException(109, "There are more columns in the INSERT statement than values specified in the VALUES clause.")
                    rows.Add("(" & String.Join(",", vals) & ")")
                Loop While Acc(",")
                sql &= "VALUES " & String.Join(",", rows)
            Else
                sql &= Query(Nothing, False, types).Sql
            End If
            If run Then NonQuery(sql)
        ElseIf Acc("UPDATE") Then
            Dim db = "", tn = TableName(db), tb = Table(db, tn)
            Dim sc As New Scope With {.Srcs = New List(Of Src) From {New Src With {.Alias = tn, .Cols = tb.Cols}}}
            Need("SET")
            Dim sets As New List(Of String)
            Do
                Dim cn = Name()
                If Acc(".") Then cn = Name()
                Dim c = tb.Cols.Find(Function(x) x.Name.Equals(cn, StringComparison.OrdinalIgnoreCase))
                If c Is Nothing Then Throw New TSqlException(207, "Invalid column name '" & cn & "'.")
                Need("=")
                sets.Add("[" & c.Name & "] = " & Conv(Expr(sc), c.T))
            Loop While Acc(",")
            ' UPDATE and DELETE take one table and an optional WHERE only. SQL Server's FROM and
            ' OUTPUT clauses are not accepted here and end in a syntax error.
            Dim sql = prefix & "UPDATE " & SchemaOf(db) & ".[" & tn & "] AS [" & tn & "] SET " & String.Join(", ", sets)
            If Acc("WHERE") Then sql &= " WHERE " & Expr(sc).Sql
            If run Then NonQuery(sql)
        ElseIf Acc("DELETE") Then
            Acc("FROM")
            Dim db = "", tn = TableName(db), tb = Table(db, tn)
            Dim sc As New Scope With {.Srcs = New List(Of Src) From {New Src With {.Alias = tn, .Cols = tb.Cols}}}
            Dim sql = prefix & "DELETE FROM " & SchemaOf(db) & ".[" & tn & "] AS [" & tn & "]"
            If Acc("WHERE") Then sql &= " WHERE " & Expr(sc).Sql
            If run Then NonQuery(sql)
        Else
            Dim q = Query(Nothing, True)
            If Not run Then Return
            If q.Assign IsNot Nothing Then
                Dim r = Rows(prefix & q.Sql, q.Cols)
                If r.Count > 0 Then
                    For i = 0 To q.Assign.Count - 1
                        Vars(q.Assign(i)).V = Store(r(r.Count - 1)(i), Vars(q.Assign(i)).T)
                    Next
                End If
            Else
                Dim res As New StatementResult With {.Rows = Rows(prefix & q.Sql, q.Cols), .Columns = New List(Of ResultColumn)}
                res.RowCount = res.Rows.Count
                For Each c In q.Cols
                    res.Columns.Add(New ResultColumn With {.Name = c.Name, .ClrType = c.T.Clr, .Precision = CByte(If(c.T.K = "decimal", Math.Max(1, c.T.P), 18)),
                                    .Scale = CByte(If(c.T.K = "decimal", c.T.S, 0)), .MaxLength = If(c.T.L > 0, c.T.L, 4000)})
                Next
                Results.Add(res)
            End If
        End If
    End Sub

    Private Sub CreateTable(run As Boolean)
        Pos += 1 : Need("TABLE")
        Dim db = "", tn = TableName(db), defs As New List(Of String)
        Need("(")
        Do
            If Acc("CONSTRAINT") Then Name()
            If Acc("PRIMARY") Then
                Need("KEY")
                If Not Acc("CLUSTERED") Then Acc("NONCLUSTERED")
                Need("(")
                Dim ks As New List(Of String)
                Do
                    ks.Add("[" & Name() & "]")
                    If Not Acc("ASC") Then Acc("DESC")
                Loop While Acc(",")
                Need(")")
                defs.Add("PRIMARY KEY (" & String.Join(",", ks) & ")")
                Continue Do
            End If
            Dim cn = Name(), tname = Name(), a1 = "", a2 = ""
            If Acc("(") Then
                a1 = Cur.T : Pos += 1
                If Acc(",") Then a2 = Cur.T : Pos += 1
                Need(")")
            End If
            Dim t = TT.Parse(tname, a1, a2)
            Dim d = "[" & cn & "] " & tname & If(a1 <> "", "(" & a1 & If(a2 <> "", "," & a2, "") & ")", "") & If(t.K = "str", " COLLATE TSQL", "")
            Do
                If Acc("NOT") Then
                    Need("NULL") : d &= " NOT NULL"
                ElseIf Acc("NULL") Then
                ElseIf Acc("PRIMARY") Then
                    Need("KEY") : d &= " PRIMARY KEY"
                ElseIf Acc("CONSTRAINT") Then
                    Name()
                ElseIf Acc("DEFAULT") Then
                    Dim par = 0
                    While Acc("(") : par += 1 : End While
                    Dim e = Expr(Nothing)
                    For i = 1 To par : Acc(")") : Next
                    ' A DEFAULT other than TNOW() is evaluated once, when the table is created,
                    ' and stored as a constant. SQL Server evaluates the default expression again
                    ' for each inserted row.
                    Dim v = If(e.Sql = "TNOW()", Nothing, Scalar(e.Sql))
                    If v Is Nothing Then
                        d &= " DEFAULT (strftime('%Y-%m-%d %H:%M:%f','now','localtime'))"
                    Else
                        v = Store(v, t)
                        d &= " DEFAULT " & If(TypeOf v Is String, "'" & CStr(v).Replace("'", "''") & "'", If(TypeOf v Is DBNull, "NULL", StrOf(v)))
                    End If
                Else
                    Exit Do
                End If
            Loop
            defs.Add(d)
        Loop While Acc(",")
        Need(")")
        If run Then Raw("CREATE TABLE " & SchemaOf(db) & ".[" & tn & "] (" & String.Join(", ", defs) & ")") : Tables.Clear()
    End Sub

    ' ---- running SQLite ----
    Private Sub Raw(sql As String)
        Using c = Conn.CreateCommand()
            c.CommandText = sql
            c.ExecuteNonQuery()
        End Using
    End Sub

    Private Function Cmd(sql As String) As SqliteCommand
        Dim c = Conn.CreateCommand()
        c.CommandText = sql
        For Each n In Used
            Dim v As TVar = Nothing
            c.Parameters.AddWithValue(ParName(n), If(Vars.TryGetValue(n, v), v.V, BindValue(Prms(n))))
        Next
        PendingError = Nothing
        Return c
    End Function

    Private Sub CheckPending()
        Dim e = PendingError
        PendingError = Nothing
        If e IsNot Nothing Then Throw e
    End Sub

    Private Sub NonQuery(sql As String)
        Raw("SAVEPOINT tsq")
        Try
            Dim n As Integer
            Using c = Cmd(sql)
                n = c.ExecuteNonQuery()
            End Using
            CheckPending()
            Raw("RELEASE tsq")
            Results.Add(New StatementResult With {.RowCount = n})
        Catch
            Raw("ROLLBACK TO tsq") : Raw("RELEASE tsq")
            CheckPending()
            Throw
        End Try
    End Sub

    Private Function Rows(sql As String, cols As List(Of Col)) As List(Of Object())
        Dim res As New List(Of Object())
        Try
            Using c = Cmd(sql), r = c.ExecuteReader()
                While r.Read()
                    Dim a(r.FieldCount - 1) As Object
                    For i = 0 To a.Length - 1
                        a(i) = OutValue(r.GetValue(i), If(i < cols.Count, cols(i).T, New TT("str")))
                    Next
                    res.Add(a)
                End While
            End Using
        Catch When PendingError IsNot Nothing
        End Try
        CheckPending()
        Return res
    End Function

    Private Function Scalar(sql As String) As Object
        Dim v As Object
        Using c = Cmd("SELECT +(" & sql & ")")
            v = c.ExecuteScalar()
        End Using
        CheckPending()
        Used.Clear()
        Return v
    End Function

    Private Function Eval(e As Ex, t As TT) As Object
        Return Store(Scalar(e.Sql), t)
    End Function

    ' ---- catalog ----
    Private Function SchemaOf(db As String) As String
        If db = "" Then Return "main"
        Using c = Conn.CreateCommand()
            c.CommandText = "PRAGMA database_list"
            Using r = c.ExecuteReader()
                While r.Read()
                    Dim n = r.GetString(1)
                    If n.Equals(db, StringComparison.OrdinalIgnoreCase) AndAlso n <> "temp" Then Return "[" & n & "]"
                End While
            End Using
        End Using
        Return "main"
    End Function

    Private Function Table(db As String, name As String) As Src
        Dim sch = SchemaOf(db), key = sch & "." & name, s As Src = Nothing
        If Tables.TryGetValue(key, s) Then Return s
        s = New Src With {.Alias = name, .Cols = New List(Of Col)}
        Using c = Conn.CreateCommand()
            c.CommandText = "PRAGMA " & sch & ".table_info('" & name.Replace("'", "''") & "')"
            Using r = c.ExecuteReader()
                While r.Read()
                    s.Cols.Add(New Col With {.Name = r.GetString(1), .SqlName = r.GetString(1), .T = TT.FromDecl(r.GetString(2))})
                End While
            End Using
        End Using
        If s.Cols.Count = 0 Then Throw New TSqlException(208, "Invalid object name '" & name & "'.")
        Tables(key) = s
        Return s
    End Function
End Class
