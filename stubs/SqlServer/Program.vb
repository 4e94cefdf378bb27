' SqlServer: a stand-in for Microsoft SQL Server, for running and testing the program on Linux.
' It is a small TDS server that speaks just enough of the protocol for the managed SqlClient
' (Mono's System.Data) and hands each statement to SQLite (Microsoft.Data.Sqlite).
' Usage: dotnet SqlServer.dll <port> <database-file> <schema-sql-file>
' A database file that does not exist yet is created and the schema SQL file is run on it.
' It listens on 127.0.0.1 only, accepts any login and serves until killed.

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Microsoft.Data.Sqlite

Module Program
    Public DbFile As String

    Function Main(args As String()) As Integer
        If args.Length <> 3 Then
            Console.Error.WriteLine("usage: SqlServer <port> <database-file> <schema-sql-file>")
            Return 2
        End If
        Dim port = Integer.Parse(args(0))
        DbFile = Path.GetFullPath(args(1))
        If Not File.Exists(DbFile) Then
            Try
                Using cn = OpenDb(), tx = cn.BeginTransaction(), cmd = cn.CreateCommand()
                    cmd.CommandText = File.ReadAllText(args(2))
                    cmd.ExecuteNonQuery()
                    tx.Commit()
                End Using
            Catch ex As Exception
                Console.Error.WriteLine("schema failed: " & ex.Message)
                For Each f In {DbFile, DbFile & "-wal", DbFile & "-shm"}
                    File.Delete(f)
                Next
                Return 1
            End Try
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & port)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(AddressOf New Session(client).Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Function

    ' One SQLite connection per client session: WAL so that readers are not blocked by a writer,
    ' and a busy timeout so that writers wait for each other.
    Function OpenDb() As SqliteConnection
        Dim cn As New SqliteConnection("Data Source=" & DbFile & ";Pooling=False;Default Timeout=5")
        cn.Open()
        Using cmd = cn.CreateCommand()
            cmd.CommandText = "PRAGMA busy_timeout=5000; PRAGMA journal_mode=WAL;"
            cmd.ExecuteNonQuery()
        End Using
        Return cn
    End Function
End Module
