' Maintains the unit table sbt_birim (code, name, multiplier) through a form whose panel of input
' boxes is handed to operator1 with the command words for clearing, listing, inserting and
' updating. A grid lists the units. Clicking a row stores its birim_id in a field and loads that
' row into the boxes, and the update button later reuses the stored key. After each insert, update
' or delete, the grid is requeried and the unit drop-downs on fourteen other forms are refilled so
' they list the current units. Deletion is refused while tbl_stok still references the unit.
Imports System.Data.SqlClient
Public Class frmsbtbirim
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    ''' <summary>
    ''' Key of the last grid row clicked; it stays 0 until a cell is clicked and is the key the
    ''' update button uses.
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
    Sub yeni()
        opr1.komut_calistir("temizle", 0, "birim_id", "", "", pnl_sbt_birim)
        txtara.Text = ""
        txt_nva_birimkodu.Focus()
    End Sub
    Sub sorgula()
        Try
            ' Errors here are swallowed, so callers such as the search button see no failure and
            ' still clear the warning label.
            dt = opr1.komut_calistir("sorgula", 0, "birim_id", "", "", pnl_sbt_birim)
            dgv_sbt_malzemegrubu.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub
    Sub fisleredoldur()
        ' Each call refills one form's birim_id drop-down with units, keeping those forms in step
        ' after every change made here.
        opr1.combo_doldur(frmtblmalzemekayit.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(frmhrkstokacilis.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(frmhrkstokgiris.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(frmhrkstokcikis.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(frmhrkfaturaalis.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(frmhrkfaturasatis.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(frmhrkdepolararasiaktarimfisi.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(frmhrksiparisalinan.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(frmhrksiparisverilen.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(frmhrkirsaliyegiris.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(frmhrkirsaliyecikis.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(frmhrkiadealistan.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(frmhrkiadesatistan.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(frmhrkverilenteklif.ddl_int_birim_id, operator1.combotip.birim, 0, 0)
    End Sub
    Private Sub btnkaydet_Click(sender As System.Object, e As System.EventArgs) Handles btnkaydet.Click
        Try
            opr1.komut_calistir("ekle", 0, "birim_id", "", "", pnl_sbt_birim)
            ' These steps run only when the insert succeeds; if it throws, the boxes keep their
            ' input and the message is shown instead.
            yeni()
            sorgula()
            fisleredoldur()
        Catch ex As Exception
            lbluyari.Text = ""
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    Private Sub btnara_Click(sender As System.Object, e As System.EventArgs) Handles btnara.Click
        Try
            sorgula()
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    Private Sub btnsil_Click(sender As System.Object, e As System.EventArgs) Handles btnsil.Click
        Try
            ' Throws when no row is current, and the outer Catch shows that message. Because kyt
            ' is an Integer, the SQL built below holds only digits.
            Dim kyt As Integer = dgv_sbt_malzemegrubu.CurrentRow.Cells("birim_id").Value

            dt = vtb.oku_tabloya("set dateformat dmy select birim_id from tbl_stok where birim_id=" & kyt.ToString & "")
            ' Any tbl_stok row using this unit blocks the delete, so units already in use are not
            ' removed here.
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Birim Stok Kartında İşlem Görmüş"

            Else
                Dim myCommand As SqlCommand
                myCommand = New SqlCommand()
                myCommand.Connection = vtb.CreateConnection()
                myCommand.CommandText = "set dateformat dmy delete from sbt_birim  where birim_id=" & kyt.ToString & ""
                myCommand.Connection.Open()
                ' Finally closes the connection even when the delete throws; the exception still
                ' reaches the outer Catch and its label.
                Try
                    myCommand.ExecuteNonQuery()
                Finally
                    myCommand.Connection.Close()
                End Try
                lbluyari.Text = "Kayıt Silindi"
                yeni()
                sorgula()
                fisleredoldur()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub
    Private Sub btnduzelt_Click(sender As System.Object, e As System.EventArgs) Handles btnduzelt.Click
        Try
            Dim duz As Integer
            ' The row updated is the one last clicked; the boxes are filled only on a cell
            ' click, so the two always agree.
            duz = id
            ' duz is 0 when no row has been clicked since the form loaded.
            opr1.komut_calistir("guncelle", duz, "birim_id", "", "", pnl_sbt_birim)
            yeni()
            sorgula()
            lbluyari.Text = ""
            fisleredoldur()
        Catch ex As Exception
            lbluyari.Text = ""
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    Private Sub btnyeni_Click(sender As System.Object, e As System.EventArgs) Handles btnyeni.Click
        yeni()
        lbluyari.Text = ""
    End Sub
    Private Sub dgv_sbt_malzemegrubu_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgv_sbt_malzemegrubu.SelectionChanged
    End Sub
    Private Sub txtara_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtara.TextChanged
        Try
            Dim sr As String
            sql = ""
            sr = "%"
            Dim aranan As String = txtara.Text.Replace("'", "''")
            ' Typing KG gives birimkodu like 'KG' or birim like 'KG%', so the code must match
            ' whole while the name matches as a prefix. An empty box matches every row with a
            ' non-null birim. Quotes are doubled above, but % and _ typed by the user still act as
            ' wildcards.
            sql = "select * from sbt_birim where birimkodu like '" & aranan & "' or birim like '" & aranan & sr & "' "
            dt = vtb.oku_tabloya(sql)
            dgv_sbt_malzemegrubu.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub txtkodu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_nva_birimkodu.KeyPress
        ' The three KeyPress handlers pass focus around a cycle: code, then name, then multiplier,
        ' then back to code.
        vtb.altagecir(Me.txt_nva_birim, e)
    End Sub
    Private Sub txtmlzknm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_nva_birim.KeyPress
        vtb.altagecir(Me.txt_int_katsayi, e)
    End Sub
    Private Sub txt_int_dogalkod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_int_katsayi.KeyPress
        vtb.altagecir(Me.txt_nva_birimkodu, e)
    End Sub
    Private Sub frmbirim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The grid is filled first, and then the boxes are cleared for a new entry.
            sorgula()
            yeni()
            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    Private Sub dgv_sbt_malzemegrubu_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_sbt_malzemegrubu.CellClick
        Try
            id = dgv_sbt_malzemegrubu.CurrentRow.Cells("birim_id").Value
            ' The row is read again from the database rather than from the grid cells, so the
            ' boxes show the stored values.
            Dim _sql As String = "select * from sbt_birim where birim_id=" & id
            dt = vtb.oku_tabloya(_sql)
            ' Rows.Item(0) throws when the key no longer exists; the empty Catch then leaves the
            ' boxes as they were.
            dr = dt.Rows.Item(0)
            For Each dr As DataRow In dt.Rows
                txt_nva_birimkodu.Text = dr("birimkodu").ToString
                txt_nva_birim.Text = dr("birim").ToString
                txt_int_katsayi.Text = dr("katsayi").ToString
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
