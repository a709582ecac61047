' Shows a list of current-account entries of types 2 and 3 from view_carihareket in a grid. The
' list narrows as the user types a receipt number or account name, picks a type, or fills the
' receipt-date or due-date boxes. Each filter handler clears the shared sql field, builds its own
' condition, wraps it in a select on the view and rebinds the grid through vtb.oku_tabloya, and
' any error goes to lbluyari. Editing or double-clicking hands the selected entry's id to an entry
' form chosen by its detail rows and type, then closes this form. The debit and credit buttons
' open new-entry forms with the next receipt number, and the report buttons pass sorgula's
' one-entry query to FastReport.
Imports System.Data.SqlClient
Imports FastReport
Public Class frmlstcariislem
    ''' <summary>
    ''' Used only on load, to fill the type dropdown.
    ''' </summary>
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    ''' <summary>
    ''' Set only by sorgula. The edit and double-click handlers declare their own local id, which
    ''' hides this field.
    ''' </summary>
    Dim id As Integer
    ''' <summary>
    ''' Holds the single row read by the two receipt-number functions.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Database helper. Every read goes through oku_tabloya, and the delete and report code take
    ''' connections from CreateConnection.
    ''' </summary>
    Dim vtb As New veritabani
    ''' <summary>
    ''' Shared and overwritten by every query in the form, so after any call it holds only the most
    ''' recent result.
    ''' </summary>
    Dim dt As DataTable
    ''' <summary>
    ''' The sql field first holds a handler's condition fragment and then the full query. Each
    ''' handler resets it to empty first, so only that handler's own condition applies: typing a
    ''' name drops a date filter that was already shown.
    ''' </summary>
    Dim uyari, sql, sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"

    ''' <summary>
    ''' Loads the list with no extra condition. It runs on load and again after a delete, so the
    ''' grid reflects the removal.
    ''' </summary>
    Sub kasaislemgoster()
        Try
            ' Set dateformat dmy makes SQL Server read the day-first date text from the masked
            ' boxes. The list keeps only types 2 and 3 and puts the newest first, by date and then
            ' time. A failed read leaves the grid as it was and shows the error in lbluyari.
            sql = "set dateformat dmy " &
                         "select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi," &
                                "makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar," &
                                "geneltutar,aciklama " &
                                "from view_carihareket " &
                                "where cariislemturu_id=2 or cariislemturu_id=3 " &
                                "  order by makbuztarihi desc,makbuzsaati desc"

            ' Assigning the new table as DataSource replaces all rows the grid showed before.
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Fills the type dropdown through opr1 with the cariislemturu list before the first list load.
    ''' </summary>
    Private Sub frmstokfisleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        opr1.combo_doldur(ddl_int_cariislemturu_id, operator1.combotip.cariislemturu, 0, 0)
        kasaislemgoster()
    End Sub
    ''' <summary>
    ''' Returns the next receipt number for type 2 entries: the largest makbuzno of that type plus
    ''' one. On an error the message goes to lbluyari and no value is returned, so the caller gets
    ''' Nothing.
    ''' </summary>
    Public Function cariborcmakbuznoolustur()
        Dim makbuzno As Integer = 0
        Try
            ' CONVERT makes MAX compare numerically. Compared as text, "9" beats "10", but as
            ' integers the max is 10 and the next number is 11. A non-numeric makbuzno of this
            ' type makes the conversion fail and lands in the Catch.
            Dim sql As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_carihareket where cariislemturu_id=2"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' With no type 2 entries, MAX returns NULL, which reads back as an empty string, so
            ' numbering starts at 1.
            If String.IsNullOrEmpty(dr("makbuzno").ToString) Then
                makbuzno += 1
            Else
                ' An aggregate query without GROUP BY returns exactly one row, so this loop runs
                ' once. For example, a max of 41 gives 42.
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
    ''' Same as the type 2 function but counts only type 3 entries, so the two types are numbered
    ''' independently. For example, maxima of 41 and 7 give 42 and 8.
    ''' </summary>
    Public Function carialacakmakbuznoolustur()
        Dim makbuzno As Integer = 0
        Try
            Dim sql As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_carihareket where cariislemturu_id=3"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr("makbuzno").ToString) Then
                makbuzno += 1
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
    ''' The form to open depends on two things: whether the entry has rows in tbl_carihareketdetay,
    ''' and its cariislemturu_id. With no row selected it does nothing.
    ''' </summary>
    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click
        ' Without a selected row there is no id to hand on.
        If dgv_tbl_cariislem.CurrentRow Is Nothing Then Exit Sub
        Dim id As Integer
        id = dgv_tbl_cariislem.CurrentRow.Cells("carihareket_id").Value
        ' Detail rows for this entry decide whether the senet forms or the plain debit/credit
        ' forms open.
        sql = "select * from tbl_carihareketdetay where carihareket_id=" & id.ToString & ""
        dt = vtb.oku_tabloya(sql)
        ' With detail rows, type 3 opens frmhrksenetcikis and type 2 opens frmhrksenetgirisi.
        ' Other types do nothing.
        If dt.Rows.Count > 0 Then
            Try
                Dim cariislemturu_id As Integer
                cariislemturu_id = dgv_tbl_cariislem.CurrentRow.Cells("cariislemturu_id").Value
                If cariislemturu_id = 3 Then
                    ' The id is written into the target form's box before that form is shown, so
                    ' it is already there when the form appears.
                    frmhrksenetcikis.txt_int_carihareket_id.Text = id
                    Me.Close()
                    frmhrksenetcikis.Show()
                End If
                If cariislemturu_id = 2 Then
                    frmhrksenetgirisi.txt_int_carihareket_id.Text = id
                    Me.Close()
                    frmhrksenetgirisi.Show()
                End If
            Catch ex As Exception
            End Try
        Else

            ' Without detail rows, type 3 opens frmhrkcarialacak, type 2 opens frmhrkcariborc and
            ' type 4 opens frmhrksenetgirisi. Any other type leaves this form open.
            Try
                Dim carihareket_id As Integer
                carihareket_id = dgv_tbl_cariislem.CurrentRow.Cells("carihareket_id").Value
                Dim cariislemturu_id As Integer
                cariislemturu_id = dgv_tbl_cariislem.CurrentRow.Cells("cariislemturu_id").Value

                If cariislemturu_id = 3 Then
                    frmhrkcarialacak.txt_int_carihareket_id.Text = carihareket_id
                    Me.Close()
                    frmhrkcarialacak.Show()
                End If
                If cariislemturu_id = 2 Then
                    frmhrkcariborc.txt_int_carihareket_id.Text = carihareket_id
                    Me.Close()
                    frmhrkcariborc.Show()
                End If
                If cariislemturu_id = 4 Then
                    frmhrksenetgirisi.txt_int_carihareket_id.Text = carihareket_id
                    Me.Close()
                    frmhrksenetgirisi.Show()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected entry only when tbl_carihareketdetay has no rows for it. Otherwise it
    ''' puts a warning in lbluyari and deletes nothing. With no row selected, reading CurrentRow
    ''' throws, and the message goes to lbluyari.
    ''' </summary>
    Sub kasahareketsil()
        Try
            Dim carihareket_id As Integer
            carihareket_id = dgv_tbl_cariislem.CurrentRow.Cells("carihareket_id").Value
            sql = "set dateformat dmy select carihareket_id from tbl_carihareketdetay where carihareket_id=" & carihareket_id.ToString & ""
            dt = vtb.oku_tabloya(sql)
            ' An entry with detail rows is kept, so the details never point at a missing entry.
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Fiş satırında İşlem Görmüş"
            Else
                ' Clears any earlier warning before the delete runs.
                lbluyari.Text = ""
                Dim sil As New SqlCommand
                sil.Connection = vtb.CreateConnection()
                sil.CommandText = "delete from tbl_carihareket where carihareket_id=@carihareket_id"
                ' The id is passed as an Int parameter rather than joined into the text.
                sil.Parameters.Add("@carihareket_id", SqlDbType.Int).Value = dgv_tbl_cariislem.CurrentRow.Cells("carihareket_id").Value
                sil.Connection.Open()
                ' Finally closes the connection even if the delete fails. The exception then
                ' reaches the outer Catch and its message is shown.
                Try
                    sil.ExecuteNonQuery()
                Finally
                    sil.Connection.Close()
                End Try
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Reloads the list after every delete attempt, including one that was refused. Both called
    ''' methods catch their own errors.
    ''' </summary>
    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        Try
            kasahareketsil()
            kasaislemgoster()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btntahsilat_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Rebuilds the list by receipt date from both date boxes. "  .  ." is the text of an empty
    ''' masked box. Start only gives an exact-date match, end only gives a range from the code's
    ''' fixed early date up to the end, and both gives an inclusive range. Both empty adds the
    ''' always-true 1=1, so the full list returns.
    ''' </summary>
    Private Sub msk_dat_makbuztarihi_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_makbuztarihi.TextChanged
        Try
            sql = ""
            If msk_dat_makbuztarihi.Text <> "  .  ." And msk_dat_makbuztarihi1.Text = "  .  ." Then
                sql = " and makbuztarihi='" & msk_dat_makbuztarihi.Text & "' "
            End If
            If msk_dat_makbuztarihi.Text = "  .  ." And msk_dat_makbuztarihi1.Text <> "  .  ." Then
                sql = " and makbuztarihi  between '01.01.1900' and  '" & msk_dat_makbuztarihi1.Text & "' "
            End If
            If msk_dat_makbuztarihi.Text = "  .  ." And msk_dat_makbuztarihi1.Text = "  .  ." Then
                sql = " and 1=1 "
            End If
            If msk_dat_makbuztarihi.Text <> "  .  ." And msk_dat_makbuztarihi1.Text <> "  .  ." Then
                sql = " and makbuztarihi>='" & msk_dat_makbuztarihi.Text & "' and makbuztarihi<='" & msk_dat_makbuztarihi1.Text & "'"
            End If
            ' The parentheses keep the appended and-conditions applying to both types. Without
            ' them, "a or b and c" would read as "a or (b and c)", and every type 2 row would pass
            ' regardless of date.
            sql = "set dateformat dmy " &
                                "select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi," &
                                "makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar," &
                                "geneltutar,aciklama " &
                                "from view_carihareket " &
                                "where (cariislemturu_id=2 or cariislemturu_id=3)   " & sql &
                                " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' The secim value names the target box and differs for each of the four picker buttons. It is
    ''' set before ShowDialog, so it is in place while the picker is open.
    ''' </summary>
    Private Sub btnkasatarihsec_Click(sender As Object, e As EventArgs) Handles btnkasatarihsec.Click
        'cari işlemler listesi için makbuz tarihine göre sorgular
        frmtarihsaat.secim.Text = "cariislemlerilistesimakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub


    ''' <summary>
    ''' Routes the double-clicked entry like btnduzelt, but when there are no detail rows only types
    ''' 2 and 3 open a form.
    ''' </summary>
    Private Sub dgv_tbl_kasaislem_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_cariislem.CellDoubleClick
        Dim id As Integer
        id = dgv_tbl_cariislem.CurrentRow.Cells("carihareket_id").Value
        sql = "select * from tbl_carihareketdetay where carihareket_id=" & id.ToString & ""
        dt = vtb.oku_tabloya(sql)
        If dt.Rows.Count > 0 Then
            Try
                Dim cariislemturu_id As Integer
                cariislemturu_id = dgv_tbl_cariislem.CurrentRow.Cells("cariislemturu_id").Value
                If cariislemturu_id = 2 Then
                    frmhrksenetgirisi.txt_int_carihareket_id.Text = id
                    Me.Close()
                    frmhrksenetgirisi.Show()
                End If
                If cariislemturu_id = 3 Then
                    frmhrksenetcikis.txt_int_carihareket_id.Text = id
                    Me.Close()
                    frmhrksenetcikis.Show()
                End If
            Catch ex As Exception
            End Try
        Else
            Try
                Dim cariislemturu_id As Integer
                cariislemturu_id = dgv_tbl_cariislem.CurrentRow.Cells("cariislemturu_id").Value
                If cariislemturu_id = 2 Then
                    frmhrkcariborc.txt_int_carihareket_id.Text = id
                    Me.Close()
                    frmhrkcariborc.Show()
                End If
                If cariislemturu_id = 3 Then
                    frmhrkcarialacak.txt_int_carihareket_id.Text = id
                    Me.Close()
                    frmhrkcarialacak.Show()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reads the selected entry's id into the id field and returns a query for all view columns of
    ''' that one entry. For example, id 15 gives "... where carihareket_id=15 ...". With no row
    ''' selected, the swallowed exception makes it return Nothing.
    ''' </summary>
    Function sorgula()
        Try
            id = dgv_tbl_cariislem.CurrentRow.Cells("carihareket_id").Value
            sql = ""
            sql = sql & "set dateformat dmy " &
               "select * " &
               "from view_carihareket " &
                "where carihareket_id=" & id & "" &
                    " order by makbuztarihi desc,makbuzsaati desc"
            Return sql

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Matches account names that start with the typed text: the % goes after the text only. An
    ''' empty box adds no condition, so the full type 2/3 list returns.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_cariadi.TextChanged
        Try
            sql = ""
            Dim Str As String = "%"
            If txt_nva_cariadi.Text <> "" Then
                ' Doubling quotes keeps the text inside the literal. Typed a'b becomes 'a''b%'.
                sql = " and cariadi like '" & (txt_nva_cariadi.Text.Replace("'", "''")) & Str & "'"
            End If
            sql = "set dateformat dmy " &
                           "select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi," &
                                "makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar," &
                                "geneltutar,aciklama " &
                                "from view_carihareket " &
                                "where (cariislemturu_id=2 or cariislemturu_id=3)  " & sql &
                                " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Exact match on makbuzno, not a prefix match. An empty box returns the full list.
    ''' </summary>
    Private Sub txt_nva_makbuzno_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_makbuzno.TextChanged
        Try
            sql = ""
            Dim Str As String = "%"
            If txt_nva_makbuzno.Text <> "" Then
                sql = " and makbuzno='" & (txt_nva_makbuzno.Text.Replace("'", "''")) & "'"
            End If
            sql = "set dateformat dmy " &
                           "select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi," &
                                "makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar," &
                                "geneltutar,aciklama " &
                                "from view_carihareket " &
                                "where (cariislemturu_id=2 or cariislemturu_id=3)  " & sql &
                                " order by makbuztarihi desc,makbuzsaati desc"

            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same four cases as the receipt-date filter, applied to vadetarihi. Rows are still
    ''' ordered by receipt date and time.
    ''' </summary>
    Private Sub msk_dat_vadetarihi_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_vadetarihi.TextChanged
        Try
            sql = ""
            If msk_dat_vadetarihi.Text <> "  .  ." And msk_dat_vadetarihi1.Text = "  .  ." Then
                sql = " and vadetarihi='" & msk_dat_vadetarihi.Text & "' "
            End If
            If msk_dat_vadetarihi.Text = "  .  ." And msk_dat_vadetarihi1.Text <> "  .  ." Then
                sql = " and vadetarihi  between '01.01.1900' and  '" & msk_dat_vadetarihi1.Text & "' "
            End If
            If msk_dat_vadetarihi.Text = "  .  ." And msk_dat_vadetarihi1.Text = "  .  ." Then
                sql = " and 1=1 "
            End If
            If msk_dat_vadetarihi.Text <> "  .  ." And msk_dat_vadetarihi1.Text <> "  .  ." Then
                sql = " and vadetarihi>='" & msk_dat_vadetarihi.Text & "' and vadetarihi<='" & msk_dat_vadetarihi1.Text & "'"
            End If
            sql = "set dateformat dmy " &
                                "select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi," &
                                "makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar," &
                                "geneltutar,aciklama " &
                                "from view_carihareket " &
                                "where (cariislemturu_id=2 or cariislemturu_id=3)   " & sql &
                                " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Filters by the type name shown in the dropdown. The where clause starts with 1=1, so the
    ''' pieces built here can be appended as they are.
    ''' </summary>
    Private Sub ddl_int_cariislemturu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_cariislemturu_id.SelectedIndexChanged
        Try
            sql = ""
            If ddl_int_cariislemturu_id.Text <> "" Then
                sql = sql & " and cariislemturu='" & ddl_int_cariislemturu_id.Text.Replace("'", "''") & "'"
            End If

            ' Each of the next two steps appends an or-clause and then the whole string built so
            ' far, so the fragment doubles in length. Since and binds tighter than or, with name X
            ' the result keeps the rows whose cariislemturu is X. With an empty name it is "1=1 or
            ' ...", which keeps every row of the view.
            sql = sql & " or  cariislemturu_id=3 " & sql
            sql = sql & " or  cariislemturu_id=2 " & sql

            sql = "set dateformat dmy " &
                               "select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi," &
                                    "makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar," &
                                    "geneltutar,aciklama " &
                                    "from view_carihareket " &
                                    " where 1=1   " & sql &
                                " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Opens the picker for the start box of the due date.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'cari işlemler listesi için vade tarihine göre sorgular
        frmtarihsaat.secim.Text = "cariislemlerilistesivadetarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Resets every filter to its empty state. Each change raises that control's TextChanged or
    ''' SelectedIndexChanged handler when the value actually changes, so the grid is queried again
    ''' as the filters clear.
    ''' </summary>
    Private Sub btntemizle_Click(sender As Object, e As EventArgs) Handles btntemizle.Click
        txt_nva_makbuzno.Text = ""
        txt_nva_cariadi.Text = ""
        ddl_int_cariislemturu_id.SelectedValue = 0
        msk_dat_makbuztarihi.Text = "  .  ."
        msk_dat_makbuztarihi1.Text = "  .  ."
        msk_dat_vadetarihi.Text = "  .  ."
        msk_dat_vadetarihi1.Text = "  .  ."
        ' The masked boxes are passed to tarihduzelt only after their text has been reset.
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        vtb.tarihduzelt(msk_dat_makbuztarihi1)
        vtb.tarihduzelt(msk_dat_vadetarihi)
        vtb.tarihduzelt(msk_dat_vadetarihi1)
        txt_nva_makbuzno.Focus()
    End Sub

    ''' <summary>
    ''' Opens the picker for the end box of the receipt date.
    ''' </summary>
    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        'cari işlemler listesi için makbuz tarihine göre sorgular
        frmtarihsaat.secim.Text = "cariislemlerilistesimakbuztarihi1"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Mirror of the start-date handler, so a change in either box rebuilds the condition from both
    ''' boxes.
    ''' </summary>
    Private Sub msk_dat_makbuztarihi1_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_makbuztarihi1.TextChanged
        Try
            sql = ""
            If msk_dat_makbuztarihi.Text <> "  .  ." And msk_dat_makbuztarihi1.Text = "  .  ." Then
                sql = " and makbuztarihi='" & msk_dat_makbuztarihi.Text & "' "
            End If
            If msk_dat_makbuztarihi.Text = "  .  ." And msk_dat_makbuztarihi1.Text <> "  .  ." Then
                sql = " and makbuztarihi  between '01.01.1900' and  '" & msk_dat_makbuztarihi1.Text & "' "
            End If
            If msk_dat_makbuztarihi.Text = "  .  ." And msk_dat_makbuztarihi1.Text = "  .  ." Then
                sql = " and 1=1 "
            End If
            If msk_dat_makbuztarihi.Text <> "  .  ." And msk_dat_makbuztarihi1.Text <> "  .  ." Then
                sql = " and makbuztarihi>='" & msk_dat_makbuztarihi.Text & "' and makbuztarihi<='" & msk_dat_makbuztarihi1.Text & "'"
            End If
            sql = "set dateformat dmy " &
                                "select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi," &
                                "makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar," &
                                "geneltutar,aciklama " &
                                "from view_carihareket " &
                                "where (cariislemturu_id=2 or cariislemturu_id=3)   " & sql &
                                " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Opens the picker for the end box of the due date.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'cari işlemler listesi için vade tarihine göre sorgular
        frmtarihsaat.secim.Text = "cariislemlerilistesivadetarihi1"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Mirror of the start due-date handler, so either box rebuilds the condition from both.
    ''' </summary>
    Private Sub msk_dat_vadetarihi1_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_vadetarihi1.TextChanged
        Try
            sql = ""
            If msk_dat_vadetarihi.Text <> "  .  ." And msk_dat_vadetarihi1.Text = "  .  ." Then
                sql = " and vadetarihi='" & msk_dat_vadetarihi.Text & "' "
            End If
            If msk_dat_vadetarihi.Text = "  .  ." And msk_dat_vadetarihi1.Text <> "  .  ." Then
                sql = " and vadetarihi  between '01.01.1900' and  '" & msk_dat_vadetarihi1.Text & "' "
            End If
            If msk_dat_vadetarihi.Text = "  .  ." And msk_dat_vadetarihi1.Text = "  .  ." Then
                sql = " and 1=1 "
            End If
            If msk_dat_vadetarihi.Text <> "  .  ." And msk_dat_vadetarihi1.Text <> "  .  ." Then
                sql = " and vadetarihi>='" & msk_dat_vadetarihi.Text & "' and vadetarihi<='" & msk_dat_vadetarihi1.Text & "'"
            End If
            sql = "set dateformat dmy " &
                                "select carihareket_id,cariadi,makbuztarihi,makbuzsaati,vadetarihi," &
                                "makbuzno,cariislemturu,cariislemturu_id,cari_id,tutar,odenentutar," &
                                "geneltutar,aciklama " &
                                "from view_carihareket " &
                                "where (cariislemturu_id=2 or cariislemturu_id=3)   " & sql &
                                " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_cariislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Opens the debit entry form preset to type 2 and hareket 2, with the next type 2 receipt
    ''' number and the current date and time, then closes this list. The number is computed when the
    ''' button is pressed, not when the entry is saved.
    ''' </summary>
    Private Sub btncariborc_Click(sender As Object, e As EventArgs) Handles btncariborc.Click
        frmhrkcariborc.Show()
        frmhrkcariborc.ddl_int_cariislemturu_id.SelectedValue = 2
        frmhrkcariborc.ddl_int_hareket_id.SelectedValue = 2
        frmhrkcariborc.txt_nva_makbuzno.Text = cariborcmakbuznoolustur()
        frmhrkcariborc.msk_dat_makbuztarihi.Text = Now.ToShortDateString()
        vtb.tarihduzelt(frmhrkcariborc.msk_dat_makbuztarihi)
        frmhrkcariborc.msk_dat_makbuzsaati.Text = Now.ToLongTimeString().ToString
        Me.Close()
    End Sub

    ''' <summary>
    ''' Credit counterpart of the debit button: type 3, hareket 3, and the next type 3 receipt
    ''' number.
    ''' </summary>
    Private Sub btncarialacak_Click(sender As Object, e As EventArgs) Handles btncarialacak.Click
        frmhrkcarialacak.Show()
        frmhrkcarialacak.ddl_int_cariislemturu_id.SelectedValue = 3
        frmhrkcarialacak.ddl_int_hareket_id.SelectedValue = 3
        frmhrkcarialacak.txt_nva_makbuzno.Text = carialacakmakbuznoolustur()
        frmhrkcarialacak.msk_dat_makbuztarihi.Text = Now.ToShortDateString()
        vtb.tarihduzelt(frmhrkcarialacak.msk_dat_makbuztarihi)
        frmhrkcarialacak.msk_dat_makbuzsaati.Text = Now.ToLongTimeString().ToString
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fill opens and closes the connection itself. The report file is loaded from the fixed path
    ''' before the data is registered.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        ' Nothing here means no row was selected, so no report opens.
        Dim sorgu = sorgula()
        If sorgu Is Nothing Then Return
        ' sorgula is declared without a return type, so its result is converted to String for the
        ' adapter.
        Dim da As SqlDataAdapter = New SqlDataAdapter(CStr(sorgu), vtb.CreateConnection())
        Dim dts As DataSet = New DataSet
        ' Fill puts the one-entry result in a table named "Table" inside the DataSet.
        da.Fill(dts)
        Dim report As New FastReport.Report
        report.Load("c:\data\raporlar\cariislem.frx")
        ' The data is registered after Load, so the loaded report can use it.
        report.RegisterData(dts)
        report.AutoFillDataSet = True
        report.Show()
    End Sub
    ''' <summary>
    ''' Opens the FastReport designer with the selected entry's data registered but no report file
    ''' loaded. With no row selected, the query text is empty, Fill fails and the message goes to
    ''' lbluyari.
    ''' </summary>
    Sub tasarla()
        Try
            Dim da As SqlDataAdapter = New SqlDataAdapter(CStr(sorgula()), vtb.CreateConnection())
            Dim dts As DataSet = New DataSet
            da.Fill(dts)
            Dim report As New FastReport.Report
            report.RegisterData(dts)
            report.Design(True)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Opens the designer through tasarla, which handles its own errors.
    ''' </summary>
    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click
        tasarla()
    End Sub
End Class
