' A stand-in for SQL Server for running and testing this program, not the real thing.
' mono SqlServer.exe <port> <database-file> <schema.sql>: listens on 127.0.0.1:<port> and runs
' what SqlClient sends on a SQLite database file, made from the T-SQL schema script when the
' file does not exist yet.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Function Main(args As String()) As Integer
        If args.Length < 3 Then
            Console.Error.WriteLine("usage: mono SqlServer.exe <port> <database-file> <schema.sql>")
            Return 2
        End If
        SqlFunctions.Register()
        Engine.Load(args(1), args(2))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & args(0))
        Do
            Dim c = listener.AcceptTcpClient()
            c.NoDelay = True
            Dim s As New Session(c)
            Dim t As New Thread(AddressOf s.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Function
End Module
