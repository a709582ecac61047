' Lists bank accounts from view_bankahesap in a grid and passes a picked account's ID to another
' form. On load every account is shown, and typing in txtara reloads the grid with accounts whose
' bank or owner name starts with the typed text. Clicking a row reads its hesap_id and, depending
' on the text in secim, writes it into an ID box on one of several transaction forms, shows that
' form and closes this list. Both loaders replace the shared dt field, and errors are shown in
' lbluyari instead of being thrown.
Imports System.Security.Cryptography
Imports FastReport
Imports System.Windows.Forms.RichTextBox

Public Class frmlstbankahesap
    Dim opr1 As New operator1()
    Dim ddl_deg As Integer

    Dim id As Integer
    Dim dr As DataRow

    Dim vtb As New veritabani()
    Dim dt As DataTable
    Dim uyari As String
    Dim sql As String
    Dim sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"
    Private Sub frmlstbankahesap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        bankagoster()
    End Sub

    Private Sub dgv_tbl_bankahesapliste_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_bankahesapliste.CellClick
        ' Clicks on the column header report a RowIndex of -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Try

            ' Each case fills one form's ID box, shows it and closes this list; "menu" or any
            ' unmatched text does nothing and the list stays open.
            Select Case secim.Text
                Case "tahsilat"

                    ' An empty or non-numeric cell makes CType throw, and the message lands in
                    ' lbluyari.
                    id = CType(dgv_tbl_bankahesapliste.CurrentRow.Cells("hesap_id").Value, Integer)
                    frmhrkbankatahsil.txt_int_hesap_id.Text = id
                    frmhrkbankatahsil.Show()
                    Me.Close()

                Case "tediye"

                    id = CType(dgv_tbl_bankahesapliste.CurrentRow.Cells("hesap_id").Value, Integer)
                    frmhrkbankatediye.txt_int_hesap_id.Text = id
                    frmhrkbankatediye.Show()
                    Me.Close()

                Case "gelenhavale"

                    id = CType(dgv_tbl_bankahesapliste.CurrentRow.Cells("hesap_id").Value, Integer)
                    frmhrkbankagelenhavale.txt_int_hesap_id.Text = id
                    frmhrkbankagelenhavale.Show()
                    Me.Close()

                Case "gidenhavale"

                    id = CType(dgv_tbl_bankahesapliste.CurrentRow.Cells("hesap_id").Value, Integer)
                    frmhrkbankagidenhavale.txt_int_hesap_id.Text = id
                    frmhrkbankagidenhavale.Show()
                    Me.Close()

                Case "virmangonderenbankaliste"

                    id = CType(dgv_tbl_bankahesapliste.CurrentRow.Cells("hesap_id").Value, Integer)
                    ' Transfers use one form for both sides, and the sender or receiver list
                    ' decides which of its two ID boxes gets the value.
                    frmhrkbankavirman.txt_int_gonderenhesap_id.Text = id
                    frmhrkbankavirman.Show()
                    Me.Close()

                Case "virmanalicibankaliste"

                    id = CType(dgv_tbl_bankahesapliste.CurrentRow.Cells("hesap_id").Value, Integer)
                    frmhrkbankavirman.txt_int_alicihesap_id.Text = id
                    frmhrkbankavirman.Show()
                    Me.Close()

                Case "parayatirmabankaliste"

                    id = CType(dgv_tbl_bankahesapliste.CurrentRow.Cells("hesap_id").Value, Integer)
                    frmhrkbankayaparayatirma.txt_int_hesap_id.Text = id
                    frmhrkbankayaparayatirma.Show()
                    Me.Close()

                Case "paracekmebankaliste"

                    id = CType(dgv_tbl_bankahesapliste.CurrentRow.Cells("hesap_id").Value, Integer)
                    frmhrkbankadanparacekme.txt_int_hesap_id.Text = id
                    frmhrkbankadanparacekme.Show()
                    Me.Close()

                Case "menu"

            End Select


        Catch ex As Exception
            lbluyari.Text = ex.Message

        End Try

    End Sub

    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click

        ' The grid is not reloaded here, so a new account shows up only after a later search or
        ' load.
        frmtblhesapkarti.Show()



    End Sub

    Sub bankagoster()
        Try
            ' This local sql hides the field of the same name, so the search query in the field is
            ' left untouched.
            Dim sql As String = "select hesap_id, banka_id,banka,hesapsahibi,sube,hesapno,iban  from view_bankahesap"

            dt = vtb.oku_tabloya(sql)

            dgv_tbl_bankahesapliste.DataSource = dt

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged

        Try
            sql = ""
            Dim Str As String = "%"
            ' Builds a prefix match on bank or owner, with single quotes doubled: typing O'Zi
            ' gives like 'O''Zi%', and an empty box gives like '%', which lists every account.
            sql = "select hesap_id, banka_id,banka,hesapsahibi,sube,hesapno,iban from view_bankahesap where banka like '" & txtara.Text.Replace("'", "''") & Str & "' or  hesapsahibi like '" & txtara.Text.Replace("'", "''") & Str & "' "

            dt = vtb.oku_tabloya(sql)

            ' On an error the grid keeps the previous result and the message shows in lbluyari.
            dgv_tbl_bankahesapliste.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

End Class
