' Edits one outgoing bank transfer row in tbl_bankahesaphareket. Clicking a grid row loads that
' record into the controls. Typing an account or current-account id fills its display names from
' the views. Saving inserts when the movement id box is empty and updates by that id otherwise;
' the form then closes only if lbluyari stayed empty. Picker forms are opened with a secim tag
' naming this form's purpose. The dt/dr fields are reused by several handlers, so each lookup
' overwrites the previous result.
Imports System.Data.SqlClient
Public Class frmhrkbankagidenhavale
    Private opr1 As New operator1
    Private vtb As New veritabani
    ''' <summary>
    ''' Shared by the grid load, the account lookup and receipt numbering; whichever ran last owns
    ''' these.
    ''' </summary>
    Private dt As DataTable
    ''' <summary>
    ''' Kept apart from dt/dr so the current-account lookup, fired while the grid loop runs, does
    ''' not replace the account lookup's result.
    ''' </summary>
    Private dtcari As DataTable
    Private dr As DataRow
    Private drcari As DataRow
    Private Sub dgv_tbl_bankaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_bankaislem.CellClick
        Dim bid As Integer
        Dim sorgu As String
        Try
            ' With no current row this throws, and the catch shows the message in lbluyari.
            bid = dgv_tbl_bankaislem.CurrentRow.Cells("bankahareket_id").Value
            sorgu = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu,bankaislemturu_id,cari_id,cariadi,hareket_id,alicihesap_id,tutar,aciklama from view_bankahareket where bankahareket_id=" & bid
            dt = vtb.oku_tabloya(sorgu)
            ' An unmatched id leaves no row, so Rows(0) throws and control goes to the catch; the
            ' loop below uses its own local dr.
            dr = dt.Rows(0)
            For Each dr As DataRow In dt.Rows
                ' Setting this text fires txt_int_hesap_id_TextChanged, which reassigns the dt
                ' field; the loop keeps enumerating the table it started on.
                txt_int_hesap_id.Text = dr("alicihesap_id").ToString
                txt_nva_makbuzno.Text = dr("makbuzno").ToString
                ' Unlike most neighbours this has no ToString, so a DBNull date throws and the
                ' remaining fields stay unfilled.
                msk_dat_makbuztarihi.Text = dr("makbuztarihi")
                msk_dat_makbuzsaati.Text = dr("makbuzsaati").ToString
                vtb.tarihduzelt(msk_dat_makbuztarihi)
                ddl_int_bankaislemturu_id.SelectedValue = dr("bankaislemturu_id")
                ' Fires txt_int_cari_id_TextChanged, which looks up the name; the next line then
                ' sets cariadi from this view's row.
                txt_int_cari_id.Text = dr("cari_id")
                txt_nva_cariadi.Text = dr("cariadi")
                ddl_int_hareket_id.SelectedValue = dr("hareket_id")
                txt_mny_tutar.Text = dr("tutar")
                txt_nva_aciklama.Text = dr("aciklama").ToString
            Next
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub
    Private Sub txt_int_banka_id_TextChanged(sender As Object, e As EventArgs)
        Dim sorgu As String
        Try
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

    ''' <summary>
    ''' An empty or non-numeric id makes CInt throw, the error is swallowed, and the grid keeps its
    ''' old content; btnyeni relies on this when it clears the box.
    ''' </summary>
    Private Sub txt_int_bankahesaphareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_bankahesaphareket_id.TextChanged
        Dim sorgu As String

        Try
            sorgu = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,bankaislemturu,alicihesap_id,bankaislemturu_id,cari_id,cariadi,tutar,aciklama  from view_bankahareket where bankahareket_id=" & CInt(txt_int_bankahesaphareket_id.Text)
            dgv_tbl_bankaislem.DataSource = vtb.oku_tabloya(sorgu)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clearing the id after showing the list fires the account lookup; CInt("") throws there and
    ''' is silently ignored.
    ''' </summary>
    Private Sub btnbankakartiac_Click(sender As Object, e As EventArgs) Handles btnbankakartiac.Click
        frmlstbankahesap.secim.Text = "gidenhavale"
        frmlstbankahesap.Show()
        txt_int_hesap_id.Text = ""
        txt_nva_bankaadi.Text = ""
        txt_nva_hesapsahibi.Text = ""

    End Sub
    ''' <summary>
    ''' An empty movement id means a new record, so this inserts; otherwise it delegates to
    ''' bankaodemeguncelle.
    ''' </summary>
    Sub bankaodemekaydet()

        Try
            If txt_int_bankahesaphareket_id.Text = "" Then
                lbluyari.Text = ""
                Dim urunsor As SqlCommand = New SqlCommand()
                ' i starts at 3 and becomes 4 after the first pass, so "Loop While i <= 3" ends
                ' after exactly one insert.
                Dim i As Integer = 3
                Do
                    lbluyari.Text = ""
                    urunsor.Connection = vtb.CreateConnection()
                    urunsor.CommandText = ("set dateformat dmy insert into tbl_bankahesaphareket(makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,cari_id,alicihesap_id,hareket_id,tutar,aciklama) values(@makbuzno,@makbuztarihi,@makbuzsaati,@bankaislemturu_id,@cari_id,@alicihesap_id,@hareket_id,@tutar,@aciklama)")
                    urunsor.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
                    ' Text values are converted to the declared SqlDbType at execution; bad date,
                    ' time, int or money text raises an exception that reaches the outer catch.
                    urunsor.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
                    urunsor.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
                    urunsor.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = ddl_int_bankaislemturu_id.SelectedValue
                    urunsor.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                    urunsor.Parameters.Add("@alicihesap_id", SqlDbType.Int).Value = txt_int_hesap_id.Text
                    urunsor.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                    urunsor.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
                    urunsor.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                    urunsor.Connection.Open()
                    Try
                        urunsor.ExecuteNonQuery()
                    Finally
                        ' Closing in Finally releases the connection even when ExecuteNonQuery
                        ' fails, before the outer catch reports the error.
                        urunsor.Connection.Close()
                    End Try
                    i = i + 1
                Loop While i <= 3
            Else
                Call bankaodemeguncelle()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Updates the row whose bankahareket_id matches the text box; an id that matches nothing
    ''' changes no rows and raises no error.
    ''' </summary>
    Sub bankaodemeguncelle()

        Try
            ' Cleared first because btnkaydet_Click treats an empty lbluyari after saving as
            ' success.
            lbluyari.Text = ""
            Dim urunsor As SqlCommand = New SqlCommand
            urunsor.Connection = vtb.CreateConnection
            urunsor.CommandText = ("set dateformat dmy update tbl_bankahesaphareket set makbuzno=@makbuzno,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,bankaislemturu_id=@bankaislemturu_id,cari_id=@cari_id,alicihesap_id=@alicihesap_id,hareket_id=@hareket_id,tutar=@tutar,aciklama=@aciklama where bankahareket_id=@bankahareket_id ")
            urunsor.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
            urunsor.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
            urunsor.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
            urunsor.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = ddl_int_bankaislemturu_id.SelectedValue
            urunsor.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            urunsor.Parameters.Add("@alicihesap_id", SqlDbType.Int).Value = txt_int_hesap_id.Text
            urunsor.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
            urunsor.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
            urunsor.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            urunsor.Parameters.Add("@bankahareket_id", SqlDbType.Int).Value = txt_int_bankahesaphareket_id.Text
            urunsor.Connection.Open()
            Try
                urunsor.ExecuteNonQuery()
            Finally
                urunsor.Connection.Close()
            End Try
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        Call bankaodemekaydet()
        ' Both save paths clear lbluyari before working and set it only in their catch, so any
        ' text here means the save failed and the form stays open.
        If lbluyari.Text <> "" Then Exit Sub
        Me.Close()
        ' Refreshes the list form's rows before showing it, so the saved record appears.
        frmlstbankahesapislemleri.bankaislemgoster()
        frmlstbankahesapislemleri.Show()
    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        ' tarihduzelt is applied to the mask box after the date text is set, as in the grid load.
        msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        ' An empty movement id switches the next save to the insert path.
        txt_int_bankahesaphareket_id.Text = ""
        txt_nva_makbuzno.Text = ""
        txt_int_hesap_id.Text = ""
        txt_int_cari_id.Text = ""
        txt_nva_cariadi.Text = ""
        txt_nva_bankaadi.Text = ""
        txt_nva_hesapsahibi.Text = ""
        txt_mny_tutar.Text = ""
        txt_nva_aciklama.Text = ""
        msk_dat_makbuztarihi.Focus()
    End Sub
    Sub doldur()
        opr1.combo_doldur(ddl_int_bankaislemturu_id, operator1.combotip.bankaislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
    End Sub
    ''' <summary>
    ''' Combos must be filled before a record loads, since the grid load sets their SelectedValue.
    ''' </summary>
    Private Sub frmhrktahsilat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call doldur()
    End Sub

    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles btnmakbuztarihsec.Click
        frmtarihsaat.secim.Text = "gidenhavalebankamakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets the next receipt number from rows with bankaislemturu_id=3. When none exist, MAX yields
    ''' one NULL row whose ToString is empty, giving 1. If the maximum is 41 the box gets 42. A
    ''' non-numeric makbuzno makes CONVERT fail, and the SQL error is shown in lbluyari.
    ''' </summary>
    Sub makbuznoolustur()
        Dim makbuzno As Integer = 0
        Dim sorgu As String
        Try
            sorgu = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_bankahesaphareket where bankaislemturu_id=3"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr("makbuzno").ToString) = True Then
                makbuzno = makbuzno + 1
            Else
                For Each dr As DataRow In dt.Rows
                    makbuzno = dr("makbuzno") + 1
                Next
            End If
            txt_nva_makbuzno.Text = makbuzno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles btnmakbuznoolustur.Click
        Call makbuznoolustur()
    End Sub

    ''' <summary>
    ''' Closes without saving; unsaved edits are lost.
    ''' </summary>
    Private Sub btnkasaliste_Click(sender As Object, e As EventArgs) Handles btnkasaliste.Click
        frmlstbankahesapislemleri.Show()
        Me.Close()
    End Sub

    Private Sub dgv_tbl_bankaislem_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_bankaislem.CellContentClick

    End Sub

    ''' <summary>
    ''' Fills bank name and holder for the typed account id. Empty or non-numeric text, or an id
    ''' with no row, throws and is ignored, leaving the previous names in place.
    ''' </summary>
    Private Sub txt_int_hesap_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_hesap_id.TextChanged
        Dim sorgu As String
        Try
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

    ''' <summary>
    ''' Clearing the id fires the current-account lookup, whose CInt("") failure is written to
    ''' lbluyari; the next save clears it.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "bankayaodemecariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub

    ''' <summary>
    ''' Unlike the account lookup, this shows errors in lbluyari, so clearing or mistyping the id
    ''' shows a conversion message until the next save.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Dim sorgu As String
        Try
            sorgu = "select * from view_cari where cari_id=" & CInt(txt_int_cari_id.Text)
            dtcari = vtb.oku_tabloya(sorgu)
            drcari = dtcari.Rows(0)
            If Not drcari("cari_id") Is Nothing Then
                For Each drcari In dtcari.Rows
                    txt_nva_cariadi.Text = drcari("cariadi")
                Next
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
End Class
