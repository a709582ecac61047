' Maintains customer account cards stored in tbl_carikart through a form with a panel of input
' boxes, a province combo and a grid. sorgula fills the grid through opr1.komut_calistir on the
' panel. txtara narrows the grid by code or name prefix from view_cari. Clicking a row copies that
' card into the inputs and into the hidden txt_int_cari_id label, which the update handler later
' reads, so a row must be clicked before updating. Insert, update and delete each refresh this
' grid and then call frmlstcariliste.caridoldur so the list form shows the change. The handlers
' share the dt and sql fields, so each one overwrites what the previous one left there.
Imports System.Data.SqlClient

Public Class frmtblcari
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    Dim dr As DataRow
    Dim vtb As New veritabani
    Dim dt As DataTable
    Dim uyari As String
    Dim sql As String
    Dim sr As String
    Sub ClearForm()
        ' Runs the panel-wide "temizle" command on pnl_tbl_carikart, then resets the fields that
        ' the command call does not cover here.
        opr1.komut_calistir("temizle", 0, "cari_id", "", "", pnl_tbl_carikart)
        ' Zero is the value verikontrol treats as "no province chosen", so after a reset the user
        ' has to pick a province again before saving.
        ddl_int_il_id.SelectedValue = 0
        lbluyari.Text = ""
        ' Focus goes to the first box of the Enter-key chain, so a fresh entry can be typed
        ' straight through.
        txt_nva_carikodu.Focus()

    End Sub
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        ClearForm()
    End Sub
    ''' <summary>
    ''' Checks the required fields in order and stops at the first empty one: name, contact person,
    ''' tcno, then province. Only that one message box is shown. The optional fields are never
    ''' checked.
    ''' </summary>
    Function verikontrol()
        lbluyari.Text = ""
        Dim deg As Object
        Dim durum As Boolean = False
        Dim metin As String = ""
        If txt_nva_cariadi.Text = "" Then
            MessageBox.Show("cari adı giriniz")
        ElseIf txt_nva_yetkiliadisoyadi.Text = "" Then
            MessageBox.Show("Yetkili Adı Soyadı giriniz")
        ElseIf txt_nva_tcno.Text = "" Then
            MessageBox.Show("Tcno'yu giriniz")
        ElseIf ddl_int_il_id.SelectedValue = 0 Then
            MessageBox.Show("İl'i Seçiniz")
        Else
            durum = True
            deg = durum
        End If
        ' When a check fails, deg is never assigned and stays Nothing, so the caller's "= True"
        ' test does not pass and nothing is written.
        Return deg
    End Function
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        Try
            If verikontrol() = True Then
                lbluyari.Text = ""
                Dim cmd As New SqlCommand
                cmd.Connection = vtb.CreateConnection()
                ' Every value is passed as a parameter. cari_id is not listed, so the new id must
                ' come from the database.
                cmd.CommandText = "insert into tbl_carikart(carikodu,cariadi,yetkiliadisoyadi,tcno,vergidairesi,vergino,telefon,fax,email,il_id,adres,ozelkod) values(@carikodu,@cariadi,@yetkiliadisoyadi,@tcno,@vergidairesi,@vergino,@telefon,@fax,@email,@il_id,@adres,@ozelkod)"
                cmd.Parameters.Add("@carikodu", SqlDbType.NVarChar).Value = txt_nva_carikodu.Text
                cmd.Parameters.Add("@cariadi", SqlDbType.NVarChar).Value = txt_nva_cariadi.Text
                cmd.Parameters.Add("@yetkiliadisoyadi", SqlDbType.NVarChar).Value = txt_nva_yetkiliadisoyadi.Text
                cmd.Parameters.Add("@tcno", SqlDbType.NVarChar).Value = txt_nva_tcno.Text
                cmd.Parameters.Add("@vergidairesi", SqlDbType.NVarChar).Value = txt_nva_vergidairesi.Text
                cmd.Parameters.Add("@vergino", SqlDbType.NVarChar).Value = txt_nva_vergino.Text
                cmd.Parameters.Add("@telefon", SqlDbType.NVarChar).Value = txt_nva_telefon.Text
                cmd.Parameters.Add("@fax", SqlDbType.NVarChar).Value = txt_nva_fax.Text
                cmd.Parameters.Add("@email", SqlDbType.NVarChar).Value = txt_nva_email.Text
                ' The combo's SelectedValue goes in as an Int, so the combo's value member must
                ' hold integer province ids. Validation has already rejected 0.
                cmd.Parameters.Add("@il_id", SqlDbType.Int).Value = ddl_int_il_id.SelectedValue
                cmd.Parameters.Add("@adres", SqlDbType.NVarChar).Value = txt_nva_adres.Text
                cmd.Parameters.Add("@ozelkod", SqlDbType.NVarChar).Value = txt_nva_ozelkod.Text
                cmd.Connection.Open()
                Try
                    ' The inner Finally closes the connection even when the insert throws. The
                    ' exception then reaches the outer Catch and is shown in lbluyari.
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Connection.Close()
                End Try
                ' The form is not cleared after an insert, so the entered values stay visible next
                ' to the refreshed grid.
                sorgula()
                frmlstcariliste.caridoldur()

            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try
    End Sub
    Sub sorgula()
        Try
            dt = opr1.komut_calistir("sorgula", 0, "cari_id", "", "", pnl_tbl_carikart)
            dgv_tbl_carikart.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub frmcari_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The province list is filled before ClearForm sets SelectedValue to 0, so the reset
            ' acts on a populated combo.
            opr1.combo_doldur(ddl_int_il_id, operator1.combotip.Province, 0, 0)
            sorgula()
            ClearForm()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the full grid through sorgula and clears the inputs. It does not use the txtara
    ''' text.
    ''' </summary>
    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        Try
            sorgula()
            ClearForm()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Refuses to delete a card that any of eight transaction tables still references by cari_id.
    ''' The card is deleted only when all eight lookups return no rows.
    ''' </summary>
    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        Try

            Dim id As Integer
            ' The id comes from the grid's current row. If no row is current, CurrentRow is
            ' Nothing and the exception message ends up in lbluyari.
            id = dgv_tbl_carikart.CurrentRow.Cells("cari_id").Value
            sql = "set dateformat dmy select cari_id from tbl_fis where cari_id=" & id.ToString & ""
            ' Reuses the shared dt field for the first lookup, replacing whatever table sorgula or
            ' the search left there.
            dt = vtb.oku_tabloya(sql)
            Dim sorgu2 As String = "set dateformat dmy select cari_id from tbl_fatura where cari_id=" & id.ToString & ""
            Dim dt2 As DataTable = vtb.oku_tabloya(sorgu2)
            Dim sorgu3 As String = "set dateformat dmy select cari_id from tbl_iade where cari_id=" & id.ToString & ""
            Dim dt3 As DataTable = vtb.oku_tabloya(sorgu3)
            Dim sorgu4 As String = "set dateformat dmy select cari_id from tbl_irsaliye where cari_id=" & id.ToString & ""
            Dim dt4 As DataTable = vtb.oku_tabloya(sorgu4)
            Dim sorgu5 As String = "set dateformat dmy select cari_id from tbl_siparisbaslik where cari_id=" & id.ToString & ""
            Dim dt5 As DataTable = vtb.oku_tabloya(sorgu5)
            Dim sorgu6 As String = "set dateformat dmy select cari_id from tbl_carihareket where cari_id=" & id.ToString & ""
            Dim dt6 As DataTable = vtb.oku_tabloya(sorgu6)
            Dim sorgu7 As String = "set dateformat dmy select cari_id from tbl_kasahareket where cari_id=" & id.ToString & ""
            Dim dt7 As DataTable = vtb.oku_tabloya(sorgu7)
            Dim sorgu8 As String = "set dateformat dmy select cari_id from tbl_bankahesaphareket where cari_id=" & id.ToString & ""
            Dim dt8 As DataTable = vtb.oku_tabloya(sorgu8)
            ' Every branch shows the same message, so the order of the checks only decides which
            ' lookup stops the chain. For example, if id 7 appears only in tbl_kasahareket, the
            ' dt7 branch fires and no delete runs.
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Cari İşlem Görmüş"
            ElseIf dt2.Rows.Count > 0 Then
                lbluyari.Text = "Cari İşlem Görmüş"
            ElseIf dt4.Rows.Count > 0 Then
                lbluyari.Text = "Cari İşlem Görmüş"
            ElseIf dt3.Rows.Count > 0 Then
                lbluyari.Text = "Cari İşlem Görmüş"
            ElseIf dt5.Rows.Count > 0 Then
                lbluyari.Text = "Cari İşlem Görmüş"
            ElseIf dt6.Rows.Count > 0 Then
                lbluyari.Text = "Cari İşlem Görmüş"
            ElseIf dt7.Rows.Count > 0 Then
                lbluyari.Text = "Cari İşlem Görmüş"
            ElseIf dt8.Rows.Count > 0 Then
                lbluyari.Text = "Cari İşlem Görmüş"
            Else
                lbluyari.Text = ""
                Dim cmd As New SqlCommand
                cmd.Connection = vtb.CreateConnection()
                cmd.CommandText = "delete from tbl_carikart where cari_id=@cari_id"
                ' The id is read from the grid again rather than from the id variable. Both come
                ' from CurrentRow, which does not change during this handler.
                cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = dgv_tbl_carikart.CurrentRow.Cells("cari_id").Value
                cmd.Connection.Open()
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Connection.Close()
                End Try
                ' The form is cleared before requerying, so the inputs no longer show the card
                ' that was just deleted.
                ClearForm()
                sorgula()
                frmlstcariliste.caridoldur()

            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Each KeyPress handler catches Enter (character code 13), marks it handled so the box does
    ''' not process it, and moves focus on. The chain is carikodu, cariadi, yetkiliadisoyadi,
    ''' vergidairesi, vergino, telefon, ozelkod, fax, email, adres, then back to carikodu.
    ''' txt_nva_tcno has no handler, so the chain skips it.
    ''' </summary>
    Private Sub txt_nva_firmaadi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_cariadi.KeyPress
        Dim aranacak_deger As Integer = Convert.ToInt32(e.KeyChar)
        If (aranacak_deger = 13) Then
            e.Handled = True
            txt_nva_yetkiliadisoyadi.Focus()
        End If

    End Sub

    Private Sub txt_nva_vergidairesi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_vergidairesi.KeyPress
        Dim aranacak_deger As Integer = Convert.ToInt32(e.KeyChar)
        If (aranacak_deger = 13) Then
            e.Handled = True
            txt_nva_vergino.Focus()
        End If

    End Sub
    Private Sub txt_nva_vergino_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_vergino.KeyPress
        Dim aranacak_deger As Integer = Convert.ToInt32(e.KeyChar)
        If (aranacak_deger = 13) Then
            e.Handled = True
            txt_nva_telefon.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Targets the hidden txt_int_cari_id label, not the grid's current row, so choosing another
    ''' row after loading a card does not change which record gets overwritten.
    ''' </summary>
    Private Sub btnguncelle_Click(sender As Object, e As EventArgs) Handles btnguncelle.Click
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            ' CInt throws when the label is empty or not numeric. The Catch below then shows that
            ' message, and no update is sent.
            Dim cari_id As Integer = CInt(txt_int_cari_id.Text)
            sql = ""
            ' The new values go in as parameters, while the id is joined into the WHERE text as an
            ' integer already converted by CInt.
            sql = "update tbl_carikart set carikodu=@carikodu,cariadi=@cariadi,yetkiliadisoyadi=@yetkiliadisoyadi,tcno=@tcno,vergidairesi=@vergidairesi,vergino=@vergino,telefon=@telefon,fax=@fax,email=@email,il_id=@il_id,adres=@adres,ozelkod=@ozelkod where cari_id=" & cari_id.ToString & ""
            cmd.CommandText = sql
            cmd.Parameters.Add("@carikodu", SqlDbType.NVarChar).Value = txt_nva_carikodu.Text
            cmd.Parameters.Add("@cariadi", SqlDbType.NVarChar).Value = txt_nva_cariadi.Text
            cmd.Parameters.Add("@yetkiliadisoyadi", SqlDbType.NVarChar).Value = txt_nva_yetkiliadisoyadi.Text
            cmd.Parameters.Add("@tcno", SqlDbType.NVarChar).Value = txt_nva_tcno.Text
            cmd.Parameters.Add("@vergidairesi", SqlDbType.NVarChar).Value = txt_nva_vergidairesi.Text
            cmd.Parameters.Add("@vergino", SqlDbType.NVarChar).Value = txt_nva_vergino.Text
            cmd.Parameters.Add("@telefon", SqlDbType.NVarChar).Value = txt_nva_telefon.Text
            cmd.Parameters.Add("@fax", SqlDbType.NVarChar).Value = txt_nva_fax.Text
            cmd.Parameters.Add("@email", SqlDbType.NVarChar).Value = txt_nva_email.Text
            ' Unlike the insert path, the update does not call verikontrol, so empty required
            ' fields or province 0 are written as they are.
            cmd.Parameters.Add("@il_id", SqlDbType.Int).Value = ddl_int_il_id.SelectedValue
            cmd.Parameters.Add("@adres", SqlDbType.NVarChar).Value = txt_nva_adres.Text
            cmd.Parameters.Add("@ozelkod", SqlDbType.NVarChar).Value = txt_nva_ozelkod.Text
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            sorgula()
            frmlstcariliste.caridoldur()

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub txt_nva_carikodu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_carikodu.KeyPress
        Dim aranacak_deger As Integer = Convert.ToInt32(e.KeyChar)
        If (aranacak_deger = 13) Then
            e.Handled = True
            txt_nva_cariadi.Focus()
        End If

    End Sub

    Private Sub txt_nva_yetkiliadisoyadi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_yetkiliadisoyadi.KeyPress
        Dim aranacak_deger As Integer = Convert.ToInt32(e.KeyChar)
        If (aranacak_deger = 13) Then
            e.Handled = True
            txt_nva_vergidairesi.Focus()
        End If

    End Sub

    Private Sub txt_nva_telefon_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_telefon.KeyPress
        Dim aranacak_deger As Integer = Convert.ToInt32(e.KeyChar)
        If (aranacak_deger = 13) Then
            e.Handled = True
            txt_nva_ozelkod.Focus()
        End If
    End Sub

    Private Sub txt_nva_ozelkod_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_ozelkod.KeyPress
        Dim aranacak_deger As Integer = Convert.ToInt32(e.KeyChar)
        If (aranacak_deger = 13) Then
            e.Handled = True
            txt_nva_fax.Focus()
        End If
    End Sub

    Private Sub txt_nva_fax_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_fax.KeyPress
        Dim aranacak_deger As Integer = Convert.ToInt32(e.KeyChar)
        If (aranacak_deger = 13) Then
            e.Handled = True
            txt_nva_email.Focus()
        End If
    End Sub

    Private Sub txt_nva_email_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_email.KeyPress
        Dim aranacak_deger As Integer = Convert.ToInt32(e.KeyChar)
        If (aranacak_deger = 13) Then
            e.Handled = True
            txt_nva_adres.Focus()
        End If
    End Sub

    Private Sub txt_nva_adres_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_adres.KeyPress
        Dim aranacak_deger As Integer = Convert.ToInt32(e.KeyChar)
        If (aranacak_deger = 13) Then
            e.Handled = True
            ' Enter in the address box wraps focus back to the code box, closing the loop.
            txt_nva_carikodu.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every keystroke, replacing the grid's source with view_cari rows whose code or name
    ''' starts with the typed text.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            sql = ""
            Dim joker As String = "%"
            sql = "select * from view_cari where carikodu like @ara or cariadi like @ara "
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = sql
            ' One @ara parameter serves both LIKE tests. Typing "AB" sends "AB%". An empty box
            ' sends "%", which matches every row whose carikodu or cariadi is not null.
            cmd.Parameters.Add("@ara", SqlDbType.NVarChar).Value = txtara.Text & joker
            dt = New DataTable
            Dim da As New SqlDataAdapter(cmd)
            ' SqlDataAdapter.Fill opens the closed connection itself and closes it again
            ' afterwards, so no explicit Open is needed here.
            da.Fill(dt)
            dgv_tbl_carikart.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub dgv_tbl_carikart_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_carikart.CellClick
        Try
            Dim id As Integer
            Dim sorgu As String

            id = dgv_tbl_carikart.CurrentRow.Cells("cari_id").Value
            sorgu = "select * from view_cari where cari_id=" & id
            dt = vtb.oku_tabloya(sorgu)
            ' Rows(0) throws when the view has no row for this id. The Catch shows that message
            ' and the inputs keep their old values.
            dr = dt.Rows(0)
            ' With one row per cari_id the loop runs once. If the view returned several rows, the
            ' last one's values would remain in the inputs.
            For Each satir As DataRow In dt.Rows
                ' This hidden label is what btnguncelle_Click reads, so clicking a row decides
                ' which record an update overwrites.
                txt_int_cari_id.Text = satir("cari_id").ToString
                txt_nva_carikodu.Text = satir("carikodu").ToString
                txt_nva_cariadi.Text = satir("cariadi").ToString
                txt_nva_yetkiliadisoyadi.Text = satir("yetkiliadisoyadi").ToString
                txt_nva_tcno.Text = satir("tcno").ToString
                ' The raw il_id value is assigned to SelectedValue, so it must match a value in
                ' the combo's province list.
                ddl_int_il_id.SelectedValue = satir("il_id")
                txt_nva_telefon.Text = satir("telefon").ToString
                txt_nva_vergidairesi.Text = satir("vergidairesi").ToString
                txt_nva_vergino.Text = satir("vergino").ToString
                txt_nva_adres.Text = satir("adres").ToString
                txt_nva_email.Text = satir("email").ToString
                txt_nva_fax.Text = satir("fax").ToString
                txt_nva_ozelkod.Text = satir("ozelkod").ToString
            Next

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub
End Class
