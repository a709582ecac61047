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

    ''' <summary>A user's click on a row: its first visible cell becomes current and the grid raises CellClick (or CellDoubleClick).</summary>
    Public Sub ClickRow(grid As DataGridView, row As Integer, Optional twice As Boolean = False)
        ClickCell(grid, row, grid.Rows(row).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible).OwningColumn.Name, twice)
    End Sub

    ''' <summary>The index of the first row whose column holds value (compared as text), or -1.</summary>
    Public Function RowOf(grid As DataGridView, column As String, value As Object) As Integer
        For Each r As DataGridViewRow In grid.Rows
            If Not r.IsNewRow AndAlso Convert.ToString(r.Cells(column).Value) = Convert.ToString(value) Then Return r.Index
        Next
        Return -1
    End Function

    ''' <summary>The number of the grid's rows, the new row left out.</summary>
    Public Function Count(grid As DataGridView) As Integer
        Return grid.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow)
    End Function

    ''' <summary>The values of the column in the grid's rows, as numbers (the new row left out).</summary>
    Public Function Ids(grid As DataGridView, column As String) As List(Of Integer)
        Return grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CInt(r.Cells(column).Value)).ToList()
    End Function

    ''' <summary>Picks a date in the frmtarihsaat dialog that the button opens; returns the texts of the modal windows.</summary>
    Public Function PickDate(button As Button, d As Date) As List(Of String)
        Return Modal(Sub() button.PerformClick(), Sub(f) CType(f, cylevia.frmtarihsaat).dtp_dat_tarih.Value = d)
    End Function

    ''' <summary>Opens the cari picker with the button and clicks the cari's row.</summary>
    Public Sub PickCari(button As Button, cari As Integer)
        button.PerformClick()
        Dim g = Forms.frmlstcariliste.dgv_tbl_malzemeliste
        ClickRow(g, RowOf(g, "cari_id", cari))
    End Sub

    ''' <summary>Opens the cari picker with the button, searches for the code and clicks the cari's row.</summary>
    Public Sub PickCari(button As Button, code As String)
        button.PerformClick()
        Dim p = Forms.frmlstcariliste
        p.txtara.Text = code
        ClickCell(p.dgv_tbl_malzemeliste, RowOf(p.dgv_tbl_malzemeliste, "carikodu", code), "carikodu")
    End Sub

    ''' <summary>A cari of the test's own (il 1, named code Ltd unless named), added as data unless its code is there; returns its id.</summary>
    Public Function NewCari(code As String, Optional name As String = Nothing) As Integer
        If Scalar("select cari_id from tbl_carikart where carikodu=N'" & code & "'") Is Nothing Then
            Using con = New cylevia.veritabani().CreateConnection(), cmd As New SqlClient.SqlCommand("insert into tbl_carikart(carikodu,cariadi,il_id) values(@kod,@ad,1)", con)
                cmd.Parameters.AddWithValue("@kod", code)
                cmd.Parameters.AddWithValue("@ad", If(name, code & " Ltd"))
                con.Open()
                cmd.ExecuteNonQuery()
            End Using
        End If
        Return CInt(Scalar("select cari_id from tbl_carikart where carikodu=N'" & code & "'"))
    End Function

    ''' <summary>The next document number: one more than the highest numeric number among the table's rows of the type.</summary>
    Public Function NextNo(table As String, typeColumn As String, type As Integer, Optional numberColumn As String = "makbuzno") As String
        Dim max = Scalar("select max(convert(int," & numberColumn & ")) from " & table & " where " & typeColumn & "=" & type)
        Return (If(IsDBNull(max), 0, CInt(max)) + 1).ToString()
    End Function

    ''' <summary>Runs a statement through the program's own veritabani.</summary>
    Public Sub Exec(sql As String)
        Call New cylevia.veritabani().islem(sql)
    End Sub

    ''' <summary>The number the query reads (an id).</summary>
    Public Function Id(sql As String) As Integer
        Return CInt(Scalar(sql))
    End Function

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
