Imports System.Data.SqlClient
Partial Public Class frmhrkfaturaalis

    ''' <summary>
    ''' Used only by doldur, which calls combo_doldur once per dropdown with the control and a
    ''' combotip value.
    ''' </summary>
    Private opr1 As New operator1

    ''' <summary>
    ''' Every read in this form goes through vtb.oku_tabloya, which returns a DataTable, and every
    ''' write builds a SqlCommand on a connection from vtb.CreateConnection.
    ''' </summary>
    Dim vtb As New veritabani

    ''' <summary>
    ''' dt and dr are shared scratch fields: faturanoolustur, the five total functions and
    ''' listebilgileriniaktar each overwrite them, so their contents only hold for the method that
    ''' last set them.
    ''' </summary>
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
    Dim birimfiyati As Decimal
    Dim tutari As Decimal
    Dim toplamtutar As Decimal

    Dim a As Integer = 1
    Dim faturaid As Integer = -1
    Dim str As String = "%"
    Dim odemetarih As DateTime

    ''' <summary>
    ''' Clears the current line fields before the stock list opens, and sets txt_int_stokhareket_id
    ''' to -1 so the next stokhareketekle inserts a new row instead of updating the line last
    ''' clicked in the grid.
    ''' </summary>
    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click

        frmlststokgirisliste.secim.Text = "alisfaturasistokliste"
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
        ' Value 2 is the case in which stokhareketekle adds VAT on top of the discounted amount;
        ' with 3 it stores zero VAT.
        ddl_int_kdvdahilharic_id.SelectedValue = 2

    End Sub


    ''' <summary>
    ''' Empties the current account fields before the account list is shown, so a stale code or name
    ''' cannot stay next to a new account id.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "alisfaturasicariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""

    End Sub

    ''' <summary>
    ''' The marker string in secim.Text is set before Show, so the date form can see which field of
    ''' this form opened it.
    ''' </summary>
    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click

        frmtarihsaat.secim.Text = "alisfaturasifaturatarihi"
        frmtarihsaat.Show()

    End Sub
    ''' <summary>
    ''' Same pattern as the invoice date button, with its own marker for the shipping date.
    ''' </summary>
    Private Sub btnfiilisevktarih_Click(sender As Object, e As EventArgs) Handles PickShipDateButton.Click

        frmfiilisevktarih.secim.Text = "alisfaturasisevktarihi"
        frmfiilisevktarih.Show()

    End Sub
    ''' <summary>
    ''' Works out the next invoice number as the highest numeric faturano among invoices with
    ''' faturaislemturu_id 2, plus one; if the highest is 57, the result is 58. On an exception the
    ''' result is never assigned, so the untyped function returns Nothing and the message is shown
    ''' in lbluyari.
    ''' </summary>
    Function faturanoolustur()
        Dim x As Integer = 0
        Try
            Dim sqlcumle As String = "select MAX(CONVERT(int,faturano)) AS faturano from tbl_fatura where faturaislemturu_id=2"

            dt = vtb.oku_tabloya(sqlcumle)

            dr = dt.Rows(0)

            ' MAX over no matching rows still returns one row holding NULL, so ToString is empty
            ' and numbering starts at 1.
            If String.IsNullOrEmpty(dr("faturano").ToString) Then
                x += 1
            Else
                ' The aggregate query yields exactly one row, so this loop runs once and x is that
                ' row's value plus one.
                For Each drowx As DataRow In dt.Rows


                    x = CInt(drowx("faturano")) + 1
                Next
            End If

            faturanoolustur = x

        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString

        End Try
    End Function
    ''' <summary>
    ''' Only fills the box; the number is not reserved in the database until faturakaydet inserts
    ''' the invoice.
    ''' </summary>
    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        txt_nva_faturano.Text = faturanoolustur()


    End Sub
    ''' <summary>
    ''' Resets the form for a new invoice. The -1 in the invoice id and line id boxes is the marker
    ''' that makes faturakaydet and stokhareketekle insert rather than update. Writing
    ''' txt_int_fatura_id also fires its TextChanged handler, which reloads the grid.
    ''' </summary>
    Sub temizle()
        txt_int_fatura_id.Text = -1
        txt_int_stokhareket_id.Text = -1
        txt_nva_faturano.Text = faturanoolustur()
        msk_dat_faturatarihi.Text = Now.ToShortDateString
        ' A short date with a one-digit day gives a 9-character string such as "d.MM.yyyy"; a
        ' leading "0" makes it 10 characters, which is what the masked box expects.
        If msk_dat_faturatarihi.Text.Length = 9 Then
            msk_dat_faturatarihi.Text = "0" & msk_dat_faturatarihi.Text
        End If
        msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
        If msk_dat_fiilisevktarihi.Text.Length = 9 Then
            msk_dat_fiilisevktarihi.Text = "0" & msk_dat_fiilisevktarihi.Text
        End If
        msk_dat_vadetarihi.Text = Now.ToShortDateString
        If msk_dat_vadetarihi.Text.Length = 9 Then
            msk_dat_vadetarihi.Text = "0" & msk_dat_vadetarihi.Text
        End If
        ' The long time string is later sent as the Time parameter and, together with the date, as
        ' the invoice DateTime.
        msk_dat_faturasaati.Text = Now.ToLongTimeString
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
        txt_int_miktar.Text = ""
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
        ' SelectedValue 0 is the unselected state that verikontrol rejects for the warehouse.
        ddl_int_depogiris_id.SelectedValue = 0
        ddl_int_odeme.SelectedValue = 0
        ddl_int_odemeturu.SelectedValue = 0

        ' The barcode box gets focus so a scanned code goes straight into
        ' txt_nva_barkod_TextChanged.
        txt_nva_barkod.Focus()

    End Sub
    ''' <summary>
    ''' Fills the seven dropdowns from their lookup sources; it must run before any code sets
    ''' SelectedValue on them, so the form's Load handler calls it first.
    ''' </summary>
    Sub doldur()

        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
        opr1.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_faturaislemturu_id, operator1.combotip.faturaislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_odeme, operator1.combotip.odeme, 0, 0)
        opr1.combo_doldur(ddl_int_odemeturu, operator1.combotip.odemeturu, 0, 0)
        opr1.combo_doldur(ddl_int_kdvdahilharic_id, operator1.combotip.VatInclusiveExclusive, 0, 0)

    End Sub
    ''' <summary>
    ''' Shows the lines of the receipt whose id was just entered, together with the lines already on
    ''' the current invoice. For receipt 12 and invoice 40, the condition becomes "fis_id= 12 or
    ''' fatura_id=40".
    ''' </summary>
    Private Sub txt_int_fis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fis_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim str As String = ""

            str = str & " or fatura_id=" & txt_int_fatura_id.Text

            Dim sqlx As String = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1 and fis_id= " & txt_int_fis_id.Text & str

            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sqlx)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub txt_int_stokhareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stokhareket_id.TextChanged

    End Sub

    ''' <summary>
    ''' Looks up the chosen account and copies its code and name into the read-only boxes. When no
    ''' row matches, Rows(0) throws and the message lands in lbluyari.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            Dim sqlcari As String = "select * from view_cari where cari_id=" & txt_int_cari_id.Text

            dtcari = vtb.oku_tabloya(sqlcari)

            drcari = dtcari.Rows(0)

            If (IsNothing(drcari("cari_id"))) = False Then 'Nothing kontrolu

                For Each drowcari As DataRow In dtcari.Rows

                    drcari = drowcari

                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")

                Next
            End If

        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString

        End Try
    End Sub
    ''' <summary>
    ''' Line gross amount is quantity times unit price, read straight from the text boxes, with an
    ''' empty box counting as 0; 3 × 12.50 gives 37.50. Non-numeric text throws on the implicit
    ''' conversion, and the caller's Try block catches it.
    ''' </summary>
    Function tutarihesapla()

        Dim miktari As Decimal = 0
        Dim birimfiyati As Decimal = 0
        Dim tutari As Decimal = 0

        If txt_int_miktar.Text <> "" Then
            miktari = txt_int_miktar.Text
        End If

        If txt_mny_birimfiyat.Text <> "" Then

            birimfiyati = txt_mny_birimfiyat.Text
        End If
        tutari = miktari * birimfiyati

        tutarihesapla = tutari

    End Function

    ''' <summary>
    ''' Prepares the line fields for a new entry on the same invoice, and sets the line id to -1 so
    ''' the next add inserts.
    ''' </summary>
    Private Sub btnyenistok_Click(sender As Object, e As EventArgs) Handles btnyenistok.Click
        txt_int_stokhareket_id.Text = -1
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        ddl_int_kdvdahilharic_id.SelectedValue = 2
        txt_int_miktar.Text = 1
        ddl_int_birim_id.SelectedValue = 0
        txt_int_kdv.Text = 0
        txt_mny_birimfiyat.Text = 0
        txt_int_iskonto.Text = 0

    End Sub


    ''' <summary>
    ''' Filters the current invoice's lines by item name prefix. Single quotes are doubled so a name
    ''' such as O'Brien stays inside the SQL literal, and the trailing "%" turns the filter into a
    ''' starts-with match: "abc" becomes LIKE 'abc%'.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            Dim yz As String = "%"

            Dim sqlx As String = "select  stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where fatura_id=" & txt_int_fatura_id.Text & " and stokadi like '" & txtara.Text.Replace("'", "''") & yz & "'"

            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sqlx)

        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString

        End Try
    End Sub

    ''' <summary>
    ''' Shows the details of the entered order, plus the lines already on the current invoice, in
    ''' the same grid used for stock lines.
    ''' </summary>
    Private Sub txt_int_siparis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_siparis_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim str As String = ""

            str = str & " or fatura_id=" & txt_int_fatura_id.Text

            Dim sqlx As String = "select siparisdetay_id,siparisbaslik_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_siparisdetay where 1=1 and siparisbaslik_id= " & txt_int_siparis_id.Text & str

            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sqlx)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for a delivery note: its stock lines, or lines already on the current invoice.
    ''' </summary>
    Private Sub txt_int_irsaliye_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_irsaliye_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim str As String = ""

            str = str & " or fatura_id=" & txt_int_fatura_id.Text

            Dim sqlx As String = "select stokhareket_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1 and irsaliye_id= " & txt_int_irsaliye_id.Text & str

            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sqlx)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Sums tutar over every stored line of the current invoice. SUM over no rows returns one NULL
    ''' row, which becomes 0. The grid and text boxes are not used, so only saved lines count.
    ''' </summary>
    Function toplamtutarhesapla()

        sql = "SELECT SUM(tutar) AS ToplamTutar  FROM tbl_stokhareket WHERE fatura_id=" & txt_int_fatura_id.Text

        dt = vtb.oku_tabloya(sql)

        dr = dt.Rows(0)

        Dim toplamtutari As Decimal

        If IsDBNull(dr("ToplamTutar")) = True Then
            toplamtutari = 0
        Else

            For Each drowoo As DataRow In dt.Rows

                dr = drowoo

                toplamtutari = dr("ToplamTutar")

            Next
        End If
        toplamtutarhesapla = toplamtutari

    End Function

    ''' <summary>
    ''' Reuses the shared date form, with a marker string that tells it the due date is being
    ''' picked.
    ''' </summary>
    Private Sub btnvadetarihi_Click(sender As Object, e As EventArgs) Handles btnvadetarihi.Click
        frmtarihsaat.secim.Text = "alisfaturasivadetarihi"
        frmtarihsaat.Show()
    End Sub
    ''' <summary>
    ''' Same SUM-with-NULL-as-zero pattern, applied to quantities; the result feeds
    ''' txt_int_toplammiktar.
    ''' </summary>
    Function toplammiktarhesapla()

        sql = "SELECT SUM(miktar) AS ToplamMiktar  FROM tbl_stokhareket WHERE fatura_id=" & txt_int_fatura_id.Text

        dt = vtb.oku_tabloya(sql)

        dr = dt.Rows(0)

        Dim toplammiktar As Decimal

        If IsDBNull(dr("ToplamMiktar")) = True Then
            toplammiktar = 0
        Else

            For Each drowoo As DataRow In dt.Rows

                dr = drowoo

                toplammiktar = dr("ToplamMiktar")

            Next
        End If
        toplammiktarhesapla = toplammiktar

    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmtbldepo.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmsbtbirim.Show()
    End Sub

    ''' <summary>
    ''' The alias uses a dotted capital İ, and the dr lookup below must spell it the same way or the
    ''' column is not found.
    ''' </summary>
    Function toplamindirimhesapla()

        sql = "SELECT SUM(indirimtutari) AS Toplamİndirim  FROM tbl_stokhareket WHERE fatura_id=" & txt_int_fatura_id.Text

        dt = vtb.oku_tabloya(sql)

        dr = dt.Rows(0)

        Dim toplamiskonto As Decimal

        If IsDBNull(dr("Toplamİndirim")) = True Then
            toplamiskonto = 0
        Else

            For Each drowoo As DataRow In dt.Rows

                dr = drowoo

                toplamiskonto = dr("Toplamİndirim")

            Next
        End If
        toplamindirimhesapla = toplamiskonto

    End Function
    ''' <summary>
    ''' Same pattern for the stored VAT amounts. Lines saved with kdvdahilharic 3 carry 0 and add
    ''' nothing.
    ''' </summary>
    Function toplamkdvhesapla()

        sql = "SELECT SUM(kdvtutari) AS ToplamKdv  FROM  tbl_stokhareket WHERE fatura_id=" & txt_int_fatura_id.Text

        dt = vtb.oku_tabloya(sql)

        dr = dt.Rows(0)

        Dim toplamkdvtutari As Decimal

        If IsDBNull(dr("ToplamKdv")) = True Then
            toplamkdvtutari = 0
        Else

            For Each drowoo As DataRow In dt.Rows

                dr = drowoo

                toplamkdvtutari = dr("ToplamKdv")

            Next
        End If
        Return toplamkdvtutari

    End Function
    ''' <summary>
    ''' VAT is the rate percent of the gross amount from tutarihesapla, taken before any discount;
    ''' 37.50 at 18 gives 6.75. An empty rate box gives 0.
    ''' </summary>
    Function kdvhesapla()

        Dim kdvorani As Decimal = 0
        Dim kdvtutari As Decimal = 0

        If txt_int_kdv.Text <> "" Then
            kdvorani = txt_int_kdv.Text
            kdvtutari = (tutarihesapla() * kdvorani) / 100
        End If

        kdvhesapla = kdvtutari

    End Function
    ''' <summary>
    ''' Discount is the percent of the same gross amount; 37.50 at 10 gives 3.75. An empty box gives
    ''' 0.
    ''' </summary>
    Function indirimhesapla()

        Dim indirimorani As Decimal = 0
        Dim indirimtutari As Decimal = 0

        If txt_int_iskonto.Text <> "" Then
            indirimorani = txt_int_iskonto.Text
            indirimtutari = (tutarihesapla() * indirimorani) / 100
        End If

        indirimhesapla = indirimtutari

    End Function
    ''' <summary>
    ''' Checks the header and line fields in a fixed order and shows a message only for the first
    ''' one that is missing. It returns True only when every check passes. Otherwise sonuc stays
    ''' unassigned, and the caller's "= True" test on that Nothing evaluates to False.
    ''' </summary>
    Function verikontrol()

        lbluyari.Text = ""
        Dim sonuc
        Dim tamam As Boolean = False
        Dim str As String = ""

        ' "  .  ." is what the date mask shows when no digits have been entered.
        If msk_dat_faturatarihi.Text = "  .  ." Then
            MessageBox.Show("Fatura Tarihini Seçiniz")
        ElseIf txt_nva_faturano.Text = "" Then
            MessageBox.Show("Fatura Noyu giriniz")
        ElseIf ddl_int_depogiris_id.SelectedValue = 0 Then
            MessageBox.Show("Depo seçiniz")
        ElseIf txt_int_cari_id.Text = "" Then
            MessageBox.Show("Cari Seçiniz")
        ElseIf txt_int_stok_id.Text = "" Then
            MessageBox.Show("Stok Seçiniz")
        ElseIf txt_int_kdv.Text = "" Then
            MessageBox.Show("Kdvyi Giriniz")
        ElseIf txt_int_iskonto.Text = "" Then
            MessageBox.Show("İndirimi Giriniz")
        ElseIf txt_int_miktar.Text = "" Then
            MessageBox.Show("Miktarı giriniz")
        ElseIf txt_mny_birimfiyat.Text = "" Then
            MessageBox.Show("Birim fiyatı giriniz")

        ElseIf ddl_int_depogiris_id.Text <> "" And txt_int_stok_id.Text <> "" And txt_int_cari_id.Text <> "" And txt_int_miktar.Text <> "" And txt_mny_birimfiyat.Text <> "" Then
            tamam = True
            sonuc = tamam
        End If

        verikontrol = sonuc


    End Function
    ''' <summary>
    ''' Lists the current invoice's lines that are not attached to any receipt, because of the
    ''' fis_id is NULL condition.
    ''' </summary>
    Sub stokhareketgöster()
        Try
            lbluyari.Text = ""
            Dim str As String = ""

            str = str & " and fatura_id=" & txt_int_fatura_id.Text

            Dim sqlx As String = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1 and fis_id is NULL" & str

            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sqlx)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Grid refresh used after lines are added or removed. It matches lines of the entered receipt,
    ''' the current invoice, or the entered delivery note; for receipt 12, invoice 40 and note 7 the
    ''' condition is "fis_id= 12 or fatura_id=40 or irsaliye_id=7".
    ''' </summary>
    Sub stokhareketgösterkdv()
        Try
            lbluyari.Text = ""
            Dim str As String = ""

            str = str & " or fatura_id=" & txt_int_fatura_id.Text

            str = str & " or irsaliye_id=" & txt_int_irsaliye_id.Text

            Dim sqlx As String = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1 and fis_id= " & txt_int_fis_id.Text & str

            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sqlx)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Sums the stored grand totals of the invoice's lines. Because each line's geneltutar already
    ''' includes VAT when kdvdahilharic is 2, this is the invoice grand total.
    ''' </summary>
    Function toplamgeneltutarhesapla()

        sql = "SELECT SUM(geneltutar) AS ToplamGeneltutar  FROM tbl_stokhareket WHERE fatura_id=" & txt_int_fatura_id.Text

        dt = vtb.oku_tabloya(sql)

        dr = dt.Rows(0)

        Dim toplamgeneltutari As Decimal

        If IsDBNull(dr("ToplamGeneltutar")) = True Then
            toplamgeneltutari = 0
        Else

            For Each drowoo As DataRow In dt.Rows

                dr = drowoo

                toplamgeneltutari = dr("ToplamGeneltutar")

            Next
        End If
        toplamgeneltutarhesapla = toplamgeneltutari

    End Function
    ''' <summary>
    ''' Refreshes the footer totals from the saved lines, so it has to run after a line is written
    ''' and before faturakaydet stores the totals in the header. Subtotal is total minus discount:
    ''' 100 − 10 = 90. Each call issues its own query, so the total and discount sums are each read
    ''' twice.
    ''' </summary>
    Sub faturaaltbasliklariguncelle()
        txt_int_toplammiktar.Text = toplammiktarhesapla()
        txt_mny_tutar.Text = tutarihesapla()
        txt_mny_toplamtutar.Text = toplamtutarhesapla()
        txt_mny_toplamiskonto.Text = toplamindirimhesapla()
        txt_mny_toplamaratoplam.Text = toplamtutarhesapla() - toplamindirimhesapla()
        txt_mny_toplamkdvtutari.Text = toplamkdvhesapla()
        txt_mny_geneltoplam.Text = toplamgeneltutarhesapla()


    End Sub
    Sub stokhareketekle()
        Try

            ' CDbl reads the id text, so "-1" is the new-line marker, and empty or non-numeric
            ' text throws into the Catch.
            If CDbl(txt_int_stokhareket_id.Text) = -1 Then
                Dim cmd As New SqlCommand

                ' Each command gets its own connection, opened just before execution and closed in
                ' the Finally block.
                cmd.Connection = vtb.CreateConnection()

                cmd.CommandText = ("set dateformat dmy insert into tbl_stokhareket(stok_id,depocikis_id,miktar,birimfiyat,hareket_id,tutar,fatura_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar) values 
                (@stok_id,@depocikis_id,@miktar,@birimfiyat,@hareket_id,@tutar,@fatura_id,@kdvdahilharic_id,@kdvorani,@indirimorani,@kdvtutari,@indirimtutari,@aratoplamtutari,@geneltutar)")

                ' The warehouse dropdown value is stored in the depocikis_id column, and fatura_id
                ' comes from the header, so faturakaydet must already have set a real invoice id.
                cmd.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                cmd.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                cmd.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                cmd.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                cmd.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                cmd.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
                cmd.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                cmd.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                cmd.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                If (ddl_int_kdvdahilharic_id.SelectedValue = 2) Then
                    cmd.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If (ddl_int_kdvdahilharic_id.SelectedValue = 3) Then
                    cmd.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                cmd.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                cmd.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If (ddl_int_kdvdahilharic_id.SelectedValue = 2) Then
                    cmd.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla()) + kdvhesapla()
                End If
                If (ddl_int_kdvdahilharic_id.SelectedValue = 3) Then
                    cmd.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla())
                End If

                cmd.Connection.Open()
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Connection.Close()
                End Try

                ' Refreshes the footer right after the write, so the new row is included in the
                ' sums.
                faturaaltbasliklariguncelle()

            Else
                lbluyari.Text = ""

                Dim cmd As New SqlCommand

                cmd.Connection = vtb.CreateConnection()

                ' Rewrites every column of the row whose id is in txt_int_stokhareket_id,
                ' including fatura_id, with freshly computed amounts.
                cmd.CommandText = ("set dateformat dmy update tbl_stokhareket set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,hareket_id=@hareket_id,tutar=@tutar,fatura_id=@fatura_id,kdvdahilharic_id=@kdvdahilharic_id,kdvorani=@kdvorani,
                indirimorani=@indirimorani,kdvtutari=@kdvtutari,indirimtutari=@indirimtutari,aratoplamtutari=@aratoplamtutari,geneltutar=@geneltutar where stokhareket_id=" & txt_int_stokhareket_id.Text & " ")

                cmd.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                cmd.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text

                cmd.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                cmd.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue

                cmd.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                cmd.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
                cmd.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                cmd.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                cmd.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                If (ddl_int_kdvdahilharic_id.SelectedValue = 2) Then
                    cmd.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If (ddl_int_kdvdahilharic_id.SelectedValue = 3) Then
                    cmd.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                cmd.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                cmd.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If (ddl_int_kdvdahilharic_id.SelectedValue = 2) Then
                    cmd.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla()) + kdvhesapla()
                End If
                If (ddl_int_kdvdahilharic_id.SelectedValue = 3) Then
                    cmd.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla())
                End If


                cmd.Connection.Open()
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Connection.Close()
                End Try
                faturaaltbasliklariguncelle()
            End If
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString

        End Try
    End Sub
    ''' <summary>
    ''' Order matters here. verikontrol clears lbluyari and validates the input. The first
    ''' faturakaydet inserts the header on the first line and captures its id, so the line can carry
    ''' fatura_id. stokhareketekle writes the line and refreshes the totals. The line id then goes
    ''' back to -1, so the next add is an insert. The second faturakaydet takes the update branch
    ''' and stores the new totals in the header.
    ''' </summary>
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click

        Try

            If verikontrol() = True Then

                faturakaydet()
                stokhareketekle()
                ' A non-empty label means one of the earlier writes caught an exception, so the
                ' header is not saved again with incomplete totals.
                If lbluyari.Text <> "" Then Exit Sub
                txt_int_stokhareket_id.Text = -1
                faturakaydet()
                stokhareketgösterkdv()
            End If

            ' Refreshes the header list on the invoice list form even when validation fails.
            frmlstfaturaliste.baslikgoster()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the line under the grid's current row, using the id in its stokhareket_id cell. With
    ''' no current row, CurrentRow is Nothing, and the exception is shown in lbluyari.
    ''' </summary>
    Sub stokhareketcikar()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = ("delete from tbl_stokhareket where stokhareket_id=@stokhareket_id")
            cmd.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            frmlstfaturaliste.baslikgoster()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' After the delete, the totals are recomputed before faturakaydet, so the header stores the
    ''' sums without the removed line. The line id is reset so the editing fields no longer point at
    ''' the deleted row.
    ''' </summary>
    Private Sub btnstokcikar_Click(sender As Object, e As EventArgs) Handles btnstokcikar.Click
        stokhareketcikar()
        faturaaltbasliklariguncelle()
        txt_int_stokhareket_id.Text = -1
        faturakaydet()
        stokhareketgösterkdv()
        frmlstfaturaliste.baslikgoster()
    End Sub
    ''' <summary>
    ''' Moves every line of the entered receipt onto the current invoice by setting its fatura_id,
    ''' then recomputes the footer so it includes them.
    ''' </summary>
    Sub stokhareketguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = ("set dateformat dmy update tbl_stokhareket set fatura_id=@fatura_id where fis_id=" & txt_int_fis_id.Text & "")
            cmd.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            faturaaltbasliklariguncelle()
        Catch ex As Exception

            lbluyari.Text = ex.Message

        End Try
    End Sub

    ''' <summary>
    ''' Same relinking for the lines of the entered delivery note.
    ''' </summary>
    Sub stokhareketirsaliyeguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = ("set dateformat dmy update tbl_stokhareket set fatura_id=@fatura_id where irsaliye_id=" & txt_int_irsaliye_id.Text & "")
            cmd.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            faturaaltbasliklariguncelle()
        Catch ex As Exception

            lbluyari.Text = ex.Message

        End Try
    End Sub
    ''' <summary>
    ''' Saves the invoice header, inserting when the id box holds -1 and updating otherwise. Totals
    ''' are taken from the footer boxes, so faturaaltbasliklariguncelle must have run first for them
    ''' to match the lines. The insert returns the new key through SCOPE_IDENTITY in the same batch.
    ''' </summary>
    Sub faturakaydet()

        Try
            If CDbl(txt_int_fatura_id.Text) = -1 Then

                lbluyari.Text = ""

                Dim cmd As New SqlCommand

                cmd.Connection = vtb.CreateConnection()

                cmd.CommandText = ("set dateformat dmy insert into tbl_fatura(faturano,durumu,faturatarihi,faturasaati,vadetarihi,sevktarihi,depogiris_id,cari_id,aciklama,faturaislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,
                toplamkdvtutari,geneltoplam) values(@faturano,@durumu,@faturatarihi,@faturasaati,@vadetarihi,@sevktarihi,@depogiris_id,@cari_id,@aciklama,@faturaislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,
                @geneltoplam) select SCOPE_IDENTITY()")

                cmd.Parameters.Add("@faturano", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                cmd.Parameters.Add("@durumu", SqlDbType.Char).Value = txt_nva_durumu.Text
                ' On insert, the DateTime column gets the date and time joined with a space, for
                ' example "dd.MM.yyyy HH:mm:ss". The "set dateformat dmy" prefix makes SQL Server
                ' read the date part as day first.
                cmd.Parameters.Add("@faturatarihi", SqlDbType.DateTime).Value = msk_dat_faturatarihi.Text & " " & msk_dat_faturasaati.Text
                cmd.Parameters.Add("@faturasaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                cmd.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                cmd.Parameters.Add("@sevktarihi", SqlDbType.Date).Value = msk_dat_fiilisevktarihi.Text
                cmd.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                cmd.Parameters.Add("@faturaislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text

                cmd.Connection.Open()

                Try
                    ' SCOPE_IDENTITY comes back as a decimal, and CInt converts it. Writing the id
                    ' into the box turns later calls into updates and also fires
                    ' txt_int_fatura_id_TextChanged, which reloads the grid.
                    txt_int_fatura_id.Text = CInt(cmd.ExecuteScalar)
                Finally
                    cmd.Connection.Close()
                End Try

            Else
                lbluyari.Text = ""

                Dim cmd As New SqlCommand

                cmd.Connection = vtb.CreateConnection()

                cmd.CommandText = ("set dateformat dmy update tbl_fatura set faturano=@faturano,faturatarihi=@faturatarihi,faturasaati=@faturasaati,vadetarihi=@vadetarihi,sevktarihi=@sevktarihi,depogiris_id=@depogiris_id,cari_id=@cari_id,aciklama=@aciklama,
                faturaislemturu_id=@faturaislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam
                where fatura_id=" & txt_int_fatura_id.Text & " ")

                cmd.Parameters.Add("@faturano", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                ' The update branch sends only the date, as a Date parameter, so the time part set
                ' on insert is not rewritten here.
                cmd.Parameters.Add("@faturatarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
                cmd.Parameters.Add("@faturasaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                cmd.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                cmd.Parameters.Add("@sevktarihi", SqlDbType.Date).Value = msk_dat_fiilisevktarihi.Text
                cmd.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                cmd.Parameters.Add("@faturaislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text

                cmd.Connection.Open()
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Connection.Close()
                End Try
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Loads the clicked line back into the editing fields and sets its id, so the next
    ''' stokhareketekle updates that row. Setting txt_int_stok_id fires its handler, which
    ''' overwrites VAT and unit price from the stock card. Because kdvorani and birimfiyat are
    ''' assigned afterwards, the line's stored values win.
    ''' </summary>
    Sub listebilgileriniaktar()

        Try
            Dim referanssecilen As Integer = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            Dim sqlstokhareket As String = "select * from view_stokhareket where stokhareket_id=" & referanssecilen

            dt = vtb.oku_tabloya(sqlstokhareket)

            dr = dt.Rows(0)

            For Each drowx As DataRow In dt.Rows

                txt_int_stokhareket_id.Text = drowx("stokhareket_id").ToString()
                txt_int_stok_id.Text = drowx("stok_id").ToString()
                ddl_int_hareket_id.SelectedValue = drowx("hareket_id")
                txt_nva_stokkodu.Text = drowx("stokkodu")
                txt_nva_stokadi.Text = drowx("stokadi")
                txt_int_miktar.Text = drowx("miktar")
                ddl_int_birim_id.SelectedValue = drowx("birim_id")
                ddl_int_kdvdahilharic_id.SelectedValue = drowx("kdvdahilharic_id")
                txt_mny_birimfiyat.Text = drowx("birimfiyat")
                txt_mny_tutar.Text = drowx("tutar")
                txt_int_kdv.Text = drowx("kdvorani")
                txt_int_iskonto.Text = drowx("indirimorani")


            Next
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString

        End Try
    End Sub

    ''' <summary>
    ''' Only fills the dropdowns; the id boxes keep whatever the designer or the opening form put in
    ''' them until temizle runs.
    ''' </summary>
    Private Sub frmhrkalisfaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            doldur()
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub

    ''' <summary>
    ''' Starts a blank invoice and re-enables adding lines.
    ''' </summary>
    Private Sub btnyenifatura_Click(sender As Object, e As EventArgs) Handles btnyenifatura.Click
        temizle()
        lbluyari.Text = ""
        btnstokekle.Enabled = True

    End Sub


    ''' <summary>
    ''' Continues only for an all-digit barcode, since the value goes into the SQL unquoted. An
    ''' empty box also passes, because All over no characters is True. A match writes stok_id into
    ''' its box, whose handler then loads the rest of the item.
    ''' </summary>
    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged
        Try

            If Not txt_nva_barkod.Text.All(AddressOf Char.IsDigit) Then Exit Sub

            Dim sql As String = "select * from view_stok where barkod=" & txt_nva_barkod.Text

            dtmalzeme = vtb.oku_tabloya(sql)

            drmalzeme = dtmalzeme.Rows(0)

            If (IsNothing(drmalzeme("stok_id"))) = False Then 'Nothing kontrolu

                For Each drowmalzeme As DataRow In dtmalzeme.Rows
                    drmalzeme = drowmalzeme
                    txt_int_stok_id.Text = drmalzeme("stok_id")
                Next

            End If

        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString

        End Try
    End Sub

    ''' <summary>
    ''' Fills the item fields from the stock card. The unit price depends on the invoice type: 2
    ''' takes alisfiyati, 3 takes satisfiyati, and 1 blanks it. Any other type leaves the price as
    ''' it was.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Try

            Dim sqlmalzeme As String = "select * from view_stok where stok_id=" & txt_int_stok_id.Text

            dtmalzeme = vtb.oku_tabloya(sqlmalzeme)

            drmalzeme = dtmalzeme.Rows(0)

            If (IsNothing(drmalzeme("stok_id"))) = False Then 'Nothing kontrolu

                For Each drowmalzeme As DataRow In dtmalzeme.Rows

                    drmalzeme = drowmalzeme

                    txt_nva_stokkodu.Text = drmalzeme("stokkodu")
                    txt_nva_stokadi.Text = drmalzeme("stokadi")
                    txt_nva_barkod.Text = drmalzeme("barkod")
                    txt_int_kdv.Text = drmalzeme("kdv")
                    ddl_int_birim_id.SelectedValue = drmalzeme("birim_id")
                    Select Case ddl_int_faturaislemturu_id.SelectedValue
                        Case 2
                            txt_mny_birimfiyat.Text = drmalzeme("alisfiyati")
                        Case 3
                            txt_mny_birimfiyat.Text = drmalzeme("satisfiyati")
                        Case 1
                            txt_mny_birimfiyat.Text = ""
                    End Select

                Next
            End If

        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString

        End Try
    End Sub
    ''' <summary>
    ''' Runs whenever the invoice id changes, for example after temizle sets -1 or faturakaydet
    ''' stores a new id. It shows the entered receipt's lines or the invoice's lines; the string
    ''' first holds the OR clause and is then reused for the full query.
    ''' </summary>
    Private Sub txt_int_fatura_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fatura_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim str As String = ""

            str = str & " or fatura_id=" & txt_int_fatura_id.Text & ""
            str = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar " &
                "from view_stokhareket where 1=1 and fis_id= " & txt_int_fis_id.Text & str

            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(str)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Any cell click, header row included, loads the current row into the editing fields.
    ''' </summary>
    Private Sub dgv_tbl_stokhareket_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellClick
        listebilgileriniaktar()
    End Sub


    ''' <summary>
    ''' The list header is refreshed before the form is shown and this form closes.
    ''' </summary>
    Private Sub btnfisliste_Click(sender As Object, e As EventArgs) Handles btnfisliste.Click
        frmlstfaturaliste.baslikgoster()
        frmlstfaturaliste.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Same header update as faturakaydet's update branch, plus the two payment dropdowns. It needs
    ''' a real invoice id already in the box, because the id is written straight into the WHERE
    ''' clause.
    ''' </summary>
    Sub faturaguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = ("set dateformat dmy update tbl_fatura set faturano=@faturano,faturatarihi=@faturatarihi,faturasaati=@faturasaati,vadetarihi=@vadetarihi,sevktarihi=@sevktarihi,depogiris_id=@depogiris_id,cari_id=@cari_id,aciklama=@aciklama,
            faturaislemturu_id=@faturaislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam,odeme_id=@odeme_id,
            odemeturu_id=@odemeturu_id where fatura_id=" & txt_int_fatura_id.Text & " ")
            cmd.Parameters.Add("@faturano", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
            cmd.Parameters.Add("@faturatarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
            cmd.Parameters.Add("@faturasaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
            cmd.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
            cmd.Parameters.Add("@sevktarihi", SqlDbType.Date).Value = msk_dat_fiilisevktarihi.Text
            cmd.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
            cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
            cmd.Parameters.Add("@faturaislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
            cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
            cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
            cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
            cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
            cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
            cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
            cmd.Parameters.Add("@odeme_id", SqlDbType.Int).Value = ddl_int_odeme.SelectedValue
            cmd.Parameters.Add("@odemeturu_id", SqlDbType.Int).Value = ddl_int_odemeturu.SelectedValue

            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try

        Catch ex As Exception

            lbluyari.Text = ex.Message

        End Try
    End Sub
    ''' <summary>
    ''' faturakaydet runs first so a new invoice gets its id before the rest. The chain stops if it
    ''' wrote an error. faturaguncelle then adds the payment fields, delivery note and receipt lines
    ''' are relinked to this invoice, and the list form is shown before this form closes.
    ''' </summary>
    Private Sub btnfaturaguncelle_Click(sender As Object, e As EventArgs) Handles btnfaturaguncelle.Click
        faturakaydet()
        If lbluyari.Text <> "" Then Exit Sub
        faturaguncelle()
        ' The text is compared with -1 numerically, so the delivery note relink is skipped only
        ' while the box holds the -1 marker.
        If txt_int_irsaliye_id.Text <> -1 Then
            stokhareketirsaliyeguncelle()
        End If
        stokhareketguncelle()
        frmlstfaturaliste.baslikgoster()
        frmlstfaturaliste.Show()
        Me.Close()
    End Sub

End Class
