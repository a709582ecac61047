Imports System.Data.SqlClient

Public Class frmlstdepofisliste
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    Dim id As Integer
    Dim dr As DataRow
    Dim vtb As New veritabani
    Dim dt As DataTable
    Dim uyari As String
    Dim sql As String
    Dim sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"
    ''' <summary>
    ''' Loads every view_fis row with fisislemturu_id 5, newest date and time first, with no other
    ''' filter. The form load and the delete button both call it, so after a delete the grid again
    ''' shows the full list. Any query error is shown in lbluyari.
    ''' </summary>
    Sub baslikgoster()
        Try
            sql = "select fis_id,fistarihi,fissaati,fisno,fisislemturu,depocikis,depogiris,aciklama,fisislemturu_id from view_fis where 1=1 and  fisislemturu_id=5 order by fistarihi desc,fissaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Both warehouse combos are filled before the first grid load.
    ''' </summary>
    Private Sub frmstokfisleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        opr1.combo_doldur(ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        baslikgoster()
    End Sub
    'fisno oluştur
    Function fisnoolustur(fisislemturu_id As Integer)
        ' Finds the next number for the given fisislemturu_id by taking MAX of fisno converted to
        ' int and adding 1. For example, a stored maximum of 41 yields 42. When that type has no
        ' rows yet, MAX comes back NULL and the result is 1. A non-numeric fisno makes CONVERT
        ' fail. In that case the message goes to lbluyari and the untyped function falls through,
        ' returning Nothing.
        Dim fisno = 0
        Try
            Dim csql As String
            csql = "select MAX(CONVERT(int,fisno)) AS fisno from tbl_fis where fisislemturu_id=" + fisislemturu_id.ToString
            dt = vtb.oku_tabloya(csql)
            dr = dt.Rows(0)
            ' A NULL MAX turns into an empty string through ToString, which is how the no-rows
            ' case is detected here.
            If String.IsNullOrEmpty(dr("fisno").ToString) Then
                fisno = fisno + 1
            Else
                ' The aggregate query returns exactly one row, so this loop runs once and simply
                ' adds 1 to that maximum.
                For Each row As DataRow In dt.Rows
                    fisno = CInt(row("fisno")) + 1
                Next
            End If
            Return fisno
        Catch Hata As Exception
            lbluyari.Text = Hata.Message.ToString

        End Try
    End Function

    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnduzelt.Click, btnduzelt.Click
        ' The edit button and a grid double-click both open the selected row through the same
        ' routine.
        depohareketeaktar()
    End Sub
    Sub fisbaslikcikar()
        ' A header is deleted only if tbl_stokhareket has no row with its fis_id. Otherwise the
        ' message is shown and nothing is deleted. With no current row, the resulting exception is
        ' reported in lbluyari.
        Try
            Dim fisid As Integer
            fisid = dgv_tbl_stokfisliste.CurrentRow.Cells("fis_id").Value

            sql = "set dateformat dmy select fis_id from tbl_stokhareket where fis_id=" + fisid.ToString + ""
            dt = vtb.oku_tabloya(sql)
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Fiş satırında İşlem Görmüş"
            Else
                lbluyari.Text = ""
                Dim sil As New SqlClient.SqlCommand
                sil.Connection = vtb.CreateConnection()
                sil.CommandText = "delete from tbl_fis where fis_id=@fis_id"
                sil.Parameters.Add("@fis_id", SqlDbType.Int).Value = dgv_tbl_stokfisliste.CurrentRow.Cells("fis_id").Value
                ' The connection is opened just for this delete, and the Finally block closes it
                ' even if ExecuteNonQuery throws.
                sil.Connection.Open()
                Try
                    sil.ExecuteNonQuery()
                Finally
                    sil.Connection.Close()
                End Try
            End If
        Catch hata As Exception
            lbluyari.Text = hata.Message
        End Try

    End Sub

    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        ' The two date buttons differ only in the key written to frmtarihsaat.secim before the
        ' modal dialog opens.
        frmtarihsaat.secim.Text = "depofislistesifistarihi"
        frmtarihsaat.ShowDialog()
    End Sub
    'İlk Depo içinde Arama
    Private Sub ddl_int_depo_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_depocikis_id.SelectedIndexChanged
        Try
            ' Each filter handler rebuilds the query from scratch, so only this warehouse filter
            ' applies. Date and item-name filters set in other controls are not combined with it.
            ' An empty combo text adds no clause and gives the full list.
            sql = ""

            ' Single quotes are doubled so a name such as A'B becomes A''B inside the SQL literal.
            If ddl_int_depocikis_id.Text <> "" Then sql = sql + " and depocikis='" + ddl_int_depocikis_id.Text.Replace("'", "''") + "'"
            sql = "select fis_id,fistarihi,fissaati,fisno,fisislemturu,depocikis,depogiris,aciklama,fisislemturu_id from view_fis  where 1=1 and  fisislemturu_id=5 " + sql + " order by fistarihi desc,fissaati desc"

            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch Hata As Exception
            lbluyari.Text = Hata.Message
        End Try
    End Sub

    Sub depohareketeaktar()

        Try
            Dim fisid As Integer = dgv_tbl_stokfisliste.CurrentRow.Cells("fis_id").Value
            Dim fisislemturu_id As Integer = dgv_tbl_stokfisliste.CurrentRow.Cells("fisislemturu_id").Value
            sql = "select * from tbl_fis where fis_id=" + fisid.ToString
            dt = vtb.oku_tabloya(sql)
            ' If the row no longer exists, Rows(0) throws and the error is shown instead of
            ' opening the form.
            dr = dt.Rows(0)
            If fisislemturu_id = 5 Then
                frmhrkdepolararasiaktarimfisi.txt_int_fis_id.Text = fisid
                frmhrkdepolararasiaktarimfisi.txt_nva_fisno.Text = dr("fisno")
                frmhrkdepolararasiaktarimfisi.msk_dat_fistarihi.Text = dr("fistarihi")
                vtb.tarihduzelt(frmhrkdepolararasiaktarimfisi.msk_dat_fistarihi)
                frmhrkdepolararasiaktarimfisi.msk_dat_fissaati.Text = dr("fissaati").ToString
                ' aciklama and toplammiktar are assigned directly, so a NULL value raises a cast
                ' error and the form is not shown. fissaati uses ToString and tolerates NULL.
                frmhrkdepolararasiaktarimfisi.txt_nva_aciklama.Text = dr("aciklama")
                frmhrkdepolararasiaktarimfisi.txt_int_toplammiktar.Text = dr("toplammiktar")
                frmhrkdepolararasiaktarimfisi.Show()
                frmhrkdepolararasiaktarimfisi.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                frmhrkdepolararasiaktarimfisi.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                frmhrkdepolararasiaktarimfisi.ddl_int_fisislemturu_id.SelectedValue = dr("fisislemturu_id")
                frmhrkdepolararasiaktarimfisi.ddl_int_hareket_id.SelectedValue = 2
            End If

        Catch hata As Exception
            lbluyari.Text = hata.Message
        End Try

    End Sub

    Private Sub dgv_tbl_stokfisliste_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokfisliste.CellDoubleClick
        depohareketeaktar()
    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click

        frmhrkdepolararasiaktarimfisi.Show()
        frmhrkdepolararasiaktarimfisi.ddl_int_fisislemturu_id.SelectedValue = 5
        frmhrkdepolararasiaktarimfisi.ddl_int_hareket_id.SelectedValue = 3
        frmhrkdepolararasiaktarimfisi.txt_nva_fisno.Text = fisnoolustur(5)
        frmhrkdepolararasiaktarimfisi.msk_dat_fistarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkdepolararasiaktarimfisi.msk_dat_fistarihi)
        frmhrkdepolararasiaktarimfisi.msk_dat_fissaati.Text = Now.ToLongTimeString
        Me.Close()

    End Sub


    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        ' fisbaslikcikar catches its own errors, so the list reload below still runs and shows
        ' what remains.
        Try
            fisbaslikcikar()
            baslikgoster()


        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub ddl_int_depogiris_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_depogiris_id.SelectedIndexChanged
        Try
            ' Same as the exit-warehouse filter but on depogiris; it replaces any other filter.
            sql = ""
            If ddl_int_depogiris_id.Text <> "" Then sql = sql + " and depogiris='" + ddl_int_depogiris_id.Text.Replace("'", "''") + "'"
            sql = "select fis_id,fistarihi,fissaati,fisno,fisislemturu,depocikis,depogiris,aciklama,fisislemturu_id from view_fis  where 1=1 and  fisislemturu_id=5 " + sql + " order by fistarihi desc,fissaati desc"

            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch Hata As Exception
            lbluyari.Text = Hata.Message
        End Try

    End Sub
    Private Sub msk_dat_fistarihi_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_fistarihi.TextChanged
        ' "  .  ." is the mask's text when no digits are entered. The four conditions are mutually
        ' exclusive, so exactly one clause is chosen. A start date alone matches that exact day.
        ' An end date alone matches everything from 01.01.1900 through it. Both dates give an
        ' inclusive range, and neither adds no restriction.
        Try
            sql = ""
            If msk_dat_fistarihi.Text <> "  .  ." And msk_dat_fistarihi1.Text = "  .  ." Then sql = " and fistarihi='" + msk_dat_fistarihi.Text + "' "
            If msk_dat_fistarihi.Text = "  .  ." And msk_dat_fistarihi1.Text <> "  .  ." Then sql = " and fistarihi  between '01.01.1900' and  '" + msk_dat_fistarihi1.Text + "' "
            If msk_dat_fistarihi.Text = "  .  ." And msk_dat_fistarihi1.Text = "  .  ." Then sql = " and 1=1 "
            If msk_dat_fistarihi.Text <> "  .  ." And msk_dat_fistarihi1.Text <> "  .  ." Then sql = " and fistarihi>='" + msk_dat_fistarihi.Text + "' and fistarihi<='" + msk_dat_fistarihi1.Text + "'"
            ' set dateformat dmy makes SQL Server read the dotted strings as day.month.year.
            sql = "set dateformat dmy select fis_id,fistarihi,fissaati,fisno,fisislemturu,depocikis,depogiris,aciklama,fisislemturu_id from view_fis  where 1=1 and  fisislemturu_id=5 " + sql + " order by fistarihi desc,fissaati desc"

            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch Hata As Exception
            lbluyari.Text = Hata.Message
        End Try
    End Sub

    Private Sub txt_nva_malzemeadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_stokadi.TextChanged
        ' Keeps the headers that have at least one view_stokhareket line whose stokadi starts with
        ' the typed text. The appended % makes it a prefix match. The local Str hides the field of
        ' the same name.
        Try
            sql = ""
            Dim Str As String = "%"
            If txt_nva_stokadi.Text <> "" Then sql = " and view_fis.fis_id in (select view_stokhareket.fis_id from view_stokhareket where stokadi like '" + txt_nva_stokadi.Text.Replace("'", "''") + Str + "')"
            sql = "set dateformat dmy select fis_id,fistarihi,fissaati,fisno,fisislemturu,depocikis,depogiris,aciklama,fisislemturu_id from view_fis  where 1=1 and  fisislemturu_id=5 " + sql + " order by fistarihi desc,fissaati desc"

            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch Hata As Exception
            lbluyari.Text = Hata.Message
        End Try
    End Sub

    Function sorgula()
        ' Builds the report query for the selected row's fis_id. Without a current row it returns
        ' Nothing. SqlDataAdapter.Fill in the caller then fails, and that caller reports the
        ' error.
        Try
            id = dgv_tbl_stokfisliste.CurrentRow.Cells("fis_id").Value
            sql = ""
            sql = sql + "set dateformat dmy select * from view_fisrapor where fis_id=" & id


            Return sql
        Catch ex As Exception
            Return Nothing
        End Try


    End Function

    Private Sub dgv_tbl_stokfisliste_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokfisliste.CellContentClick

    End Sub

    Private Sub btntemizle_Click(sender As Object, e As EventArgs) Handles btntemizle.Click
        ' Each assignment that changes a control fires that control's change handler. Each handler
        ' requeries the grid with only its own filter.
        ddl_int_depocikis_id.SelectedValue = 0
        ddl_int_depogiris_id.SelectedValue = 0
        msk_dat_fistarihi.Text = "  .  ."
        msk_dat_fistarihi1.Text = "  .  ."
        vtb.tarihduzelt(msk_dat_fistarihi)
        vtb.tarihduzelt(msk_dat_fistarihi1)
        txt_nva_stokadi.Text = ""
    End Sub

    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "depofislistesifistarihi1"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub msk_dat_fistarihi1_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_fistarihi1.TextChanged
        Try
            sql = ""
            If msk_dat_fistarihi.Text <> "  .  ." And msk_dat_fistarihi1.Text = "  .  ." Then sql = " and fistarihi='" + msk_dat_fistarihi.Text + "' "
            If msk_dat_fistarihi.Text = "  .  ." And msk_dat_fistarihi1.Text <> "  .  ." Then sql = " and fistarihi  between '01.01.1900' and  '" + msk_dat_fistarihi1.Text + "' "
            If msk_dat_fistarihi.Text = "  .  ." And msk_dat_fistarihi1.Text = "  .  ." Then sql = " and 1=1 "
            If msk_dat_fistarihi.Text <> "  .  ." And msk_dat_fistarihi1.Text <> "  .  ." Then sql = " and fistarihi>='" + msk_dat_fistarihi.Text + "' and fistarihi<='" + msk_dat_fistarihi1.Text + "'"
            sql = "set dateformat dmy select fis_id,fistarihi,fissaati,fisno,fisislemturu,depocikis,depogiris,aciklama,fisislemturu_id from view_fis  where 1=1 and  fisislemturu_id=5 " + sql + " order by fistarihi desc,fissaati desc"

            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch Hata As Exception
            lbluyari.Text = Hata.Message
        End Try
    End Sub

    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        ' Fills a DataSet from the sorgula query and registers it with a FastReport template
        ' loaded from a fixed path. AutoFillDataSet is set before Show() so the report pulls the
        ' registered data when it renders.
        Try
            Dim da As New SqlDataAdapter(sorgula, vtb.CreateConnection())
            Dim ds As New DataSet
            da.Fill(ds)

            Dim rapor As New FastReport.Report
            rapor.Load("c:\data\raporlar\Stokdepotransferfisi.frx")
            rapor.RegisterData(ds)
            rapor.AutoFillDataSet = True
            rapor.Show()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    Sub tasarla()



        Try

            Dim da As New SqlDataAdapter(sorgula, vtb.CreateConnection())
            Dim ds As New DataSet
            da.Fill(ds)

            Dim rapor As New FastReport.Report
            rapor.RegisterData(ds)
            rapor.Design(True)

        Catch hata As Exception
            lbluyari.Text = hata.Message
        End Try


    End Sub

    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click
        tasarla()

    End Sub
End Class
