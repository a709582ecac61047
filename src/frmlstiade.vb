' Lists return records from view_iade in a grid, narrows the list through several search boxes,
' and opens a selected or new return in one of two editing forms chosen by its type id, 2 or 3.
' Each filter handler builds a whole SELECT from scratch in the shared sql field and replaces the
' grid's DataSource, so only the filter last changed applies. Deleting, editing, report viewing
' and report design all work on the grid's current row, read through its iade_id cell. Reads go
' through vtb.oku_tabloya; deletes use SqlCommand on a connection from vtb.CreateConnection.
Imports System.Data.SqlClient
Public Class frmlstiade
    ''' <summary>
    ''' Fills the form's combo boxes in the Load handler.
    ''' </summary>
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    Dim id As Integer
    Dim dr As DataRow
    ''' <summary>
    ''' Database helper shared by every method here: it runs queries into DataTables, supplies
    ''' connections and formats date boxes.
    ''' </summary>
    Dim vtb As New veritabani
    ''' <summary>
    ''' The shared dt and dr hold the last query's table and row, and each method that runs a query
    ''' overwrites them.
    ''' </summary>
    Dim dt As DataTable
    Dim uyari As String
    ''' <summary>
    ''' Holds the query text last built by whichever method ran last, sorgula included.
    ''' </summary>
    Dim sql As String
    Dim sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"

    ''' <summary>
    ''' Loads the default list: only returns of type 2 or 3, newest date and time first.
    ''' </summary>
    Public Sub baslikgoster()
        Try
            ' set dateformat dmy makes SQL Server read date strings as day, month, year, the
            ' format the masked date boxes use.
            sql = "set dateformat dmy select  iade_id,iadeno,iadetarihi,iadesaati,vadetarihi,iadeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,odeme,odeme_id,iadeislemturu_id from view_iade where iadeislemturu_id=2 or  iadeislemturu_id=3 order by iadetarihi desc,iadesaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub


    Private Sub frmstokfisleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        opr1.combo_doldur(ddl_int_depo_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_iadeislemturu_id, operator1.combotip.iadeislemturu, 0, 0)
        ' Runs after both combos are filled, so the grid ends up showing the default type 2 and 3
        ' list.
        baslikgoster()
    End Sub

    ''' <summary>
    ''' Returns the next return number for a type as the largest numeric iadeno plus one, or 1 when
    ''' the type has no rows yet; the result is typed Object. Example: if the numbers for type 3
    ''' reach 41, the result is 42. On an error the message goes to lbluyari and no number is
    ''' assigned.
    ''' </summary>
    Public Function faturanoolustur(faturaislemturu_id As Integer)
        Dim sonid As Integer = 0
        Try
            ' iadeno is converted to int so the maximum is numeric, not by text order; a value
            ' that won't convert makes the query fail and goes to the Catch.
            Dim sorgu As String = "select MAX(CONVERT(int,iadeno)) AS iadeno from tbl_iade where iadeislemturu_id=" & faturaislemturu_id.ToString
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows.Item(0)
            ' MAX over zero rows gives one row holding NULL, which ToString turns into an empty
            ' string, so this branch starts numbering at 1.
            If String.IsNullOrEmpty(dr.Item("iadeno").ToString) Then
                sonid = sonid + 1
            Else
                ' The aggregate gives exactly one row, so this loop runs once.
                For Each satir As DataRow In dt.Rows
                    sonid = CInt(satir.Item("iadeno")) + 1
                Next
            End If
            faturanoolustur = sonid
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Function


    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click
        Call stokhareketeaktar()
    End Sub

    ''' <summary>
    ''' Deletes every stock movement row linked to the grid's current return; errors go to lbluyari.
    ''' </summary>
    Sub faturadetaylaricikar()
        'Stok hareket sil
        Try
            lbluyari.Text = ""
            Dim cmdfaturadetaylari As New SqlCommand
            cmdfaturadetaylari.Connection = vtb.CreateConnection()
            cmdfaturadetaylari.CommandText = "delete from tbl_stokhareket where iade_id=@iade_id"
            cmdfaturadetaylari.Parameters.Add("@iade_id", SqlDbType.Int).Value = dgv_tbl_faturaliste.CurrentRow.Cells.Item("iade_id").Value
            cmdfaturadetaylari.Connection.Open()
            cmdfaturadetaylari.ExecuteNonQuery()
            cmdfaturadetaylari.Connection.Close()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current return's header, but only if no tbl_stokhareket row refers to it;
    ''' otherwise it shows a message and deletes nothing.
    ''' </summary>
    Sub faturabaslikcikar()
        'Başlık Sil
        Try
            Dim iade_id As Integer
            iade_id = dgv_tbl_faturaliste.CurrentRow.Cells.Item("iade_id").Value
            ' iade_id comes from an Integer, so joining it into the text can only add digits.
            sql = "set dateformat dmy select iade_id from tbl_stokhareket where iade_id=" & iade_id.ToString & ""
            dt = vtb.oku_tabloya(sql)
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Fiş satırında İşlem Görmüş"
            Else
                lbluyari.Text = ""
                Dim cmdfaturabaslik As New SqlCommand
                cmdfaturabaslik.Connection = vtb.CreateConnection()
                cmdfaturabaslik.CommandText = "delete from tbl_iade where iade_id=@iade_id"
                cmdfaturabaslik.Parameters.Add("@iade_id", SqlDbType.Int).Value = dgv_tbl_faturaliste.CurrentRow.Cells.Item("iade_id").Value
                cmdfaturabaslik.Connection.Open()
                ' The inner Finally closes the connection even when the delete throws; the outer
                ' Catch then shows the error.
                Try
                    cmdfaturabaslik.ExecuteNonQuery()
                Finally
                    cmdfaturabaslik.Connection.Close()
                End Try
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current return, then reloads the default list whether or not the delete went
    ''' ahead.
    ''' </summary>
    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        Try
            Call faturabaslikcikar()
            Call baslikgoster()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the current return for editing: it reads the whole tbl_iade row by id, and type 2
    ''' fills frmhrkiadealistan while type 3 fills frmhrkiadesatistan. Any other type does nothing.
    ''' A row that is missing makes Rows.Item(0) throw, and the message goes to lbluyari.
    ''' </summary>
    Sub stokhareketeaktar()
        Try
            Dim iade_id As Integer
            Dim iadeislemturu_id As Integer
            iade_id = dgv_tbl_faturaliste.CurrentRow.Cells.Item("iade_id").Value
            iadeislemturu_id = dgv_tbl_faturaliste.CurrentRow.Cells.Item("iadeislemturu_id").Value
            sql = "select * from tbl_iade where iade_id=" & iade_id.ToString
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows.Item(0)
            If iadeislemturu_id = 2 Then
                'Alış Faturasına Aktarıyor.
                frmhrkiadealistan.txt_int_iade_id.Text = iade_id
                frmhrkiadealistan.txt_nva_faturano.Text = dr.Item("iadeno")
                frmhrkiadealistan.msk_dat_faturatarihi.Text = dr.Item("iadetarihi")
                ' tarihduzelt runs on each masked date box after its text is set.
                vtb.tarihduzelt(frmhrkiadealistan.msk_dat_faturatarihi)
                frmhrkiadealistan.msk_dat_faturasaati.Text = dr.Item("iadesaati").ToString
                frmhrkiadealistan.msk_dat_vadetarihi.Text = dr.Item("vadetarihi")
                vtb.tarihduzelt(frmhrkiadealistan.msk_dat_vadetarihi)
                frmhrkiadealistan.txt_nva_aciklama.Text = dr.Item("aciklama")
                frmhrkiadealistan.txt_int_toplammiktar.Text = dr.Item("toplammiktar")
                frmhrkiadealistan.txt_mny_toplamtutar.Text = dr.Item("toplamtutar")
                frmhrkiadealistan.txt_mny_toplamiskonto.Text = dr.Item("toplamiskonto")
                frmhrkiadealistan.txt_mny_toplamaratoplam.Text = dr.Item("toplamaratoplam")
                frmhrkiadealistan.txt_mny_toplamkdvtutari.Text = dr.Item("toplamkdvtutari")
                frmhrkiadealistan.txt_mny_geneltoplam.Text = dr.Item("geneltoplam")
                ' The list is closed before the editor is shown. The combo values and the cari id
                ' are set after Show, so the editor's Load has already run when they are assigned.
                Me.Close()
                frmhrkiadealistan.Show()
                frmhrkiadealistan.ddl_int_depocikis_id.SelectedValue = dr.Item("depocikis_id")
                frmhrkiadealistan.ddl_int_odeme.SelectedValue = dr.Item("odeme_id")
                frmhrkiadealistan.ddl_int_odemeturu.SelectedValue = dr.Item("odemeturu_id")
                frmhrkiadealistan.txt_int_cari_id.Text = dr.Item("cari_id")
                frmhrkiadealistan.ddl_int_faturaislemturu_id.SelectedValue = dr.Item("iadeislemturu_id")
                ' Type 2 returns get movement id 3 here and type 3 returns get 2 further down; the
                ' new-return buttons use the same pairs.
                frmhrkiadealistan.ddl_int_hareket_id.SelectedValue = 3
            End If
            If iadeislemturu_id = 3 Then
                'Satış Faturasına Aktarıyor.
                frmhrkiadesatistan.txt_int_iade_id.Text = iade_id
                frmhrkiadesatistan.txt_nva_faturano.Text = dr.Item("iadeno")
                frmhrkiadesatistan.msk_dat_faturatarihi.Text = dr.Item("iadetarihi")
                vtb.tarihduzelt(frmhrkiadesatistan.msk_dat_faturatarihi)
                frmhrkiadesatistan.msk_dat_faturasaati.Text = dr.Item("iadesaati").ToString
                frmhrkiadesatistan.msk_dat_vadetarihi.Text = dr.Item("vadetarihi")
                vtb.tarihduzelt(frmhrkiadesatistan.msk_dat_vadetarihi)
                frmhrkiadesatistan.txt_nva_aciklama.Text = dr.Item("aciklama")
                frmhrkiadesatistan.txt_int_toplammiktar.Text = dr.Item("toplammiktar")
                frmhrkiadesatistan.txt_mny_toplamtutar.Text = dr.Item("toplamtutar")
                frmhrkiadesatistan.txt_mny_toplamiskonto.Text = dr.Item("toplamiskonto")
                frmhrkiadesatistan.txt_mny_toplamaratoplam.Text = dr.Item("toplamaratoplam")
                frmhrkiadesatistan.txt_mny_toplamkdvtutari.Text = dr.Item("toplamkdvtutari")
                frmhrkiadesatistan.txt_mny_geneltoplam.Text = dr.Item("geneltoplam")
                Me.Close()
                frmhrkiadesatistan.Show()
                frmhrkiadesatistan.ddl_int_depogiris_id.SelectedValue = dr.Item("depogiris_id")
                frmhrkiadesatistan.ddl_int_odeme.SelectedValue = dr.Item("odeme_id")
                frmhrkiadesatistan.ddl_int_odemeturu.SelectedValue = dr.Item("odemeturu_id")
                frmhrkiadesatistan.txt_int_cari_id.Text = dr.Item("cari_id")
                frmhrkiadesatistan.ddl_int_faturaislemturu_id.SelectedValue = dr.Item("iadeislemturu_id")
                frmhrkiadesatistan.ddl_int_hareket_id.SelectedValue = 2
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Keeps returns of type 2 or 3 that contain a stock line whose stokadi starts with the typed
    ''' text; ending the pattern with % makes it a prefix match.
    ''' </summary>
    Private Sub txt_nva_malzemeadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_malzemeadi.TextChanged
        Try
            sql = ""
            Dim Str As String = "%"
            If txt_nva_malzemeadi.Text <> "" Then
                ' Each single quote is doubled so the typed text stays inside the SQL string
                ' literal.
                sql = " and view_iade.iade_id in (select view_stokhareket.iade_id from view_stokhareket where stokadi like '" & txt_nva_malzemeadi.Text.Replace("'", "''") & Str & "')"
            End If
            ' The filter is placed after both type tests. Since AND binds tighter than OR, the
            ' WHERE becomes (type 2 and filter) or (type 3 and filter). With an empty box it is
            ' just type 2 or type 3.
            sql = sql + " or iadeislemturu_id=3 " + sql
            sql = "set dateformat dmy select iade_id,iadeno,iadetarihi,iadesaati,vadetarihi,iadeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,odeme,odeme_id,iadeislemturu_id from view_iade where 1=1 and iadeislemturu_id=2" & sql & " order by iadetarihi desc,iadesaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the date dialog modally with secim set to the key for the start date; btnsontarihsec
    ''' does the same for the end date.
    ''' </summary>
    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        frmtarihsaat.secim.Text = "iadelistesiiadetarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub ddl_int_depo_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_depo_id.SelectedIndexChanged
        Try
            sql = ""
            If ddl_int_depo_id.Text <> "" Then
                sql = sql + " and (depocikis='" & ddl_int_depo_id.Text.Replace("'", "''") & "'"
            End If
            If ddl_int_depo_id.Text <> "" Then
                sql = sql + " or depogiris='" & ddl_int_depo_id.Text.Replace("'", "''") & "')"
            End If
            ' The two warehouse comparisons are in parentheses, so on each side of the OR a row is
            ' listed only when its type matches and its depocikis or depogiris is the warehouse.
            sql = sql + " or  iadeislemturu_id=3 " + sql
            sql = "set dateformat dmy select iade_id,iadeno,iadetarihi,iadesaati,vadetarihi,iadeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,odeme,odeme_id,iadeislemturu_id from view_iade where 1=1 and iadeislemturu_id=2" & sql & " order by iadetarihi desc,iadesaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps type 2 and 3 returns whose cariadi starts with the typed text; with an empty box both
    ''' types are listed.
    ''' </summary>
    Private Sub txt_nva_firmaadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_firmaadi.TextChanged
        Try
            sql = ""
            Dim Str As String = "%"
            If txt_nva_firmaadi.Text <> "" Then
                sql = " and cariadi like '" & txt_nva_firmaadi.Text.Replace("'", "''") & Str & "'"
            End If
            sql = sql + " or  iadeislemturu_id=3 " + sql
            sql = "set dateformat dmy select iade_id,iadeno,iadetarihi,iadesaati,vadetarihi,iadeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,odeme,odeme_id,iadeislemturu_id from view_iade where 1=1 and iadeislemturu_id=2" & sql & " order by iadetarihi desc,iadesaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmhrkiadesatistan as a new return of type 3: default combo values, the next number
    ''' for type 3, and today's date and time.
    ''' </summary>
    Private Sub btnalisfaturasi_Click(sender As Object, e As EventArgs) Handles btnalisfaturasi.Click
        frmhrkiadesatistan.Show()
        frmhrkiadesatistan.ddl_int_faturaislemturu_id.SelectedValue = 3
        frmhrkiadesatistan.ddl_int_hareket_id.SelectedValue = 2
        frmhrkiadesatistan.ddl_int_odeme.SelectedValue = 2
        frmhrkiadesatistan.ddl_int_odemeturu.SelectedValue = 2
        frmhrkiadesatistan.ddl_int_kdvdahilharic_id.SelectedValue = 2
        ' faturanoolustur queries tbl_iade, so the number is the next one free when the button is
        ' clicked; nothing is reserved.
        frmhrkiadesatistan.txt_nva_faturano.Text = faturanoolustur(3)
        frmhrkiadesatistan.msk_dat_faturatarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkiadesatistan.msk_dat_faturatarihi)
        frmhrkiadesatistan.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrkiadesatistan.msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkiadesatistan.msk_dat_vadetarihi)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens frmhrkiadealistan as a new type 2 return, with the next type 2 number and today's date
    ''' and time.
    ''' </summary>
    Private Sub btnsatisfaturasi_Click(sender As Object, e As EventArgs) Handles btnsatisfaturasi.Click
        frmhrkiadealistan.Show()
        frmhrkiadealistan.ddl_int_faturaislemturu_id.SelectedValue = 2
        frmhrkiadealistan.ddl_int_hareket_id.SelectedValue = 3
        frmhrkiadealistan.ddl_int_odeme.SelectedValue = 2
        frmhrkiadealistan.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkiadealistan.ddl_int_odemeturu.SelectedValue = 2
        frmhrkiadealistan.txt_nva_faturano.Text = faturanoolustur(2)
        frmhrkiadealistan.msk_dat_faturatarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkiadealistan.msk_dat_faturatarihi)
        frmhrkiadealistan.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrkiadealistan.msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkiadealistan.msk_dat_vadetarihi)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the FastReport designer with the selected return's report data registered, so fields
    ''' can be laid out against real columns. Errors go to lbluyari.
    ''' </summary>
    Sub tasarla()
        Try
            ' sorgula reads the grid's current row, so the designer gets the same view_iaderapor
            ' columns that btnrapor shows.
            Dim da As New SqlClient.SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim ds As New DataSet()
            da.Fill(ds)
            Dim rapor As New FastReport.Report()
            rapor.RegisterData(ds)
            rapor.Design(True)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a row opens that return for editing, the same as btnduzelt.
    ''' </summary>
    Private Sub dgv_tbl_faturaliste_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_faturaliste.CellDoubleClick
        Call stokhareketeaktar()
    End Sub

    ''' <summary>
    ''' Builds the date filter from both boxes; the text "  .  ." is how an empty box reads. Start
    ''' only gives that exact day, end only gives everything from 01.01.1900 up to the end, both
    ''' give the range, and neither gives no date limit. Example: 01.03.2024 to 31.03.2024 gives
    ''' iadetarihi&gt;='01.03.2024' and iadetarihi&lt;='31.03.2024'.
    ''' </summary>
    Private Sub msk_dat_faturatarihi_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_faturatarihi.TextChanged
        Try
            sql = ""
            If msk_dat_faturatarihi.Text <> "  .  ." And msk_dat_faturatarihi1.Text = "  .  ." Then
                sql = " and iadetarihi='" & msk_dat_faturatarihi.Text & "' "
            End If
            If msk_dat_faturatarihi.Text = "  .  ." And msk_dat_faturatarihi1.Text <> "  .  ." Then
                sql = " and iadetarihi  between '01.01.1900' and  '" & msk_dat_faturatarihi1.Text & "' "
            End If
            If msk_dat_faturatarihi.Text = "  .  ." And msk_dat_faturatarihi1.Text = "  .  ." Then
                sql = " and 1=1 "
            End If
            If msk_dat_faturatarihi.Text <> "  .  ." And msk_dat_faturatarihi1.Text <> "  .  ." Then
                sql = " and iadetarihi>='" & msk_dat_faturatarihi.Text & "' and iadetarihi<='" & msk_dat_faturatarihi1.Text & "'"
            End If
            ' As in the other handlers, the date test is repeated after the OR, so it limits both
            ' type 2 and type 3 rows.
            sql = sql + " or  iadeislemturu_id=3 " + sql
            sql = "set dateformat dmy select iade_id,iadeno,iadetarihi,iadesaati,vadetarihi,iadeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,odeme,odeme_id,iadeislemturu_id from view_iade where 1=1 and iadeislemturu_id=2" & sql & " order by iadetarihi desc,iadesaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Looks for an exact iadeno match across every return type, since this query has no type test.
    ''' </summary>
    Private Sub txt_nva_iadeno_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_iadeno.TextChanged
        Try
            sql = ""
            If txt_nva_iadeno.Text <> "" Then
                sql = " and iadeno = '" & txt_nva_iadeno.Text.Replace("'", "''") & "'"
            End If
            sql = "set dateformat dmy select iade_id,iadeno,iadetarihi,iadesaati,vadetarihi,iadeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,odeme,odeme_id,iadeislemturu_id from view_iade where 1=1" & sql & " order by iadetarihi desc,iadesaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Filters by the type's display text across all rows of view_iade; with an empty selection
    ''' every return is listed, whatever its type.
    ''' </summary>
    Private Sub ddl_int_iadeislemturu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_iadeislemturu_id.SelectedIndexChanged
        Try
            sql = ""
            If ddl_int_iadeislemturu_id.Text <> "" Then
                sql = sql + " and iadeislemturu='" & ddl_int_iadeislemturu_id.Text.Replace("'", "''") & "'"
            End If
            sql = "set dateformat dmy select iade_id,iadeno,iadetarihi,iadesaati,vadetarihi,iadeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,odeme,odeme_id,iadeislemturu_id from view_iade where 1=1" & sql & " order by iadetarihi desc,iadesaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears every filter box. Each change can raise its own handler and reload the grid, so the
    ''' grid ends up as the last handler to fire builds it.
    ''' </summary>
    Private Sub btntemizle_Click(sender As Object, e As EventArgs) Handles btntemizle.Click
        txt_nva_iadeno.Text = ""
        txt_nva_firmaadi.Text = ""
        txt_nva_malzemeadi.Text = ""
        msk_dat_faturatarihi.Text = "  .  ."
        msk_dat_faturatarihi1.Text = "  .  ."
        vtb.tarihduzelt(msk_dat_faturatarihi)
        vtb.tarihduzelt(msk_dat_faturatarihi1)
        ' SelectedValue 0 is the value these two combos are reset to.
        ddl_int_iadeislemturu_id.SelectedValue = 0
        ddl_int_depo_id.SelectedValue = 0
        txt_nva_iadeno.Focus()
    End Sub

    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "iadelistesiiadetarihi1"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Does the same work as the start-date handler, so a change to either box rebuilds the date
    ''' filter from both.
    ''' </summary>
    Private Sub msk_dat_faturatarihi1_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_faturatarihi1.TextChanged
        Try
            sql = ""
            If msk_dat_faturatarihi.Text <> "  .  ." And msk_dat_faturatarihi1.Text = "  .  ." Then
                sql = " and iadetarihi='" & msk_dat_faturatarihi.Text & "' "
            End If
            If msk_dat_faturatarihi.Text = "  .  ." And msk_dat_faturatarihi1.Text <> "  .  ." Then
                sql = " and iadetarihi  between '01.01.1900' and  '" & msk_dat_faturatarihi1.Text & "' "
            End If
            If msk_dat_faturatarihi.Text = "  .  ." And msk_dat_faturatarihi1.Text = "  .  ." Then
                sql = " and 1=1 "
            End If
            If msk_dat_faturatarihi.Text <> "  .  ." And msk_dat_faturatarihi1.Text <> "  .  ." Then
                sql = " and iadetarihi>='" & msk_dat_faturatarihi.Text & "' and iadetarihi<='" & msk_dat_faturatarihi1.Text & "'"
            End If
            sql = sql + " or  iadeislemturu_id=3 " + sql
            sql = "set dateformat dmy select iade_id,iadeno,iadetarihi,iadesaati,vadetarihi,iadeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,odeme,odeme_id,iadeislemturu_id from view_iade where 1=1 and iadeislemturu_id=2" & sql & " order by iadetarihi desc,iadesaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the report query for the grid's current row as Object, and also stores it in the
    ''' shared sql field. If the current row can't be read, the error is swallowed and nothing is
    ''' returned.
    ''' </summary>
    Function sorgula()
        Try
            id = dgv_tbl_faturaliste.CurrentRow.Cells.Item("iade_id").Value
            sql = ""
            ' id comes from the iade_id cell, and assigning it to the Integer field converts it
            ' before it goes into the text.
            sql = sql + "set dateformat dmy select * from view_iaderapor where iade_id=" & id
            sorgula = sql
        Catch ex As Exception

        End Try
    End Function

    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click
        Call tasarla()
    End Sub

    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        Try
            ' Uses the same current-row query as tasarla, so a layout made in the designer matches
            ' the columns filled here.
            Dim da As New SqlClient.SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim ds As New DataSet()
            da.Fill(ds)
            Dim rapor As New FastReport.Report()
            ' The report layout is loaded from this fixed path. Data is registered after Load,
            ' and AutoFillDataSet fills it when the report is shown.
            rapor.Load("c:\data\raporlar\iade.frx")
            rapor.RegisterData(ds)
            rapor.AutoFillDataSet = True
            rapor.Show()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
End Class
