' Event handlers and helpers that fill dgv_tbl_stokhareket from view_stokhareket or
' view_siparisdetay, write single rows of tbl_stokhareket, and show SUM totals over those rows in
' the summary text boxes. Adding a row, whether from btnstokekle or the Enter key in
' txt_nva_barkod, runs verikontrol, faturakaydet, then stokhareketekle, which inserts when
' txt_int_stokhareket_id is -1 and updates otherwise; it then resets the id to -1, calls
' faturakaydet again and reloads the grid. Every read goes through okuparametreli with parameters
' from intparametre. Errors are caught and shown in lbluyari, and callers read that label
' afterwards to decide whether to go on. The total functions share the class fields sql,
' _dataTable and _dataRow, and each call overwrites them.
Imports System.Data.SqlClient

Partial Public Class frmhrkfaturaperakendesatis
    Inherits Form

    ''' <summary>
    ''' Runs on every keystroke. It lists only rows of the current fatura_id whose stokadi starts
    ''' with the typed text, because "%" is appended: typing "vi" searches for "vi%". Text in
    ''' txt_int_fatura_id that is not a whole number makes the query fail, and the message goes to
    ''' lbluyari.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            Dim son As String = "%"
            Dim sql As String = "select  stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where fatura_id=@fatura_id and stokadi like @ara"
            Dim ara As New SqlParameter("@ara", SqlDbType.NVarChar)
            ara.Value = txtara.Text & son
            dgv_tbl_stokhareket.DataSource = okuparametreli(sql, intparametre("@fatura_id", txt_int_fatura_id.Text), ara)
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' SQL gives AND priority over OR, so the filter reads (siparisbaslik_id matches) OR (fatura_id
    ''' matches). The grid therefore shows the order's rows plus any row already tied to the current
    ''' fatura_id.
    ''' </summary>
    Private Sub txt_int_siparis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_siparis_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim ekle As String = ""
            ekle &= " or fatura_id=@fatura_id"
            Dim sql As String = "select siparisdetay_id,siparisbaslik_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_siparisdetay where 1=1 and siparisbaslik_id= @siparisbaslik_id" & ekle
            dgv_tbl_stokhareket.DataSource = okuparametreli(sql, intparametre("@siparisbaslik_id", txt_int_siparis_id.Text), intparametre("@fatura_id", txt_int_fatura_id.Text))
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' SUM without GROUP BY always returns exactly one row, so the loop below assigns once. With no
    ''' lines SUM is NULL and the total is 0.
    ''' </summary>
    Function toplamtutarhesapla()
        ' Same pattern as the other SUM helpers. For example, three rows with tutar 10, 20 and 30
        ' return 60.
        sql = "SELECT SUM(tutar) AS ToplamTutar  FROM tbl_stokhareket WHERE fatura_id=@fatura_id"
        _dataTable = okuparametreli(sql, intparametre("@fatura_id", txt_int_fatura_id.Text))
        _dataRow = _dataTable.Rows.Item(0)
        Dim tutar As Decimal
        If (IsDBNull(_dataRow("ToplamTutar"))) Then
            tutar = 0
        Else
            For Each _dataRow In _dataTable.Rows
                tutar = _dataRow("ToplamTutar")
            Next
        End If
        Return tutar
    End Function

    ''' <summary>
    ''' Same AND-before-OR reading as the siparis handler: rows of this irsaliye_id, plus any row
    ''' whose fatura_id matches the current one.
    ''' </summary>
    Private Sub txt_int_irsaliye_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_irsaliye_id.TextChanged
        Try
            lbluyari.Text = ""
            Dim ekle As String = ""
            ekle &= " or fatura_id=@fatura_id"
            Dim sql As String = "select stokhareket_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1 and irsaliye_id= @irsaliye_id" & ekle
            dgv_tbl_stokhareket.DataSource = okuparametreli(sql, intparametre("@irsaliye_id", txt_int_irsaliye_id.Text), intparametre("@fatura_id", txt_int_fatura_id.Text))
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub


    ''' <summary>
    ''' Sums miktar over the current fatura_id. Rows with miktar 2 and 5 give 7, and no rows gives 0
    ''' through the DBNull branch.
    ''' </summary>
    Function toplammiktarhesapla()
        sql = "SELECT SUM(miktar) AS ToplamMiktar  FROM tbl_stokhareket WHERE fatura_id=@fatura_id"
        _dataTable = okuparametreli(sql, intparametre("@fatura_id", txt_int_fatura_id.Text))
        _dataRow = _dataTable.Rows.Item(0)
        Dim miktar As Decimal
        If (IsDBNull(_dataRow("ToplamMiktar"))) Then
            miktar = 0
        Else
            For Each _dataRow In _dataTable.Rows
                miktar = _dataRow("ToplamMiktar")
            Next
        End If
        Return miktar
    End Function

    Function toplamindirimhesapla()
        ' The alias is spelled with a dotted capital İ. The lookups below must use exactly the
        ' same string, or the column is not found in the DataRow.
        sql = "SELECT SUM(indirimtutari) AS Toplamİndirim  FROM tbl_stokhareket WHERE fatura_id=@fatura_id"
        _dataTable = okuparametreli(sql, intparametre("@fatura_id", txt_int_fatura_id.Text))
        _dataRow = _dataTable.Rows.Item(0)
        Dim indirim As Decimal
        If (IsDBNull(_dataRow("Toplamİndirim"))) Then
            indirim = 0
        Else
            For Each _dataRow In _dataTable.Rows
                indirim = _dataRow("Toplamİndirim")
            Next
        End If
        Return indirim
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmtbldepo.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmsbtbirim.Show()
    End Sub


    Private Sub txt_nva_barkod_Enter(sender As Object, e As EventArgs) Handles txt_nva_barkod.Enter
    End Sub

    ''' <summary>
    ''' Only the Enter key acts. The first Try resolves the typed barkod to a stok_id through
    ''' view_stok. The second Try then adds the row in the same sequence as btnstokekle_Click.
    ''' </summary>
    Private Sub txt_nva_barkod_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_nva_barkod.KeyDown
        If e.KeyCode = Keys.Enter Then
            Try
                Dim sqlmalzeme As String = "select * from view_stok where barkod=@barkod"
                Dim barkod As New SqlParameter("@barkod", SqlDbType.NVarChar)
                barkod.Value = txt_nva_barkod.Text
                dtmalzeme = okuparametreli(sqlmalzeme, barkod)
                ' When no row matches the barkod, Rows.Item(0) throws and control jumps to the
                ' Catch.
                drmalzeme = dtmalzeme.Rows.Item(0)
                If Not IsNothing(drmalzeme("stok_id")) Then
                    ' When several rows share the barkod, the last one's stok_id remains in the
                    ' box.
                    For Each drmalzeme In dtmalzeme.Rows
                        txt_int_stok_id.Text = drmalzeme("stok_id")
                    Next
                End If
            Catch ex As Exception
                lbluyari.Text = ex.Message.ToString
                ' Clearing stok_id here makes verikontrol stop at "Stok Seçiniz" below, so no row
                ' is written for an unknown barkod.
                txt_int_stok_id.Text = ""
            End Try

            Try
                If verikontrol() = True Then
                    faturakaydet()
                    stokhareketekle()
                    ' stokhareketekle reports failure only through lbluyari. Leaving here keeps
                    ' the row id and the entered values on the form.
                    If lbluyari.Text <> "" Then Exit Sub
                    ' -1 marks the next stokhareketekle call as an insert rather than an update.
                    txt_int_stokhareket_id.Text = -1
                    faturakaydet()
                    stokhareketgösterkdv()
                End If
            Catch ex As Exception
                lbluyari.Text = ex.Message
            End Try
        End If
    End Sub


    Private Sub btnvadetarihi_Click(sender As Object, e As EventArgs) Handles btnvadetarihi.Click
        frmtarihsaat.secim.Text = "hizlisatisfaturasivadetarihi"
        frmtarihsaat.Show()
    End Sub

    Function toplamkdvhesapla()
        ' Rows written with kdvdahilharic_id 3 store kdvtutari 0, so they add nothing to this sum.
        sql = "SELECT SUM(kdvtutari) AS ToplamKdv  FROM  tbl_stokhareket WHERE fatura_id=@fatura_id"
        _dataTable = okuparametreli(sql, intparametre("@fatura_id", txt_int_fatura_id.Text))
        _dataRow = _dataTable.Rows.Item(0)
        Dim kdv As Decimal
        If (IsDBNull(_dataRow("ToplamKdv"))) Then
            kdv = 0
        Else
            For Each _dataRow In _dataTable.Rows
                kdv = _dataRow("ToplamKdv")
            Next
        End If
        Return kdv
    End Function

    ''' <summary>
    ''' Takes txt_int_kdv as a percentage of tutarihesapla(), before any discount. For example, 200
    ''' at rate 18 gives 36, and an empty box gives 0. Text that is not a number throws in the
    ''' conversion at the assignment.
    ''' </summary>
    Function kdvhesapla()
        Dim kdvorani As Decimal = 0
        Dim kdvtutari As Decimal = 0
        If txt_int_kdv.Text <> "" Then
            kdvorani = txt_int_kdv.Text
            kdvtutari = tutarihesapla() * kdvorani / 100
        End If
        Return kdvtutari
    End Function
    ''' <summary>
    ''' Same method as kdvhesapla, using txt_int_iskonto. For example, 200 at rate 10 gives 20.
    ''' </summary>
    Function indirimhesapla()
        Dim indirimorani As Decimal = 0
        Dim indirimtutari As Decimal = 0
        If txt_int_iskonto.Text <> "" Then
            indirimorani = txt_int_iskonto.Text
            indirimtutari = tutarihesapla() * indirimorani / 100
        End If
        Return indirimtutari
    End Function
    ''' <summary>
    ''' Checks the fields in a fixed order and shows a message only for the first one that fails. It
    ''' returns True only when all checks pass. Otherwise sonuç stays Nothing, which the callers' "=
    ''' True" test treats as false. It also clears lbluyari, which the callers rely on when they
    ''' read the label later.
    ''' </summary>
    Function verikontrol()
        lbluyari.Text = ""
        Dim sonuç
        Dim lbldurum As Boolean = False
        Dim sql As String = ""

        ' This is the masked box's text when no digits have been typed, so any partly or fully
        ' typed date passes.
        If msk_dat_faturatarihi.Text = "  .  ." Then
            MessageBox.Show("Fatura Tarihini Seçiniz")
        ElseIf txt_nva_faturano.Text = "" Then
            MessageBox.Show("Fatura Noyu giriniz")
        ElseIf ddl_int_depocikis_id.SelectedValue = 0 Then
            MessageBox.Show("Depo seçiniz")

        ElseIf txt_int_cari_id.Text = "" Then
            MessageBox.Show("Cari Seçiniz")
        ElseIf txt_int_stok_id.Text = "" Then
            MessageBox.Show("Stok Seçiniz")
        ElseIf txt_int_kdv.Text = "" Then
            MessageBox.Show("Kdvyi Giriniz")
        ElseIf txt_int_iskonto.Text = "" Then
            MessageBox.Show("İndirimi Giriniz")
        ElseIf txt_int_miktar.Text = "" Then
            MessageBox.Show("Miktarı giriniz")
        ElseIf txt_mny_birimfiyat.Text = "" Then
            MessageBox.Show("Birim fiyatı giriniz")
        ElseIf ddl_int_depocikis_id.Text <> "" And txt_int_stok_id.Text <> "" And txt_int_cari_id.Text <> "" And txt_int_miktar.Text <> "" And txt_mny_birimfiyat.Text <> "" Then
            lbldurum = True
            sonuç = lbldurum
        End If
        Return sonuç
    End Function
    Sub stokhareketgöster()
        Try
            lbluyari.Text = ""
            Dim ekle As String = ""
            ekle &= " and fatura_id=@fatura_id"
            ' Unlike the other loaders, the filter is joined with "and", so only rows of the
            ' current fatura_id that have no fis_id are listed.
            Dim sql As String = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1 and fis_id is NULL" & ekle
            dgv_tbl_stokhareket.DataSource = okuparametreli(sql, intparametre("@fatura_id", txt_int_fatura_id.Text))
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Each "or" widens the result. The WHERE clause matches rows with this fis_id, this fatura_id
    ''' or this irsaliye_id. All three boxes must convert to Int; otherwise the query fails and the
    ''' grid keeps its previous source.
    ''' </summary>
    Sub stokhareketgösterkdv()
        Try
            lbluyari.Text = ""
            Dim ekle As String = ""
            ekle &= " or fatura_id=@fatura_id"
            ekle &= " or irsaliye_id=@irsaliye_id"
            Dim sql As String = "select stokhareket_id,fis_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar  from view_stokhareket where 1=1 and fis_id= @fis_id" & ekle
            dgv_tbl_stokhareket.DataSource = okuparametreli(sql, intparametre("@fis_id", txt_int_fis_id.Text), intparametre("@fatura_id", txt_int_fatura_id.Text), intparametre("@irsaliye_id", txt_int_irsaliye_id.Text))
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Sums the geneltutar stored on each row, so the grand total reflects the values computed when
    ''' each row was written.
    ''' </summary>
    Function toplamgeneltutarhesapla()
        sql = "SELECT SUM(geneltutar) AS ToplamGeneltutar  FROM tbl_stokhareket WHERE fatura_id=@fatura_id"
        _dataTable = okuparametreli(sql, intparametre("@fatura_id", txt_int_fatura_id.Text))
        _dataRow = _dataTable.Rows.Item(0)
        Dim geneltutar As Decimal
        If (IsDBNull(_dataRow("ToplamGeneltutar"))) Then
            geneltutar = 0
        Else
            For Each _dataRow In _dataTable.Rows
                geneltutar = _dataRow("ToplamGeneltutar")
            Next
        End If
        Return geneltutar
    End Function
    ''' <summary>
    ''' Each box comes from its own query. The subtotal re-runs the tutar and indirim sums, so with
    ''' sums of 500 and 50 it shows 450. txt_mny_tutar is the only box here not filled from a SUM
    ''' over tbl_stokhareket.
    ''' </summary>
    Sub faturaaltbasliklariguncelle()
        txt_int_toplammiktar.Text = toplammiktarhesapla()
        txt_mny_tutar.Text = tutarihesapla()
        txt_mny_toplamtutar.Text = toplamtutarhesapla()
        txt_mny_toplamiskonto.Text = toplamindirimhesapla()
        txt_mny_toplamaratoplam.Text = toplamtutarhesapla() - toplamindirimhesapla()
        txt_mny_toplamkdvtutari.Text = toplamkdvhesapla()
        txt_mny_geneltoplam.Text = toplamgeneltutarhesapla()
    End Sub

    ''' <summary>
    ''' Inserts when txt_int_stokhareket_id is -1 and otherwise updates that row. Worked example
    ''' with tutar 200, iskonto 10 and kdv 18: indirimtutari 20, aratoplamtutari 180, kdvtutari 36
    ''' and, for kdvdahilharic_id 2, geneltutar 216. For kdvdahilharic_id 3, kdvtutari is 0 and
    ''' geneltutar is 180.
    ''' </summary>
    Sub stokhareketekle()
        Try
            Dim cmd As New SqlCommand
            If txt_int_stokhareket_id.Text = -1 Then
                cmd.Connection = _database.CreateConnection()
                cmd.CommandText = "set dateformat dmy insert into tbl_stokhareket(stok_id,depocikis_id,miktar,birimfiyat,hareket_id,tutar,fatura_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar) values 
                (@stok_id,@depocikis_id,@miktar,@birimfiyat,@hareket_id,@tutar,@fatura_id,@kdvdahilharic_id,@kdvorani,@indirimorani,@kdvtutari,@indirimtutari,@aratoplamtutari,@geneltutar)"
                ' These text values are converted to Int or Money only when the command runs. A
                ' non-numeric value, or a fractional miktar for the Int parameter, throws into the
                ' Catch and is shown in lbluyari.
                cmd.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                cmd.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                cmd.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                cmd.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                cmd.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                cmd.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()

                cmd.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
                cmd.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                cmd.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                cmd.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                ' The statement needs @kdvtutari and @geneltutar, and these are supplied only when
                ' kdvdahilharic_id is 2 or 3.
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    cmd.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    cmd.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                cmd.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                cmd.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    cmd.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla()) + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    cmd.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
                ' This line is reached only after a successful write, because an exception jumps
                ' straight to the Catch.
                faturaaltbasliklariguncelle()
            Else
                ' Only the update branch clears the label. After an insert, the label is still
                ' empty from verikontrol, so any text in it means this method's Catch ran.
                lbluyari.Text = ""
                Dim komut As New SqlCommand
                komut.Connection = _database.CreateConnection()
                komut.CommandText = "set dateformat dmy update tbl_stokhareket set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,hareket_id=@hareket_id,tutar=@tutar,fatura_id=@fatura_id,kdvdahilharic_id=@kdvdahilharic_id,kdvorani=@kdvorani,
                indirimorani=@indirimorani,kdvtutari=@kdvtutari,indirimtutari=@indirimtutari,aratoplamtutari=@aratoplamtutari,geneltutar=@geneltutar where stokhareket_id=@stokhareket_id "
                ' Identifies the row to change. fatura_id is rewritten too, so an update can move
                ' the row to the current fatura_id.
                komut.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = txt_int_stokhareket_id.Text
                komut.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                komut.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komut.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                komut.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                komut.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                komut.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()

                komut.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
                komut.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                komut.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                komut.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    komut.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    komut.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                End If
                komut.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                komut.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then
                    komut.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla()) + kdvhesapla()
                End If
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then
                    komut.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                End If
                komut.Connection.Open()
                komut.ExecuteNonQuery()
                komut.Connection.Close()
                faturaaltbasliklariguncelle()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Validation failure shows its message box and skips the write. The list form's baslikgoster
    ''' and the focus on the barkod box still run. The focus call runs even after an exception,
    ''' because it sits outside the Try.
    ''' </summary>
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click
        Try
            If verikontrol() = True Then
                faturakaydet()
                stokhareketekle()
                If lbluyari.Text <> "" Then Exit Sub
                ' Resets to insert mode for the next row, after the write has been confirmed by an
                ' empty lbluyari.
                txt_int_stokhareket_id.Text = -1
                faturakaydet()
                stokhareketgösterkdv()
            End If
            frmlstfaturaliste.baslikgoster()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
        txt_nva_barkod.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the grid's current row, identified by its stokhareket_id cell. With no current row,
    ''' CurrentRow is Nothing and the resulting exception is shown in lbluyari. Totals are not
    ''' refreshed here; btnstokcikar_Click does that afterwards.
    ''' </summary>
    Sub stokhareketcikar()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = _database.CreateConnection()
            cmd.CommandText = "delete from tbl_stokhareket where stokhareket_id=@stokhareket_id"
            cmd.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            frmlstfaturaliste.baslikgoster()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' These steps run whether or not the delete succeeded, because stokhareketcikar reports
    ''' failure only in lbluyari. The totals, the insert-mode reset and the reloaded grid therefore
    ''' always follow.
    ''' </summary>
    Private Sub btnstokcikar_Click(sender As Object, e As EventArgs) Handles btnstokcikar.Click
        stokhareketcikar()
        faturaaltbasliklariguncelle()
        txt_int_stokhareket_id.Text = -1
        faturakaydet()
        stokhareketgösterkdv()
        frmlstfaturaliste.baslikgoster()
    End Sub
    ''' <summary>
    ''' A single UPDATE moves every row of the current fis_id onto the current fatura_id, then the
    ''' totals are recomputed from tbl_stokhareket.
    ''' </summary>
    Sub stokhareketguncelle()
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = _database.CreateConnection()
            cmd.CommandText = "set dateformat dmy update tbl_stokhareket set fatura_id=@fatura_id where fis_id=@fis_id"

            cmd.Parameters.Add("@fatura_id", SqlDbType.Int).Value = txt_int_fatura_id.Text
            cmd.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text

            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            faturaaltbasliklariguncelle()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
        txt_nva_barkod.Focus()
    End Sub

    ''' <summary>
    ''' Fill opens and closes the closed connection itself. An SqlParameter can belong to only one
    ''' command's collection, so every call must pass newly created parameters; intparametre and the
    ''' handlers create them fresh each time.
    ''' </summary>
    Private Function okuparametreli(sorgu As String, ParamArray parametreler As SqlParameter()) As DataTable
        Dim tablo As New DataTable
        Dim cmd As New SqlCommand
        cmd.Connection = _database.CreateConnection()
        cmd.CommandText = sorgu
        cmd.Parameters.AddRange(parametreler)
        Dim adaptor As New SqlDataAdapter(cmd)
        adaptor.Fill(tablo)
        Return tablo
    End Function

    ''' <summary>
    ''' The text is stored unchanged and converted to Int only when the command runs. "12" becomes
    ''' 12, while "" or "abc" makes that query fail.
    ''' </summary>
    Private Function intparametre(ad As String, deger As String) As SqlParameter
        Dim parametre As New SqlParameter(ad, SqlDbType.Int)
        parametre.Value = deger
        Return parametre
    End Function


End Class
