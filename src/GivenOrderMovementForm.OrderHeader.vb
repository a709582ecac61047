' Form logic that saves an order header to tbl_siparisbaslik, loads a chosen order line and its
' header back into the fields, and fills stock fields from a barcode or stock id. faturakaydet
' inserts when the order id box holds -1 and writes the new identity back into that box; otherwise
' it updates the row with that id. The update button chains faturakaydet, faturaguncelle and
' stokhareketguncelle, then returns to the order list form. Every routine here catches its own
' exceptions and puts the message in lbluyari, so an empty label is the only success signal
' callers can check. The tables and rows in _mainTable, _row, dtmalzeme and drmalzeme are shared
' and are overwritten by each lookup.
Imports System.Data.SqlClient

Partial Public Class frmhrksiparisverilen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the header. The id box text is compared as a number, so "-1" starts an insert and any
    ''' other number an update; text that cannot convert throws and ends up in the Catch.
    ''' </summary>
    Sub faturakaydet()
        Try
            If txt_int_siparis_id.Text = -1 Then

                ' The label is cleared first because btnfaturaguncelle_Click treats any text left
                ' in it after this call as failure.
                lbluyari.Text = ""
                Dim cmd As New SqlCommand
                cmd.Connection = _database.CreateConnection()
                ' SELECT SCOPE_IDENTITY() runs in the same batch as the insert, so ExecuteScalar
                ' returns the identity created by this insert and not one created by another
                ' session.
                cmd.CommandText = "set dateformat dmy insert into tbl_siparisbaslik(siparisno,durumu,siparistarihi,siparissaati,gecerliliktarihi,depogiris_id,cari_id,aciklama,siparisislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,
                toplamkdvtutari,geneltoplam) values(@siparisno,@durumu,@siparistarihi,@siparissaati,@gecerliliktarihi,@depogiris_id,@cari_id,@aciklama,@siparisislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,
                @geneltoplam) select SCOPE_IDENTITY()"
                ' Values are the raw Text of the controls. ADO.NET converts them to the declared
                ' SqlDbType on execution, so an empty or non-numeric total, or a malformed date,
                ' fails there and is reported through the label.
                cmd.Parameters.Add("@siparisno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                cmd.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                cmd.Parameters.Add("@siparistarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
                cmd.Parameters.Add("@siparissaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                cmd.Parameters.Add("@gecerliliktarihi", SqlDbType.Date).Value = msk_dat_gecerliliktarihi.Text
                cmd.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                cmd.Parameters.Add("@siparisislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                ' Using disposes the connection when the block exits, including when the execute
                ' call throws.
                Using cmd.Connection
                    cmd.Connection.Open()
                    ' Storing the new id in the box means a second save of the same form takes the
                    ' update branch instead of inserting a duplicate header.
                    txt_int_siparis_id.Text = CInt(cmd.ExecuteScalar)
                    cmd.Connection.Close()
                End Using
            Else
                lbluyari.Text = ""
                Dim cmd As New SqlCommand
                cmd.Connection = _database.CreateConnection()
                cmd.CommandText = "set dateformat dmy update tbl_siparisbaslik set siparisno=@siparisno,durumu=@durumu,siparistarihi=@siparistarihi,siparissaati=@siparissaati,gecerliliktarihi=@gecerliliktarihi,depogiris_id=@depogiris_id,cari_id=@cari_id,aciklama=@aciklama,
                siparisislemturu_id=@siparisislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam  
                where siparisbaslik_id=@siparisbaslik_id "
                ' The WHERE clause matches on the id box, so an id with no row updates nothing and
                ' raises no error.
                cmd.Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
                cmd.Parameters.Add("@siparisno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
                cmd.Parameters.Add("@durumu", SqlDbType.Char).Value = txt_nva_durumu.Text
                cmd.Parameters.Add("@siparistarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
                cmd.Parameters.Add("@siparissaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
                cmd.Parameters.Add("@gecerliliktarihi", SqlDbType.Date).Value = msk_dat_gecerliliktarihi.Text
                cmd.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                cmd.Parameters.Add("@siparisislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
                cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                Using cmd.Connection
                    cmd.Connection.Open()
                    cmd.ExecuteNonQuery()
                    cmd.Connection.Close()
                End Using
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Loads the grid's current line into the item fields, then its header into the header fields.
    ''' The first query must run first, because its row supplies siparisbaslik_id for the second.
    ''' </summary>
    Sub listebilgileriniaktar()
        Try

            Dim id As Integer
            Dim sorgu As String

            ' A missing current row or a null cell throws here and is shown in the label. The
            ' value is held as an Integer, so only digits reach the concatenated query.
            id = dgv_tbl_stokhareket.CurrentRow.Cells("siparisdetay_id").Value
            sorgu = "set dateformat dmy select * from view_siparisdetay where siparisdetay_id=" & id
            _mainTable = _database.oku_tabloya(sorgu)
            ' An empty result makes Rows(0) throw, which leaves the fields as they were before the
            ' click.
            _row = _mainTable.Rows(0)

            For Each satir As DataRow In _mainTable.Rows
                ' Columns read with .ToString give an empty string for DBNull. The others are
                ' converted implicitly, so a DBNull there throws and stops the fill at that field,
                ' leaving earlier fields already set.
                txt_int_stokhareket_id.Text = satir("siparisdetay_id").ToString
                txt_int_siparis_id.Text = satir("siparisbaslik_id")
                txt_int_stok_id.Text = satir("stok_id").ToString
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

            ' The header id is taken from _row before _mainTable and _row are replaced by the
            ' header query.
            sorgu = "set dateformat dmy select * from view_siparisbaslik where siparisbaslik_id=" & _row("siparisbaslik_id").ToString
            _mainTable = _database.oku_tabloya(sorgu)
            _row = _mainTable.Rows(0)


            For Each satir As DataRow In _mainTable.Rows
                txt_int_siparis_id.Text = satir("siparisbaslik_id")
                txt_int_cari_id.Text = satir("cari_id").ToString
                txt_nva_faturano.Text = satir("siparisno")
                msk_dat_faturatarihi.Text = satir("siparistarihi")
                _database.tarihduzelt(msk_dat_faturatarihi)
                msk_dat_faturasaati.Text = satir("siparissaati").ToString
                msk_dat_gecerliliktarihi.Text = satir("gecerliliktarihi")
                _database.tarihduzelt(msk_dat_gecerliliktarihi)
                ddl_int_depogiris_id.SelectedValue = satir("depogiris_id")
                ddl_int_faturaislemturu_id.SelectedValue = satir("siparisislemturu_id")
                txt_mny_toplamtutar.Text = satir("toplamtutar")
                txt_mny_toplamiskonto.Text = satir("toplamiskonto")
                txt_mny_toplamaratoplam.Text = satir("toplamaratoplam")
                txt_mny_toplamkdvtutari.Text = satir("toplamkdvtutari")
                txt_mny_geneltoplam.Text = satir("geneltoplam")
                txt_nva_aciklama.Text = satir("aciklama")
                txt_int_toplammiktar.Text = satir("toplammiktar")
            Next


        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' doldur runs outside the Try, so an exception from it is not caught by this handler.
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
    ''' Resets the form for a new order and enables btnstokekle again.
    ''' </summary>
    Private Sub btnyenifatura_Click(sender As Object, e As EventArgs) Handles btnyenifatura.Click
        temizle()
        lbluyari.Text = ""
        btnstokekle.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs on every keystroke. A matching barcode sets the stock id box, whose handler fills the
    ''' rest of the item. While the text matches nothing, Rows(0) throws and the label shows that
    ''' message.
    ''' </summary>
    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged
        Try
            Dim sorgu As String
            sorgu = "select * from view_stok where barkod=@barkod"
            Dim cmd As New SqlCommand(sorgu, _database.CreateConnection())
            cmd.Parameters.AddWithValue("@barkod", txt_nva_barkod.Text)
            dtmalzeme = New DataTable
            Dim da As New SqlDataAdapter(cmd)
            ' Fill opens and closes the connection itself when it is not already open.
            da.Fill(dtmalzeme)
            drmalzeme = dtmalzeme.Rows(0)
            If drmalzeme("stok_id") IsNot Nothing Then
                ' The field drmalzeme is reused as the loop variable, so with several matching
                ' rows the last one sets the stock id.
                For Each drmalzeme In dtmalzeme.Rows
                    txt_int_stok_id.Text = drmalzeme("stok_id")
                Next
            End If


        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Fills the item fields for the stock id in the box. It also writes the barcode box, which
    ''' fires the barcode handler. That handler sets the same stock id, and because the text does
    ''' not change, no further TextChanged event follows, so the two handlers do not loop.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Try
            Dim sorgu As String
            sorgu = "select * from view_stok where stok_id=@stok_id"
            Dim cmd As New SqlCommand(sorgu, _database.CreateConnection())
            ' Empty or non-numeric text fails when Fill converts the parameter, and the message
            ' goes to the label.
            cmd.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
            dtmalzeme = New DataTable
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dtmalzeme)
            drmalzeme = dtmalzeme.Rows(0)
            If drmalzeme("stok_id") IsNot Nothing Then
                For Each drmalzeme In dtmalzeme.Rows
                    txt_nva_stokkodu.Text = drmalzeme("stokkodu")
                    txt_nva_stokadi.Text = drmalzeme("stokadi")
                    txt_nva_barkod.Text = drmalzeme("barkod")
                    txt_int_kdv.Text = drmalzeme("kdv")
                    ddl_int_birim_id.SelectedValue = drmalzeme("birim_id")
                    ' The unit price depends on the transaction type. For 3 it is the purchase
                    ' price column and for 2 the sale price column. For 1 it is blanked, and for
                    ' any other value it stays unchanged.
                    Select Case ddl_int_faturaislemturu_id.SelectedValue
                        Case 3
                            txt_mny_birimfiyat.Text = drmalzeme("alisfiyati")
                        Case 2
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

    Private Sub txt_int_fatura_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fatura_id.TextChanged

    End Sub

    ''' <summary>
    ''' A click on any cell, not only a row header, reloads the current line and header into the
    ''' form.
    ''' </summary>
    Private Sub dgv_tbl_stokhareket_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellClick
        listebilgileriniaktar()
    End Sub

    ''' <summary>
    ''' The list form's header list is refreshed before it is shown, then this form closes.
    ''' </summary>
    Private Sub btnfisliste_Click(sender As Object, e As EventArgs) Handles btnfisliste.Click
        frmlstsiparisliste.baslikgoster()
        frmlstsiparisliste.Show()
        Close()
    End Sub

    ''' <summary>
    ''' Runs the same header update as faturakaydet's update branch, but without the -1 check. After
    ''' an insert the id box already holds the new identity, so this updates the row just created.
    ''' </summary>
    Sub faturaguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = _database.CreateConnection()
            cmd.CommandText = "set dateformat dmy update tbl_siparisbaslik set siparisno=@siparisno,durumu=@durumu,siparistarihi=@siparistarihi,siparissaati=@siparissaati,gecerliliktarihi=@gecerliliktarihi,depogiris_id=@depogiris_id,cari_id=@cari_id,aciklama=@aciklama,
                siparisislemturu_id=@siparisislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam 
                where siparisbaslik_id=@siparisbaslik_id "
            cmd.Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = txt_int_siparis_id.Text
            cmd.Parameters.Add("@siparisno", SqlDbType.NVarChar).Value = txt_nva_faturano.Text
            cmd.Parameters.Add("@durumu", SqlDbType.Char).Value = txt_nva_durumu.Text
            cmd.Parameters.Add("@siparistarihi", SqlDbType.Date).Value = msk_dat_faturatarihi.Text
            cmd.Parameters.Add("@siparissaati", SqlDbType.Time).Value = msk_dat_faturasaati.Text
            cmd.Parameters.Add("@gecerliliktarihi", SqlDbType.Date).Value = msk_dat_gecerliliktarihi.Text
            cmd.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
            cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
            cmd.Parameters.Add("@siparisislemturu_id", SqlDbType.Int).Value = ddl_int_faturaislemturu_id.SelectedValue
            cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
            cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
            cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
            cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
            cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
            cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
            Using cmd.Connection
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
            End Using
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Stops only if faturakaydet left a message. Errors from faturaguncelle or stokhareketguncelle
    ''' only set the label, which is not checked again before the form closes.
    ''' </summary>
    Private Sub btnfaturaguncelle_Click(sender As Object, e As EventArgs) Handles btnfaturaguncelle.Click
        faturakaydet()
        If lbluyari.Text <> "" Then Exit Sub
        faturaguncelle()
        stokhareketguncelle()
        frmlstsiparisliste.baslikgoster()
        frmlstsiparisliste.Show()
        Close()
    End Sub

    ''' <summary>
    ''' Returns the next receipt number for kasaislemturu_id 2. For example, a maximum of 41 gives
    ''' 42, and no matching rows gives 1. When an exception is caught, no value is returned, so the
    ''' caller gets Nothing.
    ''' </summary>
    Function tahsilatmakbuznoolustur()
        Dim tahsilatmakbuzno As Double = 1
        Try
            Dim sorgu As String
            ' An aggregate without GROUP BY always returns one row, so Rows(0) exists. MAX yields
            ' NULL when no rows match, which is why DBNull is tested next.
            sorgu = "select max(makbuzno) as makbuzno from tbl_kasahareket where kasaislemturu_id=2"
            _mainTable = _database.oku_tabloya(sorgu)
            _row = _mainTable.Rows(0)
            If IsDBNull(_row("makbuzno")) = False Then

                For Each satir As DataRow In _mainTable.Rows
                    ' The query returns a single row, so this loop runs once. The value is read as
                    ' Double before adding 1.
                    tahsilatmakbuzno = CDbl(satir("makbuzno")) + 1
                Next
            End If
            Return tahsilatmakbuzno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If
        End Try
    End Function
End Class
