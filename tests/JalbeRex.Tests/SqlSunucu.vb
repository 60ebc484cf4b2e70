Imports System.Globalization
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Test fixture: starts the SQL Server stand-in on a free loopback port with fresh databases made from
''' src/Sql, points the program's settings at it and runs the start's settings-to-globals path.
''' </summary>
Public Class SqlSunucu
    Implements IDisposable

    ''' <summary>
    ''' Found once, by walking up from the test output folder to the folder that holds JalbeRex.sln.
    ''' </summary>
    Public Shared ReadOnly Kok As String = KokBul()
    Public ReadOnly Port As Integer
    Public ReadOnly Veri As String
    Private ReadOnly Surec As Process

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("tr-TR")
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("tr-TR")
        ' Binding to port 0 makes the OS choose a free port. The listener is stopped straight away
        ' so the server process can bind that same port.
        Dim Dinle As New TcpListener(IPAddress.Loopback, 0)
        Dinle.Start()
        Port = CType(Dinle.LocalEndpoint, IPEndPoint).Port
        Dinle.Stop()
        ' A GUID folder under the temp path gives each fixture its own data directory.
        Veri = IO.Path.Combine(IO.Path.GetTempPath(), "jalberex-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Veri)
        Dim Exe = IO.Path.Combine(Kok, "stubs/SqlServer/bin/Debug/net48/SqlServer.exe")
        ' The server runs under mono. Its arguments are the port, the data folder and two
        ' database-name-to-script-folder pairs.
        Surec = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}"" JALBEREX=""{3}"" JALBEREXMASTER=""{4}""",
            Exe, Port, Veri, IO.Path.Combine(Kok, "src/Sql/Sirket"), IO.Path.Combine(Kok, "src/Sql/Master"))) With {.UseShellExecute = False})
        Dim Bitis = Now.AddSeconds(60)
        ' Tries a connection every 200 ms until the server accepts one. After 60 seconds the last
        ' SocketException is rethrown.
        Do
            Try
                Using c As New TcpClient("127.0.0.1", Port)
                End Using
                Exit Do
            Catch ex As SocketException
                If Now > Bitis Then Throw
                Thread.Sleep(200)
            End Try
        Loop
        ' The settings must point at this server before Baslat.Ayarla runs, because that call
        ' copies them into the program's globals.
        Global.JalbeRex.My.MySettings.Default.Item("Baglanti") = BaglantiCumlesi
        Global.JalbeRex.My.MySettings.Default.Item("LayoutPath") = IO.Path.Combine(Veri, "layouts")
        Global.JalbeRex.Baslat.Ayarla()
    End Sub

    Public ReadOnly Property BaglantiCumlesi As String
        Get
            ' With pooling off, closing a connection ends its TCP session instead of leaving it
            ' open in a pool.
            Return "Data Source=127.0.0.1," & Port & ";Initial Catalog=JALBEREX;User ID=sa;Password=sa;Pooling=false"
        End Get
    End Property

    ''' <summary>Runs one statement on a connection of its own and returns the first value.</summary>
    Public Function Deger(sql As String) As Object
        ' Uses its own connection, so it leaves the shared Islemler.Command untouched.
        ' ExecuteScalar returns Nothing for statements with no result set, such as INSERT.
        Using Baglan As New SqlClient.SqlConnection(BaglantiCumlesi)
            Baglan.Open()
            Return New SqlClient.SqlCommand(sql, Baglan).ExecuteScalar()
        End Using
    End Function

    Private Shared Function KokBul() As String
        Dim d = New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until d Is Nothing OrElse IO.File.Exists(IO.Path.Combine(d.FullName, "JalbeRex.sln"))
            d = d.Parent
        Loop
        Return d.FullName
    End Function

    ''' <summary>
    ''' Closes the shared command's connection first and ignores any error, for example when there
    ''' is none. It then kills the server process if it is still running.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Islemler.Command.Connection.Close()
        Catch
        End Try
        If Not Surec.HasExited Then Surec.Kill()
    End Sub
End Class

''' <summary>
''' Ties the name "Veritabani" to SqlSunucu, so xUnit creates one server for the whole collection
''' and disposes it after the last test.
''' </summary>
<CollectionDefinition("Veritabani")>
Public Class VeritabaniKoleksiyonu
    Implements ICollectionFixture(Of SqlSunucu)
End Class
