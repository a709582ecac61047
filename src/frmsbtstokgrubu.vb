Imports System.Data.SqlClient
Public Class frmsbtstokgrubu
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    Dim dt As DataTable
    Dim id As Integer

    ''' <summary>
    ''' Resetting id to 0 leaves no group selected, so the update button does nothing until a grid
    ''' row is clicked again.
    ''' </summary>
    Sub ClearInputs()
        id = 0
        txt_nva_stokgrubkodu.Text = ""
        txt_nva_stokgrubu.Text = ""
        txt_nva_aciklama.Text = ""
        txt_nva_stokgrubkodu.Focus()
    End Sub

    ''' <summary>
    ''' The typed text gets a trailing %, so a group is listed when its code or name starts with
    ''' that text, and an empty search box lists every top-level group. Each call binds the grid to
    ''' a new DataTable.
    ''' </summary>
    Sub sorgula()
        Try
            ' Only rows without a parent (ust_id=0) are top-level groups; the placeholder row 1 stays out.
            Dim komut As New SqlCommand("select stokgrubu_id,stokgrubkodu,stokgrubu,aciklama from sbt_stokgrubu where ust_id=0 and stokgrubu_id<>1 and (stokgrubkodu like @ara or stokgrubu like @ara)", vtb.CreateConnection)
            komut.Parameters.Add("@ara", SqlDbType.NVarChar).Value = txtara.Text & "%"
            dt = New DataTable
            Dim da As New SqlDataAdapter(komut)
            da.Fill(dt)
            dgv_sbt_stokgrubu.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Every statement gets the same four parameters and uses only the ones it names. A failed
    ''' statement throws before the inputs are cleared, so the caller's Catch shows the message and
    ''' the fields keep what the user typed.
    ''' </summary>
    Sub kaydet(sql As String)
        Dim komut As New SqlCommand(sql, vtb.CreateConnection)
        komut.Parameters.Add("@stokgrubu_id", SqlDbType.Int).Value = id
        komut.Parameters.Add("@stokgrubkodu", SqlDbType.NVarChar).Value = txt_nva_stokgrubkodu.Text
        komut.Parameters.Add("@stokgrubu", SqlDbType.NVarChar).Value = txt_nva_stokgrubu.Text
        komut.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
        komut.Connection.Open()
        komut.ExecuteNonQuery()
        komut.Connection.Close()
        ClearInputs()
        sorgula()
        lbluyari.Text = ""
        ' The group combos of the stock card and the subgroup screen are refilled, as the subgroup screen does for its own.
        opr1.combo_doldur(frmtblmalzemekayit.ddl_int_stokgrubu_id, operator1.combotip.stokgrubu, 0, 0)
        opr1.combo_doldur(frmsbtstokaltgrubu.ddl_int_stokgrubu_id, operator1.combotip.stokgrubu, 0, 0)
    End Sub

    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        Try
            ' ust_id is written as 0, which makes the new group top-level so that sorgula lists
            ' it.
            kaydet("insert into sbt_stokgrubu(ust_id,stokgrubkodu,stokgrubu,aciklama) values(0,@stokgrubkodu,@stokgrubu,@aciklama)")
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click
        Try
            ' An id of 0 means no grid row has been picked since the inputs were last cleared.
            If id = 0 Then Exit Sub
            kaydet("update sbt_stokgrubu set stokgrubkodu=@stokgrubkodu,stokgrubu=@stokgrubu,aciklama=@aciklama where stokgrubu_id=@stokgrubu_id")
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        Try
            ' The group to delete is taken from the highlighted grid row, not from the input
            ' fields, so the id is overwritten here before the usage check.
            id = dgv_sbt_stokgrubu.CurrentRow.Cells("stokgrubu_id").Value
            ' A group that a stock card uses is never deleted.
            Dim komut As New SqlCommand("select count(*) from tbl_stok where stokgrubu_id=@stokgrubu_id", vtb.CreateConnection)
            komut.Parameters.Add("@stokgrubu_id", SqlDbType.Int).Value = id
            komut.Connection.Open()
            ' count(*) returns the number of stock cards that point at this group.
            Dim kullanilan As Integer = komut.ExecuteScalar()
            komut.Connection.Close()
            If kullanilan > 0 Then
                lbluyari.Text = "Stok Kartında İşlem Görmüş"
            Else
                kaydet("delete from sbt_stokgrubu where stokgrubu_id=@stokgrubu_id")
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        ClearInputs()
        lbluyari.Text = ""
    End Sub

    ''' <summary>
    ''' The handler also runs on TextChanged, so the list is filtered again with each keystroke.
    ''' </summary>
    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click, txtara.TextChanged
        sorgula()
    End Sub

    Private Sub frmsbtstokgrubu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        sorgula()
        ' ClearInputs runs after the list is filled and puts the focus on the group code box.
        ClearInputs()
        lbluyari.Text = ""
    End Sub

    ''' <summary>
    ''' Clicking a row loads its id and fields for editing. ToString turns a NULL description into
    ''' an empty string. Any error is ignored and leaves the fields unchanged.
    ''' </summary>
    Private Sub dgv_sbt_stokgrubu_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_sbt_stokgrubu.CellClick
        Try
            Dim dr As DataGridViewRow = dgv_sbt_stokgrubu.CurrentRow
            id = dr.Cells("stokgrubu_id").Value
            txt_nva_stokgrubkodu.Text = dr.Cells("stokgrubkodu").Value.ToString
            txt_nva_stokgrubu.Text = dr.Cells("stokgrubu").Value.ToString
            txt_nva_aciklama.Text = dr.Cells("aciklama").Value.ToString
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The key press and the next box, the name box, are handed to vtb.altagecir.
    ''' </summary>
    Private Sub txt_nva_stokgrubkodu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_stokgrubkodu.KeyPress
        vtb.altagecir(txt_nva_stokgrubu, e)
    End Sub

    ''' <summary>
    ''' The key press and the next box, the description box, are handed to vtb.altagecir.
    ''' </summary>
    Private Sub txt_nva_stokgrubu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_stokgrubu.KeyPress
        vtb.altagecir(txt_nva_aciklama, e)
    End Sub
End Class
