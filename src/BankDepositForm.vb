''' <summary>
''' Windows Forms dialog that records a bank deposit movement in tbl_bankahesaphareket and loads
''' existing ones back for editing. Setting the movement id box shows that movement in the grid.
''' Clicking a grid row copies its fields from view_bankahareket into the controls. Setting the
''' account id box triggers a lookup that fills the bank name and account holder. Saving inserts a
''' row when txt_int_bankahesaphareket_id is empty and updates the row with that id otherwise, and
''' btnkaydet_Click checks lbluyari for an error before closing. The shared dt and dr fields are
''' overwritten by each lookup, and doldur fills the combo boxes on Load, before any handler assigns
''' their SelectedValue.
''' </summary>
Public Class frmhrkbankayaparayatirma
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    ''' <summary>
    ''' Scratch table and row shared by the lookups below; each query replaces them, so they only
    ''' hold the result of the handler that ran last.
    ''' </summary>
    Dim dt, dtcari As DataTable
    Dim dr, drcari As DataRow
    ''' <summary>
    ''' Copies the clicked movement into the edit controls; the movement id box is not changed here,
    ''' so whether a later save inserts or updates depends on its current text.
    ''' </summary>
    Private Sub dgv_tbl_bankaislem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_tbl_bankaislem.CellClick
        Try
            ' If no row is current, CurrentRow is Nothing and the empty Catch swallows the
            ' exception, leaving the controls unchanged.
            Dim bankahareket_id As Integer = dgv_tbl_bankaislem.CurrentRow.Cells("bankahareket_id").Value
            Dim sorgumetni As String = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu,bankaislemturu_id,kasa_id,cariadi,hareket_id,alicihesap_id,tutar,aciklama from view_bankahareket where bankahareket_id=" & bankahareket_id
            dt = vtb.oku_tabloya(sorgumetni)
            ' An id with no matching row makes Rows(0) throw here, before any control is changed.
            dr = dt.Rows(0)
            For Each satir As DataRow In dt.Rows
                ' Setting this box fires txt_int_hesap_id_TextChanged, which fills the bank name
                ' and account holder.
                txt_int_hesap_id.Text = satir.Item("alicihesap_id").ToString
                txt_nva_makbuzno.Text = satir.Item("makbuzno").ToString
                ' makbuztarihi and tutar are assigned without ToString, so a DBNull in either
                ' throws and the fields after it keep their old values.
                msk_dat_makbuztarihi.Text = satir.Item("makbuztarihi")
                msk_dat_makbuzsaati.Text = satir.Item("makbuzsaati").ToString
                vtb.tarihduzelt(msk_dat_makbuztarihi)
                ddl_int_bankaislemturu_id.SelectedValue = satir.Item("bankaislemturu_id")
                ddl_int_kasa_id.SelectedValue = satir.Item("kasa_id")
                Me.ddl_int_hareket_id.SelectedValue = satir.Item("hareket_id")
                txt_mny_tutar.Text = satir.Item("tutar")
                txt_nva_aciklama.Text = satir.Item("aciklama").ToString
            Next

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same lookup as txt_int_hesap_id_TextChanged: parses the account id, reads view_bankahesap
    ''' and copies banka and hesapsahibi, swallowing parse failures and missing rows.
    ''' </summary>
    Private Sub txt_int_banka_id_TextChanged(sender As Object, e As EventArgs)
        Try
            Dim slqcumlesi As String = "select * from view_bankahesap where hesap_id=" & Integer.Parse(txt_int_hesap_id.Text)
            dt = vtb.oku_tabloya(slqcumlesi)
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

    ''' <summary>
    ''' Shows the movement with the id in this box in the grid; empty or non-numeric text fails
    ''' Integer.Parse and the grid keeps its previous source.
    ''' </summary>
    Private Sub txt_int_bankahesaphareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_bankahesaphareket_id.TextChanged
        Try
            ' Only a parsed Integer is concatenated into the query text.
            Dim sqlcumlesi As String = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,bankaislemturu,alicihesap_id,bankaislemturu_id,kasa_id,kasaadi,tutar,aciklama  from view_bankahareket where bankahareket_id=" & Integer.Parse(txt_int_bankahesaphareket_id.Text)
            Me.dgv_tbl_bankaislem.DataSource = vtb.oku_tabloya(sqlcumlesi)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the account list non-modally with a marker in its secim box, then clears the account
    ''' fields at once, before any choice is made.
    ''' </summary>
    Private Sub btnbankakartiac_Click(sender As Object, e As EventArgs) Handles btnbankakartiac.Click
        frmlstbankahesap.secim.Text = "parayatirmabankaliste"
        frmlstbankahesap.Show()
        txt_int_hesap_id.Text = ""
        txt_nva_bankaadi.Text = ""
        txt_nva_hesapsahibi.Text = ""
    End Sub
    ''' <summary>
    ''' Inserts when the movement id box is empty, otherwise hands over to bankatahsilatguncelle;
    ''' lbluyari is cleared first so an old message cannot look like a new failure.
    ''' </summary>
    Sub bankatahsilatkaydet()
        Try
            If txt_int_bankahesaphareket_id.Text = "" Then
                Me.lbluyari.Text = ""
                Dim cmd As New SqlClient.SqlCommand
                ' The range 2 To 2 makes the body run once, so one row is inserted per save.
                For i As Integer = 2 To 2
                    Me.lbluyari.Text = ""
                    cmd.Connection = vtb.CreateConnection()
                    cmd.CommandText = "set dateformat dmy insert into tbl_bankahesaphareket(makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,kasa_id,alicihesap_id,hareket_id,tutar,aciklama) values(@makbuzno,@makbuztarihi,@makbuzsaati,@bankaislemturu_id,@kasa_id,@alicihesap_id,@hareket_id,@tutar,@aciklama)"
                    cmd.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = Me.txt_nva_makbuzno.Text
                    ' Values are given as control text or SelectedValue and converted by SqlClient
                    ' when the command runs; text that cannot convert throws and ends up in
                    ' lbluyari.
                    cmd.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = Me.msk_dat_makbuztarihi.Text
                    cmd.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = Me.msk_dat_makbuzsaati.Text
                    cmd.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = Me.ddl_int_bankaislemturu_id.SelectedValue
                    cmd.Parameters.Add("@kasa_id", SqlDbType.Int).Value = Me.ddl_int_kasa_id.SelectedValue
                    cmd.Parameters.Add("@alicihesap_id", SqlDbType.Int).Value = Me.txt_int_hesap_id.Text
                    cmd.Parameters.Add("@hareket_id", SqlDbType.Int).Value = Me.ddl_int_hareket_id.SelectedValue
                    cmd.Parameters.Add("@tutar", SqlDbType.Money).Value = Me.txt_mny_tutar.Text
                    cmd.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = Me.txt_nva_aciklama.Text

                    ' Açtığımız connection'umuzu çalıştıracağımız komutu göndermek üzere açıyoruz...  
                    cmd.Connection.Open()
                    Try
                        ' SQL kodlarımızı çalıştırdığımız yer burası...   
                        cmd.ExecuteNonQuery()
                    Finally
                        ' SQL kodlarımızı çalıştırdıktan sonra connection'umuzu kapatıyoruz...  
                        cmd.Connection.Close()
                    End Try
                Next
            Else
                ' A non-empty id means an existing movement, so the same fields are written with
                ' an UPDATE instead.
                bankatahsilatguncelle()
            End If

        Catch ex As Exception
            ' Errors are shown in lbluyari, not rethrown; the caller reads lbluyari to learn
            ' whether the save finished.
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Writes every field back to the row whose bankahareket_id is in txt_int_bankahesaphareket_id,
    ''' putting any error message in lbluyari so btnkaydet_Click keeps the form open.
    ''' </summary>
    Sub bankatahsilatguncelle()
        Try
            Me.lbluyari.Text = ""
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = "set dateformat dmy update tbl_bankahesaphareket set makbuzno=@makbuzno,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,bankaislemturu_id=@bankaislemturu_id,kasa_id=@kasa_id,alicihesap_id=@alicihesap_id,hareket_id=@hareket_id,tutar=@tutar,aciklama=@aciklama where bankahareket_id=@bankahareket_id "
            cmd.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = Me.txt_nva_makbuzno.Text
            cmd.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = Me.msk_dat_makbuztarihi.Text
            cmd.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = Me.msk_dat_makbuzsaati.Text
            cmd.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = Me.ddl_int_bankaislemturu_id.SelectedValue
            cmd.Parameters.Add("@kasa_id", SqlDbType.Int).Value = Me.ddl_int_kasa_id.SelectedValue
            cmd.Parameters.Add("@alicihesap_id", SqlDbType.Int).Value = Me.txt_int_hesap_id.Text
            cmd.Parameters.Add("@hareket_id", SqlDbType.Int).Value = Me.ddl_int_hareket_id.SelectedValue
            cmd.Parameters.Add("@tutar", SqlDbType.Money).Value = Me.txt_mny_tutar.Text
            cmd.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = Me.txt_nva_aciklama.Text
            cmd.Parameters.Add("@bankahareket_id", SqlDbType.Int).Value = Me.txt_int_bankahesaphareket_id.Text

            ' Komutu SQL komutunu yollamak üzere açıyoruz...
            cmd.Connection.Open()
            Try
                ' Oluşturduğumuz SQL komutunu çalıştırdığımız yer...
                cmd.ExecuteNonQuery()
            Finally
                ' Sorgu gönderimi bittiği için connection'u yeniden kapatıyoruz...
                cmd.Connection.Close()
            End Try

            ' The connection is reopened and the same UPDATE runs again with unchanged parameters.
            cmd.Connection.Open()
            Try
                ' Oluşturduğumuz SQL komutunu çalıştırdığımız yer...
                cmd.ExecuteNonQuery()
            Finally
                ' Sorgu gönderimi bittiği için connection'u yeniden kapatıyoruz...
                cmd.Connection.Close()
            End Try

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' The form closes only when the save succeeded; otherwise it stays open with the error
    ''' in lbluyari. The list is refreshed with bankaislemgoster before it is shown.
    ''' </summary>
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        bankatahsilatkaydet()
        If lbluyari.Text <> "" Then Exit Sub
        ' Close does not end this method, so the list form calls below still run after this form
        ' closes.
        Me.Close()
        frmlstbankahesapislemleri.bankaislemgoster()
        frmlstbankahesapislemleri.Show()
    End Sub

    ''' <summary>
    ''' Clearing txt_int_bankahesaphareket_id is what makes the next save an INSERT. Date and time
    ''' come from the current clock in the current culture's format, and only the cash combo is
    ''' reset, while the operation and movement combos keep their selection.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles NewButton.Click
        Me.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        Me.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        Me.ddl_int_kasa_id.SelectedValue = 0
        Me.txt_int_bankahesaphareket_id.Text = ""
        Me.txt_nva_makbuzno.Text = ""
        ' Clearing the account id fires its lookup, which fails silently on empty text, so the two
        ' name boxes are cleared explicitly after it.
        txt_int_hesap_id.Text = ""
        Me.txt_nva_bankaadi.Text = ""
        Me.txt_nva_hesapsahibi.Text = ""
        Me.txt_mny_tutar.Text = ""
        Me.txt_nva_aciklama.Text = ""
        Me.msk_dat_makbuztarihi.Focus()
    End Sub
    ''' <summary>
    ''' Binds the operation type, movement and cash combo boxes through operator1.combo_doldur, each
    ''' chosen by a combotip member.
    ''' </summary>
    Sub doldur()
        opr1.combo_doldur(Me.ddl_int_bankaislemturu_id, operator1.combotip.bankaislemturu, 0, 0)
        opr1.combo_doldur(Me.ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
        opr1.combo_doldur(Me.ddl_int_kasa_id, operator1.combotip.CashAccount, 0, 0)
    End Sub

    ''' <summary>
    ''' Runs doldur on Load so the combos have items before any handler assigns their SelectedValue.
    ''' </summary>
    Private Sub frmhrktahsilat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub


    ''' <summary>
    ''' Opens the date-time form modally with a marker in its secim box; this handler waits until
    ''' that form closes.
    ''' </summary>
    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles SelectReceiptDateButton.Click
        frmtarihsaat.secim.Text = "parayatirmabankamakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub
    ''' <summary>
    ''' Suggests the next receipt number as the largest numeric makbuzno among rows with
    ''' bankaislemturu_id 5, plus one.
    ''' </summary>
    Sub makbuznoolustur()
        Dim makbuzno As Integer = 0
        Try
            ' CONVERT runs on each matching row, so one non-numeric makbuzno makes the query fail;
            ' the message goes to lbluyari and the box keeps its text.
            Dim sorgumetni As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_bankahesaphareket where bankaislemturu_id=5"
            dt = vtb.oku_tabloya(sorgumetni)
            dr = dt.Rows(0)
            ' With no matching rows MAX yields NULL, whose ToString is empty, so numbering starts
            ' at 1.
            If String.IsNullOrEmpty(dr("makbuzno").ToString) Then
                makbuzno = makbuzno + 1
            Else
                For Each satir As DataRow In dt.Rows
                    ' The aggregate returns a single row, so this runs once: a stored maximum of
                    ' 41 gives 42.
                    makbuzno = CInt(satir("makbuzno")) + 1
                Next
            End If
            Me.txt_nva_makbuzno.Text = CStr(makbuzno)
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Runs whenever the account id text changes; empty or non-numeric text fails Integer.Parse and
    ''' an unknown id fails at Rows(0), both swallowed, leaving the name boxes as they were.
    ''' </summary>
    Private Sub txt_int_hesap_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_hesap_id.TextChanged
        Try
            Dim slqcumlesi As String = "select * from view_bankahesap where hesap_id=" & Integer.Parse(txt_int_hesap_id.Text)
            dt = vtb.oku_tabloya(slqcumlesi)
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

    ''' <summary>
    ''' Only fills the receipt number box; nothing is stored until the save button is used.
    ''' </summary>
    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles GenerateReceiptNoButton.Click
        makbuznoolustur()
    End Sub

    ''' <summary>
    ''' Shows the movement list and closes this form without saving, so unsaved edits are lost.
    ''' </summary>
    Private Sub btnkasaliste_Click(sender As Object, e As EventArgs) Handles btnkasaliste.Click
        frmlstbankahesapislemleri.Show()
        Me.Close()
    End Sub
End Class
