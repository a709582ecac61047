' Manages the header of a goods-out note on this form. temizle resets every field to a new,
' unsaved note and puts -1 in txt_int_irsaliye_id. stokfiskaydet checks that marker: -1 means
' insert a tbl_irsaliye row and store its new identity, and any other id means update that row.
' fisaltbasliklariguncelle refills the footer total fields that stokfiskaydet writes to the
' database, so the totals should be refreshed before each save. toplamgeneltutarhesapla sums the
' tbl_stokhareket lines that carry the current header id.
Imports System.Data.SqlClient

Partial Public Class frmhrkirsaliyecikis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The p1 argument is never read, so every index reads and writes the one _dBNull field.
    ''' </summary>
    Private Property DBNull(p1 As Object) As Boolean
        Get
            Return _dBNull
        End Get
        Set(value As Boolean)
            _dBNull = value
        End Set
    End Property

    Sub temizle()
        ' -1 is the marker stokfiskaydet tests to choose insert over update, so clearing the form
        ' makes the next save create a new row.
        txt_int_irsaliye_id.Text = -1
        txt_int_stokhareket_id.Text = -1
        ' Each reset gets a fresh note number from fisnoolustur.
        txt_nva_fisno.Text = fisnoolustur()
        msk_dat_fistarihi.Text = Now.ToShortDateString
        _database.tarihduzelt(msk_dat_fistarihi)
        msk_dat_vadetarihi.Text = Now.ToShortDateString
        _database.tarihduzelt(msk_dat_vadetarihi)
        msk_dat_fissaati.Text = Now.ToLongTimeString
        txt_nva_aciklama.Text = ""
        txt_int_cari_id.Text = ""
        txt_nva_carikodu.Text = ""
        txt_nva_cariadi.Text = ""

        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        ddl_int_kdvdahilharic_id.SelectedValue = 2
        ' Quantity starts at 1 and discount at 0, while price, amount and KDV are left blank for
        ' the next stock line.
        txt_int_miktar.Text = 1
        ddl_int_birim_id.SelectedValue = 0
        txt_int_kdv.Text = ""
        txt_int_iskonto.Text = 0
        txt_mny_tutar.Text = ""
        txt_mny_toplamtutar.Text = 0
        txt_mny_birimfiyat.Text = ""
        txt_int_toplammiktar.Text = 0
        txt_mny_toplamiskonto.Text = 0
        txt_mny_toplamaratoplam.Text = 0
        txt_mny_toplamkdvtutari.Text = 0
        txt_mny_geneltoplam.Text = 0
        ddl_int_depocikis_id.SelectedValue = 0


        ' Entry resumes at the stock code box.
        txt_nva_stokkodu.Focus()
    End Sub

    Sub stokfiskaydet()
        Try
            ' VB converts the text to a number for this comparison. Empty or non-numeric text
            ' throws and lands in the Catch below.
            If txt_int_irsaliye_id.Text = -1 Then
                lbluyari.Text = ""
                Dim Komut As New SqlCommand
                Komut.Connection = _database.CreateConnection()
                ' "set dateformat dmy" makes SQL Server read the date strings as day-month-year.
                ' SCOPE_IDENTITY() in the same batch returns the id of this insert, which
                ' ExecuteScalar reads back.
                Komut.CommandText = "set dateformat dmy insert into tbl_irsaliye(irsaliyeno,durumu,irsaliyetarihi,irsaliyesaati,vadetarihi,depocikis_id,cari_id,aciklama,irsaliyeislemturu_id,toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,toplamkdvtutari,geneltoplam) 
                values(@irsaliyeno,@durumu,@irsaliyetarihi,@irsaliyesaati,@vadetarihi,@depocikis_id,@cari_id,@aciklama,@irsaliyeislemturu_id,@toplammiktar,@toplamtutar,@toplamiskonto,@toplamaratoplam,@toplamkdvtutari,@geneltoplam) select SCOPE_IDENTITY() "
                ' Each value is assigned as text, and the conversion to the declared SQL type
                ' happens at execution. A malformed date or amount fails the whole statement.
                Komut.Parameters.Add("@irsaliyeno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
                Komut.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                Komut.Parameters.Add("@irsaliyetarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
                Komut.Parameters.Add("@irsaliyesaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
                Komut.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                Komut.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                Komut.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                Komut.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                Komut.Parameters.Add("@irsaliyeislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
                Komut.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                Komut.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                Komut.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                Komut.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                Komut.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                Komut.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                Komut.Connection.Open()
                Try
                    ' After this id is stored, a second call takes the update branch instead of
                    ' inserting a duplicate header.
                    txt_int_irsaliye_id.Text = CInt(Komut.ExecuteScalar)
                Finally
                    ' The connection is closed even when the command throws. The exception still
                    ' reaches the outer Catch.
                    Komut.Connection.Close()
                End Try
            Else
                lbluyari.Text = ""
                Dim Komut As New SqlCommand
                Komut.Connection = _database.CreateConnection()
                ' durumu is not in the SET list, so an update leaves the status written at insert
                ' unchanged.
                Komut.CommandText = "set dateformat dmy update tbl_irsaliye set irsaliyeno=@irsaliyeno,irsaliyetarihi=@irsaliyetarihi,irsaliyesaati=@irsaliyesaati,vadetarihi=@vadetarihi,depocikis_id=@depocikis_id,cari_id=@cari_id,aciklama=@aciklama,
                irsaliyeislemturu_id=@irsaliyeislemturu_id,toplammiktar=@toplammiktar,toplamtutar=@toplamtutar,toplamiskonto=@toplamiskonto,toplamaratoplam=@toplamaratoplam,toplamkdvtutari=@toplamkdvtutari,geneltoplam=@geneltoplam where irsaliye_id=@irsaliye_id"
                Komut.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = txt_int_irsaliye_id.Text
                Komut.Parameters.Add("@irsaliyeno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
                Komut.Parameters.Add("@durumu", SqlDbType.NVarChar).Value = txt_nva_durumu.Text
                Komut.Parameters.Add("@irsaliyetarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
                Komut.Parameters.Add("@irsaliyesaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
                Komut.Parameters.Add("@vadetarihi", SqlDbType.Date).Value = msk_dat_vadetarihi.Text
                Komut.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                Komut.Parameters.Add("@cari_id", SqlDbType.Int).Value = txt_int_cari_id.Text
                Komut.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                Komut.Parameters.Add("@irsaliyeislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
                Komut.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                Komut.Parameters.Add("@toplamtutar", SqlDbType.Money).Value = txt_mny_toplamtutar.Text
                Komut.Parameters.Add("@toplamiskonto", SqlDbType.Money).Value = txt_mny_toplamiskonto.Text
                Komut.Parameters.Add("@toplamaratoplam", SqlDbType.Money).Value = txt_mny_toplamaratoplam.Text
                Komut.Parameters.Add("@toplamkdvtutari", SqlDbType.Money).Value = txt_mny_toplamkdvtutari.Text
                Komut.Parameters.Add("@geneltoplam", SqlDbType.Money).Value = txt_mny_geneltoplam.Text
                Komut.Connection.Open()
                Try
                    Komut.ExecuteNonQuery()
                Finally
                    Komut.Connection.Close()
                End Try
            End If
        Catch ex As Exception
            ' Every failure, whether conversion or SQL, ends up only as text in MessageLabel.
            ' Nothing is rethrown, so the caller cannot tell that the save failed.
            MessageLabel.Text = ex.Message
        End Try

    End Sub
    Function toplamgeneltutarhesapla()
        ' Val turns the id text into a number, and non-numeric text becomes 0. For an unsaved note
        ' the id is -1, which matches no lines.
        sql = "SELECT SUM(geneltutar) AS ToplamGeneltutar  FROM tbl_stokhareket WHERE irsaliye_id=" & Val(txt_int_irsaliye_id.Text)
        dt = _database.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim ToplamKalem As Decimal
        ' This branch is taken when the note has no rows in tbl_stokhareket. It returns 0.
        If IsDBNull(dr("ToplamGeneltutar")) Then
            ToplamKalem = 0
        Else
            ' SUM without GROUP BY returns exactly one row, so this loop assigns once. For
            ' example, lines with geneltutar 100 and 50 give 150. The loop reuses dr as its
            ' variable.
            For Each dr In dt.Rows
                ToplamKalem = dr("ToplamGeneltutar")
            Next
        End If
        Return ToplamKalem
    End Function
    ''' <summary>
    ''' Recomputes every footer total from the helper functions and writes them into the fields that
    ''' stokfiskaydet saves.
    ''' </summary>
    Sub fisaltbasliklariguncelle()
        txt_int_toplammiktar.Text = toplammiktarhesapla()
        txt_mny_tutar.Text = tutarihesapla()
        txt_mny_toplamtutar.Text = toplamtutarhesapla()
        txt_mny_toplamiskonto.Text = toplamindirimhesapla()
        ' Subtotal is total minus discount. For example, a total of 200 with a discount of 20
        ' gives 180. Both helpers run again here rather than reusing the values from the lines
        ' above.
        txt_mny_toplamaratoplam.Text = toplamtutarhesapla() - toplamindirimhesapla()
        txt_mny_toplamkdvtutari.Text = toplamkdvhesapla()
        ' The grand total is the sum of the saved lines' geneltutar, not subtotal plus the KDV
        ' field.
        txt_mny_geneltoplam.Text = toplamgeneltutarhesapla()
    End Sub

End Class
