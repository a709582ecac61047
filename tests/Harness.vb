' Test harness: starts the SQL Server stand-in (stubs/SqlServer) on a new database file for this
' test run and stops it after; drives the program's own forms through their default instances.
Imports System.IO
Imports System.Net.Sockets

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Harness
    Private server As Process
    Private ReadOnly startLock As New Object

    ''' <summary>The program's default form instances (My.Forms of cylevia).</summary>
    Public ReadOnly Property Forms As cylevia.My.MyProject.MyForms
        Get
            Return cylevia.My.MyProject.Forms
        End Get
    End Property

    Public Sub StartDatabase()
        SyncLock startLock
            If server IsNot Nothing Then Return
            Dim root = AppDomain.CurrentDomain.BaseDirectory
            Do Until Directory.Exists(Path.Combine(root, "stubs"))
                root = Path.GetDirectoryName(root.TrimEnd("/"c, "\"c))
            Loop
            Dim dll = Path.Combine(root, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")
            ' CYLEVIA_TEST_PORT lets two test runs on one machine use servers of their own.
            Dim port = If(Environment.GetEnvironmentVariable("CYLEVIA_TEST_PORT"), "1433")
            ' A new database file for each run; the server of the last run has ended with its test process (--parent).
            Dim db = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "test-" & port & ".db")
            For Each f In {db, db & "-wal", db & "-shm"}
                File.Delete(f)
            Next
            cylevia.My.MySettings.Default("baglanti") = "server=127.0.0.1," & port & ";database=ornek_onmuhasebe;uid=ornek_kullanici;pwd=ornek_sifre"
            Dim info As New ProcessStartInfo("dotnet", """" & dll & """ --db """ & db & """ --schema """ & Path.Combine(root, "src", "onmuhasebe.sql") & """ --port " & port & " --parent " & Process.GetCurrentProcess().Id)
            info.UseShellExecute = False
            server = Process.Start(info)
            Dim until = Now.AddSeconds(60)
            Do
                Try
                    Using c As New TcpClient("127.0.0.1", CInt(port))
                    End Using
                    Exit Do
                Catch ex As SocketException
                    If Now > until OrElse server.HasExited Then Throw New InvalidOperationException("SQL Server stand-in did not start")
                    Threading.Thread.Sleep(200)
                End Try
            Loop
        End SyncLock
    End Sub

    ''' <summary>Reads the database back through the program's own veritabani.</summary>
    Public Function Query(sql As String) As DataTable
        Return New cylevia.veritabani().oku_tabloya(sql)
    End Function

    Public Function Scalar(sql As String) As Object
        Dim t = Query(sql)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
    End Function

    ''' <summary>Logs in as the administrator through the login form, as a user does, and returns the main window.</summary>
    Public Function Login() As cylevia.onmuhasebe
        Forms.frmtblgiris.Show()
        Forms.frmtblgiris.txt_nva_kod.Text = "admin"
        Forms.frmtblgiris.txt_nva_sifre.Text = "admin"
        Forms.frmtblgiris.btngiris.PerformClick()
        Return Forms.onmuhasebe
    End Function

    ''' <summary>A user's click on a grid cell: the cell becomes current and the grid raises CellClick (or CellDoubleClick).</summary>
    Public Sub ClickCell(grid As DataGridView, row As Integer, column As String, Optional twice As Boolean = False)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        Dim args As New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, row)
        GetType(DataGridView).GetMethod(If(twice, "OnCellDoubleClick", "OnCellClick"), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {args})
    End Sub

    ''' <summary>Closes every open window, so the next test gets new default instances.</summary>
    Public Sub CloseAll()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub
End Module

''' <summary>Base of every test class: the database is up, and each test ends with its windows closed.</summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected Sub New()
        StartDatabase()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub
End Class

Friend Module Dialogs
    ''' <summary>
    ''' Runs action; each modal window that opens meanwhile (a message box, a picker opened with ShowDialog)
    ''' is handed to answer and then closed. Returns the texts of the windows, message boxes by their message.
    ''' </summary>
    Public Function Modal(action As Action, Optional answer As Action(Of Form) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal AndAlso f.Visible Then
                                       t.Stop()
                                       Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       texts.Add(If(field Is Nothing, f.Name, CStr(field.GetValue(f))))
                                       If answer IsNot Nothing Then answer(f)
                                       If f.Visible Then f.Close()
                                       t.Start()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
        Return texts
    End Function
End Module
