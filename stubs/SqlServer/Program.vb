' SQL Server stand-in for this program: start, arguments and the TCP listener (one thread per client).
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Private SonSpid As Integer = 50

    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("SqlServer.exe <port> <dataFolder> <DbName>=<scriptFolder> ...")
            Return 2
        End If
        Globalization.CultureInfo.DefaultThreadCurrentCulture = Globalization.CultureInfo.InvariantCulture
        Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Databases.Klasor = IO.Path.GetFullPath(args(1))
        IO.Directory.CreateDirectory(Databases.Klasor)
        For Each a In args.Skip(2)
            Dim i = a.IndexOf("="c)
            If i > 0 Then Databases.Scriptler(a.Substring(0, i)) = IO.Path.GetFullPath(a.Substring(i + 1))
        Next
        Try
            For Each ad In Databases.Scriptler.Keys.ToList()
                Databases.Hazirla(ad)
            Next
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
        ' Listens only on the loopback address, while SQL Server can accept TCP connections on any
        ' configured interface.
        Dim dinleyici As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        dinleyici.Start()
        Console.WriteLine("SqlServer listening on 127.0.0.1," & args(0))
        Do
            Dim istemci = dinleyici.AcceptTcpClient()
            istemci.NoDelay = True
            Dim oturum As New TdsSession(istemci, Interlocked.Increment(SonSpid))
            Dim t As New Thread(AddressOf oturum.Calistir)
            t.IsBackground = True
            t.Start()
        Loop
    End Function
End Module
