Imports System.Reflection

' Cash and bank movements (issue 11): the cash and bank movement screens and their two lists,
' run from the menu as a user runs them.
Public Class CashBankTests
    Inherits FormTest

    ' ---- fixtures: a cash box, a bank and accounts of this test class's own (caris come from Harness.NewCari) ----

    Private Shared Function Kasa(name As String) As Integer
        ' Kasa only inserts when no row has this kasaadi, so repeated calls with one name, in this
        ' test or another, reuse a single cash box. The name is stored as both kasakodu and
        ' kasaadi.
        If CInt(Scalar("select count(*) from sbt_kasa where kasaadi='" & name & "'")) = 0 Then
            Exec("insert into sbt_kasa(kasakodu,kasaadi) values('" & name & "','" & name & "')")
        End If
        ' The id is read back by name instead of being taken from the insert, so one statement
        ' returns both a new row and an existing one.
        Return CInt(Scalar("select kasa_id from sbt_kasa where kasaadi='" & name & "'"))
    End Function

    ''' <summary>An account of bank "banka" owned by "sahibi" (unique per test).</summary>
    Private Shared Function Hesap(banka As String, sahibi As String) As Integer
        ' The bank row is created once per name, so several owners here, such as "Sahibi GH" and
        ' "Sahibi V1", end up with accounts under one shared "Banka CB" row.
        If CInt(Scalar("select count(*) from sbt_banka where banka='" & banka & "'")) = 0 Then
            Exec("insert into sbt_banka(banka) values('" & banka & "')")
        End If
        ' An account is looked up by its owner alone, not by bank and owner. A second call with
        ' the same owner but another bank returns the first account unchanged, so each test passes
        ' an owner of its own.
        If CInt(Scalar("select count(*) from tbl_bankahesap where hesapsahibi='" & sahibi & "'")) = 0 Then
            ' INSERT … SELECT takes banka_id from the bank row ensured just above. hesapno, iban
            ' and sube are fixed, so the owner is what tells the test accounts apart, both here
            ' and in the search of PickHesap.
            Exec("insert into tbl_bankahesap(banka_id,hesapsahibi,hesapno,iban,sube) select banka_id,'" & sahibi & "','1','TR1','Merkez' from sbt_banka where banka='" & banka & "'")
        End If
        Return CInt(Scalar("select hesap_id from tbl_bankahesap where hesapsahibi='" & sahibi & "'"))
    End Function

    ' ---- the user's gestures ----

    Private Shared Sub PickHesap(button As Button, sahibi As String)
        ' The button is expected to open frmlstbankahesap. Typing the owner into txtara and
        ' clicking row 0 relies on that search leaving the wanted account first, which holds when
        ' owners are unique as Hesap arranges.
        button.PerformClick()
        Forms.frmlstbankahesap.txtara.Text = sahibi
        ClickRow(Forms.frmlstbankahesap.dgv_tbl_bankahesapliste, 0)
    End Sub

    ' ---- cash ----

    <Fact>
    Public Sub ACashCollectionIsSavedFromTheMenuThenOpenedFromTheListAndUpdated()
        ' The whole path of a collection: the menu opens the screen with its defaults, Kaydet
        ' inserts and shows the cash list, a double-click reopens the row, a grid click loads it,
        ' Kaydet updates it, and Yeni followed by Kaydet adds a second row.
        Dim kasaId = Kasa("Kasa T1")
        Dim cariId = NewCari("CB-T1")
        ' The expected receipt number is computed before the screen opens, over movements of
        ' kasaislemturu_id 2, and is then compared with the number the screen fills in by itself.
        Dim no = NextNo("tbl_kasahareket", "kasaislemturu_id", 2)
        Login().KasaTahsilatToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkkasayatahsilat
        ' The collection menu item presets type 2 and hareket 2. The payment screen below presets
        ' 3 and 3, and the transfer screen presets type 4.
        Assert.Equal(2, f.ddl_int_kasaislemturu_id.SelectedValue)
        Assert.Equal(2, f.ddl_int_hareket_id.SelectedValue)
        Assert.Equal(no, f.txt_nva_makbuzno.Text)
        ' The date box uses the dd.MM.yyyy mask, so it starts at today's date, and picking
        ' 2024-05-06 shows "06.05.2024".
        Assert.Equal(Today.ToString("dd.MM.yyyy"), f.msk_dat_makbuztarihi.Text)
        ' The number is cleared and regenerated. The button must return the same value as on
        ' opening, so pressing it does not move the sequence forward.
        f.txt_nva_makbuzno.Text = ""
        f.GenerateReceiptNoButton.PerformClick()
        Assert.Equal(no, f.txt_nva_makbuzno.Text)
        PickDate(f.PickReceiptDateButton, New Date(2024, 5, 6))
        Assert.Equal("06.05.2024", f.msk_dat_makbuztarihi.Text)
        PickCari(f.btncarikartac, "CB-T1")
        Assert.Equal("CB-T1 Ltd", f.txt_nva_cariadi.Text)
        f.ddl_int_kasagiris_id.SelectedValue = kasaId
        ' The amount is typed with a decimal comma. "150,50" must reach tutar as 150.5, as the
        ' array check below asserts.
        f.txt_mny_tutar.Text = "150,50"
        f.txt_nva_aciklama.Text = "tahsilat T1"
        f.SaveButton.PerformClick()
        Dim rows = Query("select * from tbl_kasahareket where aciklama='tahsilat T1'")
        Assert.Equal(1, rows.Rows.Count)
        Dim r = rows.Rows(0)
        ' For a collection the chosen cash box goes to both kasa_id and kasagiris_id. Comparing
        ' two arrays makes a single failure report all eight columns at once.
        Assert.Equal(New Object() {no, New Date(2024, 5, 6), 2, kasaId, kasaId, 2, cariId, 150.5D},
                     New Object() {r("makbuzno"), CDate(r("makbuztarihi")), CInt(r("kasaislemturu_id")), CInt(r("kasa_id")), CInt(r("kasagiris_id")), CInt(r("hareket_id")), CInt(r("cari_id")), CDec(r("tutar"))})

        ' Saving is expected to leave the cash list visible. The new row is found by its
        ' description, and the double-click must open it back in the collection screen.
        Dim l = Forms.frmlstkasaislemleri
        Assert.True(l.Visible)
        Dim i = RowOf(l.dgv_tbl_kasaislem, "aciklama", "tahsilat T1")
        Assert.True(i >= 0)
        ClickRow(l.dgv_tbl_kasaislem, i, twice:=True)
        f = Forms.frmhrkkasayatahsilat
        Assert.True(f.Visible)
        ' The reopened screen's own grid holds the movement in row 0. Clicking that row fills the
        ' fields, and they are then checked against the values saved above.
        Assert.Equal("tahsilat T1", f.dgv_tbl_kasaislem.Rows(0).Cells("aciklama").Value)
        ClickRow(f.dgv_tbl_kasaislem, 0)
        Assert.Equal(no, f.txt_nva_makbuzno.Text)
        Assert.Equal("06.05.2024", f.msk_dat_makbuztarihi.Text)
        Assert.Equal("CB-T1 Ltd", f.txt_nva_cariadi.Text)
        Assert.Equal(kasaId, f.ddl_int_kasagiris_id.SelectedValue)
        ' Only the amount changes before Kaydet. The row count stays at 1 and tutar becomes 175,
        ' so the save updated the loaded row instead of adding one.
        f.txt_mny_tutar.Text = "175"
        f.SaveButton.PerformClick()
        Assert.Equal(175D, CDec(Scalar("select tutar from tbl_kasahareket where aciklama='tahsilat T1'")))
        Assert.Equal(1, CInt(Scalar("select count(*) from tbl_kasahareket where aciklama='tahsilat T1'")))

        ' Opened again, Yeni starts a new receipt: Kaydet adds it and leaves the opened one as it was.
        ClickRow(Forms.frmlstkasaislemleri.dgv_tbl_kasaislem, RowOf(Forms.frmlstkasaislemleri.dgv_tbl_kasaislem, "aciklama", "tahsilat T1"), twice:=True)
        ' Row 0 is loaded before Yeni, so the check below sees Yeni clear a filled screen. The
        ' number, cari id and cari name become empty and the date returns to today.
        f = Forms.frmhrkkasayatahsilat
        ClickRow(f.dgv_tbl_kasaislem, 0)
        f.NewButton.PerformClick()
        Assert.Equal({"", "", "", Today.ToString("dd.MM.yyyy")}, {f.txt_nva_makbuzno.Text, f.txt_int_cari_id.Text, f.txt_nva_cariadi.Text, f.msk_dat_makbuztarihi.Text})
        PickCari(f.btncarikartac, "CB-T1")
        f.ddl_int_kasagiris_id.SelectedValue = kasaId
        f.txt_mny_tutar.Text = "60"
        f.txt_nva_aciklama.Text = "tahsilat T2"
        f.SaveButton.PerformClick()
        ' After the second save the first row still holds 175, so Kaydet after Yeni inserted
        ' "tahsilat T2" rather than overwriting the loaded receipt.
        Assert.Equal(175D, CDec(Scalar("select tutar from tbl_kasahareket where aciklama='tahsilat T1'")))
        Assert.Equal(60D, CDec(Scalar("select tutar from tbl_kasahareket where aciklama='tahsilat T2'")))

        ' A fresh Login and menu click reopen the collection screen, and its btnkasaliste button
        ' must bring the cash list back up.
        Login().KasaTahsilatToolStripMenuItem.PerformClick()
        Forms.frmhrkkasayatahsilat.btnkasaliste.PerformClick()
        Assert.True(Forms.frmlstkasaislemleri.Visible)
    End Sub
    ''' <summary>
    ''' The payment test follows the collection path, with three differences: type and hareket are
    ''' 3, the cash box goes to kasacikis_id, and the list reopens the row through btnduzelt instead
    ''' of a double-click.
    ''' </summary>
    <Fact>
    Public Sub ACashPaymentIsSavedFromTheMenuThenOpenedWithDegistirAndUpdated()
        Dim kasaId = Kasa("Kasa O1")
        Dim cariId = NewCari("CB-O1")
        Dim no = NextNo("tbl_kasahareket", "kasaislemturu_id", 3)
        Login().KasadanÖdemeToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkkasadanodeme
        Assert.Equal({3, 3}, {f.ddl_int_kasaislemturu_id.SelectedValue, f.ddl_int_hareket_id.SelectedValue})
        Assert.Equal(no, f.txt_nva_makbuzno.Text)
        f.txt_nva_makbuzno.Text = ""
        f.btnmakbuznoolustur.PerformClick()
        Assert.Equal(no, f.txt_nva_makbuzno.Text)
        PickDate(f.btnmakbuztarihsec, New Date(2024, 6, 7))
        PickCari(f.btncarikartac, "CB-O1")
        ' On this screen, picking the cari fills txt_nva_carikodu with the code. The reloaded
        ' screen later shows the name "CB-O1 Ltd".
        Assert.Equal("CB-O1", f.txt_nva_carikodu.Text)
        f.ddl_int_kasacikis_id.SelectedValue = kasaId
        f.txt_mny_tutar.Text = "80"
        f.txt_nva_aciklama.Text = "odeme O1"
        f.btnkaydet.PerformClick()
        Dim r = Query("select * from tbl_kasahareket where aciklama='odeme O1'")
        Assert.Equal(1, r.Rows.Count)
        ' For a payment the chosen cash box is written to both kasa_id and kasacikis_id.
        Assert.Equal(New Object() {no, New Date(2024, 6, 7), 3, kasaId, kasaId, 3, cariId, 80D},
                     New Object() {r.Rows(0)("makbuzno"), CDate(r.Rows(0)("makbuztarihi")), CInt(r.Rows(0)("kasaislemturu_id")), CInt(r.Rows(0)("kasa_id")), CInt(r.Rows(0)("kasacikis_id")), CInt(r.Rows(0)("hareket_id")), CInt(r.Rows(0)("cari_id")), CDec(r.Rows(0)("tutar"))})

        Dim l = Forms.frmlstkasaislemleri
        ' Making a cell of the wanted row current is what tells btnduzelt which movement to open.
        ' The makbuzno cell serves to set that current row.
        l.dgv_tbl_kasaislem.CurrentCell = l.dgv_tbl_kasaislem.Rows(RowOf(l.dgv_tbl_kasaislem, "aciklama", "odeme O1")).Cells("makbuzno")
        l.btnduzelt.PerformClick()
        f = Forms.frmhrkkasadanodeme
        Assert.True(f.Visible)
        ClickRow(f.dgv_tbl_kasaislem, 0)
        Assert.Equal({no, "07.06.2024", "CB-O1 Ltd"}, {f.txt_nva_makbuzno.Text, f.msk_dat_makbuztarihi.Text, f.txt_nva_cariadi.Text})
        f.txt_nva_aciklama.Text = "odeme O1 duzeltildi"
        f.btnkaydet.PerformClick()
        ' The count filters on the new description together with tutar=80, so it also proves that
        ' editing the description left the amount unchanged.
        Assert.Equal(1, CInt(Scalar("select count(*) from tbl_kasahareket where aciklama='odeme O1 duzeltildi' and tutar=80")))

        l = Forms.frmlstkasaislemleri
        l.dgv_tbl_kasaislem.CurrentCell = l.dgv_tbl_kasaislem.Rows(RowOf(l.dgv_tbl_kasaislem, "aciklama", "odeme O1 duzeltildi")).Cells("makbuzno")
        l.btnduzelt.PerformClick()
        f = Forms.frmhrkkasadanodeme
        ClickRow(f.dgv_tbl_kasaislem, 0)
        ' Yeni runs on a loaded payment, and the account and cari are then filled, but no amount
        ' is entered before the first Kaydet.
        f.btnyeni.PerformClick()
        PickCari(f.btncarikartac, "CB-O1")
        f.ddl_int_kasacikis_id.SelectedValue = kasaId
        ' Without an amount nothing is written and the window stays open with the message.
        f.btnkaydet.PerformClick()
        Assert.True(f.Visible)
        ' The refused save is checked by the form staying visible and by lbluyari holding text.
        ' The amount and description are then supplied, and the same Kaydet goes through.
        Assert.NotEqual("", f.lbluyari.Text)
        f.txt_mny_tutar.Text = "20"
        f.txt_nva_aciklama.Text = "odeme O2"
        f.btnkaydet.PerformClick()
        ' The edited first payment still holds 80 after "odeme O2" is saved with 20, so the second
        ' save inserted a new row.
        Assert.Equal(80D, CDec(Scalar("select tutar from tbl_kasahareket where aciklama='odeme O1 duzeltildi'")))
        Assert.Equal(20D, CDec(Scalar("select tutar from tbl_kasahareket where aciklama='odeme O2'")))
    End Sub

    <Fact>
    Public Sub ACashTransferIsSavedFromTheMenuThenOpenedFromTheListAndUpdated()
        ' A transfer between two cash boxes has no cari. Its amount box is txt_flt_tutar instead
        ' of txt_mny_tutar.
        Dim k1 = Kasa("Kasa V1")
        Dim k2 = Kasa("Kasa V2")
        Dim no = NextNo("tbl_kasahareket", "kasaislemturu_id", 4)
        Login().KasalarArasıVirmanToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkkasaralasivirman
        Assert.Equal(4, f.ddl_int_kasaislemturu_id.SelectedValue)
        Assert.Equal(no, f.txt_nva_makbuzno.Text)
        f.txt_nva_makbuzno.Text = ""
        f.btnmakbuznoolustur.PerformClick()
        Assert.Equal(no, f.txt_nva_makbuzno.Text)
        PickDate(f.btnmakbuztarihsec, New Date(2024, 7, 8))
        ' The outgoing box must land in kasacikis_id and the incoming box in kasagiris_id. No
        ' kasa_id, hareket or cari is checked for a transfer.
        f.ddl_int_cikiskasa_id.SelectedValue = k1
        f.ddl_int_giriskasa_id.SelectedValue = k2
        f.txt_flt_tutar.Text = "300"
        f.txt_nva_aciklama.Text = "virman V1"
        f.btnkaydet.PerformClick()
        Dim r = Query("select * from tbl_kasahareket where aciklama='virman V1'")
        Assert.Equal(1, r.Rows.Count)
        Assert.Equal(New Object() {no, New Date(2024, 7, 8), 4, k1, k2, 300D},
                     New Object() {r.Rows(0)("makbuzno"), CDate(r.Rows(0)("makbuztarihi")), CInt(r.Rows(0)("kasaislemturu_id")), CInt(r.Rows(0)("kasacikis_id")), CInt(r.Rows(0)("kasagiris_id")), CDec(r.Rows(0)("tutar"))})

        Dim l = Forms.frmlstkasaislemleri
        Dim i = RowOf(l.dgv_tbl_kasaislem, "aciklama", "virman V1")
        ' For this transfer the list's kasaadi column shows "Kasa V1", the outgoing box.
        Assert.Equal("Kasa V1", l.dgv_tbl_kasaislem.Rows(i).Cells("kasaadi").Value)
        ClickRow(l.dgv_tbl_kasaislem, i, twice:=True)
        f = Forms.frmhrkkasaralasivirman
        ClickRow(f.dgv_tbl_kasaislem, 0)
        ' Loading the reopened transfer must restore both combo boxes, k1 as outgoing and k2 as
        ' incoming.
        Assert.Equal({k1, k2}, {f.ddl_int_cikiskasa_id.SelectedValue, f.ddl_int_giriskasa_id.SelectedValue})
        f.txt_flt_tutar.Text = "325"
        f.btnkaydet.PerformClick()
        Assert.Equal(325D, CDec(Scalar("select tutar from tbl_kasahareket where aciklama='virman V1'")))
        ' Opened again, Yeni clears the transfer, its amount too; Kaydet adds a new one.
        ClickRow(Forms.frmlstkasaislemleri.dgv_tbl_kasaislem, RowOf(Forms.frmlstkasaislemleri.dgv_tbl_kasaislem, "aciklama", "virman V1"), twice:=True)
        f = Forms.frmhrkkasaralasivirman
        ClickRow(f.dgv_tbl_kasaislem, 0)
        f.btnyeni.PerformClick()
        ' On this screen Yeni must clear the amount and the description as well as the number,
        ' which is more than the collection checks assert.
        Assert.Equal({"", "", ""}, {f.txt_nva_makbuzno.Text, f.txt_nva_aciklama.Text, f.txt_flt_tutar.Text})
        ' The second transfer swaps the boxes, with k2 out and k1 in. V1 must still read 325
        ' afterwards.
        f.ddl_int_cikiskasa_id.SelectedValue = k2
        f.ddl_int_giriskasa_id.SelectedValue = k1
        f.txt_flt_tutar.Text = "40"
        f.txt_nva_aciklama.Text = "virman V2"
        f.btnkaydet.PerformClick()
        Assert.Equal(325D, CDec(Scalar("select tutar from tbl_kasahareket where aciklama='virman V1'")))
        Assert.Equal(40D, CDec(Scalar("select tutar from tbl_kasahareket where aciklama='virman V2'")))
    End Sub
    <Fact>
    Public Sub TheCashListFiltersOpensNewMovementsByTypeAndDeletes()
        Dim k1 = Kasa("Kasa L1")
        Dim k2 = Kasa("Kasa L2")
        Dim c1 = NewCari("CB-L1")
        Dim c2 = NewCari("CB-L2")
        ' The three rows, one of each cash type 2, 3 and 4, are inserted directly with dates in
        ' 2031 and numbers 7001–7003. A uses k1 and c1, B uses k2 and c2, and C moves from k1 to
        ' k2 with no cari.
        Exec("insert into tbl_kasahareket(makbuzno,makbuztarihi,makbuzsaati,kasaislemturu_id,kasa_id,kasagiris_id,hareket_id,cari_id,tutar,aciklama) values('7001','2031-02-01','10:00:00',2," & k1 & "," & k1 & ",2," & c1 & ",10,'liste A')")
        Exec("insert into tbl_kasahareket(makbuzno,makbuztarihi,makbuzsaati,kasaislemturu_id,kasa_id,kasacikis_id,hareket_id,cari_id,tutar,aciklama) values('7002','2031-02-15','10:00:00',3," & k2 & "," & k2 & ",3," & c2 & ",20,'liste B')")
        Exec("insert into tbl_kasahareket(makbuzno,makbuztarihi,makbuzsaati,kasaislemturu_id,kasacikis_id,kasagiris_id,tutar,aciklama) values('7003','2031-03-01','10:00:00',4," & k1 & "," & k2 & ",30,'liste C')")
        Login().kasaislem.PerformClick()
        Dim l = Forms.frmlstkasaislemleri
        Dim g = l.dgv_tbl_kasaislem
        ' shown keeps the non-new grid rows whose aciklama starts with "liste ", cuts off that
        ' six-character prefix and sorts the rest. "liste B" becomes "B", so "A,B,C" means all
        ' three fixtures are listed, whatever other rows are present.
        Dim shown = Function() String.Join(",", g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow AndAlso r.Cells("aciklama").Value.ToString().StartsWith("liste ")).Select(Function(r) CStr(r.Cells("aciklama").Value).Substring(6)).OrderBy(Function(x) x))
        Assert.Equal("A,B,C", shown())
        ' No row has number 7999, so the grid is empty when btnrapor is pressed, and it must still
        ' hold zero rows afterwards.
        l.txt_nva_makbuzno.Text = "7999"
        ' Rapor with no row listed does nothing.
        l.btnrapor.PerformClick()
        Assert.Equal(0, Count(g))
        ' The number filter takes effect as the text changes, with no button press, and 7002
        ' leaves only B.
        l.txt_nva_makbuzno.Text = "7002"
        Assert.Equal("B", shown())
        l.txt_nva_makbuzno.Text = ""
        ' The cari name filter keeps B, whose cari is c2. A belongs to c1, and C has no cari.
        l.txt_nva_cariadi.Text = "CB-L2"
        Assert.Equal("B", shown())
        l.btntemizle.PerformClick()
        Assert.Equal("A,B,C", shown())
        ' With only the first date picked, the list shows that single day: A on 2031-02-01, with B
        ' and C left out.
        PickDate(l.btnkasatarihsec, New Date(2031, 2, 1))
        Assert.Equal("A", shown())
        ' Adding the end date 2031-02-20 widens the list to the range, which includes A on 02-01
        ' and B on 02-15.
        PickDate(l.btnsontarihsec, New Date(2031, 2, 20))
        Assert.Equal("A,B", shown())
        l.btntemizle.PerformClick()
        Assert.Equal("A,B,C", shown())
        ' With only the end date set, everything up to 2031-02-16 is listed, which is A and B. C
        ' on 03-01 is outside the range.
        PickDate(l.btnsontarihsec, New Date(2031, 2, 16))
        Assert.Equal("A,B", shown())
        ' The expected "C" shows the type choice replacing the date range instead of narrowing it,
        ' because C is dated after 02-16.
        l.ddl_int_kasaislemturu_id.SelectedValue = 4
        Assert.Equal("C", shown())
        ' A and C match k1, through kasa_id and kasacikis_id respectively. A is of type 2, so the
        ' cash box choice in turn replaces the type filter.
        l.ddl_int_kasa_id.SelectedValue = k1
        Assert.Equal("A,C", shown())

        ' The current cell selects A for btnsil. The row must disappear from both the grid and
        ' tbl_kasahareket.
        g.CurrentCell = g.Rows(RowOf(g, "aciklama", "liste A")).Cells("makbuzno")
        l.btnsil.PerformClick()
        Assert.Equal("B,C", shown())
        Assert.Equal(0, CInt(Scalar("select count(*) from tbl_kasahareket where aciklama='liste A'")))

        ' btntahsilat hides the list and opens a new collection with type 2, hareket 2 and the
        ' next number. That number is recomputed here, after the deletion above.
        l.btntahsilat.PerformClick()
        Assert.False(l.Visible)
        Assert.Equal({2, 2}, {Forms.frmhrkkasayatahsilat.ddl_int_kasaislemturu_id.SelectedValue, Forms.frmhrkkasayatahsilat.ddl_int_hareket_id.SelectedValue})
        Assert.Equal(NextNo("tbl_kasahareket", "kasaislemturu_id", 2), Forms.frmhrkkasayatahsilat.txt_nva_makbuzno.Text)
        ' The list was hidden by the previous button, so it is reopened from the menu before each
        ' of the next two buttons.
        Login().kasaislem.PerformClick()
        ' The cash box chosen in the list carries into the payment screen, whose kasacikis_id must
        ' then equal k2.
        Forms.frmlstkasaislemleri.ddl_int_kasa_id.SelectedValue = k2
        Forms.frmlstkasaislemleri.btnodeme.PerformClick()
        Assert.Equal({3, 3, k2}, {Forms.frmhrkkasadanodeme.ddl_int_kasaislemturu_id.SelectedValue, Forms.frmhrkkasadanodeme.ddl_int_hareket_id.SelectedValue, Forms.frmhrkkasadanodeme.ddl_int_kasacikis_id.SelectedValue})
        Assert.Equal(NextNo("tbl_kasahareket", "kasaislemturu_id", 3), Forms.frmhrkkasadanodeme.txt_nva_makbuzno.Text)
        Login().kasaislem.PerformClick()
        Forms.frmlstkasaislemleri.btnvirman.PerformClick()
        Assert.Equal(4, Forms.frmhrkkasaralasivirman.ddl_int_kasaislemturu_id.SelectedValue)
        Assert.Equal(NextNo("tbl_kasahareket", "kasaislemturu_id", 4), Forms.frmhrkkasaralasivirman.txt_nva_makbuzno.Text)
    End Sub

    ' ---- bank ----

    ''' <summary>A control of a form by its name (the designer's fields are Friend).</summary>
    Private Shared Function Ctl(Of T)(f As Form, name As String) As T
        ' The property is looked up by name, public or not, which reaches Friend designer members
        ' through a plain Form reference. If a name matches nothing, GetProperty returns Nothing
        ' and GetValue throws, so a misspelled control name fails the test at once.
        Return CType(f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f), T)
    End Function

    ''' <summary>
    ''' Runs one bank movement screen as a user does: the menu item opens it with its type, hareket and
    ''' next number, and its Makbuz No button gives that number again; the date is picked, fill picks the account(s), cari or kasa; Kaydet inserts and
    ''' opens the list; a double-click on the row opens it in its screen, a grid click loads it, Kaydet
    ''' updates it; Yeni clears the number; the list button opens the list. Returns the saved row.
    ''' </summary>
    Private Shared Function BankMovement(menu As Func(Of cylevia.onmuhasebe, ToolStripMenuItem), form As Func(Of Form), type As Integer, hareket As Object,
                                         noButton As String, dateButton As String, saveButton As String, newButton As String, fill As Action, text As String) As DataRow
        ' The expected number is counted over bankaislemturu_id equal to type before the menu
        ' opens, just as the cash tests count over their own type.
        Dim no = NextNo("tbl_bankahesaphareket", "bankaislemturu_id", type)
        menu(Login()).PerformClick()
        Dim f = form()
        Assert.Equal(type, Ctl(Of ComboBox)(f, "ddl_int_bankaislemturu_id").SelectedValue)
        ' hareket is Nothing for the bank transfer, type 4. That screen's hareket box is then left
        ' unchecked, and the saved hareket_id is expected to be DBNull.
        If hareket IsNot Nothing Then Assert.Equal(hareket, Ctl(Of ComboBox)(f, "ddl_int_hareket_id").SelectedValue)
        Assert.Equal(no, Ctl(Of TextBox)(f, "txt_nva_makbuzno").Text)
        Ctl(Of TextBox)(f, "txt_nva_makbuzno").Text = ""
        Ctl(Of Button)(f, noButton).PerformClick()
        Assert.Equal(no, Ctl(Of TextBox)(f, "txt_nva_makbuzno").Text)
        ' The day of the date is the type number, so each type from 2 to 8 is saved on its own
        ' August day. Type 5, for example, must show "05.08.2024".
        PickDate(Ctl(Of Button)(f, dateButton), New Date(2024, 8, type))
        Assert.Equal(New Date(2024, 8, type).ToString("dd.MM.yyyy"), Ctl(Of MaskedTextBox)(f, "msk_dat_makbuztarihi").Text)
        fill()
        ' "1000,25" uses a decimal comma and must be stored as 1000.25.
        Ctl(Of TextBox)(f, "txt_mny_tutar").Text = "1000,25"
        Ctl(Of TextBox)(f, "txt_nva_aciklama").Text = text
        Ctl(Of Button)(f, saveButton).PerformClick()
        Dim rows = Query("select * from tbl_bankahesaphareket where aciklama='" & text & "'")
        Assert.Equal(1, rows.Rows.Count)
        Dim r = rows.Rows(0)
        ' On the expected side If(hareket, DBNull.Value) turns Nothing into DBNull. On the read
        ' side hareket_id stays DBNull when null and becomes an Integer otherwise, so both arrays
        ' carry matching types in every case.
        Assert.Equal(New Object() {no, New Date(2024, 8, type), type, If(hareket, DBNull.Value), 1000.25D},
                     New Object() {r("makbuzno"), CDate(r("makbuztarihi")), CInt(r("bankaislemturu_id")), If(IsDBNull(r("hareket_id")), DBNull.Value, CInt(r("hareket_id"))), CDec(r("tutar"))})

        ' Saving must leave the bank list open. The double-click on the row found by its
        ' description must reopen the same screen type, which form() fetches again.
        Dim l = Forms.frmlstbankahesapislemleri
        Assert.True(l.Visible)
        ClickRow(l.dgv_tbl_bankaislem, RowOf(l.dgv_tbl_bankaislem, "aciklama", text), twice:=True)
        f = form()
        Assert.True(f.Visible)
        ' Row 0 of the reopened screen's grid is the opened movement. Clicking it must restore the
        ' number and the date.
        ClickRow(Ctl(Of DataGridView)(f, "dgv_tbl_bankaislem"), 0)
        Assert.Equal({no, New Date(2024, 8, type).ToString("dd.MM.yyyy")}, {Ctl(Of TextBox)(f, "txt_nva_makbuzno").Text, Ctl(Of MaskedTextBox)(f, "msk_dat_makbuztarihi").Text})
        ' Changing the amount to 1100 and saving must keep exactly one row with this description,
        ' now holding 1100.
        Ctl(Of TextBox)(f, "txt_mny_tutar").Text = "1100"
        Ctl(Of Button)(f, saveButton).PerformClick()
        rows = Query("select * from tbl_bankahesaphareket where aciklama='" & text & "'")
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal(1100D, CDec(rows.Rows(0)("tutar")))

        ' Opened again, Yeni starts a new movement: Kaydet adds it and leaves the opened one as it was.
        ClickRow(Forms.frmlstbankahesapislemleri.dgv_tbl_bankaislem, RowOf(Forms.frmlstbankahesapislemleri.dgv_tbl_bankaislem, "aciklama", text), twice:=True)
        f = form()
        ClickRow(Ctl(Of DataGridView)(f, "dgv_tbl_bankaislem"), 0)
        ' After Yeni, fill runs again to choose the account and the cari or cash box for the
        ' second movement. Its own assertions therefore run twice.
        Ctl(Of Button)(f, newButton).PerformClick()
        fill()
        Ctl(Of TextBox)(f, "txt_mny_tutar").Text = "30"
        Ctl(Of TextBox)(f, "txt_nva_aciklama").Text = text & " 2"
        Ctl(Of Button)(f, saveButton).PerformClick()
        ' The first movement still holds 1100 after the second is saved under text & " 2", so
        ' Kaydet after Yeni inserted rather than updated.
        Assert.Equal(1100D, CDec(Scalar("select tutar from tbl_bankahesaphareket where aciklama='" & text & "'")))
        Assert.Equal(30D, CDec(Scalar("select tutar from tbl_bankahesaphareket where aciklama='" & text & " 2'")))

        ' A fresh menu open fills in the next number, and Yeni on that screen must clear it to "".
        menu(Login()).PerformClick()
        f = form()
        Ctl(Of Button)(f, newButton).PerformClick()
        Assert.Equal("", Ctl(Of TextBox)(f, "txt_nva_makbuzno").Text)
        ' Every bank screen passed in has a btnkasaliste button. It must show the bank list and
        ' hide the screen itself.
        Ctl(Of Button)(f, "btnkasaliste").PerformClick()
        Assert.True(Forms.frmlstbankahesapislemleri.Visible)
        Assert.False(f.Visible)
        ' rows holds the re-read taken after the update, so callers receive the first movement
        ' with tutar 1100 and check its account, cari and cash box columns.
        Return rows.Rows(0)
    End Function

    <Fact>
    Public Sub AnIncomingTransferIsSavedWithItsAccountAndCari()
        Dim h = Hesap("Banka CB", "Sahibi GH")
        Dim c = NewCari("CB-GH")
        ' An incoming transfer uses type 2 and hareket 2. fill also checks that picking the
        ' account shows its bank's name and that picking the cari shows "CB-GH Ltd".
        Dim r = BankMovement(Function(m) m.BankadanTahsilatToolStripMenuItem, Function() Forms.frmhrkbankagelenhavale, 2, 2, "btnmakbuznoolustur", "btnmakbuztarihsec", "btnkaydet", "btnyeni",
                             Sub()
                                 PickHesap(Forms.frmhrkbankagelenhavale.btnbankakartiac, "Sahibi GH")
                                 Assert.Equal("Banka CB", Forms.frmhrkbankagelenhavale.txt_nva_bankaadi.Text)
                                 PickCari(Forms.frmhrkbankagelenhavale.btncarikartac, "CB-GH")
                                 Assert.Equal("CB-GH Ltd", Forms.frmhrkbankagelenhavale.txt_nva_cariadi.Text)
                             End Sub, "gelen havale")
        ' For an incoming transfer the picked account is stored in gonderenhesap_id.
        Assert.Equal({h, c}, {CInt(r("gonderenhesap_id")), CInt(r("cari_id"))})
    End Sub

    <Fact>
    Public Sub AnOutgoingTransferIsSavedWithItsAccountAndCari()
        Dim h = Hesap("Banka CB", "Sahibi GD")
        Dim c = NewCari("CB-GD")
        ' An outgoing transfer uses type 3 and hareket 3, and the picked account is expected in
        ' alicihesap_id.
        Dim r = BankMovement(Function(m) m.BankayaÖdemeToolStripMenuItem, Function() Forms.frmhrkbankagidenhavale, 3, 3, "btnmakbuznoolustur", "btnmakbuztarihsec", "btnkaydet", "btnyeni",
                             Sub()
                                 PickHesap(Forms.frmhrkbankagidenhavale.btnbankakartiac, "Sahibi GD")
                                 PickCari(Forms.frmhrkbankagidenhavale.btncarikartac, "CB-GD")
                                 Assert.Equal("CB-GD Ltd", Forms.frmhrkbankagidenhavale.txt_nva_cariadi.Text)
                             End Sub, "giden havale")
        Assert.Equal({h, c}, {CInt(r("alicihesap_id")), CInt(r("cari_id"))})
    End Sub

    <Fact>
    Public Sub ABankToBankTransferIsSavedWithItsTwoAccounts()
        Dim h1 = Hesap("Banka CB", "Sahibi V1")
        Dim h2 = Hesap("Banka CB2", "Sahibi V2")
        ' an outgoing transfer (type 3) numbered far ahead: a transfer's number is counted over type 4 only
        Exec("insert into tbl_bankahesaphareket(makbuzno,makbuztarihi,bankaislemturu_id,alicihesap_id,tutar,aciklama) values('9500','2024-01-01',3," & h2 & ",1,'numara V')")
        ' The bank transfer's buttons have English names, passed as strings, and hareket is
        ' Nothing. BankMovement's first number check would fail if the screen counted the type-3
        ' row numbered 9500.
        Dim r = BankMovement(Function(m) m.BankalarArasıTransferToolStripMenuItem, Function() Forms.frmhrkbankavirman, 4, Nothing, "GenerateReceiptNoButton", "PickReceiptDateButton", "SaveButton", "NewButton",
                             Sub()
                                 PickHesap(Forms.frmhrkbankavirman.btnbankakartiac, "Sahibi V1")
                                 PickHesap(Forms.frmhrkbankavirman.btnalicibankakartiac, "Sahibi V2")
                                 Assert.Equal({"Banka CB", "Banka CB2"}, {Forms.frmhrkbankavirman.txt_nva_gonderenbankaadi.Text, Forms.frmhrkbankavirman.txt_nva_alicibankaadi.Text})
                             End Sub, "banka virman")
        ' The sending account is stored in gonderenhesap_id and the receiving one in
        ' alicihesap_id.
        Assert.Equal({h1, h2}, {CInt(r("gonderenhesap_id")), CInt(r("alicihesap_id"))})
    End Sub

    <Fact>
    Public Sub ADepositIsSavedWithItsAccountAndCashBox()
        Dim h = Hesap("Banka CB", "Sahibi PY")
        Dim k = Kasa("Kasa PY")
        ' A deposit uses type 5 and hareket 2. Its date button is named SelectReceiptDateButton,
        ' and the cash box is set directly on ddl_int_kasa_id.
        Dim r = BankMovement(Function(m) m.BankayaParaYatırmaToolStripMenuItem, Function() Forms.frmhrkbankayaparayatirma, 5, 2, "GenerateReceiptNoButton", "SelectReceiptDateButton", "SaveButton", "NewButton",
                             Sub()
                                 PickHesap(Forms.frmhrkbankayaparayatirma.btnbankakartiac, "Sahibi PY")
                                 Forms.frmhrkbankayaparayatirma.ddl_int_kasa_id.SelectedValue = k
                             End Sub, "para yatirma")
        ' For a deposit the account goes to alicihesap_id, next to kasa_id.
        Assert.Equal({h, k}, {CInt(r("alicihesap_id")), CInt(r("kasa_id"))})
    End Sub

    <Fact>
    Public Sub AWithdrawalIsSavedWithItsAccountAndCashBox()
        Dim h = Hesap("Banka CB", "Sahibi PC")
        Dim k = Kasa("Kasa PC")
        ' A withdrawal uses type 6 and hareket 3, and its account is expected in gonderenhesap_id.
        Dim r = BankMovement(Function(m) m.BankadanParaÇekmeToolStripMenuItem, Function() Forms.frmhrkbankadanparacekme, 6, 3, "btnmakbuznoolustur", "btnmakbuztarihsec", "btnkaydet", "btnyeni",
                             Sub()
                                 PickHesap(Forms.frmhrkbankadanparacekme.btnbankakartiac, "Sahibi PC")
                                 Forms.frmhrkbankadanparacekme.ddl_int_kasa_id.SelectedValue = k
                             End Sub, "para cekme")
        Assert.Equal({h, k}, {CInt(r("gonderenhesap_id")), CInt(r("kasa_id"))})
    End Sub

    <Fact>
    Public Sub ABankCollectionIsSavedWithItsAccount()
        Dim h = Hesap("Banka CB", "Sahibi TH")
        ' A bank collection uses type 7 and hareket 2. Its only extra choice is the account, which
        ' is stored in alicihesap_id.
        Dim r = BankMovement(Function(m) m.BankayaTahsilToolStripMenuItem, Function() Forms.frmhrkbankatahsil, 7, 2, "btnmakbuznoolustur", "btnmakbuztarihsec", "btnkaydet", "btnyeni",
                             Sub() PickHesap(Forms.frmhrkbankatahsil.btnbankakartiac, "Sahibi TH"), "banka tahsil")
        Assert.Equal(h, CInt(r("alicihesap_id")))
    End Sub

    <Fact>
    Public Sub ABankPaymentIsSavedWithItsAccount()
        Dim h = Hesap("Banka CB", "Sahibi TD")
        ' A bank payment uses type 8 and hareket 3, and its number button is named
        ' GenerateReceiptNumberButton. The account is stored in gonderenhesap_id.
        Dim r = BankMovement(Function(m) m.BankadanÖdemeToolStripMenuItem, Function() Forms.frmhrkbankatediye, 8, 3, "GenerateReceiptNumberButton", "PickReceiptDateButton", "SaveButton", "NewButton",
                             Sub() PickHesap(Forms.frmhrkbankatediye.btnbankakartiac, "Sahibi TD"), "banka tediye")
        Assert.Equal(h, CInt(r("gonderenhesap_id")))
    End Sub
    <Fact>
    Public Sub TheBankListFiltersOpensEachMovementInItsScreenStartsNewOnesAndDeletes()
        Dim h1 = Hesap("Banka LST", "Sahibi L1")
        Dim h2 = Hesap("Banka LST2", "Sahibi L2")
        Dim k = Kasa("Kasa BL")
        Dim c = NewCari("CB-BL1")
        ' ins writes one row with a fixed time of 10:00:00, tutar 5 and description "bliste " plus
        ' the number. The type-specific columns and values are passed as fragments that each start
        ' with a comma.
        Dim ins = Sub(no As String, d As String, type As Integer, cols As String, vals As String)
                      Exec("insert into tbl_bankahesaphareket(makbuzno,makbuztarihi,makbuzsaati,bankaislemturu_id,tutar,aciklama" & cols & ") values('" & no & "','" & d & "','10:00:00'," & type & ",5,'bliste " & no & "'" & vals & ")")
                  End Sub
        ' One movement per type from 2 to 8. 8001 falls on 2032-03-01, 8002 on 03-10, 8003 on
        ' 04-01 and the rest on 05-01. 8001 and 8004 carry the cari c.
        ins("8001", "2032-03-01", 2, ",gonderenhesap_id,cari_id,hareket_id", "," & h1 & "," & c & ",2")
        ins("8002", "2032-03-10", 6, ",gonderenhesap_id,kasa_id,hareket_id", "," & h1 & "," & k & ",3")
        ins("8003", "2032-04-01", 5, ",alicihesap_id,kasa_id,hareket_id", "," & h2 & "," & k & ",2")
        ins("8004", "2032-05-01", 3, ",alicihesap_id,cari_id,hareket_id", "," & h2 & "," & c & ",3")
        ins("8005", "2032-05-01", 4, ",gonderenhesap_id,alicihesap_id", "," & h1 & "," & h2)
        ins("8006", "2032-05-01", 7, ",alicihesap_id,hareket_id", "," & h1 & ",2")
        ins("8007", "2032-05-01", 8, ",gonderenhesap_id,hareket_id", "," & h1 & ",3")
        Login().BankaİşlemleriToolStripMenuItem.PerformClick()
        Dim l = Forms.frmlstbankahesapislemleri
        Dim g = l.dgv_tbl_bankaislem
        ' shown lists the receipt numbers of rows described "bliste ", sorted, so rows saved by
        ' other tests do not affect the comparisons.
        Dim shown = Function() String.Join(",", g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow AndAlso r.Cells("aciklama").Value.ToString().StartsWith("bliste ")).Select(Function(r) CStr(r.Cells("makbuzno").Value)).OrderBy(Function(x) x))
        Assert.Equal("8001,8002,8003,8004,8005,8006,8007", shown())
        l.txt_nva_makbuzno.Text = "8002"
        Assert.Equal("8002", shown())
        l.txt_nva_makbuzno.Text = ""
        ' The cari name filter keeps 8001 and 8004, the two movements that carry c.
        l.txt_nva_cariadi.Text = "CB-BL1"
        Assert.Equal("8001,8004", shown())
        l.btntemizle.PerformClick()
        ' With only the first date, the list shows that day alone, which is 8001 on 2032-03-01.
        PickDate(l.btnkasatarihsec, New Date(2032, 3, 1))
        Assert.Equal("8001", shown())
        ' With the end date 2032-04-01 the range includes both ends, giving 8001 through 8003.
        PickDate(l.btnsontarihsec, New Date(2032, 4, 1))
        Assert.Equal("8001,8002,8003", shown())
        l.btntemizle.PerformClick()
        Assert.Equal("8001,8002,8003,8004,8005,8006,8007", shown())
        ' With only the end date 2032-03-10, the rows up to that day are 8001 and 8002.
        PickDate(l.btnsontarihsec, New Date(2032, 3, 10))
        Assert.Equal("8001,8002", shown())
        ' Type 5 leaves 8003 even though it is dated after 03-10, so the type choice replaces the
        ' date range here as it does in the cash list.
        l.ddl_int_bankaislemturu_id.SelectedValue = 5
        Assert.Equal("8003", shown())
        ' Banka LST owns h1, so 8001, which was sent from h1, is listed. 8003 went into h2 of
        ' Banka LST2 and must not be.
        l.ddl_int_banka_id.SelectedValue = CInt(Scalar("select banka_id from sbt_banka where banka='Banka LST'"))
        Assert.Contains("8001", shown())
        Assert.DoesNotContain("8003", shown())
        ' A bank keeps the list to its transfers in and out: the deposit 8003 into Banka LST2 stays out.
        l.ddl_int_banka_id.SelectedValue = CInt(Scalar("select banka_id from sbt_banka where banka='Banka LST2'"))
        ' Both 8004 and 8005 name h2 as the receiving account. 8003 names it too, yet it is not
        ' expected.
        Assert.Equal("8004,8005", shown())

        l.btntemizle.PerformClick()
        Assert.Equal("8001,8002,8003,8004,8005,8006,8007", shown())
        ' Each receipt number maps to the screen that btnduzelt is expected to open for its type.
        ' The cash transfer screen must stay closed throughout.
        Dim screens As New Dictionary(Of String, Func(Of Form)) From {
            {"8001", Function() Forms.frmhrkbankagelenhavale}, {"8004", Function() Forms.frmhrkbankagidenhavale},
            {"8005", Function() Forms.frmhrkbankavirman}, {"8003", Function() Forms.frmhrkbankayaparayatirma},
            {"8002", Function() Forms.frmhrkbankadanparacekme}, {"8006", Function() Forms.frmhrkbankatahsil},
            {"8007", Function() Forms.frmhrkbankatediye}}
        For Each s In screens
            g.CurrentCell = g.Rows(RowOf(g, "makbuzno", s.Key)).Cells("makbuzno")
            l.btnduzelt.PerformClick()
            Dim f = s.Value.Invoke()
            Assert.True(f.Visible, s.Key)
            ' The first grid row's DataBoundItem is a DataRowView, and its makbuzno proves that
            ' the movement itself was loaded, not just that the screen appeared.
            Assert.Equal(s.Key, CType(Ctl(Of DataGridView)(f, "dgv_tbl_bankaislem").Rows(0).DataBoundItem, DataRowView)("makbuzno"))
        Next
        Assert.False(Forms.frmhrkkasaralasivirman.Visible)

        ' Deleting 8001 through btnsil must remove it from both the grid and
        ' tbl_bankahesaphareket.
        g.CurrentCell = g.Rows(RowOf(g, "makbuzno", "8001")).Cells("makbuzno")
        l.btnsil.PerformClick()
        Assert.Equal("8002,8003,8004,8005,8006,8007", shown())
        Assert.Equal(0, CInt(Scalar("select count(*) from tbl_bankahesaphareket where makbuzno='8001'")))

        ' Each tuple holds a list button, the screen it opens, that screen's type and its hareket,
        ' which is Nothing for the transfer.
        Dim buttons As New List(Of Tuple(Of Func(Of Button), Func(Of Form), Integer, Object)) From {
            Tuple.Create(Of Func(Of Button), Func(Of Form), Integer, Object)(Function() Forms.frmlstbankahesapislemleri.btngelenhavale, Function() Forms.frmhrkbankagelenhavale, 2, 2),
            Tuple.Create(Of Func(Of Button), Func(Of Form), Integer, Object)(Function() Forms.frmlstbankahesapislemleri.btngidenhavale, Function() Forms.frmhrkbankagidenhavale, 3, 3),
            Tuple.Create(Of Func(Of Button), Func(Of Form), Integer, Object)(Function() Forms.frmlstbankahesapislemleri.btnvirman, Function() Forms.frmhrkbankavirman, 4, Nothing),
            Tuple.Create(Of Func(Of Button), Func(Of Form), Integer, Object)(Function() Forms.frmlstbankahesapislemleri.btnbankayaparayatirma, Function() Forms.frmhrkbankayaparayatirma, 5, 2),
            Tuple.Create(Of Func(Of Button), Func(Of Form), Integer, Object)(Function() Forms.frmlstbankahesapislemleri.btnbankadanparacekme, Function() Forms.frmhrkbankadanparacekme, 6, 3),
            Tuple.Create(Of Func(Of Button), Func(Of Form), Integer, Object)(Function() Forms.frmlstbankahesapislemleri.btnbankatahsil, Function() Forms.frmhrkbankatahsil, 7, 2),
            Tuple.Create(Of Func(Of Button), Func(Of Form), Integer, Object)(Function() Forms.frmlstbankahesapislemleri.bankatediye, Function() Forms.frmhrkbankatediye, 8, 3)}
        For Each b In buttons
            ' Each button runs against a freshly opened list, because opening a screen hides the
            ' list, as asserted below.
            CloseAll()
            Login().BankaİşlemleriToolStripMenuItem.PerformClick()
            b.Item1.Invoke().PerformClick()
            Dim f = b.Item2.Invoke()
            Assert.True(f.Visible)
            Assert.False(Forms.frmlstbankahesapislemleri.Visible)
            Assert.Equal(b.Item3, Ctl(Of ComboBox)(f, "ddl_int_bankaislemturu_id").SelectedValue)
            If b.Item4 IsNot Nothing Then Assert.Equal(b.Item4, Ctl(Of ComboBox)(f, "ddl_int_hareket_id").SelectedValue)
            ' The expected number is recomputed for each type after 8001 was deleted, and the date
            ' must start at today.
            Assert.Equal(NextNo("tbl_bankahesaphareket", "bankaislemturu_id", b.Item3), Ctl(Of TextBox)(f, "txt_nva_makbuzno").Text)
            Assert.Equal(Today.ToString("dd.MM.yyyy"), Ctl(Of MaskedTextBox)(f, "msk_dat_makbuztarihi").Text)
        Next
    End Sub
End Class
