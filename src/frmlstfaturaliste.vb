' Lists invoices of operation types 2, 3 and 4 in a grid and lets the user narrow the list with
' one filter control at a time. It opens purchase, sales or retail-sale entry forms, either empty
' for a new invoice or filled from the selected row. Grid reads go through vtb.oku_tabloya into
' the shared dt field, and the load routine, the delete path and every filter handler rebind
' dgv_tbl_faturaliste.DataSource from it. Editing, deleting and reporting all take the invoice id
' from the grid's CurrentRow, so they need a selected row. Because dt, dr and sql are form-level
' fields, each method overwrites what the previous one left in them.
Imports System.Data.SqlClient
Imports FastReport
Public Class frmlstfaturaliste
    ''' <summary>
    ''' opr1 only fills the four filter combos at load; vtb supplies connections, table reads and
    ''' the tarihduzelt date formatting used on every masked date box.
    ''' </summary>
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    Dim id As Integer
    Dim dr As DataRow
    Dim vtb As New veritabani
    ''' <summary>
    ''' Shared scratch table that several methods reassign. Reassigning it does not change the grid,
    ''' which keeps the table object it was last bound to.
    ''' </summary>
    Dim dt As DataTable
    Dim uyari, sql, sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"
    ''' <summary>
    ''' Shows the unfiltered list: every invoice whose operation type is 2, 3 or 4, newest first by
    ''' date and then by time within a day. On any error the message goes to lbluyari and the grid
    ''' keeps its previous rows.
    ''' </summary>
    Public Sub baslikgoster()
        Try
            sql = "set dateformat dmy select  fatura_id,faturano,faturatarihi,faturasaati,vadetarihi,durumu,faturaislemturu,toplamaratoplam,toplamkdvtutari,geneltoplam,cariadi,aciklama,odeme,depogiris,depocikis,odeme_id,faturaislemturu_id from view_fatura where faturaislemturu_id=2 or  faturaislemturu_id=3 or faturaislemturu_id=4 order by faturatarihi desc,faturasaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
            Exit Sub
        Catch ex As Exception

            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Loading the list before and after filling the combos is deliberate. If filling a combo
    ''' raises its SelectedIndexChanged handler, that handler rebinds the grid with a one-control
    ''' filter, and the final baslikgoster call brings back the full list.
    ''' </summary>
    Private Sub frmstokfisleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        baslikgoster()
        opr1.combo_doldur(ddl_int_depo_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_odeme_id, operator1.combotip.odeme, 0, 0)
        opr1.combo_doldur(ddl_int_faturaislemturu_id, operator1.combotip.faturaislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_odemeturu_id, operator1.combotip.odemeturu, 0, 0)
        baslikgoster()
    End Sub
    ''' <summary>
    ''' Returns the next invoice number for one operation type as the highest numeric faturano of
    ''' that type plus one. For example, existing numbers 7, 12 and 41 give 42. With no invoices of
    ''' that type, MAX returns NULL, the field reads as an empty string, and the result is 1. Every
    ''' faturano of that type must convert to int, otherwise the query fails and the catch runs.
    ''' </summary>
    Public Function faturanoolustur(faturaislemturu_id As Integer)
        Dim sonuc As Integer = 0
        Try
            ' The type id is an Integer, so concatenating it cannot add anything but digits to the
            ' query.
            Dim komut As String = "select MAX(CONVERT(int,faturano)) AS faturano from tbl_fatura where faturaislemturu_id=" & faturaislemturu_id.ToString
            dt = vtb.oku_tabloya(komut)
            dr = dt.Rows(0)

            If String.IsNullOrEmpty(dr("faturano").ToString) = True Then
                sonuc = sonuc + 1
            Else
                ' The aggregate query yields exactly one row, so this loop runs once and simply
                ' assigns that maximum plus one.
                For Each a As DataRow In dt.Rows
                    sonuc = CInt(a("faturano")) + 1
                Next
            End If

            Return sonuc
            Exit Function

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
                Exit Function
            End If
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Opens the selected invoice for editing, the same path as double-clicking a grid row.
    ''' </summary>
    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click
        stokhareketeaktar()

    End Sub
    ''' <summary>
    ''' Deletes every tbl_malzemehareketdetay row linked to the selected invoice through a
    ''' parameterized command. The inner Finally closes the connection even when ExecuteNonQuery
    ''' throws, and the outer catch also reports a missing CurrentRow.
    ''' </summary>
    Public Sub faturadetaylaricikar()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = "delete from tbl_malzemehareketdetay where fatura_id=@fatura_id"
            cmd.Parameters.Add("@fatura_id", SqlDbType.Int).Value = dgv_tbl_faturaliste.CurrentRow.Cells("fatura_id").Value
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the selected invoice header, but only when no stock movement refers to it. The guard
    ''' runs first, so an invoice with movements is never removed here.
    ''' </summary>
    Public Sub faturabaslikcikar()
        Try
            Dim faturaid As Integer = dgv_tbl_faturaliste.CurrentRow.Cells("fatura_id").Value

            ' Any row in tbl_stokhareket with this fatura_id blocks the delete, leaving only the
            ' status message. The id came from the grid as an Integer, so it is safe to place it
            ' in the text.
            sql = "set dateformat dmy select fatura_id from tbl_stokhareket where fatura_id=" & faturaid.ToString & ""
            dt = vtb.oku_tabloya(sql)
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Fatura satırında İşlem Görmüş"
                Exit Sub
            End If
            ' The warning is cleared only once the guard has passed, so a blocked delete leaves
            ' its message on screen.
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            ' Only the header row in tbl_fatura is removed; the id is read again from CurrentRow,
            ' which still points at the same row.
            cmd.CommandText = "delete from tbl_fatura where fatura_id=@fatura_id"
            cmd.Parameters.Add("@fatura_id", SqlDbType.Int).Value = dgv_tbl_faturaliste.CurrentRow.Cells("fatura_id").Value
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            Exit Sub
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' The grid is reloaded after every delete attempt, including a blocked one. Both called
    ''' methods report their own errors in lbluyari, so this outer catch has almost nothing left to
    ''' catch.
    ''' </summary>
    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        Try

            faturabaslikcikar()
            baslikgoster()

            Exit Sub
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reads the full tbl_fatura row because the entry forms need columns the grid query does not
    ''' select, such as sevktarihi and toplammiktar. It then copies that row into the purchase form
    ''' for type 2 or the sales form for type 3. For any other type, such as 4, nothing is copied
    ''' and this form stays open.
    ''' </summary>
    Public Sub stokhareketeaktar()
        Try
            Dim faturaid As Integer
            Dim faturaislemturu_id As Integer
            faturaid = dgv_tbl_faturaliste.CurrentRow.Cells("fatura_id").Value
            faturaislemturu_id = dgv_tbl_faturaliste.CurrentRow.Cells("faturaislemturu_id").Value
            sql = "select * from tbl_fatura where fatura_id=" & faturaid.ToString
            dt = vtb.oku_tabloya(sql)
            ' Rows(0) throws if the invoice no longer exists; the catch turns that into a message.
            dr = dt.Rows(0)
            If faturaislemturu_id = 2 Then
                frmhrkfaturaalis.txt_int_fatura_id.Text = faturaid
                frmhrkfaturaalis.txt_nva_faturano.Text = dr("faturano")
                ' Statuses S, Sip. and İrs. disable the target form's btnstokekle; the code here
                ' only ever turns it off.
                If IIf(dr("durumu") = "S" Or dr("durumu") = "Sip." Or dr("durumu") = "İrs.", True, False) Then frmhrkfaturaalis.btnstokekle.Enabled = False
                frmhrkfaturaalis.msk_dat_faturatarihi.Text = dr("faturatarihi")
                ' Each date box is passed to tarihduzelt right after its text is set, and the same
                ' pairing appears wherever this form fills a date.
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_faturatarihi)
                frmhrkfaturaalis.msk_dat_vadetarihi.Text = dr("vadetarihi")
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_vadetarihi)
                frmhrkfaturaalis.msk_dat_fiilisevktarihi.Text = dr("sevktarihi")
                vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_fiilisevktarihi)
                frmhrkfaturaalis.msk_dat_faturasaati.Text = dr("faturasaati").ToString
                frmhrkfaturaalis.txt_nva_aciklama.Text = dr("aciklama")
                frmhrkfaturaalis.txt_int_toplammiktar.Text = dr("toplammiktar")
                frmhrkfaturaalis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                frmhrkfaturaalis.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                frmhrkfaturaalis.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                frmhrkfaturaalis.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                frmhrkfaturaalis.txt_mny_geneltoplam.Text = dr("geneltoplam")
                ' This form closes before the target is shown. The remaining lines still run
                ' because the method keeps executing and dr still holds the row.
                Me.Close()

                frmhrkfaturaalis.Show()
                ' The combo selections and the account id are assigned only after Show, unlike the
                ' text fields above.
                frmhrkfaturaalis.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                frmhrkfaturaalis.ddl_int_odeme.SelectedValue = dr("odeme_id")
                frmhrkfaturaalis.ddl_int_odemeturu.SelectedValue = dr("odemeturu_id")
                frmhrkfaturaalis.txt_int_cari_id.Text = dr("cari_id")
                frmhrkfaturaalis.ddl_int_faturaislemturu_id.SelectedValue = dr("faturaislemturu_id")
                frmhrkfaturaalis.ddl_int_hareket_id.SelectedValue = 2
            End If
            ' Sales mirror the purchase branch, except that the warehouse comes from depocikis_id
            ' rather than depogiris_id and the movement combo is set to 3.
            If faturaislemturu_id = 3 Then
                frmhrkfaturasatis.txt_int_fatura_id.Text = faturaid
                frmhrkfaturasatis.txt_nva_faturano.Text = dr("faturano")
                If IIf(dr("durumu") = "S" Or dr("durumu") = "Sip." Or dr("durumu") = "İrs.", True, False) Then frmhrkfaturasatis.btnstokekle.Enabled = False
                frmhrkfaturasatis.msk_dat_faturatarihi.Text = dr("faturatarihi")
                vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_faturatarihi)
                frmhrkfaturasatis.msk_dat_faturasaati.Text = dr("faturasaati").ToString
                frmhrkfaturasatis.msk_dat_vadetarihi.Text = dr("vadetarihi")
                vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_vadetarihi)
                frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text = dr("sevktarihi")
                vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_fiilisevktarihi)
                frmhrkfaturasatis.txt_nva_aciklama.Text = dr("aciklama")
                frmhrkfaturasatis.txt_int_toplammiktar.Text = dr("toplammiktar")
                frmhrkfaturasatis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                frmhrkfaturasatis.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                frmhrkfaturasatis.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                frmhrkfaturasatis.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                frmhrkfaturasatis.txt_mny_geneltoplam.Text = dr("geneltoplam")
                Me.Close()
                frmhrkfaturasatis.Show()
                frmhrkfaturasatis.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                frmhrkfaturasatis.ddl_int_odeme.SelectedValue = dr("odeme_id")
                frmhrkfaturasatis.ddl_int_odemeturu.SelectedValue = dr("odemeturu_id")
                frmhrkfaturasatis.txt_int_cari_id.Text = dr("cari_id")
                frmhrkfaturasatis.ddl_int_faturaislemturu_id.SelectedValue = dr("faturaislemturu_id")
                frmhrkfaturasatis.ddl_int_hareket_id.SelectedValue = 3
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Product-name filter: keeps invoices that have at least one stock movement whose product name
    ''' starts with the typed text.
    ''' </summary>
    Private Sub txt_nva_malzemeadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_malzemeadi.TextChanged
        Try
            sql = ""
            Dim Str As String = "%"
            ' Doubling single quotes keeps the typed text inside the SQL literal, and the trailing
            ' % makes it a prefix match. For example, typing vida matches stokadi like 'vida%'.
            If (txt_nva_malzemeadi.Text = "") = False Then sql = sql & " and view_fatura.fatura_id in (select view_stokhareket.fatura_id from view_stokhareket where stokadi like '" & txt_nva_malzemeadi.Text.Replace("'", "''") & Str & "')"
            ' With filter F, these two lines give F + " or type=3 " + F, then that string + " or
            ' type=4 " + the same string. Since AND binds tighter than OR, the final WHERE means
            ' (type=2 and F) or (type=3 and F) or (type=4 and F). With no filter the result is
            ' type 2, 3 or 4, the same set baslikgoster shows.
            sql = sql & " or  faturaislemturu_id=3 " & sql
            sql = sql & " or  faturaislemturu_id=4 " & sql
            sql = "set dateformat dmy select fatura_id,faturano,faturatarihi,faturasaati,vadetarihi,durumu,faturaislemturu,toplamaratoplam,toplamkdvtutari,geneltoplam,cariadi,aciklama,odeme,depogiris,depocikis,odeme_id,faturaislemturu_id from view_fatura where 1=1 and faturaislemturu_id=2" & sql & " order by faturatarihi desc,faturasaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
            Exit Sub
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Opens the date picker modally after writing a key into frmtarihsaat.secim; the end-date
    ''' button uses a different key ending in 1.
    ''' </summary>
    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click

        frmtarihsaat.secim.Text = "faturalistesifaturatarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Warehouse filter: keeps invoices whose outgoing or incoming warehouse name equals the combo
    ''' text.
    ''' </summary>
    Private Sub ddl_int_depo_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_depo_id.SelectedIndexChanged
        Try
            sql = ""
            ' The opening parenthesis here and the closing one on the next line depend on the same
            ' condition, so the OR between the two warehouse columns stays grouped. Without that
            ' grouping, the type OR chain built next would no longer apply the filter to each
            ' type.
            If (ddl_int_depo_id.Text = "") = False Then sql = sql & " and (depocikis='" & ddl_int_depo_id.Text.Replace("'", "''") & "'"
            If (ddl_int_depo_id.Text = "") = False Then sql = sql & " or depogiris='" & ddl_int_depo_id.Text.Replace("'", "''") & "')"
            sql = sql & " or  faturaislemturu_id=3 " & sql
            sql = sql & " or  faturaislemturu_id=4 " & sql
            sql = "set dateformat dmy select fatura_id,faturano,faturatarihi,faturasaati,vadetarihi,durumu,faturaislemturu,toplamaratoplam,toplamkdvtutari,geneltoplam,cariadi,aciklama,odeme,depogiris,depocikis,odeme_id,faturaislemturu_id from view_fatura where 1=1 and faturaislemturu_id=2" & sql & " order by faturatarihi desc,faturasaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
            Exit Sub
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Company filter: a prefix match on cariadi. It is built like the other filters and uses only
    ''' this text box, so filters on other controls are not combined with it.
    ''' </summary>
    Private Sub txt_nva_firmaadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_firmaadi.TextChanged
        Try
            sql = ""
            Dim Str As String = "%"
            If (txt_nva_firmaadi.Text = "") = False Then sql = sql & " and cariadi like '" & txt_nva_firmaadi.Text.Replace("'", "''") & Str & "'"
            sql = sql & " or  faturaislemturu_id=3 " & sql
            sql = sql & " or  faturaislemturu_id=4 " & sql
            sql = "set dateformat dmy select fatura_id,faturano,faturatarihi,faturasaati,vadetarihi,durumu,faturaislemturu,toplamaratoplam,toplamkdvtutari,geneltoplam,cariadi,aciklama,odeme,depogiris,depocikis,odeme_id,faturaislemturu_id from view_fatura where 1=1 and faturaislemturu_id=2" & sql & " order by faturatarihi desc,faturasaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
            Exit Sub
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new purchase invoice: the form is shown first, then its combos are preset to 2. Its
    ''' number comes from faturanoolustur(2), and all three dates get today with the time as the
    ''' current long time string.
    ''' </summary>
    Private Sub btnalisfaturasi_Click(sender As Object, e As EventArgs) Handles btnalisfaturasi.Click
        frmhrkfaturaalis.Show()
        frmhrkfaturaalis.ddl_int_faturaislemturu_id.SelectedValue = 2
        frmhrkfaturaalis.ddl_int_hareket_id.SelectedValue = 2
        frmhrkfaturaalis.ddl_int_odeme.SelectedValue = 2
        frmhrkfaturaalis.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkfaturaalis.ddl_int_odemeturu.SelectedValue = 2
        frmhrkfaturaalis.txt_nva_faturano.Text = faturanoolustur(2)
        frmhrkfaturaalis.msk_dat_faturatarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_faturatarihi)
        frmhrkfaturaalis.msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_vadetarihi)
        frmhrkfaturaalis.msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_fiilisevktarihi)
        frmhrkfaturaalis.msk_dat_faturasaati.Text = Now.ToLongTimeString
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a new sales invoice with type and movement 3, payment and payment type 2, and the
    ''' next type 3 number.
    ''' </summary>
    Private Sub btnsatisfaturasi_Click(sender As Object, e As EventArgs) Handles btnsatisfaturasi.Click
        frmhrkfaturasatis.Show()
        frmhrkfaturasatis.ddl_int_faturaislemturu_id.SelectedValue = 3
        frmhrkfaturasatis.ddl_int_hareket_id.SelectedValue = 3
        frmhrkfaturasatis.ddl_int_odeme.SelectedValue = 2
        frmhrkfaturasatis.ddl_int_odemeturu.SelectedValue = 2
        frmhrkfaturasatis.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkfaturasatis.txt_nva_faturano.Text = faturanoolustur(3)
        frmhrkfaturasatis.msk_dat_faturatarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_faturatarihi)
        frmhrkfaturasatis.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrkfaturasatis.msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_vadetarihi)
        frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_fiilisevktarihi)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the FastReport designer with the selected invoice's rows from view_faturarapor
    ''' registered as data. Errors go to lbluyari.
    ''' </summary>
    Public Sub tasarla()

        Try
            ' sorgula supplies the query for the selected invoice, and Fill opens and closes the
            ' adapter's connection itself.
            Dim da As New System.Data.SqlClient.SqlDataAdapter(sorgula, vtb.CreateConnection())
            Dim ds As New System.Data.DataSet
            da.Fill(ds)
            Dim rpr As New Report
            rpr.RegisterData(ds)
            rpr.Design(True)

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Double-clicking any cell opens the current row for editing.
    ''' </summary>
    Private Sub dgv_tbl_faturaliste_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_faturaliste.CellDoubleClick
        stokhareketeaktar()


    End Sub

    ''' <summary>
    ''' Date-range filter built from both date boxes, where the mask text "  .  ." counts as empty.
    ''' Only a start date gives an exact match on that day, and only an end date gives everything
    ''' from 01.01.1900 up to it. Both give an inclusive range, and neither gives no date condition.
    ''' </summary>
    Private Sub msk_dat_faturatarihi_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_faturatarihi.TextChanged
        Try
            sql = ""
            If (msk_dat_faturatarihi.Text = "  .  ." = False) And (msk_dat_faturatarihi1.Text = "  .  ." = True) Then
                sql = " and faturatarihi='" & msk_dat_faturatarihi.Text & "' "
            End If
            If (msk_dat_faturatarihi.Text = "  .  ." = True) And (msk_dat_faturatarihi1.Text = "  .  ." = False) Then
                sql = " and faturatarihi  between '01.01.1900' and  '" & msk_dat_faturatarihi1.Text & "' "
            End If
            If (msk_dat_faturatarihi.Text = "  .  ." = True) And (msk_dat_faturatarihi1.Text = "  .  ." = True) Then
                sql = " and 1=1 "
            End If
            If (msk_dat_faturatarihi.Text = "  .  ." = False) And (msk_dat_faturatarihi1.Text = "  .  ." = False) Then
                sql = " and faturatarihi>='" & msk_dat_faturatarihi.Text & "' and faturatarihi<='" & msk_dat_faturatarihi1.Text & "'"
            End If
            sql = sql & " or  faturaislemturu_id=3 " & sql
            sql = sql & " or  faturaislemturu_id=4 " & sql
            ' set dateformat dmy makes SQL Server read the quoted dates as day.month.year, so
            ' 05.03.2024 means 5 March. An incomplete date makes the query fail, and the empty
            ' catch leaves the grid unchanged.
            sql = "set dateformat dmy select fatura_id,faturano,faturatarihi,faturasaati,vadetarihi,durumu,faturaislemturu,toplamaratoplam,toplamkdvtutari,geneltoplam,cariadi,aciklama,odeme,depogiris,depocikis,odeme_id,faturaislemturu_id from view_fatura where 1=1 and faturaislemturu_id=2" & sql & " order by faturatarihi desc,faturasaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Invoice-number filter: an exact match on the typed text rather than a prefix, so partial
    ''' numbers match nothing.
    ''' </summary>
    Private Sub txt_nva_faturano_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_faturano.TextChanged
        Try
            sql = ""
            Dim Str As String = "%"
            If (txt_nva_faturano.Text = "") = False Then sql = sql & " and faturano='" & txt_nva_faturano.Text.Replace("'", "''") & "'"
            sql = sql & " or  faturaislemturu_id=3 " & sql
            sql = sql & " or  faturaislemturu_id=4 " & sql
            sql = "set dateformat dmy select fatura_id,faturano,faturatarihi,faturasaati,vadetarihi,durumu,faturaislemturu,toplamaratoplam,toplamkdvtutari,geneltoplam,cariadi,aciklama,odeme,depogiris,depocikis,odeme_id,faturaislemturu_id from view_fatura where 1=1 and faturaislemturu_id=2" & sql & " order by faturatarihi desc,faturasaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
            Exit Sub
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Payment filter: exact match of the odeme column against the combo's display text, not its
    ''' value.
    ''' </summary>
    Private Sub ddl_int_acikkapalifatura_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_odeme_id.SelectedIndexChanged
        Try
            sql = ""
            If (ddl_int_odeme_id.Text = "") = False Then sql = sql & " and odeme='" & ddl_int_odeme_id.Text.Replace("'", "''") & "'"
            sql = sql & " or  faturaislemturu_id=3 " & sql
            sql = sql & " or  faturaislemturu_id=4 " & sql
            sql = "set dateformat dmy select fatura_id,faturano,faturatarihi,faturasaati,vadetarihi,durumu,faturaislemturu,toplamaratoplam,toplamkdvtutari,geneltoplam,cariadi,aciklama,odeme,depogiris,depocikis,odeme_id,faturaislemturu_id from view_fatura where 1=1 and faturaislemturu_id=2" & sql & " order by faturatarihi desc,faturasaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
            Exit Sub
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Operation-type filter: matches the faturaislemturu name. The type OR chain still limits
    ''' results to types 2, 3 and 4 whatever is picked.
    ''' </summary>
    Private Sub ddl_int_faturaturu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_faturaislemturu_id.SelectedIndexChanged
        Try
            sql = ""
            If (ddl_int_faturaislemturu_id.Text = "") = False Then sql = sql & " and faturaislemturu='" & ddl_int_faturaislemturu_id.Text.Replace("'", "''") & "'"
            sql = sql & " or  faturaislemturu_id=3 " & sql
            sql = sql & " or  faturaislemturu_id=4 " & sql
            sql = "set dateformat dmy select fatura_id,faturano,faturatarihi,faturasaati,vadetarihi,durumu,faturaislemturu,toplamaratoplam,toplamkdvtutari,geneltoplam,cariadi,aciklama,odeme,depogiris,depocikis,odeme_id,faturaislemturu_id from view_fatura where 1=1 and faturaislemturu_id=2" & sql & " order by faturatarihi desc,faturasaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
            Exit Sub
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Payment-type filter: exact match of odemeturu against the combo's display text.
    ''' </summary>
    Private Sub ddl_int_odemeturu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_odemeturu_id.SelectedIndexChanged
        Try
            sql = ""
            If (ddl_int_odemeturu_id.Text = "") = False Then sql = sql & " and odemeturu='" & ddl_int_odemeturu_id.Text.Replace("'", "''") & "'"
            sql = sql & " or  faturaislemturu_id=3 " & sql
            sql = sql & " or  faturaislemturu_id=4 " & sql
            sql = "set dateformat dmy select fatura_id,faturano,faturatarihi,faturasaati,vadetarihi,durumu,faturaislemturu,toplamaratoplam,toplamkdvtutari,geneltoplam,cariadi,aciklama,odeme,depogiris,depocikis,odeme_id,faturaislemturu_id from view_fatura where 1=1 and faturaislemturu_id=2" & sql & " order by faturatarihi desc,faturasaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
            Exit Sub
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Each assignment here raises that control's own filter handler. Because every handler
    ''' rebuilds the query from its own control alone, the last one to fire decides the grid. The
    ''' final date box is reset last, and with both dates empty it leaves the full type 2, 3 and 4
    ''' list.
    ''' </summary>
    Private Sub btntemizle_Click(sender As Object, e As EventArgs) Handles btntemizle.Click
        txt_nva_faturano.Text = ""
        txt_nva_firmaadi.Text = ""
        txt_nva_malzemeadi.Text = ""
        ddl_int_depo_id.SelectedValue = 0
        ddl_int_faturaislemturu_id.SelectedValue = 0
        ddl_int_odemeturu_id.SelectedValue = 0
        ddl_int_odeme_id.SelectedValue = 0
        msk_dat_faturatarihi.Text = "  .  ."
        vtb.tarihduzelt(msk_dat_faturatarihi)
        msk_dat_faturatarihi1.Text = "  .  ."
        vtb.tarihduzelt(msk_dat_faturatarihi1)
        ' Focus returns to the invoice-number box so a new search can start there.
        txt_nva_faturano.Focus()
    End Sub

    ''' <summary>
    ''' Starts a retail sale. It uses the sales type 3 number sequence, so retail and ordinary sales
    ''' share numbers, and its payment combo is preset to 3 instead of 2.
    ''' </summary>
    Private Sub bthhizlisatis_Click(sender As Object, e As EventArgs) Handles bthhizlisatis.Click
        frmhrkfaturaperakendesatis.Show()
        frmhrkfaturaperakendesatis.ddl_int_faturaislemturu_id.SelectedValue = 3
        frmhrkfaturaperakendesatis.ddl_int_hareket_id.SelectedValue = 3
        frmhrkfaturaperakendesatis.ddl_int_odeme.SelectedValue = 3
        frmhrkfaturaperakendesatis.ddl_int_odemeturu.SelectedValue = 2
        frmhrkfaturaperakendesatis.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkfaturaperakendesatis.txt_nva_faturano.Text = faturanoolustur(3)
        frmhrkfaturaperakendesatis.msk_dat_faturatarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkfaturaperakendesatis.msk_dat_faturatarihi)
        frmhrkfaturaperakendesatis.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrkfaturaperakendesatis.msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkfaturaperakendesatis.msk_dat_fiilisevktarihi)
        frmhrkfaturaperakendesatis.msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkfaturaperakendesatis.msk_dat_vadetarihi)
        Me.Close()
    End Sub

    ''' <summary>
    ''' End-date picker; its key differs from the start-date button's only by the trailing 1.
    ''' </summary>
    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "faturalistesifaturatarihi1"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same logic as the start-date handler, so a change in either box rebuilds the query from both
    ''' dates.
    ''' </summary>
    Private Sub msk_dat_faturatarihi1_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_faturatarihi1.TextChanged
        Try
            sql = ""
            If (msk_dat_faturatarihi.Text = "  .  ." = False) And (msk_dat_faturatarihi1.Text = "  .  ." = True) Then
                sql = " and faturatarihi='" & msk_dat_faturatarihi.Text & "' "
            End If
            If (msk_dat_faturatarihi.Text = "  .  ." = True) And (msk_dat_faturatarihi1.Text = "  .  ." = False) Then
                sql = " and faturatarihi  between '01.01.1900' and  '" & msk_dat_faturatarihi1.Text & "' "
            End If
            If (msk_dat_faturatarihi.Text = "  .  ." = True) And (msk_dat_faturatarihi1.Text = "  .  ." = True) Then
                sql = " and 1=1 "
            End If
            If (msk_dat_faturatarihi.Text = "  .  ." = False) And (msk_dat_faturatarihi1.Text = "  .  ." = False) Then
                sql = " and faturatarihi>='" & msk_dat_faturatarihi.Text & "' and faturatarihi<='" & msk_dat_faturatarihi1.Text & "'"
            End If
            sql = sql & " or  faturaislemturu_id=3 " & sql
            sql = sql & " or  faturaislemturu_id=4 " & sql
            sql = "set dateformat dmy select fatura_id,faturano,faturatarihi,faturasaati,vadetarihi,durumu,faturaislemturu,toplamaratoplam,toplamkdvtutari,geneltoplam,cariadi,aciklama,odeme,depogiris,depocikis,odeme_id,faturaislemturu_id from view_fatura where 1=1 and faturaislemturu_id=2" & sql & " order by faturatarihi desc,faturasaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Builds the report query for the selected invoice from its id. On error, such as no current
    ''' row, it shows the message and returns Nothing instead of SQL.
    ''' </summary>
    Public Function sorgula()
        Try
            id = dgv_tbl_faturaliste.CurrentRow.Cells("fatura_id").Value
            sql = ""
            sql = sql & "set dateformat dmy select * from view_faturarapor where fatura_id=" & id
            Return sql
            Exit Function
        Catch ex As Exception
            lbluyari.Text = ex.Message

            Exit Function
        End Try
    End Function
    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click
        tasarla()

    End Sub

    ''' <summary>
    ''' Fills the data set the same way as tasarla, then loads the report layout from a fixed file
    ''' path and shows it. AutoFillDataSet is set before Show so the report fills from the
    ''' registered data itself, and any failure, including a missing layout file, goes to lbluyari.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        Try
            Dim da As New System.Data.SqlClient.SqlDataAdapter(sorgula, vtb.CreateConnection())
            Dim ds As New System.Data.DataSet
            da.Fill(ds)
            Dim rpr As New Report
            rpr.Load("c:\data\raporlar\fatura.frx")
            rpr.RegisterData(ds)
            rpr.AutoFillDataSet = True
            rpr.Show()

        Catch ex As Exception
            lbluyari.Text = ex.Message
            Exit Sub
        End Try
    End Sub
End Class
