' Records a waybill as one header row in tbl_irsaliye and its item lines in tbl_stokhareket, with
' the form's text boxes as the working copy of both. The hidden boxes txt_int_irsaliye_id and
' txt_int_stokhareket_id hold -1 until a row exists, and that value decides whether the save
' routines insert or update. Adding an item runs in a fixed order: save the header (an insert
' yields the new id), save the line, recompute the totals with SUM queries over the waybill's
' lines, save the header again, then refresh the grid. Changes to several id boxes fire
' TextChanged handlers that look up related rows, so assigning those boxes has side effects.
' faturayaaktar passes the waybill to frmhrkfaturaalis and marks the waybill, and any linked
' order, with status "F".
Imports System.Data.Sql
Imports System.Data.SqlClient
Public Class frmhrkirsaliyegiris
    Dim opr1 As New operator1
    ''' <summary>
    ''' Supplies the connections (CreateConnection) and the DataTable reads (oku_tabloya) used
    ''' throughout. It is also called after a date mask is set, and from the quantity box's key
    ''' handler.
    ''' </summary>
    Dim vtb As New veritabani
    ''' <summary>
    ''' dt and dr are shared scratch variables. Every lookup and total helper reassigns them, so a
    ''' row held in dr does not survive a call to another helper. The customer lookup uses dtcari
    ''' and drcari so that it does not disturb them.
    ''' </summary>
    Dim dt, dtcari As DataTable
    Dim dr, drcari As DataRow
    Dim girissaat As String
    ''' <summary>
    ''' sql is reassigned by each total helper and by faturayaaktar before its query runs.
    ''' </summary>
    Dim islemtarihim As String, uyari As String, sql As String
    Dim taksitsayisi As Integer
    Dim stokmiktar As Integer, stokid As Integer, cariid As Integer, ddl_deg As Integer, fisno As Integer
    ''' <summary>
    ''' tutari is overwritten by every call to tutarihesapla, which also returns it.
    ''' </summary>
    Dim birimfiyati As Decimal, tutari As Decimal, toplamtutar As Decimal
    Dim a As Integer = 1, str As String = "%", odemetarih As Date
    Dim fisid As Integer = -1
    Private _dBNull As Boolean

    ''' <summary>
    ''' The p1 argument is never read. Both accessors work only on the single _dBNull flag.
    ''' </summary>
    Private Overloads Property DBNull(p1 As Object) As Boolean
        Get
            Return _dBNull
        End Get
        Set(ByVal value As Boolean)
            _dBNull = value
        End Set
    End Property

    ''' <summary>
    ''' Prepares the form for a new waybill. Because assigning Text raises TextChanged, this also
    ''' reloads the grid for id -1 and runs the stock and customer lookups with empty ids. Those
    ''' lookups fail on CInt(""); the customer lookup can leave its error text in lbluyari.
    ''' </summary>
    Public Sub temizle()
        ' -1 marks the header as not yet saved, so the next stokfiskaydet inserts instead of
        ' updating.
        txt_int_irsaliye_id.Text = -1
        txt_int_stokhareket_id.Text = -1
        ' The number comes from a database query, so each reset shows the next free number at that
        ' moment.
        txt_nva_fisno.Text = fisnoolustur()
        msk_dat_fistarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_fistarihi)
        msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_vadetarihi)
        msk_dat_fissaati.Text = Now.ToLongTimeString
        txt_nva_aciklama.Text = ""
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = ""
        ' SelectedValue 0 is the value verikontrol treats as "nothing chosen" for the warehouse
        ' box.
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
        ddl_int_depogiris_id.SelectedValue = 0
        txt_nva_stokkodu.Focus()
    End Sub

    ''' <summary>
    ''' Writes the header from the boxes. When the id box holds -1 it inserts and puts the new
    ''' identity into the box; otherwise it updates the row with that id. Totals are taken from the
    ''' total boxes as they stand, so fisaltbasliklariguncelle must run first for them to be
    ''' current.
    ''' </summary>
    Sub stokfiskaydet()

        Try
            ' The string is compared with the number -1 by numeric conversion. Non-numeric text
            ' raises an error that the outer Catch puts into lbluyari.
            If txt_int_irsaliye_id.Text = -1 Then
                lbluyari.Text = ""
                Dim cmd As New SqlCommand
                cmd.Connection = vtb.CreateConnection
                ' SCOPE_IDENTITY returns the id generated by this insert in this batch, so
                ' ExecuteScalar yields the new irsaliye_id.
                cmd.CommandText = "set dateformat dmy insert into tbl_irsaliye(irsaliyeno,durumu,irsaliyetarihi,irsaliyesaati,vadetarihi,depogiris_id,cari_id,aciklama,irsaliyeislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,toplamkdvtutari,geneltoplam) 
                values(@irsaliyeno,@durumu,@irsaliyetarihi,@irsaliyesaati,@vadetarihi,@depogiris_id,@cari_id,@aciklama,@irsaliyeislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,@geneltoplam) select SCOPE_IDENTITY() "
                cmd.Parameters.Add("@irsaliyeno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
                cmd.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                cmd.Parameters.Add("@irsaliyetarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
                cmd.Parameters.Add("@irsaliyesaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
                cmd.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                cmd.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                cmd.Parameters.Add("@irsaliyeislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
                cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                cmd.Connection.Open()
                Try
                    ' Storing the id fires txt_int_irsaliye_id's TextChanged handler, which
                    ' reloads the grid. btnstokekle_Click reads this box afterwards to see whether
                    ' the insert succeeded.
                    txt_int_irsaliye_id.Text = CInt(cmd.ExecuteScalar())
                Finally
                    cmd.Connection.Close()
                End Try
            Else
                lbluyari.Text = ""
                Dim cmd As New SqlCommand
                cmd.Connection = vtb.CreateConnection
                ' Unlike stokfisguncelle, this update also writes durumu, so the status box
                ' overwrites the stored status.
                cmd.CommandText = "set dateformat dmy update tbl_irsaliye set irsaliyeno=@irsaliyeno,irsaliyetarihi=@irsaliyetarihi,irsaliyesaati=@irsaliyesaati,vadetarihi=@vadetarihi,depogiris_id=@depogiris_id,cari_id=@cari_id,aciklama=@aciklama,
                irsaliyeislemturu_id=@irsaliyeislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam,durumu=@durumu where irsaliye_id=@irsaliye_id"
                cmd.Parameters.Add("@irsaliyeno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
                cmd.Parameters.Add("@irsaliyetarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
                cmd.Parameters.Add("@irsaliyesaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
                cmd.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                cmd.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                cmd.Parameters.Add("@irsaliyeislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
                cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                cmd.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                cmd.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = txt_int_irsaliye_id.Text
                cmd.Connection.Open()
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Connection.Close()
                End Try
            End If
        Catch ex As Exception
            ' Errors are not rethrown. Callers detect failure by a non-empty lbluyari or an id
            ' still at -1.
            lbluyari.Text = ex.Message
        End Try

    End Sub


    Function toplamgeneltutarhesapla()
        Dim toplamgeneltutar As Decimal
        ' CInt limits the concatenated text to an integer. Non-numeric id text throws here and is
        ' caught by the caller's Try.
        sql = "SELECT SUM(geneltutar) AS ToplamGeneltutar  FROM tbl_stokhareket WHERE irsaliye_id=" & CInt(txt_int_irsaliye_id.Text)
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        ' SUM always yields one row. With no lines for this waybill it is NULL, and 0 is
        ' returned. The loop below only reads that single row.
        If IsDBNull(dr("ToplamGeneltutar")) Then
            toplamgeneltutar = 0
        Else
            For Each dr In dt.Rows
                toplamgeneltutar = dr("ToplamGeneltutar")
            Next
        End If
        Return toplamgeneltutar
    End Function

    ''' <summary>
    ''' Each total is 0 when the waybill has no lines. The subtotal is
    ''' gross minus discount, for example 1000.00 − 100.00 = 900.00. txt_mny_tutar is the amount of
    ''' the line being entered, not a waybill total.
    ''' </summary>
    Sub fisaltbasliklariguncelle()
        ' Each box is filled by its own query against the stored lines, so only lines already
        ' saved to tbl_stokhareket are counted.
        txt_int_toplammiktar.Text = toplammiktarhesapla()
        txt_mny_tutar.Text = tutarihesapla()
        txt_mny_toplamtutar.Text = toplamtutarhesapla()
        txt_mny_toplamiskonto.Text = toplamindirimhesapla()
        ' Runs both SUM queries a second time instead of reusing the boxes just filled. The
        ' subtraction is done on the returned Decimals, not on box text.
        txt_mny_toplamaratoplam.Text = toplamtutarhesapla() - toplamindirimhesapla()
        txt_mny_toplamkdvtutari.Text = toplamkdvhesapla()
        ' The grand total is the sum of the stored geneltutar values. VAT is therefore included
        ' only for lines saved with kdvdahilharic_id 2.
        txt_mny_geneltoplam.Text = toplamgeneltutarhesapla()
    End Sub

    ''' <summary>
    ''' Inserts the line being entered when txt_int_stokhareket_id is -1, or updates that line
    ''' otherwise. It needs a saved header id. Worked example: miktar 4, birimfiyat 250.00, iskonto
    ''' 10, kdv 18 gives tutar 1000.00, indirim 100.00, aratoplam 900.00, kdv 180.00 (on the gross
    ''' 1000), and geneltutar 1000 − 100 + 180 = 1080.00.
    ''' </summary>
    Sub stokfisdetayekle()
        Try
            If (txt_int_stokhareket_id.Text) = -1 Then
                Dim cmd5 As New SqlCommand
                cmd5.Connection = vtb.CreateConnection
                cmd5.CommandText = "insert into tbl_stokhareket(stok_id,depocikis_id,miktar,birimfiyat,hareket_id,tutar,irsaliye_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar) values 
                (@stok_id,@depocikis_id,@miktar,@birimfiyat,@hareket_id,@tutar,@irsaliye_id,@kdvdahilharic_id,@kdvorani,@indirimorani,@kdvtutari,@indirimtutari,@aratoplamtutari,@geneltutar)"
                cmd5.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                ' The line's depocikis_id column is filled from the header's depogiris drop-down.
                cmd5.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd5.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                cmd5.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                cmd5.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                ' The amount is recomputed from the quantity and price boxes, not read from
                ' txt_mny_tutar.
                cmd5.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                cmd5.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = txt_int_irsaliye_id.Text
                cmd5.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                cmd5.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                cmd5.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                ' Only values 2 and 3 add @kdvtutari, and likewise @geneltutar below. Any other
                ' selection leaves them undeclared, so the statement fails on the server and its
                ' message goes to lbluyari.
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    cmd5.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    cmd5.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                cmd5.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                cmd5.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    cmd5.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla() + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    ' With value 3 no VAT is added: in the example above geneltutar is 900.00 and
                    ' kdvtutari is 0.
                    cmd5.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                cmd5.Connection.Open()
                Try
                    cmd5.ExecuteNonQuery()
                Finally
                    cmd5.Connection.Close()
                End Try
                ' Refreshes the total boxes after the line is stored, so the caller's next
                ' stokfiskaydet writes the new totals.
                fisaltbasliklariguncelle()
            Else
                ' This branch is used when a grid row was loaded by listebilgileriniaktar, which
                ' fills txt_int_stokhareket_id.
                lbluyari.Text = ""
                Dim cmd5 As New SqlCommand
                cmd5.Connection = vtb.CreateConnection
                cmd5.CommandText = "set dateformat dmy update tbl_stokhareket set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,hareket_id=@hareket_id,tutar=@tutar,irsaliye_id=@irsaliye_id,kdvdahilharic_id=@kdvdahilharic_id,kdvorani=@kdvorani,
                indirimorani=@indirimorani,kdvtutari=@kdvtutari,indirimtutari=@indirimtutari,aratoplamtutari=@aratoplamtutari,geneltutar=@geneltutar where stokhareket_id=@stokhareket_id "
                cmd5.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                cmd5.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd5.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                cmd5.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                cmd5.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                cmd5.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                cmd5.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = txt_int_irsaliye_id.Text
                cmd5.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                cmd5.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                cmd5.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    cmd5.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    cmd5.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                cmd5.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                cmd5.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    cmd5.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla() + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    cmd5.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                cmd5.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = txt_int_stokhareket_id.Text
                cmd5.Connection.Open()
                Try
                    cmd5.ExecuteNonQuery()
                Finally
                    cmd5.Connection.Close()
                End Try
                fisaltbasliklariguncelle()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the line under the grid's current row. With no current row, CurrentRow is Nothing,
    ''' and the resulting exception is reported in lbluyari.
    ''' </summary>
    Sub stokfisdetaycikar()
        Try
            lbluyari.Text = ""
            Dim cmd5 As New SqlCommand
            cmd5.Connection = vtb.CreateConnection
            cmd5.CommandText = "delete from tbl_stokhareket where stokhareket_id=@stokhareket_id"
            cmd5.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            cmd5.Connection.Open()
            cmd5.ExecuteNonQuery()
            cmd5.Connection.Close()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Builds "where 1=1 and fatura_id=F or irsaliye_id=W". Because AND binds tighter than OR, with
    ''' F=7 and W=15 the grid shows lines of invoice 7 plus lines of waybill 15. Empty invoice id
    ''' text makes CInt fail, so the grid stays as it was and the message shows.
    ''' </summary>
    Sub stokfisdetaygöster()
        Try
            lbluyari.Text = ""
            Dim sqls As String = ""
            sqls &= " or irsaliye_id=" & CInt(txt_int_irsaliye_id.Text)
            sqls = "select stokhareket_id,irsaliye_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from view_stokhareket where 1=1 and fatura_id=" & CInt(txt_int_fatura_id.Text) & " " & sqls
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sqls)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Copies the clicked line into the entry boxes, then reloads the header of its waybill. Order
    ''' matters: setting txt_int_stok_id fires the stock lookup, which fills the price and VAT rate
    ''' from the stock card. The later assignments of birimfiyat and kdvorani then replace those
    ''' with the line's stored values.
    ''' </summary>
    Sub listebilgileriniaktar()
        Dim listeyil As String, idalma As Integer
        Try
            idalma = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            listeyil = "select * from view_stokhareket where stokhareket_id=" & idalma
            dt = vtb.oku_tabloya(listeyil)
            ' Rows(0) throws when the view returns no row; the Catch reports it.
            dr = dt.Rows(0)
            For Each satir As DataRow In dt.Rows
                txt_int_stokhareket_id.Text = satir("stokhareket_id").ToString
                txt_int_irsaliye_id.Text = satir("irsaliye_id")
                ddl_int_kdvdahilharic_id.SelectedValue = satir("kdvdahilharic_id")
                txt_int_stok_id.Text = satir("stok_id").ToString
                ddl_int_hareket_id.SelectedValue = satir("hareket_id")
                txt_nva_stokkodu.Text = satir("stokkodu")
                txt_nva_stokadi.Text = satir("stokadi")
                txt_int_miktar.Text = satir("miktar")
                ddl_int_birim_id.SelectedValue = satir("birim_id")
                txt_mny_birimfiyat.Text = satir("birimfiyat")
                txt_mny_tutar.Text = satir("tutar")
                txt_int_kdv.Text = satir("kdvorani")
                txt_int_iskonto.Text = satir("indirimorani")
            Next
            listeyil = "select * from view_irsaliye where irsaliye_id=" & CInt(txt_int_irsaliye_id.Text)
            dt = vtb.oku_tabloya(listeyil)
            dr = dt.Rows(0)
            ' The loop body reads dr, which is Rows(0), on every pass, not the loop variable
            ' satir.
            For Each satir As DataRow In dt.Rows
                txt_int_irsaliye_id.Text = dr("irsaliye_id")
                ddl_int_fisislemturu_id.SelectedValue = dr("irsaliyeislemturu_id")
                txt_nva_fisno.Text = dr("irsaliyeno")
                msk_dat_fistarihi.Text = dr("irsaliyetarihi")
                vtb.tarihduzelt(msk_dat_fistarihi)
                msk_dat_fissaati.Text = dr("irsaliyesaati").ToString
                msk_dat_vadetarihi.Text = dr("vadetarihi")
                vtb.tarihduzelt(msk_dat_vadetarihi)
                ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                txt_int_cari_id.Text = dr("cari_id")
                ' A NULL column arrives as DBNull, and converting it to Text throws. Loading then
                ' stops at that field, and the message goes to lbluyari.
                txt_nva_aciklama.Text = dr("aciklama")
                txt_mny_toplamtutar.Text = dr("toplamtutar")
                txt_int_toplammiktar.Text = dr("toplammiktar")
            Next
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Must run before any code sets SelectedValue on these drop-downs, since a value can only be
    ''' selected once the list is filled. The form's Load handler calls it first.
    ''' </summary>
    Sub combodoldur()
        opr1.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_fisislemturu_id, operator1.combotip.WaybillTransactionType, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
        opr1.combo_doldur(ddl_int_kdvdahilharic_id, operator1.combotip.VatInclusiveExclusive, 0, 0)
    End Sub

    ''' <summary>
    ''' Returns one more than the largest numeric irsaliyeno among waybills with
    ''' irsaliyeislemturu_id 2, regardless of the type selected on the form. Example: a stored
    ''' maximum of 41 gives 42. With no such rows, MAX is NULL, its ToString is empty, and the
    ''' result is 1. If the query fails, the error is shown and the function returns Nothing.
    ''' </summary>
    Function fisnoolustur()
        Dim fisno As Integer = 0
        Try
            Dim sorgu As String = "select MAX(CONVERT(int,irsaliyeno)) AS fisno from tbl_irsaliye where irsaliyeislemturu_id=2"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr("fisno").ToString) Then
                fisno = fisno + 1
            Else
                For Each satir As DataRow In dt.Rows
                    fisno = CInt(satir("fisno")) + 1
                Next
            End If
            Return fisno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Function

    ''' <summary>
    ''' Multiplies quantity by unit price, with an empty box counting as 0. Example: 3 × 12.50 =
    ''' 37.50. The quantity is converted to Integer, so fractional input is rounded. Non-numeric
    ''' text throws to the caller.
    ''' </summary>
    Function tutarihesapla()
        Dim miktar As Integer = 0
        Dim birimfiyati As Decimal = 0

        If Not txt_int_miktar.Text = "" Then
            miktar = txt_int_miktar.Text
        End If

        If Not txt_mny_birimfiyat.Text = "" Then
            birimfiyati = txt_mny_birimfiyat.Text
        End If

        tutari = miktar * birimfiyati
        Return tutari
    End Function

    ''' <summary>
    ''' Sums the stored line amounts of the current waybill, following the same NULL-to-0 pattern as
    ''' toplamgeneltutarhesapla.
    ''' </summary>
    Function toplamtutarhesapla()

        Dim toplamtutar As Decimal
        sql = "SELECT SUM(tutar) AS ToplamTutar  FROM tbl_stokhareket WHERE irsaliye_id=" & CInt(txt_int_irsaliye_id.Text)
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)

        If IsDBNull(dr("ToplamTutar")) Then
            toplamtutar = 0
        Else
            For Each dr In dt.Rows
                toplamtutar = dr("ToplamTutar")
            Next
        End If
        Return toplamtutar
    End Function

    Function toplammiktarhesapla()

        ' Integer because miktar is sent as an Int parameter when lines are saved.
        Dim toplammiktar As Integer
        sql = "SELECT SUM(miktar) AS ToplamMiktar  FROM tbl_stokhareket WHERE irsaliye_id=" & CInt(txt_int_irsaliye_id.Text)
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)

        If IsDBNull(dr("ToplamMiktar")) Then
            toplammiktar = 0
        Else
            For Each dr In dt.Rows
                toplammiktar = dr("ToplamMiktar")
            Next
        End If
        Return toplammiktar
    End Function

    Function toplamindirimhesapla()

        Dim toplamiskonto As Decimal
        ' The alias contains the dotted capital İ; the IsDBNull check and the read below use
        ' exactly the same spelling.
        sql = "SELECT SUM(indirimtutari) AS Toplamİndirim  FROM tbl_stokhareket WHERE irsaliye_id=" & CInt(txt_int_irsaliye_id.Text)
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)

        If IsDBNull(dr("Toplamİndirim")) Then
            toplamiskonto = 0
        Else
            For Each dr In dt.Rows
                toplamiskonto = dr("Toplamİndirim")
            Next
        End If
        Return toplamiskonto
    End Function


    ''' <summary>
    ''' Sums the stored VAT amounts. Lines saved with kdvdahilharic_id 3 contribute 0.
    ''' </summary>
    Function toplamkdvhesapla()

        Dim toplamkdv As Decimal
        sql = "SELECT SUM(kdvtutari) AS ToplamKdv  FROM  tbl_stokhareket WHERE irsaliye_id=" & CInt(txt_int_irsaliye_id.Text)
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)


        If IsDBNull(dr("ToplamKdv")) Then
            toplamkdv = 0
        Else
            For Each dr In dt.Rows
                toplamkdv = dr("ToplamKdv")
            Next
        End If
        Return toplamkdv
    End Function

    ''' <summary>
    ''' VAT is a percentage of the gross amount before discount. Example: 1000.00 at rate 18 gives
    ''' 180.00. An empty rate box gives 0.
    ''' </summary>
    Function kdvhesapla()
        Dim kdv As Decimal = 0
        Dim kdvtutari As Decimal = 0

        If Not txt_int_kdv.Text = "" Then
            kdv = txt_int_kdv.Text
            kdvtutari = tutarihesapla() * kdv / 100
        End If
        Return kdvtutari
    End Function

    ''' <summary>
    ''' The discount is a percentage of the gross amount. Example: 1000.00 at rate 10 gives 100.00.
    ''' An empty box gives 0.
    ''' </summary>
    Function indirimhesapla()
        Dim indirim As Decimal = 0
        Dim indirimtutari As Decimal = 0

        If Not txt_int_iskonto.Text = "" Then
            indirim = txt_int_iskonto.Text
            indirimtutari = tutarihesapla() * indirim / 100
        End If
        Return indirimtutari
    End Function

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        temizle()
        ' Cleared after temizle because emptying txt_int_cari_id fires its lookup, whose failed
        ' CInt("") can leave an error message here.
        lbluyari.Text = ""
        btnfisguncelle.Enabled = True
        btnstokekle.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks the required fields in order and shows a message for the first one missing. Only when
    ''' none is missing does it set kontrol to True. Otherwise kontrol stays Nothing, which the
    ''' caller's "= True" test treats as False.
    ''' </summary>
    Function verikontrol()
        lbluyari.Text = ""
        Dim kontrol As Object
        Dim ekokontrol As Boolean = False
        Dim uyari As String = ""

        ' "  .  ." is the text of the date mask when nothing is entered. Only that exact empty
        ' state is caught here.
        If msk_dat_fistarihi.Text = "  .  ." Then
            MessageBox.Show("irsaliye Tarihini Seçiniz")
        ElseIf txt_nva_fisno.Text = "" Then
            MessageBox.Show("irsaliye Noyu giriniz")
        ElseIf ddl_int_depogiris_id.SelectedValue = 0 Then
            MessageBox.Show("Depo seçiniz")
        ElseIf txt_int_stok_id.Text = "" Then
            MessageBox.Show("Stok Seçiniz")
        ElseIf txt_int_cari_id.Text = "" Then
            MessageBox.Show("Cari Seçiniz")
        ElseIf txt_int_miktar.Text = "" Then
            MessageBox.Show("Miktarı giriniz")
        ElseIf txt_mny_birimfiyat.Text = "" Then
            MessageBox.Show("Birim fiyatı giriniz")
        ElseIf ddl_int_depogiris_id.Text <> "" And txt_int_stok_id.Text <> "" And txt_int_miktar.Text <> "" And txt_mny_birimfiyat.Text <> "" Then
            ekokontrol = True
            kontrol = ekokontrol
        End If
        Return kontrol
    End Function

    ''' <summary>
    ''' Order is required. The header is saved first so the line has an irsaliye_id. The line is
    ''' saved next, and that save refreshes the totals. The header is then saved again to store
    ''' those totals. Finally the grid and the list form are refreshed.
    ''' </summary>
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click
        If verikontrol() = True Then
            stokfiskaydet()
            ' Still -1 only when the header insert failed. A failed update of an existing header
            ' does not stop the sequence here.
            If txt_int_irsaliye_id.Text = -1 Then Exit Sub
            stokfisdetayekle()
            ' stokfisdetayekle reports errors only through lbluyari, so a non-empty label means
            ' the line was not saved.
            If lbluyari.Text <> "" Then Exit Sub
            ' Resets the line id so the next item is inserted as a new line instead of updating
            ' the one just saved.
            txt_int_stokhareket_id.Text = -1
            stokfiskaydet()
            stokfisdetaygöster()
            frmlststokfisleri.baslikgoster()
        End If
    End Sub

    ''' <summary>
    ''' Each of the three receipt-number helpers returns the largest makbuzno for type 3 in its own
    ''' table plus one, or 1 when there is none. Example: 57 gives 58. On a query error the message
    ''' is shown and Nothing is returned.
    ''' </summary>
    Function odememakbuznoolustur()
        Dim makbuzno As Double = 1
        Try
            Dim sorgu As String = "select max(makbuzno) as makbuzno from tbl_kasahareket where kasaislemturu_id=3"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            If Not IsDBNull(dr("makbuzno")) Then
                For Each satir As DataRow In dt.Rows
                    makbuzno = CDbl(satir("makbuzno")) + 1
                Next
            End If
            Return makbuzno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Function


    Function bankaodememakbuznoolustur()
        Dim makbuzno As Double = 1
        Try
            Dim sorgu As String = "select max(makbuzno) as makbuzno from tbl_bankahesaphareket where bankaislemturu_id=3"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            If Not IsDBNull(dr("makbuzno")) Then
                For Each satir As DataRow In dt.Rows
                    makbuzno = CDbl(satir("makbuzno")) + 1
                Next
            End If
            Return makbuzno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Function

    Function cariodememakbuznoolustur()
        Dim makbuzno As Double = 1
        Try
            Dim sorgu As String = "select max(makbuzno) as makbuzno from tbl_carihareket where cariislemturu_id=3"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            If Not IsDBNull(dr("makbuzno")) Then
                For Each satir As DataRow In dt.Rows
                    makbuzno = CDbl(satir("makbuzno")) + 1
                Next
            End If
            Return makbuzno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Function

    ''' <summary>
    ''' Opens the invoice form for the waybill of the selected grid row. If that row has no
    ''' fatura_id, a new invoice (-1) is prefilled from the waybill header with today's dates.
    ''' Otherwise the existing invoice row is loaded. In both cases the waybill, and any order
    ''' linked to its first line, is then marked "F", and this form closes.
    ''' </summary>
    Sub faturayaaktar()
        Try
            Dim id, faturaid As Integer
            id = dgv_tbl_stokhareket.CurrentRow.Cells("irsaliye_id").Value
            ' Show comes before the fields are filled, so the invoice form's Load has already run
            ' when the values below are assigned.
            frmhrkfaturaalis.Show()
            If IsDBNull(dgv_tbl_stokhareket.CurrentRow.Cells("fatura_id").Value) Then
                faturaid = -1
                frmhrkfaturaalis.msk_dat_faturatarihi.Text = Now.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_faturatarihi)
                frmhrkfaturaalis.msk_dat_faturasaati.Text = Now.ToLongTimeString
                frmhrkfaturaalis.msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_fiilisevktarihi)
                frmhrkfaturaalis.msk_dat_vadetarihi.Text = Now.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_vadetarihi)
                sql = "select * from tbl_irsaliye where irsaliye_id=" & id.ToString
                dt = vtb.oku_tabloya(sql)
                dr = dt.Rows(0)
                frmhrkfaturaalis.txt_int_irsaliye_id.Text = id
                frmhrkfaturaalis.txt_int_fatura_id.Text = faturaid
                ' The invoice number is taken from frmhrkfaturaalis.faturanoolustur.
                frmhrkfaturaalis.txt_nva_faturano.Text = frmhrkfaturaalis.faturanoolustur
                frmhrkfaturaalis.txt_int_cari_id.Text = dr("cari_id")
                frmhrkfaturaalis.txt_nva_aciklama.Text = dr("aciklama")
                frmhrkfaturaalis.txt_int_toplammiktar.Text = dr("toplammiktar")
                frmhrkfaturaalis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                frmhrkfaturaalis.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                frmhrkfaturaalis.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                frmhrkfaturaalis.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                frmhrkfaturaalis.txt_mny_geneltoplam.Text = dr("geneltoplam")
                ' A new invoice starts with payment and payment type set to 2; an existing invoice
                ' keeps its stored values in the other branch.
                frmhrkfaturaalis.ddl_int_odeme.SelectedValue = 2
                frmhrkfaturaalis.ddl_int_odemeturu.SelectedValue = 2
                frmhrkfaturaalis.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
            Else
                faturaid = dgv_tbl_stokhareket.CurrentRow.Cells("fatura_id").Value
                sql = "select * from tbl_fatura where fatura_id=" & faturaid.ToString
                dt = vtb.oku_tabloya(sql)
                dr = dt.Rows(0)
                frmhrkfaturaalis.txt_int_fatura_id.Text = faturaid
                frmhrkfaturaalis.txt_int_irsaliye_id.Text = id
                frmhrkfaturaalis.msk_dat_faturatarihi.Text = dr("faturatarihi")
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_faturatarihi)
                frmhrkfaturaalis.msk_dat_faturasaati.Text = dr("faturasaati").ToString
                frmhrkfaturaalis.msk_dat_fiilisevktarihi.Text = dr("sevktarihi")
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_fiilisevktarihi)
                frmhrkfaturaalis.msk_dat_vadetarihi.Text = dr("vadetarihi")
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_vadetarihi)
                frmhrkfaturaalis.txt_nva_faturano.Text = dr("faturano")
                frmhrkfaturaalis.txt_int_cari_id.Text = dr("cari_id")
                frmhrkfaturaalis.txt_nva_aciklama.Text = dr("aciklama")
                frmhrkfaturaalis.txt_int_toplammiktar.Text = dr("toplammiktar")
                frmhrkfaturaalis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                frmhrkfaturaalis.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                frmhrkfaturaalis.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                frmhrkfaturaalis.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                frmhrkfaturaalis.txt_mny_geneltoplam.Text = dr("geneltoplam")
                frmhrkfaturaalis.ddl_int_odeme.SelectedValue = dr("odeme_id")
                frmhrkfaturaalis.ddl_int_odemeturu.SelectedValue = dr("odemeturu_id")
                frmhrkfaturaalis.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
            End If
            ' dr is the waybill header row in the first branch and the invoice row in the second,
            ' so the check applies to whichever row was loaded.
            If dr("durumu") = "F" Then
                frmhrkfaturaalis.btnstokekle.Enabled = False
            End If


            lbluyari.Text = ""
            frmhrkfaturaalis.txt_nva_durumu.Text = "İrs."
            frmhrkfaturaalis.ddl_int_faturaislemturu_id.SelectedValue = 2
            frmhrkfaturaalis.ddl_int_hareket_id.SelectedValue = 2
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection
            ' The update uses txt_int_irsaliye_id, the header currently on this form.
            cmd.CommandText = "set dateformat dmy update tbl_irsaliye set durumu=@durumu where irsaliye_id=@irsaliye_id"
            txt_nva_durumu.Text = "F"
            cmd.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
            cmd.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = txt_int_irsaliye_id.Text
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            ' Only the first returned line's siparis_id is examined.
            sql = "set dateformat dmy select siparis_id from tbl_stokhareket  where irsaliye_id=" & CInt(txt_int_irsaliye_id.Text)
            dt = vtb.oku_tabloya(sql)
            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)
                If Not IsDBNull(dr("siparis_id")) Then
                    id = dr("siparis_id")
                    cmd.Connection = vtb.CreateConnection
                    ' The same cmd is reused and still holds @durumu and @irsaliye_id from the
                    ' first update, so the new parameters need names of their own.
                    cmd.CommandText = "set dateformat dmy update tbl_siparisbaslik set durumu=@durumu1 where siparisbaslik_id=@siparisbaslik_id"
                    txt_nva_durumu.Text = "F"
                    cmd.Parameters.Add("@durumu1", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                    cmd.Parameters.Add("@siparisbaslik_id", SqlDbType.Int).Value = id
                    cmd.Connection.Open()
                    Try
                        cmd.ExecuteNonQuery()
                    Finally
                        cmd.Connection.Close()
                    End Try
                End If
            End If
            ' Closing runs only when every step above succeeded; any exception jumps to the Catch
            ' and leaves the form open.
            Me.Close()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnfaturalandir_Click(sender As Object, e As EventArgs) Handles btnfaturalandir.Click
        faturayaaktar()
    End Sub

    ''' <summary>
    ''' Updates the existing header from the boxes without touching durumu, then refreshes the total
    ''' boxes. Because the refresh comes after the UPDATE, the stored totals are those the boxes
    ''' held beforehand.
    ''' </summary>
    Sub stokfisguncelle()

        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection
            cmd.CommandText = "set dateformat dmy update tbl_irsaliye set irsaliyeno=@irsaliyeno,irsaliyetarihi=@irsaliyetarihi,irsaliyesaati=@irsaliyesaati,vadetarihi=@vadetarihi,depogiris_id=@depogiris_id,cari_id=@cari_id,aciklama=@aciklama,
                irsaliyeislemturu_id=@irsaliyeislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam
                where irsaliye_id=@irsaliye_id"
            cmd.Parameters.Add("@irsaliyeno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
            cmd.Parameters.Add("@irsaliyetarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
            cmd.Parameters.Add("@irsaliyesaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
            cmd.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
            cmd.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
            cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
            cmd.Parameters.Add("@irsaliyeislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
            cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
            cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
            cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
            cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
            cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
            cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
            cmd.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = txt_int_irsaliye_id.Text
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            fisaltbasliklariguncelle()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    Private Sub btnfisguncelle_Click(sender As Object, e As EventArgs) Handles btnfisguncelle.Click
        stokfisguncelle()
        ' Leaves the form open when the save reported an error.
        If lbluyari.Text <> "" Then Exit Sub
        frmlstirsaliye.baslikgoster()
        frmlstirsaliye.Show()
        Me.Close()
    End Sub

    Private Sub btnfiilisevktarih_Click(sender As Object, e As EventArgs)
        ' secim is filled before the modal dialog opens so the dialog can read which field it was
        ' opened for.
        frmtarihsaat.secim.Text = "irsaliyegirissevktarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebinds the grid to the lines of the invoice id typed in the box. Empty or non-numeric text
    ''' puts the conversion error in lbluyari.
    ''' </summary>
    Private Sub txt_int_fatura_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fatura_id.TextChanged

        Try
            Dim sorgu As String
            sorgu = "select  stokhareket_id,irsaliye_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where fatura_id=" & CInt(txt_int_fatura_id.Text)
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sorgu)
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub

    ''' <summary>
    ''' Clears the entry boxes for another item on the same waybill. Setting txt_int_stokhareket_id
    ''' to -1 makes the next save insert. Emptying txt_int_stok_id fires the stock lookup, which
    ''' fails on CInt("") and stays silent.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnyenistok.Click
        txt_int_stokhareket_id.Text = -1
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = 0
        ddl_int_birim_id.SelectedValue = 0
        txt_int_kdv.Text = 0
        txt_mny_birimfiyat.Text = 0
        txt_int_iskonto.Text = 0
        txt_nva_barkod.Focus()
    End Sub

    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            Dim filtre As String = "%"
            Dim sorgu As String
            ' Prefix search on stokadi within the current waybill. Typing "Vi" gives like 'Vi%';
            ' an empty box gives '%' and shows every line. Single quotes are doubled so they stay
            ' inside the literal.
            sorgu = "select  stokhareket_id,irsaliye_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where irsaliye_id=" & CInt(txt_int_irsaliye_id.Text) & " and stokadi like '" & txtara.Text.Replace("'", "''") & filtre & "'"
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sorgu)
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub txt_int_miktar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_int_miktar.KeyPress
        ' The discount box is passed along with the key event.
        vtb.altagecir(txt_int_iskonto, e)
    End Sub

    Private Sub txt_int_siparis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_siparis_id.TextChanged

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        frmsbtbirim.Show()
    End Sub

    Private Sub btndepo_Click(sender As Object, e As EventArgs) Handles btndepo.Click
        frmtbldepo.Show()
    End Sub

    ''' <summary>
    ''' Show is not modal, so the customer boxes are cleared at once, before any selection is made
    ''' in the list. Clearing txt_int_cari_id fires its lookup, which can leave a conversion message
    ''' in lbluyari.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "irsaliyegiriscariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub

    Private Sub btnvadetarihi_Click(sender As Object, e As EventArgs) Handles btnvadetarihi.Click
        frmtarihsaat.secim.Text = "irsaliyegirisvadetarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills the customer code and name for the id in the box. A missing id makes Rows(0) throw,
    ''' and an empty or non-numeric id makes CInt throw; both end in lbluyari.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Dim listeyil As String
        Try
            listeyil = "select * from view_cari where cari_id=" & CInt(txt_int_cari_id.Text)
            dtcari = vtb.oku_tabloya(listeyil)
            drcari = dtcari.Rows(0)
            If drcari("cari_id") IsNot Nothing Then
                For Each drcari In dtcari.Rows
                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")
                Next
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Totals are recalculated before the header is saved, so the stored header reflects the
    ''' deletion. If the deleted line was the last one, the sums are NULL and the totals become 0.
    ''' </summary>
    Private Sub btnstokcikar_Click(sender As Object, e As EventArgs) Handles btnstokcikar.Click
        Try
            ' stokfisdetaycikar catches its own errors, so the steps below still run if the delete
            ' failed.
            stokfisdetaycikar()
            fisaltbasliklariguncelle()
            ' Ensures the next item added is inserted as a new line, since the deleted line's id
            ' may still be in the box.
            txt_int_stokhareket_id.Text = -1
            stokfiskaydet()
            stokfisdetaygöster()
            frmlststokfisleri.baslikgoster()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub frmstokgiris_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' combodoldur runs outside the Try, so an error while filling the drop-downs is not caught
        ' here.
        combodoldur()
        Try
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub dgv_tbl_malzemehareketdetay_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellClick
        ' Any cell click loads the whole line and its header into the form.
        listebilgileriniaktar()
    End Sub

    ''' <summary>
    ''' Opens the stock list without waiting and prepares a fresh line: quantity 1 and VAT type 2,
    ''' which adds VAT to geneltutar when the line is saved.
    ''' </summary>
    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click
        frmlststokgirisliste.secim.Text = "irsaliyegirisstokliste"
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
        frmtarihsaat.secim.Text = "irsaliyegirisirsaliyetarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        ' Recomputes the number from the database, so it may differ from the one assigned when the
        ' form was cleared if other waybills were saved in between.
        txt_nva_fisno.Text = fisnoolustur()
    End Sub

    ''' <summary>
    ''' Looks up the stock by exact barcode, on every keystroke. Until the text matches a barcode,
    ''' Rows(0) throws and the message appears in lbluyari. A match sets txt_int_stok_id, whose
    ''' handler fills the remaining stock fields.
    ''' </summary>
    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged
        Dim listeyil As String
        Try
            listeyil = "select * from view_stok where barkod='" & txt_nva_barkod.Text.Replace("'", "''") & "'"
            dt = vtb.oku_tabloya(listeyil)
            dr = dt.Rows(0)
            If dr("stok_id") IsNot Nothing Then
                For Each satir As Object In dt.Rows
                    txt_int_stok_id.Text = satir("stok_id")
                Next
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Every assignment to the waybill id, including -1 from temizle and the new id after an
    ''' insert, rebinds the grid to that waybill's lines.
    ''' </summary>
    Private Sub txt_int_fis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_irsaliye_id.TextChanged
        Try
            Dim sorgu As String
            sorgu = "select  stokhareket_id,irsaliye_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from view_stokhareket where irsaliye_id=" & CInt(txt_int_irsaliye_id.Text)
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(sorgu)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Fills barcode, code, name, VAT rate and unit from the stock card. The unit price depends on
    ''' the selected waybill type: 2 takes alisfiyati, 3 takes satisfiyati, 0 clears the box, and
    ''' any other value leaves it unchanged. The empty Catch means a failed lookup changes nothing
    ''' and shows no message.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Try
            Dim listeyil As String
            listeyil = "select * from view_stok where stok_id=" & CInt(txt_int_stok_id.Text)
            dt = vtb.oku_tabloya(listeyil)
            dr = dt.Rows(0)
            If dr("stok_id") IsNot Nothing Then
                For Each dr In dt.Rows
                    txt_nva_barkod.Text = dr("barkod")
                    txt_nva_stokkodu.Text = dr("stokkodu")
                    txt_nva_stokadi.Text = dr("stokadi")
                    txt_int_kdv.Text = dr("kdv")
                    ddl_int_birim_id.SelectedValue = dr("birim_id")
                    Select Case ddl_int_fisislemturu_id.SelectedValue
                        Case 2
                            txt_mny_birimfiyat.Text = dr("alisfiyati")
                        Case 3
                            txt_mny_birimfiyat.Text = dr("satisfiyati")
                        Case 0
                            txt_mny_birimfiyat.Text = ""
                    End Select
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnfisliste_Click(sender As Object, e As EventArgs) Handles btnfisliste.Click
        ' The list is refreshed before it is shown, and this form closes without saving.
        frmlstirsaliye.baslikgoster()
        frmlstirsaliye.Show()
        Me.Close()
    End Sub
End Class
