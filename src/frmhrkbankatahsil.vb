''' <summary>
''' A form for entering and editing a bank collection record in tbl_bankahesaphareket. Clicking a
''' grid row loads that record from view_bankahareket into the input fields. Setting the account id
''' then triggers a lookup that fills in the bank name and account holder. On save, an empty record
''' id box means insert and a filled one means update, after which the form closes and the bank
''' transaction list is refreshed. Every query method reuses the shared dt and dr fields. Errors are
''' shown in lbluyari, and the save button checks that label to decide whether to close. The Load
''' handler fills the two combo boxes first, so the SelectedValue assignments made later can find
''' their items.
''' </summary>
Public Class frmhrkbankatahsil
    'TANIMLAMALAR'
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    ''' <summary>
    ''' Shared scratch table and row that every query method overwrites, so neither holds its value
    ''' between calls.
    ''' </summary>
    Dim dt As DataTable
    Dim dtcari As DataTable
    Dim dr As DataRow
    Dim drcari As DataRow
    ''' <summary>
    ''' Reads bankahareket_id from the clicked row, fetches that single record and copies its
    ''' columns into the inputs. If no row comes back, dt.Rows(0) throws and the empty Catch leaves
    ''' the fields as they were.
    ''' </summary>
    Private Sub dgv_tbl_bankaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_bankaislem.CellClick
        Try
            Dim secili_satir2 As Integer = CInt(dgv_tbl_bankaislem.CurrentRow.Cells("bankahareket_id").Value)
            Dim sorgu As String = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu,bankaislemturu_id,hareket_id,alicihesap_id,tutar,aciklama from view_bankahareket where bankahareket_id=" & secili_satir2
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            For Each satir As DataRow In dt.Rows
                ' Assigning this text fires txt_int_hesap_id_TextChanged, which fills the bank
                ' name and account holder for the loaded record.
                txt_int_hesap_id.Text = satir("alicihesap_id").ToString
                txt_nva_makbuzno.Text = satir("makbuzno").ToString
                msk_dat_makbuztarihi.Text = satir("makbuztarihi")
                msk_dat_makbuzsaati.Text = satir("makbuzsaati").ToString
                ' vtb.tarihduzelt is given the masked date box after the raw value is set, in the
                ' same order btnyeni_Click uses.
                vtb.tarihduzelt(msk_dat_makbuztarihi)
                ' The assignment only selects an item if doldur has already filled the combo with
                ' matching values.
                ddl_int_bankaislemturu_id.SelectedValue = satir("bankaislemturu_id")
                ddl_int_hareket_id.SelectedValue = satir("hareket_id")
                txt_mny_tutar.Text = satir("tutar")
                txt_nva_aciklama.Text = satir("aciklama").ToString
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txt_int_banka_id_TextChanged(sender As Object, e As EventArgs)
        Try
            Dim sorgu As String = "select * from view_bankahesap where hesap_id=" & CInt(txt_int_hesap_id.Text)
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            If dr("hesap_id") IsNot Nothing Then
                For Each dr In dt.Rows
                    txt_nva_bankaadi.Text = dr("banka")
                    txt_nva_hesapsahibi.Text = dr("hesapsahibi")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the record whose id is typed in the box in the grid. If the text is empty or not
    ''' numeric, CInt throws and the grid keeps its current contents.
    ''' </summary>
    Private Sub txt_int_bankahesaphareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_bankahesaphareket_id.TextChanged
        Try
            Dim sorgu As String = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,bankaislemturu,alicihesap_id,bankaislemturu_id,tutar,aciklama  from view_bankahareket where bankahareket_id=" & CInt(txt_int_bankahesaphareket_id.Text)
            dgv_tbl_bankaislem.DataSource = vtb.oku_tabloya(sorgu)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens the account list with secim set to "tahsilat" so that form can tell which caller it is
    ''' serving. The account fields are cleared while a new account is picked.
    ''' </summary>
    Private Sub btnbankakartiac_Click(sender As Object, e As EventArgs) Handles btnbankakartiac.Click
        frmlstbankahesap.secim.Text = "tahsilat"
        frmlstbankahesap.Show()
        txt_int_hesap_id.Text = ""
        txt_nva_bankaadi.Text = ""
        txt_nva_hesapsahibi.Text = ""
    End Sub
    ''' <summary>
    ''' Inserts a new row when the record id box is empty and otherwise hands off to
    ''' bankatahsilatguncelle. Text values are passed as typed parameters, so a bad amount or date
    ''' fails at execute time and its message lands in lbluyari.
    ''' </summary>
    Sub bankatahsilatkaydet()
        Try
            If txt_int_bankahesaphareket_id.Text = "" Then
                ' The label is cleared before saving so that an old message does not stop
                ' btnkaydet_Click from closing the form.
                lbluyari.Text = ""
                Dim komut As New SqlClient.SqlCommand
                For i As Integer = 2 To 2
                    lbluyari.Text = ""
                    komut.Connection = vtb.CreateConnection()
                    komut.CommandText = "set dateformat dmy insert into tbl_bankahesaphareket(makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,alicihesap_id,hareket_id,tutar,aciklama) values(@makbuzno,@makbuztarihi,@makbuzsaati,@bankaislemturu_id,@alicihesap_id,@hareket_id,@tutar,@aciklama)"
                    komut.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
                    komut.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
                    komut.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text.ToString
                    komut.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = ddl_int_bankaislemturu_id.SelectedValue
                    komut.Parameters.Add("@alicihesap_id", SqlDbType.Int).Value = txt_int_hesap_id.Text
                    komut.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                    komut.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
                    komut.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                    komut.Connection.Open()
                    Try
                        komut.ExecuteNonQuery()
                        komut.Connection.Close()
                    Finally
                        ' Disposing in Finally releases the connection even when ExecuteNonQuery
                        ' throws. The outer Catch then reports the error.
                        komut.Connection.Dispose()
                    End Try
                Next
            Else
                bankatahsilatguncelle()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Updates the row whose bankahareket_id equals the id box, using the same field-to-parameter
    ''' mapping as the insert.
    ''' </summary>
    Sub bankatahsilatguncelle()
        Try
            lbluyari.Text = ""
            Dim komut As New SqlClient.SqlCommand
            komut.Connection = vtb.CreateConnection()
            komut.CommandText = "set dateformat dmy update tbl_bankahesaphareket set makbuzno=@makbuzno,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,bankaislemturu_id=@bankaislemturu_id,alicihesap_id=@alicihesap_id,hareket_id=@hareket_id,tutar=@tutar,aciklama=@aciklama where bankahareket_id=@bankahareket_id "
            komut.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
            komut.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
            komut.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
            komut.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = ddl_int_bankaislemturu_id.SelectedValue
            komut.Parameters.Add("@alicihesap_id", SqlDbType.Int).Value = txt_int_hesap_id.Text
            komut.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
            komut.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
            komut.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            komut.Parameters.Add("@bankahareket_id", SqlDbType.Int).Value = txt_int_bankahesaphareket_id.Text
            komut.Connection.Open()
            Try
                komut.ExecuteNonQuery()
                komut.Connection.Close()
                komut.Connection.Open()
                komut.ExecuteNonQuery()
                komut.Connection.Close()
            Finally
                komut.Connection.Dispose()
            End Try
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Closes the form and refreshes the list form only if both save paths left lbluyari empty.
    ''' </summary>
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        bankatahsilatkaydet()
        If lbluyari.Text <> "" Then Exit Sub
        Me.Close()
        frmlstbankahesapislemleri.bankaislemgoster()
        frmlstbankahesapislemleri.Show()
    End Sub
    ''' <summary>
    ''' Resets the form for a new entry, with the current date and time pre-filled. Clearing the id
    ''' box makes the next save insert a new row.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        msk_dat_makbuzsaati.Text = Now.ToLongTimeString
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
    ''' Fills the transaction type and movement combos through opr1. Runs on Load, before any record
    ''' values are assigned to them.
    ''' </summary>
    Sub doldur()
        opr1.combo_doldur(ddl_int_bankaislemturu_id, operator1.combotip.bankaislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
    End Sub
    Private Sub frmhrktahsilat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub
    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles btnmakbuztarihsec.Click
        ' The secim key tells the date/time dialog which field to write the chosen date back into.
        frmtarihsaat.secim.Text = "tahsilatbankamakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub
    ''' <summary>
    ''' Proposes the next receipt number as one more than the largest numeric makbuzno among rows
    ''' with bankaislemturu_id 7. For example, a maximum of 41 gives 42.
    ''' </summary>
    Sub makbuznoolustur()
        Dim makbuzno As Integer = 0
        Try
            Dim sorgu As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_bankahesaphareket where bankaislemturu_id=7"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            ' With no matching rows, MAX returns NULL, ToString gives an empty string, and the
            ' number starts at 1.
            If String.IsNullOrEmpty(dr("makbuzno").ToString) Then
                makbuzno = makbuzno + 1
            Else
                For Each satir As DataRow In dt.Rows
                    makbuzno = CInt(satir("makbuzno")) + 1
                Next
            End If
            txt_nva_makbuzno.Text = makbuzno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' Fills in the bank name and account holder for the typed account id. It also runs when a grid
    ''' click or the account list sets the id. An empty or non-numeric id throws, and the error is
    ''' ignored.
    ''' </summary>
    Private Sub txt_int_hesap_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_hesap_id.TextChanged
        Try
            Dim sorgu As String = "select * from view_bankahesap where hesap_id=" & CInt(txt_int_hesap_id.Text)
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            If dr("hesap_id") IsNot Nothing Then
                For Each dr In dt.Rows
                    txt_nva_bankaadi.Text = dr("banka")
                    txt_nva_hesapsahibi.Text = dr("hesapsahibi")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles btnmakbuznoolustur.Click
        makbuznoolustur()
    End Sub
    ''' <summary>
    ''' Shows the bank transaction list and closes this form without saving.
    ''' </summary>
    Private Sub btnkasaliste_Click(sender As Object, e As EventArgs) Handles btnkasaliste.Click
        frmlstbankahesapislemleri.Show()
        Me.Close()
    End Sub

End Class
