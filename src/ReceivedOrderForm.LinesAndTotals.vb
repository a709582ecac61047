' Edits the line items of a received order and passes a finished order on to the sales-invoice
' form. Line writes insert or update rows in tbl_siparisdetay and deletes remove them. After a
' write, the footer totals are re-read as SQL SUMs over the order's lines. Every helper reuses the
' shared sql, _orderDetailTable and _orderDetailRow fields and overwrites whatever they held.
' txt_int_siparis_id selects the order in each query, and txt_int_stokhareket_id chooses between
' insert (-1) and update. Failures are reported by putting the exception message into lbluyari
' rather than by throwing.
Imports System.Data.SqlClient


Partial Public Class frmhrksiparisalinan
    Inherits Form

    ''' <summary>
    ''' Copies the order chosen in the grid's current row into frmhrkfaturasatis, marks the order as
    ''' invoiced and switches the user to that form. Any failure, including an empty grid, only sets
    ''' lbluyari.
    ''' </summary>
    Sub faturayaaktar()
        Try


            Dim id, id2 As Integer
            id = dgv_tbl_stokhareket.CurrentRow.Cells("siparisbaslik_id").Value
            If IsDBNull(dgv_tbl_stokhareket.CurrentRow.Cells("fatura_id").Value) Then
                ' A DBNull invoice id on the grid row becomes -1, and that value is what the
                ' invoice form receives in txt_int_fatura_id.
                id2 = -1
            Else
                id2 = dgv_tbl_stokhareket.CurrentRow.Cells("fatura_id").Value
            End If

            sql = "select * from tbl_siparisbaslik where siparisbaslik_id=" & id.ToString
            _orderDetailTable = _database.oku_tabloya(sql)
            ' Rows(0) throws when no header row has this id, so control jumps to the Catch before
            ' the invoice form has been filled.
            _orderDetailRow = _orderDetailTable.Rows(0)
            frmhrkfaturasatis.txt_int_siparis_id.Text = id
            frmhrkfaturasatis.txt_int_fatura_id.Text = id2
            frmhrkfaturasatis.txt_nva_faturano.Text = frmhrkfaturaalis.faturanoolustur
            frmhrkfaturasatis.msk_dat_faturatarihi.Text = _orderDetailRow("siparistarihi")
            ' The date text is padded to fill a 10-character mask: a 9-character value such as a
            ' one-digit day gets a leading "0", making 10.
            If frmhrkfaturasatis.msk_dat_faturatarihi.Text.Length = 9 Then frmhrkfaturasatis.msk_dat_faturatarihi.Text = "0" & frmhrkfaturasatis.msk_dat_faturatarihi.Text
            frmhrkfaturasatis.msk_dat_faturasaati.Text = _orderDetailRow("siparissaati").ToString
            frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
            If frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text.Length = 9 Then frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text = "0" & frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text
            frmhrkfaturasatis.txt_int_cari_id.Text = _orderDetailRow("cari_id")
            frmhrkfaturasatis.txt_nva_aciklama.Text = _orderDetailRow("aciklama")
            frmhrkfaturasatis.txt_int_toplammiktar.Text = _orderDetailRow("toplammiktar")
            frmhrkfaturasatis.txt_mny_toplamtutar.Text = _orderDetailRow("toplamtutar")
            frmhrkfaturasatis.txt_mny_toplamiskonto.Text = _orderDetailRow("toplamiskonto")
            frmhrkfaturasatis.txt_mny_toplamaratoplam.Text = _orderDetailRow("toplamaratoplam")
            frmhrkfaturasatis.txt_mny_toplamkdvtutari.Text = _orderDetailRow("toplamkdvtutari")
            frmhrkfaturasatis.txt_mny_geneltoplam.Text = _orderDetailRow("geneltoplam")
            ' This check sees durumu as it was before this call, because the update below is what
            ' sets it to "F". A second transfer of the same order therefore opens the invoice form
            ' with its add button disabled.
            If _orderDetailRow("durumu") = "F" Then
                frmhrkfaturasatis.btnstokekle.Enabled = False
            End If
            lbluyari.Text = ""

            Dim siparisgoruntule As New SqlCommand
            siparisgoruntule.Connection = _database.CreateConnection()
            ' The WHERE uses this form's txt_int_siparis_id, not the id read from the grid at the
            ' top of the method.
            siparisgoruntule.CommandText = "set dateformat dmy update tbl_siparisbaslik set durumu=@faturalanmadurumu where siparisbaslik_id=@siparisbaslik_id"
            txt_nva_durumu.Text = "F"
            siparisgoruntule.Parameters.Add("@faturalanmadurumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
            siparisgoruntule.Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
            siparisgoruntule.Connection.Open()
            siparisgoruntule.ExecuteNonQuery()
            siparisgoruntule.Connection.Close()

            frmhrkfaturasatis.txt_nva_durumu.Text = "S"

            ' The remaining statements still run after Close, so the dropdown values are set on
            ' the invoice form once it is shown.
            Me.Close()
            frmhrkfaturasatis.Show()
            frmhrkfaturasatis.ddl_int_depocikis_id.SelectedValue = _orderDetailRow("depocikis_id")
            frmhrkfaturasatis.ddl_int_odeme.SelectedValue = _orderDetailRow("odeme_id")
            frmhrkfaturasatis.ddl_int_odemeturu.SelectedValue = _orderDetailRow("odemeturu_id")
            frmhrkfaturasatis.ddl_int_faturaislemturu_id.SelectedValue = 3
            frmhrkfaturasatis.ddl_int_hareket_id.SelectedValue = 3
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub


    Private Sub btnfaturalandir_Click(sender As Object, e As EventArgs) Handles btnfaturalandir.Click

        siparisfaturakaydet()
    End Sub
    ''' <summary>
    ''' Returns the sum of tutar over the current order's lines, or 0 when there are none. For
    ''' example, lines of 100 and 250 give 350. There is no Try here, so a non-integer
    ''' txt_int_siparis_id makes CInt throw into the caller.
    ''' </summary>
    Function toplamtutarhesapla()
        Dim sonuc As Decimal
        sql = "SELECT SUM(tutar) AS ToplamTutar  FROM tbl_siparisdetay WHERE siparisbaslik_id=" & CInt(txt_int_siparis_id.Text).ToString
        _orderDetailTable = _database.oku_tabloya(sql)
        _orderDetailRow = _orderDetailTable.Rows(0)

        ' SUM returns one row even when the order has no detail lines, with NULL in the column.
        ' The total is then zero. The loop reads that same single row.
        If IsDBNull(_orderDetailRow("ToplamTutar")) Then
            sonuc = 0
        Else

            For Each _orderDetailRow In _orderDetailTable.Rows
                sonuc = _orderDetailRow("ToplamTutar")

            Next
        End If
        Return sonuc
    End Function
    ''' <summary>
    ''' Same pattern as toplamtutarhesapla, summing miktar for the current order. It yields 0 when
    ''' there are no lines.
    ''' </summary>
    Function toplammiktarhesapla()
        Dim sonuc As Decimal
        sql = "SELECT SUM(miktar) AS ToplamMiktar  FROM tbl_siparisdetay WHERE siparisbaslik_id=" & CInt(txt_int_siparis_id.Text).ToString
        _orderDetailTable = _database.oku_tabloya(sql)
        _orderDetailRow = _orderDetailTable.Rows(0)

        If IsDBNull(_orderDetailRow("ToplamMiktar")) Then
            sonuc = 0
        Else

            For Each _orderDetailRow In _orderDetailTable.Rows
                sonuc = _orderDetailRow("ToplamMiktar")

            Next
        End If
        Return sonuc
    End Function
    ''' <summary>
    ''' Sums geneltutar, the per-line total that stokhareketekle stores with VAT either included or
    ''' excluded. This sum becomes the footer grand total.
    ''' </summary>
    Function toplamgeneltutarhesapla()
        Dim sonuc As Decimal
        sql = "SELECT SUM(geneltutar) AS ToplamGeneltutar  FROM tbl_siparisdetay WHERE siparisbaslik_id=" & CInt(txt_int_siparis_id.Text).ToString
        _orderDetailTable = _database.oku_tabloya(sql)
        _orderDetailRow = _orderDetailTable.Rows(0)

        If IsDBNull(_orderDetailRow("ToplamGeneltutar")) Then
            sonuc = 0
        Else

            For Each _orderDetailRow In _orderDetailTable.Rows
                sonuc = _orderDetailRow("ToplamGeneltutar")

            Next
        End If
        Return sonuc
    End Function
    ''' <summary>
    ''' Sums indirimtutari. The alias contains a dotted capital İ, and the string in the SELECT and
    ''' the column lookup must stay identical or the row lookup fails.
    ''' </summary>
    Function toplamindirimhesapla()
        Dim sonuc As Decimal
        sql = "SELECT SUM(indirimtutari) AS Toplamİndirim  FROM tbl_siparisdetay WHERE siparisbaslik_id=" & CInt(txt_int_siparis_id.Text).ToString
        _orderDetailTable = _database.oku_tabloya(sql)
        _orderDetailRow = _orderDetailTable.Rows(0)

        If IsDBNull(_orderDetailRow("Toplamİndirim")) Then
            sonuc = 0
        Else

            For Each _orderDetailRow In _orderDetailTable.Rows
                sonuc = _orderDetailRow("Toplamİndirim")

            Next
        End If
        Return sonuc
    End Function
    ''' <summary>
    ''' Sums kdvtutari over the current order's lines, giving 0 when the SUM is NULL.
    ''' </summary>
    Function toplamkdvhesapla()
        Dim sonuc As Decimal
        sql = "SELECT SUM(kdvtutari) AS ToplamKdv  FROM  tbl_siparisdetay WHERE siparisbaslik_id=" & CInt(txt_int_siparis_id.Text).ToString
        _orderDetailTable = _database.oku_tabloya(sql)
        _orderDetailRow = _orderDetailTable.Rows(0)

        If IsDBNull(_orderDetailRow("ToplamKdv")) Then
            sonuc = 0
        Else


            For Each _orderDetailRow In _orderDetailTable.Rows
                sonuc = _orderDetailRow("ToplamKdv")

            Next
        End If
        Return sonuc
    End Function
    ''' <summary>
    ''' VAT is tutarihesapla() times the percentage in txt_int_kdv, divided by 100, and it is 0 when
    ''' the box is empty. For example, 200 at 18 gives 36. It is taken on the amount before
    ''' discount, and non-numeric text throws on conversion.
    ''' </summary>
    Function kdvhesapla()
        Dim kdvorani As Decimal = 0
        Dim kdvtutari As Decimal = 0
        If txt_int_kdv.Text <> "" Then
            kdvorani = txt_int_kdv.Text
            kdvtutari = ((tutarihesapla() * kdvorani) / 100)
        End If
        Return kdvtutari
    End Function
    ''' <summary>
    ''' The discount is tutarihesapla() times the percentage in txt_int_iskonto, divided by 100. For
    ''' example, 200 at 10 gives 20, and an empty box gives 0.
    ''' </summary>
    Function indirimhesapla()
        Dim indirimorani As Decimal = 0
        Dim indirimtutari As Decimal = 0
        If txt_int_iskonto.Text <> "" Then
            indirimorani = txt_int_iskonto.Text
            indirimtutari = ((tutarihesapla() * indirimorani) / 100)
        End If
        Return indirimtutari
    End Function
    ''' <summary>
    ''' Checks the inputs in a fixed order and stops at the first missing one after showing its
    ''' message. Early exits return the function's still-unset value, which the caller's "= True"
    ''' test treats as not valid. Only the final combined check assigns True.
    ''' </summary>
    Function verikontrol()
        lbluyari.Text = ""
        Dim uygunmu As Boolean = False
        Dim gelenmsj As String = ""
        ' This is how the empty date mask reads as text, with only the separators showing.
        If msk_dat_faturatarihi.Text = "  .  ." Then
            MessageBox.Show("Fatura Tarihini Seçiniz")
            Return verikontrol
        End If
        If txt_nva_faturano.Text = "" Then
            MessageBox.Show("Fatura Noyu giriniz")
            Return verikontrol
        End If
        ' SelectedValue 0 is treated as "no warehouse chosen".
        If ddl_int_depocikis_id.SelectedValue = 0 Then
            MessageBox.Show("Depo seçiniz")
            Return verikontrol
        End If
        If txt_int_cari_id.Text = "" Then
            MessageBox.Show("Cari Seçiniz")
            Return verikontrol
        End If
        If txt_int_stok_id.Text = "" Then
            MessageBox.Show("Stok Seçiniz")
            Return verikontrol
        End If
        If txt_int_kdv.Text = "" Then
            MessageBox.Show("Kdvyi Giriniz")
            Return verikontrol
        End If
        If txt_int_iskonto.Text = "" Then
            MessageBox.Show("İndirimi Giriniz")
            Return verikontrol
        End If
        If txt_int_miktar.Text = "" Then
            MessageBox.Show("Miktarı giriniz")
            Return verikontrol
        End If
        If txt_mny_birimfiyat.Text = "" Then
            MessageBox.Show("Birim fiyatı giriniz")
            Return verikontrol
        End If
        If ddl_int_depocikis_id.Text <> "" And txt_int_stok_id.Text <> "" And txt_int_cari_id.Text <> "" And txt_int_miktar.Text <> "" And txt_mny_birimfiyat.Text <> "" Then
            uygunmu = True
            verikontrol = uygunmu
        End If
    End Function
    ''' <summary>
    ''' Fills the grid with lines that carry the current fatura_id but no siparisbaslik_id yet.
    ''' These are the rows that stokhareketguncelle later attaches to the order.
    ''' </summary>
    Sub stokhareketgöster()

        Try
            lbluyari.Text = ""

            Dim filtre As String = ""

            ' CInt throws on a non-numeric invoice id, and the Catch shows that message instead of
            ' loading the grid.
            filtre += " And fatura_id=" & CInt(txt_int_fatura_id.Text).ToString


            Dim gösterstokhareket As String
            gösterstokhareket = "select siparisdetay_id,siparisbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_siparisdetay where 1=1 And siparisbaslik_id Is NULL" & filtre

            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(gösterstokhareket)

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the grid with every line of the current order. It is called after adds and deletes
    ''' so the grid matches the new totals.
    ''' </summary>
    Sub stokhareketgösterkdv()
        Try

            Dim gösterstokhareket As String = ""

            gösterstokhareket = "select siparisdetay_id,siparisbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_siparisdetay where 1=1 And siparisbaslik_id= " & CInt(txt_int_siparis_id.Text).ToString & ""

            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(gösterstokhareket)

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Refreshes every footer box from the database, with each helper running its own query. The
    ''' subtotal runs the total and discount queries a second time: a total of 350 and a discount of
    ''' 35 give 315.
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
    ''' Writes the line being edited. When txt_int_stokhareket_id is -1 it inserts a new detail row;
    ''' otherwise it updates the row with that id. Both paths then refresh the footer totals.
    ''' </summary>
    Sub stokhareketekle()
        Try


            ' The text box value is compared numerically with -1, so non-numeric text throws and
            ' ends up in lbluyari.
            If txt_int_stokhareket_id.Text = -1 Then


                Dim stokhareketekle As New SqlCommand
                stokhareketekle.Connection = _database.CreateConnection()
                stokhareketekle.CommandText = "set dateformat dmy insert into tbl_siparisdetay(stok_id,depocikis_id,miktar,birimfiyat,tutar,siparisbaslik_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar) values 
                (@stok_id,@depocikis_id,@miktar,@birimfiyat,@tutar,@siparisbaslik_id,@kdvdahilharic_id,@kdvorani,@indirimorani,@kdvtutari,@indirimtutari,@aratoplamtutari,@geneltutar)"
                stokhareketekle.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                stokhareketekle.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                stokhareketekle.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                stokhareketekle.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                stokhareketekle.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                stokhareketekle.Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
                stokhareketekle.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                stokhareketekle.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                stokhareketekle.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                ' Only values 2 and 3 add @kdvtutari and @geneltutar. Worked example: tutar 200,
                ' discount 10% and VAT 18% give a discount of 20, a subtotal of 180 and VAT of 36.
                ' With 2, geneltutar is 216; with 3, VAT is 0 and geneltutar is 180.
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    stokhareketekle.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    stokhareketekle.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                stokhareketekle.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                stokhareketekle.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    stokhareketekle.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla() + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    stokhareketekle.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                stokhareketekle.Connection.Open()
                ' The inner Finally closes the connection even when the insert fails. The error
                ' then reaches the outer Catch, and the totals refresh is skipped.
                Try
                    stokhareketekle.ExecuteNonQuery()
                Finally
                    stokhareketekle.Connection.Close()
                End Try
                faturaaltbasliklariguncelle()
            Else



                ' The update path first clears the warning label. It sends the same parameter set
                ' as the insert, plus the row key at the end.
                lbluyari.Text = ""

                Dim stokhareketekle As New SqlCommand
                stokhareketekle.Connection = _database.CreateConnection()
                stokhareketekle.CommandText = "set dateformat dmy update tbl_siparisdetay set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,tutar=@tutar,siparisbaslik_id=@siparisbaslik_id,kdvdahilharic_id=@kdvdahilharic_id,kdvorani=@kdvorani,
                indirimorani=@indirimorani,kdvtutari=@kdvtutari,indirimtutari=@indirimtutari,aratoplamtutari=@aratoplamtutari,geneltutar=@geneltutar where siparisdetay_id=@siparisdetay_id "
                stokhareketekle.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                stokhareketekle.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                stokhareketekle.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                stokhareketekle.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                stokhareketekle.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                stokhareketekle.Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
                stokhareketekle.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                stokhareketekle.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                stokhareketekle.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    stokhareketekle.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    stokhareketekle.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                stokhareketekle.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                stokhareketekle.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    stokhareketekle.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla() + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    stokhareketekle.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                ' The update is keyed by the line id held in txt_int_stokhareket_id, so a stale id
                ' overwrites a different line.
                stokhareketekle.Parameters.Add("@siparisdetay_id", SqlDbType.Int).Value = txt_int_stokhareket_id.Text
                stokhareketekle.Connection.Open()
                Try
                    stokhareketekle.ExecuteNonQuery()
                Finally
                    stokhareketekle.Connection.Close()
                End Try

                faturaaltbasliklariguncelle()
            End If

        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' The add button runs verikontrol, then faturakaydet, then writes the line. After that it
    ''' resets the line id, calls faturakaydet again once the totals have been refreshed, and
    ''' reloads the order's lines.
    ''' </summary>
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click
        Try

            If verikontrol() = True Then
                faturakaydet()
                stokhareketekle()
                ' verikontrol has just cleared lbluyari, so any text in it now is an error from
                ' the steps after it. In that case the line id is not reset and the grid is not
                ' reloaded.
                If lbluyari.Text <> "" Then Exit Sub
                ' Resetting to -1 makes the next add insert a new line instead of updating the one
                ' just saved.
                txt_int_stokhareket_id.Text = -1
                faturakaydet()
                stokhareketgösterkdv()
            End If

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the detail row under the grid's current row. With no current row, the lookup throws
    ''' and the message goes to lbluyari.
    ''' </summary>
    Sub stokhareketcikar()
        Try
            lbluyari.Text = ""
            Dim stokhareketcikar As New SqlCommand
            stokhareketcikar.Connection = _database.CreateConnection()
            stokhareketcikar.CommandText = "delete from tbl_siparisdetay where siparisdetay_id=@siparisdetay_id"
            stokhareketcikar.Parameters.Add("@siparisdetay_id", SqlDbType.Int).Value = dgv_tbl_stokhareket.CurrentRow.Cells("siparisdetay_id").Value
            stokhareketcikar.Connection.Open()
            stokhareketcikar.ExecuteNonQuery()
            stokhareketcikar.Connection.Close()
            ' After the delete, the list form frmlstfaturaliste is asked to redisplay its headers.
            frmlstfaturaliste.baslikgoster()
        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try

    End Sub

    Private Sub btnstokcikar_Click(sender As Object, e As EventArgs) Handles btnstokcikar.Click

        ' stokhareketcikar catches its own errors, so everything below still runs even when the
        ' delete failed.
        stokhareketcikar()
        ' Totals are recalculated after the delete, so they cover only the remaining lines. Once
        ' the last line is removed, the SUMs are NULL and the totals become zero.
        faturaaltbasliklariguncelle()
        ' Clearing the edit id means a following add inserts a new line rather than targeting the
        ' deleted one.
        txt_int_stokhareket_id.Text = -1
        faturakaydet()
        stokhareketgösterkdv()
        frmlstfaturaliste.baslikgoster()
    End Sub
    ''' <summary>
    ''' Attaches every detail row carrying the current fatura_id to the current order, then
    ''' recalculates the footer totals. Rows that already have an order are reassigned too, because
    ''' the WHERE filters on fatura_id alone.
    ''' </summary>
    Sub stokhareketguncelle()
        Try


            lbluyari.Text = ""
            Dim stokguncelle As New SqlCommand
            stokguncelle.Connection = _database.CreateConnection()
            stokguncelle.CommandText = "set dateformat dmy update tbl_siparisdetay set siparisbaslik_id=@siparisbaslik_id where fatura_id=@fatura_id"
            stokguncelle.Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
            stokguncelle.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text

            stokguncelle.Connection.Open()
            stokguncelle.ExecuteNonQuery()
            stokguncelle.Connection.Close()
            faturaaltbasliklariguncelle()
        Catch ex As Exception

            lbluyari.Text = ex.Message
        End Try
    End Sub

End Class
