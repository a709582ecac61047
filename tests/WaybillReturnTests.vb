''' <summary>
''' Drives the waybill and return forms through their menus, list windows and buttons, then checks
''' what they show against the rows they wrote to the database. Each test makes its own cari and
''' stock cards through NewCari and NewStok, whose shared seq counter keeps codes, barcodes and
''' names distinct. Tests then find their own rows among any others by those ids, with the Ids
''' helper narrowing grid ids to the rows a test made. Forms are reached through the shared Forms
''' instances, so a form reopened from a list is read from Forms again. Header numbers are checked
''' as the highest number of the same type plus one, and money totals as sums worked out from
''' quantity, price, discount and VAT.
''' </summary>
Public Class WaybillReturnTests
    Inherits FormTest

    ''' <summary>
    ''' Starts from the clock's ticks modulo 100000, so codes, barcodes and names made in one run
    ''' differ from earlier runs. NewCari and NewStok each raise it by one before using it, and the
    ''' list tests add 800000 or 900000 to it for their header numbers.
    ''' </summary>
    Private Shared seq As Integer = CInt(Now.Ticks Mod 100000)

    ''' <summary>A cari and a stock card of this test's own (rows the forms pick from).</summary>
    Private Shared Function NewCari() As Integer
        ' Each call takes a fresh seq value, so two cari cards made in one test, as in the list
        ' tests, get distinct codes and names.
        seq += 1
        Return Harness.NewCari("WR" & seq, "Cari WR" & seq)
    End Function

    ''' <summary>
    ''' Inserts a stock card whose barcode is "86" followed by seq, with unit 1, and returns the new
    ''' identity. The two price arguments become the purchase and sales prices that the forms later
    ''' load.
    ''' </summary>
    Private Shared Function NewStok(alis As Decimal, satis As Decimal, kdv As Integer) As Integer
        seq += 1
        ' Prices are written with the invariant culture, so the SQL always gets a dot as decimal
        ' point, e.g. 7.5 and never 7,5. SCOPE_IDENTITY in the same batch yields the id of this
        ' insert.
        Return CInt(Scalar("insert into tbl_stok(barkod,stokkodu,stokadi,birim_id,alisfiyati,satisfiyati,kdv) values('86" & seq & "','S" & seq & "','Stok WR" & seq & "',1," &
                           alis.ToString(Globalization.CultureInfo.InvariantCulture) & "," & satis.ToString(Globalization.CultureInfo.InvariantCulture) & "," & kdv & ") select SCOPE_IDENTITY()"))
    End Function

    <Fact>
    Public Sub APurchaseWaybillIsNumberedFilledWithLinesAndSavedToTheList()
        Dim cari = NewCari()
        Dim stok1 = NewStok(10D, 15D, 18)
        Dim stok2 = NewStok(4D, 6D, 8)
        Dim main = Login()
        main.AlımİrsaliyesiToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkirsaliyegiris
        ' The number is read as soon as the form opens. It is reused for the saved header and for
        ' the no + 2 check at the end.
        Dim no = CInt(f.txt_nva_fisno.Text)
        ' The expected number is the highest numeric irsaliyeno of type 2 plus one. ISNULL makes
        ' it 1 when no type 2 waybill exists yet.
        Assert.Equal(CInt(Scalar("select ISNULL(MAX(CONVERT(int,irsaliyeno)),0) from tbl_irsaliye where irsaliyeislemturu_id=2")) + 1, no)
        Assert.Equal(2, f.ddl_int_fisislemturu_id.SelectedValue)

        PickDate(f.btnfaturatarihsec, New Date(2024, 3, 5))
        PickDate(f.btnvadetarihi, New Date(2024, 4, 6))
        ' The expected texts show the form writes picked dates in the dd.MM.yyyy layout.
        Assert.Equal("05.03.2024", f.msk_dat_fistarihi.Text)
        Assert.Equal("06.04.2024", f.msk_dat_vadetarihi.Text)

        f.btncarikartac.PerformClick()
        Dim cl = Forms.frmlstcariliste
        ' Typing the card's code narrows the cari list before the row is found by id and clicked.
        ' The click fills the form's cari id, checked next.
        cl.txtara.Text = CStr(Scalar("select carikodu from tbl_carikart where cari_id=" & cari))
        ClickCell(cl.dgv_tbl_malzemeliste, RowOf(cl.dgv_tbl_malzemeliste, "cari_id", cari), "cariadi")
        Assert.Equal(CStr(cari), f.txt_int_cari_id.Text)
        ' Warehouse 2 is set before Stok Ekle, which the refusal test shows asks for a warehouse
        ' first.
        f.ddl_int_depogiris_id.SelectedValue = 2

        ' Line 1 from the stock list: 3 × 10 with 10% discount and 18% VAT = 30 − 3 + 5.4 = 32.4.
        f.btnmalzemekartiac.PerformClick()
        Dim sl = Forms.frmlststokgirisliste
        ' Picking from the stock list loads the card's purchase price (10) into the unit price
        ' field, not its sales price (15).
        ClickCell(sl.dgv_tbl_malzemeliste, RowOf(sl.dgv_tbl_malzemeliste, "stok_id", stok1), "stokadi")
        Assert.Equal(10D, CDec(f.txt_mny_birimfiyat.Text))
        f.txt_int_miktar.Text = "3"
        f.txt_int_iskonto.Text = "10"
        ' The first Stok Ekle also creates the waybill header, so txt_int_irsaliye_id holds a
        ' positive id only after this click. An empty warning label means no message blocked the
        ' add.
        f.btnstokekle.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Dim id = CInt(f.txt_int_irsaliye_id.Text)
        Assert.True(id > 0)

        ' Line 2 by barcode: 5 × 4 with 8% VAT = 21.6.
        f.btnyenistok.PerformClick()
        f.txt_nva_barkod.Text = CStr(Scalar("select barkod from tbl_stok where stok_id=" & stok2))
        f.txt_int_miktar.Text = "5"
        f.btnstokekle.PerformClick()
        ' Both lines carry movement 2 on the same header, and the total is 32.4 + 21.6 = 54.
        Assert.Equal(2, Query("select * from tbl_stokhareket where irsaliye_id=" & id & " and hareket_id=2").Rows.Count)
        Assert.Equal(54D, CDec(Scalar("select geneltoplam from tbl_irsaliye where irsaliye_id=" & id)))

        ' A grid click loads line 1; Stok Ekle then changes it in place (4 × 10 − 4 + 7.2 = 43.2).
        Dim g = f.dgv_tbl_stokhareket
        ' A grid click loads that line into the entry fields, so the next Stok Ekle updates it
        ' instead of adding a third row.
        ClickCell(g, RowOf(g, "stok_id", stok1), "stokadi")
        Assert.Equal("3", f.txt_int_miktar.Text)
        f.txt_int_miktar.Text = "4"
        f.btnstokekle.PerformClick()
        ' Still two rows confirms the update in place; the total becomes 43.2 + 21.6 = 64.8.
        Assert.Equal(2, Query("select * from tbl_stokhareket where irsaliye_id=" & id).Rows.Count)
        Assert.Equal(64.8D, CDec(Scalar("select geneltoplam from tbl_irsaliye where irsaliye_id=" & id)))

        ' Stok Çıkar removes the current line (line 2) and the totals follow.
        ClickCell(g, RowOf(g, "stok_id", stok2), "stokadi")
        ' Stok Çıkar acts on the line last loaded by a grid click, here stok2's.
        f.btnstokcikar.PerformClick()
        Dim h = Query("select toplammiktar,toplamtutar,toplamiskonto,toplamkdvtutari,geneltoplam from tbl_irsaliye where irsaliye_id=" & id).Rows(0)
        ' The figures show VAT taken on the amount before discount: 18% of 40 is 7.2, where 18% of
        ' 36 would be 6.48.
        Assert.Equal({4D, 40D, 4D, 7.2D, 43.2D}, h.ItemArray.Select(Function(v) CDec(v)).ToArray())
        ' The expected text uses a comma decimal separator, so this check holds only under a
        ' culture that formats 43.2 as "43,2".
        Assert.Equal("43,2", CDec(f.txt_mny_geneltoplam.Text).ToString())

        f.txt_nva_aciklama.Text = "alım irsaliyesi testi"
        ' İrsaliye Kaydet stores the header fields and then shows the waybill list, checked below.
        f.btnfisguncelle.PerformClick()
        Dim row = Query("select irsaliyeno,irsaliyetarihi,vadetarihi,cari_id,depogiris_id,aciklama,irsaliyeislemturu_id from tbl_irsaliye where irsaliye_id=" & id).Rows(0)
        ' Dates are compared as yyyy-MM-dd strings, so only the stored day counts and not any time
        ' part. Type 2 is the purchase waybill type opened from the Alım menu.
        Assert.Equal({CStr(no), "2024-03-05", "2024-04-06", CStr(cari), "2", "alım irsaliyesi testi", "2"},
                     {row(0), CDate(row(1)).ToString("yyyy-MM-dd"), CDate(row(2)).ToString("yyyy-MM-dd"), row(3), row(4), row(5), row(6)}.Select(Function(v) CStr(v)).ToArray())
        Dim lst = Forms.frmlstirsaliye
        Assert.True(lst.Visible)
        Assert.NotEqual(-1, RowOf(lst.dgv_tbl_stokfisliste, "irsaliye_id", id))

        ' Opened again from the list, Yeni starts the next waybill, and the next line goes into it.
        ClickCell(lst.dgv_tbl_stokfisliste, RowOf(lst.dgv_tbl_stokfisliste, "irsaliye_id", id), "irsaliyeno", twice:=True)
        f = Forms.frmhrkirsaliyegiris
        ' Yeni clears the header, so the next Stok Ekle must create a new one with a larger id.
        f.btnyeni.PerformClick()
        PickCari(f.btncarikartac, cari)
        f.ddl_int_depogiris_id.SelectedValue = 2
        ' Option 2 adds VAT on top: 5 × 4 = 20 plus 8% gives 21.6. Option 3, used in the dispatch
        ' test, adds none.
        f.ddl_int_kdvdahilharic_id.SelectedValue = 2
        f.txt_nva_barkod.Text = CStr(Scalar("select barkod from tbl_stok where stok_id=" & stok2))
        f.txt_int_miktar.Text = "5"
        f.btnstokekle.PerformClick()
        Dim id2 = CInt(f.txt_int_irsaliye_id.Text)
        Assert.True(id2 > id)
        ' One grid row shows the new waybill starts empty instead of keeping the lines of the one
        ' before.
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
        Assert.Equal(21.6D, CDec(Scalar("select geneltoplam from tbl_irsaliye where irsaliye_id=" & id2)))

        ' The next waybill from the menu takes the next number of the waybill sequence.
        main.AlımİrsaliyesiToolStripMenuItem.PerformClick()
        ' Two type 2 waybills were numbered no and no + 1 here, so the menu proposes no + 2.
        Assert.Equal(CStr(no + 2), Forms.frmhrkirsaliyegiris.txt_nva_fisno.Text)
    End Sub

    <Fact>
    Public Sub ADispatchWaybillTakesLinesAtTheSalesPriceIsSavedAndYeniStartsTheNext()
        Dim cari = NewCari()
        Dim stok1 = NewStok(10D, 20D, 18)
        Dim stok2 = NewStok(5D, 8D, 0)
        ' The Sevk menu opens the dispatch form with type 3 preset for both the slip and the line
        ' movement.
        Login().SevkİrsaliyesiToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkirsaliyecikis
        Dim no = CInt(f.txt_nva_fisno.Text)
        ' Type 3 keeps its own number sequence, counted apart from the purchase waybills of type
        ' 2.
        Assert.Equal(CInt(Scalar("select ISNULL(MAX(CONVERT(int,irsaliyeno)),0) from tbl_irsaliye where irsaliyeislemturu_id=3")) + 1, no)
        Assert.Equal(3, f.ddl_int_fisislemturu_id.SelectedValue)
        Assert.Equal(3, f.ddl_int_hareket_id.SelectedValue)

        PickDate(f.btnfaturatarihsec, New Date(2024, 5, 7))
        PickDate(f.btnvadetarihi, New Date(2024, 6, 8))
        f.btncarikartac.PerformClick()
        Dim cl = Forms.frmlstcariliste
        ClickCell(cl.dgv_tbl_malzemeliste, RowOf(cl.dgv_tbl_malzemeliste, "cari_id", cari), "cariadi")
        f.ddl_int_depocikis_id.SelectedValue = 2

        ' 2 × 20 (the sales price) + 18% VAT = 47.2.
        f.btnmalzemekartiac.PerformClick()
        Dim sl = Forms.frmlststokgirisliste
        ClickCell(sl.dgv_tbl_malzemeliste, RowOf(sl.dgv_tbl_malzemeliste, "stok_id", stok1), "stokadi")
        ' The dispatch form loads the sales price (20) from the same list, where the purchase form
        ' loads the purchase price.
        Assert.Equal(20D, CDec(f.txt_mny_birimfiyat.Text))
        f.txt_int_miktar.Text = "2"
        f.btnstokekle.PerformClick()
        Dim id = CInt(f.txt_int_irsaliye_id.Text)
        ' 3 × 8, VAT included (no VAT added) = 24.
        f.btnyenistok.PerformClick()
        f.txt_nva_barkod.Text = CStr(Scalar("select barkod from tbl_stok where stok_id=" & stok2))
        f.txt_int_miktar.Text = "3"
        f.ddl_int_kdvdahilharic_id.SelectedValue = 3
        f.btnstokekle.PerformClick()
        Assert.Equal(71.2D, CDec(Scalar("select geneltoplam from tbl_irsaliye where irsaliye_id=" & id)))
        ' No row with another movement or warehouse means every line of this dispatch went out as
        ' movement 3 from warehouse 2.
        Assert.Equal(0, Query("select * from tbl_stokhareket where irsaliye_id=" & id & " and (hareket_id<>3 or depocikis_id<>2)").Rows.Count)

        Dim g = f.dgv_tbl_stokhareket
        ClickCell(g, RowOf(g, "stok_id", stok1), "stokadi")
        Assert.Equal("2", f.txt_int_miktar.Text)
        f.btnstokcikar.PerformClick()
        Assert.Equal(24D, CDec(Scalar("select geneltoplam from tbl_irsaliye where irsaliye_id=" & id)))
        ' The count skips the grid's new-row placeholder, if there is one, so only real lines are
        ' counted.
        Assert.Equal(1, g.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        ' Removing the last line sets the totals to 0, on screen and in the header.
        ClickCell(g, 0, "stokadi")
        f.btnstokcikar.PerformClick()
        ' Removing the last line resets the on-screen totals to zero instead of leaving the
        ' previous figures.
        Assert.Equal({0D, 0D}, {CDec(f.txt_mny_toplamtutar.Text), CDec(f.txt_mny_geneltoplam.Text)})
        Assert.Equal(0D, CDec(Scalar("select geneltoplam from tbl_irsaliye where irsaliye_id=" & id)))

        ' Yeni proposes no + 1 because the emptied waybill still holds number no. The id becomes
        ' -1 and the cari is cleared until Stok Ekle saves a new header.
        f.btnyeni.PerformClick()
        Assert.Equal(CStr(no + 1), f.txt_nva_fisno.Text)
        Assert.Equal("-1", f.txt_int_irsaliye_id.Text)
        Assert.Equal("", f.txt_int_cari_id.Text)
        ' The next line goes into the new waybill: 3 × 8 at 0% VAT.
        PickCari(f.btncarikartac, cari)
        f.ddl_int_depocikis_id.SelectedValue = 2
        f.txt_nva_barkod.Text = CStr(Scalar("select barkod from tbl_stok where stok_id=" & stok2))
        f.txt_int_miktar.Text = "3"
        f.btnstokekle.PerformClick()
        Dim id2 = CInt(f.txt_int_irsaliye_id.Text)
        Assert.True(id2 > id)
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
        ' 3 × 8 with stok2's 0% VAT rate gives 24.
        Assert.Equal(24D, CDec(Scalar("select geneltoplam from tbl_irsaliye where irsaliye_id=" & id2)))

        ' İrsaliye Kaydet on the saved waybill (opened again from the list) stores the header.
        f.btnfisliste.PerformClick()
        Dim lst = Forms.frmlstirsaliye
        ClickCell(lst.dgv_tbl_stokfisliste, RowOf(lst.dgv_tbl_stokfisliste, "irsaliye_id", id), "irsaliyeno", twice:=True)
        f = Forms.frmhrkirsaliyecikis
        ' The reopened form shows the first waybill's number and date again, which it can only
        ' have loaded from the stored header.
        Assert.Equal(CStr(no), f.txt_nva_fisno.Text)
        Assert.Equal("07.05.2024", f.msk_dat_fistarihi.Text)
        f.txt_nva_aciklama.Text = "sevk testi"
        f.btnfisguncelle.PerformClick()
        ' An empty message label means İrsaliye Kaydet raised no warning.
        Assert.Equal("", f.MessageLabel.Text)
        Dim row = Query("select aciklama,cari_id,depocikis_id,vadetarihi from tbl_irsaliye where irsaliye_id=" & id).Rows(0)
        ' The cari, warehouse and due date come from the reopened form, so this confirms that the
        ' loaded and the saved header agree.
        Assert.Equal({"sevk testi", CStr(cari), "2", "08.06.2024"}, {CStr(row(0)), CStr(row(1)), CStr(row(2)), CDate(row(3)).ToString("dd.MM.yyyy")})
        Assert.True(Forms.frmlstirsaliye.Visible)
    End Sub

    ''' <summary>A waybill with one line (3 × the card price, 18% VAT) made from the menu; the line links an order.</summary>
    Private Shared Function WaybillWithOrder(giris As Boolean, ByRef siparis As Integer) As Integer
        Dim cari = NewCari()
        Dim stok = NewStok(10D, 20D, 18)
        Dim id As Integer
        If giris Then
            Login().AlımİrsaliyesiToolStripMenuItem.PerformClick()
            Dim f = Forms.frmhrkirsaliyegiris
            f.ddl_int_depogiris_id.SelectedValue = 2
            f.txt_int_cari_id.Text = CStr(cari)
            f.txt_int_stok_id.Text = CStr(stok)
            f.txt_int_miktar.Text = "3"
            f.btnstokekle.PerformClick()
            id = CInt(f.txt_int_irsaliye_id.Text)
        Else
            Login().SevkİrsaliyesiToolStripMenuItem.PerformClick()
            Dim f = Forms.frmhrkirsaliyecikis
            f.ddl_int_depocikis_id.SelectedValue = 2
            f.txt_int_cari_id.Text = CStr(cari)
            f.txt_int_stok_id.Text = CStr(stok)
            f.txt_int_miktar.Text = "3"
            f.btnstokekle.PerformClick()
            id = CInt(f.txt_int_irsaliye_id.Text)
        End If
        ' The order is created in status S and numbered from the waybill id, so its number differs
        ' in every run.
        siparis = CInt(Scalar("insert into tbl_siparisbaslik(siparisno,durumu,cari_id) values('WR" & id & "','S'," & cari & ") select SCOPE_IDENTITY()"))
        ' The waybill's line gets the order id, so the order's status can be checked after
        ' Faturalandır.
        Query("update tbl_stokhareket set siparis_id=" & siparis & " where irsaliye_id=" & id & " select 1")
        Return id
    End Function

    <Fact>
    Public Sub FaturalandirOpensThePurchaseInvoiceFromTheWaybillAndMarksWaybillAndOrderInvoiced()
        ' A sales invoice numbered far ahead: the purchase invoice must not take its sequence.
        Query("insert into tbl_fatura(faturano,faturaislemturu_id) values('7000',3) select 1")
        Dim siparis As Integer
        ' The waybill form stays open after the helper, so Forms.frmhrkirsaliyegiris is the form
        ' holding the new line.
        Dim id = WaybillWithOrder(True, siparis)
        Dim f = Forms.frmhrkirsaliyegiris
        ClickCell(f.dgv_tbl_stokhareket, 0, "stokadi")
        ' Faturalandır closes the waybill form and opens the purchase invoice form with the
        ' waybill's id, cari, line and total.
        f.btnfaturalandir.PerformClick()
        Assert.True(f.IsDisposed)
        Dim fa = Forms.frmhrkfaturaalis
        Assert.True(fa.Visible)
        Assert.Equal(CStr(id), fa.txt_int_irsaliye_id.Text)
        ' The invoice number follows the type 2 invoice sequence alone, so the type 3 invoice
        ' numbered 7000 inserted above must not raise it.
        Assert.Equal(CStr(CInt(Scalar("select ISNULL(MAX(CONVERT(int,faturano)),0) from tbl_fatura where faturaislemturu_id=2")) + 1), fa.txt_nva_faturano.Text)
        Assert.Equal(2, fa.ddl_int_faturaislemturu_id.SelectedValue)
        Assert.Equal(2, fa.ddl_int_hareket_id.SelectedValue)
        Assert.Equal(CStr(Scalar("select cari_id from tbl_irsaliye where irsaliye_id=" & id)), fa.txt_int_cari_id.Text)
        ' 35.4 is 3 × 10 plus 18% of 30, the waybill's own total carried over.
        Assert.Equal(35.4D, CDec(fa.txt_mny_geneltoplam.Text))
        Assert.Equal(1, fa.dgv_tbl_stokhareket.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        ' The waybill and its linked order are both marked F as soon as the invoice form opens,
        ' before the invoice is saved.
        Assert.Equal("F", Scalar("select durumu from tbl_irsaliye where irsaliye_id=" & id))
        Assert.Equal("F", Scalar("select durumu from tbl_siparisbaslik where siparisbaslik_id=" & siparis))

        ' Saving the invoice links the waybill's line to it.
        fa.btnfaturaguncelle.PerformClick()
        ' After the invoice is saved, the waybill's line points to it, and the stored invoice has
        ' type 2.
        Dim fatura = Scalar("select fatura_id from tbl_stokhareket where irsaliye_id=" & id)
        Assert.Equal(2, CInt(Scalar("select faturaislemturu_id from tbl_fatura where fatura_id=" & CInt(fatura))))

        ' The invoiced waybill opens from the list with Stok Ekle shut.
        Forms.onmuhasebe.İrsaliyeListesiToolStripMenuItem.PerformClick()
        Dim lst = Forms.frmlstirsaliye
        ' Setting CurrentCell and pressing btnguncelle opens the selected waybill without a double
        ' click.
        lst.dgv_tbl_stokfisliste.CurrentCell = lst.dgv_tbl_stokfisliste.Rows(RowOf(lst.dgv_tbl_stokfisliste, "irsaliye_id", id)).Cells("irsaliyeno")
        lst.btnguncelle.PerformClick()
        ' An invoiced waybill opens with Stok Ekle disabled, so no line can be added to it.
        Assert.False(Forms.frmhrkirsaliyegiris.btnstokekle.Enabled)
        ' Yeni starts a new waybill with Stok Ekle open again.
        Forms.frmhrkirsaliyegiris.btnyeni.PerformClick()
        Assert.True(Forms.frmhrkirsaliyegiris.btnstokekle.Enabled)
        ' The new waybill's id is -1 and its number is the highest type 2 number plus one. MAX
        ' needs no ISNULL here because this test made a type 2 waybill.
        Assert.Equal({"-1", CStr(CInt(Scalar("select MAX(CONVERT(int,irsaliyeno)) from tbl_irsaliye where irsaliyeislemturu_id=2")) + 1)},
                     {Forms.frmhrkirsaliyegiris.txt_int_irsaliye_id.Text, Forms.frmhrkirsaliyegiris.txt_nva_fisno.Text})
    End Sub

    <Fact>
    Public Sub FaturalandirOpensTheSalesInvoiceFromTheDispatchWaybillAndMarksWaybillAndOrderInvoiced()
        Dim siparis As Integer
        ' Same flow for a dispatch: the sales invoice form of type 3 opens, with a total of 3 × 20
        ' + 10.8 VAT = 70.8.
        Dim id = WaybillWithOrder(False, siparis)
        Dim f = Forms.frmhrkirsaliyecikis
        ClickCell(f.dgv_tbl_stokhareket, 0, "stokadi")
        f.btnfaturalandir.PerformClick()
        Assert.True(f.IsDisposed)
        Dim fs = Forms.frmhrkfaturasatis
        Assert.True(fs.Visible)
        Assert.Equal(CStr(id), fs.txt_int_irsaliye_id.Text)
        ' The sales invoice number follows the type 3 invoice sequence.
        Assert.Equal(CStr(CInt(Scalar("select ISNULL(MAX(CONVERT(int,faturano)),0) from tbl_fatura where faturaislemturu_id=3")) + 1), fs.txt_nva_faturano.Text)
        Assert.Equal(3, fs.ddl_int_faturaislemturu_id.SelectedValue)
        Assert.Equal(70.8D, CDec(fs.txt_mny_geneltoplam.Text))
        Assert.Equal("F", Scalar("select durumu from tbl_irsaliye where irsaliye_id=" & id))
        Assert.Equal("F", Scalar("select durumu from tbl_siparisbaslik where siparisbaslik_id=" & siparis))
        fs.btnfaturaguncelle.PerformClick()
        Dim fatura = Scalar("select fatura_id from tbl_stokhareket where irsaliye_id=" & id)
        ' Saving links the dispatch line to an invoice of type 3.
        Assert.Equal(3, CInt(Scalar("select faturaislemturu_id from tbl_fatura where fatura_id=" & CInt(fatura))))
    End Sub

    ''' <summary>
    ''' Keeps only the ids a test created, sorted ascending, so rows left by other tests in the
    ''' shared database never change the comparison. Since a, b and c come from identity inserts in
    ''' that order, arrays such as {a, b} compare directly.
    ''' </summary>
    Private Shared Function Ids(dgv As DataGridView, col As String, mine As IEnumerable(Of Integer)) As Integer()
        Return Harness.Ids(dgv, col).Where(Function(v) mine.Contains(v)).OrderBy(Function(v) v).ToArray()
    End Function

    <Fact>
    Public Sub TheWaybillListFiltersOpensNewWaybillsByTypeAndDeletesOnlyEmptyOnes()
        Dim c1 = NewCari(), c2 = NewCari()
        Dim stok = NewStok(1D, 2D, 18)
        ' Inserts a waybill header in SQL with the given number, type, dd.MM.yyyy date (read under
        ' set dateformat dmy), cari and warehouses, and returns its id. The rows are made without
        ' the forms, so the filters are tested on known data.
        Dim ins = Function(no As Integer, tur As Integer, tarih As String, cari As Integer, giris As Integer, cikis As Integer) CInt(Scalar(
            "set dateformat dmy insert into tbl_irsaliye(irsaliyeno,durumu,irsaliyetarihi,irsaliyesaati,vadetarihi,depogiris_id,depocikis_id,cari_id,aciklama,irsaliyeislemturu_id) values('" &
            no & "','','" & tarih & "','10:00:00','" & tarih & "'," & giris & "," & cikis & "," & cari & ",''," & tur & ") select SCOPE_IDENTITY()"))
        ' a is type 2 on 10 Jan with c1 and incoming warehouse 2; b is type 3 on 20 Jan with c2
        ' and outgoing warehouse 2; c is type 2 on 10 Feb with c2 and warehouse 1 both ways.
        Dim a = ins(seq + 900000, 2, "10.01.2019", c1, 2, 1)
        Dim b = ins(seq + 900001, 3, "20.01.2019", c2, 1, 2)
        Dim c = ins(seq + 900002, 2, "10.02.2019", c2, 1, 1)
        ' Only a gets a stock line; the stock-name filter and Sil below both rely on that.
        Query("insert into tbl_stokhareket(stok_id,miktar,hareket_id,irsaliye_id) values(" & stok & ",1,2," & a & ") select 1")
        Dim mine = {a, b, c}

        Login().İrsaliyeListesiToolStripMenuItem.PerformClick()
        Dim l = Forms.frmlstirsaliye
        Dim g = l.dgv_tbl_stokfisliste
        Assert.Equal(mine, Ids(g, "irsaliye_id", mine))
        ' A start date alone keeps only a, not b or c, which fall later.
        PickDate(l.btnfaturatarihsec, New Date(2019, 1, 10))
        Assert.Equal({a}, Ids(g, "irsaliye_id", mine))
        PickDate(l.btnsontarihsec, New Date(2019, 1, 31))
        ' With 31 Jan as the end date, the range keeps a and b and drops c.
        Assert.Equal({a, b}, Ids(g, "irsaliye_id", mine))
        l.btntemizle.PerformClick()
        Assert.Equal(mine, Ids(g, "irsaliye_id", mine))
        ' After Temizle, the type filter alone keeps b.
        l.ddl_int_irsaliyeislemturu_id.SelectedValue = 3
        Assert.Equal({b}, Ids(g, "irsaliye_id", mine))
        l.ddl_int_depocikis_id.SelectedValue = 2
        ' Warehouse 2 brings back a, a type 2 waybill, so this filter replaces the type filter
        ' instead of adding to it. It also matches either column: a has incoming 2 and b outgoing
        ' 2.
        Assert.Equal({a, b}, Ids(g, "irsaliye_id", mine))
        l.txt_nva_irsaliyeno.Text = CStr(seq + 900002)
        ' The number filter likewise stands alone and keeps c.
        Assert.Equal({c}, Ids(g, "irsaliye_id", mine))
        l.txt_nva_firmaadi.Text = CStr(Scalar("select cariadi from tbl_carikart where cari_id=" & c2))
        ' The cari name filter keeps both waybills of c2.
        Assert.Equal({b, c}, Ids(g, "irsaliye_id", mine))
        l.txt_nva_stokadi.Text = CStr(Scalar("select stokadi from tbl_stok where stok_id=" & stok))
        ' The stock-name filter keeps only a, the one waybill with a line of that card.
        Assert.Equal({a}, Ids(g, "irsaliye_id", mine))
        l.btntemizle.PerformClick()

        ' Sil: a waybill with lines stays, an empty one goes.
        g.CurrentCell = g.Rows(RowOf(g, "irsaliye_id", a)).Cells("irsaliyeno")
        l.btnfissil.PerformClick()
        ' A waybill that has lines is refused with this message and stays in the table.
        Assert.Equal("Fiş satırında İşlem Görmüş", l.lbluyari.Text)
        g.CurrentCell = g.Rows(RowOf(g, "irsaliye_id", c)).Cells("irsaliyeno")
        l.btnfissil.PerformClick()
        ' Of a and c only a remains, so c was deleted.
        Assert.Equal(1, Query("select * from tbl_irsaliye where irsaliye_id in (" & a & "," & c & ")").Rows.Count)
        Assert.Equal({a, b}, Ids(g, "irsaliye_id", mine))

        ' The new buttons open each type with the next number of its own sequence.
        l.btncikisfisi.PerformClick()
        ' The new-dispatch button closes the list before it opens the form.
        Assert.True(l.IsDisposed)
        Assert.Equal(3, Forms.frmhrkirsaliyecikis.ddl_int_fisislemturu_id.SelectedValue)
        ' b's seq + 900001 is expected to be the highest type 3 number, so the form proposes seq +
        ' 900002.
        Assert.Equal(CStr(seq + 900002), Forms.frmhrkirsaliyecikis.txt_nva_fisno.Text)
        Forms.onmuhasebe.İrsaliyeListesiToolStripMenuItem.PerformClick()
        Forms.frmlstirsaliye.btngirisfisi.PerformClick()
        Assert.Equal(2, Forms.frmhrkirsaliyegiris.ddl_int_fisislemturu_id.SelectedValue)
        Assert.Equal(CStr(CInt(Scalar("select MAX(CONVERT(int,irsaliyeno)) from tbl_irsaliye where irsaliyeislemturu_id=2")) + 1), Forms.frmhrkirsaliyegiris.txt_nva_fisno.Text)
    End Sub

    <Fact>
    Public Sub APurchaseReturnIsNumberedFilledWithLinesAndSavedToTheReturnList()
        Dim cari = NewCari()
        Dim stok1 = NewStok(10D, 15D, 18)
        Dim stok2 = NewStok(4D, 6D, 8)
        Dim main = Login()
        main.AlıştanİadeToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkiadealistan
        Dim no = CInt(f.txt_nva_faturano.Text)
        Assert.Equal(CInt(Scalar("select ISNULL(MAX(CONVERT(int,iadeno)),0) from tbl_iade where iadeislemturu_id=2")) + 1, no)
        ' The purchase return opens as type 2 with movement 3 and payment options 2 and 2.
        Assert.Equal({2, 3, 2, 2}, {f.ddl_int_faturaislemturu_id.SelectedValue, f.ddl_int_hareket_id.SelectedValue, f.ddl_int_odeme.SelectedValue, f.ddl_int_odemeturu.SelectedValue})

        ' The date pickers open modeless; a pick writes the field at once.
        f.btnfaturatarihsec.PerformClick()
        ' frmtarihsaat stays open, so setting its value writes into the field of the button last
        ' pressed. The second button reuses the same picker for the due date.
        Forms.frmtarihsaat.dtp_dat_tarih.Value = New Date(2024, 2, 3)
        f.btnfiilisevktarih.PerformClick()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = New Date(2024, 3, 4)
        Assert.Equal({"03.02.2024", "04.03.2024"}, {f.msk_dat_faturatarihi.Text, f.msk_dat_vadetarihi.Text})

        f.btncarikartac.PerformClick()
        Dim cl = Forms.frmlstcariliste
        ClickCell(cl.dgv_tbl_malzemeliste, RowOf(cl.dgv_tbl_malzemeliste, "cari_id", cari), "cariadi")
        f.ddl_int_depocikis_id.SelectedValue = 2
        ' 2 × 10 (purchase price) + 18% VAT = 23.6.
        f.btnmalzemekartiac.PerformClick()
        Dim sl = Forms.frmlststokgirisliste
        ClickCell(sl.dgv_tbl_malzemeliste, RowOf(sl.dgv_tbl_malzemeliste, "stok_id", stok1), "stokadi")
        ' The purchase return prices the line at the purchase price, 10.
        Assert.Equal(10D, CDec(f.txt_mny_birimfiyat.Text))
        f.txt_int_miktar.Text = "2"
        f.btnstokekle.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        ' As with waybills, the first Stok Ekle creates the return header and fills
        ' txt_int_iade_id.
        Dim id = CInt(f.txt_int_iade_id.Text)
        ' 5 × 4 by barcode, 10% discount, 8% VAT = 20 − 2 + 1.6 = 19.6.
        f.btnyenistok.PerformClick()
        f.txt_nva_barkod.Text = CStr(Scalar("select barkod from tbl_stok where stok_id=" & stok2))
        f.txt_int_miktar.Text = "5"
        f.txt_int_iskonto.Text = "10"
        f.btnstokekle.PerformClick()
        Dim h = Query("select toplammiktar,toplamtutar,toplamiskonto,toplamkdvtutari,geneltoplam from tbl_iade where iade_id=" & id).Rows(0)
        ' Totals: quantity 2 + 5 = 7, amount 20 + 20 = 40, discount 2, VAT 3.6 + 1.6 = 5.2, grand
        ' total 23.6 + 19.6 = 43.2. The 8% is again taken on the amount before discount.
        Assert.Equal({7D, 40D, 2D, 5.2D, 43.2D}, h.ItemArray.Select(Function(v) CDec(v)).ToArray())
        ' Every line of a purchase return goes out as movement 3 from warehouse 2.
        Assert.Equal(0, Query("select * from tbl_stokhareket where iade_id=" & id & " and (hareket_id<>3 or depocikis_id<>2)").Rows.Count)

        ' A grid click loads a line; Stok Çıkar removes it and the totals follow.
        Dim g = f.dgv_tbl_stokhareket
        ClickCell(g, RowOf(g, "stok_id", stok1), "stokadi")
        Assert.Equal("2", f.txt_int_miktar.Text)
        f.btnstokcikar.PerformClick()
        ' Only the discounted line remains, so the total is 19.6.
        Assert.Equal(19.6D, CDec(Scalar("select geneltoplam from tbl_iade where iade_id=" & id)))

        f.txt_nva_aciklama.Text = "alıştan iade testi"
        ' İade Kaydet stores the header and then shows the return list.
        f.btnfaturaguncelle.PerformClick()
        Dim row = Query("select iadeno,iadetarihi,vadetarihi,cari_id,aciklama,odeme_id,odemeturu_id,iadeislemturu_id from tbl_iade where iade_id=" & id).Rows(0)
        Assert.Equal({CStr(no), "03.02.2024", "04.03.2024", CStr(cari), "alıştan iade testi", "2", "2", "2"},
                     {CStr(row(0)), CDate(row(1)).ToString("dd.MM.yyyy"), CDate(row(2)).ToString("dd.MM.yyyy"), CStr(row(3)), CStr(row(4)), CStr(row(5)), CStr(row(6)), CStr(row(7))})
        Assert.True(Forms.frmlstiade.Visible)
        Assert.NotEqual(-1, RowOf(Forms.frmlstiade.dgv_tbl_faturaliste, "iade_id", id))

        ' Opened again from the list, Yeni starts the next return, and the next line goes into it.
        ClickCell(Forms.frmlstiade.dgv_tbl_faturaliste, RowOf(Forms.frmlstiade.dgv_tbl_faturaliste, "iade_id", id), "iadeno", twice:=True)
        f = Forms.frmhrkiadealistan
        f.btnyenifatura.PerformClick()
        PickCari(f.btncarikartac, cari)
        f.ddl_int_depocikis_id.SelectedValue = 2
        f.txt_nva_barkod.Text = CStr(Scalar("select barkod from tbl_stok where stok_id=" & stok2))
        f.txt_int_miktar.Text = "5"
        f.btnstokekle.PerformClick()
        Dim id2 = CInt(f.txt_int_iade_id.Text)
        Assert.True(id2 > id)
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
        ' 5 × 4 plus 8% VAT with no discount gives 21.6 in the new return.
        Assert.Equal(21.6D, CDec(Scalar("select geneltoplam from tbl_iade where iade_id=" & id2)))
        main.AlıştanİadeToolStripMenuItem.PerformClick()
        ' Two type 2 returns were numbered here, so the menu proposes no + 2.
        Assert.Equal(CStr(no + 2), Forms.frmhrkiadealistan.txt_nva_faturano.Text)
    End Sub

    <Fact>
    Public Sub ASalesReturnTakesLinesAtTheSalesPriceIsSavedAndYeniStartsTheNext()
        Dim cari = NewCari()
        Dim stok = NewStok(10D, 25D, 18)
        Login().SatıştanİadeToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkiadesatistan
        Dim no = CInt(f.txt_nva_faturano.Text)
        Assert.Equal(CInt(Scalar("select ISNULL(MAX(CONVERT(int,iadeno)),0) from tbl_iade where iadeislemturu_id=3")) + 1, no)
        ' The sales return opens as type 3 with movement 2, the reverse of the purchase return's
        ' type 2 and movement 3.
        Assert.Equal({3, 2, 2, 2}, {f.ddl_int_faturaislemturu_id.SelectedValue, f.ddl_int_hareket_id.SelectedValue, f.ddl_int_odeme.SelectedValue, f.ddl_int_odemeturu.SelectedValue})
        f.btnfaturatarihsec.PerformClick()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = New Date(2024, 7, 9)
        f.btnfiilisevktarih.PerformClick()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = New Date(2024, 8, 10)
        Assert.Equal({"09.07.2024", "10.08.2024"}, {f.msk_dat_faturatarihi.Text, f.msk_dat_vadetarihi.Text})
        f.btncarikartac.PerformClick()
        Dim cl = Forms.frmlstcariliste
        ClickCell(cl.dgv_tbl_malzemeliste, RowOf(cl.dgv_tbl_malzemeliste, "cari_id", cari), "cariadi")
        f.ddl_int_depogiris_id.SelectedValue = 2
        f.btnmalzemekartiac.PerformClick()
        Dim sl = Forms.frmlststokgirisliste
        ClickCell(sl.dgv_tbl_malzemeliste, RowOf(sl.dgv_tbl_malzemeliste, "stok_id", stok), "stokadi")
        ' The sales return prices the line at the card's sales price, 25.
        Assert.Equal(25D, CDec(f.txt_mny_birimfiyat.Text))
        ' 4 × 25, VAT included = 100; then the line is changed to 2 (= 50) from a grid click.
        f.txt_int_miktar.Text = "4"
        f.ddl_int_kdvdahilharic_id.SelectedValue = 3
        f.btnstokekle.PerformClick()
        Dim id = CInt(f.txt_int_iade_id.Text)
        ' With VAT included, 4 × 25 stays 100 with nothing added.
        Assert.Equal(100D, CDec(Scalar("select geneltoplam from tbl_iade where iade_id=" & id)))
        ClickCell(f.dgv_tbl_stokhareket, 0, "stokadi")
        f.txt_int_miktar.Text = "2"
        ' The grid click loaded the line, so this click changes it to 2 × 25 = 50.
        f.btnstokekle.PerformClick()
        ' A single matching row confirms the line was changed, not duplicated.
        Assert.Equal(1, Query("select * from tbl_stokhareket where iade_id=" & id & " and hareket_id=2 and depocikis_id=2").Rows.Count)
        Assert.Equal(50D, CDec(Scalar("select geneltoplam from tbl_iade where iade_id=" & id)))

        f.btnyenifatura.PerformClick()
        ' Yeni proposes no + 1, sets the id to -1 and empties the cari.
        Assert.Equal({CStr(no + 1), "-1", ""}, {f.txt_nva_faturano.Text, f.txt_int_iade_id.Text, f.txt_int_cari_id.Text})
        ' The next line goes into the new return.
        PickCari(f.btncarikartac, cari)
        f.ddl_int_depogiris_id.SelectedValue = 2
        f.txt_nva_barkod.Text = CStr(Scalar("select barkod from tbl_stok where stok_id=" & stok))
        f.txt_int_miktar.Text = "2"
        f.btnstokekle.PerformClick()
        Dim id2 = CInt(f.txt_int_iade_id.Text)
        Assert.True(id2 > id)
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
        ' The header total is compared with the line's own geneltutar rather than a fixed figure,
        ' since the VAT option is left as Yeni sets it.
        Assert.Equal(CDec(Scalar("select geneltutar from tbl_stokhareket where iade_id=" & id2)), CDec(Scalar("select geneltoplam from tbl_iade where iade_id=" & id2)))

        ' İade Kaydet on the saved return, opened again from the return list.
        f.btnfisliste.PerformClick()
        Dim lst = Forms.frmlstiade
        ClickCell(lst.dgv_tbl_faturaliste, RowOf(lst.dgv_tbl_faturaliste, "iade_id", id), "iadeno", twice:=True)
        f = Forms.frmhrkiadesatistan
        ' The reopened return shows the first return's number, date and cari.
        Assert.Equal({CStr(no), "09.07.2024", CStr(cari)}, {f.txt_nva_faturano.Text, f.msk_dat_faturatarihi.Text, f.txt_int_cari_id.Text})
        f.txt_nva_aciklama.Text = "satıştan iade testi"
        f.btnfaturaguncelle.PerformClick()
        Dim row = Query("select aciklama,depogiris_id,odeme_id,iadeislemturu_id,geneltoplam from tbl_iade where iade_id=" & id).Rows(0)
        Assert.Equal({"satıştan iade testi", "2", "2", "3"}, {CStr(row(0)), CStr(row(1)), CStr(row(2)), CStr(row(3))})
        ' The grand total stays 50 after the header is saved.
        Assert.Equal(50D, CDec(row(4)))
        Assert.True(Forms.frmlstiade.Visible)
    End Sub

    <Fact>
    Public Sub TheReturnListFiltersOpensReturnsByTypeAndDeletesOnlyEmptyOnes()
        Dim c1 = NewCari(), c2 = NewCari()
        Dim stok = NewStok(1D, 2D, 18)
        ' Inserts a return header in SQL with payment 2 and payment type 2, in the same way as the
        ' waybill list test's ins.
        Dim ins = Function(no As Integer, tur As Integer, tarih As String, cari As Integer, giris As Integer, cikis As Integer) CInt(Scalar(
            "set dateformat dmy insert into tbl_iade(iadeno,iadetarihi,iadesaati,vadetarihi,depogiris_id,depocikis_id,cari_id,aciklama,iadeislemturu_id,odeme_id,odemeturu_id) values('" &
            no & "','" & tarih & "','10:00:00','" & tarih & "'," & giris & "," & cikis & "," & cari & ",''," & tur & ",2,2) select SCOPE_IDENTITY()"))
        ' a is type 2 on 11 Jan with c1 and outgoing warehouse 2; b is type 3 on 21 Jan with c2
        ' and incoming warehouse 2; c is type 2 on 11 Feb with c2 and warehouse 1 both ways.
        Dim a = ins(seq + 800000, 2, "11.01.2018", c1, 1, 2)
        Dim b = ins(seq + 800001, 3, "21.01.2018", c2, 2, 1)
        Dim c = ins(seq + 800002, 2, "11.02.2018", c2, 1, 1)
        ' Only a gets a line, here with movement 3.
        Query("insert into tbl_stokhareket(stok_id,miktar,hareket_id,iade_id) values(" & stok & ",1,3," & a & ") select 1")
        Dim mine = {a, b, c}

        Login().İadeListesiToolStripMenuItem.PerformClick()
        Dim l = Forms.frmlstiade
        Assert.Equal("İade Liste", l.Text)
        Dim g = l.dgv_tbl_faturaliste
        Assert.Equal(mine, Ids(g, "iade_id", mine))
        PickDate(l.btnfaturatarihsec, New Date(2018, 1, 11))
        Assert.Equal({a}, Ids(g, "iade_id", mine))
        PickDate(l.btnsontarihsec, New Date(2018, 1, 31))
        Assert.Equal({a, b}, Ids(g, "iade_id", mine))
        l.btntemizle.PerformClick()
        Assert.Equal(mine, Ids(g, "iade_id", mine))
        l.ddl_int_iadeislemturu_id.SelectedValue = 3
        Assert.Equal({b}, Ids(g, "iade_id", mine))
        l.ddl_int_depo_id.SelectedValue = 2
        ' The single warehouse filter matches a through its outgoing and b through its incoming
        ' warehouse, and replaces the type filter.
        Assert.Equal({a, b}, Ids(g, "iade_id", mine))
        l.txt_nva_iadeno.Text = CStr(seq + 800002)
        Assert.Equal({c}, Ids(g, "iade_id", mine))
        l.txt_nva_firmaadi.Text = CStr(Scalar("select cariadi from tbl_carikart where cari_id=" & c2))
        Assert.Equal({b, c}, Ids(g, "iade_id", mine))
        l.txt_nva_malzemeadi.Text = CStr(Scalar("select stokadi from tbl_stok where stok_id=" & stok))
        Assert.Equal({a}, Ids(g, "iade_id", mine))
        l.btntemizle.PerformClick()

        ' Sil: a return with lines stays, an empty one goes.
        g.CurrentCell = g.Rows(RowOf(g, "iade_id", a)).Cells("iadeno")
        l.btnsil.PerformClick()
        ' A return that has lines is refused with this message and kept.
        Assert.Equal("Fiş satırında İşlem Görmüş", l.lbluyari.Text)
        g.CurrentCell = g.Rows(RowOf(g, "iade_id", c)).Cells("iadeno")
        l.btnsil.PerformClick()
        Assert.Equal({a, b}, Ids(g, "iade_id", mine))
        Assert.Equal(1, Query("select * from tbl_iade where iade_id in (" & a & "," & c & ")").Rows.Count)

        ' Değiştir opens each return in the form of its type.
        g.CurrentCell = g.Rows(RowOf(g, "iade_id", b)).Cells("iadeno")
        ' Değiştir opens b, a type 3 return, in the sales return form with its id, cari, date and
        ' incoming warehouse 2.
        l.btnduzelt.PerformClick()
        Assert.Equal({CStr(b), CStr(c2), "21.01.2018"}, {Forms.frmhrkiadesatistan.txt_int_iade_id.Text, Forms.frmhrkiadesatistan.txt_int_cari_id.Text, Forms.frmhrkiadesatistan.msk_dat_faturatarihi.Text})
        Assert.Equal(2, Forms.frmhrkiadesatistan.ddl_int_depogiris_id.SelectedValue)
        Forms.onmuhasebe.İadeListesiToolStripMenuItem.PerformClick()
        l = Forms.frmlstiade
        ' A double click opens a, a type 2 return, in the purchase return form.
        ClickCell(l.dgv_tbl_faturaliste, RowOf(l.dgv_tbl_faturaliste, "iade_id", a), "iadeno", twice:=True)
        Assert.Equal({CStr(a), CStr(c1)}, {Forms.frmhrkiadealistan.txt_int_iade_id.Text, Forms.frmhrkiadealistan.txt_int_cari_id.Text})
        Assert.Equal(2, Forms.frmhrkiadealistan.ddl_int_depocikis_id.SelectedValue)
        Forms.frmhrkiadealistan.btnyenifatura.PerformClick()
        Assert.Equal({"-1", "", CStr(CInt(Scalar("select MAX(CONVERT(int,iadeno)) from tbl_iade where iadeislemturu_id=2")) + 1)},
                     {Forms.frmhrkiadealistan.txt_int_iade_id.Text, Forms.frmhrkiadealistan.txt_int_cari_id.Text, Forms.frmhrkiadealistan.txt_nva_faturano.Text})

        ' The new buttons: "Satıştan İade" opens type 3, "Alıştan İade" type 2, each with its next number.
        Forms.onmuhasebe.İadeListesiToolStripMenuItem.PerformClick()
        ' btnalisfaturasi opens the sales return form (type 3) and btnsatisfaturasi the purchase
        ' return form (type 2), as the assertions fix.
        Forms.frmlstiade.btnalisfaturasi.PerformClick()
        Assert.Equal(3, Forms.frmhrkiadesatistan.ddl_int_faturaislemturu_id.SelectedValue)
        Assert.Equal(CStr(CInt(Scalar("select MAX(CONVERT(int,iadeno)) from tbl_iade where iadeislemturu_id=3")) + 1), Forms.frmhrkiadesatistan.txt_nva_faturano.Text)
        Forms.onmuhasebe.İadeListesiToolStripMenuItem.PerformClick()
        Forms.frmlstiade.btnsatisfaturasi.PerformClick()
        Assert.Equal(2, Forms.frmhrkiadealistan.ddl_int_faturaislemturu_id.SelectedValue)
        Assert.Equal(CStr(CInt(Scalar("select MAX(CONVERT(int,iadeno)) from tbl_iade where iadeislemturu_id=2")) + 1), Forms.frmhrkiadealistan.txt_nva_faturano.Text)
    End Sub

    <Fact>
    Public Sub StokEkleRefusesAWaybillOrReturnWithoutCariOrStockAndWritesNothing()
        Dim stok = NewStok(3D, 5D, 18)
        ' Header counts are taken before any click; the last two assertions compare against them
        ' to show that no refused Stok Ekle inserted a header.
        Dim irsaliye = CInt(Scalar("select count(*) from tbl_irsaliye")), iade = CInt(Scalar("select count(*) from tbl_iade"))
        Dim main = Login()
        main.AlımİrsaliyesiToolStripMenuItem.PerformClick()
        Forms.frmhrkirsaliyegiris.txt_int_stok_id.Text = CStr(stok)
        ' With a stock but no warehouse, the purchase waybill reports the warehouse first. Each
        ' Modal call expects exactly one message.
        Assert.Equal({"Depo seçiniz"}, Modal(Sub() Forms.frmhrkirsaliyegiris.btnstokekle.PerformClick()))
        Forms.frmhrkirsaliyegiris.ddl_int_depogiris_id.SelectedValue = 2
        ' Once the warehouse is set, the missing cari is reported next.
        Assert.Equal({"Cari Seçiniz"}, Modal(Sub() Forms.frmhrkirsaliyegiris.btnstokekle.PerformClick()))
        main.SevkİrsaliyesiToolStripMenuItem.PerformClick()
        Forms.frmhrkirsaliyecikis.ddl_int_depocikis_id.SelectedValue = 2
        Forms.frmhrkirsaliyecikis.txt_int_cari_id.Text = CStr(NewCari())
        ' The dispatch form, with a warehouse and a cari but no stock, asks for the stock.
        Assert.Equal({"Stok Seçiniz"}, Modal(Sub() Forms.frmhrkirsaliyecikis.btnstokekle.PerformClick()))
        main.AlıştanİadeToolStripMenuItem.PerformClick()
        Forms.frmhrkiadealistan.ddl_int_depocikis_id.SelectedValue = 2
        Forms.frmhrkiadealistan.txt_int_stok_id.Text = CStr(stok)
        ' The purchase return, with a warehouse and a stock but no cari, asks for the cari.
        Assert.Equal({"Cari Seçiniz"}, Modal(Sub() Forms.frmhrkiadealistan.btnstokekle.PerformClick()))
        main.SatıştanİadeToolStripMenuItem.PerformClick()
        Forms.frmhrkiadesatistan.ddl_int_depogiris_id.SelectedValue = 2
        Forms.frmhrkiadesatistan.txt_int_cari_id.Text = CStr(NewCari())
        ' The sales return, with a warehouse and a cari but no stock, asks for the stock.
        Assert.Equal({"Stok Seçiniz"}, Modal(Sub() Forms.frmhrkiadesatistan.btnstokekle.PerformClick()))
        Assert.Equal(irsaliye, CInt(Scalar("select count(*) from tbl_irsaliye")))
        Assert.Equal(iade, CInt(Scalar("select count(*) from tbl_iade")))
    End Sub
End Class
