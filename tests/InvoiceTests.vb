''' <summary>
''' Drives the purchase, sales and quick-sale invoice screens and the invoice list the way a user
''' would, through the program's default form instances, then checks what each step wrote to
''' tbl_fatura, tbl_stokhareket and the linked slip, order and waybill tables by querying the
''' database. Each test first makes caris and stock items under codes of its own. Tests in one run
''' share the database, so they find their rows by code or id and not by position. MakeInvoice
''' builds finished invoices for the tests that start from the list. FormTest and CloseAll close
''' every window between steps, so each Login and menu click gets new screens with their opening
''' defaults; the money checks are worked from the prices NewStock sets (buying 10, selling 15, VAT
''' 18).
''' </summary>
Public Class InvoiceTests
    Inherits FormTest

    ' A stock item of this test's own, made once per run and found by its code (caris: Harness.NewCari).
    Private Shared Function NewStock(code As String, barkod As String) As Integer
        ' The lookup before the insert lets several tests, or a second call in one test, use the
        ' same code without a second row; the buying price 10, selling price 15 and VAT 18 written
        ' here are the figures every total in this class is worked from.
        If Query("select stok_id from tbl_stok where stokkodu='" & code & "'").Rows.Count = 0 Then
            Query("insert into tbl_stok (barkod,stokkodu,stokadi,birim_id,depo_id,alisfiyati,satisfiyati,kdv,minumumseviye,stokgrubu_id,stokaltgrubu_id) values ('" & barkod & "','" & code & "','Kalem " & code & "',1,2,10,15,18,0,1,1)")
        End If
        ' The id is read back after any insert, so the caller gets the id the database gave,
        ' whether the row is new or was already there.
        Return CInt(Scalar("select stok_id from tbl_stok where stokkodu='" & code & "'"))
    End Function

    ' Writes an invoice through its own screen from the menu (a purchase, or a sales invoice when
    ' sales is set) with one line by barcode, keeping the line or taking it out again, and saves it.
    Private Shared Function MakeInvoice(sales As Boolean, cari As Integer, barkod As String, tarih As String, keepLine As Boolean) As Integer
        ' f is typed as Form because the two screens are different classes; their controls are
        ' reached by name below, and the names used are the same on both screens.
        Dim f As Form
        If sales Then
            Login().SatışFaturasıToolStripMenuItem.PerformClick()
            f = Forms.frmhrkfaturasatis
            ' Each screen fills its own depot box, the exit depot on sales and the entry depot on
            ' purchase; Stok Ekle refuses to write anything without a depot, as
            ' StokEkleAsksForTheDepotCariAndStockBeforeWritingAnything shows.
            Forms.frmhrkfaturasatis.ddl_int_depocikis_id.SelectedValue = 2
        Else
            Login().AlışFaturasıToolStripMenuItem1.PerformClick()
            f = Forms.frmhrkfaturaalis
            Forms.frmhrkfaturaalis.ddl_int_depogiris_id.SelectedValue = 2
        End If
        ' Controls.Find with True searches nested containers too; taking element (0) throws if the
        ' name is not on the screen.
        Dim c = Function(name As String) f.Controls.Find(name, True)(0)
        c("msk_dat_faturatarihi").Text = tarih
        c("txt_int_cari_id").Text = CStr(cari)
        c("txt_nva_barkod").Text = barkod
        ' The first Stok Ekle writes both the invoice header and the barcode's line; Modal
        ' returning no texts means no message box came up.
        Assert.Empty(Modal(Sub() CType(c("btnstokekle"), Button).PerformClick()))
        ' The id is read only after Stok Ekle, because the box holds -1 until the header row
        ' exists.
        Dim id = CInt(c("txt_int_fatura_id").Text)
        ' With keepLine False the only line is taken out again, leaving a saved invoice with no
        ' lines, which the delete test and the zero-totals test rely on.
        If Not keepLine Then
            Dim g = CType(c("dgv_tbl_stokhareket"), DataGridView)
            ' Stok Çıkar works on the current cell's row, so row 0, the only line, is made current
            ' first.
            g.CurrentCell = g.Rows(0).Cells("stokkodu")
            CType(c("btnstokcikar"), Button).PerformClick()
        End If
        CType(c("btnfaturaguncelle"), Button).PerformClick()
        ' Closing every window makes the next Login and menu click build new screens with their
        ' defaults.
        CloseAll()
        Return id
    End Function

    <Fact>
    Public Sub APurchaseInvoiceIsWrittenFromTheMenu()
        Dim stok = NewStock("FA-1", "8800001")
        Dim cari = NewCari("FA-C1", "Firma " & "FA-C1")
        ' The number the purchase screen should offer: one more than the highest numeric faturano
        ' of type 2, or 1 when there is none, since isnull turns the empty max into 0.
        Dim next2 = CInt(Scalar("select isnull(max(convert(int,faturano)),0) from tbl_fatura where faturaislemturu_id=2")) + 1
        Login().AlışFaturasıToolStripMenuItem1.PerformClick()
        Dim f = Forms.frmhrkfaturaalis
        ' On the purchase screen, type, movement, VAT mode, payment and payment kind all open at
        ' 2.
        Assert.Equal(2, f.ddl_int_faturaislemturu_id.SelectedValue)
        Assert.Equal(2, f.ddl_int_hareket_id.SelectedValue)
        Assert.Equal(2, f.ddl_int_kdvdahilharic_id.SelectedValue)
        Assert.Equal(2, f.ddl_int_odeme.SelectedValue)
        Assert.Equal(2, f.ddl_int_odemeturu.SelectedValue)
        Assert.Equal(CStr(next2), f.txt_nva_faturano.Text)
        Assert.Equal(Today.ToString("dd.MM.yyyy"), f.msk_dat_faturatarihi.Text)
        Assert.Equal(Today.ToString("dd.MM.yyyy"), f.msk_dat_vadetarihi.Text)

        ' Each date button opens its picker; setting the picker's value and closing it writes the
        ' date back to the screen's masked box. The time 10:20:30 does not reach the invoice-date
        ' box, which shows only 06.05.2024.
        f.btnfaturatarihsec.PerformClick()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = New Date(2024, 5, 6, 10, 20, 30)
        Forms.frmtarihsaat.Close()
        f.btnvadetarihi.PerformClick()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = New Date(2024, 6, 5)
        Forms.frmtarihsaat.Close()
        ' The ship-date button opens frmfiilisevktarih, a different picker from frmtarihsaat, and
        ' fills msk_dat_fiilisevktarihi.
        f.PickShipDateButton.PerformClick()
        Forms.frmfiilisevktarih.dtp_dat_tarih.Value = New Date(2024, 5, 7)
        Forms.frmfiilisevktarih.Close()
        Assert.Equal("06.05.2024", f.msk_dat_faturatarihi.Text)
        Assert.Equal("05.06.2024", f.msk_dat_vadetarihi.Text)
        Assert.Equal("07.05.2024", f.msk_dat_fiilisevktarihi.Text)

        ' Picking from the cari list and the stock list fills the name boxes and the unit price;
        ' rows are clicked through ClickCell, which raises CellClick as a user's click does.
        f.btncarikartac.PerformClick()
        Dim cl = Forms.frmlstcariliste
        ClickCell(cl.dgv_tbl_malzemeliste, RowOf(cl.dgv_tbl_malzemeliste, "cari_id", cari), "cari_id")
        Assert.Equal("Firma FA-C1", f.txt_nva_cariadi.Text)
        f.btnmalzemekartiac.PerformClick()
        Dim sl = Forms.frmlststokgirisliste
        ClickCell(sl.dgv_tbl_malzemeliste, RowOf(sl.dgv_tbl_malzemeliste, "stok_id", stok), "stok_id")
        Assert.Equal("Kalem FA-1", f.txt_nva_stokadi.Text)
        ' Only the whole part before any comma is compared, and it is the buying price 10 from
        ' NewStock.
        Assert.Equal("10", f.txt_mny_birimfiyat.Text.Split(","c)(0))
        f.ddl_int_depogiris_id.SelectedValue = 2
        f.txt_int_miktar.Text = "3"
        f.txt_int_iskonto.Text = "10"
        ' No message box and an empty warning label together mean the header and the line were
        ' written.
        Dim msgs = Modal(Sub() f.btnstokekle.PerformClick())
        Assert.Empty(msgs)
        Assert.Equal("", f.lbluyari.Text)
        Dim id = CInt(f.txt_int_fatura_id.Text)
        Dim l = Query("select * from tbl_stokhareket where fatura_id=" & id).Rows(0)
        ' Worked line: 3 x 10 = 30; discount 10% of 30 = 3; VAT 18% of 30 = 5,4, taken on the
        ' amount before discount; 30 - 3 + 5,4 = 32,4.
        Assert.Equal(30D, CDec(l("tutar")))
        Assert.Equal(3.0, CDbl(l("indirimtutari")), 3)
        Assert.Equal(5.4, CDbl(l("kdvtutari")), 3)
        Assert.Equal(32.4, CDbl(l("geneltutar")), 3)

        ' A second line by barcode, VAT included: no VAT is added on top.
        NewStock("FA-2", "8800002")
        ' btnyenistok clears the line boxes for a new line; typing the barcode alone is enough to
        ' fill the stock name.
        f.btnyenistok.PerformClick()
        f.txt_nva_barkod.Text = "8800002"
        Assert.Equal("Kalem FA-2", f.txt_nva_stokadi.Text)
        f.txt_int_miktar.Text = "2"
        f.ddl_int_kdvdahilharic_id.SelectedValue = 3
        Assert.Empty(Modal(Sub() f.btnstokekle.PerformClick()))
        ' 32,4 from the first line plus 2 x 10 = 20, with no VAT added on top, gives 52,4.
        Assert.Equal("52,4", f.txt_mny_geneltoplam.Text)
        Dim h = Query("select * from tbl_fatura where fatura_id=" & id).Rows(0)
        Assert.Equal(CStr(next2), h("faturano"))
        Assert.Equal(New Date(2024, 5, 6), CDate(h("faturatarihi")))
        Assert.Equal(New Date(2024, 6, 5), CDate(h("vadetarihi")))
        Assert.Equal(New Date(2024, 5, 7), CDate(h("sevktarihi")))
        Assert.Equal(cari, CInt(h("cari_id")))
        ' Header totals add both lines: quantity 3 + 2 = 5, amount 30 + 20 = 50, subtotal after
        ' discount 50 - 3 = 47, grand total 52,4.
        Assert.Equal(5, CInt(h("toplammiktar")))
        Assert.Equal(50D, CDec(h("toplamtutar")))
        Assert.Equal(47D, CDec(h("toplamaratoplam")))
        Assert.Equal(52.4D, CDec(h("geneltoplam")))

        ' A click on the first line loads it; Stok Ekle then changes that line.
        Dim g = f.dgv_tbl_stokhareket
        ClickCell(g, RowOf(g, "stokkodu", "FA-1"), "stokkodu")
        Assert.Equal("3", f.txt_int_miktar.Text)
        Assert.Equal("10", f.txt_int_iskonto.Text)
        f.txt_int_miktar.Text = "4"
        Assert.Empty(Modal(Sub() f.btnstokekle.PerformClick()))
        ' Two lines after the second Stok Ekle shows that FA-1 was rewritten and no third line was
        ' added.
        Assert.Equal(2, Query("select * from tbl_stokhareket where fatura_id=" & id).Rows.Count)
        ' 4 x 10 = 40.
        Assert.Equal(40D, CDec(Scalar("select tutar from tbl_stokhareket where fatura_id=" & id & " and stok_id=" & stok)))

        ' Stok Çıkar removes the current line and the totals follow.
        g.CurrentCell = g.Rows(RowOf(g, "stokkodu", "FA-2")).Cells("stokkodu")
        f.btnstokcikar.PerformClick()
        Assert.Equal(1, Query("select * from tbl_stokhareket where fatura_id=" & id).Rows.Count)
        ' Only FA-1 at quantity 4 is left: 40 - 4 discount + 7,2 VAT (18% of 40) = 43,2.
        Assert.Equal(43.2D, CDec(Scalar("select geneltoplam from tbl_fatura where fatura_id=" & id)))

        ' Saving closes the screen and opens the invoice list, where the saved invoice appears.
        f.btnfaturaguncelle.PerformClick()
        Assert.True(Forms.frmlstfaturaliste.Visible)
        h = Query("select * from tbl_fatura where fatura_id=" & id).Rows(0)
        Assert.Equal(2, CInt(h("odeme_id")))
        Assert.Equal(2, CInt(h("odemeturu_id")))
        Assert.Equal(4, CInt(h("toplammiktar")))
        Assert.NotEqual(-1, RowOf(Forms.frmlstfaturaliste.dgv_tbl_faturaliste, "fatura_id", id))
    End Sub
    <Fact>
    Public Sub ASalesInvoiceIsWrittenFromTheMenu()
        Dim stok = NewStock("FS-1", "8800011")
        NewStock("FS-2", "8800012")
        Dim cari = NewCari("FS-C1", "Firma " & "FS-C1")
        Dim next3 = CInt(Scalar("select isnull(max(convert(int,faturano)),0) from tbl_fatura where faturaislemturu_id=3")) + 1
        Login().SatışFaturasıToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkfaturasatis
        ' On the sales screen, type and movement open at 3, while VAT mode, payment and payment
        ' kind open at 2.
        Assert.Equal(3, f.ddl_int_faturaislemturu_id.SelectedValue)
        Assert.Equal(3, f.ddl_int_hareket_id.SelectedValue)
        Assert.Equal(2, f.ddl_int_kdvdahilharic_id.SelectedValue)
        Assert.Equal(2, f.ddl_int_odeme.SelectedValue)
        Assert.Equal(2, f.ddl_int_odemeturu.SelectedValue)
        Assert.Equal(CStr(next3), f.txt_nva_faturano.Text)
        Assert.Equal(Today.ToString("dd.MM.yyyy"), f.msk_dat_fiilisevktarihi.Text)

        f.btnfaturatarihsec.PerformClick()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = New Date(2024, 7, 8, 9, 10, 11)
        Forms.frmtarihsaat.Close()
        f.btnvadetarihi.PerformClick()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = New Date(2024, 8, 7)
        Forms.frmtarihsaat.Close()
        f.btnfiilisevktarih.PerformClick()
        Forms.frmfiilisevktarih.dtp_dat_tarih.Value = New Date(2024, 7, 9)
        Forms.frmfiilisevktarih.Close()
        ' The time part of the picked invoice date goes to the separate invoice-time box, 09:10:11
        ' here.
        Assert.Equal("09:10:11", f.msk_dat_faturasaati.Text)

        f.btncarikartac.PerformClick()
        Dim cl = Forms.frmlstcariliste
        ClickCell(cl.dgv_tbl_malzemeliste, RowOf(cl.dgv_tbl_malzemeliste, "cari_id", cari), "cari_id")
        Assert.Equal("Firma FS-C1", f.txt_nva_cariadi.Text)
        f.btnmalzemekartiac.PerformClick()
        Dim sl = Forms.frmlststokgirisliste
        ClickCell(sl.dgv_tbl_malzemeliste, RowOf(sl.dgv_tbl_malzemeliste, "stok_id", stok), "stok_id")
        ' The unit price filled on this screen is the selling price 15, not the buying price 10.
        Assert.Equal("15", f.txt_mny_birimfiyat.Text.Split(","c)(0))
        f.ddl_int_depocikis_id.SelectedValue = 2
        f.txt_int_miktar.Text = "2"
        f.txt_int_iskonto.Text = "10"
        Assert.Empty(Modal(Sub() f.btnstokekle.PerformClick()))
        Assert.Equal("", f.lbluyari.Text)
        Dim id = CInt(f.txt_int_fatura_id.Text)
        f.btnyenistok.PerformClick()
        ' No quantity is typed for this line; the totals below show it was written with quantity
        ' 1.
        f.txt_nva_barkod.Text = "8800012"
        f.ddl_int_kdvdahilharic_id.SelectedValue = 3
        Assert.Empty(Modal(Sub() f.btnstokekle.PerformClick()))
        ' 2 x 15 less 10% plus 18% VAT on 30 = 32,4; 1 x 15 VAT included = 15.
        Dim h = Query("select * from tbl_fatura where fatura_id=" & id).Rows(0)
        Assert.Equal(CStr(next3), h("faturano"))
        Assert.Equal(3, CInt(h("faturaislemturu_id")))
        Assert.Equal(2, CInt(h("depocikis_id")))
        Assert.Equal(New Date(2024, 7, 8), CDate(h("faturatarihi")))
        Assert.Equal(New Date(2024, 8, 7), CDate(h("vadetarihi")))
        Assert.Equal(New Date(2024, 7, 9), CDate(h("sevktarihi")))
        ' 30 + 15 = 45; the discount 3 and the VAT 5,4 come only from the first line, since the
        ' second is VAT included with no discount; 45 - 3 + 5,4 = 47,4.
        Assert.Equal(45D, CDec(h("toplamtutar")))
        Assert.Equal(3D, CDec(h("toplamiskonto")))
        Assert.Equal(5.4D, CDec(h("toplamkdvtutari")))
        Assert.Equal(47.4D, CDec(h("geneltoplam")))
        ' The line's movement id is the screen's movement 3.
        Assert.Equal(3, CInt(Scalar("select hareket_id from tbl_stokhareket where fatura_id=" & id & " and stok_id=" & stok)))

        Dim g = f.dgv_tbl_stokhareket
        ClickCell(g, RowOf(g, "stokkodu", "FS-1"), "stokkodu")
        Assert.Equal("2", f.txt_int_miktar.Text)
        ' The click also loads the line's VAT mode 2 back into its box.
        Assert.Equal(2, f.ddl_int_kdvdahilharic_id.SelectedValue)
        ' A change that fails to save keeps its message and its line, so the next Stok Ekle updates that line.
        f.ddl_int_kdvdahilharic_id.SelectedValue = 1
        f.txt_int_miktar.Text = "4"
        ' VAT mode 1 is the case the screen refuses here; Modal returning nothing shows that the
        ' refusal comes without a message box.
        Assert.Empty(Modal(Sub() f.btnstokekle.PerformClick()))
        Assert.NotEqual("", f.lbluyari.Text)
        f.ddl_int_kdvdahilharic_id.SelectedValue = 2
        ' With VAT mode 2 again, the same Stok Ekle updates FS-1 and does not add a third line.
        Assert.Empty(Modal(Sub() f.btnstokekle.PerformClick()))
        ' Ordered by stok_id, FS-1, made first by this test, holds 4 and FS-2 keeps its quantity
        ' 1.
        Assert.Equal({4, 1}, Query("select miktar from tbl_stokhareket where fatura_id=" & id & " order by stok_id").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
        ClickCell(g, RowOf(g, "stokkodu", "FS-1"), "stokkodu")
        f.btnstokcikar.PerformClick()
        Assert.Equal(1, Query("select * from tbl_stokhareket where fatura_id=" & id).Rows.Count)
        ' With FS-1 gone, only FS-2's 15, VAT included, remains.
        Assert.Equal(15D, CDec(Scalar("select geneltoplam from tbl_fatura where fatura_id=" & id)))

        f.btnfaturaguncelle.PerformClick()
        Assert.True(Forms.frmlstfaturaliste.Visible)
        Assert.Equal(2, CInt(Scalar("select odeme_id from tbl_fatura where fatura_id=" & id)))
    End Sub
    <Fact>
    Public Sub AQuickSaleAddsALineOnEnterInTheBarcodeBoxAndIsSaved()
        NewStock("FH-1", "8800021")
        Dim stok2 = NewStock("FH-2", "8800022")
        ' The quick-sale screen takes its number from the sales type 3, so it shares the numbering
        ' of the sales screen.
        Dim next3 = CInt(Scalar("select isnull(max(convert(int,faturano)),0) from tbl_fatura where faturaislemturu_id=3")) + 1
        Login().HızlıSatışFaturasıToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkfaturaperakendesatis
        Assert.Equal(3, f.ddl_int_faturaislemturu_id.SelectedValue)
        Assert.Equal(3, f.ddl_int_hareket_id.SelectedValue)
        ' Unlike the sales screen, payment opens at 3 here, and the exit depot and the PERAKENDE
        ' cari are already set, so no depot or cari has to be chosen.
        Assert.Equal(3, f.ddl_int_odeme.SelectedValue)
        Assert.Equal(2, f.ddl_int_odemeturu.SelectedValue)
        Assert.Equal(2, f.ddl_int_depocikis_id.SelectedValue)
        Assert.Equal("PERAKENDE", f.txt_nva_carikodu.Text)
        Assert.Equal(CStr(next3), f.txt_nva_faturano.Text)

        f.btnfaturatarihsec.PerformClick()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = New Date(2024, 9, 10, 11, 12, 13)
        Forms.frmtarihsaat.Close()
        f.btnvadetarihi.PerformClick()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = New Date(2024, 10, 9)
        Forms.frmtarihsaat.Close()
        f.btnfiilisevktarih.PerformClick()
        Forms.frmfiilisevktarih.dtp_dat_tarih.Value = New Date(2024, 9, 11)
        Forms.frmfiilisevktarih.Close()
        Assert.Equal("09.10.2024", f.msk_dat_vadetarihi.Text)

        ' Enter in the barcode box adds the line at once, for each item scanned.
        For Each code In {"8800021", "8800022"}
            f.txt_nva_barkod.Text = code
            ' OnKeyDown is protected, so it is called through reflection to raise KeyDown on the
            ' barcode box as if Enter were pressed; no Stok Ekle click is involved.
            Assert.Empty(Modal(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txt_nva_barkod, {New KeyEventArgs(Keys.Enter)})))
        Next
        Assert.Equal("", f.lbluyari.Text)
        Dim id = CInt(f.txt_int_fatura_id.Text)
        Assert.Equal(2, Query("select * from tbl_stokhareket where fatura_id=" & id).Rows.Count)
        ' Two lines of quantity 1 at 15 with 18% VAT: 2 x (15 + 2,7) = 35,4.
        Assert.Equal(35.4D, CDec(Scalar("select geneltoplam from tbl_fatura where fatura_id=" & id)))
        ' An unknown barcode adds nothing: the screen asks for a stock item.
        f.txt_nva_barkod.Text = "12345"
        ' Modal returns the text of each message box, so exactly one box with this message is
        ' expected.
        Assert.Equal({"Stok Seçiniz"}, Modal(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.txt_nva_barkod, {New KeyEventArgs(Keys.Enter)})))
        Assert.Equal(2, Query("select * from tbl_stokhareket where fatura_id=" & id).Rows.Count)

        Dim g = f.dgv_tbl_stokhareket
        ' The click makes the FH-2 line current and loads its stock id, which Stok Çıkar then uses
        ' to remove that line.
        ClickCell(g, RowOf(g, "stokkodu", "FH-2"), "stokkodu")
        Assert.Equal(CStr(stok2), f.txt_int_stok_id.Text)
        f.btnstokcikar.PerformClick()
        Assert.Equal(1, Query("select * from tbl_stokhareket where fatura_id=" & id).Rows.Count)

        ' Unlike the other two screens, saving here shows a message box, which Modal captures and
        ' closes.
        Assert.Equal({"Fatura Kaydedildi"}, Modal(Sub() f.btnfaturaguncelle.PerformClick()))
        Dim h = Query("select * from tbl_fatura where fatura_id=" & id).Rows(0)
        Assert.Equal(CStr(next3), h("faturano"))
        Assert.Equal(43, CInt(h("cari_id")))
        Assert.Equal(3, CInt(h("odeme_id")))
        Assert.Equal(New Date(2024, 9, 10), CDate(h("faturatarihi")))
        Assert.Equal(New Date(2024, 10, 9), CDate(h("vadetarihi")))
        Assert.Equal(New Date(2024, 9, 11), CDate(h("sevktarihi")))
        ' One line is left: 15 + 2,7 = 17,7.
        Assert.Equal(17.7D, CDec(h("geneltoplam")))
    End Sub
    <Fact>
    Public Sub TheInvoiceListFiltersAndDeletesOnlyAnInvoiceWithoutLines()
        Dim c1 = NewCari("FL-C1", "Firma " & "FL-C1")
        Dim c2 = NewCari("FL-C2", "Firma " & "FL-C2")
        NewStock("FL-1", "8800031")
        NewStock("FL-2", "8800032")
        ' a is a purchase of FL-1 that keeps its line; b is a sale of FL-2 whose line was taken
        ' out before saving.
        Dim a = MakeInvoice(False, c1, "8800031", "15.03.2023", True)
        Dim b = MakeInvoice(True, c2, "8800032", "20.03.2023", False)
        ' AlışFaturasıToolStripMenuItem, without the trailing 1, opens the invoice list rather
        ' than the purchase screen.
        Login().AlışFaturasıToolStripMenuItem.PerformClick()
        Dim l = Forms.frmlstfaturaliste
        Dim g = l.dgv_tbl_faturaliste
        ' The list also holds invoices of other tests in the run, so the check is only that both a
        ' and b are among its rows.
        Assert.Subset(New HashSet(Of Integer)(Ids(g, "fatura_id")), New HashSet(Of Integer)({a, b}))

        ' Each filter box reloads the grid as soon as it changes; the firm-name text is the prefix
        ' of both caris' names, and b is listed before a.
        l.txt_nva_firmaadi.Text = "Firma FL-"
        Assert.Equal({b, a}, Ids(g, "fatura_id"))
        ' Only a has a line, and it is of FL-1.
        l.txt_nva_malzemeadi.Text = "Kalem FL-1"
        Assert.Equal({a}, Ids(g, "fatura_id"))
        ' Type 3 shows b and hides a, a purchase of type 2; b appears even though it has no FL-1
        ' line.
        l.ddl_int_faturaislemturu_id.SelectedValue = 3
        Assert.Contains(b, Ids(g, "fatura_id"))
        Assert.DoesNotContain(a, Ids(g, "fatura_id"))
        ' Both invoices were written on depot 2.
        l.ddl_int_depo_id.SelectedValue = 2
        Assert.Subset(New HashSet(Of Integer)(Ids(g, "fatura_id")), New HashSet(Of Integer)({a, b}))
        ' a has payment 2, the purchase default, so payment 3 hides it.
        l.ddl_int_odeme_id.SelectedValue = 3
        Assert.DoesNotContain(a, Ids(g, "fatura_id"))
        ' The test expects a back in the grid once payment kind 2 is chosen.
        l.ddl_int_odemeturu_id.SelectedValue = 2
        Assert.Contains(a, Ids(g, "fatura_id"))
        ' The start date alone picks that day; with the end date it is a range.
        Modal(Sub() l.btnfaturatarihsec.PerformClick(), Sub(d) CType(d, cylevia.frmtarihsaat).dtp_dat_tarih.Value = New Date(2023, 3, 20))
        ' b is dated 20.03.2023 and a 15.03.2023, so the start date alone keeps only b.
        Assert.Equal({b}, Ids(g, "fatura_id"))
        ' The range 14.03.2023 to 16.03.2023 takes in a's date only.
        Modal(Sub() l.btnfaturatarihsec.PerformClick(), Sub(d) CType(d, cylevia.frmtarihsaat).dtp_dat_tarih.Value = New Date(2023, 3, 14))
        Modal(Sub() l.btnsontarihsec.PerformClick(), Sub(d) CType(d, cylevia.frmtarihsaat).dtp_dat_tarih.Value = New Date(2023, 3, 16))
        Assert.Equal("14.03.2023", l.msk_dat_faturatarihi.Text)
        Assert.Equal({a}, Ids(g, "fatura_id"))
        ' btntemizle clears the filters, so both invoices show again.
        l.btntemizle.PerformClick()
        Assert.Subset(New HashSet(Of Integer)(Ids(g, "fatura_id")), New HashSet(Of Integer)({a, b}))

        ' Sil is refused while the invoice has lines, and deletes one without.
        g.CurrentCell = g.Rows(Ids(g, "fatura_id").IndexOf(a)).Cells("faturano")
        l.btnsil.PerformClick()
        ' a still has its FL-1 line; the refusal goes to the warning label, not a message box, and
        ' the row stays in the table.
        Assert.Equal("Fatura satırında İşlem Görmüş", l.lbluyari.Text)
        Assert.Equal(1, Query("select * from tbl_fatura where fatura_id=" & a).Rows.Count)
        g.CurrentCell = g.Rows(Ids(g, "fatura_id").IndexOf(b)).Cells("faturano")
        ' b was saved with its line taken out, so it goes from both the table and the grid.
        l.btnsil.PerformClick()
        Assert.Equal(0, Query("select * from tbl_fatura where fatura_id=" & b).Rows.Count)
        Assert.DoesNotContain(b, Ids(g, "fatura_id"))
    End Sub

    <Fact>
    Public Sub ChangeAndADoubleClickOpenTheInvoiceInItsScreenWithItsLines()
        Dim c = NewCari("FD-C1", "Firma " & "FD-C1")
        NewStock("FD-1", "8800041")
        NewStock("FD-2", "8800042")
        ' a is a purchase and b a sale, both saved with their lines.
        Dim a = MakeInvoice(False, c, "8800041", "05.04.2023", True)
        Dim b = MakeInvoice(True, c, "8800042", "06.04.2023", True)

        Login().AlışFaturasıToolStripMenuItem.PerformClick()
        Dim g = Forms.frmlstfaturaliste.dgv_tbl_faturaliste
        g.CurrentCell = g.Rows(Ids(g, "fatura_id").IndexOf(a)).Cells("faturano")
        ' Düzelt opens the current row's invoice; a is a purchase, so the purchase screen comes up
        ' filled with it.
        Forms.frmlstfaturaliste.btnduzelt.PerformClick()
        Dim f = Forms.frmhrkfaturaalis
        Assert.True(f.Visible)
        Assert.Equal(Scalar("select faturano from tbl_fatura where fatura_id=" & a), f.txt_nva_faturano.Text)
        Assert.Equal("05.04.2023", f.msk_dat_faturatarihi.Text)
        Assert.Equal("Firma FD-C1", f.txt_nva_cariadi.Text)
        Assert.Equal(2, f.ddl_int_depogiris_id.SelectedValue)
        Assert.Equal("FD-1", f.dgv_tbl_stokhareket.Rows(0).Cells("stokkodu").Value)
        ' A purchase written directly still takes new lines when opened again, unlike one made
        ' from a stock slip.
        Assert.True(f.btnstokekle.Enabled)
        f.txt_nva_aciklama.Text = "düzeltildi"
        f.btnfaturaguncelle.PerformClick()
        Assert.Equal("düzeltildi", Scalar("select aciklama from tbl_fatura where fatura_id=" & a))
        ' Saving the edit keeps the invoice's single line.
        Assert.Equal(1, Query("select * from tbl_stokhareket where fatura_id=" & a).Rows.Count)
        CloseAll()

        Login().AlışFaturasıToolStripMenuItem.PerformClick()
        g = Forms.frmlstfaturaliste.dgv_tbl_faturaliste
        Dim row = Ids(g, "fatura_id").IndexOf(b)
        ' A user's double click raises CellClick first, so the row is clicked once before the
        ' double click; b is a sale, so it opens in the sales screen.
        ClickCell(g, row, "faturano")
        ClickCell(g, row, "faturano", twice:=True)
        Dim s = Forms.frmhrkfaturasatis
        Assert.True(s.Visible)
        Assert.Equal("06.04.2023", s.msk_dat_faturatarihi.Text)
        Assert.Equal(2, s.ddl_int_depocikis_id.SelectedValue)
        Assert.Equal(3, s.ddl_int_faturaislemturu_id.SelectedValue)
        Assert.Equal("FD-2", s.dgv_tbl_stokhareket.Rows(0).Cells("stokkodu").Value)
    End Sub

    <Fact>
    Public Sub TheListsNewInvoiceButtonsOpenTheScreensWithTheirDefaults()
        ' The numbers the new screens should offer, for purchase type 2 and sales type 3.
        Dim next2 = CInt(Scalar("select isnull(max(convert(int,faturano)),0) from tbl_fatura where faturaislemturu_id=2")) + 1
        Dim next3 = CInt(Scalar("select isnull(max(convert(int,faturano)),0) from tbl_fatura where faturaislemturu_id=3")) + 1
        Dim main = Login()
        main.AlışFaturasıToolStripMenuItem.PerformClick()
        ' The list's purchase button hides the list and opens the purchase screen with the same
        ' defaults the menu gives.
        Forms.frmlstfaturaliste.btnalisfaturasi.PerformClick()
        Dim a = Forms.frmhrkfaturaalis
        Assert.False(Forms.frmlstfaturaliste.Visible)
        ' The values compared are, in order, type, movement, payment, payment kind and VAT mode.
        Assert.Equal({2, 2, 2, 2, 2}, {a.ddl_int_faturaislemturu_id.SelectedValue, a.ddl_int_hareket_id.SelectedValue, a.ddl_int_odeme.SelectedValue, a.ddl_int_odemeturu.SelectedValue, a.ddl_int_kdvdahilharic_id.SelectedValue})
        Assert.Equal(CStr(next2), a.txt_nva_faturano.Text)
        Assert.Equal(Today.ToString("dd.MM.yyyy"), a.msk_dat_vadetarihi.Text)

        ' The same menu item opens the list again before each of its buttons is tried.
        main.AlışFaturasıToolStripMenuItem.PerformClick()
        Forms.frmlstfaturaliste.btnsatisfaturasi.PerformClick()
        Dim s = Forms.frmhrkfaturasatis
        Assert.Equal({3, 3, 2, 2, 2}, {s.ddl_int_faturaislemturu_id.SelectedValue, s.ddl_int_hareket_id.SelectedValue, s.ddl_int_odeme.SelectedValue, s.ddl_int_odemeturu.SelectedValue, s.ddl_int_kdvdahilharic_id.SelectedValue})
        Assert.Equal(CStr(next3), s.txt_nva_faturano.Text)
        Assert.Equal(Today.ToString("dd.MM.yyyy"), s.msk_dat_fiilisevktarihi.Text)

        main.AlışFaturasıToolStripMenuItem.PerformClick()
        ' bthhizlisatis opens the quick-sale screen, the one whose payment opens at 3.
        Forms.frmlstfaturaliste.bthhizlisatis.PerformClick()
        Dim h = Forms.frmhrkfaturaperakendesatis
        Assert.Equal({3, 3, 3, 2, 2}, {h.ddl_int_faturaislemturu_id.SelectedValue, h.ddl_int_hareket_id.SelectedValue, h.ddl_int_odeme.SelectedValue, h.ddl_int_odemeturu.SelectedValue, h.ddl_int_kdvdahilharic_id.SelectedValue})
        ' The quick sale shares the sales numbering, so it offers the same next3.
        Assert.Equal(CStr(next3), h.txt_nva_faturano.Text)
        Assert.Equal(Today.ToString("dd.MM.yyyy"), h.msk_dat_faturatarihi.Text)
    End Sub
    <Fact>
    Public Sub AStockSlipIsInvoicedInThePurchaseInvoiceScreen()
        Dim cari = NewCari("FF-C1", "Firma " & "FF-C1")
        Dim stok = NewStock("FF-1", "8800051")
        ' A department of the test's own, found by its name, for the slip screen's department box.
        If Query("select bolum_id from sbt_bolum where bolum='FF-B'").Rows.Count = 0 Then Query("insert into sbt_bolum (bolum) values ('FF-B')")
        ' This menu item opens the stock-entry slip screen, frmhrkstokgiris.
        Login().ToolStripMenuItem17.PerformClick()
        Dim s = Forms.frmhrkstokgiris
        s.ddl_int_depogiris_id.SelectedValue = 2
        s.ddl_int_bolum_id.SelectedValue = CInt(Scalar("select bolum_id from sbt_bolum where bolum='FF-B'"))
        s.txt_int_cari_id.Text = CStr(cari)
        s.txt_nva_barkod.Text = "8800051"
        s.txt_int_miktar.Text = "3"
        ' The first Stok Ekle writes the slip and gives it the id read below.
        Assert.Empty(Modal(Sub() s.btnstokekle.PerformClick()))
        Dim fis = CInt(s.txt_int_fis_id.Text)
        ' Faturalandır works from the current line, so the slip's line is made current first.
        s.dgv_tbl_stokhareket.CurrentCell = s.dgv_tbl_stokhareket.Rows(RowOf(s.dgv_tbl_stokhareket, "stokkodu", "FF-1")).Cells("stokkodu")
        ' Faturalandır opens the purchase screen filled from the slip: its id, cari and lines.
        s.btnfaturalandir.PerformClick()

        Dim f = Forms.frmhrkfaturaalis
        Assert.True(f.Visible)
        Assert.Equal(CStr(fis), f.txt_int_fis_id.Text)
        Assert.Equal("Firma FF-C1", f.txt_nva_cariadi.Text)
        Assert.Equal("FF-1", f.dgv_tbl_stokhareket.Rows(0).Cells("stokkodu").Value)
        f.btnfaturaguncelle.PerformClick()
        ' The invoice id is found through the slip's line, which saving links to the invoice.
        Dim id = CInt(Scalar("select fatura_id from tbl_stokhareket where fis_id=" & fis))
        Dim h = Query("select * from tbl_fatura where fatura_id=" & id).Rows(0)
        ' durumu S marks an invoice made from a slip, and the slip gets F once invoiced.
        Assert.Equal("S", h("durumu"))
        Assert.Equal(cari, CInt(h("cari_id")))
        Assert.Equal(2, CInt(h("faturaislemturu_id")))
        Assert.Equal(3, CInt(h("toplammiktar")))
        ' 3 x 10 = 30, no discount, plus 18% VAT 5,4 = 35,4.
        Assert.Equal(35.4D, CDec(h("geneltoplam")))
        Assert.Equal("F", Scalar("select faturalanmadurumu from tbl_fis where fis_id=" & fis))

        ' Opened again from the list, an invoice made from a slip takes no new lines.
        Dim g = Forms.frmlstfaturaliste.dgv_tbl_faturaliste
        ' After saving, the invoice list is open, so the new invoice is picked there.
        g.CurrentCell = g.Rows(Ids(g, "fatura_id").IndexOf(id)).Cells("faturano")
        Forms.frmlstfaturaliste.btnduzelt.PerformClick()
        Assert.False(Forms.frmhrkfaturaalis.btnstokekle.Enabled)
        Assert.Equal("FF-1", Forms.frmhrkfaturaalis.dgv_tbl_stokhareket.Rows(0).Cells("stokkodu").Value)
    End Sub
    <Fact>
    Public Sub AReceivedOrderIsInvoicedInTheSalesInvoiceScreen()
        Dim cari = NewCari("FO-C1", "Firma " & "FO-C1")
        NewStock("FO-1", "8800061")
        ' Received orders are written in frmhrksiparisalinan and invoiced into the sales screen.
        Login().AlınanSiparişToolStripMenuItem.PerformClick()
        Dim o = Forms.frmhrksiparisalinan
        o.ddl_int_depocikis_id.SelectedValue = 2
        o.txt_int_cari_id.Text = CStr(cari)
        o.txt_nva_barkod.Text = "8800061"
        o.txt_int_miktar.Text = "2"
        Assert.Empty(Modal(Sub() o.btnstokekle.PerformClick()))
        Dim siparis = CInt(o.txt_int_siparis_id.Text)
        ' Here no line is made current before Faturalandır, and no message box comes up.
        Assert.Empty(Modal(Sub() o.btnfaturalandir.PerformClick()))

        Dim f = Forms.frmhrkfaturasatis
        Assert.True(f.Visible)
        Assert.Equal("Firma FO-C1", f.txt_nva_cariadi.Text)
        Assert.Equal("FO-1", f.dgv_tbl_stokhareket.Rows(0).Cells("stokkodu").Value)
        ' Opened from the order, the sales screen already holds an invoice id.
        Dim id = CInt(f.txt_int_fatura_id.Text)
        f.txt_nva_aciklama.Text = "siparişten"
        f.btnfaturaguncelle.PerformClick()
        Dim h = Query("select * from tbl_fatura where fatura_id=" & id).Rows(0)
        ' durumu Sip. marks an invoice made from an order.
        Assert.Equal("Sip.", h("durumu"))
        Assert.Equal("siparişten", h("aciklama"))
        Assert.Equal(3, CInt(h("faturaislemturu_id")))
        Assert.Equal(2, CInt(h("toplammiktar")))
        ' 2 x 15 = 30 plus 18% VAT 5,4 = 35,4.
        Assert.Equal(35.4D, CDec(h("geneltoplam")))
        ' The order's line is linked to the invoice just saved.
        Assert.Equal(id, CInt(Scalar("select fatura_id from tbl_stokhareket where siparis_id=" & siparis)))
    End Sub
    <Fact>
    Public Sub ADispatchWaybillIsInvoicedInTheSalesInvoiceScreen()
        Dim cari = NewCari("FI-C1", "Firma " & "FI-C1")
        NewStock("FI-1", "8800071")
        ' This menu item opens the dispatch waybill screen, frmhrkirsaliyecikis.
        Login().SevkİrsaliyesiToolStripMenuItem.PerformClick()
        Dim w = Forms.frmhrkirsaliyecikis
        w.ddl_int_depocikis_id.SelectedValue = 2
        w.txt_int_cari_id.Text = CStr(cari)
        w.txt_nva_barkod.Text = "8800071"
        w.txt_int_miktar.Text = "2"
        Assert.Empty(Modal(Sub() w.btnstokekle.PerformClick()))
        Dim irsaliye = CInt(w.txt_int_irsaliye_id.Text)
        w.dgv_tbl_stokhareket.CurrentCell = w.dgv_tbl_stokhareket.Rows(RowOf(w.dgv_tbl_stokhareket, "stokkodu", "FI-1")).Cells("stokkodu")
        Assert.Empty(Modal(Sub() w.btnfaturalandir.PerformClick()))

        Dim f = Forms.frmhrkfaturasatis
        Assert.True(f.Visible)
        Assert.Equal(CStr(irsaliye), f.txt_int_irsaliye_id.Text)
        Assert.Equal("Firma FI-C1", f.txt_nva_cariadi.Text)
        Assert.Equal("FI-1", f.dgv_tbl_stokhareket.Rows(0).Cells("stokkodu").Value)
        f.btnfaturaguncelle.PerformClick()
        Dim id = CInt(Scalar("select fatura_id from tbl_stokhareket where irsaliye_id=" & irsaliye))
        Dim h = Query("select * from tbl_fatura where fatura_id=" & id).Rows(0)
        ' durumu İrs. marks an invoice made from a waybill, and the waybill's own durumu becomes
        ' F.
        Assert.Equal("İrs.", h("durumu"))
        Assert.Equal(cari, CInt(h("cari_id")))
        Assert.Equal(3, CInt(h("faturaislemturu_id")))
        Assert.Equal(2, CInt(h("toplammiktar")))
        ' 2 x 15 = 30 plus 18% VAT 5,4 = 35,4.
        Assert.Equal(35.4D, CDec(h("geneltoplam")))
        Assert.Equal("F", Scalar("select durumu from tbl_irsaliye where irsaliye_id=" & irsaliye))
    End Sub
    <Fact>
    Public Sub StokEkleAsksForTheDepotCariAndStockBeforeWritingAnything()
        Dim cari = NewCari("FV-C1", "Firma " & "FV-C1")
        NewStock("FV-1", "8800081")
        ' The invoice count before the clicks, to show that refused clicks write nothing.
        Dim count = CInt(Scalar("select count(*) from tbl_fatura"))
        Login().SatışFaturasıToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkfaturasatis
        ' The checks come in the order depot, cari, stock; each refusal shows one message box and
        ' stops there.
        Assert.Equal({"Depo seçiniz"}, Modal(Sub() f.btnstokekle.PerformClick()))
        f.ddl_int_depocikis_id.SelectedValue = 2
        Assert.Equal({"Cari Seçiniz"}, Modal(Sub() f.btnstokekle.PerformClick()))
        f.txt_int_cari_id.Text = CStr(cari)
        Assert.Equal({"Stok Seçiniz"}, Modal(Sub() f.btnstokekle.PerformClick()))
        Assert.Equal(count, CInt(Scalar("select count(*) from tbl_fatura")))
        ' The id box stays -1 while no header has been written.
        Assert.Equal("-1", f.txt_int_fatura_id.Text)
        f.txt_nva_barkod.Text = "8800081"
        Assert.Empty(Modal(Sub() f.btnstokekle.PerformClick()))
        ' The first accepted Stok Ekle writes exactly one invoice row.
        Assert.Equal(count + 1, CInt(Scalar("select count(*) from tbl_fatura")))
    End Sub
    <Fact>
    Public Sub YeniFaturaStartsTheNextInvoiceAndItsFirstLineIsWrittenOnIt()
        Dim cari = NewCari("FY-C1", "Firma " & "FY-C1")
        NewStock("FY-1", "8800091")
        ' The same steps run once for the purchase screen and once for the sales screen.
        For Each sales In {False, True}
            ' a is the newest invoice of its type, so the number offered next should be a's number
            ' plus one.
            Dim a = MakeInvoice(sales, cari, "8800091", "01.02.2023", True)
            Dim f As Form
            If sales Then
                Login().SatışFaturasıToolStripMenuItem.PerformClick()
                f = Forms.frmhrkfaturasatis
                ' Yeni Fatura resets the id box to -1 and offers the next number, both checked
                ' below.
                Forms.frmhrkfaturasatis.btnyenifatura.PerformClick()
                Forms.frmhrkfaturasatis.ddl_int_depocikis_id.SelectedValue = 2
            Else
                Login().AlışFaturasıToolStripMenuItem1.PerformClick()
                f = Forms.frmhrkfaturaalis
                Forms.frmhrkfaturaalis.btnyenifatura.PerformClick()
                Forms.frmhrkfaturaalis.ddl_int_depogiris_id.SelectedValue = 2
            End If
            Dim c = Function(name As String) f.Controls.Find(name, True)(0)
            Assert.Equal("-1", c("txt_int_fatura_id").Text)
            Assert.Equal(CStr(CInt(Scalar("select faturano from tbl_fatura where fatura_id=" & a)) + 1), c("txt_nva_faturano").Text)
            c("txt_int_cari_id").Text = CStr(cari)
            c("txt_nva_barkod").Text = "8800091"
            c("txt_int_miktar").Text = "2"
            ' The first Stok Ekle on the new invoice writes its header and its line.
            Assert.Empty(Modal(Sub() CType(c("btnstokekle"), Button).PerformClick()))
            Dim id = CInt(c("txt_int_fatura_id").Text)
            ' The line just written carries the highest fatura_id among all lines, so it went to
            ' the new invoice and not to a.
            Assert.Equal(id, CInt(Scalar("select max(fatura_id) from tbl_stokhareket")))
            Assert.Equal(2, CInt(Scalar("select toplammiktar from tbl_fatura where fatura_id=" & id)))
            CloseAll()
        Next

        Login().HızlıSatışFaturasıToolStripMenuItem.PerformClick()
        Dim h = Forms.frmhrkfaturaperakendesatis
        ' On the quick-sale screen Yeni Fatura sets the cari code PERAKENDE-2, and the invoice
        ' written by Enter carries cari id 2.
        h.btnyenifatura.PerformClick()
        Assert.Equal("PERAKENDE-2", h.txt_nva_carikodu.Text)
        h.txt_nva_barkod.Text = "8800091"
        Assert.Empty(Modal(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(h.txt_nva_barkod, {New KeyEventArgs(Keys.Enter)})))
        Dim q = CInt(h.txt_int_fatura_id.Text)
        Assert.Equal(2, CInt(Scalar("select cari_id from tbl_fatura where fatura_id=" & q)))
        ' One Enter gives one line.
        Assert.Equal(1, Query("select * from tbl_stokhareket where fatura_id=" & q).Rows.Count)
    End Sub
    <Fact>
    Public Sub AnInvoiceWhoseLastLineIsTakenOutHasTotalsOfZero()
        Dim cari = NewCari("FZ-C1", "Firma " & "FZ-C1")
        NewStock("FZ-1", "8800111")
        ' Two invoices, one purchase and one sale, whose only line was taken out before saving.
        Dim ids As New List(Of Integer) From {MakeInvoice(False, cari, "8800111", "02.03.2023", False), MakeInvoice(True, cari, "8800111", "02.03.2023", False)}
        Login().HızlıSatışFaturasıToolStripMenuItem.PerformClick()
        Dim h = Forms.frmhrkfaturaperakendesatis
        h.txt_nva_barkod.Text = "8800111"
        Modal(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(h.txt_nva_barkod, {New KeyEventArgs(Keys.Enter)}))
        ' Row 0 is the quick sale's only line.
        ClickCell(h.dgv_tbl_stokhareket, 0, "stokkodu")
        h.btnstokcikar.PerformClick()
        ' The screen's grand-total box falls to 0 as soon as the last line goes.
        Assert.Equal(0D, CDec(h.txt_mny_geneltoplam.Text))
        ids.Add(CInt(h.txt_int_fatura_id.Text))
        For Each fatura In ids
            ' All six stored totals are read as decimals and must be 0, so nothing of a removed
            ' line stays in the header.
            Assert.Equal({0D, 0D, 0D, 0D, 0D, 0D}, Query("select toplammiktar,toplamtutar,toplamiskonto,toplamaratoplam,toplamkdvtutari,geneltoplam from tbl_fatura where fatura_id=" & fatura).Rows(0).ItemArray.Select(Function(v) CDec(v)))
        Next
    End Sub
    <Fact>
    Public Sub TheInvoiceScreensButtonsOpenTheDepotAndUnitCardsRenumberAndOpenTheList()
        ' Per screen: the menu item, the screen, its depot-card button and its unit-card button.
        Dim screens = {(New Action(Of cylevia.onmuhasebe)(Sub(m) m.AlışFaturasıToolStripMenuItem1.PerformClick()), New Func(Of Form)(Function() Forms.frmhrkfaturaalis), "Button1", "Button2", 2),
                       (New Action(Of cylevia.onmuhasebe)(Sub(m) m.SatışFaturasıToolStripMenuItem.PerformClick()), New Func(Of Form)(Function() Forms.frmhrkfaturasatis), "Button2", "Button1", 3),
                       (New Action(Of cylevia.onmuhasebe)(Sub(m) m.HızlıSatışFaturasıToolStripMenuItem.PerformClick()), New Func(Of Form)(Function() Forms.frmhrkfaturaperakendesatis), "Button2", "Button1", 3)}
        ' Item5 is the invoice type used for the numbering check; the depot and unit button names
        ' are swapped on the purchase screen.
        For Each sc In screens
            ' After each round's CloseAll, Login gives a new main window.
            sc.Item1(Login())
            Dim f = sc.Item2()
            Dim c = Function(name As String) CType(f.Controls.Find(name, True)(0), Control)
            ' The depot-card button opens frmtbldepo and the unit-card button frmsbtbirim.
            CType(c(sc.Item3), Button).PerformClick()
            Assert.True(Forms.frmtbldepo.Visible)
            CType(c(sc.Item4), Button).PerformClick()
            Assert.True(Forms.frmsbtbirim.Visible)
            ' With the number box cleared, btnfaturaolustur fills it with the next number of the
            ' screen's type.
            c("txt_nva_faturano").Text = ""
            CType(c("btnfaturaolustur"), Button).PerformClick()
            Assert.Equal(CStr(CInt(Scalar("select isnull(max(convert(int,faturano)),0) from tbl_fatura where faturaislemturu_id=" & sc.Item5)) + 1), c("txt_nva_faturano").Text)
            ' btnfisliste opens the invoice list and either hides or disposes the screen.
            CType(c("btnfisliste"), Button).PerformClick()
            Assert.True(Forms.frmlstfaturaliste.Visible)
            Assert.True(f.IsDisposed OrElse Not f.Visible)
            ' Closing everything before the next round gives it new screens.
            CloseAll()
        Next
    End Sub
End Class
