' Event handlers and helpers for the form's header and line-entry fields. Lookup buttons write a
' marker string into another form's secim box, show that form and clear the fields tied to it.
' faturanoolustur returns one above the highest numeric faturano with faturaislemturu_id 3, and
' temizle uses it while resetting every field, total and combo to defaults. Changing
' txt_int_fis_id or txt_int_cari_id reloads the grid or the cari code and name from the database,
' and errors are shown in lbluyari.
Partial Public Class frmhrkfaturasatis
    Inherits System.Windows.Forms.Form

    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click
        ' The marker string is written before Show, so it is already in place when the list form
        ' opens.
        frmlststokgirisliste.secim.Text = "satisfaturasistokliste"
        frmlststokgirisliste.Show()

        ' The clearing happens after the list form is shown; quantity returns to 1 and
        ' txt_int_stokhareket_id to -1, the same values temizle uses.
        txt_int_stok_id.Text = ""
        txt_int_stokhareket_id.Text = -1
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        ddl_int_birim_id.SelectedValue = 0
        txt_int_kdv.Text = 0
        txt_mny_birimfiyat.Text = 0
        txt_int_iskonto.Text = 0
        txt_mny_tutar.Text = ""
        ddl_int_kdvdahilharic_id.SelectedValue = 2
        txt_int_miktar.Text = 1
    End Sub
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "satisfaturasicariliste"
        frmlstcariliste.Show()

        ' Clearing txt_int_cari_id fires txt_int_cari_id_TextChanged, where CInt("") throws and
        ' the caught message stays in lbluyari.
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub

    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        frmtarihsaat.secim.Text = "satisfaturasifaturatarihi"
        frmtarihsaat.Show()
    End Sub

    Private Sub btnfiilisevktarih_Click(sender As Object, e As EventArgs) Handles btnfiilisevktarih.Click
        frmfiilisevktarih.secim.Text = "satisfaturasisevktarihi"

        frmfiilisevktarih.Show()
    End Sub
    Function faturanoolustur()
        Dim faturano As Integer = 0
        Try
            Dim Sorgu As String
            ' An aggregate MAX always returns one row; it is NULL when nothing matches, and any
            ' faturano that cannot convert to int makes the query fail.
            Sorgu = "select MAX(CONVERT(int,faturano)) AS faturano from tbl_fatura where faturaislemturu_id=3"
            _dataTable = _database.oku_tabloya(Sorgu)
            _dataRow = _dataTable.Rows(0)
            ' A NULL maximum reads as an empty string here, so the first number issued is 1.
            If String.IsNullOrEmpty(_dataRow("faturano").ToString) Then

                faturano += 1

            Else
                ' The loop visits the single result row, so a highest number of 41 yields 42.
                For Each dr2 As DataRow In _dataTable.Rows


                    faturano = CInt(dr2.Item("faturano")) + 1

                Next
            End If
            Return faturano
        Catch ex As Exception
            ' After any failure the function ends without a Return and yields Nothing, which
            ' callers put into txt_nva_faturano as empty text.
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then


            End If

        End Try
    End Function
    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        txt_nva_faturano.Text = faturanoolustur()
    End Sub

    Sub temizle()
        txt_int_fatura_id.Text = -1
        txt_int_stokhareket_id.Text = -1
        ' Each reset asks the database for a fresh number, so clearing twice without saving gives
        ' the same number both times.
        txt_nva_faturano.Text = faturanoolustur()
        msk_dat_faturatarihi.Text = Now.ToShortDateString
        _database.tarihduzelt(msk_dat_faturatarihi)
        msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
        _database.tarihduzelt(msk_dat_fiilisevktarihi)
        msk_dat_vadetarihi.Text = Now.ToShortDateString
        _database.tarihduzelt(msk_dat_vadetarihi)
        msk_dat_faturasaati.Text = Now.ToLongTimeString

        ddl_int_kdvdahilharic_id.SelectedValue = 2
        txt_int_miktar.Text = 1
        txt_nva_aciklama.Text = ""
        ' This assignment also fires the cari handler, which fails on the empty text and writes
        ' its message to lbluyari.
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""

        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = 1
        ddl_int_birim_id.Text = ""
        txt_int_kdv.Text = ""
        txt_int_iskonto.Text = 0
        txt_mny_tutar.Text = ""

        txt_mny_toplamtutar.Text = 0
        txt_mny_birimfiyat.Text = ""
        txt_int_toplammiktar.Text = 0
        txt_mny_toplamiskonto.Text = 0
        txt_mny_toplamaratoplam.Text = 0
        txt_mny_toplamkdvtutari.Text = 0
        txt_mny_geneltoplam.Text = 0

        ' These are combos that doldur binds; 0 is the reset value for each.
        ddl_int_depocikis_id.SelectedValue = 0
        ddl_int_odeme.SelectedValue = 0
        ddl_int_odemeturu.SelectedValue = 0
        txt_nva_barkod.Focus()
    End Sub
    Sub doldur()
        ' Each combo is bound by combo_doldur according to its combotip kind, with 0 for both
        ' trailing arguments.
        _operationService.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)

        _operationService.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)

        _operationService.combo_doldur(ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)

        _operationService.combo_doldur(ddl_int_faturaislemturu_id, operator1.combotip.faturaislemturu, 0, 0)

        _operationService.combo_doldur(ddl_int_odeme, operator1.combotip.odeme, 0, 0)

        _operationService.combo_doldur(ddl_int_odemeturu, operator1.combotip.odemeturu, 0, 0)

        _operationService.combo_doldur(ddl_int_kdvdahilharic_id, operator1.combotip.VatInclusiveExclusive, 0, 0)



    End Sub

    Private Sub txt_int_fis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fis_id.TextChanged

        Try
            lbluyari.Text = ""
            Dim sarti As String = ""
            Dim Sorgu As String

            ' Because AND binds tighter than OR, rows match either the fis_id or the current
            ' fatura_id; with fis_id 5 and fatura_id -1 after temizle, rows with fis_id=5 or
            ' fatura_id=-1 are returned.
            sarti = sarti & " or fatura_id=" & CInt(txt_int_fatura_id.Text)

            Sorgu = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani," & _
                     "indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1 and fis_id= " & CInt(txt_int_fis_id.Text) & sarti
            ' Empty or non-numeric text in either id box makes CInt throw, so the grid keeps its
            ' previous data and the message goes to lbluyari.
            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(Sorgu)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' The body is empty, so the -1 assignments made elsewhere trigger nothing here.
    ''' </summary>
    Private Sub txt_int_stokhareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stokhareket_id.TextChanged

    End Sub

    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            Dim Sorgu As String
            Sorgu = "select * from view_cari where cari_id=" & CInt(txt_int_cari_id.Text)
            dtcari = _database.oku_tabloya(Sorgu)
            ' Rows(0) throws when no cari matches, so an unknown id leaves code and name unchanged
            ' and shows the message.
            drcari = dtcari.Rows(0)
            If Not drcari("cari_id") Is Nothing Then
                ' The loop reuses the drcari field as its variable, so afterwards drcari holds the
                ' last row read.
                For Each drcari In dtcari.Rows
                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")

                Next
            End If

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString

        End Try
    End Sub

    Function tutarihesapla()
        Dim miktar As Decimal = 0
        Dim birimfiyat As Decimal = 0
        ' Empty boxes count as zero, and other text is converted to Decimal under the current
        ' culture; for example, quantity 3 and price 4 give 12, which is also stored in the tutari
        ' field.
        If Not txt_int_miktar.Text = "" Then
            miktar = txt_int_miktar.Text
        End If
        If Not txt_mny_birimfiyat.Text = "" Then
            birimfiyat = txt_mny_birimfiyat.Text
        End If

        tutari = miktar * birimfiyat

        Return tutari

    End Function

    Private Sub btnyenistok_Click(sender As Object, e As EventArgs) Handles btnyenistok.Click

        'Temizleme
        txt_int_stokhareket_id.Text = -1
        ' Only the stock line fields are reset; cari, dates, totals and txt_mny_tutar keep their
        ' values.
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = 1
        ddl_int_birim_id.Text = ""
        txt_int_kdv.Text = 0
        txt_mny_birimfiyat.Text = 0
        txt_int_iskonto.Text = 0
    End Sub

    Private Sub txt_nva_stokkodu_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_stokkodu.TextChanged

    End Sub

    Private Sub txt_nva_stokadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_stokadi.TextChanged


    End Sub



    Private Sub txt_nva_durumu_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_durumu.TextChanged


    End Sub

End Class
