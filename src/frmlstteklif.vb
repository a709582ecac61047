' Lists offer headers of transaction types 2 and 3 in a grid, lets the user narrow the list by
' warehouse, company name, material name, offer number, type or date range, and opens the selected
' offer in one of two editing forms. Each filter handler rebuilds the shared sql string from
' scratch, runs it through vtb.oku_tabloya and rebinds dgv_tbl_faturaliste. The grid therefore
' reflects only the most recently changed control: filters from different controls do not combine,
' apart from the two date masks, which are read together. Deleting, editing, designing and
' printing all read the teklifbaslik_id cell of the grid's CurrentRow, so a row must be selected
' first. New offers get their number from faturanoolustur, the target form is filled, and then
' this form closes.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Management

Public Class frmlstteklif
    ''' <summary>
    ''' Fills the warehouse and type combo boxes at load; vtb below runs every query and supplies
    ''' the connections for the delete commands and report adapters.
    ''' </summary>
    Private opr1 As New operator1
    Private ddl_deg As Integer
    Private id As Integer
    Private dr As DataRow
    Private vtb As New veritabani
    ''' <summary>
    ''' dt and dr hold the latest query result and row. baslikgoster, the filter handlers,
    ''' faturanoolustur, faturabaslikcikar and stokhareketeaktar all overwrite them, so their
    ''' contents only mean something within the method that just set them.
    ''' </summary>
    Private dt As DataTable
    Private uyari As String
    ''' <summary>
    ''' Shared query text: every handler resets it to an empty string or a fresh statement before
    ''' use, so nothing carries over between handlers.
    ''' </summary>
    Private sql As String
    Private sr As String
    Private sqlkriter As String = ""
    Private Str As String = "%"
    ''' <summary>
    ''' Loads every header of type 2 or 3, newest first by date and then time, and binds the result
    ''' to the grid. It runs at load and after a delete. On failure the message goes to lbluyari and
    ''' the grid keeps its previous rows.
    ''' </summary>
    Public Sub baslikgoster()
        Try
            ' The set dateformat dmy prefix makes SQL Server read date literals in this batch as
            ' day-month-year, matching the dd.mm.yyyy text that the date filters send in the same
            ' way.
            sql = "set dateformat dmy select teklifbaslik_id,teklifno,tekliftarihi,teklifsaati,teslimtarihi,durumu,teklifislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,teklifislemturu_id from view_teklifbaslik where teklifislemturu_id=2 or  teklifislemturu_id=3 order by tekliftarihi desc,teklifsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' The combos are filled before the first listing, so they already hold their items when the
    ''' grid is bound.
    ''' </summary>
    Private Sub frmstokfisleri_Load(sender As Object, e As EventArgs) Handles Me.Load

        opr1.combo_doldur(ddl_int_depo_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_siparisislemturu_id, operator1.combotip.teklifislemturu, 0, 0)
        baslikgoster()
    End Sub
    ''' <summary>
    ''' Returns the next offer number for the given type as one more than the current numeric
    ''' maximum, or 1 when that type has no offers yet. The return type is Object because no As
    ''' clause is given. On a query error the message goes to lbluyari and the function ends without
    ''' a Return, so it yields Nothing.
    ''' </summary>
    Public Function faturanoolustur(ByVal siparisislemturu_id As Integer)
        Dim teklifno As Integer = Nothing
        teklifno = 0
        Try
            ' CONVERT(int, …) makes the maximum numeric, so stored numbers "9" and "10" give 10;
            ' as text, "9" would sort higher. A teklifno that cannot be converted makes the query
            ' fail, which lands in the Catch.
            Dim sql As String = "select MAX(CONVERT(int,teklifno)) AS teklifno from tbl_teklifbaslik where teklifislemturu_id=" & siparisislemturu_id.ToString
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' MAX over no rows still returns one row holding NULL, and DBNull.ToString gives an
            ' empty string. That is the path that makes the first number of a type 1.
            If String.IsNullOrEmpty(dr("teklifno").ToString) = True Then
                teklifno = teklifno + 1
            Else
                ' The aggregate yields exactly one row, so this loop body runs once. For example,
                ' a maximum of 41 gives 42.
                For Each row As DataRow In dt.Rows
                    teklifno = CInt(row("teklifno")) + 1
                Next
            End If
            Return (teklifno)
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Function
    ''' <summary>
    ''' The edit button and a double click on a grid cell both open the selected offer through
    ''' stokhareketeaktar.
    ''' </summary>
    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click
        stokhareketeaktar()
    End Sub
    ''' <summary>
    ''' Deletes every detail row of the selected offer with a parameterised command. If no row is
    ''' selected, CurrentRow is Nothing and the resulting exception is shown in lbluyari.
    ''' </summary>
    Public Sub faturadetaylaricikar()
        Try
            lbluyari.Text = ""
            Dim sqlsrg As New SqlCommand
            sqlsrg.Connection = vtb.CreateConnection()
            sqlsrg.CommandText = "delete from tbl_teklifdetay where teklifbaslik_id=@teklif_id"
            sqlsrg.Parameters.Add("@teklif_id", SqlDbType.Int).Value = dgv_tbl_faturaliste.CurrentRow.Cells("teklifbaslik_id").Value
            sqlsrg.Connection.Open()
            sqlsrg.ExecuteNonQuery()
            sqlsrg.Connection.Close()
        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try
    End Sub
    ''' <summary>
    ''' Deletes the selected header only when it has no detail rows. Otherwise it shows a warning
    ''' and leaves the database untouched, so the detail rows must be removed first, for example
    ''' through faturadetaylaricikar.
    ''' </summary>
    Public Sub faturabaslikcikar()
        Try
            Dim teklifbaslik_id As Integer = dgv_tbl_faturaliste.CurrentRow.Cells("teklifbaslik_id").Value
            sql = "set dateformat dmy select teklifbaslik_id from tbl_teklifdetay where teklifbaslik_id=" & teklifbaslik_id.ToString & ""
            dt = vtb.oku_tabloya(sql)
            ' Any detail row referencing this header blocks the delete. The check uses the integer
            ' id read from the grid, so the concatenated value is always numeric.
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Fiş satırında İşlem Görmüş"
            Else
                lbluyari.Text = ""
                Dim sqlsrg As New SqlCommand
                sqlsrg.Connection = vtb.CreateConnection()
                sqlsrg.CommandText = "delete from tbl_teklifbaslik where teklifbaslik_id=@teklif_id"
                sqlsrg.Parameters.Add("@teklif_id", SqlDbType.Int).Value = dgv_tbl_faturaliste.CurrentRow.Cells("teklifbaslik_id").Value
                sqlsrg.Connection.Open()
                ' The Finally closes the connection even when the delete fails, for instance
                ' because another table still references the header. The exception then reaches
                ' the outer Catch and is shown.
                Try
                    sqlsrg.ExecuteNonQuery()
                Finally
                    sqlsrg.Connection.Close()
                End Try
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Deletes and then relists. baslikgoster runs whether or not the delete was refused, so the
    ''' grid always re-reads the current headers.
    ''' </summary>
    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        Try
            faturabaslikcikar()
            baslikgoster()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the selected offer for editing. It reads the full header row, checks tbl_siparisdetay
    ''' for rows linked to this offer, and fills either the received-offer form (type 3) or the
    ''' given-offer form (type 2). Types other than 2 or 3 fill nothing. Every branch closes this
    ''' form before showing the target.
    ''' </summary>
    Public Sub stokhareketeaktar()
        Try
            Dim teklifbaslik_id As Integer = dgv_tbl_faturaliste.CurrentRow.Cells("teklifbaslik_id").Value
            Dim teklifislemturu_id As Integer = dgv_tbl_faturaliste.CurrentRow.Cells("teklifislemturu_id").Value
            ' The header is read from the table rather than the grid, because the grid's view
            ' columns lack depogiris_id, depocikis_id, cari_id and the quantity, amount and
            ' discount totals that the editing forms need.
            sql = "select * from tbl_teklifbaslik where teklifbaslik_id=" & teklifbaslik_id.ToString
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            Dim dr1 As DataRow
            ' Only the first linked row is examined. Three cases follow: a linked row with no
            ' siparisbaslik_id, a linked row with one, and no linked row at all.
            sql = "select * from tbl_siparisdetay where teklifbaslik_id=" & teklifbaslik_id.ToString
            Dim dt1 As DataTable = vtb.oku_tabloya(sql)
            If dt1.Rows.Count > 0 Then
                dr1 = dt1.Rows(0)
                ' In this branch siparisbaslik_id is DBNull, so its ToString below writes an empty
                ' string into the order id box.
                If IsDBNull(dr1("siparisbaslik_id")) Then
                    ' Type 3 fills frmhrkteklifalinan, which carries the incoming warehouse
                    ' (depogiris_id).
                    If teklifislemturu_id = 3 Then
                        frmhrkteklifalinan.txt_int_teklifbaslik_id.Text = teklifbaslik_id
                        frmhrkteklifalinan.txt_int_siparis_id.Text = dr1("siparisbaslik_id").ToString

                        frmhrkteklifalinan.txt_nva_faturano.Text = dr("teklifno")
                        ' A status of "Sip." disables btnstokekle on the target form; any other
                        ' status leaves that button as it was.
                        If dr("durumu") = "Sip." Then
                            frmhrkteklifalinan.btnstokekle.Enabled = False
                        End If
                        ' The date goes into the masked box first and is then passed through
                        ' vtb.tarihduzelt; every date field in the editing branches follows this
                        ' order.
                        frmhrkteklifalinan.msk_dat_faturatarihi.Text = dr.Item("tekliftarihi")
                        vtb.tarihduzelt(frmhrkteklifalinan.msk_dat_faturatarihi)
                        frmhrkteklifalinan.msk_dat_faturasaati.Text = dr("teklifsaati").ToString
                        frmhrkteklifalinan.msk_dat_teslimtarihi.Text = dr.Item("teslimtarihi")
                        vtb.tarihduzelt(frmhrkteklifalinan.msk_dat_teslimtarihi)
                        frmhrkteklifalinan.txt_nva_aciklama.Text = dr.Item("aciklama")
                        frmhrkteklifalinan.txt_int_toplammiktar.Text = dr.Item("toplammiktar")
                        frmhrkteklifalinan.txt_mny_toplamtutar.Text = dr.Item("toplamtutar")
                        frmhrkteklifalinan.txt_mny_toplamiskonto.Text = dr.Item("toplamiskonto")
                        frmhrkteklifalinan.txt_mny_toplamaratoplam.Text = dr.Item("toplamaratoplam")
                        frmhrkteklifalinan.txt_mny_toplamkdvtutari.Text = dr.Item("toplamkdvtutari")
                        frmhrkteklifalinan.txt_mny_geneltoplam.Text = dr.Item("geneltoplam")
                        ' The header fields are written before this form closes and the target is
                        ' shown. The warehouse, company and type assignments come after Show, so
                        ' they act on the target form after its Load has run.
                        Me.Close()
                        frmhrkteklifalinan.Show()
                        frmhrkteklifalinan.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                        frmhrkteklifalinan.txt_int_cari_id.Text = dr.Item("cari_id")

                        frmhrkteklifalinan.ddl_int_faturaislemturu_id.SelectedValue = dr.Item("teklifislemturu_id")

                    End If
                    ' Type 2 fills frmhrkverilenteklif, which carries the outgoing warehouse
                    ' (depocikis_id) and additionally shows the status text in txt_nva_durumu.
                    If teklifislemturu_id = 2 Then
                        frmhrkverilenteklif.txt_int_teklifbaslik_id.Text = teklifbaslik_id
                        frmhrkverilenteklif.txt_int_siparis_id.Text = dr1("siparisbaslik_id").ToString
                        frmhrkverilenteklif.txt_nva_faturano.Text = dr.Item("teklifno")
                        If dr("durumu") = "Sip." Then
                            frmhrkverilenteklif.btnstokekle.Enabled = False
                        End If


                        frmhrkverilenteklif.msk_dat_faturatarihi.Text = dr("tekliftarihi").ToString
                        vtb.tarihduzelt(frmhrkverilenteklif.msk_dat_faturatarihi)
                        frmhrkverilenteklif.msk_dat_faturasaati.Text = dr("teklifsaati").ToString
                        frmhrkverilenteklif.msk_dat_teslimtarihi.Text = dr.Item("teslimtarihi")
                        vtb.tarihduzelt(frmhrkverilenteklif.msk_dat_teslimtarihi)
                        frmhrkverilenteklif.txt_nva_aciklama.Text = dr.Item("aciklama")
                        frmhrkverilenteklif.txt_int_toplammiktar.Text = dr.Item("toplammiktar")
                        frmhrkverilenteklif.txt_mny_toplamtutar.Text = dr.Item("toplamtutar")
                        frmhrkverilenteklif.txt_mny_toplamiskonto.Text = dr.Item("toplamiskonto")
                        frmhrkverilenteklif.txt_mny_toplamaratoplam.Text = dr.Item("toplamaratoplam")
                        frmhrkverilenteklif.txt_mny_toplamkdvtutari.Text = dr.Item("toplamkdvtutari")
                        frmhrkverilenteklif.txt_nva_durumu.Text = dr.Item("durumu")
                        frmhrkverilenteklif.txt_mny_geneltoplam.Text = dr.Item("geneltoplam")
                        Me.Close()
                        frmhrkverilenteklif.Show()
                        frmhrkverilenteklif.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                        frmhrkverilenteklif.txt_int_cari_id.Text = dr.Item("cari_id")
                        frmhrkverilenteklif.ddl_int_faturaislemturu_id.SelectedValue = dr.Item("teklifislemturu_id")

                    End If
                Else
                    ' Here the linked order id is present and is written straight into the order
                    ' id box. The rest of the filling matches the branch above.
                    If teklifislemturu_id = 3 Then
                        frmhrkteklifalinan.txt_int_teklifbaslik_id.Text = teklifbaslik_id
                        frmhrkteklifalinan.txt_int_siparis_id.Text = dr1("siparisbaslik_id")

                        frmhrkteklifalinan.txt_nva_faturano.Text = dr.Item("teklifno")
                        If dr("durumu") = "Sip." Then
                            frmhrkteklifalinan.btnstokekle.Enabled = False
                        End If
                        frmhrkteklifalinan.msk_dat_faturatarihi.Text = dr("tekliftarihi").ToString
                        vtb.tarihduzelt(frmhrkteklifalinan.msk_dat_faturatarihi)
                        frmhrkteklifalinan.msk_dat_faturasaati.Text = dr("teklifsaati").ToString
                        frmhrkteklifalinan.msk_dat_teslimtarihi.Text = dr.Item("teslimtarihi")
                        vtb.tarihduzelt(frmhrkteklifalinan.msk_dat_teslimtarihi)
                        frmhrkteklifalinan.txt_nva_aciklama.Text = dr.Item("aciklama")
                        frmhrkteklifalinan.txt_int_toplammiktar.Text = dr.Item("toplammiktar")
                        frmhrkteklifalinan.txt_mny_toplamtutar.Text = dr.Item("toplamtutar")
                        frmhrkteklifalinan.txt_mny_toplamiskonto.Text = dr.Item("toplamiskonto")
                        frmhrkteklifalinan.txt_mny_toplamaratoplam.Text = dr.Item("toplamaratoplam")
                        frmhrkteklifalinan.txt_mny_toplamkdvtutari.Text = dr.Item("toplamkdvtutari")
                        frmhrkteklifalinan.txt_mny_geneltoplam.Text = dr.Item("geneltoplam")
                        Me.Close()
                        frmhrkteklifalinan.Show()
                        frmhrkteklifalinan.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                        frmhrkteklifalinan.txt_int_cari_id.Text = dr.Item("cari_id")

                        frmhrkteklifalinan.ddl_int_faturaislemturu_id.SelectedValue = dr.Item("teklifislemturu_id")

                    End If
                    If teklifislemturu_id = 2 Then
                        frmhrkverilenteklif.txt_int_teklifbaslik_id.Text = teklifbaslik_id
                        frmhrkverilenteklif.txt_int_siparis_id.Text = dr1("siparisbaslik_id")
                        frmhrkverilenteklif.txt_nva_faturano.Text = dr.Item("teklifno")
                        If dr("durumu") = "Sip." Then
                            frmhrkverilenteklif.btnstokekle.Enabled = False
                        End If
                        frmhrkverilenteklif.msk_dat_faturatarihi.Text = dr("tekliftarihi").ToString
                        vtb.tarihduzelt(frmhrkverilenteklif.msk_dat_faturatarihi)
                        frmhrkverilenteklif.msk_dat_faturasaati.Text = dr("teklifsaati").ToString
                        frmhrkverilenteklif.msk_dat_teslimtarihi.Text = dr.Item("teslimtarihi")
                        vtb.tarihduzelt(frmhrkverilenteklif.msk_dat_teslimtarihi)
                        frmhrkverilenteklif.txt_nva_aciklama.Text = dr.Item("aciklama")
                        frmhrkverilenteklif.txt_int_toplammiktar.Text = dr.Item("toplammiktar")
                        frmhrkverilenteklif.txt_mny_toplamtutar.Text = dr.Item("toplamtutar")
                        frmhrkverilenteklif.txt_mny_toplamiskonto.Text = dr.Item("toplamiskonto")
                        frmhrkverilenteklif.txt_mny_toplamaratoplam.Text = dr.Item("toplamaratoplam")
                        frmhrkverilenteklif.txt_mny_toplamkdvtutari.Text = dr.Item("toplamkdvtutari")
                        frmhrkverilenteklif.txt_nva_durumu.Text = dr.Item("durumu")
                        frmhrkverilenteklif.txt_mny_geneltoplam.Text = dr.Item("geneltoplam")
                        Me.Close()
                        frmhrkverilenteklif.Show()
                        frmhrkverilenteklif.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                        frmhrkverilenteklif.txt_int_cari_id.Text = dr.Item("cari_id")
                        frmhrkverilenteklif.ddl_int_faturaislemturu_id.SelectedValue = dr.Item("teklifislemturu_id")

                    End If
                End If
            End If
            ' No linked rows: the same filling as above, except the order id box is not written,
            ' so it keeps whatever text it already held.
            If dt1.Rows.Count = 0 Then
                If teklifislemturu_id = 3 Then
                    frmhrkteklifalinan.txt_int_teklifbaslik_id.Text = teklifbaslik_id

                    frmhrkteklifalinan.txt_nva_faturano.Text = dr.Item("teklifno")
                    If dr("durumu") = "Sip." Then
                        frmhrkteklifalinan.btnstokekle.Enabled = False
                    End If
                    frmhrkteklifalinan.msk_dat_faturatarihi.Text = dr("tekliftarihi").ToString
                    vtb.tarihduzelt(frmhrkteklifalinan.msk_dat_faturatarihi)
                    frmhrkteklifalinan.msk_dat_faturasaati.Text = dr("teklifsaati").ToString
                    frmhrkteklifalinan.msk_dat_teslimtarihi.Text = dr.Item("teslimtarihi")
                    vtb.tarihduzelt(frmhrkteklifalinan.msk_dat_teslimtarihi)
                    frmhrkteklifalinan.txt_nva_aciklama.Text = dr.Item("aciklama")
                    frmhrkteklifalinan.txt_int_toplammiktar.Text = dr.Item("toplammiktar")
                    frmhrkteklifalinan.txt_mny_toplamtutar.Text = dr.Item("toplamtutar")
                    frmhrkteklifalinan.txt_mny_toplamiskonto.Text = dr.Item("toplamiskonto")
                    frmhrkteklifalinan.txt_mny_toplamaratoplam.Text = dr.Item("toplamaratoplam")
                    frmhrkteklifalinan.txt_mny_toplamkdvtutari.Text = dr.Item("toplamkdvtutari")
                    frmhrkteklifalinan.txt_mny_geneltoplam.Text = dr.Item("geneltoplam")
                    Me.Close()
                    frmhrkteklifalinan.Show()
                    frmhrkteklifalinan.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                    frmhrkteklifalinan.txt_int_cari_id.Text = dr.Item("cari_id")

                    frmhrkteklifalinan.ddl_int_faturaislemturu_id.SelectedValue = dr.Item("teklifislemturu_id")

                End If
                If teklifislemturu_id = 2 Then
                    frmhrkverilenteklif.txt_int_teklifbaslik_id.Text = teklifbaslik_id
                    frmhrkverilenteklif.txt_nva_faturano.Text = dr.Item("teklifno")
                    If dr("durumu") = "Sip." Then
                        frmhrkverilenteklif.btnstokekle.Enabled = False
                    End If
                    frmhrkverilenteklif.msk_dat_faturatarihi.Text = dr("tekliftarihi").ToString
                    vtb.tarihduzelt(frmhrkverilenteklif.msk_dat_faturatarihi)
                    frmhrkverilenteklif.msk_dat_faturasaati.Text = dr("teklifsaati").ToString
                    frmhrkverilenteklif.msk_dat_teslimtarihi.Text = dr.Item("teslimtarihi")
                    vtb.tarihduzelt(frmhrkverilenteklif.msk_dat_teslimtarihi)
                    frmhrkverilenteklif.txt_nva_aciklama.Text = dr.Item("aciklama")
                    frmhrkverilenteklif.txt_int_toplammiktar.Text = dr.Item("toplammiktar")
                    frmhrkverilenteklif.txt_mny_toplamtutar.Text = dr.Item("toplamtutar")
                    frmhrkverilenteklif.txt_mny_toplamiskonto.Text = dr.Item("toplamiskonto")
                    frmhrkverilenteklif.txt_mny_toplamaratoplam.Text = dr.Item("toplamaratoplam")
                    frmhrkverilenteklif.txt_mny_toplamkdvtutari.Text = dr.Item("toplamkdvtutari")
                    frmhrkverilenteklif.txt_nva_durumu.Text = dr.Item("durumu")
                    frmhrkverilenteklif.txt_mny_geneltoplam.Text = dr.Item("geneltoplam")
                    Me.Close()
                    frmhrkverilenteklif.Show()
                    frmhrkverilenteklif.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                    frmhrkverilenteklif.txt_int_cari_id.Text = dr.Item("cari_id")
                    frmhrkverilenteklif.ddl_int_faturaislemturu_id.SelectedValue = dr.Item("teklifislemturu_id")

                End If
            End If


        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try

    End Sub


    ''' <summary>
    ''' Material filter: keeps headers that have at least one detail line whose stokadi starts with
    ''' the typed text. Single quotes in the input are doubled so they stay inside the SQL literal.
    ''' </summary>
    Private Sub txt_nva_malzemeadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_malzemeadi.TextChanged
        Try
            sql = ""

            Dim Str As String = "%"
            If txt_nva_malzemeadi.Text <> "" Then
                sql = " and view_teklifbaslik.teklifbaslik_id in (select view_teklifdetay.teklifbaslik_id from view_teklifdetay where stokadi like '" & Replace(txt_nva_malzemeadi.Text, "'", "''") & Str & "')"
            End If
            ' The clause is placed on both sides of the type-3 alternative. Since AND binds
            ' tighter than OR, typing "vida" gives where 1=1 and type=2 and X or type=3 and X,
            ' which applies the filter to both types. An empty box leaves X empty and lists all
            ' type 2 and type 3 rows.
            sql = sql & " or  teklifislemturu_id=3 " & sql
            sql = "set dateformat dmy select teklifbaslik_id,teklifno,tekliftarihi,teklifsaati,teslimtarihi,durumu,teklifislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,teklifislemturu_id from view_teklifbaslik where 1=1 and teklifislemturu_id=2" & sql & " order by tekliftarihi desc,teklifsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        frmtarihsaat.secim.Text = "tekliflistesitekliftarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Warehouse filter: matches headers whose outgoing or incoming warehouse name equals the combo
    ''' text. Both If statements test the same condition, so the opening and closing parentheses are
    ''' always added together.
    ''' </summary>
    Private Sub ddl_int_depo_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_depo_id.SelectedIndexChanged
        Try
            sql = ""

            If ddl_int_depo_id.Text <> "" Then
                sql = sql & " and (depocikis='" & Replace(ddl_int_depo_id.Text, "'", "''") & "'"
            End If
            If ddl_int_depo_id.Text <> "" Then
                sql = sql & " or depogiris='" & Replace(ddl_int_depo_id.Text, "'", "''") & "')"
            End If
            sql = sql & " or  teklifislemturu_id=3 " & sql
            sql = "set dateformat dmy select teklifbaslik_id,teklifno,tekliftarihi,teklifsaati,teslimtarihi,durumu,teklifislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,teklifislemturu_id from view_teklifbaslik where 1=1 and teklifislemturu_id=2" & sql & " order by tekliftarihi desc,teklifsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Company filter: prefix match on cariadi, applied to both types in the same way as the
    ''' material filter.
    ''' </summary>
    Private Sub txt_nva_firmaadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_firmaadi.TextChanged
        Try
            sql = ""
            Dim str As String = "%"
            If txt_nva_firmaadi.Text <> "" Then
                sql = sql & " and cariadi like '" & Replace(txt_nva_firmaadi.Text, "'", "''") & str & "'"
            End If
            sql = sql & " or  teklifislemturu_id=3 " & sql
            sql = "set dateformat dmy select teklifbaslik_id,teklifno,tekliftarihi,teklifsaati,teslimtarihi,durumu,teklifislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,teklifislemturu_id from view_teklifbaslik where 1=1 and teklifislemturu_id=2" & sql & " order by tekliftarihi desc,teklifsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Opens the FastReport designer with the selected quote's data registered, so fields from
    ''' view_teklifrapor can be placed. Errors go to lbluyari.
    ''' </summary>
    Public Sub tasarla()
        ' Fills the DataSet from the query that sorgula builds for the selected row, so the
        ' designer works with real data from view_teklifrapor.
        Try
            Dim sqlsrg As New SqlDataAdapter(sorgula, vtb.CreateConnection())
            Dim ds As New DataSet
            sqlsrg.Fill(ds)
            Dim FR As New FastReport.Report
            FR.RegisterData(ds)
            FR.Design(True)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' A double click anywhere in a row opens that row's offer, the same as the edit button.
    ''' </summary>
    Private Sub dgv_tbl_faturaliste_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_faturaliste.CellDoubleClick
        stokhareketeaktar()
    End Sub
    ''' <summary>
    ''' The date filter reads both masks whenever the start mask changes; the handler for the end
    ''' mask repeats the same logic.
    ''' </summary>
    Private Sub msk_dat_faturatarihi_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_faturatarihi.TextChanged

        Try
            sql = ""
            ' "  .  ." is the mask's text when no digit has been typed. A start date alone matches
            ' that exact day.
            If msk_dat_faturatarihi.Text <> "  .  ." And msk_dat_faturatarihi1.Text = "  .  ." Then
                sql = " and tekliftarihi='" & msk_dat_faturatarihi.Text & "' "
            End If
            If msk_dat_faturatarihi.Text = "  .  ." And msk_dat_faturatarihi1.Text <> "  .  ." Then
                ' An end date alone matches every offer from a fixed early date up to and
                ' including that date.
                sql = " and tekliftarihi  between '01.01.1900' and  '" & msk_dat_faturatarihi1.Text & "' "
            End If
            If msk_dat_faturatarihi.Text = "  .  ." And msk_dat_faturatarihi1.Text = "  .  ." Then
                ' With both masks empty, the clause is a no-op and all type 2 and type 3 rows are
                ' listed.
                sql = " and 1=1 "
            End If
            If msk_dat_faturatarihi.Text <> "  .  ." And msk_dat_faturatarihi1.Text <> "  .  ." Then
                ' With both dates set, the range is inclusive at both ends. The mask text is sent
                ' as is and is read day-month-year because of the dateformat prefix.
                sql = " and tekliftarihi>='" & msk_dat_faturatarihi.Text & "' and tekliftarihi<='" & msk_dat_faturatarihi1.Text & "'"
            End If
            ' The date clause is duplicated around the type-3 alternative, as in the material
            ' filter, so the date range applies to both types.
            sql = sql & " or  teklifislemturu_id=3 " & sql
            sql = "set dateformat dmy select teklifbaslik_id,teklifno,tekliftarihi,teklifsaati,teslimtarihi,durumu,teklifislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,teklifislemturu_id from view_teklifbaslik where 1=1 and teklifislemturu_id=2" & sql & " order by tekliftarihi desc,teklifsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Offer number filter: an exact match on teklifno with no type restriction, so a matching row
    ''' of any type in view_teklifbaslik is listed. An empty box lists the whole view.
    ''' </summary>
    Private Sub txt_nva_siparisno_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_siparisno.TextChanged
        Try
            sql = ""
            Dim str As String = "%"

            If txt_nva_siparisno.Text <> "" Then
                sql = " and teklifno = '" & Replace(txt_nva_siparisno.Text, "'", "''") & "'"
            End If

            sql = "set dateformat dmy select teklifbaslik_id,teklifno,tekliftarihi,teklifsaati,teslimtarihi,durumu,teklifislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,teklifislemturu_id from view_teklifbaslik where 1=1 " & sql & " order by tekliftarihi desc,teklifsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Type filter: compares the combo's display text with the view's teklifislemturu column, not
    ''' with the id. Like the offer number filter, it does not limit the list to types 2 and 3.
    ''' </summary>
    Private Sub ddl_int_siparisislemturu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_siparisislemturu_id.SelectedIndexChanged
        Try
            sql = ""

            If ddl_int_siparisislemturu_id.Text <> "" Then
                sql = sql & " and teklifislemturu='" & Replace(ddl_int_siparisislemturu_id.Text, "'", "''") & "'"
            End If
            sql = "set dateformat dmy select teklifbaslik_id,teklifno,tekliftarihi,teklifsaati,teslimtarihi,durumu,teklifislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,teklifislemturu_id from view_teklifbaslik where 1=1 " & sql & " order by tekliftarihi desc,teklifsaati desc"

            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resets every filter control. Each assignment that actually changes a control's value fires
    ''' that control's handler, so the grid ends up showing the result of the last handler that
    ''' fired.
    ''' </summary>
    Private Sub btntemizle_Click(sender As Object, e As EventArgs) Handles btntemizle.Click
        txt_nva_siparisno.Text = ""
        txt_nva_firmaadi.Text = ""
        txt_nva_malzemeadi.Text = ""
        msk_dat_faturatarihi.Text = "  .  ."
        msk_dat_faturatarihi1.Text = "  .  ."
        vtb.tarihduzelt(msk_dat_faturatarihi)
        vtb.tarihduzelt(msk_dat_faturatarihi1)
        ddl_int_siparisislemturu_id.SelectedValue = 0
        ddl_int_depo_id.SelectedValue = 0
        lbluyari.Text = ""
        txt_nva_siparisno.Focus()
    End Sub

    ''' <summary>
    ''' Starts a new given offer: shows the editing form, preselects type 2, sets the second combo
    ''' to value 2, fills in the next number for type 2, and uses the current date and time for both
    ''' the offer and delivery dates.
    ''' </summary>
    Private Sub btnverilenteklif_Click(sender As Object, e As EventArgs) Handles btnverilenteklif.Click
        frmhrkverilenteklif.Show()

        frmhrkverilenteklif.ddl_int_faturaislemturu_id.SelectedValue = 2
        frmhrkverilenteklif.ddl_int_kdvdahilharic_id.SelectedValue = 2
        ' The number is computed before this form closes, so any error from faturanoolustur lands
        ' in this form's lbluyari.
        frmhrkverilenteklif.txt_nva_faturano.Text = faturanoolustur(2)
        frmhrkverilenteklif.msk_dat_faturatarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkverilenteklif.msk_dat_faturatarihi)
        frmhrkverilenteklif.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrkverilenteklif.msk_dat_teslimtarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkverilenteklif.msk_dat_teslimtarihi)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a new received offer in the same way, using type 3 and the next number for type 3.
    ''' </summary>
    Private Sub btnalinanteklif_Click(sender As Object, e As EventArgs) Handles btnalinanteklif.Click
        frmhrkteklifalinan.Show()

        frmhrkteklifalinan.ddl_int_faturaislemturu_id.SelectedValue = 3
        frmhrkteklifalinan.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkteklifalinan.txt_nva_faturano.Text = faturanoolustur(3)
        frmhrkteklifalinan.msk_dat_faturatarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkteklifalinan.msk_dat_faturatarihi)
        frmhrkteklifalinan.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrkteklifalinan.msk_dat_teslimtarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkteklifalinan.msk_dat_teslimtarihi)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The two date buttons differ only in the marker text written into frmtarihsaat.secim before
    ''' the picker is shown modally.
    ''' </summary>
    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "tekliflistesitekliftarihi1"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same filtering as the start-date handler, triggered when the end mask changes.
    ''' </summary>
    Private Sub msk_dat_faturatarihi1_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_faturatarihi1.TextChanged
        Try
            sql = ""
            If msk_dat_faturatarihi.Text <> "  .  ." And msk_dat_faturatarihi1.Text = "  .  ." Then
                sql = " and tekliftarihi='" & msk_dat_faturatarihi.Text & "' "
            End If
            If msk_dat_faturatarihi.Text = "  .  ." And msk_dat_faturatarihi1.Text <> "  .  ." Then
                sql = " and tekliftarihi  between '01.01.1900' and  '" & msk_dat_faturatarihi1.Text & "' "
            End If
            If msk_dat_faturatarihi.Text = "  .  ." And msk_dat_faturatarihi1.Text = "  .  ." Then
                sql = " and 1=1 "
            End If
            If msk_dat_faturatarihi.Text <> "  .  ." And msk_dat_faturatarihi1.Text <> "  .  ." Then
                sql = " and tekliftarihi>='" & msk_dat_faturatarihi.Text & "' and tekliftarihi<='" & msk_dat_faturatarihi1.Text & "'"
            End If
            sql = sql & " or  teklifislemturu_id=3 " & sql
            sql = "set dateformat dmy select teklifbaslik_id,teklifno,tekliftarihi,teklifsaati,teslimtarihi,durumu,teklifislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,teklifislemturu_id from view_teklifbaslik where 1=1 and teklifislemturu_id=2" & sql & " order by tekliftarihi desc,teklifsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the report query for the selected header and also stores that header's id in the id
    ''' field. With no row selected, the exception is swallowed and the function returns Nothing.
    ''' </summary>
    Public Function sorgula()
        Try
            id = dgv_tbl_faturaliste.CurrentRow.Cells("teklifbaslik_id").Value
            sql = ""
            sql = sql + "set dateformat dmy select * from view_teklifrapor where teklifbaslik_id=" & id
            Return sql
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Opens the report designer for the selected offer through tasarla.
    ''' </summary>
    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click
        tasarla()
    End Sub

    ''' <summary>
    ''' Prints the selected offer: fills a DataSet from sorgula, loads the fixed teklif.frx
    ''' template, registers the data, and previews it. Errors are shown in lbluyari.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        Try
            Dim sqlsrg As New SqlDataAdapter(sorgula, vtb.CreateConnection())
            Dim ds As New DataSet
            sqlsrg.Fill(ds)
            Dim FR As New FastReport.Report
            ' The template is loaded before RegisterData, so the DataSet is registered with the
            ' report that has just been loaded.
            FR.Load("c:\data\raporlar\teklif.frx")
            FR.RegisterData(ds)
            FR.AutoFillDataSet = True
            FR.Show()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

End Class
