' Part of the SQL Server stand-in for this program: SQL Server's value conversions, types and the SQLite functions behind them.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Friend Class TT
    Public K As String, P As Integer, S As Integer, L As Integer
    Sub New(k As String, Optional p As Integer = 0, Optional s As Integer = 0, Optional l As Integer = 0)
        Me.K = k : Me.P = p : Me.S = s : Me.L = l
    End Sub
    Function IsInt() As Boolean
        Return K = "int" OrElse K = "bigint" OrElse K = "bit"
    End Function
    Function IsNum() As Boolean
        Return IsInt() OrElse K = "decimal" OrElse K = "float"
    End Function
    Function Rank() As Integer
        Return Array.IndexOf({"null", "bin", "str", "bit", "int", "bigint", "decimal", "float", "date"}, K)
    End Function
    Shared Function Parse(name As String, a1 As String, a2 As String) As TT
        Dim n1 = If(a1 = "" OrElse a1.ToUpper = "MAX", 0, CInt(a1)), n2 = If(a2 = "", 0, CInt(a2))
        Select Case name.ToUpperInvariant
            ' SMALLINT and TINYINT become the same 32-bit int kind here, so values outside their
            ' narrower SQL Server ranges (-32768 to 32767 and 0 to 255) are not rejected.
            Case "INT", "INTEGER", "SMALLINT", "TINYINT" : Return New TT("int", 10)
            Case "BIGINT" : Return New TT("bigint", 19)
            Case "BIT" : Return New TT("bit", 1)
            Case "DECIMAL", "NUMERIC" : Return New TT("decimal", If(a1 = "", 18, n1), n2)
            Case "MONEY" : Return New TT("decimal", 19, 4)
            Case "SMALLMONEY" : Return New TT("decimal", 10, 4)
            Case "FLOAT", "REAL" : Return New TT("float")
            ' DATE, SMALLDATETIME and DATETIME2 share one kind stored to the millisecond, so a
            ' DATE keeps any time part and DATETIME2 loses digits past milliseconds, unlike SQL
            ' Server.
            Case "DATETIME", "DATE", "SMALLDATETIME", "DATETIME2" : Return New TT("date")
            Case "CHAR", "VARCHAR", "NCHAR", "NVARCHAR" : Return New TT("str", l:=If(a1 = "", 30, n1))
            Case "TEXT", "NTEXT", "SYSNAME", "UNIQUEIDENTIFIER" : Return New TT("str")
            Case "BINARY", "VARBINARY", "IMAGE" : Return New TT("bin")
        End Select
        Throw New TSqlException(2715, "Cannot find data type " & name & ".")
    End Function
    Shared Function FromDecl(decl As String) As TT
        Dim m = Regex.Match(decl, "^\s*(\w+)\s*(?:\(\s*(\w+)\s*(?:,\s*(\d+))?\s*\))?")
        Dim t = Parse(m.Groups(1).Value, m.Groups(2).Value, m.Groups(3).Value)
        ' A string type written without a length gets no length limit here, while SQL Server gives
        ' a char or varchar declared without a length a length of 1.
        If t.K = "str" AndAlso m.Groups(2).Value = "" Then t.L = 0
        Return t
    End Function
    ' Result type of UNION / CASE / arithmetic by SQL Server's type precedence.
    Shared Function Max(a As TT, b As TT) As TT
        If a.K = "null" Then Return b
        If b.K = "null" Then Return a
        If a.K = "str" AndAlso b.K = "str" Then Return New TT("str", l:=If(a.L = 0 OrElse b.L = 0, 0, Math.Max(a.L, b.L)))
        Dim h = If(a.Rank >= b.Rank, a, b)
        If h.K = "decimal" AndAlso a.IsNum AndAlso b.IsNum Then
            Dim s = Math.Max(a.S, b.S), i = Math.Max(a.P - a.S, b.P - b.S)
            Return New TT("decimal", Math.Min(38, i + s), s)
        End If
        Return h
    End Function
    Function Clr() As Type
        Select Case K
            Case "int", "null" : Return GetType(Integer)
            Case "bigint" : Return GetType(Long)
            Case "decimal" : Return GetType(Decimal)
            Case "float" : Return GetType(Double)
            Case "date" : Return GetType(Date)
            Case "bit" : Return GetType(Boolean)
            Case "bin" : Return GetType(Byte())
        End Select
        Return GetType(String)
    End Function
End Class

Friend Module TSqlConv
    Friend ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Friend ReadOnly Tr As New CultureInfo("tr-TR")
    Friend Const DateFmt = "yyyy-MM-dd HH:mm:ss.fff"
    <ThreadStatic> Friend PendingError As TSqlException
    Private ReadOnly DateFmts As String() = {"yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm:ss.FFF", "yyyyMMdd HH:mm",
        "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFF",
        "d.M.yyyy", "d.M.yyyy H:mm:ss", "d.M.yyyy H:mm", "d.M.yyyy H:mm:ss.FFF", "d/M/yyyy", "d/M/yyyy H:mm:ss"}
    Private ReadOnly Day0 As New DateTime(1900, 1, 1)

    Function ToDate(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        If TypeOf v Is DateTime Then Return v
        If TypeOf v Is String Then
            Dim s = CStr(v).Trim, d As DateTime
            If s = "" Then Return Day0
            If DateTime.TryParseExact(s, DateFmts, Inv, DateTimeStyles.None, d) Then Return d
            Throw New TSqlException(241, "Conversion failed when converting date and/or time from character string.")
        End If
        Return Day0.AddDays(CDbl(ToNum(v)))
    End Function
    Function DateText(v As Object) As Object
        Dim d = ToDate(v)
        Return If(TypeOf d Is DBNull, d, CDate(d).ToString(DateFmt, Inv))
    End Function
    ' Number as SQLite stores it: Long, Double or DBNull.
    Function ToNum(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        If TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return CLng(v)
        If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then Return CDbl(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is DateTime Then Return (CDate(v) - Day0).TotalDays
        Dim s = CStr(v).Trim, l As Long, d As Double
        If s = "" Then Return 0L
        If Long.TryParse(s, NumberStyles.AllowLeadingSign, Inv, l) Then Return l
        If Double.TryParse(s, NumberStyles.Float, Inv, d) Then Return d
        If s.ToUpperInvariant = "TRUE" Then Return 1L
        If s.ToUpperInvariant = "FALSE" Then Return 0L
        Throw New TSqlException(245, "Conversion failed when converting the nvarchar value '" & s & "' to a number.")
    End Function
    Function StrOf(v As Object) As String
        If TypeOf v Is Double Then Return CDbl(v).ToString("R", Inv)
        If TypeOf v Is Decimal Then Return CDec(v).ToString(Inv)
        If TypeOf v Is DateTime Then Return CDate(v).ToString(DateFmt, Inv)
        If TypeOf v Is Byte() Then Return Text.Encoding.Unicode.GetString(CType(v, Byte()))
        Return Convert.ToString(v, Inv)
    End Function
    ' Value as stored in SQLite for a column / variable of type t.
    Function Store(v As Object, t As TT) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        Select Case t.K
            ' Integer kinds are kept as 64-bit numbers with no range check, and bit keeps any
            ' number instead of becoming 1 for nonzero values; SQL Server raises an overflow error
            ' for out-of-range int values and stores nonzero bits as 1.
            Case "int", "bigint", "bit"
                Dim n = ToNum(v)
                Return If(TypeOf n Is Long, n, CLng(Math.Truncate(CDbl(n))))
            ' Decimals are rounded to the scale but stored as Double, so digits beyond about 15
            ' significant figures are lost and precision is never checked, unlike SQL Server's
            ' exact decimal of up to 38 digits.
            Case "decimal" : Return CDbl(Math.Round(CDec(ToNum(v)), t.S, MidpointRounding.AwayFromZero))
            Case "float" : Return CDbl(ToNum(v))
            Case "date" : Return DateText(v)
            Case "bin" : Return If(TypeOf v Is Byte(), v, Text.Encoding.Unicode.GetBytes(StrOf(v)))
        End Select
        Dim s = StrOf(v)
        ' Over-long strings are cut to the length for columns and variables alike, whereas SQL
        ' Server, with ANSI_WARNINGS on, rejects an insert or update into a too-short column with
        ' an error.
        Return If(t.L > 0 AndAlso s.Length > t.L, s.Substring(0, t.L), s)
    End Function
    ' Value as the client gets it for a result column of type t.
    Function OutValue(v As Object, t As TT) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        Select Case t.K
            Case "int", "null" : Return CInt(Store(v, t))
            Case "bigint" : Return CLng(Store(v, t))
            Case "bit" : Return CLng(Store(v, t)) <> 0
            Case "decimal" : Return Math.Round(CDec(ToNum(v)), t.S, MidpointRounding.AwayFromZero)
            Case "float" : Return CDbl(ToNum(v))
            Case "date" : Return ToDate(v)
            Case "bin" : Return Store(v, t)
        End Select
        Return StrOf(v)
    End Function
    ' Caller parameter -> SQLite bind value and its SQL Server type.
    Function BindValue(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        If TypeOf v Is String OrElse TypeOf v Is Byte() Then Return v
        If TypeOf v Is DateTime Then Return DateText(v)
        If TypeOf v Is Char OrElse TypeOf v Is Guid Then Return v.ToString
        Return ToNum(v)
    End Function
    Function ParamType(v As Object) As TT
        If TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return New TT("int", 10)
        If TypeOf v Is Long Then Return New TT("bigint", 19)
        If TypeOf v Is Decimal Then Return New TT("decimal", 38, CInt((Decimal.GetBits(CDec(v))(3) >> 16) And 255))
        If TypeOf v Is Double OrElse TypeOf v Is Single Then Return New TT("float")
        If TypeOf v Is DateTime Then Return New TT("date")
        If TypeOf v Is Boolean Then Return New TT("bit", 1)
        If TypeOf v Is Byte() Then Return New TT("bin")
        Return New TT("str", l:=4000)
    End Function
    Function Safe(f As Func(Of Object)) As Object
        Try
            Return f()
        Catch ex As TSqlException
            If PendingError Is Nothing Then PendingError = ex
        Catch ex As Exception
            If PendingError Is Nothing Then PendingError = New TSqlException(50000, ex.Message)
        End Try
        Return DBNull.Value
    End Function
    Function TrKey(s As String) As String
        Return s.TrimEnd(" "c).ToUpper(Tr)
    End Function
End Module

<SqliteFunction(Name:="TSQL", FuncType:=FunctionType.Collation)>
Public Class FnCollation : Inherits SqliteFunction
    Public Overrides Function Compare(a As String, b As String) As Integer
        Return String.CompareOrdinal(TrKey(a), TrKey(b))
    End Function
End Class

<SqliteFunction(Name:="TDATE", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnDate : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return Safe(Function() DateText(a(0)))
    End Function
End Class

<SqliteFunction(Name:="TNUM", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnNum : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return Safe(Function() ToNum(a(0)))
    End Function
End Class

<SqliteFunction(Name:="TINT", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnInt : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return Safe(Function() Store(a(0), New TT("bigint")))
    End Function
End Class

<SqliteFunction(Name:="TDEC", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnDec : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return Safe(Function() Store(a(0), New TT("decimal", 38, CInt(a(1)))))
    End Function
End Class

<SqliteFunction(Name:="TSTR", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnStr : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        If TypeOf a(0) Is DBNull Then Return a(0)
        Dim s = CInt(a(1))
        Return Safe(Function() If(s >= 0, CDec(ToNum(a(0))).ToString("F" & s, Inv), StrOf(a(0))))
    End Function
End Class

<SqliteFunction(Name:="TLEN", Arguments:=1, FuncType:=FunctionType.Scalar)>
Public Class FnLen : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return If(TypeOf a(0) Is DBNull, a(0), CObj(CLng(StrOf(a(0)).TrimEnd(" "c).Length)))
    End Function
End Class

<SqliteFunction(Name:="TREPL", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnReplicate : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        If TypeOf a(0) Is DBNull OrElse TypeOf a(1) Is DBNull Then Return DBNull.Value
        Dim n = CLng(Store(a(1), New TT("bigint")))
        If n < 0 Then Return DBNull.Value
        Return String.Concat(Enumerable.Repeat(StrOf(a(0)), CInt(n)))
    End Function
End Class

<SqliteFunction(Name:="TNOW", Arguments:=0, FuncType:=FunctionType.Scalar)>
Public Class FnNow : Inherits SqliteFunction
    Public Overrides Function Invoke(a As Object()) As Object
        Return DateTime.Now.ToString(DateFmt, Inv)
    End Function
End Class

' LIKE as SQL Server's case-insensitive collation does it (% _ [..]), for Turkish letters too.
<SqliteFunction(Name:="LIKE", Arguments:=2, FuncType:=FunctionType.Scalar)>
Public Class FnLike : Inherits SqliteFunction
    Private Shared ReadOnly Cache As New Dictionary(Of String, Regex)
    Public Overrides Function Invoke(a As Object()) As Object
        If TypeOf a(0) Is DBNull OrElse TypeOf a(1) Is DBNull Then Return DBNull.Value
        Dim p = StrOf(a(0)), r As Regex = Nothing
        SyncLock Cache
            If Not Cache.TryGetValue(p, r) Then
                Dim sb As New Text.StringBuilder("^")
                Dim i = 0
                While i < p.Length
                    Dim c = p(i)
                    If c = "%"c Then
                        sb.Append(".*")
                    ElseIf c = "_"c Then
                        sb.Append(".")
                    ElseIf c = "["c AndAlso p.IndexOf("]"c, i) > i Then
                        Dim j = p.IndexOf("]"c, i)
                        Dim body = p.Substring(i + 1, j - i - 1)
                        Dim neg = body.StartsWith("^")
                        If neg Then body = body.Substring(1)
                        sb.Append("[" & If(neg, "^", "") & body.Replace("\", "\\").ToUpper(Tr) & "]")
                        i = j
                    Else
                        sb.Append(Regex.Escape(c.ToString.ToUpper(Tr)))
                    End If
                    i += 1
                End While
                r = New Regex(sb.Append("$").ToString, RegexOptions.Singleline)
                Cache(p) = r
            End If
        End SyncLock
        Return If(r.IsMatch(StrOf(a(1)).ToUpper(Tr)), 1L, 0L)
    End Function
End Class
