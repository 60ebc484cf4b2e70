' Part of the SQL Server stand-in for this program: parses T-SQL queries and expressions, writes them as SQLite SQL and types them.
Partial Public Class Engine
    Private Class Tok
        Public K As Char, T As String ' K: I ident, Q [quoted], S string, N number, V @var, O operator, E end
    End Class
    Friend Class Col
        Public Name As String, SqlName As String, T As TT
    End Class
    Friend Class Src
        Public [Alias] As String, Cols As List(Of Col)
    End Class
    Private Class Scope
        Public Srcs As New List(Of Src), Parent As Scope
    End Class
    Private Class Ex
        Public Sql As String, T As TT, ColName As String = ""
        Sub New(sql As String, t As TT)
            Me.Sql = sql : Me.T = t
        End Sub
    End Class
    Private Class Q
        Public Sql As String, Cols As New List(Of Col), Assign As List(Of String), Sc As Scope, Top As String
    End Class

    Private Toks As List(Of Tok), Pos As Integer
    Private Ctes As Dictionary(Of String, Src)
    Private Used As HashSet(Of String)
    Private Shared ReadOnly Reserved As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "GROUP", "ORDER", "BY", "HAVING", "UNION", "ALL", "INSERT", "INTO", "UPDATE", "DELETE", "SET", "IF", "ELSE",
        "BEGIN", "END", "DECLARE", "WITH", "ON", "JOIN", "LEFT", "RIGHT", "INNER", "OUTER", "CROSS", "FULL", "AND", "OR", "NOT", "AS", "CASE",
        "WHEN", "THEN", "IS", "NULL", "IN", "LIKE", "BETWEEN", "EXISTS", "VALUES", "DISTINCT", "TOP", "CREATE", "DROP", "TABLE", "PRIMARY",
        "KEY", "DEFAULT", "COMMIT", "ROLLBACK", "PRINT", "RETURN", "OVER", "PARTITION", "ASC", "DESC", "OPTION", "EXEC", "EXECUTE"}

    ' ---- tokens ----
    Private Shared Function Lex(s As String) As List(Of Tok)
        Dim r As New List(Of Tok), i = 0
        While i < s.Length
            Dim c = s(i), st = i
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "-"c Then
                While i < s.Length AndAlso s(i) <> vbLf : i += 1 : End While
            ElseIf c = "/"c AndAlso i + 1 < s.Length AndAlso s(i + 1) = "*"c Then
                Dim e = s.IndexOf("*/", i + 2)
                i = If(e < 0, s.Length, e + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < s.Length AndAlso s(i + 1) = "'"c) Then
                ' The N prefix is stepped over and the literal becomes the same S token as a plain
                ' string, so N'abc' and 'abc' get the same type here, whereas T-SQL types the
                ' first as nvarchar and the second as varchar.
                If c <> "'"c Then i += 1
                Dim sb As New Text.StringBuilder
                i += 1
                Do
                    If i >= s.Length Then Throw New TSqlException(105, "Unclosed quotation mark after the character string '" & sb.ToString & "'.")
                    If s(i) = "'"c Then
                        If i + 1 < s.Length AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue Do
                        i += 1 : Exit Do
                    End If
                    sb.Append(s(i)) : i += 1
                Loop
                r.Add(New Tok With {.K = "S"c, .T = sb.ToString})
            ElseIf c = "["c OrElse c = """"c Then
                ' A bracketed name ends at the first ], so the T-SQL escape ]] for a ] inside the
                ' name is not recognised: [a]]b] becomes the name a followed by a separate
                ' bracketed token.
                Dim close = If(c = "["c, "]"c, """"c), e = s.IndexOf(close, i + 1)
                If e < 0 Then Throw New TSqlException(105, "Unclosed quotation mark.")
                r.Add(New Tok With {.K = "Q"c, .T = s.Substring(i + 1, e - i - 1)})
                i = e + 1
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < s.Length AndAlso Char.IsDigit(s(i + 1))) Then
                ' Only digits and dots are taken, so a literal with an exponent such as 1e5
                ' becomes the number 1 followed by the name e5, whereas T-SQL reads it as one
                ' float constant.
                While i < s.Length AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
                r.Add(New Tok With {.K = "N"c, .T = s.Substring(st, i - st)})
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                i += 1
                While i < s.Length AndAlso (Char.IsLetterOrDigit(s(i)) OrElse "_@#$".IndexOf(s(i)) >= 0) : i += 1 : End While
                r.Add(New Tok With {.K = If(c = "@"c, "V"c, "I"c), .T = s.Substring(st, i - st)})
            Else
                Dim two = If(i + 1 < s.Length, s.Substring(i, 2), "")
                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" Then
                    r.Add(New Tok With {.K = "O"c, .T = two}) : i += 2
                Else
                    r.Add(New Tok With {.K = "O"c, .T = c.ToString}) : i += 1
                End If
            End If
        End While
        r.Add(New Tok With {.K = "E"c, .T = ""})
        Return r
    End Function

    Private ReadOnly Property Cur As Tok
        Get
            Return Toks(Pos)
        End Get
    End Property
    Private Function Kw(w As String, Optional at As Integer = 0) As Boolean
        Dim t = Toks(Math.Min(Pos + at, Toks.Count - 1))
        Return (t.K = "I"c OrElse t.K = "O"c) AndAlso t.T.Equals(w, StringComparison.OrdinalIgnoreCase)
    End Function
    Private Function Acc(w As String) As Boolean
        If Not Kw(w) Then Return False
        Pos += 1
        Return True
    End Function
    Private Sub Need(w As String)
        If Not Acc(w) Then Throw Syntax()
    End Sub
    Private Function Syntax() As TSqlException
        Return New TSqlException(102, "Incorrect syntax near '" & If(Cur.K = "E"c, "end of batch", Cur.T) & "'.")
    End Function
    Private Function IsName(Optional at As Integer = 0) As Boolean
        Dim t = Toks(Math.Min(Pos + at, Toks.Count - 1))
        Return t.K = "Q"c OrElse (t.K = "I"c AndAlso Not Reserved.Contains(t.T))
    End Function
    Private Function Name() As String
        If Not (IsName() OrElse Cur.K = "I"c) Then Throw Syntax()
        Pos += 1
        Return Toks(Pos - 1).T
    End Function
    Private Function VarName() As String
        If Cur.K <> "V"c Then Throw Syntax()
        Pos += 1
        Return Toks(Pos - 1).T
    End Function
    Private Shared Function ParName(n As String) As String
        Return "@" & n.Substring(1).Replace("@", "_").ToUpperInvariant
    End Function
    Private Function ParseType() As TT
        Dim n = Name(), a1 = "", a2 = ""
        If Acc("(") Then
            a1 = Cur.T : Pos += 1
            If Acc(",") Then a2 = Cur.T : Pos += 1
            Need(")")
        End If
        Return TT.Parse(n, a1, a2)
    End Function
    ' name | db..name | db.schema.name | schema.name ; returns the table name, db in db ("" = connection's database)
    Private Function TableName(ByRef db As String) As String
        Dim parts As New List(Of String) From {Name()}
        While Kw(".")
            Pos += 1
            parts.Add(If(Kw("."), "", Name()))
        End While
        ' Only the database part is kept; a schema part is read and dropped, so s1.t and s2.t
        ' reach the same table here, while in T-SQL the schema decides which table is meant.
        db = If(parts.Count >= 3, parts(parts.Count - 3), "")
        Return parts(parts.Count - 1)
    End Function
    Private Sub SkipHints()
        ' Table hints such as WITH (NOLOCK) are skipped up to the closing parenthesis and have no
        ' effect here; T-SQL applies them to locking and access.
        If Kw("WITH") AndAlso Kw("(", 1) Then
            While Not Acc(")") : Pos += 1 : End While
        End If
    End Sub

    ' ---- queries ----
    Private Function Query(parent As Scope, top As Boolean, Optional convs As List(Of TT) = Nothing) As Q
        Dim cores As New List(Of Q) From {Core(parent, top, convs)}
        Dim sql = cores(0).Sql
        While Acc("UNION")
            Dim op = If(Acc("ALL"), " UNION ALL ", " UNION ")
            cores.Add(Core(parent, top, convs))
            sql &= op & cores(cores.Count - 1).Sql
        End While
        Dim q = cores(0)
        If cores.Count > 1 Then
            For i = 0 To q.Cols.Count - 1
                For Each c In cores.Skip(1)
                    If i < c.Cols.Count Then q.Cols(i).T = TT.Max(q.Cols(i).T, c.Cols(i).T)
                Next
            Next
        End If
        If Kw("ORDER") Then
            Pos += 1 : Need("BY")
            Dim os As New List(Of String)
            Do
                Dim c = If(Cur.K = "I"c OrElse Cur.K = "Q"c, q.Cols.Find(Function(x) x.Name.Equals(Cur.T, StringComparison.OrdinalIgnoreCase)), Nothing)
                If c IsNot Nothing AndAlso Not Kw(".", 1) Then
                    Pos += 1 : os.Add("[" & c.SqlName & "]")
                Else
                    os.Add(Expr(q.Sc).Sql)
                End If
                If Acc("DESC") Then os(os.Count - 1) &= " DESC" Else Acc("ASC")
            Loop While Acc(",")
            sql &= " ORDER BY " & String.Join(", ", os)
        End If
        ' Only the TOP of the first SELECT is used, and it becomes a LIMIT on the whole statement,
        ' after any UNION and ORDER BY; a TOP on a later SELECT of the UNION is dropped. In T-SQL,
        ' a TOP in the first SELECT of a UNION limits only that SELECT.
        If q.Top IsNot Nothing Then sql &= " LIMIT " & q.Top
        q.Sql = sql
        Return q
    End Function

    ' Index of this select's FROM at its own nesting level, or -1.
    Private Function FindFrom() As Integer
        Dim depth = 0, cases = 0
        For i = Pos To Toks.Count - 1
            Dim t = Toks(i)
            If t.K = "E"c Then Return -1
            If t.K = "O"c Then
                If t.T = "(" Then depth += 1
                If t.T = ")" Then
                    If depth = 0 Then Return -1
                    depth -= 1
                End If
                If t.T = ";" AndAlso depth = 0 Then Return -1
            ElseIf t.K = "I"c AndAlso depth = 0 Then
                Dim u = t.T.ToUpperInvariant
                If u = "CASE" Then cases += 1
                If u = "END" Then
                    If cases = 0 Then Return -1
                    cases -= 1
                ElseIf cases = 0 Then
                    If u = "FROM" Then Return i
                    If Reserved.Contains(u) AndAlso u <> "AS" AndAlso u <> "NULL" AndAlso u <> "CASE" AndAlso u <> "AND" AndAlso u <> "OR" AndAlso u <> "NOT" _
                        AndAlso u <> "OVER" AndAlso u <> "IS" AndAlso u <> "IN" AndAlso u <> "LIKE" AndAlso u <> "BETWEEN" AndAlso u <> "EXISTS" AndAlso u <> "DISTINCT" Then Return -1
                End If
            End If
        Next
        Return -1
    End Function

    Private Function Core(parent As Scope, top As Boolean, convs As List(Of TT)) As Q
        If Acc("(") Then
            Dim inner = Query(parent, top, convs)
            Need(")")
            inner.Sql = "SELECT * FROM (" & inner.Sql & ")"
            Return inner
        End If
        Need("SELECT")
        Dim q As New Q With {.Sc = New Scope With {.Parent = parent}}
        Dim sql = "SELECT "
        If Acc("DISTINCT") Then sql &= "DISTINCT " Else Acc("ALL")
        If Acc("TOP") Then
            If Acc("(") Then q.Top = Expr(Nothing).Sql : Need(")") Else q.Top = Cur.T : Pos += 1
        End If
        Dim fromAt = FindFrom(), start = Pos, fromSql = "", after = -1
        If fromAt >= 0 Then
            Pos = fromAt + 1
            fromSql = " FROM " & Sources(q.Sc)
            after = Pos : Pos = start
        End If
        Dim items As New List(Of String)
        Do
            If Kw("*") OrElse (IsName() AndAlso Kw(".", 1) AndAlso Kw("*", 2)) Then
                Dim al = If(Kw("*"), Nothing, Cur.T)
                Pos += If(al Is Nothing, 1, 3)
                Dim any = False
                For Each s In q.Sc.Srcs
                    If al IsNot Nothing AndAlso Not s.Alias.Equals(al, StringComparison.OrdinalIgnoreCase) Then Continue For
                    any = True
                    For Each c In s.Cols
                        AddItem(q, items, New Ex("[" & s.Alias & "].[" & c.SqlName & "]", c.T), c.Name, top, convs)
                    Next
                Next
                If Not any Then Throw New TSqlException(4104, "The multi-part identifier """ & al & ".*"" could not be bound.")
            ElseIf Cur.K = "V"c AndAlso Kw("=", 1) Then
                Dim n = VarName()
                If Not Vars.ContainsKey(n) Then Throw New TSqlException(137, "Must declare the scalar variable """ & n & """.")
                Pos += 1
                If q.Assign Is Nothing Then q.Assign = New List(Of String)
                q.Assign.Add(n)
                AddItem(q, items, Expr(q.Sc), n, top, Nothing)
            ElseIf IsName() AndAlso Kw("=", 1) Then
                Dim n = Name()
                Pos += 1
                AddItem(q, items, Expr(q.Sc), n, top, convs)
            Else
                Dim e = Expr(q.Sc), n = e.ColName
                If Acc("AS") Then
                    n = If(Cur.K = "S"c, Toks(Pos).T, Name())
                    If Cur.K = "S"c Then Pos += 1
                ElseIf IsName() OrElse Cur.K = "S"c Then
                    n = Cur.T : Pos += 1
                End If
                AddItem(q, items, e, n, top, convs)
            End If
        Loop While Acc(",")
        sql &= String.Join(", ", items)
        If after >= 0 Then
            If Pos <> fromAt Then Throw Syntax()
            Pos = after
        End If
        sql &= fromSql
        If Acc("WHERE") Then sql &= " WHERE " & Expr(q.Sc).Sql
        If Kw("GROUP") Then
            Pos += 1 : Need("BY")
            Dim gs As New List(Of String)
            Do
                gs.Add(Expr(q.Sc).Sql)
            Loop While Acc(",")
            sql &= " GROUP BY " & String.Join(", ", gs)
        End If
        If Acc("HAVING") Then sql &= " HAVING " & Expr(q.Sc).Sql
        q.Sql = sql
        Return q
    End Function

    Private Sub AddItem(q As Q, items As List(Of String), e As Ex, name As String, top As Boolean, convs As List(Of TT))
        Dim i = q.Cols.Count, t = e.T, s = e.Sql
        If convs IsNot Nothing AndAlso i < convs.Count Then s = Conv(e, convs(i)) : t = convs(i)
        Dim sn = If(name = "" OrElse name.StartsWith("@"), "_c" & i, name)
        q.Cols.Add(New Col With {.Name = If(name.StartsWith("@"), "", name), .SqlName = sn, .T = t})
        items.Add(If(top, "+(" & s & ")", s) & " AS [" & sn & "]")
    End Sub

    Private Function Sources(sc As Scope) As String
        Dim sql = Source(sc)
        Do
            If Acc(",") Then
                sql &= ", " & Source(sc)
            Else
                Dim j = ""
                If Acc("JOIN") OrElse (Acc("INNER") AndAlso Need2("JOIN")) Then
                    j = " INNER JOIN "
                ElseIf Acc("LEFT") OrElse Acc("RIGHT") OrElse Acc("FULL") Then
                    Dim k = Toks(Pos - 1).T.ToUpperInvariant
                    Acc("OUTER") : Need("JOIN")
                    j = " " & k & " JOIN "
                ElseIf Acc("CROSS") Then
                    Need("JOIN") : sql &= " CROSS JOIN " & Source(sc) : Continue Do
                Else
                    Exit Do
                End If
                sql &= j & Source(sc)
                Need("ON")
                sql &= " ON " & Expr(sc).Sql
            End If
        Loop
        Return sql
    End Function
    Private Function Need2(w As String) As Boolean
        Need(w)
        Return True
    End Function

    Private Function Source(sc As Scope) As String
        Dim s As Src, sql As String, al As String
        If Acc("(") Then
            Dim q = Query(sc.Parent, False)
            Need(")")
            Acc("AS")
            al = Name()
            s = New Src With {.Alias = al, .Cols = q.Cols}
            sql = "(" & q.Sql & ")"
        Else
            Dim db = "", n = TableName(db), c As Src = Nothing
            If db = "" AndAlso Ctes.TryGetValue(n, c) Then
                s = New Src With {.Cols = c.Cols} : sql = "[" & c.Alias & "]"
            Else
                s = New Src With {.Cols = Table(db, n).Cols} : sql = SchemaOf(db) & ".[" & n & "]"
            End If
            SkipHints()
            Dim had = Acc("AS")
            al = If(had OrElse IsName(), Name(), n)
            SkipHints()
        End If
        s.Alias = al
        sc.Srcs.Add(s)
        Return sql & " AS [" & al & "]"
    End Function

    ' ---- expressions ----
    Private Function Expr(sc As Scope) As Ex
        Dim a = AndExpr(sc)
        While Acc("OR")
            a = New Ex("(" & a.Sql & " OR " & AndExpr(sc).Sql & ")", New TT("bool"))
        End While
        Return a
    End Function
    Private Function AndExpr(sc As Scope) As Ex
        Dim a = NotExpr(sc)
        While Acc("AND")
            a = New Ex("(" & a.Sql & " AND " & NotExpr(sc).Sql & ")", New TT("bool"))
        End While
        Return a
    End Function
    Private Function NotExpr(sc As Scope) As Ex
        If Acc("NOT") Then Return New Ex("(NOT " & NotExpr(sc).Sql & ")", New TT("bool"))
        Return Pred(sc)
    End Function

    Private Function Pred(sc As Scope) As Ex
        If Acc("EXISTS") Then
            Need("(")
            Dim q = Query(sc, False)
            Need(")")
            Return New Ex("EXISTS (" & q.Sql & ")", New TT("bool"))
        End If
        Dim a = Add(sc), bool = New TT("bool")
        Dim op = Cur.T
        If Cur.K = "O"c AndAlso (op = "=" OrElse op = "<>" OrElse op = "!=" OrElse op = "<" OrElse op = ">" OrElse op = "<=" OrElse op = ">=") Then
            Pos += 1
            Dim b = Add(sc)
            Return New Ex("(" & Coerce(a, b.T) & " " & If(op = "!=", "<>", op) & " " & Coerce(b, a.T) & ")", bool)
        End If
        If Acc("IS") Then
            Dim nt = Acc("NOT")
            Need("NULL")
            Return New Ex("(" & a.Sql & If(nt, " IS NOT NULL)", " IS NULL)"), bool)
        End If
        Dim neg = Acc("NOT"), n = If(neg, " NOT", "")
        If Acc("LIKE") Then Return New Ex("(" & a.Sql & n & " LIKE " & Add(sc).Sql & ")", bool)
        If Acc("BETWEEN") Then
            Dim lo = Add(sc)
            Need("AND")
            Dim hi = Add(sc)
            Return New Ex("(" & Coerce(a, lo.T) & n & " BETWEEN " & Coerce(lo, a.T) & " AND " & Coerce(hi, a.T) & ")", bool)
        End If
        If Acc("IN") Then
            Need("(")
            Dim sql As String
            If Kw("SELECT") Then
                sql = Query(sc, False).Sql
            Else
                Dim l As New List(Of String)
                Do
                    l.Add(Coerce(Add(sc), a.T))
                Loop While Acc(",")
                sql = String.Join(", ", l)
            End If
            Need(")")
            Return New Ex("(" & a.Sql & n & " IN (" & sql & "))", bool)
        End If
        If neg Then Throw Syntax()
        Return a
    End Function

    Private Function Add(sc As Scope) As Ex
        Dim a = Mul(sc)
        While Cur.K = "O"c AndAlso (Cur.T = "+" OrElse Cur.T = "-")
            Dim op = Cur.T
            Pos += 1
            Dim b = Mul(sc)
            Dim sa = a.T.K = "str" OrElse a.T.K = "null", sb = b.T.K = "str" OrElse b.T.K = "null"
            If op = "+" AndAlso sa AndAlso sb Then
                a = New Ex("(" & a.Sql & " || " & b.Sql & ")", New TT("str", l:=If(a.T.L > 0 AndAlso b.T.L > 0, Math.Min(8000, a.T.L + b.T.L), 0)))
            Else
                a = New Ex("(" & Coerce(a, b.T) & " " & op & " " & Coerce(b, a.T) & ")", Arith(a.T, b.T))
            End If
        End While
        Return a
    End Function
    Private Shared Function Arith(a As TT, b As TT) As TT
        Dim t = TT.Max(If(a.K = "str", New TT("int", 10), a), If(b.K = "str", New TT("int", 10), b))
        Return If(t.K = "bit", New TT("int", 10), t)
    End Function

    Private Function Mul(sc As Scope) As Ex
        Dim a = Unary(sc)
        While Cur.K = "O"c AndAlso (Cur.T = "*" OrElse Cur.T = "/" OrElse Cur.T = "%")
            Dim op = Cur.T
            Pos += 1
            Dim b = Unary(sc), t = Arith(a.T, b.T), l = Coerce(a, b.T)
            If op = "/" AndAlso Not t.IsInt Then l = "CAST(" & l & " AS REAL)"
            a = New Ex("(" & l & " " & op & " " & Coerce(b, a.T) & ")", t)
        End While
        Return a
    End Function

    Private Function Unary(sc As Scope) As Ex
        If Cur.K = "O"c AndAlso Cur.T = "-" Then
            Pos += 1
            Dim e = Unary(sc)
            Return New Ex("(- " & e.Sql & ")", e.T)
        End If
        If Cur.K = "O"c AndAlso Cur.T = "+" Then Pos += 1
        Return Primary(sc)
    End Function

    Private Function Primary(sc As Scope) As Ex
        Dim t = Cur
        Select Case t.K
            Case "N"c
                Pos += 1
                If t.T.Contains(".") Then
                    Dim s = t.T.Length - t.T.IndexOf("."c) - 1
                    Return New Ex(t.T, New TT("decimal", Math.Max(t.T.Replace(".", "").TrimStart("0"c).Length, s + 1), s))
                End If
                Dim v As Long
                If Long.TryParse(t.T, v) AndAlso v <= Integer.MaxValue Then Return New Ex(t.T, New TT("int", 10))
                Return New Ex(t.T, New TT("decimal", t.T.Length, 0))
            Case "S"c
                Pos += 1
                Return New Ex("'" & t.T.Replace("'", "''") & "'", New TT("str", l:=Math.Max(1, t.T.Length)))
            Case "V"c
                Pos += 1
                Dim v As TVar = Nothing
                If Vars.TryGetValue(t.T, v) Then
                    Used.Add(t.T)
                    Return New Ex(ParName(t.T), v.T)
                End If
                If Prms.ContainsKey(t.T) Then
                    Used.Add(t.T)
                    Return New Ex(ParName(t.T), ParamType(Prms(t.T)))
                End If
                Throw New TSqlException(137, "Must declare the scalar variable """ & t.T & """.")
            Case "O"c
                If t.T <> "(" Then Throw Syntax()
                Pos += 1
                If Kw("SELECT") OrElse Kw("WITH") Then
                    Dim q = Query(sc, False)
                    Need(")")
                    Return New Ex("(" & q.Sql & ")", If(q.Cols.Count > 0, q.Cols(0).T, New TT("null")))
                End If
                Dim e = Expr(sc)
                Need(")")
                Return New Ex("(" & e.Sql & ")", e.T)
            Case "I"c, "Q"c
                If t.K = "I"c Then
                    If Acc("NULL") Then Return New Ex("NULL", New TT("null"))
                    If Acc("CASE") Then Return CaseExpr(sc)
                    If Kw("(", 1) AndAlso Not Reserved.Contains(t.T) Then Return Func(sc)
                End If
                If Not IsName() Then Throw Syntax()
                Pos += 1
                Dim parts As New List(Of String) From {t.T}
                While Kw(".") AndAlso (Toks(Pos + 1).K = "I"c OrElse Toks(Pos + 1).K = "Q"c)
                    Pos += 1 : parts.Add(Cur.T) : Pos += 1
                End While
                Dim name = parts(parts.Count - 1), qual = If(parts.Count > 1, parts(parts.Count - 2), Nothing)
                Dim s = sc
                While s IsNot Nothing
                    ' The first source holding the name wins, and this scope is searched before
                    ' its parents; T-SQL instead raises error 209, ambiguous column name, when an
                    ' unqualified name matches columns of two sources in the same scope.
                    For Each src In s.Srcs
                        If qual IsNot Nothing AndAlso Not src.Alias.Equals(qual, StringComparison.OrdinalIgnoreCase) Then Continue For
                        Dim c = src.Cols.Find(Function(x) x.Name.Equals(name, StringComparison.OrdinalIgnoreCase))
                        If c IsNot Nothing Then
                            Return New Ex(If(qual Is Nothing, "", "[" & src.Alias & "].") & "[" & c.SqlName & "]", c.T) With {.ColName = c.Name}
                        End If
                    Next
                    s = s.Parent
                End While
                If qual IsNot Nothing Then Throw New TSqlException(4104, "The multi-part identifier """ & String.Join(".", parts) & """ could not be bound.")
                Throw New TSqlException(207, "Invalid column name '" & name & "'.")
        End Select
        Throw Syntax()
    End Function

    Private Function CaseExpr(sc As Scope) As Ex
        Dim inp As Ex = If(Kw("WHEN"), Nothing, Expr(sc))
        Dim whens As New List(Of String), res As New List(Of Ex), t As New TT("null")
        While Acc("WHEN")
            If inp Is Nothing Then
                whens.Add(Expr(sc).Sql)
            Else
                Dim w = Add(sc)
                whens.Add(Coerce(w, inp.T))
            End If
            Need("THEN")
            res.Add(Expr(sc))
            t = TT.Max(t, res(res.Count - 1).T)
        End While
        Dim els As Ex = Nothing
        If Acc("ELSE") Then els = Expr(sc) : t = TT.Max(t, els.T)
        Need("END")
        Dim sql = "CASE" & If(inp Is Nothing, "", " " & inp.Sql)
        For i = 0 To whens.Count - 1
            sql &= " WHEN " & whens(i) & " THEN " & Coerce(res(i), t)
        Next
        If els IsNot Nothing Then sql &= " ELSE " & Coerce(els, t)
        Return New Ex(sql & " END", t)
    End Function

    Private Function Func(sc As Scope) As Ex
        Dim f = Cur.T.ToUpperInvariant
        Pos += 2
        Dim args As New List(Of Ex), r As Ex
        Dim int = New TT("int", 10), dt = New TT("date")
        Select Case f
            Case "CAST"
                Dim e = Expr(sc)
                Need("AS")
                Dim t = ParseType()
                Need(")")
                Return New Ex(Conv(e, t, True), t)
            Case "CONVERT"
                Dim t = ParseType()
                Need(",")
                Dim e = Expr(sc), style = ""
                If Acc(",") Then style = Cur.T : Pos += 1
                Need(")")
                ' Only styles 103, 104 and 112 are honoured, and only when the target is a string
                ' type; any other style, or a style given when converting a string to a date, is
                ' ignored here, whereas T-SQL applies many more styles in both directions.
                If t.K = "str" AndAlso (style = "104" OrElse style = "112" OrElse style = "103") Then
                    Dim fm = If(style = "104", "%d.%m.%Y", If(style = "103", "%d/%m/%Y", "%Y%m%d"))
                    Return New Ex("strftime('" & fm & "', " & Coerce(e, dt) & ")", t)
                End If
                Return New Ex(Conv(e, t, True), t)
            Case "COUNT", "COUNT_BIG", "SUM", "MAX", "MIN", "AVG"
                Dim d = If(Acc("DISTINCT"), "DISTINCT ", "")
                If Acc("*") Then
                    r = New Ex(f.Replace("_BIG", "") & "(*)", int)
                Else
                    Dim e = Expr(sc), t = e.T
                    If f = "SUM" OrElse f = "AVG" Then t = If(t.K = "decimal", New TT("decimal", 38, t.S), If(t.K = "str", New TT("float"), t))
                    If f.StartsWith("COUNT") Then t = int
                    r = New Ex(f.Replace("_BIG", "") & "(" & d & If(t.K = "float" AndAlso e.T.K = "str", "TNUM(" & e.Sql & ")", e.Sql) & ")", t)
                End If
                If f = "COUNT_BIG" Then r.T = New TT("bigint", 19)
                Need(")")
            Case "ROW_NUMBER", "RANK", "DENSE_RANK"
                Need(")")
                r = New Ex(f & "()", New TT("bigint", 19))
            Case Else
                If Not Acc(")") Then
                    Do
                        args.Add(Expr(sc))
                    Loop While Acc(",")
                    Need(")")
                End If
                Dim a = Function(i As Integer) If(i < args.Count, args(i).Sql, "NULL")
                Select Case f
                    Case "ISNULL", "COALESCE"
                        Dim t = args(0).T
                        For Each x In args.Skip(1) : t = If(f = "ISNULL", If(t.K = "null", x.T, t), TT.Max(t, x.T)) : Next
                        r = New Ex("COALESCE(" & String.Join(", ", args.Select(Function(x) Coerce(x, t))) & ")", t)
                    Case "YEAR", "MONTH", "DAY"
                        r = New Ex("CAST(strftime('%" & If(f = "YEAR", "Y", If(f = "MONTH", "m", "d")) & "', " & Coerce(args(0), dt) & ") AS INTEGER)", int)
                    Case "LEN" : r = New Ex("TLEN(" & a(0) & ")", int)
                    Case "LTRIM", "RTRIM" : r = New Ex(f.ToLowerInvariant & "(" & a(0) & ", ' ')", args(0).T)
                    Case "UPPER", "LOWER" : r = New Ex(f.ToLowerInvariant & "(" & a(0) & ")", args(0).T)
                    Case "REPLICATE" : r = New Ex("TREPL(" & a(0) & ", " & a(1) & ")", New TT("str"))
                    Case "GETDATE" : r = New Ex("TNOW()", dt)
                    ' Built-in functions not in this list, such as DATEADD or SUBSTRING, raise
                    ' error 195 here, although T-SQL provides them.
                    Case Else : Throw New TSqlException(195, "'" & f & "' is not a recognized built-in function name.")
                End Select
        End Select
        If Acc("OVER") Then
            Need("(")
            Dim w = ""
            If Acc("PARTITION") Then
                Need("BY")
                Dim ps As New List(Of String)
                Do : ps.Add(Expr(sc).Sql) : Loop While Acc(",")
                w = "PARTITION BY " & String.Join(", ", ps) & " "
            End If
            If Acc("ORDER") Then
                Need("BY")
                Dim os As New List(Of String)
                Do
                    os.Add(Expr(sc).Sql)
                    If Acc("DESC") Then os(os.Count - 1) &= " DESC" Else Acc("ASC")
                Loop While Acc(",")
                w &= "ORDER BY " & String.Join(", ", os)
            End If
            Need(")")
            r.Sql &= " OVER (" & w & ")"
        End If
        Return r
    End Function

    ' Implicit conversion of e where it meets a value of type other (comparison, CASE branch, ISNULL).
    Private Shared Function Coerce(e As Ex, other As TT) As String
        If other.K = "date" AndAlso e.T.K <> "date" AndAlso e.T.K <> "null" Then Return "TDATE(" & e.Sql & ")"
        If other.IsNum AndAlso e.T.K = "str" Then Return "TNUM(" & e.Sql & ")"
        Return e.Sql
    End Function

    ' Explicit conversion (CAST, CONVERT, assignment to a column).
    Private Shared Function Conv(e As Ex, t As TT, Optional cast As Boolean = False) As String
        Dim s = e.Sql
        If e.T.K = "null" Then Return s
        Select Case t.K
            Case "date" : Return If(e.T.K = "date", s, "TDATE(" & s & ")")
            Case "int", "bigint", "bit"
                If e.T.IsInt Then Return s
                Return If(e.T.K = "str", "TINT(" & s & ")", "CAST(" & s & " AS INTEGER)")
            Case "decimal" : Return If(e.T.IsInt, s, "TDEC(" & s & ", " & t.S & ")")
            Case "float" : Return If(e.T.IsNum, s, "TNUM(" & s & ")")
            Case "str"
                If e.T.IsInt Then
                    s = "CAST(" & s & " AS TEXT)"
                ElseIf e.T.K = "decimal" Then
                    s = "TSTR(" & s & ", " & e.T.S & ")"
                ElseIf e.T.K = "float" Then
                    s = "TSTR(" & s & ", -1)"
                End If
                Return If(cast AndAlso t.L > 0, "substr(" & s & ", 1, " & t.L & ")", s)
        End Select
        Return s
    End Function
End Class
