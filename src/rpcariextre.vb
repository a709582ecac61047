Imports System.Data.SqlClient
Imports FastReport

Public Class rpcariextre

    Dim opr1 As New operator1
    Dim vtb As New veritabani
    Dim dt, dtmalzeme, dtmalzemehareketdetay, dtcari, dtfisdetay, dtfaturabaslik As DataTable
    Dim dr, drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay, drfisdetay, drfaturabaslik As DataRow
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    Dim taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, ddl_deg, faturano, birimfiyati, tutari As Integer
    Dim a As Integer = 1
    ''' <summary>
    ''' Appended after the escaped user text in the carikodu and cariadi LIKE filters, so they match
    ''' by prefix. For example, a code of "AB" becomes carikodu like 'AB%'.
    ''' </summary>
    Dim str As String = "%"
    Dim odemetarih As DateTime

    ''' <summary>
    ''' Opens the shared date/time picker with a selection key. The picker is expected to write the
    ''' chosen date back into msk_dat_ilktarih; the "cariextreraporsontarih" key does the same for
    ''' msk_dat_sontarih.
    ''' </summary>
    Private Sub btnilktarihsec_Click(sender As Object, e As EventArgs) Handles btnilktarihsec.Click
        frmtarihsaat.secim.Text = "cariextreraporilktarih"
        frmtarihsaat.Show()

    End Sub

    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "cariextreraporsontarih"
        frmtarihsaat.Show()

    End Sub

    ''' <summary>
    ''' Resets the filters. The "  .  ." value is what every query builder here reads as an empty
    ''' date mask.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        msk_dat_ilktarih.Text = "  .  ."
        msk_dat_sontarih.Text = "  .  ."
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""

    End Sub

    ''' <summary>
    ''' Builds the same two-table DataSet as btnrapor_Click and opens the FastReport designer on it,
    ''' so a report layout can be edited against the live columns.
    ''' </summary>
    Sub tasarla()
        Try
            dt = vtb.oku_tabloya(depotarihsql)
            ' The adapter runs the statement returned by sorgula. If sorgula returned Nothing, the
            ' Fill below throws and the Catch shows the message.
            Dim da As New SqlDataAdapter(sorgula, vtb.CreateConnection())
            Dim ds As New DataSet()

            ' The header table from depotarihsql is added first. Fill then appends the detail rows
            ' as a second table, so the report receives both.
            ds.Tables.Add(dt)
            da.Fill(ds)

            Dim rpr1 As New Report()
            rpr1.RegisterData(ds)
            rpr1.Design(True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the detail query for the grid and the report. If building it throws, the Catch
    ''' swallows the error and the function returns Nothing.
    ''' </summary>
    Function sorgula()
        Try
            sql = ""
            If txt_nva_carikodu.Text <> "" Then
                ' Single quotes are doubled so names containing an apostrophe stay inside the
                ' literal. For example, O'N becomes 'O''N%'.
                sql += " and carikodu like '" & Replace(txt_nva_carikodu.Text, "'", "''") & str & "'"
            End If
            If txt_nva_cariadi.Text <> "" Then
                sql += " and cariadi like '" & Replace(txt_nva_cariadi.Text, "'", "''") & str & "'"
            End If
            ' Exactly one of the four date branches applies. A lone first date matches that single
            ' day. A lone last date matches everything from 01.01.1900 up to it. Two dates give an
            ' inclusive range.
            If (msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  .") Then
                sql += " and makbuztarihi='" & msk_dat_ilktarih.Text & "' "
            End If
            If (msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  .") Then
                sql += " and makbuztarihi  between '01.01.1900' and  '" & msk_dat_sontarih.Text & "' "
            End If
            If (msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  .") Then
                sql += " and 1=1 "
            End If
            If (msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  .") Then

                sql += " and makbuztarihi>='" & msk_dat_ilktarih.Text & "' and makbuztarihi<='" & msk_dat_sontarih.Text & "'"

            End If
            ' "set dateformat dmy" makes SQL Server read the masked dd.mm.yyyy text as
            ' day-month-year. The rows come back newest first, by date and then by time.
            sql = "set dateformat dmy select " & "makbuztarihi,makbuzno,faturaislemturu,aciklama,cariadi,borc,alacak,bakiye" & " from view_carifaturaiadekasabankahareket where 1=1 " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            Return sql
        Catch ex As Exception : End Try
    End Function

    ''' <summary>
    ''' Builds the header query for the report. It filters by cari_id rather than by code or name,
    ''' and puts a readable period label in the makbuztarihi column.
    ''' </summary>
    Function depotarihsql()
        sql = ""
        If txt_int_cari_id.Text <> "" Then
            ' CLng throws on non-numeric text. This function has no Catch, so the exception
            ' reaches the calling handler.
            sql += " and cari_id = " & CLng(txt_int_cari_id.Text)
        End If
        If (msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  .") Then
            sql += " and view_carifaturaiadekasabankahareket.makbuztarihi  between '" & msk_dat_ilktarih.Text & "' and  '" & msk_dat_sontarih.Text & "'"
        End If
        If (msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  .") Then
            sql += " and view_carifaturaiadekasabankahareket.makbuztarihi='" & msk_dat_ilktarih.Text & "' "
        End If
        If (msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  .") Then
            sql += " and view_carifaturaiadekasabankahareket.makbuztarihi between '01.01.1900' and  '" & msk_dat_sontarih.Text & "'"
        End If
        ' In T-SQL, "alias = expression" in a select list names a column. makbuztarihi therefore
        ' holds the literal label, such as 'TÜM TARİHLER' when no date is set. Only the
        ' first-date-only branch returns the real column.
        If (msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  .") Then
            sql = "makbuztarihi='TÜM TARİHLER' from view_carifaturaiadekasabankahareket where 1=1 " & sql
        ElseIf (msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  .") Then
            sql = "makbuztarihi " & " from view_carifaturaiadekasabankahareket where 1=1 " & sql
        ElseIf (msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  .") Then
            ' With only a last date of 31.12.2020, the label becomes '01.01.1900 - 31.12.2020',
            ' which matches the range used in the filter above.
            sql = "makbuztarihi" & "= '01.01.1900 - " & msk_dat_sontarih.Text & "' " & " from view_carifaturaiadekasabankahareket where 1=1 " & sql
        ElseIf (msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  .") Then
            sql = "makbuztarihi" & "='" & msk_dat_ilktarih.Text & " - " & msk_dat_sontarih.Text & "'" & " from view_carifaturaiadekasabankahareket where 1=1 " & sql
        End If
        ' The prefix is added last because every branch above produces the text that follows
        ' "select cariadi,".
        sql = "set dateformat dmy select cariadi, " & sql
        Return sql

    End Function

    ''' <summary>
    ''' Fills the grid from sorgula, then rebuilds the same filters to compute the totals for the
    ''' labels.
    ''' </summary>
    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        dt = vtb.oku_tabloya(sorgula)
        ' The labels are reset first because SUM over no rows yields NULL, and the IsDBNull checks
        ' below then leave them at 0.
        lbltopborc.Text = 0
        lbltopbakiye.Text = 0
        lbltopalacak.Text = 0
        dgv_view_stokhareket.DataSource = dt
        sql = ""

        If txt_nva_carikodu.Text <> "" Then
            sql += " and carikodu like '" & Replace(txt_nva_carikodu.Text, "'", "''") & str & "'"
        End If
        If txt_nva_cariadi.Text <> "" Then
            sql += " and cariadi like '" & Replace(txt_nva_cariadi.Text, "'", "''") & str & "'"
        End If
        If (msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  .") Then
            sql += " and makbuztarihi='" & msk_dat_ilktarih.Text & "' "
        End If
        If (msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  .") Then
            sql += " and makbuztarihi  between '01.01.1900' and  '" & msk_dat_sontarih.Text & "' "
        End If
        If (msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  .") Then
            sql += " and 1=1 "

        End If
        If (msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  .") Then

            sql += " and makbuztarihi>='" & msk_dat_ilktarih.Text & "' and makbuztarihi<='" & msk_dat_sontarih.Text & "'"

        End If
        ' The totals are read from view_carifaturakasahareket, a different view from the one the
        ' grid and report use.
        sql = "set dateformat dmy select sum(borc) as toplamborc,sum(alacak) as toplamalacak,sum(bakiye) as toplambakiye from view_carifaturakasahareket where 1=1 " & sql

        ' An aggregate query without GROUP BY always returns exactly one row, so Rows(0) exists
        ' even when nothing matches.
        dr = vtb.oku_tabloya(sql).Rows(0)


        If Not IsDBNull(dr("toplambakiye")) Then
            lbltopbakiye.Text = dr("toplambakiye")
        End If
        If Not IsDBNull(dr("toplamborc")) Then
            lbltopborc.Text = dr("toplamborc")
        End If
        If Not IsDBNull(dr("toplamalacak")) Then
            lbltopalacak.Text = dr("toplamalacak")
        End If

    End Sub

    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "cariextrerapor"
        frmlstcariliste.Show()
    End Sub

    ''' <summary>
    ''' Runs whenever the id changes, including when it is set from the account list form, and fills
    ''' in that account's code and name.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Dim sql As String
        Try
            sql = "set dateformat dmy select * from view_cari where cari_id=" & CLng(txt_int_cari_id.Text)
            dtcari = vtb.oku_tabloya(sql)
            ' Rows(0) throws when no account has this id. Like a CLng failure on empty or
            ' non-numeric text, this lands in the Catch, which clears both fields.
            drcari = dtcari.Rows(0)
            If Not drcari("cari_id") Is Nothing Then
                Dim x As DataRow
                ' The loop leaves the values of the last row in the boxes. With one row per id,
                ' that is the only row.
                For Each x In dtcari.Rows
                    drcari = x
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

    ''' <summary>
    ''' Builds a header table and a detail table like tasarla, then loads the saved layout from a
    ''' fixed path and previews the report.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        dt = vtb.oku_tabloya(depotarihsql)
        Dim da As New SqlDataAdapter(sorgula, vtb.CreateConnection())
        Dim ds As New DataSet()

        ds.Tables.Add(dt)
        da.Fill(ds)

        Dim rpr1 As New Report()
        ' The .frx layout must exist at this path. Load runs outside any Try, so a missing file
        ' raises an unhandled exception.
        rpr1.Load("c:\data\raporlar\CariHesapEkstresi.frx")
        rpr1.RegisterData(ds)
        ' Lets FastReport fill the registered data sources itself when the report is prepared.
        rpr1.AutoFillDataSet = True
        rpr1.Show()

    End Sub

End Class
