Imports System.Data.SqlClient
''' <summary>
''' One quote header with its lines. A hidden id box holding -1 means that record is not saved yet.
''' </summary>
Public Class frmhrkverilenteklif

    ''' <summary>
    ''' opr1 serves only doldur, which uses it to fill the unit, warehouse, operation-type and
    ''' VAT-mode combo boxes before any handler sets their values.
    ''' </summary>
    Dim opr1 As New operator1
    ''' <summary>
    ''' All database work in this form goes through vtb: oku_tabloya for plain selects,
    ''' CreateConnection for every SqlCommand and for parametreliokuma, and tarihduzelt once when
    ''' the order form is loaded.
    ''' </summary>
    Dim vtb As New veritabani
    Dim dt As DataTable
    Dim dt2 As DataTable
    Dim dtmalzeme As DataTable
    Dim dtmalzemehareketdetay As DataTable
    Dim dtcari As DataTable

    Dim dtfisdetay As DataTable
    Dim dtfaturabaslik As DataTable
    Dim dr, dr2 As DataRow

    Dim drmalzeme As DataRow
    Dim drstokfisdetay As DataRow
    Dim drstokfisbaslik As DataRow
    Dim drcari As DataRow
    Dim drhareket As DataRow
    Dim drmalzemehareket As DataRow
    Dim drmalzemehareketdetay As DataRow

    Dim drfisdetay As DataRow
    Dim drfaturabaslik As DataRow

    ''' <summary>
    ''' sql, sqlcari and sqlmalzeme are shared between methods. Each method assigns them right
    ''' before its own query, so their value means nothing between calls.
    ''' </summary>
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String

    Dim taksitsayisi, malzememiktar As Integer

    Dim malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, ddl_deg, faturano As Integer

    ''' <summary>
    ''' tutari is overwritten by every call to tutarihesapla, so after a save it holds the last
    ''' gross line amount computed, not a total.
    ''' </summary>
    Dim birimfiyati, tutari, toplamtutar As Decimal

    Dim a As Integer = 1
    Dim faturaid As Integer = -1
    Dim str As String = "%"
    Dim odemetarih As Date


    ''' <summary>
    ''' Opens the shared stock list for this screen and resets the line-entry boxes, so the chosen
    ''' item starts on a blank line.
    ''' </summary>
    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click

        ' secim tells the shared list form which screen requested the selection, so it knows where
        ' to return the chosen item.
        frmlststokgirisliste.secim.Text = "verilenteklifstokliste"
        frmlststokgirisliste.Show()
        ' Emptying the stock id fires txt_int_stok_id_TextChanged. CInt on the empty text throws
        ' there, and that handler only writes the message to lbluyari, leaving the other boxes as
        ' they are.
        txt_int_stok_id.Text = ""
        txt_int_stok_id.Text = ""
        ' Emptying the barcode fires txt_nva_barkod_TextChanged, which looks up stock with an
        ' empty barcode. When none matches, Rows(0) throws and the message goes to lbluyari.
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        ddl_int_birim_id.SelectedValue = 0
        ' These boxes get "0" rather than empty text, so verikontrol's empty checks for VAT,
        ' discount and price pass until the user types other values.
        txt_int_kdv.Text = 0
        txt_mny_birimfiyat.Text = 0
        txt_int_iskonto.Text = 0
        ' tutar is left empty. It is refilled from tutarihesapla when faturaaltbasliklariguncelle
        ' runs after a save.
        txt_mny_tutar.Text = ""
        ' Each new line starts with kdvdahilharic_id 2 and quantity 1.
        ddl_int_kdvdahilharic_id.SelectedValue = 2
        txt_int_miktar.Text = 1
    End Sub

    ''' <summary>
    ''' Works like the stock button: secim marks this screen as the requester, the customer list
    ''' opens, and the customer boxes are emptied.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "verilenteklifcariliste"
        frmlstcariliste.Show()
        ' Clearing the id fires its TextChanged. CInt fails on the empty text, and only lbluyari
        ' shows it.
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""

    End Sub


    ''' <summary>
    ''' The two date buttons open the same frmtarihsaat form and differ only in the secim text they
    ''' give it, one per date box.
    ''' </summary>
    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click

        frmtarihsaat.secim.Text = "verilentekliftekliftarihi"
        frmtarihsaat.Show()
    End Sub

    Private Sub btnfiilisevktarih_Click(sender As Object, e As EventArgs) Handles btnfiilisevktarih.Click

        frmtarihsaat.secim.Text = "verilenteklifteslimtarihi"
        frmtarihsaat.Show()
    End Sub

    ''' <summary>
    ''' Returns the next quote number. If the query or conversion fails, it writes the message to
    ''' lbluyari and leaves without a Return, so the caller receives Nothing, the number box becomes
    ''' empty, and verikontrol then stops with "Fatura Noyu giriniz".
    ''' </summary>
    Function faturanoolustur()

        ' This local hides the class field faturano, so the field is not changed here.
        Dim faturano As Integer = 0

        Try
            ' Only rows with teklifislemturu_id = 2 count toward the number. teklifno is stored as
            ' text and converted to int for MAX.
            sql = "select MAX(CONVERT(int,teklifno)) AS teklifno from tbl_teklifbaslik where teklifislemturu_id=2"
            dt = vtb.oku_tabloya(sql)

            dr = dt.Rows(0)

            ' MAX over an empty set gives NULL, so numbering starts at 1. Otherwise it continues
            ' from the highest value, for example 41 gives 42.
            If String.IsNullOrEmpty(dr("teklifno").ToString()) Then

                faturano = faturano + 1
            Else
                ' An aggregate query returns exactly one row, so this loop runs once.
                For Each drow As DataRow In dt.Rows
                    faturano = CInt(drow("teklifno")) + 1
                Next
            End If

            Return faturano

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()

            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If
        Finally
        End Try


    End Function

    ''' <summary>
    ''' Draws a fresh number into the box without touching the rest of the form. The header keeps it
    ''' only when faturakaydet next saves.
    ''' </summary>
    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        txt_nva_faturano.Text = faturanoolustur()
    End Sub
    ''' <summary>
    ''' Resets the form to an unsaved quote. The detail, header and order ids become -1, so the next
    ''' faturakaydet, stokhareketekle and siparisfaturakaydet insert rather than update.
    ''' </summary>
    Sub temizle()
        txt_int_teklifdetay_id.Text = -1
        ' Writing -1 fires txt_int_teklifbaslik_id_TextChanged, which loads the lines of quote -1
        ' into the grid. With no such lines, the grid comes up empty.
        txt_int_teklifbaslik_id.Text = -1
        ' An empty durumu is what faturakaydet stores as the status of a newly inserted quote.
        txt_nva_durumu.Text = ""
        ' Order id -1 makes siparisfaturakaydet create a new order header for this quote instead
        ' of opening an existing one.
        txt_int_siparis_id.Text = -1
        ' Opening a new quote takes the next number from faturanoolustur.
        txt_nva_faturano.Text = faturanoolustur()
        msk_dat_faturatarihi.Text = Now.ToShortDateString
        ' A one-digit day gives nine characters. The leading zero fills the ten-character
        ' 00/00/0000 mask.
        If msk_dat_faturatarihi.Text.Length = 9 Then
            msk_dat_faturatarihi.Text = "0" & msk_dat_faturatarihi.Text
        End If
        msk_dat_teslimtarihi.Text = Now.ToShortDateString
        If msk_dat_teslimtarihi.Text.Length = 9 Then
            msk_dat_teslimtarihi.Text = "0" & msk_dat_teslimtarihi.Text
        End If
        ' The long time string fills the time box, and faturakaydet sends this text as the
        ' teklifsaati Time value.
        msk_dat_faturasaati.Text = Now.ToLongTimeString
        txt_nva_aciklama.Text = ""
        ' Emptying the customer and stock ids fires their handlers, and their CInt failures land
        ' in lbluyari. btnyenifatura clears that label after calling this method.
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        ' An empty quantity counts as 0 in tutarihesapla, unlike btnmalzemekartiac, which sets it
        ' to 1.
        txt_int_miktar.Text = ""
        ddl_int_birim_id.SelectedValue = 0
        txt_int_kdv.Text = ""
        txt_int_iskonto.Text = 0
        txt_mny_tutar.Text = ""
        ' The footer totals start at "0", so a header saved before any line is inserted with zero
        ' totals rather than empty text in its Int and Money parameters.
        txt_mny_toplamtutar.Text = 0
        txt_mny_birimfiyat.Text = ""
        txt_int_toplammiktar.Text = 0
        txt_mny_toplamiskonto.Text = 0
        txt_mny_toplamaratoplam.Text = 0
        txt_mny_toplamkdvtutari.Text = 0
        txt_mny_geneltoplam.Text = 0
        ' Warehouse 0 makes verikontrol stop with "Depo seçiniz" until a real warehouse is chosen.
        ddl_int_depocikis_id.SelectedValue = 0
        txt_nva_barkod.Focus()

    End Sub
    ''' <summary>
    ''' The operation-type combo filled here decides which stock price the stock-id handler copies.
    ''' The VAT-mode combo decides how stokhareketekle computes VAT and the line total.
    ''' </summary>
    Sub doldur()
        opr1.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_faturaislemturu_id, operator1.combotip.teklifislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_kdvdahilharic_id, operator1.combotip.VatInclusiveExclusive, 0, 0)
    End Sub

    ''' <summary>
    ''' Fills the customer code and name for the id now in the box. It runs on every change of the
    ''' text, whether from temizle, btncarikartac or listebilgileriniaktar loading a saved quote.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try

            ' Clearing this box, as btncarikartac does, makes CInt throw. The code and name boxes
            ' are then left untouched.
            sqlcari = "select * from view_cari where cari_id=" & CInt(txt_int_cari_id.Text)
            ' The id is put into the SQL only after CInt, so only text that converts to an integer
            ' reaches the query.
            dtcari = vtb.oku_tabloya(sqlcari)
            ' An id with no customer makes Rows(0) throw. The code and name boxes then keep their
            ' previous values.
            drcari = dtcari.Rows(0)

            If Not drcari("cari_id") Is Nothing Then
                For Each drow As DataRow In dtcari.Rows
                    drcari = drow
                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")

                Next
            End If

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub
    ''' <summary>
    ''' Computes the gross amount of the line in the boxes, before discount or VAT. kdvhesapla,
    ''' indirimhesapla and both save paths of stokhareketekle build on it.
    ''' </summary>
    Function tutarihesapla()
        Dim miktar As Decimal = 0
        Dim fiyat As Decimal = 0
        If txt_int_miktar.Text = "" Then

        Else
            ' The implicit String-to-Decimal conversion follows the current culture, so the typed
            ' decimal separator must be that culture's separator.
            miktar = txt_int_miktar.Text

        End If
        If txt_mny_birimfiyat.Text = "" Then

        Else
            fiyat = txt_mny_birimfiyat.Text

        End If
        ' This also stores the result in the class field tutari. Empty quantity or price counts as
        ' 0, for example 3 × 12.50 = 37.50. Text that is not numeric throws on conversion.
        tutari = miktar * fiyat

        Return tutari
    End Function


    ''' <summary>
    ''' Prepares the boxes for another line on the same quote. The header fields stay, and line id
    ''' -1 makes stokhareketekle insert.
    ''' </summary>
    Private Sub btnyenistok_Click(sender As Object, e As EventArgs) Handles btnyenistok.Click
        txt_int_teklifdetay_id.Text = -1
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        ' Quantity starts at 0 here, so tutarihesapla gives 0 until a quantity is typed.
        txt_int_miktar.Text = 0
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
    ''' Reloads the grid with the saved lines of whatever quote id the box now holds. It runs on
    ''' each write, including -1 from temizle and the new id from faturakaydet.
    ''' </summary>
    Private Sub txt_int_teklifbaslik_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_teklifbaslik_id.TextChanged
        Try
            ' Clearing lbluyari here also wipes any earlier message whenever the header id
            ' changes.
            lbluyari.Text = ""

            Dim sqlmalzemehareketdetay As String = ""


            ' txtara and stokhareketgösterkdv use the same column list, so the grid always has a
            ' teklifdetay_id column. listebilgileriniaktar and stokhareketcikar read that column
            ' by name.
            sqlmalzemehareketdetay = "select teklifdetay_id,teklifbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from view_teklifdetay where 1=1 and teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text) & ""

            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sqlmalzemehareketdetay)

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    Private Sub txt_nva_durumu_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_durumu.TextChanged

    End Sub

    ''' <summary>
    ''' Runs a parameterized select on a new connection from vtb and returns the filled table. The
    ''' barcode lookup and the name search use it, so their user text goes in as parameters rather
    ''' than into the SQL string.
    ''' </summary>
    Function parametreliokuma(sorgu As String, ParamArray parametreler() As SqlParameter) As DataTable
        Dim tablo As New DataTable
        Using komutp As New SqlCommand(sorgu, vtb.CreateConnection())
            ' With no parameters, the ParamArray is an empty array and AddRange adds nothing.
            komutp.Parameters.AddRange(parametreler)
            Using adaptor As New SqlDataAdapter(komutp)
                ' Fill opens the connection itself when it is closed and closes it again
                ' afterwards.
                adaptor.Fill(tablo)
            End Using
        End Using
        Return tablo
    End Function

    ''' <summary>
    ''' Filters the grid to the current quote's lines whose product name starts with the typed text.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try

            Dim virgul As String = "%"
            ' The trailing "%" makes this a prefix match on stokadi. The search text goes in as a
            ' parameter.
            Dim sqlmalzemehareketdetay As String = "select  teklifdetay_id,teklifbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_teklifdetay where teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text) & " and stokadi like @ara"
            ' Typing "Vi" searches for "Vi%". An empty box searches for "%", which lists every
            ' line with a non-null stokadi. A header id that is not numeric makes CInt throw
            ' before the query runs.
            dgv_tbl_stokhareket.DataSource = parametreliokuma(sqlmalzemehareketdetay, New SqlParameter("@ara", txtara.Text & virgul))

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub
    ''' <summary>
    ''' Converts the quote into an order. It creates the order header when none exists yet, links or
    ''' copies the quote lines as order lines, and marks the quote "Sip.". It then loads the order
    ''' into frmhrksiparisalinan and closes this form.
    ''' </summary>
    Sub siparisfaturakaydet()
        lbluyari.Text = ""
        ' The hidden order id starts at "-1". Only then is a new order header created. Otherwise
        ' the existing order is opened.
        If txt_int_siparis_id.Text = -1 Then
            Try
                lbluyari.Text = ""
                Dim komut3 As New SqlCommand
                komut3.Connection = vtb.CreateConnection()
                ' set dateformat dmy makes the server read day-first date strings. The trailing
                ' select SCOPE_IDENTITY() returns the new order id in the same batch.
                komut3.CommandText = "set dateformat dmy insert into tbl_siparisbaslik(siparisno,durumu,siparistarihi,siparissaati,gecerliliktarihi,depocikis_id,cari_id,aciklama,siparisislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,
                toplamkdvtutari,geneltoplam) values(@siparisno,@durumu,@siparistarihi,@siparissaati,@gecerliliktarihi,@depocikis_id,@cari_id,@aciklama,@siparisislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,
                @geneltoplam) select SCOPE_IDENTITY()"
                ' The order takes the quote number as its order number.
                komut3.Parameters.Add("@siparisno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                ' A new order header starts with status "Tek.". The quote itself is marked "Sip."
                ' further down.
                komut3.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = "Tek."
                ' The order date and the validity date are both today, and the time is now. The
                ' quote's own dates are not copied.
                komut3.Parameters.Add("@siparistarihi", SqlDbType.Date).Value = Now.ToShortDateString

                komut3.Parameters.Add("@siparissaati", SqlDbType.Time).Value = Now.ToLongTimeString
                komut3.Parameters.Add("@gecerliliktarihi", SqlDbType.Date).Value = Now.ToShortDateString
                ' Warehouse, customer, operation type, note and all totals come from this form's
                ' boxes. The order header therefore matches the quote as currently shown, not as
                ' last saved.
                komut3.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komut3.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                komut3.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                komut3.Parameters.Add("@siparisislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                komut3.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                komut3.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                komut3.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                komut3.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                komut3.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                komut3.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text


                komut3.Connection.Open()
                Try
                    ' ExecuteScalar returns the SCOPE_IDENTITY value. CInt turns it into the order
                    ' id that the line copy below stamps on every row.
                    txt_int_siparis_id.Text = CInt(komut3.ExecuteScalar())
                Finally
                    komut3.Connection.Close()
                    komut3.Connection.Dispose()
                End Try

            Catch ex As Exception
                lbluyari.Text = ex.Message
                ' On failure the method stops here, so no order lines are written and the quote
                ' status stays unchanged.
                Exit Sub
            Finally
            End Try


            Try

                sql = "select * from tbl_teklifdetay where teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text)
                dt = vtb.oku_tabloya(sql)
                ' A quote with no lines throws here. The detail copy and the quote status change
                ' are then skipped, and the message goes to lbluyari.
                dr = dt.Rows(0)

                Dim siparisdetayguncellesql As String
                Dim komut As New SqlCommand
                komut.Connection = vtb.CreateConnection()
                ' Looks for order lines already tied to this quote. Only the first one's
                ' siparisbaslik_id decides which branch runs.
                Dim sqlsiparisdetay As String = "select * from tbl_siparisdetay where teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text)
                dt2 = vtb.oku_tabloya(sqlsiparisdetay)

                If dt2.Rows.Count > 0 Then
                    dr2 = dt2.Rows(0)

                    ' Existing order lines for this quote with no order header are attached to the
                    ' new header. Otherwise the quote's lines are copied again from
                    ' view_teklifdetay.
                    If IsDBNull(dr2("siparisbaslik_id")) Then
                        ' The statement rewrites teklifbaslik_id with its own value and sets
                        ' siparisbaslik_id to the new order. Every order line of this quote moves
                        ' under this header.
                        siparisdetayguncellesql = "set dateformat dmy update  tbl_siparisdetay set teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text) & ",siparisbaslik_id=" & CInt(txt_int_siparis_id.Text) & "  where teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text) & " "
                        komut.CommandText = siparisdetayguncellesql
                    Else
                        Dim komutx As New SqlCommand
                        komutx.Connection = vtb.CreateConnection()
                        komutx.Connection.Open()
                        ' The insert-select copies each line of the quote from view_teklifdetay
                        ' and stamps the quote id and the new order id on every copied row.
                        siparisdetayguncellesql = "set dateformat dmy insert into tbl_siparisdetay(stok_id,depocikis_id,miktar,birimfiyat,tutar,teklifbaslik_id,siparisbaslik_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar)  "
                        siparisdetayguncellesql = siparisdetayguncellesql & " select stok_id,depocikis_id,miktar,birimfiyat,tutar," & CInt(txt_int_teklifbaslik_id.Text) & "," & CInt(txt_int_siparis_id.Text) & ",kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar from view_teklifdetay where teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text) & ""
                        komut.CommandText = siparisdetayguncellesql
                        komutx.Connection.Close()
                    End If

                    ' Runs whichever statement the branch above chose, on komut's own connection.
                    komut.Connection.Open()
                    komut.ExecuteNonQuery()
                    komut.Connection.Close()
                Else

                    ' No order lines exist for this quote yet, so its lines are copied with the
                    ' same insert-select as above.
                    Dim komutx As New SqlCommand
                    komutx.Connection = vtb.CreateConnection()
                    komutx.Connection.Open()
                    siparisdetayguncellesql = "set dateformat dmy insert into tbl_siparisdetay(stok_id,depocikis_id,miktar,birimfiyat,tutar,teklifbaslik_id,siparisbaslik_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar)  "
                    siparisdetayguncellesql = siparisdetayguncellesql & " select stok_id,depocikis_id,miktar,birimfiyat,tutar," & CInt(txt_int_teklifbaslik_id.Text) & "," & CInt(txt_int_siparis_id.Text) & ",kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar from view_teklifdetay where teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text) & ""
                    komut.CommandText = siparisdetayguncellesql
                    komutx.Connection.Close()

                    komut.Connection.Open()
                    komut.ExecuteNonQuery()
                    komut.Connection.Close()

                End If


                Dim komutu As New SqlCommand
                komutu.Connection = vtb.CreateConnection()
                komutu.CommandText = "set dateformat dmy update tbl_teklifbaslik set durumu=@durumu where teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text)
                txt_nva_durumu.Text = "Sip."
                komutu.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                komutu.Connection.Open()
                komutu.ExecuteNonQuery()
                komutu.Connection.Close()

            Catch ex As Exception
                lbluyari.Text = ex.Message
            End Try

        End If

        ' This part runs for both a new and an existing order id and opens that order.
        Try



            ' The order is found through its lines. The header is then read by the
            ' siparisbaslik_id of the first line.
            sql = "select * from tbl_siparisdetay where siparisbaslik_id=" & CInt(txt_int_siparis_id.Text)
            dt = vtb.oku_tabloya(sql)
            ' This needs at least one order line for the order id. Without one, the order screen
            ' is not opened.
            dr = dt.Rows(0)

            frmhrksiparisalinan.txt_int_siparis_id.Text = dr("siparisbaslik_id").ToString


            sql = "select * from tbl_siparisbaslik where siparisbaslik_id=" & dr("siparisbaslik_id").ToString
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)


            frmhrksiparisalinan.txt_nva_faturano.Text = dr("siparisno")

            ' On an order already marked "Sip.", adding stock on the order screen is disabled.
            If dr("durumu") = "Sip." Then
                frmhrksiparisalinan.btnstokekle.Enabled = False


            End If

            ' The stored date comes back as a Date and becomes short-date text. A nine-character
            ' result gets its leading zero, as in temizle.
            frmhrksiparisalinan.msk_dat_faturatarihi.Text = dr("siparistarihi")
            If frmhrksiparisalinan.msk_dat_faturatarihi.Text.Length = 9 Then
                frmhrksiparisalinan.msk_dat_faturatarihi.Text = "0" & frmhrksiparisalinan.msk_dat_faturatarihi.Text
            End If
            ' ToString turns the stored time into text for the time box.
            frmhrksiparisalinan.msk_dat_faturasaati.Text = dr("siparissaati").ToString
            frmhrksiparisalinan.msk_dat_gecerliliktarihi.Text = dr("gecerliliktarihi")
            vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_gecerliliktarihi)
            frmhrksiparisalinan.txt_nva_durumu.Text = dr("durumu")
            frmhrksiparisalinan.txt_nva_aciklama.Text = dr("aciklama")
            ' The order form's totals come from the order header row just read, not from this
            ' form's footer.
            frmhrksiparisalinan.txt_int_toplammiktar.Text = dr("toplammiktar")
            frmhrksiparisalinan.txt_mny_toplamtutar.Text = dr("toplamtutar")

            frmhrksiparisalinan.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
            frmhrksiparisalinan.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
            frmhrksiparisalinan.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
            frmhrksiparisalinan.txt_mny_geneltoplam.Text = dr("geneltoplam")

            Dim komutu0 As New SqlCommand
            komutu0.Connection = vtb.CreateConnection()
            ' The quote status is set to "Sip." on both paths, including when the order already
            ' existed.
            komutu0.CommandText = "set dateformat dmy update tbl_teklifbaslik set durumu=@durumu where teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text)
            txt_nva_durumu.Text = "Sip."
            komutu0.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
            komutu0.Connection.Open()
            komutu0.ExecuteNonQuery()
            komutu0.Connection.Close()
            ' Closing this form does not stop this method. The remaining lines still run, and dr
            ' still holds the order header row.
            Me.Close()
            frmhrksiparisalinan.Show()
            ' These are set after Show, so the order form's Load handler has already run when they
            ' are assigned.
            frmhrksiparisalinan.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
            frmhrksiparisalinan.txt_int_cari_id.Text = dr("cari_id")
            frmhrksiparisalinan.ddl_int_faturaislemturu_id.SelectedValue = dr("siparisislemturu_id")

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmtbldepo.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmsbtbirim.Show()
    End Sub

    ''' <summary>
    ''' Converts at once. verikontrol is not run first, so the quote's fields are used as they
    ''' stand.
    ''' </summary>
    Private Sub btnfaturalandir_Click(sender As Object, e As EventArgs) Handles btnfaturalandir.Click
        siparisfaturakaydet()
    End Sub
    ''' <summary>
    ''' Sums tutar over the saved lines of the current quote in tbl_teklifdetay, so edits still only
    ''' in the boxes are not counted.
    ''' </summary>
    Function toplamtutarhesapla()
        ' With header id -1 no line matches, SUM is NULL, and the result is 0.
        sql = "SELECT SUM(tutar) AS ToplamTutar  FROM tbl_teklifdetay WHERE teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text)

        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim Toplamtutar As Decimal

        ' With no lines on the quote, SUM returns NULL and the total is 0.
        If IsDBNull(dr("ToplamTutar")) Then
            Toplamtutar = 0
        Else
            ' The SUM query yields a single row, so the loop runs once and just copies its value.
            For Each drow As DataRow In dt.Rows
                dr = drow
                Toplamtutar = dr("ToplamTutar")
            Next
        End If
        ' The function has no declared type, so callers get the Decimal boxed as Object and
        ' convert it late, when they write it to a text box or subtract it.
        Return Toplamtutar

    End Function


    ''' <summary>
    ''' Sums miktar. For example, lines with quantities 3 and 2 give 5.
    ''' </summary>
    Function toplammiktarhesapla()
        sql = "SELECT SUM(miktar) AS ToplamMiktar  FROM tbl_teklifdetay WHERE teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text)

        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim Toplammiktar As Decimal

        If IsDBNull(dr("ToplamMiktar")) Then
            Toplammiktar = 0
        Else
            For Each drow As DataRow In dt.Rows
                dr = drow
                Toplammiktar = dr("ToplamMiktar")
            Next
        End If
        Return Toplammiktar

    End Function
    ''' <summary>
    ''' Sums geneltutar, the per-line total after discount and VAT as stokhareketekle stored it, so
    ''' the grand total follows each line's VAT mode.
    ''' </summary>
    Function toplamgeneltutarhesapla()
        sql = "SELECT SUM(geneltutar) AS ToplamGeneltutar  FROM tbl_teklifdetay WHERE teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text)

            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
        Dim Toplamgeneltutar As Decimal

        If IsDBNull(dr("ToplamGeneltutar")) Then
            Toplamgeneltutar = 0
        Else
            For Each drow As DataRow In dt.Rows
                dr = drow
                Toplamgeneltutar = dr("ToplamGeneltutar")
            Next
        End If
        Return Toplamgeneltutar

    End Function

    ''' <summary>
    ''' The alias is spelled with a dotted capital İ, and the lookups below use that same spelling.
    ''' </summary>
    Function toplamindirimhesapla()
        sql = "SELECT SUM(indirimtutari) AS Toplamİndirim  FROM tbl_teklifdetay WHERE teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text)


        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim Toplamindirim As Decimal

        If IsDBNull(dr("Toplamİndirim")) Then
            Toplamindirim = 0
        Else
            For Each drow As DataRow In dt.Rows
                dr = drow
                Toplamindirim = dr("Toplamİndirim")
            Next
        End If
        Return Toplamindirim

    End Function

    ''' <summary>
    ''' Sums kdvtutari. Lines saved in VAT mode 3 hold 0 there and add nothing.
    ''' </summary>
    Function toplamkdvhesapla()
        sql = "SELECT SUM(kdvtutari) AS ToplamKdv  FROM  tbl_teklifdetay WHERE teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text)

        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim Toplamkdv As Decimal

        If IsDBNull(dr("ToplamKdv")) Then
            Toplamkdv = 0
        Else
            For Each drow As DataRow In dt.Rows
                dr = drow
                Toplamkdv = dr("ToplamKdv")
            Next
        End If
        Return Toplamkdv

    End Function


    ''' <summary>
    ''' Computes VAT for the line in the boxes at the rate in txt_int_kdv. An empty rate gives 0
    ''' without calling tutarihesapla.
    ''' </summary>
    Function kdvhesapla()
        Dim oran As Decimal = 0
        Dim kdv As Decimal = 0
        If txt_int_kdv.Text = "" Then

        Else
            oran = txt_int_kdv.Text
            ' VAT is taken on the gross line amount before any discount, for example 100 × 18 /
            ' 100 = 18.
            kdv = (tutarihesapla() * oran) / 100

        End If
        Return kdv
    End Function

    ''' <summary>
    ''' Computes the discount for the line in the boxes at the percentage in txt_int_iskonto. An
    ''' empty percentage gives 0 without calling tutarihesapla.
    ''' </summary>
    Function indirimhesapla()
        Dim oran As Decimal = 0
        Dim indirim As Decimal = 0
        If txt_int_iskonto.Text = "" Then

        Else
            oran = txt_int_iskonto.Text
            ' The discount is a percentage of the gross line amount, for example 100 × 10 / 100 =
            ' 10.
            indirim = (tutarihesapla() * oran) / 100

        End If
        Return indirim
    End Function
    ''' <summary>
    ''' Checks the form before a line is added. It tests the fields in a fixed order and shows a
    ''' message only for the first one that is missing.
    ''' </summary>
    Function verikontrol()
        lbluyari.Text = ""
        Dim sonuc, sqlstokcari As String

        Dim gönder As Object
        Dim hata As Boolean = False


        ' The mask's "/" shows as the culture's date separator, so this matches an untouched box
        ' only where that separator is a dot.
        If msk_dat_faturatarihi.Text = "  .  ." Then
            MessageBox.Show("Fatura Tarihini Seçiniz")
        ElseIf txt_nva_faturano.Text = "" Then
            MessageBox.Show("Fatura Noyu giriniz")

        ElseIf ddl_int_depocikis_id.SelectedValue = 0 Then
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

        Else
            ' After the checks above, this mainly adds a test that the warehouse combo shows text.
            ' And evaluates every operand, which changes nothing here because none has side
            ' effects.
            If ddl_int_depocikis_id.Text <> "" And txt_int_stok_id.Text <> "" And txt_int_cari_id.Text <> "" And txt_int_miktar.Text <> "" And txt_mny_birimfiyat.Text <> "" Then
                ' hata is set True here to mean every check passed.
                hata = True
                gönder = hata
                ' The Boolean comes back boxed in an Object, which btnstokekle compares with True.
                Return gönder
            End If

        End If


    End Function


    ''' <summary>
    ''' Reloads the grid from view_teklifdetay for the current header id, so it shows what is saved
    ''' rather than what is in the boxes. It runs after each add and delete.
    ''' </summary>
    Sub stokhareketgösterkdv()


        Try
            Dim sqlmalzemehareketdetay As String = ""

            sqlmalzemehareketdetay = "select teklifdetay_id,teklifbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_teklifdetay where 1=1 And teklifbaslik_id= " & CInt(txt_int_teklifbaslik_id.Text) & ""

            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sqlmalzemehareketdetay)

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the footer from database sums over the current quote's saved lines. Only
    ''' txt_mny_tutar is computed from the line boxes instead.
    ''' </summary>
    Sub faturaaltbasliklariguncelle()
        txt_int_toplammiktar.Text = toplammiktarhesapla()
        txt_mny_tutar.Text = tutarihesapla()
        ' For two lines with tutar 100 and 50 and discounts 10 and 5, the footer gets total 150,
        ' discount 15 and subtotal 135.
        txt_mny_toplamtutar.Text = toplamtutarhesapla()
        txt_mny_toplamiskonto.Text = toplamindirimhesapla()
        ' Each helper runs its own SUM query, so this line queries twice. The result is total
        ' amount less total discount.
        txt_mny_toplamaratoplam.Text = toplamtutarhesapla() - toplamindirimhesapla()
        txt_mny_toplamkdvtutari.Text = toplamkdvhesapla()
        ' The grand total is the sum of stored line totals, not the subtotal plus VAT worked out
        ' here.
        txt_mny_geneltoplam.Text = toplamgeneltutarhesapla()

    End Sub

    ''' <summary>
    ''' Writes the line in the boxes to tbl_teklifdetay under the current header id, inserting or
    ''' updating, and then refreshes the footer totals from the saved lines.
    ''' </summary>
    Sub stokhareketekle()

        Try
            ' A line id of -1 means the line is not in the database yet, so it is inserted. Any
            ' other value updates that teklifdetay_id.
            If txt_int_teklifdetay_id.Text = -1 Then
                Dim komutm As New SqlCommand
                komutm.Connection = vtb.CreateConnection()
                komutm.CommandText = "set dateformat dmy insert into tbl_teklifdetay(stok_id,depocikis_id,miktar,birimfiyat,tutar,teklifbaslik_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar) values 
                (@stok_id,@depocikis_id,@miktar,@birimfiyat,@tutar,@teklifbaslik_id,@kdvdahilharic_id,@kdvorani,@indirimorani,@kdvtutari,@indirimtutari,@aratoplamtutari,@geneltutar)"

                ' Text values go into typed parameters and are converted when the command runs.
                ' Non-numeric text fails at execution, and the message reaches lbluyari.
                komutm.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                komutm.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komutm.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                komutm.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                ' tutar is recomputed from the boxes, so what txt_mny_tutar shows does not affect
                ' what is stored.
                komutm.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()

                ' The header must already be saved. btnstokekle calls faturakaydet first and stops
                ' while the id is still -1.
                komutm.Parameters.Add("@teklifbaslik_id", SqlDbType.Int).Value = txt_int_teklifbaslik_id.Text
                komutm.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                ' The rates go to the database as Float, while kdvhesapla and indirimhesapla read
                ' the same boxes as Decimal.
                komutm.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                komutm.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                ' Only kdvdahilharic_id 2 and 3 add @kdvtutari. With any other selection the
                ' statement names an undeclared parameter, SQL Server rejects it, and the error
                ' goes to lbluyari without saving the line.
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    komutm.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()

                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    komutm.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0

                End If
                komutm.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                ' Subtotal is the gross amount less the discount, for example 100 - 10 = 90.
                komutm.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                ' Value 2 adds VAT on top, for example 100 - 10 + 18 = 108. Value 3 stores 90 with
                ' zero VAT.
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    komutm.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla() + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    komutm.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()

                End If
                komutm.Connection.Open()
                Try
                    komutm.ExecuteNonQuery()
                Finally
                    komutm.Connection.Close()
                    komutm.Connection.Dispose()
                End Try
                ' The footer is recalculated only after the line is stored, so the new line is
                ' part of the sums.
                faturaaltbasliklariguncelle()
            Else
                lbluyari.Text = ""

                Dim komutm As New SqlCommand
                komutm.Connection = vtb.CreateConnection()
                ' The row is chosen by teklifdetay_id, and teklifbaslik_id is rewritten with the
                ' current header id along with the other fields.
                komutm.CommandText = "set dateformat dmy update tbl_teklifdetay set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,tutar=@tutar,teklifbaslik_id=@teklifbaslik_id,kdvdahilharic_id=@kdvdahilharic_id,kdvorani=@kdvorani,
                indirimorani=@indirimorani,kdvtutari=@kdvtutari,indirimtutari=@indirimtutari,aratoplamtutari=@aratoplamtutari,geneltutar=@geneltutar where teklifdetay_id=" & CInt(txt_int_teklifdetay_id.Text) & " "


                komutm.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                komutm.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komutm.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                komutm.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                komutm.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()

                komutm.Parameters.Add("@teklifbaslik_id", SqlDbType.Int).Value = txt_int_teklifbaslik_id.Text
                komutm.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                komutm.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                komutm.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    komutm.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()

                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    komutm.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0

                End If
                komutm.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                komutm.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    komutm.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla() + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    komutm.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()

                End If
                komutm.Connection.Open()
                Try
                    komutm.ExecuteNonQuery()
                Finally
                    komutm.Connection.Close()
                    komutm.Connection.Dispose()
                End Try
                faturaaltbasliklariguncelle()

            End If

        Catch ex As Exception
            ' Errors from either path land here. btnstokekle reads lbluyari afterwards and stops
            ' if it is not empty.
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Adds or updates one line in this order: validate, save the header, save the line, save the
    ''' header again with the new totals, then reload the grid.
    ''' </summary>
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click

        Try
            ' verikontrol returns True only when every check passes. Otherwise it ends without a
            ' value, which this test treats as failed.
            If verikontrol() = True Then
                faturakaydet()
                ' A failed header insert leaves the id at -1, and the line save would then point
                ' at no header, so the method stops.
                If txt_int_teklifbaslik_id.Text = -1 Then Exit Sub
                ' The header is saved first so that a new quote gets its teklifbaslik_id before
                ' the line insert refers to it.
                stokhareketekle()
                ' stokhareketekle reports failure only through lbluyari, so a non-empty label is
                ' the signal to stop.
                If lbluyari.Text <> "" Then Exit Sub
                ' Resetting to -1 makes the next add insert a new line instead of updating the one
                ' just saved.
                txt_int_teklifdetay_id.Text = -1

                ' The second save writes the totals that stokhareketekle recalculated into the
                ' header.
                faturakaydet()
                stokhareketgösterkdv()

            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the grid's current line from tbl_teklifdetay by the id in its teklifdetay_id cell,
    ''' then refreshes frmlstteklif.
    ''' </summary>
    Sub stokhareketcikar()
        Try
            lbluyari.Text = ""
            Dim komutsc As New SqlCommand
            komutsc.Connection = vtb.CreateConnection()
            komutsc.CommandText = "delete from tbl_teklifdetay where teklifdetay_id=@teklifdetay_id"
            ' The deleted line is the grid's current row. With no current row, the error is shown
            ' in lbluyari.
            komutsc.Parameters.Add("@teklifdetay_id", SqlDbType.Int).Value = dgv_tbl_stokhareket.CurrentRow.Cells("teklifdetay_id").Value
            komutsc.Connection.Open()
            komutsc.ExecuteNonQuery()
            komutsc.Connection.Close()
            frmlstteklif.baslikgoster()

        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try
    End Sub

    Private Sub btnstokcikar_Click(sender As Object, e As EventArgs) Handles btnstokcikar.Click
        ' stokhareketcikar reports failure only through lbluyari, so the steps below run whether
        ' or not the delete succeeded.
        stokhareketcikar()
        ' Totals are recalculated after the delete, then saved to the header before the grid is
        ' refreshed.
        faturaaltbasliklariguncelle()
        ' The boxes may still hold the deleted line's id from a grid click. Setting -1 keeps the
        ' next add from updating a row that no longer exists.
        txt_int_teklifdetay_id.Text = -1


        faturakaydet()

        stokhareketgösterkdv()
        frmlstteklif.baslikgoster()
    End Sub
    ''' <summary>
    ''' Saves the header boxes to tbl_teklifbaslik. It inserts when the header id is -1 and updates
    ''' that row otherwise. btnstokekle, btnstokcikar and btnfaturaguncelle call it.
    ''' </summary>
    Sub faturakaydet()
        Try

            ' A header id of -1 means the quote is not saved yet. The insert returns its id
            ' through SCOPE_IDENTITY in the same batch.
            If txt_int_teklifbaslik_id.Text = -1 Then
                lbluyari.Text = ""

                Dim komut3 As New SqlCommand
                komut3.Connection = vtb.CreateConnection()
                komut3.CommandText = "set dateformat dmy insert into tbl_teklifbaslik(teklifno,durumu,tekliftarihi,teklifsaati,teslimtarihi,depocikis_id,cari_id,aciklama,teklifislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,
                toplamkdvtutari,geneltoplam) values(@teklifno,@faturalanmadurumu,@tekliftarihi,@teklifsaati,@teslimtarihi,@depocikis_id,@cari_id,@aciklama,@teklifislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,
                @geneltoplam) select SCOPE_IDENTITY()"
                komut3.Parameters.Add("@teklifno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                ' @faturalanmadurumu is bound to the durumu column.
                komut3.Parameters.Add("@faturalanmadurumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text

                ' The masked date, time and delivery texts are passed unchanged to Date and Time
                ' parameters, so they must hold complete values when the save runs.
                komut3.Parameters.Add("@tekliftarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text

                komut3.Parameters.Add("@teklifsaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                komut3.Parameters.Add("@teslimtarihi", SqlDbType.Date).Value = msk_dat_teslimtarihi.Text
                komut3.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komut3.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                komut3.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                komut3.Parameters.Add("@teklifislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                ' The totals are whatever the footer boxes hold now: the zeros from temizle on a
                ' first save, or the sums from faturaaltbasliklariguncelle afterwards.
                komut3.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                komut3.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                komut3.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                komut3.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                komut3.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                komut3.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text


                komut3.Connection.Open()
                Try
                    ' Writing the new id into the box fires its TextChanged, which loads this quote's
                    ' lines into the grid.
                    txt_int_teklifbaslik_id.Text = CInt(komut3.ExecuteScalar())
                Finally
                    komut3.Connection.Close()
                    komut3.Connection.Dispose()
                End Try
            Else
                ' lbluyari is cleared first, so a caller that checks it afterwards sees only this
                ' save's result.
                lbluyari.Text = ""

                Dim komut3 As New SqlCommand
                komut3.Connection = vtb.CreateConnection()
                komut3.CommandText = "set dateformat dmy update tbl_teklifbaslik set teklifno=@teklifno,durumu=@faturalanmadurumu,tekliftarihi=@tekliftarihi,teklifsaati=@teklifsaati,teslimtarihi=@teslimtarihi,depocikis_id=@depocikis_id,cari_id=@cari_id,aciklama=@aciklama,
                teklifislemturu_id=@teklifislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam  
                where teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text) & " "
                komut3.Parameters.Add("@teklifno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                komut3.Parameters.Add("@faturalanmadurumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text

                komut3.Parameters.Add("@tekliftarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text

                komut3.Parameters.Add("@teklifsaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                komut3.Parameters.Add("@teslimtarihi", SqlDbType.Date).Value = msk_dat_teslimtarihi.Text
                komut3.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komut3.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                komut3.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                komut3.Parameters.Add("@teklifislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                komut3.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                komut3.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                komut3.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                komut3.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                komut3.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                komut3.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text

                komut3.Connection.Open()
                Try
                    komut3.ExecuteNonQuery()
                Finally
                    komut3.Connection.Close()
                    komut3.Connection.Dispose()
                End Try


            End If


        Catch ex As Exception
            ' Both paths report failure only here. btnfaturaguncelle reads lbluyari afterwards to
            ' decide whether to go on.
            lbluyari.Text = ex.Message

        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Loads the clicked grid line and its quote header into the boxes, so btnstokekle can edit the
    ''' line and save it back.
    ''' </summary>
    Sub listebilgileriniaktar()
        Try
            Dim deg As Integer
            ' The cell value is converted to Integer on assignment. An empty cell makes this
            ' throw, and the message goes to lbluyari.
            deg = dgv_tbl_stokhareket.CurrentRow.Cells("teklifdetay_id").Value
            Dim sqlmalzemehareketdetay As String = "set dateformat dmy select * from view_teklifdetay where teklifdetay_id=" & deg
            dt = vtb.oku_tabloya(sqlmalzemehareketdetay)
            ' dr keeps this line row after the loop, and the header query below uses its
            ' teklifbaslik_id.
            dr = dt.Rows(0)
            For Each drow As DataRow In dt.Rows
                ' Filling the line id here makes the next "Stok Ekle" update this line instead of
                ' inserting a new one.
                txt_int_teklifdetay_id.Text = drow("teklifdetay_id").ToString
                ' If this differs from the current header id, its TextChanged reloads the grid.
                txt_int_teklifbaslik_id.Text = drow("teklifbaslik_id")

                ' Setting the stock id first fires its TextChanged, which fills code, name,
                ' barcode, VAT and unit price from the stock card. The lines below then overwrite
                ' those with the values saved on this quote line, so this order must be kept.
                txt_int_stok_id.Text = drow("stok_id").ToString
                txt_nva_stokkodu.Text = drow("stokkodu")
                txt_nva_stokadi.Text = drow("stokadi")
                txt_int_miktar.Text = drow("miktar")
                ' Unit and VAT mode come from the saved line. The VAT mode set here decides how
                ' the next save of this line computes its totals.
                ddl_int_birim_id.SelectedValue = drow("birim_id")
                ddl_int_kdvdahilharic_id.SelectedValue = drow("kdvdahilharic_id")
                txt_mny_birimfiyat.Text = drow("birimfiyat")
                txt_mny_tutar.Text = drow("tutar")
                ' The rate boxes get the stored percentages, so a save without edits recomputes
                ' the same VAT and discount.
                txt_int_kdv.Text = drow("kdvorani")
                txt_int_iskonto.Text = drow("indirimorani")
            Next

            sqlmalzemehareketdetay = "set dateformat dmy select * from view_teklifbaslik where teklifbaslik_id=" & dr("teklifbaslik_id").ToString
            dt = vtb.oku_tabloya(sqlmalzemehareketdetay)
            dr = dt.Rows(0)
            For Each drow As DataRow In dt.Rows
                ' This is the same id already set from the line row, so the text does not change
                ' and the grid is not reloaded again.
                txt_int_teklifbaslik_id.Text = drow("teklifbaslik_id")
                ' The customer id fires txt_int_cari_id_TextChanged, which fills the customer code
                ' and name.
                txt_int_cari_id.Text = drow("cari_id").ToString
                txt_nva_faturano.Text = drow("teklifno")
                msk_dat_faturatarihi.Text = drow("tekliftarihi")
                If msk_dat_faturatarihi.Text.Length = 9 Then
                    msk_dat_faturatarihi.Text = "0" & msk_dat_faturatarihi.Text
                End If
                msk_dat_faturasaati.Text = drow("teklifsaati").ToString
                msk_dat_teslimtarihi.Text = drow("teslimtarihi")
                If msk_dat_teslimtarihi.Text.Length = 9 Then
                    msk_dat_teslimtarihi.Text = "0" & msk_dat_teslimtarihi.Text
                End If
                ddl_int_depocikis_id.SelectedValue = drow("depocikis_id")
                ddl_int_faturaislemturu_id.SelectedValue = drow("teklifislemturu_id")
                ' The footer shows the totals stored on the header, not sums recomputed from the
                ' lines.
                txt_mny_toplamtutar.Text = drow("toplamtutar")
                txt_mny_toplamiskonto.Text = drow("toplamiskonto")
                txt_mny_toplamaratoplam.Text = drow("toplamaratoplam")
                txt_mny_toplamkdvtutari.Text = drow("toplamkdvtutari")
                txt_mny_geneltoplam.Text = drow("geneltoplam")

                txt_nva_aciklama.Text = drow("aciklama")

                txt_int_toplammiktar.Text = drow("toplammiktar")

            Next

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Handles MyBase.Load binds this to the form's own Load event, whatever the method's name.
    ''' </summary>
    Private Sub frmhrkalisfaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combo boxes are filled before any handler sets their SelectedValue.
        doldur()
        Try

            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new quote. temizle sets the ids to -1 and draws a new number, so the next save
    ''' inserts a fresh header.
    ''' </summary>
    Private Sub btnyenifatura_Click(sender As Object, e As EventArgs) Handles btnyenifatura.Click
        temizle()
        ' Clears the messages left by the handlers that temizle fired when it emptied the customer
        ' and stock ids.
        lbluyari.Text = ""
        btnstokekle.Enabled = True
    End Sub

    ''' <summary>
    ''' Maps a typed or scanned barcode to a stock id. Writing that id then fills the remaining line
    ''' boxes through txt_int_stok_id_TextChanged.
    ''' </summary>
    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged
        Try

            ' The barcode goes in as a parameter through parametreliokuma rather than into the SQL
            ' text.
            sqlmalzeme = "select * from view_stok where barkod=@barkod"
            dtmalzeme = parametreliokuma(sqlmalzeme, New SqlParameter("@barkod", txt_nva_barkod.Text))
            ' A barcode with no match throws here. The stock id keeps its previous value.
            drmalzeme = dtmalzeme.Rows(0)

            If Not drmalzeme("stok_id") Is Nothing Then
                ' If several stock rows share a barcode, the last one read wins.
                For Each drow As DataRow In dtmalzeme.Rows
                    drmalzeme = drow
                    txt_int_stok_id.Text = drmalzeme("stok_id")



                Next
            End If

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Fills the line boxes from the stock card for the id now in the box. Each change of the id,
    ''' whether from the barcode handler or from listebilgileriniaktar, runs it again.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Try
            sqlmalzeme = "select * from view_stok where stok_id=" & CInt(txt_int_stok_id.Text)
            dtmalzeme = vtb.oku_tabloya(sqlmalzeme)
            ' An empty box makes CInt throw, and an unknown id makes Rows(0) throw. Both only show
            ' the message in lbluyari.
            drmalzeme = dtmalzeme.Rows(0)

            If Not drmalzeme("stok_id") Is Nothing Then
                For Each drow As DataRow In dtmalzeme.Rows
                    drmalzeme = drow
                    txt_nva_stokkodu.Text = drmalzeme("stokkodu")
                    txt_nva_stokadi.Text = drmalzeme("stokadi")
                    ' Setting the barcode fires its handler, which writes back the same stock id.
                    ' The text does not change, so TextChanged does not fire again.
                    txt_nva_barkod.Text = drmalzeme("barkod")
                    txt_int_kdv.Text = drmalzeme("kdv")
                    ddl_int_birim_id.SelectedValue = drmalzeme("birim_id")
                    ' Operation type 3 takes the purchase price and 2 the sales price. 0 clears
                    ' the price. Any other value leaves the price as it was.
                    Select Case ddl_int_faturaislemturu_id.SelectedValue
                        Case 3
                            txt_mny_birimfiyat.Text = drmalzeme("alisfiyati")
                        Case 2
                            ' For example, with operation type 2 and a card whose satisfiyati is
                            ' 12.50, the price box shows 12.50 and tutarihesapla uses it.
                            txt_mny_birimfiyat.Text = drmalzeme("satisfiyati")
                        Case 0
                            txt_mny_birimfiyat.Text = ""
                    End Select


                Next
            End If

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub txt_int_fatura_id_TextChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' A click on any cell loads the grid's current line into the boxes.
    ''' </summary>
    Private Sub dgv_tbl_stokhareket_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellClick

        listebilgileriniaktar()
    End Sub

    Private Sub btnfisliste_Click(sender As Object, e As EventArgs) Handles btnfisliste.Click
        ' The list is refreshed before it is shown, so it includes this quote's saved state.
        frmlstteklif.baslikgoster()
        frmlstteklif.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rewrites the existing header row with the current boxes. Unlike faturakaydet it never
    ''' inserts, so the header id must already name a saved quote.
    ''' </summary>
    Sub faturaguncelle()
        Try

            lbluyari.Text = ""
            Dim komut3 As New SqlCommand
            komut3.Connection = vtb.CreateConnection()
            komut3.CommandText = "set dateformat dmy update tbl_teklifbaslik set teklifno=@teklifno,durumu=@durumu,tekliftarihi=@tekliftarihi,teklifsaati=@teklifsaati,teslimtarihi=@teslimtarihi,depocikis_id=@depocikis_id,cari_id=@cari_id,aciklama=@aciklama,
                teklifislemturu_id=@teklifislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam 
                where teklifbaslik_id=" & CInt(txt_int_teklifbaslik_id.Text) & " "
            komut3.Parameters.Add("@teklifno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
            komut3.Parameters.Add("@durumu", SqlDbType.Char).Value = txt_nva_durumu.Text

            komut3.Parameters.Add("@tekliftarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text

            komut3.Parameters.Add("@teklifsaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
            komut3.Parameters.Add("@teslimtarihi", SqlDbType.Date).Value = msk_dat_teslimtarihi.Text
            komut3.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
            komut3.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            komut3.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
            komut3.Parameters.Add("@teklifislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
            komut3.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
            komut3.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
            komut3.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
            komut3.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
            komut3.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
            komut3.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
            komut3.Connection.Open()
            Try
                komut3.ExecuteNonQuery()
            Finally
                komut3.Connection.Close()
                komut3.Connection.Dispose()
            End Try

        Catch ex As Exception
            lbluyari.Text = ex.Message

        Finally
        End Try

    End Sub
    Private Sub btnfaturaguncelle_Click(sender As Object, e As EventArgs) Handles btnfaturaguncelle.Click
        ' For a new quote, faturakaydet inserts the header first, so faturaguncelle then updates
        ' that same row.
        faturakaydet()
        If lbluyari.Text <> "" Then Exit Sub

        ' This runs right after faturakaydet, so it writes the same values to that row a second
        ' time.
        faturaguncelle()
        frmlstteklif.baslikgoster()
        frmlstteklif.Show()
        Me.Close()

    End Sub
    ''' <summary>
    ''' Returns the next receipt number for kasaislemturu_id 2 as a Double. On failure it writes the
    ''' message to lbluyari and returns Nothing.
    ''' </summary>
    Function tahsilatmakbuznoolustur()

        Dim makbuzno As Double = 1
        Try
            Dim sqlmakbuzno As String = "select max(makbuzno) as makbuzno from tbl_kasahareket where kasaislemturu_id=2"
            dt = vtb.oku_tabloya(sqlmakbuzno)

            dr = dt.Rows(0)

            ' With no receipts of kasaislemturu_id 2, the number stays 1. Otherwise it is the
            ' highest plus one, for example 57 gives 58.
            If Not IsDBNull(dr("makbuzno")) Then
                For Each drow As DataRow In dt.Rows
                    makbuzno = CDbl(drow("makbuzno")) + 1
                Next
            End If
            Return makbuzno

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If
        Finally
        End Try


    End Function
End Class
