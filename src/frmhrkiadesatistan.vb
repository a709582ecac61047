''' <summary>
''' Edits one header row in tbl_iade together with its line rows in tbl_stokhareket, and proposes
''' header numbers from the iadeislemturu_id 3 rows of tbl_iade. Two text boxes decide insert versus
''' update: txt_int_iade_id and txt_int_stokhareket_id hold -1 for a new record and the stored key
''' otherwise. Adding a line first saves the header to get its key, then writes the line, re-sums
''' all of that header's lines from the database into the footer boxes, and saves the header again
''' with those totals. TextChanged handlers chain lookups, so assigning a key box reloads the grid
''' or refills the stock and account fields.
''' </summary>
Public Class frmhrkiadesatistan
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    ''' <summary>
    ''' dt and dr are shared scratch for the number and total functions below; each call replaces
    ''' whatever the previous call left in them.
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
    Dim odemetarih As Date

    ''' <summary>
    ''' Puts a selector text into the stock list form's secim box before showing it. It then resets
    ''' the line fields to a new-line state: line key -1, quantity 1, rates and price 0, and
    ''' kdvdahilharic 2, the value for which stokhareketekle computes VAT and adds it to the line
    ''' total.
    ''' </summary>
    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click
        frmlststokgirisliste.secim.Text = "satistaniadestokliste"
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
    ''' <summary>
    ''' Same pattern for the account list: writes a selector text into its secim box and clears the
    ''' three account fields before a new choice is made.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "satistaniadecariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub
    ''' <summary>
    ''' Both date buttons open the same frmtarihsaat form and differ only in the text placed in its
    ''' secim box.
    ''' </summary>
    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        frmtarihsaat.secim.Text = "satistaniadefaturatarihi"
        frmtarihsaat.Show()
    End Sub
    Private Sub btnfiilisevktarih_Click(sender As Object, e As EventArgs) Handles btnfiilisevktarih.Click
        frmtarihsaat.secim.Text = "satistaniadevadetarihi"
        frmtarihsaat.Show()
    End Sub
    ''' <summary>
    ''' Proposes the next header number. Every iadeno of iadeislemturu_id 3 is converted to int and
    ''' the largest plus one is returned. MAX over no rows yields one NULL row, and its empty string
    ''' result gives 1. Example: stored numbers 7, 41 and 12 give 42. An error from the query, such
    ''' as an iadeno that CONVERT cannot turn into int, puts its message in lbluyari.
    ''' </summary>
    Function faturanoolustur()

        ' This local hides the class field of the same name, and only the local is returned.
        Dim faturano As Integer = 0
        Try

            Dim sql As String = "select MAX(CONVERT(int,iadeno)) AS iadeno from tbl_iade where iadeislemturu_id=3"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr("iadeno").ToString) Then
                faturano = faturano + 1
            Else
                ' An aggregate without GROUP BY returns exactly one row, so this loop runs once.
                For Each drsatir As DataRow In dt.Rows
                    faturano = CInt(drsatir("iadeno")) + 1
                Next
            End If
            Return faturano

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
            Exit Try
        End Try
    End Function
    ''' <summary>
    ''' faturanoolustur only reads from the database, so the proposed number is stored only when
    ''' faturakaydet writes the header.
    ''' </summary>
    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        txt_nva_faturano.Text = faturanoolustur()
    End Sub
    ''' <summary>
    ''' Resets the form for a new header. Setting txt_int_iade_id to -1 makes the next faturakaydet
    ''' insert, and it also fires the grid reload for that key. The dates are set to today. Footer
    ''' boxes start at 0, while most line boxes start empty, and verikontrol rejects those until
    ''' they are filled.
    ''' </summary>
    Public Sub temizle()
        txt_int_iade_id.Text = -1
        txt_int_stokhareket_id.Text = -1
        txt_nva_faturano.Text = faturanoolustur()
        msk_dat_faturatarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_faturatarihi)
        msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_vadetarihi)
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
        ddl_int_odeme.SelectedValue = 0
        ddl_int_odemeturu.SelectedValue = 0
        ' Leaves focus on the barcode box, whose TextChanged handler starts the stock lookup as
        ' text is entered.
        txt_nva_barkod.Focus()
    End Sub
    ''' <summary>
    ''' Fills every drop-down through operator1.combo_doldur. It runs in the Load handler, before
    ''' any code here assigns a SelectedValue.
    ''' </summary>
    Public Sub doldur()
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
        opr1.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_faturaislemturu_id, operator1.combotip.iadeislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_odeme, operator1.combotip.odeme, 0, 0)
        opr1.combo_doldur(ddl_int_odemeturu, operator1.combotip.odemeturu, 0, 0)
        opr1.combo_doldur(ddl_int_kdvdahilharic_id, operator1.combotip.VatInclusiveExclusive, 0, 0)
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so no control event runs it. The grid reload for a
    ''' header key is done by txt_int_fatura_id_TextChanged.
    ''' </summary>
    Private Sub txt_int_fis_id_TextChanged(sender As Object, e As EventArgs)
        Try
            lbluyari.Text = ""
            Dim ddlstr As String = ""
            ddlstr = ddlstr & "  iade_id=" & txt_int_iade_id.Text
            ddlstr = "select stokhareket_id,iade_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1 and "
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(ddlstr)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub txt_int_stokhareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stokhareket_id.TextChanged
    End Sub
    ''' <summary>
    ''' Fills the account code and name from view_cari whenever the key box changes, either from the
    ''' account list or from listebilgileriniaktar. The key text is concatenated into the SQL, so it
    ''' has to be a number. An error, or a key with no row, ends in the catch and shows its message
    ''' in lbluyari.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            Dim sql As String
            sql = "select * from view_cari where cari_id=" & txt_int_cari_id.Text
            dtcari = vtb.oku_tabloya(sql)
            drcari = dtcari.Rows(0)
            ' A column value from a DataRow is DBNull rather than Nothing, so this test passes for
            ' any row found. Rows(0) above has already thrown if the table was empty.
            If drcari("cari_id") IsNot Nothing Then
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
    ''' Line gross amount = quantity × unit price, read straight from the boxes, with an empty box
    ''' counted as 0. Example: 3 × 12.50 = 37.50. Non-numeric text makes CDec throw to the caller.
    ''' The result is also kept in the tutari field.
    ''' </summary>
    Function tutarihesapla()
        Dim miktar As Decimal = 0
        Dim bifiy As Decimal = 0
        If txt_int_miktar.Text <> "" Then
            miktar = CDec(txt_int_miktar.Text)
        End If
        If txt_mny_birimfiyat.Text <> "" Then
            bifiy = CDec(txt_mny_birimfiyat.Text)
        End If
        tutari = (miktar * bifiy)
        Return tutari
    End Function
    ''' <summary>
    ''' Clears the line fields for a new entry and sets the line key to -1 so stokhareketekle
    ''' inserts. Quantity starts at 0 here, unlike the 1 set by btnmalzemekartiac.
    ''' </summary>
    Private Sub btnyenistok_Click(sender As Object, e As EventArgs) Handles btnyenistok.Click
        Try
            txt_int_stokhareket_id.Text = -1
            txt_int_stok_id.Text = ""
            txt_nva_barkod.Text = ""
            txt_nva_stokkodu.Text = ""
            txt_nva_stokadi.Text = ""
            txt_int_miktar.Text = 0
            ddl_int_birim_id.Text = ""
            txt_int_kdv.Text = 0
            txt_mny_birimfiyat.Text = 0
            txt_int_iskonto.Text = 0
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub txt_nva_stokkodu_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_stokkodu.TextChanged

    End Sub
    Private Sub txt_nva_stokadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_stokadi.TextChanged
    End Sub
    Private Sub txt_nva_durumu_TextChanged(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Filters the grid to lines of the current header whose stock name starts with the typed text;
    ''' typing "vid" gives the LIKE pattern "vid%". Both values travel as parameters. An empty
    ''' search box gives just "%", which lists every line of the header. SqlDataAdapter.Fill opens
    ''' and closes the connection itself.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try

            Dim str As String = "%"
            Dim ataraliste As String
            ataraliste = "select  stokhareket_id,iade_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where iade_id=@iade_id and stokadi like @stokadi"
            Dim kmt As New SqlClient.SqlCommand
            kmt.Connection = vtb.CreateConnection()
            kmt.CommandText = ataraliste
            kmt.Parameters.Add("@iade_id", SqlDbType.Int).Value = txt_int_iade_id.Text
            ' The wildcard goes only at the end, so this is a prefix match and not a contains
            ' match.
            kmt.Parameters.Add("@stokadi", SqlDbType.NVarChar).Value = txtara.Text & str
            Dim tablo As New DataTable
            Dim adp As New SqlClient.SqlDataAdapter(kmt)
            adp.Fill(tablo)
            dgv_tbl_stokhareket.DataSource = tablo
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' Sums tutar over all stored lines of the current header. Example: lines of 37.50 and 20.00
    ''' give 57.50. SUM over no rows gives NULL, which is turned into 0 here. The header key is
    ''' concatenated into the SQL, so the box has to hold a number. The quantity, discount, VAT and
    ''' grand-total functions below follow the same pattern.
    ''' </summary>
    Function toplamtutarhesapla()
        sql = "SELECT SUM(tutar) AS ToplamTutar  FROM tbl_stokhareket WHERE iade_id=" & txt_int_iade_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim toplamtutar As Decimal
        If IsDBNull(dr("ToplamTutar")) Then
            toplamtutar = 0
        Else
            For Each dr In dt.Rows
                toplamtutar = dr("ToplamTutar")
            Next
        End If
        Return toplamtutar
    End Function
    Private Sub Label35_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Opens frmtbldepo. The warehouse drop-down on this form is filled only by doldur at load, so
    ''' it is not refilled when that form closes.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmtbldepo.Show()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmsbtbirim.Show()
    End Sub
    ''' <summary>
    ''' Total quantity of the header's stored lines, 0 when it has none. Example: lines of 3 and 2
    ''' give 5.
    ''' </summary>
    Function toplammiktarhesapla()
        sql = "SELECT SUM(miktar) AS ToplamMiktar  FROM tbl_stokhareket WHERE iade_id=" & txt_int_iade_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim toplammiktar As Decimal
        If IsDBNull(dr("ToplamMiktar")) Then
            toplammiktar = 0
        Else
            For Each dr In dt.Rows
                toplammiktar = dr("ToplamMiktar")
            Next
        End If
        Return toplammiktar
    End Function
    ''' <summary>
    ''' Total of the stored discount amounts. The alias contains the dotted capital İ, and it is
    ''' read back with exactly the same spelling.
    ''' </summary>
    Function toplamindirimhesapla()
        sql = "SELECT SUM(indirimtutari) AS Toplamİndirim  FROM tbl_stokhareket WHERE iade_id=" & txt_int_iade_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim toplamindirim As Decimal
        If IsDBNull(dr("Toplamİndirim")) Then
            toplamindirim = 0
        Else
            For Each dr In dt.Rows
                toplamindirim = dr("Toplamİndirim")
            Next
        End If
        Return toplamindirim
    End Function
    ''' <summary>
    ''' Total of the stored VAT amounts. Lines saved with kdvdahilharic 3 have VAT stored as 0, so
    ''' they add nothing.
    ''' </summary>
    Function toplamkdvhesapla()
        sql = "SELECT SUM(kdvtutari) AS ToplamKdv  FROM  tbl_stokhareket WHERE iade_id=" & txt_int_iade_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim toplamkdv As Decimal
        If IsDBNull(dr("ToplamKdv")) Then
            toplamkdv = 0
        Else
            For Each dr In dt.Rows
                toplamkdv = dr("ToplamKdv")
            Next
        End If
        Return toplamkdv
    End Function
    ''' <summary>
    ''' VAT amount for the line being edited, taken on the gross amount before discount. The rate is
    ''' a percentage, hence the division by 100. Example: rate 18 on 37.50 gives 6.75. An empty rate
    ''' box gives 0.
    ''' </summary>
    Function kdvhesapla()
        Dim kdv As Decimal = 0
        Dim kdvtutari As Decimal = 0
        If txt_int_kdv.Text <> "" Then
            kdv = CDec(txt_int_kdv.Text)
            kdvtutari = (tutarihesapla() * kdv) / 100
        End If
        Return kdvtutari
    End Function
    ''' <summary>
    ''' Discount amount for the line being edited, as a percentage of gross. Example: 10 on 37.50
    ''' gives 3.75. An empty box gives 0.
    ''' </summary>
    Function indirimhesapla()
        Dim iskonto As Decimal = 0
        Dim iskontotutari As Decimal = 0
        If txt_int_iskonto.Text <> "" Then
            iskonto = CDec(txt_int_iskonto.Text)
            iskontotutari = (tutarihesapla() * iskonto) / 100
        End If
        Return iskontotutari
    End Function
    ''' <summary>
    ''' Checks the required header and line fields in a fixed order and shows a message only for the
    ''' first one missing, so one problem is reported per click. True is returned only when every
    ''' test passes. btnstokekle compares the result with True, so any other outcome skips the save.
    ''' </summary>
    Function verikontrol()
        lbluyari.Text = ""
        Dim veri As Boolean = False
        Dim bos As String = ""
        ' The date box is compared with its mask's blank text "  .  .", meaning no digits were
        ' entered.
        If msk_dat_faturatarihi.Text = "  .  ." Then
            MessageBox.Show("İade Tarihini Seçiniz")
        ElseIf txt_nva_faturano.Text = "" Then
            MessageBox.Show("İade Noyu giriniz")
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
        ElseIf ddl_int_depogiris_id.Text <> bos And txt_int_stok_id.Text <> bos And txt_int_cari_id.Text <> bos And txt_int_miktar.Text <> bos And txt_mny_birimfiyat.Text <> bos Then
            veri = True

            Return veri
        End If
    End Function
    ''' <summary>
    ''' Reloads the grid with every line of the current header. The filter is built first and then
    ''' appended after "where 1=1", so the header key text ends up inside the SQL.
    ''' </summary>
    Public Sub stokhareketgöster()
        Try

            lbluyari.Text = ""
            Dim ddlstr As String = ""
            ddlstr = ddlstr & " and iade_id=" & txt_int_iade_id.Text
            ddlstr = "select stokhareket_id,iade_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1  " & ddlstr
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(ddlstr)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Same query as stokhareketgöster. This is the one that the add, remove and save paths call.
    ''' </summary>
    Public Sub stokhareketgösterkdv()
        Try

            lbluyari.Text = ""
            Dim ddlstr As String = ""
            ddlstr = ddlstr & " and iade_id=" & txt_int_iade_id.Text
            ddlstr = "select stokhareket_id,iade_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1" & ddlstr
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(ddlstr)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Grand total of the stored line amounts. Each amount already includes VAT or not, according
    ''' to that line's kdvdahilharic choice.
    ''' </summary>
    Function toplamgeneltutarhesapla()
        sql = "SELECT SUM(geneltutar) AS ToplamGeneltutar  FROM tbl_stokhareket WHERE iade_id=" & txt_int_iade_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim toplamgeneltutar As Decimal
        If IsDBNull(dr("ToplamGeneltutar")) Then
            toplamgeneltutar = 0
        Else
            For Each dr In dt.Rows
                toplamgeneltutar = dr("ToplamGeneltutar")
            Next
        End If
        Return toplamgeneltutar
    End Function
    ''' <summary>
    ''' Refreshes every footer box from the database rather than from the grid, so it has to run
    ''' after a line is written or deleted for the change to show. Only txt_mny_tutar comes from the
    ''' line being edited. Subtotal = total − discount; example: 57.50 − 3.75 = 53.75. Each total
    ''' runs its own query, and the subtotal runs the two sums a second time.
    ''' </summary>
    Public Sub faturaaltbasliklariguncelle()
        txt_int_toplammiktar.Text = toplammiktarhesapla()
        txt_mny_tutar.Text = tutarihesapla()
        txt_mny_toplamtutar.Text = toplamtutarhesapla()
        txt_mny_toplamiskonto.Text = toplamindirimhesapla()
        txt_mny_toplamaratoplam.Text = toplamtutarhesapla() - toplamindirimhesapla()
        txt_mny_toplamkdvtutari.Text = toplamkdvhesapla()
        txt_mny_geneltoplam.Text = toplamgeneltutarhesapla()
    End Sub
    Public Sub stokhareketekle()
        Try
            If txt_int_stokhareket_id.Text = -1 Then
                Dim kmt As New SqlClient.SqlCommand
                kmt.Connection = vtb.CreateConnection()
                kmt.CommandText = "set dateformat dmy insert into tbl_stokhareket(stok_id,depocikis_id,miktar,birimfiyat,hareket_id,tutar,iade_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar) values 
                (@stok_id,@depocikis_id,@miktar,@birimfiyat,@hareket_id,@tutar,@iade_id,@kdvdahilharic_id,@kdvorani,@indirimorani,@kdvtutari,@indirimtutari,@aratoplamtutari,@geneltutar)"

                kmt.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                ' The warehouse selected for the header is stored in the line's depocikis_id
                ' column.
                kmt.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                kmt.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                kmt.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = (txt_mny_birimfiyat.Text)
                kmt.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                kmt.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                kmt.Parameters.Add("@iade_id", SqlDbType.Int).Value = txt_int_iade_id.Text
                kmt.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                kmt.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                kmt.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                ' Value 2 computes VAT and adds it to the net; value 3 stores VAT as 0 and uses
                ' the net as the total. Example with gross 37.50, discount 3.75 and VAT 6.75: case
                ' 2 stores 40.50 and case 3 stores 33.75.
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    kmt.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    kmt.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                kmt.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                kmt.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    kmt.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla()) + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    kmt.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                ' The connection is opened only for this statement and closed in Finally, even
                ' when the insert throws.
                kmt.Connection.Open()
                Try
                    kmt.ExecuteNonQuery()
                Finally
                    kmt.Connection.Close()
                End Try
                ' The totals are recomputed after the write so that the new line is included in
                ' the sums.
                faturaaltbasliklariguncelle()
            Else
                lbluyari.Text = ""
                Dim kmt As New SqlClient.SqlCommand
                kmt.Connection = vtb.CreateConnection()
                kmt.CommandText = "set dateformat dmy update tbl_stokhareket set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,hareket_id=@hareket_id,tutar=@tutar,iade_id=@iade_id,kdvdahilharic_id=@kdvdahilharic_id,kdvorani=@kdvorani,
                indirimorani=@indirimorani,kdvtutari=@kdvtutari,indirimtutari=@indirimtutari,aratoplamtutari=@aratoplamtutari,geneltutar=@geneltutar where stokhareket_id=@stokhareket_id "
                kmt.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                kmt.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                kmt.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                kmt.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = (txt_mny_birimfiyat.Text)
                kmt.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                kmt.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                kmt.Parameters.Add("@iade_id", SqlDbType.Int).Value = txt_int_iade_id.Text
                kmt.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                kmt.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                kmt.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text

                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    kmt.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    kmt.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                kmt.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                kmt.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    kmt.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla()) + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    kmt.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                ' Key of the line being replaced, set by listebilgileriniaktar when a grid row is
                ' clicked.
                kmt.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = txt_int_stokhareket_id.Text
                kmt.Connection.Open()
                Try
                    kmt.ExecuteNonQuery()
                Finally
                    kmt.Connection.Close()
                End Try
                faturaaltbasliklariguncelle()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' Save sequence for one line. faturakaydet runs first so that a new header gets its key, which
    ''' replaces -1 in txt_int_iade_id. After the line is saved and the footer re-summed, the line
    ''' key goes back to -1 so the next entry inserts. faturakaydet then runs again, now as an
    ''' update, to store the new totals in the header.
    ''' </summary>
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click
        Try
            If verikontrol() = True Then
                faturakaydet()
                ' If the header insert failed, the key is still -1 and the line is not written,
                ' because it would have no header to belong to.
                If txt_int_iade_id.Text = -1 Then Exit Sub
                stokhareketekle()
                ' stokhareketekle reports errors only through lbluyari, so a non-empty label means
                ' the line was not saved and the header is left alone.
                If lbluyari.Text <> "" Then Exit Sub
                txt_int_stokhareket_id.Text = -1
                faturakaydet()
                stokhareketgösterkdv()
            End If
            ' The list form's header listing is refreshed on every click, including when
            ' validation stopped the save.
            frmlstfaturaliste.baslikgoster()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the line selected in the grid, using the key in its stokhareket_id column. With no
    ''' current row, CurrentRow is Nothing and the message lands in lbluyari. The footer is not
    ''' re-summed here; btnstokcikar does that next.
    ''' </summary>
    Public Sub stokhareketcikar()
        Try
            lbluyari.Text = ""
            Dim kmt As New SqlClient.SqlCommand
            kmt.Connection = vtb.CreateConnection()
            kmt.CommandText = "delete from tbl_stokhareket where stokhareket_id=@stokhareket_id"
            kmt.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            kmt.Connection.Open()
            kmt.ExecuteNonQuery()
            kmt.Connection.Close()
            frmlstfaturaliste.baslikgoster()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' The order matters: delete, re-sum the footer from the lines that remain, reset the line key
    ''' so the next save inserts, store the new totals in the header, then reload the grid.
    ''' </summary>
    Private Sub btnstokcikar_Click(sender As Object, e As EventArgs) Handles btnstokcikar.Click
        Try
            stokhareketcikar()
            faturaaltbasliklariguncelle()
            txt_int_stokhareket_id.Text = -1
            faturakaydet()
            stokhareketgösterkdv()
            frmlstfaturaliste.baslikgoster()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Runs an update over the lines of the current header, then re-sums the footer boxes from the
    ''' stored lines.
    ''' </summary>
    Public Sub stokhareketguncelle()
        Try
            lbluyari.Text = ""
            Dim kmt As New SqlClient.SqlCommand
            kmt.Connection = vtb.CreateConnection()
            kmt.CommandText = "set dateformat dmy update tbl_stokhareket set iade_id=@iade_id where iade_id=@iade_id"

            kmt.Parameters.Add("@iade_id", SqlDbType.Int).Value = txt_int_iade_id.Text
            kmt.Connection.Open()
            Try
                kmt.ExecuteNonQuery()
            Finally
                kmt.Connection.Close()
            End Try
            faturaaltbasliklariguncelle()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Saves the header from the form. With key -1 it inserts and reads the new key back with
    ''' SCOPE_IDENTITY in the same batch, writing it into txt_int_iade_id; that assignment also
    ''' fires the grid reload. Otherwise it updates the row for the current key, and also stores the
    ''' two payment selections that the insert leaves out. "set dateformat dmy" sets the session
    ''' date order to day-month-year.
    ''' </summary>
    Public Sub faturakaydet()
        Try
            If txt_int_iade_id.Text = -1 Then
                lbluyari.Text = ""
                Dim kmt As New SqlClient.SqlCommand
                kmt.Connection = vtb.CreateConnection()
                kmt.CommandText = "set dateformat dmy insert into tbl_iade(iadeno,iadetarihi,iadesaati,vadetarihi,depogiris_id,cari_id,aciklama,iadeislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,
                toplamkdvtutari,geneltoplam) values(@iadeno,@iadetarihi,@iadesaati,@vadetarihi,@depogiris_id,@cari_id,@aciklama,@iadeislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,
                @geneltoplam) select SCOPE_IDENTITY()"

                kmt.Parameters.Add("@iadeno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                kmt.Parameters.Add("@iadetarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
                kmt.Parameters.Add("@iadesaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                kmt.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                kmt.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                kmt.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                kmt.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                kmt.Parameters.Add("@iadeislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                ' On insert, an empty footer box is sent as "0" because the header can be created
                ' before any line exists. The update branch sends the boxes as they are and relies
                ' on faturaaltbasliklariguncelle or temizle having filled them.
                kmt.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = If(txt_int_toplammiktar.Text = "", "0", txt_int_toplammiktar.Text)
                kmt.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = If(txt_mny_toplamtutar.Text = "", "0", txt_mny_toplamtutar.Text)
                kmt.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = If(txt_mny_toplamiskonto.Text = "", "0", txt_mny_toplamiskonto.Text)
                kmt.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = If(txt_mny_toplamaratoplam.Text = "", "0", txt_mny_toplamaratoplam.Text)
                kmt.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = If(txt_mny_toplamkdvtutari.Text = "", "0", txt_mny_toplamkdvtutari.Text)
                kmt.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = If(txt_mny_geneltoplam.Text = "", "0", txt_mny_geneltoplam.Text)

                kmt.Connection.Open()
                Try
                    ' ExecuteScalar returns the SCOPE_IDENTITY value, which is a decimal, hence
                    ' the CInt before it goes into the key box.
                    txt_int_iade_id.Text = CInt(kmt.ExecuteScalar())
                Finally
                    kmt.Connection.Close()
                End Try
            Else
                Dim kmt As New SqlClient.SqlCommand
                kmt.Connection = vtb.CreateConnection()
                kmt.CommandText = "set dateformat dmy update tbl_iade set iadeno=@iadeno,iadetarihi=@iadetarihi,iadesaati=@iadesaati,vadetarihi=@vadetarihi,depogiris_id=@depogiris_id,cari_id=@cari_id,aciklama=@aciklama,
            iadeislemturu_id=@iadeislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam,odeme_id=@odeme_id,
            odemeturu_id=@odemeturu_id where iade_id=@iade_id "

                kmt.Parameters.Add("@iadeno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                kmt.Parameters.Add("@iadetarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
                kmt.Parameters.Add("@iadesaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                kmt.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                kmt.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                kmt.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                kmt.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                kmt.Parameters.Add("@iadeislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                kmt.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                kmt.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                kmt.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                kmt.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                kmt.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                kmt.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text

                kmt.Parameters.Add("@odeme_id", SqlDbType.Int).Value = ddl_int_odeme.SelectedValue
                kmt.Parameters.Add("@odemeturu_id", SqlDbType.Int).Value = ddl_int_odemeturu.SelectedValue
                kmt.Parameters.Add("@iade_id", SqlDbType.Int).Value = txt_int_iade_id.Text
                kmt.Connection.Open()
                Try
                    kmt.ExecuteNonQuery()
                Finally
                    kmt.Connection.Close()
                End Try
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Copies the clicked grid line and its header into the edit boxes. The line is read first.
    ''' Assigning txt_int_stok_id fires the stock lookup, which fills price and VAT rate from the
    ''' stock card. The line's own birimfiyat, kdvorani and indirimorani are assigned afterwards, so
    ''' the stored values win. The header is then loaded through dr, which still points to the first
    ''' line row.
    ''' </summary>
    Public Sub listebilgileriniaktar()
        Try
            Dim stokhareket_id As Integer = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            Dim sql As String = "set dateformat dmy select * from view_stokhareket where stokhareket_id=" & stokhareket_id
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each drsatir As DataRow In dt.Rows
                txt_int_stokhareket_id.Text = drsatir("stokhareket_id").ToString
                ' Assigning the header key here fires the grid reload for that header while the
                ' line fields are still being filled.
                txt_int_iade_id.Text = drsatir("iade_id")
                txt_int_stok_id.Text = drsatir("stok_id").ToString
                ddl_int_hareket_id.SelectedValue = drsatir("hareket_id")
                txt_nva_stokkodu.Text = drsatir("stokkodu")
                txt_nva_stokadi.Text = drsatir("stokadi")
                txt_int_miktar.Text = drsatir("miktar")
                ddl_int_birim_id.SelectedValue = drsatir("birim_id")
                ddl_int_kdvdahilharic_id.SelectedValue = drsatir("kdvdahilharic_id")
                txt_mny_birimfiyat.Text = drsatir("birimfiyat")
                txt_mny_tutar.Text = drsatir("tutar")
                txt_int_kdv.Text = drsatir("kdvorani")
                txt_int_iskonto.Text = drsatir("indirimorani")
            Next
            ' The header key comes from the line row just read, so the header shown always belongs
            ' to the clicked line.
            sql = "set dateformat dmy select * from view_iade where iade_id=" & dr("iade_id").ToString
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each drsatir As DataRow In dt.Rows
                txt_int_iade_id.Text = drsatir("iade_id")
                ' Assigning the account key fires the view_cari lookup, which fills the account
                ' code and name.
                txt_int_cari_id.Text = drsatir("cari_id").ToString
                txt_nva_faturano.Text = drsatir("iadeno")
                msk_dat_faturatarihi.Text = drsatir("iadetarihi")
                vtb.tarihduzelt(msk_dat_faturatarihi)
                msk_dat_faturasaati.Text = drsatir("iadesaati").ToString
                msk_dat_vadetarihi.Text = drsatir("vadetarihi")
                vtb.tarihduzelt(msk_dat_vadetarihi)
                ddl_int_depogiris_id.SelectedValue = drsatir("depogiris_id")
                ddl_int_faturaislemturu_id.SelectedValue = drsatir("iadeislemturu_id")
                ddl_int_odeme.SelectedValue = drsatir("odeme_id")
                ddl_int_odemeturu.SelectedValue = drsatir("odemeturu_id")
                txt_mny_toplamtutar.Text = drsatir("toplamtutar")
                txt_mny_toplamiskonto.Text = drsatir("toplamiskonto")
                txt_mny_toplamaratoplam.Text = drsatir("toplamaratoplam")
                txt_mny_toplamkdvtutari.Text = drsatir("toplamkdvtutari")
                txt_mny_geneltoplam.Text = drsatir("geneltoplam")
                txt_nva_aciklama.Text = drsatir("aciklama")
                txt_int_toplammiktar.Text = drsatir("toplammiktar")
            Next
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' The combo lists are filled before anything else on the form uses them.
    ''' </summary>
    Private Sub frmhrkalisfaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
        Try
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new header: temizle resets both keys to -1, and adding lines is enabled again.
    ''' </summary>
    Private Sub btnyenifatura_Click(sender As Object, e As EventArgs) Handles btnyenifatura.Click
        temizle()
        lbluyari.Text = ""
        btnstokekle.Enabled = True
    End Sub
    ''' <summary>
    ''' Finds the stock item by barcode, sent as a parameter, and puts its key in txt_int_stok_id,
    ''' whose own TextChanged handler fills the rest of the line. The handler runs on every change
    ''' of the text. When no item matches, Rows(0) throws and the message goes to lbluyari.
    ''' </summary>
    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged
        Try
            If txt_nva_barkod.Text <> "" Then
                Dim sql As String
                sql = "select * from view_stok where barkod=@barkod"
                Dim kmt As New SqlClient.SqlCommand
                kmt.Connection = vtb.CreateConnection()
                kmt.CommandText = sql
                kmt.Parameters.Add("@barkod", SqlDbType.NVarChar).Value = txt_nva_barkod.Text
                dtmalzeme = New DataTable
                Dim adp As New SqlClient.SqlDataAdapter(kmt)
                adp.Fill(dtmalzeme)
                drmalzeme = dtmalzeme.Rows(0)
                If drmalzeme("stok_id") IsNot Nothing Then
                    For Each drmalzeme In dtmalzeme.Rows
                        txt_int_stok_id.Text = drmalzeme("stok_id")
                    Next
                End If
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' Fills the line fields from view_stok for the chosen key. The unit price depends on the
    ''' header type in ddl_int_faturaislemturu_id: 2 takes alisfiyati, 3 takes satisfiyati, 1 clears
    ''' the price, and any other value leaves the price box unchanged. Setting txt_nva_barkod here
    ''' fires the barcode handler again when its text differs, and that handler finds the same item.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Try
            If txt_int_stok_id.Text <> "" Then
                Dim sql As String
                sql = "select * from view_stok where stok_id=" & txt_int_stok_id.Text
                dtmalzeme = vtb.oku_tabloya(sql)
                drmalzeme = dtmalzeme.Rows(0)
                If drmalzeme("stok_id") IsNot Nothing Then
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
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid whenever the header key box changes. This includes the -1 set by temizle
    ''' and the key written by faturakaydet after an insert.
    ''' </summary>
    Private Sub txt_int_fatura_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_iade_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim ddlstr As String = ""
            ddlstr = "select stokhareket_id,iade_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from view_stokhareket where 1=1 and iade_id= " & txt_int_iade_id.Text & ddlstr
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(ddlstr)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Any cell click loads that line and its header for editing. Because the line's key then
    ''' replaces -1, the next add updates this line instead of inserting.
    ''' </summary>
    Private Sub dgv_tbl_stokhareket_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellClick
        listebilgileriniaktar()
    End Sub
    ''' <summary>
    ''' Refreshes and shows the return list form, then closes this one.
    ''' </summary>
    Private Sub btnfisliste_Click(sender As Object, e As EventArgs) Handles btnfisliste.Click
        frmlstiade.baslikgoster()
        frmlstiade.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Updates the header row for the current key from the boxes. It uses the same statement and
    ''' parameters as the update branch of faturakaydet, including the payment selections.
    ''' </summary>
    Public Sub faturaguncelle()
        Try
            lbluyari.Text = ""
            Dim kmt As New SqlClient.SqlCommand
            kmt.Connection = vtb.CreateConnection()
            kmt.CommandText = "set dateformat dmy update tbl_iade set iadeno=@iadeno,iadetarihi=@iadetarihi,iadesaati=@iadesaati,vadetarihi=@vadetarihi,depogiris_id=@depogiris_id,cari_id=@cari_id,aciklama=@aciklama,
            iadeislemturu_id=@iadeislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam,odeme_id=@odeme_id,
            odemeturu_id=@odemeturu_id where iade_id=@iade_id "

            kmt.Parameters.Add("@iadeno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
            kmt.Parameters.Add("@iadetarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
            kmt.Parameters.Add("@iadesaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
            kmt.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
            kmt.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
            kmt.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            kmt.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
            kmt.Parameters.Add("@iadeislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
            kmt.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
            kmt.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
            kmt.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
            kmt.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
            kmt.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
            kmt.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text

            kmt.Parameters.Add("@odeme_id", SqlDbType.Int).Value = ddl_int_odeme.SelectedValue
            kmt.Parameters.Add("@odemeturu_id", SqlDbType.Int).Value = ddl_int_odemeturu.SelectedValue
            kmt.Parameters.Add("@iade_id", SqlDbType.Int).Value = txt_int_iade_id.Text
            kmt.Connection.Open()
            Try
                kmt.ExecuteNonQuery()
            Finally
                kmt.Connection.Close()
            End Try

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Final save. faturakaydet inserts or updates the header; if it leaves a warning, the form
    ''' stays open showing the message. Otherwise the header is updated again, the footer is
    ''' re-summed, and the list form is refreshed and shown before this form closes.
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
    ''' <summary>
    ''' Next receipt number for the tbl_kasahareket rows with kasaislemturu_id 2: the maximum plus
    ''' one, or 1 when none exist. Example: a maximum of 118 gives 119. The numbers are handled as
    ''' Double.
    ''' </summary>
    Function tahsilatmakbuznoolustur()
        Dim tmakbuzno As Double = 1
        Try
            Dim sql As String = "select max(makbuzno) as makbuzno from tbl_kasahareket where kasaislemturu_id=2"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' MAX over no rows returns NULL, which keeps the starting value of 1.
            If Not (IsDBNull(dr("makbuzno"))) Then
                For Each drsatir As DataRow In dt.Rows
                    tmakbuzno = CDbl(drsatir("makbuzno")) + 1
                Next
            End If
            Return tmakbuzno

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
            Exit Try
        End Try
    End Function
    ''' <summary>
    ''' Same rule over the tbl_bankahesaphareket rows with bankaislemturu_id 2: the maximum makbuzno
    ''' plus one, or 1 when the column has no value.
    ''' </summary>
    Function bankatahsilatmakbuznoolustur()
        Dim tmakbuzno As Double = 1

        Try

            Dim sql As String = "select max(makbuzno) as makbuzno from tbl_bankahesaphareket where bankaislemturu_id=2"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If Not (IsDBNull(dr("makbuzno"))) Then
                For Each drsatir As DataRow In dt.Rows
                    tmakbuzno = CDbl(drsatir("makbuzno")) + 1
                Next
            End If
            Return tmakbuzno

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
            Exit Try
        End Try
    End Function
    ''' <summary>
    ''' Same rule over the tbl_carihareket rows with cariislemturu_id 2: the maximum makbuzno plus
    ''' one, or 1 when the column has no value.
    ''' </summary>
    Function caritahsilatmakbuznoolustur()
        Dim tmakbuzno As Double = 1

        Try

            Dim sql As String = "select max(makbuzno) as makbuzno from tbl_carihareket where cariislemturu_id=2"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If Not (IsDBNull(dr("makbuzno"))) Then
                For Each drsatir As DataRow In dt.Rows
                    tmakbuzno = CDbl(drsatir("makbuzno")) + 1
                Next
            End If
            Return tmakbuzno

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
            Exit Try
        End Try
    End Function
End Class
