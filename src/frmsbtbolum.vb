''' <summary>
''' Manages section records in the sbt_bolum table. The grid lists them, and the controls in
''' pnl_sbt_bolum are handed to opr1.komut_calistir to add, update, query or clear. A grid click
''' loads a record's name and stores its key in the form-level id, which update then uses. After
''' each add, update or delete, the form clears the panel, reloads the grid and refills the section
''' drop-downs on three other forms so they show the change. Delete runs its own SQL and is refused
''' while tbl_fis still references the section.
''' </summary>
Public Class frmsbtbolum
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    ''' <summary>
    ''' Set only by a grid cell click. It is not reset by yeni, so it keeps the last clicked key
    ''' after the panel is cleared.
    ''' </summary>
    Dim id As Integer
    Dim dr As Data.DataRow
    Dim vtb As New veritabani
    Dim dt As Data.DataTable
    Dim uyari, sql, sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"
    Sub yeni()
        opr1.komut_calistir("temizle", 0, "bolum_id", "", "", pnl_sbt_bolum)
        txtara.Text = ""
        txt_nva_bolum.Focus()
    End Sub
    Sub sorgula()
        Try
            ' Any exception is swallowed here, so a failed query leaves the grid as it was and
            ' callers' Catch blocks never see it.
            dt = opr1.komut_calistir("sorgula", 0, "bolum_id", "", "", pnl_sbt_bolum)
            dgv_sbt_bolum.DataSource = dt

        Catch ex As Exception

        End Try

    End Sub
    Sub fisleredoldur()
        ' My.Forms returns each form's default instance and creates it if needed, so these refills
        ' work even when those forms are not open.
        opr1.combo_doldur(My.Forms.frmhrkstokacilis.ddl_int_bolum_id, operator1.combotip.bolum, 0, 0)
        opr1.combo_doldur(My.Forms.frmhrkstokgiris.ddl_int_bolum_id, operator1.combotip.bolum, 0, 0)
        opr1.combo_doldur(My.Forms.frmhrkstokcikis.ddl_int_bolum_id, operator1.combotip.bolum, 0, 0)
    End Sub
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        Try
            ' If the insert throws, the clear, reload and refill steps are skipped and only the
            ' message is shown.
            opr1.komut_calistir("ekle", 0, "bolum_id", "", "", pnl_sbt_bolum)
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
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        Try
            Dim id As Integer
            ' The key comes from the grid's current row, not the id field. This local shadows the
            ' field.
            id = CInt(dgv_sbt_bolum.CurrentRow.Cells("bolum_id").Value)

            ' Usage check: for id 7 this queries tbl_fis where bolum_id=7, and any returned row
            ' blocks the delete.
            dt = vtb.oku_tabloya("set dateformat dmy select bolum_id from tbl_fis where bolum_id=" & id.ToString & "")
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Bölüm Fiş Kartında İşlem Görmüş"
            Else
                Dim cmd2 As New SqlClient.SqlCommand
                cmd2.Connection = vtb.CreateConnection()
                cmd2.CommandText = "set dateformat dmy delete from sbt_bolum  where bolum_id=" & id.ToString & ""
                ' The Finally closes the connection even when the delete fails. The error then
                ' reaches the outer Catch.
                cmd2.Connection.Open()
                Try
                    cmd2.ExecuteNonQuery()
                Finally
                    cmd2.Connection.Close()
                End Try
                lbluyari.Text = "Kayıt Silindi"
                yeni()
                sorgula()
                fisleredoldur()
                lbluyari.Text = "Kayıt Silindi"
            End If

        Catch ex As Exception
            lbluyari.Text = ""
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click
        Try
            ' The row last clicked, not the name box, decides which record is updated.
            opr1.komut_calistir("guncelle", id, "bolum_id", "", "", pnl_sbt_bolum)
            yeni()
            sorgula()
            fisleredoldur()
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ""
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        yeni()
        lbluyari.Text = ""
    End Sub
    Private Sub dgv_sbt_malzemegrubu_SelectionChanged(sender As Object, e As EventArgs) Handles dgv_sbt_bolum.SelectionChanged

    End Sub
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            sql = ""
            Dim Str As String = "%"
            ' Doubling quotes keeps a typed apostrophe literal. Typing "Ar" builds like 'Ar%', a
            ' prefix match, and an empty box builds '%', which lists every row.
            sql = "select * from sbt_bolum where  bolum like '" & txtara.Text.Replace("'", "''") & Str & "' "
            dt = vtb.oku_tabloya(sql)
            dgv_sbt_bolum.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub frmbolum_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            sorgula()
            ' The grid is filled first, then the panel is cleared and focus is set on the name
            ' box.
            yeni()
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    Private Sub dgv_sbt_bolum_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_sbt_bolum.CellContentClick

    End Sub
    Private Sub dgv_sbt_bolum_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_sbt_bolum.CellClick
        Dim sr As String
        Try
            id = CInt(dgv_sbt_bolum.CurrentRow.Cells("bolum_id").Value)

            ' Matching by key gives at most one row. With none, Rows(0) throws, the empty Catch
            ' hides it, and the name box keeps its old text.
            sr = "select * from sbt_bolum where bolum_id=" & id
            dt = vtb.oku_tabloya(sr)
            dr = dt.Rows(0)
            For Each d As Data.DataRow In dt.Rows
                txt_nva_bolum.Text = d("bolum").ToString
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
