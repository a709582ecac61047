''' <summary>
''' Lists bank accounts from view_hesap in a grid, fills the input controls from tbl_bankahesap when
''' a row is clicked, and passes add, update and delete requests to opr1.komut_calistir along with
''' the input panel pnl_tbl_bankahesap. The shared dt and sql fields are overwritten by each query,
''' so every method runs its own query instead of reusing an earlier result. After each write,
''' ClearInputs runs before sorgula, so the refreshed grid is filtered by an empty owner box and
''' shows all rows. A delete first looks for bank movements that reference the account and is
''' refused if any exist.
''' </summary>
Public Class frmtblhesapkarti
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    Dim dt As DataTable
    Dim dr As DataRow
    Dim sql As String
    Dim ddl_deg As Integer
    Dim str As String = "%"
    ''' <summary>
    ''' Sets the bank combo to value 0 and empties the text boxes, then moves focus to the combo so
    ''' a new entry starts there.
    ''' </summary>
    Sub ClearInputs()
        ddl_int_banka_id.SelectedValue = 0
        txt_nva_hesapsahibi.Text = ""
        txt_nva_hesapno.Text = ""
        txt_nva_iban.Text = ""
        txt_nva_sube.Text = ""
        ddl_int_banka_id.Focus()
    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles NewButton.Click
        ClearInputs()
    End Sub

    Sub bankagoster()
        Try
            sql = "select hesap_id,banka,hesapsahibi,hesapno,iban,sube from view_hesap"

            dt = vtb.oku_tabloya(sql)
            dgv_tbl_bankakarti.DataSource = dt

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        Try
            ' An insert passes id 0, with hesap_id as the key column name.
            opr1.komut_calistir("ekle", 0, "hesap_id", "", "", pnl_tbl_bankahesap)
            ClearInputs()
            sorgula()
            ' Also calls bankagoster on the default instance of frmlstbankahesap so that form
            ' reloads too.
            frmlstbankahesap.bankagoster()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnguncelle_Click(sender As Object, e As EventArgs) Handles btnguncelle.Click
        ' Without a selected row there is no id to update, so the click does nothing.
        If dgv_tbl_bankakarti.CurrentRow Is Nothing Then Exit Sub
        Dim hesap_id As Integer = dgv_tbl_bankakarti.CurrentRow.Cells("hesap_id").Value
        opr1.komut_calistir("guncelle", hesap_id, "hesap_id", "", "", pnl_tbl_bankahesap)
        ClearInputs()
        sorgula()
    End Sub

    Private Sub dgv_tbl_bankakarti_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_bankakarti.CellClick
        ' The controls are filled from the base table rather than the grid's view, because only
        ' the table supplies banka_id for the combo.
        Dim hesap_id As Integer = dgv_tbl_bankakarti.CurrentRow.Cells("hesap_id").Value
        Dim str As String = "select hesap_id,banka_id,hesapsahibi,hesapno,iban,sube from tbl_bankahesap where hesap_id=" & hesap_id
        dt = vtb.oku_tabloya(str)
        ' If the id returns no row, the inputs keep their previous values.
        If dt.Rows.Count > 0 Then
            dr = dt.Rows(0)
            For Each dr As DataRow In dt.Rows
                ddl_int_banka_id.SelectedValue = dr("banka_id")
                txt_nva_hesapsahibi.Text = dr("hesapsahibi")
                txt_nva_hesapno.Text = dr("hesapno")
                txt_nva_iban.Text = dr("iban")
                txt_nva_sube.Text = dr("sube")
            Next
        End If

    End Sub

    Private Sub frmtblbanka_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The bank combo is filled before any row click assigns a banka_id to its SelectedValue.
        opr1.combo_doldur(ddl_int_banka_id, operator1.combotip.banka, 0, 0)
        bankagoster()
    End Sub

    Public Sub sorgula()
        Try
            sql = ""
            Dim yuzde = "%"c
            If txt_nva_hesapsahibi.Text <> "" Then

                ' Single quotes are doubled and % is appended, so an owner of Ali becomes
                ' hesapsahibi like 'Ali%', a prefix match.
                sql = sql + "  and hesapsahibi like '" & txt_nva_hesapsahibi.Text.Replace("'", "''") & yuzde & "'"
            End If

            ' The where 1=1 clause lets the optional condition start with and; with no filter,
            ' every row is returned.
            sql = "select hesap_id,banka,hesapsahibi,hesapno,iban,sube from view_hesap where 1=1" & sql
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_bankakarti.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        sorgula()

    End Sub

    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        Try
            sql = ""
            Dim hesap_id As Integer = dgv_tbl_bankakarti.CurrentRow.Cells("hesap_id").Value

            ' Finds movements where this account is the sender or the receiver; set dateformat dmy
            ' runs in the same batch before the select.
            sql = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,bankaislemturu_id,bankaislemturu,gonderenhesap_id,banka,alicihesap_id,alicibanka,cari_id,cariadi,tutar,aciklama " _
                 & " from view_bankahareket where gonderenhesap_id=" & dgv_tbl_bankakarti.CurrentRow.Cells("hesap_id").Value.ToString & " or alicihesap_id=" & dgv_tbl_bankakarti.CurrentRow.Cells("hesap_id").Value.ToString & ""
            dt = vtb.oku_tabloya(sql)

            ' Deletes only when no movement references the account; otherwise a message says it
            ' has been used in bank transactions.
            If dt.Rows.Count <= 0 Then
                opr1.komut_calistir("sil", hesap_id, "hesap_id", "", "", pnl_tbl_bankahesap)
                ClearInputs()
                sorgula()
            Else
                MessageBox.Show("Banka işlemlerinde işlem görmüş")
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            Dim str = "%"
            Dim aranan As String = txtara.Text.Replace("'", "''")
            ' Typing Zi searches with like 'Zi%' on the bank name or the owner, and an empty box
            ' searches with like '%'.
            sql = "select hesap_id,banka,hesapsahibi,hesapno,iban,sube from view_hesap where banka like '" & aranan & str & "' " _
                & "or hesapsahibi like '" & aranan & str & "' "
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_bankakarti.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
End Class
