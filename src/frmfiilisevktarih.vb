''' <summary>
''' Writes the date picked here into the actual-shipment-date box of the invoice form named by
''' secim.Text, then closes itself when the calendar drop-down closes. Each pick overwrites the
''' target box at once, so the last value chosen is the one kept.
''' </summary>
Public Class frmfiilisevktarih

    Private Sub dtp_dat_tarih_ValueChanged(sender As Object, e As EventArgs) Handles dtp_dat_tarih.ValueChanged

        ' Any secim.Text other than these three strings matches no case, so no form is updated.
        Select Case secim.Text
            Case "alisfaturasisevktarihi"
                frmhrkfaturaalis.msk_dat_fiilisevktarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                ' A 9-character short date gets one leading zero to fill 10 characters, for
                ' example "5.03.2024" becomes "05.03.2024".
                If frmhrkfaturaalis.msk_dat_fiilisevktarihi.Text.Length = 9 Then
                    frmhrkfaturaalis.msk_dat_fiilisevktarihi.Text = "0" & frmhrkfaturaalis.msk_dat_fiilisevktarihi.Text
                End If
            Case "satisfaturasisevktarihi"
                frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                If frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text.Length = 9 Then
                    frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text = "0" & frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text
                End If
            Case "hizlisatisfaturasisevktarihi"
                frmhrkfaturaperakendesatis.msk_dat_fiilisevktarihi.Text = dtp_dat_tarih.Value.ToShortDateString
                If frmhrkfaturaperakendesatis.msk_dat_fiilisevktarihi.Text.Length = 9 Then
                    frmhrkfaturaperakendesatis.msk_dat_fiilisevktarihi.Text = "0" & frmhrkfaturaperakendesatis.msk_dat_fiilisevktarihi.Text
                End If
        End Select
    End Sub

    Private Sub frmfiilisevktarih_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' ValueChanged has already copied the date by the time the drop-down closes.
    ''' </summary>
    Private Sub dtp_dat_tarih_CloseUp(sender As Object, e As EventArgs) Handles dtp_dat_tarih.CloseUp
        Me.Close()
    End Sub
End Class
