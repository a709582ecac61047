' Turns a received order into a sales invoice or an outgoing delivery note and opens the new
' document in its own form. For a new document, a header row is inserted from this form's totals,
' and the id it returns is written back into the form so the next steps can bind it. Next, the
' order's stock movements are linked to that header. Where none of them is free to link, the order
' lines are copied from view_siparisdetay as new movements. The order header's status is then set
' to "F" or "İrs.", and the newest document linked to the order is loaded into frmhrkfaturasatis
' or frmhrkirsaliyecikis. The shared fields sql, _orderDetailTable and _orderDetailRow are reused
' as scratch by each step, so every later read overwrites the earlier one. Errors are shown in
' lbluyari and are not passed to the caller.
Partial Public Class frmhrksiparisalinan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds or reopens the invoice for the order in txt_int_fatura_id's form. A box value of -1
    ''' means no invoice exists yet, so the header, movement and status steps run first. Any other
    ''' value skips them. The final block always looks the invoice up by order id, not by the id in
    ''' the box.
    ''' </summary>
    Public Sub siparisfaturakaydet()
        lbluyari.Text = ""
        Dim cmdf As SqlClient.SqlCommand
        Dim cmdst As SqlClient.SqlCommand
        ' The invoice form is shown before any work is done. If a later step fails, it stays open
        ' with whatever it held, while this form stays open with the message.
        frmhrkfaturasatis.Show()
        ' The text is compared as a number, so "-1" matches. Text that is not numeric throws here,
        ' outside any Try, and the error reaches the caller.
        If txt_int_fatura_id.Text = -1 Then
            Try
                cmdf = New SqlClient.SqlCommand
                cmdf.Connection = _database.CreateConnection()
                cmdf.CommandText = "set dateformat dmy insert into tbl_fatura(faturano,durumu,faturatarihi,faturasaati,vadetarihi,sevktarihi,depocikis_id,cari_id,aciklama,faturaislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,
                toplamkdvtutari,geneltoplam,odeme_id,odemeturu_id) values(@faturano,@durumu,@faturatarihi,@faturasaati,@vadetarihi,@sevktarihi,@depocikis_id,@cari_id,@aciklama,@faturaislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,
                @geneltoplam,@odeme_id,@odemeturu_id) select SCOPE_IDENTITY()"
                ' The invoice number, the description and all totals are taken from this form's
                ' boxes as text. The provider converts them to the declared SQL types when the
                ' command runs.
                cmdf.Parameters.Add("@faturano", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                ' A new invoice header gets status "Sip.", not "F". Because of that, the check at
                ' the end of this method leaves btnstokekle enabled for an invoice created here.
                cmdf.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = "Sip."
                ' The invoice, shipping and due dates are all set to the current day from the
                ' client clock. The time goes into its own column.
                cmdf.Parameters.Add("@faturatarihi", SqlDbType.Date).Value = Now.ToShortDateString
                cmdf.Parameters.Add("@faturasaati", SqlDbType.Time).Value = Now.ToLongTimeString
                cmdf.Parameters.Add("@sevktarihi", SqlDbType.Date).Value = Now.ToShortDateString
                cmdf.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = Now.ToShortDateString
                cmdf.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                cmdf.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                cmdf.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                ' These fixed ids are stored on every invoice this method creates. They come back
                ' into the invoice form's combo boxes near the end of the method.
                cmdf.Parameters.Add("@faturaislemturu_id", SqlDbType.Int).Value = 3
                cmdf.Parameters.Add("@odeme_id", SqlDbType.Int).Value = 2
                cmdf.Parameters.Add("@odemeturu_id", SqlDbType.Int).Value = 2
                cmdf.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                cmdf.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                cmdf.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                cmdf.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                cmdf.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                cmdf.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                cmdf.Connection.Open()
                ' SCOPE_IDENTITY returns the id from this insert batch as a decimal; CInt
                ' turns it into the id that the movement step binds. If the insert throws, the
                ' box keeps -1, the message stays in lbluyari and the method ends.
                Try
                    txt_int_fatura_id.Text = CInt(cmdf.ExecuteScalar)
                Finally
                    cmdf.Connection.Close()
                End Try
            Catch ex As Exception
                lbluyari.Text = ex.Message
                Exit Sub
            End Try

            Try
                ' CInt reduces the order id to an integer before it is pasted into the SQL text. A
                ' non-numeric id throws here and lands in the catch below.
                sql = "select * from tbl_siparisdetay where siparisbaslik_id=" + CInt(txt_int_siparis_id.Text).ToString()
                _orderDetailTable = _database.oku_tabloya(sql)
                ' Rows(0) throws when the order has no detail lines. The catch then shows the
                ' message and skips the movement and status steps. The new invoice header stays
                ' inserted, and the method still goes on to the final block.
                _orderDetailRow = _orderDetailTable.Rows(0)
                cmdst = New SqlClient.SqlCommand
                cmdst.Connection = _database.CreateConnection()
                ' Both parameters are added once here and shared by whichever statement is chosen
                ' next. The update and both inserts bind the same @siparis_id and @fatura_id.
                cmdst.Parameters.Add("@siparis_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
                cmdst.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
                Dim SqlString As String
                Dim sql2 As String = "select * from tbl_stokhareket where siparis_id=" + CInt(txt_int_siparis_id.Text).ToString()
                _stockMovementTable = _database.oku_tabloya(sql2)
                ' With no movements for the order, the else branch creates them. With some
                ' movements, the first row decides between linking the existing ones and adding a
                ' new set.
                If _stockMovementTable.Rows.Count > 0 Then
                    _stockMovementRow = _stockMovementTable.Rows(0)
                    ' Only the first movement row is checked. When its invoice id is empty,
                    ' the update sets this invoice on every movement of the order that has no
                    ' invoice yet; rows of another invoice keep theirs. Setting siparis_id to
                    ' itself leaves it unchanged.
                    If IsDBNull(_stockMovementRow("fatura_id")) Then
                        SqlString = "set dateformat dmy update  tbl_stokhareket set siparis_id=@siparis_id,fatura_id=@fatura_id  where siparis_id=@siparis_id and fatura_id is null "
                        cmdst.CommandText = SqlString
                    Else
                        Dim cmd As SqlClient.SqlCommand
                        cmd = New SqlClient.SqlCommand
                        cmd.Connection = _database.CreateConnection
                        cmd.Connection.Open()
                        ' The first movement already carries an invoice, so a fresh set of
                        ' movements is copied from the order lines with hareket_id 3 and bound to
                        ' the new invoice. For example, an order of 2 lines that was invoiced
                        ' before ends up with 4 movements, 2 for each invoice.
                        SqlString = "set dateformat dmy insert into tbl_stokhareket(stok_id,depocikis_id,hareket_id,miktar,birimfiyat,tutar,siparis_id,fatura_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar)  "
                        SqlString += " select stok_id,depocikis_id,3,miktar,birimfiyat,tutar,@siparis_id,@fatura_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar from view_siparisdetay where siparisbaslik_id=@siparis_id"
                        cmdst.CommandText = SqlString
                        cmd.Connection.Close()
                    End If
                    cmdst.Connection.Open()
                    cmdst.ExecuteNonQuery()
                    cmdst.Connection.Close()
                Else
                    ' The order has no movements at all, so one movement per order line is
                    ' inserted from view_siparisdetay, already bound to the new invoice.
                    Dim cmd As SqlClient.SqlCommand
                    cmd = New SqlClient.SqlCommand
                    cmd.Connection = _database.CreateConnection
                    cmd.Connection.Open()
                    SqlString = "set dateformat dmy insert into tbl_stokhareket(stok_id,depocikis_id,hareket_id,miktar,birimfiyat,tutar,siparis_id,fatura_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar)  "
                    SqlString += " select stok_id,depocikis_id,3,miktar,birimfiyat,tutar,@siparis_id,@fatura_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar from view_siparisdetay where siparisbaslik_id=@siparis_id"
                    cmdst.CommandText = SqlString
                    cmd.Connection.Close()
                    cmdst.Connection.Open()
                    cmdst.ExecuteNonQuery()
                    cmdst.Connection.Close()
                End If
                Dim cmd2 As SqlClient.SqlCommand
                cmd2 = New SqlClient.SqlCommand
                cmd2.Connection = _database.CreateConnection
                cmd2.CommandText = "set dateformat dmy update tbl_siparisbaslik set durumu=@durumu where siparisbaslik_id=@siparisbaslik_id"
                cmd2.Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
                ' The status is written into the box first and then read back as the parameter, so
                ' the screen and the order header both hold "F".
                txt_nva_durumu.Text = "F"
                cmd2.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                cmd2.Connection.Open()
                cmd2.ExecuteNonQuery()
                cmd2.Connection.Close()
            Catch ex As Exception
                lbluyari.Text = ex.Message
            End Try
        End If

        Try
            ' The movements come highest invoice id first, so when they belong to several
            ' invoices, the newest one opens.
            sql = "select * from tbl_stokhareket where siparis_id=" + CInt(txt_int_siparis_id.Text).ToString() + " order by fatura_id desc"
            _orderDetailTable = _database.oku_tabloya(sql)
            ' Rows(0) throws when the order has no movements, for example after a failed movement
            ' step. The catch keeps this form open with the message. A NULL fatura_id in row 0
            ' makes the invoice lookup below fail in the same way.
            _orderDetailRow = _orderDetailTable.Rows(0)
            frmhrkfaturasatis.txt_int_fatura_id.Text = _orderDetailRow("fatura_id").ToString
            ' From here on, _orderDetailRow holds the tbl_fatura row, and every field copied into
            ' the invoice form comes from it.
            sql = "select * from tbl_fatura where fatura_id=" + _orderDetailRow("fatura_id").ToString
            _orderDetailTable = _database.oku_tabloya(sql)
            _orderDetailRow = _orderDetailTable.Rows(0)
            frmhrkfaturasatis.txt_nva_faturano.Text = _orderDetailRow("faturano")
            ' An invoice whose own status is "F" or "İrs." opens with btnstokekle disabled. A
            ' status of "Sip." leaves the button as it was.
            If _orderDetailRow("durumu") = "F" Or _orderDetailRow("durumu") = "İrs." Then
                frmhrkfaturasatis.btnstokekle.Enabled = False
            End If
            frmhrkfaturasatis.msk_dat_faturatarihi.Text = _orderDetailRow("faturatarihi")
            ' A converted date of nine characters, as when the first field has one digit, gets a
            ' leading zero to reach ten. The due and shipping dates go through
            ' _database.tarihduzelt instead.
            If frmhrkfaturasatis.msk_dat_faturatarihi.Text.Length = 9 Then
                frmhrkfaturasatis.msk_dat_faturatarihi.Text = "0" + frmhrkfaturasatis.msk_dat_faturatarihi.Text
            End If
            frmhrkfaturasatis.msk_dat_faturasaati.Text = _orderDetailRow("faturasaati").ToString
            frmhrkfaturasatis.msk_dat_vadetarihi.Text = _orderDetailRow("vadetarihi")
            _database.tarihduzelt(frmhrkfaturasatis.msk_dat_vadetarihi)
            frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text = _orderDetailRow("sevktarihi")
            _database.tarihduzelt(frmhrkfaturasatis.msk_dat_fiilisevktarihi)
            frmhrkfaturasatis.txt_nva_aciklama.Text = _orderDetailRow("aciklama")
            frmhrkfaturasatis.txt_int_toplammiktar.Text = _orderDetailRow("toplammiktar")
            frmhrkfaturasatis.txt_mny_toplamtutar.Text = _orderDetailRow("toplamtutar")
            frmhrkfaturasatis.txt_mny_toplamiskonto.Text = _orderDetailRow("toplamiskonto")
            frmhrkfaturasatis.txt_mny_toplamaratoplam.Text = _orderDetailRow("toplamaratoplam")
            frmhrkfaturasatis.txt_mny_toplamkdvtutari.Text = _orderDetailRow("toplamkdvtutari")
            frmhrkfaturasatis.txt_mny_geneltoplam.Text = _orderDetailRow("geneltoplam")
            Dim cmd2 As SqlClient.SqlCommand
            cmd2 = New SqlClient.SqlCommand
            cmd2.Connection = _database.CreateConnection
            ' This status update also runs when no invoice was created above. Reopening the
            ' invoice of an order therefore marks it "F" again.
            cmd2.CommandText = "set dateformat dmy update tbl_siparisbaslik set durumu=@durumu where siparisbaslik_id=@siparisbaslik_id"
            cmd2.Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
            txt_nva_durumu.Text = "F"
            cmd2.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
            cmd2.Connection.Open()
            cmd2.ExecuteNonQuery()
            cmd2.Connection.Close()
            ' These values come from the invoice row, so for an invoice made here they are the
            ' warehouse chosen on this form and the fixed ids 3, 2 and 2 stored at insert.
            frmhrkfaturasatis.ddl_int_depocikis_id.SelectedValue = _orderDetailRow("depocikis_id")
            frmhrkfaturasatis.ddl_int_odeme.SelectedValue = _orderDetailRow("odeme_id")
            frmhrkfaturasatis.ddl_int_odemeturu.SelectedValue = _orderDetailRow("odemeturu_id")
            frmhrkfaturasatis.txt_int_cari_id.Text = _orderDetailRow("cari_id")
            frmhrkfaturasatis.ddl_int_faturaislemturu_id.SelectedValue = _orderDetailRow("faturaislemturu_id")
            frmhrkfaturasatis.ddl_int_hareket_id.SelectedValue = 3
            ' This form closes only after every step of the block has succeeded. Any exception
            ' before this line keeps it open, with the message in lbluyari.
            Me.Close()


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

    Private Sub txt_int_irsaliye_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_irsaliye_id.TextChanged

    End Sub

    ''' <summary>
    ''' Lists the order's lines in the grid, plus the lines of the offer whose id is in this box.
    ''' </summary>
    Private Sub txt_int_teklifbaslik_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_teklifbaslik_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim strWhere As String
            strWhere = ""
            ' The clause is appended after the order filter. Because AND binds tighter than OR,
            ' the query keeps rows of the order or rows of the offer. For order 12 and offer 7,
            ' the text ends in "siparisbaslik_id= 12 or teklifbaslik_id=7".
            strWhere += " or teklifbaslik_id=" + CInt(txt_int_teklifbaslik_id.Text).ToString()
            ' Either id failing CInt, for example an empty box while the form loads, throws. The
            ' message is shown in lbluyari and the grid keeps its previous data.
            strWhere = "select siparisdetay_id,siparisbaslik_id,fatura_id,teklifbaslik_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_siparisdetay where 1=1 and siparisbaslik_id= " + CInt(txt_int_siparis_id.Text).ToString() + strWhere
            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(strWhere)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub ddl_int_kdvdahilharic_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_kdvdahilharic_id.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Works the same way as siparisfaturakaydet but for a delivery note. A value of -1 in
    ''' txt_int_irsaliye_id triggers creation, the movements are linked through irsaliye_id, and the
    ''' order status becomes "İrs.". The delivery-note form is shown only at the end, after this
    ''' form closes.
    ''' </summary>
    Public Sub siparisirsaliyekaydet()
        lbluyari.Text = ""

        Dim cmdf As SqlClient.SqlCommand
        Dim cmdst As SqlClient.SqlCommand
        ' As with the invoice, text that is not numeric throws here, outside any Try.
        If txt_int_irsaliye_id.Text = -1 Then
            Try
                cmdf = New SqlClient.SqlCommand
                cmdf.Connection = _database.CreateConnection()
                cmdf.CommandText = "set dateformat dmy insert into tbl_irsaliye(irsaliyeno,durumu,irsaliyetarihi,irsaliyesaati,vadetarihi,depocikis_id,cari_id,aciklama,irsaliyeislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,
                toplamkdvtutari,geneltoplam) values(@irsaliyeno,@durumu,@irsaliyetarihi,@irsaliyesaati,@vadetarihi,@depocikis_id,@cari_id,@aciklama,@irsaliyeislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,
                @geneltoplam) select SCOPE_IDENTITY()"
                ' The delivery note number is taken from the same number box as the invoice
                ' number. Its header has no shipping date and no payment fields.
                cmdf.Parameters.Add("@irsaliyeno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                cmdf.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = "Sip."
                cmdf.Parameters.Add("@irsaliyetarihi", SqlDbType.Date).Value = Now.ToShortDateString
                cmdf.Parameters.Add("@irsaliyesaati", SqlDbType.Time).Value = Now.ToLongTimeString.ToString
                cmdf.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = Now.ToShortDateString
                cmdf.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                cmdf.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                cmdf.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                ' The fixed type id 3 returns as the operation type in the delivery-note form at
                ' the end of the method.
                cmdf.Parameters.Add("@irsaliyeislemturu_id", SqlDbType.Int).Value = 3
                cmdf.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                cmdf.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                cmdf.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                cmdf.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                cmdf.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                cmdf.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                cmdf.Connection.Open()
                ' If this insert throws, -1 stays in the box, the message stays in lbluyari
                ' and the method ends.
                Try
                    txt_int_irsaliye_id.Text = CInt(cmdf.ExecuteScalar)
                Finally
                    cmdf.Connection.Close()
                End Try
            Catch ex As Exception
                lbluyari.Text = ex.Message
                Exit Sub
            End Try
            Try
                ' Rows(0) throws for an order with no lines. The delivery note header then stays
                ' inserted without movements, and the final block still runs.
                sql = "select * from tbl_siparisdetay where siparisbaslik_id=" + CInt(txt_int_siparis_id.Text).ToString()
                _orderDetailTable = _database.oku_tabloya(sql)
                _orderDetailRow = _orderDetailTable.Rows(0)
                cmdst = New SqlClient.SqlCommand
                cmdst.Connection = _database.CreateConnection()
                cmdst.Parameters.Add("@siparis_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
                cmdst.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = txt_int_irsaliye_id.Text
                Dim SqlString As String
                Dim sql2 As String = "select * from tbl_stokhareket where siparis_id=" + CInt(txt_int_siparis_id.Text).ToString()
                _stockMovementTable = _database.oku_tabloya(sql2)
                If _stockMovementTable.Rows.Count > 0 Then
                    _stockMovementRow = _stockMovementTable.Rows(0)
                    ' Only the first movement's irsaliye_id is checked. When it is NULL, every
                    ' movement of the order without a delivery note gets this one. Movements
                    ' already on an invoice keep their fatura_id, because the update touches only
                    ' irsaliye_id.
                    If IsDBNull(_stockMovementRow("irsaliye_id")) Then
                        SqlString = "set dateformat dmy update  tbl_stokhareket set siparis_id=@siparis_id,irsaliye_id=@irsaliye_id  where siparis_id=@siparis_id and irsaliye_id is null "
                        cmdst.CommandText = SqlString
                    Else
                        Dim cmd As SqlClient.SqlCommand
                        cmd = New SqlClient.SqlCommand
                        cmd.Connection = _database.CreateConnection
                        cmd.Connection.Open()
                        ' The first movement already belongs to a delivery note, so a second set
                        ' of movements is copied from the order lines and bound to the new note.
                        SqlString = "set dateformat dmy insert into tbl_stokhareket(stok_id,depocikis_id,hareket_id,miktar,birimfiyat,tutar,siparis_id,irsaliye_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar)  "
                        SqlString += " select stok_id,depocikis_id,3,miktar,birimfiyat,tutar,@siparis_id,@irsaliye_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar from view_siparisdetay where siparisbaslik_id=@siparis_id"
                        cmdst.CommandText = SqlString
                        cmd.Connection.Close()
                    End If
                    cmdst.Connection.Open()
                    cmdst.ExecuteNonQuery()
                    cmdst.Connection.Close()
                Else
                    Dim cmd As SqlClient.SqlCommand
                    cmd = New SqlClient.SqlCommand
                    cmd.Connection = _database.CreateConnection
                    cmd.Connection.Open()
                    ' An order with no movements gets one movement per order line, bound to the
                    ' new delivery note.
                    SqlString = "set dateformat dmy insert into tbl_stokhareket(stok_id,depocikis_id,hareket_id,miktar,birimfiyat,tutar,siparis_id,irsaliye_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar)  "
                    SqlString += " select stok_id,depocikis_id,3,miktar,birimfiyat,tutar,@siparis_id,@irsaliye_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar from view_siparisdetay where siparisbaslik_id=@siparis_id"
                    cmdst.CommandText = SqlString
                    cmd.Connection.Close()
                    cmdst.Connection.Open()
                    cmdst.ExecuteNonQuery()
                    cmdst.Connection.Close()
                End If
                Dim cmd2 As SqlClient.SqlCommand
                cmd2 = New SqlClient.SqlCommand
                cmd2.Connection = _database.CreateConnection
                cmd2.CommandText = "set dateformat dmy update tbl_siparisbaslik set durumu=@durumu where siparisbaslik_id=@siparisbaslik_id"
                cmd2.Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
                ' The status goes through the box, as in the invoice path, so the screen and the
                ' order header both show "İrs.".
                txt_nva_durumu.Text = "İrs."
                cmd2.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                cmd2.Connection.Open()
                cmd2.ExecuteNonQuery()
                cmd2.Connection.Close()
            Catch ex As Exception
                lbluyari.Text = ex.Message
            End Try
        End If
        Try
            ' The movements come highest delivery note id first, so the newest delivery note
            ' of the order opens.
            sql = "select * from tbl_stokhareket where siparis_id=" + CInt(txt_int_siparis_id.Text).ToString() + " order by irsaliye_id desc"
            _orderDetailTable = _database.oku_tabloya(sql)
            _orderDetailRow = _orderDetailTable.Rows(0)
            frmhrkirsaliyecikis.txt_int_irsaliye_id.Text = _orderDetailRow("irsaliye_id").ToString
            sql = "select * from tbl_irsaliye where irsaliye_id=" + _orderDetailRow("irsaliye_id").ToString
            _orderDetailTable = _database.oku_tabloya(sql)
            ' From here on, _orderDetailRow is the tbl_irsaliye row, and the later lines that fill
            ' the form read from it.
            _orderDetailRow = _orderDetailTable.Rows(0)
            frmhrkirsaliyecikis.txt_nva_fisno.Text = _orderDetailRow("irsaliyeno")
            frmhrkirsaliyecikis.msk_dat_fistarihi.Text = _orderDetailRow("irsaliyetarihi")
            ' The note date and the due date are both padded inline to ten characters when they
            ' convert to nine. No shipping date is copied.
            If frmhrkirsaliyecikis.msk_dat_fistarihi.Text.Length = 9 Then
                frmhrkirsaliyecikis.msk_dat_fistarihi.Text = "0" + frmhrkirsaliyecikis.msk_dat_fistarihi.Text
            End If
            frmhrkirsaliyecikis.msk_dat_fissaati.Text = _orderDetailRow("irsaliyesaati").ToString
            frmhrkirsaliyecikis.msk_dat_vadetarihi.Text = _orderDetailRow("vadetarihi")
            If frmhrkirsaliyecikis.msk_dat_vadetarihi.Text.Length = 9 Then
                frmhrkirsaliyecikis.msk_dat_vadetarihi.Text = "0" + frmhrkirsaliyecikis.msk_dat_vadetarihi.Text
            End If
            frmhrkirsaliyecikis.txt_nva_aciklama.Text = _orderDetailRow("aciklama")
            frmhrkirsaliyecikis.txt_int_toplammiktar.Text = _orderDetailRow("toplammiktar")
            frmhrkirsaliyecikis.txt_mny_toplamtutar.Text = _orderDetailRow("toplamtutar")
            frmhrkirsaliyecikis.txt_mny_toplamiskonto.Text = _orderDetailRow("toplamiskonto")
            frmhrkirsaliyecikis.txt_mny_toplamaratoplam.Text = _orderDetailRow("toplamaratoplam")
            frmhrkirsaliyecikis.txt_mny_toplamkdvtutari.Text = _orderDetailRow("toplamkdvtutari")
            frmhrkirsaliyecikis.txt_mny_geneltoplam.Text = _orderDetailRow("geneltoplam")
            Dim cmd2 As SqlClient.SqlCommand
            cmd2 = New SqlClient.SqlCommand
            cmd2.Connection = _database.CreateConnection
            ' This runs on both paths, so reopening an order's delivery note marks the order
            ' "İrs." again.
            cmd2.CommandText = "set dateformat dmy update tbl_siparisbaslik set durumu=@durumu where siparisbaslik_id=@siparisbaslik_id"
            cmd2.Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
            txt_nva_durumu.Text = "İrs."
            cmd2.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
            cmd2.Connection.Open()
            cmd2.ExecuteNonQuery()
            cmd2.Connection.Close()
            ' Close does not end the method. The lines after it still run, show the delivery-note
            ' form and set its combo boxes from the row held in the shared field.
            Me.Close()
            frmhrkirsaliyecikis.Show()
            frmhrkirsaliyecikis.ddl_int_depocikis_id.SelectedValue = _orderDetailRow("depocikis_id")
            frmhrkirsaliyecikis.txt_int_cari_id.Text = _orderDetailRow("cari_id")
            frmhrkirsaliyecikis.ddl_int_fisislemturu_id.SelectedValue = _orderDetailRow("irsaliyeislemturu_id")
            ' The movement type 3 matches the hareket_id written into every movement copied from
            ' the order lines.
            frmhrkirsaliyecikis.ddl_int_hareket_id.SelectedValue = 3
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
End Class
