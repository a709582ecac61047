Imports System.Data.SqlClient
Imports FastReport

''' <summary>
''' Lists every customer from view_cari with summed debit, credit and balance from
''' view_carifaturaiadekasabankahareket, and hands the clicked customer's id to whichever form or
''' report the secim text names.
''' </summary>
Public Class frmlstcariliste
    Dim opr1 As New operator1
    Dim ddl_deg As Integer
    ''' <summary>
    ''' Holds the cari_id of the last clicked grid row, which is written into the target form as
    ''' text.
    ''' </summary>
    Dim id As Integer
    Dim dr As DataRow
    Dim vtb As New veritabani
    ''' <summary>
    ''' Holds the latest query result bound to the grid; both caridoldur and txtara_TextChanged
    ''' overwrite it.
    ''' </summary>
    Dim dt As DataTable
    Dim uyari As String
    ''' <summary>
    ''' The class-level sql is used by txtara_TextChanged; caridoldur declares its own local sql
    ''' that shadows it.
    ''' </summary>
    Dim sql, sr As String
    Dim sqlkriter As String = ""
    Dim Str As String = "%"
    ''' <summary>
    ''' Runs the unfiltered aggregate query and binds it to the grid; on any error the message goes
    ''' to lbluyari and the grid keeps its previous data source.
    ''' </summary>
    Public Sub caridoldur()
        Try
            Dim sql As String = ""
            sql = "set dateformat dmy SELECT view_cari.cari_id, view_cari.carikodu, view_cari.cariadi, SUM(view_carifaturaiadekasabankahareket.borc) AS borc, SUM(view_carifaturaiadekasabankahareket.alacak) AS alacak, SUM(view_carifaturaiadekasabankahareket.bakiye) "
            sql = sql & " AS bakiye"
            sql = sql & " FROM  view_carifaturaiadekasabankahareket right OUTER JOIN"
            ' The right outer join keeps customers that have no movement rows, so they still
            ' appear, with SUM results of NULL rather than zero.
            sql = sql & "   view_cari ON view_cari.cari_id = view_carifaturaiadekasabankahareket.cari_id"
            ' This condition is always true, so no customer is filtered out.
            sql = sql & " where 1=1 "
            ' Grouping on the three customer columns yields one row per customer; for example,
            ' movement rows with borc 100 and 50 for the same customer show borc 150.
            sql = sql & " GROUP BY view_cari.cari_id, view_cari.carikodu, view_cari.cariadi"

            ' The returned DataTable becomes the grid source, replacing whatever was shown before.
            dt = vtb.oku_tabloya(sql)
            dgv_tbl_malzemeliste.DataSource = dt

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try

    End Sub

    Private Sub frmstokliste_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        caridoldur()
    End Sub

    Private Sub dgv_tbl_malzeme_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_tbl_malzemeliste.CellClick
        ' A click on the column header row reports RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Try
            ' Value is an Object converted implicitly to Integer; a failed conversion throws and
            ' is reported in lbluyari by the Catch below.
            id = dgv_tbl_malzemeliste.CurrentRow.Cells("cari_id").Value
            ' The text of secim selects the receiving form; each case puts id into that form's
            ' txt_int_cari_id, shows the form and closes this list, so a text matching no case
            ' does nothing.
            Select Case secim.Text
                Case "alinansipariscariliste"
                    ' The Integer id becomes its decimal text, so 42 is written as "42".
                    frmhrksiparisalinan.txt_int_cari_id.Text = id
                    frmhrksiparisalinan.Show()
                    Me.Close()
                Case "verilensipariscariliste"
                    frmhrksiparisverilen.txt_int_cari_id.Text = id
                    frmhrksiparisverilen.Show()
                    Me.Close()
                Case "verilenteklifcariliste"
                    frmhrkverilenteklif.txt_int_cari_id.Text = id
                    frmhrkverilenteklif.Show()
                    Me.Close()
                Case "alinanteklifcariliste"
                    frmhrkteklifalinan.txt_int_cari_id.Text = id
                    frmhrkteklifalinan.Show()
                    Me.Close()
                Case "alistaniadecariliste"
                    frmhrkiadealistan.txt_int_cari_id.Text = id
                    frmhrkiadealistan.Show()
                    Me.Close()
                Case "satistaniadecariliste"
                    frmhrkiadesatistan.txt_int_cari_id.Text = id
                    frmhrkiadesatistan.Show()
                    Me.Close()
                Case "alisfaturasicariliste"
                    frmhrkfaturaalis.txt_int_cari_id.Text = id
                    frmhrkfaturaalis.Show()
                    Me.Close()
                Case "satisfaturasicariliste"
                    frmhrkfaturasatis.txt_int_cari_id.Text = id
                    frmhrkfaturasatis.Show()
                    Me.Close()
                Case "hizlisatisfaturasicariliste"
                    frmhrkfaturaperakendesatis.txt_int_cari_id.Text = id
                    frmhrkfaturaperakendesatis.Show()
                    Me.Close()
                Case "stokgiriscariliste"
                    frmhrkstokgiris.txt_int_cari_id.Text = id
                    frmhrkstokgiris.Show()
                    Me.Close()
                Case "stokcikiscariliste"
                    frmhrkstokcikis.txt_int_cari_id.Text = id
                    frmhrkstokcikis.Show()
                    Me.Close()
                Case "irsaliyegiriscariliste"
                    frmhrkirsaliyegiris.txt_int_cari_id.Text = id
                    frmhrkirsaliyegiris.Show()
                    Me.Close()
                Case "irsaliyecikiscariliste"
                    frmhrkirsaliyecikis.txt_int_cari_id.Text = id
                    frmhrkirsaliyecikis.Show()
                    Me.Close()
                Case "tahsilatcariliste"
                    frmhrkkasayatahsilat.txt_int_cari_id.Text = id
                    frmhrkkasayatahsilat.Show()
                    Me.Close()
                Case "odemecariliste"
                    frmhrkkasadanodeme.txt_int_cari_id.Text = id
                    frmhrkkasadanodeme.Show()
                    Me.Close()
                Case "bankadantahsilatcariliste"
                    frmhrkbankagelenhavale.txt_int_cari_id.Text = id
                    frmhrkbankagelenhavale.Show()
                    Me.Close()
                Case "bankayaodemecariliste"
                    frmhrkbankagidenhavale.txt_int_cari_id.Text = id
                    frmhrkbankagidenhavale.Show()
                    Me.Close()
                Case "stokhareketrapor"
                    rpstokhareket.txt_int_cari_id.Text = id
                    rpstokhareket.Show()
                    Me.Close()
                Case "faturalisterapor"
                    rpfaturaliste.txt_int_cari_id.Text = id
                    rpfaturaliste.Show()
                    Me.Close()
                Case "cariextrerapor"
                    rpcariextre.txt_int_cari_id.Text = id
                    rpcariextre.Show()
                    Me.Close()
                Case "caridurumrapor"
                    rpcaridurum.txt_int_cari_id.Text = id
                    rpcaridurum.Show()
                    Me.Close()
                Case "rpkasahareketrapor"
                    rpkasahareket.txt_int_cari_id.Text = id
                    rpkasahareket.Show()
                    Me.Close()
                Case "rpaylikalissatisrapor"
                    rpaylikalissatis.txt_int_cari_id.Text = id
                    rpaylikalissatis.Show()
                    Me.Close()
                Case "cariborcliste"
                    frmhrkcariborc.txt_int_cari_id.Text = id
                    frmhrkcariborc.Show()
                    Me.Close()
                Case "carialacakliste"
                    frmhrkcarialacak.txt_int_cari_id.Text = id
                    frmhrkcarialacak.Show()
                    Me.Close()
                Case "cariborctaksitliste"
                    frmhrksenetgirisi.txt_int_cari_id.Text = id
                    frmhrksenetgirisi.Show()
                    Me.Close()
                Case "carialacaktaksitliste"
                    frmhrksenetcikis.txt_int_cari_id.Text = id
                    frmhrksenetcikis.Show()
                    Me.Close()
                ' "menu" runs no statements, so a click leaves this list open without passing the
                ' id anywhere.
                Case "menu"

            End Select

        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds and reruns the query on every keystroke, matching the typed text as a prefix of
    ''' either the customer name or the customer code.
    ''' </summary>
    Private Sub txtara_TextChanged(sender As Object, e As EventArgs) Handles txtara.TextChanged

        Try
            sql = ""
            Dim esk As String = "%"
            ' Doubling single quotes keeps the typed text inside the SQL string literal, for
            ' example a'b becomes a''b; % and _ typed by the user still act as LIKE wildcards.
            Dim aranan As String = txtara.Text.Replace("'", "''")

            sql = ""
            sql = "set dateformat dmy SELECT view_cari.cari_id, view_cari.carikodu, view_cari.cariadi, SUM(view_carifaturaiadekasabankahareket.borc) AS borc, SUM(view_carifaturaiadekasabankahareket.alacak) AS alacak, SUM(view_carifaturaiadekasabankahareket.bakiye) "
            sql = sql & " AS bakiye"
            sql = sql & " FROM  view_carifaturaiadekasabankahareket right OUTER JOIN"
            sql = sql & "   view_cari ON view_cari.cari_id = view_carifaturaiadekasabankahareket.cari_id"
            ' Typing AB produces LIKE 'AB%' on both columns joined by OR; an empty box produces
            ' LIKE '%', which matches every row whose name or code is not NULL.
            sql = sql & " where view_cari.cariadi like '" & aranan & esk & "' or  view_cari.carikodu like '" & aranan & esk & "' "
            sql = sql & " GROUP BY view_cari.cari_id, view_cari.carikodu, view_cari.cariadi"

            dt = vtb.oku_tabloya(sql)
            dgv_tbl_malzemeliste.DataSource = dt
        Catch ex As Exception
            lbluyari.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmtblcari; the grid is not reloaded here, so changes made there only show up after
    ''' the search text changes again.
    ''' </summary>
    Private Sub btnyeni_Click(sender As Object, e As EventArgs) Handles btnyeni.Click
        frmtblcari.Show()
    End Sub
End Class
