''' <summary>
''' UI tests drive the cari debit, cari credit, note entry and note exit screens and their two list
''' screens by clicking menu items and buttons, then check tbl_carihareket and tbl_carihareketdetay
''' directly with SQL. NewMovement seeds movement rows, optionally with one installment row, so the
''' list tests start from known data. Fields flattens chosen columns of a DataRow into one string so
''' a whole row is checked in one assertion, and IsOpen finds report windows by form name. Each test
''' creates its own cari and logs in before using a screen, then reads forms again from Forms after
''' clicks that open or reopen a screen. Lists are narrowed by the test's own name filter or
''' intersected with its own ids, since the shared tables may hold rows from other tests.
''' </summary>
Public Class CariSenetTests
    Inherits FormTest

    ' A movement row as data, for the list screens.
    Private Shared Function NewMovement(cari As Integer, tur As Integer, no As String, makbuz As Date, vade As Date, Optional taksit As Boolean = False) As Integer
        ' Both statements run as one batch, so SCOPE_IDENTITY returns the carihareket_id of this
        ' insert. Amounts are fixed at 100 with nothing paid, so geneltutar is 100 and hareket_id
        ' is 2 for every seeded type.
        Using con = New cylevia.veritabani().CreateConnection(), cmd As New SqlClient.SqlCommand("insert into tbl_carihareket(makbuzno,makbuztarihi,makbuzsaati,vadetarihi,cariislemturu_id,hareket_id,cari_id,tutar,odenentutar,taksitsayisi,geneltutar,aciklama) values(@no,@m,'10:00:00',@v,@t,2,@c,100,0,1,100,'') select SCOPE_IDENTITY()", con)
            cmd.Parameters.AddWithValue("@no", no)
            ' Typed as Date so only the day is stored, which the list date filters and Fields'
            ' dd.MM.yyyy output compare against.
            cmd.Parameters.Add("@m", SqlDbType.Date).Value = makbuz
            cmd.Parameters.Add("@v", SqlDbType.Date).Value = vade
            cmd.Parameters.AddWithValue("@t", tur)
            cmd.Parameters.AddWithValue("@c", cari)
            con.Open()
            ' SCOPE_IDENTITY comes back as a decimal, hence the CInt.
            Dim id = CInt(cmd.ExecuteScalar())
            If taksit Then
                ' The command is reused, so @v still holds the due date and the single installment
                ' falls due on the movement's due date. The tests use such a row to make a
                ' movement count as having installments: the list refuses to delete it, and a type
                ' 2 movement with one opens in the note entry screen.
                cmd.CommandText = "insert into tbl_carihareketdetay(carihareket_id,hareket_id,vadetarihi,taksittutari,aciklama) values(@id,2,@v,100,'')"
                cmd.Parameters.AddWithValue("@id", id)
                cmd.ExecuteNonQuery()
            End If
            Return id
        End Using
    End Function

    ' The row's values, dates as dd.MM.yyyy and amounts without decimals, separated by spaces.
    Private Shared Function Fields(r As DataRow, names As String) As String
        ' Each space-separated column name becomes one token. Dates print as dd.MM.yyyy, and
        ' Decimal or Double values use "0.##", so a stored 500.0000 prints as 500. Anything else
        ' goes through CStr. For example "tutar geneltutar" on a row with 750 and 700 gives "750
        ' 700".
        Return String.Join(" ", names.Split(" "c).Select(Function(n) If(TypeOf r(n) Is Date, CDate(r(n)).ToString("dd.MM.yyyy"), If(TypeOf r(n) Is Decimal OrElse TypeOf r(n) Is Double, CDec(r(n)).ToString("0.##"), CStr(r(n))))))
    End Function

    Private Shared Function IsOpen(name As String) As Boolean
        ' Matches on Form.Name and visibility, for windows such as the report preview that the
        ' tests reach by name only.
        Return Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Name = name AndAlso f.Visible)
    End Function

    <Fact>
    Public Sub ACariDebitIsEnteredFromTheMenuThenLoadedFromItsGridAndUpdated()
        Dim cari = NewCari("Borçlu Ltd", "Borçlu Ltd")
        ' Taken before the screen opens, so it can be compared with the receipt number the debit
        ' screen proposes.
        Dim no = NextNo("tbl_carihareket", "cariislemturu_id", 2)
        Login().CariBorçToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkcariborc
        Assert.Equal(CStr(no), f.txt_nva_makbuzno.Text)
        ' Before any date is picked, the receipt date defaults to today.
        Assert.Equal(Today.ToString("dd.MM.yyyy"), f.msk_dat_makbuztarihi.Text)
        PickDate(f.SelectReceiptDateButton, New Date(2024, 3, 5))
        PickDate(f.btnodemetarsec, New Date(2024, 4, 5))
        PickCari(f.btncarikartac, cari)
        Assert.Equal("Borçlu Ltd", f.txt_nva_cariadi.Text)
        f.txt_mny_tutar.Text = "500"
        f.txt_nva_aciklama.Text = "borç"
        f.SaveButton.PerformClick()
        Dim rows = Query("select * from tbl_carihareket where cari_id=" & cari)
        Assert.Equal(1, rows.Rows.Count)
        Dim r = rows.Rows(0)
        ' Nothing was paid, so geneltutar equals tutar (500). Type and hareket_id are both 2 for a
        ' debit.
        Assert.Equal(no & " 05.03.2024 05.04.2024 2 2 500 500", Fields(r, "makbuzno makbuztarihi vadetarihi cariislemturu_id hareket_id tutar geneltutar"))
        Dim list = Forms.frmlstcariislem
        ' Saving from the debit screen leaves the cari movement list showing, and the new row must
        ' be in its grid.
        Assert.True(list.Visible)
        Assert.Contains(CInt(r("carihareket_id")), Ids(list.dgv_tbl_cariislem, "carihareket_id"))

        ' Double-click opens it again; a click on its grid row loads it; a payment is saved.
        ClickRow(list.dgv_tbl_cariislem, RowOf(list.dgv_tbl_cariislem, "carihareket_id", r("carihareket_id")), True)
        ' Read again after the double-click so the test works on the debit screen that is now
        ' open.
        f = Forms.frmhrkcariborc
        ClickRow(f.dgv_tbl_kasaislem, RowOf(f.dgv_tbl_kasaislem, "carihareket_id", r("carihareket_id")))
        Assert.Equal("Borçlu Ltd", f.txt_nva_cariadi.Text)
        Assert.Equal("05.03.2024", f.msk_dat_makbuztarihi.Text)
        f.txt_mny_odenentutar.Text = "200"
        f.SaveButton.PerformClick()
        ' 500 entered minus 200 paid leaves 300. The single-row check that follows shows the save
        ' updated the loaded movement instead of adding one.
        Assert.Equal(300D, CDec(Scalar("select geneltutar from tbl_carihareket where cari_id=" & cari)))
        Assert.Equal(1, Query("select * from tbl_carihareket where cari_id=" & cari).Rows.Count)
        ' Saved again unchanged, the balance stays.
        ClickRow(Forms.frmlstcariislem.dgv_tbl_cariislem, RowOf(Forms.frmlstcariislem.dgv_tbl_cariislem, "carihareket_id", r("carihareket_id")), True)
        ClickRow(Forms.frmhrkcariborc.dgv_tbl_kasaislem, RowOf(Forms.frmhrkcariborc.dgv_tbl_kasaislem, "carihareket_id", r("carihareket_id")))
        ' The paid amount is not taken off a second time: saving the loaded row unchanged must
        ' keep 300, not drop it to 100.
        Forms.frmhrkcariborc.SaveButton.PerformClick()
        Assert.Equal(300D, CDec(Scalar("select geneltutar from tbl_carihareket where cari_id=" & cari)))

        ' Opened again, Yeni starts a new receipt: Kaydet adds it and leaves the opened one as it was.
        ClickRow(Forms.frmlstcariislem.dgv_tbl_cariislem, RowOf(Forms.frmlstcariislem.dgv_tbl_cariislem, "carihareket_id", r("carihareket_id")), True)
        f = Forms.frmhrkcariborc
        ClickRow(f.dgv_tbl_kasaislem, RowOf(f.dgv_tbl_kasaislem, "carihareket_id", r("carihareket_id")))
        ' Yeni must clear the loaded cari and reset the due date to today. What follows checks
        ' that the later save inserts a row for cari2 and leaves the first row untouched.
        f.NewButton.PerformClick()
        Assert.Equal("", f.txt_nva_cariadi.Text)
        Assert.Equal(Today.ToString("dd.MM.yyyy"), f.msk_dat_vadetarihi.Text)
        Dim cari2 = NewCari("Borçlu İki", "Borçlu İki")
        PickCari(f.btncarikartac, cari2)
        f.txt_mny_tutar.Text = "80"
        f.SaveButton.PerformClick()
        Assert.Equal(300D, CDec(Scalar("select geneltutar from tbl_carihareket where cari_id=" & cari)))
        Assert.Equal(80D, CDec(Scalar("select geneltutar from tbl_carihareket where cari_id=" & cari2)))
    End Sub

    <Fact>
    Public Sub ACariCreditIsEnteredFromTheMenuAndItsGridRowLoadsBack()
        Dim cari = NewCari("Alacaklı AŞ", "Alacaklı AŞ")
        Dim no = NextNo("tbl_carihareket", "cariislemturu_id", 3)
        Login().CariAlacakToolStripMenuItem.PerformClick()
        Dim f = Forms.frmhrkcarialacak
        Assert.Equal(CStr(no), f.txt_nva_makbuzno.Text)
        PickDate(f.btnmakbuztarihsec, New Date(2024, 6, 7))
        PickDate(f.btnodemetarsec, New Date(2024, 7, 8))
        PickCari(f.btncarikartac, cari)
        f.txt_mny_tutar.Text = "750"
        f.txt_mny_odenentutar.Text = "50"
        f.btnkaydet.PerformClick()
        Dim r = Query("select * from tbl_carihareket where cari_id=" & cari).Rows.Cast(Of DataRow)().Single()
        ' Credit rows carry type 3 and hareket_id 3, and geneltutar is 750 minus 50 paid, 700.
        Assert.Equal(no & " 07.06.2024 08.07.2024 3 3 750 700", Fields(r, "makbuzno makbuztarihi vadetarihi cariislemturu_id hareket_id tutar geneltutar"))
        Assert.Contains(CInt(r("carihareket_id")), Ids(Forms.frmlstcariislem.dgv_tbl_cariislem, "carihareket_id"))

        ClickRow(Forms.frmlstcariislem.dgv_tbl_cariislem, RowOf(Forms.frmlstcariislem.dgv_tbl_cariislem, "carihareket_id", r("carihareket_id")), True)
        f = Forms.frmhrkcarialacak
        ClickRow(f.dgv_tbl_kasaislem, RowOf(f.dgv_tbl_kasaislem, "carihareket_id", r("carihareket_id")))
        ' The loaded amount shows with four decimals and a comma separator, 700,0000.
        Assert.Equal("Alacaklı AŞ 08.07.2024 700,0000", f.txt_nva_cariadi.Text & " " & f.msk_dat_vadetarihi.Text & " " & f.txt_mny_geneltutar.Text)
        f.btnkaydet.PerformClick()
        ' Saving the loaded credit unchanged keeps 700.
        Assert.Equal(700D, CDec(Scalar("select geneltutar from tbl_carihareket where cari_id=" & cari)))
        ClickRow(Forms.frmlstcariislem.dgv_tbl_cariislem, RowOf(Forms.frmlstcariislem.dgv_tbl_cariislem, "carihareket_id", r("carihareket_id")), True)
        f = Forms.frmhrkcarialacak
        f.btnyeni.PerformClick()
        ' On the credit screen Yeni clears the receipt number as well as the cari name, so the new
        ' receipt gets its dates and cari entered again.
        Assert.Equal("", f.txt_nva_makbuzno.Text & f.txt_nva_cariadi.Text)
        ' Kaydet adds the new receipt and leaves the opened one as it was.
        Dim cari2 = NewCari("Alacaklı İki", "Alacaklı İki")
        PickCari(f.btncarikartac, cari2)
        PickDate(f.btnmakbuztarihsec, New Date(2024, 6, 9))
        PickDate(f.btnodemetarsec, New Date(2024, 7, 9))
        f.txt_mny_tutar.Text = "90"
        f.btnkaydet.PerformClick()
        Assert.Equal(700D, CDec(Scalar("select geneltutar from tbl_carihareket where cari_id=" & cari)))
        Assert.Equal(90D, CDec(Scalar("select geneltutar from tbl_carihareket where cari_id=" & cari2)))
    End Sub

    <Fact>
    Public Sub TheCariListFiltersByNameNumberTypeAndBothDateRanges()
        Dim cari = NewCari("Süzgeç Cari", "Süzgeç Cari")
        ' Receipt dates 10, 20 and 15 January with due dates in February or March, so each filter
        ' below keeps a different subset.
        Dim borc = NewMovement(cari, 2, "501", New Date(2021, 1, 10), New Date(2021, 2, 10))
        Dim alacak = NewMovement(cari, 3, "502", New Date(2021, 1, 20), New Date(2021, 3, 20))
        Dim borc2 = NewMovement(cari, 2, "503", New Date(2021, 1, 15), New Date(2021, 2, 15))
        Login().cariislemmenualt.PerformClick()
        Dim l = Forms.frmlstcariislem
        Dim g = l.dgv_tbl_cariislem
        l.txt_nva_cariadi.Text = "Süzgeç"
        ' The list is expected newest receipt date first: alacak (20 Jan), borc2 (15 Jan), borc
        ' (10 Jan).
        Assert.Equal({alacak, borc2, borc}, Ids(g, "carihareket_id"))
        l.txt_nva_makbuzno.Text = "502"
        Assert.Equal({alacak}, Ids(g, "carihareket_id"))
        PickDate(l.btnkasatarihsec, New Date(2021, 1, 12))
        PickDate(l.btnsontarihsec, New Date(2021, 1, 31))
        ' Receipt range 12–31 January drops borc (10 Jan). Intersect keeps the grid's order and
        ' ignores other rows in the range.
        Assert.Equal({alacak, borc2}, Ids(g, "carihareket_id").Intersect({borc, alacak, borc2}))
        PickDate(l.Button1, New Date(2021, 2, 1))
        PickDate(l.Button2, New Date(2021, 2, 28))
        ' Due range 1–28 February keeps borc2 (15 Feb) and borc (10 Feb) and drops alacak, which
        ' falls due on 20 March.
        Assert.Equal({borc2, borc}, Ids(g, "carihareket_id").Intersect({borc, alacak, borc2}))
        l.ddl_int_cariislemturu_id.SelectedValue = 3
        Assert.Equal({alacak}, Ids(g, "carihareket_id").Intersect({borc, alacak, borc2}))
        ' Every visible row, skipping the grid's new-row placeholder, must be type 3.
        Assert.All(g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow), Sub(r) Assert.Equal(3, CInt(r.Cells("cariislemturu_id").Value)))
        l.btntemizle.PerformClick()
        Assert.Equal({alacak, borc2, borc}, Ids(g, "carihareket_id").Intersect({borc, alacak, borc2}))
        ' After clearing, the masked date field holds only its mask literals.
        Assert.Equal("  .  .", l.msk_dat_vadetarihi1.Text)
        ' Değiştir on an empty list does nothing.
        l.txt_nva_cariadi.Text = "Süzgeç Yok"
        ' With no row matching the name, Değiştir must leave the list open and raise nothing.
        l.btnduzelt.PerformClick()
        Assert.True(l.Visible)
    End Sub

    <Fact>
    Public Sub TheCariListOpensEachMovementInItsOwnScreenAndRefusesToDeleteOneWithInstallments()
        Dim cari = NewCari("Yönlendirme Cari", "Yönlendirme Cari")
        Dim borc = NewMovement(cari, 2, "511", New Date(2020, 1, 10), New Date(2020, 2, 10))
        Dim alacak = NewMovement(cari, 3, "512", New Date(2020, 1, 11), New Date(2020, 2, 11))
        Dim taksitli = NewMovement(cari, 2, "513", New Date(2020, 1, 12), New Date(2020, 2, 12), taksit:=True)
        Dim senet = NewMovement(cari, 4, "1", New Date(2020, 1, 13), New Date(2020, 2, 13))
        Dim main = Login()
        ' Opens the list, then opens a row either by double-click or by selecting it and pressing
        ' Değiştir. It finds the single visible screen whose type name starts with frmhrk and
        ' returns that type name with the id it shows. The screen is disposed so the next call's
        ' Single does not see two.
        Dim opened = Function(id As Integer, doubleClick As Boolean) As String
                         main.cariislemmenualt.PerformClick()
                         If doubleClick Then
                             ClickRow(Forms.frmlstcariislem.dgv_tbl_cariislem, RowOf(Forms.frmlstcariislem.dgv_tbl_cariislem, "carihareket_id", id), True)
                         Else
                             ClickRow(Forms.frmlstcariislem.dgv_tbl_cariislem, RowOf(Forms.frmlstcariislem.dgv_tbl_cariislem, "carihareket_id", id))
                             Forms.frmlstcariislem.btnduzelt.PerformClick()
                         End If
                         Dim f = Application.OpenForms.Cast(Of Form)().Single(Function(x) x.Visible AndAlso x.GetType().Name.StartsWith("frmhrk"))
                         Dim name = f.GetType().Name & " " & f.Controls.Find("txt_int_carihareket_id", True)(0).Text
                         f.Dispose()
                         Return name
                     End Function
        For Each dbl In {False, True}
            Assert.Equal("frmhrkcariborc " & borc, opened(borc, dbl))
            Assert.Equal("frmhrkcarialacak " & alacak, opened(alacak, dbl))
            ' A type 2 movement that has an installment row opens in the note entry screen, not
            ' the debit screen.
            Assert.Equal("frmhrksenetgirisi " & taksitli, opened(taksitli, dbl))
        Next
        ' A note entry shows in this list when its type is chosen in the filter, and opens in the note screen.
        main.cariislemmenualt.PerformClick()
        ' A type 4 row is looked up only after that type is chosen in the filter.
        Forms.frmlstcariislem.ddl_int_cariislemturu_id.SelectedValue = 4
        ClickRow(Forms.frmlstcariislem.dgv_tbl_cariislem, RowOf(Forms.frmlstcariislem.dgv_tbl_cariislem, "carihareket_id", senet))
        Forms.frmlstcariislem.btnduzelt.PerformClick()
        Assert.True(Forms.frmhrksenetgirisi.Visible)
        Assert.Equal(CStr(senet), Forms.frmhrksenetgirisi.txt_int_carihareket_id.Text)
        Forms.frmhrksenetgirisi.Dispose()

        main.cariislemmenualt.PerformClick()
        Dim l = Forms.frmlstcariislem
        ClickRow(l.dgv_tbl_cariislem, RowOf(l.dgv_tbl_cariislem, "carihareket_id", taksitli))
        l.btnsil.PerformClick()
        ' The movement with an installment is refused with this warning. The checks that follow
        ' show that borc, which has none, is deleted from the table and from the grid while
        ' taksitli stays.
        Assert.Equal("Fiş satırında İşlem Görmüş", l.lbluyari.Text)
        ClickRow(l.dgv_tbl_cariislem, RowOf(l.dgv_tbl_cariislem, "carihareket_id", borc))
        l.btnsil.PerformClick()
        Assert.Equal(0, Query("select * from tbl_carihareket where carihareket_id=" & borc).Rows.Count)
        Assert.Equal(1, Query("select * from tbl_carihareket where carihareket_id=" & taksitli).Rows.Count)
        Assert.DoesNotContain(borc, Ids(l.dgv_tbl_cariislem, "carihareket_id"))
    End Sub

    <Fact>
    Public Sub TheCariListStartsNewMovementsAndPrintsAndDesignsTheSelectedOne()
        Dim cari = NewCari("Rapor Cari", "Rapor Cari")
        Dim id = NewMovement(cari, 3, "521", New Date(2019, 5, 5), New Date(2019, 6, 5))
        Dim main = Login()
        main.cariislemmenualt.PerformClick()
        Forms.frmlstcariislem.btncariborc.PerformClick()
        ' The list's Borç button opens the debit screen with the next type 2 number and type 2
        ' already chosen.
        Assert.Equal(NextNo("tbl_carihareket", "cariislemturu_id", 2) & " 2", Forms.frmhrkcariborc.txt_nva_makbuzno.Text & " " & Forms.frmhrkcariborc.ddl_int_cariislemturu_id.SelectedValue)
        main.cariislemmenualt.PerformClick()
        Forms.frmlstcariislem.btncarialacak.PerformClick()
        ' Likewise Alacak opens the credit screen with the next type 3 number and type 3 chosen.
        Assert.Equal(NextNo("tbl_carihareket", "cariislemturu_id", 3) & " 3", Forms.frmhrkcarialacak.txt_nva_makbuzno.Text & " " & Forms.frmhrkcarialacak.ddl_int_cariislemturu_id.SelectedValue)

        main.cariislemmenualt.PerformClick()
        Dim l = Forms.frmlstcariislem
        ClickRow(l.dgv_tbl_cariislem, RowOf(l.dgv_tbl_cariislem, "carihareket_id", id))
        ' Printing the selected movement opens the report preview. The design button must then
        ' yield exactly the FastReportDesigner form from Modal.
        l.btnrapor.PerformClick()
        Assert.True(IsOpen("FastReportPreview"))
        Assert.Equal({"FastReportDesigner"}, Modal(Sub() l.btntasarla.PerformClick()))
    End Sub

    <Fact>
    Public Sub ANoteEntryIsSplitIntoMonthlyInstallmentsOneIsTakenOutAndTheNoteIsSavedPrintedAndDesigned()
        Dim cari = NewCari("Senet Veren", "Senet Veren")
        Dim no = NextNo("tbl_carihareket", "cariislemturu_id", 4)
        Login().ToolStripMenuItem12.PerformClick()
        Dim f = Forms.frmhrksenetgirisi
        ' The note entry screen opens with the next type 4 number, type 4 and hareket_id 3.
        Assert.Equal(no & " 4 3", f.txt_nva_makbuzno.Text & " " & f.ddl_int_cariislemturu_id.SelectedValue & " " & f.ddl_int_hareket_id.SelectedValue)
        f.txt_nva_makbuzno.Text = ""
        ' After the number is cleared, this button must put the same next number back.
        f.btnmakbuznoolustur.PerformClick()
        Assert.Equal(CStr(no), f.txt_nva_makbuzno.Text)
        PickDate(f.btnmakbuztarihsec, New Date(2022, 1, 10))
        PickDate(f.btnodemetarsec, New Date(2022, 1, 31))
        PickCari(f.btncarikartac, cari)
        f.txt_mny_tutar.Text = "900"
        f.txt_int_taksitsayisi.Text = "3"
        ' Splitting saves the movement and its installments, and fills the id box that the next
        ' line reads.
        f.btnstokekle.PerformClick()
        Dim id = CInt(f.txt_int_carihareket_id.Text)
        Dim taksitler = Function() Query("select * from tbl_carihareketdetay where carihareket_id=" & id & " order by vadetarihi").Rows.Cast(Of DataRow)().Select(Function(r) Fields(r, "vadetarihi taksittutari")).ToArray()
        ' 900 over 3 gives 300 each. Expected due dates run monthly from 31 January, and March
        ' stays on the 28th, one month after 28 February, rather than going back to 31.
        Assert.Equal({"31.01.2022 300", "28.02.2022 300", "28.03.2022 300"}, taksitler())
        Assert.Equal(no & " 10.01.2022 4 3 900 900", Fields(Query("select * from tbl_carihareket where carihareket_id=" & id).Rows(0), "makbuzno makbuztarihi cariislemturu_id hareket_id tutar geneltutar"))
        Assert.Equal(3, f.dgv_tbl_kasaislem.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))

        ' The February installment is picked by its due date, so the middle one is removed.
        Dim ikinci = Scalar("select carihareketdetay_id from tbl_carihareketdetay where carihareket_id=" & id & " and vadetarihi='2022-02-28'")
        ClickRow(f.dgv_tbl_kasaislem, RowOf(f.dgv_tbl_kasaislem, "carihareketdetay_id", ikinci))
        f.btntaksitsil.PerformClick()
        Assert.Equal({"31.01.2022 300", "28.03.2022 300"}, taksitler())
        ' Removing one 300 installment brings geneltutar from 900 to 600, while tutar stays.
        Assert.Equal(600D, CDec(Scalar("select geneltutar from tbl_carihareket where carihareket_id=" & id)))

        f.btnrapor.PerformClick()
        Assert.True(IsOpen("FastReportPreview"))
        Assert.Equal({"FastReportDesigner"}, Modal(Sub() f.btntasarla.PerformClick()))

        f.txt_nva_aciklama.Text = "ilk senet"
        ' A save that fails, here with the receipt date cleared, keeps the note open with its message.
        f.msk_dat_makbuztarihi.Text = ""
        f.btnkaydet.PerformClick()
        Assert.True(f.Visible)
        Assert.NotEqual("", f.lbluyari.Text)
        PickDate(f.btnmakbuztarihsec, New Date(2022, 1, 10))
        f.btnkaydet.PerformClick()
        ' The description is stored and geneltutar stays at 600 after the successful save.
        Assert.Equal("ilk senet 600", Fields(Query("select * from tbl_carihareket where carihareket_id=" & id).Rows(0), "aciklama geneltutar"))
        ' A successful note save leaves the note list showing with this movement in it.
        Assert.Contains(id, Ids(Forms.frmlstcariislemtaksit.dgv_tbl_cariislem, "carihareket_id"))
        ' Değiştir on an empty list does nothing.
        Forms.frmlstcariislemtaksit.txt_nva_cariadi.Text = "Senet Yok"
        ' With no note matching the name, Değiştir must leave the list open.
        Forms.frmlstcariislemtaksit.btnduzelt.PerformClick()
        Assert.True(Forms.frmlstcariislemtaksit.Visible)
    End Sub

    <Fact>
    Public Sub ANoteExitIsSplitIntoInstallmentsOfTheUnpaidAmountAndSaved()
        Dim cari = NewCari("Senet Alan", "Senet Alan")
        Dim no = NextNo("tbl_carihareket", "cariislemturu_id", 5)
        Login().ToolStripMenuItem14.PerformClick()
        Dim f = Forms.frmhrksenetcikis
        ' The note exit screen opens with the next type 5 number, type 5 and hareket_id 2.
        Assert.Equal(no & " 5 2", f.txt_nva_makbuzno.Text & " " & f.ddl_int_cariislemturu_id.SelectedValue & " " & f.ddl_int_hareket_id.SelectedValue)
        PickDate(f.btnmakbuztarihsec, New Date(2022, 5, 2))
        PickDate(f.btnodemetarsec, New Date(2022, 6, 15))
        PickCari(f.btncarikartac, cari)
        f.txt_mny_tutar.Text = "1000"
        f.txt_mny_odenentutar.Text = "200"
        f.txt_int_taksitsayisi.Text = "2"
        f.btnstokekle.PerformClick()
        Dim id = CInt(f.txt_int_carihareket_id.Text)
        Dim taksitler = Function() Query("select * from tbl_carihareketdetay where carihareket_id=" & id & " order by vadetarihi").Rows.Cast(Of DataRow)().Select(Function(r) Fields(r, "vadetarihi taksittutari")).ToArray()
        ' 1000 minus 200 paid leaves 800, split into two of 400. They fall due on the picked due
        ' date (15 June) and one month later.
        Assert.Equal({"15.06.2022 400", "15.07.2022 400"}, taksitler())
        ' The lowest detail id is the June installment, so July must remain.
        ClickRow(f.dgv_tbl_kasaislem, RowOf(f.dgv_tbl_kasaislem, "carihareketdetay_id", Scalar("select min(carihareketdetay_id) from tbl_carihareketdetay where carihareket_id=" & id)))
        f.btntaksitsil.PerformClick()
        Assert.Equal({"15.07.2022 400"}, taksitler())
        ' The 800 unpaid drops by one 400 installment to 400.
        Assert.Equal(400D, CDec(Scalar("select geneltutar from tbl_carihareket where carihareket_id=" & id)))
        f.btnrapor.PerformClick()
        Assert.True(IsOpen("FastReportPreview"))
        f.btnkaydet.PerformClick()
        ' tutar stays 1000 while geneltutar keeps the 400 left after the removal.
        Assert.Equal(no & " 02.05.2022 5 2 1000 400", Fields(Query("select * from tbl_carihareket where carihareket_id=" & id).Rows(0), "makbuzno makbuztarihi cariislemturu_id hareket_id tutar geneltutar"))
        Assert.Contains(id, Ids(Forms.frmlstcariislemtaksit.dgv_tbl_cariislem, "carihareket_id"))
    End Sub

    <Fact>
    Public Sub YeniOnTheNoteScreensStartsANewNoteInsteadOfChangingTheSavedOne()
        Dim a = NewCari("Senet Yeni A", "Senet Yeni A"), b = NewCari("Senet Yeni B", "Senet Yeni B")
        ' Runs once on the note entry screen and once on the note exit screen. The form is held as
        ' Form, so controls are found by name through a recursive Controls.Find.
        For Each entry In {True, False}
            If entry Then Login().ToolStripMenuItem12.PerformClick() Else Login().ToolStripMenuItem14.PerformClick()
            Dim f As Form = If(entry, CType(Forms.frmhrksenetgirisi, Form), Forms.frmhrksenetcikis)
            Dim c = Function(name As String) f.Controls.Find(name, True)(0)
            Dim ids As New List(Of Integer)
            For Each cari In {a, b}
                ' On the second pass Yeni is pressed first, so the split must create a new
                ' movement for b instead of changing a's.
                If cari = b Then CType(c("btnyeni"), Button).PerformClick()
                PickDate(CType(c("btnmakbuztarihsec"), Button), New Date(2023, 3, 1))
                PickDate(CType(c("btnodemetarsec"), Button), New Date(2023, 4, 1))
                PickCari(CType(c("btncarikartac"), Button), cari)
                c("txt_mny_tutar").Text = If(cari = a, "600", "600,50")
                c("txt_int_taksitsayisi").Text = "2"
                ' Splitting must show no modal dialog.
                Assert.Empty(Modal(Sub() CType(c("btnstokekle"), Button).PerformClick()))
                ids.Add(CInt(c("txt_int_carihareket_id").Text))
            Next
            Assert.NotEqual(ids(0), ids(1))
            ' Each id must belong to its own cari and carry two installments.
            Assert.Equal({a, b}, ids.Select(Function(i) CInt(Scalar("select cari_id from tbl_carihareket where carihareket_id=" & i))))
            Assert.Equal({2, 2}, ids.Select(Function(i) CInt(Scalar("select count(*) from tbl_carihareketdetay where carihareket_id=" & i))))
            ' The installments keep the amount's kuruş.
            Assert.Equal({600D, 600.5D}, ids.Select(Function(i) CDec(Scalar("select sum(taksittutari) from tbl_carihareketdetay where carihareket_id=" & i))))
            ' Closed so the next pass logs in again from a clean state.
            CloseAll()
        Next
    End Sub

    <Fact>
    Public Sub TheNoteListFiltersOpensByTypeDeletesAndPrints()
        Dim cari = NewCari("Senet Listesi Cari", "Senet Listesi Cari")
        ' giris and cikis get one installment each. bos has none, so it is the one that can be
        ' deleted.
        Dim giris = NewMovement(cari, 4, "7", New Date(2018, 1, 10), New Date(2018, 2, 10), taksit:=True)
        Dim cikis = NewMovement(cari, 5, "8", New Date(2018, 1, 20), New Date(2018, 3, 20), taksit:=True)
        Dim bos = NewMovement(cari, 5, "9", New Date(2018, 1, 15), New Date(2018, 2, 15))
        Dim main = Login()
        main.ToolStripMenuItem16.PerformClick()
        Dim l = Forms.frmlstcariislemtaksit
        Dim g = l.dgv_tbl_cariislem
        Dim ours = {giris, cikis, bos}
        l.txt_nva_cariadi.Text = "Senet Listesi"
        ' Newest receipt date first: cikis (20 Jan), bos (15 Jan), giris (10 Jan).
        Assert.Equal({cikis, bos, giris}, Ids(g, "carihareket_id"))
        l.txt_nva_makbuzno.Text = "9"
        Assert.Equal({bos}, Ids(g, "carihareket_id"))
        PickDate(l.btnkasatarihsec, New Date(2018, 1, 12))
        PickDate(l.btnsontarihsec, New Date(2018, 1, 31))
        ' Receipt range 12–31 January drops giris (10 Jan).
        Assert.Equal({cikis, bos}, Ids(g, "carihareket_id").Intersect(ours))
        PickDate(l.Button1, New Date(2018, 2, 1))
        PickDate(l.Button2, New Date(2018, 2, 28))
        ' Due range 1–28 February keeps bos (15 Feb) and giris (10 Feb). cikis falls due on 20
        ' March.
        Assert.Equal({bos, giris}, Ids(g, "carihareket_id").Intersect(ours))
        l.ddl_int_cariislemturu_id.SelectedValue = 5
        Assert.Equal({cikis, bos}, Ids(g, "carihareket_id").Intersect(ours))
        Assert.All(g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow), Sub(r) Assert.Equal(5, CInt(r.Cells("cariislemturu_id").Value)))
        l.btntemizle.PerformClick()
        Assert.Equal({cikis, bos, giris}, Ids(g, "carihareket_id").Intersect(ours))

        ClickRow(g, RowOf(g, "carihareket_id", cikis))
        l.btnrapor.PerformClick()
        Assert.True(IsOpen("FastReportPreview"))
        Assert.Equal({"FastReportDesigner"}, Modal(Sub() l.btntasarla.PerformClick()))
        ' cikis has an installment, so the delete is refused with the warning. bos, which has
        ' none, is then deleted and leaves the grid.
        l.btnsil.PerformClick()
        Assert.Equal("Fiş satırında İşlem Görmüş", l.lbluyari.Text)
        ClickRow(g, RowOf(g, "carihareket_id", bos))
        l.btnsil.PerformClick()
        Assert.Equal({cikis, giris}, Ids(g, "carihareket_id").Intersect(ours))

        ' The note list's buttons open the entry screen with the next type 4 number and the exit
        ' screen with the next type 5 number.
        l.btnsenetgiris.PerformClick()
        Assert.Equal(NextNo("tbl_carihareket", "cariislemturu_id", 4) & " 4", Forms.frmhrksenetgirisi.txt_nva_makbuzno.Text & " " & Forms.frmhrksenetgirisi.ddl_int_cariislemturu_id.SelectedValue)
        main.ToolStripMenuItem16.PerformClick()
        Forms.frmlstcariislemtaksit.btnsenetcikis.PerformClick()
        Assert.Equal(NextNo("tbl_carihareket", "cariislemturu_id", 5) & " 5", Forms.frmhrksenetcikis.txt_nva_makbuzno.Text & " " & Forms.frmhrksenetcikis.ddl_int_cariislemturu_id.SelectedValue)
        CloseAll()

        ' A fresh login after CloseAll, so each screen below opens only through the list.
        main = Login()
        main.ToolStripMenuItem16.PerformClick()
        ClickRow(Forms.frmlstcariislemtaksit.dgv_tbl_cariislem, RowOf(Forms.frmlstcariislemtaksit.dgv_tbl_cariislem, "carihareket_id", giris))
        Forms.frmlstcariislemtaksit.btnduzelt.PerformClick()
        Assert.Equal(CStr(giris), Forms.frmhrksenetgirisi.txt_int_carihareket_id.Text)
        ' The one installment seeded by NewMovement must show in the note screen's grid.
        Assert.Equal(1, Forms.frmhrksenetgirisi.dgv_tbl_kasaislem.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
        main.ToolStripMenuItem16.PerformClick()
        ' A double-click on a type 5 row opens it in the note exit screen.
        ClickRow(Forms.frmlstcariislemtaksit.dgv_tbl_cariislem, RowOf(Forms.frmlstcariislemtaksit.dgv_tbl_cariislem, "carihareket_id", cikis), True)
        Assert.Equal(CStr(cikis), Forms.frmhrksenetcikis.txt_int_carihareket_id.Text)
        Assert.True(Forms.frmhrksenetcikis.Visible)
    End Sub
End Class
