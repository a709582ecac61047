' Maintains stock item records in a Windows form: it validates the entry fields and inserts,
' updates or deletes rows in tbl_stok, and lists items from view_stok in a grid. Clicking a grid
' row copies that item back into the fields for editing, and choosing a stock group refills the
' sub-group list for that group. After each save or delete, sorgula re-queries the grid, and
' frmlststokgirisliste.doldur refreshes the other list form. The class fields dt, dr, sql and id
' are shared scratch state that many handlers overwrite, so no handler can rely on them keeping a
' value between events. Key-press handlers pass each field to vtb.altagecir together with the next
' control in a fixed entry chain, and FastReport shows or designs a report over the view's data.
Imports System.Data.SqlClient
Imports System.Management
Imports System.Net.Mail
Imports FastReport
Imports FastReport.Data
Imports FastReport.Utils
Imports FastReport.Table
Imports FastReport.Format
Imports FastReport.Labels


Public Class frmtblmalzemekayit


    Dim opr1 As New operator1

#Region "Değişkenler"
    ''' <summary>
    ''' Holds the stock group id just chosen, which is passed to combo_doldur when the sub-group
    ''' list is refilled.
    ''' </summary>
    Dim ddl_deg As Integer
    ''' <summary>
    ''' Id of the grid row last clicked; the update itself reads its id from txt_stok_id instead.
    ''' </summary>
    Dim id As Integer
    Dim dr As DataRow
    Dim vtb As New veritabani



    Dim dt As DataTable
    Dim uyari As String
    Dim sql As String
    Dim sr As String
    Dim sqlkriter As String = ""

    ''' <summary>
    ''' Wildcard appended for LIKE prefix matches; sorgula and txtara_TextChanged each declare their
    ''' own local Str, which hides this one.
    ''' </summary>
    Dim Str As String = "%"
#End Region


    ''' <summary>
    ''' Resets the entry panel and all four combos to value 0 and puts focus on the barcode box. If
    ''' the search box held text, clearing it fires txtara_TextChanged, which reloads the grid with
    ''' every row.
    ''' </summary>
    Public Sub ClearForm()
        opr1.komut_calistir("temizle", 0, "stok_id", "", "", pnl_tbl_stok)
        txtara.Text = ""
        ddl_int_depo_id.SelectedValue = 0
        ddl_int_stokgrubu_id.SelectedValue = 0
        ddl_int_stokaltgrubu_id.SelectedValue = 0
        ddl_int_birim_id.SelectedValue = 0
        txt_nva_barkod.Focus()
    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        ClearForm()
        lbluyari.Text = ""
    End Sub

    ''' <summary>
    ''' Checks the required fields in a fixed order and shows a message for the first one that is
    ''' missing. Returns True only when every check passes; otherwise sonuc is never assigned and
    ''' comes back as Nothing, which the callers' "= True" tests treat as False. Stock code, special
    ''' code, shelf, bin and properties are optional.
    ''' </summary>
    Function verikontrol()
        lbluyari.Text = ""

        Dim sonuc
        Dim kont As Boolean = False
        Dim aciklamalar As String = ""
        ' A combo counts as unset when its value is 0 (the value ClearForm sets) or when its text
        ' is empty.
        If txt_nva_barkod.Text = "" Then
            MessageBox.Show("barkodu giriniz")
        ElseIf (ddl_int_stokgrubu_id.SelectedValue = 0 Or ddl_int_stokgrubu_id.Text = "") Then
            MessageBox.Show("Stok grubu seçiniz")
        ElseIf (ddl_int_stokaltgrubu_id.SelectedValue = 0 Or ddl_int_stokaltgrubu_id.Text = "") Then
            MessageBox.Show("Stok alt grubu seçiniz")
        ElseIf txt_nva_stokadi.Text = "" Then
            MessageBox.Show("Stok Adını giriniz")
        ElseIf (ddl_int_birim_id.SelectedValue = 0 Or ddl_int_birim_id.Text = "") Then
            MessageBox.Show("Birim seçiniz")
        ElseIf (ddl_int_depo_id.SelectedValue = 0 Or ddl_int_depo_id.Text = "") Then
            MessageBox.Show("Depo Seçiniz")
        ElseIf txt_int_minumumseviye.Text = "" Then
            MessageBox.Show("Minumum Seviyeyi Giriniz")
        ElseIf txt_mny_alisfiyati.Text = "" Then
            MessageBox.Show("Alış Fiyatını Giriniz")
        ElseIf txt_mny_satisfiyati.Text = "" Then
            MessageBox.Show("Satış Fiyatını giriniz")
        ElseIf txt_int_kdv.Text = "" Then
            MessageBox.Show("Kdv oranını giriniz")
        Else
            kont = True

            sonuc = kont

        End If

        Return sonuc

    End Function

    ''' <summary>
    ''' Inserts a new row built from the entry fields. Numeric columns get the raw text, and the
    ''' provider converts it when the command runs. Text that cannot be converted, such as an empty
    ''' or non-numeric price, throws, and the message lands in lbluyari.
    ''' </summary>
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        Try
            If verikontrol() = True Then
                lbluyari.Text = ""
                Dim komut1 As New SqlCommand
                komut1.Connection = vtb.CreateConnection()
                komut1.CommandText = "insert into tbl_stok(barkod,stokkodu,stokadi,birim_id,ozelkod,stokgrubu_id,stokaltgrubu_id,raf,goz,depo_id,minumumseviye,alisfiyati,satisfiyati,kdv,ozellikler) values(@barkod,@stokkodu,@stokadi,@birim_id,@ozelkod,@stokgrubu_id,@stokaltgrubu_id,@raf,@goz,@depo_id,@minumumseviye,@alisfiyati,@satisfiyati,@kdv,@ozellikler)"
                komut1.Parameters.Add("@barkod", SqlDbType.NVarChar).Value = txt_nva_barkod.Text
                komut1.Parameters.Add("@stokkodu", SqlDbType.NVarChar).Value = txt_nva_stokkodu.Text
                komut1.Parameters.Add("@stokadi", SqlDbType.NVarChar).Value = txt_nva_stokadi.Text
                komut1.Parameters.Add("@birim_id", SqlDbType.Int).Value = ddl_int_birim_id.SelectedValue
                komut1.Parameters.Add("@ozelkod", SqlDbType.NVarChar).Value = txt_nva_ozelkod.Text
                komut1.Parameters.Add("@stokgrubu_id", SqlDbType.Int).Value = ddl_int_stokgrubu_id.SelectedValue
                komut1.Parameters.Add("@stokaltgrubu_id", SqlDbType.Int).Value = ddl_int_stokaltgrubu_id.SelectedValue
                komut1.Parameters.Add("@raf", SqlDbType.NVarChar).Value = txt_nva_raf.Text
                komut1.Parameters.Add("@goz", SqlDbType.NVarChar).Value = txt_nva_goz.Text
                komut1.Parameters.Add("@depo_id", SqlDbType.Int).Value = ddl_int_depo_id.SelectedValue
                komut1.Parameters.Add("@minumumseviye", SqlDbType.Int).Value = txt_int_minumumseviye.Text
                komut1.Parameters.Add("@alisfiyati", SqlDbType.Money).Value = txt_mny_alisfiyati.Text
                komut1.Parameters.Add("@satisfiyati", SqlDbType.Money).Value = txt_mny_satisfiyati.Text
                komut1.Parameters.Add("@kdv", SqlDbType.Float).Value = txt_int_kdv.Text
                komut1.Parameters.Add("@ozellikler", SqlDbType.NVarChar).Value = txt_nva_ozellikler.Text
                komut1.Connection.Open()
                komut1.ExecuteNonQuery()
                komut1.Connection.Close()
                ' Refreshes this grid and the stock entry list form so both show the new item.
                sorgula()
                frmlststokgirisliste.doldur()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Builds a filtered grid query. "where 1=1" lets each optional condition be appended as " and
    ''' ...". Group and depot are matched by their display names (combo Text), not ids. The name,
    ''' stock code and special code fields are prefix matches: entering "vid" becomes the pattern
    ''' "vid%". An empty field adds no condition.
    ''' </summary>
    Sub sorgula()
        Try
            sql = ""
            Dim Str As Char = "%"c
            Dim komut As New SqlCommand
            If ddl_int_stokgrubu_id.Text <> "" Then
                sql += " and stokgrubu = @stokgrubu"
                komut.Parameters.AddWithValue("@stokgrubu", ddl_int_stokgrubu_id.Text)
            End If
            If ddl_int_depo_id.Text <> "" Then
                sql += " and depoadi = @depoadi"
                komut.Parameters.AddWithValue("@depoadi", ddl_int_depo_id.Text)
            End If

            If txt_nva_stokadi.Text <> "" Then
                sql += " and stokadi like @stokadi"
                komut.Parameters.AddWithValue("@stokadi", txt_nva_stokadi.Text & Str)
            End If
            If txt_nva_stokkodu.Text <> "" Then
                sql += " and stokkodu like @stokkodu"
                komut.Parameters.AddWithValue("@stokkodu", txt_nva_stokkodu.Text & Str)
            End If

            If txt_nva_ozelkod.Text <> "" Then
                sql += " and ozelkod like @ozelkod"
                komut.Parameters.AddWithValue("@ozelkod", txt_nva_ozelkod.Text & Str)
            End If

            sql = "select stok_id,stokgrubu_id,stokgrubu,stokaltgrubu,barkod,ozelkod,stokkodu,stokadi,birim_id,birim,alisfiyati,satisfiyati,kdv,depoadi,depo_id,minumumseviye,raf,goz" & vbTab & " from view_stok where 1=1" + sql
            komut.CommandText = sql
            komut.Connection = vtb.CreateConnection()
            dt = New DataTable
            Dim adapter As New SqlDataAdapter(komut)
            adapter.Fill(dt)
            dgv_tbl_malzeme.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try


    End Sub

    ''' <summary>
    ''' Loads the group, unit and depot combos; the sub-group combo is loaded later, from
    ''' ddl_int_stokgrubu_id_SelectedIndexChanged.
    ''' </summary>
    Sub doldur()
        opr1.combo_doldur(ddl_int_stokgrubu_id, operator1.combotip.stokgrubu, 0, 0)
        opr1.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(ddl_int_depo_id, operator1.combotip.Warehouse, 0, 0)
    End Sub

    Private Sub frmmalzemekayit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            doldur()
            ' Leaves no group selected, so the first grid query has no group filter and no
            ' sub-groups are loaded yet.
            ddl_int_stokgrubu_id.SelectedIndex = -1
            sorgula()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Any error from the search is discarded here; sorgula already reports its own errors in
    ''' lbluyari.
    ''' </summary>
    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click

        Try

            sorgula()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected item only when no row in tbl_stokhareket or tbl_siparisdetay refers to
    ''' it. For example, an item with one order detail row keeps its record and shows the "already
    ''' used" warning. With no current row, the first line throws and the message is shown in
    ''' lbluyari.
    ''' </summary>
    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        Try
            Dim stokid As Integer = dgv_tbl_malzeme.CurrentRow.Cells("stok_id").Value
            sql = "set dateformat dmy select stok_id from tbl_stokhareket where stok_id=" & stokid.ToString & ""
            dt = vtb.oku_tabloya(sql)
            Dim dtsiparis As DataTable
            Dim sorgu As String = "set dateformat dmy select stok_id from tbl_siparisdetay where stok_id=" & stokid.ToString & ""
            dtsiparis = vtb.oku_tabloya(sorgu)
            If dt.Rows.Count > 0 Then
                lbluyari.Text = "Stok İşlem Görmüş"
            ElseIf dtsiparis.Rows.Count > 0 Then
                lbluyari.Text = "Stok İşlem Görmüş"
            Else
                lbluyari.Text = ""

                Dim komut1 As New SqlCommand
                komut1.Connection = vtb.CreateConnection()
                komut1.CommandText = "delete from tbl_stok where stok_id=@stok_id"
                komut1.Parameters.Add("@stok_id", SqlDbType.Int).Value = dgv_tbl_malzeme.CurrentRow.Cells("stok_id").Value
                komut1.Connection.Open()
                ' The inner Finally closes the connection even when the delete fails. The outer
                ' Catch then reports the error.
                Try
                    komut1.ExecuteNonQuery()
                Finally
                    komut1.Connection.Close()
                End Try

                ClearForm()
                sorgula()
                frmlststokgirisliste.doldur()
            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Proposes the next barcode as one more than the largest barcode in tbl_stok, read as a
    ''' number. If the table is empty, MAX returns NULL and the starting value 100000000001 is kept.
    ''' A current maximum of 100000000005 gives 100000000006. If the query throws, sonuc stays unset
    ''' and Nothing is returned.
    ''' </summary>
    Function barkodolustur()

        Dim sonuc
        Dim barkod As Double = 100000000001
        Try



            Dim sorgu As String = "select MAX(CONVERT(float,barkod)) AS barkod from tbl_stok"

            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)

            If Not IsDBNull(dr("barkod")) Then


                ' The aggregate query yields exactly one row, so this loop runs once.
                For Each r As DataRow In dt.Rows
                    barkod = (CDbl(r("barkod")) + 1)
                Next

            End If
            sonuc = barkod
        Catch ex As Exception
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If
        End Try
        Return sonuc

    End Function

    ''' <summary>
    ''' Clears the form and the hidden id before filling in a generated barcode, so that a following
    ''' save inserts a new row rather than editing the previous one.
    ''' </summary>
    Private Sub btnolustur_Click(sender As Object, e As EventArgs) Handles btnolustur.Click

        ClearForm()
        txt_stok_id.Text = ""

        txt_nva_barkod.Text = barkodolustur()

        txt_nva_barkod.Focus()
    End Sub

    ''' <summary>
    ''' Each KeyPress handler below passes the key event to vtb.altagecir with the control that
    ''' follows in the entry chain, which runs barcode, group, special code, stock code, name, unit,
    ''' shelf, bin, depot, minimum level, purchase price, sale price, VAT and back to barcode.
    ''' </summary>
    Private Sub txt_nva_barkod_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_barkod.KeyPress
        vtb.altagecir(Me.ddl_int_stokgrubu_id, e)
    End Sub

    Private Sub ddl_int_malzemegrubu_id_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ddl_int_stokgrubu_id.KeyPress
        vtb.altagecir(Me.txt_nva_ozelkod, e)
    End Sub

    Private Sub txt_nva_malzemekodu_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_stokkodu.KeyPress
        vtb.altagecir(Me.txt_nva_stokadi, e)
    End Sub

    Private Sub txt_nva_malzemeadi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_stokadi.KeyPress
        vtb.altagecir(Me.ddl_int_birim_id, e)
    End Sub

    Private Sub txt_nva_raf_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_raf.KeyPress
        vtb.altagecir(Me.txt_nva_goz, e)
    End Sub
    Private Sub txt_nva_goz_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_goz.KeyPress
        vtb.altagecir(Me.ddl_int_depo_id, e)
    End Sub
    Private Sub ddl_int_birim_id_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ddl_int_birim_id.KeyPress
        vtb.altagecir(Me.txt_nva_raf, e)
    End Sub
    Private Sub ddl_int_aktif_id_KeyPress(sender As Object, e As KeyPressEventArgs)
        vtb.altagecir(Me.txt_nva_raf, e)
    End Sub

    Private Sub ddl_int_depo_id_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ddl_int_depo_id.KeyPress
        vtb.altagecir(txt_int_minumumseviye, e)
    End Sub

    Private Sub txt_nva_minumumseviye_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_int_minumumseviye.KeyPress
        vtb.altagecir(Me.txt_mny_alisfiyati, e)
    End Sub
    ''' <summary>
    ''' After the chain call, rejects every key outside ASCII 48–57 (the digits '0' to '9') but lets
    ''' backspace (8) through. A decimal point (46) is therefore blocked, so prices can be typed
    ''' only as whole numbers.
    ''' </summary>
    Private Sub txt_mny_alisfiyati_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_mny_alisfiyati.KeyPress
        vtb.altagecir(Me.txt_mny_satisfiyati, e)
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    Private Sub txt_mny_satisfiyati_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_mny_satisfiyati.KeyPress
        vtb.altagecir(Me.txt_int_kdv, e)
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    Private Sub txt_int_kdv_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_int_kdv.KeyPress
        vtb.altagecir(Me.txt_nva_barkod, e)
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged

        Try
            sql = ""
            Dim Str As String = "%"

            sql = "select stok_id,stokgrubu_id,stokgrubu,stokaltgrubu,barkod,ozelkod,stokkodu,stokadi,birim_id,birim,alisfiyati,satisfiyati,kdv,depoadi,depo_id,minumumseviye,raf,goz from view_stok where  stokadi like @ara or ozelkod like @ara or stokkodu like @ara or stokgrubu like @ara or ozellikler like @araicinde"

            Dim komut As New SqlCommand(sql, vtb.CreateConnection())
            komut.Parameters.AddWithValue("@ara", txtara.Text & Str)
            komut.Parameters.AddWithValue("@araicinde", Str & txtara.Text & Str)
            dt = New DataTable
            Dim adapter As New SqlDataAdapter(komut)
            adapter.Fill(dt)
            dgv_tbl_malzeme.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub txt_nva_ozelkod_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_ozelkod.KeyPress
        vtb.altagecir(Me.txt_nva_stokkodu, e)
    End Sub

    ''' <summary>
    ''' Loads the clicked item from view_stok and copies its columns into the entry fields. Errors,
    ''' such as a click with no current row, are ignored.
    ''' </summary>
    Private Sub dgv_tbl_malzeme_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_malzeme.CellClick
        Try
            id = dgv_tbl_malzeme.CurrentRow.Cells("stok_id").Value
            Dim sorgu As String = "select * from view_stok where stok_id=" & id
            dt = vtb.oku_tabloya(sorgu)
            dr = dt.Rows(0)

            For Each r As DataRow In dt.Rows

                txt_stok_id.Text = id
                txt_nva_barkod.Text = r("barkod").ToString
                txt_nva_stokkodu.Text = r("stokkodu").ToString
                txt_nva_stokadi.Text = r("stokadi").ToString
                txt_nva_ozelkod.Text = r("ozelkod").ToString
                ' The group is set before the sub-group. Setting it raises SelectedIndexChanged,
                ' which reloads the sub-group list for that group so that the sub-group value
                ' assigned next exists in the list.
                ddl_int_stokgrubu_id.SelectedValue = r("stokgrubu_id")
                ddl_int_stokaltgrubu_id.SelectedValue = r("stokaltgrubu_id")
                ddl_int_birim_id.SelectedValue = r("birim_id")
                ddl_int_depo_id.SelectedValue = r("depo_id")
                txt_nva_raf.Text = r("raf").ToString
                txt_nva_goz.Text = r("goz").ToString
                txt_int_minumumseviye.Text = r("minumumseviye").ToString
                txt_mny_alisfiyati.Text = r("alisfiyati").ToString
                txt_mny_satisfiyati.Text = r("satisfiyati").ToString
                txt_int_kdv.Text = r("kdv").ToString
                txt_nva_ozellikler.Text = r("ozellikler").ToString
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Updates the row whose id is in txt_stok_id, which a grid click fills in. If no row has been
    ''' loaded, CInt on the empty text throws and the message appears in lbluyari. Afterwards only
    ''' this grid is refreshed, not the other list form.
    ''' </summary>
    Private Sub btnguncelle_Click(sender As Object, e As EventArgs) Handles btnguncelle.Click
        Try
            If verikontrol() = True Then
                lbluyari.Text = ""

                Dim komut As New SqlCommand
                komut.Connection = vtb.CreateConnection()

                'Sorgu Satırı
                sql = ""

                sql = "update tbl_stok set barkod=@barkod,stokkodu=@stokkodu,stokadi=@stokadi,birim_id=@birim_id,ozelkod=@ozelkod,stokgrubu_id=@stokgrubu_id,stokaltgrubu_id=@stokaltgrubu_id,raf=@raf,goz=@goz,depo_id=@depo_id,minumumseviye=@minumumseviye,alisfiyati=@alisfiyati,satisfiyati=@satisfiyati,kdv=@kdv,ozellikler=@ozellikler where stok_id=" & CInt(txt_stok_id.Text).ToString & ""
                komut.CommandText = sql
                komut.Parameters.Add("@barkod", SqlDbType.NVarChar).Value = txt_nva_barkod.Text
                komut.Parameters.Add("@stokkodu", SqlDbType.NVarChar).Value = txt_nva_stokkodu.Text
                komut.Parameters.Add("@stokadi", SqlDbType.NVarChar).Value = txt_nva_stokadi.Text
                komut.Parameters.Add("@birim_id", SqlDbType.Int).Value = ddl_int_birim_id.SelectedValue
                komut.Parameters.Add("@ozelkod", SqlDbType.NVarChar).Value = txt_nva_ozelkod.Text
                komut.Parameters.Add("@stokgrubu_id", SqlDbType.Int).Value = ddl_int_stokgrubu_id.SelectedValue
                komut.Parameters.Add("@stokaltgrubu_id", SqlDbType.Int).Value = ddl_int_stokaltgrubu_id.SelectedValue
                komut.Parameters.Add("@raf", SqlDbType.NVarChar).Value = txt_nva_raf.Text
                komut.Parameters.Add("@goz", SqlDbType.NVarChar).Value = txt_nva_goz.Text
                komut.Parameters.Add("@depo_id", SqlDbType.Int).Value = ddl_int_depo_id.SelectedValue
                komut.Parameters.Add("@minumumseviye", SqlDbType.Int).Value = txt_int_minumumseviye.Text
                komut.Parameters.Add("@alisfiyati", SqlDbType.Money).Value = txt_mny_alisfiyati.Text
                komut.Parameters.Add("@satisfiyati", SqlDbType.Money).Value = txt_mny_satisfiyati.Text
                komut.Parameters.Add("@kdv", SqlDbType.Int).Value = txt_int_kdv.Text
                komut.Parameters.Add("@ozellikler", SqlDbType.NVarChar).Value = txt_nva_ozellikler.Text
                komut.Connection.Open()
                komut.ExecuteNonQuery()
                komut.Connection.Close()
                sorgula()

            End If
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Returns the SQL for the whole view. The current-row read comes first: with no selected row
    ''' it throws, the catch swallows the error, and the function returns Nothing, which
    ''' btnrapor_Click checks before querying.
    ''' </summary>
    Function sorgula1()



        Try
            id = dgv_tbl_malzeme.CurrentRow.Cells("stok_id").Value

            'Sorgu Satırı
            sql = ""

            sql += "set dateformat dmy select * from view_stok "

            Return sql

        Catch ex As Exception

        End Try


    End Function

    ''' <summary>
    ''' These buttons show other forms without waiting for them. This form's combos are filled only
    ''' on Load, so entries added there appear here only after the form is reopened.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmsbtstokgrubu.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmsbtbirim.Show()
    End Sub

    Private Sub btncarikartac_Click(sender As Object, e As EventArgs) Handles btncarikartac.Click
        frmtbldepo.Show()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        frmsbtstokaltgrubu.Show()
    End Sub

    ''' <summary>
    ''' Refills the sub-group combo with the entries for the chosen group id. Index -1 means no
    ''' selection, so nothing is loaded.
    ''' </summary>
    Private Sub ddl_int_stokgrubu_id_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddl_int_stokgrubu_id.SelectedIndexChanged

        Try
            If ddl_int_stokgrubu_id.SelectedIndex <> -1 Then
                ddl_deg = ddl_int_stokgrubu_id.SelectedValue
                opr1.combo_doldur(ddl_int_stokaltgrubu_id, operator1.combotip.stokaltgrubu, 0, ddl_deg)
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Fills a DataSet from the view and opens the FastReport designer with that data registered.
    ''' Errors, including a Nothing query when no row is selected, go to lbluyari.
    ''' </summary>
    Sub tasarla()

        Try
            Dim dataAdapter As New SqlDataAdapter(sorgula1(), vtb.CreateConnection())
            Dim dataSet As DataSet = New DataSet()
            dataAdapter.Fill(dataSet)

            Dim report1 As New Report()
            report1.RegisterData(dataSet)
            report1.Design(True)
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    Private Sub btntasarla_Click(sender As Object, e As EventArgs) Handles btntasarla.Click

        tasarla()
    End Sub

    ''' <summary>
    ''' Loads the label report template from a fixed path, binds it to all rows of the view and
    ''' shows the preview. This handler has no Try, so a missing template or a failed query raises
    ''' an unhandled exception.
    ''' </summary>
    Private Sub btnrapor_Click(sender As Object, e As EventArgs) Handles btnrapor.Click


        Dim sorgu = sorgula1()
        If sorgu Is Nothing Then Return
        Dim dataAdapter As New SqlDataAdapter(sorgu, vtb.CreateConnection())
        Dim dataSet As DataSet = New DataSet()
        dataAdapter.Fill(dataSet)

        Dim report1 As New Report()

        Dim filePath1 As String = "c:\data\raporlar\barkodlazer.frx"

        report1.Load(filePath1)
        report1.RegisterData(dataSet)
        report1.AutoFillDataSet = True
        report1.Show()
    End Sub
End Class
