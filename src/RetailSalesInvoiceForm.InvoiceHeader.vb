' Saves the header row of tbl_fatura from the form's controls, and fills the line-entry controls
' from the grid's current row: either a movement from view_stokhareket, or an order line from
' view_siparisdetay with its header from view_siparis. Text boxes hold the state, with -1 in
' txt_int_fatura_id, txt_int_siparis_id or txt_int_irsaliye_id marking "none". Writing
' txt_int_fatura_id or txt_int_stok_id sets off their TextChanged handlers, which reload the grid
' or the stock fields. The save button runs faturakaydet first and stops unless faturakaydedildi
' comes back True. Errors are shown in lbluyari rather than thrown.
Imports System.Data.SqlClient
Partial Public Class frmhrkfaturaperakendesatis
    Inherits Form

    ''' <summary>
    ''' Set only by faturakaydet: False at entry and True after its insert or update completes.
    ''' btnfaturaguncelle_Click reads it to decide whether to run the remaining save steps.
    ''' </summary>
    Private faturakaydedildi As Boolean

    ''' <summary>
    ''' Inserts a new tbl_fatura row when txt_int_fatura_id holds -1, otherwise updates the row with
    ''' that id. Both branches bind the same header controls as parameters.
    ''' </summary>
    Sub faturakaydet()
        ' Reset first, so any exception before the end of the Try leaves the flag False for the
        ' caller.
        faturakaydedildi = False
        Try

            ' The text is converted to a number for this comparison, so an empty or non-numeric
            ' box raises here and the message ends up in lbluyari.
            If txt_int_fatura_id.Text = -1 Then
                lbluyari.Text = ""
                Dim komut As New SqlClient.SqlCommand
                komut.Connection = _database.CreateConnection()
                ' set dateformat dmy makes the server read date strings as day-month-year. The
                ' trailing select SCOPE_IDENTITY() in the same batch returns the identity value
                ' created by this insert, which ExecuteScalar picks up. durumu is written only on
                ' insert; the update branch leaves it unchanged.
                komut.CommandText = "set dateformat dmy insert into tbl_fatura(faturano,durumu,faturatarihi,faturasaati,sevktarihi,vadetarihi,depocikis_id,cari_id,aciklama,faturaislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,
                toplamkdvtutari,geneltoplam) values(@faturano,@durumu,@faturatarihi,@faturasaati,@sevktarihi,@vadetarihi,@depocikis_id,@cari_id,@aciklama,@faturaislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,
                @geneltoplam) select SCOPE_IDENTITY()"
                komut.Parameters.Add("@faturano", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                komut.Parameters.Add("@durumu", SqlDbType.Char).Value = txt_nva_durumu.Text
                ' Values are the raw control texts. They are converted to the declared SqlDbType
                ' when the command runs, so a text that does not convert raises and is reported in
                ' lbluyari.
                komut.Parameters.Add("@faturatarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
                komut.Parameters.Add("@faturasaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                komut.Parameters.Add("@sevktarihi", SqlDbType.Date).Value = msk_dat_fiilisevktarihi.Text
                komut.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                komut.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komut.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                komut.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                komut.Parameters.Add("@faturaislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                komut.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                komut.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                komut.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                komut.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                komut.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                komut.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                komut.Connection.Open()
                Try
                    ' Writing the new id back does two things: it fires
                    ' txt_int_fatura_id_TextChanged, which reloads the grid, and it makes the next
                    ' save take the update branch instead of inserting a second row.
                    txt_int_fatura_id.Text = CInt(komut.ExecuteScalar)
                Finally
                    ' The connection closes even when the statement throws, and the exception
                    ' still reaches the outer Catch.
                    komut.Connection.Close()
                End Try
            Else
                lbluyari.Text = ""
                Dim komut As New SqlClient.SqlCommand
                komut.Connection = _database.CreateConnection()
                komut.CommandText = "set dateformat dmy update tbl_fatura set faturano=@faturano,faturatarihi=@faturatarihi,faturasaati=@faturasaati,sevktarihi=@sevktarihi,vadetarihi=@vadetarihi,depocikis_id=@depocikis_id,cari_id=@cari_id,aciklama=@aciklama,
                faturaislemturu_id=@faturaislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam where fatura_id=@fatura_id "
                komut.Parameters.Add("@faturano", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                komut.Parameters.Add("@faturatarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
                komut.Parameters.Add("@faturasaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                komut.Parameters.Add("@sevktarihi", SqlDbType.Date).Value = msk_dat_fiilisevktarihi.Text
                komut.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                komut.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komut.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                komut.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                komut.Parameters.Add("@faturaislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                komut.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                komut.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                komut.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                komut.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                komut.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                komut.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                ' The row to update is identified only by the id currently in the box.
                komut.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
                komut.Connection.Open()
                Try
                    komut.ExecuteNonQuery()
                Finally
                    komut.Connection.Close()
                End Try
            End If
            ' Reached only when neither branch raised.
            faturakaydedildi = True
        Catch ex As Exception
            ' Errors appear in lbluyari and are not passed to the caller.
            ' btnfaturaguncelle_Click stops when faturakaydedildi stays False.
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Fills the line-entry controls from the grid's current row by looking up its stokhareket_id
    ''' in view_stokhareket. If the grid has no current row or the lookup returns nothing, the
    ''' exception is shown in lbluyari and the controls are left unchanged.
    ''' </summary>
    Sub listebilgileriniaktar()
        Try
            Dim stokhareket_id As Integer = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            Dim sorgu As String = "set dateformat dmy select * from view_stokhareket where stokhareket_id=" & stokhareket_id
            _dataTable = _database.oku_tabloya(sorgu)
            _dataRow = _dataTable.Rows(0)
            For Each dr As DataRow In _dataTable.Rows
                txt_int_stokhareket_id.Text = dr.Item("stokhareket_id").ToString
                ' The stok_id must be set before the lines below. Changing it fires
                ' txt_int_stok_id_TextChanged, which fills code, name, VAT, unit and price from
                ' view_stok. The following assignments then replace those values with the ones
                ' stored on the movement.
                txt_int_stok_id.Text = dr.Item("stok_id").ToString
                ddl_int_hareket_id.SelectedValue = dr.Item("hareket_id")
                txt_nva_stokkodu.Text = dr.Item("stokkodu")
                txt_nva_stokadi.Text = dr.Item("stokadi")
                txt_int_miktar.Text = dr.Item("miktar")
                ddl_int_birim_id.SelectedValue = dr.Item("birim_id")
                ddl_int_kdvdahilharic_id.SelectedValue = dr.Item("kdvdahilharic_id")
                txt_mny_birimfiyat.Text = dr.Item("birimfiyat")
                txt_mny_tutar.Text = dr.Item("tutar")
                txt_int_kdv.Text = dr.Item("kdvorani")
                txt_int_iskonto.Text = dr.Item("indirimorani")

            Next
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub
    ''' <summary>
    ''' Does the same for an order line: first the detail row from view_siparisdetay, then its
    ''' header from view_siparis, which fills the header controls.
    ''' </summary>
    Sub listebilgileriniaktarsiparis()
        Try
            Dim siparisdetay_id As Integer = dgv_tbl_stokhareket.CurrentRow.Cells("siparisdetay_id").Value
            Dim sorgu As String = "set dateformat dmy select * from view_siparisdetay where siparisdetay_id=" & siparisdetay_id
            _dataTable = _database.oku_tabloya(sorgu)
            _dataRow = _dataTable.Rows(0)
            For Each dr As DataRow In _dataTable.Rows
                ' An order line is not a stock movement, so the movement id box gets -1 and a
                ' save inserts a new movement.
                txt_int_stokhareket_id.Text = "-1"
                txt_int_siparis_id.Text = dr.Item("siparisbaslik_id")
                ' As in listebilgileriniaktar, setting the stock id fires the stock lookup, and
                ' the order line's own values overwrite it on the following lines.
                txt_int_stok_id.Text = dr.Item("stok_id").ToString
                txt_nva_stokkodu.Text = dr.Item("stokkodu")
                txt_nva_stokadi.Text = dr.Item("stokadi")
                txt_int_miktar.Text = dr.Item("miktar")
                ddl_int_birim_id.SelectedValue = dr.Item("birim_id")
                ddl_int_kdvdahilharic_id.SelectedValue = dr.Item("kdvdahilharic_id")
                txt_mny_birimfiyat.Text = dr.Item("birimfiyat")
                txt_mny_tutar.Text = dr.Item("tutar")
                txt_int_kdv.Text = dr.Item("kdvorani")
                txt_int_iskonto.Text = dr.Item("indirimorani")
            Next
            ' _dataRow still holds the first detail row from the query above, so its
            ' siparisbaslik_id selects the matching order header.
            sorgu = "set dateformat dmy select * from view_siparis where siparisbaslik_id=" & _dataRow.Item("siparisbaslik_id").ToString
            _dataTable = _database.oku_tabloya(sorgu)
            _dataRow = _dataTable.Rows(0)
            For Each dr As DataRow In _dataTable.Rows
                txt_int_siparis_id.Text = dr.Item("siparisbaslik_id")
                txt_int_cari_id.Text = dr.Item("cari_id").ToString
                ' The order number, dates and totals are copied into the header controls, so a
                ' later save stores them in tbl_fatura.
                txt_nva_faturano.Text = dr.Item("siparisno")
                msk_dat_faturatarihi.Text = dr.Item("siparistarihi")
                ' tarihduzelt is applied right after each date is assigned to its masked box.
                _database.tarihduzelt(msk_dat_faturatarihi)
                msk_dat_faturasaati.Text = dr.Item("siparissaati").ToString
                msk_dat_fiilisevktarihi.Text = dr.Item("sevktarihi")
                _database.tarihduzelt(msk_dat_fiilisevktarihi)
                ddl_int_depocikis_id.SelectedValue = dr.Item("depocikis_id")
                ' The order's siparisislemturu_id is used as the selection of the faturaislemturu
                ' combo, and that selection later decides which price txt_int_stok_id_TextChanged
                ' loads.
                ddl_int_faturaislemturu_id.SelectedValue = dr.Item("siparisislemturu_id")
                txt_mny_toplamtutar.Text = dr.Item("toplamtutar")
                txt_mny_toplamiskonto.Text = dr.Item("toplamiskonto")
                txt_mny_toplamaratoplam.Text = dr.Item("toplamaratoplam")
                txt_mny_toplamkdvtutari.Text = dr.Item("toplamkdvtutari")
                txt_mny_geneltoplam.Text = dr.Item("geneltoplam")
                txt_nva_aciklama.Text = dr.Item("aciklama")
                txt_int_toplammiktar.Text = dr.Item("toplammiktar")

            Next
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub
    Private Sub frmhrkalisfaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' doldur runs before the selections below, so the fixed ids are applied after it has run.
        doldur()
        ddl_int_kdvdahilharic_id.SelectedValue = 2
        ddl_int_depocikis_id.SelectedValue = 2
        txt_nva_barkod.Focus()
        ddl_int_odemeturu.SelectedValue = 3
        ddl_int_odeme.SelectedValue = 3
        Try
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub btnyenifatura_Click(sender As Object, e As EventArgs) Handles btnyenifatura.Click
        ' temizle runs before a number is generated, and the generated number is placed in the
        ' cleared box.
        temizle()
        txt_nva_faturano.Text = faturanoolustur()
        lbluyari.Text = ""
        btnstokekle.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on every keystroke. CLng raises on empty or non-numeric text, and a barcode with no
    ''' match raises at Rows(0). Both cases only update lbluyari. A match writes stok_id, which
    ''' starts the stock lookup below.
    ''' </summary>
    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged
        Try
            Dim sorgu As String = "select * from view_stok where barkod=" & CLng(txt_nva_barkod.Text)
            dtmalzeme = _database.oku_tabloya(sorgu)
            drmalzeme = dtmalzeme.Rows(0)
            If drmalzeme.Item("stok_id") IsNot Nothing Then
                For Each drmalzeme In dtmalzeme.Rows
                    txt_int_stok_id.Text = drmalzeme("stok_id")
                Next
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub

    ''' <summary>
    ''' Loads stock details for the id in txt_int_stok_id. The unit price depends on
    ''' ddl_int_faturaislemturu_id: 2 takes alisfiyati, 3 takes satisfiyati, 1 clears the price, and
    ''' any other value leaves the price as it was.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Try
            If txt_int_stok_id.Text <> "" Then
                Dim sorgu As String = "select * from view_stok where stok_id=" & CInt(txt_int_stok_id.Text)
                dtmalzeme = _database.oku_tabloya(sorgu)
                drmalzeme = dtmalzeme.Rows(0)
                If drmalzeme.Item("stok_id") IsNot Nothing Then
                    For Each drmalzeme In dtmalzeme.Rows
                        txt_nva_stokkodu.Text = drmalzeme("stokkodu")
                        txt_nva_stokadi.Text = drmalzeme("stokadi")
                        ' Writing the barcode re-enters txt_nva_barkod_TextChanged, which writes
                        ' back the same stok_id. An unchanged text raises no new TextChanged, so
                        ' the loop stops there.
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
    ''' Reloads the grid with movement rows tied to the current fis id or invoice id.
    ''' </summary>
    Private Sub txt_int_fatura_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fatura_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim arama As String = ""
            arama += " or fatura_id=" & CInt(txt_int_fatura_id.Text) & ""
            ' AND binds tighter than OR. With fis 5 and invoice 12, the filter "1=1 and fis_id= 5
            ' or fatura_id=12" returns rows with fis_id 5 or with fatura_id 12. If the fis box is
            ' empty, CInt raises and the grid keeps its old rows.
            Dim sorgu As String = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar" & " " & "from view_stokhareket where 1=1 and fis_id= " & CInt(txt_int_fis_id.Text) & arama
            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(sorgu)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub dgv_tbl_stokhareket_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellClick
        ' -1 in the order id box means the grid shows stock movements; any other value means it
        ' shows order lines.
        If txt_int_siparis_id.Text = -1 Then
            listebilgileriniaktar()
        Else
            listebilgileriniaktarsiparis()
        End If

    End Sub
    Private Sub btnfisliste_Click(sender As Object, e As EventArgs) Handles btnfisliste.Click
        ' baslikgoster is called before Show, then this form closes.
        frmlstfaturaliste.baslikgoster()
        frmlstfaturaliste.Show()
        Close()
    End Sub
    ''' <summary>
    ''' Repeats the update branch of faturakaydet and also writes odeme_id and odemeturu_id from the
    ''' payment combos. It relies on faturakaydet having already put a real id in txt_int_fatura_id.
    ''' </summary>
    Sub faturaguncelle()

        Try
            lbluyari.Text = ""
            Dim komut As New SqlClient.SqlCommand
            komut.Connection = _database.CreateConnection()
            komut.CommandText = "set dateformat dmy update tbl_fatura set faturano=@faturano,faturatarihi=@faturatarihi,faturasaati=@faturasaati,sevktarihi=@sevktarihi,vadetarihi=@vadetarihi,depocikis_id=@depocikis_id,cari_id=@cari_id,aciklama=@aciklama,
            faturaislemturu_id=@faturaislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam,odeme_id=@odeme_id,
            odemeturu_id=@odemeturu_id where fatura_id=@fatura_id "
            komut.Parameters.Add("@faturano", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
            komut.Parameters.Add("@faturatarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
            komut.Parameters.Add("@faturasaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
            komut.Parameters.Add("@sevktarihi", SqlDbType.Date).Value = msk_dat_fiilisevktarihi.Text
            komut.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
            komut.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
            komut.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            komut.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
            komut.Parameters.Add("@faturaislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
            komut.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
            komut.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
            komut.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
            komut.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
            komut.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
            komut.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
            komut.Parameters.Add("@odeme_id", SqlDbType.Int).Value = ddl_int_odeme.SelectedValue
            komut.Parameters.Add("@odemeturu_id", SqlDbType.Int).Value = ddl_int_odemeturu.SelectedValue
            komut.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
            komut.Connection.Open()
            Try
                komut.ExecuteNonQuery()
            Finally
                komut.Connection.Close()
            End Try
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Stamps the current invoice id onto every tbl_stokhareket row that carries the id in
    ''' txt_int_irsaliye_id.
    ''' </summary>
    Sub stokhareketirsaliyeguncelle()

        Try
            lbluyari.Text = ""
            Dim komut As New SqlClient.SqlCommand
            komut.Connection = _database.CreateConnection()
            komut.CommandText = "set dateformat dmy update tbl_stokhareket set fatura_id=@fatura_id where irsaliye_id=@irsaliye_id"
            komut.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
            komut.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = txt_int_irsaliye_id.Text
            komut.Connection.Open()
            Try
                komut.ExecuteNonQuery()
            Finally
                komut.Connection.Close()
            End Try
            ' Runs only after the update succeeded, because an exception jumps straight to the
            ' Catch.
            faturaaltbasliklariguncelle()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Order matters: faturakaydet creates or updates the row and provides the id that every later
    ''' step writes. If it fails, nothing else runs.
    ''' </summary>
    Private Sub btnfaturaguncelle_Click(sender As Object, e As EventArgs) Handles btnfaturaguncelle.Click
        faturakaydet()
        If Not faturakaydedildi Then
            Return
        End If
        faturaguncelle()
        ' The movements are linked only when a value other than -1 is in the irsaliye box.
        If txt_int_irsaliye_id.Text <> -1 Then
            stokhareketirsaliyeguncelle()
        End If
        stokhareketguncelle()
        ' This message shows even when a later step failed, because those steps report
        ' errors only in lbluyari.
        MessageBox.Show("Fatura Kaydedildi")
        txt_nva_barkod.Focus()
    End Sub
    ''' <summary>
    ''' Returns max(makbuzno) + 1 for tbl_kasahareket rows with kasaislemturu_id 2, or 1 when there
    ''' are none and the max is NULL. For example, a max of 41 gives 42. The value is a Double
    ''' returned as Object. On a failed query the message goes to lbluyari and the function returns
    ''' Nothing.
    ''' </summary>
    Public Function tahsilatmakbuznoolustur()
        Try
            Dim sorgu As String
            Dim sonkayit As Double = 1
            sorgu = "select max(makbuzno) as makbuzno from tbl_kasahareket where kasaislemturu_id=2"
            _dataTable = _database.oku_tabloya(sorgu)
            _dataRow = _dataTable.Rows(0)
            If IsDBNull(_dataRow("makbuzno")) = False Then
                For Each dr As DataRow In _dataTable.Rows
                    sonkayit = CDbl(dr("makbuzno")) + 1
                Next
            End If

            Return sonkayit
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Function
    ''' <summary>
    ''' Same rule applied to tbl_bankahesaphareket rows with bankaislemturu_id 2: NULL max gives 1,
    ''' otherwise max + 1.
    ''' </summary>
    Public Function bankatahsilatmakbuznoolustur()
        Try
            Dim sorgu As String
            Dim sonkayit As Double = 1
            sorgu = "select max(makbuzno) as makbuzno from tbl_bankahesaphareket where bankaislemturu_id=2"
            _dataTable = _database.oku_tabloya(sorgu)
            _dataRow = _dataTable.Rows(0)
            If IsDBNull(_dataRow("makbuzno")) = False Then
                For Each dr As DataRow In _dataTable.Rows
                    sonkayit = CDbl(dr("makbuzno")) + 1
                Next
            End If

            Return sonkayit
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Function
    ''' <summary>
    ''' Same rule applied to tbl_carihareket rows with cariislemturu_id 2.
    ''' </summary>
    Public Function caritahsilatmakbuznoolustur()
        Try
            Dim sorgu As String
            Dim sonkayit As Double = 1
            sorgu = "select max(makbuzno) as makbuzno from tbl_carihareket where cariislemturu_id=2"
            _dataTable = _database.oku_tabloya(sorgu)
            _dataRow = _dataTable.Rows(0)
            If IsDBNull(_dataRow("makbuzno")) = False Then
                For Each dr As DataRow In _dataTable.Rows
                    sonkayit = CDbl(dr("makbuzno")) + 1
                Next
            End If

            Return sonkayit
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Function
End Class
