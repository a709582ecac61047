' Event handlers and helpers for an invoice entry form whose header, customer, item line and
' totals live in its text boxes and combo boxes. The picker buttons tell another form which box to
' fill by writing a tag into that form's secim box, then show it without waiting. temizle resets
' the form for a new invoice, getting the number from faturanoolustur and defaulting the customer
' id to 2. Changing the customer id box runs a customer lookup. Changing the slip id box reloads
' the grid of stock movements. Errors are caught and shown in lbluyari instead of stopping the
' form.
Partial Public Class frmhrkfaturaperakendesatis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Show returns at once, so the item fields below are cleared and set to defaults (movement id
    ''' -1, quantity 1, VAT option 2) while the stock list is still open. Whatever the user picks
    ''' there lands in freshly reset fields.
    ''' </summary>
    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click
        frmlststokgirisliste.secim.Text = "hizlisatisfaturasistokliste"
        frmlststokgirisliste.Show()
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
        frmlstcariliste.secim.Text = "hizlisatisfaturasicariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub
    ''' <summary>
    ''' Same tag-then-show pattern as the stock and customer pickers; the tag names which date box
    ''' the picker should fill.
    ''' </summary>
    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        frmtarihsaat.secim.Text = "hizlisatisfaturasifaturatarihi"
        frmtarihsaat.Show()
    End Sub

    Private Sub btnfiilisevktarih_Click(sender As Object, e As EventArgs) Handles btnfiilisevktarih.Click
        frmfiilisevktarih.secim.Text = "hizlisatisfaturasisevktarihi"
        frmfiilisevktarih.Show()
    End Sub
    ''' <summary>
    ''' Returns the highest existing number among invoices with faturaislemturu_id 3, plus one. The
    ''' numbers are compared as integers, so "9" is below "10".
    ''' </summary>
    Public Function faturanoolustur() As Object
        Dim faturano As Integer = 0
        Try
            Dim strsorgu As String = "select MAX(CONVERT(int,faturano)) AS faturano from tbl_fatura where faturaislemturu_id=3"
            _dataTable = _database.oku_tabloya(strsorgu)
            _dataRow = _dataTable.Rows(0)
            ' With no matching invoices, MAX gives NULL, which reads as DBNull and converts to an
            ' empty string, so numbering starts at 1.
            If String.IsNullOrEmpty(_dataRow("faturano").ToString) Then

                faturano = faturano + 1
            Else
                ' The aggregate query yields one row, so the loop runs once: a stored maximum of
                ' 41 gives 42.
                For Each drow As DataRow In _dataTable.Rows
                    faturano = CInt(drow("faturano")) + 1
                Next
            End If

            Return faturano

        Catch ex As Exception
            ' After an error the function falls through and returns Nothing, so a caller assigning
            ' it to a Text box gets an empty number.
            lbluyari.Text = ex.Message.ToString
        End Try
    End Function
    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        txt_nva_faturano.Text = faturanoolustur()
    End Sub
    ''' <summary>
    ''' Resets the whole form for a new invoice: ids go to -1, dates and time go to now, item fields
    ''' and totals go to blank or zero, and the combo boxes go to fixed defaults.
    ''' </summary>
    Public Sub temizle()
        txt_int_fatura_id.Text = -1
        txt_int_stokhareket_id.Text = -1
        txt_nva_faturano.Text = faturanoolustur()
        msk_dat_faturatarihi.Text = Now.ToShortDateString
        _database.tarihduzelt(msk_dat_faturatarihi)

        msk_dat_fiilisevktarihi.Text = Now.ToShortDateString

        _database.tarihduzelt(msk_dat_fiilisevktarihi)

        msk_dat_vadetarihi.Text = Now.ToShortDateString
        _database.tarihduzelt(msk_dat_vadetarihi)

        msk_dat_faturasaati.Text = Now.ToLongTimeString

        txt_nva_aciklama.Text = ""

        ' Clearing the customer id fires its TextChanged handler, which returns early on empty
        ' text.
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""


        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = 1
        ddl_int_birim_id.Text = ""
        txt_int_kdv.Text = 0
        txt_int_iskonto.Text = 0
        txt_mny_tutar.Text = ""

        txt_mny_toplamtutar.Text = 0
        txt_mny_birimfiyat.Text = 0
        txt_int_toplammiktar.Text = 0
        txt_mny_toplamiskonto.Text = 0
        txt_mny_toplamaratoplam.Text = 0
        txt_mny_toplamkdvtutari.Text = 0
        txt_mny_geneltoplam.Text = 0

        ddl_int_odeme.SelectedValue = 0
        ddl_int_odemeturu.SelectedValue = 0

        ' Setting 2 fires txt_int_cari_id_TextChanged, which looks up customer 2 and fills the
        ' code and name boxes cleared above.
        txt_int_cari_id.Text = 2
        ddl_int_kdvdahilharic_id.SelectedValue = 2
        ddl_int_depocikis_id.SelectedValue = 2
        ddl_int_odeme.SelectedValue = 3
        ddl_int_odemeturu.SelectedValue = 2


        txt_nva_barkod.Focus()
    End Sub
    ''' <summary>
    ''' Fills each combo box through _operationHelper with its list type. The SelectedValue defaults
    ''' set in temizle can only pick an item from whatever these lists contain.
    ''' </summary>
    Public Sub doldur()

        _operationHelper.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
        _operationHelper.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        _operationHelper.combo_doldur(ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        _operationHelper.combo_doldur(ddl_int_faturaislemturu_id, operator1.combotip.faturaislemturu, 0, 0)
        _operationHelper.combo_doldur(ddl_int_odeme, operator1.combotip.odeme, 0, 0)
        _operationHelper.combo_doldur(ddl_int_odemeturu, operator1.combotip.odemeturu, 0, 0)
        _operationHelper.combo_doldur(ddl_int_kdvdahilharic_id, operator1.combotip.VatInclusiveExclusive, 0, 0)
    End Sub

    Private Sub txt_int_fis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fis_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim strfaturalar As String = ""
            ' The OR is appended after "1=1 and fis_id=...". AND binds tighter than OR, so with
            ' slip 5 and invoice 12 the grid shows rows matching fis_id 5 or fatura_id 12. Empty
            ' or non-numeric text in either box makes CLng throw, and the grid keeps its previous
            ' rows.
            strfaturalar = strfaturalar & " or fatura_id=" & CLng(txt_int_fatura_id.Text)
            Dim strsorgu As String = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar " & _
            " from view_stokhareket where 1=1 and fis_id= " & CLng(txt_int_fis_id.Text) & strfaturalar
            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(strsorgu)

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub txt_int_stokhareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stokhareket_id.TextChanged

    End Sub

    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            ' Empty text means the box was cleared, so there is nothing to look up. Non-numeric
            ' text makes CLng throw. No matching customer makes Rows(0) throw. Either way the
            ' message is shown and the code and name boxes stay as they were.
            If Me.txt_int_cari_id.Text = "" Then Return
            Dim strsorgu As String = "select * from view_cari where cari_id=" & CLng(Me.txt_int_cari_id.Text)
            dtcari = _database.oku_tabloya(strsorgu)
            drcari = dtcari.Rows(0)
            If drcari("cari_id") IsNot Nothing Then
                ' The loop reuses the class-level drcari, so after it runs drcari holds the last
                ' row, and that row's code and name are the ones left in the boxes.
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
    ''' Line amount is quantity times unit price: 3 × 12.50 gives 37.50. The result is kept in the
    ''' shared tutari field and also returned. Discount and VAT are not applied here.
    ''' </summary>
    Public Function tutarihesapla()
        Dim miktar As Decimal = 0
        Dim birimfiyat As Decimal = 0

        If Not txt_int_miktar.Text = "" Then
            ' An empty box stays 0. Text that is not a number fails the implicit Decimal
            ' conversion and throws to the caller, since there is no Try here.
            miktar = Me.txt_int_miktar.Text
        End If
        If Not txt_mny_birimfiyat.Text = "" Then
            birimfiyat = Me.txt_mny_birimfiyat.Text
        End If

        tutari = miktar * birimfiyat
        Return tutari
    End Function

    ''' <summary>
    ''' Resets only the item line so another item can be entered on the same invoice, and puts the
    ''' cursor in the barcode box. Header, customer and totals are left as they are.
    ''' </summary>
    Private Sub btnyenistok_Click(sender As Object, e As EventArgs) Handles btnyenistok.Click
        txt_int_stokhareket_id.Text = -1
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = 1
        ddl_int_birim_id.Text = ""
        txt_int_kdv.Text = 0
        txt_mny_birimfiyat.Text = 0
        txt_int_iskonto.Text = 0
        txt_mny_tutar.Text = 0
        txt_nva_barkod.Focus()
    End Sub
End Class
