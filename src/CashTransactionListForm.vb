' Keeps a grid of cash movement rows read from view_kasahareket and narrows it by receipt number,
' account name, movement type, party name or a receipt-date range. Each filter handler rebuilds
' the whole query into the shared sql field with only its own condition, loads it through
' vtb.oku_tabloya into the shared dt field, and rebinds the grid. The current grid row drives
' editing, deletion and reporting: its kasahareket_id and kasaislemturu_id pick which entry form
' opens or which row is removed. The three numbering functions supply the next receipt number for
' a new entry, and each new-entry button fills its form and then closes this list.
Imports System.Data.SqlClient
Imports FastReport

Public Class frmlstkasaislemleri

    ''' <summary>
    ''' Fills the two drop-downs on load; combo_doldur is given a combo type and two zero arguments.
    ''' </summary>
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    Dim id As Integer
    ''' <summary>
    ''' dr, dt and sql are reused by every method, so each call overwrites the previous query and
    ''' result table.
    ''' </summary>
    Dim dr As DataRow
    Dim vtb As New veritabani
    Dim dt As DataTable
    Dim uyari, sql, sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"

    ''' <summary>
    ''' Loads every row unfiltered, newest first by receipt date and then time; any error text goes
    ''' to lbluyari instead of being raised.
    ''' </summary>
    Public Sub kasaislemgoster()

        Try
            sql = "select kasahareket_id,makbuztarihi,makbuzsaati,makbuzno,kasaislemturu,kasaislemturu_id,kasaadi,kasa_id,cari_id,cariadi,tutar,aciklama from view_kasahareket order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_kasaislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' The drop-downs are filled before the first grid load, and their SelectedIndexChanged
    ''' handlers may already run while they are filled.
    ''' </summary>
    Private Sub frmstokfisleri_Load(sender As Object, e As EventArgs) Handles Me.Load
        opr1.combo_doldur(ddl_int_kasaislemturu_id, operator1.combotip.kasaislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_kasa_id, operator1.combotip.CashAccount, 0, 0)
        kasaislemgoster()

    End Sub
    ''' <summary>
    ''' Returns one more than the highest numeric receipt number stored for type id 2, or 1 when
    ''' there is none; if the query fails, the message goes to lbluyari and the function returns
    ''' Nothing.
    ''' </summary>
    Public Function tahsilatmakbuznoolustur()
        Dim nextnumber As Integer = 0

        Try
            ' CONVERT(int, ...) makes MAX compare numbers, not text, so stored values 9 and 41
            ' give 41 rather than 9.
            Dim sorgu As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_kasahareket where kasaislemturu_id=2"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            ' MAX over no rows gives NULL, which ToString turns into an empty string, so the first
            ' receipt of this type is numbered 1.
            If String.IsNullOrEmpty(dr("makbuzno").ToString()) = True Then
                nextnumber += 1

            Else
                ' The aggregate yields exactly one row, so the loop runs once: a stored maximum of
                ' 41 returns 42.
                For Each satir As DataRow In dt.Rows
                    nextnumber = CInt(satir("makbuzno")) + 1
                Next
            End If

            tahsilatmakbuznoolustur = nextnumber
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString()
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Same numbering rule as tahsilatmakbuznoolustur, applied to type id 3.
    ''' </summary>
    Public Function odememakbuznoolustur()
        Dim nextnumber As Integer = 0

        Try
            Dim sorgu As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_kasahareket where kasaislemturu_id=3"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr("makbuzno").ToString()) = True Then
                nextnumber += 1

            Else
                For Each satir As DataRow In dt.Rows
                    nextnumber = CInt(satir("makbuzno")) + 1
                Next
            End If

            odememakbuznoolustur = nextnumber
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString()
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Same numbering rule as tahsilatmakbuznoolustur, applied to type id 4.
    ''' </summary>
    Public Function virmanmakbuznoolustur()
        Dim nextnumber As Integer = 0

        Try
            Dim sorgu As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_kasahareket where kasaislemturu_id=4"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr("makbuzno").ToString()) = True Then
                nextnumber += 1

            Else
                For Each satir As DataRow In dt.Rows
                    nextnumber = CInt(satir("makbuzno")) + 1
                Next
            End If

            virmanmakbuznoolustur = nextnumber
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString()
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Opens the entry form that matches the selected row's type id (2, 3 or 4) and hands it the
    ''' row id through its kasahareket_id text box; other type ids open nothing.
    ''' </summary>
    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click

        ' With no current row, reading CurrentRow throws, and the empty Catch ignores the click.
        Try
            Dim kasahareket_id As Integer = dgv_tbl_kasaislem.CurrentRow.Cells("kasahareket_id").Value
            Dim kasaislemturu_id As Integer = dgv_tbl_kasaislem.CurrentRow.Cells("kasaislemturu_id").Value

            If kasaislemturu_id = 2 Then
                frmhrkkasayatahsilat.txt_int_kasahareket_id.Text = kasahareket_id


                frmhrkkasayatahsilat.Show()

            End If
            If kasaislemturu_id = 3 Then
                frmhrkkasadanodeme.txt_int_kasahareket_id.Text = kasahareket_id

                frmhrkkasadanodeme.Show()

            End If
            If kasaislemturu_id = 4 Then
                frmhrkkasaralasivirman.txt_int_kasahareket_id.Text = kasahareket_id

                frmhrkkasaralasivirman.Show()

            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the selected row by id with a parameterized command; the Finally block disposes the
    ''' connection and command whether or not the delete succeeded.
    ''' </summary>
    Sub kasahareketsil()

        Dim cmd As SqlCommand = New SqlCommand
        Try
            lbluyari.Text = ""
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = "delete from tbl_kasahareket where kasahareket_id=@kasahareket_id"
            ' If no row is selected, this line throws before the connection opens, and the message
            ' lands in lbluyari.
            cmd.Parameters.Add("@kasahareket_id", SqlDbType.Int).Value = dgv_tbl_kasaislem.CurrentRow.Cells("kasahareket_id").Value
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        Finally
            If cmd.Connection IsNot Nothing Then cmd.Connection.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The grid is reloaded only after the delete returns, so a removed row disappears at once.
    ''' </summary>
    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click

        Try
            kasahareketsil()
            kasaislemgoster()
        Catch ex As Exception
            'listeden seçim yapılmayaangı zaman program çökmesini engelleyen kısım
        End Try
    End Sub

    ''' <summary>
    ''' Shows the entry form first and then presets its type, movement, receipt number, date and
    ''' time; this list closes afterwards.
    ''' </summary>
    Private Sub btntahsilat_Click(sender As Object, e As EventArgs) Handles btntahsilat.Click
        frmhrkkasayatahsilat.Show()
        frmhrkkasayatahsilat.ddl_int_kasaislemturu_id.SelectedValue = 2
        frmhrkkasayatahsilat.ddl_int_hareket_id.SelectedValue = 2
        ' The next number comes from the current database maximum at the moment of the click.
        frmhrkkasayatahsilat.txt_nva_makbuzno.Text = tahsilatmakbuznoolustur()
        frmhrkkasayatahsilat.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        ' tarihduzelt is applied to the date box right after it is given today's short date.
        vtb.tarihduzelt(frmhrkkasayatahsilat.msk_dat_makbuztarihi)
        frmhrkkasayatahsilat.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        Me.Close()
    End Sub

    ''' <summary>
    ''' Presets the type id 4 form the same way as btntahsilat_Click, without setting a movement
    ''' selection.
    ''' </summary>
    Private Sub btnvirman_Click(sender As Object, e As EventArgs) Handles btnvirman.Click
        frmhrkkasaralasivirman.Show()
        frmhrkkasaralasivirman.ddl_int_kasaislemturu_id.SelectedValue = 4
        frmhrkkasaralasivirman.txt_nva_makbuzno.Text = virmanmakbuznoolustur()
        frmhrkkasaralasivirman.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkkasaralasivirman.msk_dat_makbuztarihi)
        frmhrkkasaralasivirman.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filters by the chosen account's display text against kasaadi; an empty text drops the
    ''' condition and shows all rows.
    ''' </summary>
    Private Sub ddl_int_kasa_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_kasa_id.SelectedIndexChanged

        Try
            sql = ""
            If ddl_int_kasa_id.Text <> "" Then
                ' Doubling single quotes keeps a name that contains an apostrophe inside the SQL
                ' string literal.
                sql = " and kasaadi='" + ddl_int_kasa_id.Text.Replace("'", "''") + "'"
            Else

            End If

            ' "where 1=1" lets the optional condition always begin with " and ", whether or not
            ' one was built.
            sql = "select kasahareket_id,makbuztarihi,makbuzsaati,makbuzno,kasaislemturu,kasaislemturu_id,kasaadi,kasa_id,cari_id,cariadi,tutar,aciklama  from view_kasahareket where 1=1  " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_kasaislem.DataSource = dt
        Catch ex As Exception
            'kasalr yüklenmeden kasa tarihi seçilmesini  engelleyem kısım
        End Try

    End Sub

    ''' <summary>
    ''' The mask text "  .  ." is how an empty date box reads, so each date box is either blank or
    ''' filled. Of the four blank/filled combinations: start only matches that exact date, end only
    ''' matches from a fixed early date through the end date, both blank applies no condition, and
    ''' both filled matches the inclusive range.
    ''' </summary>
    Private Sub msk_dat_makbuztarihi_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_makbuztarihi.TextChanged
        Try
            sql = ""


            If msk_dat_makbuztarihi.Text <> "  .  ." And msk_dat_makbuztarihi1.Text = "  .  ." Then
                sql = " and makbuztarihi='" & msk_dat_makbuztarihi.Text & "' "
            End If

            If msk_dat_makbuztarihi.Text = "  .  ." And msk_dat_makbuztarihi1.Text <> "  .  ." Then
                sql = " and makbuztarihi " & " between " & "'" & "01.01.1900" & "' and  " & "'" & msk_dat_makbuztarihi1.Text & "' "
            End If

            If msk_dat_makbuztarihi.Text = "  .  ." And msk_dat_makbuztarihi1.Text = "  .  ." Then
                sql = " and 1=1 "
            End If

            If msk_dat_makbuztarihi.Text <> "  .  ." And msk_dat_makbuztarihi1.Text <> "  .  ." Then
                sql = " and makbuztarihi" & ">=" & "'" & msk_dat_makbuztarihi.Text & "'" & " and makbuztarihi" & "<=" & "'" & msk_dat_makbuztarihi1.Text & "'"
            End If
            ' set dateformat dmy makes the server read the quoted day.month.year strings in
            ' day-month-year order.
            sql = "set dateformat dmy select kasahareket_id,makbuztarihi,makbuzsaati,makbuzno,kasaislemturu,kasaislemturu_id,kasaadi,kasa_id,cari_id,cariadi,tutar,aciklama  from view_kasahareket where 1=1  " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_kasaislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Writes a key string into frmtarihsaat.secim and opens the picker modally; a change to this
    ''' date box then runs its TextChanged filter.
    ''' </summary>
    Private Sub btnkasatarihsec_Click(sender As Object, e As EventArgs) Handles btnkasatarihsec.Click
        frmtarihsaat.secim.Text = "kasaislemlerilistesimakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same form dispatch as btnduzelt_Click, triggered by double-clicking a row.
    ''' </summary>
    Private Sub dgv_tbl_kasaislem_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_kasaislem.CellDoubleClick
        Try
            Dim kasahareket_id As Integer = dgv_tbl_kasaislem.CurrentRow.Cells("kasahareket_id").Value
            Dim kasaislemturu_id As Integer = dgv_tbl_kasaislem.CurrentRow.Cells("kasaislemturu_id").Value

            If kasaislemturu_id = 2 Then
                frmhrkkasayatahsilat.txt_int_kasahareket_id.Text = kasahareket_id


                frmhrkkasayatahsilat.Show()

            End If
            If kasaislemturu_id = 3 Then
                frmhrkkasadanodeme.txt_int_kasahareket_id.Text = kasahareket_id

                frmhrkkasadanodeme.Show()

            End If
            If kasaislemturu_id = 4 Then
                frmhrkkasaralasivirman.txt_int_kasahareket_id.Text = kasahareket_id

                frmhrkkasaralasivirman.Show()

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' In addition to the usual presets, the account chosen in this list's filter is carried into
    ''' the form's ddl_int_kacikis_id when one is selected.
    ''' </summary>
    Private Sub btnodeme_Click(sender As Object, e As EventArgs) Handles btnodeme.Click
        frmhrkkasadanodeme.Show()
        frmhrkkasadanodeme.ddl_int_kasaislemturu_id.SelectedValue = 3
        frmhrkkasadanodeme.ddl_int_hareket_id.SelectedValue = 3
        frmhrkkasadanodeme.txt_nva_makbuzno.Text = odememakbuznoolustur()
        frmhrkkasadanodeme.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkkasadanodeme.msk_dat_makbuztarihi)
        If ddl_int_kasa_id.SelectedValue Is Nothing = False Then
            frmhrkkasadanodeme.ddl_int_kasacikis_id.SelectedValue = ddl_int_kasa_id.SelectedValue
        End If

        frmhrkkasadanodeme.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the report query for the selected row; id is an Integer, so only digits are
    ''' concatenated. With no current row, the function returns Nothing.
    ''' </summary>
    Public Function sorgula()
        Try
            id = dgv_tbl_kasaislem.CurrentRow.Cells("kasahareket_id").Value

            sql = ""
            sql = sql + "set dateformat dmy select * from view_carikasahareket where kasahareket_id=" & id
            Return sql
        Catch ex As Exception
            Exit Function
        End Try
    End Function
    Private Sub msk_dat_makbuztarihi_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles msk_dat_makbuztarihi.MaskInputRejected

    End Sub
    Private Sub dgv_tbl_kasaislem_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_kasaislem.CellContentClick

    End Sub

    Private Sub dgv_tbl_kasaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_kasaislem.CellClick

        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Filters on an exact receipt-number match; on failure it clears the grid and shows the error.
    ''' </summary>
    Private Sub txt_nva_makbuzno_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_makbuzno.TextChanged
        Try
            sql = ""
            If txt_nva_makbuzno.Text <> "" Then
                sql = " and makbuzno='" & txt_nva_makbuzno.Text.Replace("'", "''") & "'"
            Else

            End If

            sql = "select kasahareket_id,makbuztarihi,makbuzsaati,makbuzno,kasaislemturu,kasaislemturu_id,kasaadi,kasa_id,cari_id,cariadi,tutar,aciklama  from view_kasahareket where 1=1  " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_kasaislem.DataSource = dt
        Catch ex As Exception
            dgv_tbl_kasaislem.DataSource = Nothing
            lbluyari.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Filters by the display text of the chosen movement type, matched against kasaislemturu.
    ''' </summary>
    Private Sub ddl_int_kasaislemturu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_kasaislemturu_id.SelectedIndexChanged
        Try
            sql = ""
            If ddl_int_kasaislemturu_id.Text <> "" Then
                sql = " and kasaislemturu='" + ddl_int_kasaislemturu_id.Text.Replace("'", "''") + "'"
            Else

            End If
            sql = "select kasahareket_id,makbuztarihi,makbuzsaati,makbuzno,kasaislemturu,kasaislemturu_id,kasaadi,kasa_id,cari_id,cariadi,tutar,aciklama  from view_kasahareket where 1=1  " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_kasaislem.DataSource = dt
        Catch ex As Exception
            'kasalar yüklenmeden kasa tarihi seçilmesinii engelleyem kısım
        End Try
    End Sub

    ''' <summary>
    ''' Resets every filter control. Each assignment that changes a value may raise that control's
    ''' own handler, so the grid can reload several times and ends up showing whatever the last
    ''' triggered handler queried.
    ''' </summary>
    Private Sub btntemizle_Click(sender As Object, e As EventArgs) Handles btntemizle.Click


        txt_nva_makbuzno.Text = ""
        msk_dat_makbuztarihi.Text = "  .  ."
        msk_dat_makbuztarihi1.Text = "  .  ."
        txt_nva_cariadi.Text = ""


        ' tarihduzelt is applied to both date boxes after they are blanked.
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        vtb.tarihduzelt(msk_dat_makbuztarihi1)


        ddl_int_kasaislemturu_id.SelectedValue = 0
        ddl_int_kasa_id.SelectedValue = 0

        txt_nva_makbuzno.Focus()

    End Sub

    ''' <summary>
    ''' Prefix match on the party name: typing "ab" gives like 'ab%', which matches names beginning
    ''' with ab.
    ''' </summary>
    Private Sub txt_nva_cari_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_cariadi.TextChanged
        Try
            sql = ""
            Dim wildcard As String = "%"
            If txt_nva_cariadi.Text <> "" Then
                sql = " and cariadi like '" + txt_nva_cariadi.Text.Replace("'", "''") & wildcard + "'"
            Else

            End If

            sql = "select kasahareket_id,makbuztarihi,makbuzsaati,makbuzno,kasaislemturu,kasaislemturu_id,kasaadi,kasa_id,cari_id,cariadi,tutar,aciklama  from view_kasahareket where 1=1  " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_kasaislem.DataSource = dt
        Catch ex As Exception
            dgv_tbl_kasaislem.DataSource = Nothing
            lbluyari.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Same picker call as btnkasatarihsec_Click, with the key for the end-date box.
    ''' </summary>
    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "kasaislemlerilistesimakbuztarihi1"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Repeats the four-case date logic from msk_dat_makbuztarihi_TextChanged, so editing either
    ''' box applies the same range.
    ''' </summary>
    Private Sub msk_dat_makbuztarihi1_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_makbuztarihi1.TextChanged
        Try
            sql = ""


            If msk_dat_makbuztarihi.Text <> "  .  ." And msk_dat_makbuztarihi1.Text = "  .  ." Then
                sql = " and makbuztarihi='" & msk_dat_makbuztarihi.Text & "' "
            End If

            If msk_dat_makbuztarihi.Text = "  .  ." And msk_dat_makbuztarihi1.Text <> "  .  ." Then
                sql = " and makbuztarihi " & " between " & "'" & "01.01.1900" & "' and  " & "'" & msk_dat_makbuztarihi1.Text & "' "
            End If

            If msk_dat_makbuztarihi.Text = "  .  ." And msk_dat_makbuztarihi1.Text = "  .  ." Then
                sql = " and 1=1 "
            End If

            If msk_dat_makbuztarihi.Text <> "  .  ." And msk_dat_makbuztarihi1.Text <> "  .  ." Then
                sql = " and makbuztarihi" & ">=" & "'" & msk_dat_makbuztarihi.Text & "'" & " and makbuztarihi" & "<=" & "'" & msk_dat_makbuztarihi1.Text & "'"
            End If
            sql = "set dateformat dmy select kasahareket_id,makbuztarihi,makbuzsaati,makbuzno,kasaislemturu,kasaislemturu_id,kasaadi,kasa_id,cari_id,cariadi,tutar,aciklama  from view_kasahareket where 1=1  " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_kasaislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Stops when sorgula returns Nothing. Otherwise it fills a DataSet for the selected row, loads
    ''' the fixed .frx template, registers the data and shows the report.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        Dim sorgu As String = sorgula()
        If sorgu Is Nothing Then Exit Sub
        Dim adapter As New SqlDataAdapter(sorgu, vtb.CreateConnection())

        Dim ds As New DataSet
        ' Fill opens and closes the connection itself when it is not already open.
        adapter.Fill(ds)
        Dim rapor As New Report
        rapor.Load("c:\data\raporlar\kasaislem.frx")
        rapor.RegisterData(ds)
        rapor.AutoFillDataSet = True
        rapor.Show()
    End Sub
    Sub tasarla()
        Try

            ' The query comes from sorgula; any failure while filling or designing is caught
            ' below.
            Dim adapter As New SqlDataAdapter(sorgula, vtb.CreateConnection())
            Dim ds As New DataSet
            adapter.Fill(ds)
            ' Opens the designer with the data registered but no template loaded. Errors go to
            ' lbluyari.
            Dim rapor As New Report
            rapor.RegisterData(ds)
            rapor.Design(True)

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click
        tasarla()
    End Sub

End Class
