' Runs a form for one quote: a header row in tbl_teklifbaslik and its lines in tbl_teklifdetay,
' both keyed by ids kept in text boxes where -1 means the row has not been inserted yet. A line's
' amount, discount and VAT are computed from the quantity, unit price, discount and VAT text
' boxes. The header totals are then re-read as SUM queries over the saved lines and written back
' to the header. Adding a line runs verikontrol, faturakaydet (which creates the header if
' needed), stokhareketekle, a second faturakaydet to store the new totals, and a grid reload.
' siparisfaturakaydet copies the quote into tbl_siparisbaslik and tbl_siparisdetay, marks the
' quote "Sip." and hands the result to frmhrksiparisverilen. Errors are written to lbluyari rather
' than thrown, and callers test that label's text to decide whether to continue.
Imports System.Data.SqlClient
Public Class frmhrkteklifalinan
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    ''' <summary>
    ''' Scratch tables and rows shared by many methods; faturanoolustur, the total functions,
    ''' siparisfaturakaydet and listebilgileriniaktar all overwrite dt and dr, so nothing held in
    ''' them survives a call to another of these methods.
    ''' </summary>
    Dim dt, dt2, dtmalzeme, dtmalzemehareketdetay, dtcari, dtfisdetay, dtfaturabaslik As DataTable
    Dim dr, dr2, drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay, drfisdetay, drfaturabaslik As DataRow
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    Dim taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, ddl_deg, faturano As Integer
    Dim birimfiyati, tutari, toplamtutar As Decimal
    Dim a As Integer = 1
    Dim faturaid As Integer = -1
    Dim str As String = "%"
    Dim odemetarih As Date
    ''' <summary>
    ''' Opens the stock list with a tag in its secim box and clears the line fields. Show is not
    ''' modal, so the clearing runs before the user picks anything, and a later pick starts from
    ''' these defaults (quantity 1, kdvdahilharic_id 2, VAT, price and discount 0).
    ''' </summary>
    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click
        frmlststokgirisliste.secim.Text = "alinanteklifstokliste"
        frmlststokgirisliste.Show()
        txt_int_stok_id.Text = ""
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
    ''' Same pattern as the stock picker: the tag goes into frmlstcariliste.secim before Show, and
    ''' the three cari fields are blanked so stale values don't remain if nothing is picked.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "alinanteklifcariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub

    ''' <summary>
    ''' Both date buttons open the same frmtarihsaat form; the tag string in secim is the only thing
    ''' that tells the two uses apart.
    ''' </summary>
    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        frmtarihsaat.secim.Text = "alinantekliftekliftarihi"
        frmtarihsaat.Show()
    End Sub

    Private Sub btnfiilisevktarih_Click(sender As Object, e As EventArgs) Handles btnfiilisevktarih.Click
        frmtarihsaat.secim.Text = "alinanteklifteslimtarihi"
        frmtarihsaat.Show()
    End Sub

    ''' <summary>
    ''' Proposes the next quote number as the numeric MAX of teklifno over headers with
    ''' teklifislemturu_id=3, plus one. Example: a stored maximum of 41 gives 42. The number is only
    ''' computed here and is stored when faturakaydet saves the header. If the query fails (for
    ''' instance a teklifno that CONVERT cannot turn into int), the message goes to lbluyari and the
    ''' function returns Nothing.
    ''' </summary>
    Function faturanoolustur()
        Dim faturano As Integer = 0
        Try
            Dim sql As String = "select MAX(CONVERT(int,teklifno)) AS teklifno from tbl_teklifbaslik where teklifislemturu_id=3"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' With no matching headers MAX yields one row holding DBNull, whose ToString is an
            ' empty string, so the number starts at 1.
            If String.IsNullOrEmpty(dr("teklifno").ToString()) Then
                faturano += 1
            Else
                ' An aggregate without GROUP BY returns exactly one row, so this loop runs once
                ' and sets the number to that maximum plus one.
                For Each dr As DataRow In dt.Rows
                    faturano = CInt(dr("teklifno")) + 1
                Next

            End If
            faturanoolustur = faturano

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
        End Try
    End Function

    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        txt_nva_faturano.Text = faturanoolustur()
    End Sub
    ''' <summary>
    ''' Resets the form for a new quote. The -1 written to the three id boxes is the marker
    ''' faturakaydet, stokhareketekle and siparisfaturakaydet test to choose insert over update.
    ''' </summary>
    Sub temizle()
        ' Setting the header id to -1 fires txt_int_teklifbaslik_id_TextChanged, which loads the
        ' grid with a query that finds no lines, so the grid empties.
        txt_int_teklifdetay_id.Text = -1
        txt_int_teklifbaslik_id.Text = -1
        txt_nva_durumu.Text = ""
        txt_int_siparis_id.Text = -1
        txt_nva_faturano.Text = faturanoolustur()
        msk_dat_faturatarihi.Text = Now.ToShortDateString
        ' The masked date box holds ten characters; a short date with a single-digit day comes out
        ' as nine, and the leading 0 lines the digits up with the mask.
        If msk_dat_faturatarihi.Text.Length = 9 Then
            msk_dat_faturatarihi.Text = "0" + msk_dat_faturatarihi.Text
        End If
        msk_dat_teslimtarihi.Text = Now.ToShortDateString
        If msk_dat_teslimtarihi.Text.Length = 9 Then
            msk_dat_teslimtarihi.Text = "0" + msk_dat_teslimtarihi.Text
        End If
        msk_dat_faturasaati.Text = Now.ToLongTimeString
        txt_nva_aciklama.Text = ""
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = 1
        ' These defaults match btnyenistok and btnmalzemekartiac; kdvdahilharic_id 2 selects the
        ' branch in stokhareketekle that adds kdvhesapla to the line total.
        ddl_int_kdvdahilharic_id.SelectedValue = 2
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
        ' Depot 0 is the value verikontrol rejects, so the user must pick a depot before the first
        ' line can be added.
        ddl_int_depogiris_id.SelectedValue = 0
        txt_nva_barkod.Focus()
    End Sub
    ''' <summary>
    ''' Fills the four combo boxes through opr1; it runs from the Load handler, before any code sets
    ''' SelectedValue on them.
    ''' </summary>
    Sub doldur()
        opr1.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_faturaislemturu_id, operator1.combotip.teklifislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_kdvdahilharic_id, operator1.combotip.VatInclusiveExclusive, 0, 0)
    End Sub
    ''' <summary>
    ''' Looks up the cari row for the id and shows its code and name. An empty or unknown id makes
    ''' the query fail or return no rows; Rows(0) then throws, and the message ends up in lbluyari
    ''' instead of the fields being cleared.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Dim sqlcari As String
        Try
            sqlcari = "select * from view_cari where cari_id=@cari_id"
            dtcari = tabloyaoku(sqlcari, New SqlParameter("@cari_id", SqlDbType.Int) With {.Value = txt_int_cari_id.Text})
            drcari = dtcari.Rows(0)

            ' A DataRow field holds DBNull rather than Nothing, so this test passes whenever a row
            ' was found; the no-row case is already handled by Rows(0) throwing.
            If drcari("cari_id") IsNot Nothing Then
                For Each dr As DataRow In dtcari.Rows
                    drcari = dr
                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")
                Next

            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' Gross line amount, quantity times unit price, with a blank box counted as 0. Example: 3 ×
    ''' 12.50 = 37.50. The result is also kept in the tutari field. A non-numeric entry throws an
    ''' InvalidCastException to the caller, because this function has no Try of its own.
    ''' </summary>
    Function tutarihesapla()
        Dim miktari As Decimal = 0
        Dim birimfiyati As Decimal = 0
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
    ''' Clears the line fields and puts -1 back in the line id, so the next btnstokekle inserts a
    ''' new line instead of updating the line last picked from the grid.
    ''' </summary>
    Private Sub btnyenistok_Click(sender As Object, e As EventArgs) Handles btnyenistok.Click
        txt_int_teklifdetay_id.Text = -1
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

    Private Sub txt_int_siparis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_siparis_id.TextChanged

    End Sub

    Private Sub dgv_tbl_stokhareket_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Reloads the grid whenever the header id text changes: from temizle, from the insert in
    ''' faturakaydet, or from a grid click that moves to another quote. With -1 the query simply
    ''' finds no lines.
    ''' </summary>
    Private Sub txt_int_teklifbaslik_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_teklifbaslik_id.TextChanged
        Try

            lbluyari.Text = ""
            Dim sql As String = ""
            sql = "select teklifdetay_id,teklifbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from view_teklifdetay where 1=1" _
                + " and teklifbaslik_id=@teklifbaslik_id"

            dgv_tbl_stokhareket.DataSource = tabloyaoku(sql, New SqlParameter("@teklifbaslik_id", SqlDbType.Int) With {.Value = txt_int_teklifbaslik_id.Text})
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub txt_nva_durumu_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_durumu.TextChanged

    End Sub

    Private Sub txt_int_teklifdetay_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_teklifdetay_id.TextChanged

    End Sub

    ''' <summary>
    ''' Filters the current quote's lines by a stokadi prefix: the typed text gets "%" appended, so
    ''' typing "vi" matches names that begin with "vi". Any % or _ the user types also acts as a
    ''' LIKE wildcard.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            Dim sqla As String = "%"
            Dim sql2 As String = "select  teklifdetay_id,teklifbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_teklifdetay" _
                + " where teklifbaslik_id=@teklifbaslik_id and stokadi like @stokadi"
            dgv_tbl_stokhareket.DataSource = tabloyaoku(sql2, New SqlParameter("@teklifbaslik_id", SqlDbType.Int) With {.Value = txt_int_teklifbaslik_id.Text}, New SqlParameter("@stokadi", SqlDbType.NVarChar) With {.Value = txtara.Text + sqla})
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' Turns the open quote into tbl_siparisbaslik and tbl_siparisdetay rows, marks the quote
    ''' "Sip.", loads the resulting header into frmhrksiparisverilen and closes this form. The
    ''' insert part runs only while txt_int_siparis_id is -1; with any other id it skips straight to
    ''' loading that id.
    ''' </summary>
    Sub siparisfaturakaydet()
        lbluyari.Text = ""

        'SİPARİŞ BAŞLIK VE DETAY KISMI

        If txt_int_siparis_id.Text = -1 Then
            ' The header takes siparistarihi, siparissaati and gecerliliktarihi from Now, not from
            ' the form's date boxes. Its durumu is the literal "Tek.". Its totals are copied from
            ' the total text boxes, which hold what faturaaltbasliklariguncelle or
            ' listebilgileriniaktar last put there.
            Try
                lbluyari.Text = ""
                Dim sqlkaydetm6 As New SqlCommand
                sqlkaydetm6.Connection = vtb.CreateConnection()
                sqlkaydetm6.CommandText = "set dateformat dmy insert into tbl_siparisbaslik(siparisno,durumu,siparistarihi,siparissaati,gecerliliktarihi,depogiris_id,cari_id,aciklama,siparisislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam," _
                & vbNewLine & "toplamkdvtutari,geneltoplam) values(@siparisno,@durumu,@siparistarihi,@siparissaati,@gecerliliktarihi,@depogiris_id,@cari_id,@aciklama,@siparisislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari," _
                & vbNewLine & "@geneltoplam) select SCOPE_IDENTITY()"

                sqlkaydetm6.Parameters.Add("@siparisno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                sqlkaydetm6.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = "Tek."
                sqlkaydetm6.Parameters.Add("@siparistarihi", SqlDbType.Date).Value = Now.ToShortDateString
                sqlkaydetm6.Parameters.Add("@siparissaati", SqlDbType.Time).Value = Now.ToLongTimeString.ToString
                sqlkaydetm6.Parameters.Add("@gecerliliktarihi", SqlDbType.Date).Value = Now.ToShortDateString
                sqlkaydetm6.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                sqlkaydetm6.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                sqlkaydetm6.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                sqlkaydetm6.Parameters.Add("@siparisislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                sqlkaydetm6.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                sqlkaydetm6.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                sqlkaydetm6.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                sqlkaydetm6.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                sqlkaydetm6.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                sqlkaydetm6.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text

                sqlkaydetm6.Connection.Open()
                Try
                    ' The batch ends in SELECT SCOPE_IDENTITY(), so ExecuteScalar returns the id
                    ' of the row just inserted. Storing it in txt_int_siparis_id is what the line
                    ' copy and the final lookup below read.
                    txt_int_siparis_id.Text = CInt(sqlkaydetm6.ExecuteScalar)
                Finally
                    sqlkaydetm6.Connection.Close()
                End Try
            Catch ex As Exception
                lbluyari.Text = ex.Message
                ' If the header insert fails, the method stops here: no lines are copied, the
                ' quote status is unchanged and the form stays open with the message.
                Exit Sub
            End Try
            Try
                Dim sqlguncellem4, sqlkaydetm As String

                'TEKLİF DETAY VE YENİ SİPARİŞ DETAY SORGU KISMI

                sql = "select * from tbl_teklifdetay" _
                        + " where teklifbaslik_id=@teklifbaslik_id"
                ' Rows(0) throws when the quote has no saved lines. Control then jumps to the
                ' handler at the end of this block, and the status update inside it is skipped.
                dt = tabloyaoku(sql, New SqlParameter("@teklifbaslik_id", SqlDbType.Int) With {.Value = txt_int_teklifbaslik_id.Text})
                dr = dt.Rows(0)

                'SİPARİŞ DETAYA TEKLİF VERİLERİ KAYIT KISMI BAŞLANGIÇ

                Dim sqlkaydetm1 As New SqlCommand
                ' One command serves both branches below: the two id parameters are set once and
                ' only CommandText differs between the attach update and the copy insert.
                sqlkaydetm1.Connection = vtb.CreateConnection()
                sqlkaydetm1.Parameters.Add("@teklifbaslik_id", SqlDbType.Int).Value = txt_int_teklifbaslik_id.Text
                sqlkaydetm1.Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text

                Dim sql2 As String = "select * from tbl_siparisdetay" _
                        + " where teklifbaslik_id=@teklifbaslik_id"
                ' Looks for tbl_siparisdetay rows that already carry this quote's id, to decide
                ' between attaching them and copying the quote's lines anew.
                dt2 = tabloyaoku(sql2, New SqlParameter("@teklifbaslik_id", SqlDbType.Int) With {.Value = txt_int_teklifbaslik_id.Text})

                If dt2.Rows.Count > 0 Then
                    dr2 = dt2.Rows(0)


                    ' Only the first matching row is checked. When it has no siparisbaslik_id, all
                    ' rows of this quote are attached to the new header. Otherwise the quote's
                    ' lines are copied again as fresh rows under the new header.
                    If IsDBNull(dr2("siparisbaslik_id")) Then
                        sqlguncellem4 = "set dateformat dmy update  tbl_siparisdetay" _
                        + " set teklifbaslik_id=@teklifbaslik_id," _
                        + "siparisbaslik_id=@siparisbaslik_id" _
                        + "  where teklifbaslik_id=@teklifbaslik_id "
                        sqlkaydetm1.CommandText = sqlguncellem4
                    Else

                        Dim sqlkaydetm5 As New SqlCommand
                        sqlkaydetm5.Connection = vtb.CreateConnection()
                        sqlkaydetm5.Connection.Open()

                        sqlkaydetm = "set dateformat dmy insert into tbl_siparisdetay(stok_id,depocikis_id,miktar,birimfiyat,tutar,teklifbaslik_id,siparisbaslik_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar)  "
                        ' INSERT … SELECT copies the quote's lines from view_teklifdetay in one
                        ' statement. It keeps their amounts and substitutes the two parameter ids,
                        ' so the copied totals match the quote exactly.
                        sqlkaydetm = sqlkaydetm + " select stok_id,depocikis_id,miktar,birimfiyat,tutar,@teklifbaslik_id,@siparisbaslik_id" _
                            + ",kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar from view_teklifdetay where teklifbaslik_id=@teklifbaslik_id"
                        sqlkaydetm1.CommandText = sqlkaydetm
                        sqlkaydetm5.Connection.Close()
                    End If
                    sqlkaydetm1.Connection.Open()
                    sqlkaydetm1.ExecuteNonQuery()
                    sqlkaydetm1.Connection.Close()
                Else
                    Dim sqlkaydetm5 As New SqlCommand
                    sqlkaydetm5.Connection = vtb.CreateConnection()
                    sqlkaydetm5.Connection.Open()

                    sqlkaydetm = "set dateformat dmy insert into tbl_siparisdetay(stok_id,depocikis_id,miktar,birimfiyat,tutar,teklifbaslik_id,siparisbaslik_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar)  "
                    sqlkaydetm = sqlkaydetm + " select stok_id,depocikis_id,miktar,birimfiyat,tutar,@teklifbaslik_id,@siparisbaslik_id" _
                        + ",kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar from view_teklifdetay where teklifbaslik_id=@teklifbaslik_id"
                    sqlkaydetm1.CommandText = sqlkaydetm
                    sqlkaydetm5.Connection.Close()
                    sqlkaydetm1.Connection.Open()
                    sqlkaydetm1.ExecuteNonQuery()
                    sqlkaydetm1.Connection.Close()
                End If

                Dim sqlguncellem2 As New SqlCommand
                sqlguncellem2.Connection = vtb.CreateConnection()
                sqlguncellem2.CommandText = "set dateformat dmy update tbl_teklifbaslik set durumu=@durumu where teklifbaslik_id=@teklifbaslik_id"
                'TEKLİF DURUMU DEĞİŞİKLİĞİ
                txt_nva_durumu.Text = "Sip."
                sqlguncellem2.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                sqlguncellem2.Parameters.Add("@teklifbaslik_id", SqlDbType.Int).Value = txt_int_teklifbaslik_id.Text
                sqlguncellem2.Connection.Open()
                sqlguncellem2.ExecuteNonQuery()
                sqlguncellem2.Connection.Close()

            Catch ex As Exception
                lbluyari.Text = ex.Message
            End Try
        End If
        ' This part runs for both a just-created and an already-known id. If no tbl_siparisdetay
        ' row has the id, Rows(0) throws, the message is shown and the form stays open.
        Try
            'SİPARİŞ BAŞLIK VE DETAY KISMI SORGU

            sql = "select * from tbl_siparisdetay" _
                        + " where siparisbaslik_id=@siparisbaslik_id"
            dt = tabloyaoku(sql, New SqlParameter("@siparisbaslik_id", SqlDbType.Int) With {.Value = txt_int_siparis_id.Text})
            dr = dt.Rows(0)
            ' The id is taken from the detail row rather than from txt_int_siparis_id, so the
            ' other form gets an id that has at least one line.
            frmhrksiparisverilen.txt_int_siparis_id.Text = dr("siparisbaslik_id").ToString

            sql = "select * from tbl_siparisbaslik" _
                        + " where siparisbaslik_id=@siparisbaslik_id"
            dt = tabloyaoku(sql, New SqlParameter("@siparisbaslik_id", SqlDbType.Int) With {.Value = dr("siparisbaslik_id")})
            dr = dt.Rows(0)
            frmhrksiparisverilen.txt_nva_faturano.Text = dr("siparisno")
            ' Only a header whose durumu is "Sip." disables the other form's add button. A header
            ' just inserted above carries "Tek.", so for it the button is left as it was.
            If dr("durumu") = "Sip." Then
                frmhrksiparisverilen.btnstokekle.Enabled = False
            End If
            frmhrksiparisverilen.msk_dat_faturatarihi.Text = dr("siparistarihi")
            ' Same nine-to-ten character padding as in temizle, applied to the other form's date
            ' mask.
            If frmhrksiparisverilen.msk_dat_faturatarihi.Text.Length = 9 Then
                frmhrksiparisverilen.msk_dat_faturatarihi.Text = "0" + frmhrksiparisverilen.msk_dat_faturatarihi.Text
            End If
            frmhrksiparisverilen.msk_dat_faturasaati.Text = dr("siparissaati").ToString
            frmhrksiparisverilen.msk_dat_gecerliliktarihi.Text = dr("gecerliliktarihi")
            vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_gecerliliktarihi)
            frmhrksiparisverilen.txt_nva_durumu.Text = dr("durumu")
            frmhrksiparisverilen.txt_nva_aciklama.Text = dr("aciklama")
            frmhrksiparisverilen.txt_int_toplammiktar.Text = dr("toplammiktar")
            frmhrksiparisverilen.txt_mny_toplamtutar.Text = dr("toplamtutar")
            frmhrksiparisverilen.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
            frmhrksiparisverilen.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
            frmhrksiparisverilen.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
            frmhrksiparisverilen.txt_mny_geneltoplam.Text = dr("geneltoplam")
            ' The status update is repeated here so the path that skips the insert block, with
            ' txt_int_siparis_id not -1, also marks the quote "Sip.".
            Dim sqlguncellem2 As New SqlCommand
            sqlguncellem2.Connection = vtb.CreateConnection()
            sqlguncellem2.CommandText = "set dateformat dmy update tbl_teklifbaslik set durumu=@durumu where teklifbaslik_id=@teklifbaslik_id"
            'TEKLİF DURUMU DEĞİŞİKLİĞİ
            txt_nva_durumu.Text = "Sip."
            sqlguncellem2.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
            sqlguncellem2.Parameters.Add("@teklifbaslik_id", SqlDbType.Int).Value = txt_int_teklifbaslik_id.Text
            sqlguncellem2.Connection.Open()
            sqlguncellem2.ExecuteNonQuery()
            sqlguncellem2.Connection.Close()
            ' dr still holds the tbl_siparisbaslik row, so the three assignments after Show can
            ' still read depot, cari and type from it once this form is closed.
            Me.Close()
            frmhrksiparisverilen.Show()
            frmhrksiparisverilen.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
            ' Setting the cari id after Show lets the other form's own handlers react to it while
            ' it is visible.
            frmhrksiparisverilen.txt_int_cari_id.Text = dr("cari_id")
            frmhrksiparisverilen.ddl_int_faturaislemturu_id.SelectedValue = dr("siparisislemturu_id")

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
        End Try
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmtbldepo.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmsbtbirim.Show()
    End Sub

    Private Sub btnfaturalandir_Click(sender As Object, e As EventArgs) Handles btnfaturalandir.Click
        siparisfaturakaydet()
    End Sub
    ''' <summary>
    ''' Sums tutar over the saved lines of the current header, not the unsaved values in the line
    ''' boxes. It must therefore run after stokhareketekle has written the line. Example: saved
    ''' lines of 37.50 and 12.50 give 50.00.
    ''' </summary>
    Function toplamtutarhesapla()
        Dim toplamtutar As Decimal
        sql = "SELECT SUM(tutar) AS ToplamTutar " _
            + " FROM tbl_teklifdetay" _
            + " WHERE teklifbaslik_id=@teklifbaslik_id"
        dt = tabloyaoku(sql, New SqlParameter("@teklifbaslik_id", SqlDbType.Int) With {.Value = txt_int_teklifbaslik_id.Text})
        dr = dt.Rows(0)
        ' When the quote has no lines, SUM returns one row holding NULL, and the total is 0.
        If IsDBNull(dr("ToplamTutar")) Then
            toplamtutar = 0
        Else
            For Each dr As DataRow In dt.Rows
                toplamtutar = dr("ToplamTutar")
            Next
        End If
        toplamtutarhesapla = toplamtutar
    End Function
    ''' <summary>
    ''' Sums miktar over the saved lines; lines of 3 and 2 give 5. A NULL sum, when there are no
    ''' lines, becomes 0, as in toplamtutarhesapla.
    ''' </summary>
    Function toplammiktarhesapla()
        Dim toplammiktar As Decimal
        sql = "SELECT SUM(miktar) AS ToplamMiktar " _
            + " FROM tbl_teklifdetay" _
            + " WHERE teklifbaslik_id=@teklifbaslik_id"
        dt = tabloyaoku(sql, New SqlParameter("@teklifbaslik_id", SqlDbType.Int) With {.Value = txt_int_teklifbaslik_id.Text})
        dr = dt.Rows(0)
        If IsDBNull(dr("ToplamMiktar")) Then
            toplammiktar = 0
        Else
            For Each dr As DataRow In dt.Rows
                toplammiktar = dr("ToplamMiktar")
            Next
        End If
        toplammiktarhesapla = toplammiktar
    End Function
    ''' <summary>
    ''' Sums geneltutar, the line totals after discount. These include VAT for lines saved with
    ''' kdvdahilharic_id 2 and exclude it for lines saved with 3, so the grand total follows each
    ''' line's own setting.
    ''' </summary>
    Function toplamgeneltutarhesapla()
        Dim toplamgeneltutar As Decimal
        sql = "SELECT SUM(geneltutar) AS ToplamGeneltutar " _
            + " FROM tbl_teklifdetay" _
            + " WHERE teklifbaslik_id=@teklifbaslik_id"
        dt = tabloyaoku(sql, New SqlParameter("@teklifbaslik_id", SqlDbType.Int) With {.Value = txt_int_teklifbaslik_id.Text})
        dr = dt.Rows(0)
        If IsDBNull(dr("ToplamGeneltutar")) Then
            toplamgeneltutar = 0
        Else
            For Each dr As DataRow In dt.Rows
                toplamgeneltutar = dr("ToplamGeneltutar")
            Next
        End If
        toplamgeneltutarhesapla = toplamgeneltutar
    End Function
    ''' <summary>
    ''' The alias contains a dotted capital İ. The same string is used to read the column back, so
    ''' the two spellings must stay identical or the lookup fails.
    ''' </summary>
    Function toplamindirimhesapla()
        Dim toplamindirim As Decimal
        sql = "SELECT SUM(indirimtutari) AS Toplamİndirim " _
            + " FROM tbl_teklifdetay" _
            + " WHERE teklifbaslik_id=@teklifbaslik_id"
        dt = tabloyaoku(sql, New SqlParameter("@teklifbaslik_id", SqlDbType.Int) With {.Value = txt_int_teklifbaslik_id.Text})
        dr = dt.Rows(0)
        If IsDBNull(dr("Toplamİndirim")) Then
            toplamindirim = 0
        Else
            For Each dr As DataRow In dt.Rows
                toplamindirim = dr("Toplamİndirim")
            Next
        End If
        toplamindirimhesapla = toplamindirim
    End Function
    ''' <summary>
    ''' Sums the stored kdvtutari of the lines; lines saved with kdvdahilharic_id 3 stored 0, so
    ''' they add nothing here.
    ''' </summary>
    Function toplamkdvhesapla()
        Dim toplamkdv As Decimal
        sql = "SELECT SUM(kdvtutari) AS ToplamKdv " _
            + " FROM  tbl_teklifdetay" _
            + " WHERE teklifbaslik_id=@teklifbaslik_id"
        dt = tabloyaoku(sql, New SqlParameter("@teklifbaslik_id", SqlDbType.Int) With {.Value = txt_int_teklifbaslik_id.Text})
        dr = dt.Rows(0)
        If IsDBNull(dr("ToplamKdv")) Then
            toplamkdv = 0
        Else
            For Each dr As DataRow In dt.Rows
                toplamkdv = dr("ToplamKdv")
            Next
        End If
        toplamkdvhesapla = toplamkdv
    End Function
    ''' <summary>
    ''' VAT is taken on the gross amount from tutarihesapla, before the discount. Example: 37.50 ×
    ''' 18 / 100 = 6.75. A blank VAT box gives 0.
    ''' </summary>
    Function kdvhesapla()
        Dim kdvi As Decimal = 0
        Dim kdvsifir As Decimal = 0
        If txt_int_kdv.Text <> "" Then

            kdvi = txt_int_kdv.Text
            kdvsifir = tutarihesapla() * kdvi / 100
        End If
        kdvhesapla = kdvsifir
    End Function
    ''' <summary>
    ''' Discount is a percentage of the gross amount. Example: 37.50 × 10 / 100 = 3.75. A blank box
    ''' gives 0.
    ''' </summary>
    Function indirimhesapla()
        Dim indirim As Decimal = 0
        Dim indirimi As Decimal = 0
        If txt_int_iskonto.Text <> "" Then
            indirim = txt_int_iskonto.Text
            indirimi = tutarihesapla() * indirim / 100
        End If
        indirimhesapla = indirimi
    End Function
    ''' <summary>
    ''' Checks the fields in a fixed order, shows one message box for the first missing value and
    ''' stops. On a failure the return value is never assigned, so the caller's "= True" test is
    ''' false.
    ''' </summary>
    Function verikontrol()
        lbluyari.Text = ""
        Dim kontrol As Boolean = False
        Dim sonuc As String = ""
        ' "  .  ." is the text of the date mask when no digits have been entered.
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
        ElseIf ddl_int_depogiris_id.Text <> "" And txt_int_stok_id.Text <> "" And txt_int_cari_id.Text <> "" And _
            txt_int_miktar.Text <> "" And txt_mny_birimfiyat.Text <> "" Then
            kontrol = True
            verikontrol = kontrol
        End If

    End Function
    ''' <summary>
    ''' Reloads the grid for the current header. It is called explicitly after saves, because the
    ''' header id's TextChanged handler fires only when the id text actually changes, which it
    ''' doesn't when a line is added to an existing quote.
    ''' </summary>
    Public Sub stokhareketgösterkdv()
        Try
            Dim sql As String = ""
            sql = "select teklifdetay_id,teklifbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar " _
            + " from view_teklifdetay where 1=1 And teklifbaslik_id=@teklifbaslik_id"
            dgv_tbl_stokhareket.DataSource = tabloyaoku(sql, New SqlParameter("@teklifbaslik_id", SqlDbType.Int) With {.Value = txt_int_teklifbaslik_id.Text})
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the total boxes from the database sums and shows the current line's amount. The
    ''' subtotal is the total minus the discount; with sums of 50.00 and 5.00 it becomes 45.00. This
    ''' only fills text boxes: the header row is updated by the next faturakaydet.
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
    ''' <summary>
    ''' Inserts the line from the boxes when txt_int_teklifdetay_id is -1, otherwise updates the
    ''' line with that id. It needs a saved header id, which btnstokekle makes sure of by calling
    ''' faturakaydet first.
    ''' </summary>
    Public Sub stokhareketekle()
        Try
            If txt_int_teklifdetay_id.Text = -1 Then
                Dim sqlkaydet As New SqlCommand
                sqlkaydet.Connection = vtb.CreateConnection()
                sqlkaydet.CommandText = "set dateformat dmy insert into tbl_teklifdetay(stok_id,depocikis_id,miktar,birimfiyat,tutar,teklifbaslik_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar) values 
                (@stok_id,@depocikis_id,@miktar,@birimfiyat,@tutar,@teklifbaslik_id,@kdvdahilharic_id,@kdvorani,@indirimorani,@kdvtutari,@indirimtutari,@aratoplamtutari,@geneltutar)"
                sqlkaydet.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                ' The line's depocikis_id comes from the same depot combo as the header's
                ' depogiris_id.
                sqlkaydet.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                sqlkaydet.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                sqlkaydet.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                sqlkaydet.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                sqlkaydet.Parameters.Add("@teklifbaslik_id", SqlDbType.Int).Value = txt_int_teklifbaslik_id.Text
                sqlkaydet.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                sqlkaydet.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                sqlkaydet.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                ' kdvdahilharic_id 2 stores the computed VAT, and 3 stores 0. Any other selected
                ' value adds neither @kdvtutari nor @geneltutar, so the statement fails and its
                ' message lands in lbluyari.
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    sqlkaydet.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    sqlkaydet.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                sqlkaydet.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                ' Line subtotal is gross minus discount; with the earlier figures 37.50 − 3.75 =
                ' 33.75.
                sqlkaydet.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    ' With kdvdahilharic_id 2 the VAT is added: 33.75 + 6.75 = 40.50. With 3 the
                    ' total stays 33.75.
                    sqlkaydet.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla() + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    sqlkaydet.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                sqlkaydet.Connection.Open()
                Try
                    sqlkaydet.ExecuteNonQuery()
                Finally
                    sqlkaydet.Connection.Close()
                End Try
                ' Totals are recomputed only after the insert has run, because the SUM queries
                ' read the saved lines.
                faturaaltbasliklariguncelle()
            Else
                lbluyari.Text = ""
                Dim sqlguncelle As New SqlCommand
                sqlguncelle.Connection = vtb.CreateConnection()
                ' The update also rewrites teklifbaslik_id, taking it from the header box, so the
                ' line stays attached to the header shown on the form.
                sqlguncelle.CommandText = "set dateformat dmy update tbl_teklifdetay set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,tutar=@tutar,teklifbaslik_id=@teklifbaslik_id,kdvdahilharic_id=@kdvdahilharic_id,kdvorani=@kdvorani," _
                    + "indirimorani=@indirimorani,kdvtutari=@kdvtutari,indirimtutari=@indirimtutari,aratoplamtutari=@aratoplamtutari,geneltutar=@geneltutar where teklifdetay_id=@teklifdetay_id "
                sqlguncelle.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                sqlguncelle.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                sqlguncelle.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                sqlguncelle.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                sqlguncelle.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                sqlguncelle.Parameters.Add("@teklifbaslik_id", SqlDbType.Int).Value = txt_int_teklifbaslik_id.Text
                sqlguncelle.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                sqlguncelle.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                sqlguncelle.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    sqlguncelle.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    sqlguncelle.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                sqlguncelle.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                sqlguncelle.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    sqlguncelle.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla() + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    sqlguncelle.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                sqlguncelle.Parameters.Add("@teklifdetay_id", SqlDbType.Int).Value = txt_int_teklifdetay_id.Text
                sqlguncelle.Connection.Open()
                Try
                    sqlguncelle.ExecuteNonQuery()
                Finally
                    sqlguncelle.Connection.Close()
                End Try
                faturaaltbasliklariguncelle()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' The order of calls matters: the header is saved first so a header id exists for the line.
    ''' The line is then saved and the totals recomputed. The header is saved again to store those
    ''' totals, and the grid is reloaded.
    ''' </summary>
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click

        Try

            If verikontrol() = True Then
                faturakaydet()
                ' If the header insert failed, faturakaydet caught the error and the id is still
                ' -1, so no line is written without a header.
                If txt_int_teklifbaslik_id.Text = -1 Then Exit Sub
                stokhareketekle()
                ' faturakaydet clears lbluyari at its start, so any text here comes from
                ' stokhareketekle and means the line was not saved.
                If lbluyari.Text <> "" Then Exit Sub
                ' Reset so the next add inserts a new line instead of overwriting the one just
                ' saved or picked from the grid.
                txt_int_teklifdetay_id.Text = -1
                faturakaydet()
                stokhareketgösterkdv()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the line under the grid's current row. With no current row, CurrentRow is Nothing
    ''' and the resulting exception message goes to lbluyari.
    ''' </summary>
    Sub stokhareketcikar()
        Try
            lbluyari.Text = ""
            Dim sqlsil As New SqlCommand
            sqlsil.Connection = vtb.CreateConnection()
            sqlsil.CommandText = "delete from tbl_teklifdetay where teklifdetay_id=@teklifdetay_id"
            sqlsil.Parameters.Add("@teklifdetay_id", SqlDbType.Int).Value = dgv_tbl_stokhareket.CurrentRow.Cells("teklifdetay_id").Value
            sqlsil.Connection.Open()
            sqlsil.ExecuteNonQuery()
            sqlsil.Connection.Close()
            frmlstteklif.baslikgoster()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnstokcikar_Click(sender As Object, e As EventArgs) Handles btnstokcikar.Click
        stokhareketcikar()
        ' Totals are recomputed from the remaining saved lines, then faturakaydet writes them to
        ' the header. When the last line is removed the SUMs are NULL, so the totals become 0.
        faturaaltbasliklariguncelle()
        ' Reset so a later add does not try to update the line id that was just deleted.
        txt_int_teklifdetay_id.Text = -1
        faturakaydet()
        stokhareketgösterkdv()
        frmlstteklif.baslikgoster()
    End Sub
    ''' <summary>
    ''' Inserts the header when its id is -1, otherwise updates every header column from the form.
    ''' The totals written are whatever the total boxes hold at this moment, so
    ''' faturaaltbasliklariguncelle must have run first for them to match the lines.
    ''' </summary>
    Sub faturakaydet()
        Try
            If txt_int_teklifbaslik_id.Text = -1 Then
                lbluyari.Text = ""
                Dim sqlkaydetm6 As New SqlCommand
                sqlkaydetm6.Connection = vtb.CreateConnection()
                sqlkaydetm6.CommandText = "set dateformat dmy insert into tbl_teklifbaslik(teklifno,durumu,tekliftarihi,teklifsaati,teslimtarihi,depogiris_id,cari_id,aciklama,teklifislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam," _
                & vbNewLine & "toplamkdvtutari,geneltoplam) values(@teklifno,@faturalanmadurumu,@tekliftarihi,@teklifsaati,@teslimtarihi,@depogiris_id,@cari_id,@aciklama,@teklifislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari," _
                & vbNewLine & "@geneltoplam) select SCOPE_IDENTITY()"
                sqlkaydetm6.Parameters.Add("@teklifno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                ' durumu is taken from the status box, which temizle leaves empty, so a new quote
                ' is stored with an empty status until siparisfaturakaydet sets "Sip.".
                sqlkaydetm6.Parameters.Add("@faturalanmadurumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                sqlkaydetm6.Parameters.Add("@tekliftarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
                sqlkaydetm6.Parameters.Add("@teklifsaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                sqlkaydetm6.Parameters.Add("@teslimtarihi", SqlDbType.Date).Value = msk_dat_teslimtarihi.Text
                sqlkaydetm6.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                sqlkaydetm6.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                sqlkaydetm6.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                sqlkaydetm6.Parameters.Add("@teklifislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                sqlkaydetm6.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                sqlkaydetm6.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                sqlkaydetm6.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                sqlkaydetm6.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                sqlkaydetm6.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                sqlkaydetm6.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                sqlkaydetm6.Connection.Open()
                Try
                    ' Writing the new id replaces -1, which fires the header TextChanged handler
                    ' and reloads the grid for the new header.
                    txt_int_teklifbaslik_id.Text = CInt(sqlkaydetm6.ExecuteScalar)
                Finally
                    sqlkaydetm6.Connection.Close()
                End Try
            Else
                lbluyari.Text = ""
                Dim sqlguncelle6 As New SqlCommand
                sqlguncelle6.Connection = vtb.CreateConnection()

                sqlguncelle6.CommandText = "set dateformat dmy update tbl_teklifbaslik set teklifno=@teklifno,durumu=@faturalanmadurumu,tekliftarihi=@tekliftarihi,teklifsaati=@teklifsaati,teslimtarihi=@teslimtarihi,depogiris_id=@depogiris_id,cari_id=@cari_id,aciklama=@aciklama," _
                & vbNewLine & "teklifislemturu_id=@teklifislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam  " _
                & vbNewLine & "where teklifbaslik_id=@teklifbaslik_id "
                sqlguncelle6.Parameters.Add("@teklifno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                sqlguncelle6.Parameters.Add("@faturalanmadurumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                sqlguncelle6.Parameters.Add("@tekliftarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
                sqlguncelle6.Parameters.Add("@teklifsaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                sqlguncelle6.Parameters.Add("@teslimtarihi", SqlDbType.Date).Value = msk_dat_teslimtarihi.Text
                sqlguncelle6.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                sqlguncelle6.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                sqlguncelle6.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                sqlguncelle6.Parameters.Add("@teklifislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                sqlguncelle6.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                sqlguncelle6.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                sqlguncelle6.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                sqlguncelle6.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                sqlguncelle6.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                sqlguncelle6.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                sqlguncelle6.Parameters.Add("@teklifbaslik_id", SqlDbType.Int).Value = txt_int_teklifbaslik_id.Text
                sqlguncelle6.Connection.Open()
                Try
                    sqlguncelle6.ExecuteNonQuery()
                Finally
                    sqlguncelle6.Connection.Close()
                End Try
            End If

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Loads the clicked grid line, and then its header, into the form. Because
    ''' txt_int_teklifdetay_id becomes the line's id, the next btnstokekle updates this line instead
    ''' of adding one. The line id is an Integer, so the concatenated SQL contains only digits.
    ''' </summary>
    Public Sub listebilgileriniaktar()
        Dim sql As String
        Try
            Dim tteklifdetayid As Integer = dgv_tbl_stokhareket.CurrentRow.Cells("teklifdetay_id").Value
            sql = "set dateformat dmy select * from view_teklifdetay where teklifdetay_id=" & tteklifdetayid

            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each dr As DataRow In dt.Rows
                txt_int_teklifdetay_id.Text = dr("teklifdetay_id").ToString

                ' When the clicked line belongs to a different header than the one shown, this
                ' assignment changes the header id and reloads the grid.
                txt_int_teklifbaslik_id.Text = dr("teklifbaslik_id")
                txt_int_stok_id.Text = dr("stok_id").ToString
                txt_nva_stokkodu.Text = dr("stokkodu")
                txt_nva_stokadi.Text = dr("stokadi")
                txt_int_miktar.Text = dr("miktar")
                ddl_int_birim_id.SelectedValue = dr("birim_id")
                ddl_int_kdvdahilharic_id.SelectedValue = dr("kdvdahilharic_id")
                txt_mny_birimfiyat.Text = dr("birimfiyat")
                txt_mny_tutar.Text = dr("tutar")
                txt_int_kdv.Text = dr("kdvorani")
                txt_int_iskonto.Text = dr("indirimorani")
            Next

            ' Outside the loop, dr is the class field set to the first row above; the loop
            ' variable of the same name exists only inside the loop, so this reads the line's
            ' header id.
            sql = "set dateformat dmy select * from view_teklifbaslik where teklifbaslik_id=" + dr("teklifbaslik_id").ToString
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' Header fields, including the stored totals, are copied as saved and not recomputed;
            ' the padding below matches temizle.
            For Each dr As DataRow In dt.Rows
                txt_int_teklifbaslik_id.Text = dr("teklifbaslik_id")
                txt_int_cari_id.Text = dr("cari_id").ToString
                txt_nva_faturano.Text = dr("teklifno")
                msk_dat_faturatarihi.Text = dr("tekliftarihi")
                If msk_dat_faturatarihi.Text.Length = 9 Then
                    msk_dat_faturatarihi.Text = "0" + msk_dat_faturatarihi.Text
                End If
                msk_dat_faturasaati.Text = dr("teklifsaati").ToString
                msk_dat_teslimtarihi.Text = dr("teslimtarihi")
                If msk_dat_teslimtarihi.Text.Length = 9 Then
                    msk_dat_teslimtarihi.Text = "0" + msk_dat_teslimtarihi.Text
                End If
                ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                ddl_int_faturaislemturu_id.SelectedValue = dr("teklifislemturu_id")
                txt_mny_toplamtutar.Text = dr("toplamtutar")
                txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                txt_mny_geneltoplam.Text = dr("geneltoplam")
                txt_nva_aciklama.Text = dr("aciklama")
                txt_int_toplammiktar.Text = dr("toplammiktar")
            Next
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' The combo boxes are filled before anything else, so later SelectedValue assignments find
    ''' their items.
    ''' </summary>
    Private Sub frmhrkalisfaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
        Try
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the form for a new quote and re-enables the add button.
    ''' </summary>
    Private Sub btnyenifatura_Click(sender As Object, e As EventArgs) Handles btnyenifatura.Click
        temizle()
        lbluyari.Text = ""
        btnstokekle.Enabled = True
    End Sub

    ''' <summary>
    ''' An exact barcode match sets the stock id, and that id's TextChanged handler fills the other
    ''' stock fields. While a partial barcode is being typed, no row matches, Rows(0) throws and
    ''' lbluyari shows the message.
    ''' </summary>
    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged
        Dim sqlmalzeme As String
        Try
            sqlmalzeme = "select * from view_stok where barkod=@barkod"

            dtmalzeme = tabloyaoku(sqlmalzeme, New SqlParameter("@barkod", SqlDbType.NVarChar) With {.Value = txt_nva_barkod.Text})
            drmalzeme = dtmalzeme.Rows(0)

            If drmalzeme("stok_id") IsNot Nothing Then
                For Each dr As DataRow In dtmalzeme.Rows
                    drmalzeme = dr
                    ' The stock handler writes the barcode back into its box. It is the same text,
                    ' so no new TextChanged is raised and the two handlers do not loop.
                    txt_int_stok_id.Text = drmalzeme("stok_id")
                Next

            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Fills code, name, barcode, VAT rate and unit from the stock row. The unit price depends on
    ''' the transaction type combo: 3 takes alisfiyati, 2 takes satisfiyati, 0 blanks the price, and
    ''' any other value leaves the price box as it was.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Dim sqlmalzeme As String
        Try

            sqlmalzeme = "select * from view_stok where stok_id=@stok_id"

            dtmalzeme = tabloyaoku(sqlmalzeme, New SqlParameter("@stok_id", SqlDbType.Int) With {.Value = txt_int_stok_id.Text})
            drmalzeme = dtmalzeme.Rows(0)

            If drmalzeme("stok_id") IsNot Nothing Then
                For Each dr As DataRow In dtmalzeme.Rows
                    drmalzeme = dr
                    txt_nva_stokkodu.Text = drmalzeme("stokkodu")
                    txt_nva_stokadi.Text = drmalzeme("stokadi")
                    txt_nva_barkod.Text = drmalzeme("barkod")
                    txt_int_kdv.Text = drmalzeme("kdv")
                    ddl_int_birim_id.SelectedValue = drmalzeme("birim_id")
                    Select Case ddl_int_faturaislemturu_id.SelectedValue
                        Case 3
                            txt_mny_birimfiyat.Text = drmalzeme("alisfiyati")
                        Case 2
                            txt_mny_birimfiyat.Text = drmalzeme("satisfiyati")
                        Case 0
                            txt_mny_birimfiyat.Text = ""
                    End Select
                Next
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
        End Try
    End Sub

    Private Sub txt_int_fatura_id_TextChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' A click on any cell, including the header row, loads the grid's current row.
    ''' </summary>
    Private Sub dgv_tbl_stokhareket_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellClick
        listebilgileriniaktar()
    End Sub

    ''' <summary>
    ''' Refreshes and shows the quote list, then closes this form.
    ''' </summary>
    Private Sub btnfisliste_Click(sender As Object, e As EventArgs) Handles btnfisliste.Click
        frmlstteklif.baslikgoster()
        frmlstteklif.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs the same header update as faturakaydet's update branch, but binds durumu as Char.
    ''' </summary>
    Sub faturaguncelle()
        Try
            lbluyari.Text = ""
            Dim sqlguncelle6 As New SqlCommand
            sqlguncelle6.Connection = vtb.CreateConnection()

            sqlguncelle6.CommandText = "set dateformat dmy update tbl_teklifbaslik set teklifno=@teklifno,durumu=@durumu,tekliftarihi=@tekliftarihi,teklifsaati=@teklifsaati,teslimtarihi=@teslimtarihi,depogiris_id=@depogiris_id,cari_id=@cari_id,aciklama=@aciklama," _
            & vbNewLine & "teklifislemturu_id=@teklifislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam " _
            & vbNewLine & "where teklifbaslik_id=@teklifbaslik_id "
            sqlguncelle6.Parameters.Add("@teklifno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
            sqlguncelle6.Parameters.Add("@durumu", SqlDbType.Char).Value = txt_nva_durumu.Text
            sqlguncelle6.Parameters.Add("@tekliftarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
            sqlguncelle6.Parameters.Add("@teklifsaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
            sqlguncelle6.Parameters.Add("@teslimtarihi", SqlDbType.Date).Value = msk_dat_teslimtarihi.Text
            sqlguncelle6.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
            sqlguncelle6.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            sqlguncelle6.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
            sqlguncelle6.Parameters.Add("@teklifislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
            sqlguncelle6.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
            sqlguncelle6.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
            sqlguncelle6.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
            sqlguncelle6.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
            sqlguncelle6.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
            sqlguncelle6.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
            sqlguncelle6.Parameters.Add("@teklifbaslik_id", SqlDbType.Int).Value = txt_int_teklifbaslik_id.Text
            sqlguncelle6.Connection.Open()
            Try
                sqlguncelle6.ExecuteNonQuery()
            Finally
                sqlguncelle6.Connection.Close()
            End Try

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' faturakaydet runs first so a new quote gets an id; if it left a message the method stops.
    ''' Otherwise faturaguncelle writes the header once more for that id before the list is shown
    ''' and this form closes.
    ''' </summary>
    Private Sub btnfaturaguncelle_Click(sender As Object, e As EventArgs) Handles btnfaturaguncelle.Click
        faturakaydet()
        If lbluyari.Text <> "" Then Exit Sub
        faturaguncelle()
        frmlstteklif.baslikgoster()
        frmlstteklif.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Next receipt number: the MAX of makbuzno over rows with kasaislemturu_id=2, plus one, or 1
    ''' when there are none. Example: a maximum of 17 gives 18. On error, the message goes to
    ''' lbluyari and the return value is Nothing.
    ''' </summary>
    Function tahsilatmakbuznoolustur()
        Dim makbuzno As Double = 1
        Try
            Dim sql As String = "select max(makbuzno) as makbuzno from tbl_kasahareket where kasaislemturu_id=2"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If Not IsDBNull(dr("makbuzno")) Then
                For Each dr As DataRow In dt.Rows
                    makbuzno = CDbl(dr("makbuzno")) + 1
                Next
            End If
            tahsilatmakbuznoolustur = makbuzno

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
        End Try
    End Function
    ''' <summary>
    ''' Runs a parameterized query on a new connection and returns the filled table. Fill opens and
    ''' closes the connection itself. Disposing the command does not dispose its connection, so the
    ''' connection is disposed explicitly. Each SqlParameter passed in becomes owned by this
    ''' command, which is why callers create new parameter objects per call.
    ''' </summary>
    Private Function tabloyaoku(sorgu As String, ParamArray parametreler() As SqlParameter) As DataTable
        Dim dtsonuc As New DataTable
        Using komut As New SqlCommand(sorgu, vtb.CreateConnection())
            komut.Parameters.AddRange(parametreler)
            Using adaptor As New SqlDataAdapter(komut)
                adaptor.Fill(dtsonuc)
            End Using
            komut.Connection.Dispose()
        End Using
        Return dtsonuc
    End Function
End Class
