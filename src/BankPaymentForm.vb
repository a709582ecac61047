''' <summary>
''' Enters or edits one bank account movement row in tbl_bankahesaphareket. To load a record, put
''' its id in txt_int_bankahesaphareket_id, which fills the grid, then click the grid row, which
''' copies that row's fields into the edit controls. bankatediyekaydet inserts when the id box is
''' empty and otherwise hands off to bankatediyeguncelle. Both save paths report failure by writing
''' the exception message to lbluyari, which btnkaydet_Click checks before closing. The lookups all
''' share the dt and dr fields, so each query replaces what the previous one left there.
''' </summary>
Public Class frmhrkbankatediye
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    Dim dt As DataTable
    Dim dtcari As DataTable
    Dim dr As DataRow
    Dim drcari As DataRow
    Private Sub dgv_tbl_bankaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_bankaislem.CellClick

        Dim sorgu As String
        Try
            Dim id As Integer
            ' The id is read from the grid's current row rather than from e.RowIndex. If there is
            ' no current row, the empty Catch swallows the failure and the controls keep their
            ' values.
            id = dgv_tbl_bankaislem.CurrentRow.Cells("bankahareket_id").Value
            ' Because id is an Integer, only a number can be concatenated into the query. "set
            ' dateformat dmy" makes the server read date text as day-month-year for this batch.
            sorgu = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu,bankaislemturu_id,hareket_id,gonderenhesap_id,tutar,aciklama from view_bankahareket where bankahareket_id=" & (id)
            dt = vtb.oku_tabloya(sorgu)
            ' When no row matches, Rows(0) throws, which ends the handler silently before any
            ' control is changed.
            dr = dt.Rows(0)
            For Each row As DataRow In dt.Rows
                txt_int_hesap_id.Text = row("gonderenhesap_id").ToString
                txt_nva_makbuzno.Text = row("makbuzno").ToString
                ' The date is assigned raw and then passed through vtb.tarihduzelt, the same call
                ' btnyeni_Click makes after setting today's date.
                msk_dat_makbuztarihi.Text = row("makbuztarihi")
                msk_dat_makbuzsaati.Text = row("makbuzsaati").ToString
                vtb.tarihduzelt(msk_dat_makbuztarihi)
                ' These selections can only find their items because doldur filled both combos at
                ' load.
                ddl_int_bankaislemturu_id.SelectedValue = row("bankaislemturu_id")
                ddl_int_hareket_id.SelectedValue = row("hareket_id")
                ' tutar is assigned without ToString, so a DBNull here throws and aciklama is left
                ' unchanged.
                txt_mny_tutar.Text = row("tutar")
                txt_nva_aciklama.Text = row("aciklama").ToString
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt_int_banka_id_TextChanged(sender As Object, e As EventArgs)
        Try
            Dim sorgu As String
            sorgu = "select * from view_bankahesap where hesap_id=" & CInt(txt_int_hesap_id.Text)
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            If Not dr("hesap_id") Is Nothing Then
                For Each dr In dt.Rows
                    txt_nva_bankaadi.Text = dr("banka")
                    txt_nva_hesapsahibi.Text = dr("hesapsahibi")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txt_int_bankahesaphareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_bankahesaphareket_id.TextChanged
        Try
            Dim sorgu As String
            ' CInt throws on empty or non-numeric text, and the empty Catch absorbs it. Clearing
            ' the box therefore leaves the grid showing its previous rows.
            sorgu = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,bankaislemturu,gonderenhesap_id,bankaislemturu_id,tutar,aciklama  from view_bankahareket where bankahareket_id=" & CInt(txt_int_bankahesaphareket_id.Text)
            ' The result must contain a bankahareket_id column, because the CellClick handler
            ' reads the id by that name.
            dgv_tbl_bankaislem.DataSource = vtb.oku_tabloya(sorgu)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnbankakartiac_Click(sender As Object, e As EventArgs) Handles btnbankakartiac.Click


        ' The list form is tagged "tediye" and then shown non-modally. Show returns at once, so
        ' the account fields below are cleared before any choice is made.
        frmlstbankahesap.secim.Text = "tediye"
        frmlstbankahesap.Show()
        txt_int_hesap_id.Text = ""
        txt_nva_bankaadi.Text = ""
        txt_nva_hesapsahibi.Text = ""


    End Sub

    Sub bankatediyekaydet()

        Try
            ' An empty record-id box means a new record. Any other text routes to the update path.
            If txt_int_bankahesaphareket_id.Text = "" Then
                lbluyari.Text = ""
                Dim kmt As New SqlClient.SqlCommand
                ' The loop bounds make the body run once.
                For i = 2 To 2

                    lbluyari.Text = ""
                    kmt.Connection = vtb.CreateConnection()
                    kmt.CommandText = "set dateformat dmy insert into tbl_bankahesaphareket(makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,gonderenhesap_id,hareket_id,tutar,aciklama) values(@makbuzno,@makbuztarihi,@makbuzsaati,@bankaislemturu_id,@gonderenhesap_id,@hareket_id,@tutar,@aciklama)"
                    kmt.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
                    ' The date and time parameters hold the masked boxes' text. Conversion happens
                    ' when the command runs, so malformed text throws there and its message
                    ' reaches lbluyari.
                    kmt.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
                    kmt.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
                    kmt.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = ddl_int_bankaislemturu_id.SelectedValue
                    kmt.Parameters.Add("@gonderenhesap_id", SqlDbType.Int).Value = txt_int_hesap_id.Text
                    kmt.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                    kmt.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
                    kmt.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                    ' The inner Finally closes and disposes the connection even if the insert
                    ' throws. The exception still reaches the outer Catch.
                    kmt.Connection.Open()
                    Try
                        kmt.ExecuteNonQuery()
                    Finally
                        kmt.Connection.Close()
                        kmt.Connection.Dispose()
                    End Try

                Next
            Else
                bankatediyeguncelle()
            End If

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Sub bankatediyeguncelle()
        Try

            lbluyari.Text = ""
            Dim kmt As New SqlClient.SqlCommand
            kmt.Connection = vtb.CreateConnection()

            ' "set dateformat dmy" runs in the same batch as the update, so it applies to this
            ' statement.
            kmt.CommandText = "set dateformat dmy update tbl_bankahesaphareket set makbuzno=@makbuzno,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,bankaislemturu_id=@bankaislemturu_id,gonderenhesap_id=@gonderenhesap_id,hareket_id=@hareket_id,tutar=@tutar,aciklama=@aciklama where bankahareket_id=@bankahareket_id "
            kmt.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
            kmt.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
            kmt.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text.ToString
            kmt.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = ddl_int_bankaislemturu_id.SelectedValue
            kmt.Parameters.Add("@gonderenhesap_id", SqlDbType.Int).Value = txt_int_hesap_id.Text
            kmt.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
            kmt.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
            kmt.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            ' The row to update is chosen by the same id box that made bankatediyekaydet choose
            ' update over insert.
            kmt.Parameters.Add("@bankahareket_id", SqlDbType.Int).Value = txt_int_bankahesaphareket_id.Text
            kmt.Connection.Open()
            Try
                kmt.ExecuteNonQuery()
                kmt.Connection.Close()
                kmt.Connection.Open()
                kmt.ExecuteNonQuery()
            Finally
                ' Connection and command are released on both the success and failure paths.
                kmt.Connection.Close()
                kmt.Connection.Dispose()
                kmt.Dispose()
            End Try
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Save errors are written to lbluyari, and the form then stays open so the message is seen.
    ''' </summary>
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        bankatediyekaydet()
        ' Both save paths clear lbluyari first, so empty text means success. Any message keeps the
        ' form open.
        If lbluyari.Text <> "" Then Exit Sub
        Me.Close()
        ' After this form closes, the list form is refreshed through bankaislemgoster and then
        ' shown.
        frmlstbankahesapislemleri.bankaislemgoster()
        frmlstbankahesapislemleri.Show()
    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles NewButton.Click


        ' ToShortDateString uses the current culture's format, and the tarihduzelt call follows,
        ' as in the grid-click path.
        msk_dat_makbuztarihi.Text = Now.ToShortDateString()

        vtb.tarihduzelt(msk_dat_makbuztarihi)
        msk_dat_makbuzsaati.Text = Now.ToLongTimeString()

        ' Clearing the id switches the next save to insert. It also fires that box's TextChanged
        ' handler, whose CInt("") fails silently and leaves the grid as it is.
        txt_int_bankahesaphareket_id.Text = ""
        txt_nva_makbuzno.Text = ""
        ' This fires the account lookup, which fails on empty text and leaves the name boxes
        ' untouched. That is why they are cleared explicitly next.
        txt_int_hesap_id.Text = ""
        txt_nva_bankaadi.Text = ""
        txt_nva_hesapsahibi.Text = ""
        txt_mny_tutar.Text = ""
        txt_nva_aciklama.Text = ""

        msk_dat_makbuztarihi.Focus()

    End Sub
    Sub doldur()
        ' Both combos are filled once at load, and every SelectedValue assignment on this form
        ' relies on these lists.
        opr1.combo_doldur(ddl_int_bankaislemturu_id, operator1.combotip.bankaislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
    End Sub

    Private Sub frmhrktahsilat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub

    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles PickReceiptDateButton.Click

        ' The date picker is modal, unlike the account list, so this handler waits until it
        ' closes.
        frmtarihsaat.secim.Text = "tediyebankamakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    Sub makbuznoolustur()
        Dim numara As Integer = 0
        Try
            Dim sorgu As String
            ' Only rows with bankaislemturu_id 8 are counted. CONVERT fails on the server if any
            ' of their makbuzno values is not numeric.
            sorgu = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_bankahesaphareket where bankaislemturu_id=8"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            ' With no matching rows, MAX still returns one row holding NULL, so numara becomes 1.
            ' Otherwise, for example, a maximum of 41 gives 42.
            If String.IsNullOrEmpty(dr("makbuzno").ToString) = True Then
                numara = numara + 1
            Else
                For Each row As DataRow In dt.Rows
                    numara = CInt(row("makbuzno")) + 1
                Next
            End If
            txt_nva_makbuzno.Text = numara
        Catch ex As Exception
            ' Any failure, including a conversion error from the query, is shown in lbluyari and
            ' the receipt number box keeps its old text.
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
        End Try
    End Sub

    Private Sub txt_int_hesap_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_hesap_id.TextChanged
        Try
            Dim sorgu As String
            ' This fires whenever the account id changes, including when cleared by btnyeni_Click
            ' or set by a grid click. Empty text makes CInt throw, and the empty Catch leaves the
            ' name boxes as they were.
            sorgu = "select * from view_bankahesap where hesap_id=" & CInt(txt_int_hesap_id.Text)
            dt = vtb.oku_tabloya(sorgu)
            ' An id with no matching account throws here, so the bank name and holder boxes are
            ' not updated.
            dr = dt.Rows(0)
            If Not dr("hesap_id") Is Nothing Then
                For Each dr In dt.Rows
                    txt_nva_bankaadi.Text = dr("banka")
                    txt_nva_hesapsahibi.Text = dr("hesapsahibi")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles GenerateReceiptNumberButton.Click

        makbuznoolustur()
    End Sub

    Private Sub btnkasaliste_Click(sender As Object, e As EventArgs) Handles btnkasaliste.Click
        ' The list form is shown before this form closes.
        frmlstbankahesapislemleri.Show()
        Me.Close()
    End Sub
End Class
