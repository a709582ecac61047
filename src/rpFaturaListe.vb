''' <summary>
''' Invoice-list report form that turns the filter controls into SQL over view_fatura and shows the
''' result in a grid, a total label or a FastReport report. sorgula builds the main filtered,
''' newest-first query, which btnara, btnrapor and tasarla all run. btnara then rebuilds the same
''' filters by hand to compute the grand total. The picker buttons open frmtarihsaat or
''' frmlstcariliste with a tag in their secim text. Setting txt_int_cari_id loads the matching
''' account code and name. The shared sql field is overwritten by every query builder, so it only
''' holds the most recently built text.
''' </summary>
Public Class rpfaturaliste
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

    ''' <summary>
    ''' Doubles each single quote so typed text stays inside its quoted SQL literal, e.g. d'or
    ''' becomes d''or.
    ''' </summary>
    Private Function sqlmetin(ByVal deger As String) As String
        Return Replace(deger, "'", "''")
    End Function

    ''' <summary>
    ''' Fills the warehouse and invoice-operation-type combos through opr1, each with its own
    ''' combotip value.
    ''' </summary>
    Public Sub doldur()
        Call opr1.combo_doldur(ddl_int_depo_id, operator1.combotip.Warehouse, 0, 0)
        Call opr1.combo_doldur(ddl_int_faturaislemturu_id, operator1.combotip.faturaislemturu, 0, 0)
    End Sub

    ''' <summary>
    ''' Any failure while filling the combos is swallowed, so the form still opens with whatever the
    ''' lists hold.
    ''' </summary>
    Private Sub frmrpstokhareket_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Call doldur()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The tag written to secim marks this request as the report's start date; the end-date button
    ''' differs only in its tag.
    ''' </summary>
    Private Sub btnilktarihsec_Click(sender As Object, e As EventArgs) Handles StartDateButton.Click
        frmtarihsaat.secim.Text = "faturaraporilktarih"
        frmtarihsaat.Show()
    End Sub

    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "faturaraporsontarih"
        frmtarihsaat.Show()
    End Sub

    ''' <summary>
    ''' "  .  ." is the empty mask text that every date test in sorgula and depotarihsql compares
    ''' against, so the reset must write exactly this value. Clearing txt_int_cari_id also fires its
    ''' TextChanged handler, whose Catch clears the code and name boxes.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles NewButton.Click
        ddl_int_depo_id.SelectedValue = 0
        ddl_int_faturaislemturu_id.SelectedValue = 0
        msk_dat_ilktarih.Text = "  .  ."
        msk_dat_sontarih.Text = "  .  ."
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
        txt_nva_faturano.Text = ""
        txt_nva_faturano.Focus()
    End Sub
    ''' <summary>
    ''' Runs sorgula twice: once into the field dt and once through a SqlDataAdapter into a local
    ''' DataSet, which shadows the field. Only the DataSet is registered with a new report before
    ''' the designer opens.
    ''' </summary>
    Public Sub tasarla()
        Try
            Me.dt = vtb.oku_tabloya(sorgula())
            Dim dar As New System.Data.SqlClient.SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim dt As New DataSet
            dar.Fill(dt)

            Dim rapor As New FastReport.Report
            rapor.RegisterData(dt)
            rapor.Design()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Every clause starts with " and " so it can follow "where 1=1". The two warehouse Ifs
    ''' together form "(depocikis = 'X' or depogiris = 'X')", matching an invoice whose warehouse is
    ''' on either side. Combos are matched by their displayed Text, not SelectedValue. Account code
    ''' and name are prefix matches: typing AB gives "carikodu like 'AB%'".
    ''' </summary>
    Public Function sorgula()
        Try
            sql = ""
            Dim str As String = "%"
            If Not ddl_int_depo_id.Text = "" Then
                sql = sql & " and (depocikis = '" & sqlmetin(ddl_int_depo_id.Text) & "'"
            End If
            If Not ddl_int_depo_id.Text = "" Then
                sql = sql & " or depogiris = '" & sqlmetin(ddl_int_depo_id.Text) & "')"
            End If
            If Not ddl_int_faturaislemturu_id.Text = "" Then
                sql = sql & " and  faturaislemturu = '" & sqlmetin(ddl_int_faturaislemturu_id.Text) & "'"
            End If
            If Not txt_nva_faturano.Text = "" Then
                sql = sql & " and faturano = '" & sqlmetin(txt_nva_faturano.Text) & "'"
            End If
            If Not txt_nva_carikodu.Text = "" Then
                sql = sql & " and carikodu like '" & sqlmetin(txt_nva_carikodu.Text) & str & "'"
            End If
            If Not txt_nva_cariadi.Text = "" Then
                sql = sql & " and cariadi like '" & sqlmetin(txt_nva_cariadi.Text) & str & "'"
            End If

            ' The four date cases are mutually exclusive. Start only gives an exact-day match; end
            ' only gives a range from 01.01.1900 to the end; neither adds just "and 1=1"; both
            ' give d1 <= faturatarihi <= d2. Prepending versus appending does not change the
            ' result, since all clauses are joined by and.
            If Not msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql = sql & " and faturatarihi='" & msk_dat_ilktarih.Text & "' "
            End If
            If msk_dat_ilktarih.Text = "  .  ." And Not msk_dat_sontarih.Text = "  .  ." Then
                sql = sql & " and faturatarihi  between '" & "01.01.1900" & "' and  '" & msk_dat_sontarih.Text & "' "
            End If
            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql = " and 1=1 " & sql
            End If
            If Not msk_dat_ilktarih.Text = "  .  ." And Not msk_dat_sontarih.Text = "  .  ." Then
                sql = " and faturatarihi>='" & msk_dat_ilktarih.Text & "' and faturatarihi<='" & msk_dat_sontarih.Text & "'" & sql
            End If

            ' "set dateformat dmy" makes the server read the dd.mm.yyyy mask text as
            ' day-month-year. Rows are sorted newest first by date, then by time.
            sql = "set dateformat dmy select faturatarihi,faturano,faturaislemturu,cariadi,toplamtutar,toplamkdvtutari,geneltoplam from view_fatura where 1=1" & sql & " order by faturatarihi desc,faturasaati desc"
            Return sql
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Builds a heading query whose faturatarihi column carries a range label. With start d1 and
    ''' end d2 it yields "set dateformat dmy select depoadi, faturatarihi='d1 - d2' from view_fatura
    ''' where 1=1 and view_fatura.faturatarihi between 'd1' and 'd2'". With start only, it selects
    ''' the real faturatarihi. With no warehouse chosen, depoadi becomes the literal 'TÜM DEPOLAR'.
    ''' </summary>
    Public Function depotarihsql()

        sql = ""
        If Not msk_dat_ilktarih.Text = "  .  ." And Not msk_dat_sontarih.Text = "  .  ." Then
            sql = sql & " and view_fatura.faturatarihi  between '" & msk_dat_ilktarih.Text & "' and  '" & msk_dat_sontarih.Text & "'"
        End If
        If Not msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = sql & " and view_fatura.faturatarihi='" & msk_dat_ilktarih.Text & "' "
        End If
        If msk_dat_ilktarih.Text = "  .  ." And Not msk_dat_sontarih.Text = "  .  ." Then
            sql = sql & " and view_fatura.faturatarihi between '" & "01.01.1900" & "' and  '" & msk_dat_sontarih.Text & "'"
        End If

        If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = "faturatarihi='TÜM TARİHLER' from view_fatura where 1=1 " & sql
        ElseIf Not msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
            sql = "faturatarihi  from view_fatura where 1=1 " & sql
        ElseIf msk_dat_ilktarih.Text = "  .  ." And Not msk_dat_sontarih.Text = "  .  ." Then
            sql = "faturatarihi= '01.01.1900 - " & msk_dat_sontarih.Text & "'  from view_fatura where 1=1 " & sql
        ElseIf Not msk_dat_ilktarih.Text = "  .  ." And Not msk_dat_sontarih.Text = "  .  ." Then
            sql = "faturatarihi='" & msk_dat_ilktarih.Text & " - " & msk_dat_sontarih.Text & "' from view_fatura where 1=1 " & sql
        End If

        If ddl_int_depo_id.Text = "" Then
            sql = "set dateformat dmy select depoadi='TÜM DEPOLAR', " & sql
        Else
            sql = "set dateformat dmy select depoadi, " & sql
        End If
        Return sql
    End Function

    ''' <summary>
    ''' Binds the grid to the sorgula result first. The field dt is then reassigned to the total
    ''' table, but the grid keeps its earlier DataTable. The filter block below repeats sorgula's
    ''' clauses, so a change to one must be made in the other or the total will disagree with the
    ''' grid.
    ''' </summary>
    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        dt = vtb.oku_tabloya(sorgula())
        dgv_view_stokhareket.DataSource = dt
        Try

            sql = ""
            Dim str As String = "%"
            If Not ddl_int_depo_id.Text = "" Then
                sql = sql & " and (depocikis = '" & sqlmetin(ddl_int_depo_id.Text) & "'"
            End If
            If Not ddl_int_depo_id.Text = "" Then
                sql = sql & " or depogiris = '" & sqlmetin(ddl_int_depo_id.Text) & "')"
            End If
            If Not ddl_int_faturaislemturu_id.Text = "" Then
                sql = sql & " and  faturaislemturu = '" & sqlmetin(ddl_int_faturaislemturu_id.Text) & "'"
            End If
            If Not txt_nva_faturano.Text = "" Then
                sql = sql & " and faturano = '" & sqlmetin(txt_nva_faturano.Text) & "'"
            End If
            If Not txt_nva_carikodu.Text = "" Then
                sql = sql & " and carikodu like '" & sqlmetin(txt_nva_carikodu.Text) & str & "'"
            End If
            If Not txt_nva_cariadi.Text = "" Then
                sql = sql & " and cariadi like '" & sqlmetin(txt_nva_cariadi.Text) & str & "'"
            End If

            If Not msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql = sql & " and faturatarihi='" & msk_dat_ilktarih.Text & "' "
            End If
            If msk_dat_ilktarih.Text = "  .  ." And Not msk_dat_sontarih.Text = "  .  ." Then
                sql = sql & " and faturatarihi  between '" & "01.01.1900" & "' and  '" & msk_dat_sontarih.Text & "' "
            End If
            If msk_dat_ilktarih.Text = "  .  ." And msk_dat_sontarih.Text = "  .  ." Then
                sql = " and 1=1 " & sql
            End If
            If Not msk_dat_ilktarih.Text = "  .  ." And Not msk_dat_sontarih.Text = "  .  ." Then
                sql = " and faturatarihi>='" & msk_dat_ilktarih.Text & "' and faturatarihi<='" & msk_dat_sontarih.Text & "'" & sql
            End If

            ' Without group by, this aggregate returns exactly one row, so Rows(0) exists. Its
            ' value is NULL when no invoice matches, which is shown as "0".
            sql = "set dateformat dmy select sum(geneltoplam) As FaturaToplami from view_fatura where 1=1" & sql
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If IsDBNull(dr(0)) Then
                lblfaturatoplami.Text = "0"
            Else
                lblfaturatoplami.Text = dr(0)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The tag tells the account list that this report made the request.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "faturalisterapor"
        frmlstcariliste.Show()
    End Sub

    ''' <summary>
    ''' CInt throws on empty or non-numeric text, and Rows(0) throws when no account has that id.
    ''' Both cases land in Catch, which blanks the code and name.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            Dim sqlcari As String = "set dateformat dmy select * from view_cari where cari_id=" & CInt(txt_int_cari_id.Text)
            dtcari = vtb.oku_tabloya(sqlcari)
            drcari = dtcari.Rows(0)
            If Not drcari("cari_id") Is Nothing Then
                ' For a single id one row is expected; if several matched, the last row's values
                ' would remain.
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
        Call tasarla()
    End Sub

    ''' <summary>
    ''' Fills a DataSet from sorgula, loads the template from a fixed path and previews it with the
    ''' data registered. Any error text goes to lbldtyid rather than a message box.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        Try
            Dim da As New SqlClient.SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim ds As New DataSet
            da.Fill(ds)
            Dim rapor As New FastReport.Report
            rapor.Load("c:\data\raporlar\faturalistesi.frx")
            rapor.RegisterData(ds)
            rapor.AutoFillDataSet = True
            rapor.Show()
        Catch ex As Exception
            lbldtyid.Text = ex.Message
        End Try
    End Sub

End Class
