' Manages the line items of an outgoing waybill form. It inserts, updates, deletes and lists rows
' of tbl_stokhareket, and it copies a selected stored line or an order line back into the input
' controls. Line amounts are computed from the quantity, unit-price, discount and VAT text boxes
' by tutarihesapla, indirimhesapla and CalculateVat, which the save routine calls many times. The
' toplam* functions re-sum the stored lines of the current waybill. Many routines share the
' form-level fields sql, dt and dr, so each call overwrites what the previous one left there. The
' line routines show caught exceptions on a label, but the amount and total functions catch
' nothing, so their errors reach the caller.
Imports System.Data.SqlClient

Partial Public Class frmhrkirsaliyecikis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the line typed into the form, either as a new row or over an existing one, and then
    ''' calls fisaltbasliklariguncelle only after the statement has run without error.
    ''' </summary>
    Public Sub stokfisdetayekle()
        Try

            ' A stokhareket_id of -1 marks a line that is not yet stored
            ' (listebilgileriniaktarsiparis sets it), so that line is inserted; any other value
            ' updates that row. The text is compared as a number, so a blank box throws and
            ' control goes to the Catch below.
            If txt_int_stokhareket_id.Text = -1 Then
                Dim komut4 As New SqlCommand

                komut4.Connection = _database.CreateConnection()


                komut4.CommandText = "insert into tbl_stokhareket(stok_id,depocikis_id,miktar,birimfiyat,hareket_id,tutar,irsaliye_id,kdvdahilharic_id,kdvorani,indirimorani,kdvtutari,indirimtutari,aratoplamtutari,geneltutar) values 
                (@stok_id,@depocikis_id,@miktar,@birimfiyat,@hareket_id,@tutar,@irsaliye_id,@kdvdahilharic_id,@kdvorani,@indirimorani,@kdvtutari,@indirimtutari,@aratoplamtutari,@geneltutar)"

                komut4.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                komut4.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komut4.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                komut4.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                komut4.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                ' Amount parameters are recomputed from the current text boxes on every call, so
                ' they reflect what is typed now, not what was loaded.
                komut4.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                komut4.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = txt_int_irsaliye_id.Text
                komut4.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                komut4.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                komut4.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                ' Only kdvdahilharic_id values 2 and 3 add @kdvtutari and @geneltutar. With 2 the
                ' VAT is computed from the VAT rate box, and with 3 it is stored as 0 and left out
                ' of the grand total.
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then komut4.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = CalculateVat()
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then komut4.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                komut4.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                komut4.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                ' Example: quantity 10, unit price 5.50, discount 10 and VAT 18 give tutar 55,
                ' indirimtutari 5.5, aratoplamtutari 49.5, VAT 9.9 (taken on the undiscounted 55)
                ' and geneltutar 59.4.
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then komut4.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla()) + CalculateVat()
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then komut4.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()

                ' Closing in Finally keeps a failed insert from leaving the connection open. The
                ' exception still propagates to the outer Catch, so the header refresh is skipped.
                komut4.Connection.Open()
                Try
                    komut4.ExecuteNonQuery()
                Finally
                    komut4.Connection.Close()
                End Try
                fisaltbasliklariguncelle()
            Else
                lbluyari.Text = ""



                Dim komut3 As New SqlCommand

                komut3.Connection = _database.CreateConnection()

                ' set dateformat dmy runs in the same batch ahead of the update. The parameters
                ' mirror the insert, plus @stokhareket_id for the WHERE clause.
                komut3.CommandText = "set dateformat dmy update tbl_stokhareket set stok_id=@stok_id,depocikis_id=@depocikis_id,miktar=@miktar,birimfiyat=@birimfiyat,hareket_id=@hareket_id,tutar=@tutar,irsaliye_id=@irsaliye_id,kdvdahilharic_id=@kdvdahilharic_id,kdvorani=@kdvorani,
                indirimorani=@indirimorani,kdvtutari=@kdvtutari,indirimtutari=@indirimtutari,aratoplamtutari=@aratoplamtutari,geneltutar=@geneltutar where stokhareket_id=@stokhareket_id "

                komut3.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                komut3.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komut3.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                komut3.Parameters.Add("@birimfiyat", SqlDbType.Money).Value = txt_mny_birimfiyat.Text
                komut3.Parameters.Add("@hareket_id", SqlDbType.Int).Value = ddl_int_hareket_id.SelectedValue
                komut3.Parameters.Add("@tutar", SqlDbType.Money).Value = tutarihesapla()
                komut3.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = txt_int_irsaliye_id.Text
                komut3.Parameters.Add("@kdvdahilharic_id", SqlDbType.Int).Value = ddl_int_kdvdahilharic_id.SelectedValue
                komut3.Parameters.Add("@kdvorani", SqlDbType.Float).Value = txt_int_kdv.Text
                komut3.Parameters.Add("@indirimorani", SqlDbType.Float).Value = txt_int_iskonto.Text
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then komut3.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = CalculateVat()
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then komut3.Parameters.Add("@kdvtutari", SqlDbType.Float).Value = 0
                komut3.Parameters.Add("@indirimtutari", SqlDbType.Float).Value = indirimhesapla()
                komut3.Parameters.Add("@aratoplamtutari", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                If ddl_int_kdvdahilharic_id.SelectedValue = 2 Then komut3.Parameters.Add("@geneltutar", SqlDbType.Float).Value = (tutarihesapla() - indirimhesapla()) + CalculateVat()
                If ddl_int_kdvdahilharic_id.SelectedValue = 3 Then komut3.Parameters.Add("@geneltutar", SqlDbType.Float).Value = tutarihesapla() - indirimhesapla()
                ' Picks the row to overwrite. A line loaded with listebilgileriniaktar carries its
                ' real id here.
                komut3.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = txt_int_stokhareket_id.Text

                komut3.Connection.Open()
                Try
                    komut3.ExecuteNonQuery()
                Finally
                    komut3.Connection.Close()
                End Try
                fisaltbasliklariguncelle()


            End If
        Catch ex As Exception
            MessageLabel.Text = ex.Message.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the line selected in the grid. Nothing here reloads the grid or recomputes totals.
    ''' With no current row, CurrentRow is Nothing, and the resulting exception is shown on
    ''' MessageLabel.
    ''' </summary>
    Public Sub stokfisdetaycikar()
        Try
            lbluyari.Text = ""
            Dim komut2 As New SqlCommand

            komut2.Connection = _database.CreateConnection()

            komut2.CommandText = "delete from tbl_stokhareket where stokhareket_id=@stokhareket_id"

            komut2.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            komut2.Connection.Open()
            Try
                komut2.ExecuteNonQuery()
            Finally
                komut2.Connection.Close()
            End Try
        Catch ex As Exception
            MessageLabel.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Lists the lines belonging to the current invoice or waybill in the grid.
    ''' </summary>
    Public Sub stokfisdetaygöster()
        Try

            lbluyari.Text = ""
            Dim ek As String = ""

            ' Both ids go through Integer.Parse, so a blank or non-numeric box throws
            ' FormatException before any query is sent.
            ek &= " or irsaliye_id=" & Integer.Parse(txt_int_irsaliye_id.Text)
            ' AND binds tighter than OR, so the filter is (fatura_id = X) OR (irsaliye_id = Y).
            ' Lines of either document are listed together.
            Dim sql As String = "select stokhareket_id,irsaliye_id,fatura_id,stok_id,birim_id,stokkodu,stokadi,miktar,birim,birimfiyat,tutar,indirimorani,indirimtutari,kdvorani,kdvtutari,geneltutar from view_stokhareket where 1=1 and fatura_id=" & Integer.Parse(txt_int_fatura_id.Text) & " " & ek

            dgv_tbl_stokhareket.DataSource = _database.oku_tabloya(sql)


        Catch ex As Exception
            MessageLabel.Text = ex.Message

        End Try

    End Sub

    ''' <summary>
    ''' Copies an order line and then its order header into the form, so that the order line can be
    ''' saved as a new waybill line.
    ''' </summary>
    Public Sub listebilgileriniaktarsiparis()
        Try

            Dim siparisdetay_id As Integer = dgv_tbl_stokhareket.CurrentRow.Cells("siparisdetay_id").Value
            Dim sql As String = "set dateformat dmy select * from view_siparisdetay where siparisdetay_id=" & siparisdetay_id
            dt = _database.oku_tabloya(sql)
            ' Rows(0) throws when the id has no row, which ends in the Catch. dr keeps this first
            ' row for the header lookup below.
            dr = dt.Rows(0)
            For Each row As DataRow In dt.Rows

                ' Setting -1 makes the next stokfisdetayekle insert a new waybill line instead of
                ' updating one.
                txt_int_stokhareket_id.Text = "-1"
                txt_int_siparis_id.Text = row("siparisbaslik_id")
                txt_int_stok_id.Text = row("stok_id").ToString
                txt_nva_stokkodu.Text = row("stokkodu")
                txt_nva_stokadi.Text = row("stokadi")
                txt_int_miktar.Text = row("miktar")
                ddl_int_birim_id.SelectedValue = row("birim_id")
                ddl_int_kdvdahilharic_id.SelectedValue = row("kdvdahilharic_id")
                txt_mny_birimfiyat.Text = row("birimfiyat")
                txt_mny_tutar.Text = row("tutar")
                txt_int_kdv.Text = row("kdvorani")
                txt_int_iskonto.Text = row("indirimorani")
            Next
            ' The header is fetched by the siparisbaslik_id of the order line read above.
            sql = "set dateformat dmy select * from view_siparis where siparisbaslik_id=" & dr("siparisbaslik_id").ToString
            dt = _database.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each row As DataRow In dt.Rows
                txt_int_siparis_id.Text = row("siparisbaslik_id")
                txt_int_cari_id.Text = row("cari_id").ToString
                txt_nva_fisno.Text = row("siparisno")
                msk_dat_fistarihi.Text = row("siparistarihi")
                _database.tarihduzelt(msk_dat_fistarihi)
                msk_dat_fissaati.Text = row("siparissaati").ToString
                ddl_int_depocikis_id.SelectedValue = row("depocikis_id")
                ddl_int_fisislemturu_id.SelectedValue = row("siparisislemturu_id")
                txt_mny_toplamtutar.Text = row("toplamtutar")
                txt_mny_toplamiskonto.Text = row("toplamiskonto")
                txt_mny_toplamaratoplam.Text = row("toplamaratoplam")
                txt_mny_toplamkdvtutari.Text = row("toplamkdvtutari")
                txt_mny_geneltoplam.Text = row("geneltoplam")
                txt_nva_aciklama.Text = row("aciklama")
                txt_int_toplammiktar.Text = row("toplammiktar")
            Next

        Catch ex As Exception
            MessageLabel.Text = ex.Message.ToString

        End Try
    End Sub
    ''' <summary>
    ''' Loads the selected stored line and then its waybill header into the controls. stokhareket_id
    ''' receives the real id, so the next save updates that row.
    ''' </summary>
    Public Sub listebilgileriniaktar()
        Try
            Dim stokhareket_id As Integer = dgv_tbl_stokhareket.CurrentRow.Cells("stokhareket_id").Value
            Dim sql As String = "select * from view_stokhareket where stokhareket_id=" & stokhareket_id
            dt = _database.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each row As DataRow In dt.Rows

                txt_int_stokhareket_id.Text = row("stokhareket_id").ToString
                txt_int_irsaliye_id.Text = row("irsaliye_id")
                ddl_int_kdvdahilharic_id.SelectedValue = row("kdvdahilharic_id")
                txt_int_stok_id.Text = row("stok_id").ToString
                ddl_int_hareket_id.SelectedValue = row("hareket_id")
                txt_nva_stokkodu.Text = row("stokkodu")
                txt_nva_stokadi.Text = row("stokadi")
                txt_int_miktar.Text = row("miktar")
                ddl_int_birim_id.SelectedValue = row("birim_id")
                txt_mny_birimfiyat.Text = row("birimfiyat")
                txt_mny_tutar.Text = row("tutar")
                txt_int_kdv.Text = row("kdvorani")
                txt_int_iskonto.Text = row("indirimorani")
            Next

            ' Uses the irsaliye_id that the line loop just wrote into the text box.
            sql = "select * from view_irsaliye where irsaliye_id=" & Integer.Parse(txt_int_irsaliye_id.Text)
            dt = _database.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each row As DataRow In dt.Rows
                ' Values come from dr, the first row of the header result, not from the loop
                ' variable.
                txt_int_irsaliye_id.Text = dr("irsaliye_id")
                ddl_int_fisislemturu_id.SelectedValue = dr("irsaliyeislemturu_id")
                txt_nva_fisno.Text = dr("irsaliyeno")
                msk_dat_fistarihi.Text = dr("irsaliyetarihi")
                msk_dat_vadetarihi.Text = dr("vadetarihi")
                _database.tarihduzelt(msk_dat_fistarihi)
                _database.tarihduzelt(msk_dat_vadetarihi)
                msk_dat_fissaati.Text = dr("irsaliyesaati").ToString
                ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                txt_int_cari_id.Text = dr("cari_id")
                txt_nva_aciklama.Text = dr("aciklama")
                txt_mny_toplamtutar.Text = dr("toplamtutar")
                txt_int_toplammiktar.Text = dr("toplammiktar")
            Next

        Catch ex As Exception
            MessageLabel.Text = ex.Message

        End Try
    End Sub

    ''' <summary>
    ''' Fills the five drop-downs the line and header controls depend on; the VAT mode list supplies
    ''' the values 2 and 3 that the save and amount code test.
    ''' </summary>
    Public Sub combodoldur()
        _currentOperator.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        _currentOperator.combo_doldur(ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        _currentOperator.combo_doldur(ddl_int_fisislemturu_id, operator1.combotip.WaybillTransactionType, 0, 0)
        _currentOperator.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
        _currentOperator.combo_doldur(ddl_int_kdvdahilharic_id, operator1.combotip.VatInclusiveExclusive, 0, 0)
    End Sub
    ''' <summary>
    ''' Returns the next waybill number for irsaliyeislemturu_id 3. It is the highest stored number
    ''' plus one, or 1 when none exist.
    ''' </summary>
    Public Function fisnoolustur()
        Dim fisno As Integer = 0
        Try
            ' CONVERT to int makes MAX compare numerically, so "9" and "10" give 10 rather than
            ' "9". An irsaliyeno that cannot convert makes the query fail.
            Dim sql As String = "select MAX(CONVERT(int,irsaliyeno)) AS fisno from tbl_irsaliye where irsaliyeislemturu_id=3"
            dt = _database.oku_tabloya(sql)
            dr = dt.Rows(0)

            ' MAX over no rows yields NULL, which ToString turns into an empty string, so the
            ' result is 1. Otherwise a stored maximum of 41 gives 42.
            If String.IsNullOrEmpty(dr("fisno").ToString) Then
                fisno = fisno + 1
            Else
                For Each row As DataRow In dt.Rows
                    fisno = CInt(row("fisno")) + 1
                Next
            End If
            Return fisno
        Catch ex As Exception
            ' After an error the function ends without Return and yields Nothing.
            lbluyari.Text = ex.Message.ToString
        End Try

    End Function
    ''' <summary>
    ''' Gross line amount: quantity times unit price, with a blank box counted as 0. Example: 3 ×
    ''' 12.5 = 37.5.
    ''' </summary>
    Public Function tutarihesapla()
        Dim miktar As Integer = 0
        Dim birimfiyat As Decimal = 0
        If txt_int_miktar.Text = "" Then
        Else
            ' miktar is Integer, so a fractional quantity is rounded to a whole number.
            ' Non-numeric text throws InvalidCastException, which is not caught here.
            miktar = txt_int_miktar.Text
        End If
        If txt_mny_birimfiyat.Text = "" Then
        Else
            birimfiyat = txt_mny_birimfiyat.Text
        End If
        ' The result is also left in the form-level field tutari.
        tutari = (miktar * birimfiyat)
        Return tutari
    End Function
    ''' <summary>
    ''' Sums tutar over all stored lines of the current waybill. It reads the database, not the
    ''' form, so unsaved edits are not included. Integer.Parse throws on a blank irsaliye_id, and
    ''' nothing here catches it.
    ''' </summary>
    Public Function toplamtutarhesapla()
        Dim toplamtutari As Decimal
        ' SUM always returns one row, holding NULL when the waybill has no lines. In that case 0
        ' is returned.
        sql = "SELECT SUM(tutar) AS ToplamTutar  FROM tbl_stokhareket WHERE irsaliye_id=" & Integer.Parse(txt_int_irsaliye_id.Text)
        dt = _database.oku_tabloya(sql)
        dr = dt.Rows(0)
        If IsDBNull(dr("ToplamTutar")) = True Then
            toplamtutari = 0
        Else
            ' The loop reuses the form-level dr as its variable. With SUM's single row, it reads
            ' that row once.
            For Each dr In dt.Rows
                toplamtutari = dr("ToplamTutar")
            Next

        End If
        Return toplamtutari

    End Function
    ''' <summary>
    ''' Same pattern for total quantity. The result is Integer, so a sum beyond Integer range throws
    ''' on assignment.
    ''' </summary>
    Public Function toplammiktarhesapla()

        Dim toplammiktari As Integer

        sql = "SELECT SUM(miktar) AS ToplamMiktar  FROM tbl_stokhareket WHERE irsaliye_id=" & Integer.Parse(txt_int_irsaliye_id.Text)
        dt = _database.oku_tabloya(sql)
        dr = dt.Rows(0)

        If IsDBNull(dr("ToplamMiktar")) = True Then
            toplammiktari = 0

        Else
            For Each dr In dt.Rows
                toplammiktari = dr("ToplamMiktar")
            Next
        End If

        Return toplammiktari


    End Function
    ''' <summary>
    ''' Same pattern for the summed discount amounts of the waybill's stored lines. A waybill with
    ''' no lines gives 0.
    ''' </summary>
    Public Function toplamindirimhesapla()
        Dim toplamindirimi As Decimal

        sql = "SELECT SUM(indirimtutari) AS Toplamİndirim  FROM tbl_stokhareket WHERE irsaliye_id=" & Integer.Parse(txt_int_irsaliye_id.Text)
        dt = _database.oku_tabloya(sql)
        dr = dt.Rows(0)

        If IsDBNull(dr("Toplamİndirim")) = True Then
            toplamindirimi = 0
        Else
            For Each dr In dt.Rows
                toplamindirimi = dr("Toplamİndirim")
            Next
        End If

        Return toplamindirimi
    End Function

    ''' <summary>
    ''' Same pattern for the summed VAT amounts. Lines saved with kdvdahilharic_id 3 contribute 0.
    ''' </summary>
    Public Function toplamkdvhesapla()
        Dim toplamkdvsi As Decimal
        sql = "SELECT SUM(kdvtutari) AS ToplamKdv  FROM  tbl_stokhareket WHERE irsaliye_id=" & Integer.Parse(txt_int_irsaliye_id.Text)
        dt = _database.oku_tabloya(sql)
        dr = dt.Rows(0)

        If IsDBNull(dr("ToplamKdv")) = True Then
            toplamkdvsi = 0
        Else
            For Each dr In dt.Rows
                toplamkdvsi = dr("ToplamKdv")
            Next
        End If
        Return toplamkdvsi
    End Function
    ''' <summary>
    ''' VAT as a percentage of the gross tutarihesapla amount, before discount: tutar 55 at rate 18
    ''' gives 9.9. A blank rate gives 0, and non-numeric text throws.
    ''' </summary>
    Public Function CalculateVat()
        Dim kdvoran As Decimal = 0
        Dim kdvtutari As Decimal = 0
        If txt_int_kdv.Text = "" Then
        Else
            kdvoran = txt_int_kdv.Text

            kdvtutari = ((tutarihesapla()) * kdvoran) / 100

        End If
        Return kdvtutari
    End Function
    ''' <summary>
    ''' Discount as a percentage of the gross amount: tutar 55 at rate 10 gives 5.5. A blank rate
    ''' gives 0. The result is subtracted from tutar to form aratoplamtutari.
    ''' </summary>
    Public Function indirimhesapla()
        Dim indirimoran As Decimal = 0
        Dim indirimtutari As Decimal = 0
        If txt_int_iskonto.Text = "" Then
        Else

            indirimoran = txt_int_iskonto.Text
            indirimtutari = ((tutarihesapla()) * indirimoran) / 100

        End If
        Return indirimtutari
    End Function
    ''' <summary>
    ''' Resets the form via temizle and re-enables the save buttons for a new entry.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click

        temizle()

        lbluyari.Text = ""
        btnfisguncelle.Enabled = True
        btnstokekle.Enabled = True
    End Sub
    ''' <summary>
    ''' Checks the required fields in a fixed order and shows a message for the first missing one,
    ''' so only one problem is reported per call. It returns True only when every check passes;
    ''' otherwise it reaches End Function and returns Nothing.
    ''' </summary>
    Public Function verikontrol()
        lbluyari.Text = ""
        Dim sorgunuyari As Boolean = False
        ' "  .  ." is the text of the empty date mask, so an untouched date fails this check.
        If msk_dat_fistarihi.Text = "  .  ." Then
            MessageBox.Show("irsaliye Tarihini Seçiniz")
        ElseIf txt_nva_fisno.Text = "" Then
            MessageBox.Show("irsaliye Noyu giriniz")
        ElseIf ddl_int_depocikis_id.SelectedValue = 0 Then
            MessageBox.Show("Depo seçiniz")
        ElseIf txt_int_stok_id.Text = "" Then
            MessageBox.Show("Stok Seçiniz")
        ElseIf txt_int_cari_id.Text = "" Then
            MessageBox.Show("Cari Seçiniz")
        ElseIf txt_int_miktar.Text = "" Then
            MessageBox.Show("Miktarı giriniz")
        ElseIf txt_mny_birimfiyat.Text = "" Then
            MessageBox.Show("Birim fiyatı giriniz")

        ElseIf ddl_int_depocikis_id.Text <> "" And txt_int_stok_id.Text <> "" And txt_int_miktar.Text <> "" And txt_mny_birimfiyat.Text <> "" Then
            sorgunuyari = True
            Return sorgunuyari

        End If


    End Function

End Class
