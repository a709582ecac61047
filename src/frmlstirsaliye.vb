''' <summary>
''' Lists type 2 and type 3 waybills from view_irsaliye in a grid, lets the user filter that list,
''' and sends the selected row to one of two editing forms, a guarded delete, or a FastReport
''' preview or designer. The btngirisfisi and btncikisfisi buttons open a new waybill with its next
''' number instead. Each filter handler builds its own WHERE text from its own control, with the two
''' date boxes read together, and rebinds the grid, so filters replace each other rather than
''' combine. The fields sql, dt and dr are scratch state shared by all methods and overwritten on
''' each call. Every query goes through vtb.
''' </summary>
Public Class frmlstirsaliye

    ''' <summary>
    ''' opr1 is used only to fill the warehouse and transaction-type filter combos at load.
    ''' </summary>
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    Dim id As Integer
    Dim dr As DataRow
    ''' <summary>
    ''' vtb is the single data-access helper here: oku_tabloya turns a SQL string into a DataTable,
    ''' CreateConnection supplies connections for the delete and the report adapters, and
    ''' tarihduzelt is called on masked date boxes right after they are set.
    ''' </summary>
    Dim vtb As New veritabani
    ''' <summary>
    ''' dt holds the last table read by any method; fisnoolustur and stokhareketeaktar overwrite it
    ''' too, so it is not reliably the table bound to the grid.
    ''' </summary>
    Dim dt As DataTable
    Dim uyari As String
    ''' <summary>
    ''' sql is scratch text reused by every query builder; each method clears or reassigns it before
    ''' use, so filter text from one handler never carries into another.
    ''' </summary>
    Dim sql As String
    Dim sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"
    ''' <summary>
    ''' Unfiltered list: AND binds tighter than OR, so the WHERE reads (1=1 and type=2) or type=3,
    ''' giving every type 2 and type 3 waybill, newest date and then newest time first. Called at
    ''' load and after a delete; errors go to lbluyari.
    ''' </summary>
    Public Sub baslikgoster()
        Try
            ' set dateformat dmy makes SQL Server parse date literals day-first for this batch;
            ' every list query keeps it so the dd.mm.yyyy strings used by the date filters compare
            ' as dates.
            sql = "set dateformat dmy " & _
                " select irsaliye_id,irsaliyeno,irsaliyetarihi,irsaliyesaati,vadetarihi,durumu,irsaliyeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,irsaliyeislemturu_id from view_irsaliye where 1=1 and irsaliyeislemturu_id=2 or irsaliyeislemturu_id=3 order by irsaliyetarihi desc,irsaliyesaati desc"
            ' The new table replaces the grid's DataSource wholesale; other methods read the
            ' irsaliye_id and irsaliyeislemturu_id cells back by column name, so every select list
            ' must keep those columns.
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' The combos are filled before the list is loaded; since baslikgoster runs last, the grid ends
    ''' up unfiltered whatever the combo fills trigger.
    ''' </summary>
    Private Sub frmstokfisleri_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            opr1.combo_doldur(ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
            ' This combo's display text is what ddl_int_irsaliyeislemturu_id_SelectedIndexChanged
            ' compares against the irsaliyeislemturu column.
            opr1.combo_doldur(ddl_int_irsaliyeislemturu_id, operator1.combotip.WaybillTransactionType, 0, 0)
            baslikgoster()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the list from both date boxes; msk_dat_fistarihi1_TextChanged repeats this logic
    ''' exactly, so a change in either box yields the same query. The literal "  .  ." is the text
    ''' these checks treat as an empty box, and it picks one of four branches.
    ''' </summary>
    Private Sub msk_dat_fistarihi_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles msk_dat_fistarihi.TextChanged
        Try
            sql = ""
            ' Only the start box set: the list is limited to that single day.
            If (msk_dat_fistarihi.Text <> "  .  .") And (msk_dat_fistarihi1.Text = "  .  .") Then
                sql = " and irsaliyetarihi='" & msk_dat_fistarihi.Text & "' "
            End If
            ' Only the end box set: everything from a fixed early lower bound up to and including
            ' the end date.
            If (msk_dat_fistarihi.Text = "  .  .") And (msk_dat_fistarihi1.Text <> "  .  .") Then

                sql = " and irsaliyetarihi  between '01.01.1900' and  '" & msk_dat_fistarihi1.Text & "' "
            End If
            ' Neither box set: a no-op condition, so the double append below still produces a
            ' well-formed WHERE.
            If (msk_dat_fistarihi.Text = "  .  .") And (msk_dat_fistarihi1.Text = "  .  .") Then
                sql = " and 1=1 "
            End If
            ' Both boxes set: an inclusive range from start to end.
            If (msk_dat_fistarihi.Text <> "  .  .") And (msk_dat_fistarihi1.Text <> "  .  .") Then
                sql = " and irsaliyetarihi>='" & msk_dat_fistarihi.Text & "' and irsaliyetarihi<='" & msk_dat_fistarihi1.Text & "'"
            End If
            ' The filter is appended twice, once after type 2 and once after type 3. With filter F
            ' the WHERE becomes "1=1 and type=2 F or type=3 F", which AND-before-OR precedence
            ' reads as (type 2 and F) or (type 3 and F). Without the second copy every type 3 row
            ' would pass unfiltered.
            sql = sql & " or  irsaliyeislemturu_id=3" & sql
            sql = "set dateformat dmy " & _
             " select irsaliye_id,irsaliyeno,irsaliyetarihi,irsaliyesaati,vadetarihi,durumu,irsaliyeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,irsaliyeislemturu_id from view_irsaliye where 1=1 and irsaliyeislemturu_id=2" & sql & " order by irsaliyetarihi desc,irsaliyesaati desc"
            ' If the query throws, for example on a half-typed date SQL Server cannot parse, the
            ' empty Catch leaves the grid bound to its previous rows.
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Next waybill number for one transaction type is the numeric maximum of irsaliyeno plus one;
    ''' numbers 7, 12 and 40 give 41. CONVERT to int makes 10 rank above 9, which a text MAX would
    ''' not do. With no rows MAX yields NULL, whose text is empty, so the result is 1. A non-numeric
    ''' irsaliyeno of that type makes the CONVERT fail; the message then goes to lbluyari and the
    ''' function returns Nothing. The return type is Object.
    ''' </summary>
    Public Function fisnoolustur(ByVal fisislemturu_id As Integer)
        Try
            Dim fisno As Integer = 0
            Dim sr As String = "select MAX(CONVERT(int,irsaliyeno)) AS irsaliyeno from tbl_irsaliye where irsaliyeislemturu_id=" + fisislemturu_id.ToString
            dt = vtb.oku_tabloya(sr)
            dr = dt.Rows(0)

            If (String.IsNullOrEmpty(dr("irsaliyeno").ToString)) Then
                fisno = fisno + 1
            Else
                ' An aggregate query without GROUP BY yields exactly one row, so this loop runs
                ' once.
                For Each satir As DataRow In dt.Rows
                    fisno = CInt(satir("irsaliyeno")) + 1

                Next
            End If

            Return fisno
        Catch ex As Exception
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If
        End Try
    End Function
    ''' <summary>
    ''' Bound to btnguncelle: opens the current grid row in its editing form, the same as a
    ''' double-click on the grid.
    ''' </summary>
    Private Sub btnduzelt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnguncelle.Click
        stokhareketeaktar()

    End Sub
    ''' <summary>
    ''' Deletes the selected waybill header only if no tbl_stokhareket row references it; otherwise
    ''' it leaves the data untouched and shows a message. With no current row, reading CurrentRow
    ''' throws and the message goes to lbluyari.
    ''' </summary>
    Public Sub fisbaslikcikar()
        Try

            ' stokhareket_id holds the waybill's irsaliye_id, read from the grid column of that
            ' name.
            Dim stokhareket_id As Integer = dgv_tbl_stokfisliste.CurrentRow.Cells("irsaliye_id").Value
            sql = "set dateformat dmy" & _
               " select irsaliye_id from tbl_stokhareket where irsaliye_id=" & stokhareket_id.ToString & ""
            dt = vtb.oku_tabloya(sql)
            ' Any referencing movement row blocks the delete, so this method never removes a
            ' header while lines point at it.
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Fiş satırında İşlem Görmüş"
            Else
                lbluyari.Text = ""
                ' The delete passes the id as a typed parameter; the Finally closes the connection
                ' whether or not ExecuteNonQuery throws.
                Dim komut As New SqlClient.SqlCommand
                komut.Connection = vtb.CreateConnection()
                komut.CommandText = "delete from tbl_irsaliye where irsaliye_id=@irsaliye_id"
                ' The id is read from the current row again rather than from the local above; both
                ' come from the same row.
                komut.Parameters.Add("@irsaliye_id", SqlDbType.Int).Value = dgv_tbl_stokfisliste.CurrentRow.Cells("irsaliye_id").Value
                komut.Connection.Open()
                Try
                    komut.ExecuteNonQuery()
                Finally
                    komut.Connection.Close()
                End Try
            End If


        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the unfiltered list after every delete attempt, successful or not, so any active
    ''' filter is dropped.
    ''' </summary>
    Private Sub btnfissil_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnfissil.Click
        fisbaslikcikar()
        baslikgoster()
    End Sub

    ''' <summary>
    ''' Tags frmtarihsaat through secim.Text and then shows it modally; btnsontarihsec does the same
    ''' with a key ending in 1, and that key is the only difference between the start and end
    ''' pickers.
    ''' </summary>
    Private Sub btnfaturatarihsec_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnfaturatarihsec.Click
        frmtarihsaat.secim.Text = "irsaliyelistesiirsaliyetarihi"
        frmtarihsaat.ShowDialog()
    End Sub
    ''' <summary>
    ''' Keeps rows whose depocikis or depogiris name equals the combo text, with single quotes
    ''' doubled. For warehouse W the clause is "and (depocikis='W' or depogiris='W')". The
    ''' parenthesis opened in the first If is closed in the second, and both test the same
    ''' condition, so they always run together.
    ''' </summary>
    Private Sub ddl_int_depo_id_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddl_int_depocikis_id.SelectedIndexChanged
        Try
            sql = ""
            If ddl_int_depocikis_id.Text <> "" Then
                sql = sql & " and (depocikis='" & ddl_int_depocikis_id.Text.Replace("'", "''") & "'"
            End If
            If ddl_int_depocikis_id.Text <> "" Then
                sql = sql & " or depogiris='" & ddl_int_depocikis_id.Text.Replace("'", "''") & "')"
            End If
            ' This is the same double append as the date filter: (type 2 and warehouse) or (type 3
            ' and warehouse). With an empty combo only "or type=3" remains, which gives the
            ' unfiltered list.
            sql = sql & " or  irsaliyeislemturu_id=3 " & sql
            ' No space follows dmy in this string, but the continued text begins with one, so the
            ' batch still reads as two statements.
            sql = "set dateformat dmy" & _
               " select irsaliye_id,irsaliyeno,irsaliyetarihi,irsaliyesaati,vadetarihi,durumu,irsaliyeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,irsaliyeislemturu_id from view_irsaliye where 1=1 and irsaliyeislemturu_id=2" & sql & " order by irsaliyetarihi desc,irsaliyesaati desc"

            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the selected waybill in frmhrkirsaliyegiris (type 2, depogiris_id, hareket 2) or
    ''' frmhrkirsaliyecikis (type 3, depocikis_id, hareket 3). Header fields are copied from
    ''' tbl_irsaliye and this list closes itself. Any other type value opens nothing. Errors at any
    ''' step go to lbluyari.
    ''' </summary>
    Public Sub stokhareketeaktar()
        Try
            Dim irsaliye_id As Integer = dgv_tbl_stokfisliste.CurrentRow.Cells("irsaliye_id").Value
            ' faturaislemturu_id holds the row's irsaliyeislemturu_id; the type filter combo can
            ' list rows whose value is neither 2 nor 3.
            Dim faturaislemturu_id As Integer = dgv_tbl_stokfisliste.CurrentRow.Cells("irsaliyeislemturu_id").Value
            ' select * is used because the editing forms take columns the list does not show, such
            ' as toplammiktar, depogiris_id and cari_id. If the id no longer exists, Rows(0)
            ' throws and only lbluyari reports it.
            sql = "select * from tbl_irsaliye where irsaliye_id=" + irsaliye_id.ToString
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' Only the first movement row is inspected; its fatura_id and siparis_id decide which
            ' link ids are passed on.
            sql = "select * from tbl_stokhareket where irsaliye_id=" + irsaliye_id.ToString
            Dim drrr As DataRow
            Dim dtrr As DataTable = vtb.oku_tabloya(sql)
            If dtrr.Rows.Count > 0 Then
                drrr = dtrr.Rows(0)
                ' The fatura_id test here and the siparis_id test further down are two separate If
                ' blocks, so when movement rows exist the target form is filled twice. The first
                ' pass fills it with or without txt_int_fatura_id. The second pass fills it with
                ' or without txt_int_siparis_id, rewriting the same header fields and calling Show
                ' again.
                If IsDBNull(drrr("fatura_id")) Then
                    If faturaislemturu_id = 2 Then
                        frmhrkirsaliyegiris.txt_int_irsaliye_id.Text = irsaliye_id
                        frmhrkirsaliyegiris.txt_nva_fisno.Text = dr("irsaliyeno")
                        ' A status of "F" or "Sip." disables btnstokekle on the target form; any
                        ' other status leaves the button as it was.
                        If dr("durumu") = "F" Then
                            frmhrkirsaliyegiris.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "Sip." Then
                            frmhrkirsaliyegiris.btnstokekle.Enabled = False
                        End If
                        ' Each masked date box is followed by its own tarihduzelt call right after
                        ' it is set.
                        frmhrkirsaliyegiris.msk_dat_fistarihi.Text = dr("irsaliyetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_fistarihi)
                        frmhrkirsaliyegiris.msk_dat_fissaati.Text = dr("irsaliyesaati").ToString
                        frmhrkirsaliyegiris.msk_dat_vadetarihi.Text = dr("vadetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_vadetarihi)
                        ' These assignments convert column values to String implicitly; a DBNull
                        ' in any copied column throws, and the outer Catch turns that into a
                        ' lbluyari message.
                        frmhrkirsaliyegiris.txt_nva_aciklama.Text = dr("aciklama")

                        frmhrkirsaliyegiris.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrkirsaliyegiris.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrkirsaliyegiris.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrkirsaliyegiris.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrkirsaliyegiris.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrkirsaliyegiris.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        ' Close runs before Show, and the combo SelectedValues and the cari id are
                        ' set only after Show. That order places those assignments after the
                        ' target form's Load, which runs on its first Show.
                        Me.Close()
                        frmhrkirsaliyegiris.Show()
                        frmhrkirsaliyegiris.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                        frmhrkirsaliyegiris.txt_int_cari_id.Text = dr("cari_id")

                        frmhrkirsaliyegiris.ddl_int_fisislemturu_id.SelectedValue = dr("irsaliyeislemturu_id")
                        ' hareket id 2 pairs with type 2, matching btngirisfisi_Click.
                        frmhrkirsaliyegiris.ddl_int_hareket_id.SelectedValue = 2
                    End If
                    If faturaislemturu_id = 3 Then
                        frmhrkirsaliyecikis.txt_int_irsaliye_id.Text = irsaliye_id
                        frmhrkirsaliyecikis.txt_nva_fisno.Text = dr("irsaliyeno")
                        If dr("durumu") = "F" Then
                            frmhrkirsaliyecikis.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "Sip." Then
                            frmhrkirsaliyecikis.btnstokekle.Enabled = False
                        End If
                        frmhrkirsaliyecikis.msk_dat_fistarihi.Text = dr("irsaliyetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_fistarihi)
                        frmhrkirsaliyecikis.msk_dat_fissaati.Text = dr("irsaliyesaati").ToString
                        frmhrkirsaliyecikis.msk_dat_vadetarihi.Text = dr("vadetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_vadetarihi)
                        frmhrkirsaliyecikis.txt_nva_aciklama.Text = dr("aciklama")
                        frmhrkirsaliyecikis.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrkirsaliyecikis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrkirsaliyecikis.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrkirsaliyecikis.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrkirsaliyecikis.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrkirsaliyecikis.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrkirsaliyecikis.Show()
                        frmhrkirsaliyecikis.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                        frmhrkirsaliyecikis.txt_int_cari_id.Text = dr("cari_id")
                        frmhrkirsaliyecikis.ddl_int_fisislemturu_id.SelectedValue = dr("irsaliyeislemturu_id")
                        frmhrkirsaliyecikis.ddl_int_hareket_id.SelectedValue = 3


                    End If


                Else
                    If faturaislemturu_id = 2 Then
                        frmhrkirsaliyegiris.txt_int_irsaliye_id.Text = irsaliye_id
                        ' Here the movement row is linked to an invoice: this is the same copy
                        ' plus txt_int_fatura_id taken from that row.
                        frmhrkirsaliyegiris.txt_int_fatura_id.Text = drrr("fatura_id")
                        frmhrkirsaliyegiris.txt_nva_fisno.Text = dr("irsaliyeno")
                        If dr("durumu") = "F" Then
                            frmhrkirsaliyegiris.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "Sip." Then
                            frmhrkirsaliyegiris.btnstokekle.Enabled = False
                        End If
                        frmhrkirsaliyegiris.msk_dat_fistarihi.Text = dr("irsaliyetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_fistarihi)
                        frmhrkirsaliyegiris.msk_dat_fissaati.Text = dr("irsaliyesaati").ToString
                        frmhrkirsaliyegiris.msk_dat_vadetarihi.Text = dr("vadetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_vadetarihi)
                        frmhrkirsaliyegiris.txt_nva_aciklama.Text = dr("aciklama")

                        frmhrkirsaliyegiris.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrkirsaliyegiris.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrkirsaliyegiris.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrkirsaliyegiris.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrkirsaliyegiris.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrkirsaliyegiris.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrkirsaliyegiris.Show()
                        frmhrkirsaliyegiris.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                        frmhrkirsaliyegiris.txt_int_cari_id.Text = dr("cari_id")
                        frmhrkirsaliyegiris.ddl_int_fisislemturu_id.SelectedValue = dr("irsaliyeislemturu_id")
                        frmhrkirsaliyegiris.ddl_int_hareket_id.SelectedValue = 2
                    End If
                    ' Type 3 invoice-linked variant: same copy into frmhrkirsaliyecikis with its
                    ' fatura id.
                    If faturaislemturu_id = 3 Then
                        frmhrkirsaliyecikis.txt_int_irsaliye_id.Text = irsaliye_id
                        frmhrkirsaliyecikis.txt_int_fatura_id.Text = drrr("fatura_id")
                        frmhrkirsaliyecikis.txt_nva_fisno.Text = dr("irsaliyeno")
                        If dr("durumu") = "F" Then
                            frmhrkirsaliyecikis.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "Sip." Then
                            frmhrkirsaliyecikis.btnstokekle.Enabled = False
                        End If
                        frmhrkirsaliyecikis.msk_dat_fistarihi.Text = dr("irsaliyetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_fistarihi)
                        frmhrkirsaliyecikis.msk_dat_fissaati.Text = dr("irsaliyesaati").ToString
                        frmhrkirsaliyecikis.msk_dat_vadetarihi.Text = dr("vadetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_vadetarihi)
                        frmhrkirsaliyecikis.txt_nva_aciklama.Text = dr("aciklama")
                        frmhrkirsaliyecikis.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrkirsaliyecikis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrkirsaliyecikis.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrkirsaliyecikis.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrkirsaliyecikis.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrkirsaliyecikis.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrkirsaliyecikis.Show()
                        frmhrkirsaliyecikis.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                        frmhrkirsaliyecikis.txt_int_cari_id.Text = dr("cari_id")
                        frmhrkirsaliyecikis.ddl_int_fisislemturu_id.SelectedValue = dr("irsaliyeislemturu_id")
                        frmhrkirsaliyecikis.ddl_int_hareket_id.SelectedValue = 3


                    End If

                End If
                ' Second pass, keyed on siparis_id; it runs after the fatura_id block above
                ' whatever that block did.
                If IsDBNull(drrr("siparis_id")) Then
                    If faturaislemturu_id = 2 Then
                        frmhrkirsaliyegiris.txt_int_irsaliye_id.Text = irsaliye_id

                        frmhrkirsaliyegiris.txt_nva_fisno.Text = dr("irsaliyeno")
                        If dr("durumu") = "F" Then
                            frmhrkirsaliyegiris.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "Sip." Then
                            frmhrkirsaliyegiris.btnstokekle.Enabled = False
                        End If
                        frmhrkirsaliyegiris.msk_dat_fistarihi.Text = dr("irsaliyetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_fistarihi)
                        frmhrkirsaliyegiris.msk_dat_fissaati.Text = dr("irsaliyesaati").ToString
                        frmhrkirsaliyegiris.msk_dat_vadetarihi.Text = dr("vadetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_vadetarihi)
                        frmhrkirsaliyegiris.txt_nva_aciklama.Text = dr("aciklama")

                        frmhrkirsaliyegiris.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrkirsaliyegiris.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrkirsaliyegiris.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrkirsaliyegiris.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrkirsaliyegiris.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrkirsaliyegiris.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrkirsaliyegiris.Show()
                        frmhrkirsaliyegiris.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                        frmhrkirsaliyegiris.txt_int_cari_id.Text = dr("cari_id")
                        frmhrkirsaliyegiris.ddl_int_fisislemturu_id.SelectedValue = dr("irsaliyeislemturu_id")
                        frmhrkirsaliyegiris.ddl_int_hareket_id.SelectedValue = 2
                    End If
                    If faturaislemturu_id = 3 Then
                        frmhrkirsaliyecikis.txt_int_irsaliye_id.Text = irsaliye_id

                        frmhrkirsaliyecikis.txt_nva_fisno.Text = dr("irsaliyeno")
                        If dr("durumu") = "F" Then
                            frmhrkirsaliyecikis.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "Sip." Then
                            frmhrkirsaliyecikis.btnstokekle.Enabled = False
                        End If
                        frmhrkirsaliyecikis.msk_dat_fistarihi.Text = dr("irsaliyetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_fistarihi)
                        frmhrkirsaliyecikis.msk_dat_fissaati.Text = dr("irsaliyesaati").ToString
                        frmhrkirsaliyecikis.msk_dat_vadetarihi.Text = dr("vadetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_vadetarihi)
                        frmhrkirsaliyecikis.txt_nva_aciklama.Text = dr("aciklama")
                        frmhrkirsaliyecikis.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrkirsaliyecikis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrkirsaliyecikis.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrkirsaliyecikis.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrkirsaliyecikis.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrkirsaliyecikis.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrkirsaliyecikis.Show()
                        frmhrkirsaliyecikis.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                        frmhrkirsaliyecikis.txt_int_cari_id.Text = dr("cari_id")
                        frmhrkirsaliyecikis.ddl_int_fisislemturu_id.SelectedValue = dr("irsaliyeislemturu_id")
                        frmhrkirsaliyecikis.ddl_int_hareket_id.SelectedValue = 3


                    End If


                Else
                    If faturaislemturu_id = 2 Then
                        frmhrkirsaliyegiris.txt_int_irsaliye_id.Text = irsaliye_id
                        ' Here the movement row is linked to an order: this is the same copy plus
                        ' txt_int_siparis_id taken from that row.
                        frmhrkirsaliyegiris.txt_int_siparis_id.Text = drrr("siparis_id")
                        frmhrkirsaliyegiris.txt_nva_fisno.Text = dr("irsaliyeno")
                        If dr("durumu") = "F" Then
                            frmhrkirsaliyegiris.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "Sip." Then
                            frmhrkirsaliyegiris.btnstokekle.Enabled = False
                        End If
                        frmhrkirsaliyegiris.msk_dat_fistarihi.Text = dr("irsaliyetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_fistarihi)
                        frmhrkirsaliyegiris.msk_dat_fissaati.Text = dr("irsaliyesaati").ToString
                        frmhrkirsaliyegiris.msk_dat_vadetarihi.Text = dr("vadetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_vadetarihi)
                        frmhrkirsaliyegiris.txt_nva_aciklama.Text = dr("aciklama")

                        frmhrkirsaliyegiris.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrkirsaliyegiris.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrkirsaliyegiris.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrkirsaliyegiris.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrkirsaliyegiris.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrkirsaliyegiris.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrkirsaliyegiris.Show()
                        frmhrkirsaliyegiris.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                        frmhrkirsaliyegiris.txt_int_cari_id.Text = dr("cari_id")
                        frmhrkirsaliyegiris.ddl_int_fisislemturu_id.SelectedValue = dr("irsaliyeislemturu_id")
                        frmhrkirsaliyegiris.ddl_int_hareket_id.SelectedValue = 2
                    End If
                    If faturaislemturu_id = 3 Then
                        frmhrkirsaliyecikis.txt_int_irsaliye_id.Text = irsaliye_id
                        frmhrkirsaliyegiris.txt_int_siparis_id.Text = drrr("siparis_id")
                        frmhrkirsaliyecikis.txt_nva_fisno.Text = dr("irsaliyeno")
                        If dr("durumu") = "F" Then
                            frmhrkirsaliyecikis.btnstokekle.Enabled = False
                        End If
                        If dr("durumu") = "Sip." Then
                            frmhrkirsaliyecikis.btnstokekle.Enabled = False
                        End If
                        frmhrkirsaliyecikis.msk_dat_fistarihi.Text = dr("irsaliyetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_fistarihi)
                        frmhrkirsaliyecikis.msk_dat_fissaati.Text = dr("irsaliyesaati").ToString
                        frmhrkirsaliyecikis.msk_dat_vadetarihi.Text = dr("vadetarihi")
                        vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_vadetarihi)
                        frmhrkirsaliyecikis.txt_nva_aciklama.Text = dr("aciklama")
                        frmhrkirsaliyecikis.txt_int_toplammiktar.Text = dr("toplammiktar")
                        frmhrkirsaliyecikis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                        frmhrkirsaliyecikis.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                        frmhrkirsaliyecikis.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                        frmhrkirsaliyecikis.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                        frmhrkirsaliyecikis.txt_mny_geneltoplam.Text = dr("geneltoplam")
                        Me.Close()
                        frmhrkirsaliyecikis.Show()
                        frmhrkirsaliyecikis.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                        frmhrkirsaliyecikis.txt_int_cari_id.Text = dr("cari_id")
                        frmhrkirsaliyecikis.ddl_int_fisislemturu_id.SelectedValue = dr("irsaliyeislemturu_id")
                        frmhrkirsaliyecikis.ddl_int_hareket_id.SelectedValue = 3


                    End If

                End If
            End If
            ' No movement rows yet: plain header copy with no invoice or order link.
            If dtrr.Rows.Count = 0 Then
                If faturaislemturu_id = 2 Then
                    frmhrkirsaliyegiris.txt_int_irsaliye_id.Text = irsaliye_id
                    frmhrkirsaliyegiris.txt_nva_fisno.Text = dr("irsaliyeno")
                    If dr("durumu") = "F" Then
                        frmhrkirsaliyegiris.btnstokekle.Enabled = False
                    End If
                    If dr("durumu") = "Sip." Then
                        frmhrkirsaliyegiris.btnstokekle.Enabled = False
                    End If
                    frmhrkirsaliyegiris.msk_dat_fistarihi.Text = dr("irsaliyetarihi")
                    vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_fistarihi)
                    frmhrkirsaliyegiris.msk_dat_fissaati.Text = dr("irsaliyesaati").ToString
                    frmhrkirsaliyegiris.msk_dat_vadetarihi.Text = dr("vadetarihi")
                    vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_vadetarihi)
                    frmhrkirsaliyegiris.txt_nva_aciklama.Text = dr("aciklama")

                    frmhrkirsaliyegiris.txt_int_toplammiktar.Text = dr("toplammiktar")
                    frmhrkirsaliyegiris.txt_mny_toplamtutar.Text = dr("toplamtutar")
                    frmhrkirsaliyegiris.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                    frmhrkirsaliyegiris.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                    frmhrkirsaliyegiris.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                    frmhrkirsaliyegiris.txt_mny_geneltoplam.Text = dr("geneltoplam")
                    Me.Close()
                    frmhrkirsaliyegiris.Show()
                    frmhrkirsaliyegiris.ddl_int_depogiris_id.SelectedValue = dr("depogiris_id")
                    frmhrkirsaliyegiris.txt_int_cari_id.Text = dr("cari_id")
                    frmhrkirsaliyegiris.ddl_int_fisislemturu_id.SelectedValue = dr("irsaliyeislemturu_id")
                    frmhrkirsaliyegiris.ddl_int_hareket_id.SelectedValue = 2
                End If
                If faturaislemturu_id = 3 Then
                    frmhrkirsaliyecikis.txt_int_irsaliye_id.Text = irsaliye_id

                    frmhrkirsaliyecikis.txt_nva_fisno.Text = dr("irsaliyeno")
                    If dr("durumu") = "F" Then
                        frmhrkirsaliyecikis.btnstokekle.Enabled = False
                    End If
                    frmhrkirsaliyecikis.msk_dat_fistarihi.Text = dr("irsaliyetarihi")
                    vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_fistarihi)
                    frmhrkirsaliyecikis.msk_dat_fissaati.Text = dr("irsaliyesaati").ToString
                    frmhrkirsaliyecikis.msk_dat_vadetarihi.Text = dr("vadetarihi")
                    vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_vadetarihi)
                    frmhrkirsaliyecikis.txt_nva_aciklama.Text = dr("aciklama")
                    frmhrkirsaliyecikis.txt_int_toplammiktar.Text = dr("toplammiktar")
                    frmhrkirsaliyecikis.txt_mny_toplamtutar.Text = dr("toplamtutar")
                    frmhrkirsaliyecikis.txt_mny_toplamiskonto.Text = dr("toplamiskonto")
                    frmhrkirsaliyecikis.txt_mny_toplamaratoplam.Text = dr("toplamaratoplam")
                    frmhrkirsaliyecikis.txt_mny_toplamkdvtutari.Text = dr("toplamkdvtutari")
                    frmhrkirsaliyecikis.txt_mny_geneltoplam.Text = dr("geneltoplam")
                    Me.Close()
                    frmhrkirsaliyecikis.Show()
                    frmhrkirsaliyecikis.ddl_int_depocikis_id.SelectedValue = dr("depocikis_id")
                    frmhrkirsaliyecikis.txt_int_cari_id.Text = dr("cari_id")
                    frmhrkirsaliyecikis.ddl_int_fisislemturu_id.SelectedValue = dr("irsaliyeislemturu_id")
                    frmhrkirsaliyecikis.ddl_int_hareket_id.SelectedValue = 3


                End If
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' A double-click on any cell edits the grid's current row.
    ''' </summary>
    Private Sub dgv_tbl_stokfisliste_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_tbl_stokfisliste.CellDoubleClick

        stokhareketeaktar()
    End Sub

    ''' <summary>
    ''' Stock-name filter keeps waybills that have a line in view_stokhareket whose stokadi starts
    ''' with the typed text. Str supplies the trailing %, so "vid" becomes like 'vid%'. Quotes are
    ''' doubled before embedding.
    ''' </summary>
    Private Sub txt_nva_malzemeadi_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_nva_stokadi.TextChanged
        Try
            sql = ""
            Dim Str As String = "%"
            If txt_nva_stokadi.Text <> "" Then
                sql = " and view_irsaliye.irsaliye_id in (select view_stokhareket.irsaliye_id from view_stokhareket where stokadi like '" & txt_nva_stokadi.Text.Replace("'", "''") & Str & "')"
            End If

            ' The double append again, so type 3 rows also need a matching line; empty text leaves
            ' only "or type=3", giving the full list.
            sql = sql & " or  irsaliyeislemturu_id=3 " & sql
            sql = "set dateformat dmy " & _
                " select irsaliye_id,irsaliyeno,irsaliyetarihi,irsaliyesaati,vadetarihi,durumu,irsaliyeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,irsaliyeislemturu_id from view_irsaliye where 1=1 and irsaliyeislemturu_id=2" & sql & " order by irsaliyetarihi desc,irsaliyesaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts a new type 2 waybill. The form is shown first, then its combos are set (kdvdahilharic
    ''' preset to 2) and the next number comes from fisnoolustur(2). The current date and time are
    ''' filled in, and the list closes itself.
    ''' </summary>
    Private Sub btngirisfisi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btngirisfisi.Click
        frmhrkirsaliyegiris.Show()
        frmhrkirsaliyegiris.ddl_int_fisislemturu_id.SelectedValue = 2
        frmhrkirsaliyegiris.ddl_int_hareket_id.SelectedValue = 2


        frmhrkirsaliyegiris.ddl_int_kdvdahilharic_id.SelectedValue = 2




        ' If fisnoolustur fails it returns Nothing, which leaves the number box empty.
        frmhrkirsaliyegiris.txt_nva_fisno.Text = fisnoolustur(2)
        ' ToShortDateString follows the current culture; tarihduzelt then runs on the masked box.
        frmhrkirsaliyegiris.msk_dat_fistarihi.Text = Now.ToShortDateString

        vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_fistarihi)
        frmhrkirsaliyegiris.msk_dat_fissaati.Text = Now.ToLongTimeString
        frmhrkirsaliyegiris.msk_dat_vadetarihi.Text = Now.ToShortDateString

        vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_vadetarihi)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Mirrors btngirisfisi_Click for type 3, taking its number from fisnoolustur(3).
    ''' </summary>
    Private Sub btncikisfisi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btncikisfisi.Click
        frmhrkirsaliyecikis.Show()

        frmhrkirsaliyecikis.ddl_int_fisislemturu_id.SelectedValue = 3
        frmhrkirsaliyecikis.ddl_int_hareket_id.SelectedValue = 3
        frmhrkirsaliyecikis.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkirsaliyecikis.txt_nva_fisno.Text = fisnoolustur(3)
        frmhrkirsaliyecikis.msk_dat_fistarihi.Text = Now.ToShortDateString

        vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_fistarihi)
        frmhrkirsaliyecikis.msk_dat_fissaati.Text = Now.ToLongTimeString
        frmhrkirsaliyecikis.msk_dat_vadetarihi.Text = Now.ToShortDateString

        vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_vadetarihi)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the report query for the selected waybill from view_irsaliyerapor and returns it as
    ''' Object. The id is also stored in the id field. With no current row the exception is
    ''' swallowed and Nothing comes back, which btnrapor_Click checks for.
    ''' </summary>
    Public Function sorgula()
        Try
            id = dgv_tbl_stokfisliste.CurrentRow.Cells("irsaliye_id").Value
            sql = ""
            sql = sql + "set dateformat dmy select * from view_irsaliyerapor where irsaliye_id=" & id
            Return sql
        Catch ex As Exception

        End Try
    End Function
    Private Sub btnyeni_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    Private Sub btnsil_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    Private Sub msk_dat_fistarihi_MaskInputRejected(ByVal sender As Object, ByVal e As MaskInputRejectedEventArgs) Handles msk_dat_fistarihi.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Customer-name prefix filter: "abc" becomes cariadi like 'abc%', followed by the same type
    ''' 2/type 3 double append.
    ''' </summary>
    Private Sub txt_nva_firmaadi_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_nva_firmaadi.TextChanged
        Try
            sql = ""
            Dim Str As String = "%"
            If txt_nva_firmaadi.Text <> "" Then
                sql = " and cariadi like '" & txt_nva_firmaadi.Text.Replace("'", "''") & Str & "'"
            End If

            sql = sql & " or  irsaliyeislemturu_id=3 " & sql
            sql = "set dateformat dmy " & _
                " select irsaliye_id,irsaliyeno,irsaliyetarihi,irsaliyesaati,vadetarihi,durumu,irsaliyeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,irsaliyeislemturu_id from view_irsaliye where 1=1 and irsaliyeislemturu_id=2" & sql & " order by irsaliyetarihi desc,irsaliyesaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Number filter: no % is appended, so it matches the whole number unless the user types LIKE
    ''' wildcards; "12" matches 12 but not 120.
    ''' </summary>
    Private Sub txt_nva_irsaliyeno_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_nva_irsaliyeno.TextChanged
        Try
            sql = ""
            Dim Str As String = "%"
            If txt_nva_irsaliyeno.Text <> "" Then
                sql = " and irsaliyeno like '" & txt_nva_irsaliyeno.Text.Replace("'", "''") & "'"
            End If

            sql = sql & " or  irsaliyeislemturu_id=3 " & sql
            sql = "set dateformat dmy " & _
                " select irsaliye_id,irsaliyeno,irsaliyetarihi,irsaliyesaati,vadetarihi,durumu,irsaliyeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,irsaliyeislemturu_id from view_irsaliye where 1=1 and irsaliyeislemturu_id=2" & sql & " order by irsaliyetarihi desc,irsaliyesaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Filters by the combo's display text against irsaliyeislemturu. Unlike the other filters it
    ''' adds no type 2/3 restriction, so an empty combo lists every row of view_irsaliye.
    ''' </summary>
    Private Sub ddl_int_irsaliyeislemturu_id_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ddl_int_irsaliyeislemturu_id.SelectedIndexChanged
        Try
            sql = ""
            If ddl_int_irsaliyeislemturu_id.Text <> "" Then
                sql = sql & " and irsaliyeislemturu='" & ddl_int_irsaliyeislemturu_id.Text.Replace("'", "''") & "'"
            End If

            sql = "set dateformat dmy" & _
               " select irsaliye_id,irsaliyeno,irsaliyetarihi,irsaliyesaati,vadetarihi,durumu,irsaliyeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,irsaliyeislemturu_id from view_irsaliye where 1=1 " & sql & " order by irsaliyetarihi desc,irsaliyesaati desc"

            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resets every filter control. Each change fires that control's own handler, which re-queries
    ''' independently, so the grid reloads several times and ends on whichever handler runs last.
    ''' Setting both date boxes to "  .  ." sends the date handlers into their no-filter branch.
    ''' </summary>
    Private Sub btntemizle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btntemizle.Click
        txt_nva_irsaliyeno.Text = ""
        txt_nva_firmaadi.Text = ""
        txt_nva_stokadi.Text = ""

        msk_dat_fistarihi.Text = "  .  ."
        msk_dat_fistarihi1.Text = "  .  ."
        vtb.tarihduzelt(msk_dat_fistarihi)
        vtb.tarihduzelt(msk_dat_fistarihi1)
        ddl_int_irsaliyeislemturu_id.SelectedValue = 0
        ddl_int_depocikis_id.SelectedValue = 0
        txt_nva_irsaliyeno.Focus()

    End Sub

    Private Sub dgv_tbl_stokfisliste_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_tbl_stokfisliste.CellContentClick

    End Sub

    ''' <summary>
    ''' End-date picker: same dialog as btnfaturatarihsec_Click with the key ending in 1.
    ''' </summary>
    Private Sub btnsontarihsec_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnsontarihsec.Click
        frmtarihsaat.secim.Text = "irsaliyelistesiirsaliyetarihi1"
        frmtarihsaat.ShowDialog()
    End Sub

    ''' <summary>
    ''' Identical to msk_dat_fistarihi_TextChanged so the end-date box also refreshes the list; any
    ''' change to the date logic has to be made in both.
    ''' </summary>
    Private Sub msk_dat_fistarihi1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles msk_dat_fistarihi1.TextChanged
        Try
            sql = ""
            If (msk_dat_fistarihi.Text <> "  .  .") And (msk_dat_fistarihi1.Text = "  .  .") Then
                sql = " and irsaliyetarihi='" & msk_dat_fistarihi.Text & "' "
            End If
            If (msk_dat_fistarihi.Text = "  .  .") And (msk_dat_fistarihi1.Text <> "  .  .") Then

                sql = " and irsaliyetarihi  between '01.01.1900' and  '" & msk_dat_fistarihi1.Text & "' "
            End If
            If (msk_dat_fistarihi.Text = "  .  .") And (msk_dat_fistarihi1.Text = "  .  .") Then
                sql = " and 1=1 "
            End If
            If (msk_dat_fistarihi.Text <> "  .  .") And (msk_dat_fistarihi1.Text <> "  .  .") Then
                sql = " and irsaliyetarihi>='" & msk_dat_fistarihi.Text & "' and irsaliyetarihi<='" & msk_dat_fistarihi1.Text & "'"
            End If
            sql = sql & " or  irsaliyeislemturu_id=3" & sql
            sql = "set dateformat dmy " & _
             " select irsaliye_id,irsaliyeno,irsaliyetarihi,irsaliyesaati,vadetarihi,durumu,irsaliyeislemturu,depogiris,depocikis,cariadi,toplamaratoplam,toplamkdvtutari,geneltoplam,aciklama,irsaliyeislemturu_id from view_irsaliye where 1=1 and irsaliyeislemturu_id=2" & sql & " order by irsaliyetarihi desc,irsaliyesaati desc"
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_stokfisliste.DataSource = dt
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Report preview fills a DataSet from sorgula's query and shows it with the irsaliye.frx
    ''' template from a fixed folder. Exceptions from Fill, Load or Show are not caught in this
    ''' method.
    ''' </summary>
    Private Sub btnrapor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnrapor.Click


        Dim sorgu = sorgula()
        ' Nothing means no current row could be read; the click then does nothing.
        If sorgu Is Nothing Then Return
        ' Fill opens the connection if it is closed and closes it again afterwards.
        Dim da As New SqlClient.SqlDataAdapter(sorgu, vtb.CreateConnection())
        Dim ds As New DataSet
        da.Fill(ds)
        Dim r = New FastReport.Report()
        r.Load("c:\data\raporlar\irsaliye.frx")
        r.RegisterData(ds)
        r.AutoFillDataSet = True

        r.Show()
    End Sub
    ''' <summary>
    ''' Opens the FastReport designer on the same data as the preview, but with a new empty report
    ''' instead of the template. Any error goes to lbluyari, including the one raised when sorgula
    ''' returns Nothing for lack of a selected row.
    ''' </summary>
    Public Sub tasarla()
        Try
            Dim da As New SqlClient.SqlDataAdapter(sorgula, vtb.CreateConnection())
            Dim ds As New DataSet
            da.Fill(ds)
            Dim r = New FastReport.Report()

            r.RegisterData(ds)
            r.Design(TopMost)

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    Private Sub btntasarla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btntasarla.Click
        tasarla()

    End Sub
End Class
