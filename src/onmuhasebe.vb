''' <summary>
''' Main MDI window of the program, whose menu handlers open list, record, report and entry forms.
''' For entry forms the handler calls Show first, then presets combo selections, a quantity of 1,
''' today's date and time, and a proposed document number. Each number generator takes the largest
''' existing number for one type id in one table and adds 1, or returns 1 when that type has no rows
''' yet, so every type id keeps its own sequence. All queries go through the shared vtb helper and
''' overwrite the shared dt and dr fields. Failures are reported in lbluyari.
''' </summary>
Public Class onmuhasebe
    Dim opr1 As operator1 = New operator1()

    Dim ddl_deg As Int32
    Dim dr As DataRow
    Dim drhareket As DataRow
    ''' <summary>
    ''' The single database helper for this form. The barcode lookup and every number generator pass
    ''' their SQL text to its oku_tabloya and store what comes back in dt.
    ''' </summary>
    Dim vtb As veritabani = New veritabani
    ''' <summary>
    ''' dt and dr are shared by every generator and by the barcode lookup, and each call overwrites
    ''' them. After any handler runs they hold only the result of the last query, so nothing should
    ''' expect them to keep a value between handlers.
    ''' </summary>
    Dim dt As DataTable
    Dim uyari As String
    ''' <summary>
    ''' Each query method declares its own local sql, which hides this field inside that method.
    ''' </summary>
    Dim sql As String

    Dim sr As String
    Dim girissaat As String
    Dim islemtarihim As String
    Dim uyeid As Integer
    Dim aktifpasif As Integer
    Dim deger As Integer
    Dim islem As String
    Dim sonkayit As Integer

    Private Sub cariislemmenualt_Click(sender As Object, e As EventArgs) Handles cariislemmenualt.Click

        ' Setting MdiParent before Show opens the form inside this window's client area. WinForms
        ' throws if this form is not an MDI container, so IsMdiContainer has to stay on for every
        ' handler written this way.
        frmlstcariislem.MdiParent = Me
        ' The form is referenced by its type name, so VB's default instance is used. A second
        ' click shows the same window again rather than a new one, until that window is closed and
        ' disposed.
        frmlstcariislem.Show()

    End Sub

    Private Sub ÇıkışToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Me.Close()

    End Sub



    ''' <summary>
    ''' Opens the stock record form and proposes a barcode one higher than the largest barcode
    ''' already stored, compared as a number.
    ''' </summary>
    Private Sub StokKayıtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokKayıtToolStripMenuItem.Click
        frmtblmalzemekayit.MdiParent = Me
        frmtblmalzemekayit.Show()
        ' Starting barcode when tbl_stok has none yet. Twelve-digit values do not fit Int32, whose
        ' maximum is 2,147,483,647, and Double holds them exactly.
        Dim yenikayit As Double = 100000000001
        Try


            ' CONVERT to float makes MAX compare numerically, so 99 ranks below 100; compared as
            ' text, '99' would win. Any barcode that cannot be converted makes the query fail and
            ' jumps to the Catch.
            Dim sql As String = "select MAX(CONVERT(float,barkod)) AS barkod from tbl_stok"

            dt = vtb.oku_tabloya(sql)
            ' An aggregate query without GROUP BY always returns exactly one row, so Rows(0)
            ' exists even when tbl_stok is empty. In that case MAX is DBNull.
            dr = dt.Rows(0)
            ' With no numeric barcode stored, yenikayit keeps 100000000001. Otherwise the single
            ' row's MAX plus 1 is used: a stored maximum of 100000000057 gives 100000000058.
            If IsDBNull(dr.Item("barkod")) = False Then
                For Each satir As DataRow In dt.Rows
                    yenikayit = CDbl(satir.Item("barkod")) + 1



                Next

            End If


            ' The Double is turned into text implicitly. At twelve digits it still prints as a
            ' plain integer with no exponent.
            frmtblmalzemekayit.txt_nva_barkod.Text = yenikayit
            frmtblmalzemekayit.txt_nva_barkod.Focus()


        Catch ex As Exception


            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If

        End Try
        ' This line sits outside the Try, so the barcode box gets focus even when the lookup threw
        ' and left the box unchanged.
        frmtblmalzemekayit.txt_nva_barkod.Focus()
    End Sub

    Private Sub MüşteriKartıToolStripMenuItem_Click(sender As Object, e As EventArgs)
        frmtblcari.MdiParent = Me
        frmtblcari.Show()


    End Sub

    Private Sub CariKartToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartToolStripMenuItem.Click
        frmtblcari.MdiParent = Me
        frmtblcari.Show()

    End Sub

    Private Sub AlışFaturasıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlışFaturasıToolStripMenuItem.Click

        frmlstfaturaliste.MdiParent = Me
        frmlstfaturaliste.Show()


    End Sub

    Private Sub StokGrubuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokGrubuToolStripMenuItem.Click
        frmsbtstokgrubu.MdiParent = Me
        frmsbtstokgrubu.Show()
    End Sub

    Private Sub StokBirimiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokBirimiToolStripMenuItem.Click
        frmsbtbirim.MdiParent = Me
        frmsbtbirim.Show()
    End Sub

    Private Sub DepoKartıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DepoKartıToolStripMenuItem.Click
        frmtbldepo.MdiParent = Me
        frmtbldepo.Show()
    End Sub

    Private Sub BölümToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BölümToolStripMenuItem.Click
        frmsbtbolum.MdiParent = Me
        frmsbtbolum.Show()
    End Sub

    Private Sub KasaKartıToolStripMenuItem_Click(sender As Object, e As EventArgs)
        frmsbtkasa.MdiParent = Me
        frmsbtkasa.Show()
    End Sub

    ''' <summary>
    ''' Close ends this form first, but the method keeps running, so frmtblgiris is then closed as
    ''' well.
    ''' </summary>
    Private Sub ÇıkışToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ÇıkışToolStripMenuItem.Click
        Close()
        frmtblgiris.Close()
    End Sub

    Private Sub DepolarArasıAktarımFişiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DepolarArasıAktarımFişiToolStripMenuItem.Click

        frmlstdepofisliste.MdiParent = Me
        frmlstdepofisliste.Show()


    End Sub

    Private Sub StokListeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokListeToolStripMenuItem.Click

        frmlststokgirisliste.MdiParent = Me
        ' secim is written before Show, so the list form already holds "menu" when its Load
        ' handler runs.
        frmlststokgirisliste.secim.Text = "menu"
        frmlststokgirisliste.Show()

    End Sub

    Private Sub CariListeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariListeToolStripMenuItem.Click
        frmlstcariliste.MdiParent = Me
        ' Same ordering as the stock list: the secim flag is in place before the form is shown.
        frmlstcariliste.secim.Text = "menu"
        frmlstcariliste.Show()
    End Sub

    Private Sub DepoListeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DepoListeToolStripMenuItem.Click


        frmlstdepoliste.MdiParent = Me
        frmlstdepoliste.Show()
    End Sub

    Private Sub StokDurumRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs)


        rpstokdurum.MdiParent = Me
        rpstokdurum.Show()

    End Sub

    Private Sub StokSayımRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs)

        rpstoksayim.MdiParent = Me
        rpstoksayim.Show()
    End Sub

    Private Sub CariÖzetToplamRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs)


        rpcariozet.MdiParent = Me
        rpcariozet.Show()
    End Sub

    Private Sub AylıkAlışSatışRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs)


        rpaylikalissatis.MdiParent = Me
        rpaylikalissatis.Show()


    End Sub

    Private Sub BankaKartıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankaKartıToolStripMenuItem.Click
        frmtblhesapkarti.MdiParent = Me
        frmtblhesapkarti.Show()

    End Sub

    Private Sub kasaliste_Click(sender As Object, e As EventArgs)

        rpkasadurum.MdiParent = Me
        rpkasadurum.Show()

    End Sub

    Private Sub kasaislem_Click(sender As Object, e As EventArgs) Handles kasaislem.Click

        frmlstkasaislemleri.MdiParent = Me
        frmlstkasaislemleri.Show()

    End Sub

    ''' <summary>
    ''' Returns the next faturano for one faturaislemturu_id. The return type is undeclared, so the
    ''' value comes back as Object, and callers assign it directly to a text box.
    ''' </summary>
    Function faturanoolustur(faturaislemturu_id As Integer)
        Dim sayi As Integer = 0
        Try

            ' Filtering by the type id gives each invoice type its own sequence. The handlers here
            ' pass 2 from one menu and 3 from two others.
            Dim sql As String = "select MAX(CONVERT(int,faturano)) AS faturano from tbl_fatura where faturaislemturu_id=" & faturaislemturu_id.ToString


            dt = vtb.oku_tabloya(sql)
            ' When no invoice of this type exists, the single aggregate row holds DBNull in
            ' faturano.
            dr = dt.Rows(0)
            ' DBNull.ToString yields an empty string, so a type with no invoices yet gets sayi = 0
            ' + 1 = 1.
            If String.IsNullOrEmpty(dr.Item("faturano").ToString) Then
                sayi += 1
            Else
                ' The loop runs over the one result row: a stored maximum of 41 yields 42. A value
                ' beyond Int32's range fails in CONVERT or CInt and ends up in the Catch.
                For Each satir As DataRow In dt.Rows
                    sayi = CInt(satir.Item("faturano")) + 1
                Next
            End If
            Return (sayi)
        Catch ex As Exception

            ' After showing the message, execution leaves the Function without a Return. The
            ' caller then receives Nothing, and the number box it fills ends up blank.
            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If

        End Try

    End Function

    ''' <summary>
    ''' Same MAX+1 scheme over tbl_fis.fisno, keyed by fisislemturu_id. The stock handlers pass 2, 3
    ''' and 4, giving three separate sequences: type 4 starts at 1 when it has no rows, whatever
    ''' types 2 and 3 have reached.
    ''' </summary>
    Function fisnoolustur(fisislemturu_id As Integer)
        Dim sayi As Integer = 0
        Try

            Dim sql As String = "select MAX(CONVERT(int,fisno)) AS fisno from tbl_fis where fisislemturu_id=" & fisislemturu_id.ToString


            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            ' A fisno column holding only NULLs for this type counts the same as no rows and also
            ' gives 1.
            If String.IsNullOrEmpty(dr.Item("fisno").ToString) Then
                sayi += 1
            Else
                For Each satir As DataRow In dt.Rows
                    sayi = CInt(satir.Item("fisno")) + 1
                Next
            End If
            Return (sayi)
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If

        End Try

    End Function

    ''' <summary>
    ''' MAX+1 over tbl_iade.iadeno per iadeislemturu_id. The two return handlers pass 2 and 3, so
    ''' each kind of return has its own run of numbers.
    ''' </summary>
    Function iadenoolustur(iadeislemturu_id As Integer)
        Dim sayi As Integer = 0
        Try

            Dim sql As String = "select MAX(CONVERT(int,iadeno)) AS iadeno from tbl_iade where iadeislemturu_id=" & iadeislemturu_id.ToString


            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr.Item("iadeno").ToString) Then
                sayi += 1
            Else
                For Each satir As DataRow In dt.Rows
                    sayi = CInt(satir.Item("iadeno")) + 1
                Next
            End If
            Return (sayi)
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If

        End Try

    End Function

    ''' <summary>
    ''' MAX+1 over tbl_irsaliye.irsaliyeno per irsaliyeislemturu_id. The irsaliye forms receive the
    ''' result in txt_nva_fisno.
    ''' </summary>
    Function irsaliyenoolustur(irsaliyeislemturu_id As Integer)
        Dim sayi As Integer = 0
        Try

            Dim sql As String = "select MAX(CONVERT(int,irsaliyeno)) AS irsaliyeno from tbl_irsaliye where irsaliyeislemturu_id=" & irsaliyeislemturu_id.ToString


            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr.Item("irsaliyeno").ToString) Then
                sayi += 1
            Else
                For Each satir As DataRow In dt.Rows
                    sayi = CInt(satir.Item("irsaliyeno")) + 1
                Next
            End If
            Return (sayi)
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If

        End Try

    End Function

    ''' <summary>
    ''' MAX+1 over tbl_siparisbaslik.siparisno per siparisislemturu_id. The order forms receive the
    ''' result in their txt_nva_faturano box.
    ''' </summary>
    Function siparisnoolustur(siparisislemturu_id As Integer)
        Dim sayi As Integer = 0
        Try

            Dim sql As String = "select MAX(CONVERT(int,siparisno)) AS siparisno from tbl_siparisbaslik where siparisislemturu_id=" & siparisislemturu_id.ToString


            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr.Item("siparisno").ToString) Then
                sayi += 1
            Else
                For Each satir As DataRow In dt.Rows
                    sayi = CInt(satir.Item("siparisno")) + 1
                Next
            End If
            Return (sayi)
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If

        End Try

    End Function

    ''' <summary>
    ''' Whatever its parameter is called, the value filters tbl_teklifbaslik on teklifislemturu_id.
    ''' The offer handlers pass 2 and 3.
    ''' </summary>
    Function teklifnoolustur(siparisislemturu_id As Integer)
        Dim sayi As Integer = 0
        Try

            Dim sql As String = "select MAX(CONVERT(int,teklifno)) AS teklifno from tbl_teklifbaslik where teklifislemturu_id=" & siparisislemturu_id.ToString


            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr.Item("teklifno").ToString) Then
                sayi += 1
            Else
                For Each satir As DataRow In dt.Rows
                    sayi = CInt(satir.Item("teklifno")) + 1
                Next
            End If
            Return (sayi)
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If

        End Try

    End Function

    ''' <summary>
    ''' Show runs first, so the form's Load has already finished before these defaults are written
    ''' over its controls.
    ''' </summary>
    Private Sub AlışFaturasıToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AlışFaturasıToolStripMenuItem1.Click

        frmhrkfaturaalis.MdiParent = Me
        frmhrkfaturaalis.Show()


        ' The same id 2 is given to the type combo and later to faturanoolustur, so the proposed
        ' number belongs to the sequence of the type shown.
        frmhrkfaturaalis.ddl_int_faturaislemturu_id.SelectedValue = 2
        frmhrkfaturaalis.ddl_int_hareket_id.SelectedValue = 2
        frmhrkfaturaalis.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkfaturaalis.ddl_int_odeme.SelectedValue = 2
        frmhrkfaturaalis.ddl_int_odemeturu.SelectedValue = 2

        frmhrkfaturaalis.txt_nva_faturano.Text = faturanoolustur(2)
        ' Short date and long time text follow the current culture.
        frmhrkfaturaalis.msk_dat_faturatarihi.Text = Now.ToShortDateString
        frmhrkfaturaalis.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrkfaturaalis.msk_dat_vadetarihi.Text = Now.ToShortDateString
        frmhrkfaturaalis.msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
        ' The Integer 1 is converted to the text "1" implicitly.
        frmhrkfaturaalis.txt_int_miktar.Text = 1
        ' tarihduzelt is applied to each of the three date boxes only after its text is set. The
        ' time box is not passed to it.
        vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_faturatarihi)
        vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_vadetarihi)
        vtb.tarihduzelt(frmhrkfaturaalis.msk_dat_fiilisevktarihi)


    End Sub

    ''' <summary>
    ''' Mirrors the purchase invoice handler, but with 3 for both the type and hareket combos and a
    ''' number from the type-3 invoice sequence.
    ''' </summary>
    Private Sub SatışFaturasıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatışFaturasıToolStripMenuItem.Click

        frmhrkfaturasatis.MdiParent = Me
        frmhrkfaturasatis.Show()


        frmhrkfaturasatis.ddl_int_faturaislemturu_id.SelectedValue = 3
        frmhrkfaturasatis.ddl_int_hareket_id.SelectedValue = 3


        frmhrkfaturasatis.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkfaturasatis.ddl_int_odeme.SelectedValue = 2
        frmhrkfaturasatis.ddl_int_odemeturu.SelectedValue = 2
        frmhrkfaturasatis.txt_int_miktar.Text = 1
        frmhrkfaturasatis.txt_nva_faturano.Text = faturanoolustur(3)
        frmhrkfaturasatis.msk_dat_faturatarihi.Text = Now.ToShortDateString
        frmhrkfaturasatis.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrkfaturasatis.msk_dat_vadetarihi.Text = Now.ToShortDateString
        ' The due-date box goes to tarihduzelt before the delivery date is filled in. Each call
        ' still comes after its own box's assignment.
        vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_vadetarihi)
        frmhrkfaturasatis.msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_faturatarihi)
        vtb.tarihduzelt(frmhrkfaturasatis.msk_dat_fiilisevktarihi)

    End Sub

    Private Sub BankaİşlemleriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankaİşlemleriToolStripMenuItem.Click

        frmlstbankahesapislemleri.MdiParent = Me
        frmlstbankahesapislemleri.Show()

    End Sub

    ''' <summary>
    ''' Received order form. Only the type and ddl_int_kdvdahilharic_id combos are preset; there are
    ''' no hareket or payment combos here. The number comes from siparisnoolustur(2).
    ''' </summary>
    Private Sub AlınanSiparişToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlınanSiparişToolStripMenuItem.Click

        frmhrksiparisalinan.MdiParent = Me
        frmhrksiparisalinan.Show()
        frmhrksiparisalinan.ddl_int_faturaislemturu_id.SelectedValue = 2
        frmhrksiparisalinan.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrksiparisalinan.txt_int_miktar.Text = 1
        frmhrksiparisalinan.txt_nva_faturano.Text = siparisnoolustur(2)
        frmhrksiparisalinan.msk_dat_faturatarihi.Text = Now.ToShortDateString
        frmhrksiparisalinan.msk_dat_faturasaati.Text = Now.ToLongTimeString
        ' The validity date starts as today, the same as the document date.
        frmhrksiparisalinan.msk_dat_gecerliliktarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_faturatarihi)
        vtb.tarihduzelt(frmhrksiparisalinan.msk_dat_gecerliliktarihi)

    End Sub

    Private Sub SiparişListesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SiparişListesiToolStripMenuItem.Click
        frmlstsiparisliste.MdiParent = Me
        frmlstsiparisliste.Show()

    End Sub

    ''' <summary>
    ''' Same as the received order handler but with type 3, so the two kinds of order are numbered
    ''' in separate sequences.
    ''' </summary>
    Private Sub VerilenSiparişToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerilenSiparişToolStripMenuItem.Click

        frmhrksiparisverilen.MdiParent = Me
        frmhrksiparisverilen.Show()
        frmhrksiparisverilen.ddl_int_faturaislemturu_id.SelectedValue = 3
        frmhrksiparisverilen.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrksiparisverilen.txt_int_miktar.Text = 1
        frmhrksiparisverilen.txt_nva_faturano.Text = siparisnoolustur(3)
        frmhrksiparisverilen.msk_dat_faturatarihi.Text = Now.ToShortDateString
        frmhrksiparisverilen.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrksiparisverilen.msk_dat_gecerliliktarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_faturatarihi)
        vtb.tarihduzelt(frmhrksiparisverilen.msk_dat_gecerliliktarihi)

    End Sub

    ''' <summary>
    ''' Return form that pairs type 2 with hareket 3, whereas the purchase invoice pairs 2 with 2.
    ''' Its number comes from the type-2 iade sequence.
    ''' </summary>
    Private Sub AlıştanİadeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlıştanİadeToolStripMenuItem.Click
        frmhrkiadealistan.MdiParent = Me
        frmhrkiadealistan.Show()
        frmhrkiadealistan.ddl_int_faturaislemturu_id.SelectedValue = 2
        frmhrkiadealistan.ddl_int_hareket_id.SelectedValue = 3
        frmhrkiadealistan.ddl_int_odeme.SelectedValue = 2
        frmhrkiadealistan.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkiadealistan.txt_int_miktar.Text = 1
        frmhrkiadealistan.ddl_int_odemeturu.SelectedValue = 2
        frmhrkiadealistan.txt_nva_faturano.Text = iadenoolustur(2)
        frmhrkiadealistan.msk_dat_faturatarihi.Text = Now.ToShortDateString
        frmhrkiadealistan.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrkiadealistan.msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkiadealistan.msk_dat_faturatarihi)
        vtb.tarihduzelt(frmhrkiadealistan.msk_dat_vadetarihi)

    End Sub

    Private Sub İadeListesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles İadeListesiToolStripMenuItem.Click
        frmlstiade.MdiParent = Me
        frmlstiade.Show()

    End Sub

    ''' <summary>
    ''' Mirror image of the other return handler: type 3 with hareket 2, numbered from the type-3
    ''' iade sequence.
    ''' </summary>
    Private Sub SatıştanİadeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatıştanİadeToolStripMenuItem.Click

        frmhrkiadesatistan.MdiParent = Me
        frmhrkiadesatistan.Show()
        frmhrkiadesatistan.ddl_int_faturaislemturu_id.SelectedValue = 3
        frmhrkiadesatistan.ddl_int_hareket_id.SelectedValue = 2
        frmhrkiadesatistan.ddl_int_odeme.SelectedValue = 2
        frmhrkiadesatistan.ddl_int_odemeturu.SelectedValue = 2
        frmhrkiadesatistan.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkiadesatistan.txt_int_miktar.Text = 1
        frmhrkiadesatistan.txt_nva_faturano.Text = iadenoolustur(3)
        frmhrkiadesatistan.msk_dat_faturatarihi.Text = Now.ToShortDateString
        frmhrkiadesatistan.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrkiadesatistan.msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkiadesatistan.msk_dat_faturatarihi)
        vtb.tarihduzelt(frmhrkiadesatistan.msk_dat_vadetarihi)

    End Sub

    Private Sub İrsaliyeListesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles İrsaliyeListesiToolStripMenuItem.Click
        frmlstirsaliye.MdiParent = Me
        frmlstirsaliye.Show()


    End Sub

    ''' <summary>
    ''' This form uses a fisislemturu combo and fis-named boxes, but its number comes from
    ''' irsaliyenoolustur. Irsaliye numbers therefore never draw on the tbl_fis sequence.
    ''' </summary>
    Private Sub AlımİrsaliyesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlımİrsaliyesiToolStripMenuItem.Click

        frmhrkirsaliyegiris.MdiParent = Me
        frmhrkirsaliyegiris.Show()
        ' Both combos use 2 here, and irsaliyenoolustur receives the same 2.
        frmhrkirsaliyegiris.ddl_int_fisislemturu_id.SelectedValue = 2
        frmhrkirsaliyegiris.ddl_int_hareket_id.SelectedValue = 2
        frmhrkirsaliyegiris.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkirsaliyegiris.txt_int_miktar.Text = 1
        frmhrkirsaliyegiris.txt_nva_fisno.Text = irsaliyenoolustur(2)
        frmhrkirsaliyegiris.msk_dat_fistarihi.Text = Now.ToShortDateString
        frmhrkirsaliyegiris.msk_dat_fissaati.Text = Now.ToLongTimeString
        vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_fistarihi)
        frmhrkirsaliyegiris.msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkirsaliyegiris.msk_dat_vadetarihi)
    End Sub

    ''' <summary>
    ''' Same as the entry irsaliye handler, with 3 for both combos and the irsaliye sequence.
    ''' </summary>
    Private Sub SevkİrsaliyesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SevkİrsaliyesiToolStripMenuItem.Click


        frmhrkirsaliyecikis.MdiParent = Me
        frmhrkirsaliyecikis.Show()
        frmhrkirsaliyecikis.ddl_int_fisislemturu_id.SelectedValue = 3
        frmhrkirsaliyecikis.ddl_int_hareket_id.SelectedValue = 3
        frmhrkirsaliyecikis.txt_int_miktar.Text = 1
        frmhrkirsaliyecikis.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkirsaliyecikis.txt_nva_fisno.Text = irsaliyenoolustur(3)
        frmhrkirsaliyecikis.msk_dat_fistarihi.Text = Now.ToShortDateString
        frmhrkirsaliyecikis.msk_dat_fissaati.Text = Now.ToLongTimeString
        vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_fistarihi)
        frmhrkirsaliyecikis.msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkirsaliyecikis.msk_dat_vadetarihi)

    End Sub

    Private Sub KullanıcıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KullanıcıToolStripMenuItem.Click

        frmtblkullanici.MdiParent = Me
        frmtblkullanici.Show()

    End Sub

    Private Sub KasaHareketRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs)
        rpkasahareket.MdiParent = Me
        rpkasahareket.Show()
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Shares faturanoolustur(3) with the sale invoice handler, so both forms draw from one
    ''' sequence. If the highest type-3 number is 120, either form opens proposing 121.
    ''' </summary>
    Private Sub HızlıSatışFaturasıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HızlıSatışFaturasıToolStripMenuItem.Click
        frmhrkfaturaperakendesatis.MdiParent = Me
        frmhrkfaturaperakendesatis.Show()
        frmhrkfaturaperakendesatis.ddl_int_faturaislemturu_id.SelectedValue = 3
        frmhrkfaturaperakendesatis.ddl_int_hareket_id.SelectedValue = 3
        ' This is the only handler here that presets txt_int_cari_id, and the next line is the
        ' only place ddl_int_odeme is set to 3.
        frmhrkfaturaperakendesatis.txt_int_cari_id.Text = 43
        frmhrkfaturaperakendesatis.ddl_int_odeme.SelectedValue = 3
        frmhrkfaturaperakendesatis.txt_int_miktar.Text = 1
        frmhrkfaturaperakendesatis.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkfaturaperakendesatis.ddl_int_odemeturu.SelectedValue = 2
        frmhrkfaturaperakendesatis.txt_nva_faturano.Text = faturanoolustur(3)
        frmhrkfaturaperakendesatis.msk_dat_faturatarihi.Text = Now.ToShortDateString
        frmhrkfaturaperakendesatis.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrkfaturaperakendesatis.msk_dat_fiilisevktarihi.Text = Now.ToShortDateString
        frmhrkfaturaperakendesatis.msk_dat_vadetarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkfaturaperakendesatis.msk_dat_vadetarihi)
        vtb.tarihduzelt(frmhrkfaturaperakendesatis.msk_dat_faturatarihi)
        vtb.tarihduzelt(frmhrkfaturaperakendesatis.msk_dat_fiilisevktarihi)
    End Sub

    ''' <summary>
    ''' Offer form with type 2, numbered by teklifnoolustur(2). The delivery date starts as today
    ''' and goes through tarihduzelt with the document date.
    ''' </summary>
    Private Sub VerilenTeklifToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerilenTeklifToolStripMenuItem.Click

        frmhrkverilenteklif.MdiParent = Me
        frmhrkverilenteklif.Show()
        frmhrkverilenteklif.ddl_int_faturaislemturu_id.SelectedValue = 2
        frmhrkverilenteklif.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkverilenteklif.txt_int_miktar.Text = 1
        frmhrkverilenteklif.txt_nva_faturano.Text = teklifnoolustur(2)
        frmhrkverilenteklif.msk_dat_faturatarihi.Text = Now.ToShortDateString
        frmhrkverilenteklif.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrkverilenteklif.msk_dat_teslimtarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkverilenteklif.msk_dat_faturatarihi)
        vtb.tarihduzelt(frmhrkverilenteklif.msk_dat_teslimtarihi)
    End Sub

    Private Sub TeklifListesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TeklifListesiToolStripMenuItem.Click
        frmlstteklif.MdiParent = Me
        frmlstteklif.Show()
    End Sub

    ''' <summary>
    ''' Counterpart of the other offer handler: type 3, with a number from the type-3 offer
    ''' sequence.
    ''' </summary>
    Private Sub AlınanTeklifToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlınanTeklifToolStripMenuItem.Click
        frmhrkteklifalinan.MdiParent = Me
        frmhrkteklifalinan.Show()
        frmhrkteklifalinan.ddl_int_faturaislemturu_id.SelectedValue = 3
        frmhrkteklifalinan.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkteklifalinan.txt_int_miktar.Text = 1
        frmhrkteklifalinan.txt_nva_faturano.Text = teklifnoolustur(3)
        frmhrkteklifalinan.msk_dat_faturatarihi.Text = Now.ToShortDateString
        frmhrkteklifalinan.msk_dat_faturasaati.Text = Now.ToLongTimeString
        frmhrkteklifalinan.msk_dat_teslimtarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkteklifalinan.msk_dat_faturatarihi)
        vtb.tarihduzelt(frmhrkteklifalinan.msk_dat_teslimtarihi)
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        rpstokhareket.MdiParent = Me
        rpstokhareket.Show()
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ' rpstokdurum is also shown by StokDurumRaporuToolStripMenuItem_Click. Through the default
        ' instance, both reach the same window.
        rpstokdurum.MdiParent = Me
        rpstokdurum.Show()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        rpminumumstokseviye.MdiParent = Me
        rpminumumstokseviye.Show()
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        ' rpstoksayim is likewise shared with StokSayımRaporuToolStripMenuItem_Click.
        rpstoksayim.MdiParent = Me
        rpstoksayim.Show()
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        rpstokliste.MdiParent = Me
        rpstokliste.Show()
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        rpcariextre.MdiParent = Me
        rpcariextre.Show()
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        rpfaturaliste.MdiParent = Me
        rpfaturaliste.Show()
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        rpcaridurum.MdiParent = Me
        rpcaridurum.Show()
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        ' rpcariozet and rpaylikalissatis in the next handler are also referenced by
        ' CariÖzetToplamRaporuToolStripMenuItem_Click and
        ' AylıkAlışSatışRaporuToolStripMenuItem_Click.
        rpcariozet.MdiParent = Me
        rpcariozet.Show()
    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        rpaylikalissatis.MdiParent = Me
        rpaylikalissatis.Show()

    End Sub

    Private Sub ToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem13.Click
        ' The same rpkasadurum window is also referenced by kasaliste_Click and
        ' KasaDurumRaporuToolStripMenuItem_Click.
        rpkasadurum.MdiParent = Me
        rpkasadurum.Show()
    End Sub

    Private Sub ToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem15.Click
        rpmaliyetlistesi.MdiParent = Me
        rpmaliyetlistesi.Show()
    End Sub

    Private Sub StokAçılışFişiToolStripMenuItem_Click(sender As Object, e As EventArgs)
        frmhrkstokcikis.MdiParent = Me
        frmhrkstokacilis.Show()
        frmhrkstokacilis.ddl_int_fisislemturu_id.SelectedValue = 4
        frmhrkstokacilis.ddl_int_hareket_id.SelectedValue = 2
        ' Type 4 is given to both the combo and fisnoolustur, so the proposed number continues the
        ' type-4 fiş sequence.
        frmhrkstokacilis.txt_nva_fisno.Text = fisnoolustur(4)
        frmhrkstokacilis.msk_dat_fistarihi.Text = Now.ToShortDateString
        ' When the culture's short date comes out as 9 characters, for example a one-digit day in
        ' a d.MM.yyyy pattern, a leading 0 brings it to 10. Other lengths are left as they are.
        If frmhrkstokacilis.msk_dat_fistarihi.Text.Length = 9 Then
            frmhrkstokacilis.msk_dat_fistarihi.Text = "0" & frmhrkstokacilis.msk_dat_fistarihi.Text
        End If

        frmhrkstokacilis.msk_dat_fissaati.Text = Now.ToLongTimeString
    End Sub

    ' Fonksiyonlar
    Function cariborcalacakmakbuznoolustur(cariislemturu As Integer)
        ' Next makbuzno in tbl_carihareket for one cariislemturu_id, using the same MAX+1 scheme.
        ' The cari debit and credit handlers call it with 2 and 3.
        Dim sayi As Integer = 0
        Try

            Dim sql As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_carihareket where cariislemturu_id=" & cariislemturu.ToString


            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr.Item("makbuzno").ToString) Then
                sayi += 1
            Else
                For Each satir As DataRow In dt.Rows
                    sayi = CInt(satir.Item("makbuzno")) + 1
                Next
            End If
            Return (sayi)
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If

        End Try

    End Function

    ''' <summary>
    ''' Runs exactly the same query on tbl_carihareket as cariborcalacakmakbuznoolustur. The senet
    ''' handlers pass 4 and 5, and only that id keeps their numbers apart from the cari ones.
    ''' </summary>
    Function senetgiriscikismakbuznoolustur(cariislemturu As Integer)
        Dim sayi As Integer = 0
        Try

            Dim sql As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_carihareket where cariislemturu_id=" & cariislemturu.ToString


            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr.Item("makbuzno").ToString) Then
                sayi += 1
            Else
                For Each satir As DataRow In dt.Rows
                    sayi = CInt(satir.Item("makbuzno")) + 1
                Next
            End If
            Return (sayi)
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If

        End Try

    End Function

    ''' <summary>
    ''' Kasa makbuz numbers from tbl_kasahareket per kasaislemturu_id. The kasa handlers pass 2, 3
    ''' and 4, one sequence each.
    ''' </summary>
    Function tahsilatodememakbuznoolustur(kasaislemturu As Integer)
        Dim sayi As Integer = 0
        Try

            Dim sql As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_kasahareket where kasaislemturu_id=" & kasaislemturu.ToString


            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr.Item("makbuzno").ToString) Then
                sayi += 1
            Else
                For Each satir As DataRow In dt.Rows
                    sayi = CInt(satir.Item("makbuzno")) + 1
                Next
            End If
            Return (sayi)
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If

        End Try

    End Function

    ''' <summary>
    ''' Bank makbuz numbers from tbl_bankahesaphareket per bankaislemturu_id. Seven handlers use it,
    ''' with ids 2 through 8, each id getting its own sequence.
    ''' </summary>
    Function bankatahsilatodememakbuznoolustur(bankaislemturu As Integer)
        Dim sayi As Integer = 0
        Try

            Dim sql As String = "select MAX(CONVERT(int,makbuzno)) AS makbuzno from tbl_bankahesaphareket where bankaislemturu_id=" & bankaislemturu.ToString


            dt = vtb.oku_tabloya(sql)
            dr = dt.Rows(0)
            If String.IsNullOrEmpty(dr.Item("makbuzno").ToString) Then
                sayi += 1
            Else
                For Each satir As DataRow In dt.Rows
                    sayi = CInt(satir.Item("makbuzno")) + 1
                Next
            End If
            Return (sayi)
        Catch ex As Exception

            lbluyari.Text = ex.Message.ToString
            If ex.Message = "Nesne başvurusu bir nesnenin örneğine ayarlanmadı." Then

            End If

        End Try

    End Function
    ''' <summary>
    ''' Type 2 with hareket 2. The date box goes to tarihduzelt before the time box is written.
    ''' </summary>
    Private Sub CariBorçToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariBorçToolStripMenuItem.Click
        frmhrkcariborc.MdiParent = Me
        frmhrkcariborc.Show()
        frmhrkcariborc.ddl_int_cariislemturu_id.SelectedValue = 2
        frmhrkcariborc.ddl_int_hareket_id.SelectedValue = 2

        frmhrkcariborc.txt_nva_makbuzno.Text = cariborcalacakmakbuznoolustur(2)

        frmhrkcariborc.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkcariborc.msk_dat_makbuztarihi)
        frmhrkcariborc.msk_dat_makbuzsaati.Text = Now.ToLongTimeString

    End Sub

    ''' <summary>
    ''' Type 3 with hareket 3. It uses the same generator as the debit handler, so the two sequences
    ''' are kept apart only by that id.
    ''' </summary>
    Private Sub CariAlacakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariAlacakToolStripMenuItem.Click
        frmhrkcarialacak.MdiParent = Me
        frmhrkcarialacak.Show()
        frmhrkcarialacak.ddl_int_cariislemturu_id.SelectedValue = 3
        frmhrkcarialacak.ddl_int_hareket_id.SelectedValue = 3
        frmhrkcarialacak.txt_nva_makbuzno.Text = cariborcalacakmakbuznoolustur(3)
        frmhrkcarialacak.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkcarialacak.msk_dat_makbuztarihi)
        frmhrkcarialacak.msk_dat_makbuzsaati.Text = Now.ToLongTimeString


    End Sub
    Private Sub kasahareket_Click(sender As Object, e As EventArgs) Handles kasahareket.Click
        rpkasahareket.MdiParent = Me
        rpkasahareket.Show()
    End Sub

    Private Sub KasalarArasıVirmanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KasalarArasıVirmanToolStripMenuItem.Click
        ' Opened without MdiParent, so it appears as a separate top-level window. Only the kasa
        ' type combo (4) is preset, with no hareket combo.
        frmhrkkasaralasivirman.Show()

        frmhrkkasaralasivirman.ddl_int_kasaislemturu_id.SelectedValue = 4
        frmhrkkasaralasivirman.txt_nva_makbuzno.Text = tahsilatodememakbuznoolustur(4)
        frmhrkkasaralasivirman.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkkasaralasivirman.msk_dat_makbuztarihi)
        frmhrkkasaralasivirman.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
    End Sub

    Private Sub KasadanÖdemeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KasadanÖdemeToolStripMenuItem.Click
        ' Type 3 with hareket 3 and a number from the type-3 kasa sequence. Like the other kasa
        ' forms, it opens outside this window.
        frmhrkkasadanodeme.Show()
        frmhrkkasadanodeme.ddl_int_kasaislemturu_id.SelectedValue = 3
        frmhrkkasadanodeme.ddl_int_hareket_id.SelectedValue = 3
        frmhrkkasadanodeme.txt_nva_makbuzno.Text = tahsilatodememakbuznoolustur(3)
        frmhrkkasadanodeme.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkkasadanodeme.msk_dat_makbuztarihi)
        frmhrkkasadanodeme.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
    End Sub

    Private Sub KasaTahsilatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KasaTahsilatToolStripMenuItem.Click
        ' Type 2 with hareket 2, the counterpart of the kasa payment handler.
        frmhrkkasayatahsilat.Show()
        frmhrkkasayatahsilat.ddl_int_kasaislemturu_id.SelectedValue = 2
        frmhrkkasayatahsilat.ddl_int_hareket_id.SelectedValue = 2
        frmhrkkasayatahsilat.txt_nva_makbuzno.Text = tahsilatodememakbuznoolustur(2)
        frmhrkkasayatahsilat.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkkasayatahsilat.msk_dat_makbuztarihi)
        frmhrkkasayatahsilat.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
    End Sub

    Private Sub BankadanTahsilatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankadanTahsilatToolStripMenuItem.Click


        ' The bank forms open without MdiParent, as the kasa ones do. In the bank handlers,
        ' hareket 2 goes with types 2, 5 and 7, and hareket 3 with 3, 6 and 8.
        frmhrkbankagelenhavale.Show()
        frmhrkbankagelenhavale.ddl_int_bankaislemturu_id.SelectedValue = 2
        frmhrkbankagelenhavale.ddl_int_hareket_id.SelectedValue = 2
        frmhrkbankagelenhavale.txt_nva_makbuzno.Text = bankatahsilatodememakbuznoolustur(2)
        frmhrkbankagelenhavale.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkbankagelenhavale.msk_dat_makbuztarihi)
        frmhrkbankagelenhavale.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
    End Sub

    Private Sub BankayaÖdemeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankayaÖdemeToolStripMenuItem.Click

        frmhrkbankagidenhavale.Show()
        frmhrkbankagidenhavale.ddl_int_bankaislemturu_id.SelectedValue = 3
        frmhrkbankagidenhavale.ddl_int_hareket_id.SelectedValue = 3
        frmhrkbankagidenhavale.txt_nva_makbuzno.Text = bankatahsilatodememakbuznoolustur(3)
        frmhrkbankagidenhavale.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        frmhrkbankagidenhavale.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
        ' Here tarihduzelt runs after the time box is filled, unlike the other bank handlers. The
        ' date box was already set just before, so the call still follows its assignment.
        vtb.tarihduzelt(frmhrkbankagidenhavale.msk_dat_makbuztarihi)
    End Sub

    Private Sub BankalarArasıTransferToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankalarArasıTransferToolStripMenuItem.Click
        ' Transfer between banks: only the type combo (4) is set, with no hareket value, matching
        ' the kasa transfer handler.
        frmhrkbankavirman.Show()
        frmhrkbankavirman.ddl_int_bankaislemturu_id.SelectedValue = 4
        frmhrkbankavirman.txt_nva_makbuzno.Text = bankatahsilatodememakbuznoolustur(4)
        frmhrkbankavirman.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkbankavirman.msk_dat_makbuztarihi)
        frmhrkbankavirman.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
    End Sub
    Private Sub StokAltGrubuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokAltGrubuToolStripMenuItem.Click
        frmsbtstokaltgrubu.MdiParent = Me
        frmsbtstokaltgrubu.Show()
    End Sub

    Private Sub ToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click
        ' Senet entry uses type 4 with hareket 3 and takes its number from
        ' senetgiriscikismakbuznoolustur(4).
        frmhrksenetgirisi.Show()
        frmhrksenetgirisi.ddl_int_cariislemturu_id.SelectedValue = 4
        frmhrksenetgirisi.ddl_int_hareket_id.SelectedValue = 3
        frmhrksenetgirisi.txt_nva_makbuzno.Text = senetgiriscikismakbuznoolustur(4)
        frmhrksenetgirisi.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrksenetgirisi.msk_dat_makbuztarihi)
        frmhrksenetgirisi.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
    End Sub

    Private Sub ToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
        ' Senet exit uses type 5 with hareket 2, so its numbers run separately from senet entry.
        frmhrksenetcikis.Show()
        frmhrksenetcikis.ddl_int_cariislemturu_id.SelectedValue = 5
        frmhrksenetcikis.ddl_int_hareket_id.SelectedValue = 2
        frmhrksenetcikis.txt_nva_makbuzno.Text = senetgiriscikismakbuznoolustur(5)
        frmhrksenetcikis.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrksenetcikis.msk_dat_makbuztarihi)
        frmhrksenetcikis.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
    End Sub

    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        ' Opens the cari installment list as an MDI child, with nothing preset.
        frmlstcariislemtaksit.MdiParent = Me
        frmlstcariislemtaksit.Show()

    End Sub
    Private Sub StokAçılışFişiToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles StokAçılışFişiToolStripMenuItem.Click
        ' Shown without MdiParent. Its date is padded by hand rather than passed to tarihduzelt.
        frmhrkstokacilis.Show()
        frmhrkstokacilis.ddl_int_fisislemturu_id.SelectedValue = 4
        frmhrkstokacilis.ddl_int_hareket_id.SelectedValue = 2
        frmhrkstokacilis.txt_nva_fisno.Text = fisnoolustur(4)
        frmhrkstokacilis.msk_dat_fistarihi.Text = Now.ToShortDateString
        ' Same padding rule as the other stock fiş handlers: only a 9-character short date gets
        ' the leading 0, so a 10-character one passes through unchanged.
        If frmhrkstokacilis.msk_dat_fistarihi.Text.Length = 9 Then
            frmhrkstokacilis.msk_dat_fistarihi.Text = "0" & frmhrkstokacilis.msk_dat_fistarihi.Text
        End If

        frmhrkstokacilis.msk_dat_fissaati.Text = Now.ToLongTimeString
    End Sub

    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        frmhrkstokgiris.MdiParent = Me
        ' Stock entry form: type 2, with its number from fisnoolustur(2). Unlike the invoice
        ' forms, the date is only padded, and the time is written after the padding.
        frmhrkstokgiris.Show()
        frmhrkstokgiris.ddl_int_fisislemturu_id.SelectedValue = 2
        frmhrkstokgiris.ddl_int_hareket_id.SelectedValue = 2
        frmhrkstokgiris.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkstokgiris.ddl_int_odeme.SelectedValue = 2
        frmhrkstokgiris.ddl_int_odemeturu.SelectedValue = 2
        frmhrkstokgiris.txt_nva_fisno.Text = fisnoolustur(2)
        frmhrkstokgiris.msk_dat_fistarihi.Text = Now.ToShortDateString
        If frmhrkstokgiris.msk_dat_fistarihi.Text.Length = 9 Then
            frmhrkstokgiris.msk_dat_fistarihi.Text = "0" & frmhrkstokgiris.msk_dat_fistarihi.Text
        End If

        frmhrkstokgiris.msk_dat_fissaati.Text = Now.ToLongTimeString
    End Sub

    Private Sub ToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem18.Click
        frmhrkstokcikis.MdiParent = Me
        ' Stock exit: type 3 for both combos, the type-3 fiş sequence, and the same date padding.
        frmhrkstokcikis.Show()
        frmhrkstokcikis.ddl_int_fisislemturu_id.SelectedValue = 3
        frmhrkstokcikis.ddl_int_hareket_id.SelectedValue = 3
        frmhrkstokcikis.ddl_int_kdvdahilharic_id.SelectedValue = 2
        frmhrkstokcikis.ddl_int_odeme.SelectedValue = 2
        frmhrkstokcikis.ddl_int_odemeturu.SelectedValue = 2
        frmhrkstokcikis.txt_nva_fisno.Text = fisnoolustur(3)
        frmhrkstokcikis.msk_dat_fistarihi.Text = Now.ToShortDateString
        If frmhrkstokcikis.msk_dat_fistarihi.Text.Length = 9 Then
            frmhrkstokcikis.msk_dat_fistarihi.Text = "0" & frmhrkstokcikis.msk_dat_fistarihi.Text
        End If

        frmhrkstokcikis.msk_dat_fissaati.Text = Now.ToLongTimeString
    End Sub

    Private Sub ToolStripMenuItem19_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem19.Click
        frmlststokfisleri.MdiParent = Me
        frmlststokfisleri.Show()
    End Sub

    Private Sub BankadanParaÇekmeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankadanParaÇekmeToolStripMenuItem.Click

        ' Withdrawal: type 6 with hareket 3, numbered from the type-6 bank sequence.
        frmhrkbankadanparacekme.Show()
        frmhrkbankadanparacekme.ddl_int_bankaislemturu_id.SelectedValue = 6
        frmhrkbankadanparacekme.ddl_int_hareket_id.SelectedValue = 3
        frmhrkbankadanparacekme.txt_nva_makbuzno.Text = bankatahsilatodememakbuznoolustur(6)
        frmhrkbankadanparacekme.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkbankadanparacekme.msk_dat_makbuztarihi)
        frmhrkbankadanparacekme.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
    End Sub

    Private Sub BankayaParaYatırmaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankayaParaYatırmaToolStripMenuItem.Click
        ' Deposit: type 5 with hareket 2, numbered from the type-5 bank sequence.
        frmhrkbankayaparayatirma.Show()
        frmhrkbankayaparayatirma.ddl_int_bankaislemturu_id.SelectedValue = 5
        frmhrkbankayaparayatirma.ddl_int_hareket_id.SelectedValue = 2
        frmhrkbankayaparayatirma.txt_nva_makbuzno.Text = bankatahsilatodememakbuznoolustur(5)
        frmhrkbankayaparayatirma.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkbankayaparayatirma.msk_dat_makbuztarihi)
        frmhrkbankayaparayatirma.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
    End Sub

    Private Sub BankayaTahsilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankayaTahsilToolStripMenuItem.Click


        ' Type 7 with hareket 2, numbered from the type-7 bank sequence.
        frmhrkbankatahsil.Show()
        frmhrkbankatahsil.ddl_int_bankaislemturu_id.SelectedValue = 7
        frmhrkbankatahsil.ddl_int_hareket_id.SelectedValue = 2
        frmhrkbankatahsil.txt_nva_makbuzno.Text = bankatahsilatodememakbuznoolustur(7)
        frmhrkbankatahsil.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkbankatahsil.msk_dat_makbuztarihi)
        frmhrkbankatahsil.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
    End Sub

    Private Sub BankadanÖdemeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankadanÖdemeToolStripMenuItem.Click
        ' Type 8 with hareket 3, numbered from the type-8 bank sequence.
        frmhrkbankatediye.Show()
        frmhrkbankatediye.ddl_int_bankaislemturu_id.SelectedValue = 8
        frmhrkbankatediye.ddl_int_hareket_id.SelectedValue = 3
        frmhrkbankatediye.txt_nva_makbuzno.Text = bankatahsilatodememakbuznoolustur(8)
        frmhrkbankatediye.msk_dat_makbuztarihi.Text = Now.ToShortDateString
        vtb.tarihduzelt(frmhrkbankatediye.msk_dat_makbuztarihi)
        frmhrkbankatediye.msk_dat_makbuzsaati.Text = Now.ToLongTimeString
    End Sub

    Private Sub KasaToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles KasaToolStripMenuItem.Click
        ' Opens the same frmsbtkasa form that KasaKartıToolStripMenuItem_Click refers to.
        frmsbtkasa.MdiParent = Me
        frmsbtkasa.Show()

    End Sub


    Private Sub KasaDurumRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs)
        rpkasadurum.MdiParent = Me
        rpkasadurum.Show()
    End Sub
End Class
