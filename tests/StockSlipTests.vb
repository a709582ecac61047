''' <summary>
''' Drives the stock slip screens through their menus, buttons, pickers and grids, then checks the
''' rows the database holds in tbl_fis and tbl_stokhareket. Each test first inserts its own depot,
''' bolum, stock and cari rows under codes no other test uses, logs in and reaches a slip form from
''' a menu item or a list button. Picker choices flow into the slip form's boxes, Stok Ekle writes
''' the line together with the slip's totals, and the slip list and invoice forms are reached from
''' the slip afterwards. Forms are looked up again through Forms after each step that opens or
''' reopens one, and the asserts are expected to run in the order each test gives them, since every
''' step builds on the one before.
''' </summary>
Public Class StockSlipTests
    Inherits FormTest

    ' Cards the slips use; each test makes its own with unique codes.
    Private Shared Function NewDepot(name As String) As Integer
        ' The name is written as both depokodu and depoadi; the new key is read back as the
        ' highest depo_id, which matches only while nothing else inserts a depot between the two
        ' statements.
        Exec("insert into sbt_depo(depokodu,depoadi) values(N'" & name & "',N'" & name & "')")
        Return Id("select max(depo_id) from sbt_depo")
    End Function

    Private Shared Function NewBolum(name As String) As Integer
        Exec("insert into sbt_bolum(bolum) values(N'" & name & "')")
        Return Id("select max(bolum_id) from sbt_bolum")
    End Function

    Private Shared Function NewStock(code As String, alis As Decimal, satis As Decimal, kdv As Integer) As Integer
        ' Every call inserts a fresh AD unit row rather than reusing one, so unit rows pile up
        ' across tests; the stock points at the one just made.
        Exec("insert into sbt_birim(birimkodu,birim,katsayi) values(N'AD',N'Adet',1)")
        Dim birim = Id("select max(birim_id) from sbt_birim")
        ' Prices go through the invariant culture so SQL always sees a dot, e.g. 12.5 rather than
        ' 12,5 under a comma culture; the barcode is B plus the code and the name is the code plus
        ' " Vida", which the barcode and name asserts rely on.
        Exec("insert into tbl_stok(barkod,stokkodu,stokadi,birim_id,alisfiyati,satisfiyati,kdv,minumumseviye) values(N'B" & code & "',N'" & code & "',N'" & code & " Vida'," & birim & "," & alis.ToString(Globalization.CultureInfo.InvariantCulture) & "," & satis.ToString(Globalization.CultureInfo.InvariantCulture) & "," & kdv & ",0)")
        Return Id("select max(stok_id) from tbl_stok")
    End Function

    ''' <summary>Opens the stock picker with the form's button and picks the item by its code.</summary>
    Private Shared Sub PickStock(button As Button, code As String)
        ' The button opens frmlststokgirisliste; typing the code into txtara narrows its grid
        ' before the row is looked up.
        button.PerformClick()
        Dim p = Forms.frmlststokgirisliste
        p.txtara.Text = code
        ' Clicking the stokkodu cell of the matching row is what carries the stock back into the
        ' calling slip form, as the name and price asserts after each pick show.
        ClickCell(p.dgv_tbl_malzemeliste, RowOf(p.dgv_tbl_malzemeliste, "stokkodu", code), "stokkodu")
    End Sub

    <Fact>
    Public Sub AnOpeningSlipIsNumberedDatedFilledLineByLineAndListed()
        Dim depo = NewDepot("SS-ACL"), bolum = NewBolum("SS-ACL")
        Dim stok = NewStock("SSACL1", 12.5D, 20D, 18), stok2 = NewStock("SSACL2", 3D, 5D, 18)
        ' The expected slip number is one past the largest numeric fisno of that fisislemturu_id,
        ' or 1 when none exists; e.g. a largest fisno of 7 means 8. convert(int,...) needs every
        ' fisno there to be numeric.
        Dim nextNo = Id("select isnull(max(convert(int,fisno)),0) from tbl_fis where fisislemturu_id=4") + 1
        Login().StokAçılışFişiToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkstokacilis
        Assert.Equal(CStr(nextNo), f.txt_nva_fisno.Text)
        Assert.Equal(Today.ToString("dd.MM.yyyy"), f.msk_dat_fistarihi.Text)

        ' Modal runs the click and hands the opened dialog to the second action, which sets the
        ' date; 2 Jan 2024 then shows as 02.01.2024.
        Modal(Sub() f.btnfaturatarihsec.PerformClick(), Sub(d) CType(d, cylevia.frmtarihsaat).dtp_dat_tarih.Value = New Date(2024, 1, 2))
        Assert.Equal("02.01.2024", f.msk_dat_fistarihi.Text)
        f.ddl_int_depogiris_id.SelectedValue = depo
        f.ddl_int_bolum_id.SelectedValue = bolum
        PickStock(f.btnmalzemekartiac, "SSACL1")
        Assert.Equal("SSACL1 Vida", f.txt_nva_stokadi.Text)
        f.txt_int_miktar.Text = "3"
        ' An empty result from Modal is the sign that Stok Ekle passed; a refused line yields its
        ' message instead, as the transfer picker test shows with Depo Çıkışı seçiniz.
        Assert.Empty(Modal(Sub() f.btnstokekle.PerformClick()))
        Assert.Equal("", f.lbluyari.Text)
        ' The slip is found by type and number, both fixed before Stok Ekle, so this also proves
        ' that the first line created the slip row.
        Dim fis = Id("select fis_id from tbl_fis where fisislemturu_id=4 and fisno='" & nextNo & "'")
        Dim h = Query("select * from tbl_stokhareket where fis_id=" & fis)
        Assert.Equal(1, h.Rows.Count)
        Assert.Equal(3, CInt(h.Rows(0)("miktar")))
        ' 37.5 is 3 times the purchase price 12.5; the sale price 20 plays no part on this slip.
        Assert.Equal(37.5D, CDec(h.Rows(0)("tutar")))
        Assert.Equal(2, CInt(h.Rows(0)("hareket_id")))

        ' A second item by its barcode box (the opening slip reads it as the stock id).
        f.txt_int_stokhareket_id.Text = "-1"
        f.txt_nva_barkod.Text = CStr(stok2)
        Assert.Equal("SSACL2", f.txt_nva_stokkodu.Text)
        f.txt_int_miktar.Text = "2"
        Modal(Sub() f.btnstokekle.PerformClick())
        Dim t = Query("select * from tbl_fis where fis_id=" & fis).Rows(0)
        ' 5 is 3 plus 2, and 43.5 is 37.5 plus 2 times 3.
        Assert.Equal(5, CInt(t("toplammiktar")))
        Assert.Equal(43.5D, CDec(t("toplamtutar")))
        Assert.Equal(New Date(2024, 1, 2), CDate(t("fistarihi")))

        ' A grid click loads the line; Stok Çıkar deletes it and the totals follow.
        Dim g = f.dgv_tbl_malzemehareketdetay
        ClickCell(g, RowOf(g, "stokkodu", "SSACL1"), "stokkodu")
        ' The loaded quantity 3 confirms that the SSACL1 line, not the second one, is now in the
        ' boxes.
        Assert.Equal("3", f.txt_int_miktar.Text)
        f.btnstokcikar.PerformClick()
        t = Query("select * from tbl_fis where fis_id=" & fis).Rows(0)
        ' With the first line gone only the second is left, 2 pieces at 3, so the totals fall to 2
        ' and 6.
        Assert.Equal(2, CInt(t("toplammiktar")))
        Assert.Equal(6D, CDec(t("toplamtutar")))
        Assert.Equal(1, Query("select * from tbl_stokhareket where fis_id=" & fis).Rows.Count)

        f.btnfisliste.PerformClick()
        Dim l = Forms.frmlststokfisleri
        Assert.True(l.Visible)
        ' RowOf gives -1 for a missing row, as the transfer test's last assert relies on, so any
        ' index of 0 or more means the slip is listed.
        Assert.True(RowOf(l.dgv_tbl_stokfisliste, "fis_id", fis) >= 0)
    End Sub

    <Fact>
    Public Sub AnEntrySlipIsSavedListedReopenedAndInvoiced()
        Dim depo = NewDepot("SS-GRS"), bolum = NewBolum("SS-GRS"), cari = NewCari("SSGRSC")
        Dim stok = NewStock("SSGRS1", 100D, 150D, 18)
        Dim nextNo = Id("select isnull(max(convert(int,fisno)),0) from tbl_fis where fisislemturu_id=2") + 1
        ' ToolStripMenuItem17 is the menu entry this test uses to reach frmhrkstokgiris.
        Login().ToolStripMenuItem17.PerformClick()
        Dim f = Forms.frmhrkstokgiris
        Assert.Equal(CStr(nextNo), f.txt_nva_fisno.Text)
        Modal(Sub() f.btnfaturatarihsec.PerformClick(), Sub(d) CType(d, cylevia.frmtarihsaat).dtp_dat_tarih.Value = New Date(2024, 2, 3))
        PickCari(f.btncarikartac, "SSGRSC")
        Assert.Equal("SSGRSC Ltd", f.txt_nva_cariadi.Text)
        f.ddl_int_depogiris_id.SelectedValue = depo
        f.ddl_int_bolum_id.SelectedValue = bolum
        PickStock(f.btnmalzemekartiac, "SSGRS1")
        ' Only the text before the first comma is compared, so the integer part must be 100
        ' whatever decimals the box shows.
        Assert.Equal("100", f.txt_mny_birimfiyat.Text.Split(","c)(0))
        f.txt_int_miktar.Text = "3"
        f.txt_int_iskonto.Text = "10"
        Assert.Empty(Modal(Sub() f.btnstokekle.PerformClick()))
        Assert.Equal("", f.lbluyari.Text)
        Dim fis = Id("select fis_id from tbl_fis where fisislemturu_id=2 and fisno='" & nextNo & "'")
        Dim t = Query("select * from tbl_fis where fis_id=" & fis).Rows(0)
        Assert.Equal(cari, CInt(t("cari_id")))
        Assert.Equal(New Date(2024, 2, 3), CDate(t("fistarihi")))
        ' 3 times 100 is 300, the 10 percent discount is 30 and 300 less 30 is 270; the asserted
        ' 54 is 18 percent of 300, and 324 is 270 plus 54.
        Assert.Equal(300D, CDec(t("toplamtutar")))
        Assert.Equal(30D, CDec(t("toplamiskonto")))
        Assert.Equal(270D, CDec(t("toplamaratoplam")))
        Assert.Equal(54D, CDec(t("toplamkdvtutari")))
        Assert.Equal(324D, CDec(t("geneltoplam")))

        f.txt_nva_aciklama.Text = "SS giris notu"
        ' Saving the note also brings up frmlststokfisleri, which the next asserts use to reopen
        ' the slip.
        f.btnfisguncelle.PerformClick()
        Assert.Equal("SS giris notu", Scalar("select aciklama from tbl_fis where fis_id=" & fis))
        Dim l = Forms.frmlststokfisleri
        Assert.True(l.Visible)
        ' Setting CurrentCell selects the slip's row, and btnguncelle acts on that selection.
        l.dgv_tbl_stokfisliste.CurrentCell = l.dgv_tbl_stokfisliste.Rows(RowOf(l.dgv_tbl_stokfisliste, "fis_id", fis)).Cells("fisno")
        l.btnguncelle.PerformClick()
        f = Forms.frmhrkstokgiris
        Assert.True(f.Visible)
        Assert.Equal(CStr(nextNo), f.txt_nva_fisno.Text)
        Assert.Equal("SSGRSC Ltd", f.txt_nva_cariadi.Text)
        ' The grid's placeholder new row is left out, so exactly the one saved line must be loaded
        ' back.
        Assert.Equal(1, f.dgv_tbl_stokhareket.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))

        ' A line is clicked before Faturalandır, and the slip is then flagged F and handed to
        ' frmhrkfaturaalis.
        ClickCell(f.dgv_tbl_stokhareket, 0, "stokkodu")
        f.btnfaturalandir.PerformClick()
        Assert.Equal("F", Scalar("select faturalanmadurumu from tbl_fis where fis_id=" & fis))
        Dim a = Forms.frmhrkfaturaalis
        Assert.True(a.Visible)
        Assert.Equal(CStr(fis), a.txt_int_fis_id.Text)
        Assert.Equal(CStr(cari), a.txt_int_cari_id.Text)
        Assert.Equal(324D, CDec(a.txt_mny_geneltoplam.Text))
        ' The invoice type value asserted here equals the fisislemturu_id the slip was saved with,
        ' and the depot carries over from the slip.
        Assert.Equal(2, CInt(a.ddl_int_faturaislemturu_id.SelectedValue))
        Assert.Equal(depo, CInt(a.ddl_int_depogiris_id.SelectedValue))
        Assert.Equal("SSGRS1", a.dgv_tbl_stokhareket.Rows(0).Cells("stokkodu").Value)
        Assert.False(f.Visible)

        ' Saving the invoice ties the slip's lines to it.
        Modal(Sub() a.btnfaturaguncelle.PerformClick())
        Dim fatura = Scalar("select fatura_id from tbl_stokhareket where fis_id=" & fis)
        ' A DBNull here would mean the lines were never tied to an invoice.
        Assert.IsNotType(Of DBNull)(fatura)
        Assert.Equal(cari, CInt(Scalar("select cari_id from tbl_fatura where fatura_id=" & CInt(fatura))))

        ' Faturalandır again on the invoiced slip, opened from the slip list: its invoice opens
        ' without Stok Ekle and the slip closes.
        Forms.onmuhasebe.ToolStripMenuItem19.PerformClick()
        l = Forms.frmlststokfisleri
        l.dgv_tbl_stokfisliste.CurrentCell = l.dgv_tbl_stokfisliste.Rows(RowOf(l.dgv_tbl_stokfisliste, "fis_id", fis)).Cells("fisno")
        l.btnguncelle.PerformClick()
        f = Forms.frmhrkstokgiris
        ClickCell(f.dgv_tbl_stokhareket, 0, "stokkodu")
        f.btnfaturalandir.PerformClick()
        ' The second Faturalandır reopens the invoice already saved, by its fatura_id, with
        ' btnstokekle disabled.
        Assert.Equal(CStr(fatura), Forms.frmhrkfaturaalis.txt_int_fatura_id.Text)
        Assert.False(Forms.frmhrkfaturaalis.btnstokekle.Enabled)
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub YeniOnTheEntrySlipPutsTheNextLineIntoANewSlip()
        Dim depo = NewDepot("SS-YNI"), bolum = NewBolum("SS-YNI")
        NewCari("SSYNIC")
        NewStock("SSYNI1", 4D, 6D, 18)
        Login().ToolStripMenuItem17.PerformClick()
        Dim f = Forms.frmhrkstokgiris
        PickCari(f.btncarikartac, "SSYNIC")
        f.ddl_int_depogiris_id.SelectedValue = depo
        f.ddl_int_bolum_id.SelectedValue = bolum
        PickStock(f.btnmalzemekartiac, "SSYNI1")
        f.txt_int_miktar.Text = "2"
        Modal(Sub() f.btnstokekle.PerformClick())
        ' The first slip's id is kept to prove that the second line lands in a newer slip.
        Dim first = CInt(f.txt_int_fis_id.Text)
        f.btnyeni.PerformClick()
        ' The cari, depot and bolum are picked again before the second line is entered.
        PickCari(f.btncarikartac, "SSYNIC")
        f.ddl_int_depogiris_id.SelectedValue = depo
        f.ddl_int_bolum_id.SelectedValue = bolum
        PickStock(f.btnmalzemekartiac, "SSYNI1")
        f.txt_int_miktar.Text = "3"
        Assert.Empty(Modal(Sub() f.btnstokekle.PerformClick()))
        Dim fis = CInt(f.txt_int_fis_id.Text)
        Assert.True(fis > first)
        ' The grid shows only the new slip's single line, not the 2 pieces from the first slip.
        Assert.Equal(1, Count(f.dgv_tbl_stokhareket))
        ' 3 pieces at the purchase price 4 make 12, plus 18 percent VAT of 2.16, giving 14.16 on
        ' both the slip and its line.
        Assert.Equal(14.16D, CDec(Scalar("select geneltoplam from tbl_fis where fis_id=" & fis)))
        Assert.Equal(14.16D, CDec(Scalar("select geneltutar from tbl_stokhareket where fis_id=" & fis)))
    End Sub

    <Fact>
    Public Sub AnExitSlipFromTheListIsInvoicedAsASale()
        Dim depo = NewDepot("SS-CKS"), bolum = NewBolum("SS-CKS"), cari = NewCari("SSCKSC")
        Dim stok = NewStock("SSCKS1", 100D, 150D, 8)
        Dim nextNo = Id("select isnull(max(convert(int,fisno)),0) from tbl_fis where fisislemturu_id=3") + 1
        ' ToolStripMenuItem19 opens the slip list, and btncikisfisi there hides the list and opens
        ' a fresh exit slip.
        Login().ToolStripMenuItem19.PerformClick()
        Forms.frmlststokfisleri.btncikisfisi.PerformClick()
        Assert.False(Forms.frmlststokfisleri.Visible)
        Dim f = Forms.frmhrkstokcikis
        Assert.True(f.Visible)
        Assert.Equal(CStr(nextNo), f.txt_nva_fisno.Text)
        Assert.Equal(Today.ToString("dd.MM.yyyy"), f.msk_dat_fistarihi.Text)
        PickCari(f.btncarikartac, "SSCKSC")
        f.ddl_int_depocikis_id.SelectedValue = depo
        f.ddl_int_bolum_id.SelectedValue = bolum
        PickStock(f.btnmalzemekartiac, "SSCKS1")
        ' The exit slip fills in the sale price 150, not the purchase price 100.
        Assert.Equal(150D, CDec(f.txt_mny_birimfiyat.Text))
        f.txt_int_miktar.Text = "2"
        Assert.Empty(Modal(Sub() f.btnstokekle.PerformClick()))
        Assert.Equal("", f.lbluyari.Text)
        Dim fis = Id("select fis_id from tbl_fis where fisislemturu_id=3 and fisno='" & nextNo & "'")
        Dim h = Query("select * from tbl_stokhareket where fis_id=" & fis).Rows(0)
        ' The exit line is stored with hareket_id 3 and the chosen depot in depocikis_id.
        Assert.Equal(3, CInt(h("hareket_id")))
        Assert.Equal(depo, CInt(h("depocikis_id")))
        ' 2 times 150 is 300, plus 8 percent VAT of 24, which gives 324.
        Assert.Equal(324D, CDec(Scalar("select geneltoplam from tbl_fis where fis_id=" & fis)))

        ClickCell(f.dgv_tbl_stokhareket, 0, "stokkodu")
        f.btnfaturalandir.PerformClick()
        Assert.Equal("F", Scalar("select faturalanmadurumu from tbl_fis where fis_id=" & fis))
        Dim s = Forms.frmhrkfaturasatis
        Assert.True(s.Visible)
        Assert.Equal(CStr(cari), s.txt_int_cari_id.Text)
        Assert.Equal(3, CInt(s.ddl_int_faturaislemturu_id.SelectedValue))
        Assert.Equal(depo, CInt(s.ddl_int_depocikis_id.SelectedValue))
        Assert.Equal(324D, CDec(s.txt_mny_geneltoplam.Text))
        Assert.Equal("SSCKS1", s.dgv_tbl_stokhareket.Rows(0).Cells("stokkodu").Value)
        Modal(Sub() s.btnfaturaguncelle.PerformClick())
        Dim fatura = Scalar("select fatura_id from tbl_stokhareket where fis_id=" & fis)
        Assert.IsNotType(Of DBNull)(fatura)
        ' The saved sales invoice keeps the exit slip's type value 3.
        Assert.Equal(3, CInt(Scalar("select faturaislemturu_id from tbl_fatura where fatura_id=" & CInt(fatura))))

        ' Faturalandır again on the invoiced slip, opened from the slip list.
        Forms.onmuhasebe.ToolStripMenuItem19.PerformClick()
        Dim l = Forms.frmlststokfisleri
        l.dgv_tbl_stokfisliste.CurrentCell = l.dgv_tbl_stokfisliste.Rows(RowOf(l.dgv_tbl_stokfisliste, "fis_id", fis)).Cells("fisno")
        l.btnguncelle.PerformClick()
        f = Forms.frmhrkstokcikis
        ClickCell(f.dgv_tbl_stokhareket, 0, "stokkodu")
        f.btnfaturalandir.PerformClick()
        Assert.Equal(CStr(fatura), Forms.frmhrkfaturasatis.txt_int_fatura_id.Text)
        Assert.False(Forms.frmhrkfaturasatis.btnstokekle.Enabled)
        Assert.False(f.Visible)
    End Sub

    Private Shared Function Rows(dgv As DataGridView, col As String) As List(Of String)
        ' The placeholder new row is skipped, and Convert.ToString turns Nothing or DBNull into
        ' "", so cell values are compared as strings against text ids.
        Return dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells(col).Value)).ToList()
    End Function

    <Fact>
    Public Sub TheSlipListFiltersByDateAndLineOpensASlipAndDeletesOnlyAnEmptyOne()
        Dim depo = NewDepot("SS-LST"), bolum = NewBolum("SS-LST")
        NewStock("SSLST1", 5D, 9D, 18)
        Login().StokAçılışFişiToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkstokacilis
        ' The slip with a line is dated 10 May 2019 and the empty one 20 May 2019, so the date
        ' filters below can split them.
        PickDate(f.btnfaturatarihsec, New Date(2019, 5, 10))
        f.ddl_int_depogiris_id.SelectedValue = depo
        f.ddl_int_bolum_id.SelectedValue = bolum
        PickStock(f.btnmalzemekartiac, "SSLST1")
        f.txt_int_miktar.Text = "4"
        Modal(Sub() f.btnstokekle.PerformClick())
        Dim full = f.txt_int_fis_id.Text
        ' Yeni Fiş, then a line added and taken out again: a slip with no lines.
        f.btnyeni.PerformClick()
        ' Yeni Fiş resets the slip id to -1, so the next Stok Ekle creates a new slip row.
        Assert.Equal("-1", f.txt_int_fis_id.Text)
        PickDate(f.btnfaturatarihsec, New Date(2019, 5, 20))
        f.ddl_int_depogiris_id.SelectedValue = depo
        f.ddl_int_bolum_id.SelectedValue = bolum
        PickStock(f.btnmalzemekartiac, "SSLST1")
        ' No quantity is typed; the line exists only so that taking it out leaves a saved slip
        ' with zero lines.
        Modal(Sub() f.btnstokekle.PerformClick())
        Dim empty = f.txt_int_fis_id.Text
        Assert.NotEqual(full, empty)
        ClickCell(f.dgv_tbl_malzemehareketdetay, 0, "stokkodu")
        f.btnstokcikar.PerformClick()
        Assert.Equal(0, Query("select * from tbl_stokhareket where fis_id=" & empty).Rows.Count)

        f.btnfisliste.PerformClick()
        Dim l = Forms.frmlststokfisleri, g = l.dgv_tbl_stokfisliste
        PickDate(l.btnfaturatarihsec, New Date(2019, 5, 10))
        ' With only the start date set to 10 May, the list holds just the full slip; widening the
        ' end date to 31 May brings in the empty one, listed first.
        Assert.Equal({full}, Rows(g, "fis_id"))
        PickDate(l.btnsontarihsec, New Date(2019, 5, 31))
        Assert.Equal({empty, full}, Rows(g, "fis_id"))
        l.txt_nva_stokadi.Text = "SSLST1"
        ' A filter on the stock name drops the empty slip, which has no line with that stock.
        Assert.Equal({full}, Rows(g, "fis_id"))
        l.btntemizle.PerformClick()
        l.ddl_int_depocikis_id.SelectedValue = depo
        Assert.Equal({empty, full}, Rows(g, "fis_id"))
        l.ddl_int_bolum_id.SelectedValue = bolum
        Assert.Equal({empty, full}, Rows(g, "fis_id"))
        ' The type filter can match slips from other tests, so only the membership of full and a
        ' type of 4 on every row are checked.
        l.ddl_int_fisislemturu_id.SelectedValue = 4
        Assert.Contains(full, Rows(g, "fis_id"))
        Assert.All(Rows(g, "fisislemturu_id"), Sub(v) Assert.Equal("4", v))
        Dim no = CStr(Scalar("select fisno from tbl_fis where fis_id=" & full))
        l.txt_nva_fisno.Text = no
        Assert.Contains(full, Rows(g, "fis_id"))
        Assert.All(Rows(g, "fisno"), Sub(v) Assert.Equal(no, v))

        ' Fiş Sil refuses a slip with lines and deletes an empty one.
        g.CurrentCell = g.Rows(RowOf(g, "fis_id", full)).Cells("fisno")
        l.btnfissil.PerformClick()
        ' Fiş Sil refuses the slip that has lines and shows this message in lbluyari.
        Assert.Equal("Fiş satırında İşlem Görmüş", l.lbluyari.Text)
        g.CurrentCell = g.Rows(RowOf(g, "fis_id", empty)).Cells("fisno")
        l.btnfissil.PerformClick()
        ' A count of 1 over both ids means full survived and empty was deleted.
        Assert.Equal(1, Query("select * from tbl_fis where fis_id in (" & full & "," & empty & ")").Rows.Count)

        ' A double-click opens the slip in its own screen.
        ClickCell(g, RowOf(g, "fis_id", full), "fisno", twice:=True)
        f = Forms.frmhrkstokacilis
        Assert.True(f.Visible)
        Assert.Equal(full, f.txt_int_fis_id.Text)
        ' The reopened slip shows its saved date and depot, not today's defaults.
        Assert.Equal("10.05.2019", f.msk_dat_fistarihi.Text)
        Assert.Equal(depo, CInt(f.ddl_int_depogiris_id.SelectedValue))
        Assert.Equal({"SSLST1"}, Rows(f.dgv_tbl_malzemehareketdetay, "stokkodu"))
    End Sub

    <Fact>
    Public Sub ADepotTransferMovesEachLineOutOfOneDepotIntoTheOther()
        Dim out = NewDepot("SS-DOUT"), into = NewDepot("SS-DIN")
        Dim stok = NewStock("SSDEP1", 5D, 9D, 18), stok2 = NewStock("SSDEP2", 5D, 9D, 18)
        Dim nextNo = Id("select isnull(max(convert(int,fisno)),0) from tbl_fis where fisislemturu_id=5") + 1
        Login().DepolarArasıAktarımFişiToolStripMenuItem.PerformClick()
        ' The transfer list's btnyeni opens a blank frmhrkdepolararasiaktarimfisi numbered one
        ' past the largest fisno of its type.
        Forms.frmlstdepofisliste.btnyeni.PerformClick()
        Dim f = Forms.frmhrkdepolararasiaktarimfisi
        Assert.True(f.Visible)
        Assert.Equal(CStr(nextNo), f.txt_nva_fisno.Text)
        PickDate(f.btnfaturatarihsec, New Date(2024, 3, 4))
        f.ddl_int_depocikis_id.SelectedValue = out
        f.ddl_int_depogiris_id.SelectedValue = into
        PickStock(f.btnmalzemekartiac, "SSDEP1")
        f.txt_int_miktar.Text = "7"
        Assert.Empty(Modal(Sub() f.btnstokekle.PerformClick()))
        Assert.Equal("", f.lbluyari.Text)
        Dim fis = Id("select fis_id from tbl_fis where fisislemturu_id=5 and fisno='" & nextNo & "'")
        ' Ordered by hareket_id, a single transfer line is expected as two rows.
        Dim h = Query("select hareket_id,depocikis_id,miktar from tbl_stokhareket where fis_id=" & fis & " order by hareket_id")
        Assert.Equal(2, h.Rows.Count)
        ' The hareket_id 2 row holds the target depot and the hareket_id 3 row holds the source
        ' depot, both in depocikis_id and both with quantity 7.
        Assert.Equal({2, into, 7}, h.Rows(0).ItemArray.Select(Function(v) CInt(v)))
        Assert.Equal({3, out, 7}, h.Rows(1).ItemArray.Select(Function(v) CInt(v)))
        Dim t = Query("select * from tbl_fis where fis_id=" & fis).Rows(0)
        Assert.Equal(New Date(2024, 3, 4), CDate(t("fistarihi")))
        Assert.Equal(out, CInt(t("depocikis_id")))
        Assert.Equal(into, CInt(t("depogiris_id")))

        ' A click on either row of the line loads it; Stok Ekle then changes both rows.
        ClickCell(f.dgv_tbl_malzemehareketdetay, RowOf(f.dgv_tbl_malzemehareketdetay, "hareket_id", 2), "stokkodu")
        f.txt_int_miktar.Text = "9"
        Modal(Sub() f.btnstokekle.PerformClick())
        ' Changing the loaded line updates both of its rows to 9, so the slip total becomes 18,
        ' i.e. 9 plus 9.
        Assert.Equal({9, 9}, Query("select miktar from tbl_stokhareket where fis_id=" & fis).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
        Assert.Equal(18, CInt(Scalar("select toplammiktar from tbl_fis where fis_id=" & fis)))

        ' A second line by the barcode box, then taken out again: both its rows go.
        f.txt_int_stokhareket_id.Text = "-1"
        f.txt_nva_barkod.Text = CStr(stok2)
        Assert.Equal("SSDEP2", f.txt_nva_stokkodu.Text)
        f.txt_int_miktar.Text = "2"
        Modal(Sub() f.btnstokekle.PerformClick())
        ' Four rows means two per line: the SSDEP1 pair plus the new SSDEP2 pair.
        Assert.Equal(4, Query("select * from tbl_stokhareket where fis_id=" & fis).Rows.Count)
        Dim g = f.dgv_tbl_malzemehareketdetay
        ClickCell(g, RowOf(g, "stokkodu", "SSDEP2"), "stokkodu")
        Assert.Equal("2", f.txt_int_miktar.Text)
        f.btnstokcikar.PerformClick()
        ' Taking out SSDEP2 removes both of its rows, leaving the SSDEP1 pair and the total still
        ' at 18.
        Assert.Equal({stok, stok}, Query("select stok_id from tbl_stokhareket where fis_id=" & fis).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
        Assert.Equal(18, CInt(Scalar("select toplammiktar from tbl_fis where fis_id=" & fis)))

        ' Another user's row written between the two rows of a line: Stok Ekle and Stok Çıkar still reach that line's own rows.
        Dim movement = "insert into tbl_stokhareket(stok_id,depocikis_id,miktar,hareket_id,fis_id) values(" & stok2 & ","
        Exec(movement & out & ",3,3," & fis & ")")
        ' This row has no fis_id and is inserted between the line's two rows, so its
        ' stokhareket_id falls between theirs.
        Exec(movement & out & ",5,3,null)")
        Dim other = Id("select max(stokhareket_id) from tbl_stokhareket")
        Exec(movement & into & ",3,2," & fis & ")")
        ' The grid is refreshed by hand because the rows were written straight to the database.
        f.stokfisdetaygöster()
        ClickCell(g, RowOf(g, "stokkodu", "SSDEP2"), "stokkodu")
        f.txt_int_miktar.Text = "4"
        Modal(Sub() f.btnstokekle.PerformClick())
        ' Both of the line's own rows become 4 while the other row keeps its 5, which the later
        ' assert checks.
        Assert.Equal({4, 4}, Query("select miktar from tbl_stokhareket where fis_id=" & fis & " and stok_id=" & stok2).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
        ClickCell(g, RowOf(g, "stokkodu", "SSDEP2"), "stokkodu")
        f.btnstokcikar.PerformClick()
        Assert.Equal({stok, stok}, Query("select stok_id from tbl_stokhareket where fis_id=" & fis).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))))
        Assert.Equal(5, Id("select miktar from tbl_stokhareket where stokhareket_id=" & other))

        ' The list shows it; a depot filter finds it; a double-click opens it; Sil refuses it.
        f.btnfisliste.PerformClick()
        Dim l = Forms.frmlstdepofisliste, lg = l.dgv_tbl_stokfisliste
        ' The target depot is unique to this test, so filtering on it must list exactly this slip.
        l.ddl_int_depogiris_id.SelectedValue = into
        Assert.Equal({CStr(fis)}, Rows(lg, "fis_id"))
        PickDate(l.btnfaturatarihsec, New Date(2024, 3, 4))
        Assert.Contains(CStr(fis), Rows(lg, "fis_id"))
        ClickCell(lg, RowOf(lg, "fis_id", fis), "fisno", twice:=True)
        f = Forms.frmhrkdepolararasiaktarimfisi
        Assert.True(f.Visible)
        Assert.Equal(CStr(nextNo), f.txt_nva_fisno.Text)
        Assert.Equal(out, CInt(f.ddl_int_depocikis_id.SelectedValue))
        ' The single remaining line still shows as its two rows in the detail grid.
        Assert.Equal(2, Rows(f.dgv_tbl_malzemehareketdetay, "stokkodu").Count)
        lg.CurrentCell = lg.Rows(RowOf(lg, "fis_id", fis)).Cells("fisno")
        l.btnsil.PerformClick()
        ' Sil refuses a transfer slip that still has rows, with the same message as Fiş Sil.
        Assert.Equal("Fiş satırında İşlem Görmüş", l.lbluyari.Text)
        ' With its last line taken out, Sil deletes it.
        ClickCell(f.dgv_tbl_malzemehareketdetay, 0, "stokkodu")
        f.btnstokcikar.PerformClick()
        lg.CurrentCell = lg.Rows(RowOf(lg, "fis_id", fis)).Cells("fisno")
        l.btnsil.PerformClick()
        ' After the last line is gone, Sil removes the slip row and the list no longer shows it.
        Assert.Equal(0, Query("select * from tbl_fis where fis_id=" & fis).Rows.Count)
        Assert.Equal(-1, RowOf(lg, "fis_id", fis))
    End Sub

    <Fact>
    Public Sub ThePickerShowsTheRemainingQuantityAfterAnOpeningAndATransfer()
        Dim a = NewDepot("SS-KLA"), b = NewDepot("SS-KLB"), bolum = NewBolum("SS-KLN")
        NewStock("SSKLN1", 5D, 9D, 18)
        Login().StokAçılışFişiToolStripMenuItem.PerformClick()
        Dim o = Forms.frmhrkstokacilis
        o.ddl_int_depogiris_id.SelectedValue = a
        o.ddl_int_bolum_id.SelectedValue = bolum
        PickStock(o.btnmalzemekartiac, "SSKLN1")
        o.txt_int_miktar.Text = "10"
        Modal(Sub() o.btnstokekle.PerformClick())
        ' The opening slip puts 10 pieces into depot a before the transfer is tried.
        o.Close()

        Forms.onmuhasebe.DepolarArasıAktarımFişiToolStripMenuItem.PerformClick()
        Forms.frmlstdepofisliste.btnyeni.PerformClick()
        Dim f = Forms.frmhrkdepolararasiaktarimfisi
        PickStock(f.btnmalzemekartiac, "SSKLN1")
        f.txt_int_miktar.Text = "4"
        ' Without the depots the line is refused and nothing is written.
        Dim count = Query("select * from tbl_fis").Rows.Count
        Assert.Equal({"Depo Çıkışı seçiniz"}, Modal(Sub() f.btnstokekle.PerformClick()))
        Assert.Equal(count, Query("select * from tbl_fis").Rows.Count)
        f.ddl_int_depocikis_id.SelectedValue = a
        f.ddl_int_depogiris_id.SelectedValue = b
        Modal(Sub() f.btnstokekle.PerformClick())

        f.btnmalzemekartiac.PerformClick()
        Dim p = Forms.frmlststokgirisliste
        p.txtara.Text = "SSKLN1"
        Dim r = p.dgv_tbl_malzemeliste.Rows(RowOf(p.dgv_tbl_malzemeliste, "stokkodu", "SSKLN1"))
        ' giris 14 is the opening's 10 plus the transfer's 4 in, cikis is the transfer's 4 out,
        ' and kalan 10 is 14 less 4.
        Assert.Equal({14, 4, 10}, {r.Cells("giris").Value, r.Cells("cikis").Value, r.Cells("kalan").Value}.Select(Function(v) CInt(v)))
    End Sub

    <Fact>
    Public Sub AnExitLineTypedByBarcodeIsEditedFromTheGridAndTakenOut()
        Dim depo = NewDepot("SS-EDT"), bolum = NewBolum("SS-EDT")
        NewCari("SSEDTC")
        NewStock("SSEDT1", 6D, 10D, 18)
        Login().ToolStripMenuItem18.PerformClick()
        Dim f = Forms.frmhrkstokcikis
        PickCari(f.btncarikartac, "SSEDTC")
        f.ddl_int_depocikis_id.SelectedValue = depo
        f.ddl_int_bolum_id.SelectedValue = bolum
        ' Typing the barcode B plus the code fills in the stock code and the sale price 10.
        f.txt_nva_barkod.Text = "BSSEDT1"
        Assert.Equal("SSEDT1", f.txt_nva_stokkodu.Text)
        Assert.Equal(10D, CDec(f.txt_mny_birimfiyat.Text))
        f.txt_int_miktar.Text = "3"
        ' KDV Dahil: no VAT is added to the line.
        f.ddl_int_kdvdahilharic_id.SelectedValue = 3
        Modal(Sub() f.btnstokekle.PerformClick())
        Dim fis = f.txt_int_fis_id.Text
        ' 3 pieces at 10 make 30 with no VAT added, so the slip total stays 30.
        Assert.Equal(30D, CDec(Scalar("select geneltoplam from tbl_fis where fis_id=" & fis)))

        ' A grid click loads the line, so Stok Ekle updates it instead of adding one.
        ClickCell(f.dgv_tbl_stokhareket, 0, "stokkodu")
        Assert.Equal("3", f.txt_int_miktar.Text)
        f.txt_int_miktar.Text = "5"
        Modal(Sub() f.btnstokekle.PerformClick())
        Dim h = Query("select miktar,tutar from tbl_stokhareket where fis_id=" & fis)
        Assert.Equal(1, h.Rows.Count)
        Assert.Equal(5, CInt(h.Rows(0)("miktar")))
        Dim t = Query("select toplammiktar,toplamtutar,geneltoplam from tbl_fis where fis_id=" & fis).Rows(0)
        ' The edited line gives quantity 5, amount 50 and a grand total of 50, still with no VAT.
        Assert.Equal({5D, 50D, 50D}, t.ItemArray.Select(Function(v) CDec(v)))

        ClickCell(f.dgv_tbl_stokhareket, 0, "stokkodu")
        f.btnstokcikar.PerformClick()
        Assert.Equal(0, Query("select * from tbl_stokhareket where fis_id=" & fis).Rows.Count)
        ' The line is gone both from the database and from the grid.
        Assert.Equal(0, Rows(f.dgv_tbl_stokhareket, "stokkodu").Count)

        ' Yeni Fiş: the next line goes into a new slip of its own.
        f.NewSlipButton.PerformClick()
        PickCari(f.btncarikartac, "SSEDTC")
        f.ddl_int_depocikis_id.SelectedValue = depo
        f.ddl_int_bolum_id.SelectedValue = bolum
        f.txt_nva_barkod.Text = "BSSEDT1"
        ' No quantity is typed for this line.
        Assert.Empty(Modal(Sub() f.btnstokekle.PerformClick()))
        Dim fis2 = CInt(f.txt_int_fis_id.Text)
        Assert.True(fis2 > CInt(fis))
        Assert.Equal({"SSEDT1"}, Rows(f.dgv_tbl_stokhareket, "stokkodu"))
        ' 11.8 is 10 plus 18 percent VAT of 1.8, so the new slip's line is asserted as one piece
        ' at 10 with VAT added.
        Assert.Equal(11.8D, CDec(Scalar("select geneltoplam from tbl_fis where fis_id=" & fis2)))
        Assert.Equal(11.8D, CDec(Scalar("select geneltutar from tbl_stokhareket where fis_id=" & fis2)))
    End Sub
End Class
