' Manages the order-detail lines (tbl_siparisdetay) of the order on this form: saving or deleting
' a line, listing lines in the grid, recomputing the footer totals, and handing the order to
' frmhrkfaturaalis as a purchase invoice. A line save goes through stokhareketekle, which works
' out discount and VAT for the line. It then calls faturaaltbasliklariguncelle, which re-sums the
' stored lines with one SUM query per total. Most methods read the order key from
' txt_int_siparis_id.Text and report a failure by writing the exception message to lbluyari, which
' btnstokekle_Click checks to stop early. The sum functions and faturayaaktar share the form
' fields sql, _mainTable and _row, so each call overwrites what the previous one left there.
Imports System.Data.SqlClient

Partial Public Class frmhrksiparisverilen
    Inherits Form

    ''' <summary>
    ''' Copies the order header behind the grid's current row into frmhrkfaturaalis, marks that
    ''' header as invoiced (durumu "F"), then closes this form and shows the invoice form. Any
    ''' failure, including a header query that returns no row, goes to the Catch and only sets
    ''' lbluyari.
    ''' </summary>
    Public Sub faturayaaktar()
        Try
            Dim siparis_id As Integer = dgv_tbl_stokhareket.CurrentRow.Cells("siparisbaslik_id").Value
            Dim fatura_id As Integer
            ' A line with no invoice yet holds DBNull here, and -1 is passed to frmhrkfaturaalis
            ' instead.
            If IsDBNull(dgv_tbl_stokhareket.CurrentRow.Cells("fatura_id").Value) Then
                fatura_id = -1
            Else
                fatura_id = dgv_tbl_stokhareket.CurrentRow.Cells("fatura_id").Value
            End If
            sql = "select * from tbl_siparisbaslik where siparisbaslik_id=" & siparis_id.ToString
            _mainTable = _database.oku_tabloya(sql)
            _row = _mainTable.Rows(0)
            frmhrkfaturaalis.txt_int_siparis_id.Text = siparis_id
            frmhrkfaturaalis.txt_int_fatura_id.Text = fatura_id
            frmhrkfaturaalis.txt_nva_faturano.Text = frmhrkfaturaalis.faturanoolustur
            frmhrkfaturaalis.msk_dat_faturatarihi.Text = _row("siparistarihi")
            _database.tarihduzelt(frmhrkfaturaalis.msk_dat_faturatarihi)
            frmhrkfaturaalis.msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
            _database.tarihduzelt(frmhrkfaturaalis.msk_dat_fiilisevktarihi)
            frmhrkfaturaalis.txt_int_cari_id.Text = _row("cari_id")
            frmhrkfaturaalis.txt_nva_aciklama.Text = _row("aciklama")
            frmhrkfaturaalis.txt_int_toplammiktar.Text = _row("toplammiktar")
            frmhrkfaturaalis.txt_mny_toplamtutar.Text = _row("toplamtutar")
            frmhrkfaturaalis.txt_mny_toplamiskonto.Text = _row("toplamiskonto")
            frmhrkfaturaalis.txt_mny_toplamaratoplam.Text = _row("toplamaratoplam")
            frmhrkfaturaalis.txt_mny_toplamkdvtutari.Text = _row("toplamkdvtutari")
            frmhrkfaturaalis.txt_mny_geneltoplam.Text = _row("geneltoplam")
            ' _row was read before the update below, so this tests the old status. The first
            ' transfer of an order leaves btnstokekle enabled, while transferring an order already
            ' marked "F" disables it.
            If _row("durumu") = "F" Then
                frmhrkfaturaalis.btnstokekle.Enabled = False
            End If
            lbluyari.Text = ""
            Dim cmd_siparisfaturaduzenle As New SqlClient.SqlCommand
            With cmd_siparisfaturaduzenle
                .Connection = _database.CreateConnection()
                ' The WHERE key comes from this form's txt_int_siparis_id, not from the siparis_id
                ' read from the grid above. txt_nva_durumu is set to "F" first because its text is
                ' the value bound to @faturalanmadurumu.
                .CommandText = "set dateformat dmy update tbl_siparisbaslik set durumu=@faturalanmadurumu where siparisbaslik_id=@siparisbaslik_id"
                txt_nva_durumu.Text = "F"
                .Parameters.Add("@faturalanmadurumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                .Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
                .Connection.Open()
                Try
                    .ExecuteNonQuery()
                Finally
                    .Connection.Close()
                End Try
                frmhrkfaturaalis.txt_nva_durumu.Text = "S"
                ' Close does not end this method, so the combo selections below are still applied
                ' to frmhrkfaturaalis after this form is closed and the invoice form is shown.
                Me.Close()
                frmhrkfaturaalis.Show()
            End With
            frmhrkfaturaalis.ddl_int_depogiris_id.SelectedValue = _row("depogiris_id")
            frmhrkfaturaalis.ddl_int_odeme.SelectedValue = _row("odeme_id")
            frmhrkfaturaalis.ddl_int_odemeturu.SelectedValue = _row("odemeturu_id")
            ' Both lists are set to the fixed value 2 whatever the header row holds.
            frmhrkfaturaalis.ddl_int_faturaislemturu_id.SelectedValue = 2
            frmhrkfaturaalis.ddl_int_hareket_id.SelectedValue = 2
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnfaturalandir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnfaturalandir.Click
        siparisfaturakaydet()
    End Sub
    ''' <summary>
    ''' Returns the sum of tutar over the order's detail lines as Decimal. An aggregate without
    ''' GROUP BY yields exactly one row, so Rows(0) exists and the loop only assigns that single
    ''' value. The call also replaces the shared sql, _mainTable and _row fields.
    ''' </summary>
    Public Function toplamtutarhesapla()
        sql = "SELECT SUM(tutar) AS ToplamTutar  FROM tbl_siparisdetay WHERE siparisbaslik_id=" & CInt(txt_int_siparis_id.Text)
        _mainTable = _database.oku_tabloya(sql)
        _row = _mainTable.Rows(0)
        Dim toplamtutar As Decimal
        ' SUM over zero detail lines returns NULL. In that case the total is zero.
        If IsDBNull(_row("ToplamTutar")) Then
            toplamtutar = 0
        Else
            For Each _row In _mainTable.Rows
                toplamtutar = _row("ToplamTutar")
            Next
        End If
        Return toplamtutar
    End Function
    ''' <summary>
    ''' Uses the same pattern for SUM(miktar): lines of 3 and 5 units give 8, and an order with no
    ''' lines gives 0 through the DBNull branch.
    ''' </summary>
    Public Function toplammiktarhesapla()
        sql = "SELECT SUM(miktar) AS ToplamMiktar  FROM tbl_siparisdetay WHERE siparisbaslik_id=" & CInt(txt_int_siparis_id.Text)
        _mainTable = _database.oku_tabloya(sql)
        _row = _mainTable.Rows(0)
        Dim toplammiktar As Decimal
        If IsDBNull(_row("ToplamMiktar")) Then
            toplammiktar = 0
        Else
            For Each _row In _mainTable.Rows
                toplammiktar = _row("ToplamMiktar")
            Next
        End If
        Return toplammiktar
    End Function
    ''' <summary>
    ''' Sums the stored discount amounts (indirimtutari), not the rates. The alias contains a
    ''' non-ASCII letter, so the lookup key below must match it exactly.
    ''' </summary>
    Public Function toplamindirimhesapla()
        sql = "SELECT SUM(indirimtutari) AS Toplamİndirim  FROM tbl_siparisdetay WHERE siparisbaslik_id=" & CInt(txt_int_siparis_id.Text)
        _mainTable = _database.oku_tabloya(sql)
        _row = _mainTable.Rows(0)
        Dim toplamindirim As Decimal
        If IsDBNull(_row("Toplamİndirim")) Then
            toplamindirim = 0
        Else
            For Each _row In _mainTable.Rows
                toplamindirim = _row("Toplamİndirim")
            Next
        End If
        Return toplamindirim
    End Function
    ''' <summary>
    ''' Sums the stored kdvtutari values. Lines saved with setting 3 add 0, because stokhareketekle
    ''' stores their VAT as 0.
    ''' </summary>
    Public Function toplamkdvhesapla()
        sql = "SELECT SUM(kdvtutari) AS ToplamKdv  FROM  tbl_siparisdetay WHERE siparisbaslik_id=" & CInt(txt_int_siparis_id.Text)
        _mainTable = _database.oku_tabloya(sql)
        _row = _mainTable.Rows(0)
        Dim toplamkdv As Decimal
        If IsDBNull(_row("ToplamKdv")) Then
            toplamkdv = 0
        Else
            For Each _row In _mainTable.Rows
                toplamkdv = _row("ToplamKdv")
            Next
        End If
        Return toplamkdv
    End Function
    ''' <summary>
    ''' Gives the VAT for the line being edited: the amount from tutarihesapla times the rate in
    ''' txt_int_kdv, divided by 100, so 200 at 18 gives 36. The rate applies to the amount before
    ''' discount, so the discount from indirimhesapla does not lower it. An empty rate returns 0,
    ''' and a non-numeric one throws on conversion.
    ''' </summary>
    Public Function kdvhesapla()
        Dim kdv As Decimal = 0
        Dim hesaplanankdv As Decimal = 0
        If txt_int_kdv.Text <> "" Then
            kdv = txt_int_kdv.Text
            hesaplanankdv = (tutarihesapla() * kdv) / 100
        End If
        Return hesaplanankdv
    End Function
    ''' <summary>
    ''' Gives the discount for the line being edited, worked out the same way from txt_int_iskonto:
    ''' 200 at 10 gives 20. Empty text returns 0.
    ''' </summary>
    Public Function indirimhesapla()
        Dim indirim As Decimal = 0
        Dim hesaplananindirim As Decimal = 0
        If txt_int_iskonto.Text <> "" Then
            indirim = txt_int_iskonto.Text
            hesaplananindirim = (tutarihesapla() * indirim) / 100
        End If
        Return hesaplananindirim
    End Function
    ''' <summary>
    ''' Checks the entry fields in a fixed order and shows a message only for the first empty one.
    ''' It returns True only when every check passes; otherwise kontrol stays Nothing, which the
    ''' caller's "= True" test treats as not passing.
    ''' </summary>
    Public Function verikontrol()
        lbluyari.Text = ""
        Dim kontrol
        Dim veri As Boolean = False
        Dim j As String = ""
        ' This is the mask's text when no date digits have been entered.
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
            veri = True
            kontrol = veri
        End If
        Return kontrol
    End Function
    ''' <summary>
    ''' Fills the grid with lines that belong to the invoice in txt_int_fatura_id but have no order
    ''' yet (siparisbaslik_id Is NULL). These are the lines stokhareketguncelle attaches to an
    ''' order.
    ''' </summary>
    Public Sub stokhareketgöster()
        Try
            lbluyari.Text = ""
            Dim j As String = ""
            ' j first holds only the invoice filter and is then reused for the whole query, with
            ' that filter appended after the IS NULL condition. A non-numeric invoice id makes
            ' CInt throw, and the message goes to lbluyari.
            j = j & " And fatura_id=" & CInt(txt_int_fatura_id.Text)
            j = "select siparisdetay_id,siparisbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar " & _
                " from view_siparisdetay where 1=1 And siparisbaslik_id Is NULL" & j
            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(j)

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Fills the grid with every line of the order in txt_int_siparis_id. Callers run it after each
    ''' save or delete so the grid matches the stored lines.
    ''' </summary>
    Public Sub stokhareketgösterkdv()
        Try
            Dim sorgu As String = ""
            sorgu = "select siparisdetay_id,siparisbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar " & _
                " from view_siparisdetay where 1=1 And siparisbaslik_id= " & CInt(txt_int_siparis_id.Text) & ""
            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(sorgu)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Sums the stored geneltutar of the order's lines, which is the footer's grand total; an order
    ''' with no lines gives 0.
    ''' </summary>
    Public Function toplamgeneltutarhesapla()
        sql = "SELECT SUM(geneltutar) AS ToplamGeneltutar  FROM tbl_siparisdetay WHERE siparisbaslik_id=" & CInt(txt_int_siparis_id.Text)
        _mainTable = _database.oku_tabloya(sql)
        _row = _mainTable.Rows(0)
        Dim toplamgeneltutar As Decimal
        If IsDBNull(_row("ToplamGeneltutar")) Then
            toplamgeneltutar = 0
        Else
            For Each _row In _mainTable.Rows
                toplamgeneltutar = _row("ToplamGeneltutar")
            Next
        End If
        Return toplamgeneltutar
    End Function
    ''' <summary>
    ''' Refreshes the footer from the database, so it counts only lines already saved. Each total is
    ''' a separate query, and the amount and discount sums run twice because the subtotal is
    ''' recomputed rather than read from the boxes: sums of 500 and 50 show 450 as aratoplam.
    ''' txt_mny_tutar instead shows the current line's amount from tutarihesapla.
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


    ''' <summary>
    ''' Saves the line being edited. A txt_int_stokhareket_id of -1 inserts a new row; any other
    ''' value is the siparisdetay_id to update. Amount 200, discount 10 and VAT 18 with setting 2
    ''' store indirimtutari 20, aratoplamtutari 180, kdvtutari 36 and geneltutar 216. Setting 3
    ''' stores kdvtutari 0 and geneltutar 180.
    ''' </summary>
    Public Sub stokhareketekle()
        Try


            ' The text is compared with -1 as a number, so an empty or non-numeric id throws and
            ' ends in the Catch.
            If txt_int_stokhareket_id.Text = -1 Then
                Dim cmd_stokhareketekle As New SqlClient.SqlCommand
                With cmd_stokhareketekle
                    .Connection = _database.CreateConnection()
                    .CommandText = "set dateformat dmy insert into tbl_siparisdetay(stok_id,depocikis_id,miktar,birimfiyat,tutar,siparisbaslik_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar) values 
                (@stok_id,@depocikis_id,@miktar,@birimfiyat,@tutar,@siparisbaslik_id,@kdvdahilharic_id,@kdvorani,@indirimorani,@kdvtutari,@indirimtutari,@aratoplamtutari,@geneltutar)"
                    .Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                    ' The depot chosen in ddl_int_depogiris_id is stored as the line's
                    ' depocikis_id.
                    .Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                    .Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                    .Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                    .Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                    .Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
                    .Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                    .Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                    .Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                    ' Only ddl_int_kdvdahilharic_id values 2 and 3 add @kdvtutari and @geneltutar.
                    ' With any other selection the statement references undeclared parameters,
                    ' and SQL Server raises an error that is shown in lbluyari.
                    If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                        .Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                    End If
                    If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                        .Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                    End If
                    .Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                    ' The subtotal is the amount minus the discount. tutarihesapla and
                    ' indirimhesapla are called again for each parameter rather than reused.
                    .Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                    If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                        .Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla() + kdvhesapla()
                    End If
                    If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                        .Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                    End If
                    .Connection.Open()
                    Try
                        .ExecuteNonQuery()
                    Finally
                        .Connection.Close()
                    End Try
                    faturaaltbasliklariguncelle()
                End With
            Else
                ' Only this branch clears lbluyari. In the insert branch, btnstokekle_Click relies
                ' on verikontrol having cleared it, so its label test after the call reflects this
                ' save.
                lbluyari.Text = ""
                Dim cmd_stokhareketduzenle As New SqlClient.SqlCommand
                With cmd_stokhareketduzenle
                    .Connection = _database.CreateConnection()
                    .CommandText = "set dateformat dmy update tbl_siparisdetay set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,tutar=@tutar,siparisbaslik_id=@siparisbaslik_id,kdvdahilharic_id=@kdvdahilharic_id,kdvorani=@kdvorani,
                indirimorani=@indirimorani,kdvtutari=@kdvtutari,indirimtutari=@indirimtutari,aratoplamtutari=@aratoplamtutari,geneltutar=@geneltutar where siparisdetay_id=@siparisdetay_id "
                    .Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                    .Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                    .Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                    .Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                    .Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                    .Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
                    .Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                    .Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                    .Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                    ' Like the insert, this stores VAT as 0 for setting 3; geneltutar also
                    ' depends on the setting.
                    If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                        .Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                    Else
                        .Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                    End If
                    .Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                    .Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                    If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                        .Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla() + kdvhesapla()
                    End If
                    If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                        .Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                    End If
                    ' The row to update is the one whose id is held in txt_int_stokhareket_id.
                    .Parameters.Add("@siparisdetay_id", SqlDbType.Int).Value = txt_int_stokhareket_id.Text
                    .Connection.Open()
                    Try
                        .ExecuteNonQuery()
                    Finally
                        .Connection.Close()
                    End Try
                    faturaaltbasliklariguncelle()
                End With
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' Saves the entered line in a fixed order: validate, call faturakaydet, then stop if
    ''' txt_int_siparis_id is still -1. Next it saves the line and stops if lbluyari shows an error.
    ''' Last it resets the line id, calls faturakaydet again after the footer boxes were refreshed,
    ''' and reloads the grid.
    ''' </summary>
    Private Sub btnstokekle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnstokekle.Click
        Try
            If verikontrol() = True Then
                faturakaydet()
                ' With -1 still in the box, stokhareketekle would store -1 as the line's
                ' siparisbaslik_id, so the method stops here.
                If txt_int_siparis_id.Text = -1 Then Exit Sub
                stokhareketekle()
                ' stokhareketekle reports failures only through lbluyari, so a non-empty label is
                ' the signal to stop.
                If lbluyari.Text <> "" Then Exit Sub
                ' Resetting to -1 makes the next stokhareketekle call insert a new row instead of
                ' updating the line just saved.
                txt_int_stokhareket_id.Text = -1
                faturakaydet()
                stokhareketgösterkdv()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the grid's current line by its siparisdetay_id and then refreshes the header list on
    ''' frmlstfaturaliste. A grid with no current row throws inside the Try, which only sets
    ''' lbluyari.
    ''' </summary>
    Public Sub stokhareketcikar()
        Try
            lbluyari.Text = ""
            Dim cmd_stokhareketsil As New SqlClient.SqlCommand
            With cmd_stokhareketsil
                .Connection = _database.CreateConnection()
                .CommandText = "delete from tbl_siparisdetay where siparisdetay_id=@siparisdetay_id"
                .Parameters.Add("@siparisdetay_id", SqlDbType.Int).Value = dgv_tbl_stokhareket.CurrentRow.Cells("siparisdetay_id").Value
                .Connection.Open()
                .ExecuteNonQuery()
                .Connection.Close()
                frmlstfaturaliste.baslikgoster()
            End With
        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try

    End Sub

    ''' <summary>
    ''' Runs the steps in this order so the footer totals are recomputed from the remaining lines
    ''' before faturakaydet runs and the grid reloads. These steps run whether or not the delete
    ''' succeeded, since lbluyari is not checked here.
    ''' </summary>
    Private Sub btnstokcikar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnstokcikar.Click
        stokhareketcikar()
        faturaaltbasliklariguncelle()
        ' The line id is reset so the next save inserts a new row rather than updating by the id
        ' of a line that may be gone.
        txt_int_stokhareket_id.Text = -1
        faturakaydet()
        stokhareketgösterkdv()
        frmlstfaturaliste.baslikgoster()
    End Sub

    ''' <summary>
    ''' Attaches every line whose fatura_id matches txt_int_fatura_id to the order in
    ''' txt_int_siparis_id, including lines that already had an order. It then refreshes the footer
    ''' so the moved lines count in the totals.
    ''' </summary>
    Public Sub stokhareketguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd_stokhareketguncelle As New SqlClient.SqlCommand
            With cmd_stokhareketguncelle
                .Connection = _database.CreateConnection()
                .CommandText = "set dateformat dmy update tbl_siparisdetay set siparisbaslik_id=@siparisbaslik_id where fatura_id=@fatura_id"
                .Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
                .Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
                .Connection.Open()
                Try
                    .ExecuteNonQuery()
                Finally
                    .Connection.Close()
                End Try
                faturaaltbasliklariguncelle()
            End With
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
End Class
