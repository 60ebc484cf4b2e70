' SQL Server stand-in for this program: one SQLite file per database, created from its T-SQL scripts when missing.
Imports System.IO
Imports Mono.Data.Sqlite

Module Databases
    Public Klasor As String
    Public Scriptler As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Kilit As New Object

    Function Dosya(ad As String) As String
        Return Path.Combine(Klasor, ad & ".sqlite")
    End Function

    ' The database's own spelling (names are case-insensitive, file names are not).
    Function Adi(ad As String) As String
        Dim f = Directory.GetFiles(Klasor, "*.sqlite").Select(Function(x) Path.GetFileNameWithoutExtension(x)).
            FirstOrDefault(Function(x) x.Equals(ad, StringComparison.OrdinalIgnoreCase))
        Return If(f, If(Scriptler.Keys.FirstOrDefault(Function(x) x.Equals(ad, StringComparison.OrdinalIgnoreCase)), ad))
    End Function

    ' True when the database's file is there (created from its scripts if it was missing).
    Function Hazirla(ad As String) As Boolean
        SyncLock Kilit
            If File.Exists(Dosya(ad)) Then Return True
            If Not Scriptler.ContainsKey(ad) Then Return False
            Dim yeni = Dosya(ad) & ".new"
            If File.Exists(yeni) Then File.Delete(yeni)
            Using c As New SqliteConnection("Data Source=" & yeni)
                c.Open()
                Dim eng As New Engine(c)
                For Each f In Directory.GetFiles(Scriptler(ad), "*.sql").OrderBy(Function(x) x, StringComparer.Ordinal)
                    Try
                        eng.Execute(File.ReadAllText(f), New Dictionary(Of String, Object))
                    Catch ex As Exception
                        Throw New Exception(ad & ": " & Path.GetFileName(f) & ": " & ex.Message, ex)
                    End Try
                Next
            End Using
            File.Move(yeni, Dosya(ad))
            Using c As New SqliteConnection("Data Source=" & Dosya(ad))
                c.Open()
                Calistir(c, "PRAGMA journal_mode=WAL")
            End Using
            Console.WriteLine("created database " & ad)
            Return True
        End SyncLock
    End Function

    ' Connection of one session: main = the session's database, every other database attached under its name.
    Function Ac(ad As String) As SqliteConnection
        Dim c As New SqliteConnection("Data Source=" & Dosya(ad))
        c.Open()
        Calistir(c, "PRAGMA busy_timeout=30000")
        For Each f In Directory.GetFiles(Klasor, "*.sqlite")
            Dim n = Path.GetFileNameWithoutExtension(f)
            If Not n.Equals(ad, StringComparison.OrdinalIgnoreCase) Then
                Calistir(c, "ATTACH DATABASE '" & f.Replace("'", "''") & "' AS [" & n & "]")
            End If
        Next
        Return c
    End Function

    Private Sub Calistir(c As SqliteConnection, sql As String)
        Using k = c.CreateCommand()
            k.CommandText = sql
            k.ExecuteNonQuery()
        End Using
    End Sub
End Module
