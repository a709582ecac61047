' Edits one movement row of tbl_bankahesaphareket. A grid click loads the row into the input
' controls, and changes to the account id boxes look up and fill the matching bank and holder
' names. Saving goes through btnkaydet_Click to bankaodemekaydet, which inserts when the movement
' id box is empty and otherwise hands off to bankaodemeguncelle. Both save paths report failure
' only by putting the message in lbluyari, and the save button checks that label before closing.
' Every lookup reuses the shared fields dt and dr, and vtb supplies all connections and query
' tables.
Imports System.Data.SqlClient
Public Class frmhrkbankavirman
    ''' <summary>
    ''' opr1 is used only by doldur to fill the transaction type combo.
    ''' </summary>
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    ''' <summary>
    ''' dt and dr are shared by every handler below, so each lookup overwrites whatever the previous
    ''' one left in them.
    ''' </summary>
    Dim dt As DataTable
    Dim dr As DataRow
    Private Sub dgv_tbl_bankaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_bankaislem.CellClick
        Try
            ' If no row is current, reading CurrentRow throws and the empty Catch leaves the input
            ' fields unchanged.
            Dim ahid As Integer = dgv_tbl_bankaislem.CurrentRow.Cells("bankahareket_id").Value
            Dim sql As String = "set dateformat dmy select bankahareket_id,gonderenhesap_id,alicihesap_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu,bankaislemturu_id,tutar,aciklama from view_bankahareket where bankahareket_id=" & ahid
            dt = vtb.oku_tabloya(sql)
            ' Rows(0) throws when the id matches no row, so an empty result also ends in the
            ' silent Catch.
            dr = dt.Rows(0)
            ' Each row overwrites the same controls, so if the view returned several rows the last
            ' one would win.
            For Each row As DataRow In dt.Rows
                txt_int_gonderenhesap_id.Text = row("gonderenhesap_id").ToString
                txt_int_alicihesap_id.Text = row("alicihesap_id").ToString
                txt_nva_makbuzno.Text = row("makbuzno").ToString
                ' makbuztarihi is assigned without ToString and relies on implicit conversion,
                ' then the control is passed to vtb.tarihduzelt after it is set.
                msk_dat_makbuztarihi.Text = row("makbuztarihi")
                msk_dat_makbuzsaati.Text = row("makbuzsaati").ToString
                vtb.tarihduzelt(msk_dat_makbuztarihi)
                ' This selection can only match an item if doldur has already filled the combo
                ' during Load.
                ddl_int_bankaislemturu_id.SelectedValue = row("bankaislemturu_id")
                txt_mny_tutar.Text = row("tutar")
                txt_nva_aciklama.Text = row("aciklama").ToString
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt_int_bankahesaphareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_bankahesaphareket_id.TextChanged
        Try
            ' CInt throws on empty or non-numeric text, for example after NewButton clears the
            ' box, and the grid then keeps its previous DataSource.
            Dim ssql As String = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,bankaislemturu,bankaislemturu_id,tutar,aciklama  from view_bankahareket where bankahareket_id=" & CInt(txt_int_bankahesaphareket_id.Text)
            dgv_tbl_bankaislem.DataSource = vtb.oku_tabloya(ssql)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnbankakartiac_Click(sender As Object, e As EventArgs) Handles btnbankakartiac.Click
        ' secim is set before Show so the list form can read which selection is being made.
        frmlstbankahesap.secim.Text = "virmangonderenbankaliste"
        frmlstbankahesap.Show()
        ' Clearing the id fires txt_int_gonderenhesap_id_TextChanged, where CInt fails on empty
        ' text, so the name boxes are cleared here directly instead.
        txt_int_gonderenhesap_id.Text = ""
        txt_nva_gonderenbankaadi.Text = ""
        txt_nva_gonderenhesapsahibi.Text = ""
    End Sub
    Sub bankaodemekaydet()
        Try
            ' An empty movement id means a new record; any other text means the record is updated.
            If txt_int_bankahesaphareket_id.Text = "" Then
                ' The label is cleared first because btnkaydet_Click treats a non-empty label
                ' after the call as a failed save.
                lbluyari.Text = ""
                Dim cmd2 As SqlCommand
                cmd2 = New SqlCommand
                Dim i As Integer = 2
                ' The body runs for i = 2 and stops at i = 3, so it executes once. The pass opens
                ' and closes the connection from vtb.CreateConnection.
                Do
                    lbluyari.Text = ""
                    cmd2.Connection = vtb.CreateConnection
                    cmd2.CommandText = "set dateformat dmy insert into tbl_bankahesaphareket(makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,gonderenhesap_id,alicihesap_id,tutar,aciklama) values(@makbuzno,@makbuztarihi,@makbuzsaati,@bankaislemturu_id,@gonderenhesap_id,@alicihesap_id,@tutar,@aciklama)"
                    ' Values are passed as control text, and SQL Server converts them to Date,
                    ' Time, Int and Money when the command runs. Text that cannot convert raises
                    ' an exception that the outer Catch shows in lbluyari.
                    cmd2.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
                    cmd2.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
                    cmd2.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
                    cmd2.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = ddl_int_bankaislemturu_id.SelectedValue
                    cmd2.Parameters.Add("@gonderenhesap_id", SqlDbType.Int).Value = txt_int_gonderenhesap_id.Text
                    cmd2.Parameters.Add("@alicihesap_id", SqlDbType.Int).Value = txt_int_alicihesap_id.Text
                    cmd2.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
                    cmd2.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                    ' The Finally closes and disposes the command even when the insert fails, and
                    ' the exception still reaches the outer Catch.
                    cmd2.Connection.Open()
                    Try
                        cmd2.ExecuteNonQuery()
                    Finally
                        cmd2.Connection.Close()
                        cmd2.Dispose()
                    End Try
                    i += 1
                Loop While i <= 2
            Else
                ' bankaodemeguncelle clears and sets lbluyari itself, so the caller's check still
                ' works for updates.
                bankaodemeguncelle()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try
    End Sub
    Sub bankaodemeguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd2 As SqlCommand
            cmd2 = New SqlCommand
            cmd2.Connection = vtb.CreateConnection
            ' If bankahareket_id matches no row, ExecuteNonQuery affects zero rows and no message
            ' is shown.
            cmd2.CommandText = "set dateformat dmy update tbl_bankahesaphareket set makbuzno=@makbuzno,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,bankaislemturu_id=@bankaislemturu_id,gonderenhesap_id=@gonderenhesap_id,alicihesap_id=@alicihesap_id,tutar=@tutar,aciklama=@aciklama where bankahareket_id=@bankahareket_id "
            cmd2.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
            cmd2.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
            cmd2.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
            cmd2.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = ddl_int_bankaislemturu_id.SelectedValue
            cmd2.Parameters.Add("@gonderenhesap_id", SqlDbType.Int).Value = txt_int_gonderenhesap_id.Text
            cmd2.Parameters.Add("@alicihesap_id", SqlDbType.Int).Value = txt_int_alicihesap_id.Text
            cmd2.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
            cmd2.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            cmd2.Parameters.Add("@bankahareket_id", SqlDbType.Int).Value = txt_int_bankahesaphareket_id.Text
            cmd2.Connection.Open()
            Try
                cmd2.ExecuteNonQuery()
            Finally
                cmd2.Connection.Close()
                cmd2.Dispose()
            End Try
        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try
    End Sub
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' Success is judged only by lbluyari staying empty after the save.
        bankaodemekaydet()
        If lbluyari.Text <> "" Then Return
        ' The form closes before the list is refreshed and shown.
        Close()
        ' The list is refreshed after a successful save so it shows the new or updated movement.
        frmlstbankahesapislemleri.bankaislemgoster()
        frmlstbankahesapislemleri.Show()
    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles NewButton.Click
        ' A new entry defaults the date and time to the current moment.
        msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        ' Emptying the id switches the next save to an insert. It also fires the id TextChanged
        ' handler, whose CInt fails, so the grid keeps its rows.
        txt_int_bankahesaphareket_id.Text = ""
        txt_nva_makbuzno.Text = ""
        txt_int_gonderenhesap_id.Text = ""
        txt_nva_gonderenbankaadi.Text = ""
        txt_nva_gonderenhesapsahibi.Text = ""
        txt_int_alicihesap_id.Text = ""
        txt_nva_alicibankaadi.Text = ""
        txt_nva_alicihesapsahibi.Text = ""
        txt_mny_tutar.Text = ""
        txt_nva_aciklama.Text = ""
        msk_dat_makbuztarihi.Focus()
    End Sub

    Sub doldur()
        opr1.combo_doldur(ddl_int_bankaislemturu_id, operator1.combotip.bankaislemturu, 0, 0)
    End Sub

    Private Sub frmhrktahsilat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combo is filled at Load so SelectedValue assignments in the grid click handler can
        ' find their items.
        doldur()
    End Sub

    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles PickReceiptDateButton.Click
        frmtarihsaat.secim.Text = "virmanbankamakbuztarihi"
        ' ShowDialog blocks this form until the date picker is closed.
        frmtarihsaat.ShowDialog()
    End Sub
    Sub makbuznoolustur()
        Dim snc_id As Integer = 0
        Try
            ' Only receipts with bankaislemturu_id 4 are counted, and their makbuzno is cast to
            ' int. With a maximum of 41 the next number is 42. With no matching rows MAX returns
            ' NULL and the number becomes 1.
            Dim sql As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_bankahesaphareket where bankaislemturu_id=4"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' When MAX returns NULL, the DBNull value's ToString is empty, which selects the start
            ' value of 1.
            If String.IsNullOrEmpty(dr("makbuzno").ToString) Then
                snc_id += 1
            Else
                ' The aggregate query yields exactly one row, so this loop runs once.
                For Each row As DataRow In dt.Rows
                    snc_id = CInt(row("makbuzno")) + 1
                Next

            End If
            txt_nva_makbuzno.Text = snc_id

        Catch ex As Exception
            ' This also catches a CONVERT failure, which happens when a type 4 row holds a
            ' makbuzno that is not an integer.
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir ++nesnenin örneğine ayarlanmadı." Then
            End If
        End Try
    End Sub
    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles GenerateReceiptNoButton.Click
        makbuznoolustur()
    End Sub

    Private Sub txt_int_gonderenbanka_id_TextChanged(sender As Object, e As EventArgs)
        Try
            Dim sql As String = "select * from view_bankahesap where hesap_id=" & CInt(txt_int_gonderenhesap_id.Text)
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' A DataRow gives DBNull.Value, not Nothing, for a null column, so this test passes
            ' whenever row 0 exists. The no-row case ends at the exception from Rows(0).
            If Not dr("hesap_id") Is Nothing Then
                ' Using the shared dr as the loop variable leaves it pointing at the last row
                ' after the loop.
                For Each dr In dt.Rows
                    txt_nva_gonderenbankaadi.Text = dr("banka")
                    txt_nva_gonderenhesapsahibi.Text = dr("hesapsahibi")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt_int_alicibanka_id_TextChanged(sender As Object, e As EventArgs)
        Try
            Dim sql As String = "select * from view_bankahesap where hesap_id=" & CInt(txt_int_alicihesap_id.Text)
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' Same check as in the sender lookup: any existing row passes, and a missing row has
            ' already thrown at Rows(0).
            If Not dr("hesap_id") Is Nothing Then
                For Each dr In dt.Rows
                    txt_nva_alicibankaadi.Text = dr("banka")
                    txt_nva_alicihesapsahibi.Text = dr("hesapsahibi")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnalicibankakartiac_Click(sender As Object, e As EventArgs) Handles btnalicibankakartiac.Click
        frmlstbankahesap.secim.Text = "virmanalicibankaliste"
        frmlstbankahesap.Show()
        txt_int_alicihesap_id.Text = ""
        txt_nva_alicibankaadi.Text = ""
        txt_nva_alicihesapsahibi.Text = ""
    End Sub

    Private Sub btnkasaliste_Click(sender As Object, e As EventArgs) Handles btnkasaliste.Click
        ' Unlike the save path, this shows the list without calling bankaislemgoster first.
        frmlstbankahesapislemleri.Show()
        Close()
    End Sub

    Private Sub txt_int_alicihesap_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_alicihesap_id.TextChanged
        Try
            ' The lookup runs on every text change, so typing "12" queries for 1 and then for 12,
            ' and the last query wins. Non-numeric text throws and leaves the name boxes with
            ' their old values.
            Dim sql As String = "select * from view_bankahesap where hesap_id=" & CInt(txt_int_alicihesap_id.Text)
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If Not dr("hesap_id") Is Nothing Then
                For Each dr In dt.Rows
                    txt_nva_alicibankaadi.Text = dr("banka")
                    txt_nva_alicihesapsahibi.Text = dr("hesapsahibi")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt_int_gonderenhesap_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_gonderenhesap_id.TextChanged
        Try
            ' This mirrors the receiver lookup for the sender account. Empty text, as set by
            ' NewButton or btnbankakartiac, fails at CInt and changes nothing.
            Dim sql As String = "select * from view_bankahesap where hesap_id=" & CInt(txt_int_gonderenhesap_id.Text)
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If Not dr("hesap_id") Is Nothing Then
                For Each dr In dt.Rows
                    txt_nva_gonderenbankaadi.Text = dr("banka")
                    txt_nva_gonderenhesapsahibi.Text = dr("hesapsahibi")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
