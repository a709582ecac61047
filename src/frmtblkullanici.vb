Imports System.Data.SqlClient

''' <summary>
''' Windows form for maintaining user records: it inserts, updates and deletes rows in tbl_kullanici
''' with parameterized commands and lists them from view_kullanici in a grid. On load it fills the
''' authority combo, runs the query and resets the inputs. A grid click copies the chosen row into
''' the text boxes, which save and update then read back. After every write, yeni resets the panel,
''' sorgula reloads the grid and frmlstcariliste.caridoldur refreshes that form's list. The sql, dt
''' and dr fields are shared scratch state that each query overwrites.
''' </summary>
Public Class frmtblkullanici
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    Dim dr As DataRow
    Dim vtb As New veritabani
    ''' <summary>
    ''' Latest result table; the grid's DataSource is pointed at it by sorgula, the quick search and
    ''' the row click.
    ''' </summary>
    Dim dt As DataTable
    Dim uyari, sql, sr As String
    ''' <summary>
    ''' Resets the input panel through opr1 with "temizle", kullanici_id and the panel, puts the
    ''' authority combo back to value 0 and moves focus to the code box.
    ''' </summary>
    Sub yeni()
        opr1.komut_calistir("temizle", 0, "kullanici_id", "", "", pnl_tbl_kullanici)
        Me.ddl_int_yetki_id.SelectedValue = 0
        txt_nva_kod.Focus()
    End Sub
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        Call yeni()
    End Sub
    Private Sub btnkaydet_Click(sender As Object, e As EventArgs) Handles btnkaydet.Click
        Try
            ' Cleared first so a message from an earlier failure does not remain; any exception
            ' below writes its text here.
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = "insert into tbl_kullanici(kod,ad,soyad,sifre,yetki_id,telefon,email,adres)" &
            " values(@kod,@ad,@soyad,@sifre,@yetki_id,@telefon,@email,@adres)"
            cmd.Parameters.Add("@kod", SqlDbType.NVarChar).Value = txt_nva_kod.Text
            cmd.Parameters.Add("@ad", SqlDbType.NVarChar).Value = txt_nva_ad.Text
            cmd.Parameters.Add("@soyad", SqlDbType.NVarChar).Value = txt_nva_soyad.Text
            cmd.Parameters.Add("@sifre", SqlDbType.NVarChar).Value = txt_nva_sifre.Text
            cmd.Parameters.Add("@yetki_id", SqlDbType.Int).Value = ddl_int_yetki_id.SelectedValue
            cmd.Parameters.Add("@telefon", SqlDbType.NVarChar).Value = txt_nva_telefon.Text
            cmd.Parameters.Add("@email", SqlDbType.NVarChar).Value = txt_nva_email.Text
            cmd.Parameters.Add("@adres", SqlDbType.NVarChar).Value = txt_nva_adres.Text

            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            ' Follow-up after a successful write: reset the inputs, reload the grid, then refresh
            ' the other form's list.
            Call yeni()
            Call sorgula()
            frmlstcariliste.caridoldur()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Builds a filter from whichever of the kod, ad and soyad boxes are non-empty, each as a
    ''' prefix LIKE. Single quotes are doubled so typed text stays inside one literal.
    ''' </summary>
    Sub sorgula()
        Try
            sql = ""
            Dim c As Char
            c = "%"
            If txt_nva_kod.Text = "" Then

            Else
                ' Example: kod "AB" and soyad "O'N" give " and kod like 'AB%' and soyad like
                ' 'O''N%'".
                sql = sql + " and kod like '" + txt_nva_kod.Text.Replace("'", "''") + c + "'"
            End If
            If txt_nva_ad.Text = "" Then

            Else
                sql = sql + " and ad like '" + txt_nva_ad.Text.Replace("'", "''") + c + "'"
            End If
            If txt_nva_soyad.Text = "" Then

            Else
                sql = sql + " and soyad like '" + txt_nva_soyad.Text.Replace("'", "''") + c + "'"
            End If

            ' "where 1=1" lets every condition start with " and", so no filters returns all rows;
            ' the vbTab is only whitespace.
            sql = "select *" & vbTab & " from view_kullanici where 1=1" + sql
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_carikart.DataSource = dt

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    Private Sub frmcari_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' The combo is filled before yeni runs so that setting its value to 0 and later row
            ' clicks have items to match. Errors on load are swallowed so the form still opens.
            opr1.combo_doldur(Me.ddl_int_yetki_id, operator1.combotip.Authority, 0, 0)
            Call sorgula()
            Call yeni()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnara_Click(sender As Object, e As EventArgs) Handles btnara.Click
        Try
            ' The query runs before yeni so it reads the filter boxes as the user typed them.
            Call sorgula()
            Call yeni()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnsil_Click(sender As Object, e As EventArgs) Handles btnsil.Click
        ' With no selected row there is no key to delete, so nothing happens.
        If dgv_tbl_carikart.CurrentRow Is Nothing Then Exit Sub
        Try
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = "delete from tbl_kullanici where kullanici_id=@kullanici_id"
            ' The key comes from the grid's selected row, not from the id text box.
            cmd.Parameters.Add("@kullanici_id", SqlDbType.Int).Value = dgv_tbl_carikart.CurrentRow.Cells.Item("kullanici_id").Value
            cmd.Connection.Open()
            ' The inner Finally closes the connection even when the delete fails; the outer Catch
            ' then shows the message.
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            Call yeni()
            Call sorgula()
            frmlstcariliste.caridoldur()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub btnguncelle_Click(sender As Object, e As EventArgs) Handles btnguncelle.Click
        Try
            lbluyari.Text = ""
            Dim cmd As New SqlCommand
            cmd.Connection = vtb.CreateConnection()
            cmd.CommandText = "update tbl_kullanici set kod=@kod,ad=@ad,soyad=@soyad,sifre=@sifre,yetki_id=@yetki_id,telefon=@telefon,email=@email,adres=@adres" &
            " where kullanici_id=@kullanici_id"
            cmd.Parameters.Add("@kod", SqlDbType.NVarChar).Value = txt_nva_kod.Text
            cmd.Parameters.Add("@ad", SqlDbType.NVarChar).Value = txt_nva_ad.Text
            cmd.Parameters.Add("@soyad", SqlDbType.NVarChar).Value = txt_nva_soyad.Text
            cmd.Parameters.Add("@sifre", SqlDbType.NVarChar).Value = txt_nva_sifre.Text
            cmd.Parameters.Add("@yetki_id", SqlDbType.Int).Value = ddl_int_yetki_id.SelectedValue
            cmd.Parameters.Add("@telefon", SqlDbType.NVarChar).Value = txt_nva_telefon.Text
            cmd.Parameters.Add("@email", SqlDbType.NVarChar).Value = txt_nva_email.Text
            cmd.Parameters.Add("@adres", SqlDbType.NVarChar).Value = txt_nva_adres.Text
            ' The id box is filled by a row click; its text is converted to Int when the command
            ' runs, so an empty box raises an error that appears in lbluyari.
            cmd.Parameters.Add("@kullanici_id", SqlDbType.Int).Value = txt_int_kullanici_id.Text
            cmd.Connection.Open()
            cmd.ExecuteNonQuery()
            cmd.Connection.Close()
            Call yeni()
            Call sorgula()
            frmlstcariliste.caridoldur()
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every keystroke, matching the text as a prefix of kod or of ad; "ka" gives kod like
    ''' 'ka%' or ad like 'ka%', and an empty box gives '%' alone.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try
            sql = ""
            Dim c As String = "%"
            Dim aranan As String = txtara.Text.Replace("'", "''")
            sql = "select * from view_kullanici where kod like '" + aranan + c + "' or ad like '" + aranan + c + "' "
            dt = vtb.oku_tabloya(sql)

            dgv_tbl_carikart.DataSource = dt

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    Private Sub dgv_tbl_carikart_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_carikart.CellClick
        Try
            Dim kullaniciid As Integer

            kullaniciid = dgv_tbl_carikart.CurrentRow.Cells.Item("kullanici_id").Value

            Dim sql_carigonder As String
            sql_carigonder = "select * from view_kullanici where kullanici_id=" & kullaniciid

            dt = vtb.oku_tabloya(sql_carigonder)
            ' Throws when the view returns no row; the empty Catch then leaves the boxes
            ' unchanged.
            dr = dt.Rows(0)
            ' The id is the view's key here, so this loop normally runs once; with several rows
            ' the last one's values stay in the boxes.
            For Each satir As DataRow In dt.Rows
                Me.txt_int_kullanici_id.Text = satir("kullanici_id").ToString
                Me.txt_nva_kod.Text = satir("kod").ToString 'dr item ile alan adı alınarak doldurma
                Me.txt_nva_ad.Text = satir("ad").ToString
                Me.txt_nva_soyad.Text = satir("soyad").ToString
                Me.txt_nva_telefon.Text = satir("telefon").ToString
                Me.txt_nva_sifre.Text = satir("sifre").ToString
                Me.txt_nva_adres.Text = satir("adres").ToString
                Me.txt_nva_email.Text = satir("email").ToString
                ' Only works if the combo holds this yetki_id among the values loaded at startup.
                ddl_int_yetki_id.SelectedValue = satir("yetki_id")
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
