''' <summary>
''' Records and edits receipts for customer account movements, inserting new rows into
''' tbl_carihareket or updating an existing one depending on whether txt_int_carihareket_id holds an
''' id. Combos are filled on load, a customer is attached through txt_int_cari_id, whose change
''' handler fetches code and name, and a row clicked in the grid is read back from view_carihareket
''' into the controls. Saving runs through odemekaydet, which hands existing rows to odemeguncelle.
''' Both report failure only by writing the exception message to lbluyari, and btnkaydet closes the
''' form only when that label is empty.
''' </summary>
Public Class frmhrkcarialacak
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    ''' <summary>
    ''' dt and dr are shared by the receipt-number generator and the grid click handler; each call
    ''' overwrites what the other left there.
    ''' </summary>
    Dim dt As DataTable
    Dim dtmalzeme As DataTable
    Dim dtmalzemehareketdetay As DataTable
    Dim dtcari As DataTable

    Dim dr As DataRow
    Dim drmalzeme As DataRow
    Dim drstokfisdetay As DataRow
    Dim drstokfisbaslik As DataRow
    Dim drcari As DataRow
    Dim drhareket As DataRow
    Dim drmalzemehareket As DataRow
    Dim drmalzemehareketdetay As DataRow

    Dim girissaat As String
    Dim islemtarihim As String
    Dim uyari As String
    Dim sql As String
    Dim sqlmalzeme As String
    Dim sqlcari As String
    Dim sqlmalzemehareketdetay As String

    Dim taksitsayisi As Integer
    Dim malzememiktar As Integer
    Dim malzemeid As Integer
    Dim cariid As Integer
    Dim uyeid As Integer
    Dim malzemehareketid As Integer
    Dim malzemehareketdetayid As Integer
    Dim ddl_deg As Integer
    Dim faturano As Integer
    Dim birimfiyati As Integer
    Dim tutari As Integer
    Dim toplamtutar As Integer
    Dim sayac As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As Date
    ''' <summary>
    ''' Resets the form to a blank new receipt; emptying txt_int_carihareket_id is what makes the
    ''' next save an insert rather than an update.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        msk_dat_makbuztarihi.Text = "  .  ."
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        msk_dat_vadetarihi.Text = "  .  ."
        vtb.tarihduzelt(msk_dat_vadetarihi)

        msk_dat_makbuzsaati.Text = Now.ToLongTimeString()
        txt_int_carihareket_id.Text = ""
        txt_nva_makbuzno.Text = ""
        txt_int_cari_id.Text = ""
        txt_nva_cariadi.Text = ""
        txt_nva_carikodu.Text = ""
        ' Amounts are reset to 0 rather than empty so the subtraction on save has numeric text to
        ' convert.
        txt_mny_tutar.Text = 0
        txt_mny_odenentutar.Text = 0
        txt_mny_geneltutar.Text = 0
        txt_nva_aciklama.Text = ""
        msk_dat_makbuztarihi.Focus()
    End Sub

    Private Sub btncariliste_Click(sender As Object, e As EventArgs) Handles btncariliste.Click
        frmlstcariislem.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the shared date/time dialog's secim box to this form's due-date key before opening it
    ''' modally.
    ''' </summary>
    Private Sub btnodemetarsec_Click(sender As Object, e As EventArgs) Handles btnodemetarsec.Click
        frmtarihsaat.secim.Text = "carialacakvadetarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Loads the chosen movement into the grid whenever the id text changes. Empty or non-numeric
    ''' text makes CInt throw, and the empty Catch swallows it, so clearing the id leaves the grid
    ''' as it was.
    ''' </summary>
    Private Sub txt_int_carihareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_carihareket_id.TextChanged

        Try
            Dim sqlp As String
            sqlp = "set dateformat dmy select carihareket_id,makbuzno,makbuztarihi,vadetarihi,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar,geneltutar,aciklama  from view_carihareket where carihareket_id=" & CInt(txt_int_carihareket_id.Text)
            dgv_tbl_kasaislem.DataSource = vtb.oku_tabloya(sqlp)

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Proposes the next receipt number for movement type 3 as the highest existing number plus
    ''' one, e.g. a maximum of 41 gives 42. MAX over no rows returns one row holding NULL, which
    ''' reads as an empty string and yields 1. The result goes into txt_nva_makbuzno rather than
    ''' being returned.
    ''' </summary>
    Public Function carialacakmakbuznoolustur()
        Dim makbuzno As Integer = 0
        Dim sqlstr As String
        Try
            sqlstr = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_carihareket where cariislemturu_id=3"
            dt = vtb.oku_tabloya(sqlstr)
            dr = dt.Rows(0)

            If String.IsNullOrEmpty(dr("makbuzno").ToString()) Then
                makbuzno = makbuzno + 1
            Else
                ' The aggregate query yields exactly one row, so this loop runs once.
                For Each row As DataRow In dt.Rows
                    makbuzno = CInt(row("makbuzno")) + 1
                Next
            End If
            txt_nva_makbuzno.Text = makbuzno
        Catch ex As Exception
            ' A failed lookup is reported only through the warning label; the receipt number box
            ' keeps its previous text.
            lbluyari.Text = ex.Message.ToString()
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
        End Try
    End Function

    ''' <summary>
    ''' Saves the form: with no movement id it inserts a new row, otherwise it defers to
    ''' odemeguncelle. Any exception ends up in lbluyari, which btnkaydet reads to decide whether
    ''' the save succeeded.
    ''' </summary>
    Public Sub odemekaydet()
        Try
            If txt_int_carihareket_id.Text = "" Then

                ' Cleared first so a message left over from an earlier attempt does not block
                ' closing after a successful insert.
                lbluyari.Text = ""

                Dim komut As New SqlClient.SqlCommand
                ' The body runs once, with i equal to 2; i is not used inside it.
                For i = 2 To 2
                    komut.Connection = vtb.CreateConnection()
                    komut.CommandText = "set dateformat dmy insert into tbl_carihareket(makbuzno,makbuztarihi,makbuzsaati,vadetarihi,cariislemturu_id,hareket_id,cari_id,tutar,odenentutar,geneltutar,aciklama) values(@makbuzno,@makbuztarihi,@makbuzsaati,@vadetarihi,@cariislemturu_id,@hareket_id,@cari_id,@tutar,@odenentutar,@geneltutar,@aciklama)"
                    komut.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
                    ' Date and time parameters receive the masked text as typed; "set dateformat
                    ' dmy" in the command makes the server read the day before the month.
                    komut.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
                    komut.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
                    komut.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                    komut.Parameters.Add("@cariislemturu_id", SqlDbType.Int).Value = ddl_int_cariislemturu_id.SelectedValue
                    komut.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                    komut.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                    komut.Parameters.Add("@tutar", SqlDbType.Float).Value = txt_mny_tutar.Text
                    komut.Parameters.Add("@odenentutar", SqlDbType.Float).Value = txt_mny_odenentutar.Text


                    ' The balance is recalculated from the two text boxes through implicit
                    ' string-to-number conversion and written back before the @geneltutar
                    ' parameter reads it, so this line must stay ahead of that Add; non-numeric
                    ' text throws here and nothing is inserted.
                    txt_mny_geneltutar.Text = txt_mny_tutar.Text - txt_mny_odenentutar.Text

                    komut.Parameters.Add("@geneltutar", SqlDbType.Float).Value = txt_mny_geneltutar.Text
                    komut.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                    komut.Connection.Open()
                    Try
                        komut.ExecuteNonQuery()
                    Finally
                        komut.Connection.Close()
                    End Try
                Next
            Else
                Call odemeguncelle()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites every editable column of the row named by txt_int_carihareket_id. hareket_id is
    ''' not part of the update, so changing that combo has no effect on an existing row.
    ''' </summary>
    Public Sub odemeguncelle()
        Try
            lbluyari.Text = ""

            Dim komut As New SqlClient.SqlCommand

            komut.Connection = vtb.CreateConnection()
            komut.CommandText = "set dateformat dmy update tbl_carihareket set makbuzno=@makbuzno,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,vadetarihi=@vadetarihi,cariislemturu_id=@cariislemturu_id,cari_id=@cari_id,tutar=@tutar,odenentutar=@odenentutar,geneltutar=@geneltutar,aciklama=@aciklama where carihareket_id=@carihareket_id "
            komut.Parameters.Add("@carihareket_id", SqlDbType.Int).Value = txt_int_carihareket_id.Text
            komut.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
            komut.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
            komut.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
            komut.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
            komut.Parameters.Add("@cariislemturu_id", SqlDbType.Int).Value = ddl_int_cariislemturu_id.SelectedValue
            komut.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            komut.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
            komut.Parameters.Add("@odenentutar", SqlDbType.Float).Value = txt_mny_odenentutar.Text
            ' odenentutar is the whole amount paid so far, so the balance is worked out as on
            ' insert: tutar 500 with odenentutar 200 saves 300, however often it is saved.
            txt_mny_geneltutar.Text = txt_mny_tutar.Text - txt_mny_odenentutar.Text
            komut.Parameters.Add("@geneltutar", SqlDbType.Float).Value = txt_mny_geneltutar.Text
            komut.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            komut.Connection.Open()
            Try
                komut.ExecuteNonQuery()
            Finally
                komut.Connection.Close()
            End Try
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Fills both combos, which must hold their items before the grid click sets SelectedValue and
    ''' before a save reads it.
    ''' </summary>
    Public Sub doldur()
        opr1.combo_doldur(ddl_int_cariislemturu_id, operator1.combotip.cariislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)

    End Sub
    Private Sub frmhrkodeme_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call doldur()
    End Sub

    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles btnmakbuztarihsec.Click
        frmtarihsaat.secim.Text = "carialacakmakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Filling in a number is a separate step; saving does not generate one.
    ''' </summary>
    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles btnmakbuznoolustur.Click
        carialacakmakbuznoolustur()
    End Sub

    ''' <summary>
    ''' Opens the customer list with its secim box set to this form's key and clears the current
    ''' customer, so a stale name cannot remain if nothing is picked.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "carialacakliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""

    End Sub

    ''' <summary>
    ''' Looks up the customer whenever the id text changes, including when the grid click sets it.
    ''' Empty or non-numeric text, or an id with no row, throws and is swallowed, leaving code and
    ''' name unchanged.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            Dim sqlstr As String
            sqlstr = "select * from view_cari where cari_id=" & CInt(txt_int_cari_id.Text)
            dtcari = vtb.oku_tabloya(sqlstr)
            drcari = dtcari.Rows(0)
            If drcari("cari_id") Is Nothing Then

            Else
                For Each drcari In dtcari.Rows

                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A non-empty lbluyari after saving means the save failed, so the form stays open with the
    ''' message showing. Otherwise the list form is refreshed through kasaislemgoster and shown.
    ''' </summary>
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click

        Call odemekaydet()
        If lbluyari.Text <> "" Then Exit Sub
        Me.Close()
        frmlstcariislem.kasaislemgoster()
        frmlstcariislem.Show()
    End Sub

    ''' <summary>
    ''' Re-reads the clicked movement by id, because the grid query lacks makbuzsaati and
    ''' hareket_id. Setting txt_int_cari_id here also triggers its change handler, which fills in
    ''' the customer code and name.
    ''' </summary>
    Private Sub dgv_tbl_kasaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_kasaislem.CellClick
        Try
            Dim sql As String
            ' Fails if the grid has no current row; the exception message is shown in lbluyari.
            Dim id As Integer = dgv_tbl_kasaislem.CurrentRow.Cells("carihareket_id").Value

            sql = "set dateformat dmy select carihareket_id,makbuzno,makbuztarihi,makbuzsaati,vadetarihi,cariislemturu,cariislemturu_id,hareket_id,cari_id,tutar,odenentutar,geneltutar,aciklama from view_carihareket where carihareket_id=" & id

            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each row As DataRow In dt.Rows
                txt_int_cari_id.Text = row("cari_id").ToString()
                txt_nva_makbuzno.Text = row("makbuzno").ToString
                msk_dat_makbuztarihi.Text = row("makbuztarihi")

                msk_dat_makbuzsaati.Text = row("makbuzsaati").ToString()
                vtb.tarihduzelt(msk_dat_makbuztarihi)

                msk_dat_vadetarihi.Text = row("vadetarihi")
                vtb.tarihduzelt(msk_dat_vadetarihi)
                ' Matching these values relies on the combos having been filled by doldur on load.
                ddl_int_cariislemturu_id.SelectedValue = row("cariislemturu_id")
                ddl_int_hareket_id.SelectedValue = row("hareket_id")

                txt_mny_tutar.Text = row("tutar")
                txt_mny_odenentutar.Text = row("odenentutar")
                txt_mny_geneltutar.Text = row("geneltutar")
                txt_nva_aciklama.Text = row("aciklama").ToString

            Next
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
End Class
