' Stand-in for SQL Server: the console program. Listens on 127.0.0.1:--port for SqlClient
' (TDS 7.4, no TLS) and hands every client, in its own task, to a Sesja that runs its SQL on
' PostgreSQL (--pg "Host=...;Username=...;Password=...", the database is added per login).
' Usage: dotnet SqlServerStandIn.dll --port 14330 --pg "Host=127.0.0.1;Port=5432;Username=jkmag;Password=jkmag"
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading.Tasks

Module Program
    Function Main(args As String()) As Integer
        Dim _Port As Integer = 14330
        For i = 0 To args.Length - 2
            If args(i) = "--port" Then _Port = CInt(args(i + 1))
            If args(i) = "--pg" Then Sesja.PolaczeniePg = args(i + 1)
        Next
        If Sesja.PolaczeniePg = "" Then
            Console.Error.WriteLine("usage: SqlServerStandIn --port N --pg ""Host=...;Username=...;Password=...""")
            Return 2
        End If
        Dim _Nasluch As New TcpListener(IPAddress.Loopback, _Port)
        _Nasluch.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & _Port)
        Do
            Dim _Klient As TcpClient = _Nasluch.AcceptTcpClient()
            _Klient.NoDelay = True
            Task.Run(Sub() Call New Sesja(_Klient).Obsluz())
        Loop
    End Function
End Module
