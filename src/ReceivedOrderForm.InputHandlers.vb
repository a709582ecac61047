' Runs the inputs of a received-order entry form: buttons open shared list and date-picker forms
' after tagging their secim box, and clear the fields those pickers are to fill. When an id text
' box changes, the matching rows are loaded from the database: cari_id fills the account code and
' name, and siparis_id fills the line grid. faturanoolustur works out the next order number from
' the highest stored one, and temizle resets the header and line fields to defaults. doldur loads
' the combo lists and should run before temizle, whose SelectedValue settings need those lists in
' place.
Partial Public Class frmhrksiparisalinan
    Inherits System.Windows.Forms.Form

    Private Sub btnmalzemekartiac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmalzemekartiac.Click
        ' The secim tag is set before Show, and the item-line fields are then blanked so that
        ' nothing from the earlier item is left in them.
        frmlststokgirisliste.secim.Text = "alinansiparisstokliste"
        frmlststokgirisliste.Show()
        txt_int_stok_id.Text = ""
        ' The movement id is set to -1, the same value temizle uses for the ids of a fresh form.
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
        frmlstcariliste.secim.Text = "alinansipariscariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub

    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        frmtarihsaat.secim.Text = "alinansiparissiparistarihi"
        frmtarihsaat.Show()
    End Sub
    Private Sub btnfiilisevktarih_Click(sender As Object, e As EventArgs) Handles btnfiilisevktarih.Click
        frmtarihsaat.secim.Text = "alinansiparisgecerliliktarihi"
        frmtarihsaat.Show()
    End Sub
    ''' <summary>
    ''' Returns the highest numeric siparisno among orders with siparisislemturu_id 2, plus one. If
    ''' the highest is 41, the result is 42. If there are no such orders, MAX gives NULL and the
    ''' result is 1.
    ''' </summary>
    Public Function faturanoolustur()
        Dim nextNumber As Integer = 0
        Try
            Dim sorgu1 As String = "select MAX(CONVERT(int,siparisno)) AS siparisno from tbl_siparisbaslik where siparisislemturu_id=2"
            _orderDetailTable = _database.oku_tabloya(sorgu1) 'Boş tabloyu doldurduk
            _orderDetailRow = _orderDetailTable.Rows(0)
            ' The NULL from MAX on an empty set becomes an empty string through ToString, which is
            ' why this check starts the numbering at 1.
            If String.IsNullOrEmpty(_orderDetailRow("siparisno").ToString) Then
                nextNumber = nextNumber + 1
            Else
                ' The aggregate query returns exactly one row, so this loop runs once.
                For Each row As DataRow In _orderDetailTable.Rows
                    nextNumber = CInt(row("siparisno")) + 1
                Next
            End If
            Return nextNumber
        Catch ex As Exception
            ' The error message is shown on the warning label and no number is returned.
            lbluyari.Text = ex.Message.ToString
        End Try
    End Function
    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        txt_nva_faturano.text = faturanoolustur()
    End Sub
    Public Sub temizle()
        ' Writing the ids also raises their TextChanged handlers. Setting siparis_id to -1
        ' therefore reloads the line grid for order id -1.
        txt_int_fatura_id.Text = -1
        txt_int_siparis_id.Text = -1
        txt_int_stokhareket_id.Text = -1
        txt_nva_faturano.Text = faturanoolustur()
        msk_dat_faturatarihi.Text = Now.ToShortDateString
        ' A 9-character short date gets a leading zero so that it reaches the 10 characters the
        ' masked box expects. The same padding is done for the validity date below.
        If msk_dat_faturatarihi.Text.Length = 9 Then
            msk_dat_faturatarihi.Text = "0" & msk_dat_faturatarihi.Text
        End If
        msk_dat_gecerliliktarihi.Text = Now.ToShortDateString
        If msk_dat_gecerliliktarihi.Text.Length = 9 Then
            msk_dat_gecerliliktarihi.Text = "0" & msk_dat_gecerliliktarihi.Text
        End If
        msk_dat_faturasaati.Text = Now.ToLongTimeString
        ' The VAT mode is set to 2 and the quantity to 1, the same defaults the item buttons use.
        ddl_int_kdvdahilharic_id.SelectedValue = 2
        txt_int_miktar.Text = 1
        txt_nva_aciklama.Text = ""
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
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
        ddl_int_depocikis_id.SelectedValue = 0
        txt_nva_barkod.Focus()
    End Sub
    ''' <summary>
    ''' Each combo is filled from the combo type given. The two zero arguments are passed unchanged
    ''' to combo_doldur.
    ''' </summary>
    Public Sub doldur()
        _orderOperator.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        _orderOperator.combo_doldur(ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        _orderOperator.combo_doldur(ddl_int_faturaislemturu_id, operator1.combotip.siparisislemturu, 0, 0)
        _orderOperator.combo_doldur(ddl_int_kdvdahilharic_id, operator1.combotip.VatInclusiveExclusive, 0, 0)
    End Sub
    Private Sub txt_int_fis_id_TextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub txt_int_stokhareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stokhareket_id.TextChanged

    End Sub

    ''' <summary>
    ''' Loads the account code and name for the typed id. Text that does not parse leaves the id at
    ''' 0. If no row matches, Rows(0) throws, and the message is shown on lbluyari.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            Dim cariId As Long = 0
            Long.TryParse(txt_int_cari_id.Text, cariId)
            Dim carisorgu As String = "select * from view_cari where cari_id=" & cariId
            dtcari = _database.oku_tabloya(carisorgu)
            drcari = dtcari.Rows(0)
            If drcari("cari_id") IsNot Nothing Then
                ' The loop variable reuses the drcari field, so the field ends up holding the last
                ' matching row.
                For Each drcari In dtcari.Rows
                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")
                Next
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
        End Try

    End Sub
    ''' <summary>
    ''' Multiplies quantity by unit price, reading an empty box as 0. Quantity 3 and price 12.50
    ''' give 37.50. The result is also stored in the tutari field. Text that is not numeric throws,
    ''' because the Decimal conversion is implicit and nothing here catches the error.
    ''' </summary>
    Public Function tutarihesapla()
        Dim miktar As Decimal = 0
        Dim birimfiyat As Decimal = 0
        If Not txt_int_miktar.Text = "" Then miktar = txt_int_miktar.Text
        If Not txt_mny_birimfiyat.Text = "" Then birimfiyat = txt_mny_birimfiyat.Text
        tutari = miktar * birimfiyat
        Return tutari
    End Function

    ''' <summary>
    ''' Clears only the item-line fields for the next entry. The header and account fields are left
    ''' as they are.
    ''' </summary>
    Private Sub btnyenistok_Click(sender As Object, e As EventArgs) Handles btnyenistok.Click
        txt_int_stokhareket_id.Text = -1
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = 1
        ddl_int_birim_id.SelectedValue = 0
        txt_int_kdv.Text = 0
        txt_mny_birimfiyat.Text = 0
        txt_int_iskonto.Text = 0
    End Sub

    ''' <summary>
    ''' Rebinds the line grid to the details of the order id. The warning label is cleared first, so
    ''' only a new error is shown.
    ''' </summary>
    Private Sub txt_int_siparis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_siparis_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim siparisId As Long = 0
            Long.TryParse(txt_int_siparis_id.Text, siparisId)
            Dim sorgu1 As String = ""
            sorgu1 = "select siparisdetay_id,siparisbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from view_siparisdetay where 1=1 and siparisbaslik_id=" & siparisId & ""
            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(sorgu1)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub dgv_tbl_stokhareket_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub txt_nva_durumu_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_durumu.TextChanged

    End Sub

    ''' <summary>
    ''' Filters the current order's lines by item name prefix. Typing kal becomes like 'kal%', and
    ''' apostrophes are doubled to stay inside the SQL literal.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            Dim wildcard As String = "%"
            Dim siparisId As Long = 0
            Long.TryParse(txt_int_siparis_id.Text, siparisId)
            Dim sorgu As String = "select  siparisdetay_id,siparisbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_siparisdetay where siparisbaslik_id=" & siparisId & " and stokadi like '" & txtara.Text.Replace("'", "''") & wildcard & "'"
            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(sorgu)

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' The delivery note is handed off entirely to siparisirsaliyekaydet.
    ''' </summary>
    Private Sub btnirsaliye_Click(sender As Object, e As EventArgs) Handles btnirsaliye.Click
        siparisirsaliyekaydet()
    End Sub
End Class
