Imports System.Data.SqlClient

Public Class rpcaridurum
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    Dim dt, dtmalzeme, dtmalzemehareketdetay, dtcari, dtfisdetay, dtfaturabaslik As DataTable
    Dim dr, drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay, drfisdetay, drfaturabaslik As DataRow
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    Dim taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, ddl_deg, faturano, birimfiyati, tutari As Integer
    ''' <summary>
    ''' The "%" suffix turns the code and name filters in sorgula into prefix matches, e.g. code
    ''' "120" becomes like '120%'.
    ''' </summary>
    Dim sayac As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As Date

    Sub doldur()

    End Sub
    Private Sub frmrpstokhareket_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            doldur()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnilktarihsec_Click(sender As Object, e As EventArgs) Handles btnilktarihsec.Click
        ' The two date buttons differ only in the secim value they put on the shared date form,
        ' which tells the start-date request apart from the end-date request.
        frmtarihsaat.secim.Text = "caridurumraporilktarih"
        frmtarihsaat.Show()
    End Sub

    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "caridurumraporsontarih"
        frmtarihsaat.Show()
    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        ' "  .  ." is the empty text of the date masks. Every date check in sorgula and
        ' depotarihsql compares against this exact string, so resetting to it means no date
        ' filter.
        msk_dat_ilktarih.Text = "  .  ."
        msk_dat_sontarih.Text = "  .  ."
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub
    ''' <summary>
    ''' Puts the header-label table from depotarihsql into a DataSet first, then fills the same
    ''' DataSet with the grouped sorgula result, so the designer sees both tables together.
    ''' </summary>
    Sub tasarla()
        Try

            dt = vtb.oku_tabloya(depotarihsql)

            Dim da As New SqlDataAdapter(sorgula, vtb.CreateConnection)
            Dim ds As New DataSet

            ds.Tables.Add(dt)


            da.Fill(ds)

            Dim rpr As New FastReport.Report


            rpr.RegisterData(ds)
            rpr.Design(True)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the per-account totals query. The right outer join keeps every row of view_cari, and
    ''' borc, alacak and bakiye are summed per account. If building fails, the Catch leaves the
    ''' function returning Nothing.
    ''' </summary>
    Function sorgula()
        Try
            sql = ""
            ' "set dateformat dmy" makes SQL Server read the dd.MM.yyyy mask text day-first.
            sql = "set dateformat dmy SELECT view_cari.cari_id, view_cari.carikodu, view_cari.cariadi, SUM(view_carifaturaiadekasabankahareket.borc) AS borc, SUM(view_carifaturaiadekasabankahareket.alacak) AS alacak, SUM(view_carifaturaiadekasabankahareket.bakiye) "
            sql += " AS bakiye"
            sql += " FROM  view_carifaturaiadekasabankahareket right OUTER JOIN"
            sql += "   view_cari ON view_cari.cari_id = view_carifaturaiadekasabankahareket.cari_id"
            sql += " where 1=1 "

            ' Only a start date means an exact-day match, e.g. '05.03.2023' selects only that
            ' day's makbuztarihi.
            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql += " and makbuztarihi='" & msk_dat_ilktarih.Text & "' "
            End If
            If txt_nva_carikodu.Text <> ("") Then
                ' Doubling each single quote keeps a name like O'Neil inside the SQL literal.
                sql += " and view_cari.carikodu like '" & Replace(txt_nva_carikodu.Text, "'", "''") & str & "'"
            End If

            If txt_nva_cariadi.Text <> ("") Then
                sql += " and view_cari.cariadi like '" & Replace(txt_nva_cariadi.Text, "'", "''") & str & "'"
            End If

            ' Only an end date is treated as a range starting at '01.01.1900'.
            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql += " and view_carifaturaiadekasabankahareket.makbuztarihi  between '01.01.1900' and  '" & msk_dat_sontarih.Text & "' "
            End If
            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql += " and 1=1 "
            End If
            ' With both dates the range is inclusive at both ends.
            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql += " and view_carifaturaiadekasabankahareket.makbuztarihi>='" & msk_dat_ilktarih.Text & "' and view_carifaturaiadekasabankahareket.makbuztarihi<='" & msk_dat_sontarih.Text & "'"
            End If

            sql += " GROUP BY view_cari.cari_id, view_cari.carikodu, view_cari.cariadi"
            Return sql
        Catch
        End Try


    End Function
    ''' <summary>
    ''' Builds a query whose single makbuztarihi column is a label for the report. First the same
    ''' date filter as in sorgula is built, then the select and from are put in front. The label is
    ''' 'TÜM TARİHLER' with no dates, "01.01.1900 - end" with only an end date, and "start - end"
    ''' with both. With only a start date the real column is returned instead of a label. One row
    ''' comes back for each matching movement row.
    ''' </summary>
    Function depotarihsql()
        sql = ""

        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql += " and view_carifaturaiadekasabankahareket.makbuztarihi  between '" & msk_dat_ilktarih.Text & "' and  '" & msk_dat_sontarih.Text & "'"
        End If
        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql += " and view_carifaturaiadekasabankahareket.makbuztarihi='" & msk_dat_ilktarih.Text & "' "
        End If
        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql += " and view_carifaturaiadekasabankahareket.makbuztarihi between '01.01.1900' and  '" & msk_dat_sontarih.Text & "'"
        End If
        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = "makbuztarihi='TÜM TARİHLER' from view_carifaturaiadekasabankahareket where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = "makbuztarihi  from view_carifaturaiadekasabankahareket where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = "makbuztarihi= '01.01.1900 - " & msk_dat_sontarih.Text & "'  from view_carifaturaiadekasabankahareket where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = "makbuztarihi='" & msk_dat_ilktarih.Text & " - " & msk_dat_sontarih.Text & "' from view_carifaturaiadekasabankahareket where 1=1 " & sql
        End If
        ' The select keyword is added last because each branch above has already put its own
        ' column text in front of the filter.
        sql = "set dateformat dmy select " & sql
        Return sql
    End Function
    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        ' The grid shows one row per account from the grouped query, whatever the date filter.
        dt = vtb.oku_tabloya(sorgula)
        dgv_view_stokhareket.DataSource = dt
    End Sub

    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "caridurumrapor"
        frmlstcariliste.Show()
    End Sub
    ''' <summary>
    ''' Runs whenever the id text changes, including the "" set by btnyeni. CLng throws on empty or
    ''' non-numeric text and Rows(0) throws when no account matches. Both are caught, so code and
    ''' name stay cleared.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            txt_nva_carikodu.Text = ""
            txt_nva_cariadi.Text = ""
            ' This local str hides the "%" field only inside this method.
            Dim str As String = "set dateformat dmy select * from view_cari where cari_id=" & CLng(txt_int_cari_id.Text)
            dtcari = vtb.oku_tabloya(str)
            drcari = dtcari.Rows(0)
            If drcari("cari_id") IsNot Nothing Then
                For Each drcari In dtcari.Rows
                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")
                Next

            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same two-table DataSet as tasarla, but loads the saved layout and shows the
    ''' report. Unlike tasarla it has no Try, so a query or file error reaches the caller.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        Dim dt As DataTable
        dt = vtb.oku_tabloya(depotarihsql)


        Dim da As New SqlDataAdapter(sorgula, vtb.CreateConnection)
        Dim ds As New DataSet

        ds.Tables.Add(dt)

        da.Fill(ds)
        Dim rpr As New FastReport.Report
        rpr.Load("c:\data\raporlar\caridurumraporu.frx")
        rpr.RegisterData(ds)
        rpr.AutoFillDataSet = True
        rpr.Show()
    End Sub

    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click
        Call tasarla()
    End Sub

End Class
