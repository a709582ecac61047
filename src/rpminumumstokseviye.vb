''' <summary>
''' Lets the user list stock rows from the stock-status view, optionally narrowed by part of a stock
''' name, and either show them in a grid or pass them to a FastReport report. Each path (grid
''' search, report preview and report designer) calls sorgula to build the same SQL text, so the
''' grid and both reports always see the same filter.
''' </summary>
Public Class rpminumumstokseviye
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    Dim dt As DataTable
    Dim dtmalzeme, dtmalzemehareketdetay, dtcari, dtfisdetay, dtfaturabaslik As DataTable
    Dim dr As DataRow
    Dim drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay, drfisdetay, drfaturabaslik As DataRow
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    Dim taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, ddl_deg, faturano, birimfiyati, tutari, toplamtutar As Integer
    Dim sayac As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As DateTime


    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click

        ' Clearing the name box removes the filter, so the next search or report returns every
        ' row.
        txt_nva_stokadi.Text = ""


    End Sub

    Function sorgula()
        Try
            sql = ""
            Dim str As String = "%"

            ' The name is wrapped in % on both sides, so it matches anywhere in stokadi, and
            ' single quotes are doubled, so O'Neil becomes O''Neil inside the literal.
            If txt_nva_stokadi.Text <> "" Then sql = (" and stokadi like '" & str & txt_nva_stokadi.Text.Replace("'", "''") & str & "'")
            ' Starting with "where 1=1" lets the optional " and ..." clause be appended without
            ' checking whether any condition comes first.
            sql = "select stokgrubu,stokkodu,stokadi,birim,giris,cikis,minumumseviye,kalan,fark from view_stokdurumu where 1=1 " & sql
            Return sql
        Catch ex As Exception

        End Try
    End Function


    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        dt = vtb.oku_tabloya(sorgula)
        dgv_view_stokhareket.DataSource = dt
    End Sub


    Sub tasarla()
        Try
            ' The query is run again here rather than reusing the grid's table, so the report
            ' reflects the current text box even if Ara was not pressed.
            Dim da As New SqlClient.SqlDataAdapter(sorgula, vtb.CreateConnection())
            Dim ds As New DataSet
            da.Fill(ds)

            Dim rapor As New FastReport.Report

            rapor.RegisterData(ds)
            rapor.Design(True)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim da As New SqlClient.SqlDataAdapter(sorgula, vtb.CreateConnection())
            Dim ds As New DataSet
            da.Fill(ds)

            Dim rapor As New FastReport.Report

            ' The template comes from a fixed path; a missing file throws, and the catch shows the
            ' message instead of a report.
            rapor.Load("c:\data\raporlar\minumumstokraporu.frx")

            rapor.RegisterData(ds)

            rapor.AutoFillDataSet = True

            rapor.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles Button1.Click
        tasarla()
    End Sub

End Class
