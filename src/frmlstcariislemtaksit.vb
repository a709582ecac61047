' Lists current-account movements of types 4 and 5 in a grid. The user can narrow the list by
' receipt date, due date, account name, receipt number or type, and can pass a chosen row to the
' matching entry or exit form, delete it, or print it. Every filter handler rebuilds the shared
' sql field from an empty string, runs it through vtb.oku_tabloya into the shared dt field and
' rebinds the grid, so only the filter whose control changed last takes effect. The new-entry
' buttons work out the next receipt number for their type, prefill the target form and close this
' one. Most errors are caught and shown in lbluyari instead of being raised.
Imports System.Data.Sql
Imports System.Data.SqlClient

Public Class frmlstcariislemtaksit
    Private opr1 As New operator1
    Private ddl_deg As Integer
    Private id As Integer
    Private dr As DataRow
    Private vtb As New veritabani
    ''' <summary>
    ''' Holds the table from the most recent query. The receipt-number functions and the detail
    ''' lookups also overwrite it, so it does not always match what the grid shows.
    ''' </summary>
    Private dt As DataTable
    Private uyari As String
    ''' <summary>
    ''' Scratch text shared by all handlers. It first holds the WHERE fragment and then the full
    ''' query, so each handler resets it to "" before building.
    ''' </summary>
    Private sql As String
    Private sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"
    ''' <summary>
    ''' Unfiltered load of both movement types, newest first by receipt date and then time. It runs
    ''' when the form opens and again after a delete.
    ''' </summary>
    Sub kasaislemgoster()
        Try
            sql = "set dateformat dmy select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi,makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,geneltutar,aciklama from view_carihareket where cariislemturu_id=4 or cariislemturu_id=5    order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub frmstokfisleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the type combo before the first list load, so the type filter has its items ready.
        opr1.combo_doldur(ddl_int_cariislemturu_id, operator1.combotip.cariislemturu, 0, 0)
        kasaislemgoster()
    End Sub
    ''' <summary>
    ''' Returns the highest receipt number among type 4 rows plus one. MAX(CONVERT(int, ...)) always
    ''' yields a single row, so the loop sets the value once. For example, if the highest stored
    ''' number is 17, the result is 18. On an error, such as a number that will not convert, the
    ''' message goes to lbluyari and the function returns Nothing.
    ''' </summary>
    Function senetgirismakbuznoolustur()
        Try
            Dim makbuzno As Integer = 0
            Dim sorgu As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_carihareket where cariislemturu_id=4"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            ' With no type 4 rows, MAX gives NULL, and its ToString is empty, so numbering starts
            ' at 1.
            If String.IsNullOrEmpty(dr("makbuzno").ToString()) Then
                makbuzno = makbuzno + 1
            Else
                For Each satir As DataRow In dt.Rows
                    makbuzno = CInt(satir("makbuzno")) + 1
                Next
            End If
            Return makbuzno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
        End Try
    End Function
    ''' <summary>
    ''' Same calculation as the type 4 version, but over type 5 rows, so each type keeps its own
    ''' receipt sequence.
    ''' </summary>
    Function senetcikismakbuznoolustur()
        Try
            Dim makbuzno As Integer = 0
            Dim sorgu As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_carihareket where cariislemturu_id=5"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr("makbuzno").ToString()) Then
                makbuzno = makbuzno + 1
            Else
                For Each satir As DataRow In dt.Rows
                    makbuzno = CInt(satir("makbuzno")) + 1
                Next
            End If
            Return makbuzno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If
        End Try
    End Function
    ''' <summary>
    ''' Opens the selected movement for editing: type 4 goes to the entry form and type 5 to the
    ''' exit form. The id is written into the target form's field before that form is shown. Other
    ''' types do nothing, and any exception, such as having no current row, is swallowed.
    ''' </summary>
    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click
        Try
            Dim id = CInt(dgv_tbl_cariislem.CurrentRow.Cells("carihareket_id").Value)
            sql = "select * from tbl_carihareketdetay where carihareket_id=" & id.ToString() & ""
            dt = vtb.oku_tabloya(sql)
            Dim cariislemturu_id = CInt(dgv_tbl_cariislem.CurrentRow.Cells("cariislemturu_id").Value)
            If cariislemturu_id = 4 Then
                frmhrksenetgirisi.txt_int_carihareket_id.Text = id
                Me.Close()
                frmhrksenetgirisi.Show()
            End If
            If cariislemturu_id = 5 Then
                frmhrksenetcikis.txt_int_carihareket_id.Text = id
                Me.Close()
                frmhrksenetcikis.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Deletes the selected movement only if it has no detail rows. If detail rows exist, a warning
    ''' is shown and nothing is deleted. The delete itself uses a typed parameter rather than
    ''' concatenated text.
    ''' </summary>
    Sub kasahareketsil()
        Try
            Dim id = CInt(dgv_tbl_cariislem.CurrentRow.Cells("carihareket_id").Value)
            sql = "set dateformat dmy select carihareket_id from tbl_carihareketdetay where carihareket_id=" & id.ToString() & ""
            dt = vtb.oku_tabloya(sql)
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Fiş satırında İşlem Görmüş"
            Else
                lbluyari.Text = ""
                Dim cmd As New SqlCommand
                cmd.Connection = vtb.CreateConnection()
                cmd.CommandText = "delete from tbl_carihareket where carihareket_id=@carihareket_id"
                ' The id is read again from the current row, which is the same row the detail
                ' check used.
                cmd.Parameters.Add("@carihareket_id", SqlDbType.Int).Value = dgv_tbl_cariislem.CurrentRow.Cells("carihareket_id").Value
                cmd.Connection.Open()
                ' The Finally block closes the connection even when ExecuteNonQuery throws. The
                ' outer Catch then reports the error.
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Connection.Close()
                End Try
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        Try
            ' The reload runs whether or not the delete was refused, so the grid always reflects
            ' the database afterward.
            kasahareketsil()
            kasaislemgoster()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Receipt-date filter. "  .  ." is the text of an empty mask. Start only matches that exact
    ''' day. End only matches everything from a fixed early date up to the end. Neither adds the
    ''' no-op "1=1". Both give an inclusive range.
    ''' </summary>
    Private Sub msk_dat_makbuztarihi_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_makbuztarihi.TextChanged
        Try
            sql = ""
            ' For example, with a start date typed and the end blank, the fragment becomes "and
            ' makbuztarihi='<start text>'". The final four-way check applies whenever both fields
            ' are filled.
            If msk_dat_makbuztarihi.Text <> ("  .  .") And msk_dat_makbuztarihi1.Text = ("  .  .") Then
                sql = " and makbuztarihi='" & msk_dat_makbuztarihi.Text & "' "
            End If
            If msk_dat_makbuztarihi.Text = ("  .  .") And msk_dat_makbuztarihi1.Text <> ("  .  .") Then
                sql = " and makbuztarihi  between '01.01.1900' and  '" & msk_dat_makbuztarihi1.Text & "' "
            End If
            If msk_dat_makbuztarihi.Text = ("  .  .") And msk_dat_makbuztarihi1.Text = ("  .  .") Then
                sql = " and 1=1 "
            End If
            If msk_dat_makbuztarihi.Text <> ("  .  .") And msk_dat_makbuztarihi1.Text <> ("  .  .") Then
                sql = " and makbuztarihi>='" & msk_dat_makbuztarihi.Text & "' and makbuztarihi<='" & msk_dat_makbuztarihi1.Text & "'"
            End If
            ' "set dateformat dmy" makes SQL Server read the day.month.year text from the masks
            ' with the day first. The type restriction is in parentheses so the appended AND
            ' fragment applies to both types.
            sql = ("set dateformat dmy select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi,makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar,geneltutar,aciklama from view_carihareket  where (cariislemturu_id=4 or cariislemturu_id=5) " & sql & " order by makbuztarihi desc,makbuzsaati desc")
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Sets a tag string on the shared date-picker form before opening it modally, so the picker
    ''' can tell which field the choice belongs to.
    ''' </summary>
    Private Sub btnkasatarihsec_Click(sender As Object, e As EventArgs) Handles btnkasatarihsec.Click
        frmtarihsaat.secim.Text = "cariislemlerilistesitaksitmakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same routing as the edit button. The first three lines sit outside the Try, so a missing
    ''' current row raises an error here instead of being ignored.
    ''' </summary>
    Private Sub dgv_tbl_kasaislem_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_cariislem.CellDoubleClick
        Dim id = CInt(dgv_tbl_cariislem.CurrentRow.Cells("carihareket_id").Value)
        sql = "select * from tbl_carihareketdetay where carihareket_id=" & id.ToString() & ""
        dt = vtb.oku_tabloya(sql)
        Try
            Dim cariislemturu_id = CInt(dgv_tbl_cariislem.CurrentRow.Cells("cariislemturu_id").Value)
            If cariislemturu_id = 4 Then
                frmhrksenetgirisi.txt_int_carihareket_id.Text = id
                Me.Close()
                frmhrksenetgirisi.Show()
            End If
            If cariislemturu_id = 5 Then
                frmhrksenetcikis.txt_int_carihareket_id.Text = id
                Me.Close()
                frmhrksenetcikis.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds a query for only the currently selected movement, for use in reports. If there is no
    ''' current row, the exception is swallowed and the function returns Nothing.
    ''' </summary>
    Function sorgula()
        Try
            id = CInt(dgv_tbl_cariislem.CurrentRow.Cells("carihareket_id").Value)
            sql = ""
            sql = sql & "set dateformat dmy select * from view_carihareket where (cariislemturu_id=4 or cariislemturu_id=5) and carihareket_id=" + CStr(id) + ""
            Return sql
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Account-name filter. It does a prefix match, and single quotes are doubled so the typed text
    ''' stays inside the SQL literal.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_cariadi.TextChanged
        Try
            sql = ""
            Dim joker As String = "%"
            If txt_nva_cariadi.Text <> "" Then
                ' For example, typing Ab produces "and cariadi like 'Ab%'". Clearing the box drops
                ' the filter and lists both types again.
                sql = " and cariadi like '" & txt_nva_cariadi.Text.Replace("'", "''") & joker & "'"
            End If

            sql = "set dateformat dmy select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi,makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,geneltutar,aciklama from view_carihareket where (cariislemturu_id=4 or cariislemturu_id=5) " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Receipt-number filter. It requires an exact match, not a prefix match. An empty box removes
    ''' the condition.
    ''' </summary>
    Private Sub txt_nva_makbuzno_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_makbuzno.TextChanged
        Try
            sql = ""
            Dim str2 = "%"
            If txt_nva_makbuzno.Text <> "" Then
                sql = " and makbuzno='" & txt_nva_makbuzno.Text.Replace("'", "''") & "'"
            End If
            sql = "set dateformat dmy select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi,makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,geneltutar,aciklama from view_carihareket where (cariislemturu_id=4 or cariislemturu_id=5) " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Due-date filter with the same four cases as the receipt-date filter, applied to vadetarihi.
    ''' </summary>
    Private Sub msk_dat_vadetarihi_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_vadetarihi.TextChanged
        Try
            sql = ""
            If msk_dat_vadetarihi.Text <> ("  .  .") And msk_dat_vadetarihi1.Text = ("  .  .") Then
                sql = " and vadetarihi='" & msk_dat_vadetarihi.Text & "' "
            End If
            If msk_dat_vadetarihi.Text = ("  .  .") And msk_dat_vadetarihi1.Text <> ("  .  .") Then
                sql = " and vadetarihi  between '01.01.1900' and  '" & msk_dat_vadetarihi1.Text & "' "
            End If
            If msk_dat_vadetarihi.Text = ("  .  .") And msk_dat_vadetarihi1.Text = ("  .  .") Then
                sql = " and 1=1 "
            End If
            If msk_dat_vadetarihi.Text <> ("  .  .") And msk_dat_vadetarihi1.Text <> ("  .  .") Then
                sql = " and vadetarihi>='" & msk_dat_vadetarihi.Text & "' and vadetarihi<='" & msk_dat_vadetarihi1.Text & "'"
            End If

            ' This query also returns cariciroadi and odenentutar. Because the DataSource is
            ' replaced, the set of grid columns changes depending on which filter ran last.
            sql = "set dateformat dmy select carihareket_id,cariadi,cariciroadi,makbuztarihi,makbuzsaati,vadetarihi,makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar,geneltutar,aciklama from view_carihareket where (cariislemturu_id=4 or cariislemturu_id=5)  " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Type filter driven by the combo's display text.
    ''' </summary>
    Private Sub ddl_int_cariislemturu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_cariislemturu_id.SelectedIndexChanged
        Try
            sql = ""
            ' An empty combo text adds no name condition. Quotes in the text are doubled, as in
            ' the other text filters.
            If ddl_int_cariislemturu_id.Text <> "" Then
                sql = sql & " and cariislemturu='" & ddl_int_cariislemturu_id.Text.Replace("'", "''") & "'"
            End If
            sql = sql & " or  cariislemturu_id=4 " & sql
            sql = sql & " or  cariislemturu_id=3 " & sql
            sql = "set dateformat dmy select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi,makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,geneltutar,aciklama from view_carihareket where (cariislemturu_id=4 or cariislemturu_id=5)  " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the picker tagged for the due-date start field.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmtarihsaat.secim.Text = "cariislemlerilistesitaksitvadetarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clears every filter field. Each assignment that changes a field's text fires that field's
    ''' handler, so the grid is requeried several times and ends up on the last filter to fire.
    ''' </summary>
    Private Sub btntemizle_Click(sender As Object, e As EventArgs) Handles btntemizle.Click
        txt_nva_makbuzno.Text = ""
        txt_nva_cariadi.Text = ""
        ' SelectedValue 0 is used to clear the type combo selection.
        ddl_int_cariislemturu_id.SelectedValue = (0)
        msk_dat_makbuztarihi.Text = "  .  ."
        msk_dat_makbuztarihi1.Text = "  .  ."
        msk_dat_vadetarihi.Text = "  .  ."
        msk_dat_vadetarihi1.Text = "  .  ."

        ' After the reset, each masked date field is passed to vtb.tarihduzelt.
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        vtb.tarihduzelt(msk_dat_makbuztarihi1)
        vtb.tarihduzelt(msk_dat_vadetarihi)
        vtb.tarihduzelt(msk_dat_vadetarihi1)

        txt_nva_makbuzno.Focus()
    End Sub

    ''' <summary>
    ''' Opens the picker tagged for the receipt-date end field.
    ''' </summary>
    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "cariislemlerilistesitaksitmakbuztarihi1"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Duplicates the start-field handler, so a change to either the start or end field
    ''' re-evaluates the same four cases.
    ''' </summary>
    Private Sub msk_dat_makbuztarihi1_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_makbuztarihi1.TextChanged
        Try
            sql = ""
            If msk_dat_makbuztarihi.Text <> ("  .  .") And msk_dat_makbuztarihi1.Text = ("  .  .") Then
                sql = " and makbuztarihi='" & msk_dat_makbuztarihi.Text & "' "
            End If
            If msk_dat_makbuztarihi.Text = ("  .  .") And msk_dat_makbuztarihi1.Text <> ("  .  .") Then
                sql = " and makbuztarihi  between '01.01.1900' and  '" & msk_dat_makbuztarihi1.Text & "' "
            End If
            If msk_dat_makbuztarihi.Text = ("  .  .") And msk_dat_makbuztarihi1.Text = ("  .  .") Then
                sql = " and 1=1 "
            End If
            If msk_dat_makbuztarihi.Text <> ("  .  .") And msk_dat_makbuztarihi1.Text <> ("  .  .") Then
                sql = " and makbuztarihi>='" & msk_dat_makbuztarihi.Text & "' and makbuztarihi<='" & msk_dat_makbuztarihi1.Text & "'"
            End If
            sql = ("set dateformat dmy select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi,makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar,geneltutar,aciklama from view_carihareket where (cariislemturu_id=4 or cariislemturu_id=5)  " & sql & " order by makbuztarihi desc,makbuzsaati desc")
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Opens the picker tagged for the due-date end field.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmtarihsaat.secim.Text = "cariislemlerilistesitaksitvadetarihi1"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Duplicates the due-date start handler, so the range is rebuilt when either end of it
    ''' changes.
    ''' </summary>
    Private Sub msk_dat_vadetarihi1_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_vadetarihi1.TextChanged

        Try
            sql = ""
            If msk_dat_vadetarihi.Text <> ("  .  .") And msk_dat_vadetarihi1.Text = ("  .  .") Then
                sql = " and vadetarihi='" & msk_dat_vadetarihi.Text & "' "
            End If
            If msk_dat_vadetarihi.Text = ("  .  .") And msk_dat_vadetarihi1.Text <> ("  .  .") Then
                sql = " and vadetarihi  between '01.01.1900' and  '" & msk_dat_vadetarihi1.Text & "' "
            End If
            If msk_dat_vadetarihi.Text = ("  .  .") And msk_dat_vadetarihi1.Text = ("  .  .") Then
                sql = " and 1=1 "
            End If
            If msk_dat_vadetarihi.Text <> ("  .  .") And msk_dat_vadetarihi1.Text <> ("  .  .") Then
                sql = " and vadetarihi>='" & msk_dat_vadetarihi.Text & "' and vadetarihi<='" & msk_dat_vadetarihi1.Text & "'"
            End If

            sql = "set dateformat dmy select carihareket_id,cariadi,cariciroadi,makbuztarihi,makbuzsaati,vadetarihi,makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar,geneltutar,aciklama from view_carihareket where (cariislemturu_id=4 or cariislemturu_id=5)  " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new type 4 movement. It shows the entry form, preselects type 4 and movement 3,
    ''' fills in the next receipt number, and sets the current date and time. The date text is then
    ''' passed through tarihduzelt.
    ''' </summary>
    Private Sub btnsenetgiris_Click(sender As Object, e As EventArgs) Handles btnsenetgiris.Click
        frmhrksenetgirisi.Show()
        frmhrksenetgirisi.ddl_int_cariislemturu_id.SelectedValue = 4
        frmhrksenetgirisi.ddl_int_hareket_id.SelectedValue = 3
        ' The number is computed at this moment, so two forms opened before either one is saved
        ' can receive the same value.
        frmhrksenetgirisi.txt_nva_makbuzno.Text = senetgirismakbuznoolustur()
        frmhrksenetgirisi.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrksenetgirisi.msk_dat_makbuztarihi)
        frmhrksenetgirisi.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a new type 5 movement on the exit form, with movement 2 preselected and the next type
    ''' 5 receipt number.
    ''' </summary>
    Private Sub btnsenetcikis_Click(sender As Object, e As EventArgs) Handles btnsenetcikis.Click
        frmhrksenetcikis.Show()
        frmhrksenetcikis.ddl_int_cariislemturu_id.SelectedValue = 5
        frmhrksenetcikis.ddl_int_hareket_id.SelectedValue = 2
        frmhrksenetcikis.txt_nva_makbuzno.Text = senetcikismakbuznoolustur()
        frmhrksenetcikis.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrksenetcikis.msk_dat_makbuztarihi)
        frmhrksenetcikis.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        Me.Close()

    End Sub
    ''' <summary>
    ''' Previews a report for the selected movement. It fills a DataSet from sorgula's query,
    ''' registers it with a FastReport template loaded from a fixed file path, and shows the
    ''' preview.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        Dim sorgu = sorgula()
        ' With no selected row, sorgula returns Nothing, and the report is skipped instead of
        ' running an empty query.
        If sorgu Is Nothing Then Return
        Dim cmd = New SqlDataAdapter(CStr(sorgu), vtb.CreateConnection())
        Dim ds As New DataSet
        cmd.Fill(ds)
        Dim rpr As New FastReport.Report

        rpr.Load("c:\data\raporlar\cariislem.frx")
        rpr.RegisterData(ds)
        ' AutoFillDataSet lets the report fill its data sources from the registered DataSet when
        ' it runs.
        rpr.AutoFillDataSet = True
        rpr.Show()

    End Sub
    ''' <summary>
    ''' Opens the FastReport designer on a new, empty report with the selected row's data
    ''' registered. Unlike the preview, no template is loaded. Any failure, including having no
    ''' current row, is shown in lbluyari.
    ''' </summary>
    Sub tasarla()
        Try
            Dim cmd = New SqlDataAdapter(CStr(sorgula()), vtb.CreateConnection())
            Dim ds As New DataSet
            cmd.Fill(ds)
            Dim rpr As New FastReport.Report
            rpr.RegisterData(ds)
            rpr.Design(True)

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click

        ' Only delegates to tasarla, which handles its own errors.
        Call tasarla()

    End Sub

End Class
