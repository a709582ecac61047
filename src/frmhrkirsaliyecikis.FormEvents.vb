' Handles the events of the outbound waybill form. It adds and removes stock lines, saves the
' waybill header, looks up customers and stock by id or barcode, and turns the selected waybill
' into a sales invoice. Most methods share the class-level sql, dt and dr fields and read through
' _database.oku_tabloya, so each query overwrites whatever a previous step left in them. Line
' edits follow a fixed order: save the header, change the line, set txt_int_stokhareket_id back to
' -1, save the header again, then redraw the grid and the list form. Most methods catch their own
' errors and show the exception text on MessageLabel or lbluyari instead of throwing.
Imports System.Data.SqlClient
Partial Public Class frmhrkirsaliyecikis
    Inherits Form


    ''' <summary>
    ''' The header is saved first. If txt_int_irsaliye_id still reads -1 after stokfiskaydet, no
    ''' line is added. After stokfisdetayekle, any text in lbluyari stops the sequence. Otherwise
    ''' the line id goes back to -1, the same value the new-line button sets, and the header is
    ''' saved a second time before the line grid and frmlststokfisleri are redrawn.
    ''' </summary>
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click
        If verikontrol() = True Then
            stokfiskaydet()
            If txt_int_irsaliye_id.Text = -1 Then Exit Sub
            stokfisdetayekle()
            If lbluyari.Text <> "" Then Exit Sub
            txt_int_stokhareket_id.Text = -1
            stokfiskaydet()
            stokfisdetaygöster()
            frmlststokfisleri.baslikgoster()
        End If
    End Sub
    ''' <summary>
    ''' Returns the next receipt number for cash movements of kasaislemturu_id 2, which is the
    ''' largest makbuzno plus one. MAX without GROUP BY always yields exactly one row, so Rows(0)
    ''' exists even for an empty table; its NULL keeps the default of 1. Example: a highest receipt
    ''' of 57 gives 58, and no matching rows gives 1. The loop walks only that single aggregate row.
    ''' </summary>
    Function odememakbuznoolustur()
        Dim fisnosonuc As Double = 1

        Try
            Dim sql As String = "select max(makbuzno) as makbuzno from tbl_kasahareket where kasaislemturu_id=2"
            dt = _database.oku_tabloya(sql)
            dr = dt.Rows(0)
            If IsDBNull(dr("makbuzno")) = False Then
                For Each dr As DataRow In dt.Rows
                    fisnosonuc = CDbl(dr("makbuzno")) + 1
                Next
            End If
            odememakbuznoolustur = fisnosonuc
        Catch ex As Exception
            MessageLabel.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
        End Try
    End Function
    ''' <summary>
    ''' Same rule as odememakbuznoolustur, applied to tbl_bankahesaphareket with bankaislemturu_id
    ''' 2. Here the exception text goes to lbluyari instead of MessageLabel.
    ''' </summary>
    Function bankaodememakbuznoolustur()
        Dim fisnosonuc As Double = 1

        Try
            Dim sql As String = "select max(makbuzno) as makbuzno from tbl_bankahesaphareket where bankaislemturu_id=2"
            dt = _database.oku_tabloya(sql)
            dr = dt.Rows(0)
            If IsDBNull(dr("makbuzno")) = False Then
                For Each dr As DataRow In dt.Rows
                    fisnosonuc = CDbl(dr("makbuzno")) + 1
                Next
            End If
            bankaodememakbuznoolustur = fisnosonuc
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
        End Try

    End Function
    ''' <summary>
    ''' Same max-plus-one rule over tbl_carihareket with cariislemturu_id 2. Example: a highest
    ''' makbuzno of 9 returns 10. Errors are shown on lbluyari.
    ''' </summary>
    Function cariodememakbuznoolustur()
        Dim fisnosonuc As Double = 1

        Try
            Dim sql As String = "select max(makbuzno) as makbuzno from tbl_carihareket where cariislemturu_id=2"
            dt = _database.oku_tabloya(sql)
            dr = dt.Rows(0)
            If IsDBNull(dr("makbuzno")) = False Then
                For Each dr As DataRow In dt.Rows
                    fisnosonuc = CDbl(dr("makbuzno")) + 1
                Next
            End If
            cariodememakbuznoolustur = fisnosonuc
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
        End Try
    End Function
    ''' <summary>
    ''' Opens frmhrkfaturasatis filled from the waybill on the selected grid row. It then marks that
    ''' waybill, and any order linked to its first stock line, with status "F", and closes this
    ''' form. Any exception along the way leaves this form open and shows the message on
    ''' MessageLabel.
    ''' </summary>
    Sub faturayaaktar()
        Try
            Dim irsaliye_id As Integer
            Dim fatura_id As Integer
            ' The waybill id comes from the current grid row. With no row selected this throws,
            ' and the outer catch reports it.
            irsaliye_id = dgv_tbl_stokhareket.CurrentRow.Cells.Item("irsaliye_id").Value
            Call frmhrkfaturasatis.Show()

            ' A DBNull fatura_id means no invoice exists yet. The invoice form gets fatura_id -1,
            ' today's date and time passed through tarihduzelt, a new number from its own
            ' faturanoolustur, and the totals copied from the waybill header row. Payment and
            ' payment type default to 2.
            If IsDBNull(dgv_tbl_stokhareket.CurrentRow.Cells.Item("fatura_id").Value) = True Then
                fatura_id = -1
                frmhrkfaturasatis.msk_dat_faturatarihi.Text = Now.ToShortDateString
                Call _database.tarihduzelt(frmhrkfaturasatis.msk_dat_faturatarihi)
                frmhrkfaturasatis.msk_dat_faturasaati.Text = Now.ToLongTimeString
                frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
                Call _database.tarihduzelt(frmhrkfaturasatis.msk_dat_fiilisevktarihi)
                frmhrkfaturasatis.msk_dat_vadetarihi.Text = Now.ToShortDateString
                Call _database.tarihduzelt(frmhrkfaturasatis.msk_dat_vadetarihi)




                sql = "select * from tbl_irsaliye where irsaliye_id=" + irsaliye_id.ToString
                dt = _database.oku_tabloya(sql)
                dr = dt.Rows(0)
                frmhrkfaturasatis.txt_int_irsaliye_id.Text = irsaliye_id
                frmhrkfaturasatis.txt_int_fatura_id.Text = fatura_id
                frmhrkfaturasatis.txt_nva_faturano.Text = frmhrkfaturasatis.faturanoolustur()
                frmhrkfaturasatis.txt_int_cari_id.Text = dr("cari_id")
                frmhrkfaturasatis.txt_nva_aciklama.Text = dr("aciklama")
                frmhrkfaturasatis.txt_int_toplammiktar.Text = dr("toplammiktar")
                frmhrkfaturasatis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                frmhrkfaturasatis.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                frmhrkfaturasatis.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                frmhrkfaturasatis.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                frmhrkfaturasatis.txt_mny_geneltoplam.Text = dr("geneltoplam")
                frmhrkfaturasatis.ddl_int_odeme.SelectedValue = 2
                frmhrkfaturasatis.ddl_int_odemeturu.SelectedValue = 2
                frmhrkfaturasatis.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")


            Else
                ' An invoice already exists, so the saved invoice row fills the form instead,
                ' including its own dates, number and payment choices.
                fatura_id = dgv_tbl_stokhareket.CurrentRow.Cells.Item("fatura_id").Value
                sql = "select * from tbl_fatura where fatura_id=" + fatura_id.ToString
                dt = _database.oku_tabloya(sql)
                dr = dt.Rows(0)
                frmhrkfaturasatis.txt_int_fatura_id.Text = fatura_id
                frmhrkfaturasatis.txt_int_irsaliye_id.Text = irsaliye_id
                frmhrkfaturasatis.msk_dat_faturatarihi.Text = dr("faturatarihi")
                Call _database.tarihduzelt(frmhrkfaturasatis.msk_dat_faturatarihi)
                frmhrkfaturasatis.msk_dat_faturasaati.Text = dr("faturasaati").ToString
                frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text = dr("sevktarihi")
                Call _database.tarihduzelt(frmhrkfaturasatis.msk_dat_fiilisevktarihi)
                frmhrkfaturasatis.msk_dat_vadetarihi.Text = dr("vadetarihi")
                Call _database.tarihduzelt(frmhrkfaturasatis.msk_dat_vadetarihi)
                frmhrkfaturasatis.txt_nva_faturano.Text = dr("faturano")
                frmhrkfaturasatis.txt_int_cari_id.Text = dr("cari_id")
                frmhrkfaturasatis.txt_nva_aciklama.Text = dr("aciklama")
                frmhrkfaturasatis.txt_int_toplammiktar.Text = dr("toplammiktar")
                frmhrkfaturasatis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                frmhrkfaturasatis.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                frmhrkfaturasatis.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                frmhrkfaturasatis.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                frmhrkfaturasatis.txt_mny_geneltoplam.Text = dr("geneltoplam")
                frmhrkfaturasatis.ddl_int_odeme.SelectedValue = dr("odeme_id")
                frmhrkfaturasatis.ddl_int_odemeturu.SelectedValue = dr("odemeturu_id")
                frmhrkfaturasatis.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
            End If

            ' dr is whichever row was loaded above, either the waybill or the invoice. A status of
            ' "F" in that row disables adding lines on the invoice form.
            If dr.Item("durumu") = "F" Then

                frmhrkfaturasatis.btnstokekle.Enabled = False

            End If
            lbluyari.Text = ""
            ' Whichever branch ran, the invoice form gets status "İrs." and operation and movement
            ' type 3.
            frmhrkfaturasatis.txt_nva_durumu.Text = "İrs."
            frmhrkfaturasatis.ddl_int_faturaislemturu_id.SelectedValue = 3
            frmhrkfaturasatis.ddl_int_hareket_id.SelectedValue = 3

            Dim cmd As New SqlCommand
            ' "set dateformat dmy" makes SQL Server read date strings in this batch as
            ' day-month-year. The status written is "F", routed through txt_nva_durumu. The id
            ' comes from this form's txt_int_irsaliye_id, not from the grid row used above.
            cmd.Connection = _database.CreateConnection() : cmd.CommandText = "set dateformat dmy update tbl_irsaliye set durumu=@durumu where irsaliye_id=@irsaliye_id"
            txt_nva_durumu.Text = "F"
            cmd.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = Me.txt_nva_durumu.Text
            cmd.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = Me.txt_int_irsaliye_id.Text
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            Dim siparis_id As Integer
            ' Only the first stock movement row of the waybill is checked for a siparis_id. If it
            ' has one, that order header is marked "F" as well.
            sql = "set dateformat dmy select siparis_id from tbl_stokhareket  where irsaliye_id=" & CInt(txt_int_irsaliye_id.Text)
            dt = _database.oku_tabloya(sql)
            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)
                If IsDBNull(dr("siparis_id")) = False Then
                    siparis_id = dr("siparis_id")
                    ' cmd is reused, so its parameter collection still holds @durumu and
                    ' @irsaliye_id. The new status therefore goes in @durumu1, because a second
                    ' @durumu would clash with the existing one.
                    cmd.Connection = _database.CreateConnection() : cmd.CommandText = "set dateformat dmy update tbl_siparisbaslik set durumu=@durumu1 where siparisbaslik_id=" & siparis_id
                    txt_nva_durumu.Text = "F"
                    cmd.Parameters.Add("@durumu1", SqlDbType.NVarChar).Value = Me.txt_nva_durumu.Text
                    cmd.Connection.Open()
                    Try
                        cmd.ExecuteNonQuery()
                    Finally
                        cmd.Connection.Close()
                    End Try
                End If
            End If

            ' The form closes only after both updates ran without an exception.
            Me.Close()
        Catch ex As Exception
            MessageLabel.Text = ex.Message
        End Try
    End Sub
    Private Sub btnfaturalandir_Click(sender As Object, e As EventArgs) Handles btnfaturalandir.Click
        Call faturayaaktar()
    End Sub

    Sub stokfisguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            ' Rewrites every header column of this waybill row from the form fields. Each text
            ' value is converted to its parameter's SqlDbType when the command executes, so an
            ' unparsable date, time or amount throws and ends in the catch. In that case
            ' fisaltbasliklariguncelle does not run.
            cmd.Connection = _database.CreateConnection() : cmd.CommandText = "set dateformat dmy update tbl_irsaliye set irsaliyeno=@irsaliyeno,irsaliyetarihi=@irsaliyetarihi,irsaliyesaati=@irsaliyesaati,vadetarihi=@vadetarihi,depocikis_id=@depocikis_id,cari_id=@cari_id,aciklama=@aciklama,
                irsaliyeislemturu_id=@irsaliyeislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam,
                odeme_id=@odeme_id where irsaliye_id=@irsaliye_id"
            cmd.Parameters.Add("@irsaliyeno", SqlDbType.NVarChar).Value = Me.txt_nva_fisno.Text
            cmd.Parameters.Add("@irsaliyetarihi", SqlDbType.Date).Value = Me.msk_dat_fistarihi.Text
            cmd.Parameters.Add("@irsaliyesaati", SqlDbType.Time).Value = Me.msk_dat_fissaati.Text
            cmd.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = Me.msk_dat_vadetarihi.Text
            cmd.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = Me.ddl_int_depocikis_id.SelectedValue
            cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = Me.txt_int_cari_id.Text
            cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = Me.txt_nva_aciklama.Text
            cmd.Parameters.Add("@irsaliyeislemturu_id", SqlDbType.Int).Value = Me.ddl_int_fisislemturu_id.SelectedValue
            cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = Me.txt_int_toplammiktar.Text
            cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = Me.txt_mny_toplamtutar.Text
            cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = Me.txt_mny_toplamiskonto.Text
            cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = Me.txt_mny_toplamaratoplam.Text
            cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = Me.txt_mny_toplamkdvtutari.Text
            cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = Me.txt_mny_geneltoplam.Text
            cmd.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = Me.txt_int_irsaliye_id.Text
            ' A waybill has no payment choice; odeme_id stays NULL, as the insert leaves it.
            cmd.Parameters.Add("@odeme_id", SqlDbType.Int).Value = System.DBNull.Value
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            fisaltbasliklariguncelle()
        Catch ex As Exception
            MessageLabel.Text = ex.Message
        End Try
    End Sub

    Private Sub btnfisguncelle_Click(sender As Object, e As EventArgs) Handles btnfisguncelle.Click
        ' stokfisguncelle catches its own errors and puts them on MessageLabel, so the list
        ' refresh and the close run only when no message is left there.
        MessageLabel.Text = ""
        stokfisguncelle()
        If MessageLabel.Text <> "" Then Exit Sub
        frmlstirsaliye.baslikgoster()
        frmlstirsaliye.Show()
        Me.Close()
    End Sub


    ''' <summary>
    ''' Each date button writes its own key into frmtarihsaat.secim before opening the picker.
    ''' ShowDialog blocks this form until the picker closes.
    ''' </summary>
    Private Sub btnfiilisevktarih_Click(sender As Object, e As EventArgs)
        frmtarihsaat.secim.Text = "irsaliyegirissevktarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub txt_int_fatura_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fatura_id.TextChanged
        Try
            ' Reloads the line grid with the stock movements of the invoice id now in the box. An
            ' empty or non-numeric id makes CInt throw, and the message is shown instead.
            Dim sql As String = "select  stokhareket_id,irsaliye_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar " &
                    " from view_stokhareket where fatura_id=" & CInt(txt_int_fatura_id.Text)
            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(sql)
        Catch ex As Exception
            MessageLabel.Text = ex.Message.ToString
        End Try
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnyenistok.Click
        ' Resets the line inputs for a new line: id -1, quantity 1, and unit, VAT, price and
        ' discount 0, with kdvdahilharic set to 2. Focus moves to the barcode box so scanning can
        ' start.
        txt_int_stokhareket_id.Text = -1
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
        txt_nva_barkod.Focus()
    End Sub

    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            Dim ara As String = "%"
            ' Prefix search on stock name within this waybill, because the "%" is appended after
            ' the typed text. Example: "Vid" becomes like 'Vid%'. Single quotes are doubled so a
            ' name such as O'Neil stays inside the SQL literal.
            Dim str As String = "select  stokhareket_id,irsaliye_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar " &
                    " from view_stokhareket where irsaliye_id=" & CInt(txt_int_irsaliye_id.Text) & " and stokadi like '" + txtara.Text.Replace("'", "''") + ara + "'"

            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(str)
        Catch ex As Exception
            MessageLabel.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub txt_int_miktar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_int_miktar.KeyPress
        _database.altagecir(Me.txt_int_iskonto, e)
    End Sub

    Private Sub txt_int_siparis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_siparis_id.TextChanged

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmsbtbirim.Show()
    End Sub

    Private Sub btndepo_Click(sender As Object, e As EventArgs) Handles btndepo.Click
        frmtbldepo.Show()
    End Sub

    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        ' The list form receives its key before it is shown. The customer fields are cleared so
        ' only the customer picked there fills them again.
        frmlstcariliste.secim.Text = "irsaliyecikiscariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""

    End Sub

    Private Sub btnvadetarihi_Click(sender As Object, e As EventArgs) Handles btnvadetarihi.Click
        frmtarihsaat.secim.Text = "irsaliyecikisvadetarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Dim sql As String
        Try
            ' Fills the customer code and name for the id in the box. An empty or non-numeric id
            ' (CInt) or an id with no row (Rows(0)) throws, and the message lands on MessageLabel.
            sql = "select * from view_cari where cari_id=" & CInt(Me.txt_int_cari_id.Text)
            dtcari = _database.oku_tabloya(sql)
            drcari = dtcari.Rows(0)
            If drcari("cari_id") IsNot Nothing Then
                For Each drcari As DataRow In dtcari.Rows
                    Me.txt_nva_carikodu.Text = drcari("carikodu")
                    Me.txt_nva_cariadi.Text = drcari("cariadi")
                Next
            End If

        Catch ex As Exception
            MessageLabel.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub btnstokcikar_Click(sender As Object, e As EventArgs) Handles btnstokcikar.Click
        ' After the line is removed and fisaltbasliklariguncelle runs, the same tail as
        ' btnstokekle_Click follows: the line id goes back to -1, the header is saved, and the
        ' grid and frmlststokfisleri are redrawn.
        stokfisdetaycikar()
        fisaltbasliklariguncelle()
        txt_int_stokhareket_id.Text = -1
        stokfiskaydet()

        stokfisdetaygöster()
        frmlststokfisleri.baslikgoster()
    End Sub

    Private Sub frmstokgiris_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' combodoldur runs first and outside the Try, so an exception from it is not caught here.
        combodoldur()
        Try
            MessageLabel.Text = ""
        Catch ex As Exception
            MessageLabel.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub dgv_tbl_malzemehareketdetay_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellClick
        ' The text is compared with -1 through VB's implicit conversion. A non-numeric value such
        ' as an empty box throws an InvalidCastException here, because this handler has no Try.
        If txt_int_siparis_id.Text = -1 Then
            listebilgileriniaktar()
        Else
            Call listebilgileriniaktarsiparis()
        End If


    End Sub

    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click
        ' The list form gets its key first. Then the line inputs are reset to the same defaults as
        ' the new-line button, with the amount box also cleared.
        frmlststokgirisliste.secim.Text = "irsaliyecikisstokliste"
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

    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        frmtarihsaat.secim.Text = "irsaliyecikisirsaliyetarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        txt_nva_fisno.Text = fisnoolustur()
    End Sub

    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged
        Dim sql As String
        Try
            ' Runs on every change of the barcode box. Quotes are doubled as in the name search. A
            ' barcode with no stock row makes Rows(0) throw, so partial input while typing shows
            ' an error until the full code matches.
            sql = "select * from view_stok where barkod='" + txt_nva_barkod.Text.Replace("'", "''") + "'"
            dt = _database.oku_tabloya(sql)
            dr = dt.Rows(0)
            If dr("stok_id") IsNot Nothing Then
                For Each dr In dt.Rows
                    txt_int_stok_id.Text = dr("stok_id")
                Next

            End If
        Catch ex As Exception
            MessageLabel.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub txt_int_fis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_irsaliye_id.TextChanged
        Try
            ' Reloads the line grid whenever the waybill id changes. Exceptions, such as those
            ' from an empty or non-numeric id, are swallowed without a message, and the grid keeps
            ' its previous rows.
            Dim sql As String = "select  stokhareket_id,irsaliye_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar " &
                  "from view_stokhareket where irsaliye_id=" & CInt(txt_int_irsaliye_id.Text)
            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(sql)
        Catch ex As Exception
        End Try
    End Sub

End Class
