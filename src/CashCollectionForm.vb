' Records cash collection receipts in tbl_kasahareket. tahsilatkaydet inserts a new row when
' txt_int_kasahareket_id is empty and otherwise hands off to tahsilatguncelle, which updates the
' row with that id. Both report failure only by writing the exception message into lbluyari, and
' the save button treats a non-empty lbluyari as failure. TextChanged handlers query views to fill
' the account name and code or the grid, and a grid click reloads a movement into the editing
' controls. New receipt numbers continue from the highest numeric makbuzno among rows with
' kasaislemturu_id 2.
Imports System.Data.SqlClient
Public Class frmhrkkasayatahsilat
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    ''' <summary>
    ''' dt and dr are shared by receipt number generation and the grid click handler, each of which
    ''' overwrites them.
    ''' </summary>
    Dim dt As DataTable
    Dim dtcari As DataTable
    Dim dr As DataRow
    Dim drcari As DataRow
    Public Sub tahsilatkaydet()
        Try
            ' An empty id selects the insert path; any other text, even non-numeric, goes to the
            ' update path.
            If (txt_int_kasahareket_id.Text = "") Then
                lbluyari.Text = ""
                Dim komut1 As New SqlCommand
                ' The range 2 To 2 makes the body run once, so each call inserts one row.
                For i As Integer = 2 To 2
                    lbluyari.Text = ""
                    komut1.Connection = vtb.CreateConnection()
                    komut1.CommandText = "set dateformat dmy insert into tbl_kasahareket(makbuzno,makbuztarihi,makbuzsaati,kasaislemturu_id,kasagiris_id,kasa_id,hareket_id,cari_id,tutar,aciklama) values(@makbuzno,@makbuztarihi,@makbuzsaati,@kasaislemturu_id,@kasagiris_id,@kasa_id,@hareket_id,@cari_id,@tutar,@aciklama)"
                    komut1.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
                    komut1.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
                    komut1.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
                    komut1.Parameters.Add("@kasaislemturu_id", SqlDbType.Int).Value = ddl_int_kasaislemturu_id.SelectedValue
                    komut1.Parameters.Add("@kasagiris_id", SqlDbType.Int).Value = ddl_int_kasagiris_id.SelectedValue
                    ' @kasa_id is filled from the same combo as @kasagiris_id, so both columns get
                    ' the same value.
                    komut1.Parameters.Add("@kasa_id", SqlDbType.Int).Value = ddl_int_kasagiris_id.SelectedValue
                    komut1.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                    ' Text values are converted to the declared SqlDbType when the command
                    ' executes, so non-numeric text throws there and its message ends up in
                    ' lbluyari.
                    komut1.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                    komut1.Parameters.Add("@tutar", SqlDbType.Float).Value = txt_mny_tutar.Text
                    komut1.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                    komut1.Connection.Open()
                    ' Finally closes the connection whether or not the insert fails, while the
                    ' exception still reaches the outer Catch.
                    Try
                        komut1.ExecuteNonQuery()
                    Finally
                        komut1.Connection.Close()
                    End Try
                Next
            Else
                tahsilatguncelle()
            End If
        Catch ex As Exception
            ' lbluyari is the only failure signal: btnkaydet_Click reads it to decide whether to
            ' close the form.
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Public Sub tahsilatguncelle()
        Try
            lbluyari.Text = ""
            Dim goster As New SqlCommand
            goster.Connection = vtb.CreateConnection()
            goster.CommandText = "set dateformat dmy update tbl_kasahareket set makbuzno=@makbuzno,kasaislemturu_id=@kasaislemturu_id,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,kasagiris_id=@kasagiris_id,kasa_id=@kasa_id,hareket_id=@hareket_id,cari_id=@cari_id,tutar=@tutar,aciklama=@aciklama where kasahareket_id=@kasahareket_id "
            goster.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
            goster.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
            goster.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
            goster.Parameters.Add("@kasaislemturu_id", SqlDbType.Int).Value = ddl_int_kasaislemturu_id.SelectedValue
            goster.Parameters.Add("@kasagiris_id", SqlDbType.Int).Value = ddl_int_kasagiris_id.SelectedValue
            goster.Parameters.Add("@kasa_id", SqlDbType.Int).Value = ddl_int_kasagiris_id.SelectedValue
            goster.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
            goster.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            goster.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
            goster.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            ' If no row has this id, zero rows are updated without an error, so lbluyari stays
            ' empty and the save counts as successful.
            goster.Parameters.Add("@kasahareket_id", SqlDbType.Int).Value = txt_int_kasahareket_id.Text
            goster.Connection.Open()
            Try
                goster.ExecuteNonQuery()
            Finally
                goster.Connection.Close()
            End Try
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Close runs only when tahsilatkaydet left lbluyari empty, then the list is reloaded and shown.
    ''' </summary>
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        tahsilatkaydet()
        If lbluyari.Text <> "" Then Exit Sub
        Me.Close()
        ' The list form is refreshed before being shown so it includes the saved movement.
        frmlstkasaislemleri.kasaislemgoster()
        frmlstkasaislemleri.Show()
    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles NewButton.Click
        ' The date box gets today's short date and is then passed to tarihduzelt, and the time box
        ' gets the current long time.
        msk_dat_makbuztarihi.Text = Now.ToShortDateString()
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        msk_dat_makbuzsaati.Text = Now.ToLongTimeString()
        ddl_int_kasagiris_id.SelectedValue = 0
        ' Clearing the id makes the next save insert; it also fires the id TextChanged handler,
        ' whose parse fails and is silently ignored.
        txt_int_kasahareket_id.Text = ""
        txt_nva_makbuzno.Text = ""
        txt_int_cari_id.Text = ""
        txt_nva_cariadi.Text = ""
        txt_nva_carikodu.Text = ""
        txt_mny_tutar.Text = ""
        txt_nva_aciklama.Text = ""
        msk_dat_makbuztarihi.Focus()
    End Sub

    Sub doldur()
        ' Each combo is filled through operator1 with its own combotip, so the SelectedValue reads
        ' in the save methods depend on this running at load.
        opr1.combo_doldur(ddl_int_kasagiris_id, operator1.combotip.CashAccount, 0, 0)
        opr1.combo_doldur(ddl_int_kasaislemturu_id, operator1.combotip.kasaislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)

    End Sub

    Private Sub frmhrktahsilat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub

    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles PickReceiptDateButton.Click
        ' The dialog's secim text is set to mark the receipt date as the target before it is shown
        ' modally.
        frmtarihsaat.secim.Text = "tahsilatmakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub
    'tahsilat makbuzno oluştur
    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles GenerateReceiptNoButton.Click
        Dim sayac As Integer = 0
        Try
            Dim cumle As String
            ' MAX is taken over makbuzno converted to int for kasaislemturu_id 2 only; any
            ' non-numeric makbuzno in those rows makes the query fail.
            cumle = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_kasahareket where kasaislemturu_id=2"
            dt = vtb.oku_tabloya(cumle)
            dr = dt.Rows(0)
            ' With no matching rows MAX yields NULL, whose ToString is empty, so numbering starts
            ' at 1; a current maximum of 41 gives 42.
            If String.IsNullOrEmpty(dr("makbuzno").ToString) Then
                sayac = sayac + 1

            Else
                ' The aggregate query returns a single row, so this loop sets sayac once.
                For Each row As DataRow In dt.Rows
                    sayac = CInt(row("makbuzno")) + 1
                Next
            End If
            txt_nva_makbuzno.Text = sayac
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try

    End Sub
    'carikartac
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        ' The list is shown non-modally with a secim marker, and the account fields are cleared
        ' right after, before any choice is made.
        frmlstcariliste.secim.Text = "tahsilatcariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""

    End Sub
    'cariad ve kodu bul
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            Dim sorgu As String
            ' Integer.Parse throws on empty or non-numeric text, and the empty Catch leaves the
            ' code and name boxes unchanged.
            sorgu = "select * from view_cari where cari_id=" & Integer.Parse(txt_int_cari_id.Text)
            dtcari = vtb.oku_tabloya(sorgu)
            ' Rows(0) throws when no account matches the id, which is also silently ignored.
            drcari = dtcari.Rows(0)
            If drcari("cari_id") IsNot Nothing Then
                ' The loop reuses the drcari field as its variable, so after the loop it holds the
                ' last row.
                For Each drcari In dtcari.Rows
                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnkasaliste_Click(sender As Object, e As EventArgs) Handles btnkasaliste.Click
        frmlstkasaislemleri.Show()
        Me.Close()
    End Sub

    Private Sub txt_int_kasahareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_kasahareket_id.TextChanged
        Try
            Dim cumle As String
            ' Shows the movement with the typed id in the grid; unparsable text leaves the grid as
            ' it was.
            cumle = "set dateformat dmy select kasahareket_id,makbuzno,makbuztarihi,kasaislemturu,kasaislemturu_id,kasagiris_id,cari_id,tutar,aciklama  from view_kasahareket where kasahareket_id=" & Integer.Parse(txt_int_kasahareket_id.Text)
            dgv_tbl_kasaislem.DataSource = vtb.oku_tabloya(cumle)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgv_tbl_kasaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_kasaislem.CellClick
        Try
            Dim cumle As String
            Dim secili As Integer
            secili = dgv_tbl_kasaislem.CurrentRow.Cells("kasahareket_id").Value
            ' The row is reloaded because the grid query lacks makbuzsaati and hareket_id.
            cumle = "set dateformat dmy select kasahareket_id,makbuzno,makbuztarihi,makbuzsaati,kasaislemturu,kasaislemturu_id,kasagiris_id,hareket_id,cari_id,tutar,aciklama from view_kasahareket where kasahareket_id=" & secili
            dt = vtb.oku_tabloya(cumle)
            dr = dt.Rows(0)
            For Each row As DataRow In dt.Rows
                ' Setting the account id fires its TextChanged handler, which fills the account
                ' code and name.
                txt_int_cari_id.Text = row("cari_id").ToString()
                txt_nva_makbuzno.Text = row("makbuzno").ToString
                msk_dat_makbuztarihi.Text = row("makbuztarihi")
                msk_dat_makbuzsaati.Text = row("makbuzsaati").ToString()
                vtb.tarihduzelt(msk_dat_makbuztarihi)
                ddl_int_kasagiris_id.SelectedValue = row("kasagiris_id")
                ddl_int_kasaislemturu_id.SelectedValue = row("kasaislemturu_id")
                ddl_int_hareket_id.SelectedValue = row("hareket_id")
                ' A DBNull tutar would throw here, and the empty Catch would leave the description
                ' from the earlier record in place.
                txt_mny_tutar.Text = row("tutar")
                txt_nva_aciklama.Text = row("aciklama").ToString
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
