' Maintains the cash account table sbt_kasa through a grid and an input panel. Saving, listing,
' updating and clearing go through opr1.komut_calistir with an action word and the panel. Deleting
' runs its own SQL against sbt_kasa. After a save, update or delete, the form clears the panel,
' requeries the grid and refills the cash account combos on three other forms. A grid click stores
' the selected id in ksa_id, which the update handler uses later.
Imports System.Data.SqlClient
Public Class frmsbtkasa
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    Dim dr As DataRow
#Region "kasa_form_uzerinde_yapilan_sql_islemleri"
    Dim vtb As New veritabani
    Dim dt As DataTable
    Dim uyari As String
    Dim sql As String
    Dim sr As String
    ''' <summary>
    ''' Set only by a grid cell click, so it stays 0 until a row has been clicked.
    ''' </summary>
    Dim ksa_id As Integer
    ''' <summary>
    ''' The "temizle" action empties the panel fields, and focus then returns to the code box for
    ''' the next entry.
    ''' </summary>
    Sub ClearInput()
        opr1.komut_calistir("temizle", 0, "kasa_id", "", "", pnl_sbt_kasa)
        txt_nva_kasakodu.Focus()
    End Sub
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles NewButton.Click
        ClearInput()
        lbluyari.Text = ""
    End Sub

    ''' <summary>
    ''' Reloads the cash account lists on three other forms so that added, renamed or deleted
    ''' accounts show up there without reopening them.
    ''' </summary>
    Sub fisdoldur()
        Call opr1.combo_doldur(frmhrkkasayatahsilat.ddl_int_kasagiris_id, operator1.combotip.CashAccount, 0, 0)
        Call opr1.combo_doldur(frmhrkkasadanodeme.ddl_int_kasacikis_id, operator1.combotip.CashAccount, 0, 0)
        Call opr1.combo_doldur(frmhrkkasaralasivirman.ddl_int_giriskasa_id, operator1.combotip.CashAccount, 0, 0)
        Call opr1.combo_doldur(frmhrkkasaralasivirman.ddl_int_cikiskasa_id, operator1.combotip.CashAccount, 0, 0)

    End Sub

    ''' <summary>
    ''' If the insert throws, the catch skips clearing, so the typed values stay in the panel and
    ''' the message appears in the label.
    ''' </summary>
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Try
            opr1.komut_calistir("ekle", 0, "kasa_id", "", "", pnl_sbt_kasa)
            ClearInput()
            sorgula()
            fisdoldur()
        Catch ex As Exception
            lbluyari.Text = ""
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' The returned table is kept in the shared field dt as well as bound to the grid.
    ''' </summary>
    Sub sorgula()
        dt = opr1.komut_calistir("sorgula", 0, "kasa_id", "", "", pnl_sbt_kasa)
        dgv_sbt_kasa.DataSource = dt
    End Sub
    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        Try
            sorgula()
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

#End Region

#Region "kasa_form_uzerinde_yapilan_sql_update_işlemleri"
    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        Try
            ' If no grid row is current, CurrentRow is Nothing and the catch shows the exception
            ' text.
            Dim kas_id As Integer = dgv_sbt_kasa.CurrentRow.Cells.Item("kasa_id").Value


            ' Three lookups check whether this id appears in tbl_kasahareket as kasa_id,
            ' kasagiris_id or kasacikis_id, and a match in any of them blocks the delete.
            dt = vtb.oku_tabloya("set dateformat dmy select kasa_id from tbl_kasahareket where kasa_id=" + kas_id.ToString + "")
            Dim dt2 = vtb.oku_tabloya("set dateformat dmy select kasagiris_id from tbl_kasahareket where kasagiris_id=" + kas_id.ToString + "")
            Dim dt3 = vtb.oku_tabloya("set dateformat dmy select kasacikis_id from tbl_kasahareket where kasacikis_id=" + kas_id.ToString + "")
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Kasa İşlem Görmüş"
            ElseIf dt2.Rows.Count > 0 Then
                lbluyari.Text = "Kasa İşlem Görmüş"
            ElseIf dt3.Rows.Count > 0 Then
                lbluyari.Text = "Kasa İşlem Görmüş"
            Else
                ' Only an account with no movements reaches this point, and the Finally disposes
                ' the connection even when ExecuteNonQuery throws.
                Dim cmd As New SqlCommand
                cmd.Connection = vtb.CreateConnection()
                Try
                    cmd.CommandText = "set dateformat dmy delete from sbt_kasa  where kasa_id=" + kas_id.ToString + ""
                    cmd.Connection.Open()
                    cmd.ExecuteNonQuery()
                    cmd.Connection.Close()
                Finally
                    cmd.Connection.Dispose()
                    cmd.Dispose()
                End Try
                lbluyari.Text = "Kayıt Silindi"
                ClearInput()
                sorgula()
                fisdoldur()

                lbluyari.Text = "Kayıt Silindi"
            End If
        Catch ex As Exception
            lbluyari.Text = ""
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click
        Try
            ' The panel values are written to the row last clicked in the grid, not to a row chosen
            ' by the typed code.
            opr1.komut_calistir("guncelle", ksa_id, "kasa_id", "", "", pnl_sbt_kasa)
            ClearInput()
            sorgula()
            fisdoldur()

        Catch ex As Exception
            lbluyari.Text = ""
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' The two boxes each pass the other box and the key event to vtb.altagecir, linking the code
    ''' and name fields.
    ''' </summary>
    Private Sub txt_nva_kasakodu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_kasakodu.KeyPress
        vtb.altagecir(txt_nva_kasaadi, e)
    End Sub
    Private Sub txt_nva_kasa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_kasaadi.KeyPress
        vtb.altagecir(txt_nva_kasakodu, e)
    End Sub

    Private Sub dgv_tbl_kasa_SelectionChanged(sender As Object, e As EventArgs) Handles dgv_sbt_kasa.SelectionChanged

    End Sub

    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try

            sql = ""
            ' Doubling the quotes keeps a typed apostrophe literal. The code column is matched
            ' with the typed text alone, so there is no wildcard unless the user types one, while
            ' the name column gets a trailing %. For example, "Mer" finds the name "Merkez" but
            ' only the exact code "Mer".
            Dim sr As String = "%"
            Dim aranan As String = txtara.Text.Replace("'", "''")
            sql = "select * from sbt_kasa where kasakodu like '" & aranan & "' or kasaadi like '" & aranan & sr & "' "
            dt = vtb.oku_tabloya(sql)
            dgv_sbt_kasa.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub frmkasa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            sorgula()
            ClearInput()
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub dgv_sbt_kasa_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_sbt_kasa.CellClick
        Try
            ' The id is kept for the update button, and the row is then reread from sbt_kasa. If
            ' no row comes back, the boxes keep their previous text.
            ksa_id = dgv_sbt_kasa.CurrentRow.Cells.Item("kasa_id").Value
            Dim sql As String = "select * from sbt_kasa where kasa_id=" & ksa_id
            dt = vtb.oku_tabloya(sql)
            For Each dr As DataRow In dt.Rows
                txt_nva_kasakodu.Text = dr("kasakodu").ToString
                txt_nva_kasaadi.Text = dr("kasaadi").ToString
            Next


        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
                lbluyari.Text = ""
            End If
        End Try
    End Sub
End Class
