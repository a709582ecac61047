Imports System.Data.SqlClient

''' <summary>
''' Drives the report and print screens end to end against a database seeded with a fixed set of
''' documents for one cari and one stock item. Seed inserts those rows once per run through Exec and
''' keeps their ids in a shared dictionary, which the helpers and tests use to pick rows and fill
''' pickers. Each report test opens its form from the main menu, sets filters through the same
''' buttons and picker lists a user would, runs the search and checks grid values and totals against
''' figures derived from the seeded rows. It then reads the preview and designer text through Rapor
''' and Tasarla and checks that the new button clears the filters. Liste and the final tests reach
''' single documents through their list forms and print the selected one.
''' </summary>
Public Class ReportTests
    Inherits FormTest

    ''' <summary>
    ''' Every test instance calls Seed, but only the first call inserts rows; later calls return the
    ''' cached ids, so all tests share one data set.
    ''' </summary>
    Public Sub New()
        Seed()
    End Sub

    ''' <summary>Runs one statement with @p0, @p1, ... as parameters; returns the new identity.</summary>
    Private Shared Function Exec(sql As String, ParamArray values() As Object) As Integer
        ' A new connection is opened and disposed per statement, so each insert commits on its own
        ' and no transaction ties the seed rows together.
        Using con = New cylevia.veritabani().CreateConnection()
            con.Open()
            Using cmd As New SqlCommand(sql, con)
                ' Parameters are bound by position: values(0) becomes @p0, values(1) @p1 and so
                ' on, so the SQL must name them in that pattern; a Nothing value is sent as
                ' DBNull.
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' The table name is taken as the third space-separated token, so every statement must
        ' start exactly with "insert into <table> "; for "insert into sbt_kasa (kasakodu, ...)"
        ' this gives "sbt_kasa".
        Dim table = sql.Split(" "c)(2)
        ' These tables' key columns don't follow the prefix-strip rule below, so their key stem is
        ' listed explicitly, e.g. tbl_bankahesap uses hesap_id.
        Dim keys As New Dictionary(Of String, String) From {{"tbl_bankahesap", "hesap"}, {"tbl_carikart", "cari"}, {"tbl_carihareketdetay", "carihareketdetay"}, {"tbl_bankahesaphareket", "bankahareket"}, {"tbl_siparisbaslik", "siparisbaslik"}, {"tbl_teklifbaslik", "teklifbaslik"}}
        ' The new id is read back as the largest key in the table rather than from the insert
        ' itself; without a mapping the first four characters are dropped, so "tbl_fatura" gives
        ' fatura_id and "sbt_birim" gives birim_id.
        Return CInt(Scalar("select max(" & If(keys.ContainsKey(table), keys(table), table.Substring(4)) & "_id) from " & table))
    End Function

    ''' <summary>
    ''' Cache of seeded ids keyed by short names such as "cari", "stok" and "satis"; it stays
    ''' Nothing until Seed finishes every insert.
    ''' </summary>
    Private Shared ids As Dictionary(Of String, Integer)

    ''' <summary>A small set of documents of one cari and one item, made once per run.</summary>
    Private Shared Function Seed() As Dictionary(Of String, Integer)
        ' The cache is assigned only after the last insert, so if any insert throws, the next call
        ' starts over from the first insert.
        If ids IsNot Nothing Then Return ids
        Dim d As New Dictionary(Of String, Integer)
        ' Reference rows come first because later inserts need their ids: the bank account needs
        ' the bank, the item needs the unit and group, and the documents need the cari and item.
        d("kasa") = Exec("insert into sbt_kasa (kasakodu, kasaadi) values (@p0, @p1)", "RK", "Rapor Kasası")
        d("birim") = Exec("insert into sbt_birim (birimkodu, birim, katsayi) values (@p0, @p1, 1)", "RAD", "Rapor Adet")
        d("grup") = Exec("insert into sbt_stokgrubu (ust_id, stokgrubkodu, stokgrubu, aciklama) values (0, @p0, @p1, '')", "RG", "Rapor Grubu")
        d("bolum") = Exec("insert into sbt_bolum (bolum) values (@p0)", "Rapor Bölümü")
        d("banka") = Exec("insert into sbt_banka (banka) values (@p0)", "Rapor Bankası")
        d("hesap") = Exec("insert into tbl_bankahesap (banka_id, hesapsahibi, hesapno, iban, sube) values (@p0, 'Rapor', '111', 'TR1', 'Merkez')", d("banka"))
        d("cari") = Exec("insert into tbl_carikart (carikodu, cariadi, vergidairesi, vergino, adres, il_id) values (@p0, @p1, @p2, @p3, @p4, 1)", "RPC1", "Raporcu Ticaret", "Kadıköy", "1234567890", "Rapor Sokak 1")
        ' Seeded with minimum level 50, purchase price 10 and sale price 15 at 18% kdv; the stock
        ' tests' expected figures are derived from these.
        d("stok") = Exec("insert into tbl_stok (barkod, stokkodu, stokadi, birim_id, stokgrubu_id, raf, goz, depo_id, minumumseviye, alisfiyati, satisfiyati, kdv) values (@p0, @p1, @p2, @p3, @p4, 'R1', 'G1', 2, 50, 10, 15, 18)", "8690001", "RPS1", "Raporlu Vida", d("birim"), d("grup"))
        ' Purchase invoice on 1 March, 20 units at 10 with 36 kdv, 236 in total; it falls outside
        ' the 2–6 March window of the movement test but inside the month-wide reports.
        d("alis") = Exec("insert into tbl_fatura (faturano, faturatarihi, faturasaati, vadetarihi, depogiris_id, cari_id, faturaislemturu_id, odeme_id, odemeturu_id, toplammiktar, toplamtutar, toplamaratoplam, toplamkdvtutari, geneltoplam, aciklama) values ('1', @p0, @p1, @p0, 2, @p2, 2, 2, 2, 20, 200, 200, 36, 236, 'alış')", New Date(2024, 3, 1), New TimeSpan(10, 0, 0), d("cari"))
        ' Sale invoice on 5 March, 5 units at 15, 88.5 in total; with the purchase it supplies the
        ' 20 in and 5 out that the cost report expects.
        d("satis") = Exec("insert into tbl_fatura (faturano, faturatarihi, faturasaati, vadetarihi, depocikis_id, cari_id, faturaislemturu_id, odeme_id, odemeturu_id, toplammiktar, toplamtutar, toplamaratoplam, toplamkdvtutari, geneltoplam, aciklama) values ('1', @p0, @p1, @p0, 2, @p2, 3, 2, 2, 5, 75, 75, 13.5, 88.5, 'satış')", New Date(2024, 3, 5), New TimeSpan(11, 0, 0), d("cari"))
        ' Movement rows carry the quantities the stock reports add up; hareket_id 2 rows count as
        ' in and 3 as out in the expected totals.
        Exec("insert into tbl_stokhareket (stok_id, depocikis_id, hareket_id, miktar, birimfiyat, tutar, kdvorani, kdvtutari, aratoplamtutari, geneltutar, fatura_id) values (@p0, 2, 2, 20, 10, 200, 18, 36, 200, 236, @p1)", d("stok"), d("alis"))
        Exec("insert into tbl_stokhareket (stok_id, depocikis_id, hareket_id, miktar, birimfiyat, tutar, kdvorani, kdvtutari, aratoplamtutari, geneltutar, fatura_id) values (@p0, 2, 3, 5, 15, 75, 18, 13.5, 75, 88.5, @p1)", d("stok"), d("satis"))
        ' Entry slip on 2 March for 3 units, tied to the cari and the department so the slip print
        ' can show "Rapor Bölümü".
        d("fis") = Exec("insert into tbl_fis (fisno, fistarihi, fissaati, depogiris_id, cari_id, bolum_id, fisislemturu_id, odeme_id, toplammiktar, toplamtutar, toplamaratoplam, geneltoplam, aciklama) values ('1', @p0, @p1, 2, @p2, @p3, 2, 2, 3, 30, 30, 30, 'giriş fişi')", New Date(2024, 3, 2), New TimeSpan(9, 0, 0), d("cari"), d("bolum"))
        Exec("insert into tbl_stokhareket (stok_id, depocikis_id, hareket_id, miktar, birimfiyat, tutar, geneltutar, fis_id) values (@p0, 2, 2, 3, 10, 30, 30, @p1)", d("stok"), d("fis"))
        ' Transfer slip with no cari, so the cari-filtered movement report never lists it even
        ' though it falls inside that report's date range.
        d("transfer") = Exec("insert into tbl_fis (fisno, fistarihi, fissaati, depocikis_id, depogiris_id, fisislemturu_id, toplammiktar, aciklama) values ('1', @p0, @p1, 2, 2, 5, 1, 'transfer')", New Date(2024, 3, 3), New TimeSpan(9, 0, 0))
        Exec("insert into tbl_stokhareket (stok_id, depocikis_id, hareket_id, miktar, fis_id) values (@p0, 2, 3, 1, @p1)", d("stok"), d("transfer"))
        ' Sales return on 6 March, one unit at 15 plus 2.7 kdv; it is the "Satıştan İade" row at
        ' the upper edge of the movement test's date range.
        d("iade") = Exec("insert into tbl_iade (iadeno, iadetarihi, iadesaati, depogiris_id, cari_id, iadeislemturu_id, odeme_id, toplammiktar, toplamtutar, toplamaratoplam, toplamkdvtutari, geneltoplam, aciklama) values ('1', @p0, @p1, 2, @p2, 3, 2, 1, 15, 15, 2.7, 17.7, 'iade')", New Date(2024, 3, 6), New TimeSpan(12, 0, 0), d("cari"))
        Exec("insert into tbl_stokhareket (stok_id, depocikis_id, hareket_id, miktar, birimfiyat, tutar, kdvorani, geneltutar, iade_id) values (@p0, 2, 2, 1, 15, 15, 18, 17.7, @p1)", d("stok"), d("iade"))
        ' Delivery note on 7 March with 2 units, one day after the movement test's window, so it
        ' counts in the month-wide stock totals only.
        d("irsaliye") = Exec("insert into tbl_irsaliye (irsaliyeno, irsaliyetarihi, irsaliyesaati, depogiris_id, cari_id, irsaliyeislemturu_id, toplammiktar, toplamtutar, geneltoplam, aciklama) values ('1', @p0, @p1, 2, @p2, 2, 2, 30, 35.4, 'irsaliye')", New Date(2024, 3, 7), New TimeSpan(13, 0, 0), d("cari"))
        Exec("insert into tbl_stokhareket (stok_id, depocikis_id, hareket_id, miktar, birimfiyat, tutar, geneltutar, irsaliye_id) values (@p0, 2, 2, 2, 15, 30, 35.4, @p1)", d("stok"), d("irsaliye"))
        ' Return with no cari and no lines; it exists so the return print can be checked for a
        ' document that has only a depot to show.
        d("alistaniade") = Exec("insert into tbl_iade (iadeno, iadetarihi, iadesaati, depocikis_id, iadeislemturu_id, odeme_id, toplammiktar, aciklama) values ('1', @p0, @p1, 2, 2, 2, 0, 'alıştan iade')", New Date(2024, 3, 6), New TimeSpan(12, 0, 0))
        ' Order and offer headers below get one detail line each; their totals 70.8 and 106.2 are
        ' what the list prints are expected to show.
        d("siparis") = Exec("insert into tbl_siparisbaslik (siparisno, siparistarihi, siparissaati, gecerliliktarihi, cari_id, siparisislemturu_id, toplammiktar, toplamtutar, toplamaratoplam, toplamkdvtutari, geneltoplam, aciklama) values ('1', @p0, @p1, @p0, @p2, 2, 4, 60, 60, 10.8, 70.8, 'sipariş')", New Date(2024, 3, 8), New TimeSpan(14, 0, 0), d("cari"))
        Exec("insert into tbl_siparisdetay (siparisbaslik_id, stok_id, depocikis_id, miktar, birimfiyat, tutar, kdvorani, geneltutar) values (@p0, @p1, 2, 4, 15, 60, 18, 70.8)", d("siparis"), d("stok"))
        d("teklif") = Exec("insert into tbl_teklifbaslik (teklifno, tekliftarihi, teklifsaati, teslimtarihi, cari_id, teklifislemturu_id, toplammiktar, toplamtutar, toplamaratoplam, toplamkdvtutari, geneltoplam, aciklama) values ('1', @p0, @p1, @p0, @p2, 2, 6, 90, 90, 16.2, 106.2, 'teklif')", New Date(2024, 3, 9), New TimeSpan(15, 0, 0), d("cari"))
        Exec("insert into tbl_teklifdetay (teklifbaslik_id, stok_id, depocikis_id, miktar, birimfiyat, tutar, kdvorani, geneltutar) values (@p0, @p1, 2, 6, 15, 90, 18, 106.2)", d("teklif"), d("stok"))
        ' Collection of 100 on 10 March into the report cash box, the last day inside the cash
        ' balance test's 1–10 March range.
        d("tahsilat") = Exec("insert into tbl_kasahareket (makbuzno, makbuztarihi, makbuzsaati, kasaislemturu_id, kasa_id, kasagiris_id, cari_id, tutar, aciklama) values ('1', @p0, @p1, 2, @p2, @p2, @p3, 100, 'tahsilat')", New Date(2024, 3, 10), New TimeSpan(9, 30, 0), d("kasa"), d("cari"))
        ' Payment of 40 on 11 March from the same cash box; it is just outside the cash balance
        ' range but inside the cash movement range, giving 100 − 40 = 60 there.
        d("odeme") = Exec("insert into tbl_kasahareket (makbuzno, makbuztarihi, makbuzsaati, kasaislemturu_id, kasa_id, kasacikis_id, cari_id, tutar, aciklama) values ('1', @p0, @p1, 3, @p2, @p2, @p3, 40, 'ödeme')", New Date(2024, 3, 11), New TimeSpan(9, 30, 0), d("kasa"), d("cari"))
        ' Bank transfer of 50 from the seeded account; the bank list print is expected to show the
        ' sending bank's name and this amount.
        d("havale") = Exec("insert into tbl_bankahesaphareket (makbuzno, makbuztarihi, makbuzsaati, bankaislemturu_id, gonderenhesap_id, cari_id, tutar, aciklama) values ('1', @p0, @p1, 2, @p2, @p3, 50, 'havale')", New Date(2024, 3, 12), New TimeSpan(10, 30, 0), d("hesap"), d("cari"))
        d("borc") = Exec("insert into tbl_carihareket (makbuzno, makbuztarihi, makbuzsaati, vadetarihi, cariislemturu_id, cari_id, tutar, odenentutar, taksitsayisi, geneltutar, aciklama) values ('1', @p0, @p1, @p0, 2, @p2, 30, 0, 0, 30, 'cari borç')", New Date(2024, 3, 13), New TimeSpan(10, 0, 0), d("cari"))
        ' Note issued for 120 in two instalments, matching taksitsayisi 2 and the two 60 detail
        ' rows that follow, due 14 April and 14 May.
        d("senet") = Exec("insert into tbl_carihareket (makbuzno, makbuztarihi, makbuzsaati, vadetarihi, cariislemturu_id, cari_id, tutar, odenentutar, taksitsayisi, geneltutar, aciklama) values ('1', @p0, @p1, @p2, 5, @p3, 120, 0, 2, 120, 'senet')", New Date(2024, 3, 14), New TimeSpan(10, 0, 0), New Date(2024, 4, 14), d("cari"))
        Exec("insert into tbl_carihareketdetay (carihareket_id, vadetarihi, taksittutari, aciklama) values (@p0, @p1, 60, '1. taksit')", d("senet"), New Date(2024, 4, 14))
        Exec("insert into tbl_carihareketdetay (carihareket_id, vadetarihi, taksittutari, aciklama) values (@p0, @p1, 60, '2. taksit')", d("senet"), New Date(2024, 5, 14))
        ' Note received for 80 with one instalment due 15 June; the senet test expects "tek
        ' taksit" and that date in its print.
        d("senetgiris") = Exec("insert into tbl_carihareket (makbuzno, makbuztarihi, makbuzsaati, vadetarihi, cariislemturu_id, cari_id, tutar, odenentutar, taksitsayisi, geneltutar, aciklama) values ('1', @p0, @p1, @p0, 4, @p2, 80, 0, 1, 80, 'alınan senet')", New Date(2024, 3, 15), New TimeSpan(10, 0, 0), d("cari"))
        Exec("insert into tbl_carihareketdetay (carihareket_id, vadetarihi, taksittutari, aciklama) values (@p0, @p1, 80, 'tek taksit')", d("senetgiris"), New Date(2024, 6, 15))
        ' Exit slip on 4 March for one unit, giving the "Stok Çıkışı" row between the entry slip
        ' and the sale in the movement test.
        d("cikisfis") = Exec("insert into tbl_fis (fisno, fistarihi, fissaati, depocikis_id, cari_id, bolum_id, fisislemturu_id, odeme_id, toplammiktar, toplamtutar, toplamaratoplam, geneltoplam, aciklama) values ('1', @p0, @p1, 2, @p2, @p3, 3, 2, 1, 15, 15, 15, 'çıkış fişi')", New Date(2024, 3, 4), New TimeSpan(9, 0, 0), d("cari"), d("bolum"))
        Exec("insert into tbl_stokhareket (stok_id, depocikis_id, hareket_id, miktar, birimfiyat, tutar, geneltutar, fis_id) values (@p0, 2, 3, 1, 15, 15, 15, @p1)", d("stok"), d("cikisfis"))
        ' A second cash box whose only movement, 7 on 12 March, has no cari; its id is not cached
        ' and it only serves to show reports keep other cash boxes apart.
        Dim yedek = Exec("insert into sbt_kasa (kasakodu, kasaadi) values (@p0, @p1)", "YK", "Yedek Kasa")
        Exec("insert into tbl_kasahareket (makbuzno, makbuztarihi, makbuzsaati, kasaislemturu_id, kasa_id, kasagiris_id, tutar, aciklama) values ('1', @p0, @p1, 2, @p2, @p2, 7, 'başka kasa')", New Date(2024, 3, 12), New TimeSpan(9, 30, 0), yedek)
        ids = d
        Return d
    End Function

    ''' <summary>Clicks a report button and returns the text of the preview it opens.</summary>
    Private Shared Function Rapor(button As Button) As String
        ' The click is wrapped in Modal since the preview may block; afterwards the most recently
        ' opened form named FastReportPreview is taken as the result.
        Modal(Sub() button.PerformClick())
        Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Name = "FastReportPreview")
        Assert.NotNull(f)
        Dim text = f.Controls(0).Text
        ' Any "[Table" left in the preview means a field placeholder was not filled from data, so
        ' every report check fails on it.
        Assert.DoesNotContain("[Table", text)
        Return text
    End Function

    ''' <summary>Clicks a Tasarla button and returns the text of the designer it opens.</summary>
    Private Shared Function Tasarla(button As Button) As String
        Dim text As String = Nothing
        ' The designer's text is captured from inside the Modal callback while the form is open;
        ' if it was not seen there, the code falls back to the last open designer form, and Last
        ' throws when none exists.
        Modal(Sub() button.PerformClick(), Sub(f) If f.Name = "FastReportDesigner" Then text = f.Controls(0).Text)
        If text Is Nothing Then text = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.Name = "FastReportDesigner").Controls(0).Text
        Return text
    End Function

    ''' <summary>Picks the two dates through frmtarihsaat, as the date buttons open it.</summary>
    Private Shared Sub Tarihler(ilk As Button, son As Button, ilkTarih As Date, sonTarih As Date)
        ' Each date button opens the shared date form; setting its picker value is expected to
        ' fill the matching masked box, e.g. "02.03.2024", so the start date must be set before
        ' the end button is clicked.
        ilk.PerformClick()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = ilkTarih
        son.PerformClick()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = sonTarih
    End Sub

    ''' <summary>Picks a row in a picker list with a click, as a user does.</summary>
    Private Shared Sub Sec(picker As Form, grid As DataGridView, column As String, value As Integer)
        ' Setting the current cell alone does not raise CellClick, so the picker's private handler
        ' is invoked directly through reflection with the selected cell's coordinates.
        Pick(grid, column, value)
        ' GetMethod returns Nothing when no private instance method has this exact name, and the
        ' Invoke call below then fails.
        Dim handler = picker.GetType().GetMethod("dgv_tbl_malzeme_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        handler.Invoke(picker, {grid, New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, grid.CurrentCell.RowIndex)})
    End Sub

    ''' <summary>
    ''' Opens the cari picker from the form's button and chooses the seeded cari by its id.
    ''' </summary>
    Private Shared Sub Cari(button As Button)
        button.PerformClick()
        Sec(Forms.frmlstcariliste, Forms.frmlstcariliste.dgv_tbl_malzemeliste, "cari_id", Seed()("cari"))
    End Sub

    ''' <summary>
    ''' Opens the stock picker and chooses the seeded item, which fills the form's item code and
    ''' name fields.
    ''' </summary>
    Private Shared Sub Stok(button As Button)
        button.PerformClick()
        Sec(Forms.frmlststokgirisliste, Forms.frmlststokgirisliste.dgv_tbl_malzemeliste, "stok_id", Seed()("stok"))
    End Sub

    ''' <summary>The grid's values of the column bound to the field, as text.</summary>
    Private Shared Function Kolon(grid As DataGridView, field As String) As String()
        ' Columns are matched by bound field name without regard to case, not by header; First
        ' throws when no column is bound to the field.
        Dim c = grid.Columns.Cast(Of DataGridViewColumn)().First(Function(x) String.Equals(x.DataPropertyName, field, StringComparison.OrdinalIgnoreCase))
        ' FormattedValue gives the text the grid shows, so numbers come back already formatted,
        ' such as "26" or "-31", and the new-row placeholder is skipped.
        Return grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells(c.Index).FormattedValue)).ToArray()
    End Function

    Private Shared Sub Pick(grid As DataGridView, column As String, value As Integer)
        ' Rows are matched by the id column's value; First throws when no row has it, e.g. if the
        ' seed rows are missing.
        Dim row = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) Not r.IsNewRow AndAlso CInt(r.Cells(column).Value) = value)
        ' The current cell is set to the row's first visible cell because WinForms refuses an
        ' invisible current cell, and id columns may be hidden.
        grid.CurrentCell = row.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
    End Sub

    <Fact>
    Public Sub StokHareketRaporuFiltersByCariStockAndDates()
        Login().ToolStripMenuItem2.PerformClick()
        Dim f = Forms.rpstokhareket
        Cari(f.btncarikartac)
        Stok(f.btnmalzemekartiac)
        ' The item code filled by the stock picker confirms Sec reached the form's click handler.
        Assert.Equal("RPS1", f.txt_nva_stokkodu.Text)
        Tarihler(f.btnilktarihsec, f.btnsontarihsec, New Date(2024, 3, 2), New Date(2024, 3, 6))
        Assert.Equal("02.03.2024", f.msk_dat_ilktarih.Text)
        f.btnara.PerformClick()
        ' Of the cari's documents only those dated 2–6 March remain, expected from latest to
        ' earliest: return on the 6th, sale on the 5th, exit slip on the 4th, entry slip on the
        ' 2nd.
        Assert.Equal({"Satıştan İade", "Satış Faturası", "Stok Çıkışı", "Stok Girişi"}, Kolon(f.dgv_view_stokhareket, "islemturu"))
        Dim text = Rapor(f.Button1)
        ' The preview wraps "Satıştan İade" over two lines in the depot column, so the match
        ' allows any whitespace and a line break between the words.
        Assert.Matches("Satıştan\s+Merkez.*\n\s+İade", text)
        Assert.DoesNotContain("Alış", text)
        Assert.Contains("Table (4 satır)", Tasarla(f.Button2))
        f.btnyeni.PerformClick()
        ' "  .  ." is the empty text of a date mask, so the new button is expected to clear the
        ' date and both picked names.
        Assert.Equal({"  .  .", "", ""}, {f.msk_dat_ilktarih.Text, f.txt_nva_cariadi.Text, f.txt_nva_stokadi.Text})
    End Sub

    <Fact>
    Public Sub StokDurumRaporuShowsTheTotalsOfTheDepotsItems()
        Login().ToolStripMenuItem3.PerformClick()
        Dim durum = Forms.rpstokdurum
        durum.ddl_int_depo_id.SelectedValue = 2
        durum.txt_nva_stokadi.Text = "Raporlu"
        Tarihler(durum.StartDateButton, durum.btnsontarihsec, New Date(2024, 3, 1), New Date(2024, 3, 31))
        durum.btnara.PerformClick()
        ' Totals follow from the seed's depot movements: in 20 + 3 + 1 + 2 = 26, out 5 + 1 + 1 =
        ' 7, remaining 26 − 7 = 19.
        Assert.Equal({"26", "7", "19"}, {Kolon(durum.dgv_view_stokhareket, "giris").Single(), Kolon(durum.dgv_view_stokhareket, "cikis").Single(), Kolon(durum.dgv_view_stokhareket, "kalan").Single()})
        Dim text = Rapor(durum.Button3)
        Assert.Contains("Tarih: 01.03.2024 - 31.03.2024", text)
        Assert.Contains("Rapor Grubu", text)
        Assert.Contains("Table (1 satır)", Tasarla(durum.Button1))
        durum.NewButton.PerformClick()
        Assert.Equal({"  .  .", "  .  .", ""}, {durum.msk_dat_ilktarih.Text, durum.msk_dat_sontarih.Text, durum.txt_nva_stokadi.Text})
    End Sub

    <Fact>
    Public Sub MinimumStokRaporuShowsHowFarBelowTheMinimumAnItemIs()
        Login().ToolStripMenuItem4.PerformClick()
        Dim seviye = Forms.rpminumumstokseviye
        seviye.txt_nva_stokadi.Text = "Raporlu"
        seviye.btnara.PerformClick()
        ' Remaining stock 19 against the seeded minimum 50 gives 19 − 50 = −31.
        Assert.Equal("-31", Kolon(seviye.dgv_view_stokhareket, "fark").Single())
        Assert.Contains("-31", Rapor(seviye.Button3))
        Assert.Contains("Table (1 satır)", Tasarla(seviye.Button1))
        seviye.btnyeni.PerformClick()
        Assert.Equal("", seviye.txt_nva_stokadi.Text)
    End Sub

    <Fact>
    Public Sub StokSayimRaporuListsTheDepotsItemsAndTheOverallTotals()
        Login().ToolStripMenuItem5.PerformClick()
        Dim sayim = Forms.rpstoksayim
        sayim.ddl_int_depo_id.SelectedValue = 2
        sayim.txt_nva_stokadi.Text = "Raporlu"
        sayim.btnara.PerformClick()
        Assert.Equal("19", Kolon(sayim.dgv_view_stokhareket, "kalan").Single())
        ' The total label is compared with the sum over the whole stock view, not only the rows
        ' matching the name filter.
        Assert.Equal(Scalar("select sum(kalan) from view_stokdurumu").ToString(), sayim.lbltopkalan.Text)
        Assert.Contains("RPS1", Rapor(sayim.Button1))
        Assert.Contains("Table (1 satır)", Tasarla(sayim.Button2))
        sayim.btnyeni.PerformClick()
        Assert.Equal("", sayim.txt_nva_stokadi.Text)
    End Sub

    <Fact>
    Public Sub StokListesiListsTheItemsWithTheirShelvesAndPrices()
        Login().ToolStripMenuItem6.PerformClick()
        Dim liste = Forms.rpstokliste
        liste.txt_nva_stokadi.Text = "Raporlu"
        liste.btnara.PerformClick()
        Assert.Equal("R1", Kolon(liste.dgv_view_stokhareket, "raf").Single())
        Dim text = Rapor(liste.Button1)
        Assert.Contains("RPS1", text)
        ' "15,00" is the seeded sale price in the comma-decimal format the preview text uses.
        Assert.Contains("15,00", text)
        Assert.Contains("Table (1 satır)", Tasarla(liste.Button2))
        liste.btnyeni.PerformClick()
        Assert.Equal("", liste.txt_nva_stokadi.Text)
    End Sub

    <Fact>
    Public Sub StokMaliyetRaporuComputesCostAndProfitOfInvoicedMovements()
        Login().ToolStripMenuItem15.PerformClick()
        Dim f = Forms.rpmaliyetlistesi
        Stok(f.btnmalzemekartiac)
        Assert.Equal("Raporlu Vida", f.txt_nva_stokadi.Text)
        Tarihler(f.btnilktarihsec, f.btnsontarihsec, New Date(2024, 3, 1), New Date(2024, 3, 31))
        f.btnara.PerformClick()
        ' Only invoiced movements are expected here: 20 from the purchase and 5 from the sale,
        ' while slips, returns and notes are left out.
        Assert.Equal({"20", "5"}, {Kolon(f.dgv_view_stokhareket, "giris").Single(), Kolon(f.dgv_view_stokhareket, "cikis").Single()})
        Dim text = Rapor(f.Button1)
        ' The expected values match the seeded prices with 18% kdv: 10 × 1.18 = 11.80, 15 × 1.18 =
        ' 17.70, and 5 × (17.70 − 11.80) = 29.50.
        Assert.Contains("11,80", text)
        Assert.Contains("17,70", text)
        Assert.Contains("29,50", text)
        Assert.Contains("Tarih: 01.03.2024 - 31.03.2024", text)
        Assert.Contains("Table (1 satır)", Tasarla(f.Button2))
        f.btnyeni.PerformClick()
        Assert.Equal({"  .  .", ""}, {f.msk_dat_ilktarih.Text, f.txt_nva_stokadi.Text})
    End Sub

    <Fact>
    Public Sub CariEkstreListsTheCarisDocumentsBetweenTheDates()
        Login().ToolStripMenuItem7.PerformClick()
        Dim f = Forms.rpcariextre
        Cari(f.btncarikartac)
        Tarihler(f.btnilktarihsec, f.btnsontarihsec, New Date(2024, 3, 5), New Date(2024, 3, 11))
        f.btnara.PerformClick()
        ' The cari's documents from 5 to 11 March, expected from latest to earliest: payment on
        ' the 11th, collection on the 10th, return on the 6th and sale on the 5th.
        Assert.Equal({"Kasadan Ödeme", "Kasa Tahsilat", "Satıştan İade", "Satış Faturası"}, Kolon(f.dgv_view_stokhareket, "faturaislemturu"))
        ' Expected debit 88.5 + 40 = 128.5 from the sale and the payment, credit 100 from the
        ' collection, and balance 100 − 128.5 = −28.5.
        Assert.Equal({128.5D, 100D, -28.5D}, {CDec(f.lbltopborc.Text), CDec(f.lbltopalacak.Text), CDec(f.lbltopbakiye.Text)})
        Dim text = Rapor(f.btnrapor)
        Assert.Contains("Cari: Raporcu Ticaret", text)
        Assert.Contains("Satıştan İade", text)
        Assert.DoesNotContain("Alış Faturası", text)
        Assert.Contains("Table (4 satır)", Tasarla(f.btntasarla))
        f.btnyeni.PerformClick()
        Assert.Equal({"  .  .", ""}, {f.msk_dat_ilktarih.Text, f.txt_nva_cariadi.Text})
    End Sub

    <Fact>
    Public Sub CariDurumRaporuGivesTheCarisDebitCreditAndBalance()
        Login().ToolStripMenuItem9.PerformClick()
        Dim durum = Forms.rpcaridurum
        Cari(durum.btncarikartac)
        Tarihler(durum.btnilktarihsec, durum.btnsontarihsec, New Date(2024, 3, 1), New Date(2024, 3, 31))
        durum.btnara.PerformClick()
        ' The balance is expected as credit minus debit: 403.7 − 128.5 = 275.2.
        Assert.Equal({128.5D, 403.7D, 275.2D}, {CDec(Kolon(durum.dgv_view_stokhareket, "borc").Single()), CDec(Kolon(durum.dgv_view_stokhareket, "alacak").Single()), CDec(Kolon(durum.dgv_view_stokhareket, "bakiye").Single())})
        Dim text = Rapor(durum.btnrapor)
        Assert.Contains("403,70", text)
        Assert.Contains("Tarih: 01.03.2024 - 31.03.2024", text)
        Assert.Contains("Table (1 satır)", Tasarla(durum.btntasarla))
        durum.btnyeni.PerformClick()
        Assert.Equal({"  .  .", ""}, {durum.msk_dat_ilktarih.Text, durum.txt_nva_cariadi.Text})
    End Sub

    <Fact>
    Public Sub CariOzetRaporuListsEveryCariBetweenTheDates()
        Login().ToolStripMenuItem10.PerformClick()
        Dim ozet = Forms.rpcariozet
        Tarihler(ozet.btnilktarihsec, ozet.btnsontarihsec, New Date(2024, 3, 1), New Date(2024, 3, 31))
        ozet.btnara.PerformClick()
        Assert.Contains("Raporcu Ticaret", Kolon(ozet.dgv_view_stokhareket, "cariadi"))
        Dim text = Rapor(ozet.btnrapor)
        Assert.Contains("RPC1", text)
        ' Only the table header is checked, because the row count depends on every cari in the
        ' database, not just the seeded one.
        Assert.Contains("Table (", Tasarla(ozet.btntasarla))
        ozet.btnyeni.PerformClick()
        Assert.Equal("  .  .", ozet.msk_dat_sontarih.Text)
    End Sub

    <Fact>
    Public Sub AylikAlisSatisRaporuSumsTheInvoicesOfTheMonth()
        Login().ToolStripMenuItem11.PerformClick()
        Dim f = Forms.rpaylikalissatis
        Cari(f.btncarikartac)
        Stok(f.btnmalzemekartiac)
        Tarihler(f.SelectStartDateButton, f.btnsontarihsec, New Date(2024, 3, 1), New Date(2024, 3, 31))
        f.btnara.PerformClick()
        ' Both of the month's invoices fall in March; the quantities are sorted before comparing
        ' so the grid's row order does not matter.
        Assert.Equal({"Mart", "Mart"}, Kolon(f.dgv_view_stokhareket, "ay"))
        Assert.Equal({"20", "5"}, Kolon(f.dgv_view_stokhareket, "adet").OrderByDescending(Function(x) CInt(x)).ToArray())
        Dim text = Rapor(f.btnrapor)
        Assert.Contains("Alış Faturası", text)
        Assert.Contains("236,00", text)
        Assert.Contains("Table (2 satır)", Tasarla(f.btntasarla))
        f.NewButton.PerformClick()
        Assert.Equal({"  .  .", "", ""}, {f.msk_dat_ilktarih.Text, f.txt_nva_cariadi.Text, f.txt_nva_stokadi.Text})
    End Sub

    <Fact>
    Public Sub FaturaListesiFiltersByCariTypeAndDates()
        Login().ToolStripMenuItem8.PerformClick()
        Dim f = Forms.rpfaturaliste
        Cari(f.btncarikartac)
        ' Type 3 is the type the seeded sale invoice uses, so only that invoice should remain once
        ' the cari and dates are applied.
        f.ddl_int_faturaislemturu_id.SelectedValue = 3
        Tarihler(f.StartDateButton, f.btnsontarihsec, New Date(2024, 3, 1), New Date(2024, 3, 31))
        f.btnara.PerformClick()
        Assert.Equal({"Satış Faturası"}, Kolon(f.dgv_view_stokhareket, "faturaislemturu"))
        Assert.Equal(88.5D, CDec(f.lblfaturatoplami.Text))
        Dim text = Rapor(f.btnrapor)
        Assert.Contains("88,50", text)
        Assert.DoesNotContain("Alış Faturası", text)
        Assert.Contains("Table (1 satır)", Tasarla(f.btntasarla))
        f.NewButton.PerformClick()
        Assert.Equal({"  .  .", ""}, {f.msk_dat_ilktarih.Text, f.txt_nva_cariadi.Text})
    End Sub

    <Fact>
    Public Sub KasaDurumRaporuGivesTheBalanceOfEachCashBox()
        Login().ToolStripMenuItem13.PerformClick()
        Dim durum = Forms.rpkasadurum
        Tarihler(durum.StartDatePickButton, durum.btnsontarihsec, New Date(2024, 3, 1), New Date(2024, 3, 10))
        durum.btnara.PerformClick()
        Dim i = Array.IndexOf(Kolon(durum.dgv_view_stokhareket, "kasaadi"), "Rapor Kasası")
        ' The row is found by cash box name because other cash boxes may be listed; only the 100
        ' collection on 10 March falls inside 1–10 March.
        Assert.Equal(100D, CDec(Kolon(durum.dgv_view_stokhareket, "bakiye")(i)))
        Dim text = Rapor(durum.Button3)
        Assert.Contains("Tarih: 01.03.2024 - 10.03.2024", text)
        Assert.Contains("Rapor Kasası", text)
        Assert.Contains("Table1 (", Tasarla(durum.Button1))
        durum.NewButton.PerformClick()
        Assert.Equal("  .  .", durum.msk_dat_ilktarih.Text)
    End Sub

    <Fact>
    Public Sub KasaHareketRaporuListsTheCashBoxsMovementsWithTheirSums()
        Login().kasahareket.PerformClick()
        Dim hareket = Forms.rpkasahareket
        hareket.ddl_int_kasa_id.SelectedValue = Seed()("kasa")
        Tarihler(hareket.btnilktarihsec, hareket.btnsontarihsec, New Date(2024, 3, 1), New Date(2024, 3, 31))
        hareket.btnara.PerformClick()
        Assert.Equal({"Kasadan Ödeme", "Kasa Tahsilat"}, Kolon(hareket.dgv_tbl_kasaislem, "kasaislemturu"))
        ' Collections 100, payments 40, balance 100 − 40 = 60 for the seeded cash box over March;
        ' the other box's movement must not count.
        Assert.Equal({100D, 40D, 60D}, {CDec(hareket.lbltoptahsilat.Text), CDec(hareket.lbltopkasadanodenen.Text), CDec(hareket.lbltopbakiye.Text)})
        ' Adding the cari filter is expected to keep both rows, since both movements of this cash
        ' box belong to the seeded cari.
        Cari(hareket.btncarikartac)
        hareket.btnara.PerformClick()
        Assert.Equal({"Kasadan Ödeme", "Kasa Tahsilat"}, Kolon(hareket.dgv_tbl_kasaislem, "kasaislemturu"))
        Dim text = Rapor(hareket.Button3)
        Assert.Contains("Kasa: Rapor Kasası", text)
        Assert.Contains("tahsilat", text)
        Assert.Contains("Table (2 satır)", Tasarla(hareket.Button1))
        hareket.btnyeni.PerformClick()
        Assert.Equal({"  .  .", ""}, {hareket.msk_dat_ilktarih.Text, hareket.txt_nva_cariadi.Text})
    End Sub

    <Fact>
    Public Sub AStartDateAloneGivesThatDayAndAnEndDateAloneEverythingBeforeIt()
        Login().ToolStripMenuItem8.PerformClick()
        Dim f = Forms.rpfaturaliste
        Cari(f.btncarikartac)
        f.StartDateButton.PerformClick()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = New Date(2024, 3, 5)
        f.btnara.PerformClick()
        Assert.Equal({"Satış Faturası"}, Kolon(f.dgv_view_stokhareket, "faturaislemturu"))
        ' Clearing the start date before picking an end date checks the open-ended case:
        ' everything up to 4 March leaves only the 1 March purchase of 236.
        f.msk_dat_ilktarih.Text = ""
        f.btnsontarihsec.PerformClick()
        Forms.frmtarihsaat.dtp_dat_tarih.Value = New Date(2024, 3, 4)
        f.btnara.PerformClick()
        Assert.Equal({"Alış Faturası"}, Kolon(f.dgv_view_stokhareket, "faturaislemturu"))
        Assert.Equal(236D, CDec(f.lblfaturatoplami.Text))
        Assert.Contains("236,00", Rapor(f.btnrapor))
    End Sub

    ''' <summary>Opens a list from the menu, picks the row and returns the report's text and the designer's.</summary>
    Private Shared Function Liste(item As Func(Of cylevia.onmuhasebe, ToolStripMenuItem), form As Func(Of Form), grid As String, column As String, id As Integer) As String()
        ' Each call logs in again, and CloseAll at the end leaves no form open for the next call.
        Dim main = Login()
        Modal(Sub() item(main).PerformClick())
        Dim f = form()
        ' Controls are looked up by name as non-public instance properties, so one helper serves
        ' every list form without knowing its type.
        Dim field = Function(n As String) f.GetType().GetProperty(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
        Pick(CType(field(grid), DataGridView), column, id)
        Dim result = {Rapor(CType(field("btnrapor"), Button)), Tasarla(CType(field("btntasarla"), Button))}
        CloseAll()
        Return result
    End Function

    <Fact>
    Public Sub EveryListPrintsItsSelectedDocument()
        Dim d = Seed()
        Dim r = Liste(Function(m) m.AlışFaturasıToolStripMenuItem, Function() Forms.frmlstfaturaliste, "dgv_tbl_faturaliste", "fatura_id", d("satis"))
        Assert.Contains("Açıklama: satış", r(0))
        Assert.Contains("Raporlu Vida", r(0))
        Assert.Contains("Genel Toplam  :          88,50", r(0))
        ' Placeholders such as "[Table.vergino]" are expected in the designer text, the opposite
        ' of the preview check in Rapor.
        Assert.Contains("[Table.vergino]", r(1))
        r = Liste(Function(m) m.İadeListesiToolStripMenuItem, Function() Forms.frmlstiade, "dgv_tbl_faturaliste", "iade_id", d("iade"))
        Assert.Contains("Açıklama: iade", r(0))
        Assert.Contains("Depo             : Merkez Depo", r(0))
        r = Liste(Function(m) m.İadeListesiToolStripMenuItem, Function() Forms.frmlstiade, "dgv_tbl_faturaliste", "iade_id", d("alistaniade"))
        Assert.Contains("Depo             : Merkez Depo", r(0))
        r = Liste(Function(m) m.İrsaliyeListesiToolStripMenuItem, Function() Forms.frmlstirsaliye, "dgv_tbl_stokfisliste", "irsaliye_id", d("irsaliye"))
        Assert.Contains("Giriş İrsaliyesi", r(0))
        Assert.Contains("Depo             : Merkez Depo", r(0))
        Assert.Contains("Table (1 satır)", r(1))
        r = Liste(Function(m) m.SiparişListesiToolStripMenuItem, Function() Forms.frmlstsiparisliste, "dgv_tbl_faturaliste", "siparisbaslik_id", d("siparis"))
        Assert.Contains("Açıklama: sipariş", r(0))
        Assert.Contains("70,80", r(0))
        r = Liste(Function(m) m.TeklifListesiToolStripMenuItem, Function() Forms.frmlstteklif, "dgv_tbl_faturaliste", "teklifbaslik_id", d("teklif"))
        Assert.Contains("Açıklama: teklif", r(0))
        Assert.Contains("106,20", r(0))
        r = Liste(Function(m) m.ToolStripMenuItem19, Function() Forms.frmlststokfisleri, "dgv_tbl_stokfisliste", "fis_id", d("fis"))
        Assert.Contains("STOK GİRİŞ FİŞİ", r(0))
        Assert.Contains("Rapor Bölümü", r(0))
        r = Liste(Function(m) m.ToolStripMenuItem19, Function() Forms.frmlststokfisleri, "dgv_tbl_stokfisliste", "fis_id", d("cikisfis"))
        Assert.Contains("Açıklama: çıkış fişi", r(0))
        Assert.Contains("Stok Çıkışı", r(0))
        r = Liste(Function(m) m.DepolarArasıAktarımFişiToolStripMenuItem, Function() Forms.frmlstdepofisliste, "dgv_tbl_stokfisliste", "fis_id", d("transfer"))
        Assert.Contains("Açıklama: transfer", r(0))
        r = Liste(Function(m) m.cariislemmenualt, Function() Forms.frmlstcariislem, "dgv_tbl_cariislem", "carihareket_id", d("borc"))
        Assert.Contains("Açıklama        : cari borç", r(0))
        Assert.Contains("Cari Borç", r(0))
        r = Liste(Function(m) m.ToolStripMenuItem16, Function() Forms.frmlstcariislemtaksit, "dgv_tbl_cariislem", "carihareket_id", d("senet"))
        Assert.Contains("Senet Çıkışı", r(0))
        r = Liste(Function(m) m.kasaislem, Function() Forms.frmlstkasaislemleri, "dgv_tbl_kasaislem", "kasahareket_id", d("tahsilat"))
        Assert.Contains("Kasa            : Rapor Kasası", r(0))
        Assert.Contains("100,00", r(0))
        r = Liste(Function(m) m.BankaİşlemleriToolStripMenuItem, Function() Forms.frmlstbankahesapislemleri, "dgv_tbl_bankaislem", "bankahareket_id", d("havale"))
        Assert.Contains("Gönderen Banka  : Rapor Bankası", r(0))
        Assert.Contains("50,00", r(0))
        r = Liste(Function(m) m.StokKayıtToolStripMenuItem, Function() Forms.frmtblmalzemekayit, "dgv_tbl_malzeme", "stok_id", d("stok"))
        ' The barcode print is expected to show the seeded barcode wrapped in asterisks.
        Assert.Contains("*8690001*", r(0))
        Assert.Contains("[Table.barkod]", r(1))
    End Sub

    <Fact>
    Public Sub SenetFormsPrintTheirInstalments()
        Dim d = Seed()
        Login().ToolStripMenuItem16.PerformClick()
        Pick(Forms.frmlstcariislemtaksit.dgv_tbl_cariislem, "carihareket_id", d("senet"))
        ' The edit button opens the note's own form, whose print lists the instalment rows from
        ' the detail table.
        Forms.frmlstcariislemtaksit.btnduzelt.PerformClick()
        Dim text = Rapor(Forms.frmhrksenetcikis.btnrapor)
        Assert.Contains("2. taksit", text)
        Assert.Contains("14.05.2024", text)
        Assert.Contains("Raporcu Ticaret", text)
        Assert.Contains("Table (2 satır)", Tasarla(Forms.frmhrksenetcikis.btntasarla))

        ' Everything is closed before opening the list again, so the second pick starts from a
        ' freshly loaded list.
        CloseAll()
        Login().ToolStripMenuItem16.PerformClick()
        Pick(Forms.frmlstcariislemtaksit.dgv_tbl_cariislem, "carihareket_id", d("senetgiris"))
        Forms.frmlstcariislemtaksit.btnduzelt.PerformClick()
        text = Rapor(Forms.frmhrksenetgirisi.btnrapor)
        Assert.Contains("tek taksit", text)
        Assert.Contains("15.06.2024", text)
        ' The received note was seeded with a single instalment, hence one row here against two
        ' for the issued note.
        Assert.Contains("Table (1 satır)", Tasarla(Forms.frmhrksenetgirisi.btntasarla))
    End Sub
End Class
