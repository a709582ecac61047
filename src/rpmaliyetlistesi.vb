Imports System.Data.SqlClient
Imports System.Math
''' <summary>
''' Builds a stock cost and profit report from stock movement views, filtered by stock group, a
''' single stock id and a receipt date range. sorgula produces the per-stock aggregate query and
''' depotarihsql produces a one-row header that labels the chosen group and date range. Search shows
''' the aggregate in the grid. The report and design buttons load both results into one DataSet for
''' FastReport. An empty date is recognised by the mask placeholder text "  .  .", and the shared
''' sql field is rebuilt from scratch by each query builder.
''' </summary>
Public Class rpmaliyetlistesi
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    ''' <summary>
    ''' Overwritten by every query handler, including the stock id lookup; the grid keeps the table
    ''' it was given, so reassigning this field does not change what is shown.
    ''' </summary>
    Dim dt As DataTable
    Dim dtmalzeme As DataTable
    Dim dtmalzemehareketdetay As DataTable
    Dim dtcari As DataTable
    Dim dtfisdetay As DataTable
    Dim dtfaturabaslik As DataTable
    Dim dr, drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay, drfisdetay, drfaturabaslik As DataRow
    ''' <summary>
    ''' sql is reset at the start of both sorgula and depotarihsql, so each returns only its own
    ''' text whatever order they are called in.
    ''' </summary>
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    Dim taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, ddl_deg, faturano, birimfiyati, tutari, toplamtutar As Integer
    Dim odemetarih As DateTime
    Dim a As Integer = 1
    Dim str As String = "%"
    Private Sub ddl_int_stokgrubu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_stokgrubu_id.SelectedIndexChanged

    End Sub
    Sub doldur()
        ' Fills the group combo; a blank combo Text is later read as "no group filter".
        opr1.combo_doldur(ddl_int_stokgrubu_id, operator1.combotip.stokgrubu, 0, 0)
    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        ' Clearing the stock id triggers txt_int_stok_id_TextChanged, whose parse fails on "" and
        ' blanks the name and code boxes as well.
        ddl_int_stokgrubu_id.SelectedValue = 0
        txt_int_stok_id.Text = ""
        txt_nva_stokadi.Text = ""
        txt_nva_stokkodu.Text = ""

        ' "  .  ." is the mask's empty text, and every date check compares against exactly this
        ' string.
        msk_dat_ilktarih.Text = "  .  ."
        msk_dat_sontarih.Text = "  .  ."
    End Sub

    ''' <summary>
    ''' Returns the aggregate SQL with one row per stock; the filters go after the WHERE 1=1 and
    ''' before the GROUP BY, which is appended last.
    ''' </summary>
    Function sorgula()
        Try
            sql = ""
            Dim str As String = "%"

            sql += " Select DISTINCT  view_stok.stok_id, view_stok.stokgrubu_id, view_stok.stokgrubu, view_stok.stokkodu, view_stok.stokadi,"
            ' Movement type 2 counts as entry and 3 as exit. Kalan is entries minus exits; for
            ' example, 10 in and 4 out gives 6.
            sql += " view_stok.alisfiyati, view_stok.satisfiyati, SUM(CASE WHEN view_stokhareket.hareket_id = 2 THEN view_stokhareket.miktar ELSE 0 END) As Giris, SUM(CASE WHEN view_stokhareket.hareket_id = 3 THEN view_stokhareket.miktar ELSE 0 END) As Cikis, SUM(CASE WHEN view_stokhareket.hareket_id = 2 THEN view_stokhareket.miktar ELSE 0 END) - SUM(CASE WHEN view_stokhareket.hareket_id = 3 THEN view_stokhareket.miktar ELSE 0 END) As Kalan,"
            sql += " CAST(SUM(CASE WHEN view_stokhareket.hareket_id = 2 THEN view_stokhareket.geneltutar ELSE 0 END) as DECIMAL(15,2))  AS Toplamalistutari,  "
            sql += "CAST(SUM(CASE WHEN view_stokhareket.hareket_id = 3 THEN view_stokhareket.geneltutar ELSE 0 END) as DECIMAL(15,2))  As Toplamsatistutari,  "
            ' Maliyet is the average purchase price, total amount over quantity of type 2 rows,
            ' guarded to 0 when no entries exist. For example, 10 units for 500 gives 50.
            sql += "CAST((CASE WHEN SUM(CASE WHEN view_stokhareket.hareket_id = 2 THEN view_stokhareket.miktar ELSE 0 END) = 0 Then 0 Else "
            sql += " SUM(CASE WHEN view_stokhareket.hareket_id = 2 THEN view_stokhareket.geneltutar ELSE 0 END) / SUM(Case When view_stokhareket.hareket_id = 2 Then "
            ' OrtalamaSatis applies the same zero-guarded average to type 3 rows. For example, 4
            ' units for 280 gives 70.
            sql += " view_stokhareket.miktar Else 0 End) End) as DECIMAL(15,2))  As Maliyet,CAST( (Case When SUM(Case When view_stokhareket.hareket_id = 3 Then view_stokhareket.miktar Else 0 End)  = 0 Then 0 Else "
            sql += " SUM(CASE WHEN view_stokhareket.hareket_id = 3 THEN view_stokhareket.geneltutar ELSE 0 END) / SUM(Case When view_stokhareket.hareket_id = 3 Then view_stokhareket.miktar Else 0 End) End) As  Decimal(15,2)) AS OrtalamaSatis,"
            ' Birimkar is average sale minus average cost, here 70 - 50 = 20, and either side
            ' falls to 0 when its quantity is zero.
            sql += " CAST( (CASE WHEN SUM(CASE WHEN view_stokhareket.hareket_id = 3 THEN view_stokhareket.miktar ELSE 0 END)  = 0 THEN 0 ELSE SUM(CASE WHEN view_stokhareket.hareket_id = 3 THEN "
            sql += " view_stokhareket.geneltutar Else 0 End) / SUM(Case When view_stokhareket.hareket_id = 3 Then view_stokhareket.miktar Else 0 End) End)  - "
            sql += " (CASE WHEN SUM(CASE WHEN view_stokhareket.hareket_id = 2 THEN view_stokhareket.miktar ELSE 0 END) = 0 Then 0 Else "
            sql += " SUM(CASE WHEN view_stokhareket.hareket_id = 2 THEN view_stokhareket.geneltutar ELSE 0 END) / SUM(Case When view_stokhareket.hareket_id = 2 Then view_stokhareket.miktar Else 0 End) End) As Decimal(15,2)) AS Birimkar, "
            ' ToplamKar is Birimkar times the exit quantity, 20 × 4 = 80, so stocks with no sales
            ' show 0.
            sql += " CAST(((CASE WHEN SUM(CASE WHEN view_stokhareket.hareket_id = 3 THEN view_stokhareket.miktar ELSE 0 END)  = 0 THEN 0 ELSE SUM(CASE WHEN view_stokhareket.hareket_id = 3 THEN "
            sql += " view_stokhareket.geneltutar Else 0 End) / SUM(Case When view_stokhareket.hareket_id = 3 Then view_stokhareket.miktar Else 0 End) End)  -"
            sql += " (CASE WHEN SUM(CASE WHEN view_stokhareket.hareket_id = 2 THEN view_stokhareket.miktar ELSE 0 END) = 0 THEN 0 ELSE SUM(CASE WHEN view_stokhareket.hareket_id = 2 THEN "
            sql += " view_stokhareket.geneltutar Else 0 End) / SUM(Case When view_stokhareket.hareket_id = 2 Then view_stokhareket.miktar Else 0 End) End)) * SUM(Case When view_stokhareket.hareket_id = 3"
            sql += " THEN view_stokhareket.miktar ELSE 0 END) as DECIMAL(15,2)) AS ToplamKar From view_stokhareket LEFT OUTER Join view_fisfaturaiadeirsaliyestokhareket On view_stokhareket.fatura_id ="
            ' The right join to view_stok lets stock rows be selected from view_stok, and WHERE
            ' 1=1 lets every optional filter start with "And".
            sql += " view_fisfaturaiadeirsaliyestokhareket.fatura_id Right OUTER Join view_stok On view_stokhareket.stok_id =view_stok.stok_id where 1=1  "

            If ddl_int_stokgrubu_id.Text <> "" Then
                sql = sql & " And view_stok.stokgrubu_id = " & ddl_int_stokgrubu_id.SelectedValue.ToString
            End If
            If txt_int_stok_id.Text <> "" Then
                ' Long.Parse throws on non-numeric text; the Catch rethrows, so btnara shows the
                ' message in lbluyari.
                sql = sql & " And view_stok.stok_id = " & Long.Parse(txt_int_stok_id.Text).ToString
            End If
            ' Both dates give a range, only the first gives an exact-day match, and only the last
            ' gives a range from 01.01.1900. The date text is inserted as typed in day.month.year
            ' form.
            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql = sql & " And view_fisfaturaiadeirsaliyestokhareket.makbuztarihi  between '" & msk_dat_ilktarih.Text & "' and  '" & msk_dat_sontarih.Text & "'"
            End If
            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql = sql & " and view_fisfaturaiadeirsaliyestokhareket.makbuztarihi='" & msk_dat_ilktarih.Text & "' "
            End If
            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql = sql & " and view_fisfaturaiadeirsaliyestokhareket.makbuztarihi between '01.01.1900' and  '" & msk_dat_sontarih.Text & "'"
            End If
            sql += " Group By view_stok.stok_id, view_stok.stokgrubu_id, view_stok.stokgrubu, view_stok.stokkodu, view_stok.stokadi, view_stok.alisfiyati, view_stok.satisfiyati"
            Return sql
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        Try
            dt = vtb.oku_tabloya(sorgula())
            dgv_view_stokhareket.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Builds a one-row header query. Filter clauses are collected first, and then the FROM part
    ''' and the SELECT prefix are placed in front of them.
    ''' </summary>
    Function depotarihsql()
        sql = ""
        If ddl_int_stokgrubu_id.Text <> "" Then
            sql = sql & " and stokgrubu_id = " & ddl_int_stokgrubu_id.SelectedValue.ToString
        End If

        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = sql & " and view_fisfaturaiadeirsaliyestokhareket.makbuztarihi  between '" & msk_dat_ilktarih.Text & "' and  '" & msk_dat_sontarih.Text & "'"
        End If
        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = sql & " and view_fisfaturaiadeirsaliyestokhareket.makbuztarihi='" & msk_dat_ilktarih.Text & "' "
        End If
        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = sql & " and view_fisfaturaiadeirsaliyestokhareket.makbuztarihi between '01.01.1900' and  '" & msk_dat_sontarih.Text & "'"
        End If
        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            ' The header's makbuztarihi column becomes a label describing the date filter; only in
            ' the first-date-only case is the real column selected instead.
            sql = "makbuztarihi='TÜM TARİHLER' from view_fisfaturaiadeirsaliyestokhareket where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = "makbuztarihi  from view_fisfaturaiadeirsaliyestokhareket where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = "makbuztarihi= '01.01.1900 - " & msk_dat_sontarih.Text & "'  from view_fisfaturaiadeirsaliyestokhareket where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = "makbuztarihi='" & msk_dat_ilktarih.Text & " - " & msk_dat_sontarih.Text & "' from view_fisfaturaiadeirsaliyestokhareket where 1=1 " & sql
        End If
        If ddl_int_stokgrubu_id.Text = "" And txt_int_stok_id.Text = "" Then
            ' "set dateformat dmy" makes SQL Server read the dd.mm.yyyy strings in the filters.
            ' With no group and no stock id the group column is a fixed label; otherwise stokgrubu
            ' is selected from the view.
            sql = "set dateformat dmy select stokgrubu='Tüm Stok Grupları', " & sql
        Else
            sql = "set dateformat dmy select stokgrubu, " & sql
        End If
        Return sql
    End Function

    Sub tasarla()
        Try
            ' The header table goes into the DataSet first. Fill then adds the aggregate result as
            ' a further table, so the report sees both.
            dt = vtb.oku_tabloya(depotarihsql())

            Dim adtr As New SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim ds As New DataSet
            ds.Tables.Add(dt)
            adtr.Fill(ds)
            Dim r As New FastReport.Report

            r.RegisterData(ds)
            ' Opens the FastReport designer with the data registered but no layout loaded.
            r.Design(True)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub rpstokdurum_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub

    Private Sub btnilktarihsec_Click(sender As Object, e As EventArgs) Handles btnilktarihsec.Click
        ' The key string is all that tells frmtarihsaat which date this request is for; the
        ' last-date button sends a different key.
        frmtarihsaat.secim.Text = "stokmaliyetraporilktarih"
        frmtarihsaat.Show()
    End Sub

    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "stokmaliyetraporsontarih"
        frmtarihsaat.Show()
    End Sub

    ''' <summary>
    ''' Runs the same two queries as tasarla, then fills the fixed .frx layout from c:\data\raporlar
    ''' and previews it.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            dt = vtb.oku_tabloya(depotarihsql())

            Dim adtr As New SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim ds As New DataSet
            ds.Tables.Add(dt)
            adtr.Fill(ds)
            Dim r As New FastReport.Report
            r.Load("c:\data\raporlar\stokmaliyetraporu.frx")
            r.RegisterData(ds)
            ' AutoFillDataSet lets the report populate its data sources itself when it runs.
            r.AutoFillDataSet = True

            r.Show()

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles Button2.Click
        tasarla()

    End Sub

    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click
        ' Tags frmlststokgirisliste with the key "stokmaliyet" before showing it.
        frmlststokgirisliste.secim.Text = "stokmaliyet"
        frmlststokgirisliste.Show()
    End Sub

    ''' <summary>
    ''' Looks up the typed stock id and shows its name and code. Any failure, whether empty or
    ''' non-numeric text or no matching row (dt.Rows(0) then throws), blanks both boxes.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Dim sql As String
        Try
            sql = "select * from view_stok where stok_id=" & Long.Parse(txt_int_stok_id.Text).ToString
            dt = vtb.oku_tabloya(sql)

            dr = dt.Rows(0)
            If dr("stok_id") IsNot Nothing Then
                ' If several rows came back, the last one's values would be the ones left in the
                ' boxes.
                For Each dr In dt.Rows
                    txt_nva_stokadi.Text = dr("stokadi")
                    txt_nva_stokkodu.Text = dr("stokkodu")

                Next
            End If


        Catch ex As Exception
            txt_nva_stokadi.Text = ""
            txt_nva_stokkodu.Text = ""
        End Try
    End Sub
End Class
