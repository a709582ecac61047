' Drives data entry for an order form. Buttons open picker or date forms and clear the fields that
' pick will refill, and faturanoolustur reads the highest existing order number to suggest the
' next one. Typing an account id fills its code and name from view_cari, and a new order id or
' search text reloads the line grid from view_siparisdetay. Each query result lands in form-level
' fields such as _mainTable, _row, dtcari and drcari, which these handlers overwrite. temizle
' resets every total to zero and calls faturanoolustur, so each reset makes a database read.
Partial Public Class frmhrksiparisverilen
    Inherits System.Windows.Forms.Form

    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click
        ' secim is set before Show, so the opened list form already holds the value when it
        ' appears.
        frmlststokgirisliste.secim.Text = "verilensiparisstokliste"
        frmlststokgirisliste.Show()
        txt_int_stok_id.Text = ""
        ' -1 marks the stock line as not yet saved; the other fields return to defaults, with
        ' quantity 1 and VAT-inclusion choice 2.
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
        ' Clearing txt_int_cari_id below fires its TextChanged handler; empty text fails CInt
        ' there and the message is written to lbluyari.
        frmlstcariliste.secim.Text = "verilensipariscariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub

    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        frmtarihsaat.secim.Text = "verilensiparissiparistarihi"
        frmtarihsaat.Show()
    End Sub

    Private Sub btnfiilisevktarih_Click(sender As Object, e As EventArgs) Handles btnfiilisevktarih.Click
        frmtarihsaat.secim.Text = "verilensiparissevktarihi"
        frmtarihsaat.Show()
    End Sub
    ''' <summary>
    ''' Returns one more than the largest numeric siparisno among headers with siparisislemturu_id
    ''' 3, or 1 when none exist; for example, a maximum of 41 gives 42.
    ''' </summary>
    Function faturanoolustur()
        Dim sira As Integer = 0
        Try
            ' CONVERT to int makes MAX compare numbers instead of text, so "100" ranks above "99".
            Dim sorgu As String = "select MAX(CONVERT(int,siparisno)) AS siparisno from tbl_siparisbaslik where siparisislemturu_id=3"
            _mainTable = _database.oku_tabloya(sorgu)
            _row = _mainTable.Rows(0)
            ' MAX over no rows still returns one row holding NULL, which ToString turns into an
            ' empty string and so selects the value 1.
            If String.IsNullOrEmpty(_row("siparisno").ToString()) Then
                sira = sira + 1
            Else
                'boşdeğilce
                For Each satir As DataRow In _mainTable.Rows
                    sira = CInt(satir("siparisno")) + 1
                Next
            End If
            faturanoolustur = sira
        Catch ex As Exception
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
        txt_int_siparis_id.Text = -1
        txt_int_stokhareket_id.Text = -1
        ' The order number is taken from the database on every reset, not carried over from the
        ' previous order.
        txt_nva_faturano.Text = faturanoolustur()
        msk_dat_faturatarihi.Text = Now.ToShortDateString
        ' Each masked date box is filled with today's short date and then passed to
        ' _database.tarihduzelt.
        _database.tarihduzelt(msk_dat_faturatarihi)
        msk_dat_gecerliliktarihi.Text = Now.ToShortDateString
        _database.tarihduzelt(msk_dat_gecerliliktarihi)
        msk_dat_faturasaati.Text = Now.ToLongTimeString
        txt_nva_aciklama.Text = ""
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = ""
        ddl_int_birim_id.SelectedValue = 0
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
        ddl_int_depogiris_id.SelectedValue = 0
        txt_nva_barkod.Focus()
    End Sub
    Sub doldur()
        ' The two trailing zeros are passed unchanged to each combo_doldur call for unit,
        ' warehouse, order type and VAT inclusion.
        _operations.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        _operations.combo_doldur(ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        _operations.combo_doldur(ddl_int_faturaislemturu_id, operator1.combotip.siparisislemturu, 0, 0)
        _operations.combo_doldur(ddl_int_kdvdahilharic_id, operator1.combotip.VatInclusiveExclusive, 0, 0)
    End Sub
    Private Sub txt_int_fis_id_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub txt_int_stokhareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stokhareket_id.TextChanged

    End Sub

    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            ' CInt rejects empty or non-numeric text before any SQL is built, so only an integer
            ' reaches the query text.
            Dim carisorgu As String = "select * from " + "view_cari" + " where " + "cari_id" + "=" + CInt(txt_int_cari_id.Text).ToString()
            dtcari = _database.oku_tabloya(carisorgu)
            ' If no account matches, Rows(0) throws and the catch shows the message, leaving the
            ' code and name fields unchanged.
            drcari = dtcari.Rows(0)
            If Not drcari("cari_id") Is Nothing Then
                ' drcari is reused as the loop variable; with one matching row the boxes end up
                ' holding that row's code and name.
                For Each drcari In dtcari.Rows
                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")
                Next
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' Multiplies quantity by unit price, treating an empty box as 0, stores the product in tutari
    ''' and returns it; quantity 3 and price 12.50 give 37.50.
    ''' </summary>
    Function tutarihesapla()
        Dim miktar As Decimal = 0
        Dim fiyat As Decimal = 0
        If txt_int_miktar.Text <> "" Then
            ' The text is converted to Decimal using the current culture, so the decimal separator
            ' must match it.
            miktar = txt_int_miktar.Text
        End If
        If txt_mny_birimfiyat.Text <> "" Then
            fiyat = txt_mny_birimfiyat.Text
        End If
        tutari = miktar * fiyat
        Return tutari
    End Function
    Private Sub btnyenistok_Click(sender As Object, e As EventArgs) Handles btnyenistok.Click
        txt_int_stokhareket_id.Text = -1
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        ' Unlike the material-card button, this reset sets quantity to 0 and leaves the
        ' VAT-inclusion choice unchanged.
        txt_int_miktar.Text = 0
        ddl_int_birim_id.SelectedValue = 0
        txt_int_kdv.Text = 0
        txt_mny_birimfiyat.Text = 0
        txt_int_iskonto.Text = 0
    End Sub

    Private Sub txt_int_siparis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_siparis_id.TextChanged

        Try
            lbluyari.Text = ""
            Dim Sorgu As String = ""
            ' Binds the grid to every detail line whose siparisbaslik_id matches the current order
            ' id; a non-integer id fails CInt and only the message is shown.
            Sorgu = "select siparisdetay_id,siparisbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from " + "view_siparisdetay" + " where 1=1 and siparisbaslik_id=" + CInt(txt_int_siparis_id.Text).ToString() + ""
            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(Sorgu)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub dgv_tbl_stokhareket_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub txt_nva_durumu_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_durumu.TextChanged

    End Sub

    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            Dim iceriykarakter As String = "%"
            ' Single quotes are doubled so the search text stays inside the SQL string literal,
            ' and the trailing % makes a prefix match: "vida" also finds "vida 5mm".
            Dim Sorgu As String = "select  siparisdetay_id,siparisbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from " + "view_siparisdetay" + " where siparisbaslik_id=" + CInt(txt_int_siparis_id.Text).ToString() + " and stokadi like '" + txtara.Text.Replace("'", "''") + iceriykarakter + "'"
            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(Sorgu)
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub btnirsaliye_Click(sender As Object, e As EventArgs) Handles btnirsaliye.Click
        ' The delivery-note save is handed to siparisirsaliyekaydet with no arguments, so it works
        ' from the form's current field values.
        siparisirsaliyekaydet()
    End Sub

    Private Sub btnemail_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmtbldepo.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmsbtbirim.Show()
    End Sub

    Private Sub txt_int_irsaliye_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_irsaliye_id.TextChanged

    End Sub
End Class
