' Stand-in for SQL Server for this project's development and tests (not shipped with the program).
' SQL Server cannot run here: this console program speaks enough TDS on 127.0.0.1 for the program's
' System.Data.SqlClient and runs every statement, translated from T-SQL, on a SQLite database file.
'
' Usage: dotnet SqlServer.dll --db <sqlite file> --schema <T-SQL script> [--port 1433] [--log] [--parent PID]
' (--log prints every batch, failing statements are always printed on stderr; --parent PID ends
' the server when that process has ended.)
' A new database file is made by running the schema script (batches separated by GO lines).
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Function Main(args As String()) As Integer
        Dim db As String = Nothing, schema As String = Nothing, port = 1433
        For i = 0 To args.Length - 2
            Select Case args(i)
                Case "--db" : db = args(i + 1)
                Case "--schema" : schema = args(i + 1)
                Case "--port" : port = CInt(args(i + 1))
                Case "--parent" : WatchParent(CInt(args(i + 1)))
            End Select
        Next
        Session.LogAll = args.Contains("--log")
        If db Is Nothing Then
            Console.Error.WriteLine("usage: SqlServer --db <sqlite file> --schema <T-SQL script> [--port 1433]")
            Return 2
        End If
        db = Path.GetFullPath(db)
        If Not File.Exists(db) Then
            If schema Is Nothing OrElse Not File.Exists(schema) Then
                Console.Error.WriteLine("database " & db & " does not exist and no schema script was found: " & schema)
                Return 2
            End If
            For Each f In {db & "-wal", db & "-shm"}   ' left over from a deleted database
                If File.Exists(f) Then File.Delete(f)
            Next
            Dim err = CreateDatabase(db, schema)
            If err IsNot Nothing Then
                Console.Error.WriteLine(err)
                For Each f In {db, db & "-wal", db & "-shm"}
                    If File.Exists(f) Then File.Delete(f)
                Next
                Return 1
            End If
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port & ", database " & db)
        While True
            Dim c = listener.AcceptTcpClient()
            Dim conn As New TdsConnection(c, db)
            Dim t As New Thread(AddressOf conn.Run) With {.IsBackground = True}
            t.Start()
        End While
        Return 0
    End Function

    ''' <summary>--parent PID: the server ends when that process has ended (a test run that could not stop it).</summary>
    Sub WatchParent(pid As Integer)
        Dim t As New Thread(Sub()
                                Do
                                    Try
                                        If Diagnostics.Process.GetProcessById(pid).HasExited Then Exit Do
                                    Catch ex As ArgumentException
                                        Exit Do
                                    End Try
                                    Thread.Sleep(1000)
                                Loop
                                Environment.Exit(0)
                            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    ''' <summary>Runs the schema script through the same translator; returns an error text or Nothing.</summary>
    Function CreateDatabase(db As String, schema As String) As String
        Dim text = File.ReadAllText(schema)
        Dim batches = Regex.Split(text, "^[ \t]*GO[ \t]*\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
        Using s As New Session(db)
            s.Raw("BEGIN")
            For Each b In batches
                If b.Trim() = "" Then Continue For
                For Each r In s.Execute(b, Nothing)
                    If r.Error IsNot Nothing Then Return "schema " & schema & ": " & r.Error.Message & vbLf & "in batch:" & vbLf & b.Trim()
                Next
            Next
            s.Raw("COMMIT")
        End Using
        Console.WriteLine("created " & db & " from " & schema)
        Return Nothing
    End Function
End Module
