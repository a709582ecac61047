Imports System.Management
Imports System.Data.SqlClient


Public Class frmtblgiris
    ''' <summary>
    ''' Shared by both buttons: the dt/dr and dt2/dr2 pairs and sql are overwritten on each click,
    ''' so none of them carries state between handlers.
    ''' </summary>
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    Dim dr As DataRow
    Dim dr2 As DataRow
    Dim vtb As New veritabani
    Dim dt As DataTable
    Dim dt2 As DataTable
    Dim uyari, sql, sr As String

    Private Sub txt_nva_sifre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_sifre.KeyPress

        vtb.altagecir(btngiris, e)

    End Sub

    Private Sub txt_nva_kod_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nva_kod.KeyPress
        vtb.altagecir(txt_nva_sifre, e)
    End Sub

    ''' <summary>
    ''' The login runs two passes over the same result rows. The first needs only matching
    ''' credentials. The second also needs lbllisansuyari to read "lisanslı", which only the Load
    ''' handler or btnlisansla_Click set. Either pass can show onmuhasebe.
    ''' </summary>
    Private Sub btngiris_Click(sender As Object, e As EventArgs) Handles btngiris.Click
        ' The user menu is hidden before the lookup, so it is visible only when a matched row in
        ' this click has yetki_id 3.
        onmuhasebe.KullanıcıToolStripMenuItem.Visible = False
        'kritik sorgu
        sql = "select * from view_kullanici where kod='" & txt_nva_kod.Text.Replace("'", "''") & "' and sifre='" & txt_nva_sifre.Text.Replace("'", "''") & "'"
        ' Single quotes in both inputs are doubled, so a quote in a code or password stays inside
        ' the SQL string literal.
        dt = vtb.oku_tabloya(sql)
        If dt.Rows.Count > 0 Then
            dr = dt.Rows(0)
            For Each dr In dt.Rows
                ' Each returned row is checked again against the typed text, and a row counts only
                ' when both kod and sifre equal the entered values.
                If txt_nva_kod.Text = dr.Item("kod") And txt_nva_sifre.Text = dr.Item("sifre") Then

                    onmuhasebe.Show()
                    ' Only yetki_id 3 reveals KullanıcıToolStripMenuItem. Other values leave the
                    ' menu hidden, as it was set above.
                    If dr.Item("yetki_id") = 3 Then
                        onmuhasebe.KullanıcıToolStripMenuItem.Visible = True
                    End If

                End If

            Next

        Else

            ' An empty result sets the warning and leaves onmuhasebe untouched.
            lbluyari.Text = "Bilgileri kontrol ediniz!"
        End If

        If dt.Rows.Count > 0 Then
            dr = dt.Rows(0)
            For Each dr In dt.Rows
                ' The same row check as the first pass, with the license label as an extra
                ' condition.
                If txt_nva_kod.Text = dr.Item("kod") And txt_nva_sifre.Text = dr.Item("sifre") And lbllisansuyari.Text = "lisanslı" Then

                    onmuhasebe.Show()
                    If dr.Item("yetki_id") = 3 Then
                        onmuhasebe.KullanıcıToolStripMenuItem.Visible = True
                    End If

                End If

            Next

        Else

            lbluyari.Text = "Bilgileri kontrol ediniz!"
        End If

    End Sub

    ''' <summary>
    ''' Reads this machine's processor ID, then looks for a tbl_lisans row with both the entered
    ''' license number and that ID. When none exists, it writes the ID into the license row and
    ''' checks again.
    ''' </summary>
    Private Sub btnlisansla_Click(sender As Object, e As EventArgs) Handles btnlisansla.Click

        Dim ProcessorId As String = ""
        'cpu no
        Dim queryCollection As ManagementObjectCollection
        Dim searcher As New ManagementObjectSearcher("Select * FROM WIN32_Processor")
        queryCollection = searcher.Get()
        ' With several processor objects, the loop keeps the ID of the last one.
        For Each m As ManagementObject In queryCollection
            ProcessorId = m("ProcessorId").ToString()
        Next
        'cpu noyu textbox atıyo
        txtcpuno.Text = ProcessorId
        'uyarı yazı şimdi yoksa boş olacak
        lbluyari.Text = ""

        'lisans no textbox ve cpuno textboxtan gelecek ve ikiside ise veritabanından gelecek 1.sqlcode
        sql = "select * from tbl_lisans where lisans='" & txtlisansno.Text.Replace("'", "''") & "' and cpuno='" & txtcpuno.Text.Replace("'", "''") & "'"
        dt = vtb.oku_tabloya1(sql)

        ' A row already pairing this license with this processor gives the "already taken" message
        ' instead of a new update.
        If dt.Rows.Count > 0 Then
            dr = dt.Rows(0)
            For Each dr In dt.Rows
                If txtlisansno.Text = dr.Item("lisans") And txtcpuno.Text = dr.Item("cpuno") Then

                    lbllisansuyari.Text = "Bu Lisans kodu alınmış"
                Else

                    ' Binds this processor ID to the entered license and sets durum to "E", using
                    ' parameters instead of string concatenation.
                    Dim sqlkomut4 As New SqlCommand  'update lisans olduğunu gösteriyor
                    sqlkomut4.Connection = vtb.CreateSecondConnection()
                    sqlkomut4.CommandText = "UPDATE  tbl_lisans SET cpuno=@cpuno,durum=@durum" & _
                                             " where lisans=@lisans"
                    sqlkomut4.Parameters.Add("@cpuno", SqlDbType.NVarChar).Value = txtcpuno.Text
                    sqlkomut4.Parameters.Add("@durum", SqlDbType.NVarChar).Value = "E"
                    sqlkomut4.Parameters.Add("@lisans", SqlDbType.NVarChar).Value = txtlisansno.Text

                    sqlkomut4.Connection.Open()
                    sqlkomut4.ExecuteNonQuery()
                    sqlkomut4.Connection.Close()

                    sql = "select * from tbl_lisans where lisans='" & txtlisansno.Text.Replace("'", "''") & "' and cpuno='" & txtcpuno.Text.Replace("'", "''") & "'"
                    dt2 = vtb.oku_tabloya1(sql)

                    If dt2.Rows.Count > 0 Then
                        dr2 = dt2.Rows(0)
                        For Each dr2 In dt.Rows
                            If txtlisansno.Text = dr2.Item("lisans") And txtcpuno.Text = dr2.Item("cpuno") Then

                                lbllisansuyari.Text = "lisanslı"
                            End If
                        Next
                    End If
                End If
            Next
        Else

            ' No row pairs this license and processor, so the license row is claimed for this
            ' machine. If no row has that lisans value, the UPDATE changes nothing and the query
            ' below returns no rows.
            Dim sqlkomut3 As New SqlCommand  'update lisans olduğunu gösteriyor
            sqlkomut3.Connection = vtb.CreateSecondConnection()
            sqlkomut3.CommandText = "UPDATE  tbl_lisans SET cpuno=@cpuno,durum=@durum" & _
                                     " where lisans=@lisans"
            sqlkomut3.Parameters.Add("@cpuno", SqlDbType.NVarChar).Value = txtcpuno.Text
            sqlkomut3.Parameters.Add("@durum", SqlDbType.NVarChar).Value = "E"
            sqlkomut3.Parameters.Add("@lisans", SqlDbType.NVarChar).Value = txtlisansno.Text

            sqlkomut3.Connection.Open()
            sqlkomut3.ExecuteNonQuery()
            sqlkomut3.Connection.Close()

            'cpuno txtbox ve veritabanından gelecek 2.sqlcode
            sql = "select * from tbl_lisans where lisans='" & txtlisansno.Text.Replace("'", "''") & "' and cpuno='" & txtcpuno.Text.Replace("'", "''") & "'"
            ' The query is repeated after the write so that the label changes only when tbl_lisans
            ' now holds the pair.
            dt2 = vtb.oku_tabloya1(sql)
            If dt2.Rows.Count > 0 Then
                dr2 = dt2.Rows(0)
                For Each dr2 In dt2.Rows
                    If txtlisansno.Text = dr2.Item("lisans") And txtcpuno.Text = dr2.Item("cpuno") Then

                        ' This is the label text that the second pass of btngiris_Click requires.
                        lbllisansuyari.Text = "lisanslı"
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' On load, the password is masked and the license controls are hidden. The processor ID is
    ''' read the same way as in btnlisansla_Click.
    ''' </summary>
    Private Sub frmtblgiris_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txt_nva_sifre.PasswordChar = "*"
        lbllisansuyari.Text = ""
        txtlisansno.Visible = False
        btnlisansla.Visible = False
        lbllisansno.Visible = False

        Dim ProcessorId As String = ""
        'cpu no
        Dim queryCollection As ManagementObjectCollection
        Dim searcher As New ManagementObjectSearcher("Select * FROM WIN32_Processor")
        queryCollection = searcher.Get()
        For Each m As ManagementObject In queryCollection
            ProcessorId = m("ProcessorId").ToString()
        Next
        'cpu noyu textboxa atıyo
        txtcpuno.Text = ProcessorId

        'veritabanından gelecek

        sql = "select * from tbl_lisans where cpuno='" & txtcpuno.Text.Replace("'", "''") & "'"
        ' Any tbl_lisans row with this processor ID is enough here. Neither the license number nor
        ' durum is checked.
        dt = vtb.oku_tabloya1(sql)

        If dt.Rows.Count > 0 Then
            dr = dt.Rows(0)
            For Each dr In dt.Rows
                If txtcpuno.Text = dr.Item("cpuno") Then
                    ' Marks the machine as licensed so that the second login pass can succeed
                    ' without pressing btnlisansla.
                    lbllisansuyari.Text = "lisanslı"
                    txtlisansno.Visible = False
                    btnlisansla.Visible = False
                    lbllisansno.Visible = False
                End If
            Next
        End If

    End Sub

End Class
