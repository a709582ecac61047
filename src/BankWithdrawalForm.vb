' Records a single bank account movement (receipt number, date, time, transaction type, cash
' account, sending account, movement, amount and description) in tbl_bankahesaphareket, either as
' a new row or as an update to an existing one. Putting a number in txt_int_bankahesaphareket_id
' binds the grid to that movement. Clicking the grid copies its fields into the editors, and
' writing the account id into txt_int_hesap_id fills in the bank name and account holder. Saving
' inserts when the movement id box is empty and updates otherwise. An empty lbluyari is the signal
' that the save succeeded. The dt and dr fields are shared and overwritten by each handler that
' queries.
Imports System.Data.SqlClient
Public Class frmhrkbankadanparacekme
    ''' <summary>
    ''' opr1 is used only by doldur to fill the three combo boxes, and vtb supplies every query,
    ''' connection and date adjustment in the form.
    ''' </summary>
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    ''' <summary>
    ''' Each querying handler replaces dt and dr, so they only ever hold the result of the most
    ''' recent query.
    ''' </summary>
    Dim dt As DataTable
    Dim dtcari As DataTable
    Dim dr As DataRow
    Dim drcari As DataRow
    ''' <summary>
    ''' Re-queries the view by the clicked row's id because the grid query leaves out makbuzsaati
    ''' and hareket_id, which the editors need.
    ''' </summary>
    Private Sub dgv_tbl_bankaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_bankaislem.CellClick
        Try
            Dim bankaid As Integer
            bankaid = dgv_tbl_bankaislem.CurrentRow.Cells("bankahareket_id").Value
            Dim qrystr = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu,bankaislemturu_id,kasa_id,hareket_id,gonderenhesap_id,tutar,aciklama from view_bankahareket where bankahareket_id=" & bankaid
            dt = vtb.oku_tabloya(qrystr)
            ' With no matching row this throws, and the empty Catch leaves every editor unchanged.
            dr = dt.Rows(0)
            For Each dr As DataRow In dt.Rows
                ' Setting this box raises its TextChanged handler, which looks up and fills the
                ' bank name and account holder.
                txt_int_hesap_id.Text = dr("gonderenhesap_id").ToString
                txt_nva_makbuzno.Text = dr("makbuzno").ToString
                msk_dat_makbuztarihi.Text = dr("makbuztarihi")
                msk_dat_makbuzsaati.Text = dr("makbuzsaati").ToString
                vtb.tarihduzelt(msk_dat_makbuztarihi)
                ' These SelectedValue assignments only select an item if doldur has already filled
                ' the combos, which happens at Load.
                ddl_int_bankaislemturu_id.SelectedValue = dr("bankaislemturu_id")
                ddl_int_kasa_id.SelectedValue = dr("kasa_id")
                ddl_int_hareket_id.SelectedValue = dr("hareket_id")
                txt_mny_tutar.Text = dr("tutar")
                txt_nva_aciklama.Text = dr("aciklama").ToString
            Next

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Empty or non-numeric text, as left by btnyeni or btnbankakartiac, exits before any query, so
    ''' "12" queries hesap_id=12 while "" does nothing.
    ''' </summary>
    Private Sub txt_int_banka_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_hesap_id.TextChanged
        Try
            Dim hesapId As Integer
            If Not Integer.TryParse(txt_int_hesap_id.Text, hesapId) Then Exit Sub
            Dim qrystr = "select * from view_bankahesap where hesap_id=" & hesapId
            dt = vtb.oku_tabloya(qrystr)
            ' If no account matches, this throws, and the swallowed exception leaves the previous
            ' bank name and holder on screen.
            dr = dt.Rows(0)
            If (Not dr("hesap_id") Is Nothing) Then
                For Each dr In dt.Rows
                    txt_nva_bankaadi.Text = dr("banka")
                    txt_nva_hesapsahibi.Text = dr("hesapsahibi")
                Next
            End If

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' The grid shows only the one movement whose id was typed, and an unparsable id leaves the
    ''' grid as it was.
    ''' </summary>
    Private Sub txt_int_bankahesaphareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_bankahesaphareket_id.TextChanged
        Try
            Dim hareketId As Integer
            If Not Integer.TryParse(txt_int_bankahesaphareket_id.Text, hareketId) Then Exit Sub
            Dim qrystr = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,bankaislemturu,gonderenhesap_id,bankaislemturu_id,kasa_id,kasaadi,tutar,aciklama  from view_bankahareket where bankahareket_id=" & hareketId
            dgv_tbl_bankaislem.DataSource = vtb.oku_tabloya(qrystr)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Show is non-modal, so the account fields are cleared straight away while the list form,
    ''' tagged with the "paracekmebankaliste" marker, stays open.
    ''' </summary>
    Private Sub btnbankakartiac_Click(sender As Object, e As EventArgs) Handles btnbankakartiac.Click
        frmlstbankahesap.secim.Text = "paracekmebankaliste"
        frmlstbankahesap.Show()
        txt_int_hesap_id.Text = ""
        txt_nva_bankaadi.Text = ""
        txt_nva_hesapsahibi.Text = ""
    End Sub
    ''' <summary>
    ''' The movement id box picks the mode: empty means insert and any text means update.
    ''' </summary>
    Sub bankatahsilatkaydet()
        Try
            If txt_int_bankahesaphareket_id.Text = "" Then
                lbluyari.Text = ""

                Dim cmd As New SqlCommand
                ' i starts at 2 and becomes 3 after the first pass, so Loop While i <= 2 fails and
                ' the body runs exactly once.
                Dim i As Integer = 2
                Do
                    lbluyari.Text = ""
                    ' The Finally closes the connection even when ExecuteNonQuery throws, and the
                    ' exception then reaches the outer Catch.
                    cmd.Connection = vtb.CreateConnection()
                    cmd.CommandText = "set dateformat dmy insert into tbl_bankahesaphareket(makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,kasa_id,gonderenhesap_id,hareket_id,tutar,aciklama) values(@makbuzno,@makbuztarihi,@makbuzsaati,@bankaislemturu_id,@kasa_id,@gonderenhesap_id,@hareket_id,@tutar,@aciklama)"
                    cmd.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
                    ' The text values are handed over as strings for Date, Time, Int and Money
                    ' parameters, so an unconvertible entry makes execution throw and its message
                    ' lands in lbluyari.
                    cmd.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
                    cmd.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
                    cmd.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = ddl_int_bankaislemturu_id.SelectedValue
                    cmd.Parameters.Add("@kasa_id", SqlDbType.Int).Value = ddl_int_kasa_id.SelectedValue
                    cmd.Parameters.Add("@gonderenhesap_id", SqlDbType.Int).Value = txt_int_hesap_id.Text
                    cmd.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                    cmd.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
                    cmd.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                    cmd.Connection.Open()
                    Try
                        cmd.ExecuteNonQuery()
                    Finally
                        cmd.Connection.Close()
                    End Try
                    i = i + 1
                Loop While i <= 2
            Else
                bankatahsilatguncelle()
            End If


        Catch ex As Exception
            ' A non-empty lbluyari tells btnkaydet_Click that saving failed.
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Updates the row whose bankahareket_id is the text of the movement id box and clears lbluyari
    ''' first, so only a failure leaves text there.
    ''' </summary>
    Sub bankatahsilatguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = "set dateformat dmy update tbl_bankahesaphareket set makbuzno=@makbuzno,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,bankaislemturu_id=@bankaislemturu_id,kasa_id=@kasa_id,gonderenhesap_id=@gonderenhesap_id,hareket_id=@hareket_id,tutar=@tutar,aciklama=@aciklama where bankahareket_id=@bankahareket_id "
            cmd.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
            cmd.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
            cmd.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text

            cmd.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = ddl_int_bankaislemturu_id.SelectedValue
            cmd.Parameters.Add("@kasa_id", SqlDbType.Int).Value = ddl_int_kasa_id.SelectedValue
            cmd.Parameters.Add("@gonderenhesap_id", SqlDbType.Int).Value = txt_int_hesap_id.Text
            cmd.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
            cmd.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text

            cmd.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            cmd.Parameters.Add("@bankahareket_id", SqlDbType.Int).Value = txt_int_bankahesaphareket_id.Text
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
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

    ''' <summary>
    ''' The form stays open whenever lbluyari holds an error from the save.
    ''' </summary>
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        bankatahsilatkaydet()
        If lbluyari.Text <> "" Then Exit Sub
        Me.Close()
        ' The list is refreshed through bankaislemgoster before it is shown, so it includes the
        ' saved movement.
        frmlstbankahesapislemleri.bankaislemgoster()
        frmlstbankahesapislemleri.Show()
    End Sub

    ''' <summary>
    ''' Clearing the movement id box switches the next save to an insert, while the transaction type
    ''' and movement combos keep their selections.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        ddl_int_kasa_id.SelectedValue = 0
        txt_int_bankahesaphareket_id.Text = ""
        txt_nva_makbuzno.Text = ""
        txt_int_hesap_id.Text = ""
        txt_nva_bankaadi.Text = ""
        txt_nva_hesapsahibi.Text = ""
        txt_mny_tutar.Text = ""
        txt_nva_aciklama.Text = ""
        msk_dat_makbuztarihi.Focus()

    End Sub
    ''' <summary>
    ''' Called once from Load, and it must run before any handler assigns SelectedValue.
    ''' </summary>
    Sub doldur()
        opr1.combo_doldur(ddl_int_bankaislemturu_id, operator1.combotip.bankaislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
        opr1.combo_doldur(ddl_int_kasa_id, operator1.combotip.CashAccount, 0, 0)
    End Sub
    Private Sub frmhrktahsilat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the picker closes, and the "paracekmebankamakbuztarihi" marker is
    ''' passed through its secim box.
    ''' </summary>
    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles btnmakbuztarihsec.Click
        frmtarihsaat.secim.Text = "paracekmebankamakbuztarihi"
        frmtarihsaat.ShowDialog()

    End Sub
    ''' <summary>
    ''' Takes the highest receipt number, converted to int, among rows with bankaislemturu_id=6 and
    ''' adds one, so a maximum of 41 gives 42. When there are no such rows MAX is NULL, ToString is
    ''' empty and the result is 1.
    ''' </summary>
    Sub makbuznoolustur()
        Dim artirma As Integer = 0
        Try
            Dim qrystr = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_bankahesaphareket where bankaislemturu_id=6"
            dt = vtb.oku_tabloya(qrystr)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr("makbuzno").ToString) Then
                artirma = artirma + 1
            Else
                For Each dr As DataRow In dt.Rows
                    artirma = CInt(dr("makbuzno")) + 1
                Next
            End If
            txt_nva_makbuzno.Text = artirma
        Catch ex As Exception

            ' A stored makbuzno that cannot be converted to int makes the query fail, and that
            ' message is shown here.
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles btnmakbuznoolustur.Click
        makbuznoolustur()
    End Sub

    ''' <summary>
    ''' Returns to the movement list without saving.
    ''' </summary>
    Private Sub btnkasaliste_Click(sender As Object, e As EventArgs) Handles btnkasaliste.Click
        frmlstbankahesapislemleri.Show()
        Me.Close()
    End Sub
End Class
