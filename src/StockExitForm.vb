' Windows form for entering a stock slip (a tbl_fis row) and its lines (tbl_stokhareket rows). It
' computes each line's amount, discount and VAT, keeps the slip's totals in step with its lines,
' and hands a slip to the sales invoice form. The textboxes also hold the form's state:
' txt_int_fis_id and txt_int_stokhareket_id hold -1 until their row is inserted, and that value
' decides between insert and update in stokfiskaydet and stokfisdetayekle. Adding a line runs
' these steps in order: save the slip, write the line, re-sum the totals from the database, save
' the slip again, then refresh the grid. Many TextChanged handlers chain lookups, so setting an id
' box reloads the grid, the party fields or the stock fields.
Imports System.Data.SqlClient


Public Class frmhrkstokcikis
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    ''' <summary>
    ''' dt and dr are scratch space shared by many methods below, so a value read from them is good
    ''' only until the next query method runs. fisaltbasliklariguncelle alone replaces them seven
    ''' times. dtcari and drcari are used only by txt_int_cari_id_TextChanged, so that lookup leaves
    ''' dt and dr alone.
    ''' </summary>
    Dim dt, dtcari As DataTable
    Dim dr, drcari As DataRow
    Dim girissaat, islemtarihim, uyari, sql As String
    Dim taksitsayisi, stokmiktar, stokid, cariid, ddl_deg, fisno As Integer
    Dim birimfiyati, tutari, toplamtutar As Decimal
    Dim a As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As Date
    Dim fisid As Integer = -1
    ''' <summary>
    ''' Runs a parameterized query on a fresh connection from vtb and returns the rows. Fill opens
    ''' and closes a closed connection by itself, which is why there is no Open here. Parameters
    ''' built with New SqlParameter(name, value) take their SQL type from the value, so callers that
    ''' pass .Text send strings, and the server converts them to match the column.
    ''' </summary>
    Private Function oku_parametreli(sorgu As String, ParamArray parametreler() As SqlParameter) As DataTable
        Dim tablo As New DataTable
        Using kmt As New SqlCommand(sorgu, vtb.CreateConnection())
            kmt.Parameters.AddRange(parametreler)
            Using da As New SqlDataAdapter(kmt)
                da.Fill(tablo)
            End Using
        End Using
        Return tablo
    End Function
    ''' <summary>
    ''' Puts the form back to an unsaved slip. The -1 in both id boxes makes the next stokfiskaydet
    ''' and the next stokfisdetayekle insert rather than update. Several of these assignments fire
    ''' TextChanged handlers (the fis id reloads the grid, and the cari and stok ids run lookups),
    ''' so those handlers run against the reset values.
    ''' </summary>
    Public Sub temizle()
        txt_int_fis_id.Text = -1
        txt_int_stokhareket_id.Text = -1
        ' When fisnoolustur's query fails it returns Nothing, and the slip number box ends up
        ' empty.
        txt_nva_fisno.Text = fisnoolustur()
        msk_dat_fistarihi.Text = Now.ToShortDateString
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

        txt_int_miktar.Text = 1
        ' Under mode 2, stokfisdetayekle computes VAT and adds it to the line; under mode 3 it
        ' stores zero VAT.
        ddl_int_kdvdahilharic_id.SelectedValue = 2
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

        ddl_int_birim_id.SelectedValue = 0
        ' verikontrol rejects 0 in the warehouse and department lists as no choice made.
        ddl_int_depocikis_id.SelectedValue = 0
        ddl_int_odeme.SelectedValue = 0
        ddl_int_odemeturu.SelectedValue = 0
        txt_nva_stokkodu.Focus()
    End Sub
    ''' <summary>
    ''' Inserts the slip when txt_int_fis_id holds -1 and updates it otherwise; the comparison is
    ''' numeric, so the text "-1" matches. Any exception, including a textbox value that will not
    ''' convert to its parameter type, ends up in lbluyari. Both branches clear that label first, so
    ''' callers treat an empty label after the call as success.
    ''' </summary>
    Public Sub stokfiskaydet()
        Try

            If txt_int_fis_id.Text = (-1) Then
                lbluyari.Text = ""
                Dim kmt As New SqlCommand
                kmt.Connection = vtb.CreateConnection()
                ' SCOPE_IDENTITY in the same batch returns the new fis_id, which ExecuteScalar
                ' reads below. Unlike the update branch, this insert also writes faturalanmadurumu
                ' from txt_nva_durumu.
                kmt.CommandText = "set dateformat dmy insert into tbl_fis(fisno,faturalanmadurumu,fistarihi,fissaati,depocikis_id,cari_id,bolum_id,aciklama,fisislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,toplamkdvtutari,geneltoplam) 
                values(@fisno,@faturalanmadurumu,@fistarihi,@fissaati,@depocikis_id,@cari_id,@bolum_id,@aciklama,@fisislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,@geneltoplam) select SCOPE_IDENTITY() "
                kmt.Parameters.Add("@fisno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
                kmt.Parameters.Add("@faturalanmadurumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                kmt.Parameters.Add("@fistarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
                kmt.Parameters.Add("@fissaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
                kmt.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                kmt.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                kmt.Parameters.Add("@bolum_id", SqlDbType.Int).Value = ddl_int_bolum_id.SelectedValue
                kmt.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                kmt.Parameters.Add("@fisislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
                ' Empty total boxes are sent as "0" here. The update branch passes the text
                ' unchanged, so by the time it runs the boxes must hold numbers.
                kmt.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = If(txt_int_toplammiktar.Text = "", "0", txt_int_toplammiktar.Text)
                kmt.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = If(txt_mny_toplamtutar.Text = "", "0", txt_mny_toplamtutar.Text)
                kmt.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = If(txt_mny_toplamiskonto.Text = "", "0", txt_mny_toplamiskonto.Text)
                kmt.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = If(txt_mny_toplamaratoplam.Text = "", "0", txt_mny_toplamaratoplam.Text)
                kmt.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = If(txt_mny_toplamkdvtutari.Text = "", "0", txt_mny_toplamkdvtutari.Text)
                kmt.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = If(txt_mny_geneltoplam.Text = "", "0", txt_mny_geneltoplam.Text)
                kmt.Connection.Open()
                Try
                    ' Writing the new id back switches later saves to the update branch and fires
                    ' txt_int_fis_id_TextChanged, which reloads the grid for this slip. CInt
                    ' converts the decimal that SCOPE_IDENTITY yields.
                    txt_int_fis_id.Text = CInt(kmt.ExecuteScalar)
                Finally
                    kmt.Connection.Close()
                End Try
            Else
                lbluyari.Text = ""
                Dim kmt As New SqlCommand
                kmt.Connection = vtb.CreateConnection()
                ' Leaves faturalanmadurumu untouched, so an 'F' written by faturayaaktar survives
                ' later saves; odeme_id and odemeturu_id are written only by stokfisguncelle.
                kmt.CommandText = "set dateformat dmy update tbl_fis set fisno=@fisno,fistarihi=@fistarihi,fissaati=@fissaati,depocikis_id=@depocikis_id,cari_id=@cari_id,bolum_id=@bolum_id,aciklama=@aciklama,
                fisislemturu_id=@fisislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam where fis_id=@fis_id"
                kmt.Parameters.Add("@fisno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
                kmt.Parameters.Add("@fistarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
                kmt.Parameters.Add("@fissaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
                kmt.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                kmt.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                kmt.Parameters.Add("@bolum_id", SqlDbType.Int).Value = ddl_int_bolum_id.SelectedValue
                kmt.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                kmt.Parameters.Add("@fisislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
                kmt.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                kmt.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                kmt.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                kmt.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                kmt.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                kmt.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                kmt.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
                kmt.Connection.Open()
                Try
                    kmt.ExecuteNonQuery()
                Finally
                    kmt.Connection.Close()
                End Try
            End If


        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Sums geneltutar over the lines stored in tbl_stokhareket for the slip in txt_int_fis_id, so
    ''' only lines already written count.
    ''' </summary>
    Public Function toplamgeneltutarhesapla()
        sql = "SELECT SUM(geneltutar) AS ToplamGeneltutar  FROM tbl_stokhareket WHERE fis_id=@fis_id"
        dt = oku_parametreli(sql, New SqlParameter("@fis_id", txt_int_fis_id.Text))
        dr = dt.Rows(0)
        Dim toplamgeneltutar As Decimal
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
    ''' Refreshes the footer boxes from database sums, so it must run after a line is written or
    ''' deleted. The new figures reach tbl_fis only when a later stokfiskaydet or stokfisguncelle
    ''' writes them. Example: lines with tutar 100 and 50 and indirimtutari 10 and 0 give
    ''' toplamtutar 150, toplamiskonto 10 and toplamaratoplam 140.
    ''' </summary>
    Public Sub fisaltbasliklariguncelle()
        txt_int_toplammiktar.Text = toplammiktarhesapla()
        ' txt_mny_tutar gets the current line's quantity times price, not a slip total.
        txt_mny_tutar.Text = tutarihesapla()
        txt_mny_toplamtutar.Text = toplamtutarhesapla()
        txt_mny_toplamiskonto.Text = toplamindirimhesapla()
        ' Both sums are queried again rather than read back from the boxes filled just above.
        txt_mny_toplamaratoplam.Text = toplamtutarhesapla() - toplamindirimhesapla()
        txt_mny_toplamkdvtutari.Text = toplamkdvhesapla()
        txt_mny_geneltoplam.Text = toplamgeneltutarhesapla()

    End Sub
    ''' <summary>
    ''' Inserts the line in the edit fields when txt_int_stokhareket_id holds -1, otherwise updates
    ''' that line, then refreshes the footer totals. VAT is taken on the amount before discount.
    ''' Example with miktar 3, birimfiyat 10, iskonto 10 and kdv 18 in mode 2: tutar 30,
    ''' indirimtutari 3, aratoplamtutari 27, kdvtutari 5.4, geneltutar 32.4. In mode 3, kdvtutari is
    ''' 0 and geneltutar is 27.
    ''' </summary>
    Public Sub stokfisdetayekle()
        Try

            If txt_int_stokhareket_id.Text = (-1) Then
                Dim kmt As New SqlCommand
                kmt.Connection = vtb.CreateConnection()
                kmt.CommandText = "insert into tbl_stokhareket(stok_id,depocikis_id,miktar,birimfiyat,hareket_id,tutar,fis_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar) values 
                (@stok_id,@depocikis_id,@miktar,@birimfiyat,@hareket_id,@tutar,@fis_id,@kdvdahilharic_id,@kdvorani,@indirimorani,@kdvtutari,@indirimtutari,@aratoplamtutari,@geneltutar)"
                kmt.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                kmt.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                kmt.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                kmt.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                kmt.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                kmt.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                kmt.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
                kmt.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                kmt.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                kmt.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                ' Only modes 2 and 3 add @kdvtutari and @geneltutar, which the SQL refers to, so
                ' the VAT mode list must hold one of those two for the command to run.
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    kmt.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = CalculateVatAmount()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    kmt.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                kmt.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                kmt.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    kmt.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla()) + CalculateVatAmount()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    kmt.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                kmt.Connection.Open()
                Try
                    kmt.ExecuteNonQuery()
                Finally
                    kmt.Connection.Close()
                End Try
                ' Reached only when the write succeeded, since an exception jumps straight to the
                ' Catch.
                fisaltbasliklariguncelle()
            Else
                lbluyari.Text = ""
                Dim kmt As New SqlCommand
                kmt.Connection = vtb.CreateConnection()
                ' Stores the same amounts as the insert branch, keyed by stokhareket_id; fis_id is
                ' also rewritten from txt_int_fis_id.
                kmt.CommandText = "set dateformat dmy update tbl_stokhareket set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,hareket_id=@hareket_id,tutar=@tutar,fis_id=@fis_id,kdvdahilharic_id=@kdvdahilharic_id,kdvorani=@kdvorani,
                indirimorani=@indirimorani,kdvtutari=@kdvtutari,indirimtutari=@indirimtutari,aratoplamtutari=@aratoplamtutari,geneltutar=@geneltutar where stokhareket_id=@stokhareket_id "
                kmt.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                kmt.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                kmt.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                kmt.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                kmt.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                kmt.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                kmt.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
                kmt.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                kmt.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                kmt.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    kmt.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = CalculateVatAmount()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    kmt.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                kmt.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                kmt.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    kmt.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla()) + CalculateVatAmount()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    kmt.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                kmt.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = txt_int_stokhareket_id.Text
                kmt.Connection.Open()
                Try
                    kmt.ExecuteNonQuery()
                Finally
                    kmt.Connection.Close()
                End Try
                fisaltbasliklariguncelle()
            End If

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the line under the grid's current row; with no current row, the null reference is
    ''' caught and its message shown in lbluyari. Totals are not refreshed here; btnstokcikar_Click
    ''' does that afterwards.
    ''' </summary>
    Public Sub stokfisdetaycikar()
        Try
            lbluyari.Text = ""
            Dim kmt As New SqlCommand
            kmt.Connection = vtb.CreateConnection()
            kmt.CommandText = "delete from tbl_stokhareket where stokhareket_id=@stokhareket_id"
            kmt.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            kmt.Connection.Open()
            kmt.ExecuteNonQuery()
            kmt.Connection.Close()

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Loads into the grid the lines tied either to the invoice in txt_int_fatura_id or to the slip
    ''' in txt_int_fis_id.
    ''' </summary>
    Public Sub stokfisdetaygöster()
        Try
            lbluyari.Text = ""
            Dim sql, sarti As String
            sarti = ""
            sarti &= " or fis_id=@fis_id"
            ' AND binds tighter than OR, so the filter reads (1=1 AND fatura_id=@fatura_id) OR
            ' fis_id=@fis_id.
            sql = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from view_stokhareket where 1=1 and fatura_id=@fatura_id " & sarti

            dgv_tbl_stokhareket.DataSource = oku_parametreli(sql, New SqlParameter("@fatura_id", txt_int_fatura_id.Text), New SqlParameter("@fis_id", txt_int_fis_id.Text))


        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Copies the clicked grid line into the edit fields, then the slip's header into the header
    ''' fields. Because txt_int_stokhareket_id then holds a real id, the next stokfisdetayekle
    ''' updates this line instead of inserting a new one.
    ''' </summary>
    Public Sub listebilgileriniaktar()
        Dim sql As String
        Dim id As Integer
        Dim siparis As String

        Try
            id = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            sql = "select * from view_stokhareket where stokhareket_id=" & id

            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each dr As DataRow In dt.Rows
                txt_int_stokhareket_id.Text = dr("stokhareket_id").ToString
                txt_int_fis_id.Text = dr("fis_id")
                ddl_int_kdvdahilharic_id.SelectedValue = dr("kdvdahilharic_id")
                ' When the stock id changes, txt_int_stok_id_TextChanged fills code, name, VAT,
                ' unit and a price from the stock card. The assignments after this line put the
                ' line's own stored values back over those, so this order matters.
                txt_int_stok_id.Text = dr("stok_id").ToString
                ddl_int_hareket_id.SelectedValue = dr("hareket_id")
                txt_nva_stokkodu.Text = dr("stokkodu")
                txt_nva_stokadi.Text = dr("stokadi")
                txt_int_miktar.Text = dr("miktar")
                ddl_int_birim_id.SelectedValue = dr("birim_id")
                txt_mny_birimfiyat.Text = dr("birimfiyat")
                txt_mny_tutar.Text = dr("tutar")
                txt_int_kdv.Text = dr("kdvorani")
                txt_int_iskonto.Text = dr("indirimorani")
            Next
            ' The header is read from view_fis for the fis_id just taken from the line.
            siparis = "set dateformat dmy select * from view_fis where fis_id=@fis_id"
            dt = oku_parametreli(siparis, New SqlParameter("@fis_id", txt_int_fis_id.Text))
            dr = dt.Rows(0)
            For Each fissatiri As DataRow In dt.Rows
                txt_int_fis_id.Text = dr("fis_id")
                ddl_int_fisislemturu_id.SelectedValue = dr("fisislemturu_id")
                txt_nva_fisno.Text = dr("fisno")
                msk_dat_fistarihi.Text = dr("fistarihi")
                vtb.tarihduzelt(msk_dat_fistarihi)
                msk_dat_fissaati.Text = dr("fissaati").ToString
                ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                ' Setting the party id runs its lookup, which fills the party code and name.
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
    ''' Fills the eight lists through opr1. Code that later sets SelectedValue on them, such as
    ''' temizle, relies on these items being present.
    ''' </summary>
    Public Sub combodoldur()
        opr1.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(ddl_int_bolum_id, operator1.combotip.bolum, 0, 0)
        opr1.combo_doldur(ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_fisislemturu_id, operator1.combotip.fisislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
        opr1.combo_doldur(ddl_int_odeme, operator1.combotip.odeme, 0, 0)
        opr1.combo_doldur(ddl_int_odemeturu, operator1.combotip.odemeturu, 0, 0)
        opr1.combo_doldur(ddl_int_kdvdahilharic_id, operator1.combotip.VatInclusiveExclusive, 0, 0)
    End Sub
    ''' <summary>
    ''' Returns one more than the highest numeric fisno among slips with fisislemturu_id 3, or 1
    ''' when there are none; a highest value of 41 gives 42. The same 3 makes
    ''' txt_int_stok_id_TextChanged pick satisfiyati. If the query fails, its message goes to
    ''' lbluyari and the function returns Nothing.
    ''' </summary>
    Public Function fisnoolustur()
        Dim fisno As Integer = 0
        Try
            Dim sql As String = "select MAX(CONVERT(int,fisno)) AS fisno from tbl_fis where fisislemturu_id=3"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' MAX over no rows still yields one NULL row, whose ToString is empty, so that case
            ' gives 1.
            If String.IsNullOrEmpty(dr("fisno").ToString) Then
                fisno = fisno + 1
            Else
                For Each dr As DataRow In dt.Rows
                    fisno = CInt(dr("fisno")) + 1
                Next
            End If
            Return (fisno)
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
        End Try
    End Function
    ''' <summary>
    ''' Quantity times unit price, with empty boxes counting as zero; the result is also kept in the
    ''' field tutari. Example: miktar 3 and birimfiyat 12.5 give 37.5. CInt rounds a fractional
    ''' quantity, and CDec reads the price under the current culture; non-numeric text throws to the
    ''' caller.
    ''' </summary>
    Public Function tutarihesapla()
        'txt.Text nin bosluga esit olmasi durumunda hata fırlatır cunku.
        Dim miktar As Integer = 0
        Dim bfiyat As Decimal = 0

        If txt_int_miktar.Text <> "" Then
            miktar = CInt(txt_int_miktar.Text)
        End If

        If txt_mny_birimfiyat.Text <> "" Then
            bfiyat = CDec(txt_mny_birimfiyat.Text)
        End If

        tutari = miktar * bfiyat
        Return (tutari)
    End Function
    Public Function toplamtutarhesapla()

        ' tutar is quantity times price before discount, so this is the slip's gross amount.
        sql = "SELECT SUM(tutar) AS ToplamTutar  FROM tbl_stokhareket WHERE fis_id=@fis_id"
        dt = oku_parametreli(sql, New SqlParameter("@fis_id", txt_int_fis_id.Text))
        dr = dt.Rows(0)
        Dim toplamtutar As Decimal
        ' SUM over a slip with no lines still returns one row, holding NULL. In that case
        ' zero is returned. The other toplam
        ' functions follow the same rule.
        If IsDBNull(dr("ToplamTutar")) Then
            toplamtutar = 0
        Else
            For Each dr In dt.Rows
                toplamtutar = dr("ToplamTutar")
            Next
        End If
        Return toplamtutar

    End Function
    Public Function toplammiktarhesapla()
        sql = "SELECT SUM(miktar) AS ToplamMiktar  FROM tbl_stokhareket WHERE fis_id=@fis_id"
        dt = oku_parametreli(sql, New SqlParameter("@fis_id", txt_int_fis_id.Text))
        dr = dt.Rows(0)
        Dim toplammiktar As Integer
        If IsDBNull(dr("ToplamMiktar")) Then
            toplammiktar = 0
        Else
            For Each dr In dt.Rows
                toplammiktar = dr("ToplamMiktar")
            Next
        End If
        Return toplammiktar
    End Function
    Public Function toplamindirimhesapla()

        ' The alias contains a dotted capital I, and both reads below must spell it exactly the
        ' same way.
        sql = "SELECT SUM(indirimtutari) AS Toplamİndirim  FROM tbl_stokhareket WHERE fis_id=@fis_id"
        dt = oku_parametreli(sql, New SqlParameter("@fis_id", txt_int_fis_id.Text))
        dr = dt.Rows(0)
        Dim toplamindirim As Decimal
        If IsDBNull(dr("Toplamİndirim")) Then
            toplamindirim = 0
        Else
            For Each dr In dt.Rows
                toplamindirim = dr("Toplamİndirim")
            Next
        End If
        Return toplamindirim


    End Function
    Public Function toplamkdvhesapla()
        sql = "SELECT SUM(kdvtutari) AS ToplamKdv  FROM  tbl_stokhareket WHERE fis_id=@fis_id"
        dt = oku_parametreli(sql, New SqlParameter("@fis_id", txt_int_fis_id.Text))
        dr = dt.Rows(0)
        Dim toplamkdv As Decimal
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
    ''' VAT on the line amount before discount: tutar 30 at kdv 18 gives 5.4. An empty VAT box gives
    ''' zero.
    ''' </summary>
    Public Function CalculateVatAmount()
        Dim kdv As Decimal = 0
        Dim kdvtutar As Decimal = 0

        If txt_int_kdv.Text <> "" Then
            kdv = CDec(txt_int_kdv.Text)
            kdvtutar = (tutarihesapla() * kdv) / 100
        End If
        Return kdvtutar
    End Function
    ''' <summary>
    ''' Discount as a percentage of the line amount: tutar 30 at iskonto 10 gives 3. An empty
    ''' discount box gives zero.
    ''' </summary>
    Public Function indirimhesapla()
        Dim indirim As Decimal = 0
        Dim indirimtutar As Decimal = 0

        If txt_int_iskonto.Text <> "" Then
            indirim = CDec(txt_int_iskonto.Text)
            indirimtutar = (tutarihesapla() * indirim) / 100
        End If
        Return indirimtutar
    End Function
    ''' <summary>
    ''' lbluyari is cleared after temizle so that no message written by lookups fired during the
    ''' reset remains on screen. Then both save buttons are enabled.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles NewSlipButton.Click
        temizle()
        lbluyari.Text = ""
        btnfisguncelle.Enabled = True
        btnstokekle.Enabled = True
    End Sub
    ''' <summary>
    ''' Checks the required fields in order and shows a message box for the first one that is
    ''' missing. Only when all of them pass does it return True. Otherwise it returns Nothing, which
    ''' the caller's comparison with True treats as False.
    ''' </summary>
    Public Function verikontrol()
        lbluyari.Text = ""
        verikontrol = Nothing
        Dim durum As Boolean = False
        Dim mesaj As String = ""
        If msk_dat_fistarihi.Text = "  .  ." Then
            MessageBox.Show("Fiş Tarihini Seçiniz")
        ElseIf txt_nva_fisno.Text = "" Then
            MessageBox.Show("Fiş Noyu giriniz")
        ElseIf ddl_int_depocikis_id.SelectedValue = 0 Then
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
        ElseIf ddl_int_bolum_id.Text <> "" And ddl_int_depocikis_id.Text <> "" And txt_int_stok_id.Text <> "" And txt_int_miktar.Text <> "" And txt_mny_birimfiyat.Text <> "" Then
            durum = True
            verikontrol = durum
        End If

    End Function
    ''' <summary>
    ''' Adds or updates a line. The first stokfiskaydet makes sure the slip row exists, so the line
    ''' has a fis_id; the second writes the totals that stokfisdetayekle just recomputed. Resetting
    ''' the line id in between makes the next add insert a fresh line.
    ''' </summary>
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click

        If verikontrol() = True Then
            ' When tbl_fis holds more than 40 rows, a message box is shown and both this form and
            ' onmuhasebe are closed.
            If vtb.oku_tabloya("select * from tbl_fis").Rows.Count > 40 Then
                MessageBox.Show("Programın Demo Sürümünü Kullanıyorsunuz Orjinal Programı Satın almak için irtibata geçiniz 05550000000")
                Me.Close()
                onmuhasebe.Close()
            End If
            stokfiskaydet()
            ' A failed slip insert leaves the id at -1, so no line is written.
            If txt_int_fis_id.Text = -1 Then Exit Sub
            stokfisdetayekle()
            ' stokfiskaydet cleared the label, so any text here comes from stokfisdetayekle's
            ' Catch.
            If lbluyari.Text <> "" Then Exit Sub
            txt_int_stokhareket_id.Text = -1
            stokfiskaydet()
            stokfisdetaygöster()
            frmlststokfisleri.baslikgoster()
        End If
    End Sub
    ''' <summary>
    ''' Next receipt number from tbl_kasahareket rows with kasaislemturu_id 3: the highest makbuzno
    ''' plus one, or 1 when the maximum is NULL. On an exception, the message goes to lbluyari and
    ''' Nothing is returned.
    ''' </summary>
    Public Function odememakbuznoolustur()
        Dim makbuzno As Double = 1
        Try
            Dim sql As String = "select max(makbuzno) as makbuzno from tbl_kasahareket where kasaislemturu_id=3"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If Not IsDBNull(dr("makbuzno")) Then
                For Each dr As DataRow In dt.Rows
                    makbuzno = CDbl(dr("makbuzno")) + 1
                Next
            End If
            Return (makbuzno)
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
        End Try
    End Function
    ''' <summary>
    ''' Same rule as odememakbuznoolustur, applied to tbl_bankahesaphareket rows with
    ''' bankaislemturu_id 3.
    ''' </summary>
    Public Function bankaodememakbuznoolustur()
        Dim makbuzno As Double = 1
        Try
            Dim sql As String = "select max(makbuzno) as makbuzno from tbl_bankahesaphareket where bankaislemturu_id=3"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If Not IsDBNull(dr("makbuzno")) Then
                For Each dr As DataRow In dt.Rows
                    makbuzno = CDbl(dr("makbuzno")) + 1
                Next
            End If
            Return (makbuzno)
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
        End Try
    End Function

    ''' <summary>
    ''' Same rule as odememakbuznoolustur, applied to tbl_carihareket rows with cariislemturu_id 3.
    ''' </summary>
    Public Function cariodememakbuznoolustur()
        Dim makbuzno As Double = 1
        Try
            Dim sql As String = "select max(makbuzno) as makbuzno from tbl_carihareket where cariislemturu_id=3"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If Not IsDBNull(dr("makbuzno")) Then
                For Each dr As DataRow In dt.Rows
                    makbuzno = CDbl(dr("makbuzno")) + 1
                Next
            End If
            Return (makbuzno)
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
        End Try
    End Function
    ''' <summary>
    ''' Opens frmhrkfaturasatis for the slip of the grid's current row and fills it. A row without a
    ''' fatura_id starts a new invoice (id -1, today's dates, a number from that form's
    ''' faturanoolustur, totals copied from tbl_fis). A row with one loads the existing invoice from
    ''' tbl_fatura. The slip is then marked 'F' and this form closes.
    ''' </summary>
    Public Sub faturayaaktar()
        Try
            Dim fatura_id, fis_id As Integer
            fis_id = dgv_tbl_stokhareket.CurrentRow.Cells("fis_id").Value
            frmhrkfaturasatis.Show()
            ' A NULL fatura_id on the line means no invoice has been made from it yet.
            If IsDBNull(dgv_tbl_stokhareket.CurrentRow.Cells("fatura_id").Value) Then
                fatura_id = (-1)
                frmhrkfaturasatis.msk_dat_faturatarihi.Text = Now.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_faturatarihi)
                frmhrkfaturasatis.msk_dat_faturasaati.Text = Now.ToLongTimeString
                frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_fiilisevktarihi)
                frmhrkfaturasatis.msk_dat_vadetarihi.Text = Now.ToShortDateString
                vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_vadetarihi)
                sql = "select * from tbl_fis where fis_id=" & fis_id.ToString
                dt = vtb.oku_tabloya(sql)
                dr = dt.Rows(0)
                frmhrkfaturasatis.txt_int_fis_id.Text = fis_id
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
                ' New invoices start with 2 in both payment lists; existing ones keep their stored
                ' odeme_id and odemeturu_id.
                frmhrkfaturasatis.ddl_int_odeme.SelectedValue = 2
                frmhrkfaturasatis.ddl_int_odemeturu.SelectedValue = 2
                frmhrkfaturasatis.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")

            Else
                fatura_id = dgv_tbl_stokhareket.CurrentRow.Cells("fatura_id").Value
                sql = "select * from tbl_fatura where fatura_id=" & fatura_id.ToString
                dt = vtb.oku_tabloya(sql)
                dr = dt.Rows(0)
                frmhrkfaturasatis.txt_int_fatura_id.Text = fatura_id
                frmhrkfaturasatis.txt_int_fis_id.Text = fis_id
                frmhrkfaturasatis.msk_dat_faturatarihi.Text = dr("faturatarihi")
                vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_faturatarihi)
                frmhrkfaturasatis.msk_dat_faturasaati.Text = dr("faturasaati").ToString
                frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text = dr("sevktarihi")
                vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_fiilisevktarihi)
                frmhrkfaturasatis.msk_dat_vadetarihi.Text = dr("vadetarihi")
                vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_vadetarihi)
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
            frmhrkfaturasatis.ddl_int_faturaislemturu_id.SelectedValue = 3
            frmhrkfaturasatis.ddl_int_hareket_id.SelectedValue = 3
            ' Checked before the update below, so the add button is disabled only when the slip
            ' was already marked 'F' before this call.
            If oku_parametreli("select faturalanmadurumu from tbl_fis where fis_id=@fis_id", New SqlParameter("@fis_id", fis_id)).Rows(0)(0) = "F" Then
                frmhrkfaturasatis.btnstokekle.Enabled = False
            End If

            lbluyari.Text = ""
            Dim kmt As New SqlCommand
            kmt.Connection = vtb.CreateConnection()
            ' Marks the slip in txt_int_fis_id as 'F'. stokfiskaydet's update never writes this
            ' column, so the mark stays through later saves.
            kmt.CommandText = "set dateformat dmy update tbl_fis set faturalanmadurumu=@faturalanmadurumu where fis_id=@fis_id"
            txt_nva_durumu.Text = "F"
            kmt.Parameters.Add("@faturalanmadurumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
            kmt.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
            kmt.Connection.Open()
            Try
                kmt.ExecuteNonQuery()
            Finally
                kmt.Connection.Close()
            End Try
            frmhrkfaturasatis.txt_nva_durumu.Text = "S"
            Me.Close()

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub btnfaturalandir_Click(sender As Object, e As EventArgs) Handles btnfaturalandir.Click
        faturayaaktar()
    End Sub

    ''' <summary>
    ''' Writes the header, the totals currently shown and the two payment lists to the existing slip
    ''' row; with fis_id -1 the WHERE matches no row. The footer is recomputed only after the write,
    ''' so any figures that change in that refresh are stored on the next save.
    ''' </summary>
    Public Sub stokfisguncelle()

        Try

            lbluyari.Text = ""
            Dim kmt As New SqlCommand
            kmt.Connection = vtb.CreateConnection()
            kmt.CommandText = "set dateformat dmy update tbl_fis set fisno=@fisno,fistarihi=@fistarihi,fissaati=@fissaati,depocikis_id=@depocikis_id,cari_id=@cari_id,bolum_id=@bolum_id,aciklama=@aciklama,
                fisislemturu_id=@fisislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam,
                odeme_id=@odeme_id,odemeturu_id=@odemeturu_id where fis_id=@fis_id"
            kmt.Parameters.Add("@fisno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
            kmt.Parameters.Add("@fistarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
            kmt.Parameters.Add("@fissaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
            kmt.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
            kmt.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            kmt.Parameters.Add("@bolum_id", SqlDbType.Int).Value = ddl_int_bolum_id.SelectedValue
            kmt.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
            kmt.Parameters.Add("@fisislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
            kmt.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
            kmt.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
            kmt.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
            kmt.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
            kmt.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
            kmt.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
            kmt.Parameters.Add("@odeme_id", SqlDbType.Int).Value = ddl_int_odeme.SelectedValue
            kmt.Parameters.Add("@odemeturu_id", SqlDbType.Int).Value = ddl_int_odemeturu.SelectedValue
            kmt.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
            kmt.Connection.Open()
            Try
                kmt.ExecuteNonQuery()
            Finally
                kmt.Connection.Close()
            End Try
            fisaltbasliklariguncelle()

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Saves, then hands back to the slip list and closes this form. A failed save leaves its
    ''' message in lbluyari and the form open.
    ''' </summary>
    Private Sub btnfisguncelle_Click(sender As Object, e As EventArgs) Handles btnfisguncelle.Click
        stokfisguncelle()
        If lbluyari.Text <> "" Then Exit Sub
        frmlststokfisleri.baslikgoster()
        frmlststokfisleri.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Passes a key through frmtarihsaat.secim and opens that form modally, as
    ''' btnfaturatarihsec_Click does with its own key.
    ''' </summary>
    Private Sub btnfiilisevktarih_Click(sender As Object, e As EventArgs)
        frmtarihsaat.secim.Text = "stokcikissevktarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reloads the grid with the lines of the invoice id now in the box, replacing whatever
    ''' stokfisdetaygöster or the fis id handler had loaded.
    ''' </summary>
    Private Sub txt_int_fatura_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fatura_id.TextChanged
        Try
            Dim sql As String
            sql = "select  stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where fatura_id=@fatura_id"
            dgv_tbl_stokhareket.DataSource = oku_parametreli(sql, New SqlParameter("@fatura_id", txt_int_fatura_id.Text))
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Clears the line fields for another line on the same slip; the -1 makes the next add insert.
    ''' Emptying txt_int_stok_id fires its lookup, and any error there is discarded by that
    ''' handler's empty Catch.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnyenistok.Click
        txt_int_stokhareket_id.Text = -1
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = 1
        ddl_int_birim_id.Text = ""
        txt_int_kdv.Text = 0
        txt_mny_birimfiyat.Text = 0
        txt_int_iskonto.Text = 0
        txt_nva_barkod.Focus()
    End Sub

    ''' <summary>
    ''' Filters the current slip's lines by name prefix: typing "vid" sends "vid%", so LIKE matches
    ''' names starting with it. Wildcards typed into the box are passed through.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            Dim str As String = "%"
            Dim sql As String
            sql = "select  stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where fis_id=@fis_id and stokadi like @ara"

            dgv_tbl_stokhareket.DataSource = oku_parametreli(sql, New SqlParameter("@fis_id", txt_int_fis_id.Text), New SqlParameter("@ara", txtara.Text & str))
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub


    Private Sub txt_int_miktar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_int_miktar.KeyPress

        vtb.altagecir(txt_int_iskonto, e)

    End Sub
    Private Sub txt_int_stokhareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stokhareket_id.TextChanged

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmsbtbirim.Show()
    End Sub

    Private Sub btndepo_Click(sender As Object, e As EventArgs) Handles btndepo.Click
        frmtbldepo.Show()
    End Sub

    ''' <summary>
    ''' Show does not wait, so the party fields are cleared right away, before any choice is made in
    ''' the list.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "stokcikiscariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub
    ''' <summary>
    ''' Fills the party code and name for the id in the box. An id with no row in view_cari makes
    ''' Rows(0) throw; the message lands in lbluyari and the boxes keep their text.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            Dim sql As String
            sql = "select * from view_cari where cari_id=@cari_id"
            dtcari = oku_parametreli(sql, New SqlParameter("@cari_id", txt_int_cari_id.Text))
            drcari = dtcari.Rows(0)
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
    ''' Deletes the selected line, recomputes the totals from the remaining lines, writes them
    ''' through stokfiskaydet, then refreshes this grid and calls baslikgoster on the slip list.
    ''' </summary>
    Private Sub btnstokcikar_Click(sender As Object, e As EventArgs) Handles btnstokcikar.Click
        stokfisdetaycikar()
        fisaltbasliklariguncelle()
        ' Reset so that the next add inserts a new line instead of updating the deleted id.
        txt_int_stokhareket_id.Text = -1
        stokfiskaydet()
        stokfisdetaygöster()
        frmlststokfisleri.baslikgoster()
    End Sub
    ''' <summary>
    ''' combodoldur runs outside the Try, so an error while filling the lists is not caught here.
    ''' </summary>
    Private Sub frmstokgiris_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        combodoldur()
        Try
            lbluyari.Text = ""


        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub
    Private Sub dgv_tbl_malzemehareketdetay_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokhareket.CellClick

        listebilgileriniaktar()
    End Sub

    ''' <summary>
    ''' Opens the stock list without waiting and clears the line fields right away, setting the VAT
    ''' mode back to 2 and the quantity to 1; the -1 line id makes the next add insert.
    ''' </summary>
    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click
        frmlststokgirisliste.secim.Text = "stokcikis"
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
        frmtarihsaat.secim.Text = "stokcikisfistarihi"
        frmtarihsaat.ShowDialog()
    End Sub
    ''' <summary>
    ''' Regenerates the slip number on demand, using the same rule as temizle.
    ''' </summary>
    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        txt_nva_fisno.Text = fisnoolustur()
    End Sub

    ''' <summary>
    ''' Each change looks up the stock with exactly this barcode and puts its id in txt_int_stok_id,
    ''' whose handler fills the rest. That handler writes the barcode back; the text is then
    ''' unchanged, so the chain stops. A partial barcode with no match makes Rows(0) throw, and the
    ''' message shows in lbluyari.
    ''' </summary>
    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged
        Try
            Dim sql As String
            sql = "select * from view_stok where barkod=@barkod"
            dt = oku_parametreli(sql, New SqlParameter("@barkod", txt_nva_barkod.Text))
            dr = dt.Rows(0)
            If Not dr("stok_id") Is Nothing Then
                For Each satir In dt.Rows
                    txt_int_stok_id.Text = satir("stok_id")
                Next
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid whenever the slip id box changes, including the -1 set by temizle and the
    ''' new id set after an insert; errors are ignored.
    ''' </summary>
    Private Sub txt_int_fis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fis_id.TextChanged
        Try
            Dim str As String
            str = "select  stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from view_stokhareket where fis_id=@fis_id"
            dgv_tbl_stokhareket.DataSource = oku_parametreli(str, New SqlParameter("@fis_id", txt_int_fis_id.Text))
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills the barcode, code, name, VAT rate, unit and price from view_stok. The price depends on
    ''' the slip type list: 2 takes alisfiyati, 3 takes satisfiyati, 0 clears it, and any other
    ''' value leaves the price box as it was. Errors, including an id with no row, are discarded.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Try
            Dim sql As String
            sql = "select * from view_stok where stok_id=@stok_id"
            dt = oku_parametreli(sql, New SqlParameter("@stok_id", txt_int_stok_id.Text))
            dr = dt.Rows(0)
            If Not dr("stok_id") Is Nothing Then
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

    ''' <summary>
    ''' Refreshes and shows the slip list, then closes this form without saving.
    ''' </summary>
    Private Sub btnfisliste_Click(sender As Object, e As EventArgs) Handles btnfisliste.Click
        frmlststokfisleri.baslikgoster()
        frmlststokfisleri.Show()
        Me.Close()
    End Sub
End Class
