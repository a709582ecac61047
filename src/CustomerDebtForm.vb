' Lets the user enter or edit one customer account movement in tbl_carihareket: receipt number,
' dates, type, account, amount, amount paid and remaining balance. New resets the boxes. The
' receipt-number button proposes the next number. Typing an account id fills its code and name
' from view_cari. Save inserts when the movement id box is empty and updates otherwise, then hands
' back to the list form. Clicking a grid row reloads every box from view_carihareket. All methods
' share the form's controls and the vtb helper, and lbluyari doubles as the error flag that the
' save button checks.
Imports System.Data.SqlClient
Public Class frmhrkcariborc
    Dim dt, dtmalzeme, dtmalzemehareketdetay, dtcari As DataTable
    Dim dr, drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay As DataRow
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String

    Dim taksitsayisi, malzememiktar, malzemeid, cariid, uyeid As Integer
    Dim malzemehareketid, malzemehareketdetayid As Integer
    Dim ddl_deg, faturano, birimfiyati, tutari, toplamtutar As Integer
    ''' <summary>
    ''' Used by doldur to fill the two combo boxes, so those boxes have values before any save or
    ''' grid load reads or sets SelectedValue.
    ''' </summary>
    Public opr1 As New operator1
    ''' <summary>
    ''' Gives this form its connections, its DataTable reads and the tarihduzelt step applied to
    ''' each masked date box.
    ''' </summary>
    Dim vtb As New veritabani
    Dim a As Integer = 1

    Dim odemetarih As Date
    Dim str As String = "%"
    ''' <summary>
    ''' Clears txt_int_carihareket_id so the next save takes the insert path. Paid and balance are
    ''' set to 0, but tutar is left empty and must hold a number before saving, because the balance
    ''' is computed from it.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles NewButton.Click
        msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_vadetarihi)
        txt_int_carihareket_id.Text = ""
        txt_nva_makbuzno.Text = ""
        txt_int_cari_id.Text = ""
        txt_nva_cariadi.Text = ""
        txt_nva_carikodu.Text = ""
        txt_mny_tutar.Text = ""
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
    ''' The selector text is set before ShowDialog so it is in place when the modal date form opens.
    ''' The receipt-date button sets a different text on the same form.
    ''' </summary>
    Private Sub btnodemetarsec_Click(sender As Object, e As EventArgs) Handles btnodemetarsec.Click
        frmtarihsaat.secim.Text = "cariborcvadetarihi"
        frmtarihsaat.ShowDialog()
    End Sub
    ''' <summary>
    ''' Returns the highest makbuzno plus one among tbl_kasahareket rows of type 3, for example 17
    ''' becomes 18. MAX always yields one row, which is NULL when nothing matches, so the result is
    ''' then 1. On an exception it writes the message to lbluyari and returns Nothing.
    ''' </summary>
    Function odememakbuznoolustur()
        Dim sayı As Double = 1
        Try

            Dim sql As String = "select max(makbuzno) as makbuzno from tbl_kasahareket where kasaislemturu_id=3"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If IsDBNull(dr("makbuzno")) = False Then
                ' The aggregate query returns a single row, so this loop runs once.
                For Each dr As DataRow In dt.Rows
                    sayı = CDbl(dr("makbuzno")) + 1
                Next
            End If
            Return sayı
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Function
    ''' <summary>
    ''' Same numbering as odememakbuznoolustur, but read from tbl_bankahesaphareket rows of type 3.
    ''' </summary>
    Function bankaodememakbuznoolustur()
        Dim sayı As Double = 1
        Try

            Dim sql As String = "select max(makbuzno) as makbuzno from tbl_bankahesaphareket where bankaislemturu_id=3"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If IsDBNull(dr("makbuzno")) = False Then
                For Each dr As DataRow In dt.Rows
                    sayı = CDbl(dr("makbuzno")) + 1
                Next
            End If
            Return sayı
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Function
    ''' <summary>
    ''' Chooses between insert and update by whether the movement id box is empty. Any exception,
    ''' including a failed text-to-number conversion, lands in lbluyari. btnkaydet relies on that to
    ''' stay open.
    ''' </summary>
    Sub odemekaydet()
        Try
            If txt_int_carihareket_id.Text = "" Then
                lbluyari.Text = ""
                Dim cmd As New SqlCommand
                ' The loop runs exactly once and declares its own a, which hides the field of that
                ' name.
                For a As Integer = 2 To 2
                    cmd.Connection = vtb.CreateConnection()
                    cmd.CommandText = "set dateformat dmy insert into tbl_carihareket(makbuzno,makbuztarihi,makbuzsaati,vadetarihi,cariislemturu_id,hareket_id,cari_id,tutar,odenentutar,geneltutar,aciklama) values(@makbuzno,@makbuztarihi,@makbuzsaati,@vadetarihi,@cariislemturu_id,@hareket_id,@cari_id,@tutar,@odenentutar,@geneltutar,@aciklama)"
                    cmd.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
                    cmd.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
                    cmd.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
                    cmd.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                    ' SelectedValue depends on doldur having filled the combo on Load.
                    cmd.Parameters.Add("@cariislemturu_id", SqlDbType.Int).Value = ddl_int_cariislemturu_id.SelectedValue
                    cmd.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                    cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                    cmd.Parameters.Add("@tutar", SqlDbType.Float).Value = txt_mny_tutar.Text
                    cmd.Parameters.Add("@odenentutar", SqlDbType.Float).Value = txt_mny_odenentutar.Text
                    ' Visual Basic converts both texts to numbers before subtracting: 750 and 250
                    ' give 500. The result is written back to the box and then sent as
                    ' @geneltutar. Non-numeric text throws here, before the connection opens, so
                    ' nothing is inserted.
                    txt_mny_geneltutar.Text = txt_mny_tutar.Text - txt_mny_odenentutar.Text
                    cmd.Parameters.Add("@geneltutar", SqlDbType.Float).Value = txt_mny_geneltutar.Text
                    cmd.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                    ' The connection opens only after every parameter is set. Finally closes it
                    ' even when the command fails, and the error still reaches the outer Catch.
                    cmd.Connection.Open()
                    Try
                        cmd.ExecuteNonQuery()
                    Finally
                        cmd.Connection.Close()
                    End Try
                Next
            Else
                odemeguncelle()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites every column except hareket_id on the row keyed by carihareket_id. It clears
    ''' lbluyari first, so a leftover message cannot block a successful save.
    ''' </summary>
    Sub odemeguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = "set dateformat dmy update tbl_carihareket set makbuzno=@makbuzno,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,vadetarihi=@vadetarihi,cariislemturu_id=@cariislemturu_id,cari_id=@cari_id,tutar=@tutar,odenentutar=@odenentutar,geneltutar=@geneltutar,aciklama=@aciklama where carihareket_id=@carihareket_id "
            cmd.Parameters.Add("@carihareket_id", SqlDbType.Int).Value = txt_int_carihareket_id.Text
            cmd.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
            cmd.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
            cmd.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
            cmd.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
            cmd.Parameters.Add("@cariislemturu_id", SqlDbType.Int).Value = ddl_int_cariislemturu_id.SelectedValue
            cmd.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            cmd.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
            cmd.Parameters.Add("@odenentutar", SqlDbType.Float).Value = txt_mny_odenentutar.Text
            ' odenentutar is the whole amount paid so far, so the balance is worked out as on
            ' insert: tutar 500 with odenentutar 200 saves 300, however often it is saved.
            txt_mny_geneltutar.Text = txt_mny_tutar.Text - txt_mny_odenentutar.Text
            cmd.Parameters.Add("@geneltutar", SqlDbType.Float).Value = txt_mny_geneltutar.Text
            cmd.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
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
    ''' Runs on Load, so both combos hold their lists before a grid row or a save uses them.
    ''' </summary>
    Sub doldur()
        opr1.combo_doldur(ddl_int_cariislemturu_id, operator1.combotip.cariislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
    End Sub
    Private Sub frmhrkodeme_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub

    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles SelectReceiptDateButton.Click
        frmtarihsaat.secim.Text = "cariborcmakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Takes the numeric maximum of makbuzno over type-2 movements and adds one, for example 41
    ''' gives 42. When there are none, MAX is NULL and its empty text gives 1. A makbuzno that
    ''' CONVERT cannot read as int makes the query fail, and the message is shown instead.
    ''' </summary>
    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles ReceiptNoButton.Click
        Dim sayı As Integer = 0
        Try
            Dim sql As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_carihareket where cariislemturu_id=2"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr("makbuzno").ToString) Then
                sayı += 1
            Else
                For Each dr As DataRow In dt.Rows
                    sayı = CInt(dr("makbuzno")) + 1
                Next
            End If
            txt_nva_makbuzno.Text = sayı
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Show is not modal, so the three account boxes are cleared at once, before anything is chosen
    ''' in the list form.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "cariborcliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub

    ''' <summary>
    ''' CInt runs before the value is joined into the SQL, so only an integer reaches the query
    ''' text. Empty or non-numeric text, or an id with no row in view_cari, throws at CInt or
    ''' Rows(0). That exception is swallowed, and the code and name boxes keep their previous text.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            Dim sql As String
            sql = "select * from view_cari where cari_id=" & CInt(txt_int_cari_id.Text)
            dtcari = vtb.oku_tabloya(sql)
            drcari = dtcari.Rows(0)
            If drcari("cari_id") IsNot Nothing Then
                For Each drcari In dtcari.Rows
                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the single matching movement in the grid. If conversion or the read fails, the error
    ''' is swallowed and the grid keeps its earlier rows.
    ''' </summary>
    Private Sub txt_int_kasahareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_carihareket_id.TextChanged
        Try
            Dim sql As String
            sql = "set dateformat dmy select carihareket_id,makbuzno,makbuztarihi,vadetarihi,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar,geneltutar,aciklama  from view_carihareket where carihareket_id=" & CInt(txt_int_carihareket_id.Text)
            dgv_tbl_kasaislem.DataSource = vtb.oku_tabloya(sql)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' lbluyari is cleared at the start of both save paths and set only on failure, so any text
    ''' left in it means the save failed and the form stays open. On success the list form reloads
    ''' its rows through kasaislemgoster before it is shown.
    ''' </summary>
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        odemekaydet()
        If lbluyari.Text <> "" Then Exit Sub
        Me.Close()
        frmlstcariislem.kasaislemgoster()
        frmlstcariislem.Show()
    End Sub
    ''' <summary>
    ''' Reads the whole record again rather than the grid cells, because the grid's query lacks
    ''' makbuzsaati and hareket_id.
    ''' </summary>
    Private Sub dgv_tbl_kasaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_kasaislem.CellClick
        Try
            Dim carihareket_id As Integer
            Dim sql As String
            carihareket_id = dgv_tbl_kasaislem.CurrentRow.Cells("carihareket_id").Value
            sql = "set dateformat dmy select carihareket_id,makbuzno,makbuztarihi,makbuzsaati,vadetarihi,cariislemturu,cariislemturu_id,hareket_id,cari_id,tutar,odenentutar,geneltutar,aciklama from view_carihareket where carihareket_id=" & carihareket_id
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each dr As DataRow In dt.Rows
                ' Setting the account id fires txt_int_cari_id_TextChanged, which fills the
                ' account code and name from view_cari.
                txt_int_cari_id.Text = dr("cari_id").ToString
                ' A NULL in a later column without ToString throws, which leaves the remaining
                ' fields unfilled. cari_id, makbuzno, makbuzsaati and aciklama go through
                ' ToString, so NULL becomes empty text.
                txt_nva_makbuzno.Text = dr("makbuzno").ToString
                msk_dat_makbuztarihi.Text = dr("makbuztarihi")
                vtb.tarihduzelt(msk_dat_makbuztarihi)
                msk_dat_makbuzsaati.Text = dr("makbuzsaati").ToString
                msk_dat_vadetarihi.Text = dr("vadetarihi")
                vtb.tarihduzelt(msk_dat_vadetarihi)
                ' Assigning the stored id selects the matching combo item, so both combos must
                ' already be filled by doldur.
                ddl_int_cariislemturu_id.SelectedValue = dr("cariislemturu_id")
                ddl_int_hareket_id.SelectedValue = dr("hareket_id")
                txt_mny_tutar.Text = dr("tutar")
                txt_mny_odenentutar.Text = dr("odenentutar")
                txt_mny_geneltutar.Text = dr("geneltutar")
                txt_nva_aciklama.Text = dr("aciklama").ToString
            Next
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
End Class
