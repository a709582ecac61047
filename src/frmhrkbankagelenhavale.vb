' Loads, edits and saves one tbl_bankahesaphareket row, reading back through view_bankahareket. An
' id typed into txt_int_bankahesaphareket_id binds the grid to that row, and clicking the grid
' copies its columns into the edit controls. Changing the hesap or cari id text runs a lookup that
' fills the matching name boxes. Saving inserts when the id box is empty and updates otherwise.
' Both paths report failures only through lbluyari, which btnkaydet_Click checks before closing
' the form.
Imports System.Data.SqlClient
Public Class frmhrkbankagelenhavale
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    ''' <summary>
    ''' Shared by the grid click, the hesap lookup and makbuznoolustur, and overwritten by each of
    ''' them; the cari lookup uses dtcari and drcari instead.
    ''' </summary>
    Dim dt As DataTable
    Dim dtcari As DataTable
    Dim dr As DataRow
    Dim drcari As DataRow
    Private Sub dgv_tbl_bankaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_bankaislem.CellClick
        Try
            ' Requeries the view by the clicked row's id because the grid query leaves out
            ' makbuzsaati and hareket_id; with no rows, Rows(0) throws and the controls keep their
            ' old values.
            Dim secmenoid As Integer = dgv_tbl_bankaislem.CurrentRow.Cells("bankahareket_id").Value
            Dim sql As String
            sql = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu,bankaislemturu_id,cari_id,cariadi,hareket_id,gonderenhesap_id,tutar,aciklama from view_bankahareket where bankahareket_id=" & secmenoid
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' For Each reads dt.Rows once, so the loop keeps walking this table even though
            ' setting txt_int_hesap_id below fires its TextChanged lookup, which reassigns dt and
            ' dr.
            For Each satir As DataRow In dt.Rows
                txt_int_hesap_id.Text = satir("gonderenhesap_id").ToString
                txt_nva_makbuzno.Text = satir("makbuzno").ToString
                msk_dat_makbuztarihi.Text = satir("makbuztarihi")
                msk_dat_makbuzsaati.Text = satir("makbuzsaati").ToString
                ' tarihduzelt is applied to the mask control only after its text is set, the same
                ' order btnyeni_Click uses.
                vtb.tarihduzelt(msk_dat_makbuztarihi)
                ' These combo selections only match if doldur has already filled the combos during
                ' Load.
                ddl_int_bankaislemturu_id.SelectedValue = satir("bankaislemturu_id")
                ' Setting the cari id fires txt_int_cari_id_TextChanged, which fills
                ' txt_nva_cariadi from view_cari; the next line then overwrites it with the value
                ' from this row.
                txt_int_cari_id.Text = satir("cari_id")
                txt_nva_cariadi.Text = satir("cariadi")
                ddl_int_hareket_id.SelectedValue = satir("hareket_id")
                txt_mny_tutar.Text = satir("tutar")
                txt_nva_aciklama.Text = satir("aciklama").ToString
            Next
        Catch ex As Exception
        End Try

    End Sub
    Private Sub txt_int_banka_id_TextChanged(sender As Object, e As EventArgs)
        Try
            Dim sqlsorgu As String
            Dim hesapId As Integer = Integer.Parse(txt_int_hesap_id.Text)
            sqlsorgu = "select * from view_bankahesap where hesap_id=" & hesapId
            dt = vtb.oku_tabloya(sqlsorgu)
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
            ' Empty or non-numeric text, such as after btnyeni_Click clears the box, makes Parse
            ' throw, and the grid keeps its current rows.
            Dim hareketId As Integer = Integer.Parse(txt_int_bankahesaphareket_id.Text)
            Dim sorgu As String = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,bankaislemturu,gonderenhesap_id,bankaislemturu_id,cari_id,cariadi,tutar,aciklama  from view_bankahareket where bankahareket_id=" & hareketId
            dgv_tbl_bankaislem.DataSource = vtb.oku_tabloya(sorgu)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnbankakartiac_Click(sender As Object, e As EventArgs) Handles btnbankakartiac.Click
        ' Show is non-modal, so the three fields below are cleared as soon as the list form opens,
        ' not after a choice is made there.
        frmlstbankahesap.secim.Text = "gelenhavale"
        frmlstbankahesap.Show()
        txt_int_hesap_id.Text = ""
        txt_nva_bankaadi.Text = ""
        txt_nva_hesapsahibi.Text = ""
    End Sub
    Sub bankatahsilatkaydet()
        Try
            ' An empty id means the record is new and is inserted; any other text sends the save
            ' to bankatahsilatguncelle.
            If txt_int_bankahesaphareket_id.Text = "" Then
                lbluyari.Text = ""
                Dim cmdbankahesaphareketekle As New SqlCommand
                Dim i As Integer
                For i = 2 To 2
                    lbluyari.Text = ""

                    ' Each save creates its own connection, opens it only around ExecuteNonQuery,
                    ' and closes it in Finally even when the command throws.
                    cmdbankahesaphareketekle.Connection = vtb.CreateConnection()
                    cmdbankahesaphareketekle.CommandText = "set dateformat dmy insert into tbl_bankahesaphareket(makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,cari_id,gonderenhesap_id,hareket_id,tutar,aciklama) values(@makbuzno,@makbuztarihi,@makbuzsaati,@bankaislemturu_id,@cari_id,@gonderenhesap_id,@hareket_id,@tutar,@aciklama)"
                    cmdbankahesaphareketekle.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
                    ' Values are passed as text, and SqlClient converts them to the declared
                    ' SqlDbType when the command runs; text that does not convert throws, and the
                    ' message lands in lbluyari.
                    cmdbankahesaphareketekle.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
                    cmdbankahesaphareketekle.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
                    cmdbankahesaphareketekle.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = ddl_int_bankaislemturu_id.SelectedValue
                    cmdbankahesaphareketekle.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                    cmdbankahesaphareketekle.Parameters.Add("@gonderenhesap_id", SqlDbType.Int).Value = txt_int_hesap_id.Text
                    cmdbankahesaphareketekle.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                    cmdbankahesaphareketekle.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
                    cmdbankahesaphareketekle.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                    cmdbankahesaphareketekle.Connection.Open()
                    Try
                        cmdbankahesaphareketekle.ExecuteNonQuery()
                    Finally
                        cmdbankahesaphareketekle.Connection.Close()
                    End Try
                Next
            Else
                bankatahsilatguncelle()
            End If
        Catch ex As Exception
            ' btnkaydet_Click reads this message to decide that the save failed and that the form
            ' must stay open.
            lbluyari.Text = ex.Message

        End Try
    End Sub
    Sub bankatahsilatguncelle()
        Try
            ' Clearing first means a stale message, such as one left by the cari lookup, does not
            ' block closing after a successful update.
            lbluyari.Text = ""
            Dim cmdbankahesaphareketduzelt As New SqlCommand
            cmdbankahesaphareketduzelt.Connection = vtb.CreateConnection()
            cmdbankahesaphareketduzelt.CommandText = "set dateformat dmy update tbl_bankahesaphareket set makbuzno=@makbuzno,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,bankaislemturu_id=@bankaislemturu_id,cari_id=@cari_id,gonderenhesap_id=@gonderenhesap_id,hareket_id=@hareket_id,tutar=@tutar,aciklama=@aciklama where bankahareket_id=@bankahareket_id"
            cmdbankahesaphareketduzelt.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
            cmdbankahesaphareketduzelt.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
            cmdbankahesaphareketduzelt.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
            cmdbankahesaphareketduzelt.Parameters.Add("@bankaislemturu_id", SqlDbType.Int).Value = ddl_int_bankaislemturu_id.SelectedValue
            cmdbankahesaphareketduzelt.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            cmdbankahesaphareketduzelt.Parameters.Add("@gonderenhesap_id", SqlDbType.Int).Value = txt_int_hesap_id.Text
            cmdbankahesaphareketduzelt.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
            cmdbankahesaphareketduzelt.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
            cmdbankahesaphareketduzelt.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            ' The row to update is the one whose id is in the box, so that box must still hold the
            ' loaded record's id.
            cmdbankahesaphareketduzelt.Parameters.Add("@bankahareket_id", SqlDbType.Int).Value = txt_int_bankahesaphareket_id.Text
            cmdbankahesaphareketduzelt.Connection.Open()
            Try
                cmdbankahesaphareketduzelt.ExecuteNonQuery()
            Finally
                cmdbankahesaphareketduzelt.Connection.Close()
            End Try
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        ' bankatahsilatkaydet handles its own errors and writes them to lbluyari; the form stays
        ' open while a message is shown there.
        bankatahsilatkaydet()
        If lbluyari.Text <> "" Then Exit Sub
        Me.Close()
        ' The list form is refreshed through bankaislemgoster before it is shown again.
        frmlstbankahesapislemleri.bankaislemgoster()
        frmlstbankahesapislemleri.Show()
    End Sub
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        ' A new entry starts with the current date and time in the current culture's short date
        ' and long time formats.
        msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        txt_int_cari_id.Text = ""
        txt_nva_cariadi.Text = ""
        ' Clearing the id makes the next save an insert rather than an update.
        txt_int_bankahesaphareket_id.Text = ""
        txt_nva_makbuzno.Text = ""

        ' Clearing the hesap id makes its lookup fail on Parse and change nothing, so the name
        ' boxes are cleared here explicitly.
        txt_int_hesap_id.Text = ""
        txt_nva_bankaadi.Text = ""
        txt_nva_hesapsahibi.Text = ""
        txt_mny_tutar.Text = ""
        txt_nva_aciklama.Text = ""
        msk_dat_makbuztarihi.Focus()
    End Sub
    Sub doldur()
        ' Runs from Load, so both combos have items before any grid click or save sets or reads
        ' SelectedValue.
        opr1.combo_doldur(ddl_int_bankaislemturu_id, operator1.combotip.bankaislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)

    End Sub
    Private Sub frmhrktahsilat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub
    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles btnmakbuztarihsec.Click
        ' Opened modally; secim tells the picker which field it was opened for.
        frmtarihsaat.secim.Text = "gelenhavalebankamakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub
    Sub makbuznoolustur()
        Dim id As Integer = 0
        Dim sorgu As String
        Try
            ' Proposes the next number as the highest numeric makbuzno among rows with
            ' bankaislemturu_id=2, plus one. For example, a highest value of 41 gives 42, and a
            ' non-numeric makbuzno makes CONVERT fail and puts the error in lbluyari.
            sorgu = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_bankahesaphareket where bankaislemturu_id=2"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            ' MAX over no rows returns NULL, whose DBNull ToString is empty, so the first number
            ' becomes 1.
            If String.IsNullOrEmpty(dr("makbuzno").ToString) Then
                id = id + 1
            Else
                For Each satir As DataRow In dt.Rows
                    id = CInt(satir("makbuzno")) + 1
                Next
            End If
            txt_nva_makbuzno.Text = id
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles btnmakbuznoolustur.Click
        makbuznoolustur()
    End Sub
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs)
        frmlstcariliste.secim.Text = "tahsilatbankaliste"
        frmlstcariliste.Show()
    End Sub

    Private Sub btncarikartac_Click_1(sender As Object, e As EventArgs) Handles btncarikartac.Click
        ' The cari list gets its own secim value, and the cari fields are cleared so that an
        ' earlier choice does not remain.
        frmlstcariliste.secim.Text = "bankadantahsilatcariliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub

    Private Sub txt_int_hesap_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_hesap_id.TextChanged
        Try
            Dim sqlsorgu As String
            ' Empty or non-numeric text makes Parse throw, and with no matching view_bankahesap
            ' row Rows(0) throws; both are caught silently and leave the name boxes unchanged.
            Dim hesapId As Integer = Integer.Parse(txt_int_hesap_id.Text)
            sqlsorgu = "select * from view_bankahesap where hesap_id=" & hesapId
            dt = vtb.oku_tabloya(sqlsorgu)
            dr = dt.Rows(0)
            If Not dr("hesap_id") Is Nothing Then
                ' When several rows match, the last row's banka and hesapsahibi are the values
                ' left in the boxes.
                For Each dr In dt.Rows

                    txt_nva_bankaadi.Text = dr("banka")
                    txt_nva_hesapsahibi.Text = dr("hesapsahibi")
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnkasaliste_Click(sender As Object, e As EventArgs) Handles btnkasaliste.Click
        ' Returns to the list without saving; any unsaved entry is discarded when this form
        ' closes.
        frmlstbankahesapislemleri.Show()
        Me.Close()
    End Sub

    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            Dim sql As String
            ' Unlike the hesap lookup, failures here are written to lbluyari, so clearing the cari
            ' id leaves a parse message there; bankatahsilatkaydet clears lbluyari before saving,
            ' so that message alone does not stop btnkaydet_Click.
            Dim cariId As Integer = Integer.Parse(txt_int_cari_id.Text)
            sql = "select * from view_cari where cari_id=" & cariId
            dtcari = vtb.oku_tabloya(sql)
            drcari = dtcari.Rows(0)
            If Not drcari("cari_id") Is Nothing Then
                ' drcari is reused as the loop variable, so after the loop it refers to the last
                ' matching row.
                For Each drcari In dtcari.Rows
                    txt_nva_cariadi.Text = drcari("cariadi")
                Next
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString

        End Try
    End Sub
End Class
