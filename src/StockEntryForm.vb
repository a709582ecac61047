''' <summary>
''' Edits a stock slip whose header lives in tbl_fis and whose lines live in tbl_stokhareket, and
''' can hand the slip over to the purchase invoice form. Two hidden boxes carry the shared state:
''' txt_int_fis_id and txt_int_stokhareket_id hold -1 for "not yet saved", and that value picks
''' insert or update in stokfiskaydet and stokfisdetayekle. Adding a line follows a fixed order:
''' validate, save the header to get its id, save the line, recompute the footer totals from
''' database sums, then save the header again so it stores those totals. Errors are written to
''' lbluyari, and callers read a non-empty label as failure. Setting the id boxes in code fires
''' their TextChanged handlers, which reload the grid and the related customer or stock fields.
''' </summary>
Public Class frmhrkstokgiris
    ''' <summary>
    ''' opr1 is used only to fill the dropdowns in combodoldur.
    ''' </summary>
    Dim opr1 As New operator1
    ''' <summary>
    ''' vtb provides the connections (CreateConnection), query-to-DataTable reads (oku_tabloya) and
    ''' the date step tarihduzelt used throughout the form.
    ''' </summary>
    Dim vtb As New veritabani
    ''' <summary>
    ''' dt and dr are shared scratch that nearly every query method overwrites, so a caller cannot
    ''' rely on them after calling any helper such as fisaltbasliklariguncelle.
    ''' </summary>
    Dim dt As DataTable
    Dim dtcari As DataTable
    Dim dr As DataRow
    Dim drcari As DataRow
    Dim girissaat, islemtarihim, uyari, sql As String
    Dim taksitsayisi, stokmiktar, stokid, cariid, ddl_deg, fisno As Integer
    Dim birimfiyati, tutari, toplamtutar As Decimal
    Dim a As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As DateTime
    Dim fisid As Integer = -1
    Private _dBNull As Boolean

    ''' <summary>
    ''' The argument p1 is ignored; both get and set read or write the single _dBNull field.
    ''' </summary>
    Private Property DBNull(ByVal p1 As Object) As Boolean
        Get
            Return _dBNull
        End Get
        Set(value As Boolean)
            _dBNull = value
        End Set
    End Property

    ''' <summary>
    ''' Resets the whole form for a new slip. Writing -1 into both id boxes makes the next save
    ''' insert a header and a line rather than update them.
    ''' </summary>
    Sub temizle()
        txt_int_fis_id.Text = -1
        txt_int_stokhareket_id.Text = -1
        ' Fetches the next slip number from the database; on failure fisnoolustur returns Nothing
        ' and its error shows in lbluyari.
        txt_nva_fisno.Text = fisnoolustur()
        msk_dat_fistarihi.Text = Now.ToShortDateString
        ' The date box is always passed to vtb.tarihduzelt right after it is assigned, here and in
        ' every other date assignment on this form and the invoice form.
        vtb.tarihduzelt(msk_dat_fistarihi)
        msk_dat_fissaati.Text = Now.ToLongTimeString
        ddl_int_bolum_id.Text = ""
        txt_nva_aciklama.Text = ""
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = ""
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
        ' Zero is the value verikontrol reads as "nothing chosen" for the warehouse and department
        ' lists.
        ddl_int_birim_id.SelectedValue = 0
        ddl_int_depogiris_id.SelectedValue = 0
        ddl_int_odeme.SelectedValue = 0
        ddl_int_odemeturu.SelectedValue = 0
        txt_nva_stokkodu.Focus()
    End Sub
    ''' <summary>
    ''' Saves the slip header. With fis_id at -1 it inserts a row and writes the new identity back
    ''' into txt_int_fis_id; otherwise it updates the row with that id. On any exception the id
    ''' stays as it was, and btnstokekle relies on that to stop.
    ''' </summary>
    Sub stokfiskaydet()
        Try
            If txt_int_fis_id.Text = -1 Then
                lbluyari.Text = ""
                Dim cmd As New SqlClient.SqlCommand
                cmd.Connection = vtb.CreateConnection()
                ' The batch begins with set dateformat dmy, which makes the server read any date
                ' strings it parses itself as day-month-year. The trailing select SCOPE_IDENTITY()
                ' gives the new fis_id as the scalar result.
                cmd.CommandText = "set dateformat dmy insert into tbl_fis(fisno,faturalanmadurumu,fistarihi,fissaati,depogiris_id,cari_id,bolum_id,aciklama,fisislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,toplamkdvtutari,geneltoplam,odeme_id,odemeturu_id) 
                values(@fisno,@faturalanmadurumu,@fistarihi,@fissaati,@depogiris_id,@cari_id,@bolum_id,@aciklama,@fisislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,@geneltoplam,@odeme_id,@odemeturu_id) select SCOPE_IDENTITY() "
                cmd.Parameters.Add("@fisno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
                cmd.Parameters.Add("@faturalanmadurumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                cmd.Parameters.Add("@fistarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
                cmd.Parameters.Add("@fissaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
                cmd.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                cmd.Parameters.Add("@bolum_id", SqlDbType.Int).Value = ddl_int_bolum_id.SelectedValue
                cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                cmd.Parameters.Add("@fisislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
                ' An empty total box is sent as "0", so a header can be inserted before any line
                ' or total exists.
                cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = If(txt_int_toplammiktar.Text = "", "0", txt_int_toplammiktar.Text)
                cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = If(txt_mny_toplamtutar.Text = "", "0", txt_mny_toplamtutar.Text)
                cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = If(txt_mny_toplamiskonto.Text = "", "0", txt_mny_toplamiskonto.Text)
                cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = If(txt_mny_toplamaratoplam.Text = "", "0", txt_mny_toplamaratoplam.Text)
                cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = If(txt_mny_toplamkdvtutari.Text = "", "0", txt_mny_toplamkdvtutari.Text)
                cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = If(txt_mny_geneltoplam.Text = "", "0", txt_mny_geneltoplam.Text)
                cmd.Parameters.Add("@odeme_id", SqlDbType.Int).Value = ddl_int_odeme.SelectedValue
                cmd.Parameters.Add("@odemeturu_id", SqlDbType.Int).Value = ddl_int_odemeturu.SelectedValue
                cmd.Connection.Open()
                Try
                    ' SCOPE_IDENTITY comes back as a decimal, and CInt turns it into the id.
                    ' Writing it into the box switches later saves to the update branch and fires
                    ' the grid reload for this slip.
                    txt_int_fis_id.Text = CInt(cmd.ExecuteScalar)
                Finally
                    cmd.Connection.Close()
                End Try
            Else
                lbluyari.Text = ""
                Dim cmd As New SqlClient.SqlCommand
                cmd.Connection = vtb.CreateConnection()
                ' Every header column except faturalanmadurumu is rewritten, so the invoicing
                ' status set by faturayaaktar survives ordinary saves.
                cmd.CommandText = "set dateformat dmy update tbl_fis set fisno=@fisno,fistarihi=@fistarihi,fissaati=@fissaati,depogiris_id=@depogiris_id,cari_id=@cari_id,bolum_id=@bolum_id,aciklama=@aciklama,
                fisislemturu_id=@fisislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam,odeme_id=@odeme_id,odemeturu_id=@odemeturu_id where fis_id=@fis_id"
                cmd.Parameters.Add("@fisno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
                cmd.Parameters.Add("@fistarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
                cmd.Parameters.Add("@fissaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
                cmd.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                cmd.Parameters.Add("@bolum_id", SqlDbType.Int).Value = ddl_int_bolum_id.SelectedValue
                cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                cmd.Parameters.Add("@fisislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
                cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                cmd.Parameters.Add("@odeme_id", SqlDbType.Int).Value = ddl_int_odeme.SelectedValue
                cmd.Parameters.Add("@odemeturu_id", SqlDbType.Int).Value = ddl_int_odemeturu.SelectedValue
                cmd.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
                cmd.Connection.Open()
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Connection.Close()
                End Try
            End If
        Catch ex As Exception
            ' Only the message is kept, and a non-empty label is what callers test as failure.
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Sums geneltutar over this slip's lines. SUM over zero matching rows still returns one row
    ''' holding NULL, so the DBNull branch yields 0 for a slip with no lines. The aggregate gives
    ''' exactly one row, so the loop assigns once; it also reassigns the shared field dr.
    ''' </summary>
    Function toplamgeneltutarhesapla()
        sql = "SELECT SUM(geneltutar) AS ToplamGeneltutar  FROM tbl_stokhareket WHERE fis_id=" + txt_int_fis_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim geneltutartoplam As Decimal

        If IsDBNull(dr("ToplamGeneltutar")) Then
            geneltutartoplam = 0
            Return geneltutartoplam
        Else
            For Each dr In dt.Rows
                geneltutartoplam = dr("ToplamGeneltutar")
            Next
            Return geneltutartoplam
        End If

    End Function
    ''' <summary>
    ''' Recomputes the footer boxes from what is already stored in tbl_stokhareket. It must
    ''' therefore run after a line insert, update or delete has been committed, or the sums will
    ''' miss that change.
    ''' </summary>
    Sub fisaltbasliklariguncelle()
        txt_int_toplammiktar.Text = toplammiktarhesapla()
        ' This is the current line's quantity times unit price taken from the form, not a database
        ' sum.
        txt_mny_tutar.Text = tutarihesapla()
        txt_mny_toplamtutar.Text = toplamtutarhesapla()
        txt_mny_toplamiskonto.Text = toplamindirimhesapla()
        ' Subtotal is the summed amount minus the summed discount, from two fresh queries.
        ' Example: lines with tutar 100 and 50 and discounts 10 and 0 give 150 - 10 = 140.
        txt_mny_toplamaratoplam.Text = toplamtutarhesapla() - toplamindirimhesapla()
        txt_mny_toplamkdvtutari.Text = toplamkdvhesapla()
        ' The grand total is the sum of each line's stored geneltutar, which already includes VAT
        ' for lines saved in mode 2.
        txt_mny_geneltoplam.Text = toplamgeneltutarhesapla()

    End Sub
    ''' <summary>
    ''' Inserts or updates the current line, depending on whether txt_int_stokhareket_id is -1.
    ''' Amounts come from the form: tutar = miktar × birimfiyat, indirim = tutar × iskonto / 100,
    ''' and kdv = tutar × kdv / 100, taken on the pre-discount amount. Example: 3 × 20 = 60, with
    ''' 10% discount 6 and 18% VAT 10.8. Mode 2 stores geneltutar 54 + 10.8 = 64.8; mode 3 stores 54
    ''' and kdvtutari 0.
    ''' </summary>
    Sub stokfisdetayekle()
        Try
            If txt_int_stokhareket_id.Text = -1 Then
                Dim cmd As New SqlClient.SqlCommand
                cmd.Connection = vtb.CreateConnection()
                cmd.CommandText = "insert into tbl_stokhareket(stok_id,depocikis_id,miktar,birimfiyat,hareket_id,tutar,fis_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar) values 
                (@stok_id,@depocikis_id,@miktar,@birimfiyat,@hareket_id,@tutar,@fis_id,@kdvdahilharic_id,@kdvorani,@indirimorani,@kdvtutari,@indirimtutari,@aratoplamtutari,@geneltutar)"
                cmd.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                ' The line's depocikis_id column is filled from the header's warehouse selection.
                cmd.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                cmd.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                cmd.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                cmd.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                cmd.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
                cmd.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                cmd.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                cmd.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                ' @kdvtutari and @geneltutar are added only for modes 2 and 3. With any other
                ' selected value the command lacks those parameters, execution throws, and the
                ' message lands in lbluyari.
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    cmd.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    cmd.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                cmd.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                cmd.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    cmd.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla()) + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    cmd.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                cmd.Connection.Open()
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Connection.Close()
                End Try
                ' Totals are refreshed only after the line has been committed, so the new line is
                ' included in the sums.
                fisaltbasliklariguncelle()
            Else
                lbluyari.Text = ""
                Dim cmd As New SqlClient.SqlCommand
                cmd.Connection = vtb.CreateConnection()
                ' The update uses the same derived amounts as the insert and is keyed by the line
                ' id loaded through listebilgileriniaktar.
                cmd.CommandText = "set dateformat dmy update tbl_stokhareket set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,hareket_id=@hareket_id,tutar=@tutar,fis_id=@fis_id,kdvdahilharic_id=@kdvdahilharic_id,kdvorani=@kdvorani,
                indirimorani=@indirimorani,kdvtutari=@kdvtutari,indirimtutari=@indirimtutari,aratoplamtutari=@aratoplamtutari,geneltutar=@geneltutar where stokhareket_id=@stokhareket_id "
                cmd.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                cmd.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                cmd.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                cmd.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                cmd.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                cmd.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                cmd.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
                cmd.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                cmd.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                cmd.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    cmd.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    cmd.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                cmd.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                cmd.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    cmd.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla()) + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    cmd.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                cmd.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = txt_int_stokhareket_id.Text
                cmd.Connection.Open()
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Connection.Close()
                End Try
                fisaltbasliklariguncelle()


            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the line under the grid's current row. With no current row, CurrentRow is Nothing
    ''' and the exception text goes to lbluyari. It does not touch the totals; btnstokcikar
    ''' refreshes them afterwards.
    ''' </summary>
    Sub stokfisdetaycikar()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = "delete from tbl_stokhareket where stokhareket_id=@stokhareket_id"
            cmd.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the grid with the lines of this slip, and also those of the invoice when one is set.
    ''' </summary>
    Sub stokfisdetaygöster()
        Try
            lbluyari.Text = ""
            Dim filtre As String = ""
            filtre = filtre & " or fis_id=" & txt_int_fis_id.Text
            ' AND binds tighter than OR. With no invoice id the condition becomes "1=1 and 1=0 or
            ' fis_id=X", which is just fis_id=X. With invoice 7 it becomes "1=1 and fatura_id=7 or
            ' fis_id=X", which is invoice 7's lines plus this slip's.
            filtre = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from view_stokhareket where 1=1 and " + If(txt_int_fatura_id.Text = "", "1=0", "fatura_id=" + txt_int_fatura_id.Text) + " " + filtre
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(filtre)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Loads the clicked line and its slip header into the editor. A real stokhareket_id in the box
    ''' makes the next save update this line instead of inserting one.
    ''' </summary>
    Sub listebilgileriniaktar()
        Try
            Dim secilen As Integer
            Dim sorgu As String
            secilen = Me.dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            sorgu = "select * from view_stokhareket where stokhareket_id=" & secilen
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            For Each satir As DataRow In dt.Rows
                txt_int_stokhareket_id.Text = satir("stokhareket_id").ToString
                txt_int_fis_id.Text = satir("fis_id")
                ddl_int_kdvdahilharic_id.SelectedValue = satir("kdvdahilharic_id")
                ' Setting stok_id fires its lookup handler, which fills code, name, VAT and price
                ' from the stock card. The assignments below then overwrite those with the line's
                ' stored values, so this order must be kept.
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
            ' A second query loads the header of the slip the line belongs to.
            sorgu = "select * from view_fis where fis_id=" & txt_int_fis_id.Text
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            For Each satir As DataRow In dt.Rows
                ' The loop body reads dr, which was set to the first row just above, rather than
                ' the loop variable.
                txt_int_fis_id.Text = dr("fis_id")
                ddl_int_fisislemturu_id.SelectedValue = dr("fisislemturu_id")
                txt_nva_fisno.Text = dr("fisno")
                msk_dat_fistarihi.Text = dr("fistarihi")
                vtb.tarihduzelt(msk_dat_fistarihi)
                msk_dat_fissaati.Text = dr("fissaati").ToString
                ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                ' Assigning cari_id fires its handler, which fills the customer code and name.
                txt_int_cari_id.Text = dr("cari_id")
                ddl_int_bolum_id.SelectedValue = dr("bolum_id")
                txt_nva_aciklama.Text = dr("aciklama")
                txt_mny_toplamtutar.Text = dr("toplamtutar")
                txt_int_toplammiktar.Text = dr("toplammiktar")
            Next

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Fills each dropdown with the list type that matches it. Load calls this before anything
    ''' assigns SelectedValue.
    ''' </summary>
    Sub combodoldur()
        opr1.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(ddl_int_bolum_id, operator1.combotip.bolum, 0, 0)
        opr1.combo_doldur(ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_fisislemturu_id, operator1.combotip.fisislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
        opr1.combo_doldur(ddl_int_odeme, operator1.combotip.odeme, 0, 0)
        opr1.combo_doldur(ddl_int_odemeturu, operator1.combotip.odemeturu, 0, 0)
        opr1.combo_doldur(ddl_int_kdvdahilharic_id, operator1.combotip.VatInclusiveExclusive, 0, 0)
    End Sub
    ''' <summary>
    ''' Gives the next slip number: the numeric maximum of fisno among slips with fisislemturu_id 2,
    ''' plus 1. With no such slips the maximum is NULL and the result is 1. Example: a highest
    ''' stored "57" gives 58.
    ''' </summary>
    Function fisnoolustur()
        Dim fisno As Integer = 0
        Try
            Dim str As String = "select MAX(CONVERT(int,fisno)) AS fisno from tbl_fis where fisislemturu_id=2"
            dt = vtb.oku_tabloya(str)
            dr = dt.Rows(0)
            ' MAX over no rows gives DBNull, whose ToString is empty, which starts the numbering
            ' at 1.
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
            ' Whether or not the message matches, the function ends without a Return and yields
            ' Nothing after the error is shown.
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
                Exit Function
            End If

        End Try
    End Function

    ''' <summary>
    ''' Line amount as quantity × unit price, with an empty box counted as 0. Non-numeric text
    ''' throws a conversion error, which the calling method's Try catches. The result is also kept
    ''' in the field tutari.
    ''' </summary>
    Function tutarihesapla()
        Dim miktartemp As Integer = 0
        Dim birimfiyattemp As Decimal = 0
        If (txt_int_miktar.Text <> "") Then
            miktartemp = txt_int_miktar.Text
        End If
        If (txt_mny_birimfiyat.Text <> "") Then
            birimfiyattemp = txt_mny_birimfiyat.Text
        End If

        tutari = miktartemp * birimfiyattemp
        Return tutari
    End Function
    ''' <summary>
    ''' Sums the stored tutar of this slip's lines, giving 0 when there are none, following the same
    ''' NULL rule as toplamgeneltutarhesapla.
    ''' </summary>
    Function toplamtutarhesapla()
        sql = "SELECT SUM(tutar) AS ToplamTutar  FROM tbl_stokhareket WHERE fis_id=" + txt_int_fis_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim toplam As Decimal
        If IsDBNull(dr("ToplamTutar")) Then
            toplam = 0
            Return toplam
        Else
            For Each dr In dt.Rows
                toplam = dr("ToplamTutar")
            Next
            Return toplam
        End If

    End Function
    ''' <summary>
    ''' Sums the stored quantities of this slip's lines, giving 0 for a slip with no lines.
    ''' </summary>
    Function toplammiktarhesapla()
        sql = "SELECT SUM(miktar) AS ToplamMiktar  FROM tbl_stokhareket WHERE fis_id=" + txt_int_fis_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim toplam As Integer
        If IsDBNull(dr("ToplamMiktar")) Then
            toplam = 0
            Return toplam
        Else
            For Each dr In dt.Rows
                toplam = dr("ToplamMiktar")
            Next
            Return toplam
        End If

    End Function
    ''' <summary>
    ''' Sums the stored discount amounts of this slip's lines, giving 0 when there are none.
    ''' </summary>
    Function toplamindirimhesapla()
        sql = "SELECT SUM(indirimtutari) AS Toplamİndirim  FROM tbl_stokhareket WHERE fis_id=" + txt_int_fis_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim toplamindirimtutari As Decimal
        If IsDBNull(dr("Toplamİndirim")) Then
            toplamindirimtutari = 0
            Return toplamindirimtutari
        Else
            For Each dr In dt.Rows
                toplamindirimtutari = dr("Toplamİndirim")
            Next
            Return toplamindirimtutari
        End If

    End Function
    ''' <summary>
    ''' Sums the stored VAT amounts of this slip's lines. Mode 3 lines contribute 0.
    ''' </summary>
    Function toplamkdvhesapla()
        sql = "SELECT SUM(kdvtutari) AS ToplamKdv  FROM  tbl_stokhareket WHERE fis_id=" + txt_int_fis_id.Text
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim toplamkdvtutari As Decimal
        If IsDBNull(dr("ToplamKdv")) Then
            toplamkdvtutari = 0
            Return toplamkdvtutari
        Else
            For Each dr In dt.Rows
                toplamkdvtutari = dr("ToplamKdv")
            Next
            Return toplamkdvtutari
        End If
    End Function
    ''' <summary>
    ''' VAT on the current line's pre-discount amount. Example: tutar 60 at rate 18 gives 10.8. An
    ''' empty rate box gives 0.
    ''' </summary>
    Function kdvhesapla()
        Dim kdvsayi As Decimal = 0
        Dim sonuc As Decimal = 0
        If (txt_int_kdv.Text <> "") Then
            kdvsayi = txt_int_kdv.Text
            sonuc = tutarihesapla() * kdvsayi / 100
        End If
        Return sonuc


    End Function
    ''' <summary>
    ''' Discount on the current line's amount. Example: tutar 60 at 10 gives 6. An empty box gives
    ''' 0.
    ''' </summary>
    Function indirimhesapla()
        Dim indirimsayi As Decimal = 0
        Dim sonuc As Decimal = 0
        If (txt_int_iskonto.Text <> "") Then
            indirimsayi = txt_int_iskonto.Text
            sonuc = tutarihesapla() * indirimsayi / 100
        End If
        Return sonuc

    End Function
    ''' <summary>
    ''' Starts a fresh slip and turns the save and add buttons back on.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        temizle()
        lbluyari.Text = ""
        btnfisguncelle.Enabled = True
        btnstokekle.Enabled = True
    End Sub
    ''' <summary>
    ''' Checks the required fields in a fixed order and shows a message for the first one missing.
    ''' It returns True only when every check passes. Otherwise it ends without a Return and yields
    ''' Nothing, which the caller's "= True" test does not accept.
    ''' </summary>
    Function verikontrol()
        lbluyari.Text = ""
        Dim sonuc, onay As Boolean
        Dim uyari As String = ""
        onay = False
        sonuc = onay
        ' This is the text the date mask shows when no date has been entered.
        If msk_dat_fistarihi.Text = "  .  ." Then
            MessageBox.Show("Fiş Tarihini Seçiniz")
        ElseIf txt_nva_fisno.Text = "" Then
            MessageBox.Show("Fiş Noyu giriniz")
        ElseIf ddl_int_depogiris_id.SelectedValue = 0 Then
            MessageBox.Show("Depo seçiniz")
        ElseIf ddl_int_bolum_id.SelectedValue = 0 Then
            MessageBox.Show("Bölüm seçiniz")
        ElseIf txt_int_stok_id.Text = "" Then
            MessageBox.Show("Stok Seçiniz")
        ElseIf txt_int_cari_id.Text = "" Then
            MessageBox.Show("Cari Seçiniz")
        ElseIf txt_int_miktar.Text = "" Then
            MessageBox.Show("Miktarı giriniz")
        ElseIf txt_mny_birimfiyat.Text = "" Then
            MessageBox.Show("Birim fiyatı giriniz")
        ElseIf (ddl_int_bolum_id.Text <> "" And ddl_int_depogiris_id.Text <> "" And txt_int_stok_id.Text <> "" And txt_int_miktar.Text <> "" And txt_mny_birimfiyat.Text <> "") Then
            onay = True
            sonuc = onay
            Return sonuc
        End If
    End Function
    ''' <summary>
    ''' The order matters. The header is saved first so a new slip gets its id, and the method stops
    ''' if the id is still -1. Then the line is saved, and the method stops if it failed. The line
    ''' id is reset so the next add inserts a new line, and the header is saved again to store the
    ''' totals the line save just recomputed. Finally the grid and the slip list are refreshed.
    ''' </summary>
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click
        Dim veri As Object
        veri = verikontrol()
        If veri = True Then
            stokfiskaydet()
            If txt_int_fis_id.Text = -1 Then Exit Sub
            stokfisdetayekle()
            If lbluyari.Text <> "" Then Exit Sub
            txt_int_stokhareket_id.Text = -1
            stokfiskaydet()
            stokfisdetaygöster()
            frmlststokfisleri.baslikgoster()
        End If
    End Sub

    ''' <summary>
    ''' Next cash receipt number: the highest makbuzno for kasaislemturu_id 3, plus 1, or 1 when
    ''' there is none. Example: a maximum of 12 gives 13. On an exception it returns Nothing.
    ''' </summary>
    Function odememakbuznoolustur()
        Dim makbuzno As Double = 1
        Try
            Dim str As String = "select max(makbuzno) as makbuzno from tbl_kasahareket where kasaislemturu_id=3"
            dt = vtb.oku_tabloya(str)
            dr = dt.Rows(0)
            If Not IsDBNull(dr("makbuzno")) Then
                For Each satir As DataRow In dt.Rows
                    makbuzno = CDbl(satir("makbuzno")) + 1
                Next
            End If
            Return makbuzno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
                Exit Function
            End If
        End Try
    End Function
    ''' <summary>
    ''' The same numbering rule, applied to tbl_bankahesaphareket with bankaislemturu_id 3.
    ''' </summary>
    Function bankaodememakbuznoolustur()
        Dim makbuzno As Double = 1
        Try
            Dim str As String = "select max(makbuzno) as makbuzno from tbl_bankahesaphareket where bankaislemturu_id=3"
            dt = vtb.oku_tabloya(str)
            dr = dt.Rows(0)
            If Not IsDBNull(dr("makbuzno")) Then
                For Each satir As DataRow In dt.Rows
                    makbuzno = CDbl(satir("makbuzno")) + 1
                Next
            End If
            Return makbuzno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
                Exit Function
            End If
        End Try
    End Function
    ''' <summary>
    ''' The same numbering rule, applied to tbl_carihareket with cariislemturu_id 3.
    ''' </summary>
    Function cariodememakbuznoolustur()
        Dim makbuzno As Double = 1
        Try
            Dim str As String = "select max(makbuzno) as makbuzno from tbl_carihareket where cariislemturu_id=3"
            dt = vtb.oku_tabloya(str)
            dr = dt.Rows(0)
            If Not IsDBNull(dr("makbuzno")) Then
                For Each satir As DataRow In dt.Rows
                    makbuzno = CDbl(satir("makbuzno")) + 1
                Next
            End If
            Return makbuzno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
                Exit Function
            End If
        End Try
    End Function
    Private Sub Boyutlandırma()

    End Sub
    ''' <summary>
    ''' Opens the purchase invoice form for the slip of the grid's current line. A line with no
    ''' fatura_id prefills a new invoice from tbl_fis, with today's dates, id -1 and a fresh number.
    ''' Otherwise the stored invoice is loaded from tbl_fatura. Afterwards the slip is marked "F"
    ''' and this form closes.
    ''' </summary>
    Sub faturayaaktar()
        Try
            Dim fis_id, fatura_id As Integer
            fis_id = Me.dgv_tbl_stokhareket.CurrentRow.Cells("fis_id").Value
            frmhrkfaturaalis.Show()
            If IsDBNull(Me.dgv_tbl_stokhareket.CurrentRow.Cells("fatura_id").Value) Then
                ' -1 marks the invoice as not yet saved on the invoice form, the same rule this
                ' form uses for its own ids.
                fatura_id = -1

                frmhrkfaturaalis.msk_dat_faturatarihi.Text = Now.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_faturatarihi)
                frmhrkfaturaalis.msk_dat_faturasaati.Text = Now.ToLongTimeString
                frmhrkfaturaalis.msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_fiilisevktarihi)
                frmhrkfaturaalis.msk_dat_vadetarihi.Text = Now.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_vadetarihi)

                sql = "select * from tbl_fis where fis_id=" + fis_id.ToString
                dt = vtb.oku_tabloya(sql)
                dr = dt.Rows(0)

                frmhrkfaturaalis.txt_int_fis_id.Text = fis_id
                frmhrkfaturaalis.txt_int_fatura_id.Text = fatura_id
                frmhrkfaturaalis.txt_nva_faturano.Text = frmhrkfaturaalis.faturanoolustur()
                frmhrkfaturaalis.txt_int_cari_id.Text = dr("cari_id")
                frmhrkfaturaalis.txt_nva_aciklama.Text = dr("aciklama")
                frmhrkfaturaalis.txt_int_toplammiktar.Text = dr("toplammiktar")
                frmhrkfaturaalis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                frmhrkfaturaalis.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                frmhrkfaturaalis.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                frmhrkfaturaalis.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                frmhrkfaturaalis.txt_mny_geneltoplam.Text = dr("geneltoplam")
                frmhrkfaturaalis.ddl_int_odeme.SelectedValue = 2
                frmhrkfaturaalis.ddl_int_odemeturu.SelectedValue = 2
                frmhrkfaturaalis.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")

            Else
                fatura_id = Me.dgv_tbl_stokhareket.CurrentRow.Cells("fatura_id").Value
                sql = "select * from tbl_fatura where fatura_id=" + fatura_id.ToString
                dt = vtb.oku_tabloya(sql)
                dr = dt.Rows(0)
                frmhrkfaturaalis.txt_int_fatura_id.Text = fatura_id
                frmhrkfaturaalis.txt_int_fis_id.Text = fis_id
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
            ' Both branches end with the invoice type and the movement type set to 2.
            frmhrkfaturaalis.ddl_int_faturaislemturu_id.SelectedValue = 2
            frmhrkfaturaalis.ddl_int_hareket_id.SelectedValue = 2

            Dim durum As New SqlClient.SqlCommand("select faturalanmadurumu from tbl_fis where fis_id=@fis_id", vtb.CreateConnection())
            durum.Parameters.Add("@fis_id", SqlDbType.Int).Value = fis_id
            durum.Connection.Open()
            ' The status is read before it is set below. On the first transfer it is not yet "F",
            ' so adding stays enabled; on a later transfer of the same slip it is disabled. With
            ' no matching row ExecuteScalar gives Nothing, and the comparison is False.
            If durum.ExecuteScalar() = "F" Then
                frmhrkfaturaalis.btnstokekle.Enabled = False
            End If
            durum.Connection.Close()
            lbluyari.Text = ""
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = "set dateformat dmy update tbl_fis set faturalanmadurumu=@faturalanmadurumu where fis_id=@fis_id"
            txt_nva_durumu.Text = "F"
            cmd.Parameters.Add("@faturalanmadurumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
            ' The status update targets the slip in txt_int_fis_id, while the reads above used the
            ' grid row's fis_id.
            cmd.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            frmhrkfaturaalis.txt_nva_durumu.Text = "S"
            Me.Close()

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnfaturalandir_Click(sender As Object, e As EventArgs) Handles btnfaturalandir.Click
        faturayaaktar()
    End Sub
    ''' <summary>
    ''' Saves the header using the values on screen, then recomputes the footer boxes. The totals
    ''' written are therefore the ones shown before the recalculation; the refresh afterwards
    ''' changes only the boxes.
    ''' </summary>
    Sub stokfisguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = "set dateformat dmy update tbl_fis set fisno=@fisno,fistarihi=@fistarihi,fissaati=@fissaati,depogiris_id=@depogiris_id,cari_id=@cari_id,bolum_id=@bolum_id,aciklama=@aciklama,
                fisislemturu_id=@fisislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam,
                odeme_id=@odeme_id,odemeturu_id=@odemeturu_id where fis_id=@fis_id"
            cmd.Parameters.Add("@fisno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
            cmd.Parameters.Add("@fistarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
            cmd.Parameters.Add("@fissaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
            cmd.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
            cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            cmd.Parameters.Add("@bolum_id", SqlDbType.Int).Value = ddl_int_bolum_id.SelectedValue
            cmd.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
            cmd.Parameters.Add("@fisislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
            cmd.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
            cmd.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
            cmd.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
            cmd.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
            cmd.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
            cmd.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
            cmd.Parameters.Add("@odeme_id", SqlDbType.Int).Value = ddl_int_odeme.SelectedValue
            cmd.Parameters.Add("@odemeturu_id", SqlDbType.Int).Value = ddl_int_odemeturu.SelectedValue
            cmd.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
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
    ''' <summary>
    ''' Closes only if the save left no error in lbluyari. Otherwise it stays open so the message
    ''' can be read.
    ''' </summary>
    Private Sub btnfisguncelle_Click(sender As Object, e As EventArgs) Handles btnfisguncelle.Click
        stokfisguncelle()
        If lbluyari.Text <> "" Then Exit Sub
        frmlststokfisleri.baslikgoster()
        frmlststokfisleri.Show()
        Me.Close()
    End Sub

    Private Sub btnfiilisevktarih_Click(sender As Object, e As EventArgs)
        frmtarihsaat.secim.Text = "stokgirissevktarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the lines linked to the invoice whenever its id changes. An empty id makes the query
    ''' invalid, and the error goes to lbluyari.
    ''' </summary>
    Private Sub txt_int_fatura_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fatura_id.TextChanged
        Try
            Dim filtre As String
            filtre = "select  stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where fatura_id=" + txt_int_fatura_id.Text
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(filtre)
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Prepares a new line on the same slip. The header fields are left as they are, and -1 makes
    ''' the next add insert.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnyenistok.Click
        txt_int_stokhareket_id.Text = -1
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = 0
        ddl_int_birim_id.Text = ""
        txt_int_kdv.Text = 0
        txt_mny_birimfiyat.Text = 0
        txt_int_iskonto.Text = 0
        txt_nva_barkod.Focus()
    End Sub

    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            Dim str As String = "%"
            Dim filtre As String
            ' Prefix search on stock name within this slip. Quotes are doubled, and "%" is
            ' appended, so typing "Vid" matches names starting with "Vid".
            filtre = "select  stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where fis_id=" + txt_int_fis_id.Text + " and stokadi like '" + txtara.Text.Replace("'", "''") + str + "'"

            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(filtre)
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub txt_int_miktar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_int_miktar.KeyPress
        vtb.altagecir(txt_int_iskonto, e)
    End Sub

    Private Sub dgv_tbl_stokhareket_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellContentClick

    End Sub

    Private Sub btndepo_Click(sender As Object, e As EventArgs) Handles btndepo.Click
        frmtbldepo.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmsbtbirim.Show()
    End Sub

    ''' <summary>
    ''' The customer fields are cleared after the list opens. Clearing the id fires its handler,
    ''' which queries with an empty id.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "stokgiriscariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub

    ''' <summary>
    ''' Fills customer code and name from view_cari. With no matching row, Rows(0) throws and the
    ''' message goes to lbluyari.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try

            Dim sorgu As String
            sorgu = "select * from view_cari where cari_id=" & txt_int_cari_id.Text
            dtcari = vtb.oku_tabloya(sorgu)
            drcari = dtcari.Rows(0)

            ' A DataRow field is never Nothing, since missing values come back as DBNull.Value, so
            ' this holds whenever a row was found.
            If Not drcari("cari_id") Is Nothing Then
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
    ''' The sequence mirrors adding a line. The line is deleted, the totals are recomputed without
    ''' it, the line id is reset, the header is saved with the new totals, and the views are
    ''' refreshed.
    ''' </summary>
    Private Sub btnstokcikar_Click(sender As Object, e As EventArgs) Handles btnstokcikar.Click
        stokfisdetaycikar()
        fisaltbasliklariguncelle()
        txt_int_stokhareket_id.Text = -1
        stokfiskaydet()
        stokfisdetaygöster()
        frmlststokfisleri.baslikgoster()
    End Sub

    ''' <summary>
    ''' The dropdowns are filled here, before any later code assigns their SelectedValue.
    ''' </summary>
    Private Sub frmstokgiris_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Boyutlandırma()
        combodoldur()
        Try

            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub

    ''' <summary>
    ''' Clicking any cell loads that line into the editor for changes.
    ''' </summary>
    Private Sub dgv_tbl_malzemehareketdetay_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellClick
        listebilgileriniaktar()
    End Sub

    ''' <summary>
    ''' Opens the stock picker and resets the line fields for a new line: id -1, VAT mode 2 and
    ''' quantity 1.
    ''' </summary>
    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click
        frmlststokgirisliste.secim.Text = "stokgiris"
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
        frmtarihsaat.secim.Text = "stokgirisfistarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        txt_nva_fisno.Text = fisnoolustur()
    End Sub

    ''' <summary>
    ''' Exact barcode match. A hit writes stok_id, which fires the stock lookup that fills the rest
    ''' of the line. No hit makes Rows(0) throw, and the message goes to lbluyari.
    ''' </summary>
    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged
        Try

            Dim sorgu As String
            sorgu = "select * from view_stok where barkod='" & txt_nva_barkod.Text.Replace("'", "''") & "'"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)

            If Not dr("stok_id") Is Nothing Then
                For Each satir As Object In dt.Rows
                    txt_int_stok_id.Text = satir("stok_id")
                Next
            End If

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid for the current slip. Errors, such as those from an empty id, are
    ''' discarded, so the grid keeps what it showed before.
    ''' </summary>
    Private Sub txt_int_fis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fis_id.TextChanged
        Try
            Dim filtre As String
            filtre = "select  stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from view_stokhareket where fis_id=" + txt_int_fis_id.Text
            dgv_tbl_stokhareket.DataSource = vtb.oku_tabloya(filtre)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the line fields from the stock card. The unit price depends on the slip type: 2 takes
    ''' alisfiyati, 3 takes satisfiyati, 0 clears it, and any other value leaves the price
    ''' unchanged.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Try

            Dim sorgu As String
            sorgu = "select * from view_stok where stok_id=" & txt_int_stok_id.Text
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)

            If Not dr("stok_id") Is Nothing Then
                For Each dr In dt.Rows
                    txt_nva_barkod.Text = dr("barkod")
                    txt_nva_stokkodu.Text = dr("stokkodu")
                    txt_nva_stokadi.Text = dr("stokadi")
                    txt_int_kdv.Text = dr("kdv")
                    ddl_int_birim_id.SelectedValue = dr("birim_id")

                    Select Case ddl_int_fisislemturu_id.SelectedValue
                        Case Is = 2
                            txt_mny_birimfiyat.Text = dr("alisfiyati")
                        Case Is = 3
                            txt_mny_birimfiyat.Text = dr("satisfiyati")
                        Case Is = 0
                            txt_mny_birimfiyat.Text = ""
                    End Select
                Next
            End If

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes and shows the slip list, then closes this form without saving.
    ''' </summary>
    Private Sub btnfisliste_Click(sender As Object, e As EventArgs) Handles btnfisliste.Click
        frmlststokfisleri.baslikgoster()
        frmlststokfisleri.Show()
        Me.Close()
    End Sub
End Class
