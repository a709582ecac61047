' Builds a cash register balance report from view_kasabakiye, filtered by a receipt date range
' taken from two masked text boxes. sorgula builds the query for each register's summed balance,
' which feeds the grid and the reports. depotarihsql builds a query whose makbuztarihi column
' holds a readable label for the date range. Both builders overwrite the shared sql field and
' treat the mask text "  .  ." as an empty date. The report and design handlers run both queries
' into one DataSet and hand it to FastReport.
Imports System.Data.SqlClient
Imports System.Data.DataTable
Imports FastReport
Public Class rpkasadurum
    Dim opr1 As New operator1
    Dim vtb As New veritabani

    Dim dt As DataTable
    Dim dtmalzeme As DataTable
    Dim dtmalzemehareketdetay As DataTable
    Dim dtcari As DataTable
    Dim dtfisdetay As DataTable
    Dim dtfaturabaslik As DataTable
    Dim dr As DataRow
    Dim drmalzeme As DataRow
    Dim drstokfisdetay As DataRow
    Dim drstokfisbaslik As DataRow
    Dim drcari As DataRow
    Dim drhareket As DataRow
    Dim drmalzemehareket As DataRow
    Dim drmalzemehareketdetay As DataRow
    Dim drfisdetay As DataRow
    Dim drfaturabaslik As DataRow
    Dim girissaat As String
    Dim islemtarihim As String
    Dim uyari As String
    Dim sql As String
    Dim sqlmalzeme As String
    Dim sqlcari As String
    Dim sqlmalzemehareketdetay As String
    Dim taksitsayisi As Integer
    Dim malzememiktar As Integer
    Dim malzemeid As Integer
    Dim cariid As Integer

    Dim uyeid As Integer
    Dim malzemehareketid As Integer
    Dim malzemehareketdetayid As Integer
    Dim ddl_deg As Integer
    Dim faturano As Integer
    Dim birimfiyati As Integer
    Dim tutari As Integer
    Dim toplamtutar As Integer
    Dim a As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As DateTime
    Sub doldur()

    End Sub
    ''' <summary>
    ''' Writing the bare mask text clears both dates, so every query builder falls back to its
    ''' no-date case.
    ''' </summary>
    Private Sub btnyeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton.Click
        msk_dat_ilktarih.Text = "  .  ."
        msk_dat_sontarih.Text = "  .  ."
    End Sub
    ''' <summary>
    ''' Returns the SQL string, or Nothing if building it throws, because the Catch is empty.
    ''' </summary>
    Function sorgula()
        Try
            sql = ""
            Dim str As String = "%"

            ' set dateformat dmy makes SQL Server read the mask boxes' dd.MM.yyyy strings as
            ' day-month-year, and the always-true 1=1 lets each filter below begin with "and".
            sql = sql & "set dateformat dmy select kasaadi,sum(bakiye) as bakiye from view_kasabakiye where 1=1 "

            ' Only one of the four cases below matches: a start date alone selects that single
            ' day, an end date alone runs from 01.01.1900 up to it, both give an inclusive range,
            ' and neither adds just another 1=1.
            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql = sql & " and view_kasabakiye.makbuztarihi='" & msk_dat_ilktarih.Text & "' "
            End If

            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql = sql & " and view_kasabakiye.makbuztarihi between '01.01.1900' and  '" & msk_dat_sontarih.Text & "' "
            End If

            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql = sql & " and 1=1 "
            End If

            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql = sql & " and view_kasabakiye.makbuztarihi>='" & msk_dat_ilktarih.Text & "' and view_kasabakiye.makbuztarihi<='" & msk_dat_sontarih.Text & "'"
            End If
            ' Grouping yields one row per kasaadi, with bakiye summed over the matching receipts.
            sql = sql & " group by kasaadi "
            Return sql
        Catch ex As Exception

        End Try
    End Function
    Private Sub btnara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnara.Click
        dt = vtb.oku_tabloya(sorgula())
        dgv_view_stokhareket.DataSource = dt
    End Sub
    ''' <summary>
    ''' Opens the FastReport designer on the same data the report button uses, so a layout can be
    ''' edited against the real fields.
    ''' </summary>
    Sub tasarla()
        Try
            ' depotarihsql runs first and its string is used before sorgula rebuilds the shared
            ' sql field.
            dt = vtb.oku_tabloya(depotarihsql())
            Dim da As SqlDataAdapter

            da = New SqlDataAdapter(sorgula, vtb.CreateConnection)
            Dim dst As New DataSet
            dst.Tables.Add(dt)
            ' Fill adds the summed balance result as a further table, next to the label table from
            ' depotarihsql.
            da.Fill(dst)

            Dim rapor1 As New FastReport.Report
            rapor1.RegisterData(dst)
            rapor1.Design()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


    End Sub


    Private Sub rpstokdurum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        doldur()
    End Sub

    Private Sub btnilktarihsec_Click(sender As Object, e As EventArgs) Handles StartDatePickButton.Click
        frmtarihsaat.secim.Text = "kasadurumraporilktarih"
        frmtarihsaat.Show()
    End Sub

    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "kasadurumraporsontarih"
        frmtarihsaat.Show()
    End Sub
    ''' <summary>
    ''' The single selected column, named makbuztarihi, describes the filter: 'TÜM TARİHLER' with no
    ''' dates, '01.01.1900 - D' with only an end date D, and 'D1 - D2' with both. With only a start
    ''' date, the real column is returned.
    ''' </summary>
    Function depotarihsql()
        sql = ""

        ' These filter clauses are built first and then appended after the "from ... where 1=1"
        ' head chosen below.
        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = sql & " And view_kasabakiye.makbuztarihi " & " between '" & msk_dat_ilktarih.Text & "' and  '" & msk_dat_sontarih.Text & "'"
        End If
        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = sql & " and view_kasabakiye.makbuztarihi='" & msk_dat_ilktarih.Text & "' "
        End If
        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = sql & " and view_kasabakiye.makbuztarihi between '01.01.1900' and  '" & msk_dat_sontarih.Text & "'"
        End If

        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then

            sql = "makbuztarihi='TÜM TARİHLER' from view_kasabakiye where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = "makbuztarihi " & " from view_kasabakiye where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = "makbuztarihi= '01.01.1900 - " & msk_dat_sontarih.Text & "' " & " from view_kasabakiye where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = "makbuztarihi='" & msk_dat_ilktarih.Text & " - " & msk_dat_sontarih.Text & "'" & " from view_kasabakiye where 1=1 " & sql
        End If
        ' The select prefix is added last because the head depends on which dates are set.
        sql = "set dateformat dmy select  " & sql
        Return sql
    End Function
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            dt = vtb.oku_tabloya(depotarihsql())
            Dim da As SqlDataAdapter

            da = New SqlDataAdapter(sorgula, vtb.CreateConnection)
            Dim dst As New DataSet
            dst.Tables.Add(dt)
            da.Fill(dst)

            Dim rapor1 As New FastReport.Report
            ' The layout is read from a fixed path, and AutoFillDataSet lets the report fill the
            ' registered data itself when shown.
            rapor1.Load("c:\data\raporlar\kasadurumraporu.frx")
            rapor1.RegisterData(dst)
            rapor1.AutoFillDataSet = True
            rapor1.Show()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles Button1.Click
        tasarla()
    End Sub

End Class
