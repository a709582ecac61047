''' <summary>
''' Runs caller-supplied SQL text against the database named by the baglanti setting, giving each
''' call its own connection that is opened and then closed. Queries come back as a filled DataTable,
''' and statements return the SQL text they were given. Two helpers for form controls move focus
''' when Enter is pressed and pad a short text with a leading zero.
''' </summary>
Public Class veritabani
    Function CreateConnection() As SqlClient.SqlConnection
        Dim con As New SqlClient.SqlConnection(My.Settings.baglanti)

        Return con
    End Function
    Function CreateSecondConnection() As SqlClient.SqlConnection
        ' Uses the same connection string as CreateConnection, so oku_tabloya1 behaves like
        ' oku_tabloya.
        Dim con As New SqlClient.SqlConnection(My.Settings.baglanti)

        Return con
    End Function
    Function oku_tabloya(komut As String) As DataTable
        Dim dt As New DataTable
        Dim con As SqlClient.SqlConnection = CreateConnection()
        Dim da As New SqlClient.SqlDataAdapter(komut, con)
        Try
            con.Open()
            da.Fill(dt)
        Finally
            con.Close()
        End Try
        Return dt
    End Function
    Function oku_tabloya1(komut As String) As DataTable
        Dim dt As New DataTable
        Dim con As SqlClient.SqlConnection = CreateSecondConnection()
        Dim da As New SqlClient.SqlDataAdapter(komut, con)
        Try
            con.Open()
            da.Fill(dt)
        Finally
            con.Close()
        End Try
        Return dt
    End Function
    Function islem(komut As String) As String
        Dim cmdislem As SqlClient.SqlCommand
        Dim con As SqlClient.SqlConnection = CreateConnection()

        cmdislem = New SqlClient.SqlCommand(komut, con)
        Try
            con.Open()
            cmdislem.ExecuteNonQuery()
        Finally
            con.Close()
            con.Dispose()
            cmdislem.Dispose()
        End Try
        ' Returns the input text, not the affected row count.
        Return komut

    End Function
    Sub altagecir(ByVal cnt As Control, ByVal e As KeyPressEventArgs)
        Dim KeyAscii As Integer = Convert.ToInt32(e.KeyChar)
        ' Key code 13 is Enter: the key press is swallowed and focus moves to the control the
        ' caller passed in.
        If KeyAscii = 13 Then
            e.Handled = True
            cnt.Focus()
        End If
    End Sub
    Sub tarihduzelt(ByVal cnt As Control)

        ' A text of 9 characters becomes 10; any other length is left unchanged.
        If cnt.Text.Length = 9 Then
            cnt.Text = "0" & cnt.Text
        End If
    End Sub

End Class
