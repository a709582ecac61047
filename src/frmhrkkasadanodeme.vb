' Records cash payments into tbl_kasahareket and lets existing movements be looked up and edited.
' Load fills the three drop-downs through opr1.combo_doldur. Picking a row in dgv_tbl_kasaislem,
' or an id arriving in txt_int_cari_id, pulls the matching data from view_kasahareket and
' view_cari into the controls. btnkaydet_Click sends the controls to odemekaydet, which inserts
' when txt_int_kasahareket_id is empty and otherwise hands off to odemeguncelle. lbluyari carries
' the outcome: the save path clears it, puts any exception message in it, and the caller stays on
' the form while it is non-empty.
Imports System.Data.SqlClient
Public Class frmhrkkasadanodeme
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    Dim dt, dtmalzeme, dtmalzemehareketdetay, dtcari As DataTable
    Dim dr, drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay As DataRow
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    Dim taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, ddl_deg As Integer
    Dim faturano, birimfiyati, tutari, toplamtutar As Integer
    Dim a As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As Date
    ''' <summary>
    ''' Opens the cash-movement list and closes this form, so anything not yet saved is dropped.
    ''' </summary>
    Private Sub btnkasaliste_Click(sender As Object, e As EventArgs) Handles btnkasaliste.Click
        frmlstkasaislemleri.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the form for a new entry. Emptying txt_int_kasahareket_id is what sends the next save
    ''' down the insert path. The date and time default to the current moment.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        txt_int_kasahareket_id.Text = ""
        txt_nva_makbuzno.Text = ""
        txt_int_cari_id.Text = ""
        txt_nva_cariadi.Text = ""
        txt_nva_carikodu.Text = ""
        txt_mny_tutar.Text = ""
        txt_nva_aciklama.Text = ""
        ddl_int_kasacikis_id.SelectedValue = 0
        msk_dat_makbuztarihi.Focus()

    End Sub

    Private Sub dgv_tbl_kasaislem_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_kasaislem.CellContentClick

    End Sub
    ''' <summary>
    ''' Chooses insert or update by whether txt_int_kasahareket_id holds text. The insert path
    ''' clears lbluyari itself, and odemeguncelle clears it on the update path, so a stale message
    ''' never blocks btnkaydet_Click.
    ''' </summary>
    Sub odemekaydet()
        Try
            If txt_int_kasahareket_id.Text = "" Then
                lbluyari.Text = ""
                Dim cmd2 As New SqlCommand
                ' With sayac starting at 3 and raised to 4 after the first pass, the loop
                ' condition fails at once and the body runs a single time.
                Dim sayac As Integer = 3
                Do
                    cmd2.Connection = vtb.CreateConnection
                    ' "set dateformat dmy" travels in the same batch, so the server reads
                    ' day-first dates in text for this statement. Control text is passed as
                    ' parameter values and converted by the provider, so an empty or malformed
                    ' cari id or amount throws and is shown in lbluyari.
                    cmd2.CommandText = "set dateformat dmy " _
                            & "insert into tbl_kasahareket" _
                            & "(makbuzno,makbuztarihi,makbuzsaati,kasaislemturu_id,kasa_id,kasacikis_id,hareket_id,cari_id,tutar,aciklama) " _
                            & "values(@makbuzno,@makbuztarihi,@makbuzsaati,@kasaislemturu_id,@kasa_id,@kasacikis_id,@hareket_id,@cari_id,@tutar,@aciklama)"
                    cmd2.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
                    cmd2.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
                    cmd2.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
                    cmd2.Parameters.Add("@kasaislemturu_id", SqlDbType.Int).Value = ddl_int_kasaislemturu_id.SelectedValue
                    cmd2.Parameters.Add("@kasa_id", SqlDbType.Int).Value = ddl_int_kasacikis_id.SelectedValue
                    cmd2.Parameters.Add("@kasacikis_id", SqlDbType.Int).Value = ddl_int_kasacikis_id.SelectedValue
                    cmd2.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                    cmd2.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                    cmd2.Parameters.Add("@tutar", SqlDbType.Float).Value = txt_mny_tutar.Text
                    cmd2.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                    ' The Finally closes the connection even when ExecuteNonQuery throws; the
                    ' exception then reaches the outer Catch.
                    cmd2.Connection.Open()
                    Try
                        cmd2.ExecuteNonQuery()
                    Finally
                        cmd2.Connection.Close()
                    End Try
                    sayac = sayac + 1
                Loop While sayac <= 3
            Else
                odemeguncelle()
            End If
        Catch ex As Exception
            ' Errors are only shown, never rethrown. btnkaydet_Click keeps the form open after a
            ' failed save.
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the row whose kasahareket_id equals the text box value. If no row matches, the
    ''' statement affects zero rows and no message is set.
    ''' </summary>
    Sub odemeguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd2 As New SqlCommand
            cmd2.Connection = vtb.CreateConnection
            cmd2.CommandText = "set dateformat dmy " _
                & "update tbl_kasahareket set " _
                & "makbuzno=@makbuzno,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,kasaislemturu_id=@kasaislemturu_id,kasa_id=@kasa_id,kasacikis_id=@kasacikis_id,cari_id=@cari_id,tutar=@tutar,aciklama=@aciklama" _
                & " where kasahareket_id=@kasahareket_id "
            cmd2.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
            cmd2.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
            cmd2.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
            cmd2.Parameters.Add("@kasaislemturu_id", SqlDbType.Int).Value = ddl_int_kasaislemturu_id.SelectedValue
            cmd2.Parameters.Add("@kasa_id", SqlDbType.Int).Value = ddl_int_kasacikis_id.SelectedValue
            cmd2.Parameters.Add("@kasacikis_id", SqlDbType.Int).Value = ddl_int_kasacikis_id.SelectedValue
            cmd2.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            cmd2.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
            cmd2.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            cmd2.Parameters.Add("@kasahareket_id", SqlDbType.Int).Value = txt_int_kasahareket_id.Text
            cmd2.Connection.Open()
            Try
                cmd2.ExecuteNonQuery()
            Finally
                cmd2.Connection.Close()
            End Try

        Catch ex As Exception
            ' Failures only set lbluyari, which btnkaydet_Click reads to decide whether to close.
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Binds the cash-account, transaction-type and movement drop-downs. These must be filled
    ''' before any SelectedValue is assigned in btnyeni_Click or dgv_tbl_kasaislem_CellClick.
    ''' </summary>
    Sub doldur()
        '///combobox////
        opr1.combo_doldur(ddl_int_kasacikis_id, operator1.combotip.CashAccount, 0, 0)
        opr1.combo_doldur(ddl_int_kasaislemturu_id, operator1.combotip.kasaislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
        '///combobox////
    End Sub
    Private Sub frmhrkodeme_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub

    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles btnmakbuztarihsec.Click
        ' The secim text is set before ShowDialog, so it is already in place when the picker opens
        ' modally.
        frmtarihsaat.secim.Text = "odememakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Proposes the next receipt number among rows with kasaislemturu_id 3. MAX always returns one
    ''' row, which is NULL when no row qualifies. For example, no rows gives 1 and a highest number
    ''' of 41 gives 42. A makbuzno that cannot be converted to int makes the query fail, and the
    ''' error is shown in lbluyari.
    ''' </summary>
    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles btnmakbuznoolustur.Click
        Dim makbuzno As Integer = 0
        Dim sql As String
        Try
            sql = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_kasahareket where kasaislemturu_id=3"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr("makbuzno").ToString) Then
                makbuzno = makbuzno + 1
            Else
                For Each drr As DataRow In dt.Rows
                    makbuzno = CInt(drr.Item("makbuzno")) + 1
                Next
            End If
            txt_nva_makbuzno.Text = makbuzno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Clears the current account before the account list opens. Emptying txt_int_cari_id also
    ''' fires its TextChanged handler, whose CInt("") throws and is swallowed, so no lookup runs.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "odemecariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""


    End Sub

    ''' <summary>
    ''' Fills the account code and name from view_cari whenever the id text changes. Non-numeric
    ''' text, or an id with no row (Rows(0) throws), ends silently in the empty Catch, leaving both
    ''' fields unchanged.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Dim sql As String
        Try

            sql = "select * from view_cari where cari_id=" & CInt(txt_int_cari_id.Text)
            dtcari = vtb.oku_tabloya(sql)
            drcari = dtcari.Rows(0)
            If drcari("cari_id") Is Nothing Then

            Else
                For Each drr As DataRow In dtcari.Rows
                    drcari = drr
                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows the single movement with this id in the grid. Empty or non-numeric text is swallowed,
    ''' so the grid keeps its previous contents.
    ''' </summary>
    Private Sub txt_int_kasahareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_kasahareket_id.TextChanged
        Try
            Dim sql As String = "set dateformat dmy select kasahareket_id,makbuzno,makbuztarihi,kasaislemturu,kasaislemturu_id,kasacikis_id,cari_id,tutar,aciklama  from view_kasahareket where kasahareket_id=" & CInt(txt_int_kasahareket_id.Text)
            dgv_tbl_kasaislem.DataSource = vtb.oku_tabloya(sql)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Closes only when lbluyari is still empty after the save. It then refreshes the list form's
    ''' data before showing that form.
    ''' </summary>
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        odemekaydet()
        If lbluyari.Text <> "" Then Exit Sub
        Me.Close()
        frmlstkasaislemleri.kasaislemgoster()
        frmlstkasaislemleri.Show()
    End Sub

    ''' <summary>
    ''' Re-reads the clicked movement by its kasahareket_id, because the grid query leaves out
    ''' makbuzsaati, kasa_id and hareket_id. Any failure, such as a missing cell or a DBNull
    ''' assigned to a drop-down, is swallowed and leaves the remaining fields as they were.
    ''' </summary>
    Private Sub dgv_tbl_kasaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_kasaislem.CellClick
        Dim sql As String
        Dim kasahareket_id As Integer
        Try
            kasahareket_id = dgv_tbl_kasaislem.CurrentRow.Cells("kasahareket_id").Value
            sql = "set dateformat dmy select kasahareket_id,makbuzno,makbuztarihi,makbuzsaati,kasaislemturu,kasaislemturu_id,kasacikis_id,kasa_id,hareket_id,cari_id,tutar,aciklama from view_kasahareket where kasahareket_id=" & kasahareket_id
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each drr As DataRow In dt.Rows
                ' Setting the account id first also fires txt_int_cari_id_TextChanged, which fills
                ' the code and name from view_cari.
                txt_int_cari_id.Text = drr("cari_id").ToString

                txt_nva_makbuzno.Text = drr("makbuzno").ToString
                msk_dat_makbuztarihi.Text = drr("makbuztarihi")
                vtb.tarihduzelt(msk_dat_makbuztarihi)
                ddl_int_kasacikis_id.SelectedValue = drr("kasacikis_id")
                msk_dat_makbuzsaati.Text = drr("makbuzsaati").ToString
                ddl_int_kasaislemturu_id.SelectedValue = drr("kasaislemturu_id")
                ddl_int_hareket_id.SelectedValue = drr("hareket_id")
                txt_mny_tutar.Text = drr("tutar")
                txt_nva_aciklama.Text = drr("aciklama").ToString
            Next

        Catch ex As Exception

        End Try
    End Sub


End Class
