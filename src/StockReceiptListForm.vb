' Lists stock receipts in a grid and lets the user filter, open, delete, number, print and design
' them. baslikgoster loads the default list. Each filter handler builds its own SELECT over
' view_fis and replaces the grid's DataSource, so filters never combine and the last event to fire
' decides what is shown. Opening a row or pressing a new-receipt button fills the matching entry,
' exit or opening form, chosen by fisislemturu_id 2, 3 or 4, then closes this form. The
' class-level sql, dt and dr fields are reused by every method and hold only the latest query,
' table and row.
Imports System.Data.SqlClient
Public Class frmlststokfisleri
    ''' <summary>
    ''' Shared helper object used in Load to fill the department and warehouse combo boxes.
    ''' </summary>
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    Dim id As Integer
    Dim dr As DataRow
    ''' <summary>
    ''' Database helper that supplies every connection and the plain-text reads through oku_tabloya.
    ''' </summary>
    Dim vtb As New veritabani
    ''' <summary>
    ''' Latest result table; each method overwrites it, so no value here outlives the next query.
    ''' </summary>
    Dim dt As DataTable
    Dim uyari As String
    ''' <summary>
    ''' Scratch SQL text shared by all handlers; each one clears or overwrites it before building
    ''' its query.
    ''' </summary>
    Dim sql As String
    Dim sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"
    Public Sub baslikgoster()
        ' AND binds tighter than OR, so the WHERE clause matches every row whose type is 2, 3 or
        ' 4, newest first by date and then by time. Any failure is swallowed and the grid keeps
        ' its previous contents.
        Try
            sql = "select fis_id,fisno,fistarihi,fissaati,faturalanmadurumu,fisislemturu,bolum,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,odeme,aciklama,fisislemturu_id,odeme_id from view_fis " &
        "where 1=1 and fisislemturu_id=2 or fisislemturu_id=3 or fisislemturu_id=4 order by fistarihi desc,fissaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs a query that takes one named parameter, sent as a string, and returns the rows.
    ''' SqlDataAdapter.Fill opens and closes the connection itself, so the caller never opens it.
    ''' </summary>
    Private Function parametreli_oku(sorgu As String, parametre As String, deger As String) As DataTable
        Dim cmd As New SqlCommand(sorgu, vtb.CreateConnection())
        cmd.Parameters.AddWithValue(parametre, deger)
        Dim tablo As New DataTable
        Dim dap As New SqlDataAdapter(cmd)
        dap.Fill(tablo)
        Return tablo
    End Function

    Private Function tarihli_oku(sorgu As String, tarih1 As String, tarih2 As String) As DataTable
        Dim cmd As New SqlCommand(sorgu, vtb.CreateConnection())
        cmd.Parameters.AddWithValue("@tarih1", tarih1)
        cmd.Parameters.AddWithValue("@tarih2", tarih2)
        Dim tablo As New DataTable
        Dim dap As New SqlDataAdapter(cmd)
        dap.Fill(tablo)
        Return tablo
    End Function

    Private Sub frmstokfisleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The last two zero arguments are passed as given to combo_doldur.
        opr1.combo_doldur(ddl_int_bolum_id, operator1.combotip.bolum, 0, 0)
        opr1.combo_doldur(ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        Dim cmd As New SqlCommand
        cmd.Connection = vtb.CreateConnection()
        ' Lists every receipt type except id 5 for the type filter.
        cmd.CommandText =
            "select fisislemturu_id,fisislemturu from sbt_fisislemturu where fisislemturu_id<>5"
        Dim ds As New DataSet
        Dim dap As New SqlDataAdapter(cmd)
        dap.Fill(ds)
        ' Binding the DataSource can raise SelectedIndexChanged and reload the grid by type name.
        ' baslikgoster runs last, so its default list is what finally shows.
        ddl_int_fisislemturu_id.DataSource = ds.Tables(0)
        ddl_int_fisislemturu_id.DisplayMember = "fisislemturu"
        ddl_int_fisislemturu_id.ValueMember = "fisislemturu_id"


        ddl_int_fisislemturu_id.SelectedValue = 0

        baslikgoster()

    End Sub

    ''' <summary>
    ''' Filters by the two date boxes, in the same way as msk_dat_fistarihi1_TextChanged. A mask
    ''' that reads "  .  ." counts as empty.
    ''' </summary>
    Private Sub msk_dat_fistarihi_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_fistarihi.TextChanged

        ' The four cases are exclusive: only the first box gives an exact date, only the second
        ' gives everything up to that date, both give an inclusive range, and neither gives no
        ' date limit.
        Try
            sql = ""
            If msk_dat_fistarihi.Text <> "  .  ." And
                 msk_dat_fistarihi1.Text = "  .  ." Then

                sql = " and fistarihi=@tarih1 "
            End If
            If msk_dat_fistarihi.Text = "  .  ." And
                msk_dat_fistarihi1.Text <> "  .  ." Then
                sql = " and fistarihi  between '" & "01.01.1900" & "' and  @tarih2 "
            End If
            If msk_dat_fistarihi.Text = "  .  ." And
             msk_dat_fistarihi1.Text = "  .  ." Then
                sql = " and 1=1 "
            End If

            If msk_dat_fistarihi.Text <> "  .  ." And
          msk_dat_fistarihi1.Text <> "  .  ." Then
                sql = " and fistarihi>=@tarih1 and fistarihi<=@tarih2"
            End If
            ' For a date filter F, these two lines give "F or fisislemturu_id=3F or
            ' fisislemturu_id=4 F or fisislemturu_id=3F". Once the query below prefixes
            ' "fisislemturu_id=2", each OR branch pairs one type with F. With F = " and 1=1 "
            ' every type 2, 3 or 4 row matches.
            sql = sql & " or  fisislemturu_id=3" + sql
            sql = sql & " or  fisislemturu_id=4 " + sql
            sql = "set dateformat dmy select fis_id,fisno,fistarihi,fissaati,faturalanmadurumu,fisislemturu,bolum,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,odeme,aciklama,fisislemturu_id,odeme_id from view_fis " &
                "where 1=1 and fisislemturu_id=2" + sql + " order by fistarihi desc,fissaati desc"
            ' Both mask texts are bound even when only one, or neither, appears in the query.
            dt = tarihli_oku(sql, msk_dat_fistarihi.Text, msk_dat_fistarihi1.Text)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the next receipt number for a type as the largest numeric fisno for that type plus
    ''' one. For example, if the stored maximum is 41, the result is 42. The function has no
    ''' declared type, so it returns Object.
    ''' </summary>
    Public Function fisnoolustur(fisislemturu_id As Integer)

        Dim fisno As Integer = 0
        Try
            ' fisno is stored as text and converted to int, so the numbers compare numerically.
            ' The type id is an Integer, so only digits are joined into the SQL.
            Dim sql As String = "select MAX(CONVERT(int,fisno)) AS fisno from tbl_fis where fisislemturu_id=" & fisislemturu_id.ToString & ""

            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' MAX over no rows gives NULL, which turns into an empty string, so the first receipt
            ' of a type gets number 1.
            If String.IsNullOrEmpty(dr("fisno").ToString()) Then

                fisno += 1
            Else

                ' The aggregate returns a single row, so this loop runs once. Its loop variable
                ' hides the class field dr.
                For Each dr As DataRow In dt.Rows()

                    fisno = CInt(dr("fisno")) + 1

                Next


            End If
            Return fisno
        Catch ex As Exception
            ' On error the message goes to the warning label, and the jump to End Function makes
            ' the function return Nothing. Callers then put an empty number in the target form.
            lbluyari.Text = ex.Message.ToString
            GoTo [exit]

        End Try
[exit]:
    End Function

    Private Sub btnduzelt_Click(sender As Object, e As EventArgs) Handles btnguncelle.Click
        stokhareketeaktar()
    End Sub
    ''' <summary>
    ''' Deletes the selected receipt header, but only when no tbl_stokhareket line refers to its
    ''' fis_id. Otherwise it shows a warning and deletes nothing.
    ''' </summary>
    Public Sub fisbaslikcikar()
        Try
            Dim stokhareket_id As Integer = dgv_tbl_stokfisliste.CurrentRow.Cells("fis_id").Value
            ' The header's id is an Integer, so it is joined into the text as digits.
            sql = "set dateformat dmy select fis_id from tbl_stokhareket where fis_id=" & stokhareket_id.ToString & ""
            dt = vtb.oku_tabloya(sql)
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Fiş satırında İşlem Görmüş"

            Else
                lbluyari.Text = ""
                Dim cmd As New SqlCommand
                cmd.Connection = vtb.CreateConnection()
                cmd.CommandText = "delete from tbl_fis where fis_id=@fis_id"
                ' The id is read again from the current row and passed as a typed int parameter.
                cmd.Parameters.Add("@fis_id", SqlDbType.Int).Value = dgv_tbl_stokfisliste.CurrentRow.Cells("fis_id").Value
                ' This command is run directly rather than through an adapter, so it must open the
                ' connection itself. Finally closes it even when the delete fails.
                cmd.Connection.Open()
                Try
                    cmd.ExecuteNonQuery()
                Finally
                    cmd.Connection.Close()
                End Try
            End If

        Catch ex As Exception
            ' This also covers having no current row, since CurrentRow is then Nothing.
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnfissil_Click(sender As Object, e As EventArgs) Handles btnfissil.Click
        fisbaslikcikar()
        ' Reloads the default list so that a deleted header disappears from the grid.
        baslikgoster()

    End Sub

    Private Sub ddl_int_bolum_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_bolum_id.SelectedIndexChanged
        Try
            sql = ""
            ' Matches on the department's display text, not its id. An empty selection adds no
            ' condition, so every row in view_fis is listed, whatever its type.
            If ddl_int_bolum_id.Text <> "" Then
                sql = sql & " and bolum=@bolum"
            End If

            sql = "set dateformat dmy select fis_id,fisno,fistarihi,fissaati,faturalanmadurumu,fisislemturu,bolum,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,odeme,aciklama,fisislemturu_id,odeme_id from view_fis " &
                "where 1=1 " + sql + " order by fistarihi desc,fissaati desc"

            dt = parametreli_oku(sql, "@bolum", ddl_int_bolum_id.Text)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        ' Hands a key string to the date picker through its secim control, then opens the picker
        ' modally. The second-date button uses the same key with 1 appended.
        frmtarihsaat.secim.Text = "stokfislistesifistarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub ddl_int_depo_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_depocikis_id.SelectedIndexChanged
        Try
            sql = ""
            If ddl_int_depocikis_id.Text <> "" Then
                ' With both parts the clause is "1=1 and depocikis=@depo or depogiris=@depo". A
                ' row therefore matches when either its exit or its entry warehouse equals the
                ' selected display text.
                sql = sql & " and depocikis=@depo"
            End If
            If ddl_int_depocikis_id.Text <> "" Then
                sql = sql & " or depogiris=@depo"
            End If


            sql = "set dateformat dmy select fis_id,fisno,fistarihi,fissaati,faturalanmadurumu,fisislemturu,bolum,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,odeme,aciklama,fisislemturu_id,odeme_id from view_fis " &
                "where 1=1 " + sql + " order by fistarihi desc,fissaati desc"
            dt = parametreli_oku(sql, "@depo", ddl_int_depocikis_id.Text)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads the selected header from tbl_fis and copies it into the form for its type: 2 goes to
    ''' the entry form, 3 to the exit form and 4 to the opening form. Any other type copies nothing.
    ''' </summary>
    Public Sub stokhareketeaktar()
        Try
            'fis baslik alanları
            Dim fis_id As Integer = dgv_tbl_stokfisliste.CurrentRow.Cells("fis_id").Value
            Dim fisislemturu_id As Integer = dgv_tbl_stokfisliste.CurrentRow.Cells("fisislemturu_id").Value


            ' fis_id comes from the grid as an Integer, so the query text holds only digits.
            ' dt.Rows(0) throws when no row matches, and the error shows in the warning label.
            sql = "select * from tbl_fis where fis_id=" & fis_id.ToString
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)

            If fisislemturu_id = 2 Then
                frmhrkstokgiris.txt_int_fis_id.Text = fis_id
                frmhrkstokgiris.txt_nva_fisno.Text = dr("fisno")
                ' A header marked "F" disables the form's stock-add button. Other values leave
                ' that button's state unchanged.
                If dr("faturalanmadurumu") = "F" Then
                    frmhrkstokgiris.btnstokekle.Enabled = False
                End If
                frmhrkstokgiris.msk_dat_fistarihi.Text = dr("fistarihi")
                ' A 9-character date, with a one-digit day, gets a leading zero so that it fills
                ' the 10-character day.month.year mask.
                If frmhrkstokgiris.msk_dat_fistarihi.Text.Length = 9 Then
                    frmhrkstokgiris.msk_dat_fistarihi.Text = "0" & frmhrkstokgiris.msk_dat_fistarihi.Text
                End If
                frmhrkstokgiris.msk_dat_fissaati.Text = dr("fissaati").ToString
                frmhrkstokgiris.txt_nva_aciklama.Text = dr("aciklama")
                'toplammiktar toplamtutar toplamiskonto toplamaratoplam toplamkdvtutari geneltoplam
                frmhrkstokgiris.txt_int_toplammiktar.Text = dr("toplammiktar")
                frmhrkstokgiris.txt_mny_toplamtutar.Text = dr("toplamtutar")
                frmhrkstokgiris.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                frmhrkstokgiris.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                frmhrkstokgiris.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                frmhrkstokgiris.txt_mny_geneltoplam.Text = dr("geneltoplam")
                ' The text fields are filled before Show. The combo boxes are set after Show, when
                ' the target form's Load has already run, so the values are applied to the loaded
                ' lists. The handler keeps running after Me.Close, and dr is still available.
                Me.Close()
                frmhrkstokgiris.Show()
                frmhrkstokgiris.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                frmhrkstokgiris.ddl_int_odeme.SelectedValue = dr("odeme_id")
                frmhrkstokgiris.ddl_int_odemeturu.SelectedValue = dr("odemeturu_id")
                frmhrkstokgiris.txt_int_cari_id.Text = dr("cari_id")
                frmhrkstokgiris.ddl_int_bolum_id.SelectedValue = dr("bolum_id")
                frmhrkstokgiris.ddl_int_fisislemturu_id.SelectedValue = dr("fisislemturu_id")
                ' An entry receipt is shown with movement type 2.
                frmhrkstokgiris.ddl_int_hareket_id.SelectedValue = 2
            End If
            If fisislemturu_id = 3 Then
                frmhrkstokcikis.txt_int_fis_id.Text = fis_id
                frmhrkstokcikis.txt_nva_fisno.Text = dr("fisno")
                If dr("faturalanmadurumu") = "F" Then
                    frmhrkstokcikis.btnstokekle.Enabled = False
                End If
                frmhrkstokcikis.msk_dat_fistarihi.Text = dr("fistarihi")
                frmhrkstokcikis.msk_dat_fistarihi.Text = dr("fistarihi")
                If frmhrkstokcikis.msk_dat_fistarihi.Text.Length = 9 Then
                    frmhrkstokcikis.msk_dat_fistarihi.Text = "0" & frmhrkstokcikis.msk_dat_fistarihi.Text
                End If
                frmhrkstokcikis.msk_dat_fissaati.Text = dr("fissaati").ToString
                frmhrkstokcikis.txt_nva_aciklama.Text = dr("aciklama")
                'toplammiktar toplamtutar toplamiskonto toplamaratoplam toplamkdvtutari geneltoplam
                frmhrkstokcikis.txt_int_toplammiktar.Text = dr("toplammiktar")
                frmhrkstokcikis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                frmhrkstokcikis.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                frmhrkstokcikis.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                frmhrkstokcikis.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                frmhrkstokcikis.txt_mny_geneltoplam.Text = dr("geneltoplam")
                Me.Close()
                frmhrkstokcikis.Show()
                frmhrkstokcikis.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                frmhrkstokcikis.ddl_int_odeme.SelectedValue = dr("odeme_id")
                frmhrkstokcikis.ddl_int_odemeturu.SelectedValue = dr("odemeturu_id")
                frmhrkstokcikis.txt_int_cari_id.Text = dr("cari_id")
                frmhrkstokcikis.ddl_int_bolum_id.SelectedValue = dr("bolum_id")
                frmhrkstokcikis.ddl_int_fisislemturu_id.SelectedValue = dr("fisislemturu_id")
                ' An exit receipt is shown with movement type 3.
                frmhrkstokcikis.ddl_int_hareket_id.SelectedValue = 3
            End If
            ' Opening receipts carry only the amount and quantity totals, with no account, payment
            ' or invoice-status fields.
            If fisislemturu_id = 4 Then
                frmhrkstokacilis.txt_int_fis_id.Text = fis_id
                frmhrkstokacilis.txt_nva_fisno.Text = dr("fisno")
                frmhrkstokacilis.msk_dat_fistarihi.Text = dr("fistarihi")
                If frmhrkstokacilis.msk_dat_fistarihi.Text.Length = 9 Then
                    frmhrkstokacilis.msk_dat_fistarihi.Text = "0" & frmhrkstokacilis.msk_dat_fistarihi.Text
                End If
                frmhrkstokacilis.msk_dat_fissaati.Text = dr("fissaati").ToString
                frmhrkstokacilis.txt_nva_aciklama.Text = dr("aciklama")
                frmhrkstokacilis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                frmhrkstokacilis.txt_int_toplammiktar.Text = dr("toplammiktar")

                Me.Close()
                frmhrkstokacilis.Show()
                frmhrkstokacilis.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                frmhrkstokacilis.ddl_int_bolum_id.SelectedValue = dr("bolum_id")
                frmhrkstokacilis.ddl_int_fisislemturu_id.SelectedValue = dr("fisislemturu_id")
                ' An opening receipt uses movement type 2, the same as an entry receipt.
                frmhrkstokacilis.ddl_int_hareket_id.SelectedValue = 2
            End If


        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' A double-click opens the selected receipt, the same as the update button.
    ''' </summary>
    Private Sub dgv_tbl_stokfisliste_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokfisliste.CellDoubleClick
        stokhareketeaktar()

    End Sub

    Private Sub txt_nva_malzemeadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_stokadi.TextChanged
        Try
            sql = ""
            Dim wildcard As String = "%"
            ' Lists receipts that have at least one line whose stock name starts with the typed
            ' text. A "%" is added to the parameter, so "vid" becomes "vid%". An empty box gives
            ' every row.
            If txt_nva_stokadi.Text <> "" Then
                sql = " and view_fis.fis_id in (select view_stokhareket.fis_id from view_stokhareket where stokadi like @stokadi)"

            End If


            sql = "set dateformat dmy select fis_id,fisno,fistarihi,fissaati,faturalanmadurumu,fisislemturu,bolum,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,odeme,aciklama,fisislemturu_id,odeme_id from view_fis " &
                 "where 1=1 " + sql + " order by fistarihi desc,fissaati desc"
            dt = parametreli_oku(sql, "@stokadi", txt_nva_stokadi.Text & wildcard)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens a blank entry receipt with its type, movement, VAT, payment and payment-type combos
    ''' set to 2. It also fills a new number from fisnoolustur(2), today's date padded to 10
    ''' characters, and the current time, then closes this list.
    ''' </summary>
    Private Sub btngirisfisi_Click(sender As Object, e As EventArgs) Handles btngirisfisi.Click
        frmhrkstokgiris.Show()
        frmhrkstokgiris.ddl_int_fisislemturu_id.SelectedValue = 2
        frmhrkstokgiris.ddl_int_hareket_id.SelectedValue = 2
        frmhrkstokgiris.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkstokgiris.ddl_int_odeme.SelectedValue = 2
        frmhrkstokgiris.ddl_int_odemeturu.SelectedValue = 2
        frmhrkstokgiris.txt_nva_fisno.Text = fisnoolustur(2)

        frmhrkstokgiris.msk_dat_fistarihi.Text = Now.ToShortDateString
        If frmhrkstokgiris.msk_dat_fistarihi.Text.Length = 9 Then
            frmhrkstokgiris.msk_dat_fistarihi.Text = "0" & frmhrkstokgiris.msk_dat_fistarihi.Text
        End If
        frmhrkstokgiris.msk_dat_fissaati.Text = Now.ToLongTimeString
        Me.Close()

    End Sub

    ''' <summary>
    ''' Same as the entry button, but with type and movement 3 and a number from fisnoolustur(3).
    ''' </summary>
    Private Sub btncikisfisi_Click(sender As Object, e As EventArgs) Handles btncikisfisi.Click
        frmhrkstokcikis.Show()
        frmhrkstokcikis.ddl_int_fisislemturu_id.SelectedValue = 3
        frmhrkstokcikis.ddl_int_hareket_id.SelectedValue = 3
        frmhrkstokcikis.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkstokcikis.ddl_int_odeme.SelectedValue = 2
        frmhrkstokcikis.ddl_int_odemeturu.SelectedValue = 2

        frmhrkstokcikis.txt_nva_fisno.Text = fisnoolustur(3)
        frmhrkstokcikis.msk_dat_fistarihi.Text = Now.ToShortDateString
        If frmhrkstokcikis.msk_dat_fistarihi.Text.Length = 9 Then
            frmhrkstokcikis.msk_dat_fistarihi.Text = "0" & frmhrkstokcikis.msk_dat_fistarihi.Text
        End If
        frmhrkstokcikis.msk_dat_fissaati.Text = Now.ToLongTimeString
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opening receipts set only the type (4) and movement (2) combos before numbering with
    ''' fisnoolustur(4).
    ''' </summary>
    Private Sub btnacilisfisi_Click(sender As Object, e As EventArgs) Handles btnacilisfisi.Click

        frmhrkstokacilis.Show()
        frmhrkstokacilis.ddl_int_fisislemturu_id.SelectedValue = 4
        frmhrkstokacilis.ddl_int_hareket_id.SelectedValue = 2

        frmhrkstokacilis.txt_nva_fisno.Text = fisnoolustur(4)
        frmhrkstokacilis.msk_dat_fistarihi.Text = Now.ToShortDateString
        If frmhrkstokacilis.msk_dat_fistarihi.Text.Length = 9 Then
            frmhrkstokacilis.msk_dat_fistarihi.Text = "0" & frmhrkstokacilis.msk_dat_fistarihi.Text
        End If
        frmhrkstokacilis.msk_dat_fissaati.Text = Now.ToLongTimeString
        Me.Close()

    End Sub

    ''' <summary>
    ''' Builds the report query for the selected receipt, or returns Nothing when reading the
    ''' current row fails. The function has no declared type, so it returns Object.
    ''' </summary>
    Public Function sorgula()
        Try
            id = dgv_tbl_stokfisliste.CurrentRow.Cells("fis_id").Value
            sql = ""

            ' The id is an Integer, so only digits are joined into the query.
            sql = sql + "set dateformat dmy select * from view_fisrapor where fis_id=" & id
            Return sql
        Catch ex As Exception
        End Try
    End Function


    Private Sub btnyeni_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub btnsil_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub msk_dat_fistarihi_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles msk_dat_fistarihi.MaskInputRejected

    End Sub

    Private Sub txt_nva_firmaadi_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_firmaadi.TextChanged
        Try
            sql = ""
            Dim wildcard As String = "%"
            ' Matches account names that start with the typed text, using the same "%" suffix as
            ' the stock-name filter.
            If txt_nva_firmaadi.Text <> "" Then
                sql = " and cariadi like @cariadi"

            End If


            sql = "set dateformat dmy select fis_id,fisno,fistarihi,fissaati,faturalanmadurumu,fisislemturu,bolum,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,odeme,aciklama,fisislemturu_id,odeme_id from view_fis " &
                 "where 1=1 " + sql + " order by fistarihi desc,fissaati desc"
            dt = parametreli_oku(sql, "@cariadi", txt_nva_firmaadi.Text & wildcard)

            dgv_tbl_stokfisliste.DataSource = dt

        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgv_tbl_stokfisliste_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_stokfisliste.CellContentClick

    End Sub

    Private Sub txt_nva_fisno_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_fisno.TextChanged
        Try
            sql = ""
            Dim wildcard As String = "%"
            ' An exact match on the receipt number text. This filter adds no wildcard.
            If txt_nva_fisno.Text <> "" Then
                sql = " and fisno = @fisno"
            End If

            sql = "set dateformat dmy select fis_id,fisno,fistarihi,fissaati,faturalanmadurumu,fisislemturu,bolum,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,odeme,aciklama,fisislemturu_id,odeme_id from view_fis " &
                 "where 1=1 " + sql + " order by fistarihi desc,fissaati desc"
            dt = parametreli_oku(sql, "@fisno", txt_nva_fisno.Text)

            dgv_tbl_stokfisliste.DataSource = dt

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ddl_int_fisislemturu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_fisislemturu_id.SelectedIndexChanged

        Try
            sql = ""

            ' Filters by the type's display name rather than its id.
            If ddl_int_fisislemturu_id.Text <> "" Then
                sql = sql & " and fisislemturu=@fisislemturu"
            End If

            sql = "set dateformat dmy select fis_id,fisno,fistarihi,fissaati,faturalanmadurumu,fisislemturu,bolum,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,odeme,aciklama,fisislemturu_id,odeme_id from view_fis " &
                "where 1=1" + sql + " order by fistarihi desc,fissaati desc"


            dt = parametreli_oku(sql, "@fisislemturu", ddl_int_fisislemturu_id.Text)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Resets every filter control to empty. Each assignment fires that control's handler, and each
    ''' handler reloads the grid, so the list ends up as the result of the last handler to fire.
    ''' </summary>
    Public Sub temizle()


        txt_nva_fisno.Text = ""
        txt_nva_firmaadi.Text = ""

        ' "  .  ." is the mask's empty form, which the date handlers treat as no date.
        msk_dat_fistarihi.Text = "  .  ."
        msk_dat_fistarihi1.Text = "  .  ."
        vtb.tarihduzelt(msk_dat_fistarihi)
        vtb.tarihduzelt(msk_dat_fistarihi1)

        txt_nva_stokadi.Text = ""
        ddl_int_bolum_id.SelectedValue = 0
        ddl_int_fisislemturu_id.SelectedValue = 0
        ddl_int_depocikis_id.SelectedValue = 0

        lbluyari.Text = ""


        ' Puts the cursor back in the receipt number box for the next search.
        txt_nva_fisno.Focus()
    End Sub
    Private Sub btntemizle_Click(sender As Object, e As EventArgs) Handles btntemizle.Click
        temizle()
    End Sub

    Private Sub btnsontarihsec_Click(sender As Object, e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "stokfislistesifistarihi1"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same logic as msk_dat_fistarihi_TextChanged, so changing either date box rebuilds the
    ''' combined date filter.
    ''' </summary>
    Private Sub msk_dat_fistarihi1_TextChanged(sender As Object, e As EventArgs) Handles msk_dat_fistarihi1.TextChanged
        Try
            sql = ""
            If msk_dat_fistarihi.Text <> "  .  ." And
                 msk_dat_fistarihi1.Text = "  .  ." Then

                sql = " and fistarihi=@tarih1 "
            End If
            If msk_dat_fistarihi.Text = "  .  ." And
                msk_dat_fistarihi1.Text <> "  .  ." Then
                sql = " and fistarihi  between '" & "01.01.1900" & "' and  @tarih2 "
            End If
            If msk_dat_fistarihi.Text = "  .  ." And
             msk_dat_fistarihi1.Text = "  .  ." Then
                sql = " and 1=1 "
            End If

            If msk_dat_fistarihi.Text <> "  .  ." And
          msk_dat_fistarihi1.Text <> "  .  ." Then
                sql = " and fistarihi>=@tarih1 and fistarihi<=@tarih2"
            End If
            sql = sql & " or  fisislemturu_id=3" + sql
            sql = sql & " or  fisislemturu_id=4 " + sql
            sql = "set dateformat dmy select fis_id,fisno,fistarihi,fissaati,faturalanmadurumu,fisislemturu,bolum,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,odeme,aciklama,fisislemturu_id,odeme_id from view_fis " &
                "where 1=1 and fisislemturu_id=2" + sql + " order by fistarihi desc,fissaati desc"
            dt = tarihli_oku(sql, msk_dat_fistarihi.Text, msk_dat_fistarihi1.Text)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Prints the selected receipt. A Nothing query from sorgula stops here before any database
    ''' read.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click


        Dim sorgu = sorgula()
        If sorgu Is Nothing Then Return
        Dim dap As New SqlDataAdapter(sorgu, vtb.CreateConnection())
        Dim ds As New DataSet
        dap.Fill(ds)
        Dim rprt As New FastReport.Report
        ' Type 3 uses the exit template. Every other type, including opening receipts, uses the
        ' entry template.
        If dgv_tbl_stokfisliste.CurrentRow.Cells("fisislemturu_id").Value = 3 Then

            rprt.Load("c:\data\raporlar\stokcikisfisi.frx")
        Else
            rprt.Load("c:\data\raporlar\stokgirisfisi.frx")
        End If
        rprt.RegisterData(ds)

        ' With AutoFillDataSet on, the report fills its registered data itself before it shows.
        rprt.AutoFillDataSet = True
        rprt.Show()

    End Sub

    ''' <summary>
    ''' Opens the report designer with the selected receipt's data registered, so that a template
    ''' can be edited against real columns. If sorgula returns Nothing, the adapter fails and the
    ''' message shows in the warning label.
    ''' </summary>
    Public Sub tasarla()
        Try


            Dim dap As New SqlDataAdapter(sorgula(), vtb.CreateConnection())
            Dim ds As New DataSet
            dap.Fill(ds)
            Dim rprt As New FastReport.Report
            rprt.RegisterData(ds)
            rprt.Design()


        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click
        tasarla()
    End Sub
End Class
