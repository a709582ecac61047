' This form records a transfer between two cash accounts as a row in tbl_kasahareket. It inserts a
' new row when the hidden id box txt_int_kasahareket_id is empty, and updates that row when the
' box holds an id. Both save paths report failures only through lbluyari, so the save button
' checks that label before closing and refreshing the listing form. Setting the id box loads the
' matching row into the grid, and clicking a grid row copies its values into the editors. The
' receipt-number button proposes the next integer after the highest number stored for operation
' type 4.
Imports System.Data.SqlClient
Public Class frmhrkkasaralasivirman
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    Dim dt, dtmalzeme, dtmalzemehareketdetay, dtcari As DataTable
    Dim dr, drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay As DataRow
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    Dim taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, ddl_deg, faturano, birimfiyati, tutari, toplamtutar As Integer
    Dim a As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As Date

    Private Sub btnkasaliste_Click(sender As Object, e As EventArgs) Handles btnkasaliste.Click
        frmlstkasaislemleri.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Routes to the update when an id is present, otherwise inserts. Exceptions are caught and
    ''' their message is placed in lbluyari rather than rethrown, so callers must read the label to
    ''' detect failure.
    ''' </summary>
    Sub virmankaydet()
        Try
            If txt_int_kasahareket_id.Text = "" Then
                ' The label is cleared on each attempt so that a leftover message from an earlier
                ' failure does not stop btnkaydet from closing the form.
                lbluyari.Text = ""
                Dim cmd As New SqlCommand
                cmd.Connection = vtb.CreateConnection()
                cmd.CommandText = "set dateformat dmy insert into tbl_kasahareket(makbuzno,makbuztarihi,makbuzsaati,kasaislemturu_id,tutar,aciklama,kasagiris_id,kasacikis_id) values(@makbuzno,@makbuztarihi,@makbuzsaati,@kasaislemturu_id,@tutar,@aciklama,@kasagiris_id,@kasacikis_id)"
                cmd.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
                cmd.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
                cmd.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
                cmd.Parameters.Add("@kasaislemturu_id", SqlDbType.Int).Value = ddl_int_kasaislemturu_id.SelectedValue
                cmd.Parameters.Add("@kasagiris_id", SqlDbType.Int).Value = ddl_int_giriskasa_id.SelectedValue
                cmd.Parameters.Add("@kasacikis_id", SqlDbType.Int).Value = ddl_int_cikiskasa_id.SelectedValue
                cmd.Parameters.Add("@tutar", SqlDbType.Float).Value = txt_flt_tutar.Text
                cmd.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                cmd.Connection.Open()
                ' The Finally closes the connection even when the insert throws; the exception
                ' then reaches the outer Catch and is shown in lbluyari.
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Connection.Close()
                End Try
            Else
                virmanguncelle()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Sends the same field set as the insert, plus the row key taken from the id box. A
    ''' non-numeric id fails in the outer Catch.
    ''' </summary>
    Sub virmanguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = "set dateformat dmy update tbl_kasahareket set makbuzno=@makbuzno,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,kasaislemturu_id=@kasaislemturu_id,kasacikis_id=@kasacikis_id,tutar=@tutar,aciklama=@aciklama,kasagiris_id=@kasagiris_id where kasahareket_id=@kasahareket_id "
            cmd.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
            cmd.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
            cmd.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
            cmd.Parameters.Add("@kasaislemturu_id", SqlDbType.Int).Value = ddl_int_kasaislemturu_id.SelectedValue
            cmd.Parameters.Add("@kasacikis_id", SqlDbType.Int).Value = ddl_int_cikiskasa_id.SelectedValue
            cmd.Parameters.Add("@kasagiris_id", SqlDbType.Int).Value = ddl_int_giriskasa_id.SelectedValue
            cmd.Parameters.Add("@tutar", SqlDbType.Float).Value = txt_flt_tutar.Text
            cmd.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            cmd.Parameters.Add("@kasahareket_id", SqlDbType.Int).Value = txt_int_kasahareket_id.Text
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

    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        virmankaydet()
        ' This works only because both save paths empty lbluyari first; any text left there means
        ' the save failed, and the form stays open.
        If lbluyari.Text <> "" Then Exit Sub
        Me.Close()
        ' The listing is reloaded before it is shown, so the saved transfer appears in it.
        frmlstkasaislemleri.kasaislemgoster()
        frmlstkasaislemleri.Show()
    End Sub
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        ' A new entry defaults to the current date and time, and tarihduzelt is then applied to
        ' the date box, as in the grid-click path.
        msk_dat_makbuztarihi.Text = Now.ToShortDateString
        msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        ' Clearing the id makes the next save an insert. It also raises TextChanged, whose integer
        ' conversion fails on empty text; that error is swallowed.
        txt_int_kasahareket_id.Text = ""
        txt_flt_tutar.Text = ""
        txt_nva_makbuzno.Text = ""
        ddl_int_cikiskasa_id.SelectedValue = 0
        ddl_int_giriskasa_id.SelectedValue = 0
        txt_nva_aciklama.Text = ""
        msk_dat_makbuztarihi.Focus()
    End Sub
    Sub doldur()
        opr1.combo_doldur(ddl_int_cikiskasa_id, operator1.combotip.CashAccount, 0, 0)
        opr1.combo_doldur(ddl_int_giriskasa_id, operator1.combotip.CashAccount, 0, 0)
        opr1.combo_doldur(ddl_int_kasaislemturu_id, operator1.combotip.kasaislemturu, 0, 0)
    End Sub
    Private Sub frmhrktahsilat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub
    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles btnmakbuztarihsec.Click
        ' The marker text is set before ShowDialog, because ShowDialog blocks until the picker
        ' closes.
        frmtarihsaat.secim.Text = "virmanmakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Takes MAX of makbuzno converted to int over rows of type 4. A null maximum gives 1;
    ''' otherwise the result is max plus one, so 57 gives 58. The loop visits the single aggregate
    ''' row. A stored makbuzno that cannot convert to int makes the query fail, and the message goes
    ''' to lbluyari.
    ''' </summary>
    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles btnmakbuznoolustur.Click
        Dim kasabaslamamakbuzno As Integer = 0
        Dim sql As String
        Try
            sql = "select MAX(CONVERT(int,makbuzno)) AS makbuzno" & " from tbl_kasahareket where kasaislemturu_id=4"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr.Item("makbuzno").ToString()) Then
                kasabaslamamakbuzno = kasabaslamamakbuzno + 1
            Else
                For Each drstsurcekontrol As DataRow In dt.Rows
                    kasabaslamamakbuzno = CInt(drstsurcekontrol("makbuzno")) + 1
                Next
            End If
            txt_nva_makbuzno.Text = kasabaslamamakbuzno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
        End Try
    End Sub

    Private Sub txt_int_kasahareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_kasahareket_id.TextChanged
        Try
            ' The id is passed through CInt before concatenation, so only integer text reaches the
            ' SQL. Empty or non-numeric text throws, and the grid keeps its previous contents.
            Dim sql As String = "set dateformat dmy select kasahareket_id,makbuzno,makbuztarihi,kasaislemturu,kasaislemturu_id,kasagiris_id,kasacikis_id,cari_id,tutar,aciklama " & " from view_kasahareket where kasahareket_id=" & CInt(txt_int_kasahareket_id.Text).ToString & ""
            dgv_tbl_kasaislem.DataSource = vtb.oku_tabloya(sql)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgv_tbl_kasaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_kasaislem.CellClick
        Dim sql As String
        Try
            Dim ks As Integer
            ' Only the id is read from the grid. The editors are then filled from a fresh query,
            ' which also returns makbuzsaati, a column the grid query omits.
            ks = dgv_tbl_kasaislem.CurrentRow.Cells("kasahareket_id").Value
            sql = "set dateformat dmy select kasahareket_id,makbuzno,makbuztarihi,makbuzsaati,kasaislemturu,kasaislemturu_id,kasagiris_id,kasacikis_id,cari_id,tutar,aciklama from view_kasahareket where kasahareket_id=" + ks.ToString + ""
            dt = vtb.oku_tabloya(sql)
            ' When no row matches, Rows(0) throws before the loop and the editors stay unchanged,
            ' because the Catch is empty.
            dr = dt.Rows(0)
            For Each drkasa As DataRow In dt.Rows
                txt_nva_makbuzno.Text = drkasa("makbuzno").ToString
                msk_dat_makbuztarihi.Text = drkasa("makbuztarihi")
                msk_dat_makbuzsaati.Text = drkasa("makbuzsaati").ToString
                vtb.tarihduzelt(msk_dat_makbuztarihi)
                ddl_int_giriskasa_id.SelectedValue = drkasa("kasagiris_id")
                ddl_int_cikiskasa_id.SelectedValue = drkasa("kasacikis_id")
                ddl_int_kasaislemturu_id.SelectedValue = drkasa("kasaislemturu_id")
                txt_flt_tutar.Text = drkasa("tutar")
                txt_nva_aciklama.Text = drkasa("aciklama").ToString
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
