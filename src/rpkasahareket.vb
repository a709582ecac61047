Imports System.Data.Common
Imports System.Data.SqlClient
Public Class rpkasahareket
    ''' <summary>
    ''' Field holding the shared operator1 helper; the Load handler uses it to fill the cash-account
    ''' drop-down.
    ''' </summary>
    Private opr1 As New operator1()
    Dim ddl_deg, id As Integer
    Dim dr As DataRow
    Dim vtb As New veritabani()
    Dim dt As DataTable
    Dim uyari As String
    ''' <summary>
    ''' sql is shared by every query builder below, and each one overwrites it. When two builders
    ''' run back to back, only their return values can be relied on, not the field.
    ''' </summary>
    Dim sql, sr As String
    Private sqlkriter As String = ""
    ''' <summary>
    ''' Wildcard added after the account code and account name in btnara_Click, so those filters
    ''' match by prefix. For example, "AB" becomes like 'AB%'.
    ''' </summary>
    Dim Str As String = "%"

    ''' <summary>
    ''' Fills the cash-account list first, then shows every movement with no filter, newest first.
    ''' </summary>
    Private Sub rpkasahareket_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            opr1.combo_doldur(Me.ddl_int_kasa_id, operator1.combotip.CashAccount, 0, 0)
            Call kasaislemgoster()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the grid from view_kasahareket for the chosen cash account, matched by its display
    ''' name. When no account is chosen, all rows are shown.
    ''' </summary>
    Private Sub ddl_int_kasa_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_kasa_id.SelectedIndexChanged
        Try
            sql = ""
            If ddl_int_kasa_id.Text <> "" Then
                ' Single quotes are doubled so that a name containing an apostrophe stays inside
                ' the SQL string literal.
                sql = " and kasaadi='" & ddl_int_kasa_id.Text.Replace("'", "''") & "'"
            End If
            sql = "select kasahareket_id,makbuztarihi,makbuzsaati,makbuzno,kasaislemturu,kasaadi,cariadi,tutar,aciklama,kasaislemturu_id,kasa_id,cari_id  from view_kasahareket where 1=1  " & sql & " order by makbuztarihi desc,makbuzsaati desc"

            dt = vtb.oku_tabloya(sql)
            dgv_tbl_kasaislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Builds the grid query from the cash account name, the account id and the two date boxes, and
    ''' returns it. The date rule is: first date only gives an exact day, last date only gives
    ''' everything up to that day, both give an inclusive range, and neither adds no condition.
    ''' </summary>
    Function sorgula()
        Try
            sql = ""
            Dim Str As String = "%"
            If ddl_int_kasa_id.Text <> "" Then
                sql = " and kasaadi='" & ddl_int_kasa_id.Text.Replace("'", "''") & "'"
            End If
            If txt_int_cari_id.Text <> "" Then
                sql = sql & " and cari_id='" & txt_int_cari_id.Text.Replace("'", "''") & "'"
            End If

            ' set dateformat dmy makes SQL Server read the day.month.year text from the masked
            ' boxes correctly.
            sql = "set dateformat dmy select kasahareket_id,makbuztarihi,makbuzsaati,makbuzno,kasaislemturu,kasaadi,cariadi,tutar,aciklama,kasaislemturu_id,kasa_id,cari_id  from view_carikasahareket where 1=1 " & sql
            ' "  .  ." is what the masked date box shows when no digits are typed, so here it
            ' means no date was entered.
            If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql = sql & " and view_carikasahareket.makbuztarihi='" & msk_dat_ilktarih.Text & "' "
            ElseIf msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql = sql & " and view_carikasahareket.makbuztarihi between '01.01.1900' and  '" & msk_dat_sontarih.Text & "' "
            ElseIf msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql += " and 1=1 "
            ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
                sql = sql & " and view_carikasahareket.makbuztarihi>='" & msk_dat_ilktarih.Text & "' and view_carikasahareket.makbuztarihi<='" & msk_dat_sontarih.Text & "'"
            End If
            sql += " order by makbuztarihi desc,makbuzsaati desc"
            Return (sql)

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Loads the grid from sorgula, then runs a second query with its own filters to fill the three
    ''' total labels.
    ''' </summary>
    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        dt = vtb.oku_tabloya(sorgula())
        dgv_tbl_kasaislem.DataSource = dt
        sql = ""

        If txt_nva_carikodu.Text <> "" Then
            sql = sql & " and carikodu like '" & txt_nva_carikodu.Text.Replace("'", "''") & Str & "'"
        End If
        If txt_nva_cariadi.Text <> "" Then
            sql = sql & " and cariadi like '" & txt_nva_cariadi.Text.Replace("'", "''") & Str & "'"
        End If
        If ddl_int_kasa_id.Text <> "" Then
            ' Unlike sorgula, this filters by the account's id (SelectedValue) rather than its
            ' display name.
            sql = sql & " and kasa_id= " & ddl_int_kasa_id.SelectedValue.ToString & ""
        End If

        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = sql & " and makbuztarihi='" & msk_dat_ilktarih.Text & "' "
        ElseIf msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = sql & " and makbuztarihi  between '01.01.1900' and  '" & msk_dat_sontarih.Text & "' "
        ElseIf msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql += " and 1=1 "
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = sql & " and makbuztarihi>='" & msk_dat_ilktarih.Text & "' and makbuztarihi<='" & msk_dat_sontarih.Text & "'"
        End If

        ' An aggregate query always returns exactly one row, so Rows(0) exists even when nothing
        ' matches.
        sql = "set dateformat dmy select sum(borc) as toplamborc,sum(alacak) as toplamalacak,sum(bakiye) as toplambakiye from view_carikasahareket where 1=1 " & sql
        dr = vtb.oku_tabloya(sql).Rows(0)

        ' SUM over zero rows gives NULL. In that case the label keeps its previous value instead
        ' of being assigned DBNull.
        If Not IsDBNull(dr("toplambakiye")) Then
            lbltopbakiye.Text = dr("toplambakiye")
        End If
        If Not IsDBNull(dr("toplamalacak")) Then
            lbltoptahsilat.Text = dr("toplamalacak")
        End If
        If Not IsDBNull(dr("toplamborc")) Then
            lbltopkasadanodenen.Text = dr("toplamborc")
        End If
    End Sub
    ''' <summary>
    ''' Clears all filters. Emptying txt_int_cari_id fires its TextChanged handler, whose CLng("")
    ''' fails and clears the code and name boxes too.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        ddl_int_kasa_id.SelectedValue = 0
        msk_dat_ilktarih.Text = ""
        msk_dat_sontarih.Text = ""
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub
    ''' <summary>
    ''' Builds a header query for the report that describes the active filters. In SQL Server, alias
    ''' = expression in a select list returns a constant under that column name. For example, with
    ''' no dates the makbuztarihi column holds the literal label, and with both dates it holds
    ''' "first - last".
    ''' </summary>
    Function depotarihsql()
        sql = ""
        If msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = sql & " And view_carikasahareket.makbuztarihi  between '" & msk_dat_ilktarih.Text & "' and  '" & msk_dat_sontarih.Text & "'"
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = sql & " and view_carikasahareket.makbuztarihi='" & msk_dat_ilktarih.Text & "' "
        ElseIf msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = sql & " and view_carikasahareket.makbuztarihi between '01.01.1900' and  '" & msk_dat_sontarih.Text & "'"
        End If
        If txt_int_cari_id.Text <> "" Then
            ' CLng throws on non-numeric text. There is no Try here, so the error reaches the
            ' caller's handler.
            sql = sql & " and cari_id = " & CLng(txt_int_cari_id.Text) & ""
        End If
        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = "makbuztarihi='TÜM TARİHLER' from view_carikasahareket where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = "makbuztarihi  from view_carikasahareket where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = "makbuztarihi= '01.01.1900 - " & msk_dat_sontarih.Text & "'  from view_carikasahareket where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text <> "  .  ." And msk_dat_sontarih.Text <> "  .  ." Then
            sql = "makbuztarihi='" & msk_dat_ilktarih.Text & " - " & msk_dat_sontarih.Text & "' from view_carikasahareket where 1=1 " & sql
        End If
        ' A selected value of 0 means no cash account is chosen, so kasaadi is replaced by a fixed
        ' label.
        If (ddl_int_kasa_id.SelectedValue = 0) Then
            sql = "set dateformat dmy select kasaadi='TÜM KASALAR',cariadi, " & sql
        Else
            sql = "set dateformat dmy select kasaadi,cariadi, " & sql
        End If
        Return (sql)
    End Function
    ''' <summary>
    ''' Order matters here: depotarihsql runs first and sorgula then overwrites the shared sql
    ''' field. Both results are used only through their return values. The header table is added to
    ''' the DataSet before the adapter fills the detail rows in as a separate table. The report then
    ''' gets both tables through RegisterData.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            dt = vtb.oku_tabloya(depotarihsql())
            Dim da As New SqlDataAdapter(CStr(sorgula()), vtb.CreateConnection())
            Dim ds As New DataSet()
            ds.Tables.Add(dt)
            da.Fill(ds)
            Dim rapor As New FastReport.Report
            ' The report layout is loaded from a fixed file path, so the preview fails if that
            ' file is absent. The error message then appears in lbluyari.
            rapor.Load("c:\data\raporlar\kasahareketraporu.frx")
            rapor.RegisterData(ds)
            rapor.AutoFillDataSet = True
            rapor.Show()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Prepares the same two tables as Button3_Click but opens the report designer with no layout
    ''' loaded, so a layout can be built against these tables.
    ''' </summary>
    Sub tasarla()
        Try
            dt = vtb.oku_tabloya(depotarihsql())
            Dim da As New SqlDataAdapter(CStr(sorgula()), vtb.CreateConnection())
            Dim ds As New DataSet()
            ds.Tables.Add(dt)
            da.Fill(ds)
            Dim rapor As New FastReport.Report
            rapor.RegisterData(ds)
            rapor.Design(True)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        tasarla()
    End Sub

    Private Sub btnilktarihsec_Click(sender As Object, e As EventArgs) Handles btnilktarihsec.Click
        ' Puts a key in the picker form's secim box before showing it, so the selection can be
        ' tied to this form's first-date field.
        frmtarihsaat.secim.Text = "kasahareketraporilktarih"
        frmtarihsaat.Show()
    End Sub
    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "kasahareketraporsontarih"
        frmtarihsaat.Show()
    End Sub
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        ' Same pattern as the date pickers: the key in secim identifies this report as the caller
        ' of the account list.
        frmlstcariliste.secim.Text = "rpkasahareketrapor"
        frmlstcariliste.Show()
    End Sub
    ''' <summary>
    ''' Looks up the account by id to fill its code and name. Non-numeric text, or an id with no
    ''' row, throws (from CLng or Rows(0)), and both boxes are then cleared.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            Dim Str As String
            Str = "set dateformat dmy select * from view_cari where cari_id=" & CLng(txt_int_cari_id.Text)
            dt = vtb.oku_tabloya(Str)
            dr = dt.Rows(0)
            If Not dr("cari_id") Is Nothing Then
                ' Each row overwrites the boxes, so with several matches the last row's values
                ' remain.
                For Each row As Object In dt.Rows

                    txt_nva_carikodu.Text = row("carikodu")
                    txt_nva_cariadi.Text = row("cariadi")


                Next
            End If

        Catch ex As Exception
            txt_nva_carikodu.Text = ""
            txt_nva_cariadi.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Unfiltered movement list from view_carikasahareket, newest receipt date and time first. It
    ''' is used for the initial grid on load.
    ''' </summary>
    Sub kasaislemgoster()
        Try
            sql = "set dateformat dmy select kasahareket_id,makbuztarihi,makbuzsaati,makbuzno,kasaislemturu,kasaadi,cariadi,tutar,aciklama,kasaislemturu_id,kasa_id,cari_id from view_carikasahareket where 1=1  order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_kasaislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
End Class
