' Edits a stock opening voucher: one header row in tbl_fis and its stock lines in tbl_stokhareket,
' with the lines shown in a grid. The hidden boxes txt_int_fis_id and txt_int_stokhareket_id hold
' -1 until a row exists, and that value decides between INSERT and UPDATE in stokfiskaydet and
' stokfisdetayekle. Adding a line runs in this order: validate, save the header, save the line,
' reset the line id, save the header again so that it picks up the totals recomputed from the
' database, then reload the grid. The fields dt, dr and sql are scratch state that every lookup
' method overwrites, and failures are reported through the text of lbluyari, which callers test.
Imports System.Data.SqlClient
Imports FastReport

Public Class frmhrkstokacilis


    Private opr1 As New operator1
    Private vtb As New veritabani
    ''' <summary>
    ''' Shared scratch table and row, replaced by each query method, so a caller must take what it
    ''' needs from them before calling another lookup.
    ''' </summary>
    Dim dt As DataTable
    Dim dr As DataRow
    Dim girissaat As String
    Dim islemtarihim As String
    Dim uyari As String
    Dim sql As String
    Dim taksitsayisi As Integer
    Dim stokmiktar As Integer
    Dim stokid As Integer
    Dim cariid As Integer
    Dim ddl_deg As Integer
    Dim fisno As Integer
    Dim birimfiyati As Decimal
    Dim tutari As Decimal
    Dim toplamtutar As Decimal
    Dim sayac As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As Date
    Dim fisid As Integer = -1
    ''' <summary>
    ''' Backing flag for the DBNull property below. The IsDBNull calls elsewhere are the VB runtime
    ''' function and do not touch it.
    ''' </summary>
    Private _dBNull As Boolean

    ''' <summary>
    ''' The argument p1 is ignored, so Get and Set read and write the one flag whatever is passed.
    ''' </summary>
    Private Property DBNull(ByVal p1 As Object) As Boolean
        Get
            Return _dBNull
        End Get
        Set(value As Boolean)
            _dBNull = value
        End Set
    End Property

    ''' <summary>
    ''' Resets the form for a new voucher: both ids go to -1 so that the next save inserts, and a
    ''' fresh voucher number is computed from the database.
    ''' </summary>
    Public Sub temizle()
        txt_int_fis_id.Text = -1
        txt_int_stokhareket_id.Text = -1
        txt_nva_fisno.Text = fisnoolustur()
        msk_dat_fistarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(msk_dat_fistarihi)
        msk_dat_fissaati.Text = Now.ToLongTimeString
        txt_nva_aciklama.Text = ""
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = 1
        txt_mny_tutar.Text = ""
        txt_mny_toplamtutar.Text = ""
        txt_mny_birimfiyat.Text = ""
        txt_int_toplammiktar.Text = ""

        ' Value 0 is the combos' unselected state, and verikontrol rejects it for the depot and
        ' section combos.
        ddl_int_birim_id.SelectedValue = 0
        ddl_int_depogiris_id.SelectedValue = 0
        ddl_int_bolum_id.SelectedValue = 0

        txt_nva_stokkodu.Focus()
    End Sub

    Public Sub stokfiskaydet()
        Try
            ' The VB comparison converts the box text to a number, so "-1" means no header row has
            ' been saved yet.
            If txt_int_fis_id.Text = -1 Then
                lbluyari.Text = ""
                Dim komut As New SqlCommand
                komut.Connection = vtb.CreateConnection()


                ' set dateformat dmy makes SQL Server read the date text as day-month-year, and
                ' SCOPE_IDENTITY in the same batch returns the new fis_id. The insert writes no
                ' totals; the second save in btnstokekle adds them.
                komut.CommandText = "set dateformat dmy insert into tbl_fis(fisno,fistarihi,fissaati,depogiris_id,bolum_id,aciklama,fisislemturu_id) values(@fisno,@fistarihi,@fissaati,@depogiris_id,@bolum_id,@aciklama,@fisislemturu_id) select SCOPE_IDENTITY() "


                komut.Parameters.Add("@fisno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
                komut.Parameters.Add("@fistarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
                komut.Parameters.Add("@fissaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
                komut.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                komut.Parameters.Add("@bolum_id", SqlDbType.Int).Value = ddl_int_bolum_id.SelectedValue
                komut.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                komut.Parameters.Add("@fisislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
                Using komut.Connection
                    komut.Connection.Open()

                    ' Writing the new id into the box fires txt_int_fis_id_TextChanged, which
                    ' reloads the grid for this voucher.
                    txt_int_fis_id.Text = CInt(komut.ExecuteScalar())

                    komut.Connection.Close()
                End Using
            Else
                lbluyari.Text = ""
                Dim komut1 As New SqlCommand

                komut1.Connection = vtb.CreateConnection()
                ' The update also writes the totals boxes, so they must hold numbers. An empty box
                ' makes the Int or Money parameter conversion fail at execution, and the message
                ' ends up in lbluyari.
                komut1.CommandText = "set dateformat dmy update tbl_fis set fisno=@fisno,fistarihi=@fistarihi,fissaati=@fissaati,depogiris_id=@depogiris_id,bolum_id=@bolum_id,aciklama=@aciklama,toplamtutar=@toplamtutar,toplammiktar=@toplammiktar,fisislemturu_id=@fisislemturu_id where fis_id=@fis_id"
                komut1.Parameters.Add("@fisno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
                komut1.Parameters.Add("@fistarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
                komut1.Parameters.Add("@fissaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
                komut1.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                komut1.Parameters.Add("@bolum_id", SqlDbType.Int).Value = ddl_int_bolum_id.SelectedValue
                komut1.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                komut1.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                komut1.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                komut1.Parameters.Add("@fisislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
                komut1.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text

                komut1.Connection.Open()

                komut1.ExecuteNonQuery()
                komut1.Connection.Close()


            End If

        Catch ex As Exception
            ' Callers detect failure by the header id staying -1 or by lbluyari not being empty.
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the line being edited when txt_int_stokhareket_id is -1; otherwise it updates that
    ''' line's stock, depot, quantity, price and amount, leaving hareket_id and fis_id unchanged.
    ''' </summary>
    Sub stokfisdetayekle()
        Try
            If txt_int_stokhareket_id.Text = -1 Then

                Dim komut As New SqlCommand
                komut.Connection = vtb.CreateConnection()

                komut.CommandText = "insert into tbl_stokhareket(stok_id,depocikis_id,miktar,birimfiyat,hareket_id,tutar,fis_id) values (@stok_id,@depocikis_id,@miktar,@birimfiyat,@hareket_id,@tutar,@fis_id)"
                komut.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                ' The depot chosen on the header is stored as the line's depocikis_id.
                komut.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                komut.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                komut.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                komut.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                ' The amount is recomputed from quantity and unit price, not read from
                ' txt_mny_tutar; for example 3 × 12.50 gives 37.50.
                komut.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                komut.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
                komut.Connection.Open()

                komut.ExecuteNonQuery()

                komut.Connection.Close()
                txt_mny_tutar.Text = tutarihesapla()
                ' The totals are queried after the write, so they already include this line.
                txt_mny_toplamtutar.Text = toplamtutarhesapla()
                txt_int_toplammiktar.Text = toplammiktarhesapla()
            Else
                lbluyari.Text = ""
                Dim komut1 As New SqlCommand

                komut1.Connection = vtb.CreateConnection()
                komut1.CommandText = "set dateformat dmy update tbl_stokhareket set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,tutar=@tutar where stokhareket_id=@stokhareket_id "

                komut1.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                komut1.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                komut1.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                komut1.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                komut1.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                komut1.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = txt_int_stokhareket_id.Text

                komut1.Connection.Open()
                komut1.ExecuteNonQuery()
                komut1.Connection.Close()
                txt_mny_tutar.Text = tutarihesapla()
                txt_mny_toplamtutar.Text = toplamtutarhesapla()
                txt_int_toplammiktar.Text = toplammiktarhesapla()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the grid's current line. With no current row the access throws, and the message
    ''' shows in lbluyari; totals are left for the caller to recompute.
    ''' </summary>
    Sub stokfisdetaycikar()
        Try
            lbluyari.Text = ""

            Dim komut As New SqlCommand
            komut.Connection = vtb.CreateConnection()

            komut.CommandText = "delete from tbl_stokhareket where stokhareket_id=@stokhareket_id"
            komut.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = dgv_tbl_malzemehareketdetay.CurrentRow.Cells("stokhareket_id").Value
            Using komut.Connection
                komut.Connection.Open()
                komut.ExecuteNonQuery()
                komut.Connection.Close()
            End Using

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Sub stokfisdetaygöster()
        Try

            lbluyari.Text = ""
            ' This local shadows the class field str.
            Dim str As String = ""
            str += " and fis_id=" & CInt(txt_int_fis_id.Text)
            ' Lines already tied to an invoice (fatura_id set) are hidden. A header id of -1
            ' matches nothing and leaves the grid empty.
            str = "select stokhareket_id,fis_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar from view_stokhareket where 1=1 and fatura_id is NULL " & str
            dgv_tbl_malzemehareketdetay.DataSource = vtb.oku_tabloya(str)

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Loads the clicked line into the editor, then loads its voucher header. Any failure,
    ''' including a missing row, is swallowed and leaves the fields partly filled.
    ''' </summary>
    Sub listebilgileriniaktar()


        Try
            Dim gelenid As Integer = dgv_tbl_malzemehareketdetay.CurrentRow.Cells("stokhareket_id").Value

            Dim sorgu As String = "select * from view_stokhareket where stokhareket_id=" & gelenid
            dt = vtb.oku_tabloya(sorgu)
            ' The field dr keeps this first row, because the loop below declares its own dr; that
            ' is why the fis_id used at the next query comes from the line row.
            dr = dt.Rows(0)
            For Each dr As DataRow In dt.Rows
                ' A real line id here makes the next Add update this line instead of inserting a
                ' new one.
                txt_int_stokhareket_id.Text = dr("stokhareket_id").ToString
                txt_int_stok_id.Text = dr("stok_id").ToString
                ddl_int_hareket_id.SelectedValue = dr("hareket_id")
                txt_nva_stokkodu.Text = dr("stokkodu")
                txt_nva_stokadi.Text = dr("stokadi")
                txt_int_miktar.Text = dr("miktar")
                ddl_int_birim_id.SelectedValue = dr("birim_id")
                txt_mny_birimfiyat.Text = dr("birimfiyat")
                txt_mny_tutar.Text = dr("tutar")
            Next
            sorgu = "select * from view_fis where fis_id=" & dr("fis_id").ToString
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)

            ' The body reads the field dr, which is the single header row set just above, not
            ' satir.
            For Each satir As DataRow In dt.Rows
                ' Setting the id fires txt_int_fis_id_TextChanged, which reloads the grid without
                ' the fatura_id filter.
                txt_int_fis_id.Text = dr("fis_id")
                ddl_int_fisislemturu_id.SelectedValue = dr("fisislemturu_id")
                txt_nva_fisno.Text = dr("fisno")
                msk_dat_fistarihi.Text = dr("fistarihi")
                vtb.tarihduzelt(msk_dat_fistarihi)
                ' A 9-character date has a one-digit day, so a leading zero is added to fit the
                ' masked box.
                If msk_dat_fistarihi.Text.Length = 9 Then
                    msk_dat_fistarihi.Text = "0" & msk_dat_fistarihi.Text
                End If
                ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                ddl_int_bolum_id.SelectedValue = dr("bolum_id")
                txt_nva_aciklama.Text = dr("aciklama")
                txt_mny_toplamtutar.Text = dr("toplamtutar")
                txt_int_toplammiktar.Text = dr("toplammiktar")
            Next

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Must run before anything assigns SelectedValue, because the combos have no items until
    ''' filled.
    ''' </summary>
    Sub combodoldur()
        opr1.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(ddl_int_bolum_id, operator1.combotip.bolum, 0, 0)
        opr1.combo_doldur(ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_fisislemturu_id, operator1.combotip.fisislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
    End Sub
    ''' <summary>
    ''' Returns the largest numeric fisno among vouchers with fisislemturu_id 4, plus one; for
    ''' example, a maximum of 17 gives 18. With no such vouchers MAX is NULL and the result is 1. On
    ''' error the message goes to lbluyari and the function returns Nothing.
    ''' </summary>
    Public Function fisnoolustur()
        Dim sonfisno As Integer = 0
        Try

            ' CONVERT fails in SQL if any matching fisno is not numeric, which sends control to
            ' the Catch.
            Dim sorgu As String = "select MAX(CONVERT(int,fisno)) AS fisno from tbl_fis where fisislemturu_id=4"
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)

            If String.IsNullOrEmpty(dr("fisno").ToString) Then
                sonfisno += 1
            Else
                For Each dr As DataRow In dt.Rows
                    sonfisno = dr("fisno") + 1
                Next
            End If
            fisnoolustur = sonfisno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then
                Exit Function
            End If
        End Try
    End Function
    ''' <summary>
    ''' Empty boxes count as 0. Non-numeric text makes CInt or CDec throw, and there is no Catch
    ''' here, so the error reaches the caller's handler. The result is also kept in the field
    ''' tutari.
    ''' </summary>
    Function tutarihesapla()
        Dim miktar As Integer = 0
        Dim fiyat As Decimal = 0

        If Not txt_int_miktar.Text = "" Then
            miktar = CInt(txt_int_miktar.Text)
        End If

        If Not txt_mny_birimfiyat.Text = "" Then
            fiyat = CDec(txt_mny_birimfiyat.Text)
        End If


        tutari = miktar * fiyat
        tutarihesapla = tutari
    End Function

    ''' <summary>
    ''' Sums the line amounts of the current voucher from the database. When the voucher has no
    ''' lines, SUM is NULL and the total is 0. The box already shown is not read.
    ''' </summary>
    Function toplamtutarhesapla()

        sql = "SELECT SUM(tutar) AS ToplamTutar  FROM tbl_stokhareket WHERE fis_id=" & CInt(txt_int_fis_id.Text)

        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        If IsDBNull(dr("ToplamTutar")) Then
            toplamtutarhesapla = 0D
        Else

            ' An aggregate without GROUP BY returns exactly one row, so Rows(0) exists even when
            ' the voucher has no lines.
            For Each dr In dt.Rows

                toplamtutarhesapla = CDec(dr("ToplamTutar"))
            Next


        End If
    End Function
    ''' <summary>
    ''' Works like toplamtutarhesapla, but sums quantities. With no lines it returns 0.
    ''' </summary>
    Function toplammiktarhesapla()
        sql = "SELECT SUM(miktar) AS ToplamMiktar  FROM tbl_stokhareket WHERE fis_id=" & CInt(txt_int_fis_id.Text)
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        If IsDBNull(dr("ToplamMiktar")) Then
            toplammiktarhesapla = 0
        Else

            For Each dr In dt.Rows
                toplammiktarhesapla = CInt(dr("ToplamMiktar"))
            Next
        End If
    End Function


    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        temizle()
        lbluyari.Text = ""
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes; otherwise it returns Nothing, which the caller's
    ''' = True test treats as false. Checks stop at the first empty field and show one message.
    ''' </summary>
    Function verikontrol()
        lbluyari.Text = ""
        verikontrol = Nothing
        Dim deger As Boolean = False
        ' This is the text of the empty date mask.
        If msk_dat_fistarihi.Text = "  .  ." Then

            MessageBox.Show("Fiş Tarihini Seçiniz")
        ElseIf txt_nva_fisno.Text = "" Then
            MessageBox.Show("Fiş Noyu giriniz")
        ElseIf ddl_int_depogiris_id.SelectedValue = 0 Then
            MessageBox.Show("Depo seçiniz")
        ElseIf ddl_int_bolum_id.SelectedValue = 0 Then
            MessageBox.Show("Bölüm seçiniz")

        ElseIf txt_int_stok_id.Text = "" Then
            MessageBox.Show("Stok Seçiniz")
        ElseIf txt_int_miktar.Text = "" Then
            MessageBox.Show("Miktarı giriniz")
        ElseIf txt_mny_birimfiyat.Text = "" Then
            MessageBox.Show("Birim fiyatı giriniz")

        ElseIf Not ddl_int_bolum_id.Text = "" And _
            Not ddl_int_depogiris_id.Text = "" And _
            Not txt_int_stok_id.Text = "" And _
            Not txt_int_miktar.Text = "" And _
            Not txt_mny_birimfiyat.Text = "" Then

            deger = True
            verikontrol = deger
        End If
    End Function
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click
        If verikontrol() = True Then
            stokfiskaydet()
            ' The header insert failed, so there is no fis_id to attach the line to.
            If txt_int_fis_id.Text = -1 Then Exit Sub
            stokfisdetayekle()
            ' A non-empty warning means the line save threw.
            If lbluyari.Text <> "" Then Exit Sub
            ' Resets the line id so that the next Add inserts a new line rather than overwriting
            ' the one just saved or loaded.
            txt_int_stokhareket_id.Text = -1
            ' The second header save runs the UPDATE branch, which stores the totals that
            ' stokfisdetayekle just recomputed.
            stokfiskaydet()
            stokfisdetaygöster()
            ' Calls baslikgoster on the default instance of frmlststokfisleri, as btnfisliste does
            ' before showing it.
            frmlststokfisleri.baslikgoster()
        End If
    End Sub
    ''' <summary>
    ''' The totals come from the database, while the line amount comes from the current quantity and
    ''' price boxes.
    ''' </summary>
    Sub fisaltbasliklariguncelle()
        txt_int_toplammiktar.Text = toplammiktarhesapla()
        txt_mny_tutar.Text = tutarihesapla()
        txt_mny_toplamtutar.Text = toplamtutarhesapla()
    End Sub
    Private Sub btnstokcikar_Click(sender As Object, e As EventArgs) Handles btnstokcikar.Click
        stokfisdetaycikar()
        fisaltbasliklariguncelle()
        txt_int_stokhareket_id.Text = -1
        ' Writes the reduced totals onto the header; stokfiskaydet clears lbluyari first, so a
        ' delete error shown above does not remain.
        stokfiskaydet()
        stokfisdetaygöster()
        frmlststokfisleri.baslikgoster()
    End Sub

    Private Sub frmstokgiris_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Fills the combos before any handler sets their selected values.
        combodoldur()

        Try

            lbluyari.Text = ""
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
        End Try
    End Sub

    Private Sub dgv_tbl_malzemehareketdetay_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_malzemehareketdetay.CellClick
        ' After a click, the form edits that line, and the next Add updates it.
        listebilgileriniaktar()
    End Sub

    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click

        ' Tags the default instance of frmlststokgirisliste with "stokacilis" before showing it
        ' without blocking this form.
        frmlststokgirisliste.secim.Text = "stokacilis"
        frmlststokgirisliste.Show()
        txt_int_stok_id.Text = ""
        ' Clears the line editor and sets its id to -1 so that the chosen stock is added as a new
        ' line.
        txt_int_stokhareket_id.Text = -1
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = 1
        ddl_int_birim_id.SelectedValue = 0
        txt_mny_birimfiyat.Text = 0
        txt_mny_tutar.Text = ""
    End Sub


    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        ' Tags the date form with "stokacilisfistarihi" and then opens it modally, so this form
        ' waits until it closes.
        frmtarihsaat.secim.Text = "stokacilisfistarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        ' Recomputes the number from the database without saving it.
        txt_nva_fisno.Text = fisnoolustur()

    End Sub

    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged
        Try
            ' The barcode box text is looked up as a stok_id. Non-numeric text or no matching row
            ' throws, and the swallowed error leaves everything unchanged.
            Dim sorgu As String = "select * from view_stok where stok_id=" & CInt(txt_nva_barkod.Text)
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            If Not dr("stok_id") Is Nothing Then
                For Each dr In dt.Rows


                    ' Writing the stock id fires its handler, which writes the stored barcode back
                    ' into this box and, when that differs, re-enters this handler.
                    txt_int_stok_id.Text = dr("stok_id")


                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid on every id change, including the -1 written by temizle, which empties it;
    ''' a non-numeric id is ignored.
    ''' </summary>
    Private Sub txt_int_fis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fis_id.TextChanged

        Try
            Dim str As String = "select  stokhareket_id,fis_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar from view_stokhareket where fis_id=" & CInt(txt_int_fis_id.Text)
            dgv_tbl_malzemehareketdetay.DataSource = vtb.oku_tabloya(str)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the stock details for the chosen id. An empty or unknown id throws, and the swallowed
    ''' error leaves the other fields as they were.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged

        Try
            Dim sorgu As String = "select * from view_stok where stok_id=" & CInt(txt_int_stok_id.Text)
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)
            If Not dr("stok_id") Is Nothing Then
                For Each dr In dt.Rows

                    txt_nva_barkod.Text = dr("barkod")
                    txt_nva_stokkodu.Text = dr("stokkodu")
                    txt_nva_stokadi.Text = dr("stokadi")

                    ddl_int_birim_id.SelectedValue = dr("birim_id")

                    ' Only type 4 takes the purchase price and type 0 clears it; any other type
                    ' leaves the unit price box untouched.
                    Select Case ddl_int_fisislemturu_id.SelectedValue
                        Case 4
                            txt_mny_birimfiyat.Text = dr("alisfiyati")
                        Case 0
                            txt_mny_birimfiyat.Text = ""
                    End Select

                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Refreshes and shows the list form, then closes this form.
    ''' </summary>
    Private Sub btnfisliste_Click(sender As Object, e As EventArgs) Handles btnfisliste.Click
        frmlststokfisleri.baslikgoster()
        frmlststokfisleri.Show()
        Close()
    End Sub
End Class
