' Builds a monthly stock-and-invoice summary query from the form's filter controls, then shows the
' result in a grid, a stored FastReport layout or the FastReport designer. sorgula is the one
' place the SQL is assembled, and the search, report and design paths each call it afresh, so all
' three reflect the current filters. Changing the customer or stock ID box runs a lookup that
' fills the matching code and name boxes. doldur runs on load to fill the warehouse and
' invoice-type combos that sorgula reads.
Imports System.Data.SqlClient
Imports FastReport


Public Class rpaylikalissatis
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
    Dim a As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As Date

    Private Sub pnl_tbl_malzemehareketdetay_Paint(sender As Object, e As PaintEventArgs) Handles pnl_tbl_malzemehareketdetay.Paint

    End Sub

    ''' <summary>
    ''' Fills the two combo boxes through operator1.combo_doldur, one with warehouses and one with
    ''' invoice operation types.
    ''' </summary>
    Sub doldur()
        opr1.combo_doldur(ddl_int_depo_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_faturaislemturu_id, operator1.combotip.faturaislemturu, 0, 0)
    End Sub

    Private Sub frmrpstokhareket_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            doldur()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    'Tiklamalar
    Private Sub btnilktarihsec_Click(sender As Object, e As EventArgs) Handles SelectStartDateButton.Click
        ' Puts a key naming this report's start date into the shared date-time form's secim box
        ' before showing it; the end-date button uses a different key.
        frmtarihsaat.secim.Text = "rpaylikalissatisilktarih"
        frmtarihsaat.Show()
    End Sub
    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "rpaylikalissatissontarih"
        frmtarihsaat.Show()
    End Sub
    ''' <summary>
    ''' Runs the current query into a DataSet and registers it with a blank FastReport report, then
    ''' opens the designer on it. Any failure, including a null query from sorgula, is shown in a
    ''' message box.
    ''' </summary>
    Sub tasarla()
        Try
            Dim da As New SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim ds As New DataSet
            da.Fill(ds)
            Dim rapor1 As New Report
            rapor1.RegisterData(ds)
            rapor1.Design(True)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
    ''' <summary>
    ''' Appends optional filters to a fixed SELECT and returns the text. Any exception lands in the
    ''' empty Catch, so the function then returns Nothing.
    ''' </summary>
    Function sorgula()
        Try
            sql = ""
            Dim str = "%"

            ' Turkish language makes DATENAME return Turkish month names. dmy makes the typed
            ' dates, entered as dd.mm.yyyy, parse as day-month-year.
            sql += " set  LANGUAGE Turkish SET dateformat dmy SELECT view_stok.stokkodu, view_stok.stokadi,view_fatura.faturaislemturu, DATENAME(mm, view_fatura.faturatarihi) AS Ay,SUM(view_fatura.toplammiktar) AS Adet, "
            sql += " SUM(view_fatura.geneltoplam) AS Tutar"
            sql += " FROM view_fatura LEFT OUTER JOIN"
            sql += " view_stokhareket ON view_fatura.fatura_id = view_stokhareket.fatura_id RIGHT OUTER JOIN"
            sql += " view_stok ON view_stokhareket.stok_id = view_stok.stok_id"
            ' DateDiff from base date 0 counts whole months, and adding them back gives the first
            ' day of the current month. One more month gives the first day of next month, so
            ' invoices up to the end of the current month pass.
            sql += " WHERE(view_fatura.faturatarihi < DateAdd(Month, 1, DateAdd(Month, DateDiff(Month, 0, GETDATE()), 0))) "

            ' Opens a parenthesis that the next block closes. Both test the same condition, so
            ' they always pair up, and a warehouse matches on either its outgoing or incoming
            ' side.
            If ddl_int_depo_id.Text <> "" Then
                sql = sql & " and (view_fatura.depocikis = '" & SqlText(ddl_int_depo_id.Text) & "'"
            End If

            If ddl_int_depo_id.Text <> "" Then
                sql = sql & " or view_fatura.depogiris = '" & SqlText(ddl_int_depo_id.Text) & "')"
            End If
            If ddl_int_faturaislemturu_id.Text <> "" Then
                sql = sql & " and  view_fatura.faturaislemturu = '" & SqlText(ddl_int_faturaislemturu_id.Text) & "'"
            End If
            If txt_nva_carikodu.Text <> "" Then
                ' The local str is "%", so each text filter is a prefix match: "AB" matches AB,
                ' AB1 and ABC.
                sql = sql & " and view_fatura.carikodu like '" & SqlText(txt_nva_carikodu.Text) & str & "'"
            End If
            If txt_nva_cariadi.Text <> "" Then
                sql = sql & " and view_fatura.cariadi like '" & SqlText(txt_nva_cariadi.Text) & str & "'"
            End If
            If txt_nva_stokadi.Text <> "" Then
                sql = sql & " and view_stok.stokadi like '" & SqlText(txt_nva_stokadi.Text) & str & "'"
            End If

            ' The blank mask reads "  .  .", which gives four cases. A start date alone matches
            ' that exact date. An end date alone matches from 01.01.1900 through it. Neither date
            ' adds a no-op 1=1. Both dates give an inclusive range.
            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql = sql & " and view_fatura.faturatarihi='" & msk_dat_ilktarih.Text & "' "
            End If
            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql = sql & " and view_fatura.faturatarihi  between '01.01.1900' and  '" & msk_dat_sontarih.Text & "' "
            End If
            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql = sql & " and 1=1 "
            End If
            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql = sql & " and view_fatura.faturatarihi>='" & msk_dat_ilktarih.Text & "' and view_fatura.faturatarihi<='" & msk_dat_sontarih.Text & "'"
            End If

            ' Groups by stock code, invoice type and month name. Adet and Tutar are therefore sums
            ' per stock, type and month name.
            sql = sql & " GROUP BY view_stok.stokkodu,view_fatura.faturaislemturu, view_stok.stokadi,DATENAME(mm, view_fatura.faturatarihi) "

            Return sql
        Catch ex As Exception
        End Try
    End Function
    Function depotarihsql()
        Return Nothing
    End Function
    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        ' Binds the query result straight to the grid, replacing whatever it showed.
        dt = vtb.oku_tabloya(sorgula())
        dgv_view_stokhareket.DataSource = dt
    End Sub
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        ' Opens the customer list keyed to this report.
        frmlstcariliste.secim.Text = "rpaylikalissatisrapor"
        frmlstcariliste.Show()
    End Sub
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Dim sql As String
        Try
            ' CInt turns the box text into a number before it is joined into the WHERE clause.
            sql = "set dateformat dmy select * from view_cari " &
            "where cari_id=" & CInt(txt_int_cari_id.Text)
            dtcari = vtb.oku_tabloya(sql)
            ' Rows(0) throws when no customer matches, and CInt throws on an empty box. Both
            ' clear the code and name boxes.
            drcari = dtcari.Rows(0)
            If drcari("cari_id") IsNot Nothing Then
                ' If several rows come back, the boxes end with the last row's values.
                For Each drcari In dtcari.Rows
                    txt_nva_carikodu.Text = drcari("carikodu")
                    txt_nva_cariadi.Text = drcari("cariadi")
                Next
            End If
        Catch ex As Exception
            txt_nva_carikodu.Text = ""
            txt_nva_cariadi.Text = ""
        End Try
    End Sub
    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click
        tasarla()
    End Sub

    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        Dim da As New SqlDataAdapter(sorgula(), vtb.CreateConnection())
        Dim ds As New DataSet
        da.Fill(ds)
        Dim rapor1 As New Report
        ' Loads the layout from a fixed path and registers the queried DataSet. AutoFillDataSet
        ' lets the report fill its data sources itself when shown.
        rapor1.Load("c:\data\raporlar\aylikalissatisraporu.frx")
        rapor1.RegisterData(ds)
        rapor1.AutoFillDataSet = True

        rapor1.Show()
    End Sub

    ''' <summary>
    ''' Resets every filter to its unset form. The masks go back to "  .  ." so sorgula again treats
    ''' both dates as empty.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles NewButton.Click
        txt_int_stok_id.Text = ""
        txt_nva_stokadi.Text = ""
        txt_nva_stokkodu.Text = ""
        ddl_int_depo_id.SelectedValue = 0
        ddl_int_faturaislemturu_id.SelectedValue = 0
        msk_dat_ilktarih.Text = "  .  ."
        msk_dat_sontarih.Text = "  .  ."
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
        ' Moves focus to the stock code box once the form is cleared.
        txt_nva_stokkodu.Focus()
    End Sub

    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click
        ' Opens the stock list keyed to this report.
        frmlststokgirisliste.secim.Text = "rpaylikalissatisrapor"
        frmlststokgirisliste.Show()
    End Sub

    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Dim sql As String
        Try
            ' Uses the same pattern as the customer lookup. CInt throws on an empty or non-numeric
            ' box, and Rows(0) throws when no stock matches, so in both cases the catch clears the
            ' code and name boxes.
            sql = "select * from view_stok " &
            "where stok_id=" & CInt(txt_int_stok_id.Text)
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If dr("stok_id") IsNot Nothing Then
                For Each dr In dt.Rows
                    txt_nva_stokadi.Text = dr("stokadi")
                    txt_nva_stokkodu.Text = dr("stokkodu")
                Next
            End If
        Catch ex As Exception
            txt_nva_stokkodu.Text = ""
            txt_nva_stokadi.Text = ""
        End Try
    End Sub
End Class
