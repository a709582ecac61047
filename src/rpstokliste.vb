''' <summary>
''' Lists stock rows from view_stokliste, optionally filtered by a name fragment typed into
''' txt_nva_stokadi. sorgula builds the SQL text from the current box contents, and every action
''' calls it again, so the grid, the report and the designer all use the same filter. The search
''' button loads the rows into the grid through vtb.oku_tabloya. The report and design buttons fill
''' a DataSet with the query and pass it to FastReport, either showing a saved layout or opening the
''' designer.
''' </summary>
Public Class rpstokliste
    Dim opr1 As New operator1
    Dim vtb As New veritabani

    Private dt As DataTable
    Private dtmalzeme, dtmalzemehareketdetay, dtcari, dtfisdetay, dtfaturabaslik As DataTable

    Private dr As DataRow
    Private drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay, drfisdetay, drfaturabaslik As DataRow
    Private girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    Private taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, ddl_deg, faturano As Integer

    Dim birimfiyati, tutari, toplamtutar As Integer
    Private odemetarih As DateTime

    Dim A As Integer = 1
    Dim Str As String = "%"

    Private Sub btnyeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnyeni.Click
        ' Clearing the box means the next search, report or design returns every row, since
        ' sorgula then adds no filter.
        txt_nva_stokadi.Text = ""
    End Sub

    Sub doldur()


    End Sub
    Public Function sorgula()
        Try
            ' sql is a class field, so it is reset here; otherwise an empty box would reuse the
            ' previous call's filter.
            sql = ""
            Dim py As String = "%"
            If txt_nva_stokadi.Text <> "" Then
                ' Doubling quotes keeps a name like O'Neil inside the literal; with "kal" the
                ' clause becomes stokadi like '%kal%', matching anywhere in the name.
                sql = " and stokadi like '" & py & txt_nva_stokadi.Text.Replace("'", "''") & py & "'"
            End If
            ' "where 1=1" lets the optional " and ..." clause be appended without checking whether
            ' a where already exists.
            sql = "select * from view_stokliste where 1=1 " & sql
            Return (sql)
        Catch ex As Exception
        End Try
    End Function

    Private Sub btnara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnara.Click
        dt = vtb.oku_tabloya(sorgula)
        dgv_view_stokhareket.DataSource = dt
    End Sub

    Public Sub tasarla()
        Dim dts As DataSet
        Try
            Dim da As New SqlClient.SqlDataAdapter(sorgula, vtb.CreateConnection())
            dts = New DataSet
            da.Fill(dts)
            Dim rp As New FastReport.Report
            ' The filled DataSet's tables become the report's data sources; Design(True) opens the
            ' FastReport designer modally.
            rp.RegisterData(dts)
            rp.Design(True)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub rpstokdurum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        doldur()
    End Sub

    Private Sub btnrapor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dts As DataSet
        Try
            Dim da As New SqlClient.SqlDataAdapter(sorgula, vtb.CreateConnection())
            dts = New DataSet
            da.Fill(dts)
            Dim rp As New FastReport.Report
            rp.Load("c:\data\raporlar\stoklistesi.frx")
            rp.RegisterData(dts)
            rp.AutoFillDataSet = True
            rp.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btntasarla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        tasarla()
    End Sub


End Class
