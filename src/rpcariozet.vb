' Builds a per-customer summary of cash, account and bank movements for an optional date range
' taken from two masked date boxes, and shows it in a grid or a FastReport report. An empty box
' holds only its mask literal "  .  .", and each query builder branches on which of the two boxes
' are filled. sorgula produces the grouped summary query. depotarihsql produces a one-row query
' carrying a range label. Both builders write into the shared sql field, so each result must be
' used before the other builder runs.
Imports System.Data.SqlClient

Public Class rpcariozet

    Dim opr1 As New operator1
    Dim vtb As New veritabani
    Dim dt, dtmalzeme, dtmalzemehareketdetay, dtcari As DataTable
    Dim dtfisdetay, dtfaturabaslik As DataTable
    Dim dr, drmalzeme As DataRow
    Dim drstokfisdetay, drstokfisbaslik As DataRow
    Dim drcari, drhareket, drmalzemehareket, drmalzemehareketdetay As DataRow
    Dim drfisdetay, drfaturabaslik As DataRow
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    Dim taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid As Integer
    Dim malzemehareketdetayid As Integer
    Dim ddl_deg As Integer
    Dim faturano As Integer
    Dim birimfiyati, tutari As Integer
    Dim a As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As Date
    Sub doldur()


    End Sub
    Private Sub frmrpstokhareket_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            doldur()
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Passes a tag through the picker form's secim field before showing it, so the picker knows
    ''' which date box it is serving; the end-date button uses a different tag.
    ''' </summary>
    Private Sub btnilktarihsec_Click(sender As Object, e As EventArgs) Handles btnilktarihsec.Click

        frmtarihsaat.secim.Text = "cariozetraporilktarih"

        frmtarihsaat.Show()
    End Sub

    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "cariozetraporsontarih"

        frmtarihsaat.Show()

    End Sub

    ''' <summary>
    ''' Returns both boxes to the mask literal, which every query builder reads as "no date chosen".
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        msk_dat_ilktarih.Text = "  .  ."
        msk_dat_sontarih.Text = "  .  ."
    End Sub
    ''' <summary>
    ''' Registers the label table and the summary query's result in one DataSet and opens the report
    ''' designer on them.
    ''' </summary>
    Sub tasarla()
        Try
            ' This runs before sorgula is called below, because both builders reuse the sql field.
            dt = vtb.oku_tabloya(depotarihsql)
            Dim da As New SqlDataAdapter(sorgula, vtb.CreateConnection())
            Dim ds As New DataSet
            ds.Tables.Add(dt)
            da.Fill(ds)
            Dim rapor As New FastReport.Report
            rapor.RegisterData(ds)
            rapor.Design()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the summary SQL text for the current date boxes, or Nothing if building it throws.
    ''' </summary>
    Function sorgula()
        Try
            sql = ""

            sql = sql & "set dateformat dmy " &
                  "select view_cari.cari_id,view_cari.carikodu, view_cari.cariadi, SUM(view_carikasahareket.alacak) AS alacak, SUM(view_carikasahareket.borc) AS borc, SUM(view_caricarihareket.alacak) AS tahsilat, "
            sql = sql & " SUM(view_caricarihareket.borc) AS odeme,  SUM(view_caribankahareket.borc) AS bankayaodeme, SUM(view_caribankahareket.alacak) AS bankadantahsilat, SUM(view_caribankahareket.alacak) "
            ' Balance is total receipts minus total payments across the three views; for example,
            ' bank 100 in and 30 out, account 50 in and 20 out, and cash 10 in and 5 out give 70 +
            ' 30 + 5 = 105.
            sql = sql & "- SUM(view_caribankahareket.borc) + SUM(view_caricarihareket.alacak) - SUM(view_caricarihareket.borc) + SUM(view_carikasahareket.alacak) - SUM(view_carikasahareket.borc) AS bakiye"
            ' The date condition is appended straight after the last join, so it extends that
            ' join's ON clause.
            sql = sql & " From view_cari LEFT OUTER Join " &
                " view_caricarihareket ON view_cari.cari_id = view_caricarihareket.cari_id LEFT OUTER Join " &
                        " view_caribankahareket ON dbo.view_cari.cari_id = view_caribankahareket.cari_id LEFT OUTER Join " &
                       " view_carikasahareket ON view_cari.cari_id = view_carikasahareket.cari_id "

            ' Exactly one of the four mask combinations matches: start date only matches that
            ' single day, end date only runs from the fixed lower bound up to it, neither adds a
            ' no-op condition, and both give an inclusive range.
            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql = sql & " and makbuztarihi='" & msk_dat_ilktarih.Text & "' "
            End If

            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql = sql & " and makbuztarihi  between '01.01.1900' and  '" & msk_dat_sontarih.Text & "' "
            End If
            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then

                sql = sql & " and 1=1 "
            End If

            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql = sql & " and makbuztarihi>='" & msk_dat_ilktarih.Text & "' and makbuztarihi<='" & msk_dat_sontarih.Text & "'"
            End If
            ' One output row per customer, keyed by id, code and name.
            sql = sql & " GROUP BY view_cari.cari_id, view_cari.carikodu, view_cari.cariadi"

            Return sql

        Catch ex As Exception
        End Try


    End Function
    ''' <summary>
    ''' Builds a query whose makbuztarihi column describes the chosen range, for the report header.
    ''' </summary>
    Function depotarihsql()
        sql = ""
        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = sql & " and view_carifaturaiadekasabankahareket.makbuztarihi  between '" & msk_dat_ilktarih.Text & "' and  '" & msk_dat_sontarih.Text & "'"
        End If
        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = sql & " and view_carifaturaiadekasabankahareket.makbuztarihi='" & msk_dat_ilktarih.Text & "' "
        End If
        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = sql & " and view_carifaturaiadekasabankahareket.makbuztarihi between '01.01.1900' and  '" & msk_dat_sontarih.Text & "'"
        End If
        ' With no dates the column is the literal 'TÜM TARİHLER'. With only an end date D it is
        ' the fixed lower bound, a hyphen and D. With both dates it is "first - last". With only a
        ' start date the real column is returned, filtered to that day.
        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = "makbuztarihi='TÜM TARİHLER' " &
                "from view_carifaturaiadekasabankahareket where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = "makbuztarihi " &
                " from view_carifaturaiadekasabankahareket where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = "makbuztarihi= '01.01.1900 - " & msk_dat_sontarih.Text & "' " &
                " from view_carifaturaiadekasabankahareket where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = "makbuztarihi='" & msk_dat_ilktarih.Text & " - " & msk_dat_sontarih.Text & "' " &
            "from view_carifaturaiadekasabankahareket where 1=1 " & sql

        End If
        ' "set dateformat dmy" makes SQL Server read the mask text in day.month.year order.
        sql = "set dateformat dmy " &
                "select " & sql
        Return sql
    End Function

    ''' <summary>
    ''' Shows the summary rows in the grid without the range label.
    ''' </summary>
    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        dt = vtb.oku_tabloya(sorgula)
        dgv_view_stokhareket.DataSource = dt
    End Sub

    Private Sub btncarikartac_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click


        ' The label table is fetched first, and the adapter then adds the summary result as a
        ' second table of the same DataSet.
        dt = vtb.oku_tabloya(depotarihsql)
        Dim da As New SqlDataAdapter(sorgula, vtb.CreateConnection())
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        da.Fill(ds)
        Dim rapor As New FastReport.Report
        ' Loads the layout from a fixed path, binds both tables and lets the report fill them
        ' itself.
        rapor.Load("c:\data\raporlar\cariozetraporu.frx")
        rapor.RegisterData(ds)
        rapor.AutoFillDataSet = True

        rapor.Show()
        ' The adapter and its connection are released after the report is shown.
        da.SelectCommand.Connection.Dispose()
        da.Dispose()

    End Sub

    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click
        tasarla()

    End Sub
End Class
