Imports System.Data.SqlClient
Public Class rpstoksayim
    Dim opr1 As New operator1

    Dim vtb As New veritabani

    Dim dt As DataTable
    Dim dtmalzeme As DataTable
    Dim dtmalzemehareketdetay As DataTable
    Dim dtcari As DataTable
    Dim dtfisdetay As DataTable
    Dim dtfaturabaslik As DataTable

    Dim dr As DataRow
    Dim drmalzeme As DataRow
    Dim drstokfisdetay As DataRow
    Dim drstokfisbaslik As DataRow
    Dim drcari As DataRow
    Dim drhareket As DataRow
    Dim drmalzemehareket As DataRow
    Dim drmalzemehareketdetay As DataRow
    Dim drfisdetay As DataRow
    Dim drfaturabaslik As DataRow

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
    Private a As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As Date
    ''' <summary>
    ''' Fills the warehouse combo through operator1.combo_doldur; the form's Load handler calls it,
    ''' so the depot list is ready before any search.
    ''' </summary>
    Public Sub doldur()
        opr1.combo_doldur(ddl_int_depo_id, operator1.combotip.Warehouse, 0, 0)

    End Sub
    ''' <summary>
    ''' Clears both filters so the next sorgula call adds no conditions and returns every row of the
    ''' view.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        ddl_int_depo_id.SelectedValue = 0
        txt_nva_stokadi.Text = ""

    End Sub
    ''' <summary>
    ''' Builds the stock-count query into the shared sql field and returns it, with each filter
    ''' appended after "where 1=1" so every condition can begin with "and"; for the name "ab" it
    ''' adds "and stokadi like '%ab%'".
    ''' </summary>
    Function sorgula()
        Try
            sql = ""
            Dim str As String
            str = "%"
            If ddl_int_depo_id.Text <> "" Then
                ' Matches depocikis against the combo's displayed text, not its SelectedValue, and
                ' doubles single quotes so they stay inside the literal.
                sql = sql & " and depocikis = '" & ddl_int_depo_id.Text.Replace("'", "''") & "'"
            End If
            If txt_nva_stokadi.Text <> "" Then sql = sql & " and stokadi like '" & str & txt_nva_stokadi.Text.Replace("'", "''") & str & "'"

            ' "set dateformat dmy" runs in the same batch, and distinct drops repeated rows from
            ' the view.
            sql = "set dateformat dmy select distinct  stokgrubu,stokkodu,stokadi,birim,giris,cikis,kalan from view_fisfaturaiadeirsaliyestokhareket where 1=1" & sql
            Return sql
        Catch ex As Exception

        End Try

    End Function


    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click

        ' sorgula runs first, so the grid shows only rows that match the current filters.
        dt = vtb.oku_tabloya(sorgula)
        dgv_view_stokhareket.DataSource = dt


        ' This totals query takes no filters, so the labels sum all of view_stokdurumu whatever
        ' depot or name is chosen.
        sql = "set dateformat dmy select sum(giris) as toplamgiren,sum(cikis) as toplamcikan,sum(kalan) as toplamkalan from view_stokdurumu where 1=1 "
        ' An aggregate with no GROUP BY always yields one row, NULL when no rows match, so Rows(0)
        ' exists; the IsDBNull checks then leave each label's previous text.
        dr = vtb.oku_tabloya(sql).Rows(0)
        If Not IsDBNull(dr("toplamgiren")) Then lbltopgiren.Text = dr("toplamgiren")
        If Not IsDBNull(dr("toplamcikan")) Then lbltopcikan.Text = dr("toplamcikan")
        If Not IsDBNull(dr("toplamkalan")) Then lbltopkalan.Text = dr("toplamkalan")
    End Sub
    ''' <summary>
    ''' Resets the shared sql field to an empty string and returns it.
    ''' </summary>
    Function depotarihsql()
        sql = ""
        Return sql

    End Function
    ''' <summary>
    ''' Puts the query result in a DataSet, fills it again through an adapter, and opens the
    ''' FastReport designer on it; any error is shown in a message box.
    ''' </summary>
    Public Sub tasarla()
        Try
            dt = vtb.oku_tabloya(sorgula)
            Dim da As SqlDataAdapter = New SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim ds As DataSet = New DataSet()
            ds.Tables.Add(dt)
            da.Fill(ds)
            Dim report As FastReport.Report = New FastReport.Report()
            report.RegisterData(ds)
            report.Design(True)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub rpstokdurum_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub

    Private Sub btnilktarihsec_Click(sender As Object, e As EventArgs)
        ' Sets secim to a key before showing frmtarihsaat modally.
        frmtarihsaat.secim.Text = "stoksayimraporilktarih"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs)
        frmtarihsaat.secim.Text = "stoksayimraporsontarih"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim da As SqlDataAdapter = New SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim ds As DataSet = New DataSet()
            da.Fill(ds)

            Dim report As FastReport.Report = New FastReport.Report()

            ' The layout comes from a fixed path; if the file is missing, Load throws and the
            ' Catch shows the message.
            report.Load("c:\data\raporlar\stoksayimraporu.frx")
            report.RegisterData(ds)

            report.AutoFillDataSet = True
            report.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles Button2.Click
        tasarla()
    End Sub
End Class
