Imports System.Reflection

' Issue 5: the cards and definitions (stock, groups, unit, department, depot, cash box, bank account,
' cari) and the pickers, driven through the program's own forms.
Public Class CardsTests
    Inherits FormTest

    ''' <summary>
    ''' Tells whether any real row of the grid holds the value in the named column. The placeholder
    ''' new row and empty cells are skipped. Both sides are compared as strings, so an integer id
    ''' matches a cell that holds the id as a number or as text. An unknown column name makes the
    ''' cell lookup throw rather than return False.
    ''' </summary>
    Private Shared Function Has(dgv As DataGridView, column As String, value As Object) As Boolean
        Return dgv.Rows.Cast(Of DataGridViewRow)().Any(Function(r) Not r.IsNewRow AndAlso r.Cells(column).Value IsNot Nothing AndAlso r.Cells(column).Value.ToString = value.ToString)
    End Function

    ''' <summary>
    ''' Tells whether a combo box offers a display text. It reads the combo's bound DataTable, not
    ''' its visible items, so it sees rows that were added by reloading the table. The cast fails if
    ''' the combo is bound to anything other than a DataTable.
    ''' </summary>
    Private Shared Function Lists(ddl As ComboBox, text As String) As Boolean
        Return CType(ddl.DataSource, DataTable).Rows.Cast(Of DataRow)().Any(Function(r) r(ddl.DisplayMember).ToString = text)
    End Function

    ''' <summary>
    ''' Runs a box's KeyPress handlers the way typing a character would, and returns whether they
    ''' set Handled. True means the box rejected the character.
    ''' </summary>
    Private Shared Function KeyPress(box As Control, c As Char) As Boolean
        Dim e As New KeyPressEventArgs(c)
        ' OnKeyPress is protected on Control, so it is reached through reflection on the base
        ' type. It raises the KeyPress event with the prepared args, and the handlers' verdict can
        ' then be read back from e.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {e})
        Return e.Handled
    End Function

    ' A group, its subgroup, a unit and a depot named after tag; returns their ids.
    Private Shared Function Basics(tag As String) As Integer()
        ' Creates a top-level group (ust_id 0), then a subgroup whose ust_id is that group's id.
        ' Codes are the tag plus a letter, and every later lookup finds rows by these codes, so
        ' each test passes its own tag.
        Exec("insert into sbt_stokgrubu(ust_id,stokgrubkodu,stokgrubu,aciklama) values(0,'" & tag & "G','" & tag & " Grup','')")
        Dim g = Id("select stokgrubu_id from sbt_stokgrubu where stokgrubkodu='" & tag & "G'")
        Exec("insert into sbt_stokgrubu(ust_id,stokgrubkodu,stokgrubu,aciklama) values(" & g & ",'" & tag & "A','" & tag & " Alt','')")
        Exec("insert into sbt_birim(birimkodu,birim,katsayi) values('" & tag & "B','" & tag & " Birim',1)")
        Exec("insert into sbt_depo(depokodu,depoadi) values('" & tag & "D','" & tag & " Depo')")
        ' The array order is group, subgroup, unit, depot. Stock and the tests index it as b(0) to
        ' b(3) in that order.
        Return {g, Id("select stokgrubu_id from sbt_stokgrubu where stokgrubkodu='" & tag & "A'"),
                Id("select birim_id from sbt_birim where birimkodu='" & tag & "B'"), Id("select depo_id from sbt_depo where depokodu='" & tag & "D'")}
    End Function

    ''' <summary>
    ''' Shared across every test of the class and never reset. Each Stock call therefore gets a
    ''' barcode one higher than the last, for example 5001, 5002, 5003.
    ''' </summary>
    Private Shared stocks As Integer

    ' An item with a numeric barcode of its own (the next-barcode query reads barcodes as numbers).
    Private Shared Function Stock(tag As String, b As Integer()) As Integer
        stocks += 1
        ' Maps the Basics ids onto the item: b(2) is the unit, b(0) the group, b(1) the subgroup
        ' and b(3) the depot. The minimum level is 1, the prices are 10 and 20, and the KDV is 18.
        Exec("insert into tbl_stok(barkod,stokkodu,stokadi,birim_id,ozelkod,stokgrubu_id,stokaltgrubu_id,raf,goz,depo_id,minumumseviye,alisfiyati,satisfiyati,kdv,ozellikler) values('" &
             (5000 + stocks) & "','" & tag & "K','" & tag & " Urun'," & b(2) & ",''," & b(0) & "," & b(1) & ",'','', " & b(3) & ",1,10,20,18,'')")
        ' The item is found again by its code, the tag plus "K". For example, Stock("SK2", b)
        ' saves SK2K named "SK2 Urun".
        Return Id("select stok_id from tbl_stok where stokkodu='" & tag & "K'")
    End Function

    ' ---- Stok Kayıt ----

    <Fact>
    Public Sub TheStockCardPresetsTheNextBarcodeAndSavesAnItemWithItsSubgroup()
        ' Gives the new item a fresh group, subgroup, unit and depot, so the subgroup combo and
        ' the saved ids can be checked exactly.
        Dim b = Basics("SK1")
        ' Reads the highest barcode before the form opens, since the form is expected to preset
        ' the next one. Barcodes from other tests count too. The float conversion needs every
        ' stored barcode to be numeric.
        Dim max = Scalar("select MAX(CONVERT(float,barkod)) from tbl_stok")
        Login().StokKayıtToolStripMenuItem.PerformClick()
        Dim f = Forms.frmtblmalzemekayit
        ' An empty table gives DBNull and the first barcode 100000000001. Otherwise it is the
        ' maximum plus one: with 5003 as the highest, the box must show "5004".
        Dim barkod = If(IsDBNull(max), 100000000001.0, CDbl(max) + 1)
        Assert.Equal(barkod.ToString, f.txt_nva_barkod.Text)

        f.ddl_int_stokgrubu_id.SelectedValue = b(0)
        ' Choosing the group must narrow the subgroup combo to that group's children. A fresh
        ' group from Basics has exactly one, SK1A.
        Assert.Equal(1, CType(f.ddl_int_stokaltgrubu_id.DataSource, DataTable).Rows.Count)
        f.ddl_int_stokaltgrubu_id.SelectedValue = b(1)
        f.txt_nva_stokkodu.Text = "SK1K"
        f.txt_nva_stokadi.Text = "SK1 Vida"
        f.ddl_int_birim_id.SelectedValue = b(2)
        f.ddl_int_depo_id.SelectedValue = b(3)
        f.txt_int_minumumseviye.Text = "5"
        ' The purchase price is typed with a comma as the decimal separator, and the test expects
        ' it stored as 12.5.
        f.txt_mny_alisfiyati.Text = "12,5"
        f.txt_mny_satisfiyati.Text = "20"
        f.txt_int_kdv.Text = "18"
        f.btnkaydet.PerformClick()
        ' An empty warning label marks a save that passed every check.
        Assert.Equal("", f.lbluyari.Text)
        Dim r = Query("select * from tbl_stok where stokkodu='SK1K'").Rows(0)
        Assert.Equal(barkod.ToString, r("barkod").ToString)
        ' The ids and the two typed integers are compared as one array, so one failure shows every
        ' field. 5 and 18 are the typed minimum level and KDV.
        Assert.Equal({b(0), b(1), b(2), b(3), 5, 18}, {CInt(r("stokgrubu_id")), CInt(r("stokaltgrubu_id")), CInt(r("birim_id")), CInt(r("depo_id")), CInt(r("minumumseviye")), CInt(r("kdv"))})
        Assert.Equal(12.5D, CDec(r("alisfiyati")))
        ' The grid must be reloaded after the save so that it lists the new item.
        Assert.True(Has(f.dgv_tbl_malzeme, "stokkodu", "SK1K"))

        ' The saved item now holds the highest barcode. The preset is therefore one above it, and
        ' the name box is emptied for the next item.
        f.btnolustur.PerformClick()
        Assert.Equal((barkod + 1).ToString, f.txt_nva_barkod.Text)
        Assert.Equal("", f.txt_nva_stokadi.Text)
        ' New clears the form, including the barcode box.
        f.btnyeni.PerformClick()
        Assert.Equal("", f.txt_nva_barkod.Text)

        ' A missing field is named and nothing is saved.
        f.txt_nva_barkod.Text = "SK1X"
        ' With only a barcode typed, the first check to fail is the group. Its message must be the
        ' only one shown.
        Assert.Equal({"Stok grubu seçiniz"}, Modal(Sub() f.btnkaydet.PerformClick()))
        ' The failed check must stop the insert.
        Assert.Equal(0, Query("select * from tbl_stok where barkod='SK1X'").Rows.Count)
    End Sub

    <Fact>
    Public Sub TheStockCardFindsAnItemLoadsItOnAClickAndUpdatesIt()
        Dim b = Basics("SK2")
        ' One item: code SK2K, name "SK2 Urun", linked to the Basics rows.
        Dim s = Stock("SK2", b)
        Login().StokKayıtToolStripMenuItem.PerformClick()
        Dim f = Forms.frmtblmalzemekayit
        ' Typing in the search box filters the grid at once. "SK2 Ur" matches the item's name
        ' partially and nothing else.
        f.txtara.Text = "SK2 Ur"
        Assert.Equal(1, Count(f.dgv_tbl_malzeme))
        ' A click on the item's id cell must load the whole record into the input controls, combos
        ' included.
        ClickCell(f.dgv_tbl_malzeme, RowOf(f.dgv_tbl_malzeme, "stok_id", s), "stok_id")
        Assert.Equal("SK2 Urun", f.txt_nva_stokadi.Text)
        Assert.Equal(b(1), CInt(f.ddl_int_stokaltgrubu_id.SelectedValue))
        Assert.Equal(b(3), CInt(f.ddl_int_depo_id.SelectedValue))
        f.txt_mny_satisfiyati.Text = "25"
        f.txt_nva_raf.Text = "R7"
        ' The update must write the changed price and shelf to the loaded item.
        f.btnguncelle.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Assert.Equal(25D, CDec(Scalar("select satisfiyati from tbl_stok where stok_id=" & s)))
        Assert.Equal("R7", Scalar("select raf from tbl_stok where stok_id=" & s))

        ' After New, searching with only a group chosen must filter by that group. The fresh
        ' Basics group holds just this item, so the only row is s.
        f.btnyeni.PerformClick()
        f.ddl_int_stokgrubu_id.SelectedValue = b(0)
        f.btnara.PerformClick()
        Assert.Equal(1, Count(f.dgv_tbl_malzeme))
        Assert.Equal(s, CInt(f.dgv_tbl_malzeme.Rows(0).Cells("stok_id").Value))
    End Sub

    <Fact>
    Public Sub AnItemIsDeletedOnlyWhileNoMovementOrOrderLineUsesIt()
        Dim b = Basics("SK3")
        Dim moved = Stock("SK3M", b), ordered = Stock("SK3O", b), free = Stock("SK3F", b)
        ' A stock movement that references the item, with the depot as its exit depot. This alone
        ' must block deletion.
        Exec("insert into tbl_stokhareket(stok_id,depocikis_id,hareket_id,miktar) values(" & moved & "," & b(3) & ",2,1)")
        ' An order line that references the second item. It must block deletion the same way as a
        ' movement.
        Exec("insert into tbl_siparisdetay(stok_id,depocikis_id,miktar) values(" & ordered & "," & b(3) & ",1)")
        Login().StokKayıtToolStripMenuItem.PerformClick()
        Dim f = Forms.frmtblmalzemekayit
        ' Each used item must be refused with the same warning, and its row must stay.
        For Each used In {moved, ordered}
            ' The search is set again before each lookup so that the grid lists the SK3 items for
            ' RowOf.
            f.txtara.Text = "SK3"
            ClickCell(f.dgv_tbl_malzeme, RowOf(f.dgv_tbl_malzeme, "stok_id", used), "stok_id")
            f.btnsil.PerformClick()
            Assert.Equal("Stok İşlem Görmüş", f.lbluyari.Text)
            Assert.Equal(1, Query("select * from tbl_stok where stok_id=" & used).Rows.Count)
        Next
        ' The third item has no movement or order line, so deletion must remove it from the table
        ' and from the grid.
        f.txtara.Text = "SK3"
        ClickCell(f.dgv_tbl_malzeme, RowOf(f.dgv_tbl_malzeme, "stok_id", free), "stok_id")
        f.btnsil.PerformClick()
        Assert.Equal(0, Query("select * from tbl_stok where stok_id=" & free).Rows.Count)
        Assert.False(Has(f.dgv_tbl_malzeme, "stok_id", free))
    End Sub

    <Fact>
    Public Sub ThePriceAndKdvBoxesTakeDigitsOnly()
        Login().StokKayıtToolStripMenuItem.PerformClick()
        Dim f = Forms.frmtblmalzemekayit
        ' All three boxes share the rule: a letter is rejected, while a digit and backspace (8)
        ' pass. Enter (13) is also marked handled.
        For Each box In {f.txt_mny_alisfiyati, f.txt_mny_satisfiyati, f.txt_int_kdv}
            Assert.True(KeyPress(box, "a"c))
            Assert.False(KeyPress(box, "7"c))
            Assert.False(KeyPress(box, ChrW(8)))
            Assert.True(KeyPress(box, ChrW(13)))
        Next
    End Sub

    <Fact>
    Public Sub TheButtonsBesideTheStockCardsCombosOpenTheGroupSubgroupUnitAndDepotCards()
        Login().StokKayıtToolStripMenuItem.PerformClick()
        Dim f = Forms.frmtblmalzemekayit
        ' Button1, Button3, Button2 and btncarikartac must open the group, subgroup, unit and
        ' depot cards, in that order.
        f.Button1.PerformClick()
        f.Button3.PerformClick()
        f.Button2.PerformClick()
        f.btncarikartac.PerformClick()
        Assert.True(Forms.frmsbtstokgrubu.Visible)
        Assert.True(Forms.frmsbtstokaltgrubu.Visible)
        Assert.True(Forms.frmsbtbirim.Visible)
        Assert.True(Forms.frmtbldepo.Visible)
    End Sub

    ' ---- Stok Grubu, Stok Alt Grubu ----

    <Fact>
    Public Sub AStockGroupIsSavedFoundUpdatedAndOfferedOnTheStockCard()
        Dim main = Login()
        ' The stock card is opened first so that its group combo exists. Saving a group must then
        ' reload that combo, as checked below.
        main.StokKayıtToolStripMenuItem.PerformClick()
        main.StokGrubuToolStripMenuItem.PerformClick()
        Dim f = Forms.frmsbtstokgrubu
        f.txt_nva_stokgrubkodu.Text = "GR1"
        f.txt_nva_stokgrubu.Text = "GR1 Hırdavat"
        f.txt_nva_aciklama.Text = "el aletleri"
        f.btnkaydet.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        ' A group saved from this card is top-level, so ust_id 0 is part of the lookup.
        Dim g = Id("select stokgrubu_id from sbt_stokgrubu where stokgrubkodu='GR1' and ust_id=0")
        Assert.True(Lists(Forms.frmtblmalzemekayit.ddl_int_stokgrubu_id, "GR1 Hırdavat"))

        f.txtara.Text = "GR1"
        Assert.Equal(1, Count(f.dgv_sbt_stokgrubu))
        ' Loading by a click must bring back the description too, not only the code and name.
        ClickCell(f.dgv_sbt_stokgrubu, RowOf(f.dgv_sbt_stokgrubu, "stokgrubu_id", g), "stokgrubu_id")
        Assert.Equal("el aletleri", f.txt_nva_aciklama.Text)
        f.txt_nva_stokgrubu.Text = "GR1 Nalbur"
        ' After the update, both the table and the stock card's combo must carry the new name.
        f.btnduzelt.PerformClick()
        Assert.Equal("GR1 Nalbur", Scalar("select stokgrubu from sbt_stokgrubu where stokgrubu_id=" & g))
        Assert.True(Lists(Forms.frmtblmalzemekayit.ddl_int_stokgrubu_id, "GR1 Nalbur"))
    End Sub

    <Fact>
    Public Sub AStockGroupIsDeletedOnlyWhileNoStockCardUsesIt()
        ' GR2's group is used by the item from Stock. GR2X is a top-level group that nothing uses.
        Dim b = Basics("GR2")
        Stock("GR2", b)
        Exec("insert into sbt_stokgrubu(ust_id,stokgrubkodu,stokgrubu,aciklama) values(0,'GR2X','GR2 Bos','')")
        Login().StokGrubuToolStripMenuItem.PerformClick()
        Dim f = Forms.frmsbtstokgrubu
        f.txtara.Text = "GR2"
        ' b(0) is the group that the stock card references, so deletion must be refused.
        ClickCell(f.dgv_sbt_stokgrubu, RowOf(f.dgv_sbt_stokgrubu, "stokgrubu_id", b(0)), "stokgrubu_id")
        f.btnsil.PerformClick()
        Assert.Equal("Stok Kartında İşlem Görmüş", f.lbluyari.Text)
        Assert.Equal(1, Query("select * from sbt_stokgrubu where stokgrubu_id=" & b(0)).Rows.Count)
        f.txtara.Text = "GR2X"
        ' GR2X's id was never read, so its row is found by code instead.
        ClickCell(f.dgv_sbt_stokgrubu, RowOf(f.dgv_sbt_stokgrubu, "stokgrubkodu", "GR2X"), "stokgrubkodu")
        f.btnsil.PerformClick()
        Assert.Equal(0, Query("select * from sbt_stokgrubu where stokgrubkodu='GR2X'").Rows.Count)
    End Sub

    <Fact>
    Public Sub ASubgroupIsSavedUnderItsGroupFoundUpdatedAndOfferedOnTheStockCard()
        ' The parent group is inserted directly, and the subgroup card must offer it in its group
        ' combo.
        Exec("insert into sbt_stokgrubu(ust_id,stokgrubkodu,stokgrubu,aciklama) values(0,'AG1G','AG1 Grup','')")
        Dim g = Id("select stokgrubu_id from sbt_stokgrubu where stokgrubkodu='AG1G'")
        Dim main = Login()
        main.StokKayıtToolStripMenuItem.PerformClick()
        main.StokAltGrubuToolStripMenuItem.PerformClick()
        Dim f = Forms.frmsbtstokaltgrubu
        f.ddl_int_stokgrubu_id.SelectedValue = g
        f.txt_nva_stokgrubkodu.Text = "AG1A"
        f.txt_nva_stokgrubu.Text = "AG1 Vida"
        f.SaveButton.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Dim a = Id("select stokgrubu_id from sbt_stokgrubu where stokgrubkodu='AG1A'")
        ' The saved subgroup must hang under the chosen group through ust_id.
        Assert.Equal(g, Id("select ust_id from sbt_stokgrubu where stokgrubu_id=" & a))
        ' The stock card was opened first so that saving here can be seen to reload its subgroup
        ' combo.
        Assert.True(Lists(Forms.frmtblmalzemekayit.ddl_int_stokaltgrubu_id, "AG1 Vida"))
        Assert.True(Has(f.dgv_sbt_stokgrubu, "stokgrubu_id", a))

        ' Search by button combines the chosen group with the partial name "AG1 V", which leaves
        ' only AG1 Vida.
        f.ddl_int_stokgrubu_id.SelectedValue = g
        f.txt_nva_stokgrubu.Text = "AG1 V"
        f.btnara.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Assert.Equal(1, Count(f.dgv_sbt_stokgrubu))
        f.txtara.Text = "AG1"
        ClickCell(f.dgv_sbt_stokgrubu, RowOf(f.dgv_sbt_stokgrubu, "stokgrubu_id", a), "stokgrubu_id")
        ' Loading a subgroup must set the group combo to its parent.
        Assert.Equal(g, CInt(f.ddl_int_stokgrubu_id.SelectedValue))
        ' Opening the group card from here must leave the loaded subgroup in the fields, so the
        ' update below still targets it.
        f.Button1.PerformClick()
        Assert.True(Forms.frmsbtstokgrubu.Visible)
        Assert.Equal("AG1 Vida", f.txt_nva_stokgrubu.Text)
        f.txt_nva_stokgrubu.Text = "AG1 Civata"
        f.btnduzelt.PerformClick()
        Assert.Equal("AG1 Civata", Scalar("select stokgrubu from sbt_stokgrubu where stokgrubu_id=" & a))
        ' The rename must keep the subgroup under the same parent.
        Assert.Equal(g, Id("select ust_id from sbt_stokgrubu where stokgrubu_id=" & a))
    End Sub

    <Fact>
    Public Sub ASubgroupIsDeletedOnlyWhileNoStockCardUsesIt()
        Dim b = Basics("AG2")
        Stock("AG2", b)
        ' AG2X is a second subgroup of the same group that no stock card uses.
        Exec("insert into sbt_stokgrubu(ust_id,stokgrubkodu,stokgrubu,aciklama) values(" & b(0) & ",'AG2X','AG2 Bos','')")
        Login().StokAltGrubuToolStripMenuItem.PerformClick()
        Dim f = Forms.frmsbtstokaltgrubu
        f.txtara.Text = "AG2"
        ' b(1) is the subgroup that the item references.
        ClickCell(f.dgv_sbt_stokgrubu, RowOf(f.dgv_sbt_stokgrubu, "stokgrubu_id", b(1)), "stokgrubu_id")
        f.btnsil.PerformClick()
        Assert.Equal("Stok Kartında İşlem Görmüş", f.lbluyari.Text)
        Assert.Equal(1, Query("select * from sbt_stokgrubu where stokgrubu_id=" & b(1)).Rows.Count)
        f.txtara.Text = "AG2X"
        ' This grid shows the subgroup name in a column named stokaltgrubu, so the unused one is
        ' found by "AG2 Bos".
        ClickCell(f.dgv_sbt_stokgrubu, RowOf(f.dgv_sbt_stokgrubu, "stokaltgrubu", "AG2 Bos"), "stokaltgrubu")
        f.btnsil.PerformClick()
        Assert.Equal(0, Query("select * from sbt_stokgrubu where stokgrubkodu='AG2X'").Rows.Count)
    End Sub

    ' ---- Birim, Bölüm, Depo, Kasa ----

    <Fact>
    Public Sub AUnitIsSavedFoundUpdatedAndOfferedOnTheStockCard()
        Dim main = Login()
        main.StokKayıtToolStripMenuItem.PerformClick()
        ' The stock card is opened first so that saving a unit can be seen to reload its unit
        ' combo.
        main.StokBirimiToolStripMenuItem.PerformClick()
        Dim f = Forms.frmsbtbirim
        f.txt_nva_birimkodu.Text = "BR1"
        f.txt_nva_birim.Text = "BR1 Koli"
        f.txt_int_katsayi.Text = "12"
        f.btnkaydet.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Dim u = Id("select birim_id from sbt_birim where birimkodu='BR1'")
        ' Id reads the factor as an integer. The typed 12 must be stored as 12.
        Assert.Equal(12, Id("select katsayi from sbt_birim where birim_id=" & u))
        Assert.True(Lists(Forms.frmtblmalzemekayit.ddl_int_birim_id, "BR1 Koli"))

        f.txtara.Text = "BR1 K"
        Assert.Equal(1, Count(f.dgv_sbt_malzemegrubu))
        ClickCell(f.dgv_sbt_malzemegrubu, RowOf(f.dgv_sbt_malzemegrubu, "birim_id", u), "birim_id")
        ' The factor must load back as the text "12".
        Assert.Equal("12", f.txt_int_katsayi.Text)
        f.txt_int_katsayi.Text = "24"
        f.btnduzelt.PerformClick()
        Assert.Equal(24, Id("select katsayi from sbt_birim where birim_id=" & u))
        f.txt_nva_birim.Text = "BR1"
        ' Searching with only a unit name typed must still list this unit.
        f.btnara.PerformClick()
        Assert.True(Has(f.dgv_sbt_malzemegrubu, "birim_id", u))
    End Sub

    <Fact>
    Public Sub AUnitIsDeletedOnlyWhileNoStockCardUsesIt()
        Dim b = Basics("BR2")
        ' The item from Stock uses BR2's unit, which must block its deletion.
        Stock("BR2", b)
        Exec("insert into sbt_birim(birimkodu,birim,katsayi) values('BR2X','BR2 Bos',1)")
        Login().StokBirimiToolStripMenuItem.PerformClick()
        Dim f = Forms.frmsbtbirim
        f.txtara.Text = "BR2"
        ClickCell(f.dgv_sbt_malzemegrubu, RowOf(f.dgv_sbt_malzemegrubu, "birim_id", b(2)), "birim_id")
        f.btnsil.PerformClick()
        Assert.Equal("Birim Stok Kartında İşlem Görmüş", f.lbluyari.Text)
        Assert.Equal(1, Query("select * from sbt_birim where birim_id=" & b(2)).Rows.Count)
        ' "BR2 B" matches both "BR2 Birim" and "BR2 Bos", so the unused unit is picked by its
        ' code.
        f.txtara.Text = "BR2 B"
        ClickCell(f.dgv_sbt_malzemegrubu, RowOf(f.dgv_sbt_malzemegrubu, "birimkodu", "BR2X"), "birimkodu")
        f.btnsil.PerformClick()
        Assert.Equal(0, Query("select * from sbt_birim where birimkodu='BR2X'").Rows.Count)
    End Sub

    <Fact>
    Public Sub ADepartmentIsSavedFoundUpdatedAndDeletedOnlyWhileNoSlipUsesIt()
        Login().BölümToolStripMenuItem.PerformClick()
        Dim f = Forms.frmsbtbolum
        ' Two departments: the first is later used by a slip, the second stays free.
        f.txt_nva_bolum.Text = "BL1 Satış"
        f.btnkaydet.PerformClick()
        f.txt_nva_bolum.Text = "BL1 Depo"
        f.btnkaydet.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Dim used = Id("select bolum_id from sbt_bolum where bolum='BL1 Satış'")
        Dim free = Id("select bolum_id from sbt_bolum where bolum='BL1 Depo'")
        ' Saving a department must reload the department combo of the stock entry form.
        Assert.True(Lists(Forms.frmhrkstokgiris.ddl_int_bolum_id, "BL1 Depo"))

        f.txtara.Text = "BL1"
        Assert.Equal(2, Count(f.dgv_sbt_bolum))
        ClickCell(f.dgv_sbt_bolum, RowOf(f.dgv_sbt_bolum, "bolum_id", free), "bolum_id")
        Assert.Equal("BL1 Depo", f.txt_nva_bolum.Text)
        ' The free department is renamed to "BL1 Ambar". It still matches "BL1", so it can be
        ' found again for deletion.
        f.txt_nva_bolum.Text = "BL1 Ambar"
        f.btnduzelt.PerformClick()
        Assert.Equal("BL1 Ambar", Scalar("select bolum from sbt_bolum where bolum_id=" & free))

        ' A slip that references the first department, which must block its deletion.
        Exec("insert into tbl_fis(fisno,bolum_id,fisislemturu_id) values('BL1'," & used & ",2)")
        f.txtara.Text = "BL1"
        ClickCell(f.dgv_sbt_bolum, RowOf(f.dgv_sbt_bolum, "bolum_id", used), "bolum_id")
        f.btnsil.PerformClick()
        Assert.Equal("Bölüm Fiş Kartında İşlem Görmüş", f.lbluyari.Text)
        Assert.Equal(1, Query("select * from sbt_bolum where bolum_id=" & used).Rows.Count)
        f.txtara.Text = "BL1"
        ' The free department has no slip and must be deleted.
        ClickCell(f.dgv_sbt_bolum, RowOf(f.dgv_sbt_bolum, "bolum_id", free), "bolum_id")
        f.btnsil.PerformClick()
        Assert.Equal(0, Query("select * from sbt_bolum where bolum_id=" & free).Rows.Count)
    End Sub

    <Fact>
    Public Sub ADepotIsSavedFoundUpdatedAndOfferedOnTheStockCard()
        Dim main = Login()
        main.StokKayıtToolStripMenuItem.PerformClick()
        ' The stock card, quick sale invoice and received quote forms are opened first. Saving a
        ' depot must reload the depot combo on each of them.
        main.HızlıSatışFaturasıToolStripMenuItem.PerformClick()
        main.AlınanTeklifToolStripMenuItem.PerformClick()
        main.DepoKartıToolStripMenuItem.PerformClick()
        Dim f = Forms.frmtbldepo
        f.txt_nva_depokodu.Text = "DP1"
        f.txt_nva_depoadi.Text = "DP1 Ankara"
        f.txt_nva_yetkili.Text = "Ali"
        f.txt_nva_gsm.Text = "555"
        f.btnkaydet.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Dim d = Id("select depo_id from sbt_depo where depokodu='DP1'")
        Assert.Equal("555", Scalar("select gsm from sbt_depo where depo_id=" & d))
        Assert.True(Lists(Forms.frmtblmalzemekayit.ddl_int_depo_id, "DP1 Ankara"))
        Assert.True(Lists(Forms.frmhrkfaturaperakendesatis.ddl_int_depocikis_id, "DP1 Ankara"))
        Assert.True(Lists(Forms.frmhrkteklifalinan.ddl_int_depogiris_id, "DP1 Ankara"))

        f.txtara.Text = "DP1 A"
        Assert.Equal(1, Count(f.dgv_sbt_depo))
        ClickCell(f.dgv_sbt_depo, RowOf(f.dgv_sbt_depo, "depo_id", d), "depo_id")
        Assert.Equal("555", f.txt_nva_gsm.Text)
        ' Only the contact is changed, and the update must leave the name as it was.
        f.txt_nva_yetkili.Text = "Veli"
        f.btnduzelt.PerformClick()
        Assert.Equal("Veli", Scalar("select yetkili from sbt_depo where depo_id=" & d))
        Assert.Equal("DP1 Ankara", Scalar("select depoadi from sbt_depo where depo_id=" & d))
        f.txt_nva_depoadi.Text = "DP1"
        ' Searching with only the depot name typed must list the depot.
        f.btnara.PerformClick()
        Assert.True(Has(f.dgv_sbt_depo, "depo_id", d))
    End Sub

    <Fact>
    Public Sub ADepotIsDeletedOnlyWhileNoMovementOrDocumentUsesIt()
        Dim ids As New List(Of Integer)
        ' Four depots. The first three are each referenced by a different table and the fourth by
        ' none.
        For Each k In {"DP2H", "DP2F", "DP2S", "DP2X"}
            Exec("insert into sbt_depo(depokodu,depoadi) values('" & k & "','" & k & " Depo')")
            ids.Add(Id("select depo_id from sbt_depo where depokodu='" & k & "'"))
        Next
        ' A stock movement that uses the first depot as its exit depot. Item id 0 is enough
        ' because only the depot reference is checked.
        Exec("insert into tbl_stokhareket(stok_id,depocikis_id,hareket_id,miktar) values(0," & ids(0) & ",3,1)")
        ' An invoice that uses the second depot as its entry depot.
        Exec("insert into tbl_fatura(faturano,depogiris_id,faturaislemturu_id) values('DP2'," & ids(1) & ",2)")
        ' An order line that uses the third depot as its exit depot.
        Exec("insert into tbl_siparisdetay(stok_id,depocikis_id,miktar) values(0," & ids(2) & ",1)")
        Login().DepoKartıToolStripMenuItem.PerformClick()
        Dim f = Forms.frmtbldepo
        ' Every kind of reference must give the same warning and keep the depot.
        For Each used In ids.Take(3)
            f.txtara.Text = "DP2"
            ClickCell(f.dgv_sbt_depo, RowOf(f.dgv_sbt_depo, "depo_id", used), "depo_id")
            f.btnsil.PerformClick()
            Assert.Equal("Depo İşlem Görmüş", f.lbluyari.Text)
            Assert.Equal(1, Query("select * from sbt_depo where depo_id=" & used).Rows.Count)
        Next
        f.txtara.Text = "DP2"
        ClickCell(f.dgv_sbt_depo, RowOf(f.dgv_sbt_depo, "depo_id", ids(3)), "depo_id")
        f.btnsil.PerformClick()
        Assert.Equal(0, Query("select * from sbt_depo where depo_id=" & ids(3)).Rows.Count)
    End Sub

    <Fact>
    Public Sub ACashBoxIsSavedFoundUpdatedAndDeletedOnlyWhileNoCashMovementUsesIt()
        Login().KasaToolStripMenuItem.PerformClick()
        Dim f = Forms.frmsbtkasa
        ' Two cash boxes are saved from the form. The warning check after the loop covers the last
        ' save only.
        For Each k In {"KS1A", "KS1B"}
            f.txt_nva_kasakodu.Text = k
            f.txt_nva_kasaadi.Text = k & " Kasa"
            f.SaveButton.PerformClick()
        Next
        Assert.Equal("", f.lbluyari.Text)
        Dim used = Id("select kasa_id from sbt_kasa where kasakodu='KS1A'")
        Dim free = Id("select kasa_id from sbt_kasa where kasakodu='KS1B'")
        ' Saving a cash box must reload the entry cash box combo of the cash collection form.
        Assert.True(Lists(Forms.frmhrkkasayatahsilat.ddl_int_kasagiris_id, "KS1B Kasa"))

        f.txtara.Text = "KS1"
        Assert.Equal(2, Count(f.dgv_sbt_kasa))
        ClickCell(f.dgv_sbt_kasa, RowOf(f.dgv_sbt_kasa, "kasa_id", free), "kasa_id")
        Assert.Equal("KS1B Kasa", f.txt_nva_kasaadi.Text)
        f.txt_nva_kasaadi.Text = "KS1B Şube"
        f.btnduzelt.PerformClick()
        Assert.Equal("KS1B Şube", Scalar("select kasaadi from sbt_kasa where kasa_id=" & free))
        f.txt_nva_kasakodu.Text = "KS1B"
        ' Searching by code alone must narrow the list to the one box.
        f.btnara.PerformClick()
        Assert.Equal(1, Count(f.dgv_sbt_kasa))

        ' A cash movement that names the first box as its entry box, which must block its
        ' deletion.
        Exec("insert into tbl_kasahareket(makbuzno,kasaislemturu_id,kasagiris_id,tutar) values('KS1',2," & used & ",5)")
        ' The broader "KS" search still lists both boxes.
        f.txtara.Text = "KS"
        ClickCell(f.dgv_sbt_kasa, RowOf(f.dgv_sbt_kasa, "kasa_id", used), "kasa_id")
        f.btnsil.PerformClick()
        Assert.Equal("Kasa İşlem Görmüş", f.lbluyari.Text)
        Assert.Equal(1, Query("select * from sbt_kasa where kasa_id=" & used).Rows.Count)
        f.txtara.Text = "KS1"
        ClickCell(f.dgv_sbt_kasa, RowOf(f.dgv_sbt_kasa, "kasa_id", free), "kasa_id")
        f.btnsil.PerformClick()
        Assert.Equal(0, Query("select * from sbt_kasa where kasa_id=" & free).Rows.Count)
    End Sub

    ' ---- Banka Kartı, Cari Kart ----

    <Fact>
    Public Sub ABankAccountIsSavedFoundUpdatedAndDeletedOnlyWhileNoBankMovementUsesIt()
        ' The bank is inserted directly and picked from the card's bank combo.
        Exec("insert into sbt_banka(banka) values('HS1 Bankası')")
        Dim bank = Id("select banka_id from sbt_banka where banka='HS1 Bankası'")
        Login().BankaKartıToolStripMenuItem.PerformClick()
        Dim f = Forms.frmtblhesapkarti
        ' Two accounts of the same bank: the first is later used by a bank movement.
        For Each k In {"HS1 Ali", "HS1 Veli"}
            f.ddl_int_banka_id.SelectedValue = bank
            f.txt_nva_hesapsahibi.Text = k
            f.txt_nva_hesapno.Text = "123"
            f.txt_nva_iban.Text = "TR00"
            f.txt_nva_sube.Text = "Kızılay"
            f.SaveButton.PerformClick()
        Next
        Assert.Equal("", f.lbluyari.Text)
        Dim used = Id("select hesap_id from tbl_bankahesap where hesapsahibi='HS1 Ali'")
        Dim free = Id("select hesap_id from tbl_bankahesap where hesapsahibi='HS1 Veli'")
        Assert.Equal(bank, Id("select banka_id from tbl_bankahesap where hesap_id=" & free))

        ' The search matches the bank's name, so both accounts are listed.
        f.txtara.Text = "HS1 Bank"
        Assert.Equal(2, Count(f.dgv_tbl_bankakarti))
        ClickCell(f.dgv_tbl_bankakarti, RowOf(f.dgv_tbl_bankakarti, "hesap_id", free), "hesap_id")
        Assert.Equal("Kızılay", f.txt_nva_sube.Text)
        Assert.Equal(bank, CInt(f.ddl_int_banka_id.SelectedValue))
        f.txt_nva_hesapno.Text = "456"
        f.btnguncelle.PerformClick()
        Assert.Equal("456", Scalar("select hesapno from tbl_bankahesap where hesap_id=" & free))
        ' Clicking update while the filter lists no rows must not throw, since the test goes on
        ' after it.
        f.txtara.Text = "HS1 Yok"
        f.btnguncelle.PerformClick()
        f.txtara.Text = "HS1 Bank"
        ' Searching by holder with "HS1 V" leaves only the second account.
        f.txt_nva_hesapsahibi.Text = "HS1 V"
        f.btnara.PerformClick()
        Assert.Equal(1, Count(f.dgv_tbl_bankakarti))

        ' A bank movement that names the first account as its receiving account.
        Exec("insert into tbl_bankahesaphareket(makbuzno,bankaislemturu_id,alicihesap_id,tutar) values('HS1',7," & used & ",5)")
        f.txtara.Text = "HS1"
        ClickCell(f.dgv_tbl_bankakarti, RowOf(f.dgv_tbl_bankakarti, "hesap_id", used), "hesap_id")
        ' The refusal is shown as a message box here, not in the warning label.
        Assert.Equal({"Banka işlemlerinde işlem görmüş"}, Modal(Sub() f.btnsil.PerformClick()))
        Assert.Equal(1, Query("select * from tbl_bankahesap where hesap_id=" & used).Rows.Count)
        ' The grid still holds the "HS1" search, so the free account is found without searching
        ' again.
        ClickCell(f.dgv_tbl_bankakarti, RowOf(f.dgv_tbl_bankakarti, "hesap_id", free), "hesap_id")
        f.btnsil.PerformClick()
        Assert.Equal(0, Query("select * from tbl_bankahesap where hesap_id=" & free).Rows.Count)
    End Sub

    <Fact>
    Public Sub ACariIsSavedFoundLoadedOnAClickAndUpdated()
        ' The province is inserted directly, and saving a cari must require one to be chosen.
        Exec("insert into sbt_il(il) values('CR1 Ankara')")
        Dim il = Id("select il_id from sbt_il where il='CR1 Ankara'")
        Login().CariKartToolStripMenuItem.PerformClick()
        Dim f = Forms.frmtblcari
        f.txt_nva_carikodu.Text = "CR1"
        ' With only a code typed, saving must ask for the cari name and insert nothing.
        Assert.Equal({"cari adı giriniz"}, Modal(Sub() f.btnkaydet.PerformClick()))
        Assert.Equal(0, Query("select * from tbl_carikart where carikodu='CR1'").Rows.Count)
        f.txt_nva_cariadi.Text = "CR1 Ticaret"
        f.txt_nva_yetkiliadisoyadi.Text = "Ayşe Kaya"
        f.txt_nva_tcno.Text = "11111111111"
        f.txt_nva_vergidairesi.Text = "Çankaya"
        f.txt_nva_telefon.Text = "0312"
        ' With the name and other fields filled but no province chosen, saving must ask for the
        ' province.
        Assert.Equal({"İl'i Seçiniz"}, Modal(Sub() f.btnkaydet.PerformClick()))
        f.ddl_int_il_id.SelectedValue = il
        f.btnkaydet.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Dim c = Id("select cari_id from tbl_carikart where carikodu='CR1'")
        Assert.Equal("Çankaya", Scalar("select vergidairesi from tbl_carikart where cari_id=" & c))
        Assert.Equal(il, Id("select il_id from tbl_carikart where cari_id=" & c))

        f.btnyeni.PerformClick()
        f.txtara.Text = "CR1 T"
        Assert.Equal(1, Count(f.dgv_tbl_carikart))
        ClickCell(f.dgv_tbl_carikart, RowOf(f.dgv_tbl_carikart, "cari_id", c), "cari_id")
        Assert.Equal("Ayşe Kaya", f.txt_nva_yetkiliadisoyadi.Text)
        ' Loading must also put the cari's id into the id box.
        Assert.Equal(c.ToString, f.txt_int_cari_id.Text)
        Assert.Equal(il, CInt(f.ddl_int_il_id.SelectedValue))
        f.txt_nva_telefon.Text = "0312 555"
        f.btnguncelle.PerformClick()
        ' The update must change the phone and keep the name.
        Assert.Equal("0312 555", Scalar("select telefon from tbl_carikart where cari_id=" & c))
        Assert.Equal("CR1 Ticaret", Scalar("select cariadi from tbl_carikart where cari_id=" & c))

        f.txt_nva_cariadi.Text = "CR1"
        ' Searching with only the name typed must find exactly this cari.
        f.btnara.PerformClick()
        Assert.Equal(1, Count(f.dgv_tbl_carikart))
        Assert.Equal(c, CInt(f.dgv_tbl_carikart.Rows(0).Cells("cari_id").Value))
    End Sub

    <Fact>
    Public Sub ACariIsDeletedOnlyWhileNoDocumentOrMovementUsesIt()
        Dim ids As New List(Of Integer)
        ' Four caris. The first three are each referenced by an invoice, a cash movement or a bank
        ' movement, and the fourth by none.
        For Each k In {"CR2F", "CR2K", "CR2B", "CR2X"}
            Exec("insert into tbl_carikart(carikodu,cariadi,il_id) values('" & k & "','" & k & " Cari',1)")
            ids.Add(Id("select cari_id from tbl_carikart where carikodu='" & k & "'"))
        Next
        Exec("insert into tbl_fatura(faturano,cari_id,faturaislemturu_id) values('CR2'," & ids(0) & ",3)")
        Exec("insert into tbl_kasahareket(makbuzno,kasaislemturu_id,cari_id,tutar) values('CR2',2," & ids(1) & ",5)")
        Exec("insert into tbl_bankahesaphareket(makbuzno,bankaislemturu_id,cari_id,tutar) values('CR2',2," & ids(2) & ",5)")
        Login().CariKartToolStripMenuItem.PerformClick()
        Dim f = Forms.frmtblcari
        For Each used In ids.Take(3)
            f.txtara.Text = "CR2"
            ClickCell(f.dgv_tbl_carikart, RowOf(f.dgv_tbl_carikart, "cari_id", used), "cari_id")
            f.btnsil.PerformClick()
            Assert.Equal("Cari İşlem Görmüş", f.lbluyari.Text)
            Assert.Equal(1, Query("select * from tbl_carikart where cari_id=" & used).Rows.Count)
        Next
        ' The grid still lists the "CR2" search, so the free cari is clicked without searching
        ' again.
        ClickCell(f.dgv_tbl_carikart, RowOf(f.dgv_tbl_carikart, "cari_id", ids(3)), "cari_id")
        f.btnsil.PerformClick()
        Assert.Equal(0, Query("select * from tbl_carikart where cari_id=" & ids(3)).Rows.Count)
    End Sub

    ' ---- Pickers and the depot list ----

    <Fact>
    Public Sub TheCariPickerSearchesAndWritesThePickedCariIntoItsCaller()
        Exec("insert into tbl_carikart(carikodu,cariadi,il_id) values('CP1','CP1 Gıda',1)")
        Dim c = Id("select cari_id from tbl_carikart where carikodu='CP1'")
        Login().CariBorçToolStripMenuItem.PerformClick()
        ' The picker is opened from the cari debt form, which becomes the form that receives the
        ' pick.
        Forms.frmhrkcariborc.btncarikartac.PerformClick()
        Dim p = Forms.frmlstcariliste
        Assert.True(p.Visible)
        Assert.True(Has(p.dgv_tbl_malzemeliste, "cari_id", c))
        ' The picker's New button must open the cari card.
        p.btnyeni.PerformClick()
        Assert.True(Forms.frmtblcari.Visible)
        p.txtara.Text = "CP1 G"
        Assert.Equal(1, Count(p.dgv_tbl_malzemeliste))
        ' Clicking a cari must write its id into the caller's id box and hide the picker.
        ClickCell(p.dgv_tbl_malzemeliste, RowOf(p.dgv_tbl_malzemeliste, "cari_id", c), "cari_id")
        Assert.Equal(c.ToString, Forms.frmhrkcariborc.txt_int_cari_id.Text)
        Assert.False(p.Visible)
    End Sub

    <Fact>
    Public Sub TheStockPickerListsTheBalanceSearchesAndWritesThePickedItemIntoItsCaller()
        Dim b = Basics("SP1")
        Dim s = Stock("SP1", b)
        ' Movement kind 2 counts as in and kind 3 as out. With 5 in and 2 out, the picker must
        ' show Kalan as 5 − 2 = 3.
        Exec("insert into tbl_stokhareket(stok_id,depocikis_id,hareket_id,miktar) values(" & s & "," & b(3) & ",2,5)")
        Exec("insert into tbl_stokhareket(stok_id,depocikis_id,hareket_id,miktar) values(" & s & "," & b(3) & ",3,2)")
        Login().StokAçılışFişiToolStripMenuItem.PerformClick()
        Forms.frmhrkstokacilis.btnmalzemekartiac.PerformClick()
        Dim p = Forms.frmlststokgirisliste
        Assert.True(p.Visible)
        ' NewStockButton must open the stock card.
        p.NewStockButton.PerformClick()
        Assert.True(Forms.frmtblmalzemekayit.Visible)
        p.txtara.Text = "SP1 U"
        Assert.Equal(1, Count(p.dgv_tbl_malzemeliste))
        Dim row = p.dgv_tbl_malzemeliste.Rows(0)
        Assert.Equal({5, 2, 3}, {CInt(row.Cells("giris").Value), CInt(row.Cells("cikis").Value), CInt(row.Cells("Kalan").Value)})
        ' Picking must write the item's id into the opening slip's item id box and hide the
        ' picker.
        ClickCell(p.dgv_tbl_malzemeliste, RowOf(p.dgv_tbl_malzemeliste, "stok_id", s), "stok_id")
        Assert.Equal(s.ToString, Forms.frmhrkstokacilis.txt_int_stok_id.Text)
        Assert.False(p.Visible)
    End Sub

    <Fact>
    Public Sub TheBankAccountPickerSearchesAndWritesThePickedAccountIntoItsCaller()
        ' An account inserted directly, so the picker must list rows it did not create.
        Exec("insert into tbl_bankahesap(banka_id,hesapsahibi,hesapno,iban,sube) values(1,'BP1 Ltd','1','TR','Ulus')")
        Dim h = Id("select hesap_id from tbl_bankahesap where hesapsahibi='BP1 Ltd'")
        Login().BankayaTahsilToolStripMenuItem.PerformClick()
        Forms.frmhrkbankatahsil.btnbankakartiac.PerformClick()
        Dim p = Forms.frmlstbankahesap
        Assert.True(p.Visible)
        Assert.True(Has(p.dgv_tbl_bankahesapliste, "hesap_id", h))
        p.btnyeni.PerformClick()
        Assert.True(Forms.frmtblhesapkarti.Visible)
        p.txtara.Text = "BP1"
        Assert.Equal(1, Count(p.dgv_tbl_bankahesapliste))
        ' Picking must write the account id into the collection form's account box and hide the
        ' picker.
        ClickCell(p.dgv_tbl_bankahesapliste, RowOf(p.dgv_tbl_bankahesapliste, "hesap_id", h), "hesap_id")
        Assert.Equal(h.ToString, Forms.frmhrkbankatahsil.txt_int_hesap_id.Text)
        Assert.False(p.Visible)
    End Sub

    <Fact>
    Public Sub TheDepotListOpensFromTheDepotMenuAndSearches()
        Exec("insert into sbt_depo(depokodu,depoadi) values('DL1','DL1 İzmir')")
        Dim main = Login()
        ' The depot list item must sit under the depot menu with the text "Depo Listesi".
        Assert.Contains(main.DepoListeToolStripMenuItem, main.DepoToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)())
        Assert.Equal("Depo Listesi", main.DepoListeToolStripMenuItem.Text)
        main.DepoListeToolStripMenuItem.PerformClick()
        Dim f = Forms.frmlstdepoliste
        Assert.True(f.Visible)
        Assert.Same(main, f.MdiParent)
        ' The test inserts no MERKEZ depot, so the list must show one that already exists in the
        ' database.
        Assert.True(Has(f.dgv_tbl_depoliste, "depokodu", "MERKEZ"))
        f.txtara.Text = "DL1"
        Assert.Equal(1, Count(f.dgv_tbl_depoliste))
        Assert.Equal("DL1 İzmir", f.dgv_tbl_depoliste.Rows(0).Cells("depoadi").Value)
    End Sub

    <Fact>
    Public Sub TheStockAndCariListsOpenFromTheirMenusWithTheirSums()
        Dim b = Basics("ML1")
        Dim s = Stock("ML1", b)
        ' 7 in and 4 out, so the list must show a balance of 7 − 4 = 3.
        Exec("insert into tbl_stokhareket(stok_id,depocikis_id,hareket_id,miktar) values(" & s & "," & b(3) & ",2,7)")
        Exec("insert into tbl_stokhareket(stok_id,depocikis_id,hareket_id,miktar) values(" & s & "," & b(3) & ",3,4)")
        Dim c = NewCari("ML1C")
        ' Return kind 2 totals 15 and counts as borc, while kind 3 totals 40 and counts as alacak.
        ' The bakiye column must read 40 − 15 = 25.
        Exec("insert into tbl_iade(iadeno,cari_id,iadeislemturu_id,geneltoplam) values('ML1'," & c & ",2,15)")
        Exec("insert into tbl_iade(iadeno,cari_id,iadeislemturu_id,geneltoplam) values('ML2'," & c & ",3,40)")
        Dim main = Login()
        Assert.Equal({"Stok Listesi", "Cari Listesi"}, {main.StokListeToolStripMenuItem.Text, main.CariListeToolStripMenuItem.Text})
        Assert.Same(main.StokİşlemleriToolStripMenuItem, main.StokListeToolStripMenuItem.OwnerItem)
        Assert.Same(main.CariİşlemleriToolStripMenuItem, main.CariListeToolStripMenuItem.OwnerItem)
        ' The stock list is the same form as the stock picker. Opened from the menu, it must be an
        ' MDI child of the main form.
        main.StokListeToolStripMenuItem.PerformClick()
        Dim p = Forms.frmlststokgirisliste
        Assert.Same(main, p.MdiParent)
        p.txtara.Text = "ML1 U"
        Dim r = p.dgv_tbl_malzemeliste.Rows(RowOf(p.dgv_tbl_malzemeliste, "stok_id", s))
        Assert.Equal({7, 4, 3}, {CInt(r.Cells("giris").Value), CInt(r.Cells("cikis").Value), CInt(r.Cells("kalan").Value)})
        ' The cari list is the same form as the cari picker, so its grid shares that name.
        main.CariListeToolStripMenuItem.PerformClick()
        Dim l = Forms.frmlstcariliste
        Assert.Same(main, l.MdiParent)
        l.txtara.Text = "ML1C"
        r = l.dgv_tbl_malzemeliste.Rows(RowOf(l.dgv_tbl_malzemeliste, "cari_id", c))
        Assert.Equal({15D, 40D, 25D}, {CDec(r.Cells("borc").Value), CDec(r.Cells("alacak").Value), CDec(r.Cells("bakiye").Value)})
    End Sub
End Class
