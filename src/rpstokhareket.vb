' A stock-movement report form that turns its filter controls into a SQL query over one movement
' view and shows the result in a grid or in FastReport. sorgula reads the dropdowns, text boxes
' and two masked date boxes, escapes the free text and wraps the filters in a fixed SELECT.
' depotarihsql builds a second query of depot and date-range label columns from the same view.
' Both write the shared sql field and return it. Stock and account ids typed in, or set by the
' picker forms opened with a secim key, are looked up to fill their code and name boxes.
Imports System.Data.SqlClient
Imports System.Data.Common
Public Class rpstokhareket
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    Dim dt, dtmalzeme, dtmalzemehareketdetay, dtcari, dtfisdetay, dtfaturabaslik As DataTable
    Dim dr, drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay, drfisdetay, drfaturabaslik As DataRow
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String, taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, ddl_deg, faturano, birimfiyati, tutari, toplamtutar As Integer
    Dim sira As Integer = 1
    Dim odemetarih As Date
    ''' <summary>
    ''' Trailing LIKE wildcard used by depotarihsql, so each text filter becomes a prefix match.
    ''' </summary>
    Dim str As String = "%"
    Private Sub ddl_int_depo_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_depo_id.SelectedIndexChanged

    End Sub

    Private Sub txt_nva_stokadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_stokadi.TextChanged

    End Sub

    Private Sub ddl_int_faturaislemturu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_faturaislemturu_id.SelectedIndexChanged

    End Sub

    Private Sub ddl_int_fisislemturu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_fisislemturu_id.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Fills the five filter dropdowns through the shared combo_doldur helper, each with its own
    ''' combotip list.
    ''' </summary>
    Sub doldur()
        opr1.combo_doldur(ddl_int_depo_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_faturaislemturu_id, operator1.combotip.faturaislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_fisislemturu_id, operator1.combotip.fisislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_irsaliyeislemturu_id, operator1.combotip.WaybillTransactionType, 0, 0)
        opr1.combo_doldur(ddl_int_iadeislemturu_id, operator1.combotip.iadeislemturu, 0, 0)
    End Sub
    Private Sub frmrpstokhareket_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Any exception while filling the lists is swallowed, so the form still opens.
            doldur()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnilktarihsec_Click(sender As Object, e As EventArgs) Handles btnilktarihsec.Click
        ' Tags the shared date picker with a key for the first-date case before showing it; the
        ' end-date handler does the same with its own key.
        frmtarihsaat.secim.Text = "stokhareketraporilktarih"
        frmtarihsaat.Show()
    End Sub

    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "stokhareketraporsontarih"
        frmtarihsaat.Show()
    End Sub

    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click
        frmlststokgirisliste.secim.Text = "stokhareketrapor"
        frmlststokgirisliste.Show()
    End Sub

    Private Function tirnakkacir(ByVal deger As String) As String
        ' Doubles single quotes so user text can sit inside a SQL string literal, e.g. O'Neil
        ' becomes O''Neil.
        Return Replace(deger, "'", "''")
    End Function

    ''' <summary>
    ''' Fills the item code and name from the chosen stock id. Text that is not a number is ignored.
    ''' If no row exists, Rows(0) throws and the code and name boxes are cleared.
    ''' </summary>
    Private Sub txt_int_malzeme_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Dim sqlmalzeme As String
        Try
            Dim stokid As Long
            ' Empty or non-numeric text, such as the blank that btnyeni writes, leaves without
            ' touching the code and name boxes.
            If Not Long.TryParse(txt_int_stok_id.Text, stokid) Then Exit Sub
            sqlmalzeme = "select * from view_stok where stok_id=" + stokid.ToString

            dtmalzeme = vtb.oku_tabloya(sqlmalzeme)
            drmalzeme = dtmalzeme.Rows(0)
            If drmalzeme.Item("stok_id") IsNot Nothing Then
                ' Each row overwrites the boxes, so if several rows came back the last row's
                ' values remain.
                For Each drmalzeme In dtmalzeme.Rows
                    txt_nva_stokkodu.Text = drmalzeme.Item("stokkodu")
                    txt_nva_stokadi.Text = drmalzeme.Item("stokadi")
                Next
            End If
            Exit Sub
        Catch ex As Exception
            txt_nva_stokkodu.Text = ""
            txt_nva_stokadi.Text = ""
        End Try
    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        txt_int_stok_id.Text = ""
        txt_nva_stokadi.Text = ""
        txt_nva_stokkodu.Text = ""

        txt_nva_makbuzno.Text = ""
        ddl_int_depo_id.SelectedValue = 0
        ddl_int_faturaislemturu_id.SelectedValue = 0
        ddl_int_fisislemturu_id.SelectedValue = 0
        ddl_int_iadeislemturu_id.SelectedValue = 0
        ddl_int_irsaliyeislemturu_id.SelectedValue = 0
        ' "  .  ." is the empty-mask text that both query builders read as no date, so a reset
        ' must write exactly this string.
        msk_dat_ilktarih.Text = "  .  ."
        msk_dat_sontarih.Text = "  .  ."
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
        txt_nva_makbuzno.Focus()
    End Sub
    ''' <summary>
    ''' Opens the FastReport designer with the current query result registered as data. Errors are
    ''' shown in a message box.
    ''' </summary>
    Sub tasarla()
        Try
            dt = vtb.oku_tabloya(sorgula())
            ' SqlDataAdapter.Fill opens the connection itself if it is closed and closes it again
            ' afterwards.
            Dim da As New SqlClient.SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim ds As New DataSet
            da.Fill(ds)
            Dim report As New FastReport.Report
            report.RegisterData(ds)
            report.Design(True)
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Filters are appended as " and ..." fragments, the date clause is put in front, and the whole
    ''' is attached after "where 1=1", so any fragment can come first. On an exception the Catch
    ''' returns Nothing.
    ''' </summary>
    Function sorgula()
        Try
            sql = ""
            Dim akt1 As String = "%"


            ' Together with the next If, which has the same test, this yields "and (depocikis =
            ' 'X' or depogiris = 'X')", matching on the depot's display text, so a movement in
            ' either direction is found.
            If ddl_int_depo_id.Text <> "" Then
                sql &= " and (depocikis = '" + tirnakkacir(ddl_int_depo_id.Text) + "'"
            End If
            If ddl_int_depo_id.Text <> "" Then
                sql &= " or depogiris = '" + tirnakkacir(ddl_int_depo_id.Text) + "')"
            End If

            ' All four transaction-type dropdowns filter the same islemturu column, so two
            ' different selected texts are ANDed and no row can match.
            If ddl_int_faturaislemturu_id.Text <> "" Then
                sql &= " and  islemturu = '" + tirnakkacir(ddl_int_faturaislemturu_id.Text) + "'"
            End If

            If ddl_int_fisislemturu_id.Text <> "" Then
                sql &= " and  islemturu = '" + tirnakkacir(ddl_int_fisislemturu_id.Text) + "'"
            End If

            If ddl_int_irsaliyeislemturu_id.Text <> "" Then
                sql &= " and  islemturu = '" + tirnakkacir(ddl_int_irsaliyeislemturu_id.Text) + "'"
            End If

            If ddl_int_iadeislemturu_id.Text <> "" Then
                sql &= " and  islemturu = '" + tirnakkacir(ddl_int_iadeislemturu_id.Text) + "'"
            End If

            If txt_nva_stokadi.Text <> "" Then
                ' The appended "%" makes this a prefix match: "vida" finds "vida 5mm" but not
                ' "civida".
                sql &= " and stokadi like '" + tirnakkacir(txt_nva_stokadi.Text) + akt1 + "'"
            End If

            If txt_nva_stokkodu.Text <> "" Then
                sql &= " and stokkodu like '" + tirnakkacir(txt_nva_stokkodu.Text) + akt1 + "'"
            End If
            If txt_nva_makbuzno.Text <> "" Then
                sql &= " and makbuzno = '" + tirnakkacir(txt_nva_makbuzno.Text) + "'"
            End If

            If txt_nva_carikodu.Text <> "" Then
                sql &= " and carikodu like '" + tirnakkacir(txt_nva_carikodu.Text) + akt1 + "'"
            End If

            If txt_nva_cariadi.Text <> "" Then
                sql &= " and cariadi like '" + tirnakkacir(txt_nva_cariadi.Text) + akt1 + "'"
            End If


            ' With only a first date, the filter keeps the movements of that single day.
            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql &= " and Makbuztarihi='" + msk_dat_ilktarih.Text + "' "
            End If

            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                ' With only an end date, the range starts at 01.01.1900 and ends inclusively at
                ' the end date.
                sql &= " and Makbuztarihi>='01.01.1900' and Makbuztarihi<='" + msk_dat_sontarih.Text + "'"
            End If

            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                ' With no dates, " and 1=1 " is prepended, which changes no results.
                sql = " and 1=1 " + sql
            End If

            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                ' With both dates, an inclusive range is put in front of the other filters.
                sql = " and Makbuztarihi>='" + msk_dat_ilktarih.Text + "' and Makbuztarihi<='" + msk_dat_sontarih.Text + "'" + sql
            End If

            ' "set dateformat dmy" makes SQL Server read the dd.MM.yyyy mask text as
            ' day-month-year. Rows are listed newest first by receipt date, then receipt time.
            sql = "set dateformat dmy select Makbuztarihi,Makbuzno,islemturu,depocikis,depogiris,cariadi,stokadi,miktar,birimfiyat,tutar from view_fisfaturaiadeirsaliyestokhareket where 1=1" + sql + " order by makbuztarihi desc,makbuzsaati desc"

            Return sql
        Catch

        End Try
    End Function
    ''' <summary>
    ''' Builds a query of depot and date-range label columns from the view, using the stock,
    ''' account, depot and date filters. It leaves out the transaction types and the receipt number.
    ''' </summary>
    Function depotarihsql()
        sql = ""

        If ddl_int_depo_id.Text <> "" Then
            ' Unlike sorgula, this matches depots on the dropdown's SelectedValue id columns, not
            ' on the text.
            sql &= " and (depocikis_id = " + ddl_int_depo_id.SelectedValue.ToString
        End If
        If ddl_int_depo_id.Text <> "" Then
            sql &= " or depogiris_id = " + ddl_int_depo_id.SelectedValue.ToString + ")"
        End If

        If txt_nva_stokadi.Text <> "" Then
            sql &= " and stokadi like '" + tirnakkacir(txt_nva_stokadi.Text) + str + "'"
        End If
        If txt_nva_stokkodu.Text <> "" Then
            sql &= " and stokkodu like '" + tirnakkacir(txt_nva_stokkodu.Text) + str + "'"
        End If
        If txt_nva_carikodu.Text <> "" Then
            sql &= " and carikodu like '" + tirnakkacir(txt_nva_carikodu.Text) + str + "'"
        End If

        If txt_nva_cariadi.Text <> "" Then
            sql &= " and cariadi like '" + tirnakkacir(txt_nva_cariadi.Text) + str + "'"
        End If
        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            ' BETWEEN is inclusive at both ends, like the >= and <= range in sorgula.
            sql &= " and view_fisfaturaiadeirsaliyestokhareket.Makbuztarihi  between '" + msk_dat_ilktarih.Text + "' and  '" + msk_dat_sontarih.Text + "'"
        End If

        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql &= " and view_fisfaturaiadeirsaliyestokhareket.Makbuztarihi='" + msk_dat_ilktarih.Text + "' "
        End If

        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql &= " and view_fisfaturaiadeirsaliyestokhareket.Makbuztarihi between '01.01.1900' and  '" + msk_dat_sontarih.Text + "'"
        End If

        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            ' The select list is built back to front: the date-label column plus FROM and WHERE
            ' come first, then the depot columns are prepended. In T-SQL, name='text' in a SELECT
            ' gives a constant column under that name.
            sql = " Makbuztarihi='TÜM TARİHLER' from view_fisfaturaiadeirsaliyestokhareket where 1=1 " + sql
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            ' With only a first date, the real Makbuztarihi column is returned; the filter already
            ' restricts it to that day.
            sql = " Makbuztarihi  from view_fisfaturaiadeirsaliyestokhareket where 1=1 " + sql
        ElseIf msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            ' With only an end date, the label starts at 01.01.1900, the same start the filter
            ' uses. For example, end "31.03.xxxx" gives "01.01.1900 - 31.03.xxxx".
            sql = " Makbuztarihi= '01.01.1900 - " + msk_dat_sontarih.Text + "'  from view_fisfaturaiadeirsaliyestokhareket where 1=1 " + sql
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = " Makbuztarihi='" + msk_dat_ilktarih.Text + " - " + msk_dat_sontarih.Text + "' from view_fisfaturaiadeirsaliyestokhareket where 1=1 " + sql

        End If


        ' Example with no depot and no dates: "set dateformat dmy select depocikis='TÜM DEPOLAR',
        ' Makbuztarihi='TÜM TARİHLER' from view_fisfaturaiadeirsaliyestokhareket where 1=1 ..."
        ' gives one constant-label row per matching movement.
        If ddl_int_depo_id.Text = "" Then
            sql = "set dateformat dmy select depocikis='TÜM DEPOLAR', " + sql

        Else
            sql = "set dateformat dmy select depocikis,depogiris, " + sql

        End If

        Return sql
    End Function
    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        ' Each search runs a fresh query and replaces the grid's DataSource.
        dt = vtb.oku_tabloya(sorgula)
        dgv_view_stokhareket.DataSource = dt

    End Sub

    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "stokhareketrapor"
        frmlstcariliste.Show()
    End Sub

    ''' <summary>
    ''' Same lookup pattern as the stock id: parse, read view_cari, and clear the code and name
    ''' boxes on any exception, including when no row exists.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Dim sqlcari As String
        Try
            Dim cariidno As Long
            If Not Long.TryParse(txt_int_cari_id.Text, cariidno) Then Exit Sub
            sqlcari = "set dateformat dmy select * from view_cari where cari_id=" + cariidno.ToString

            dtcari = vtb.oku_tabloya(sqlcari)
            drcari = dtcari.Rows(0)
            If drcari.Item("cari_id") IsNot Nothing Then
                For Each drcari In dtcari.Rows
                    txt_nva_carikodu.Text = drcari.Item("carikodu")
                    txt_nva_cariadi.Text = drcari.Item("cariadi")
                Next
            End If
            Exit Sub
        Catch ex As Exception
            txt_nva_carikodu.Text = ""
            txt_nva_cariadi.Text = ""
        End Try
    End Sub


    ''' <summary>
    ''' Loads a fixed .frx path with the current query result. A missing file or a failed query
    ''' shows its message in a message box.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim da As New SqlClient.SqlDataAdapter(sorgula, vtb.CreateConnection())
            Dim ds As New DataSet
            da.Fill(ds)
            Dim report As New FastReport.Report
            ' The report layout is read from this fixed path on every click.
            report.Load("c:\data\raporlar\stokhareket.frx")
            report.RegisterData(ds)
            ' The DataSet filled from the current query is registered before the report is shown.
            report.AutoFillDataSet = True
            report.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Opens the designer with the same query data as the Button1 report.
        tasarla()
    End Sub
End Class
