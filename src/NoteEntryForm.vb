''' <summary>
''' Keeps a record of an amount to be paid in installments: a header row in tbl_carihareket and its
''' installment rows in tbl_carihareketdetay, shown in a grid read from view_carihareketdetay.
''' txt_int_carihareket_id and txt_int_carihareketdetay_id hold -1 for a new record. Each save
''' method inserts when it sees -1 and updates otherwise, and an insert writes the new identity back
''' into the box. btnstokekle saves the header, builds or rebuilds the monthly installments, then
''' saves the header again so geneltutar follows the installment count. Clicking a grid row reloads
''' every box, and changing the header id reloads the grid. Most methods report errors in lbluyari,
''' and btnstokekle and btnkaydet check that label to stop early.
''' </summary>
Public Class frmhrksenetgirisi
    Dim opr1 As New operator1
    ''' <summary>
    ''' vtb supplies every connection through CreateConnection and every read through oku_tabloya,
    ''' which returns a DataTable; each command here opens and closes its own connection around one
    ''' statement.
    ''' </summary>
    Dim vtb As New veritabani
    Dim dt, dtmalzeme, dtmalzemehareketdetay, dtcari As DataTable
    ''' <summary>
    ''' dt and dr are class fields shared by several methods, and the For Each loops in taksitekle,
    ''' taksitguncelle and the grid click reassign dr; taksitguncelle builds its first update from
    ''' whatever row dr last held.
    ''' </summary>
    Dim dr, drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay As DataRow
    Dim girissaat, islemtarihim, uyari, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    Dim faturano, birimfiyati, tutari, toplamtutar As Integer
    Dim a As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As DateTime
    ''' <summary>
    ''' Resets the form for a new record. The -1 ids are the markers that odemekaydet and taksitekle
    ''' test to choose insert over update. Setting the header id also fires
    ''' txt_int_kasahareket_id_TextChanged, which reloads the grid for header -1.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        msk_dat_makbuztarihi.Text = Now.ToShortDateString 'makbuztarihiyner
        vtb.tarihduzelt(msk_dat_makbuztarihi)
        msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        msk_dat_vadetarihi.Text = Now.ToShortDateString  'vadetarihiyeri
        vtb.tarihduzelt(msk_dat_vadetarihi)
        txt_int_carihareket_id.Text = -1
        txt_int_carihareketdetay_id.Text = -1
        txt_nva_makbuzno.Text = "" 'makbuzno
        txt_int_cari_id.Text = ""
        txt_nva_cariadi.Text = ""
        txt_nva_carikodu.Text = ""
        txt_mny_tutar.Text = ""  'tutariyeni
        txt_nva_aciklama.Text = ""
        ' With a count of 1, taksitekle would create a single installment carrying the whole
        ' remaining amount.
        txt_int_taksitsayisi.Text = 1
        msk_dat_makbuztarihi.Focus()
    End Sub
    Private Sub btncariliste_Click(sender As Object, e As EventArgs) Handles btncariliste.Click
        frmlstcariislemtaksit.Show()
        Me.Close()
    End Sub
    Private Sub btnodemetarsec_Click(sender As Object, e As EventArgs) Handles btnodemetarsec.Click
        ' The same frmtarihsaat instance serves both date buttons; the only difference between
        ' them is the key written into secim before the modal ShowDialog.
        frmtarihsaat.secim.Text = "cariborctaksitvadetarihi"
        frmtarihsaat.ShowDialog()
    End Sub
    ''' <summary>
    ''' Returns one more than the largest makbuzno among rows whose cariislemturu_id is 4, for
    ''' example 157 gives 158. It returns 1 when there are no such rows and max yields null. On any
    ''' error, such as a value CDbl can't convert, the message goes to lbluyari and the function
    ''' falls through to return Nothing, which btnmakbuznoolustur checks.
    ''' </summary>
    Public Function cariborctaksitmakbuznoolustur()
        Dim artar As Double = 1
        Try
            Dim yapilacaksorgu As String
            yapilacaksorgu = "select max(makbuzno) as makbuzno from tbl_carihareket where cariislemturu_id=4"

            dt = vtb.oku_tabloya(yapilacaksorgu)
            dr = dt.Rows(0)
            If IsDBNull(dr("makbuzno")) = False Then
                ' The aggregate query yields exactly one row, so this loop runs once.
                For Each satir As DataRow In dt.Rows
                    artar = CDbl(satir("makbuzno")) + 1
                Next
            End If
            Return artar
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If

        End Try
    End Function
    ''' <summary>
    ''' Order matters. The first odemekaydet gives the header an id, or updates it, so the
    ''' installments can reference it and taksitekle reads the saved amounts; a message in lbluyari
    ''' stops before any installment is written. The second odemekaydet now takes the update path
    ''' and recomputes geneltutar from the installment rows, and sorgula refreshes the grid.
    ''' </summary>
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click
        odemekaydet()
        If lbluyari.Text <> "" Then Exit Sub
        taksitekle()
        odemekaydet()
        sorgula()
    End Sub

    Private Sub txt_nva_aciklama_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_aciklama.TextChanged
    End Sub
    ''' <summary>
    ''' Builds, but doesn't run, the report query for all installment rows of the current header. If
    ''' the id text isn't a number, CInt throws, the empty catch swallows it, and the function
    ''' returns Nothing. It also overwrites the shared sql field.
    ''' </summary>
    Public Function sorgulasenet()
        Try
            sql = ""
            sql = sql & "set dateformat dmy select * from view_carihareketdetay where carihareket_id=" & CInt(txt_int_carihareket_id.Text)
            sorgulasenet = sql
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Fills a DataSet with the installment rows and opens the FastReport designer on it, so a
    ''' layout can be built against those columns; SqlDataAdapter.Fill opens and closes the
    ''' connection itself.
    ''' </summary>
    Public Sub tasarla() Handles btntasarla.Click
        Try
            Dim da As New SqlClient.SqlDataAdapter(sorgulasenet(), vtb.CreateConnection())
            Dim ds As New DataSet
            da.Fill(ds)

            Dim rep As New FastReport.Report
            rep.RegisterData(ds)
            rep.Design()

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same data as tasarla, but loads the saved layout from a fixed local file and
    ''' previews it; that file must exist at that path.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click
        Dim da As New SqlClient.SqlDataAdapter(sorgulasenet(), vtb.CreateConnection())
        Dim ds As New DataSet
        da.Fill(ds)

        Dim rep As New FastReport.Report
        rep.Load("c:\data\raporlar\borcsenet.frx")
        rep.RegisterData(ds)
        rep.AutoFillDataSet = True
        rep.Show()
    End Sub

    Private Sub btnbankakartiac_Click(sender As Object, e As EventArgs)
        frmlstbankahesap.secim.Text = "bankasenetgirisliste"
        frmlstbankahesap.Show()
    End Sub

    Private Sub btncariciro_Click(sender As Object, e As EventArgs)
        frmlstcariliste.secim.Text = "caricirosenetgirisliste"
        frmlstcariliste.Show()
    End Sub
    ''' <summary>
    ''' Removes the installment in txt_int_carihareketdetay_id in two independent steps. First it
    ''' lowers the header's geneltutar by that installment's taksittutari, for example 800 - 200 =
    ''' 600, then it deletes the row. The subtraction must come first because it reads the amount
    ''' from the row being deleted. Each step has its own Try, so the delete still runs if the first
    ''' step fails, and the second step clears lbluyari again.
    ''' </summary>
    Private Sub btntaksitsil_Click(sender As Object, e As EventArgs) Handles btntaksitsil.Click
        Try
            lbluyari.Text = ""
            Dim komut As New SqlClient.SqlCommand
            komut.Connection = vtb.CreateConnection()
            ' Both ids are concatenated after CInt, which throws on non-numeric text before any
            ' statement runs.
            komut.CommandText = "set dateformat dmy update tbl_carihareket set geneltutar=@geneltutar where carihareket_id=" & CInt(txt_int_carihareket_id.Text) & " "
            Dim genel, taksit As Double
            sql = "select geneltutar from tbl_carihareket where carihareket_id=" & CInt(txt_int_carihareket_id.Text) & " "
            dr = vtb.oku_tabloya(sql).Rows(0)
            genel = dr("geneltutar")
            sql = "select taksittutari from tbl_carihareketdetay where carihareketdetay_id=" & CInt(txt_int_carihareketdetay_id.Text) & " "
            dr = vtb.oku_tabloya(sql).Rows(0)
            taksit = dr("taksittutari")
            komut.Parameters.Add("@geneltutar", SqlDbType.Money).Value = (genel - taksit)
            komut.Connection.Open()
            komut.ExecuteNonQuery()
            komut.Connection.Close()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
        Try
            lbluyari.Text = ""
            Dim komut As New SqlClient.SqlCommand
            komut.Connection = vtb.CreateConnection()
            komut.CommandText = "set dateformat dmy delete from tbl_carihareketdetay where carihareketdetay_id=" & CInt(txt_int_carihareketdetay_id.Text) & " "
            komut.Connection.Open()
            komut.ExecuteNonQuery()
            komut.Connection.Close()
            ' txt_int_carihareketdetay_id keeps the deleted id, so a later btnstokekle goes
            ' through taksitguncelle and rebuilds the full set.
            sorgula()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Inserts the header when txt_int_carihareket_id is -1 and otherwise hands over to
    ''' odemeguncelle. VB compares the box text with -1 as a number, so an empty or non-numeric id
    ''' throws and only the message is shown.
    ''' </summary>
    Sub odemekaydet()
        Try


            If txt_int_carihareket_id.Text = -1 Then
                lbluyari.Text = ""
                Dim komut As New SqlClient.SqlCommand
                komut.Connection = vtb.CreateConnection()
                ' SCOPE_IDENTITY in the same batch returns the id generated by this insert, and
                ' ExecuteScalar reads it.
                komut.CommandText = "set dateformat dmy insert into tbl_carihareket(makbuzno,makbuztarihi,makbuzsaati,vadetarihi,cariislemturu_id,hareket_id,cari_id,tutar,odenentutar,taksitsayisi,geneltutar,aciklama) values(@makbuzno,@makbuztarihi,@makbuzsaati,@vadetarihi,@cariislemturu_id,@hareket_id,@cari_id,@tutar,@odenentutar,@taksitsayisi,@geneltutar,@aciklama) select SCOPE_IDENTITY()"
                ' The values are passed as text and converted to the declared SqlDbType when the
                ' command runs, so a date or amount that doesn't parse fails the insert and shows
                ' its message.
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
                ' VB converts both texts to numbers for the subtraction, for example "1000" -
                ' "250" gives 750. An empty box throws here, before the connection opens, so
                ' nothing is inserted.
                txt_mny_geneltutar.Text = (txt_mny_tutar.Text - txt_mny_odenentutar.Text)
                komut.Parameters.Add("@geneltutar", SqlDbType.Float).Value = txt_mny_geneltutar.Text
                komut.Parameters.Add("@aciklama", SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                komut.Connection.Open()
                Try
                    ' Writing the new id into the box puts later saves on the update path and
                    ' fires the TextChanged handler that reloads the grid for this header. Finally
                    ' closes the connection even when the insert fails.
                    txt_int_carihareket_id.Text = CInt(komut.ExecuteScalar())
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
    ''' Rewrites the header fields of the row in txt_int_carihareket_id except hareket_id, which
    ''' only the insert sets. geneltutar is recomputed from tutar and odenentutar, then scaled by
    ''' the share of installments still present in tbl_carihareketdetay.
    ''' </summary>
    Sub odemeguncelle()
        Try
            lbluyari.Text = ""

            Dim komut As New SqlClient.SqlCommand
            komut.Connection = vtb.CreateConnection()
            komut.CommandText = "set dateformat dmy update tbl_carihareket set makbuzno=@makbuzno,makbuztarihi=@makbuztarihi,makbuzsaati=@makbuzsaati,vadetarihi=@vadetarihi,cariislemturu_id=@cariislemturu_id,cari_id=@cari_id,tutar=@tutar,odenentutar=@odenentutar,taksitsayisi=@taksitsayisi,geneltutar=@geneltutar,aciklama=@aciklama where carihareket_id=" & CInt(txt_int_carihareket_id.Text) & " "
            komut.Parameters.Add("@makbuzno", SqlDbType.NVarChar).Value = txt_nva_makbuzno.Text
            komut.Parameters.Add("@makbuztarihi", SqlDbType.Date).Value = msk_dat_makbuztarihi.Text
            komut.Parameters.Add("@makbuzsaati", SqlDbType.Time).Value = msk_dat_makbuzsaati.Text
            komut.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
            komut.Parameters.Add("@cariislemturu_id", SqlDbType.Int).Value = ddl_int_cariislemturu_id.SelectedValue
            komut.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
            komut.Parameters.Add("@tutar", SqlDbType.Money).Value = txt_mny_tutar.Text
            komut.Parameters.Add("@odenentutar", SqlDbType.Float).Value = txt_mny_odenentutar.Text
            komut.Parameters.Add("@taksitsayisi", SqlDbType.Float).Value = txt_int_taksitsayisi.Text
            ' txt_mny_geneltutar must hold a number because the comparison converts it; an empty
            ' box throws, and the update is skipped with the message shown.
            If txt_mny_geneltutar.Text = 0 Then
                txt_mny_geneltutar.Text = (txt_mny_tutar.Text - txt_mny_odenentutar.Text)
            Else
                txt_mny_geneltutar.Text = txt_mny_geneltutar.Text - txt_mny_odenentutar.Text
            End If
            ' The stored geneltutar is tutar minus odenentutar, for example 1000 - 200 = 800, less
            ' the share of each installment that btntaksitsil took out: with 3 of 4 left, 600.
            txt_mny_geneltutar.Text = (txt_mny_tutar.Text - txt_mny_odenentutar.Text)
            ' One query returns the saved taksitsayisi next to kalan, the live count of
            ' installment rows for this header. The same @carihareket_id parameter feeds both the
            ' subquery and the outer filter. taksitsayisi is the value stored before this update,
            ' because the UPDATE runs later.
            Dim oku As New SqlClient.SqlDataAdapter("select taksitsayisi,(select count(*) from tbl_carihareketdetay where carihareket_id=@carihareket_id) as kalan from tbl_carihareket where carihareket_id=@carihareket_id", vtb.CreateConnection())
            oku.SelectCommand.Parameters.Add("@carihareket_id", SqlDbType.Int).Value = txt_int_carihareket_id.Text
            Dim taksitler As New DataTable
            oku.Fill(taksitler)
            ' Scaling happens only when rows are missing. If none were removed, kalan equals
            ' taksitsayisi and geneltutar stays tutar minus odenentutar; if all were removed,
            ' kalan is 0 and geneltutar becomes 0. Rows(0) throws when the header has no row.
            If taksitler.Rows(0)("kalan") < taksitler.Rows(0)("taksitsayisi") Then txt_mny_geneltutar.Text = txt_mny_geneltutar.Text * taksitler.Rows(0)("kalan") / taksitler.Rows(0)("taksitsayisi")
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
    ''' Creates the monthly installment rows when txt_int_carihareketdetay_id is -1, and otherwise
    ''' delegates to taksitguncelle, which rebuilds them. The amounts come from the header row in
    ''' the database, not the text boxes, so the header must be saved first, as btnstokekle does.
    ''' </summary>
    Sub taksitekle()
        Try
            If txt_int_carihareketdetay_id.Text = -1 Then
                lbluyari.Text = ""
                Dim tarihim As Date = msk_dat_vadetarihi.Text
                Dim komut As New SqlClient.SqlCommand
                Dim taksitsayisi As Integer
                Dim parametre1, parametre2, parametre3, parametre4, parametre5, sonek As String
                ' The amounts are Double, so the values read from the database keep their cents.
                ' For example, tutar 1000.60 and odenentutar 200 give 800.60, and 800.60 / 4 =
                ' 200.15 per installment.
                Dim artar, sayac, taksitsayisi2 As Integer
                Dim toplamtutar, tutar As Double
                parametre1 = "@carihareket_id"
                parametre2 = "@hareket_id"
                parametre3 = "@vadetarihi"
                parametre4 = "@taksittutari"
                parametre5 = "@aciklama"

                sql = ""
                sql = "select * from tbl_carihareket where carihareket_id=" & CInt(txt_int_carihareket_id.Text) & ""
                dt = vtb.oku_tabloya(sql)
                ' The id filter returns at most one row. The loop copies that row's values, and
                ' since dr is the class field, it leaves dr pointing at the header row.
                For Each dr In dt.Rows
                    toplamtutar = dr("tutar")
                    tutar = dr("odenentutar")
                    taksitsayisi2 = dr("taksitsayisi")
                Next
                txt_mny_geneltutar.Text = (toplamtutar - tutar)
                ' The divisor is the stored taksitsayisi, while the loop count below comes from
                ' txt_int_taksitsayisi; the first odemekaydet in btnstokekle saved the box value,
                ' so the two match.
                txt_mny_taksittutari.Text = (toplamtutar - tutar) / taksitsayisi2
                komut.Connection = vtb.CreateConnection()
                taksitsayisi = txt_int_taksitsayisi.Text
                ' No rows are inserted when the count is 0 or less, because the For loop doesn't
                ' run.
                For artar = 1 To taksitsayisi
                    sql = ""
                    ' One SqlCommand is reused, and its Parameters collection keeps every earlier
                    ' parameter. So each pass writes its parameter names into the SQL, adds them,
                    ' then appends the pass number: @carihareket_id on pass 1, @carihareket_id1 on
                    ' pass 2, @carihareket_id12 on pass 3. This keeps each name unique in the
                    ' collection.
                    sql = "set dateformat dmy insert into tbl_carihareketdetay(carihareket_id,hareket_id,vadetarihi,taksittutari,aciklama) values(" & parametre1 & "," & parametre2 & "," & parametre3 & "," & parametre4 & "," & parametre5 & ") select SCOPE_IDENTITY()"
                    komut.CommandText = sql
                    sayac = sayac + 1
                    sonek = sayac
                    komut.Parameters.Add(parametre1, SqlDbType.Int).Value = txt_int_carihareket_id.Text
                    parametre1 = parametre1 & sonek
                    komut.Parameters.Add(parametre2, SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                    parametre2 = parametre2 & sonek
                    komut.Parameters.Add(parametre3, SqlDbType.Date).Value = tarihim.ToShortDateString
                    parametre3 = parametre3 & sonek
                    ' Each due date is one month after the previous one, for example 15 January,
                    ' 15 February, 15 March. AddMonths clamps to the month's last day and later
                    ' steps build on that result, so 31 January leads to 28 February and then 28
                    ' March in a non-leap year. The value passes through short-date text and back
                    ' into a Date.
                    tarihim = tarihim.AddMonths(1).ToShortDateString
                    komut.Parameters.Add(parametre4, SqlDbType.Float).Value = (toplamtutar - tutar) / taksitsayisi2
                    parametre4 = parametre4 & sonek
                    komut.Parameters.Add(parametre5, SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                    parametre5 = parametre5 & sonek
                    komut.Connection.Open()
                    Try
                        ' After the loop the box holds the id of the last installment inserted, so
                        ' the next btnstokekle goes through taksitguncelle.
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
    ''' Rebuilds the installments of the current header. It first rewrites aciklama on one row and
    ''' the amount and date of each existing row. It then deletes every row for the header and
    ''' inserts taksitsayisi new rows, with the same monthly dates and even amounts as taksitekle.
    ''' </summary>
    Sub taksitguncelle()
        Try
            lbluyari.Text = ""
            Dim tarihim As Date = msk_dat_vadetarihi.Text
            Dim artar As Integer
            Dim komut As New SqlClient.SqlCommand
            Dim sonek, parametre1, parametre2, parametre3, tablo, detaysorgu As String

            parametre1 = txt_int_carihareketdetay_id.Text
            parametre2 = "@vadetarihi"
            parametre3 = "@taksittutari"
            tablo = "@aciklama"
            komut.Connection = vtb.CreateConnection()
            detaysorgu = "set dateformat dmy select carihareketdetay_id,carihareket_id from tbl_carihareketdetay where carihareket_id=" & CInt(txt_int_carihareket_id.Text) & ""
            sql = ""
            ' The target id comes from the class field dr, so this update depends on the row last
            ' stored there. A grid click stores a view row that carries carihareketdetay_id; a row
            ' without that column throws and skips to the catch.
            sql = "set dateformat dmy update tbl_carihareketdetay set aciklama=" & tablo & "  where carihareketdetay_id=" & dr!carihareketdetay_id.ToString() & ""
            komut.CommandText = sql
            komut.Parameters.Add(tablo, SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
            komut.Connection.Open()
            komut.ExecuteNonQuery()
            komut.Connection.Close()
            dt = vtb.oku_tabloya(detaysorgu)
            For Each dr In dt.Rows
                sql = ""
                ' Uses the same suffix scheme as taksitekle, so each pass's @vadetarihi and
                ' @taksittutari names stay unique. The @aciklama parameter from the update above
                ' also stays in the collection.
                sql = "set dateformat dmy update tbl_carihareketdetay set  taksittutari=" & parametre3 & ",vadetarihi=" & parametre2 & "  where carihareketdetay_id=" & dr!carihareketdetay_id.ToString() & ""
                komut.CommandText = sql
                artar = artar + 1
                sonek = artar
                komut.Parameters.Add(parametre2, SqlDbType.Date).Value = tarihim.ToShortDateString
                parametre2 = parametre2 & sonek
                tarihim = tarihim.AddMonths(1).ToShortDateString

                ' Here the amount comes from the text boxes rather than from the saved header, for
                ' example (900 - 300) / 3 = 200.
                komut.Parameters.Add(parametre3, SqlDbType.Float).Value = (txt_mny_tutar.Text - txt_mny_odenentutar.Text) / txt_int_taksitsayisi.Text
                parametre3 = parametre3 & sonek
                komut.Connection.Open()
                komut.ExecuteNonQuery()
                komut.Connection.Close()

            Next
        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try
        ' This read sits outside any Try in this method, so a missing header row throws up to the
        ' Try in taksitekle that called it.
        sql = "select * from tbl_carihareket where carihareket_id=" & CInt(txt_int_carihareket_id.Text) & ""
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Try
            lbluyari.Text = ""
            Dim komut As New SqlClient.SqlCommand
            komut.Connection = vtb.CreateConnection()
            ' Removes every installment of the header, including any left after btntaksitsil, so
            ' the inserts below start from an empty set.
            komut.CommandText = "set dateformat dmy delete from tbl_carihareketdetay where carihareket_id=" & CInt(txt_int_carihareket_id.Text) & " "
            komut.Connection.Open()
            komut.ExecuteNonQuery()
            komut.Connection.Close()
            sorgula()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
        Try
            lbluyari.Text = ""


            Dim tarihim As Date = msk_dat_vadetarihi.Text
            Dim komut As New SqlClient.SqlCommand
            Dim taksitsayisi As Integer
            Dim parametre1, parametre2, parametre3, parametre4, parametre5, sonek As String
            Dim artar, sayac, taksitsayisi2 As Integer
            Dim toplamtutar, tutar As Double
            parametre1 = "@carihareket_id"
            parametre2 = "@hareket_id"
            parametre3 = "@vadetarihi"
            parametre4 = "@taksittutari"
            parametre5 = "@aciklama"

            sql = ""
            sql = "select * from tbl_carihareket where carihareket_id=" & CInt(txt_int_carihareket_id.Text) & ""
            ' Amounts again come from the saved header, so the rebuilt rows use the values
            ' odemekaydet just stored.
            dt = vtb.oku_tabloya(sql)
            For Each dr In dt.Rows
                toplamtutar = dr("tutar")
                tutar = dr("odenentutar")
                taksitsayisi2 = dr("taksitsayisi")
            Next
            txt_mny_geneltutar.Text = (toplamtutar - tutar)
            txt_mny_taksittutari.Text = (toplamtutar - tutar) / taksitsayisi2
            komut.Connection = vtb.CreateConnection()
            taksitsayisi = txt_int_taksitsayisi.Text
            For artar = 1 To taksitsayisi
                sql = ""
                ' This insert has no SCOPE_IDENTITY, so txt_int_carihareketdetay_id keeps its old
                ' value and later saves keep using this rebuild path.
                sql = "set dateformat dmy insert into tbl_carihareketdetay(carihareket_id,hareket_id,vadetarihi,taksittutari,aciklama) values(" & parametre1 & "," & parametre2 & "," & parametre3 & "," & parametre4 & "," & parametre5 & ")"
                komut.CommandText = sql
                sayac = sayac + 1
                sonek = sayac
                komut.Parameters.Add(parametre1, SqlDbType.Int).Value = txt_int_carihareket_id.Text
                parametre1 = parametre1 & sonek
                komut.Parameters.Add(parametre2, SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                parametre2 = parametre2 & sonek
                komut.Parameters.Add(parametre3, SqlDbType.Date).Value = tarihim.ToShortDateString
                parametre3 = parametre3 & sonek
                tarihim = tarihim.AddMonths(1).ToShortDateString
                komut.Parameters.Add(parametre4, SqlDbType.Float).Value = (toplamtutar - tutar) / taksitsayisi2
                parametre4 = parametre4 & sonek
                komut.Parameters.Add(parametre5, SqlDbType.NVarChar).Value = txt_nva_aciklama.Text
                parametre5 = parametre5 & sonek
                komut.Connection.Open()
                komut.ExecuteNonQuery()
                komut.Connection.Close()
            Next
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Fills the two dropdowns through opr1.combo_doldur. It runs on load so their items exist
    ''' before a grid click assigns SelectedValue and before odemekaydet reads it.
    ''' </summary>
    Sub doldur()
        opr1.combo_doldur(ddl_int_cariislemturu_id, operator1.combotip.cariislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
    End Sub
    Private Sub frmhrkodeme_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        doldur()
    End Sub
    Private Sub btnmakbuztarihsec_Click(sender As Object, e As EventArgs) Handles btnmakbuztarihsec.Click
        frmtarihsaat.secim.Text = "cariborctaksitmakbuztarihi"
        frmtarihsaat.ShowDialog()
    End Sub
    ''' <summary>
    ''' Writes the proposed number only when the function returned one; on error the box keeps its
    ''' text and lbluyari shows why.
    ''' </summary>
    Private Sub btnmakbuznoolustur_Click(sender As Object, e As EventArgs) Handles btnmakbuznoolustur.Click
        Dim yeniNo As Object = cariborctaksitmakbuznoolustur()
        If yeniNo IsNot Nothing Then txt_nva_makbuzno.Text = yeniNo.ToString()
    End Sub

    ''' <summary>
    ''' Show is modeless, so the three customer boxes are cleared right after the list opens, before
    ''' anything is picked there.
    ''' </summary>
    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmlstcariliste.secim.Text = "cariborctaksitliste"
        frmlstcariliste.Show()
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""
    End Sub
    ''' <summary>
    ''' Looks up the customer whenever the id text changes and fills in its code and name. Empty or
    ''' non-numeric text, or an id with no row, throws inside the Try and is ignored, leaving code
    ''' and name as they were.
    ''' </summary>
    Private Sub txt_int_cari_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_cari_id.TextChanged
        Dim sqlcari As String
        Try
            sqlcari = "select * from view_cari where cari_id=" & CInt(txt_int_cari_id.Text)
            dtcari = vtb.oku_tabloya(sqlcari)
            drcari = dtcari.Rows(0)
            If drcari!cari_id Is Nothing = False Then
                For Each drcari In dtcari.Rows
                    txt_nva_carikodu.Text = drcari!carikodu
                    txt_nva_cariadi.Text = drcari!cariadi
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid whenever the header id changes, including when odemekaydet writes a new
    ''' identity and when btnyeni sets -1. Unlike sorgula, it ignores errors.
    ''' </summary>
    Private Sub txt_int_kasahareket_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_carihareket_id.TextChanged
        Try
            Dim sorgu As String
            sorgu = "set dateformat dmy select carihareket_id,carihareketdetay_id,makbuzno,makbuztarihi,makbuzsaati,vadetarihi,ilktaksittarihi,cariislemturu,cariislemturu_id,hareket_id,cari_id,tutar,odenentutar,taksitsayisi,taksittutari,geneltutar,aciklama from view_carihareketdetay where carihareket_id=" & CInt(txt_int_carihareket_id.Text)
            dgv_tbl_kasaislem.DataSource = vtb.oku_tabloya(sorgu)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Saves only the header. Installments are written only by btnstokekle. The form then closes
    ''' and the list form is refreshed; a failed save keeps the form open with its message.
    ''' </summary>
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        odemekaydet()
        If lbluyari.Text <> "" Then Exit Sub
        sorgula()
        Me.Close()
        frmlstcariislemtaksit.kasaislemgoster()
        frmlstcariislemtaksit.Show()
    End Sub

    ''' <summary>
    ''' Loads the clicked installment and its header into every box. Setting txt_int_cari_id and
    ''' txt_int_carihareket_id fires their TextChanged handlers, which refill the customer name and
    ''' reload the grid. A real id in txt_int_carihareketdetay_id puts later saves on the update
    ''' path.
    ''' </summary>
    Private Sub dgv_tbl_kasaislem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_kasaislem.CellClick
        Dim carihareketdetay_id As Integer
        Dim sorgu As String
        Try
            ' The cell value is assigned to an Integer, so a row with no value throws and shows
            ' its message.
            carihareketdetay_id = dgv_tbl_kasaislem.CurrentRow.Cells("carihareketdetay_id").Value
            sorgu = "set dateformat dmy select carihareket_id,carihareketdetay_id,makbuzno,makbuztarihi,makbuzsaati,vadetarihi,ilktaksittarihi,cariislemturu,cariislemturu_id,hareket_id,cari_id,tutar,odenentutar,taksitsayisi,taksittutari,geneltutar,aciklama from view_carihareketdetay where carihareketdetay_id=" & carihareketdetay_id
            dt = vtb.oku_tabloya(sorgu)
            ' Rows(0) throws when the id has no row, which sends the message to lbluyari before
            ' any box changes.
            dr = dt.Rows(0)

            For Each dr In dt.Rows
                txt_int_cari_id.Text = dr("cari_id").ToString
                txt_int_carihareket_id.Text = dr("carihareket_id").ToString
                txt_int_carihareketdetay_id.Text = dr("carihareketdetay_id").ToString
                txt_nva_makbuzno.Text = dr("makbuzno")
                msk_dat_makbuztarihi.Text = dr("makbuztarihi")
                vtb.tarihduzelt(msk_dat_makbuztarihi)
                msk_dat_makbuzsaati.Text = dr("makbuzsaati").ToString
                ' The due-date box gets the first installment date, not this row's own vadetarihi,
                ' so a later rebuild counts its monthly dates from the first installment.
                msk_dat_vadetarihi.Text = dr("ilktaksittarihi")
                vtb.tarihduzelt(msk_dat_vadetarihi)
                ddl_int_cariislemturu_id.SelectedValue = dr("cariislemturu_id")
                ddl_int_hareket_id.SelectedValue = dr("hareket_id")
                txt_mny_tutar.Text = dr("tutar")
                txt_mny_odenentutar.Text = dr("odenentutar")
                txt_int_taksitsayisi.Text = dr("taksitsayisi")
                txt_mny_taksittutari.Text = dr("taksittutari")
                txt_mny_geneltutar.Text = dr("geneltutar")
                txt_nva_aciklama.Text = dr("aciklama")
            Next

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Shows every installment of the current header in the grid, using the same query as the
    ''' header id TextChanged handler but reporting errors in lbluyari.
    ''' </summary>
    Sub sorgula()
        Try
            Dim sorgu As String
            sorgu = ""
            sorgu = "set dateformat dmy select carihareket_id,carihareketdetay_id,makbuzno,makbuztarihi,makbuzsaati,vadetarihi,ilktaksittarihi,cariislemturu,cariislemturu_id,hareket_id,cari_id,tutar,odenentutar,taksitsayisi,taksittutari,geneltutar,aciklama  from view_carihareketdetay where carihareket_id=" & CInt(txt_int_carihareket_id.Text)
            dgv_tbl_kasaislem.DataSource = vtb.oku_tabloya(sorgu)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
End Class
