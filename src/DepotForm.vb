' Keeps the sbt_depo table up to date from one form. A click on a grid row loads that row into the
' text boxes and stores its depo_id in the id field. The save, update and search buttons pass
' pnl_sbt_depo to opr1.komut_calistir, and delete runs its own SqlCommand. Each successful change
' then calls yeni, sorgula and fisleredoldur in that order: clear the entry, reload the grid, then
' refill the warehouse drop-downs on the other forms. Delete runs only when no stock movement,
' slip, invoice, return, waybill or order row refers to the depot. Errors are written to lbluyari.
Imports System.Data.SqlClient
Public Class frmtbldepo
    Private opr1 As New operator1
    Dim ddl_deg As Integer
    ''' <summary>
    ''' Holds the depo_id of the row last clicked in the grid and is the key btnduzelt_Click sends.
    ''' It stays 0 until a row is clicked, and deleting a row does not reset it.
    ''' </summary>
    Dim id As Integer
    Dim dr As DataRow
    Dim vtb As New veritabani
    ''' <summary>
    ''' Shared by sorgula, the search handler, the row click and the delete check, so each one
    ''' replaces the table the others left here.
    ''' </summary>
    Dim dt As DataTable
    Dim uyari As String
    Dim sql As String
    Dim sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"
    Public Sub yeni()
        ' Sends the "temizle" command with key 0 for the panel, then empties the search box and
        ' puts the cursor in the first field.
        opr1.komut_calistir("temizle", 0, "depo_id", "", "", pnl_sbt_depo)
        ' Changing the text raises txtara_TextChanged, which searches with an empty string and so
        ' matches every depoadi through the pattern "%". If the box was already empty, no event
        ' fires.
        txtara.Text = ""
        txt_nva_depokodu.Focus()
    End Sub
    Public Sub sorgula()
        Try
            ' Any exception is caught here and not shown, so the Catch blocks of callers never see
            ' a failure from this reload.
            dt = opr1.komut_calistir("sorgula", 0, "depo_id", "", "", pnl_sbt_depo)
            dgv_sbt_depo.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub
    Public Sub fisleredoldur()
        ' Refills every warehouse drop-down on the other forms through their default instances,
        ' both boxes on the transfer form included, so those forms list the current depots.
        opr1.combo_doldur(frmtblmalzemekayit.ddl_int_depo_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkstokacilis.ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkstokgiris.ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkstokcikis.ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkdepolararasiaktarimfisi.ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkdepolararasiaktarimfisi.ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkfaturaalis.ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkfaturasatis.ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrksiparisalinan.ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrksiparisverilen.ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkirsaliyegiris.ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkirsaliyecikis.ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkiadealistan.ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkiadesatistan.ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkverilenteklif.ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkfaturaperakendesatis.ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(frmhrkteklifalinan.ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
    End Sub
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        Try
            ' Sends "ekle" with key 0, because a new row has no depo_id yet. If it throws, the
            ' refresh steps below are skipped and the message is shown.
            opr1.komut_calistir("ekle", 0, "depo_id", "", "", pnl_sbt_depo)
            yeni()
            sorgula()
            fisleredoldur()
        Catch ex As Exception
            lbluyari.Text = ""
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        Try
            sorgula()
            ' The warning is cleared only after the reload, so an older message stays until the
            ' grid has been requeried.
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub

    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click

        Try
            Dim id As Integer
            ' This local id hides the field, so a delete attempt leaves the key used by update
            ' unchanged. With no current row, CurrentRow is Nothing and the resulting exception
            ' ends up in lbluyari.
            id = CType(dgv_sbt_depo.CurrentRow.Cells("depo_id").Value, Integer)
            ' All twelve reference queries run before any result is tested. Each one selects rows
            ' in a single table whose entry or exit depot column equals this id.
            sql = "set dateformat dmy select depocikis_id from tbl_stokhareket where depocikis_id=" & id.ToString & ""
            dt = vtb.oku_tabloya(sql)
            Dim sql2 As String = "set dateformat dmy select depogiris_id from tbl_fis where depogiris_id=" & id.ToString & ""
            Dim dtfis1gr As DataTable = vtb.oku_tabloya(sql2)
            sql2 = "set dateformat dmy select depocikis_id from tbl_fis where depocikis_id=" & id.ToString & ""
            Dim dtfis1ck As DataTable = vtb.oku_tabloya(sql2)
            sql2 = "set dateformat dmy select depogiris_id from tbl_fatura where depogiris_id=" & id.ToString & ""
            Dim dtfatgr As DataTable = vtb.oku_tabloya(sql2)
            sql2 = "set dateformat dmy select depocikis_id from tbl_fatura where depocikis_id=" & id.ToString & ""
            Dim dtfatck As DataTable = vtb.oku_tabloya(sql2)
            sql2 = "set dateformat dmy select depogiris_id from tbl_iade where depogiris_id=" & id.ToString & ""
            Dim dtiadgr As DataTable = vtb.oku_tabloya(sql2)
            sql2 = "set dateformat dmy select depocikis_id from tbl_iade where depocikis_id=" & id.ToString & ""
            Dim dtiadck As DataTable = vtb.oku_tabloya(sql2)
            sql2 = "set dateformat dmy select depogiris_id from tbl_irsaliye where depogiris_id=" & id.ToString & ""
            Dim dtirsgr As DataTable = vtb.oku_tabloya(sql2)
            sql2 = "set dateformat dmy select depocikis_id from tbl_irsaliye where depocikis_id=" & id.ToString & ""
            Dim dtirsck As DataTable = vtb.oku_tabloya(sql2)
            sql2 = "set dateformat dmy select depogiris_id from tbl_siparisbaslik where depogiris_id=" & id.ToString & ""
            Dim dtsipbslgr As DataTable = vtb.oku_tabloya(sql2)
            sql2 = "set dateformat dmy select depocikis_id from tbl_siparisbaslik where depocikis_id=" & id.ToString & ""
            Dim dtsipbslck As DataTable = vtb.oku_tabloya(sql2)
            sql2 = "set dateformat dmy select depocikis_id from tbl_siparisdetay where depocikis_id=" & id.ToString & ""
            Dim dtsipdety As DataTable = vtb.oku_tabloya(sql2)
            ' Any non-empty result blocks the delete with the same message, so the order of the
            ' branches only decides which test stops it. For example, depot 5 used only in
            ' tbl_fatura.depocikis_id leaves dtfatck with rows, and nothing is deleted.
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Depo İşlem Görmüş"
            ElseIf dtfis1gr.Rows.Count > 0 Then
                lbluyari.Text = "Depo İşlem Görmüş"
            ElseIf dtfis1ck.Rows.Count > 0 Then
                lbluyari.Text = "Depo İşlem Görmüş"
            ElseIf dtfatgr.Rows.Count > 0 Then
                lbluyari.Text = "Depo İşlem Görmüş"
            ElseIf dtfatck.Rows.Count > 0 Then
                lbluyari.Text = "Depo İşlem Görmüş"
            ElseIf dtiadgr.Rows.Count > 0 Then
                lbluyari.Text = "Depo İşlem Görmüş"
            ElseIf dtiadck.Rows.Count > 0 Then
                lbluyari.Text = "Depo İşlem Görmüş"
            ElseIf dtirsgr.Rows.Count > 0 Then
                lbluyari.Text = "Depo İşlem Görmüş"
            ElseIf dtirsck.Rows.Count > 0 Then
                lbluyari.Text = "Depo İşlem Görmüş"
            ElseIf dtsipbslgr.Rows.Count > 0 Then
                lbluyari.Text = "Depo İşlem Görmüş"
            ElseIf dtsipbslck.Rows.Count > 0 Then
                lbluyari.Text = "Depo İşlem Görmüş"
            ElseIf dtsipdety.Rows.Count > 0 Then
                lbluyari.Text = "Depo İşlem Görmüş"
            Else
                lbluyari.Text = ""
                Dim dlt As New SqlCommand
                dlt.Connection = vtb.CreateConnection()
                dlt.CommandText = "delete from sbt_depo where depo_id=@depo_id"
                ' The key is read again from the current row, which is the same row that was
                ' checked above while the selection stays put.
                dlt.Parameters.Add("@depo_id", SqlDbType.Int).Value = dgv_sbt_depo.CurrentRow.Cells("depo_id").Value
                dlt.Connection.Open()
                ' The Finally closes the connection even when the delete throws. The exception
                ' then reaches the outer Catch and is shown in lbluyari.
                Try
                    dlt.ExecuteNonQuery()
                Finally
                    dlt.Connection.Close()
                End Try
                ' Refreshes in the same order as after a save, so the other forms' drop-downs stop
                ' listing the removed depot.
                yeni()
                sorgula()
                lbluyari.Text = ""
                fisleredoldur()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try

    End Sub

    ''' <summary>
    ''' The record to update is the one last clicked in the grid, so the boxes and the record
    ''' always agree. An error is shown in lbluyari.
    ''' </summary>
    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click
        Try
            ' Sends "guncelle" with the id field. If no row has been clicked since the form
            ' loaded, that key is 0.
            opr1.komut_calistir("guncelle", id, "depo_id", "", "", pnl_sbt_depo)
            yeni()
            sorgula()
            lbluyari.Text = ""
            fisleredoldur()
        Catch ex As Exception
            lbluyari.Text = ""
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        yeni()
        lbluyari.Text = ""
    End Sub

    Private Sub dgv_sbt_malzemegrubu_SelectionChanged(sender As Object, e As EventArgs) Handles dgv_sbt_depo.SelectionChanged

    End Sub

    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            sql = ""
            Dim Str = "%"
            ' @ara holds the raw text, so depokodu matches exactly unless the user types % or _
            ' themselves, while @arabas adds % so depoadi matches by prefix. For example, "AN"
            ' finds code "AN" or any name starting with "AN".
            sql = "select * from sbt_depo where depokodu like @ara or depoadi like @arabas "
            ' SqlDataAdapter.Fill opens the closed connection for the query and closes it again
            ' afterwards.
            Dim cmd As New SqlCommand(sql, vtb.CreateConnection())
            cmd.Parameters.Add("@ara", SqlDbType.NVarChar).Value = txtara.Text
            cmd.Parameters.Add("@arabas", SqlDbType.NVarChar).Value = txtara.Text & Str
            dt = New DataTable
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dt)
            dgv_sbt_depo.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub txt_nva_depokodu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_depokodu.KeyPress
        ' Each box passes its key event to vtb.altagecir along with the next box. The chain runs
        ' code, name, yetkili, phone, gsm, fax, email, web, address and then back to the code box.
        vtb.altagecir(txt_nva_depoadi, e)
    End Sub

    Private Sub txt_nva_depoadi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_depoadi.KeyPress
        vtb.altagecir(txt_nva_yetkili, e)
    End Sub
    Private Sub txt_int_yetkili_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_yetkili.KeyPress
        vtb.altagecir(txt_nva_telefon, e)
    End Sub
    Private Sub txt_int_telefon_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_telefon.KeyPress
        vtb.altagecir(txt_nva_gsm, e)
    End Sub
    Private Sub txt_int_gsm_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_gsm.KeyPress
        vtb.altagecir(txt_nva_fax, e)
    End Sub
    Private Sub txt_int_fax_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_fax.KeyPress
        vtb.altagecir(txt_nva_email, e)
    End Sub
    Private Sub txt_int_email_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_email.KeyPress
        vtb.altagecir(txt_nva_web, e)
    End Sub
    Private Sub txt_int_web_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_web.KeyPress
        vtb.altagecir(txt_nva_adres, e)
    End Sub
    Private Sub txt_int_adres_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_adres.KeyPress
        vtb.altagecir(txt_nva_depokodu, e)
    End Sub
    Private Sub frmdepo_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The grid is loaded before yeni clears the entry boxes, and a failure here is shown
            ' in lbluyari.
            sorgula()
            yeni()
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub dgv_sbt_depo_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_sbt_depo.CellClick
        Try
            Dim sql As String
            ' The field id is set before the row is read again. If the read below fails, id
            ' already points at the new row while the boxes still show the old one.
            id = CInt(dgv_sbt_depo.CurrentRow.Cells("depo_id").Value)
            sql = "select * from sbt_depo where depo_id=" & id & ""
            dt = vtb.oku_tabloya(sql)
            ' This throws when no row comes back, for instance when the depot was removed
            ' elsewhere. The empty Catch then leaves the boxes as they were.
            dr = dt.Rows(0)
            ' DBNull columns become "" through ToString. If several rows came back, the values of
            ' the last one would remain in the boxes.
            For Each row As DataRow In dt.Rows
                txt_nva_depokodu.Text = row.Item("depokodu").ToString
                txt_nva_depoadi.Text = row.Item("depoadi").ToString
                txt_nva_email.Text = row.Item("email").ToString
                txt_nva_fax.Text = row.Item("fax").ToString
                txt_nva_gsm.Text = row.Item("gsm").ToString
                txt_nva_telefon.Text = row.Item("telefon").ToString
                txt_nva_web.Text = row.Item("web").ToString
                txt_nva_yetkili.Text = row.Item("yetkili").ToString
                txt_nva_adres.Text = row.Item("adres").ToString
            Next
        Catch ex As Exception

        End Try
    End Sub

End Class
