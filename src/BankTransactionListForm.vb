Imports System.Data.SqlClient


''' <summary>
''' Windows form that lists bank account movements from view_bankahareket in a grid, filters them,
''' opens the matching entry form for a new or selected movement, deletes movements and prints a
''' report for one movement.
''' </summary>
Public Class frmlstbankahesapislemleri
    ''' <summary>
    ''' Fills the bank and movement-type combo boxes on load.
    ''' </summary>
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    Dim id As Integer
    Dim dr As DataRow
    ''' <summary>
    ''' Runs every query on this form through oku_tabloya, and supplies connections for the delete
    ''' and the report adapters.
    ''' </summary>
    Dim vtb As New veritabani
    ''' <summary>
    ''' Shared scratch fields: the handlers assign dt, dr and sql in turn, so none of them holds a
    ''' value that outlives the handler that set it.
    ''' </summary>
    Dim dt As DataTable
    Dim uyari, sql, sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"

    ''' <summary>
    ''' Loads every movement, newest receipt date and time first. The search handlers use the same
    ''' column list and ordering when they rebuild the grid.
    ''' </summary>
    Sub bankaislemgoster()
        Try
            ' "set dateformat dmy" makes SQL Server read date strings as day-month-year. The date
            ' filters below depend on it for their dotted dd.mm.yyyy text.
            sql = "set dateformat dmy "
            sql = sql & "select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,bankaislemturu,gonderenhesap_id,banka,alicihesap_id,alicibanka,cari_id,kasa_id,cariadi,kasaadi,tutar,aciklama "
            sql = sql & " from view_bankahareket where 1=1 "
            sql = sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_bankaislem.DataSource = dt

        Catch ex As Exception
            ' Errors are shown in the warning label rather than raised, and the grid keeps its
            ' previous contents.
            lbluyari.Text = ex.Message
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' The combos are filled before the full list is loaded. Any selection-change query they fire
    ''' is then replaced by the unfiltered grid.
    ''' </summary>
    Private Sub frmstokfisleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        opr1.combo_doldur(ddl_int_banka_id, operator1.combotip.banka, 0, 0)

        opr1.combo_doldur(ddl_int_bankaislemturu_id, operator1.combotip.bankaislemturu, 0, 0)

        bankaislemgoster()


    End Sub
    ''' <summary>
    ''' Proposes the next receipt number for one movement type: the largest numeric makbuzno of that
    ''' type plus one. Numbering is kept separately per type.
    ''' </summary>
    Public Function bankamakbuznoolustur(bankaislemturu As Integer)
        Dim sayi As Integer = 0
        Try
            ' MAX without GROUP BY always returns exactly one row. That row holds NULL when the
            ' type has no movements yet.
            Dim sorgu As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_bankahesaphareket where bankaislemturu_id=" & bankaislemturu.ToString
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)

            ' A NULL maximum reads back as DBNull, whose ToString is empty, so the first receipt
            ' of a type is 1.
            If String.IsNullOrEmpty(dr("makbuzno").ToString) Then
                sayi = sayi + 1
            Else
                ' The loop runs once over the single aggregate row. For example, a stored maximum
                ' of 41 yields 42.
                For Each satir As DataRow In dt.Rows
                    sayi = CInt(satir("makbuzno")) + 1
                Next
            End If
            ' The function has no declared return type, so it returns Object. Callers place the
            ' result straight into a receipt-number text box.
            Return sayi

        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If
            ' On an error the message goes to the label and the function returns Nothing, which
            ' leaves the caller's text box empty.
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Opens the edit form that belongs to the selected row's movement type, from 2 to 8. Other
    ''' type ids do nothing. An error, such as no current row, is swallowed.
    ''' </summary>
    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click
        Try
            Dim id As Integer
            Dim aramaturu As Integer
            id = dgv_tbl_bankaislem.CurrentRow.Cells("bankahareket_id").Value
            aramaturu = dgv_tbl_bankaislem.CurrentRow.Cells("bankaislemturu_id").Value
            If aramaturu = 2 Then
                ' The movement id is written into the target form's id box before Show, so it is
                ' already there when the form appears.
                frmhrkbankagelenhavale.txt_int_bankahesaphareket_id.Text = id
                frmhrkbankagelenhavale.Show()
            End If
            If aramaturu = 3 Then
                frmhrkbankagidenhavale.txt_int_bankahesaphareket_id.Text = id
                frmhrkbankagidenhavale.Show()
            End If

            If aramaturu = 4 Then
                frmhrkbankavirman.txt_int_bankahesaphareket_id.Text = id
                frmhrkbankavirman.Show()
            End If
            If aramaturu = 5 Then
                frmhrkbankayaparayatirma.txt_int_bankahesaphareket_id.Text = id
                frmhrkbankayaparayatirma.Show()
            End If
            If aramaturu = 6 Then
                frmhrkbankadanparacekme.txt_int_bankahesaphareket_id.Text = id
                frmhrkbankadanparacekme.Show()
            End If
            If aramaturu = 7 Then
                frmhrkbankatahsil.txt_int_bankahesaphareket_id.Text = id
                frmhrkbankatahsil.Show()
            End If
            If aramaturu = 8 Then
                frmhrkbankatediye.txt_int_bankahesaphareket_id.Text = id
                frmhrkbankatediye.Show()
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the grid's current movement with a parameterised command, keyed on its
    ''' bankahareket_id.
    ''' </summary>
    Sub bankahareketsil()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = "delete from tbl_bankahesaphareket where bankahareket_id=@bankahareket_id"
            cmd.Parameters.Add("@bankahareket_id", SqlDbType.Int).Value = dgv_tbl_bankaislem.CurrentRow.Cells("bankahareket_id").Value
            cmd.Connection.Open()
            ' The inner Finally closes the connection even when ExecuteNonQuery throws. The outer
            ' Catch then reports the error in the label.
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
        Catch ex As Exception
            lbluyari.Text = ex.Message
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The grid is reloaded after the delete so the removed row disappears. If the delete fails,
    ''' the reload still runs.
    ''' </summary>
    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        Try
            bankahareketsil()
            bankaislemgoster()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts a new transfer (type 4). It opens the entry form, preselects the type and fills in
    ''' the next type-4 receipt number and the current date and time, then closes this list.
    ''' </summary>
    Private Sub btnvirman_Click(sender As Object, e As EventArgs) Handles btnvirman.Click
        frmhrkbankavirman.Show()

        frmhrkbankavirman.ddl_int_bankaislemturu_id.SelectedValue = 4

        frmhrkbankavirman.txt_nva_makbuzno.Text = bankamakbuznoolustur(4)

        frmhrkbankavirman.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkbankavirman.msk_dat_makbuztarihi)
        frmhrkbankavirman.msk_dat_makbuzsaati.Text = Now.ToLongTimeString


        Me.Close()
    End Sub

    Private Sub msk_dat_makbuztarihi_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_makbuztarihi.TextChanged
        Try
            sql = ""
            ' The masked date box reads "  .  ." when left blank. The four branches are: only a
            ' start date gives that exact day; only an end date gives everything from 01.01.1900
            ' up to it; both give an inclusive range; neither adds no date filter.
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
            ' The date filter replaces the others. Each search handler rebuilds the whole query
            ' with only its own condition, so filters do not combine.
            sql = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,bankaislemturu,gonderenhesap_id,banka,alicihesap_id,alicibanka,cari_id,cariadi,kasa_id,kasaadi,tutar,aciklama  from view_bankahareket where 1=1 " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_bankaislem.DataSource = dt
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_bankaislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnkasatarihsec_Click(sender As Object, e As EventArgs) Handles btnkasatarihsec.Click
        ' The secim text tells the shared date-time picker which field on this form to fill. Its
        ' write triggers this form's TextChanged filter.
        frmtarihsaat.secim.Text = "bankaislemlerilistesimakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Works like the edit button, except that this list form is closed before the edit form is
    ''' shown.
    ''' </summary>
    Private Sub dgv_tbl_kasaislem_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_bankaislem.CellDoubleClick
        Try
            Dim id As Integer
            Dim aramaturu As Integer
            id = dgv_tbl_bankaislem.CurrentRow.Cells("bankahareket_id").Value
            aramaturu = dgv_tbl_bankaislem.CurrentRow.Cells("bankaislemturu_id").Value
            If aramaturu = 2 Then
                frmhrkbankagelenhavale.txt_int_bankahesaphareket_id.Text = id
                Me.Close()
                frmhrkbankagelenhavale.Show()

            End If
            If aramaturu = 3 Then
                frmhrkbankagidenhavale.txt_int_bankahesaphareket_id.Text = id
                Me.Close()
                frmhrkbankagidenhavale.Show()
            End If
            If aramaturu = 4 Then
                frmhrkbankavirman.txt_int_bankahesaphareket_id.Text = id
                Me.Close()
                frmhrkbankavirman.Show()


            End If
            If aramaturu = 5 Then
                frmhrkbankayaparayatirma.txt_int_bankahesaphareket_id.Text = id
                Me.Close()
                frmhrkbankayaparayatirma.Show()

            End If
            If aramaturu = 6 Then
                frmhrkbankadanparacekme.txt_int_bankahesaphareket_id.Text = id
                Me.Close()
                frmhrkbankadanparacekme.Show()

            End If
            If aramaturu = 7 Then
                frmhrkbankatahsil.txt_int_bankahesaphareket_id.Text = id
                Me.Close()
                frmhrkbankatahsil.Show()
            End If
            If aramaturu = 8 Then
                frmhrkbankatediye.txt_int_bankahesaphareket_id.Text = id
                Me.Close()
                frmhrkbankatediye.Show()
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds the single-row query for the selected movement that the report and the designer use.
    ''' It also stores that id in the form-level id field.
    ''' </summary>
    Function sorgula()
        Try
            id = dgv_tbl_bankaislem.CurrentRow.Cells(
            "bankahareket_id").Value
            sql = ""
            sql = "set dateformat dmy "
            sql = sql & "select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,bankaislemturu,gonderenhesap_id,banka,alicihesap_id,alicibanka,cari_id,cariadi,kasa_id,kasaadi,tutar,aciklama "
            sql = sql & " from view_bankahareket where bankahareket_id=" & id & " order by makbuztarihi desc,makbuzsaati desc"
            ' The return is Object. When there is no current row, the Catch exits and Nothing is
            ' returned, which btnrapor checks for.
            Return sql
        Catch ex As Exception
            Exit Function
        End Try
    End Function
    Private Sub ddl_int_banka_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_banka_id.SelectedIndexChanged
        Try
            sql = ""
            ' Single quotes in the bank name are doubled so that the name stays inside its SQL
            ' string literal.
            If ddl_int_banka_id.Text <> "" Then
                sql = " and (banka='" & Replace(ddl_int_banka_id.Text, "'", "''") & "'"
            End If
            If ddl_int_banka_id.Text <> "" Then
                sql = sql & " or alicibanka='" & Replace(ddl_int_banka_id.Text, "'", "''") & "')"
            End If
            ' The condition built so far is appended again after each OR. Because AND binds
            ' tighter than OR, the final WHERE is (type 2 AND bank) OR (type 4 AND bank) OR (type
            ' 3 AND bank). It matches a bank on either the sending or the receiving side.
            sql = sql & " or  bankaislemturu_id=4 " & sql
            sql = sql & " or  bankaislemturu_id=3 " & sql

            ' With the bank box empty the bank condition is blank, and the grid shows every
            ' movement of types 2, 3 and 4.
            sql = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,bankaislemturu,gonderenhesap_id,banka,alicihesap_id,alicibanka,cari_id,cariadi,kasa_id,kasaadi,tutar,aciklama  from view_bankahareket where 1=1 and bankaislemturu_id=2" & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_bankaislem.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    Private Sub msk_dat_makbuztarihi_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles msk_dat_makbuztarihi.MaskInputRejected

    End Sub

    Private Sub dgv_tbl_bankaislem_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_bankaislem.CellContentClick

    End Sub

    Private Sub txt_nva_makbuzno_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_makbuzno.TextChanged
        Try
            sql = ""
            ' An empty receipt number removes the filter and shows all movements. Otherwise the
            ' match must be exact.
            If txt_nva_makbuzno.Text <> "" Then
                sql = " and makbuzno='" & Replace(txt_nva_makbuzno.Text, "'", "''") & "'"
            End If
            sql = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,bankaislemturu,gonderenhesap_id,banka,alicihesap_id,alicibanka,cari_id,cariadi,kasa_id,kasaadi,tutar,aciklama  from view_bankahareket where 1=1" & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_bankaislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub ddl_int_bankaislemturu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_bankaislemturu_id.SelectedIndexChanged
        Try
            sql = ""
            ' Matching is done on the type's display text (bankaislemturu), not on its id.
            If ddl_int_bankaislemturu_id.Text <> "" Then
                sql = " and bankaislemturu='" & Replace(ddl_int_bankaislemturu_id.Text, "'", "''") & "'"
            End If
            sql = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,bankaislemturu,gonderenhesap_id,banka,alicihesap_id,alicibanka,cari_id,cariadi,kasa_id,kasaadi,tutar,aciklama  from view_bankahareket where 1=1" & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_bankaislem.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Prefix search on the customer name: "%" is added after the typed text, so "Ali" matches "Ali
    ''' Veli".
    ''' </summary>
    Private Sub txt_nva_cariadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_cariadi.TextChanged
        Try
            sql = ""
            ' This local Str hides the form-level field of the same name.
            Dim Str As String = "%"
            If txt_nva_cariadi.Text <> "" Then
                sql = " and cariadi like '" & Replace(txt_nva_cariadi.Text, "'", "''") & Str & "'"
            End If
            sql = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,bankaislemturu,gonderenhesap_id,banka,alicihesap_id,alicibanka,cari_id,cariadi,kasa_id,kasaadi,tutar,aciklama  from view_bankahareket where 1=1" & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_bankaislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Resets every search control. Each assignment raises that control's own change handler, so
    ''' the grid is queried several times. It ends with the result of the last handler that ran.
    ''' </summary>
    Private Sub btntemizle_Click(sender As Object, e As EventArgs) Handles btntemizle.Click
        txt_nva_makbuzno.Text = ""
        txt_nva_cariadi.Text = ""
        ddl_int_bankaislemturu_id.SelectedValue = 0
        ddl_int_banka_id.SelectedValue = 0
        msk_dat_makbuztarihi.Text = "  .  ."
        msk_dat_makbuztarihi1.Text = "  .  ."
        ' tarihduzelt is applied to both date boxes after they are blanked.
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        vtb.tarihduzelt(msk_dat_makbuztarihi1)
        txt_nva_makbuzno.Focus()

    End Sub

    ''' <summary>
    ''' Same picker as the start date, tagged so that it fills the end-date box instead.
    ''' </summary>
    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "bankaislemlerilistesimakbuztarihi1"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same four-case date filter as the start-date handler. It runs when the end date changes, so
    ''' editing either box gives the same result.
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
            sql = "set dateformat dmy select bankahareket_id,makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,bankaislemturu,gonderenhesap_id,banka,alicihesap_id,alicibanka,cari_id,cariadi,kasa_id,kasaadi,tutar,aciklama  from view_bankahareket where 1=1 " & sql & " order by makbuztarihi desc,makbuzsaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_bankaislem.DataSource = dt
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_bankaislem.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Starts an outgoing transfer (type 3). The forms opened this way set ddl_int_hareket_id to 2
    ''' for types 2, 5 and 7 and to 3 for types 3, 6 and 8.
    ''' </summary>
    Private Sub btngidenhavale_Click(sender As Object, e As EventArgs) Handles btngidenhavale.Click
        frmhrkbankagidenhavale.Show()
        frmhrkbankagidenhavale.ddl_int_bankaislemturu_id.SelectedValue = 3
        frmhrkbankagidenhavale.ddl_int_hareket_id.SelectedValue = 3
        ' The receipt number comes from the same type's existing maximum, so it is fixed when the
        ' form opens rather than when the movement is saved.
        frmhrkbankagidenhavale.txt_nva_makbuzno.Text = bankamakbuznoolustur(3)
        frmhrkbankagidenhavale.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        frmhrkbankagidenhavale.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        vtb.tarihduzelt(frmhrkbankagidenhavale.msk_dat_makbuztarihi)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts an incoming transfer (type 2). The date box gets tarihduzelt before the time is
    ''' filled.
    ''' </summary>
    Private Sub btngelenhavale_Click(sender As Object, e As EventArgs) Handles btngelenhavale.Click
        frmhrkbankagelenhavale.Show()
        frmhrkbankagelenhavale.ddl_int_bankaislemturu_id.SelectedValue = 2
        frmhrkbankagelenhavale.ddl_int_hareket_id.SelectedValue = 2
        frmhrkbankagelenhavale.txt_nva_makbuzno.Text = bankamakbuznoolustur(2)
        frmhrkbankagelenhavale.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkbankagelenhavale.msk_dat_makbuztarihi)
        frmhrkbankagelenhavale.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a deposit into the bank (type 5) with direction value 2.
    ''' </summary>
    Private Sub btnbankayaparayatirma_Click(sender As Object, e As EventArgs) Handles btnbankayaparayatirma.Click
        frmhrkbankayaparayatirma.Show()
        frmhrkbankayaparayatirma.ddl_int_bankaislemturu_id.SelectedValue = 5
        frmhrkbankayaparayatirma.ddl_int_hareket_id.SelectedValue = 2
        frmhrkbankayaparayatirma.txt_nva_makbuzno.Text = bankamakbuznoolustur(5)
        frmhrkbankayaparayatirma.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkbankayaparayatirma.msk_dat_makbuztarihi)
        frmhrkbankayaparayatirma.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        Me.Close()

    End Sub

    ''' <summary>
    ''' Starts a withdrawal from the bank (type 6) with direction value 3.
    ''' </summary>
    Private Sub btnbankadanparacekme_Click(sender As Object, e As EventArgs) Handles btnbankadanparacekme.Click
        frmhrkbankadanparacekme.Show()
        frmhrkbankadanparacekme.ddl_int_bankaislemturu_id.SelectedValue = 6
        frmhrkbankadanparacekme.ddl_int_hareket_id.SelectedValue = 3
        frmhrkbankadanparacekme.txt_nva_makbuzno.Text = bankamakbuznoolustur(6)
        frmhrkbankadanparacekme.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkbankadanparacekme.msk_dat_makbuztarihi)
        frmhrkbankadanparacekme.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        Me.Close()

    End Sub

    ''' <summary>
    ''' Starts a bank collection (type 7) with direction value 2.
    ''' </summary>
    Private Sub btnbankatahsil_Click(sender As Object, e As EventArgs) Handles btnbankatahsil.Click
        frmhrkbankatahsil.Show()
        frmhrkbankatahsil.ddl_int_bankaislemturu_id.SelectedValue = 7
        frmhrkbankatahsil.ddl_int_hareket_id.SelectedValue = 2
        frmhrkbankatahsil.txt_nva_makbuzno.Text = bankamakbuznoolustur(7)
        frmhrkbankatahsil.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkbankatahsil.msk_dat_makbuztarihi)
        frmhrkbankatahsil.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a bank payment (type 8) with direction value 3.
    ''' </summary>
    Private Sub bankatediye_Click(sender As Object, e As EventArgs) Handles bankatediye.Click
        frmhrkbankatediye.Show()
        frmhrkbankatediye.ddl_int_bankaislemturu_id.SelectedValue = 8
        frmhrkbankatediye.ddl_int_hareket_id.SelectedValue = 3
        frmhrkbankatediye.txt_nva_makbuzno.Text = bankamakbuznoolustur(8)
        frmhrkbankatediye.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkbankatediye.msk_dat_makbuztarihi)
        frmhrkbankatediye.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        Me.Close()
    End Sub
    ''' <summary>
    ''' Prints the selected movement. It fills a DataSet with the single-row query, loads the report
    ''' layout from a fixed path, registers the data and opens the preview.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        Dim sorgu = sorgula()
        ' With no selected row there is no query, so no report is attempted.
        If sorgu Is Nothing Then Return
        Dim da As New SqlDataAdapter(sorgu, vtb.CreateConnection())
        Dim dset As New DataSet
        da.Fill(dset)
        Dim rapor As New FastReport.Report
        rapor.Load("c:\data\raporlar\bankaislem.frx")
        rapor.RegisterData(dset)
        ' AutoFillDataSet lets FastReport fill the registered tables itself when the report runs.
        rapor.AutoFillDataSet = True
        rapor.Show()
    End Sub


    ''' <summary>
    ''' Opens the FastReport designer on an empty report that already has the selected movement's
    ''' data registered. This lets a layout be built against the same columns the print uses. Any
    ''' error, including no selection, ends the method silently.
    ''' </summary>
    Sub tasarla()
        Try
            Dim da As New SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim dset As New DataSet
            da.Fill(dset)
            Dim rapor As New FastReport.Report
            rapor.RegisterData(dset)
            rapor.Design(True)
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click
        tasarla()
    End Sub


End Class
