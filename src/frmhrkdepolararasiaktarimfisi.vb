' Records warehouse-to-warehouse transfer slips. Each slip is a header row in tbl_fis, and each
' stock line on it is a pair of tbl_stokhareket rows: one with hareket_id 3 holding the outgoing
' warehouse and one with hareket_id 2 holding the incoming warehouse. State lives in the form's
' controls: txt_int_fis_id holds the saved slip id or -1 before the first save, and
' txt_int_stokhareket_id holds the line being edited or -1 for a new line. Adding a line validates
' input, saves the header to get an id, writes the row pair, saves the header again to store the
' recomputed total, and reloads the grid. Clicking a grid row loads that line and its slip back
' into the fields, and TextChanged handlers chain lookups so that setting an id refills the fields
' that depend on it.
Imports System.Data.SqlClient
Public Class frmhrkdepolararasiaktarimfisi
    ' define objects 
    Dim opr1 As New operator1()
    Dim vtb As New veritabani
    ''' <summary>
    ''' dt and dr are shared by most methods and overwritten by every query that uses them, so their
    ''' contents only hold right after the call that filled them.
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
    Dim birimfiyati As Integer
    Dim tutari As Integer
    Dim toplamtutar As Integer
    Dim sayac As Integer = 1
    Dim str As String = "%"
    Dim odemetarih As Date
    Dim fisid As Integer = -1
    Private _dBNull As Boolean

    ''' <summary>
    ''' The item argument is ignored; both accessors read and write _dBNull only. The IsDBNull check
    ''' in toplammiktarhesapla calls the library function, not this property.
    ''' </summary>
    Private Property DBNull(item As Object) As Boolean
        Get
            Return _dBNull
        End Get
        Set(value As Boolean)
            _dBNull = value
        End Set
    End Property

    'define functions
    Sub temizle()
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
        txt_int_miktar.Text = ""
        ddl_int_birim_id.Text = ""
        ddl_int_depocikis_id.Text = ""
        ddl_int_depogiris_id.Text = ""
        txt_nva_stokkodu.Focus()
    End Sub

    ''' <summary>
    ''' Saves the header. With fis_id -1 it inserts and reads back the new identity in the same
    ''' batch; otherwise it updates the existing row, including toplammiktar taken from the total
    ''' field. Errors are caught and shown in lbluyari, and fis_id keeps its old value.
    ''' </summary>
    Sub stokfiskaydet()
        Try
            If txt_int_fis_id.Text = -1 Then

                lbluyari.Text = ""
                Dim komut As New SqlCommand
                komut.Connection = vtb.CreateConnection()
                ' The insert leaves toplammiktar out; the total is written by the later update
                ' that btnstokekle_Click runs once the lines exist.
                komut.CommandText = "set dateformat dmy insert into tbl_fis(fisno,fistarihi,fissaati,depocikis_id,depogiris_id,aciklama,fisislemturu_id) values(@fisno,@fistarihi,@fissaati,@depocikis_id,@depogiris_id,@aciklama,@fisislemturu_id) select SCOPE_IDENTITY() "
                komut.Parameters.Add("@fisno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
                komut.Parameters.Add("@fistarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
                komut.Parameters.Add("@fissaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
                komut.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komut.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                komut.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                komut.Parameters.Add("@fisislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
                Using komut.Connection
                    komut.Connection.Open()
                    ' SCOPE_IDENTITY comes back as a decimal, so CInt converts it. Writing it to
                    ' the text box also raises txt_int_fis_id_TextChanged, which reloads the grid
                    ' for the new slip.
                    txt_int_fis_id.Text = CInt(komut.ExecuteScalar)
                    komut.Connection.Close()
                End Using
            Else
                lbluyari.Text = ""
                Dim komut As New SqlCommand
                komut.Connection = vtb.CreateConnection()
                komut.CommandText = "set dateformat dmy update tbl_fis set fisno=@fisno,fistarihi=@fistarihi,fissaati=@fissaati,depocikis_id=@depocikis_id,depogiris_id=@depogiris_id,aciklama=@aciklama,toplammiktar=@toplammiktar,fisislemturu_id=@fisislemturu_id where fis_id=@fis_id"
                komut.Parameters.Add("@fisno", SqlDbType.NVarChar).Value = txt_nva_fisno.Text
                komut.Parameters.Add("@fistarihi", SqlDbType.Date).Value = msk_dat_fistarihi.Text
                komut.Parameters.Add("@fissaati", SqlDbType.Time).Value = msk_dat_fissaati.Text
                komut.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komut.Parameters.Add("@depogiris_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                komut.Parameters.Add("@aciklama", SqlDbType.Text).Value = txt_nva_aciklama.Text
                ' The stored total is whatever the text box holds, so toplammiktarhesapla must
                ' have run before this update for the header to match the lines.
                komut.Parameters.Add("@toplammiktar", SqlDbType.Int).Value = txt_int_toplammiktar.Text
                komut.Parameters.Add("@fisislemturu_id", SqlDbType.Int).Value = ddl_int_fisislemturu_id.SelectedValue
                komut.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
                Using komut.Connection
                    komut.Connection.Open()
                    komut.ExecuteNonQuery()
                    komut.Connection.Close()
                End Using
            End If
        Catch hata As Exception
            lbluyari.Text = hata.Message()
        End Try
    End Sub
    ''' <summary>
    ''' Writes one stock line. A new line becomes two rows on the same slip, an outgoing row then an
    ''' incoming row with the same stock and quantity. An existing line updates the selected row and
    ''' its partner, then rewrites the warehouse on the slip's rows.
    ''' </summary>
    Sub stokfisdetayekle()
        Try

            If txt_int_stokhareket_id.Text = -1 Then
                Dim komut As New SqlCommand
                komut.Connection = vtb.CreateConnection()
                komut.CommandText = "insert into tbl_stokhareket(stok_id,depocikis_id,miktar,hareket_id,fis_id) values (@stok_id,@depocikis_id,@miktar,@hareket_id,@fis_id)"
                komut.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                komut.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komut.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                ' The hareket 3 row stores the outgoing warehouse in depocikis_id.
                komut.Parameters.Add("@hareket_id", SqlDbType.Int).Value = 3
                komut.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
                Using komut.Connection
                    komut.Connection.Open()
                    komut.ExecuteNonQuery()
                    komut.Connection.Close()
                End Using
                ' The total is recalculated after each insert. Both rows of a pair count, so one
                ' line with quantity 5 adds 10 to the total.
                txt_int_toplammiktar.Text = toplammiktarhesapla()

                Dim komut2 As New SqlCommand
                komut2.Connection = vtb.CreateConnection()
                komut2.CommandText = "insert into tbl_stokhareket(stok_id,depocikis_id,miktar,hareket_id,fis_id) values (@stok_id,@depocikis_id,@miktar,@hareket_id,@fis_id)"
                komut2.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                ' The incoming warehouse is also stored in the depocikis_id column; only
                ' hareket_id 2 tells this row apart from the outgoing one.
                komut2.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                komut2.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                komut2.Parameters.Add("@hareket_id", SqlDbType.Int).Value = 2
                komut2.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
                Using komut2.Connection
                    komut2.Connection.Open()
                    komut2.ExecuteNonQuery()
                    komut2.Connection.Close()
                End Using
                txt_int_toplammiktar.Text = toplammiktarhesapla()

            Else
                ' The edit branch takes the row ids from the grid's current row, not from
                ' txt_int_stokhareket_id, so that row must still be the one loaded by
                ' listebilgileriniaktar.
                Dim stokhareket_id As Integer = dgv_tbl_malzemehareketdetay.CurrentRow.Cells("stokhareket_id").Value
                Dim hareket_id As Integer = dgv_tbl_malzemehareketdetay.CurrentRow.Cells("hareket_id").Value
                'tbl stok hareket kayıt güncelleme
                lbluyari.Text = ""
                lbluyari.Text = ""
                Dim komut As New SqlCommand
                komut.Connection = vtb.CreateConnection()
                komut.CommandText = "set dateformat dmy update tbl_stokhareket set stok_id=@stok_id,miktar=@miktar where stokhareket_id=" + stokhareket_id.ToString
                komut.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                komut.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                Using komut.Connection
                    komut.Connection.Open()
                    komut.ExecuteNonQuery()
                    komut.Connection.Close()
                End Using
                txt_int_toplammiktar.Text = toplammiktarhesapla()

                Dim komut1 As New SqlCommand
                ' The partner row is found so that stock and quantity stay the same on both halves
                ' of the line.
                stokhareket_id = eshareket(stokhareket_id, hareket_id)

                komut1.Connection = vtb.CreateConnection()
                komut1.CommandText = "set dateformat dmy update tbl_stokhareket set stok_id=@stok_id,miktar=@miktar where stokhareket_id=" + stokhareket_id.ToString
                komut1.Parameters.Add("@stok_id", SqlDbType.Int).Value = txt_int_stok_id.Text
                komut1.Parameters.Add("@miktar", SqlDbType.Int).Value = txt_int_miktar.Text
                Using komut1.Connection
                    komut1.Connection.Open()
                    komut1.ExecuteNonQuery()
                    komut1.Connection.Close()
                End Using
                txt_int_toplammiktar.Text = toplammiktarhesapla()

                Dim komut2 As New SqlCommand
                komut2.Connection = vtb.CreateConnection()
                ' These two updates select rows only by hareket_id and fis_id, so a warehouse
                ' change on the header applies to every line of the slip, not only the edited one.
                komut2.CommandText = "set dateformat dmy update tbl_stokhareket set depocikis_id=@depocikis_id where hareket_id=3 and fis_id=@fis_id"
                komut2.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depocikis_id.SelectedValue
                komut2.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
                Using komut2.Connection
                    komut2.Connection.Open()
                    komut2.ExecuteNonQuery()
                    komut2.Connection.Close()
                End Using

                Dim komut3 As New SqlCommand
                komut3.Connection = vtb.CreateConnection()
                komut3.CommandText = "set dateformat dmy update tbl_stokhareket set depocikis_id=@depocikis_id where hareket_id=2 and fis_id=@fis_id"
                komut3.Parameters.Add("@depocikis_id", SqlDbType.Int).Value = ddl_int_depogiris_id.SelectedValue
                komut3.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
                Using komut3.Connection
                    komut3.Connection.Open()
                    komut3.ExecuteNonQuery()
                    komut3.Connection.Close()
                End Using

            End If
        Catch hata As Exception
            lbluyari.Text = hata.Message().ToString
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the grid's current line and then its partner. The partner is looked up after the
    ''' first delete; eshareket searches by id order and hareket_id, so the deleted row does not
    ''' need to still exist.
    ''' </summary>
    Sub stokfisdetaycikar()

        Try
            Dim stokhareket_id As Integer = dgv_tbl_malzemehareketdetay.CurrentRow.Cells("stokhareket_id").Value
            Dim hareket_id As Integer = dgv_tbl_malzemehareketdetay.CurrentRow.Cells("hareket_id").Value
            lbluyari.Text = ""

            Dim komut4 As New SqlCommand
            komut4.Connection = vtb.CreateConnection()
            komut4.CommandText = "delete from tbl_stokhareket where stokhareket_id=@stokhareket_id"
            komut4.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = stokhareket_id
            Using komut4.Connection
                komut4.Connection.Open()
                komut4.ExecuteNonQuery()
                komut4.Connection.Close()
            End Using
            ' The second delete removes the line's partner row.
            stokhareket_id = eshareket(stokhareket_id, hareket_id)
            Dim komut5 As New SqlCommand
            komut5.Connection = vtb.CreateConnection()
            komut5.CommandText = "delete from tbl_stokhareket where stokhareket_id=@stokhareket_id"
            komut5.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = stokhareket_id
            Using komut5.Connection
                komut5.Connection.Open()
                komut5.ExecuteNonQuery()
                komut5.Connection.Close()
            End Using

        Catch hata As Exception
            lbluyari.Text = hata.Message

        End Try
    End Sub
    ''' <summary>
    ''' The partner row of a line on this slip. stokfisdetayekle inserts the hareket 3 row and then
    ''' its hareket 2 partner, so the partner is the slip's next hareket 2 row, or for a hareket 2
    ''' row the slip's previous hareket 3 row. Example: a row 57 with hareket 3 pairs with 58, or
    ''' with 59 when another user wrote 58 in between. Any other hareket keeps its own id.
    ''' </summary>
    Function eshareket(stokhareket_id As Integer, hareket_id As Integer) As Integer
        Dim komut As New SqlCommand
        komut.Connection = vtb.CreateConnection()
        If hareket_id = 3 Then
            komut.CommandText = "select min(stokhareket_id) from tbl_stokhareket where hareket_id=2 and fis_id=@fis_id and stokhareket_id>@stokhareket_id"
        ElseIf hareket_id = 2 Then
            komut.CommandText = "select max(stokhareket_id) from tbl_stokhareket where hareket_id=3 and fis_id=@fis_id and stokhareket_id<@stokhareket_id"
        Else
            Return stokhareket_id
        End If
        komut.Parameters.Add("@fis_id", SqlDbType.Int).Value = txt_int_fis_id.Text
        komut.Parameters.Add("@stokhareket_id", SqlDbType.Int).Value = stokhareket_id
        Using komut.Connection
            komut.Connection.Open()
            ' If there is no partner, MIN or MAX returns NULL and CInt throws; the callers' Catch
            ' blocks then show the message in lbluyari.
            Return CInt(komut.ExecuteScalar)
        End Using
    End Function
    ''' <summary>
    ''' Reloads the grid with the slip's rows that have no fatura_id. The 1=1 term lets ek always be
    ''' appended starting with "and".
    ''' </summary>
    Sub stokfisdetaygöster()
        Try
            lbluyari.Text = ""
            Dim ek As String = ""
            ek = ek + " and fis_id=" + CInt(txt_int_fis_id.Text).ToString
            Dim sql As String = "select stokhareket_id,fis_id,stok_id,birim_id,stokkodu,stokadi,depocikis,hareket,hareket_id,miktar,birim from view_stokhareket" &
                                    " where 1=1 and fatura_id is NULL " + ek
            dgv_tbl_malzemehareketdetay.DataSource = vtb.oku_tabloya(sql)

        Catch hata As Exception
            lbluyari.Text = hata.Message
        End Try
    End Sub
    ''' <summary>
    ''' Loads the clicked line into the line fields and its slip into the header fields. Setting
    ''' txt_int_stok_id and txt_int_fis_id raises their TextChanged handlers, which refill the stock
    ''' fields and reload the grid. Any error, such as an empty result at Rows(0), is caught with no
    ''' message, and the fields may be left partly filled.
    ''' </summary>
    Sub listebilgileriniaktar()
        Try
            Dim stokhareket_id As Integer
            stokhareket_id = dgv_tbl_malzemehareketdetay.CurrentRow.Cells("stokhareket_id").Value
            Dim sql As String = "select * from view_stokhareket where stokhareket_id=" & stokhareket_id
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each satir As DataRow In dt.Rows
                txt_int_stokhareket_id.Text = satir("stokhareket_id").ToString
                txt_int_stok_id.Text = satir("stok_id").ToString
                ddl_int_hareket_id.SelectedValue = satir("hareket_id")
                txt_nva_stokkodu.Text = satir("stokkodu")
                txt_nva_stokadi.Text = satir("stokadi")
                ddl_int_birim_id.SelectedValue = satir("birim_id")
                txt_int_miktar.Text = satir("miktar")
            Next
            ' dr still holds the line row here, so its fis_id selects the header. dt and dr are
            ' then reused for the header.
            sql = "select * from view_fis where fis_id=" + dr("fis_id").ToString
            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            For Each satir As DataRow In dt.Rows
                txt_int_fis_id.Text = dr("fis_id")
                ddl_int_fisislemturu_id.SelectedValue = dr("fisislemturu_id")
                txt_nva_fisno.Text = dr("fisno")
                msk_dat_fistarihi.Text = dr("fistarihi")
                vtb.tarihduzelt(msk_dat_fistarihi)
                msk_dat_fissaati.Text = dr("fissaati").ToString
                txt_nva_aciklama.Text = dr("aciklama")
                txt_int_toplammiktar.Text = dr("toplammiktar")
            Next

        Catch hata As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Both warehouse lists are filled from the same source, so any warehouse can be chosen as
    ''' either end of the transfer.
    ''' </summary>
    Sub combodoldur()
        'veri tabanında yapacağımız değişikliklerde ilk olarak dropdownliste değerleri doldururuz. 
        opr1.combo_doldur(ddl_int_birim_id, operator1.combotip.birim, 0, 0)
        opr1.combo_doldur(ddl_int_depogiris_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_depocikis_id, operator1.combotip.Warehouse, 0, 0)
        opr1.combo_doldur(ddl_int_fisislemturu_id, operator1.combotip.fisislemturu, 0, 0)
        opr1.combo_doldur(ddl_int_hareket_id, operator1.combotip.hareket, 0, 0)
    End Sub

    ''' <summary>
    ''' Returns one more than the highest numeric fisno among slips with fisislemturu_id 5, or 1
    ''' when there are none; for example, a maximum of 41 gives 42. The CONVERT in SQL needs every
    ''' such fisno to be numeric, or else the query fails and the message goes to lbluyari.
    ''' </summary>
    Public Function fisnoolustur()
        Dim r As Integer = 0
        Dim regfaturano As String
        Try
            regfaturano = "select MAX(CONVERT(int,fisno)) AS fisno from tbl_fis where fisislemturu_id=5"
            dt = vtb.oku_tabloya(regfaturano)
            dr = dt.Rows(0)
            ' MAX over no rows yields a single NULL row, which ToString turns into an empty
            ' string.
            If String.IsNullOrEmpty(dr("fisno").ToString) Then
                r = r + 1
            Else
                For Each satir As DataRow In dt.Rows
                    r = CInt(satir("fisno")) + 1
                Next
            End If
            Return r

        Catch hata As Exception
            lbluyari.Text = hata.Message.ToString
        End Try
    End Function
    ''' <summary>
    ''' Sums miktar over every row of the current slip, incoming and outgoing alike. There is no Try
    ''' here, so a non-numeric fis_id text makes CInt throw to the caller.
    ''' </summary>
    Public Function toplammiktarhesapla()
        sql = "SELECT SUM(miktar) AS ToplamMiktar " +
            " FROM tbl_stokhareket" +
            " WHERE fis_id=" + CInt(txt_int_fis_id.Text).ToString
        dt = vtb.oku_tabloya(sql)
        dr = dt.Rows(0)
        Dim toplammiktar As Integer
        ' When the slip has no rows, SUM returns NULL and 0 is returned.
        If IsDBNull(dr("ToplamMiktar")) Then
            toplammiktar = 0
        Else
            For Each dr In dt.Rows
                toplammiktar = dr("ToplamMiktar")
            Next
        End If
        Return toplammiktar
    End Function

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        temizle()
        lbluyari.Text = ""
    End Sub

    ''' <summary>
    ''' Checks the required fields in order and shows a message for the first one that is missing;
    ''' only when all pass does it return True. The date test compares with the blank masked date
    ''' text, and a combo whose SelectedValue is 0 counts as not chosen.
    ''' </summary>
    Public Function verikontrol()
        lbluyari.Text = ""
        Dim kontrol As Boolean = False
        Dim uyari As String = ""
        If msk_dat_fistarihi.Text = "  .  ." Then
            MessageBox.Show("Fiş Tarihini Seçiniz")
        ElseIf txt_nva_fisno.Text = "" Then
            MessageBox.Show("Fiş Noyu giriniz")
        ElseIf ddl_int_depocikis_id.SelectedValue = 0 Then
            MessageBox.Show("Depo Çıkışı seçiniz")
        ElseIf ddl_int_depogiris_id.SelectedValue = 0 Then
            MessageBox.Show("Depo Girişi seçiniz")
        ElseIf txt_int_stok_id.Text = "" Then
            MessageBox.Show("Stok Seçiniz")
        ElseIf txt_int_miktar.Text = "" Then
            MessageBox.Show("Miktarı giriniz")
        Else
            If ddl_int_depogiris_id.Text <> "" And
                ddl_int_depocikis_id.Text <> "" And
                 txt_int_stok_id.Text <> "" And
                txt_int_miktar.Text <> "" Then

                kontrol = True
                Return kontrol
            End If
        End If
    End Function
    ''' <summary>
    ''' Runs the full add sequence. The header is saved first so the lines have a fis_id. After the
    ''' line pair is written, the line id is reset so the next add inserts, and the header is saved
    ''' again, now as an update, to store the new total. Then this grid and the list form are
    ''' refreshed.
    ''' </summary>
    Private Sub btnstokekle_Click(sender As Object, e As EventArgs) Handles btnstokekle.Click


        If verikontrol() = True Then

            Call stokfiskaydet()
            ' If the header insert failed, fis_id is still -1 and nothing more runs.
            If txt_int_fis_id.Text = -1 Then Exit Sub
            Call stokfisdetayekle()
            ' stokfisdetayekle reports errors only through lbluyari. A non-empty label means the
            ' line was not fully written, and the header is not saved again.
            If lbluyari.Text <> "" Then Exit Sub
            txt_int_stokhareket_id.Text = -1
            stokfiskaydet()

            stokfisdetaygöster()
            frmlstdepofisliste.baslikgoster()

        End If
    End Sub

    ''' <summary>
    ''' Removes the selected pair, recomputes the total and stores it through a header update, and
    ''' then refreshes both views.
    ''' </summary>
    Private Sub btnstokcikar_Click(sender As Object, e As EventArgs) Handles btnstokcikar.Click

        Call stokfisdetaycikar()
        txt_int_toplammiktar.Text = toplammiktarhesapla()
        txt_int_stokhareket_id.Text = -1
        stokfiskaydet()
        stokfisdetaygöster()
        frmlstdepofisliste.baslikgoster()

    End Sub

    Private Sub frmstokgiris_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        combodoldur()
        Try
            lbluyari.Text = ""


        Catch hata As Exception
            lbluyari.Text = hata.Message.ToString
        End Try
    End Sub

    Private Sub dgv_tbl_malzemehareketdetay_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_malzemehareketdetay.CellClick
        listebilgileriniaktar()
    End Sub

    ''' <summary>
    ''' Opens the stock list form with secim set to stokdepo and clears the line fields. The line id
    ''' becomes -1 and the quantity defaults to 1, so the next add creates a new pair.
    ''' </summary>
    Private Sub btnmalzemekartiac_Click(sender As Object, e As EventArgs) Handles btnmalzemekartiac.Click
        frmlststokgirisliste.secim.Text = "stokdepo"
        frmlststokgirisliste.Show()
        txt_int_stok_id.Text = ""
        txt_int_stokhareket_id.Text = -1
        txt_int_stok_id.Text = ""
        txt_nva_barkod.Text = ""
        txt_nva_stokkodu.Text = ""
        txt_nva_stokadi.Text = ""
        txt_int_miktar.Text = 1
        ddl_int_birim_id.SelectedValue = 0
    End Sub

    Private Sub btnfaturatarihsec_Click(sender As Object, e As EventArgs) Handles btnfaturatarihsec.Click
        ' secim tells the shared date form which field it is picking for; ShowDialog blocks until
        ' that form closes.
        frmtarihsaat.secim.Text = "stokdepofistarihi"
        frmtarihsaat.ShowDialog()
    End Sub

    Private Sub btnfaturaolustur_Click(sender As Object, e As EventArgs) Handles btnfaturaolustur.Click
        txt_nva_fisno.Text = fisnoolustur()
    End Sub

    ''' <summary>
    ''' Uses the barcode text as a stok_id and looks it up in view_stok. A match writes
    ''' txt_int_stok_id, whose own handler fills the other stock fields. Non-numeric text or no
    ''' match throws, the exception is ignored, and the fields stay as they were.
    ''' </summary>
    Private Sub txt_nva_barkod_TextChanged(sender As Object, e As EventArgs) Handles txt_nva_barkod.TextChanged
        Try


            Dim sql As String = "select * from view_stok where stok_id=" + CInt(txt_nva_barkod.Text).ToString

            dt = vtb.oku_tabloya(sql)

            dr = dt.Rows(0)
            If dr("stok_id") IsNot Nothing Then
                For Each dr In dt.Rows
                    txt_int_stok_id.Text = dr("stok_id")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid whenever the slip id changes, including after the first save and after
    ''' temizle sets it to -1. Unlike stokfisdetaygöster, this query has no fatura_id filter.
    ''' </summary>
    Private Sub txt_int_fis_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_fis_id.TextChanged
        Try
            Dim sql2 As String = "select  stokhareket_id,fis_id,stok_id,birim_id,stokkodu,stokadi,depocikis,hareket,hareket_id,miktar,birim from view_stokhareket" &
                                " where fis_id=" + CInt(txt_int_fis_id.Text).ToString
            Dim dt2 As DataTable
            dt2 = vtb.oku_tabloya(sql2)
            dgv_tbl_malzemehareketdetay.DataSource = dt2
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills barcode, code, name and unit from view_stok for the entered stok_id. Errors, such as
    ''' empty or non-numeric text or no matching row, are ignored.
    ''' </summary>
    Private Sub txt_int_stok_id_TextChanged(sender As Object, e As EventArgs) Handles txt_int_stok_id.TextChanged
        Try
            Dim sql As String = "select * from view_stok where stok_id=" + CInt(txt_int_stok_id.Text).ToString

            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If dr("stok_id") IsNot Nothing Then
                For Each dr In dt.Rows
                    txt_nva_barkod.Text = dr("barkod")
                    txt_nva_stokkodu.Text = dr("stokkodu")
                    txt_nva_stokadi.Text = dr("stokadi")
                    ddl_int_birim_id.SelectedValue = dr("birim_id")
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes and shows the slip list, then closes this form.
    ''' </summary>
    Private Sub btnfisliste_Click(sender As Object, e As EventArgs) Handles btnfisliste.Click
        frmlstdepofisliste.baslikgoster()
        frmlstdepofisliste.Show()

        Me.Close()
    End Sub
End Class
