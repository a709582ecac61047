' Edits one header row in tbl_carihareket and the instalment rows under it in
' tbl_carihareketdetay, lists those rows in the grid from view_carihareketdetay and prints them
' through FastReport. The two id boxes steer the work: -1 means not yet saved, so odemekaydet
' inserts and taksitekle generates rows, while any other value sends them to odemeguncelle and
' taksitguncelle. Adding instalments saves the header, splits tutar minus odenentutar evenly over
' monthly due dates, then saves the header again so geneltutar reflects how many rows exist.
' Failures surface only as exception text in lbluyari, which callers test for emptiness, and data
' moves between methods through the form's boxes and the shared dt and dr fields.
Imports System.Data.Common
Imports System.Data.SqlClient

Public Class frmhrksenetcikis
    Dim opr1 As New operator1
    Dim vtb As New veritabani
    Dim dt, dtmalzeme, dtmalzemehareketdetay, dtcari As DataTable
    ''' <summary>
    ''' dr is shared scratch state: taksitguncelle reads carihareketdetay_id from whatever row dr
    ''' holds when it starts, which after a grid click is the clicked row of view_carihareketdetay,
    ''' so it must hold a row with that column.
    ''' </summary>
    Dim dr, drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay As DataRow
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    Dim faturano, birimfiyati, tutari, toplamtutar As Integer
    Dim a As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As Date

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        msk_dat_makbuztarihi.Text = "  .  ."
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        ' -1 in both id boxes is the marker that odemekaydet and taksitekle test to choose insert
        ' over update. Setting the header id also fires its TextChanged handler, which reloads the
        ' grid for id -1 and so shows no rows.
        txt_int_carihareket_id.Text = -1
        txt_int_carihareketdetay_id.Text = -1
        txt_nva_makbuzno.Text = ""
        txt_int_cari_id.Text = ""
        txt_nva_cariadi.Text = ""
        txt_nva_carikodu.Text = ""
        txt_mny_tutar.Text = ""
        ' The paid amount, due date, combos, taksittutari and geneltutar boxes keep their previous
        ' text. odemekaydet casts odenentutar to Double, so that box must still hold a number.
        txt_int_taksitsayisi.Text = 1
        txt_nva_aciklama.Text = ""
        msk_dat_makbuztarihi.Focus()

    End Sub

    Private Sub btncariliste_Click(sender As Object, e As EventArgs) Handles btncariliste.Click
        ' Shows the default instance of the list form and closes this one, so any unsaved values
        ' in the boxes are dropped.
        frmlstcariislemtaksit.Show()
        Me.Close()
    End Sub

    Private Sub btnodemetarsec_Click(sender As Object, e As EventArgs) Handles btnodemetarsec.Click
        ' Writes a key into the picker's secim box before the modal show; the makbuz-date button
        ' writes a different key into the same box.
        frmtarihsaat.secim.Text = "carialacaktaksitvadetarihi"
        frmtarihsaat.ShowDialog()
    End Sub
    ''' <summary>
    ''' Puts the next receipt number for cariislemturu_id 5 into txt_nva_makbuzno and returns
    ''' nothing. Only rows of that type are counted, even though the header is saved with whatever
    ''' type the combo holds.
    ''' </summary>
    Function carialacaktaksitmakbuznoolustur()
        Try
            Dim i As Integer = 0
            ' CONVERT to int makes the maximum numeric, so "10" ranks above "9". A non-numeric
            ' makbuzno in a type-5 row makes SQL Server raise a conversion error, which ends up in
            ' lbluyari.
            Dim sql As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_carihareket where cariislemturu_id=5"
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' MAX over no rows still returns one row, holding NULL, whose ToString is empty, so
            ' the first number becomes 1.
            If String.IsNullOrEmpty(dr.Item("makbuzno").ToString) Then
                i += 1
            Else
                For Each dr As DataRow In dt.Rows
                    ' The query yields exactly one row, so this sets i to the maximum plus one,
                    ' for example 41 becomes 42.
                    i = CType(dr("makbuzno"), Integer) + 1
                Next
            End If
            txt_nva_makbuzno.Text = i
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString()
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
            End If

        End Try

    End Function
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click
        odemekaydet()
        ' lbluyari is empty only if the save succeeded, so a failed header save stops before any
        ' instalment rows are written. The message is checked only after this first save.
        If lbluyari.Text <> "" Then Exit Sub
        ' The header must be saved first: taksitekle reads tutar, odenentutar and taksitsayisi
        ' back from the header row in the database.
        taksitekle()
        ' Once taksitekle has run, the header id is no longer -1, so this call goes to
        ' odemeguncelle. That recomputes geneltutar against the instalment rows that now exist.
        odemekaydet()
        sorgula()
    End Sub
    Function sorgulasenet()
        Try
            sql = ""
            sql += "set dateformat dmy select * from view_carihareketdetay where cariislemturu_id=5 and carihareket_id=@carihareket_id"

            Return sql
        Catch ex As Exception

        End Try
    End Function
    Sub tasarla()
        Try
            Dim adtr As New SqlDataAdapter(sorgulasenet(), vtb.CreateConnection())
            ' The box text is converted to int when Fill runs. For an unsaved header (-1) the
            ' report gets an empty table, and non-numeric text throws, which this method swallows
            ' silently.
            adtr.SelectCommand.Parameters.Add("@carihareket_id", SqlDbType.Int).Value = txt_int_carihareket_id.Text
            Dim veri As New DataSet
            adtr.Fill(veri)
            Dim rapor As New FastReport.Report
            rapor.RegisterData(veri)
            ' Opens the FastReport designer with the filled DataSet registered, so a layout can be
            ' built against the live column names.
            rapor.Design(True)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        Dim adtr As New SqlDataAdapter(sorgulasenet(), vtb.CreateConnection())
        adtr.SelectCommand.Parameters.Add("@carihareket_id", SqlDbType.Int).Value = txt_int_carihareket_id.Text
        Dim veri As New DataSet
        adtr.Fill(veri)
        Dim rapor As New FastReport.Report
        ' The layout is loaded from a fixed path on drive C, so every machine running this form
        ' needs that file there.
        rapor.Load("c:\data\raporlar\borcsenet.frx")
        rapor.RegisterData(veri)
        rapor.AutoFillDataSet = True
        rapor.Show()
    End Sub

    Private Sub txt_int_carihareketdetay_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_carihareketdetay_id.TextChanged

    End Sub

    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click
        tasarla()
    End Sub

    ''' <summary>
    ''' Removes the instalment row selected in the grid and lowers the header's geneltutar by that
    ''' row's amount. For example, 900 with a 300 instalment becomes 600.
    ''' </summary>
    Private Sub btntaksitsil_Click(sender As Object, e As EventArgs) Handles btntaksitsil.Click
        Try
            lbluyari.Text = ""
            Dim komut As New SqlCommand
            komut.Connection = vtb.CreateConnection()
            sql = "set dateformat dmy update tbl_carihareket set geneltutar=@geneltutar where carihareket_id=@carihareket_id"
            komut.CommandText = sql
            komut.Parameters.Add("@carihareket_id", SqlDbType.Int).Value = txt_int_carihareket_id.Text
            ' The amounts are read before the delete in the second block, because once the detail
            ' row is gone its taksittutari can no longer be looked up.
            sql = "select geneltutar from tbl_carihareket where carihareket_id=@carihareket_id"
            dr = oku_parametreli(sql, "@carihareket_id", txt_int_carihareket_id.Text).Rows(0)
            Dim genelt As Double = CType(dr.Item("geneltutar"), Double)
            sql = "select taksittutari from tbl_carihareketdetay where carihareketdetay_id=@carihareketdetay_id"
            dr = oku_parametreli(sql, "@carihareketdetay_id", txt_int_carihareketdetay_id.Text).Rows(0)
            Dim tksttutar As Double = CType(dr.Item("taksittutari"), Double)
            komut.Parameters.Add("@geneltutar", SqlDbType.Money).Value = genelt - tksttutar
            komut.Connection.Open()
            komut.ExecuteNonQuery()
            komut.Connection.Close()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
        ' This block runs even if the update above failed, because it clears lbluyari and deletes
        ' independently. The grid is then refreshed through sorgula, since the header id text has
        ' not changed and so does not fire its handler.
        Try
            lbluyari.Text = ""


            Dim komut As New SqlCommand
            komut.Connection = vtb.CreateConnection()

            Dim sql As String = "set dateformat dmy delete from tbl_carihareketdetay where carihareketdetay_id=@carihareketdetay_id"
            komut.CommandText = sql
            komut.Parameters.Add("@carihareketdetay_id", SqlDbType.Int).Value = txt_int_carihareketdetay_id.Text
            komut.Connection.Open()
            komut.ExecuteNonQuery()
            komut.Connection.Close()
            sorgula()
        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try

    End Sub

    ''' <summary>
    ''' Inserts the header when the id box holds -1, otherwise delegates to odemeguncelle.
    ''' Non-numeric id text throws at the cast and is reported in lbluyari.
    ''' </summary>
    Sub odemekaydet()
        Try
            If CType(txt_int_carihareket_id.Text, Double) = -1 Then


                lbluyari.Text = ""
                Dim komut As New SqlCommand
                komut.Connection = vtb.CreateConnection()
                ' The insert and SELECT SCOPE_IDENTITY run as one batch. ExecuteScalar returns the
                ' new identity, because the insert itself produces no result set.
                Dim sql As String = "set dateformat dmy insert into tbl_carihareket(makbuzno,makbuztarihi,makbuzsaati,vadetarihi,cariislemturu_id,hareket_id,cari_id,tutar,odenentutar,taksitsayisi,geneltutar,aciklama) values(@makbuzno,@makbuztarihi,@makbuzsaati,@vadetarihi,@cariislemturu_id,@hareket_id,@cari_id,@tutar,@odenentutar,@taksitsayisi,@geneltutar,@aciklama) select SCOPE_IDENTITY()"
                komut.CommandText = sql
                komut.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
                komut.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
                komut.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
                komut.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                komut.Parameters.Add("@cariislemturu_id", SqlDbType.Int).Value = ddl_int_cariislemturu_id.SelectedValue
                komut.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                komut.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                komut.Parameters.Add("@tutar", SqlDbType.Float).Value = txt_mny_tutar.Text
                komut.Parameters.Add("@odenentutar", SqlDbType.Float).Value = txt_mny_odenentutar.Text
                komut.Parameters.Add("@taksitsayisi", SqlDbType.Float).Value = txt_int_taksitsayisi.Text
                ' geneltutar starts as tutar minus odenentutar and is also shown in its box, for
                ' example 1000 - 250 = 750. An empty amount box fails this cast, so the insert
                ' never runs.
                txt_mny_geneltutar.Text = CType(txt_mny_tutar.Text, Double) - CType(txt_mny_odenentutar.Text, Double)
                komut.Parameters.Add("@geneltutar", SqlDbType.Float).Value = txt_mny_geneltutar.Text
                komut.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                komut.Connection.Open()
                Try
                    ' Writing the new id into the box fires its TextChanged handler, which reloads
                    ' the grid. It also makes every later save an update. Finally closes the
                    ' connection before any failure reaches the outer catch.
                    txt_int_carihareket_id.Text = CType(komut.ExecuteScalar(), Integer)
                Finally
                    komut.Connection.Close()
                End Try
            Else
                odemeguncelle()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Rewrites every header column from the boxes except hareket_id, which keeps the value stored
    ''' at insert.
    ''' </summary>
    Sub odemeguncelle()
        Try


            lbluyari.Text = ""


            Dim komut As New SqlCommand
            komut.Connection = vtb.CreateConnection()

            Dim sql As String = "set dateformat dmy update tbl_carihareket set makbuzno=@makbuzno,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,vadetarihi=@vadetarihi,cariislemturu_id=@cariislemturu_id,cari_id=@cari_id,tutar=@tutar,odenentutar=@odenentutar,taksitsayisi=@taksitsayisi,geneltutar=@geneltutar,aciklama=@aciklama where carihareket_id=@carihareket_id"
            komut.CommandText = sql
            komut.Parameters.Add("@carihareket_id", SqlDbType.Int).Value = txt_int_carihareket_id.Text
            komut.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
            komut.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
            komut.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
            komut.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
            komut.Parameters.Add("@cariislemturu_id", SqlDbType.Int).Value = ddl_int_cariislemturu_id.SelectedValue
            komut.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            komut.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
            komut.Parameters.Add("@odenentutar", SqlDbType.Float).Value = txt_mny_odenentutar.Text
            komut.Parameters.Add("@taksitsayisi", SqlDbType.Float).Value = txt_int_taksitsayisi.Text
            If CType(txt_mny_geneltutar.Text, Double) = 0 Then
                txt_mny_geneltutar.Text = CType(txt_mny_tutar.Text, Double) - CType(txt_mny_odenentutar.Text, Double)
            Else
                txt_mny_geneltutar.Text = CType(txt_mny_geneltutar.Text, Double) - CType(txt_mny_odenentutar.Text, Double)
            End If
            ' Whatever the branch above produced, the value stored is tutar minus odenentutar,
            ' less the share of each instalment that btntaksitsil took out: with 1 of 2 left, half.
            txt_mny_geneltutar.Text = CType(txt_mny_tutar.Text, Double) - CType(txt_mny_odenentutar.Text, Double)
            ' kalan counts the detail rows that still exist. The same @carihareket_id serves both
            ' references, so the helper's single parameter is enough.
            Dim taksitler As DataTable = oku_parametreli("select taksitsayisi,(select count(*) from tbl_carihareketdetay where carihareket_id=@carihareket_id) as kalan from tbl_carihareket where carihareket_id=@carihareket_id", "@carihareket_id", txt_int_carihareket_id.Text)
            ' With tutar 1000, odenentutar 100, taksitsayisi 3 and kalan 2, geneltutar becomes 900
            ' * 2 / 3 = 600. When no rows remain it becomes 0, and when kalan equals taksitsayisi
            ' it stays 900.
            If taksitler.Rows(0)("kalan") < taksitler.Rows(0)("taksitsayisi") Then txt_mny_geneltutar.Text = CType(txt_mny_geneltutar.Text, Double) * taksitler.Rows(0)("kalan") / taksitler.Rows(0)("taksitsayisi")
            komut.Parameters.Add("@geneltutar", SqlDbType.Float).Value = txt_mny_geneltutar.Text
            komut.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            komut.Connection.Open()
            komut.ExecuteNonQuery()
            komut.Connection.Close()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' A detail id of -1 means no instalments exist yet, so rows are generated. Any other id sends
    ''' the work to taksitguncelle, which rebuilds them. Failures, including an unparsable due date,
    ''' land in lbluyari.
    ''' </summary>
    Sub taksitekle()
        Try
            If CType(txt_int_carihareketdetay_id.Text, Double) = -1 Then
                lbluyari.Text = ""
                ' The first due date comes from the mask box, parsed with the current culture.
                ' Each later row is one month after the previous one.
                Dim vdtrh As Date = CType(msk_dat_vadetarihi.Text, Date)
                Dim komut As New SqlCommand
                Dim i, m As Integer
                Dim stringsayisi As String
                Dim parametreadi1 As String = "@carihareket_id"
                Dim parametreadi2 As String = "@hareket_id"
                Dim parametreadi4 As String = "@vadetarihi"
                Dim parametreadi5 As String = "@taksittutari"
                Dim parametreadi6 As String = "@aciklama"
                sql = "select * from tbl_carihareket " & " where carihareket_id=@carihareket_id"
                dt = oku_parametreli(sql, "@carihareket_id", txt_int_carihareket_id.Text)

                Dim genel As Double
                Dim odngenel As Double
                Dim qs As Integer
                ' The query filters on the header id, so this loop normally sees one row and
                ' leaves that row's values behind.
                For Each dr In dt.Rows
                    ' The amounts are Double, so fractional money values keep their cents before
                    ' the division.
                    genel = dr.Item("tutar")
                    odngenel = dr.Item("odenentutar")
                    qs = dr.Item("taksitsayisi")
                Next
                txt_mny_geneltutar.Text = genel - odngenel
                ' Division with / is floating point and is not rounded to cents. For example 1000
                ' split 3 ways gives 333.333... on each row.
                txt_mny_taksittutari.Text = (genel - odngenel) / qs
                komut.Connection = vtb.CreateConnection()
                ' The row count comes from the box, while the amount divides by the stored
                ' taksitsayisi. The two agree because odemekaydet has just saved the box. A count
                ' of 0 inserts nothing and leaves the detail id at -1.
                For i = 1 To txt_int_taksitsayisi.Text
                    sql = ""
                    ' The SQL text is built from the current names before the parameters are added
                    ' under those same names. This keeps the text and the parameter collection
                    ' matched on every pass.
                    sql = ("set dateformat dmy insert into tbl_carihareketdetay(carihareket_id,hareket_id,vadetarihi,taksittutari,aciklama) values(" & parametreadi1 & "," & parametreadi2 & "," & parametreadi4 & "," & parametreadi5 & "," & parametreadi6 & ") select SCOPE_IDENTITY()")
                    komut.CommandText = sql
                    m += 1
                    stringsayisi = m
                    komut.Parameters.Add(parametreadi1, SqlDbType.Int).Value = txt_int_carihareket_id.Text
                    ' The one SqlCommand keeps every parameter from earlier passes, so each name
                    ' gets the counter appended to stay unique. @carihareket_id becomes
                    ' @carihareket_id1, then @carihareket_id12, then @carihareket_id123.
                    parametreadi1 = parametreadi1 & stringsayisi
                    komut.Parameters.Add(parametreadi2, SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                    parametreadi2 = parametreadi2 & stringsayisi
                    komut.Parameters.Add(parametreadi4, SqlDbType.Date).Value = vdtrh.ToShortDateString
                    parametreadi4 = parametreadi4 & stringsayisi
                    ' AddMonths clamps to the end of a short month, and later steps start from the
                    ' clamped day. So 31.01 goes to 28.02 (29.02 in a leap year) and then to
                    ' 28.03.
                    vdtrh = vdtrh.AddMonths(1).ToShortDateString
                    komut.Parameters.Add(parametreadi5, SqlDbType.Float).Value = (genel - odngenel) / CType(qs, Double)
                    parametreadi5 = parametreadi5 & stringsayisi
                    komut.Parameters.Add(parametreadi6, SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                    parametreadi6 = parametreadi6 & stringsayisi
                    komut.Connection.Open()
                    Try
                        ' Each insert returns its identity, so after the loop the box holds the id
                        ' of the last instalment. Being no longer -1, it routes later adds to
                        ' taksitguncelle.
                        txt_int_carihareketdetay_id.Text = CInt(komut.ExecuteScalar())
                    Finally
                        komut.Connection.Close()
                    End Try
                Next
            Else
                taksitguncelle()

            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Runs in stages that each catch their own errors: it sets aciklama on one detail row,
    ''' rewrites the amount and date of every detail row, deletes all of the header's detail rows,
    ''' and inserts a fresh set. The instalment rows present afterwards are the ones from the last
    ''' stage.
    ''' </summary>
    Sub taksitguncelle()


        Try
            lbluyari.Text = ""
            Dim vdtrh As Date = CType(msk_dat_vadetarihi.Text, Date)
            Dim komut As New SqlCommand
            Dim m As Integer
            Dim stringsayisi As String
            Dim parametreadi As String = txt_int_carihareketdetay_id.Text
            Dim parametreadi4 As String = "@vadetarihi"
            Dim parametreadi5 As String = "@taksittutari"
            Dim parametreadi6 As String = "@aciklama"

            komut.Connection = vtb.CreateConnection()

            Dim sqldetay As String = "set dateformat dmy select carihareketdetay_id,carihareket_id from tbl_carihareketdetay where carihareket_id=@carihareket_id"
            sql = ""
            ' The row id is taken from the shared dr, not from the detail id box. If dr lacks that
            ' column, the exception skips this stage and the next one.
            sql = "set dateformat dmy update tbl_carihareketdetay set aciklama=" & parametreadi6 & "  where carihareketdetay_id=" & dr.Item("carihareketdetay_id").ToString & "" & ""
            komut.CommandText = sql
            komut.Parameters.Add(parametreadi6, SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            komut.Connection.Open()
            komut.ExecuteNonQuery()
            komut.Connection.Close()


            dt = oku_parametreli(sqldetay, "@carihareket_id", txt_int_carihareket_id.Text)
            ' The loop variable is the shared dr field, so after this loop dr holds the last
            ' detail row read.
            For Each dr In dt.Rows

                sql = ""
                sql = "set dateformat dmy update tbl_carihareketdetay set  taksittutari=" & parametreadi5 & ",vadetarihi=" & parametreadi4 & "  where carihareketdetay_id=" & dr.Item("carihareketdetay_id").ToString & "" & ""
                komut.CommandText = sql
                m += 1
                stringsayisi = m
                komut.Parameters.Add(parametreadi4, SqlDbType.Date).Value = vdtrh.ToShortDateString
                parametreadi4 = parametreadi4 & stringsayisi
                vdtrh = vdtrh.AddMonths(1).ToShortDateString

                ' This stage takes its amount from the boxes, not the database. For example (1000
                ' - 100) / 3 = 300 per row.
                komut.Parameters.Add(parametreadi5, SqlDbType.Float).Value = (CType(txt_mny_tutar.Text, Double) - CType(txt_mny_odenentutar.Text, Double)) / CType(txt_int_taksitsayisi.Text, Double)
                parametreadi5 = parametreadi5 & stringsayisi

                komut.Connection.Open()
                komut.ExecuteNonQuery()
                komut.Connection.Close()

            Next


        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

        ' This reload sits outside any Try. A missing header throws from Rows(0) into the catch of
        ' the calling taksitekle, and the delete and re-insert stages below are skipped.
        sql = "select * from tbl_carihareket where carihareket_id=@carihareket_id"
        dt = oku_parametreli(sql, "@carihareket_id", txt_int_carihareket_id.Text)
        dr = dt.Rows(0)


        Try
            lbluyari.Text = ""


            Dim komut As New SqlCommand
            komut.Connection = vtb.CreateConnection()

            ' Every instalment of the header is removed. sorgula then shows an empty grid until
            ' the inserts below run.
            Dim sql1 As String = "set dateformat dmy delete from tbl_carihareketdetay where carihareket_id=@carihareket_id"
            komut.CommandText = sql1
            komut.Parameters.Add("@carihareket_id", SqlDbType.Int).Value = txt_int_carihareket_id.Text
            komut.Connection.Open()
            komut.ExecuteNonQuery()
            komut.Connection.Close()
            sorgula()
        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try


        Try
            lbluyari.Text = ""
            Dim vdtrh As Date = CType(msk_dat_vadetarihi.Text, Date)
            Dim komut As New SqlCommand
            Dim i, m, taksitsayisi As Integer
            Dim stringsayisi As String
            Dim parametreadi1 As String = "@carihareket_id"
            Dim parametreadi2 As String = "@hareket_id"
            Dim parametreadi4 As String = "@vadetarihi"
            Dim parametreadi5 As String = "@taksittutari"
            Dim parametreadi6 As String = "@aciklama"
            sql = "select * from tbl_carihareket" & " where carihareket_id=@carihareket_id"
            dt = oku_parametreli(sql, "@carihareket_id", txt_int_carihareket_id.Text)

            Dim genel As Double
            Dim odngenel As Double
            For Each dr In dt.Rows
                genel = dr.Item("tutar")
                odngenel = dr.Item("odenentutar")
                taksitsayisi = dr.Item("taksitsayisi")
            Next
            txt_mny_geneltutar.Text = genel - odngenel
            txt_mny_taksittutari.Text = (genel - odngenel) / taksitsayisi
            komut.Connection = vtb.CreateConnection()
            ' Like taksitekle, the count comes from the box and the amount from the stored header,
            ' with parameter names grown the same way. No identity is read back, so the detail id
            ' box keeps the value it had on entry.
            For i = 1 To txt_int_taksitsayisi.Text
                sql = ""
                sql = ("set dateformat dmy insert into tbl_carihareketdetay(carihareket_id,hareket_id,vadetarihi,taksittutari,aciklama) values(" & parametreadi1 & "," & parametreadi2 & "," & parametreadi4 & "," & parametreadi5 & "," & parametreadi6 & ")")
                komut.CommandText = sql
                m += 1
                stringsayisi = m
                komut.Parameters.Add(parametreadi1, SqlDbType.Int).Value = txt_int_carihareket_id.Text
                parametreadi1 = parametreadi1 & stringsayisi
                komut.Parameters.Add(parametreadi2, SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                parametreadi2 = parametreadi2 & stringsayisi
                komut.Parameters.Add(parametreadi4, SqlDbType.Date).Value = vdtrh.ToShortDateString
                parametreadi4 = parametreadi4 & stringsayisi
                ' The dates restart from the mask box, so the rebuilt rows run monthly from the
                ' date shown. After a grid click that box holds the view's ilktaksittarihi.
                vdtrh = vdtrh.AddMonths(1).ToShortDateString
                komut.Parameters.Add(parametreadi5, SqlDbType.Float).Value = (genel - odngenel) / CType(taksitsayisi, Double)
                parametreadi5 = parametreadi5 & stringsayisi
                komut.Parameters.Add(parametreadi6, SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                parametreadi6 = parametreadi6 & stringsayisi
                komut.Connection.Open()
                komut.ExecuteNonQuery()
                komut.Connection.Close()
            Next


        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try


    End Sub

    ''' <summary>
    ''' Fills the operation-type and movement-type combos through operator1. These must be filled
    ''' before a grid click sets their SelectedValue.
    ''' </summary>
    Sub doldur()
        opr1.combo_doldur(ddl_int_cariislemturu_id, operator1.combotip.cariislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
    End Sub
    Private Sub frmhrkodeme_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub

    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles btnmakbuztarihsec.Click
        frmtarihsaat.secim.Text = "carialacaktaksitmakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles btnmakbuznoolustur.Click
        carialacaktaksitmakbuznoolustur()
    End Sub

    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "carialacaktaksitliste"
        frmlstcariliste.Show()
        ' Clearing the id fires its TextChanged lookup with an empty value. The int parameter then
        ' fails, and the handler swallows the error.
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub

    ''' <summary>
    ''' Fills the code and name boxes from view_cari for the id typed or set in the box. When
    ''' nothing matches, Rows(0) throws and the catch leaves both boxes unchanged.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Try
            Dim sql As String = "select * from view_cari where cari_id=@cari_id"

            dtcari = oku_parametreli(sql, "@cari_id", txt_int_cari_id.Text)

            drcari = dtcari.Rows(0)
            If drcari.Item("cari_id") IsNot Nothing Then

                For Each drcari In dtcari.Rows
                    txt_nva_carikodu.Text = drcari.Item("carikodu")
                    txt_nva_cariadi.Text = drcari.Item("cariadi")
                Next

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles the header id box, not a kasa box. Every change of that id, whether from a
    ''' new-record reset, an insert or a grid click, reloads the grid with that header's rows.
    ''' Errors such as non-numeric text are ignored.
    ''' </summary>
    Private Sub txt_int_kasahareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_carihareket_id.TextChanged
        Try
            Dim sql1 As String = "set dateformat dmy select carihareket_id,carihareketdetay_id,makbuzno,makbuztarihi,vadetarihi,ilktaksittarihi,cariislemturu,cariislemturu_id,hareket_id,cari_id,tutar,odenentutar,taksitsayisi,taksittutari,geneltutar,aciklama from view_carihareketdetay where carihareket_id=@carihareket_id"
            dgv_tbl_kasaislem.DataSource = oku_parametreli(sql1, "@carihareket_id", txt_int_carihareket_id.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The header is saved and the form closes. The list form is then refreshed and shown again.
    ''' A failed save keeps the form open with its message.
    ''' </summary>
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        odemekaydet()
        ' A non-empty lbluyari means the save failed, and the form stays open with the message
        ' showing.
        If lbluyari.Text <> "" Then Exit Sub
        sorgula()
        Me.Close()
        frmlstcariislemtaksit.kasaislemgoster()
        frmlstcariislemtaksit.Show()

    End Sub

    ''' <summary>
    ''' Loads the clicked instalment row and its header into the boxes. Later adds then update this
    ''' header and rebuild its instalments instead of inserting.
    ''' </summary>
    Private Sub dgv_tbl_kasaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_kasaislem.CellClick
        Try
            Dim carihareketdetay_id As Integer
            carihareketdetay_id = CType(dgv_tbl_kasaislem.CurrentRow.Cells("carihareketdetay_id").Value, Integer)
            Dim sql As String
            ' The id, already cast to Integer, is formatted into the query text rather than bound
            ' as a parameter.
            sql = "set dateformat dmy select carihareket_id,carihareketdetay_id,makbuzno,makbuztarihi,makbuzsaati,vadetarihi,ilktaksittarihi,cariislemturu,cariislemturu_id,hareket_id,cari_id,tutar,odenentutar,taksitsayisi,taksittutari,geneltutar,aciklama from view_carihareketdetay where carihareketdetay_id=" & carihareketdetay_id
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each dr In dt.Rows

                txt_int_cari_id.Text = dr.Item("cari_id").ToString
                ' Setting the header id fires its handler, which replaces the grid's DataSource
                ' while this click is still being handled.
                txt_int_carihareket_id.Text = dr.Item("carihareket_id").ToString
                txt_int_carihareketdetay_id.Text = dr.Item("carihareketdetay_id").ToString
                txt_nva_makbuzno.Text = dr.Item("makbuzno")
                msk_dat_makbuztarihi.Text = dr.Item("makbuztarihi")
                msk_dat_makbuzsaati.Text = dr.Item("makbuzsaati").ToString
                vtb.tarihduzelt(msk_dat_makbuztarihi)
                ' The due-date box receives the header's first instalment date, not the clicked
                ' row's own vadetarihi. Rebuilt instalments therefore start from the first date
                ' again.
                msk_dat_vadetarihi.Text = dr.Item("ilktaksittarihi")
                vtb.tarihduzelt(msk_dat_vadetarihi)

                ddl_int_cariislemturu_id.SelectedValue = dr.Item("cariislemturu_id")
                ddl_int_hareket_id.SelectedValue = dr.Item("hareket_id")
                txt_mny_tutar.Text = dr.Item("tutar")
                txt_mny_odenentutar.Text = dr.Item("odenentutar")
                txt_int_taksitsayisi.Text = dr.Item("taksitsayisi")
                txt_mny_taksittutari.Text = dr.Item("taksittutari")
                txt_mny_geneltutar.Text = dr.Item("geneltutar")
                txt_nva_aciklama.Text = dr.Item("aciklama")
            Next

        Catch ex As Exception
            lbluyari.Text = ex.Message


        End Try
    End Sub
    ''' <summary>
    ''' Reloads the grid for the current header id. It is called after edits because the id text has
    ''' not changed, so its TextChanged refresh does not fire.
    ''' </summary>
    Sub sorgula()
        Try
            Dim sql1 As String = ""
            sql1 = "set dateformat dmy select carihareket_id,carihareketdetay_id,makbuzno,makbuztarihi,vadetarihi,ilktaksittarihi,cariislemturu,cariislemturu_id,hareket_id,cari_id,tutar,odenentutar,taksitsayisi,taksittutari,geneltutar,aciklama " & " from view_carihareketdetay where carihareket_id=@carihareket_id"
            dgv_tbl_kasaislem.DataSource = oku_parametreli(sql1, "@carihareket_id", txt_int_carihareket_id.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs a query with exactly one parameter, always typed Int, and returns the filled table.
    ''' Fill opens and closes the connection itself. Empty or non-numeric values throw to the
    ''' caller.
    ''' </summary>
    Private Function oku_parametreli(ByVal sorgu As String, ByVal parametre As String, ByVal deger As Object) As DataTable
        Dim adtr As New SqlDataAdapter(sorgu, vtb.CreateConnection())
        adtr.SelectCommand.Parameters.Add(parametre, SqlDbType.Int).Value = deger
        Dim tablo As New DataTable
        adtr.Fill(tablo)
        Return tablo
    End Function
End Class
