' Runs the header side of a sales invoice form: it saves the invoice header to tbl_fatura, fills
' line and header fields from stock movements or order lines, looks up stock items by barcode or
' id, and lists the invoice's movement lines in the grid. Every database step clears lbluyari
' first and writes any exception message there, and btnfaturaguncelle_Click relies on that label
' to decide whether to go on. Assigning txt_int_fatura_id after an insert fires its TextChanged
' handler, which reloads the grid. Setting txt_int_stok_id from the barcode lookup fires the stock
' lookup that fills the line fields.
Partial Public Class frmhrkfaturasatis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs a parameterized SELECT and returns the rows as a new DataTable. A fresh connection is
    ''' made on each call, and the adapter's Fill opens and closes it because it starts closed. The
    ''' parameters are attached to this command, so each call must pass newly built SqlParameter
    ''' objects.
    ''' </summary>
    Private Function parametreliokutabloya(sorgu As String, ParamArray parametreler() As SqlClient.SqlParameter) As DataTable
        Dim tablo As New DataTable
        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = _database.CreateConnection()
        cmd.CommandText = sorgu
        cmd.Parameters.AddRange(parametreler)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        da.Fill(tablo)
        Return tablo
    End Function
    ''' <summary>
    ''' Inserts a new header when txt_int_fatura_id holds -1 and otherwise updates the existing row.
    ''' The text is compared as a number, so empty or non-numeric text throws and lands in the outer
    ''' Catch.
    ''' </summary>
    Sub faturakaydet()
        Try
            If txt_int_fatura_id.Text = -1 Then
                lbluyari.Text = ""
                Dim cmd As New SqlClient.SqlCommand

                cmd.Connection = _database.CreateConnection()
                ' The trailing SELECT SCOPE_IDENTITY() makes ExecuteScalar return the identity
                ' created by this INSERT, so the form learns the new fatura_id in the same round
                ' trip.
                cmd.CommandText = "set dateformat dmy insert into tbl_fatura(faturano,durumu,faturatarihi,faturasaati,vadetarihi,sevktarihi,depocikis_id,cari_id,aciklama,faturaislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,
                toplamkdvtutari,geneltoplam) values(@faturano,@durumu,@faturatarihi,@faturasaati,@vadetarihi,@sevktarihi,@depocikis_id,@cari_id,@aciklama,@faturaislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,
                @geneltoplam) select SCOPE_IDENTITY()"
                ' The values are raw control text and SelectedValue. They are converted to the
                ' declared SqlDbType when the command runs, so a blank or malformed field fails at
                ' execution and its message is shown in lbluyari.
                cmd.Parameters.Add("@faturano", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                cmd.Parameters.Add("@durumu", SqlDbType.Char).Value = txt_nva_durumu.Text
                cmd.Parameters.Add("@faturatarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
                cmd.Parameters.Add("@faturasaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                cmd.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                cmd.Parameters.Add("@sevktarihi", SqlDbType.Date).Value = msk_dat_fiilisevktarihi.Text
                cmd.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                cmd.Parameters.Add("@faturaislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text


                Try
                    cmd.Connection.Open()
                    ' SCOPE_IDENTITY comes back as a decimal, so CInt is needed. Writing it to the
                    ' text box switches later saves to the update branch and fires
                    ' txt_int_fatura_id_TextChanged, which reloads the grid.
                    txt_int_fatura_id.Text = CInt(cmd.ExecuteScalar)
                Finally
                    ' Finally closes the connection even when the command throws. The exception
                    ' then goes on to the outer Catch.
                    cmd.Connection.Close()
                End Try
            Else
                lbluyari.Text = ""
                Dim cmd As New SqlClient.SqlCommand

                cmd.Connection = _database.CreateConnection()
                ' Unlike the insert, this update does not write durumu, so an existing row keeps
                ' its stored status.
                cmd.CommandText = "set dateformat dmy update tbl_fatura set faturano=@faturano,faturatarihi=@faturatarihi,faturasaati=@faturasaati,vadetarihi=@vadetarihi,sevktarihi=@sevktarihi,depocikis_id=@depocikis_id,cari_id=@cari_id,aciklama=@aciklama,
                faturaislemturu_id=@faturaislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam where fatura_id=@fatura_id "

                cmd.Parameters.Add("@faturano", SqlDbType.NVarChar).Value = txt_nva_faturano.Text

                cmd.Parameters.Add("@faturatarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
                cmd.Parameters.Add("@faturasaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                cmd.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                cmd.Parameters.Add("@sevktarihi", SqlDbType.Date).Value = msk_dat_fiilisevktarihi.Text
                cmd.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                cmd.Parameters.Add("@faturaislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                cmd.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text


                Try
                    cmd.Connection.Open()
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
    ''' Copies the clicked grid row's stock movement from view_stokhareket into the line entry
    ''' fields. A missing current row or an id with no match throws, and the message goes to
    ''' lbluyari with no fields changed.
    ''' </summary>
    Sub listebilgileriniaktar()
        Try
            Dim ListeSor As String

            Dim ListeId As Integer = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value()

            ListeSor = "set dateformat dmy" + " " + "select * from view_stokhareket where stokhareket_id=" + ListeId.ToString
            _dataTable = _database.oku_tabloya(ListeSor)
            ' Rows(0) throws on an empty result, so the loop below only runs when the id matched.
            ' With a unique id it runs exactly once.
            _dataRow = _dataTable.Rows(0)
            For Each drw As DataRow In _dataTable.Rows
                txt_int_stokhareket_id.Text = drw.Item("stokhareket_id").ToString()
                txt_int_stok_id.Text = drw.Item("stok_id").ToString()
                ddl_int_hareket_id.SelectedValue = drw.Item("hareket_id")
                txt_nva_stokkodu.Text = drw("stokkodu")
                txt_nva_stokadi.Text = drw("stokadi")
                txt_int_miktar.Text = drw("miktar")
                ddl_int_birim_id.SelectedValue = drw("birim_id")
                ddl_int_kdvdahilharic_id.SelectedValue = drw("kdvdahilharic_id")
                txt_mny_birimfiyat.Text = drw("birimfiyat")
                txt_mny_tutar.Text = drw("tutar")
                txt_int_kdv.Text = drw("kdvorani")
                txt_int_iskonto.Text = drw("indirimorani")
            Next
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' Fills the line fields from an order line, then fills the invoice header from that line's
    ''' order. The order's number, date, warehouse, process type and totals are copied into the
    ''' invoice fields.
    ''' </summary>
    Sub listebilgileriniaktarsiparis()
        Try
            Dim ListeSor As String

            Dim ListeId As Integer = dgv_tbl_stokhareket.CurrentRow.Cells("siparisdetay_id").Value()

            ListeSor = "set dateformat dmy" + " " + "select * from view_siparisdetay where siparisdetay_id=" + ListeId.ToString
            _dataTable = _database.oku_tabloya(ListeSor)
            _dataRow = _dataTable.Rows(0)
            For Each drw As DataRow In _dataTable.Rows
                ' -1 in the movement id marks this line as not yet saved as a stock movement, so
                ' it is kept apart from lines loaded by listebilgileriniaktar.
                txt_int_stokhareket_id.Text = "-1"
                txt_int_siparis_id.Text = drw("siparisbaslik_id")
                txt_int_stok_id.Text = drw.Item("stok_id").ToString()

                txt_nva_stokkodu.Text = drw("stokkodu")
                txt_nva_stokadi.Text = drw("stokadi")
                txt_int_miktar.Text = drw("miktar")
                ddl_int_birim_id.SelectedValue = drw("birim_id")
                ddl_int_kdvdahilharic_id.SelectedValue = drw("kdvdahilharic_id")
                txt_mny_birimfiyat.Text = drw("birimfiyat")
                txt_mny_tutar.Text = drw("tutar")
                txt_int_kdv.Text = drw("kdvorani")
                txt_int_iskonto.Text = drw("indirimorani")
            Next
            ' _dataRow still holds the order-line row here, so its siparisbaslik_id picks the
            ' order header. It must be read before _dataTable and _dataRow are replaced with the
            ' header query result.
            ListeSor = "set dateformat dmy" + " " + "select * from view_siparis where siparisbaslik_id=" + _dataRow("siparisbaslik_id").ToString
            _dataTable = _database.oku_tabloya(ListeSor)
            _dataRow = _dataTable.Rows(0)
            For Each drw As DataRow In _dataTable.Rows
                txt_int_siparis_id.Text = drw.Item("siparisbaslik_id")
                txt_int_cari_id.Text = drw.Item("cari_id").ToString()
                txt_nva_faturano.Text = drw.Item("siparisno")
                msk_dat_faturatarihi.Text = drw.Item("siparistarihi")
                ' tarihduzelt is passed the masked box right after the raw order date is written
                ' into it. That order is kept so it works on the copied value.
                _database.tarihduzelt(msk_dat_faturatarihi)
                msk_dat_faturasaati.Text = drw.Item("siparissaati").ToString
                ddl_int_depocikis_id.SelectedValue = drw.Item("depocikis_id")
                ' The order's process type goes into the invoice process type list, and that value
                ' later picks which price the stock lookup uses.
                ddl_int_faturaislemturu_id.SelectedValue = drw.Item("siparisislemturu_id")
                txt_mny_toplamtutar.Text = drw.Item("toplamtutar")
                txt_mny_toplamiskonto.Text = drw.Item("toplamiskonto")
                txt_mny_toplamaratoplam.Text = drw.Item("toplamaratoplam")
                txt_mny_toplamkdvtutari.Text = drw.Item("toplamkdvtutari")
                txt_mny_geneltoplam.Text = drw.Item("geneltoplam")
                txt_nva_aciklama.Text = drw.Item("aciklama")
                txt_int_toplammiktar.Text = drw.Item("toplammiktar")
            Next
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' doldur runs before the Try block, so an exception from it is not caught by this handler.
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
    ''' Clears the form for a new invoice and turns on btnstokekle so lines can be added.
    ''' </summary>
    Private Sub btnyenifatura_Click(sender As Object, e As EventArgs) Handles btnyenifatura.Click
        temizle()
        lbluyari.Text = ""
        btnstokekle.Enabled = True
    End Sub

    ''' <summary>
    ''' Fires on every text change, so each keystroke runs a lookup. Until the text matches a
    ''' barcode, Rows(0) throws on the empty result and the message appears in lbluyari.
    ''' </summary>
    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged

        Try
            Dim sorgu As String
            sorgu = "select * from view_stok where barkod=@barkod"
            dtmalzeme = parametreliokutabloya(sorgu, New SqlClient.SqlParameter("@barkod", SqlDbType.NVarChar) With {.Value = txt_nva_barkod.Text})
            drmalzeme = dtmalzeme.Rows(0)
            If drmalzeme("stok_id") IsNot Nothing Then
                For Each drwmalzeme As DataRow In dtmalzeme.Rows
                    drmalzeme = drwmalzeme
                    ' Writing the stock id fires txt_int_stok_id_TextChanged, which fills code,
                    ' name, VAT, unit and price for the item found.
                    txt_int_stok_id.Text = drmalzeme("stok_id")
                Next
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Loads the stock item whose id is in the box and fills the line fields. The unit price
    ''' depends on the invoice process type.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Try
            Dim sorgu As String
            sorgu = "select * from view_stok where stok_id=@stok_id"
            dtmalzeme = parametreliokutabloya(sorgu, New SqlClient.SqlParameter("@stok_id", SqlDbType.Int) With {.Value = txt_int_stok_id.Text})
            drmalzeme = dtmalzeme.Rows(0)
            If drmalzeme("stok_id") IsNot Nothing Then
                For Each drwmalzeme As DataRow In dtmalzeme.Rows
                    drmalzeme = drwmalzeme
                    txt_nva_stokkodu.Text = drmalzeme("stokkodu")
                    txt_nva_stokadi.Text = drmalzeme("stokadi")
                    txt_nva_barkod.Text = drmalzeme("barkod")
                    txt_int_kdv.Text = drmalzeme("kdv")
                    ddl_int_birim_id.SelectedValue = drmalzeme("birim_id")
                    ' Process type 2 takes alisfiyati and 3 takes satisfiyati. Type 1 clears the
                    ' price for manual entry. Any other value leaves the price as it was. For
                    ' example, with type 3 and an item whose satisfiyati is 12.50, the price box
                    ' shows 12.50.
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
    ''' Rebinds the grid to the movement lines of this document whenever the invoice id changes,
    ''' including right after faturakaydet stores a new id.
    ''' </summary>
    Private Sub txt_int_fatura_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fatura_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim aranacakdeger As String = ""
            ' AND binds tighter than OR, so the filter reads (1=1 AND fis_id=@fis_id) OR
            ' fatura_id=@fatura_id. Rows are listed when they match either the receipt id or the
            ' invoice id.
            aranacakdeger += " or fatura_id=@fatura_id"
            Dim Sorgu As String = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from view_stokhareket where 1=1 and fis_id=@fis_id"
            Sorgu += aranacakdeger
            dgv_tbl_stokhareket.DataSource = parametreliokutabloya(Sorgu, New SqlClient.SqlParameter("@fis_id", SqlDbType.Int) With {.Value = txt_int_fis_id.Text}, New SqlClient.SqlParameter("@fatura_id", SqlDbType.Int) With {.Value = txt_int_fatura_id.Text})
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub dgv_tbl_stokhareket_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellClick
        ' txt_int_siparis_id set to -1 means the invoice is not built from an order, so a clicked
        ' row is read as a stock movement. Otherwise it is read as an order line.
        If txt_int_siparis_id.Text = -1 Then
            listebilgileriniaktar()
        Else
            listebilgileriniaktarsiparis()
        End If

    End Sub
    ''' <summary>
    ''' Refreshes the list form through baslikgoster, shows it, and closes this form.
    ''' </summary>
    Private Sub btnfisliste_Click(sender As Object, e As EventArgs) Handles btnfisliste.Click
        frmlstfaturaliste.baslikgoster()
        frmlstfaturaliste.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rewrites the header row named by txt_int_fatura_id, including the payment columns odeme_id
    ''' and odemeturu_id that faturakaydet does not write. It needs fatura_id to hold the row's real
    ''' id, so it is called after faturakaydet.
    ''' </summary>
    Sub faturaguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlClient.SqlCommand

            cmd.Connection = _database.CreateConnection()
            cmd.CommandText = "set dateformat dmy update tbl_fatura set faturano=@faturano,faturatarihi=@faturatarihi,faturasaati=@faturasaati,vadetarihi=@vadetarihi,sevktarihi=@sevktarihi,depocikis_id=@depocikis_id,cari_id=@cari_id,aciklama=@aciklama,
            faturaislemturu_id=@faturaislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam,odeme_id=@odeme_id,
            odemeturu_id=@odemeturu_id where fatura_id=@fatura_id "

            cmd.Parameters.Add("@faturano", SqlDbType.NVarChar).Value = txt_nva_faturano.Text

            cmd.Parameters.Add("@faturatarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
            cmd.Parameters.Add("@faturasaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
            cmd.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
            cmd.Parameters.Add("@sevktarihi", SqlDbType.Date).Value = msk_dat_fiilisevktarihi.Text
            cmd.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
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
            cmd.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text


            Try
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Points every stock movement belonging to the delivery note in txt_int_irsaliye_id at this
    ''' invoice.
    ''' </summary>
    Sub stokhareketirsaliyeguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlClient.SqlCommand

            cmd.Connection = _database.CreateConnection()
            cmd.CommandText = "set dateformat dmy update tbl_stokhareket set fatura_id=@fatura_id where irsaliye_id=@irsaliye_id"
            cmd.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
            cmd.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = txt_int_irsaliye_id.Text
            Try
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            ' Reached only when the update succeeded, because an exception jumps straight to the
            ' Catch.
            faturaaltbasliklariguncelle()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Save order: faturakaydet makes sure the header row exists and fatura_id is known, then
    ''' faturaguncelle adds the payment fields. A delivery-note link is made only when
    ''' txt_int_irsaliye_id is not -1.
    ''' </summary>
    Private Sub btnfaturaguncelle_Click(sender As Object, e As EventArgs) Handles btnfaturaguncelle.Click
        faturakaydet()
        ' Every save step clears lbluyari first and writes to it only on error, so non-empty text
        ' means faturakaydet failed.
        If lbluyari.Text <> "" Then Exit Sub
        faturaguncelle()
        If txt_int_irsaliye_id.Text <> -1 Then
            stokhareketirsaliyeguncelle()
        End If
        ' A failed faturakaydet leaves its message in lbluyari and keeps the form open. The
        ' later steps catch their own errors, so the form closes even if one of them failed.
        stokhareketguncelle()
        ' The list form is refreshed before it is shown, and this form closes afterwards.
        frmlstfaturaliste.baslikgoster()
        frmlstfaturaliste.Show()
        Me.Close()
    End Sub
End Class
