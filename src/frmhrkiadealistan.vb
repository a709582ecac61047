Option Strict Off
Imports System.Data.SqlClient
''' <summary>
''' Form for editing one tbl_iade header and its tbl_stokhareket line rows. The header id lives in
''' txt_int_iade_id and the line id in txt_int_stokhareket_id. A value of -1 in either box makes the
''' next save insert a row; any other value makes it update that row. Header totals are not kept in
''' memory: they are re-summed from the saved lines in the database after every line change.
''' </summary>
Public Class frmhrkiadealistan
    ''' <summary>
    ''' Used only by doldur to fill the combo boxes.
    ''' </summary>
    Dim opr1 As New operator1
    ''' <summary>
    ''' Database helper used for all reads (oku_tabloya), for new connections (CreateConnection) and
    ''' for tarihduzelt on the date boxes.
    ''' </summary>
    Dim vtb As New veritabani
    ''' <summary>
    ''' dt and dr are shared across the form. faturanoolustur, every toplam* function and
    ''' listebilgileriniaktar reassign them, so each call overwrites what the previous call left
    ''' there.
    ''' </summary>
    Dim dt, dtmalzeme, dtmalzemehareketdetay, dtcari, dtfisdetay, dtfaturabaslik As DataTable
    Dim dr, drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay, drfisdetay, drfaturabaslik As DataRow
    Dim girissaat, islemtarihim, uyari As String
    Dim sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    Dim taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, ddl_deg, faturano As Integer
    Dim birimfiyati, tutari, toplamtutar As Decimal
    Dim a As Integer = 1
    Dim faturaid As Integer = -1
    Dim odemetarih As Date
    ''' <summary>
    ''' txtara_TextChanged declares its own local str with the same "%" value, so the search query
    ''' uses the local and not this field.
    ''' </summary>
    Dim str As String = "%"
#Region "Fonksiyonlar"
    ''' <summary>
    ''' Sets the stock list form's secim text to this form's tag and shows that form. It then clears
    ''' the current line fields so a fresh line can be entered.
    ''' </summary>
    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click

        frmlststokgirisliste.secim.Text = "alistaniadestokliste"
        frmlststokgirisliste.Show()

        txt_int_stok_id.Text = ""
        ' -1 makes the next stokhareketekle insert a new line instead of updating a selected one.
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
        ' Kind 2 is the default. In stokhareketekle, 2 computes a VAT amount and adds it to
        ' geneltutar, while 3 stores VAT as 0.
        ddl_int_kdvdahilharic_id.SelectedValue = 2
        txt_int_miktar.Text = 1

    End Sub
    ''' <summary>
    ''' Tags the customer list form with this caller's secim text, shows it, and clears the customer
    ''' fields until a choice comes back.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click

        frmlstcariliste.secim.Text = "alistaniadecariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""

    End Sub
    ''' <summary>
    ''' The invoice date and the due date share one picker form; only the secim tag tells them
    ''' apart.
    ''' </summary>
    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        frmtarihsaat.secim.Text = "alistaniadefaturatarihi"
        frmtarihsaat.Show()
    End Sub
    Private Sub btnfiilisevktarih_Click(sender As Object, e As EventArgs) Handles btnfiilisevktarih.Click
        frmtarihsaat.secim.Text = "alistaniadevadetarihi"
        frmtarihsaat.Show()
    End Sub
    ''' <summary>
    ''' Proposes the next iadeno for records whose iadeislemturu_id is 2: it takes the highest
    ''' existing number plus one, or 1 when there is none. For example, a current maximum of 41
    ''' gives 42. When the query fails, the message goes to lbluyari and the function ends without a
    ''' value. The caller then receives Nothing, which leaves the number box empty, so verikontrol
    ''' refuses to save.
    ''' </summary>
    Public Function faturanoolustur()
        Dim yenino As Integer = 0
        Try

            ' CONVERT(int, ...) requires every matching iadeno to be numeric text; otherwise the
            ' query throws and the catch path runs.
            Dim sorguyeni As String = "select MAX(CONVERT(int,iadeno)) AS iadeno from tbl_iade where iadeislemturu_id=2"
            dt = vtb.oku_tabloya(sorguyeni)
            dr = dt.Rows(0)
            ' MAX over no rows still returns one row, holding NULL. DBNull.ToString gives "", so
            ' numbering starts at 1.
            If (String.IsNullOrEmpty(dr("iadeno").ToString)) Then
                yenino += 1
            Else
                ' The aggregate yields a single row, so this loop runs once.
                For Each drno As DataRow In dt.Rows
                    yenino = CInt(drno("iadeno")) + 1
                Next
            End If
            Return yenino
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            ' The message comparison only chooses between two exits, and neither returns a value.
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
                Exit Function
            End If
        End Try
    End Function
    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        txt_nva_faturano.Text = faturanoolustur()
    End Sub
    ''' <summary>
    ''' Puts the form into new-record state. Both ids become -1, so the next header save and the
    ''' next line save are inserts. Setting txt_int_iade_id also fires its TextChanged handler,
    ''' which rebinds the grid to iade_id -1.
    ''' </summary>
    Public Sub temizle()
        txt_int_iade_id.Text = -1
        txt_int_stokhareket_id.Text = -1
        ' Runs a database query, so the proposed number reflects records saved up to this moment.
        txt_nva_faturano.Text = faturanoolustur()
        ' The invoice date and the due date both start as today, written as short date text into
        ' the masked boxes.
        msk_dat_faturatarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_faturatarihi)
        msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_vadetarihi)
        ' Time of day as long time text; faturakaydet later sends it as a SqlDbType.Time
        ' parameter.
        msk_dat_faturasaati.Text = Now.ToLongTimeString
        txt_nva_aciklama.Text = ""
        ddl_int_kdvdahilharic_id.SelectedValue = 2
        txt_int_miktar.Text = 1
        ' Clearing the customer and stock ids fires their TextChanged lookups.
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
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
        ' 0 is the value verikontrol treats as "no depot chosen".
        ddl_int_depocikis_id.SelectedValue = 0
        ddl_int_odeme.SelectedValue = 0
        ddl_int_odemeturu.SelectedValue = 0
        txt_nva_barkod.Focus()
    End Sub
    ''' <summary>
    ''' Fills every combo box from opr1.combo_doldur by category. Load calls it before anything
    ''' else, so SelectedValue assignments elsewhere have lists to match against.
    ''' </summary>
    Public Sub doldur()

        'Hareket türü
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)

        'Birimler
        opr1.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)

        '-Depolar
        opr1.combo_doldur(ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)

        'Fatura işlem türü
        opr1.combo_doldur(ddl_int_faturaislemturu_id, operator1.combotip.iadeislemturu, 0, 0)

        opr1.combo_doldur(ddl_int_odeme, operator1.combotip.odeme, 0, 0)

        opr1.combo_doldur(ddl_int_odemeturu, operator1.combotip.odemeturu, 0, 0)

        'Kdv dahil/hariç
        opr1.combo_doldur(ddl_int_kdvdahilharic_id, operator1.combotip.VatInclusiveExclusive, 0, 0)
    End Sub

    Private Sub txt_int_fis_id_TextChanged(sender As Object, e As EventArgs)
        Try
            lbluyari.Text = ""
            Dim sorgu As String = ""
            sorgu &= "  iade_id=" & txt_int_iade_id.Text


            sorgu = "select stokhareket_id,iade_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1 and "
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sorgu)

        Catch ex As Exception
            lbluyari.Text = ex.Message
            Exit Sub

        End Try
        Exit Sub
    End Sub
    Private Sub txt_int_stokhareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stokhareket_id.TextChanged

    End Sub
    ''' <summary>
    ''' Looks up the chosen customer by id and shows its code and name. The id is concatenated into
    ''' the SQL as a bare number. If no row matches, Rows(0) throws and the message is shown in
    ''' lbluyari.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            Dim sql_cari As String = "select * from view_cari where cari_id=" & txt_int_cari_id.Text
            dtcari = vtb.oku_tabloya(sql_cari)
            drcari = dtcari.Rows(0)
            If Not drcari("cari_id") Is Nothing Then
                ' When several rows come back, the last one's code and name remain.
                For Each drcari In dtcari.Rows
                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")
                Next

            End If
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Line amount before discount and VAT: quantity × unit price. An empty box counts as 0. For
    ''' example, 3 × 12.50 gives 37.50. The text converts implicitly (Option Strict Off), so
    ''' non-numeric input throws to the caller. The result is also stored in the tutari field.
    ''' </summary>
    Public Function tutarihesapla()
        Dim miktar As Decimal = 0
        Dim birimfiyat As Decimal = 0
        If txt_int_miktar.Text <> "" Then
            miktar = txt_int_miktar.Text
        End If
        If txt_mny_birimfiyat.Text <> "" Then
            birimfiyat = txt_mny_birimfiyat.Text
        End If
        tutari = miktar * birimfiyat
        Return tutari
    End Function
    ''' <summary>
    ''' Clears only the line fields and sets the line id to -1, keeping the header, so the next add
    ''' appends a new line to the same record.
    ''' </summary>
    Private Sub btnyenistok_Click(sender As Object, e As EventArgs) Handles btnyenistok.Click
        Try
            txt_int_stokhareket_id.Text = -1
            txt_int_stok_id.Text = ""
            txt_nva_barkod.Text = ""
            ddl_int_kdvdahilharic_id.SelectedValue = 2
            txt_int_miktar.Text = 1
            txt_nva_stokkodu.Text = ""
            txt_nva_stokadi.Text = ""
            ddl_int_birim_id.Text = ""
            txt_int_kdv.Text = 0
            txt_mny_birimfiyat.Text = 0
            txt_int_iskonto.Text = 0
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message
            Exit Sub
        End Try
    End Sub
    Private Sub txt_nva_stokkodu_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_stokkodu.TextChanged
    End Sub
    Private Sub txt_nva_stokadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_stokadi.TextChanged
    End Sub
    Private Sub txt_nva_durumu_TextChanged(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Filters the grid to lines of the current record whose stokadi starts with the typed text.
    ''' Typing "ab" produces like 'ab%'. Quotes are doubled so they stay inside the SQL literal. A %
    ''' or _ typed by the user still acts as a wildcard.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try

            Dim str = "%"
            Dim sorgu As String = "select  stokhareket_id,iade_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where iade_id=" & txt_int_iade_id.Text & " and stokadi like '" & txtara.Text.Replace("'", "''") & str & "'"
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sorgu)
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Sum of tutar over the current record's saved lines. SUM over no rows returns NULL, which
    ''' becomes 0 here. This function overwrites the shared sql, dt and dr.
    ''' </summary>
    Public Function toplamtutarhesapla()
        Dim toplamtutar As Decimal
        sql = "SELECT SUM(tutar) AS ToplamTutar  FROM tbl_stokhareket WHERE iade_id=" & txt_int_iade_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        If Not IsDBNull(dr("ToplamTutar")) Then
            ' The aggregate returns one row, so this loop runs once and only re-reads the sum.
            For Each dr In dt.Rows
                toplamtutar = dr("ToplamTutar")
            Next
        Else
            toplamtutar = 0
        End If
        Return toplamtutar
    End Function

    Private Sub Label35_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmtbldepo.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmsbtbirim.Show()
    End Sub

    ''' <summary>
    ''' Total quantity across the record's lines. It follows the same NULL-to-0 rule as the other
    ''' sum functions.
    ''' </summary>
    Public Function toplammiktarhesapla()
        Dim malzememiktar As Decimal

        sql = "SELECT SUM(miktar) AS ToplamMiktar  FROM tbl_stokhareket WHERE iade_id=" & txt_int_iade_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        If Not IsDBNull(dr("ToplamMiktar")) Then
            For Each dr In dt.Rows
                malzememiktar = dr("ToplamMiktar")
            Next
        Else
            malzememiktar = 0
        End If
        Return malzememiktar
    End Function

    ''' <summary>
    ''' Sum of the stored line discount amounts. The column alias contains a Turkish dotted İ, and
    ''' the code reads it back with the same spelling.
    ''' </summary>
    Public Function toplamindirimhesapla()
        Dim toplamtutar As Decimal
        sql = "SELECT SUM(indirimtutari) AS Toplamİndirim  FROM tbl_stokhareket WHERE iade_id=" & txt_int_iade_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        If Not IsDBNull(dr("Toplamİndirim")) Then
            For Each dr In dt.Rows
                toplamtutar = dr("Toplamİndirim")
            Next
        Else
            toplamtutar = 0
        End If
        Return toplamtutar
    End Function

    ''' <summary>
    ''' Sum of the stored line VAT amounts. Lines saved with kdvdahilharic 3 contribute 0.
    ''' </summary>
    Public Function toplamkdvhesapla()
        Dim toplamtutar As Decimal
        sql = "SELECT SUM(kdvtutari) AS ToplamKdv  FROM  tbl_stokhareket WHERE iade_id=" & txt_int_iade_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        If Not IsDBNull(dr("ToplamKdv")) Then
            For Each dr In dt.Rows
                toplamtutar = dr("ToplamKdv")
            Next
        Else
            toplamtutar = 0
        End If
        Return toplamtutar
    End Function

    ''' <summary>
    ''' VAT on the undiscounted line amount: tutarihesapla × rate / 100. For example, 37.50 at 18
    ''' gives 6.75. With an empty rate box the result is 0.
    ''' </summary>
    Public Function CalculateVat()
        Dim kdv, kdvtutari As Decimal
        kdv = 0
        kdvtutari = 0
        If txt_int_kdv.Text <> "" Then
            kdv = txt_int_kdv.Text
            kdvtutari = (tutarihesapla() * kdv) / 100
        End If
        Return kdvtutari
    End Function

    ''' <summary>
    ''' Discount on the undiscounted line amount: tutarihesapla × rate / 100. For example, 37.50 at
    ''' 10 gives 3.75. With an empty rate box the result is 0.
    ''' </summary>
    Public Function indirimhesapla()
        Dim indirimtutari, indirim As Decimal
        indirim = 0
        indirimtutari = 0
        If txt_int_iskonto.Text <> "" Then
            indirim = txt_int_iskonto.Text
            indirimtutari = (tutarihesapla() * indirim) / 100
        End If
        Return indirimtutari
    End Function
    ''' <summary>
    ''' Checks the required fields in a fixed order and shows a message for the first one missing.
    ''' It returns True only when every check passes. On any early exit dgr is never set, so the
    ''' function returns Nothing, which the caller's "= True" test treats as false.
    ''' </summary>
    Public Function verikontrol()
        Dim dgr As Object
        ' Clearing lbluyari here lets btnstokekle later treat any non-empty lbluyari as an error
        ' raised during that click.
        lbluyari.Text = ""
        Dim kontrol As Boolean = False
        ' Compares against the text an empty date mask shows, meaning no date has been entered.
        If (msk_dat_faturatarihi.Text = "  .  .") Then
            MessageBox.Show("İade Tarihini Seçiniz")
            Exit Function
        ElseIf (txt_nva_faturano.Text = "") Then
            MessageBox.Show("İade Noyu giriniz")
            Exit Function
        ElseIf (ddl_int_depocikis_id.SelectedValue = 0) Then
            MessageBox.Show("Depo seçiniz")
            Exit Function
        ElseIf (txt_int_cari_id.Text = "") Then
            MessageBox.Show("Cari Seçiniz")
            Exit Function
        ElseIf (txt_int_stok_id.Text = "") Then
            MessageBox.Show("Stok Seçiniz")
            Exit Function
        ElseIf (txt_int_kdv.Text = "") Then
            MessageBox.Show("Kdvyi Giriniz")
            Exit Function
        ElseIf (txt_int_iskonto.Text = "") Then
            MessageBox.Show("İndirimi Giriniz")
            Exit Function
        ElseIf (txt_int_miktar.Text = "") Then
            MessageBox.Show("Miktarı giriniz")
            Exit Function
        ElseIf (txt_mny_birimfiyat.Text = "") Then
            MessageBox.Show("Birim fiyatı giriniz")
            Exit Function
        ElseIf ((ddl_int_depocikis_id.Text <> "") And (txt_int_stok_id.Text <> "") And (txt_int_cari_id.Text <> "") And (txt_int_miktar.Text <> "") And (txt_mny_birimfiyat.Text <> "")) Then
            kontrol = True
            dgr = kontrol
        End If
        Return dgr
    End Function
    ''' <summary>
    ''' Rebinds the grid to all lines of the current record. The filter fragment is built first and
    ''' appended after "where 1=1".
    ''' </summary>
    Public Sub stokhareketgöster()
        Try
            lbluyari.Text = ""
            Dim sorgu As String = ""
            sorgu &= " and iade_id=" & txt_int_iade_id.Text

            sorgu = "select stokhareket_id,iade_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1  " & sorgu
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sorgu)

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the grid the same way as stokhareketgöster. The add and remove flows call this
    ''' version.
    ''' </summary>
    Public Sub stokhareketgösterkdv()

        Try
            lbluyari.Text = ""
            Dim sorgu As String = ""
            sorgu &= " and iade_id=" & txt_int_iade_id.Text

            sorgu = "select stokhareket_id,iade_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1" & sorgu
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sorgu)

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Sum of the stored geneltutar values, which already include each line's VAT when that line
    ''' used kind 2.
    ''' </summary>
    Public Function toplamgeneltutarhesapla()
        Dim toplamtutar As Decimal
        sql = "SELECT SUM(geneltutar) AS ToplamGeneltutar  FROM tbl_stokhareket WHERE iade_id=" & txt_int_iade_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        If Not IsDBNull(dr("ToplamGeneltutar")) Then
            For Each dr In dt.Rows
                toplamtutar = dr("ToplamGeneltutar")
            Next
        Else
            toplamtutar = 0
        End If
        Return toplamtutar
    End Function

    ''' <summary>
    ''' Refreshes the footer boxes from the database sums, plus the current line's amount. The
    ''' subtotal is the total minus the discount, so two extra queries run. Add, remove and update
    ''' call it after changing lines and before the header is written. This order puts fresh totals
    ''' into tbl_iade.
    ''' </summary>
    Public Sub faturaaltbasliklariguncelle()
        txt_int_toplammiktar.Text = toplammiktarhesapla()
        txt_mny_tutar.Text = tutarihesapla()
        txt_mny_toplamtutar.Text = toplamtutarhesapla()
        txt_mny_toplamiskonto.Text = toplamindirimhesapla()
        ' Example: totals 100 and discounts 10 give a subtotal of 90.
        txt_mny_toplamaratoplam.Text = toplamtutarhesapla() - toplamindirimhesapla()
        txt_mny_toplamkdvtutari.Text = toplamkdvhesapla()
        txt_mny_geneltoplam.Text = toplamgeneltutarhesapla()
    End Sub

    ''' <summary>
    ''' Saves the line in the form: an insert when the line id is -1, otherwise an update of that
    ''' line. Stored amounts derive from the current fields. With 3 × 12.50 = 37.50, a 10% discount
    ''' (3.75) and 18% VAT (6.75), aratoplam is 33.75 and geneltutar is 40.50 with kind 2, or 33.75
    ''' with kind 3. The footer is refreshed afterwards.
    ''' </summary>
    Public Sub stokhareketekle()
        Try
            If txt_int_stokhareket_id.Text = -1 Then

                Dim kmtekleme As SqlCommand = New SqlCommand
                ' Each command gets its own connection. It is opened just before execution and
                ' closed in the Finally block.
                kmtekleme.Connection = vtb.CreateConnection()
                kmtekleme.CommandText = "set dateformat dmy insert into tbl_stokhareket(stok_id,depocikis_id,miktar,birimfiyat,hareket_id,tutar,iade_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar) values 
                (@stok_id,@depocikis_id,@miktar,@birimfiyat,@hareket_id,@tutar,@iade_id,@kdvdahilharic_id,@kdvorani,@indirimorani,@kdvtutari,@indirimtutari,@aratoplamtutari,@geneltutar)"
                kmtekleme.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                kmtekleme.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                kmtekleme.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                kmtekleme.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                kmtekleme.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                kmtekleme.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                ' The header must already exist, because the line is tied to the id in
                ' txt_int_iade_id. btnstokekle saves the header first for this reason.
                kmtekleme.Parameters.Add("@iade_id", SqlDbType.Int).Value = txt_int_iade_id.Text
                kmtekleme.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                kmtekleme.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                kmtekleme.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                ' @kdvtutari and @geneltutar are added only for kind 2 or kind 3. With any other
                ' kind the SQL names parameters that were never supplied, execution throws, and
                ' the message lands in lbluyari.
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    kmtekleme.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = CalculateVat()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    kmtekleme.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                kmtekleme.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                kmtekleme.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    kmtekleme.Parameters.Add("@geneltutar", SqlDbType.Float).Value = ((tutarihesapla() - indirimhesapla()) + CalculateVat())
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    kmtekleme.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla())
                End If
                kmtekleme.Connection.Open()
                Try
                    kmtekleme.ExecuteNonQuery()
                Finally
                    kmtekleme.Connection.Close()
                End Try

                faturaaltbasliklariguncelle()
            Else

                lbluyari.Text = ""
                Dim kmtguncelle As SqlCommand = New SqlCommand
                kmtguncelle.Connection = vtb.CreateConnection()
                kmtguncelle.CommandText = "set dateformat dmy update tbl_stokhareket set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,hareket_id=@hareket_id,tutar=@tutar,iade_id=@iade_id,kdvdahilharic_id=@kdvdahilharic_id,kdvorani=@kdvorani,
                indirimorani=@indirimorani,kdvtutari=@kdvtutari,indirimtutari=@indirimtutari,aratoplamtutari=@aratoplamtutari,geneltutar=@geneltutar where stokhareket_id=@stokhareket_id "
                ' Targets the line that listebilgileriniaktar loaded from the grid row.
                kmtguncelle.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = txt_int_stokhareket_id.Text
                kmtguncelle.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                kmtguncelle.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                kmtguncelle.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                kmtguncelle.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                kmtguncelle.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                kmtguncelle.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                kmtguncelle.Parameters.Add("@iade_id", SqlDbType.Int).Value = txt_int_iade_id.Text
                kmtguncelle.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                kmtguncelle.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                kmtguncelle.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    kmtguncelle.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = CalculateVat()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    kmtguncelle.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                kmtguncelle.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                kmtguncelle.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    kmtguncelle.Parameters.Add("@geneltutar", SqlDbType.Float).Value = ((tutarihesapla() - indirimhesapla()) + CalculateVat())
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    kmtguncelle.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla())
                End If
                kmtguncelle.Connection.Open()
                Try
                    kmtguncelle.ExecuteNonQuery()
                Finally
                    kmtguncelle.Connection.Close()
                End Try
                faturaaltbasliklariguncelle()
            End If
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Add flow. Validate, then save the header so a new record gets its identity. Stop if it is
    ''' still -1. Save the line, and stop if lbluyari shows an error. Then reset the line id, save
    ''' the header again with the recomputed totals, and reload the grid.
    ''' </summary>
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click
        Try
            If (verikontrol() = True) Then

                faturakaydet()
                ' The id stays -1 only if the header insert failed.
                If txt_int_iade_id.Text = -1 Then Exit Sub
                stokhareketekle()
                If lbluyari.Text <> "" Then Exit Sub
                ' Resetting to -1 means the next add inserts another line rather than overwriting
                ' the one just saved.
                txt_int_stokhareket_id.Text = -1
                ' The header now has an id, so this call takes the update path and writes the
                ' footer totals that stokhareketekle just refreshed.
                faturakaydet()
                stokhareketgösterkdv()


            End If
            ' Runs whether or not validation passed.
            frmlstfaturaliste.baslikgoster()
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the line in the grid's current row, using its stokhareket_id cell. If no row is
    ''' current, the error goes to lbluyari.
    ''' </summary>
    Public Sub stokhareketcikar()
        Try
            lbluyari.Text = ""
            Dim kmtcikar As SqlCommand = New SqlCommand
            kmtcikar.Connection = vtb.CreateConnection()
            kmtcikar.CommandText = "delete from tbl_stokhareket where stokhareket_id=@stokhareket_id"
            kmtcikar.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            kmtcikar.Connection.Open()
            kmtcikar.ExecuteNonQuery()
            kmtcikar.Connection.Close()
            frmlstfaturaliste.baslikgoster()
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Remove flow: delete the line, re-sum the footer, write the header with the new totals, then
    ''' reload the grid.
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
    ''' Runs an UPDATE that assigns each line of the current record the iade_id it already has, then
    ''' refreshes the footer sums.
    ''' </summary>
    Public Sub stokhareketguncelle()
        Try
            lbluyari.Text = ""
            Dim kmtguncelle As SqlCommand = New SqlCommand
            kmtguncelle.Connection = vtb.CreateConnection()
            kmtguncelle.CommandText = "set dateformat dmy update tbl_stokhareket set iade_id=@iade_id where iade_id=@iade_id"
            kmtguncelle.Parameters.Add("@iade_id", SqlDbType.Int).Value = txt_int_iade_id.Text
            kmtguncelle.Connection.Open()
            Try
                kmtguncelle.ExecuteNonQuery()
            Finally
                kmtguncelle.Connection.Close()
            End Try
            faturaaltbasliklariguncelle()
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Writes the header from the form. With id -1 it inserts and reads back SCOPE_IDENTITY into
    ''' txt_int_iade_id, which fires the grid reload for the new id. Otherwise it updates the row
    ''' with that id, including odeme_id and odemeturu_id, which the insert does not set. Errors go
    ''' to lbluyari, and callers check that label.
    ''' </summary>
    Public Sub faturakaydet()
        Try
            If txt_int_iade_id.Text = -1 Then
                lbluyari.Text = ""
                Dim frtekleme As SqlCommand = New SqlCommand
                frtekleme.Connection = vtb.CreateConnection()
                frtekleme.CommandText = "set dateformat dmy insert into tbl_iade(iadeno,iadetarihi,iadesaati,vadetarihi,depocikis_id,cari_id,aciklama,iadeislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,
                toplamkdvtutari,geneltoplam) values(@iadeno,@iadetarihi,@iadesaati,@vadetarihi,@depocikis_id,@cari_id,@aciklama,@iadeislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,
                @geneltoplam) select SCOPE_IDENTITY()"
                frtekleme.Parameters.Add("@iadeno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                frtekleme.Parameters.Add("@iadetarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
                frtekleme.Parameters.Add("@iadesaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                frtekleme.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                frtekleme.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                frtekleme.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                frtekleme.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                frtekleme.Parameters.Add("@iadeislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                ' On insert an empty total box is sent as 0. The update branch sends the box text
                ' unchanged.
                frtekleme.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = If(txt_int_toplammiktar.Text = "", CObj(0), txt_int_toplammiktar.Text)
                frtekleme.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = If(txt_mny_toplamtutar.Text = "", CObj(0), txt_mny_toplamtutar.Text)
                frtekleme.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = If(txt_mny_toplamiskonto.Text = "", CObj(0), txt_mny_toplamiskonto.Text)
                frtekleme.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = If(txt_mny_toplamaratoplam.Text = "", CObj(0), txt_mny_toplamaratoplam.Text)
                frtekleme.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = If(txt_mny_toplamkdvtutari.Text = "", CObj(0), txt_mny_toplamkdvtutari.Text)
                frtekleme.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = If(txt_mny_geneltoplam.Text = "", CObj(0), txt_mny_geneltoplam.Text)
                frtekleme.Connection.Open()
                Try
                    ' SCOPE_IDENTITY comes back as a decimal, so CInt converts it before it is
                    ' written to the text box.
                    txt_int_iade_id.Text = CInt(frtekleme.ExecuteScalar())
                Finally
                    frtekleme.Connection.Close()
                End Try

            Else

                Dim frtguncelle As SqlCommand = New SqlCommand
                frtguncelle.Connection = vtb.CreateConnection()
                frtguncelle.CommandText = "set dateformat dmy update tbl_iade set iadeno=@iadeno,iadetarihi=@iadetarihi,iadesaati=@iadesaati,vadetarihi=@vadetarihi,depocikis_id=@depocikis_id,cari_id=@cari_id,aciklama=@aciklama,
            iadeislemturu_id=@iadeislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam,odeme_id=@odeme_id,
            odemeturu_id=@odemeturu_id where iade_id=@iade_id "
                frtguncelle.Parameters.Add("@iade_id", SqlDbType.Int).Value = txt_int_iade_id.Text
                frtguncelle.Parameters.Add("@iadeno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                frtguncelle.Parameters.Add("@iadetarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
                frtguncelle.Parameters.Add("@iadesaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                frtguncelle.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                frtguncelle.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                frtguncelle.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                frtguncelle.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                frtguncelle.Parameters.Add("@iadeislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                frtguncelle.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                frtguncelle.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                frtguncelle.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                frtguncelle.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                frtguncelle.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                frtguncelle.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                frtguncelle.Parameters.Add("@odeme_id", SqlDbType.Int).Value = ddl_int_odeme.SelectedValue
                frtguncelle.Parameters.Add("@odemeturu_id", SqlDbType.Int).Value = ddl_int_odemeturu.SelectedValue
                frtguncelle.Connection.Open()
                Try
                    frtguncelle.ExecuteNonQuery()
                Finally
                    frtguncelle.Connection.Close()
                End Try

            End If
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Loads the clicked grid line, and then its header, into the form for editing. Assigning
    ''' txt_int_stok_id fires the stock lookup, which fills the code, name, VAT and price from
    ''' view_stok. The loop then overwrites those fields with the values saved on the line, so the
    ''' saved values win.
    ''' </summary>
    Public Sub listebilgileriniaktar()
        Try
            Dim sql As String
            Dim hareketrow As Integer = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            sql = "set dateformat dmy select * from view_stokhareket where stokhareket_id=" & hareketrow
            dt = vtb.oku_tabloya(sql)
            ' The first row is kept in dr so its iade_id can select the header after the loop.
            dr = dt.Rows(0)
            For Each satir As DataRow In dt.Rows
                txt_int_stokhareket_id.Text = satir("stokhareket_id").ToString
                ' Changing this id fires the handler that rebinds the grid to this record's lines.
                txt_int_iade_id.Text = satir("iade_id")
                txt_int_stok_id.Text = satir("stok_id").ToString
                ddl_int_hareket_id.SelectedValue = satir("hareket_id")
                txt_nva_stokkodu.Text = satir("stokkodu")
                txt_nva_stokadi.Text = satir("stokadi")
                txt_int_miktar.Text = satir("miktar")
                ddl_int_birim_id.SelectedValue = satir("birim_id")
                ddl_int_kdvdahilharic_id.SelectedValue = satir("kdvdahilharic_id")
                txt_mny_birimfiyat.Text = satir("birimfiyat")
                txt_mny_tutar.Text = satir("tutar")
                txt_int_kdv.Text = satir("kdvorani")
                txt_int_iskonto.Text = satir("indirimorani")
            Next
            ' The header query reuses the shared dt and dr, replacing the line row read above.
            sql = "set dateformat dmy select * from view_iade where iade_id=" & dr("iade_id").ToString
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each satir As DataRow In dt.Rows
                txt_int_iade_id.Text = satir("iade_id")
                txt_int_cari_id.Text = satir("cari_id").ToString
                txt_nva_faturano.Text = satir("iadeno")
                msk_dat_faturatarihi.Text = satir("iadetarihi")
                ' Date text of nine characters gets a leading zero to fill the ten-character mask,
                ' as happens with a one-digit day.
                If (msk_dat_faturatarihi.Text.Length = 9) Then
                    msk_dat_faturatarihi.Text = "0" & msk_dat_faturatarihi.Text
                End If
                msk_dat_faturasaati.Text = satir("iadesaati").ToString
                msk_dat_vadetarihi.Text = satir("vadetarihi")
                If (msk_dat_vadetarihi.Text.Length = 9) Then
                    msk_dat_vadetarihi.Text = "0" & msk_dat_vadetarihi.Text
                End If
                ddl_int_depocikis_id.SelectedValue = satir("depocikis_id")
                ddl_int_faturaislemturu_id.SelectedValue = satir("iadeislemturu_id")
                ddl_int_odeme.SelectedValue = satir("odeme_id")
                ddl_int_odemeturu.SelectedValue = satir("odemeturu_id")
                txt_mny_toplamtutar.Text = satir("toplamtutar")
                txt_mny_toplamiskonto.Text = satir("toplamiskonto")
                txt_mny_toplamaratoplam.Text = satir("toplamaratoplam")
                txt_mny_toplamkdvtutari.Text = satir("toplamkdvtutari")
                txt_mny_geneltoplam.Text = satir("geneltoplam")
                txt_nva_aciklama.Text = satir("aciklama")
                txt_int_toplammiktar.Text = satir("toplammiktar")
            Next
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            Exit Sub
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Combos are filled on load; the form's state is set only when temizle or a grid click runs.
    ''' </summary>
    Private Sub frmhrkalisfaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()

        Try
            lbluyari.Text = ""
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Starts a new record and re-enables adding lines.
    ''' </summary>
    Private Sub btnyenifatura_Click(sender As Object, e As EventArgs) Handles btnyenifatura.Click
        temizle()
        lbluyari.Text = ""
        btnstokekle.Enabled = True
    End Sub

    ''' <summary>
    ''' Resolves a typed barcode to a stock id. Only all-digit text is searched, because the barcode
    ''' is concatenated into the SQL unquoted. Setting txt_int_stok_id then triggers the full stock
    ''' lookup.
    ''' </summary>
    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged
        Try
            If txt_nva_barkod.Text <> "" AndAlso txt_nva_barkod.Text.All(AddressOf Char.IsDigit) Then
                Dim sorgumalzeme2 As String = "select * from view_stok where barkod=" & txt_nva_barkod.Text
                dtmalzeme = vtb.oku_tabloya(sorgumalzeme2)
                drmalzeme = dtmalzeme.Rows(0)
                If Not drmalzeme("stok_id") Is Nothing Then
                    For Each drmalzeme In dtmalzeme.Rows
                        txt_int_stok_id.Text = drmalzeme("stok_id")
                    Next
                End If
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Fills the line fields from the chosen stock item. The unit price depends on the record kind:
    ''' 2 takes alisfiyati, 3 takes satisfiyati, 1 clears the price, and any other kind leaves it
    ''' unchanged. Setting the barcode here re-runs the barcode lookup. That lookup writes back the
    ''' same stock id, and because the text does not change, no second event fires.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged


        Try
            If txt_int_stok_id.Text <> "" Then
                Dim sorgumalzeme As String = "select * from view_stok where stok_id=" & txt_int_stok_id.Text
                dtmalzeme = vtb.oku_tabloya(sorgumalzeme)
                drmalzeme = dtmalzeme.Rows(0)
                If Not drmalzeme("stok_id") Is Nothing Then
                    For Each drmalzeme In dtmalzeme.Rows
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
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Wired to txt_int_iade_id. Every change of the record id, including the -1 from temizle and
    ''' the identity from an insert, rebinds the grid to that record's lines.
    ''' </summary>
    Private Sub txt_int_fatura_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_iade_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim sorgu As String = ""
            sorgu &= "select stokhareket_id,iade_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from view_stokhareket where 1=1 and iade_id= " & txt_int_iade_id.Text


            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sorgu)
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Any cell click loads that row's line and header into the form.
    ''' </summary>
    Private Sub dgv_tbl_stokhareket_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellClick
        listebilgileriniaktar()

    End Sub

    ''' <summary>
    ''' Refreshes and shows the record list, then closes this form.
    ''' </summary>
    Private Sub btnfisliste_Click(sender As Object, e As EventArgs) Handles btnfisliste.Click
        frmlstiade.baslikgoster()
        frmlstiade.Show()

        Me.Close()

    End Sub
    ''' <summary>
    ''' Unconditional header update: the same statement and parameters as the update branch of
    ''' faturakaydet. It requires a saved id in txt_int_iade_id.
    ''' </summary>
    Public Sub faturaguncelle()
        Try
            lbluyari.Text = ""
            Dim frtguncelle As SqlCommand = New SqlCommand
            frtguncelle.Connection = vtb.CreateConnection()
            frtguncelle.CommandText = "set dateformat dmy update tbl_iade set iadeno=@iadeno,iadetarihi=@iadetarihi,iadesaati=@iadesaati,vadetarihi=@vadetarihi,depocikis_id=@depocikis_id,cari_id=@cari_id,aciklama=@aciklama,
            iadeislemturu_id=@iadeislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam,odeme_id=@odeme_id,
            odemeturu_id=@odemeturu_id where iade_id=@iade_id "
            frtguncelle.Parameters.Add("@iade_id", SqlDbType.Int).Value = txt_int_iade_id.Text
            frtguncelle.Parameters.Add("@iadeno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
            frtguncelle.Parameters.Add("@iadetarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
            frtguncelle.Parameters.Add("@iadesaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
            frtguncelle.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
            frtguncelle.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
            frtguncelle.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            frtguncelle.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
            frtguncelle.Parameters.Add("@iadeislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
            frtguncelle.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
            frtguncelle.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
            frtguncelle.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
            frtguncelle.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
            frtguncelle.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
            frtguncelle.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
            frtguncelle.Parameters.Add("@odeme_id", SqlDbType.Int).Value = ddl_int_odeme.SelectedValue
            frtguncelle.Parameters.Add("@odemeturu_id", SqlDbType.Int).Value = ddl_int_odemeturu.SelectedValue
            frtguncelle.Connection.Open()
            Try
                frtguncelle.ExecuteNonQuery()
            Finally
                frtguncelle.Connection.Close()
            End Try
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Save-and-close flow. faturakaydet inserts or updates the header and aborts on error.
    ''' faturaguncelle then writes the header again. stokhareketguncelle runs last and re-sums the
    ''' footer, so the header stores the totals that were shown before this click.
    ''' </summary>
    Private Sub btnfaturaguncelle_Click(sender As Object, e As EventArgs) Handles btnfaturaguncelle.Click


        lbluyari.Text = ""
        faturakaydet()
        If lbluyari.Text <> "" Then Exit Sub

        faturaguncelle()
        stokhareketguncelle()
        frmlstiade.baslikgoster()
        frmlstiade.Show()

        Me.Close()
    End Sub


End Class
