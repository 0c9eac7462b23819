' Stand-in for SQL Server, used because none can run on these machines: a TDS server on
' 127.0.0.1 that runs each statement on MariaDB (one MariaDB session per client connection).
' Usage: dotnet SqlServer.dll [port=14330] [mariadb socket=/tmp/reportspro-db/mysqld.sock]
Imports System.Net
Imports System.Net.Sockets
Imports MySqlConnector

Module Program
    Public ConnStr As String

    Sub Main(args As String())
        Dim port = If(args.Length > 0, Integer.Parse(args(0)), 14330)
        Dim b As New MySqlConnectionStringBuilder With {
            .Server = If(args.Length > 1, args(1), "/tmp/reportspro-db/mysqld.sock"),
            .ConnectionProtocol = MySqlConnectionProtocol.UnixSocket, .UserID = "root",
            .AllowUserVariables = True, .TreatTinyAsBoolean = False, .ConvertZeroDateTime = True,
            .GuidFormat = MySqlGuidFormat.None, .Pooling = False, .CharacterSet = "utf8mb4",
            .DefaultCommandTimeout = 0, .IgnoreCommandTransaction = True}
        ConnStr = b.ConnectionString
        Using c As New MySqlConnection(ConnStr)
            c.Open()
            Using cmd As New MySqlCommand("CREATE DATABASE IF NOT EXISTS master; CREATE TABLE IF NOT EXISTS master.dbcase (name VARCHAR(128) PRIMARY KEY)", c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Dim l As New TcpListener(IPAddress.Loopback, port)
        l.Start()
        Console.WriteLine($"TDS stand-in listening on 127.0.0.1:{port}")
        Do
            Dim client = l.AcceptTcpClient()
            Dim t As New Threading.Thread(AddressOf New Session(client).Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub
End Module
