' Manages the stock lines of one sales invoice, identified by txt_int_fatura_id. It loads lines
' into dgv_tbl_stokhareket from views filtered by invoice, order, dispatch note or receipt. It
' inserts or updates a line in tbl_stokhareket from the entry controls, deletes the selected line,
' and recomputes the footer totals by summing the stored lines. The add and remove buttons run a
' fixed sequence: validate, save the header, write or delete the line, refresh totals, reset
' txt_int_stokhareket_id to -1 so the next save inserts, save the header again and reload the
' grid. Errors are caught in each routine and shown in lbluyari.
Partial Public Class frmhrkfaturasatis
    Inherits System.Windows.Forms.Form

    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            ' The trailing % turns the typed text into a prefix match, so typing "kal" sends
            ' "kal%" and lists only lines of this invoice whose stock name starts with "kal".
            Dim yuz = "%"
            Dim sorgu = "select  stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where fatura_id=@fatura_id and stokadi like @stokadi"
            Dim com As New SqlClient.SqlCommand(sorgu)
            ' The Int parameter gets the raw text; text that does not convert to an integer,
            ' including an empty box, fails when the command runs and lands in the Catch below.
            com.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
            com.Parameters.Add("@stokadi", SqlDbType.NVarChar).Value = txtara.Text & yuz
            dgv_tbl_stokhareket.DataSource = tabloyaoku(com)
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' Every grid load and every total in this form runs through here. It attaches a fresh
    ''' connection from _database.CreateConnection, fills a new DataTable through SqlDataAdapter,
    ''' and closes the connection afterwards. The caller owns nothing, and an empty result gives a
    ''' table with columns and no rows.
    ''' </summary>
    Private Function tabloyaoku(com As SqlClient.SqlCommand) As DataTable
        Dim tablo As New DataTable
        com.Connection = _database.CreateConnection()
        Using adaptor As New SqlClient.SqlDataAdapter(com)
            adaptor.Fill(tablo)
        End Using
        com.Connection.Close()
        Return tablo
    End Function
    Private Sub txt_int_siparis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_siparis_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim eksiekle As String = ""

            ' SQL binds AND tighter than OR, so the final filter is (1=1 and
            ' siparisbaslik_id=@siparisbaslik_id) or fatura_id=@fatura_id: lines of the chosen
            ' order plus lines already on this invoice.
            eksiekle &= " or fatura_id=@fatura_id"

            Dim sorgu = "select siparisdetay_id,siparisbaslik_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_siparisdetay where 1=1 and siparisbaslik_id= @siparisbaslik_id" + eksiekle
            Dim com As New SqlClient.SqlCommand(sorgu)
            com.Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
            ' Both boxes must hold integer text, because both parameters are always sent; one
            ' empty box makes the whole load fail and shows the error instead.
            com.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
            dgv_tbl_stokhareket.DataSource = tabloyaoku(com)
        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try
    End Sub
    ''' <summary>
    ''' Returns the net line amount of the invoice as a Decimal, read from the stored rows rather
    ''' than the grid. It overwrites the shared sql, _dataTable and _dataRow, so their earlier
    ''' contents are lost after any total is computed.
    ''' </summary>
    Function toplamtutarhesapla()
        sql = "SELECT SUM(tutar) AS ToplamTutar  FROM tbl_stokhareket WHERE fatura_id=@fatura_id"
        Dim com As New SqlClient.SqlCommand(sql)
        com.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text

        _dataTable = tabloyaoku(com)
        ' SUM without GROUP BY always yields exactly one row, so Rows(0) exists even for an
        ' invoice with no lines; the sum is then NULL.
        _dataRow = _dataTable.Rows(0)
        Dim toplam As Decimal
        ' NULL means no matching lines and maps to 0; lines of 120 and 80 give 200. The loop runs
        ' over that single row, so it only copies its value.
        If IsDBNull(_dataRow("ToplamTutar")) Then
            toplam = 0
        Else
            For Each _dataRow In _dataTable.Rows
                toplam = _dataRow("ToplamTutar")
            Next
        End If
        Return toplam
    End Function
    Private Sub Label35_Click(sender As Object, e As EventArgs) Handles Label35.Click

    End Sub

    Private Sub dgv_tbl_stokhareket_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellContentClick

    End Sub
    Private Sub txt_int_irsaliye_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_irsaliye_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim eksiekle As String = ""

            ' As with the order filter, OR makes this load the lines of the dispatch note together
            ' with those already on the invoice.
            eksiekle &= " or fatura_id=@fatura_id"

            Dim sorgu = "select stokhareket_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1 and irsaliye_id= @irsaliye_id" + eksiekle
            Dim com As New SqlClient.SqlCommand(sorgu)
            com.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = txt_int_irsaliye_id.Text
            com.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
            dgv_tbl_stokhareket.DataSource = tabloyaoku(com)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Same single-row SUM pattern as toplamtutarhesapla, applied to miktar; an invoice with no
    ''' lines returns 0.
    ''' </summary>
    Function toplammiktarhesapla()
        sql = "SELECT SUM(miktar) AS ToplamMiktar  FROM tbl_stokhareket WHERE fatura_id=@fatura_id"
        Dim com As New SqlClient.SqlCommand(sql)
        com.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text

        _dataTable = tabloyaoku(com)
        _dataRow = _dataTable.Rows(0)
        Dim toplam As Decimal
        If IsDBNull(_dataRow("ToplamMiktar")) Then
            toplam = 0
        Else
            For Each _dataRow In _dataTable.Rows
                toplam = _dataRow("ToplamMiktar")
            Next
        End If
        Return toplam
    End Function
    ''' <summary>
    ''' Sums indirimtutari for the invoice. The column alias contains a dotted capital İ, and the
    ''' lookup below must use the identical spelling or the column is not found.
    ''' </summary>
    Function toplamindirimhesapla()
        sql = "SELECT SUM(indirimtutari) AS Toplamİndirim  FROM tbl_stokhareket WHERE fatura_id=@fatura_id"
        Dim com As New SqlClient.SqlCommand(sql)
        com.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text

        _dataTable = tabloyaoku(com)
        _dataRow = _dataTable.Rows(0)
        Dim toplam As Decimal
        If IsDBNull(_dataRow("Toplamİndirim")) Then
            toplam = 0
        Else
            For Each _dataRow In _dataTable.Rows
                toplam = _dataRow("Toplamİndirim")
            Next
        End If
        Return toplam
    End Function
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmtbldepo.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmsbtbirim.Show()
    End Sub
    ''' <summary>
    ''' Sums the stored VAT amounts; lines saved with kdvdahilharic_id 3 hold 0 here and add
    ''' nothing.
    ''' </summary>
    Function toplamkdvhesapla()
        sql = "SELECT SUM(kdvtutari) AS ToplamKdv  FROM  tbl_stokhareket WHERE fatura_id=@fatura_id"
        Dim com As New SqlClient.SqlCommand(sql)
        com.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text

        _dataTable = tabloyaoku(com)
        _dataRow = _dataTable.Rows(0)
        Dim toplam As Decimal
        If IsDBNull(_dataRow("ToplamKdv")) Then
            toplam = 0
        Else
            For Each _dataRow In _dataTable.Rows
                toplam = _dataRow("ToplamKdv")
            Next
        End If
        Return toplam
    End Function

    ''' <summary>
    ''' VAT is the percentage in txt_int_kdv applied to tutarihesapla's amount before any discount:
    ''' an amount of 200 at 18 gives 36. An empty box returns 0 without calling tutarihesapla.
    ''' </summary>
    Function CalculateVat()

        Dim kdv As Decimal = 0

        Dim kdvtutari As Decimal = 0
        If txt_int_kdv.Text <> "" Then

            ' Implicit conversion of the text to Decimal; non-numeric text throws to the caller,
            ' which in stokhareketekle is caught and shown in lbluyari.
            kdv = txt_int_kdv.Text

            kdvtutari = (tutarihesapla() * kdv) / 100

        End If
        Return kdvtutari
    End Function
    ''' <summary>
    ''' Discount is the percentage in txt_int_iskonto applied to tutarihesapla's amount: 200 at 10
    ''' gives 20. An empty box gives 0.
    ''' </summary>
    Function indirimhesapla()

        Dim iskonto As Decimal = 0

        Dim indirimtutari As Decimal = 0
        If txt_int_iskonto.Text <> "" Then

            iskonto = txt_int_iskonto.Text

            indirimtutari = (tutarihesapla() * iskonto) / 100

        End If
        Return indirimtutari
    End Function


    Private Sub btnvadetarihi_Click(sender As Object, e As EventArgs) Handles btnvadetarihi.Click
        ' The key is written into frmtarihsaat.secim before Show, so it is already set when that
        ' form is displayed.
        frmtarihsaat.secim.Text = "satisfaturasivadetarihi"
        frmtarihsaat.Show()
    End Sub
    ''' <summary>
    ''' Checks the entry fields in a fixed order and shows a message for the first empty one only.
    ''' Only when every check passes and the final condition holds is dogrumu set to True; otherwise
    ''' it stays unassigned, and the caller's "= True" test does not pass.
    ''' </summary>
    Function verikontrol()
        lbluyari.Text = ""
        Dim dogrumu As Object
        Dim durum As Boolean = False
        Dim sql As String = ""
        ' This is the text the masked date box holds when no digits have been typed.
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
        ElseIf ddl_int_depocikis_id.Text <> "" And txt_int_stok_id.Text <> "" And txt_int_cari_id.Text <> "" And txt_int_miktar.Text <> "" And txt_mny_birimfiyat.Text <> "" Then
            durum = True
            dogrumu = durum
        End If
        Return dogrumu

    End Function

    Sub stokhareketgöster()
        Try
            lbluyari.Text = ""
            Dim eksiekle As String = ""

            ' Combined with fis_id is NULL, this shows only invoice lines that did not come from a
            ' receipt.
            eksiekle &= " and fatura_id=@fatura_id"

            Dim sorgu = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1 and fis_id is NULL" + eksiekle
            Dim com As New SqlClient.SqlCommand(sorgu)
            com.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
            dgv_tbl_stokhareket.DataSource = tabloyaoku(com)
        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try
    End Sub
    Sub stokhareketgösterkdv()
        Try
            lbluyari.Text = ""
            Dim eksiekle As String = ""

            ' With OR, the grid shows lines of the receipt, of this invoice, or of the dispatch
            ' note; all three boxes must contain integer text or the load fails.
            eksiekle &= " or fatura_id=@fatura_id"
            eksiekle &= " or irsaliye_id=@irsaliye_id"
            Dim sorgu = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1 and fis_id= @fis_id" + eksiekle
            Dim com As New SqlClient.SqlCommand(sorgu)
            com.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
            com.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
            com.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = txt_int_irsaliye_id.Text
            dgv_tbl_stokhareket.DataSource = tabloyaoku(com)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Sums the stored grand totals; for a line this is net minus discount, plus VAT when
    ''' kdvdahilharic_id was 2.
    ''' </summary>
    Function toplamgeneltutarhesapla()
        sql = "SELECT SUM(geneltutar) AS ToplamGeneltutar  FROM tbl_stokhareket WHERE fatura_id=@fatura_id"
        Dim com As New SqlClient.SqlCommand(sql)
        com.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text

        _dataTable = tabloyaoku(com)
        _dataRow = _dataTable.Rows(0)
        Dim toplam As Decimal
        If IsDBNull(_dataRow("ToplamGeneltutar")) Then
            toplam = 0
        Else
            For Each _dataRow In _dataTable.Rows
                toplam = _dataRow("ToplamGeneltutar")
            Next
        End If
        Return toplam
    End Function
    ''' <summary>
    ''' Refreshes the footer boxes from the database, so it has to run after a line is written or
    ''' deleted to show the new totals. Each total is its own query; toplamtutarhesapla and
    ''' toplamindirimhesapla each run twice.
    ''' </summary>
    Sub faturaaltbasliklariguncelle()
        txt_int_toplammiktar.Text = toplammiktarhesapla()
        txt_mny_tutar.Text = tutarihesapla()
        txt_mny_toplamtutar.Text = toplamtutarhesapla() 'kdvsiz ara toplam

        txt_mny_toplamiskonto.Text = toplamindirimhesapla() 'toplam iskonto
        ' Subtotal before VAT: a stored net of 500 with 50 discount shows 450.
        txt_mny_toplamaratoplam.Text = toplamtutarhesapla() - toplamindirimhesapla() 'kdvsiz toplam-toplam iskonto
        txt_mny_toplamkdvtutari.Text = toplamkdvhesapla() 'toplam kdv

        txt_mny_geneltoplam.Text = toplamgeneltutarhesapla()



    End Sub
    ''' <summary>
    ''' Writes the line in the entry controls to tbl_stokhareket. A txt_int_stokhareket_id of -1
    ''' means insert; any other value updates the row with that id. Amounts are computed here from
    ''' tutarihesapla, CalculateVat and indirimhesapla, not read from the grid.
    ''' </summary>
    Sub stokhareketekle()
        Try
            If txt_int_stokhareket_id.Text = -1 Then
                Dim com As New SqlClient.SqlCommand

                com.Connection = _database.CreateConnection()
                ' "set dateformat dmy" makes the batch read date strings as day-month-year; it
                ' runs in the same batch as the insert.
                com.CommandText = "set dateformat dmy insert into tbl_stokhareket(stok_id,depocikis_id,miktar,birimfiyat,hareket_id,tutar,fatura_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar) values 
                (@stok_id,@depocikis_id,@miktar,@birimfiyat,@hareket_id,@tutar,@fatura_id,@kdvdahilharic_id,@kdvorani,@indirimorani,@kdvtutari,@indirimtutari,@aratoplamtutari,@geneltutar)"

                com.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                com.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                com.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                com.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                com.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                com.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                com.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
                com.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                com.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text


                com.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text

                ' The VAT amount and grand total depend on kdvdahilharic_id: 2 stores the computed
                ' VAT, 3 stores 0. Only these two values supply @kdvtutari and @geneltutar, both
                ' of which the statement needs.
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    com.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = CalculateVat()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    com.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If


                com.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()

                ' Subtotal is amount minus discount, so 200 with a 10% discount stores 180.
                com.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    ' With an amount of 200, 10% discount and 18% VAT this stores 200 - 20 + 36 =
                    ' 216; VAT is taken on the undiscounted amount.
                    com.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla() + CalculateVat()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    ' With VAT mode 3 the grand total equals the subtotal, 180 in the example
                    ' above.
                    com.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If


                com.Connection.Open()
                com.ExecuteNonQuery()
                com.Connection.Close()
                ' Footer totals are recomputed only after the write succeeds; an exception jumps
                ' past this to the Catch.
                faturaaltbasliklariguncelle()
            Else
                lbluyari.Text = ""
                Dim com As New SqlClient.SqlCommand
                com.Connection = _database.CreateConnection()

                com.CommandText = "set dateformat dmy update tbl_stokhareket set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,hareket_id=@hareket_id,tutar=@tutar,fatura_id=@fatura_id,kdvdahilharic_id=@kdvdahilharic_id,kdvorani=@kdvorani,
                indirimorani=@indirimorani,kdvtutari=@kdvtutari,indirimtutari=@indirimtutari,aratoplamtutari=@aratoplamtutari,geneltutar=@geneltutar where stokhareket_id=@stokhareket_id "

                com.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                com.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                com.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                com.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                com.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                com.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                com.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
                com.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                com.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text

                com.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    com.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = CalculateVat()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    com.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If

                com.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()

                com.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()

                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    com.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla() + CalculateVat()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    com.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                ' The WHERE key comes from txt_int_stokhareket_id, so the row being edited must
                ' already have its id loaded there.
                com.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = txt_int_stokhareket_id.Text
                com.Connection.Open()
                com.ExecuteNonQuery()
                com.Connection.Close()
                faturaaltbasliklariguncelle()

            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString

        End Try
    End Sub

    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click

        Try
            ' Order matters: the header is saved before the line, so the line is written against
            ' the current invoice.
            If verikontrol() = True Then
                faturakaydet()
                stokhareketekle()
                ' verikontrol cleared lbluyari, so text here means a step since then reported an
                ' error, such as stokhareketekle's caught exception; the reset and reload are then
                ' skipped.
                If lbluyari.Text <> "" Then Exit Sub
                ' Resetting to -1 makes the next save insert a new line instead of overwriting the
                ' one just written.
                txt_int_stokhareket_id.Text = -1
                faturakaydet()
                stokhareketgösterkdv()
            End If
            frmlstfaturaliste.baslikgoster()

        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try
    End Sub


    ''' <summary>
    ''' Deletes the line under the grid's current row by its stokhareket_id cell. With no current
    ''' row the lookup throws and the message goes to lbluyari.
    ''' </summary>
    Sub stokhareketcikar()
        Try
            lbluyari.Text = ""
            Dim vtb As New SqlClient.SqlCommand

            vtb.Connection = _database.CreateConnection()
            vtb.CommandText = "delete from tbl_stokhareket where stokhareket_id=@stokhareket_id"
            vtb.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            vtb.Connection.Open()
            vtb.ExecuteNonQuery()
            vtb.Connection.Close()
            frmlstfaturaliste.baslikgoster()

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString

        End Try
    End Sub


    Private Sub btnstokcikar_Click(sender As Object, e As EventArgs) Handles btnstokcikar.Click
        stokhareketcikar()

        ' Totals are recomputed after the delete so the footer no longer counts the removed line;
        ' the header is then saved again with those totals on screen.
        faturaaltbasliklariguncelle()
        txt_int_stokhareket_id.Text = -1
        faturakaydet()
        stokhareketgösterkdv()
        frmlstfaturaliste.baslikgoster()
    End Sub

    ''' <summary>
    ''' Moves every line of the receipt in txt_int_fis_id onto this invoice by setting its
    ''' fatura_id, then refreshes the footer so the moved lines are counted.
    ''' </summary>
    Sub stokhareketguncelle()
        Try

            lbluyari.Text = ""
            Dim com As New SqlClient.SqlCommand
            com.Connection = _database.CreateConnection()
            com.CommandText = "set dateformat dmy update tbl_stokhareket set fatura_id=@fatura_id where fis_id=@fis_id"
            com.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
            com.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
            com.Connection.Open()
            com.ExecuteNonQuery()
            com.Connection.Close()
            faturaaltbasliklariguncelle()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub


End Class
