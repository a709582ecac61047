' Lists the rows of view_siparis in dgv_tbl_faturaliste, narrows that list through several filter
' controls, and sends the selected row on to deletion, to one of two detail forms, or to
' FastReport. Every list refresh builds a complete SQL text in the shared sql field, runs it
' through vtb.oku_tabloya and binds the grid to the returned DataTable, which is also kept in the
' shared dt field. Deleting, opening and reporting all read siparisbaslik_id from the grid's
' CurrentRow, so a row must be selected first. Opening a row or starting a new one fills controls
' on frmhrksiparisverilen when siparisislemturu_id is 3, or on frmhrksiparisalinan when it is 2,
' and then closes this form. Errors are either written to lbluyari or dropped by empty Catch
' blocks, which leave the grid as it was.
Imports System.Data.SqlClient
Imports FastReport

Public Class frmlstsiparisliste
    ''' <summary>
    ''' Used only during Load, where combo_doldur fills the Warehouse combo and the siparisislemturu
    ''' combo.
    ''' </summary>
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    ''' <summary>
    ''' Set by sorgula to the siparisbaslik_id of the current grid row. Because it is a field, it
    ''' keeps that value after the call returns.
    ''' </summary>
    Dim id As Integer
    ''' <summary>
    ''' Shared row holder. faturanoolustur and stokhareketeaktar both overwrite it, so its value
    ''' only holds for the call that set it last.
    ''' </summary>
    Dim dr As DataRow
    Dim vtb As New veritabani
    ''' <summary>
    ''' Holds the last table read. Refreshes, faturanoolustur, faturabaslikcikar and
    ''' stokhareketeaktar all replace it, so after one of the last three runs it no longer refers to
    ''' the table the grid is showing, although the grid keeps its own reference.
    ''' </summary>
    Dim dt As DataTable
    Dim uyari As String
    ''' <summary>
    ''' Scratch buffer for SQL text shared by every handler. Each handler resets it before use, so
    ''' no filter carries over from another control, and each filter applies only its own criterion.
    ''' </summary>
    Dim sql As String
    Dim sr As String
    Dim sqlkriter As String = ""
    ''' <summary>
    ''' The text-change handlers declare a local Str with the same "%" value, which hides this field
    ''' inside them.
    ''' </summary>
    Dim Str As String = "%"

    ''' <summary>
    ''' Shows every row without a filter, newest siparistarihi first, with siparissaati breaking
    ''' ties on the same date. Load and the delete button call it. set dateformat dmy fixes
    ''' day-month-year parsing for this batch only.
    ''' </summary>
    Public Sub baslikgoster()
        Try
            sql = "set dateformat dmy select  siparisbaslik_id,siparisno,siparistarihi,siparissaati,gecerliliktarihi,durumu,siparisislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,siparisislemturu_id from view_siparis order by siparistarihi desc,siparissaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Fills both filter combos first and then shows the unfiltered list, so the grid starts with
    ''' every row.
    ''' </summary>
    Private Sub frmstokfisleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        opr1.combo_doldur(ddl_int_depo_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_siparisislemturu_id, operator1.combotip.siparisislemturu, 0, 0)
        baslikgoster()
    End Sub

    ''' <summary>
    ''' Returns the next siparisno for one siparisislemturu_id, computed as the highest existing
    ''' number plus one. MAX over CONVERT(int, siparisno) compares numerically, so stored values "9"
    ''' and "10" give 10 and the result is 11, where a text MAX would pick "9". If no row has that
    ''' type, MAX is NULL, ToString gives an empty string and the result is 1. If the query throws,
    ''' the message is shown twice and the function returns Nothing, because no value was assigned.
    ''' </summary>
    Function faturanoolustur(ByVal siparisislemturu_id As Integer)
        Dim sipariskayit As Integer = 0
        Try
            ' The integer argument is concatenated straight into the text. Only rows of this type
            ' take part in the maximum, so each type keeps its own number sequence.
            Dim sorgu As String = "select MAX(CONVERT(int,siparisno)) AS siparisno from tbl_siparisbaslik where siparisislemturu_id=" & siparisislemturu_id.ToString
            dt = vtb.oku_tabloya(sorgu)
            ' An aggregate query without GROUP BY always returns exactly one row, so Rows(0)
            ' exists even when the type has no rows.
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr("siparisno").ToString()) Then
                sipariskayit += 1
            Else
                ' The loop runs once over that single row. For example, a MAX of 41 sets
                ' sipariskayit to 42.
                For Each drw As DataRow In dt.Rows
                    sipariskayit = CInt(drw("siparisno")) + 1
                Next
            End If
            faturanoolustur = sipariskayit
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The edit button and a double-click on the grid both open the current row through
    ''' stokhareketeaktar.
    ''' </summary>
    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click
        stokhareketeaktar()
    End Sub

    ''' <summary>
    ''' Deletes every tbl_siparisdetay row whose siparisbaslik_id matches the current grid row,
    ''' passing the id as a typed Int parameter. If no row is selected, CurrentRow is Nothing and
    ''' the resulting exception message goes to lbluyari.
    ''' </summary>
    Sub faturadetaylaricikar()
        Try
            lbluyari.Text = ""
            ' The Using block disposes the command and the connection when it ends, including when
            ' ExecuteNonQuery throws.
            Using cmd As New SqlCommand, conn As SqlConnection = vtb.CreateConnection()
                cmd.Connection = conn
                cmd.CommandText = "delete from tbl_siparisdetay where siparisbaslik_id=@siparis_id"
                cmd.Parameters.Add("@siparis_id", SqlDbType.Int).Value = dgv_tbl_faturaliste.CurrentRow.Cells("siparisbaslik_id").Value
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
            End Using
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the current tbl_siparisbaslik row only when no tbl_siparisdetay row points to it.
    ''' Otherwise it writes a warning to lbluyari and returns. The check runs before the delete, so
    ''' this method never removes a row that still has detail rows.
    ''' </summary>
    Sub faturabaslikcikar()
        Try
            Dim fatura_id As Integer
            ' The cell value is converted implicitly to Integer. A DBNull cell or a missing
            ' current row throws, and the Catch below handles it.
            fatura_id = dgv_tbl_faturaliste.CurrentRow.Cells("siparisbaslik_id").Value
            sql = "set dateformat dmy select siparisbaslik_id from tbl_siparisdetay where siparisbaslik_id=" & fatura_id.ToString & ""
            dt = vtb.oku_tabloya(sql)
            ' Any detail row at all is enough to block the delete. The count is all that matters;
            ' the returned columns are not read.
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Fiş satırında İşlem Görmüş"
                Return
            End If
            ' The label is cleared only after the check passes, so a refused delete keeps its
            ' warning visible.
            lbluyari.Text = ""
            Using cmd As New SqlCommand, conn As SqlConnection = vtb.CreateConnection()
                cmd.Connection = conn
                cmd.CommandText = "delete from tbl_siparisbaslik where siparisbaslik_id=@siparis_id"
                ' Reads the same cell again, so the parameter carries the same value as fatura_id.
                cmd.Parameters.Add("@siparis_id", SqlDbType.Int).Value = dgv_tbl_faturaliste.CurrentRow.Cells("siparisbaslik_id").Value
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
            End Using
        Catch ex As Exception
            ' Any exception leaves its message in the warning label.
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the full list after the delete attempt, which drops any active filter. baslikgoster
    ''' still runs when the delete was refused, because faturabaslikcikar reports through the label
    ''' rather than throwing.
    ''' </summary>
    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        Try
            faturabaslikcikar()
            baslikgoster()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the current row in frmhrksiparisverilen when its siparisislemturu_id is 3, or in
    ''' frmhrksiparisalinan when it is 2; any other value opens nothing. It reads the full row from
    ''' tbl_siparisbaslik and the stock rows linked by siparis_id, then copies the number, dates,
    ''' totals and aciklama onto the target form. A fatura_id or irsaliye_id on the first stock row
    ''' is also passed to the matching id box on that form.
    ''' </summary>
    Sub stokhareketeaktar()
        Try
            Dim siparis_id As Integer
            Dim siparisislemturu_id As Integer
            Dim fatura As DataTable
            Dim faturaid As DataRow
            ' Both ids come from the grid. The type that picks the target form is the grid's
            ' value, not the one re-read from tbl_siparisbaslik.
            siparis_id = dgv_tbl_faturaliste.CurrentRow.Cells("siparisbaslik_id").Value
            siparisislemturu_id = dgv_tbl_faturaliste.CurrentRow.Cells("siparisislemturu_id").Value
            sql = "select * from tbl_siparisbaslik where siparisbaslik_id=" & siparis_id.ToString()
            dt = vtb.oku_tabloya(sql)
            ' Rows(0) throws when no tbl_siparisbaslik row has this id, and the Catch writes the
            ' message to lbluyari.
            dr = dt.Rows(0)
            ' Only the first returned stock row is examined. Its fatura_id and irsaliye_id decide
            ' which extra id the target form receives.
            sql = "select * from tbl_stokhareket where siparis_id=" & siparis_id.ToString()
            fatura = vtb.oku_tabloya(sql)
            If fatura.Rows.Count > 0 Then
                faturaid = fatura.Rows(0)
                ' A DBNull fatura_id means there is no value to pass, so txt_int_fatura_id keeps
                ' whatever the target form already holds.
                If IsDBNull(faturaid("fatura_id")) Then
                    If siparisislemturu_id = 3 Then
                        frmhrksiparisverilen.txt_int_siparis_id.Text = siparis_id
                        frmhrksiparisverilen.txt_nva_faturano.Text = dr("siparisno")
                        ' "F" and "İrs." both disable btnstokekle. Any other durumu leaves the
                        ' button in its current state, because nothing here sets it back to
                        ' enabled.
                        If dr("durumu") = "F" Then
                            frmhrksiparisverilen.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "İrs." Then
                            frmhrksiparisverilen.btnstokekle.Enabled = False
                        End If

                        ' Each date is written to its masked box and then passed at once to
                        ' vtb.tarihduzelt with that box.
                        frmhrksiparisverilen.msk_dat_faturatarihi.Text = dr("siparistarihi").ToString
                        vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_faturatarihi)
                        frmhrksiparisverilen.msk_dat_faturasaati.Text = dr("siparissaati").ToString
                        frmhrksiparisverilen.msk_dat_gecerliliktarihi.Text = dr("gecerliliktarihi")
                        vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_gecerliliktarihi)
                        frmhrksiparisverilen.txt_nva_aciklama.Text = dr("aciklama")
                        frmhrksiparisverilen.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrksiparisverilen.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrksiparisverilen.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrksiparisverilen.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrksiparisverilen.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrksiparisverilen.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        ' Close does not stop this method, so the remaining lines still run. The
                        ' last three assignments happen after Show, so the target form's Load
                        ' handler has already run when its combos and cari id are set.
                        Me.Close()
                        frmhrksiparisverilen.Show()
                        ' frmhrksiparisverilen receives depogiris_id, while the
                        ' frmhrksiparisalinan branches set depocikis_id instead.
                        frmhrksiparisverilen.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                        frmhrksiparisverilen.txt_int_cari_id.Text = dr("cari_id")
                        frmhrksiparisverilen.ddl_int_faturaislemturu_id.SelectedValue = dr("siparisislemturu_id")

                    End If
                    If siparisislemturu_id = 2 Then
                        frmhrksiparisalinan.txt_int_siparis_id.Text = siparis_id
                        frmhrksiparisalinan.txt_nva_faturano.Text = dr("siparisno")
                        If dr("durumu") = "F" Then
                            frmhrksiparisalinan.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "İrs." Then
                            frmhrksiparisalinan.btnstokekle.Enabled = False
                        End If

                        frmhrksiparisalinan.msk_dat_faturatarihi.Text = dr("siparistarihi").ToString
                        vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_faturatarihi)
                        frmhrksiparisalinan.msk_dat_faturasaati.Text = dr("siparissaati").ToString
                        frmhrksiparisalinan.msk_dat_gecerliliktarihi.Text = dr("gecerliliktarihi")
                        vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_gecerliliktarihi)
                        frmhrksiparisalinan.txt_nva_aciklama.Text = dr("aciklama")
                        frmhrksiparisalinan.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrksiparisalinan.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrksiparisalinan.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrksiparisalinan.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrksiparisalinan.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        ' Only frmhrksiparisalinan receives durumu as text. The
                        ' frmhrksiparisverilen branches do not set this box.
                        frmhrksiparisalinan.txt_nva_durumu.Text = dr("durumu")
                        frmhrksiparisalinan.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrksiparisalinan.Show()
                        frmhrksiparisalinan.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                        frmhrksiparisalinan.txt_int_cari_id.Text = dr("cari_id")
                        frmhrksiparisalinan.ddl_int_faturaislemturu_id.SelectedValue = dr("siparisislemturu_id")
                    End If

                Else
                    If siparisislemturu_id = 3 Then
                        frmhrksiparisverilen.txt_int_siparis_id.Text = siparis_id
                        ' fatura_id is non-null in this branch, so it is written to the target
                        ' form's txt_int_fatura_id.
                        frmhrksiparisverilen.txt_int_fatura_id.Text = faturaid("fatura_id")
                        frmhrksiparisverilen.txt_nva_faturano.Text = dr("siparisno")
                        If dr("durumu") = "F" Then
                            frmhrksiparisverilen.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "İrs." Then
                            frmhrksiparisverilen.btnstokekle.Enabled = False
                        End If

                        frmhrksiparisverilen.msk_dat_faturatarihi.Text = dr("siparistarihi").ToString
                        vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_faturatarihi)
                        frmhrksiparisverilen.msk_dat_faturasaati.Text = dr("siparissaati").ToString
                        frmhrksiparisverilen.msk_dat_gecerliliktarihi.Text = dr("gecerliliktarihi")
                        vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_gecerliliktarihi)
                        frmhrksiparisverilen.txt_nva_aciklama.Text = dr("aciklama")
                        frmhrksiparisverilen.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrksiparisverilen.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrksiparisverilen.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrksiparisverilen.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrksiparisverilen.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrksiparisverilen.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrksiparisverilen.Show()
                        frmhrksiparisverilen.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                        frmhrksiparisverilen.txt_int_cari_id.Text = dr("cari_id")
                        frmhrksiparisverilen.ddl_int_faturaislemturu_id.SelectedValue = dr("siparisislemturu_id")

                    End If
                    If siparisislemturu_id = 2 Then
                        frmhrksiparisalinan.txt_int_siparis_id.Text = siparis_id
                        frmhrksiparisalinan.txt_int_fatura_id.Text = faturaid("fatura_id")
                        frmhrksiparisalinan.txt_nva_faturano.Text = dr("siparisno")
                        If dr("durumu") = "F" Then
                            frmhrksiparisalinan.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "İrs." Then
                            frmhrksiparisalinan.btnstokekle.Enabled = False
                        End If
                        frmhrksiparisalinan.msk_dat_faturatarihi.Text = dr("siparistarihi").ToString
                        vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_faturatarihi)
                        frmhrksiparisalinan.msk_dat_faturasaati.Text = dr("siparissaati").ToString
                        frmhrksiparisalinan.msk_dat_gecerliliktarihi.Text = dr("gecerliliktarihi")
                        vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_gecerliliktarihi)
                        frmhrksiparisalinan.txt_nva_aciklama.Text = dr("aciklama")
                        frmhrksiparisalinan.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrksiparisalinan.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrksiparisalinan.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrksiparisalinan.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrksiparisalinan.txt_nva_durumu.Text = dr("durumu")
                        frmhrksiparisalinan.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrksiparisalinan.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrksiparisalinan.Show()
                        frmhrksiparisalinan.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                        frmhrksiparisalinan.txt_int_cari_id.Text = dr("cari_id")
                        frmhrksiparisalinan.ddl_int_faturaislemturu_id.SelectedValue = dr("siparisislemturu_id")
                    End If

                End If
                ' This check is a separate If block after the fatura_id block, not an alternative
                ' to it. Whenever a stock row exists, both blocks run and each one fills the same
                ' target form again.
                If IsDBNull(faturaid("irsaliye_id")) Then
                    If siparisislemturu_id = 3 Then
                        frmhrksiparisverilen.txt_int_siparis_id.Text = siparis_id
                        frmhrksiparisverilen.txt_nva_faturano.Text = dr("siparisno")
                        If dr("durumu") = "F" Then
                            frmhrksiparisverilen.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "İrs." Then
                            frmhrksiparisverilen.btnstokekle.Enabled = False
                        End If

                        frmhrksiparisverilen.msk_dat_faturatarihi.Text = dr("siparistarihi").ToString
                        vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_faturatarihi)
                        frmhrksiparisverilen.msk_dat_faturasaati.Text = dr("siparissaati").ToString
                        frmhrksiparisverilen.msk_dat_gecerliliktarihi.Text = dr("gecerliliktarihi")
                        vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_gecerliliktarihi)
                        frmhrksiparisverilen.txt_nva_aciklama.Text = dr("aciklama")
                        frmhrksiparisverilen.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrksiparisverilen.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrksiparisverilen.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrksiparisverilen.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrksiparisverilen.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrksiparisverilen.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrksiparisverilen.Show()
                        frmhrksiparisverilen.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                        frmhrksiparisverilen.txt_int_cari_id.Text = dr("cari_id")
                        frmhrksiparisverilen.ddl_int_faturaislemturu_id.SelectedValue = dr("siparisislemturu_id")

                    End If
                    If siparisislemturu_id = 2 Then
                        frmhrksiparisalinan.txt_int_siparis_id.Text = siparis_id
                        frmhrksiparisalinan.txt_nva_faturano.Text = dr("siparisno")
                        If dr("durumu") = "F" Then
                            frmhrksiparisalinan.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "İrs." Then
                            frmhrksiparisalinan.btnstokekle.Enabled = False
                        End If

                        frmhrksiparisalinan.msk_dat_faturatarihi.Text = dr("siparistarihi").ToString
                        vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_faturatarihi)
                        frmhrksiparisalinan.msk_dat_faturasaati.Text = dr("siparissaati").ToString
                        frmhrksiparisalinan.msk_dat_gecerliliktarihi.Text = dr("gecerliliktarihi")
                        vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_gecerliliktarihi)
                        frmhrksiparisalinan.txt_nva_aciklama.Text = dr("aciklama")
                        frmhrksiparisalinan.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrksiparisalinan.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrksiparisalinan.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrksiparisalinan.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrksiparisalinan.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrksiparisalinan.txt_nva_durumu.Text = dr("durumu")
                        frmhrksiparisalinan.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrksiparisalinan.Show()
                        frmhrksiparisalinan.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                        frmhrksiparisalinan.txt_int_cari_id.Text = dr("cari_id")
                        frmhrksiparisalinan.ddl_int_faturaislemturu_id.SelectedValue = dr("siparisislemturu_id")
                    End If
                Else
                    If siparisislemturu_id = 3 Then
                        frmhrksiparisverilen.txt_int_siparis_id.Text = siparis_id
                        ' irsaliye_id is non-null here, so it goes to txt_int_irsaliye_id. The
                        ' fatura_id block above may already have set txt_int_fatura_id.
                        frmhrksiparisverilen.txt_int_irsaliye_id.Text = faturaid("irsaliye_id")
                        frmhrksiparisverilen.txt_nva_faturano.Text = dr("siparisno")
                        If dr("durumu") = "F" Then
                            frmhrksiparisverilen.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "İrs." Then
                            frmhrksiparisverilen.btnstokekle.Enabled = False
                        End If

                        frmhrksiparisverilen.msk_dat_faturatarihi.Text = dr("siparistarihi").ToString
                        vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_faturatarihi)
                        frmhrksiparisverilen.msk_dat_faturasaati.Text = dr("siparissaati").ToString
                        frmhrksiparisverilen.msk_dat_gecerliliktarihi.Text = dr("gecerliliktarihi")
                        vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_gecerliliktarihi)
                        frmhrksiparisverilen.txt_nva_aciklama.Text = dr("aciklama")
                        frmhrksiparisverilen.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrksiparisverilen.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrksiparisverilen.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrksiparisverilen.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrksiparisverilen.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrksiparisverilen.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrksiparisverilen.Show()
                        frmhrksiparisverilen.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                        frmhrksiparisverilen.txt_int_cari_id.Text = dr("cari_id")
                        frmhrksiparisverilen.ddl_int_faturaislemturu_id.SelectedValue = dr("siparisislemturu_id")

                    End If
                    If siparisislemturu_id = 2 Then
                        frmhrksiparisalinan.txt_int_siparis_id.Text = siparis_id
                        frmhrksiparisalinan.txt_int_irsaliye_id.Text = faturaid("irsaliye_id")
                        frmhrksiparisalinan.txt_nva_faturano.Text = dr("siparisno")
                        If dr("durumu") = "F" Then
                            frmhrksiparisalinan.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "İrs." Then
                            frmhrksiparisalinan.btnstokekle.Enabled = False
                        End If

                        frmhrksiparisalinan.msk_dat_faturatarihi.Text = dr("siparistarihi").ToString
                        vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_faturatarihi)
                        frmhrksiparisalinan.msk_dat_faturasaati.Text = dr("siparissaati").ToString
                        frmhrksiparisalinan.msk_dat_gecerliliktarihi.Text = dr("gecerliliktarihi")
                        vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_gecerliliktarihi)
                        frmhrksiparisalinan.txt_nva_aciklama.Text = dr("aciklama")
                        frmhrksiparisalinan.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrksiparisalinan.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrksiparisalinan.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrksiparisalinan.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrksiparisalinan.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrksiparisalinan.txt_nva_durumu.Text = dr("durumu")
                        frmhrksiparisalinan.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrksiparisalinan.Show()
                        frmhrksiparisalinan.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                        frmhrksiparisalinan.txt_int_cari_id.Text = dr("cari_id")
                        frmhrksiparisalinan.ddl_int_faturaislemturu_id.SelectedValue = dr("siparisislemturu_id")
                    End If
                End If
            End If
            ' When no stock row exists, the form is filled from tbl_siparisbaslik alone, with no
            ' fatura or irsaliye id. This test and the Rows.Count > 0 test cannot both be true, so
            ' exactly one of the two paths runs.
            If fatura.Rows.Count = 0 Then
                If siparisislemturu_id = 3 Then
                    frmhrksiparisverilen.txt_int_siparis_id.Text = siparis_id
                    frmhrksiparisverilen.txt_nva_faturano.Text = dr("siparisno")
                    If dr("durumu") = "F" Then
                        frmhrksiparisverilen.btnstokekle.Enabled = False
                    End If
                    If dr("durumu") = "İrs." Then
                        frmhrksiparisverilen.btnstokekle.Enabled = False
                    End If

                    frmhrksiparisverilen.msk_dat_faturatarihi.Text = dr("siparistarihi").ToString
                    vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_faturatarihi)
                    frmhrksiparisverilen.msk_dat_faturasaati.Text = dr("siparissaati").ToString
                    frmhrksiparisverilen.msk_dat_gecerliliktarihi.Text = dr("gecerliliktarihi")
                    vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_gecerliliktarihi)
                    frmhrksiparisverilen.txt_nva_aciklama.Text = dr("aciklama")
                    frmhrksiparisverilen.txt_int_toplammiktar.Text = dr("toplammiktar")
                    frmhrksiparisverilen.txt_mny_toplamtutar.Text = dr("toplamtutar")
                    frmhrksiparisverilen.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                    frmhrksiparisverilen.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                    frmhrksiparisverilen.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                    frmhrksiparisverilen.txt_mny_geneltoplam.Text = dr("geneltoplam")
                    Me.Close()
                    frmhrksiparisverilen.Show()
                    frmhrksiparisverilen.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                    frmhrksiparisverilen.txt_int_cari_id.Text = dr("cari_id")
                    frmhrksiparisverilen.ddl_int_faturaislemturu_id.SelectedValue = dr("siparisislemturu_id")

                End If
                If siparisislemturu_id = 2 Then
                    frmhrksiparisalinan.txt_int_siparis_id.Text = siparis_id
                    frmhrksiparisalinan.txt_nva_faturano.Text = dr("siparisno")
                    If dr("durumu") = "F" Then
                        frmhrksiparisalinan.btnstokekle.Enabled = False
                    End If
                    If dr("durumu") = "İrs." Then
                        frmhrksiparisalinan.btnstokekle.Enabled = False
                    End If

                    frmhrksiparisalinan.msk_dat_faturatarihi.Text = dr("siparistarihi").ToString
                    vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_faturatarihi)
                    frmhrksiparisalinan.msk_dat_faturasaati.Text = dr("siparissaati").ToString
                    frmhrksiparisalinan.msk_dat_gecerliliktarihi.Text = dr("gecerliliktarihi")
                    vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_gecerliliktarihi)
                    frmhrksiparisalinan.txt_nva_aciklama.Text = dr("aciklama")
                    frmhrksiparisalinan.txt_int_toplammiktar.Text = dr("toplammiktar")
                    frmhrksiparisalinan.txt_mny_toplamtutar.Text = dr("toplamtutar")
                    frmhrksiparisalinan.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                    frmhrksiparisalinan.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                    frmhrksiparisalinan.txt_nva_durumu.Text = dr("durumu")
                    frmhrksiparisalinan.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                    frmhrksiparisalinan.txt_mny_geneltoplam.Text = dr("geneltoplam")
                    Me.Close()
                    frmhrksiparisalinan.Show()
                    frmhrksiparisalinan.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                    frmhrksiparisalinan.txt_int_cari_id.Text = dr("cari_id")
                    frmhrksiparisalinan.ddl_int_faturaislemturu_id.SelectedValue = dr("siparisislemturu_id")
                End If
            End If
        Catch ex As Exception
            ' Any failure while reading or copying, such as a DBNull in a column that is assigned
            ' directly, ends here. The target form may already be partly filled at that point.
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Keeps rows that have at least one view_siparisdetay row whose stokadi starts with the typed
    ''' text. For example, "abc" matches "abcd" but not "xabc". Doubling each single quote keeps a
    ''' typed apostrophe inside the string literal. Any error is swallowed and the grid keeps its
    ''' earlier contents.
    ''' </summary>
    Private Sub txt_nva_malzemeadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_malzemeadi.TextChanged
        Try
            sql = ""
            Dim Str = "%"
            If txt_nva_malzemeadi.Text <> "" Then
                sql = " and view_siparis.siparisbaslik_id in (select view_siparisdetay.siparisbaslik_id from view_siparisdetay where stokadi like '" & txt_nva_malzemeadi.Text.Replace("'", "''") & Str & "')"
            End If
            sql = sql & " or  siparisislemturu_id=3 " & sql
            ' "where 1=1" lets every appended fragment begin with "and" whether or not a criterion
            ' was added.
            sql = "set dateformat dmy select siparisbaslik_id,siparisno,siparistarihi,siparissaati,gecerliliktarihi,durumu,siparisislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,siparisislemturu_id from view_siparis where 1=1 and siparisislemturu_id=2" & sql & " order by siparistarihi desc,siparissaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Passes a marker string to frmtarihsaat through its secim box and then shows that form
    ''' modally. btnsontarihsec passes the same marker with a trailing 1.
    ''' </summary>
    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        frmtarihsaat.secim.Text = "siparislistesisiparistarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Matches rows whose depocikis or depogiris equals the selected text of the Warehouse combo,
    ''' compared as text rather than by id. An empty selection adds no warehouse criterion.
    ''' </summary>
    Private Sub ddl_int_depo_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_depo_id.SelectedIndexChanged
        Try
            sql = ""
            ' Both Ifs test the same condition, so the opening parenthesis added here always gets
            ' its closing parenthesis in the next block.
            If ddl_int_depo_id.Text <> "" Then
                sql = sql & " and (depocikis='" & ddl_int_depo_id.Text.Replace("'", "''") & "'"
            End If
            If ddl_int_depo_id.Text <> "" Then
                sql = sql & " or depogiris='" & ddl_int_depo_id.Text.Replace("'", "''") & "')"
            End If
            sql = sql & " or  siparisislemturu_id=3 " & sql
            sql = sql & " or  siparisislemturu_id=4 " & sql
            sql = "set dateformat dmy select siparisbaslik_id,siparisno,siparistarihi,siparissaati,gecerliliktarihi,durumu,siparisislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,siparisislemturu_id from view_siparis where 1=1 and siparisislemturu_id=2" & sql & " order by siparistarihi desc,siparissaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps rows whose cariadi starts with the typed text, using the same quote doubling and
    ''' trailing "%" as the stokadi filter.
    ''' </summary>
    Private Sub txt_nva_firmaadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_firmaadi.TextChanged
        Try
            sql = ""
            Dim Str = "%"

            If txt_nva_firmaadi.Text <> "" Then

                sql = " and cariadi like '" & txt_nva_firmaadi.Text.Replace("'", "''") & Str & "'"

            End If
            sql = sql & " or  siparisislemturu_id=3 " & sql
            sql = sql & " or  siparisislemturu_id=4 " & sql
            sql = "set dateformat dmy select siparisbaslik_id,siparisno,siparistarihi,siparissaati,gecerliliktarihi,durumu,siparisislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,siparisislemturu_id from view_siparis where 1=1 and siparisislemturu_id=2" & sql & " order by siparistarihi desc,siparissaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts a new entry on frmhrksiparisverilen. It sets type 3 and kdvdahilharic 2, takes the
    ''' next number from faturanoolustur(3), uses today's date in both date boxes and the current
    ''' time for the time box, and then closes this list. Show runs first, so the target form is
    ''' loaded before its combos receive values.
    ''' </summary>
    Private Sub btnalisfaturasi_Click(sender As Object, e As EventArgs) Handles btnalisfaturasi.Click
        frmhrksiparisverilen.Show()
        frmhrksiparisverilen.ddl_int_faturaislemturu_id.SelectedValue = 3
        frmhrksiparisverilen.ddl_int_kdvdahilharic_id.SelectedValue = 2
        ' faturanoolustur returns an untyped value. If the current maximum for type 3 is 41, the
        ' box shows 42; if the function returns Nothing, the box is left empty.
        frmhrksiparisverilen.txt_nva_faturano.Text = faturanoolustur(3)
        ' ToShortDateString and ToLongTimeString format with the current culture before
        ' tarihduzelt receives the box.
        frmhrksiparisverilen.msk_dat_faturatarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_faturatarihi)
        frmhrksiparisverilen.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrksiparisverilen.msk_dat_gecerliliktarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_gecerliliktarihi)
        Me.Close()

    End Sub

    ''' <summary>
    ''' Same steps as the button above, but for frmhrksiparisalinan, type 2 and faturanoolustur(2).
    ''' </summary>
    Private Sub btnsatisfaturasi_Click(sender As Object, e As EventArgs) Handles btnsatisfaturasi.Click
        frmhrksiparisalinan.Show()
        frmhrksiparisalinan.ddl_int_faturaislemturu_id.SelectedValue = 2
        frmhrksiparisalinan.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrksiparisalinan.txt_nva_faturano.Text = faturanoolustur(2)
        frmhrksiparisalinan.msk_dat_faturatarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_faturatarihi)
        frmhrksiparisalinan.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrksiparisalinan.msk_dat_gecerliliktarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_gecerliliktarihi)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the FastReport designer with the selected order's report data registered. No .frx is
    ''' loaded, so the designer starts from an empty report. With no current row, sorgula yields no
    ''' command text, Fill throws, and the Catch shows the message in lbluyari.
    ''' </summary>
    Sub tasarla()
        Try
            ' The connection comes from vtb and is handed to the adapter; Fill opens and closes it
            ' by itself.
            Dim da As New SqlDataAdapter(CStr(sorgula()), vtb.CreateConnection())
            Dim ds As New DataSet()
            da.Fill(ds)

            Dim rapor As New FastReport.Report
            rapor.RegisterData(ds)
            rapor.Design(True)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' stokhareketeaktar reads CurrentRow and ignores the event arguments, so the row opened is
    ''' whichever row is current.
    ''' </summary>
    Private Sub dgv_tbl_faturaliste_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_faturaliste.CellDoubleClick
        stokhareketeaktar()
    End Sub

    ''' <summary>
    ''' Builds the date criterion from both date boxes. With only the start box filled, it matches
    ''' that exact siparistarihi. With only the end box filled, it matches from a fixed early date
    ''' up to the end date. With both empty, it adds "and 1=1". With both filled, it matches the
    ''' inclusive range. set dateformat dmy makes the server read the day-first mask text correctly.
    ''' </summary>
    Private Sub msk_dat_faturatarihi_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_faturatarihi.TextChanged
        Try
            sql = ""
            ' "  .  ." is treated as an empty date box; btntemizle writes the same text to clear
            ' the boxes. The box text goes into the query without quote doubling.
            If msk_dat_faturatarihi.Text <> "  .  ." And msk_dat_faturatarihi1.Text = "  .  ." Then
                sql = " and siparistarihi='" & msk_dat_faturatarihi.Text & "' "
            End If
            If msk_dat_faturatarihi.Text = "  .  ." And msk_dat_faturatarihi1.Text <> "  .  ." Then
                sql = " and siparistarihi  between '01.01.1900' and  '" & msk_dat_faturatarihi1.Text & "' "
            End If

            If msk_dat_faturatarihi.Text = "  .  ." And msk_dat_faturatarihi1.Text = "  .  ." Then
                sql = " and 1=1 "
            End If
            If msk_dat_faturatarihi.Text <> "  .  ." And msk_dat_faturatarihi1.Text <> "  .  ." Then
                sql = " and siparistarihi>='" & msk_dat_faturatarihi.Text & "' and siparistarihi<='" & msk_dat_faturatarihi1.Text & "'"
            End If
            sql = sql & " or  siparisislemturu_id=3 " & sql
            sql = sql & " or  siparisislemturu_id=4 " & sql
            sql = "set dateformat dmy select siparisbaslik_id,siparisno,siparistarihi,siparissaati,gecerliliktarihi,durumu,siparisislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,siparisislemturu_id from view_siparis where 1=1 and siparisislemturu_id=2" & sql & " order by siparistarihi desc,siparissaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    Private Sub msk_dat_faturatarihi_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles msk_dat_faturatarihi.MaskInputRejected

    End Sub

    Private Sub grbislem_Enter(sender As Object, e As EventArgs) Handles grbislem.Enter

    End Sub

    Private Sub dgv_tbl_faturaliste_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_faturaliste.CellContentClick

    End Sub

    ''' <summary>
    ''' Exact match on siparisno. Unlike the other text filters, this query has no
    ''' siparisislemturu_id condition, so it searches every type.
    ''' </summary>
    Private Sub txt_nva_siparisno_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_siparisno.TextChanged
        Try
            sql = ""
            If txt_nva_siparisno.Text <> "" Then
                sql = " and siparisno = '" & txt_nva_siparisno.Text.Replace("'", "''") & "'"

            End If

            sql = "set dateformat dmy select siparisbaslik_id,siparisno,siparistarihi,siparissaati,gecerliliktarihi,durumu,siparisislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,siparisislemturu_id from view_siparis where 1=1 " & sql & " order by siparistarihi desc,siparissaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Matches the siparisislemturu column against the combo's display text. An empty text lists
    ''' every row of every type.
    ''' </summary>
    Private Sub ddl_int_siparisislemturu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_siparisislemturu_id.SelectedIndexChanged
        Try
            sql = ""
            If ddl_int_siparisislemturu_id.Text <> "" Then
                sql = sql & " and siparisislemturu='" & ddl_int_siparisislemturu_id.Text.Replace("'", "''") & "'"

            End If

            sql = "set dateformat dmy select siparisbaslik_id,siparisno,siparistarihi,siparissaati,gecerliliktarihi,durumu,siparisislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,siparisislemturu_id from view_siparis where 1=1 " & sql & " order by siparistarihi desc,siparissaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resets every filter control and clears lbluyari. Each control whose text or selection
    ''' actually changes raises its own filter handler, and each handler re-queries the grid on its
    ''' own criterion only.
    ''' </summary>
    Private Sub btntemizle_Click(sender As Object, e As EventArgs) Handles btntemizle.Click
        txt_nva_siparisno.Text = ""
        txt_nva_firmaadi.Text = ""
        txt_nva_malzemeadi.Text = ""
        ' "  .  ." is the text the date handlers treat as empty. tarihduzelt then processes each
        ' box after it is reset.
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
    ''' Same modal date selection as btnfaturatarihsec, with the marker for the end-date box.
    ''' </summary>
    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "siparislistesisiparistarihi1"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses the same four cases as the start-date handler, so a change to either box rebuilds the
    ''' date filter from both boxes.
    ''' </summary>
    Private Sub msk_dat_faturatarihi1_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_faturatarihi1.TextChanged
        Try
            sql = ""
            If msk_dat_faturatarihi.Text <> "  .  ." And msk_dat_faturatarihi1.Text = "  .  ." Then
                sql = " and siparistarihi='" & msk_dat_faturatarihi.Text & "' "
            End If
            If msk_dat_faturatarihi.Text = "  .  ." And msk_dat_faturatarihi1.Text <> "  .  ." Then
                sql = " and siparistarihi  between '01.01.1900' and  '" & msk_dat_faturatarihi1.Text & "' "
            End If

            If msk_dat_faturatarihi.Text = "  .  ." And msk_dat_faturatarihi1.Text = "  .  ." Then
                sql = " and 1=1 "
            End If
            If msk_dat_faturatarihi.Text <> "  .  ." And msk_dat_faturatarihi1.Text <> "  .  ." Then
                sql = " and siparistarihi>='" & msk_dat_faturatarihi.Text & "' and siparistarihi<='" & msk_dat_faturatarihi1.Text & "'"
            End If
            sql = sql & " or  siparisislemturu_id=3 " & sql
            sql = sql & " or  siparisislemturu_id=4 " & sql
            sql = "set dateformat dmy select siparisbaslik_id,siparisno,siparistarihi,siparissaati,gecerliliktarihi,durumu,siparisislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,siparisislemturu_id from view_siparis where 1=1 and siparisislemturu_id=2" & sql & " order by siparistarihi desc,siparissaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_faturaliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the report query for the current grid row and sets id along the way. If no row is
    ''' current, the exception is swallowed and the function ends without a Return, so it yields
    ''' Nothing.
    ''' </summary>
    Function sorgula()
        ' Sipariş Formu
        Try
            id = dgv_tbl_faturaliste.CurrentRow.Cells("siparisbaslik_id").Value
            sql = ""
            ' id is an Integer, so the concatenated text is always a plain number.
            sql = sql & "set dateformat dmy select * from view_siparisrapor where siparisbaslik_id=" & id
            Return sql
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Opens the FastReport designer for the selected row; see tasarla.
    ''' </summary>
    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click
        tasarla()
    End Sub

    ''' <summary>
    ''' Fills a DataSet with the selected row's view_siparisrapor rows, loads a layout file from a
    ''' fixed local path, registers the data and previews the report. A missing layout file, a
    ''' failed query or no selected row ends in the Catch, which shows the message in lbluyari.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        Try
            Dim da As New SqlDataAdapter(CStr(sorgula()), vtb.CreateConnection())
            Dim ds As New DataSet()
            da.Fill(ds)
            Dim rapor As New FastReport.Report
            rapor.Load("c:\data\raporlar\siparis.frx")
            rapor.RegisterData(ds)
            rapor.AutoFillDataSet = True
            rapor.Show()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
End Class
