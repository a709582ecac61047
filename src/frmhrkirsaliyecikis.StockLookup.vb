' Fills this form's stock fields from the view_stok row whose id is typed in the stock id box,
' choosing the unit price by the selected slip operation type. It also switches to the slip list
' form. The lookup writes into dt and dr, which are declared outside these methods.
Partial Public Class frmhrkirsaliyecikis
    Inherits System.Windows.Forms.Form

    Private Sub txt_int_stok_id_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_int_stok_id.TextChanged
        Try
            Dim sql As String
            Dim stokId As Integer
            ' Empty or non-numeric text leaves every field as it was. The parsed integer is what
            ' gets put into the SQL text.
            If Not Integer.TryParse(txt_int_stok_id.Text, stokId) Then Exit Sub
            sql = "select * from view_stok where stok_id=" & stokId
            dt = _database.oku_tabloya(sql)
            ' Rows(0) throws when no row matches, and the empty Catch swallows it, so the fields
            ' keep their previous values.
            dr = dt.Rows(0)
            If dr("stok_id") IsNot Nothing Then
                For Each dr In dt.Rows
                    txt_nva_barkod.Text = dr("barkod")
                    txt_nva_stokkodu.Text = dr("stokkodu")
                    txt_nva_stokadi.Text = dr("stokadi")
                    txt_int_kdv.Text = dr("kdv")
                    ddl_int_birim_id.SelectedValue = dr("birim_id")
                    ' Operation type 2 takes alisfiyati and 3 takes satisfiyati, while 0 clears
                    ' the price. Any other value leaves the price box unchanged.
                    Select Case ddl_int_fisislemturu_id.SelectedValue
                        Case 2
                            txt_mny_birimfiyat.Text = dr("alisfiyati")
                        Case 3
                            txt_mny_birimfiyat.Text = dr("satisfiyati")
                        Case 0
                            txt_mny_birimfiyat.Text = ""
                    End Select


                Next
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnfisliste_Click(sender As System.Object, e As System.EventArgs) Handles btnfisliste.Click
        frmlstirsaliye.baslikgoster()
        frmlstirsaliye.Show()
        ' Closing happens after the list form is shown, so control passes to frmlstirsaliye.
        Me.Close()
    End Sub
End Class
