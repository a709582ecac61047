' Backs a stock-status report screen that turns a warehouse choice, a partial stock name and an
' optional date range into SQL text over a stock-movement view. sorgula builds the detail query
' that fills the grid and the report; depotarihsql builds a header query whose only column carries
' the chosen date range as a label. Both write the shared class field sql and return it, so each
' call overwrites the other's text and callers use the returned string at once. The report and
' designer paths load both result sets into one DataSet and register it with FastReport.
Imports System.Data.SqlClient
Public Class rpstokdurum

    Sub doldur()
        opr1.combo_doldur(Me.ddl_int_depo_id, operator1.combotip.Warehouse, 0, 0)
    End Sub

    Private Sub NewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewButton.Click
        ' "  .  ." is the text of an empty masked date box, and every date branch below compares
        ' against exactly that string, so a reset must restore it verbatim.
        ddl_int_depo_id.SelectedValue = 0
        txt_nva_stokadi.Text = ""
        msk_dat_ilktarih.Text = "  .  ."
        msk_dat_sontarih.Text = "  .  ."
    End Sub

#Region "Sorgulama"

    Public Function sorgula()
        Try
            sql = ""
            Dim str As String = "%"

            ' The parenthesis opened here closes on the next line under the same condition, so the
            ' depocikis/depogiris OR stays grouped inside the AND chain. Doubling single quotes
            ' keeps a quote in the text from ending the literal.
            If ddl_int_depo_id.Text <> "" Then sql = sql + " and (depocikis = '" & ddl_int_depo_id.Text.Replace("'", "''") & "'"
            If ddl_int_depo_id.Text <> "" Then sql = sql + " or depogiris = '" & ddl_int_depo_id.Text.Replace("'", "''") & "')"
            ' The % on both sides makes a substring match: typing vida gives stokadi like
            ' '%vida%'.
            If txt_nva_stokadi.Text <> "" Then sql = sql + " and stokadi like '" + str + txt_nva_stokadi.Text.Replace("'", "''") + str & "'"

            ' Four date cases: start only gives an exact day, end only gives 01.01.1900 through
            ' the end, both give an inclusive range, neither adds no date filter. All are ANDed,
            ' so prepending or appending does not change the result.
            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql = sql + " and makbuztarihi='" & msk_dat_ilktarih.Text & "' "
            End If
            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql = sql + " and Makbuztarihi>='01.01.1900' and Makbuztarihi<='" & msk_dat_sontarih.Text & "'"
            End If

            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then sql = " and 1=1 " + sql
            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql = " and makbuztarihi>='" & msk_dat_ilktarih.Text & "' and makbuztarihi<='" & msk_dat_sontarih.Text & "'" + sql
            End If
            ' dateformat dmy makes the server read the dd.mm.yyyy box text day-first. "where 1=1"
            ' lets every filter start with " and".
            sql = "set dateformat dmy select distinct stokgrubu,stokkodu,stokadi,birim,giris,cikis,kalan from view_fisfaturaiadeirsaliyestokhareket where 1=1" + sql
            Return sql
        Catch

        End Try
    End Function
#End Region

#Region "Listele"
    Private Sub btnara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnara.Click

        ' Reassigns the shared dt, which the report buttons also overwrite.
        dt = vtb.oku_tabloya(sorgula())
        dgv_view_stokhareket.DataSource = dt

    End Sub
#End Region

#Region "Hızlı Rapor"
    Public Function depotarihsql()
        sql = ""
        If ddl_int_depo_id.Text <> "" Then sql = sql + " and (depocikis = '" & ddl_int_depo_id.Text.Replace("'", "''") & "'"
        If ddl_int_depo_id.Text <> "" Then sql = sql + " or depogiris = '" & ddl_int_depo_id.Text.Replace("'", "''") & "')"
        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = sql + " and view_fisfaturaiadeirsaliyestokhareket.makbuztarihi " & " between '" & msk_dat_ilktarih.Text & "' and " & " '" & msk_dat_sontarih.Text & "'"
        End If
        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = sql + " and view_fisfaturaiadeirsaliyestokhareket.makbuztarihi" & "='" & msk_dat_ilktarih.Text & "' "
        End If
        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = sql + " and view_fisfaturaiadeirsaliyestokhareket.makbuztarihi between '01.01.1900' and " & " '" & msk_dat_sontarih.Text & "'"
        End If

        ' With T-SQL "alias = expression" syntax, each case yields a makbuztarihi column. Here it
        ' holds the fixed label for all dates, one row per matching view row.
        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then sql = "makbuztarihi='TÜM TARİHLER' from view_fisfaturaiadeirsaliyestokhareket where 1=1 " + sql
        ' Start date only: the real makbuztarihi values of the matching rows are returned, not a
        ' label.
        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then sql = "makbuztarihi " + " from view_fisfaturaiadeirsaliyestokhareket where 1=1 " + sql
        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then sql = "makbuztarihi= '01.01.1900 - " & msk_dat_sontarih.Text & "'  from view_fisfaturaiadeirsaliyestokhareket where 1=1 " + sql
        ' Both dates: the label reads start - end, e.g. 01.03.2020 - 31.03.2020.
        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then sql = "makbuztarihi='" & msk_dat_ilktarih.Text & " - " & msk_dat_sontarih.Text & "' from view_fisfaturaiadeirsaliyestokhareket where 1=1 " + sql
        sql = "set dateformat dmy select  " + sql
        Return sql
    End Function


    Sub tasarla()
        Try
            dt = vtb.oku_tabloya(depotarihsql())
            ' The header rows are added to the DataSet first. Fill then adds the detail rows as
            ' another table, so the report sees both.
            Dim da As New SqlClient.SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim ds As New DataSet
            ds.Tables.Add(dt)
            da.Fill(ds)
            Dim rapor As New FastReport.Report
            rapor.RegisterData(ds)
            ' Opens the FastReport designer with the data registered, so fields from both tables
            ' can be placed.
            rapor.Design(True)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#Region "Form Yükleniyor.."
    Private Sub rpstokdurum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        doldur()
    End Sub

    Private Sub StartDateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartDateButton.Click
        ' Tags the shared picker form with a key that separates the start-date request from the
        ' end-date one before showing it.
        frmtarihsaat.secim.Text = "stokdurumraporilktarih"
        frmtarihsaat.Show()
    End Sub

    Private Sub btnsontarihsec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "stokdurumraporsontarih"
        frmtarihsaat.Show()
    End Sub

    ''' <summary>
    ''' Form-wide state: sql and dt are shared by the query builders and the buttons, so their
    ''' contents depend on the last call.
    ''' </summary>
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    Dim dt As DataTable, dtmalzeme As DataTable, dtmalzemehareketdetay As DataTable, dtcari As DataTable, dtfisdetay As DataTable, dtfaturabaslik As DataTable
    Dim dr As DataRow, drmalzeme As DataRow, drstokfisdetay As DataRow, drstokfisbaslik As DataRow, drcari As DataRow, drhareket As DataRow, drmalzemehareket As DataRow, drmalzemehareketdetay As DataRow, drfisdetay As DataRow, drfaturabaslik As DataRow
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    Dim taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, ddl_deg, faturano, birimfiyati, tutari, toplamtutar As Integer
    Dim sayac As Integer = 1, str As String = "%"
    Dim odemetarih As Date


#End Region

    Private Sub btnrapor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Try
            dt = vtb.oku_tabloya(depotarihsql())
            Dim da As New SqlClient.SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim ds As New DataSet
            ds.Tables.Add(dt)
            da.Fill(ds)
            Dim rapor As New FastReport.Report
            ' The layout is read from a fixed path, and AutoFillDataSet has the report fill its
            ' registered data when shown.
            rapor.Load("c:\data\raporlar\stokdurumraporu.frx")
            rapor.RegisterData(ds)
            rapor.AutoFillDataSet = True
            rapor.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btntasarla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        tasarla()
    End Sub

End Class
