' Maintains stock sub-groups, which are rows of sbt_stokgrubu whose parent id ust_id is not 0. On
' load the form fills the parent-group combo and lists sub-groups in the grid. Clicking a grid row
' copies its values into the input boxes and stores its id in the shared field, which the update
' button then uses as its target. Each successful insert, update or delete clears the inputs,
' re-queries the grid and refills the sub-group combo on frmtblmalzemekayit so that form sees the
' change. A delete is refused while tbl_stok still has a row with that sub-group id.
Imports System.Data.SqlClient
Public Class frmsbtstokaltgrubu
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    ''' <summary>
    ''' Set only by the grid's CellClick and read by the update button, so it stays 0 until a row
    ''' has been clicked; btnsil declares its own local of the same name instead.
    ''' </summary>
    Dim id As Integer
    Dim dr As DataRow
    Dim vtb As New veritabani
    Dim dt As DataTable
    Dim uyari As String
    Dim sql As String
    Dim sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"

    Sub ClearInputs()
        ddl_int_stokgrubu_id.SelectedValue = 0
        txt_nva_stokgrubkodu.Text = ""
        txt_nva_stokgrubu.Text = ""
        txt_nva_aciklama.Text = ""
        txtara.Text = ""
        ' Focus is set last so that typing starts in the code box, where the Enter-style chain of
        ' KeyPress handlers begins.
        txt_nva_stokgrubkodu.Focus()
    End Sub
    ''' <summary>
    ''' Every clause is built with a leading " and " and appended after the base "where
    ''' ust_id&lt;&gt;0", so with no filters all sub-groups are listed. For example, parent 5 and
    ''' code AB give "... where ust_id&lt;&gt;0  and ust_id = '5' and stokaltgrubkodu like 'AB%'".
    ''' </summary>
    Sub sorgula()
        Try
            sql = ""
            Dim perce As Char = "%"

            ' Index 0 (the blank row) or -1 means no parent group is chosen, and then no parent
            ' filter is applied.
            If ddl_int_stokgrubu_id.SelectedIndex > 0 Then
                sql = sql + " and ust_id = '" & ddl_int_stokgrubu_id.SelectedValue & "'"
            End If
            If txt_nva_stokgrubkodu.Text <> "" Then

                ' Doubling single quotes keeps typed text inside the SQL literal (A'B becomes
                ' A''B), and the trailing % makes this a prefix match.
                sql += " and stokaltgrubkodu like '" & (txt_nva_stokgrubkodu.Text.Replace("'", "''")) & "" + perce + "'"

            End If
            If txt_nva_stokgrubu.Text <> "" Then

                sql += " and stokaltgrubu like '" & (txt_nva_stokgrubu.Text.Replace("'", "''")) & "" + perce + "'"

            End If

            sql = "select stokgrubu_id,ust_id,stokgrubu,stokaltgrubkodu,stokaltgrubu,aciklama from view_stokgrubu where ust_id<>0 " + sql

            dt = vtb.oku_tabloya(sql)
            dgv_sbt_stokgrubu.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Try
            sql = ""
            Dim komut As New SqlCommand
            komut.Connection = vtb.CreateConnection
            komut.CommandText = "insert into sbt_stokgrubu(ust_id,stokgrubkodu,stokgrubu,aciklama) values(@ust_id,@stokgrubkodu,@stokgrubu,@aciklama)"
            ' The parent comes straight from the combo's SelectedValue, so whichever group is
            ' selected there becomes the new row's ust_id.
            komut.Parameters.Add("@ust_id", SqlDbType.Int).Value = ddl_int_stokgrubu_id.SelectedValue
            komut.Parameters.Add("@stokgrubkodu", SqlDbType.NVarChar).Value = txt_nva_stokgrubkodu.Text
            komut.Parameters.Add("@stokgrubu", SqlDbType.NVarChar).Value = txt_nva_stokgrubu.Text
            komut.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            komut.Connection.Open()
            komut.ExecuteNonQuery()
            komut.Connection.Close()
            lbluyari.Text = ""
            ' The order matters: clearing txtara can fire its TextChanged search, and running
            ' sorgula afterwards replaces that grid content with the filtered list.
            ClearInputs()
            sorgula()
            lbluyari.Text = ""
            ' This refills the combo on the material registration form, so the new sub-group can
            ' be chosen there without reopening it.
            opr1.combo_doldur(frmtblmalzemekayit.ddl_int_stokaltgrubu_id, operator1.combotip.stokaltgrubutum, 0, 0)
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
            ' The target is taken from the grid's current row, not from the id field that
            ' CellClick sets.
            Dim id As Integer = dgv_sbt_stokgrubu.CurrentRow.Cells("stokgrubu_id").Value
            ' If any stock card refers to this sub-group, only a warning is shown and nothing is
            ' deleted.
            dt = vtb.oku_tabloya("set dateformat dmy select stokaltgrubu_id from tbl_stok where stokaltgrubu_id=" + id.ToString + "")
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Stok Kartında İşlem Görmüş"
            Else
                Dim komut As New SqlCommand
                komut.Connection = vtb.CreateConnection
                komut.CommandText = "set dateformat dmy delete from sbt_stokgrubu  where stokgrubu_id=" + id.ToString + ""

                komut.Connection.Open()
                komut.ExecuteNonQuery()
                komut.Connection.Close()
                ClearInputs()
                sorgula()
                opr1.combo_doldur(frmtblmalzemekayit.ddl_int_stokaltgrubu_id, operator1.combotip.stokaltgrubutum, 0, 0)
                lbluyari.Text = ""
            End If
        Catch ex As Exception
            lbluyari.Text = ""
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click
        Try
            ' The row to update is the one last clicked in the grid, and the new values come from
            ' the input boxes.
            sql = ""
            Dim komut As New SqlCommand
            komut.Connection = vtb.CreateConnection
            ' Here the target is the id field from the last CellClick, so the new values overwrite
            ' whichever row was last clicked.
            komut.CommandText = "update sbt_stokgrubu set ust_id=@ust_id,stokgrubkodu=@stokgrubkodu,stokgrubu=@stokgrubu,aciklama=@aciklama where stokgrubu_id=" + id.ToString + ""
            komut.Parameters.Add("@ust_id", SqlDbType.Int).Value = ddl_int_stokgrubu_id.SelectedValue
            komut.Parameters.Add("@stokgrubkodu", SqlDbType.NVarChar).Value = txt_nva_stokgrubkodu.Text
            komut.Parameters.Add("@stokgrubu", SqlDbType.NVarChar).Value = txt_nva_stokgrubu.Text
            komut.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            komut.Connection.Open()
            ' The Finally closes the connection even when the update fails, and the exception
            ' still reaches the outer Catch, which shows its message.
            Try
                komut.ExecuteNonQuery()
            Finally
                komut.Connection.Close()
            End Try
            lbluyari.Text = ""
            ClearInputs()
            sorgula()
            lbluyari.Text = ""
            opr1.combo_doldur(frmtblmalzemekayit.ddl_int_stokaltgrubu_id, operator1.combotip.stokaltgrubutum, 0, 0)
        Catch ex As Exception
            lbluyari.Text = ""
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles NewButton.Click
        ClearInputs()
        lbluyari.Text = ""

    End Sub

    Private Sub dgv_sbt_malzemegrubu_SelectionChanged(sender As Object, e As EventArgs) Handles dgv_sbt_stokgrubu.SelectionChanged

    End Sub

    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            sql = ""
            Dim perce As String = "%"
            Dim aranan As String = txtara.Text.Replace("'", "''")
            ' Unlike sorgula, this query has no ust_id<>0 condition, so top-level groups can match
            ' too. Only the code gets a trailing %, so the two name columns match the whole text
            ' unless the user types a wildcard. Empty text therefore lists every row with a
            ' non-null code.
            sql = "select stokgrubu_id,ust_id,stokgrubu,stokaltgrubkodu,stokaltgrubu,aciklama from view_stokgrubu where stokgrubu like '" + aranan + "' or stokaltgrubu like '" + aranan + "' or stokaltgrubkodu like '" + aranan + "" + perce + "'"
            dt = vtb.oku_tabloya(sql)
            dgv_sbt_stokgrubu.DataSource = dt

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub txt_nva_malzemegrubkodu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_stokgrubkodu.KeyPress
        ' Each of the three KeyPress handlers passes the next box to altagecir, making a cycle:
        ' code, then name, then description, then back to code.
        vtb.altagecir(txt_nva_stokgrubu, e)
    End Sub

    Private Sub txt_nva_malzemegrubu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_stokgrubu.KeyPress
        vtb.altagecir(txt_nva_aciklama, e)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' This opens the parent-group form, where new top-level groups are kept.
        frmsbtstokgrubu.Show()


    End Sub

    Private Sub ddl_int_stokgrubu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_stokgrubu_id.SelectedIndexChanged

    End Sub

    Private Sub txt_nva_aciklama_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_aciklama.KeyPress
        vtb.altagecir(txt_nva_stokgrubkodu, e)
    End Sub

    Private Sub frmstokgrubu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The combo is filled first because sorgula reads its SelectedIndex and ClearInputs
            ' sets its SelectedValue.
            opr1.combo_doldur(ddl_int_stokgrubu_id, operator1.combotip.stokgrubu, 0, 0)
            sorgula()
            ClearInputs()
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub dgv_sbt_malzemegrubu_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_sbt_stokgrubu.CellClick
        Try
            Dim data As DataRow
            Dim sql As String
            ' This stores the clicked row's id in the form-level field that btnduzelt later uses
            ' as its update target.
            id = dgv_sbt_stokgrubu.CurrentRow.Cells("stokgrubu_id").Value
            sql = "select * from view_stokgrubu where stokgrubu_id=" & id
            dt = vtb.oku_tabloya(sql)
            ' If the view returns no row this throws, and the empty Catch leaves the inputs as
            ' they were.
            dr = dt.Rows(0)
            For Each data In dt.Rows
                ' The loop copies the fields of each row returned, so if there were several, the
                ' last one's values would remain.
                ddl_int_stokgrubu_id.SelectedValue = data("ust_id")
                txt_nva_stokgrubkodu.Text = data("stokaltgrubkodu").ToString
                txt_nva_stokgrubu.Text = data("stokaltgrubu").ToString
                txt_nva_aciklama.Text = data("aciklama").ToString
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
