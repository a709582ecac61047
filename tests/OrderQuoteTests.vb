''' <summary>
''' Exercises the received and given order screens, the given and received quote screens and their
''' two list screens end to end. Data goes in through controls, and the tests check both the form
''' text and the rows the program wrote. Each test creates its own cari and stock cards with
''' distinct codes and barcodes, so rows left by other tests do not change its results. SavedOrder
''' and SavedQuote log in, enter one line, save and close every form. OpenOrder and OpenQuote then
''' log in again and double-click the record in its list, and the test works on the screen that
''' opens. Orders use islemturu 2 for received and 3 for given, while quotes use 2 for given and 3
''' for received.
''' </summary>
Public Class OrderQuoteTests
    Inherits FormTest

    ''' <summary>A stock card of this test's own, written through the program's veritabani.</summary>
    Private Shared Function NewStock(code As String, barcode As String, buy As Integer, sell As Integer) As Integer
        ' Every card gets unit 1, depot 2 and VAT 18. The buy and sell prices differ so that each
        ' test can tell which of them a screen copied into txt_mny_birimfiyat, for example 5
        ' against 10.
        Exec("insert into tbl_stok(barkod,stokkodu,stokadi,birim_id,depo_id,alisfiyati,satisfiyati,kdv) values('" & barcode & "','" & code & "','" & code & " adı',1,2," & buy & "," & sell & ",18)")
        ' The id is read back by stokkodu, so the code must not already exist on another card, or
        ' the returned id may not be this card's.
        Return CInt(Scalar("select stok_id from tbl_stok where stokkodu='" & code & "'"))
    End Function

    ''' <summary>The one stock movement an order gained, with its quantity and direction checked.</summary>
    Private Shared Function OneMovement(order As Integer, qty As Integer, hareket As Integer) As DataRow
        ' Movements are looked up by siparis_id alone, so any line the order produced counts,
        ' whether it belongs to an invoice or to a waybill.
        Dim m = Query("select * from tbl_stokhareket where siparis_id=" & order)
        Assert.Equal(1, m.Rows.Count)
        Assert.Equal(qty, CInt(m.Rows(0)("miktar")))
        ' In the tests below, hareket_id is 3 for a movement made from a received order and 2 for
        ' one made from a given order.
        Assert.Equal(hareket, CInt(m.Rows(0)("hareket_id")))
        Return m.Rows(0)
    End Function

    ' The order and quote screens open frmtarihsaat with Show, not as a dialog, so Harness.PickDate (modal) does not serve them.
    Private Shared Sub PickDate(button As Button, d As Date)
        button.PerformClick()
        ' The click returns while frmtarihsaat is still open, so the date is set on that form
        ' directly and the form is then closed. Each caller afterwards checks the matching msk_dat
        ' box on its own screen.
        Forms.frmtarihsaat.dtp_dat_tarih.Value = d
        Forms.frmtarihsaat.Close()
    End Sub

    Private Shared Sub PickStock(button As Button, id As Integer)
        button.PerformClick()
        ' RowOf finds the list row whose stok_id equals id, and clicking its stokadi cell fills
        ' the calling screen's stock and price boxes, as the price assertions in the tests show.
        ClickCell(Forms.frmlststokgirisliste.dgv_tbl_malzemeliste, RowOf(Forms.frmlststokgirisliste.dgv_tbl_malzemeliste, "stok_id", id), "stokadi")
    End Sub

    <Fact>
    Public Sub AReceivedOrderIsWrittenWithLinesAndTotalsAndSaved()
        Dim cari = NewCari("RO-CARI")
        Dim s1 = NewStock("RO-S1", "8100001", 5, 10)
        NewStock("RO-S2", "8100002", 20, 40)
        ' The next number for kind 2 is read from the table before the screen opens, and the
        ' screen must show the same number.
        Dim expectedNo = NextNo("tbl_siparisbaslik", "siparisislemturu_id", 2, "siparisno")
        Login().AlınanSiparişToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrksiparisalinan
        Assert.Equal(expectedNo, f.txt_nva_faturano.Text)

        PickDate(f.btnfaturatarihsec, New Date(2024, 3, 5))
        PickDate(f.btnfiilisevktarih, New Date(2024, 4, 9))
        ' Dates are shown as day.month.year: 5 March 2024 appears as 05.03.2024.
        Assert.Equal("05.03.2024", f.msk_dat_faturatarihi.Text)
        Assert.Equal("09.04.2024", f.msk_dat_gecerliliktarihi.Text)
        PickCari(f.btncarikartac, cari)
        Assert.Equal("RO-CARI Ltd", f.txt_nva_cariadi.Text)
        ' Depot 2 matches the depo_id that NewStock gives every card.
        f.ddl_int_depocikis_id.SelectedValue = 2

        ' A line from the stock list: the sale price comes in for a received order.
        PickStock(f.btnmalzemekartiac, s1)
        Assert.Equal(10D, CDec(f.txt_mny_birimfiyat.Text))
        f.txt_int_miktar.Text = "3"
        f.btnstokekle.PerformClick()
        ' A line by barcode, with a discount.
        f.btnyenistok.PerformClick()
        f.txt_nva_barkod.Text = "8100002"
        ' Typing the barcode fills stokkodu with no button press, so the lookup runs as the
        ' barcode text changes.
        Assert.Equal("RO-S2", f.txt_nva_stokkodu.Text)
        f.txt_int_miktar.Text = "2"
        f.txt_int_iskonto.Text = "10"
        f.btnstokekle.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        ' The grid count shows that the second add made a new row rather than replacing the first.
        Assert.Equal(2, Count(f.dgv_tbl_stokhareket))
        ' 3 x 10 + 2 x 40 = 110, discount 8, VAT 18% of 30 and of 80 = 19.8; total 121.8
        Assert.Equal(110D, CDec(f.txt_mny_toplamtutar.Text))
        ' Here toplamtutar is the undiscounted sum, and VAT is taken on each undiscounted line
        ' amount: 110 - 8 + 5.4 + 14.4 = 121.8.
        Assert.Equal(121.8D, CDec(f.txt_mny_geneltoplam.Text))

        ' A grid click loads the line; changing it and Stok Ekle updates it.
        ClickCell(f.dgv_tbl_stokhareket, RowOf(f.dgv_tbl_stokhareket, "stok_id", s1), "stokadi")
        ' The grid click loads the line's quantity back into the boxes, which is what lets the
        ' next btnstokekle edit that line.
        Assert.Equal("3", f.txt_int_miktar.Text)
        f.txt_int_miktar.Text = "4"
        f.btnstokekle.PerformClick()
        ' 4 x 10 + 2 x 40 = 120. Had a 4-unit line been added beside the old one instead, the
        ' total would be 150.
        Assert.Equal(120D, CDec(f.txt_mny_toplamtutar.Text))
        ' Stok Çıkar removes the current line.
        ClickCell(f.dgv_tbl_stokhareket, RowOf(f.dgv_tbl_stokhareket, "stok_id", s1), "stokadi")
        f.btnstokcikar.PerformClick()
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
        ' Only the 2 x 40 line remains, so the total is 80.
        Assert.Equal(80D, CDec(f.txt_mny_toplamtutar.Text))

        f.txt_nva_aciklama.Text = "ilk sipariş"
        ' The id already names a stored header, because adding a line creates it. The id is read
        ' before saving because btnfaturaguncelle leaves this screen for frmlstsiparisliste.
        Dim id = CInt(f.txt_int_siparis_id.Text)
        f.btnfaturaguncelle.PerformClick()
        Assert.True(Forms.frmlstsiparisliste.Visible)
        Dim h = Query("select * from tbl_siparisbaslik where siparisbaslik_id=" & id).Rows(0)
        Assert.Equal(expectedNo, h("siparisno"))
        Assert.Equal(New Date(2024, 3, 5), CDate(h("siparistarihi")))
        Assert.Equal(New Date(2024, 4, 9), CDate(h("gecerliliktarihi")))
        ' Kind 2 marks this header as a received order.
        Assert.Equal(2, CInt(h("siparisislemturu_id")))
        Assert.Equal("ilk sipariş", h("aciklama"))
        ' The stored total reflects the last edit, the removal that left 80.
        Assert.Equal(80D, CDec(h("toplamtutar")))
    End Sub

    ''' <summary>A saved received (2) or given (3) order with one line, entered through its form; returns its id.</summary>
    Private Shared Function SavedOrder(given As Boolean, cari As Integer, stock As Integer, qty As Integer) As Integer
        Dim main = Login()
        If given Then
            main.VerilenSiparişToolStripMenuItem.PerformClick()
            Dim g = Forms.frmhrksiparisverilen
            PickCari(g.btncarikartac, cari)
            ' A given order is tied to a depogiris, while the received branch below uses a
            ' depocikis. Both are set to depot 2 to match the stock cards.
            g.ddl_int_depogiris_id.SelectedValue = 2
            PickStock(g.btnmalzemekartiac, stock)
            g.txt_int_miktar.Text = qty.ToString()
            g.btnstokekle.PerformClick()
            ' The function's return variable is assigned here, before btnfaturaguncelle moves to
            ' the list, so the id is kept and CloseAll still runs before the function returns.
            SavedOrder = CInt(g.txt_int_siparis_id.Text)
            g.btnfaturaguncelle.PerformClick()
        Else
            main.AlınanSiparişToolStripMenuItem.PerformClick()
            Dim r = Forms.frmhrksiparisalinan
            PickCari(r.btncarikartac, cari)
            r.ddl_int_depocikis_id.SelectedValue = 2
            PickStock(r.btnmalzemekartiac, stock)
            r.txt_int_miktar.Text = qty.ToString()
            r.btnstokekle.PerformClick()
            SavedOrder = CInt(r.txt_int_siparis_id.Text)
            r.btnfaturaguncelle.PerformClick()
        End If
        ' No form stays open afterwards, so every caller must log in again, as OpenOrder does.
        CloseAll()
    End Function

    ''' <summary>Opens an order from Sipariş Listesi by a double-click, as a user does.</summary>
    Private Shared Sub OpenOrder(id As Integer)
        Login().SiparişListesiToolStripMenuItem.PerformClick()
        ' The row is matched by siparisbaslik_id, so orders from other tests in the list do not
        ' matter. The trailing True is the argument that turns the click into a double-click.
        ClickCell(Forms.frmlstsiparisliste.dgv_tbl_faturaliste, RowOf(Forms.frmlstsiparisliste.dgv_tbl_faturaliste, "siparisbaslik_id", id), "siparisno", True)
    End Sub

    <Fact>
    Public Sub AReceivedOrderIsInvoicedWithItsLines()
        Dim cari = NewCari("ROF-CARI")
        Dim stock = NewStock("ROF-S", "8200001", 5, 10)
        Dim id = SavedOrder(False, cari, stock, 3)
        OpenOrder(id)
        Dim f = Forms.frmhrksiparisalinan
        ' The reopened order shows the one line that SavedOrder entered, so that line was stored
        ' with the header.
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
        f.btnfaturalandir.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        ' Invoicing adds a single movement of 3 units with hareket_id 3. It points to the order
        ' through siparis_id and to the new invoice through fatura_id.
        Dim m = OneMovement(id, 3, 3)
        Dim fatura = Query("select * from tbl_fatura where fatura_id=" & CInt(m("fatura_id"))).Rows(0)
        ' A received order's invoice gets faturaislemturu_id 3, while the given-order test below
        ' expects 2.
        Assert.Equal(3, CInt(fatura("faturaislemturu_id")))
        Assert.Equal(cari, CInt(fatura("cari_id")))
        ' 3 units x sell price 10 = 30.
        Assert.Equal(30D, CDec(fatura("toplamtutar")))
        ' An invoiced order's durumu becomes F, while a waybill sets İrs. instead, as the next
        ' test shows.
        Assert.Equal("F", Scalar("select durumu from tbl_siparisbaslik where siparisbaslik_id=" & id))
        Dim inv = Forms.frmhrkfaturasatis
        Assert.True(inv.Visible)
        ' The invoice screen that opens is loaded with the id of the invoice just written.
        Assert.Equal(fatura("fatura_id").ToString(), inv.txt_int_fatura_id.Text)
    End Sub

    <Fact>
    Public Sub AReceivedOrderIsTurnedIntoADispatchWaybill()
        Dim cari = NewCari("ROI-CARI")
        Dim stock = NewStock("ROI-S", "8200002", 5, 10)
        Dim id = SavedOrder(False, cari, stock, 2)
        OpenOrder(id)
        Dim f = Forms.frmhrksiparisalinan
        f.btnirsaliye.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        ' The movement matches the invoicing case, 2 units with hareket 3, but it now carries an
        ' irsaliye_id.
        Dim m = OneMovement(id, 2, 3)
        Dim irs = Query("select * from tbl_irsaliye where irsaliye_id=" & CInt(m("irsaliye_id"))).Rows(0)
        ' irsaliyeislemturu_id 3 matches the invoice kind that a received order gets.
        Assert.Equal(3, CInt(irs("irsaliyeislemturu_id")))
        Assert.Equal(cari, CInt(irs("cari_id")))
        Assert.Equal("İrs.", Scalar("select durumu from tbl_siparisbaslik where siparisbaslik_id=" & id))
        Dim w = Forms.frmhrkirsaliyecikis
        Assert.True(w.Visible)
        Assert.Equal(irs("irsaliye_id").ToString(), w.txt_int_irsaliye_id.Text)
    End Sub

    <Fact>
    Public Sub AnOrderInvoicedOrDeliveredAgainOpensTheNewDocumentAndLeavesTheEarlierOnesLines()
        Dim cari = NewCari("ROX-CARI")
        Dim stock = NewStock("ROX-S", "8200009", 5, 10)
        ' The nested loops make eight runs: received or given order, invoice or waybill, and the
        ' earlier document's line either first or after a line with no document.
        For Each given In {False, True}
            For Each doc In {"fatura", "irsaliye"}
                For Each earlierFirst In {True, False}
                    Dim order = SavedOrder(given, cari, stock, 2)
                    OpenOrder(order)
                    ' The variable is typed as Form so it can hold either order screen. Its
                    ' buttons and boxes are therefore found by name through Controls.Find.
                    Dim f As Form = If(given, CType(Forms.frmhrksiparisverilen, Form), Forms.frmhrksiparisalinan)
                    ' Meanwhile another user made a document of the order; its line comes first, or after one with no document.
                    Exec("insert into tbl_" & doc & "(" & doc & "no,cari_id) values('ESKI'," & cari & ")")
                    ' Table and column names are built from doc, so the same statements work on
                    ' tbl_fatura with fatura_id and on tbl_irsaliye with irsaliye_id. The highest
                    ' id is taken as the row just inserted.
                    Dim earlier = Id("select max(" & doc & "_id) from tbl_" & doc)
                    ' This is the shared start of the movement insert: stock, depot 2, hareket 3,
                    ' quantity 2 and this order. The document id is appended afterwards, either as
                    ' null or as the earlier id.
                    Dim movement = "insert into tbl_stokhareket(stok_id,depocikis_id,hareket_id,miktar,siparis_id," & doc & "_id) values(" & stock & ",2,3,2," & order & ","
                    ' When earlierFirst is False, a line with no document is inserted first, so
                    ' the earlier document's line is not the order's first movement.
                    If Not earlierFirst Then Exec(movement & "null)")
                    Exec(movement & earlier & ")")
                    ' The earlier line's id is kept so that, after the click, the test can check
                    ' the line still points to its own document.
                    Dim earlierLine = Id("select max(stokhareket_id) from tbl_stokhareket")
                    ' Passing True makes Find search nested controls too. The button name depends
                    ' on doc.
                    CType(f.Controls.Find(If(doc = "fatura", "btnfaturalandir", "btnirsaliye"), True)(0), Button).PerformClick()
                    ' A received order should open frmhrkfaturasatis or frmhrkirsaliyecikis, and a
                    ' given order frmhrkfaturaalis or frmhrkirsaliyegiris.
                    Dim opened As Form = If(doc = "fatura", If(given, CType(Forms.frmhrkfaturaalis, Form), Forms.frmhrkfaturasatis), If(given, CType(Forms.frmhrkirsaliyegiris, Form), Forms.frmhrkirsaliyecikis))
                    ' The screen that opens must show the highest document id in the table after
                    ' the click.
                    Assert.Equal(Scalar("select max(" & doc & "_id) from tbl_" & doc).ToString(), opened.Controls.Find("txt_int_" & doc & "_id", True)(0).Text)
                    ' The earlier line still holds the ESKI document's id, so the conversion left
                    ' it untouched.
                    Assert.Equal(earlier, Id("select " & doc & "_id from tbl_stokhareket where stokhareket_id=" & earlierLine))
                    ' Everything is closed so that the next pass logs in and opens its own order
                    ' afresh.
                    CloseAll()
                Next
            Next
        Next
    End Sub

    <Fact>
    Public Sub AGivenOrderIsWrittenWithItsValidityDateLinesAndTotalsAndSaved()
        Dim cari = NewCari("GO-CARI")
        Dim s1 = NewStock("GO-S1", "8300001", 5, 10)
        Dim s2 = NewStock("GO-S2", "8300002", 20, 40)
        ' The expected number uses siparisislemturu_id 3, the given-order kind, and the screen's
        ' number is checked against it.
        Dim expectedNo = NextNo("tbl_siparisbaslik", "siparisislemturu_id", 3, "siparisno")
        Login().VerilenSiparişToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrksiparisverilen
        Assert.Equal(expectedNo, f.txt_nva_faturano.Text)
        PickDate(f.btnfaturatarihsec, New Date(2024, 5, 6))
        PickDate(f.btnfiilisevktarih, New Date(2024, 6, 7))
        Assert.Equal("06.05.2024", f.msk_dat_faturatarihi.Text)
        Assert.Equal("07.06.2024", f.msk_dat_gecerliliktarihi.Text)
        PickCari(f.btncarikartac, cari)
        Assert.Equal("GO-CARI Ltd", f.txt_nva_cariadi.Text)
        f.ddl_int_depogiris_id.SelectedValue = 2
        ' The purchase price comes in for a given order.
        PickStock(f.btnmalzemekartiac, s1)
        ' 5 is s1's buy price, not its sell price of 10.
        Assert.Equal(5D, CDec(f.txt_mny_birimfiyat.Text))
        f.txt_int_miktar.Text = "4"
        f.btnstokekle.PerformClick()
        f.btnyenistok.PerformClick()
        f.txt_nva_barkod.Text = "8300002"
        ' The barcode fills txt_int_stok_id with s2's id, so the next line added is for s2.
        Assert.Equal(s2.ToString(), f.txt_int_stok_id.Text)
        f.txt_int_miktar.Text = "1"
        f.btnstokekle.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Assert.Equal(2, Count(f.dgv_tbl_stokhareket))
        ' 4 x 5 + 1 x 20 = 40, VAT 18% = 7.2
        Assert.Equal(40D, CDec(f.txt_mny_toplamtutar.Text))
        Assert.Equal(47.2D, CDec(f.txt_mny_geneltoplam.Text))
        ' A line changed to KDV Dahil stores VAT 0 and its net amount, as an added one does.
        ClickCell(f.dgv_tbl_stokhareket, RowOf(f.dgv_tbl_stokhareket, "stok_id", s1), "stokadi")
        ' Value 3 is the kdvdahilharic choice this test treats as KDV Dahil. Pressing btnstokekle
        ' after the grid click updates the s1 line in place.
        f.ddl_int_kdvdahilharic_id.SelectedValue = 3
        f.btnstokekle.PerformClick()
        Dim d = Query("select kdvtutari, geneltutar from tbl_siparisdetay where stok_id=" & s1).Rows(0)
        ' The 4 x 5 line now stores kdvtutari 0 and geneltutar 20, with no VAT added on top.
        Assert.Equal({0D, 20D}, {CDec(d(0)), CDec(d(1))})
        ClickCell(f.dgv_tbl_stokhareket, RowOf(f.dgv_tbl_stokhareket, "stok_id", s2), "stokadi")
        ' This check makes sure the next btnstokcikar removes s2 and not the s1 line clicked
        ' before.
        Assert.Equal(s2.ToString(), f.txt_int_stok_id.Text)
        f.btnstokcikar.PerformClick()
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
        ' Only the 4 x 5 line is left, so the total is 20.
        Assert.Equal(20D, CDec(f.txt_mny_toplamtutar.Text))

        Dim id = CInt(f.txt_int_siparis_id.Text)
        f.btnfaturaguncelle.PerformClick()
        Assert.True(Forms.frmlstsiparisliste.Visible)
        Dim h = Query("select * from tbl_siparisbaslik where siparisbaslik_id=" & id).Rows(0)
        Assert.Equal(expectedNo, h("siparisno"))
        Assert.Equal(New Date(2024, 5, 6), CDate(h("siparistarihi")))
        Assert.Equal(New Date(2024, 6, 7), CDate(h("gecerliliktarihi")))
        ' A given order stores its depot in depogiris_id, the combo set earlier.
        Assert.Equal(2, CInt(h("depogiris_id")))
        Assert.Equal(3, CInt(h("siparisislemturu_id")))
        Assert.Equal(20D, CDec(h("toplamtutar")))
    End Sub

    <Fact>
    Public Sub AGivenOrderIsInvoicedAsAPurchase()
        Dim cari = NewCari("GOF-CARI")
        Dim stock = NewStock("GOF-S", "8400001", 5, 10)
        Dim id = SavedOrder(True, cari, stock, 6)
        OpenOrder(id)
        Dim f = Forms.frmhrksiparisverilen
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
        f.btnfaturalandir.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Dim m = OneMovement(id, 6, 2)
        Dim fatura = Query("select * from tbl_fatura where fatura_id=" & CInt(m("fatura_id"))).Rows(0)
        Assert.Equal(2, CInt(fatura("faturaislemturu_id")))
        Assert.Equal(cari, CInt(fatura("cari_id")))
        Assert.Equal(30D, CDec(fatura("toplamtutar")))
        Assert.Equal("F", Scalar("select durumu from tbl_siparisbaslik where siparisbaslik_id=" & id))
        Dim inv = Forms.frmhrkfaturaalis
        Assert.True(inv.Visible)
        Assert.Equal(fatura("fatura_id").ToString(), inv.txt_int_fatura_id.Text)
    End Sub

    <Fact>
    Public Sub AGivenOrderIsTurnedIntoAPurchaseWaybill()
        Dim cari = NewCari("GOI-CARI")
        Dim stock = NewStock("GOI-S", "8400002", 5, 10)
        Dim id = SavedOrder(True, cari, stock, 7)
        OpenOrder(id)
        Dim f = Forms.frmhrksiparisverilen
        f.btnirsaliye.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Dim m = OneMovement(id, 7, 2)
        Dim irs = Query("select * from tbl_irsaliye where irsaliye_id=" & CInt(m("irsaliye_id"))).Rows(0)
        Assert.Equal(2, CInt(irs("irsaliyeislemturu_id")))
        Assert.Equal(cari, CInt(irs("cari_id")))
        Assert.Equal("İrs.", Scalar("select durumu from tbl_siparisbaslik where siparisbaslik_id=" & id))
        Dim w = Forms.frmhrkirsaliyegiris
        Assert.True(w.Visible)
        Assert.Equal(irs("irsaliye_id").ToString(), w.txt_int_irsaliye_id.Text)
    End Sub

    <Fact>
    Public Sub AGivenQuoteIsWrittenWithLinesAndTotalsAndSaved()
        Dim cari = NewCari("GQ-CARI")
        Dim s1 = NewStock("GQ-S1", "8500001", 5, 10)
        Dim s2 = NewStock("GQ-S2", "8500002", 20, 40)
        ' Quote numbers come from tbl_teklifbaslik, and teklifislemturu_id 2 is the given-quote
        ' kind.
        Dim expectedNo = NextNo("tbl_teklifbaslik", "teklifislemturu_id", 2, "teklifno")
        Login().VerilenTeklifToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkverilenteklif
        Assert.Equal(expectedNo, f.txt_nva_faturano.Text)
        PickDate(f.btnfaturatarihsec, New Date(2024, 7, 1))
        PickDate(f.btnfiilisevktarih, New Date(2024, 7, 20))
        Assert.Equal("01.07.2024", f.msk_dat_faturatarihi.Text)
        ' On quote screens the second date lands in msk_dat_teslimtarihi, where the order screens
        ' use msk_dat_gecerliliktarihi.
        Assert.Equal("20.07.2024", f.msk_dat_teslimtarihi.Text)
        PickCari(f.btncarikartac, cari)
        Assert.Equal("GQ-CARI Ltd", f.txt_nva_cariadi.Text)
        f.ddl_int_depocikis_id.SelectedValue = 2
        ' A given quote offers the sale price.
        PickStock(f.btnmalzemekartiac, s1)
        Assert.Equal(10D, CDec(f.txt_mny_birimfiyat.Text))
        f.txt_int_miktar.Text = "2"
        f.btnstokekle.PerformClick()
        f.btnyenistok.PerformClick()
        f.txt_nva_barkod.Text = "8500002"
        Assert.Equal(s2.ToString(), f.txt_int_stok_id.Text)
        f.txt_int_miktar.Text = "1"
        f.btnstokekle.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Assert.Equal(2, Count(f.dgv_tbl_stokhareket))
        ' 2 x 10 + 1 x 40 = 60, and 18% VAT of 10.8 gives 70.8.
        Assert.Equal(60D, CDec(f.txt_mny_toplamtutar.Text))
        Assert.Equal(70.8D, CDec(f.txt_mny_geneltoplam.Text))
        ClickCell(f.dgv_tbl_stokhareket, RowOf(f.dgv_tbl_stokhareket, "stok_id", s1), "stokadi")
        Assert.Equal("2", f.txt_int_miktar.Text)
        f.txt_int_miktar.Text = "3"
        f.btnstokekle.PerformClick()
        ' After the edit the total is 3 x 10 + 40 = 70.
        Assert.Equal(70D, CDec(f.txt_mny_toplamtutar.Text))
        ClickCell(f.dgv_tbl_stokhareket, RowOf(f.dgv_tbl_stokhareket, "stok_id", s2), "stokadi")
        f.btnstokcikar.PerformClick()
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
        ' Only the 3 x 10 line remains.
        Assert.Equal(30D, CDec(f.txt_mny_toplamtutar.Text))

        ' Quote screens keep the header id in txt_int_teklifbaslik_id rather than in
        ' txt_int_siparis_id.
        Dim id = CInt(f.txt_int_teklifbaslik_id.Text)
        f.btnfaturaguncelle.PerformClick()
        ' Saving a quote moves on to frmlstteklif.
        Assert.True(Forms.frmlstteklif.Visible)
        Dim h = Query("select * from tbl_teklifbaslik where teklifbaslik_id=" & id).Rows(0)
        Assert.Equal(expectedNo, h("teklifno"))
        Assert.Equal(New Date(2024, 7, 1), CDate(h("tekliftarihi")))
        Assert.Equal(New Date(2024, 7, 20), CDate(h("teslimtarihi")))
        Assert.Equal(2, CInt(h("depocikis_id")))
        Assert.Equal(2, CInt(h("teklifislemturu_id")))
        Assert.Equal(30D, CDec(h("toplamtutar")))
    End Sub

    ''' <summary>A saved given (2) or received (3) quote with one line, entered through its form; returns its id.</summary>
    Private Shared Function SavedQuote(given As Boolean, cari As Integer, stock As Integer, qty As Integer) As Integer
        Dim main = Login()
        If given Then
            main.VerilenTeklifToolStripMenuItem.PerformClick()
            Dim g = Forms.frmhrkverilenteklif
            PickCari(g.btncarikartac, cari)
            ' A given quote uses depocikis and a received one uses depogiris, both set to depot 2
            ' here.
            g.ddl_int_depocikis_id.SelectedValue = 2
            PickStock(g.btnmalzemekartiac, stock)
            g.txt_int_miktar.Text = qty.ToString()
            g.btnstokekle.PerformClick()
            ' As in SavedOrder, the id is taken before saving leaves the screen.
            SavedQuote = CInt(g.txt_int_teklifbaslik_id.Text)
            g.btnfaturaguncelle.PerformClick()
        Else
            main.AlınanTeklifToolStripMenuItem.PerformClick()
            Dim r = Forms.frmhrkteklifalinan
            PickCari(r.btncarikartac, cari)
            r.ddl_int_depogiris_id.SelectedValue = 2
            PickStock(r.btnmalzemekartiac, stock)
            r.txt_int_miktar.Text = qty.ToString()
            r.btnstokekle.PerformClick()
            SavedQuote = CInt(r.txt_int_teklifbaslik_id.Text)
            r.btnfaturaguncelle.PerformClick()
        End If
        CloseAll()
    End Function

    Private Shared Sub OpenQuote(id As Integer)
        Login().TeklifListesiToolStripMenuItem.PerformClick()
        ' The row is matched by teklifbaslik_id, and the teklifno cell is double-clicked.
        ClickCell(Forms.frmlstteklif.dgv_tbl_faturaliste, RowOf(Forms.frmlstteklif.dgv_tbl_faturaliste, "teklifbaslik_id", id), "teklifno", True)
    End Sub

    <Fact>
    Public Sub AGivenQuoteBecomesAReceivedOrderWithItsLines()
        Dim cari = NewCari("GQS-CARI")
        Dim stock = NewStock("GQS-S", "8600001", 5, 10)
        Dim id = SavedQuote(True, cari, stock, 4)
        OpenQuote(id)
        Dim f = Forms.frmhrkverilenteklif
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
        ' On a quote screen, btnfaturalandir turns the quote into an order, as the checks below
        ' show.
        f.btnfaturalandir.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        ' Order lines made from the quote keep its teklifbaslik_id, which is how the test finds
        ' them and, through them, the new order.
        Dim d = Query("select * from tbl_siparisdetay where teklifbaslik_id=" & id)
        Assert.Equal(1, d.Rows.Count)
        Assert.Equal(stock, CInt(d.Rows(0)("stok_id")))
        Assert.Equal(4, CInt(d.Rows(0)("miktar")))
        Dim order = Query("select * from tbl_siparisbaslik where siparisbaslik_id=" & CInt(d.Rows(0)("siparisbaslik_id"))).Rows(0)
        ' A given quote becomes a received order of kind 2.
        Assert.Equal(2, CInt(order("siparisislemturu_id")))
        Assert.Equal(cari, CInt(order("cari_id")))
        ' Both sides record the conversion: the order's durumu is Tek. and the quote's is Sip.
        Assert.Equal("Tek.", order("durumu"))
        Assert.Equal("Sip.", Scalar("select durumu from tbl_teklifbaslik where teklifbaslik_id=" & id))
        Dim o = Forms.frmhrksiparisalinan
        Assert.True(o.Visible)
        Assert.Equal(order("siparisbaslik_id").ToString(), o.txt_int_siparis_id.Text)
        ' The order screen that opens carries the quote's cari.
        Assert.Equal(cari.ToString(), o.txt_int_cari_id.Text)
        Assert.Equal(1, Count(o.dgv_tbl_stokhareket))
        ' Opened again, the quote takes no new lines and Siparişlendir reopens the same order.
        CloseAll()
        OpenQuote(id)
        ' Once the quote is converted, btnstokekle is disabled on it.
        Assert.False(Forms.frmhrkverilenteklif.btnstokekle.Enabled)
        Forms.frmhrkverilenteklif.btnfaturalandir.PerformClick()
        ' The quote still has one order line, so the second press made no new lines. The order
        ' screen shows the same order as before.
        Assert.Equal(1, CInt(Scalar("select count(*) from tbl_siparisdetay where teklifbaslik_id=" & id)))
        Assert.Equal(order("siparisbaslik_id").ToString(), Forms.frmhrksiparisalinan.txt_int_siparis_id.Text)
    End Sub

    <Fact>
    Public Sub AReceivedQuoteIsWrittenAndBecomesAGivenOrder()
        Dim cari = NewCari("RQ-CARI")
        Dim s1 = NewStock("RQ-S1", "8700001", 5, 10)
        Dim s2 = NewStock("RQ-S2", "8700002", 20, 40)
        Dim expectedNo = NextNo("tbl_teklifbaslik", "teklifislemturu_id", 3, "teklifno")
        Login().AlınanTeklifToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkteklifalinan
        Assert.Equal(expectedNo, f.txt_nva_faturano.Text)
        PickDate(f.btnfaturatarihsec, New Date(2024, 8, 2))
        PickDate(f.btnfiilisevktarih, New Date(2024, 8, 30))
        Assert.Equal("02.08.2024", f.msk_dat_faturatarihi.Text)
        Assert.Equal("30.08.2024", f.msk_dat_teslimtarihi.Text)
        PickCari(f.btncarikartac, cari)
        f.ddl_int_depogiris_id.SelectedValue = 2
        ' A received quote is priced at the purchase price.
        PickStock(f.btnmalzemekartiac, s1)
        Assert.Equal(5D, CDec(f.txt_mny_birimfiyat.Text))
        f.txt_int_miktar.Text = "2"
        f.btnstokekle.PerformClick()
        f.btnyenistok.PerformClick()
        f.txt_nva_barkod.Text = "8700002"
        f.txt_int_miktar.Text = "1"
        f.btnstokekle.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        ' 2 x 5 + 1 x 20 = 30.
        Assert.Equal(30D, CDec(f.txt_mny_toplamtutar.Text))
        ClickCell(f.dgv_tbl_stokhareket, RowOf(f.dgv_tbl_stokhareket, "stok_id", s2), "stokadi")
        f.btnstokcikar.PerformClick()
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
        ' Only the 2 x 5 line is left.
        Assert.Equal(10D, CDec(f.txt_mny_toplamtutar.Text))
        Dim id = CInt(f.txt_int_teklifbaslik_id.Text)
        f.btnfaturaguncelle.PerformClick()
        Dim h = Query("select * from tbl_teklifbaslik where teklifbaslik_id=" & id).Rows(0)
        Assert.Equal(expectedNo, h("teklifno"))
        ' Only the second picked date is checked here, and it is stored as teslimtarihi.
        Assert.Equal(New Date(2024, 8, 30), CDate(h("teslimtarihi")))
        Assert.Equal(3, CInt(h("teklifislemturu_id")))
        Assert.Equal(10D, CDec(h("toplamtutar")))
        CloseAll()

        ' Siparişlendir from the list: the quote's line goes into a new given order.
        OpenQuote(id)
        f = Forms.frmhrkteklifalinan
        ' The same button on a received quote produces a given order of kind 3.
        f.btnfaturalandir.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Dim d = Query("select * from tbl_siparisdetay where teklifbaslik_id=" & id)
        Assert.Equal(1, d.Rows.Count)
        ' The single order line is s1, the one left on the quote after s2 was removed.
        Assert.Equal(s1, CInt(d.Rows(0)("stok_id")))
        Dim order = Query("select * from tbl_siparisbaslik where siparisbaslik_id=" & CInt(d.Rows(0)("siparisbaslik_id"))).Rows(0)
        Assert.Equal(3, CInt(order("siparisislemturu_id")))
        Assert.Equal(cari, CInt(order("cari_id")))
        Assert.Equal("Sip.", Scalar("select durumu from tbl_teklifbaslik where teklifbaslik_id=" & id))
        Dim o = Forms.frmhrksiparisverilen
        Assert.True(o.Visible)
        Assert.Equal(order("siparisbaslik_id").ToString(), o.txt_int_siparis_id.Text)
    End Sub

    Private Shared Sub Shows(g As DataGridView, key As String, ParamArray wanted() As Integer)
        ' Every wanted id must appear in the grid, while other rows, such as those from other
        ' tests, may appear too.
        Assert.Subset(New HashSet(Of Integer)(Ids(g, key)), New HashSet(Of Integer)(wanted))
    End Sub

    <Fact>
    Public Sub TheOrderListFiltersByCustomerItemNumberTypeDepotAndDates()
        Dim a = SavedOrder(False, NewCari("OLA-CARI"), NewStock("OLA-S", "8800001", 5, 10), 1)
        Dim b = SavedOrder(True, NewCari("OLB-CARI"), NewStock("OLB-S", "8800002", 5, 10), 1)
        Login().SiparişListesiToolStripMenuItem.PerformClick()
        Dim l = Forms.frmlstsiparisliste
        Dim g = l.dgv_tbl_faturaliste
        Shows(g, "siparisbaslik_id", a, b)
        l.txt_nva_firmaadi.Text = "OLA-CARI"
        ' Setting the text alone refilters the grid. Equality with {a} means no other order
        ' matches OLA-CARI.
        Assert.Equal({a}, Ids(g, "siparisbaslik_id"))
        l.txt_nva_firmaadi.Text = "OLB"
        ' A partial firm name is enough to find b.
        Assert.Equal({b}, Ids(g, "siparisbaslik_id"))
        l.txt_nva_malzemeadi.Text = "OLA-S"
        ' Only a is shown even though the firm box still says OLB, so each changed box filters on
        ' its own value rather than narrowing the earlier filter.
        Assert.Equal({a}, Ids(g, "siparisbaslik_id"))
        l.txt_nva_siparisno.Text = CStr(Scalar("select siparisno from tbl_siparisbaslik where siparisbaslik_id=" & b))
        Shows(g, "siparisbaslik_id", b)
        Assert.DoesNotContain(a, Ids(g, "siparisbaslik_id"))
        ' Kind 3 picks the given order b.
        l.ddl_int_siparisislemturu_id.SelectedValue = 3
        Shows(g, "siparisbaslik_id", b)
        Assert.DoesNotContain(a, Ids(g, "siparisbaslik_id"))
        ' Both orders use depot 2, so filtering by that depot brings both back.
        l.ddl_int_depo_id.SelectedValue = 2
        Shows(g, "siparisbaslik_id", a, b)
        ' One day alone, then a range up to an end date.
        Harness.PickDate(l.btnfaturatarihsec, New Date(2000, 1, 1))
        Assert.Equal("01.01.2000", l.msk_dat_faturatarihi.Text)
        ' No order falls on 1 January 2000, so one day alone empties the grid.
        Assert.Empty(Ids(g, "siparisbaslik_id"))
        Harness.PickDate(l.btnsontarihsec, Today)
        ' With the end date set to today, the range starting 1 January 2000 takes both orders in.
        Shows(g, "siparisbaslik_id", a, b)
        Harness.PickDate(l.btnsontarihsec, New Date(2000, 1, 2))
        ' An end date of 2 January 2000 narrows the range back to nothing.
        Assert.Empty(Ids(g, "siparisbaslik_id"))
        ' Temizle empties the boxes and the combos, and the grid shows every order again.
        l.btntemizle.PerformClick()
        Assert.Equal("", l.txt_nva_firmaadi.Text & l.txt_nva_malzemeadi.Text & l.txt_nva_siparisno.Text & l.ddl_int_depo_id.Text)
        ' A cleared masked box shows only the mask's dots and blanks.
        Assert.Equal("  .  .", l.msk_dat_faturatarihi.Text)
        Assert.Equal("  .  .", l.msk_dat_faturatarihi1.Text)
        Shows(g, "siparisbaslik_id", a, b)
    End Sub

    <Fact>
    Public Sub TheOrderListOpensNewAndExistingOrders()
        Dim cari = NewCari("OLN-CARI")
        Dim a = SavedOrder(False, cari, NewStock("OLN-S", "8800003", 5, 10), 1)
        Dim main = Login()
        main.SiparişListesiToolStripMenuItem.PerformClick()
        ' btnalisfaturasi opens a new given order of kind 3, and btnsatisfaturasi below opens a
        ' new received one of kind 2. Each shows the next number for its kind.
        Forms.frmlstsiparisliste.btnalisfaturasi.PerformClick()
        Assert.True(Forms.frmhrksiparisverilen.Visible)
        Assert.Equal(3, Forms.frmhrksiparisverilen.ddl_int_faturaislemturu_id.SelectedValue)
        Assert.Equal(NextNo("tbl_siparisbaslik", "siparisislemturu_id", 3, "siparisno"), Forms.frmhrksiparisverilen.txt_nva_faturano.Text)
        CloseAll()
        Login().SiparişListesiToolStripMenuItem.PerformClick()
        Forms.frmlstsiparisliste.btnsatisfaturasi.PerformClick()
        Assert.True(Forms.frmhrksiparisalinan.Visible)
        Assert.Equal(2, Forms.frmhrksiparisalinan.ddl_int_faturaislemturu_id.SelectedValue)
        Assert.Equal(NextNo("tbl_siparisbaslik", "siparisislemturu_id", 2, "siparisno"), Forms.frmhrksiparisalinan.txt_nva_faturano.Text)
        CloseAll()
        ' Değiştir opens the selected order with its lines.
        Login().SiparişListesiToolStripMenuItem.PerformClick()
        Dim g = Forms.frmlstsiparisliste.dgv_tbl_faturaliste
        ' Using a's index in Ids as the row index relies on Ids listing rows in grid order.
        g.CurrentCell = g.Rows(Ids(g, "siparisbaslik_id").IndexOf(a)).Cells("siparisno")
        ' btnduzelt opens the current row's order. Here that is the received order a, so it opens
        ' in frmhrksiparisalinan.
        Forms.frmlstsiparisliste.btnduzelt.PerformClick()
        Dim f = Forms.frmhrksiparisalinan
        Assert.True(f.Visible)
        Assert.Equal(a.ToString(), f.txt_int_siparis_id.Text)
        Assert.Equal("OLN-CARI Ltd", f.txt_nva_cariadi.Text)
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
    End Sub

    <Fact>
    Public Sub TheOrderListDeletesOnlyAnOrderWithoutLines()
        Dim cari = NewCari("OLD-CARI")
        Dim stock = NewStock("OLD-S", "8800004", 5, 10)
        Dim full = SavedOrder(False, cari, stock, 1)
        ' An order whose only line was taken out again.
        Login().AlınanSiparişToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrksiparisalinan
        PickCari(f.btncarikartac, cari)
        f.ddl_int_depocikis_id.SelectedValue = 2
        PickStock(f.btnmalzemekartiac, stock)
        ' Adding the line and then removing it leaves a stored header with no lines.
        f.btnstokekle.PerformClick()
        ClickCell(f.dgv_tbl_stokhareket, RowOf(f.dgv_tbl_stokhareket, "stok_id", stock), "stokadi")
        f.btnstokcikar.PerformClick()
        Dim empty = CInt(f.txt_int_siparis_id.Text)
        f.btnfaturaguncelle.PerformClick()
        Dim l = Forms.frmlstsiparisliste
        Dim g = l.dgv_tbl_faturaliste
        g.CurrentCell = g.Rows(Ids(g, "siparisbaslik_id").IndexOf(full)).Cells("siparisno")
        ' The order that has a line is refused with the lbluyari text, and its header row stays.
        l.btnsil.PerformClick()
        Assert.Equal("Fiş satırında İşlem Görmüş", l.lbluyari.Text)
        Assert.Equal(1, CInt(Scalar("select count(*) from tbl_siparisbaslik where siparisbaslik_id=" & full)))
        g.CurrentCell = g.Rows(Ids(g, "siparisbaslik_id").IndexOf(empty)).Cells("siparisno")
        ' The emptied order is removed from both the table and the grid.
        l.btnsil.PerformClick()
        Assert.Equal(0, CInt(Scalar("select count(*) from tbl_siparisbaslik where siparisbaslik_id=" & empty)))
        Assert.DoesNotContain(empty, Ids(g, "siparisbaslik_id"))
    End Sub

    <Fact>
    Public Sub TheQuoteListFiltersByCustomerItemNumberTypeDepotAndDates()
        Dim a = SavedQuote(True, NewCari("QLA-CARI"), NewStock("QLA-S", "8900001", 5, 10), 1)
        Dim b = SavedQuote(False, NewCari("QLB-CARI"), NewStock("QLB-S", "8900002", 5, 10), 1)
        Login().TeklifListesiToolStripMenuItem.PerformClick()
        Dim l = Forms.frmlstteklif
        Dim g = l.dgv_tbl_faturaliste
        Shows(g, "teklifbaslik_id", a, b)
        l.txt_nva_firmaadi.Text = "QLA-CARI"
        Assert.Equal({a}, Ids(g, "teklifbaslik_id"))
        l.txt_nva_firmaadi.Text = "QLB"
        Assert.Equal({b}, Ids(g, "teklifbaslik_id"))
        l.txt_nva_malzemeadi.Text = "QLA-S"
        Assert.Equal({a}, Ids(g, "teklifbaslik_id"))
        l.txt_nva_siparisno.Text = CStr(Scalar("select teklifno from tbl_teklifbaslik where teklifbaslik_id=" & b))
        Shows(g, "teklifbaslik_id", b)
        Assert.DoesNotContain(a, Ids(g, "teklifbaslik_id"))
        ' On the quote list, kind 2 picks the given quote a, the reverse of the order list, where
        ' 3 picked the given order.
        l.ddl_int_siparisislemturu_id.SelectedValue = 2
        Shows(g, "teklifbaslik_id", a)
        Assert.DoesNotContain(b, Ids(g, "teklifbaslik_id"))
        l.ddl_int_depo_id.SelectedValue = 2
        Shows(g, "teklifbaslik_id", a, b)
        Harness.PickDate(l.btnfaturatarihsec, New Date(2000, 1, 1))
        Assert.Equal("01.01.2000", l.msk_dat_faturatarihi.Text)
        Assert.Empty(Ids(g, "teklifbaslik_id"))
        ' With the end date set to today, the range starting 1 January 2000 shows both quotes.
        Harness.PickDate(l.btnsontarihsec, Today)
        Shows(g, "teklifbaslik_id", a, b)
        l.btntemizle.PerformClick()
        Assert.Equal("", l.txt_nva_firmaadi.Text & l.txt_nva_malzemeadi.Text & l.txt_nva_siparisno.Text)
        ' After clearing, only the second date box is checked here.
        Assert.Equal("  .  .", l.msk_dat_faturatarihi1.Text)
    End Sub

    <Fact>
    Public Sub TheQuoteListOpensNewAndExistingQuotes()
        Dim a = SavedQuote(False, NewCari("QLN-CARI"), NewStock("QLN-S", "8900003", 5, 10), 1)
        Login().TeklifListesiToolStripMenuItem.PerformClick()
        ' btnverilenteklif opens a new given quote of kind 2, and btnalinanteklif a new received
        ' one of kind 3.
        Forms.frmlstteklif.btnverilenteklif.PerformClick()
        Assert.True(Forms.frmhrkverilenteklif.Visible)
        Assert.Equal(2, Forms.frmhrkverilenteklif.ddl_int_faturaislemturu_id.SelectedValue)
        Assert.Equal(NextNo("tbl_teklifbaslik", "teklifislemturu_id", 2, "teklifno"), Forms.frmhrkverilenteklif.txt_nva_faturano.Text)
        CloseAll()
        Login().TeklifListesiToolStripMenuItem.PerformClick()
        Forms.frmlstteklif.btnalinanteklif.PerformClick()
        Assert.True(Forms.frmhrkteklifalinan.Visible)
        Assert.Equal(3, Forms.frmhrkteklifalinan.ddl_int_faturaislemturu_id.SelectedValue)
        Assert.Equal(NextNo("tbl_teklifbaslik", "teklifislemturu_id", 3, "teklifno"), Forms.frmhrkteklifalinan.txt_nva_faturano.Text)
        CloseAll()
        Login().TeklifListesiToolStripMenuItem.PerformClick()
        Dim g = Forms.frmlstteklif.dgv_tbl_faturaliste
        g.CurrentCell = g.Rows(Ids(g, "teklifbaslik_id").IndexOf(a)).Cells("teklifno")
        ' a is a received quote, so btnduzelt opens it in frmhrkteklifalinan.
        Forms.frmlstteklif.btnduzelt.PerformClick()
        Dim f = Forms.frmhrkteklifalinan
        Assert.True(f.Visible)
        Assert.Equal(a.ToString(), f.txt_int_teklifbaslik_id.Text)
        Assert.Equal("QLN-CARI Ltd", f.txt_nva_cariadi.Text)
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
    End Sub

    <Fact>
    Public Sub AGivenQuoteWithOrderLinesNotYetInAnOrderOpensFromTheList()
        Dim stock = NewStock("QLO-S", "8900004", 5, 10)
        Dim a = SavedQuote(True, NewCari("QLO-CARI"), stock, 1)
        Dim v As New cylevia.veritabani()
        ' The program's own veritabani writes an order line for the quote with no siparisbaslik_id
        ' given, so the line belongs to no order.
        v.islem("insert into tbl_siparisdetay(teklifbaslik_id,stok_id,depocikis_id,miktar) values(" & a & "," & stock & ",2,1)")
        OpenQuote(a)
        ' Opening such a quote leaves frmlstteklif's lbluyari empty and shows the quote under its
        ' own number.
        Assert.Equal("", Forms.frmlstteklif.lbluyari.Text)
        Dim f = Forms.frmhrkverilenteklif
        Assert.True(f.Visible)
        Assert.Equal(CStr(Scalar("select teklifno from tbl_teklifbaslik where teklifbaslik_id=" & a)), f.txt_nva_faturano.Text)
    End Sub

    <Fact>
    Public Sub TheQuoteListDeletesOnlyAQuoteWithoutLines()
        Dim cari = NewCari("QLD-CARI")
        Dim stock = NewStock("QLD-S", "8900005", 5, 10)
        Dim full = SavedQuote(True, cari, stock, 1)
        Login().VerilenTeklifToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkverilenteklif
        PickCari(f.btncarikartac, cari)
        f.ddl_int_depocikis_id.SelectedValue = 2
        PickStock(f.btnmalzemekartiac, stock)
        f.btnstokekle.PerformClick()
        ClickCell(f.dgv_tbl_stokhareket, RowOf(f.dgv_tbl_stokhareket, "stok_id", stock), "stokadi")
        f.btnstokcikar.PerformClick()
        Dim empty = CInt(f.txt_int_teklifbaslik_id.Text)
        f.btnfaturaguncelle.PerformClick()
        Dim l = Forms.frmlstteklif
        Dim g = l.dgv_tbl_faturaliste
        g.CurrentCell = g.Rows(Ids(g, "teklifbaslik_id").IndexOf(full)).Cells("teklifno")
        ' The quote list keeps the same rule as the order list: a quote with a line is refused.
        l.btnsil.PerformClick()
        Assert.Equal("Fiş satırında İşlem Görmüş", l.lbluyari.Text)
        Assert.Equal(1, CInt(Scalar("select count(*) from tbl_teklifbaslik where teklifbaslik_id=" & full)))
        g.CurrentCell = g.Rows(Ids(g, "teklifbaslik_id").IndexOf(empty)).Cells("teklifno")
        l.btnsil.PerformClick()
        Assert.Equal(0, CInt(Scalar("select count(*) from tbl_teklifbaslik where teklifbaslik_id=" & empty)))
    End Sub

    <Fact>
    Public Sub AnOrderLineWithoutACariIsRefusedAndAnInvoicedOrderReopensItsOwnInvoice()
        Dim cari = NewCari("ORR-CARI")
        Dim stock = NewStock("ORR-S", "8900006", 5, 10)
        Dim before = CInt(Scalar("select count(*) from tbl_siparisbaslik"))
        Login().AlınanSiparişToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrksiparisalinan
        f.ddl_int_depocikis_id.SelectedValue = 2
        PickStock(f.btnmalzemekartiac, stock)
        ' With no cari picked, btnstokekle yields only the Cari Seçiniz text, and the unchanged
        ' header count shows that no order was created.
        Assert.Equal({"Cari Seçiniz"}, Modal(Sub() f.btnstokekle.PerformClick()))
        Assert.Equal(before, CInt(Scalar("select count(*) from tbl_siparisbaslik")))
        CloseAll()

        Dim id = SavedOrder(False, cari, stock, 2)
        OpenOrder(id)
        Forms.frmhrksiparisalinan.btnfaturalandir.PerformClick()
        Dim invoices = CInt(Scalar("select count(*) from tbl_fatura"))
        ' The invoice id is read from the order's movement written by the invoicing above.
        Dim invoice = Scalar("select fatura_id from tbl_stokhareket where siparis_id=" & id).ToString()
        CloseAll()
        OpenOrder(id)
        f = Forms.frmhrksiparisalinan
        ' Reopened after invoicing, the order takes no new lines and shows its invoice id.
        Assert.False(f.btnstokekle.Enabled)
        Assert.Equal(invoice, f.txt_int_fatura_id.Text)
        f.btnfaturalandir.PerformClick()
        ' Invoicing again adds neither an invoice nor a movement, and the invoice screen opens on
        ' the existing invoice.
        Assert.Equal(invoices, CInt(Scalar("select count(*) from tbl_fatura")))
        Assert.Equal(1, CInt(Scalar("select count(*) from tbl_stokhareket where siparis_id=" & id)))
        Assert.Equal(invoice, Forms.frmhrkfaturasatis.txt_int_fatura_id.Text)
    End Sub

    <Fact>
    Public Sub YeniStartsANewOrderOrQuoteAndLeavesTheOpenedOneAlone()
        Dim cari = NewCari("ORY-CARI")
        Dim stock = NewStock("ORY-S", "8900007", 5, 10)
        Dim old = SavedOrder(False, cari, stock, 1)
        Dim oldNo = Scalar("select siparisno from tbl_siparisbaslik where siparisbaslik_id=" & old)
        OpenOrder(old)
        Dim f = Forms.frmhrksiparisalinan
        f.btnyenifatura.PerformClick()
        ' The number offered is the opened order's number plus one, read as an integer, and the
        ' grid starts empty.
        Assert.Equal(CStr(CInt(oldNo) + 1), f.txt_nva_faturano.Text)
        Assert.Equal(0, Count(f.dgv_tbl_stokhareket))
        PickCari(f.btncarikartac, cari)
        f.ddl_int_depocikis_id.SelectedValue = 2
        PickStock(f.btnmalzemekartiac, stock)
        f.txt_int_miktar.Text = "2"
        f.btnstokekle.PerformClick()
        ' Adding a line stored a new header at once, with an id above the old one. geneltoplam is
        ' read without pressing btnfaturaguncelle.
        Dim id = CInt(f.txt_int_siparis_id.Text)
        Assert.True(id > old)
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
        ' 2 x sell price 10 = 20, plus 18% VAT, gives 23.6.
        Assert.Equal(23.6D, CDec(Scalar("select geneltoplam from tbl_siparisbaslik where siparisbaslik_id=" & id)))
        ' The opened order keeps its number, so btnyenifatura did not overwrite it.
        Assert.Equal(oldNo, Scalar("select siparisno from tbl_siparisbaslik where siparisbaslik_id=" & old))
        ' Sipariş Liste opens the list.
        f.btnfisliste.PerformClick()
        ' The list that opens contains the order just created.
        Assert.Contains(CInt(f.txt_int_siparis_id.Text), Ids(Forms.frmlstsiparisliste.dgv_tbl_faturaliste, "siparisbaslik_id"))
        CloseAll()
        OpenOrder(SavedOrder(True, cari, stock, 1))
        Dim g = Forms.frmhrksiparisverilen
        g.btnyenifatura.PerformClick()
        ' -1 in the id box marks a screen with no stored header yet.
        Assert.Equal("-1", g.txt_int_siparis_id.Text)
        PickCari(g.btncarikartac, cari)
        g.ddl_int_depogiris_id.SelectedValue = 2
        PickStock(g.btnmalzemekartiac, stock)
        g.txt_int_miktar.Text = "2"
        g.btnstokekle.PerformClick()
        id = CInt(g.txt_int_siparis_id.Text)
        Assert.Equal(1, Count(g.dgv_tbl_stokhareket))
        ' A given order prices at the buy price: 2 x 5 = 10, plus 18%, gives 11.8.
        Assert.Equal(11.8D, CDec(Scalar("select geneltoplam from tbl_siparisbaslik where siparisbaslik_id=" & id)))
        CloseAll()
        OpenQuote(SavedQuote(True, cari, stock, 1))
        Dim q = Forms.frmhrkverilenteklif
        q.btnyenifatura.PerformClick()
        Assert.Equal("-1", q.txt_int_teklifbaslik_id.Text)
        Assert.Equal(0, Count(q.dgv_tbl_stokhareket))
        PickCari(q.btncarikartac, cari)
        q.ddl_int_depocikis_id.SelectedValue = 2
        PickStock(q.btnmalzemekartiac, stock)
        q.txt_int_miktar.Text = "2"
        q.btnstokekle.PerformClick()
        id = CInt(q.txt_int_teklifbaslik_id.Text)
        Assert.Equal(1, Count(q.dgv_tbl_stokhareket))
        ' A given quote prices at the sell price, giving 23.6.
        Assert.Equal(23.6D, CDec(Scalar("select geneltoplam from tbl_teklifbaslik where teklifbaslik_id=" & id)))
        CloseAll()
        OpenQuote(SavedQuote(False, cari, stock, 1))
        Dim r = Forms.frmhrkteklifalinan
        r.btnyenifatura.PerformClick()
        Assert.Equal("-1", r.txt_int_teklifbaslik_id.Text)
        PickCari(r.btncarikartac, cari)
        r.ddl_int_depogiris_id.SelectedValue = 2
        PickStock(r.btnmalzemekartiac, stock)
        r.txt_int_miktar.Text = "2"
        r.btnstokekle.PerformClick()
        id = CInt(r.txt_int_teklifbaslik_id.Text)
        Assert.Equal(1, Count(r.dgv_tbl_stokhareket))
        ' A received quote prices at the buy price, giving 11.8.
        Assert.Equal(11.8D, CDec(Scalar("select geneltoplam from tbl_teklifbaslik where teklifbaslik_id=" & id)))
    End Sub
End Class
