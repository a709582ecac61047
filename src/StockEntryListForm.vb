''' <summary>
''' Lists stock rows from view_stokdurumu in a grid, filtered by the search box, and passes a
''' clicked row's stock id to whichever form secim.Text names. Loading the form calls doldur, and
''' each change to txtara reruns the same query, so the grid always shows rows matching the current
''' text. A cell click writes the id into the target form's txt_int_stok_id, shows that form and
''' closes this list. secim.Text must be set by the caller before a click, because the routing
''' depends on it. The button beside the grid opens the stock record form without refreshing this
''' list.
''' </summary>
Public Class frmlststokgirisliste
    Dim opr1 As New operator1
    Dim ddl_deg, id As Integer
    Dim dr As DataRow
    Dim vtb As New veritabani
    Dim dt As DataTable
    Dim uyari, sql, sr As String
    Dim sqlkriter As String = ""
    ''' <summary>
    ''' Wildcard for the LIKE patterns built from the search text.
    ''' </summary>
    Dim Str As String = "%"

    ''' <summary>
    ''' Stock name matches anywhere, but code and group match only as a prefix: typing "ab" gives
    ''' stokadi like '%ab%', stokkodu like 'ab%' and stokgrubu like 'ab%'. Empty text gives '%%' and
    ''' '%', so every row is listed.
    ''' </summary>
    Public Sub doldur()
        Dim query As String = ""
        Try
            ' Single quotes are doubled so a search for o'k becomes 'o''k' and stays inside the
            ' SQL string literal.
            query = "set dateformat dmy " +
                                "select distinct stokgrubu,stokgrubu_id,stok_id,birim_id,stokkodu,stokadi,birim,giris,cikis,kalan from view_stokdurumu where stokadi like '" & Str + txtara.Text.Replace("'", "''") & Str & "' or  stokkodu like '" & txtara.Text.Replace("'", "''") & Str & "' OR stokgrubu like '" & txtara.Text.Replace("'", "''") & Str & "' " & query
            ' This local dt hides the form's dt field, so the field is not updated here. If the
            ' query throws, the grid keeps its previous rows.
            Dim dt As DataTable = vtb.oku_tabloya(query)
            dgv_tbl_malzemeliste.DataSource = dt
            Exit Sub
        Catch ex As Exception
        End Try
        Exit Sub

    End Sub

    Private Sub StockEntryListForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            doldur()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgv_tbl_malzemeliste_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_malzemeliste.CellContentClick

    End Sub

    Private Sub dgv_tbl_malzeme_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_malzemeliste.CellClick
        Try


            ' A header click reports row index -1, and there is no data row to read.
            If e.RowIndex < 0 Then Exit Sub
            ' The id comes from CurrentRow, which a cell click has just moved to the clicked row.
            ' If the cell is null, the conversion to Integer throws, the Catch below takes it, and
            ' no form opens.
            id = dgv_tbl_malzemeliste.CurrentRow.Cells("stok_id").Value
            ' Each case hands the id to one caller form and closes this list. "menu" and any text
            ' not listed do nothing, so the list stays open.
            Select Case secim.Text
                Case "stokacilis"
                    frmhrkstokacilis.txt_int_stok_id.Text = id
                    frmhrkstokacilis.Show()
                    Me.Close()
                Case "stokgiris"
                    frmhrkstokgiris.txt_int_stok_id.Text = id
                    frmhrkstokgiris.Show()
                    Me.Close()
                Case "stokcikis"
                    frmhrkstokcikis.txt_int_stok_id.Text = id
                    frmhrkstokcikis.Show()
                    Me.Close()
                Case "irsaliyegirisstokliste"
                    frmhrkirsaliyegiris.txt_int_stok_id.Text = id
                    frmhrkirsaliyegiris.Show()
                    Me.Close()
                Case "irsaliyecikisstokliste"
                    frmhrkirsaliyecikis.txt_int_stok_id.Text = id
                    frmhrkirsaliyecikis.Show()
                    Me.Close()
                Case "stokdepo"
                    frmhrkdepolararasiaktarimfisi.txt_int_stok_id.Text = id
                    frmhrkdepolararasiaktarimfisi.Show()
                    Me.Close()
                Case "alisfaturasistokliste"
                    frmhrkfaturaalis.txt_int_stok_id.Text = id
                    frmhrkfaturaalis.Show()
                    Me.Close()

                Case "alistaniadestokliste"
                    frmhrkiadealistan.txt_int_stok_id.Text = id
                    frmhrkiadealistan.Show()
                    Me.Close()

                Case "satistaniadestokliste"
                    frmhrkiadesatistan.txt_int_stok_id.Text = id
                    frmhrkiadesatistan.Show()
                    Me.Close()
                Case "alinansiparisstokliste"
                    frmhrksiparisalinan.txt_int_stok_id.Text = id
                    frmhrksiparisalinan.Show()
                    Me.Close()
                Case "verilensiparisstokliste"
                    frmhrksiparisverilen.txt_int_stok_id.Text = id
                    frmhrksiparisverilen.Show()
                    Me.Close()

                Case "verilenteklifstokliste"
                    frmhrkverilenteklif.txt_int_stok_id.Text = id
                    frmhrkverilenteklif.Show()
                    Me.Close()
                Case "alinanteklifstokliste"
                    frmhrkteklifalinan.txt_int_stok_id.Text = id
                    frmhrkteklifalinan.Show()
                    Me.Close()
                Case "satisfaturasistokliste"
                    frmhrkfaturasatis.txt_int_stok_id.Text = id
                    frmhrkfaturasatis.Show()
                    Me.Close()

                Case "hizlisatisfaturasistokliste"
                    frmhrkfaturaperakendesatis.txt_int_stok_id.Text = id
                    frmhrkfaturaperakendesatis.Show()
                    Me.Close()

                ' Opened from the menu, a click only selects the row.
                Case "menu"

                Case "stokhareketrapor"
                    rpstokhareket.txt_int_stok_id.Text = id
                    rpstokhareket.Show()
                    Me.Close()
                Case "stokmaliyet"
                    rpmaliyetlistesi.txt_int_stok_id.Text = id
                    rpmaliyetlistesi.Show()
                    Me.Close()
                Case "rpaylikalissatisrapor"
                    rpaylikalissatis.txt_int_stok_id.Text = id
                    rpaylikalissatis.Show()
                    Me.Close()

            End Select
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Runs the same query as doldur on every keystroke, but keeps the text in the sql field and
    ''' the result in the dt field.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged
        Try


            sql = ""

            ' This local copy hides the form's Str field and holds the same wildcard.
            Dim Str As String = "%"

            sql = "set dateformat dmy " +
                                "select distinct stokgrubu,stokgrubu_id,stok_id,birim_id,stokkodu,stokadi,birim,giris,cikis,kalan from view_stokdurumu where stokadi like '" & Str + txtara.Text.Replace("'", "''") & Str & "' or  stokkodu like '" & txtara.Text.Replace("'", "''") & Str & "' OR stokgrubu like '" & txtara.Text.Replace("'", "''") & Str & "' " & sql

            dt = vtb.oku_tabloya(sql)
            dgv_tbl_malzemeliste.DataSource = dt
            Exit Sub
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' The new form opens beside this list, and a new stock appears here only after the search text
    ''' changes and the query runs again.
    ''' </summary>
    Private Sub NewStockButton_Click(sender As Object, e As EventArgs) Handles NewStockButton.Click
        frmtblmalzemekayit.Show()
    End Sub


End Class
