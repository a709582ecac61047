Public Class frmlstdepoliste
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    Dim id As Integer
    Dim dr As DataRow
    Dim vtb As New veritabani
    Dim dt As DataTable
    Dim uyari As String
    Dim sql As String
    Dim sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"
    ''' <summary>
    ''' Loads every row of view_depo into the grid, and on failure shows the exception message
    ''' instead of throwing.
    ''' </summary>
    Sub doldur()
        Try
            ' The local sql and dt hide the fields of the same names, so this call leaves the
            ' form-level dt unchanged.
            Dim sql As String = "select * from view_depo"
            Dim dt As DataTable = vtb.oku_tabloya(sql)
            dgv_tbl_depoliste.DataSource = dt
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub frmlststokgirisliste_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            doldur()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            sql = ""
            Dim wildcard As String = "%"
            ' Doubling single quotes keeps the typed text inside the SQL literal, so O'Neil
            ' becomes O''Neil.
            Dim aranan As String = txtara.Text.Replace("'", "''")
            ' Prefix match on depoadi or depokodu, so "AB" matches "ABC"; empty text gives '%',
            ' which matches all non-null values.
            sql = "select * from view_depo where depoadi like '" & aranan + wildcard + "' or  depokodu like '" & aranan + wildcard + "' "
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_depoliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Also handles MyBase.Load, so doldur runs here as well as in the handler above.
    ''' </summary>
    Private Sub frmlstdepoliste_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub
End Class
