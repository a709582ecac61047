''' <summary>
''' Loads and saves database rows through WinForms controls, using each control's name as the
''' binding: a name such as txt_nva_adi gives a control kind (txt, ddl, msk, pic), a type code (int,
''' flt, mny, nva, dat) and the column name. combo_doldur fills a ComboBox from a lookup table
''' picked by a combotip value. aktar reads one row of a table into a container's child controls.
''' komut_calistir does the reverse: it walks the same child controls to build and run a
''' parameterized select, insert, update or delete, or to clear the controls. Both aktar and
''' komut_calistir take the table name from the container's own name after its first four
''' characters, and every call opens its own connection from vtb.
''' </summary>
Public Class operator1

    Dim sonuc As String = ""
    ''' <summary>
    ''' Shared field that aktar and komut_calistir both use as their For Each loop variable over the
    ''' container's controls. It is not a per-call local.
    ''' </summary>
    Dim con As Control
    Dim dizi As New ArrayList
    Dim i As Integer
    Dim sorgu As String
    ''' <summary>
    ''' Source of connections: each method asks it for a new connection per command instead of
    ''' keeping one open.
    ''' </summary>
    Dim vtb As New veritabani
    Dim str As String = "'%'"

    Dim stokacilis = "Stok Açılış"
    Dim stokgiris = "Stok Girişi"
    Dim stokcikis = "Stok Çıkışı"
    Dim depotransfer = "Depo Transfer"

    ''' <summary>
    ''' Binds DDL to a lookup table chosen by Tip, showing the text column, storing the id column as
    ''' ValueMember, and then selecting the item whose id equals SecID. UstID is used only by the
    ''' stokaltgrubu case. Tip values with no Case here (taksit, odemedurumu, UserAuthority) run no
    ''' query and leave DDL unchanged.
    ''' </summary>
    Public Sub combo_doldur(ByVal DDL As ComboBox, ByVal Tip As combotip, ByVal SecID As Integer, ByVal UstID As Integer)
        Dim cmd As New SqlClient.SqlCommand
        ' The connection is never opened here because SqlDataAdapter.Fill opens a closed
        ' connection and closes it again when it finishes.
        cmd.Connection = vtb.CreateConnection()

        Select Case Tip

            Case combotip.bolum

                ' Every case follows the same steps: set the query, fill a DataSet, bind its first
                ' table, name the display and value columns, then set SelectedValue. SelectedValue
                ' must come after DataSource and ValueMember, because it is matched against the
                ' bound id column.
                cmd.CommandText = "select bolum_id,bolum from sbt_bolum"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "bolum"
                DDL.ValueMember = "bolum_id"
                DDL.SelectedValue = SecID

            Case combotip.hareket

                cmd.CommandText = "select hareket_id,hareket from sbt_hareket"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "hareket"
                DDL.ValueMember = "hareket_id"
                DDL.SelectedValue = SecID

            Case combotip.CashAccount

                cmd.CommandText = "select * from sbt_kasa"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "kasaadi"
                DDL.ValueMember = "kasa_id"
                DDL.SelectedValue = SecID

            Case combotip.Warehouse

                cmd.CommandText = "select * from sbt_depo"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "depoadi"
                DDL.ValueMember = "depo_id"
                DDL.SelectedValue = SecID

            Case combotip.carigrubu

                cmd.CommandText = "select carigrubu_id, carigrubu from sbt_carigrubu"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "carigrubu"
                DDL.ValueMember = "carigrubu_id"
                DDL.SelectedValue = SecID

            Case combotip.stokgrubu
                ' Only rows with ust_id = 0 are loaded, which are the top-level groups of the
                ' sbt_stokgrubu hierarchy.
                cmd.CommandText = "select stokgrubu_id,stokgrubu from sbt_stokgrubu where ust_id=0"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "stokgrubu"
                DDL.ValueMember = "stokgrubu_id"
                DDL.SelectedValue = SecID

            Case combotip.stokaltgrubutum
                ' The complement of the stokgrubu case: every row that has a non-zero ust_id,
                ' whatever its parent.
                cmd.CommandText = "select stokgrubu_id,stokgrubu from sbt_stokgrubu where ust_id<>0"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "stokgrubu"
                DDL.ValueMember = "stokgrubu_id"
                DDL.SelectedValue = SecID

            Case combotip.birim

                cmd.CommandText = "select birim_id,birim from sbt_birim"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "birim"
                DDL.ValueMember = "birim_id"
                DDL.SelectedValue = SecID

            Case combotip.kasaislemturu

                cmd.CommandText = "select kasaislemturu_id, kasaislemturu from sbt_kasaislemturu"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "kasaislemturu"
                DDL.ValueMember = "kasaislemturu_id"
                DDL.SelectedValue = SecID

            Case combotip.fisislemturu

                cmd.CommandText = "select fisislemturu_id, fisislemturu from sbt_fisislemturu"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "fisislemturu"
                DDL.ValueMember = "fisislemturu_id"
                DDL.SelectedValue = SecID

            Case combotip.faturaislemturu

                cmd.CommandText = "select faturaislemturu_id,faturaislemturu from sbt_faturaislemturu"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "faturaislemturu"
                DDL.ValueMember = "faturaislemturu_id"
                DDL.SelectedValue = SecID

            Case combotip.WaybillTransactionType

                cmd.CommandText = "select irsaliyeislemturu_id,irsaliyeislemturu from sbt_irsaliyeislemturu"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "irsaliyeislemturu"
                DDL.ValueMember = "irsaliyeislemturu_id"
                DDL.SelectedValue = SecID

            Case combotip.odeme

                cmd.CommandText = "select odeme_id,odeme from sbt_odeme"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "odeme"
                DDL.ValueMember = "odeme_id"
                DDL.SelectedValue = SecID

            Case combotip.banka

                cmd.CommandText = "select banka_id,banka from sbt_banka"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "banka"
                DDL.ValueMember = "banka_id"
                DDL.SelectedValue = SecID


            Case combotip.bankaislemturu

                cmd.CommandText = "select bankaislemturu_id, bankaislemturu from sbt_bankaislemturu"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "bankaislemturu"
                DDL.ValueMember = "bankaislemturu_id"
                DDL.SelectedValue = SecID

            Case combotip.odemeturu

                cmd.CommandText = "select odemeturu_id,odemeturu from sbt_odemeturu"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "odemeturu"
                DDL.ValueMember = "odemeturu_id"
                DDL.SelectedValue = SecID

            Case combotip.VatInclusiveExclusive

                cmd.CommandText = "select kdvdahilharic_id,kdvdahilharic from sbt_kdvdahilharic"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "kdvdahilharic"
                DDL.ValueMember = "kdvdahilharic_id"
                DDL.SelectedValue = SecID

            Case combotip.cariislemturu

                cmd.CommandText = "select cariislemturu_id, cariislemturu from sbt_cariislemturu"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "cariislemturu"
                DDL.ValueMember = "cariislemturu_id"
                DDL.SelectedValue = SecID


            Case combotip.siparisislemturu

                cmd.CommandText = "select siparisislemturu_id, siparisislemturu from sbt_siparisislemturu"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "siparisislemturu"
                DDL.ValueMember = "siparisislemturu_id"
                DDL.SelectedValue = SecID

            Case combotip.iadeislemturu

                cmd.CommandText = "select iadeislemturu_id,iadeislemturu from sbt_iadeislemturu"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "iadeislemturu"
                DDL.ValueMember = "iadeislemturu_id"
                DDL.SelectedValue = SecID

            Case combotip.Authority

                cmd.CommandText = "select yetki_id,yetki from sbt_yetki"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "yetki"
                DDL.ValueMember = "yetki_id"
                DDL.SelectedValue = SecID

            Case combotip.Province


                cmd.CommandText = "select il_id,il from sbt_il"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "il"
                DDL.ValueMember = "il_id"
                DDL.SelectedValue = SecID

            Case combotip.teklifislemturu

                cmd.CommandText = "select teklifislemturu_id, teklifislemturu from sbt_teklifislemturu"
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "teklifislemturu"
                DDL.ValueMember = "teklifislemturu_id"
                DDL.SelectedValue = SecID


            Case combotip.stokaltgrubu

                ' Only rows whose ust_id equals UstID are loaded. For example, UstID = 3 lists the
                ' children of group 3, so a caller can chain this to the selection made in a
                ' stokgrubu combo.
                cmd.CommandText = "select stokgrubu_id, stokgrubu from sbt_stokgrubu where ust_id =" & UstID
                Dim dst As New DataSet
                Dim adp As New SqlClient.SqlDataAdapter(cmd)
                adp.Fill(dst)
                DDL.DataSource = dst.Tables(0)
                DDL.DisplayMember = "stokgrubu"
                DDL.ValueMember = "stokgrubu_id"
                DDL.SelectedValue = SecID

        End Select

    End Sub

    ''' <summary>
    ''' Selects the lookup table for combo_doldur. The numbers are fixed explicitly, so callers that
    ''' store or pass them as integers keep working if members are reordered.
    ''' </summary>
    Public Enum combotip
        bolum = 1
        hareket = 2
        CashAccount = 3
        Warehouse = 4
        carigrubu = 5
        stokgrubu = 6
        birim = 7
        kasaislemturu = 8
        fisislemturu = 9
        faturaislemturu = 10
        odeme = 11
        banka = 12
        bankaislemturu = 13
        odemeturu = 14
        VatInclusiveExclusive = 15
        WaybillTransactionType = 16
        cariislemturu = 17
        siparisislemturu = 18
        iadeislemturu = 19
        Authority = 20
        taksit = 21
        odemedurumu = 22
        Province = 23
        teklifislemturu = 24
        stokaltgrubu = 25
        stokaltgrubutum = 26
        UserAuthority = 27
    End Enum


    ''' <summary>
    ''' Copies the row where IDAlaniAdi = IDDegeri into the txt and ddl children of Pnl, matching
    ''' each control to a column through its name. Any control whose first name part is not txt, ddl
    ''' or pic is skipped.
    ''' </summary>
    Public Sub aktar(ByVal IDAlaniAdi As String, ByVal IDDegeri As Integer, ByVal Pnl As Control)

        ' The table name is the container name without its first four characters; for example, a
        ' panel named pnl_cari reads table cari. The name must therefore be longer than four
        ' characters.
        Dim PnlAdi As String = Pnl.Name.Substring(4)

        Dim cmd As New SqlClient.SqlCommand
        cmd.Connection = vtb.CreateConnection()
        Dim sorgu As String
        Dim ayrik() As String
        Dim control_adi As String
        Dim text_alani As String
        cmd.CommandText = "select * from " & PnlAdi & " where " & IDAlaniAdi & "=" & IDDegeri
        Dim dt As New DataTable
        Dim adp As New SqlClient.SqlDataAdapter(cmd)
        adp.Fill(dt)
        ' The shared field con and the shared field i are used as loop variables here.
        For Each con In Pnl.Controls
            If Not con.Name Is Nothing Then

                ' Name parts after the second are joined back with "_" to form the column name.
                ' For example, txt_nva_firma_adi splits into {txt, nva, firma, adi}, builds
                ' "_firma_adi", and the Substring(1) below yields firma_adi. A name with fewer
                ' than three parts does not give a column name.
                ayrik = con.Name.Split("_")
                If ayrik(0) = "txt" Or ayrik(0) = "ddl" Or ayrik(0) = "pic" Then
                    text_alani = ""
                    For i = 2 To ayrik.Length - 1
                        text_alani = text_alani & "_" & ayrik(i)
                    Next
                    text_alani = text_alani.Substring(1)

                    ' Reads from the first row only, so the id must match an existing record. The
                    ' column value is converted to a String before any control-specific handling.
                    control_adi = dt.Rows(0)(text_alani)

                    If ayrik(0) = "txt" Then

                        Dim txt As TextBox = con

                        If ayrik(1) = "dat" Then
                            ' A date at or before 01.01.1900 is shown as an empty box, so
                            ' placeholder or default dates stored in the column do not appear to
                            ' the user. Later dates are shown without their time part.
                            If CDate(control_adi) > CDate("01.01.1900") Then
                                txt.Text = CDate(control_adi).Date
                            Else
                                txt.Text = ""
                            End If
                        Else
                            txt.Text = control_adi
                        End If

                    ElseIf ayrik(0) = "ddl" Then

                        Dim ddl As ComboBox = con
                        ' An empty combo is left alone. A value of zero or less, or a non-numeric
                        ' value, selects index 0. Otherwise every item is scanned, so if several
                        ' items carry the same value, the last one wins.
                        If ddl.Items.Count > 0 Then
                            Dim sayac As Integer = -1
                            If Val(control_adi) > 0 Then
                                For Each item In ddl.Items
                                    sayac = sayac + 1
                                    ' Items bound through DataSource are DataRowView, so their
                                    ' value is read from the ValueMember column. Any other item is
                                    ' read through a late-bound Value member. Both sides go
                                    ' through Val, so "5" and 5.0 compare equal.
                                    If Val(If(TypeOf item Is DataRowView, DirectCast(item, DataRowView)(ddl.ValueMember), item.Value)) = Val(control_adi) Then
                                        ddl.SelectedIndex = sayac
                                    End If
                                Next
                            Else
                                ddl.SelectedIndex = 0
                            End If
                        End If
                    End If
                End If

            End If
        Next


    End Sub

    ''' <summary>
    ''' Builds the column list and LEFT OUTER JOIN clauses for querying TabloAdi, using the rows in
    ''' ils_iliski whose tablo_a is that table. It returns a two-item ArrayList: item 0 is the
    ''' select list and item 1 is the join text.
    ''' </summary>
    Private Function iliski_dizisi(ByVal Cmd As SqlClient.SqlCommand, ByVal TabloAdi As String) As ArrayList
        Dim sonuc As New ArrayList
        Dim alanlar As String = ""
        Dim iliskili_tablolar As String = ""
        ' The counter is incremented before Chr, so the first related table is aliased "b", the
        ' next "c" and so on. Alias "a" stays reserved for the main table, as komut_calistir
        ' expects.
        Dim sayac As Integer = 97
        Dim ekle As String
        Cmd.CommandText = "select * from ils_iliski where tablo_a = @tablo_a"
        Cmd.Parameters.Add("@tablo_a", SqlDbType.NVarChar).Value = TabloAdi
        Dim dt As New DataTable
        Dim adp As New SqlClient.SqlDataAdapter(Cmd)
        adp.Fill(dt)
        ' Cmd is shared with komut_calistir, which goes on to add its own parameters. Clearing
        ' @tablo_a here keeps it out of the final query.
        Cmd.Parameters.Clear()
        For Each row As DataRow In dt.Rows
            sayac += 1
            ekle = Chr(sayac)
            ' Two relation rows, for example, give ",b.x,c.y" and "left outer join t1 b on
            ' a.k1=b.k1 left outer join t2 c on a.k2=c.k2 ". The trailing space lets the caller
            ' append a where clause directly.
            alanlar = alanlar & "," & ekle & "." & row("text_alani").ToString
            iliskili_tablolar = iliskili_tablolar & "left outer join " & row("tablo_b").ToString & " " & ekle & " on a." & row("id_alani_a").ToString &
                "=" & ekle & "." & row("id_alani_b").ToString & " "
        Next

        ' a.* is placed first, so every main-table column comes before the joined display columns.
        alanlar = "a.*" & alanlar
        sonuc.Add(alanlar)
        sonuc.Add(iliskili_tablolar)
        Return sonuc
    End Function

    ''' <summary>
    ''' Runs one action, chosen by Islem, against the table named by Pnl, using the controls in Pnl
    ''' as fields. The action is "sorgula" (select with filters), "ekle" (insert), "guncelle"
    ''' (update by IDAlaniAdi = IDDegeri), "sil" (delete by id) or "temizle" (reset controls). tarih
    ''' and tarih2 are the upper bounds for the tarih and tarih2 columns in a select. The returned
    ''' table holds either the selected rows, one row in a "sonuc" column with the affected-row
    ''' count, or one row in a "hata" column if any exception was caught.
    ''' </summary>
    Public Function komut_calistir(ByVal Islem As String, ByVal IDDegeri As Integer, ByVal IDAlaniAdi As String, ByVal tarih As String, ByVal tarih2 As String, ByVal Pnl As Control) As DataTable
        Dim sonuc_tablosu As New DataTable
        Try
            Dim Cmd As New SqlClient.SqlCommand
            Cmd.Connection = vtb.CreateConnection()
            Dim ayrik() As String
            Dim sorgu(9) As String
            Dim parametre_adi, parametre_degeri, text_alani As String
            Dim txt As TextBox
            Dim msk As MaskedTextBox
            Dim ddl As ComboBox
            Dim e As Boolean
            ' The table name comes from Pnl the same way as in aktar: the container name minus its
            ' first four characters.
            Dim PnlAdi As String = Pnl.Name.Substring(4)
            Dim sayac As Integer
            Dim iliskilendirmeler As New ArrayList
            ' Joins are built only for selects. Other actions get two empty strings, so the
            ' indexes used below always exist.
            If Islem = "sorgula" Then
                iliskilendirmeler = iliski_dizisi(Cmd, PnlAdi)
            Else
                iliskilendirmeler.Add("")
                iliskilendirmeler.Add("")
            End If

            parametre_degeri = "0"

            sorgu(0) = ""
            ' Slots 1 to 4 hold the statement heads, 5 collects where conditions, 6 collects
            ' column names or set pairs, and 7 collects value parameters. Slot 0 receives the
            ' final text. set dateformat dmy makes SQL Server read the NVarChar date bounds as
            ' day-month-year.
            sorgu(1) = "set dateformat dmy select " & iliskilendirmeler(0).ToString & " from " & PnlAdi & " a " & iliskilendirmeler(1).ToString
            sorgu(2) = "insert into " & PnlAdi & " "
            sorgu(3) = "update " & PnlAdi & " set "
            sorgu(4) = "delete from " & PnlAdi & " "
            sorgu(5) = ""
            sorgu(6) = "" 'alanlar + buna virgül atacağım
            sorgu(7) = ""
            sorgu(8) = ""
            sorgu(9) = ""


            ' A delete needs only the id, so the control scan is skipped entirely.
            If Islem <> "sil" Then
                For Each con In Pnl.Controls
                    If Not con.Name Is Nothing Then

                        ayrik = con.Name.Split("_")
                        ' pic controls, which aktar fills, take no part here. Only txt, ddl and
                        ' msk controls become fields.
                        If ayrik(0) = "txt" Or ayrik(0) = "ddl" Or ayrik(0) = "msk" Then



                            ' The column name is rebuilt from the name parts exactly as in aktar,
                            ' so one control maps to the same column in both directions.
                            text_alani = ""
                            For sayac = 2 To ayrik.Length - 1
                                text_alani = text_alani & "_" & ayrik(sayac)
                            Next
                            text_alani = text_alani.Substring(1)

                            ' e marks whether the control holds a value. It is only checked by the
                            ' select branch, where an empty control adds no filter. Insert and
                            ' update write every control.
                            e = True
                            Select Case ayrik(0)
                                Case "txt"
                                    txt = con
                                    parametre_degeri = ""
                                    If Islem = "temizle" Then
                                        txt.Text = ""
                                    Else
                                        parametre_degeri = txt.Text
                                        ' An empty text box counts as no filter. For a dat field,
                                        ' any text that is not a date is replaced by the
                                        ' empty-mask text "  .  .", which CDate cannot parse.
                                        If parametre_degeri = "" Then
                                            e = False
                                        End If

                                        If ayrik(1) = "dat" Then
                                            If Not IsDate(parametre_degeri) Then
                                                parametre_degeri = "  .  ."
                                            End If
                                        End If
                                    End If

                                Case "msk"
                                    msk = con
                                    parametre_degeri = "  .  ."
                                    If Islem = "temizle" Then
                                        msk.Text = "  .  ."
                                    Else
                                        parametre_degeri = msk.Text
                                        ' "  .  ." is the text of an empty date mask, so it means
                                        ' nothing was entered.
                                        If parametre_degeri = "  .  ." Then
                                            e = False
                                        End If

                                        If ayrik(1) = "dat" Then
                                            If Not IsDate(parametre_degeri) Then
                                                parametre_degeri = "  .  ."
                                            End If
                                        End If
                                    End If

                                Case "ddl"
                                    ddl = con
                                    ' Index 0 is treated as "no selection". Only a later item
                                    ' supplies its SelectedValue, so an unselected combo, or an
                                    ' empty one, gives "0" and no filter. In clear mode, combos
                                    ' are reset to index 0.
                                    parametre_degeri = 0
                                    If ddl.Items.Count > 0 Then
                                        If Islem = "temizle" Then
                                            ddl.SelectedIndex = 0
                                        Else
                                            If ddl.SelectedIndex > 0 Then
                                                parametre_degeri = ddl.SelectedValue
                                            Else
                                                e = False
                                            End If
                                        End If
                                    Else
                                        e = False
                                    End If
                            End Select
                            ' Parameter names are "@" plus the column name. For example, column
                            ' firma_adi becomes @firma_adi.
                            parametre_adi = "@" & text_alani

                            Select Case Islem
                                Case "sorgula"
                                    If e = True Then
                                        ' The tarih and tarih2 columns are filtered by range: the
                                        ' control value is the start and the matching argument is
                                        ' the end, as in a.tarih between @tarih and @tarih_bitis.
                                        ' Every other column uses like.
                                        If text_alani = "tarih" Then
                                            sorgu(5) = sorgu(5) & " and a." & text_alani & " between " & parametre_adi & " and " & parametre_adi & "_bitis"
                                            Cmd.Parameters.Add(parametre_adi & "_bitis", SqlDbType.NVarChar).Value = tarih.ToString
                                        ElseIf text_alani = "tarih2" Then
                                            sorgu(5) = sorgu(5) & " and a." & text_alani & " between " & parametre_adi & " and " & parametre_adi & "_bitis"
                                            Cmd.Parameters.Add(parametre_adi & "_bitis", SqlDbType.NVarChar).Value = tarih2.ToString
                                        Else
                                            sorgu(5) = sorgu(5) & " and a." & text_alani & " like " & parametre_adi
                                        End If
                                        Select Case ayrik(1)
                                            Case "int"
                                                Cmd.Parameters.Add(parametre_adi, SqlDbType.Int).Value = Val(parametre_degeri)
                                            Case "flt"
                                                Cmd.Parameters.Add(parametre_adi, SqlDbType.Float).Value = Val(parametre_degeri)
                                            Case "mny"
                                                Cmd.Parameters.Add(parametre_adi, SqlDbType.Money).Value = Val(parametre_degeri)
                                            Case "nva"
                                                ' The appended % turns the text filter into a prefix
                                                ' match; for example, "Ak" matches every value that
                                                ' starts with Ak.
                                                Cmd.Parameters.Add(parametre_adi, SqlDbType.NVarChar).Value = parametre_degeri & "%"
                                            Case "dat"
                                                Cmd.Parameters.Add(parametre_adi, SqlDbType.Date).Value = CDate(parametre_degeri)
                                        End Select
                                    End If

                                Case "ekle"
                                    ' Columns and parameters are built as two parallel comma-led
                                    ' lists, so their order always matches. The leading commas are
                                    ' removed after the loop.
                                    sorgu(6) = sorgu(6) & "," & text_alani
                                    sorgu(7) = sorgu(7) & "," & parametre_adi
                                    Select Case ayrik(1)
                                        Case "int"
                                            Cmd.Parameters.Add(parametre_adi, SqlDbType.Int).Value = Val(parametre_degeri)
                                        Case "flt"
                                            Cmd.Parameters.Add(parametre_adi, SqlDbType.Float).Value = Val(parametre_degeri)
                                        Case "mny"
                                            Cmd.Parameters.Add(parametre_adi, SqlDbType.Money).Value = Val(parametre_degeri)
                                        Case "nva"
                                            Cmd.Parameters.Add(parametre_adi, SqlDbType.NVarChar).Value = parametre_degeri
                                        Case "dat"
                                            Cmd.Parameters.Add(parametre_adi, SqlDbType.Date).Value = CDate(parametre_degeri)
                                    End Select
                                Case "guncelle"

                                    ' Each field adds ",column=@column". The leading comma is
                                    ' removed once the loop ends.
                                    sorgu(6) = sorgu(6) & "," & text_alani & "=" & parametre_adi
                                    Select Case ayrik(1)
                                        Case "int"
                                            Cmd.Parameters.Add(parametre_adi, SqlDbType.Int).Value = Val(parametre_degeri)
                                        Case "flt"
                                            Cmd.Parameters.Add(parametre_adi, SqlDbType.Float).Value = Val(parametre_degeri)
                                        Case "mny"
                                            Cmd.Parameters.Add(parametre_adi, SqlDbType.Money).Value = Val(parametre_degeri)
                                        Case "nva"
                                            Cmd.Parameters.Add(parametre_adi, SqlDbType.NVarChar).Value = parametre_degeri
                                        Case "dat"
                                            Cmd.Parameters.Add(parametre_adi, SqlDbType.Date).Value = CDate(parametre_degeri)
                                    End Select
                            End Select
                        End If
                    End If
                Next
                Select Case Islem
                    Case "sorgula"
                        If sorgu(5) <> "" Then
                            ' Substring(5) removes the first " and " (five characters). For
                            ' example, " and a.ad like @ad and a.kod like @kod" becomes "where
                            ' a.ad like @ad and a.kod like @kod". With no filters, every row is
                            ' returned.
                            sorgu(5) = "where " & sorgu(5).Substring(5)
                        End If

                        sorgu(0) = sorgu(1) & sorgu(5)
                    Case "ekle"
                        ' With fields ad and kod this gives "insert into tbl (ad,kod) values
                        ' (@ad,@kod)". At least one field control is needed, or Substring(1) fails
                        ' on the empty list and the Catch returns the error.
                        sorgu(6) = "(" & sorgu(6).Substring(1) & ") values "
                        sorgu(7) = "(" & sorgu(7).Substring(1) & ")"
                        sorgu(0) = sorgu(2) & sorgu(6) & sorgu(7)
                    Case "guncelle"
                        sorgu(6) = sorgu(6).Substring(1)
                        ' For example: "update tbl set ad=@ad,kod=@kod where tbl_id=5". In
                        ' "temizle" mode no case matches, so sorgu(0) stays empty.
                        sorgu(0) = sorgu(3) & sorgu(6) & " where " & IDAlaniAdi & "=" & IDDegeri
                End Select
            Else
                ' The id is written into the text, so only the single row whose IDAlaniAdi equals
                ' IDDegeri is targeted.
                sorgu(0) = sorgu(4) & " where " & IDAlaniAdi & "=" & IDDegeri
            End If
            Cmd.CommandText = sorgu(0)
            Dim sonuc As Integer
            Select Case Islem
                Case "sorgula"
                    'fill yapılacak. DataAdapter tanımlanacak
                    Dim adp1 As New SqlClient.SqlDataAdapter(Cmd)
                    ' The adapter opens and closes the connection itself, so this branch needs no
                    ' explicit Open.
                    adp1.Fill(sonuc_tablosu)
                Case "ekle"
                    'adet sonucu gönderilecek,
                    Cmd.Connection.Open()
                    Try
                        ' ExecuteNonQuery returns the number of affected rows, which is the count
                        ' reported to the caller. Finally closes the connection even when the
                        ' command throws, and the outer Catch then turns the exception into a hata
                        ' row.
                        sonuc = Cmd.ExecuteNonQuery
                    Finally
                        Cmd.Connection.Close()
                    End Try
                Case "guncelle"
                    'adet sonucu gönderilecek
                    Cmd.Connection.Open()
                    Try
                        sonuc = Cmd.ExecuteNonQuery
                    Finally
                        Cmd.Connection.Close()
                    End Try
                Case "sil"
                    'adet sonucu gönderilecek
                    Cmd.Connection.Open()
                    Try
                        sonuc = Cmd.ExecuteNonQuery
                    Finally
                        Cmd.Connection.Close()
                    End Try
            End Select
            ' Every mode except select reports through one "sonuc" row. In "temizle" mode no
            ' command runs and sonuc keeps its default, so the row holds "0".
            If Islem <> "sorgula" Then
                sonuc_tablosu.Columns.Add("sonuc", Type.GetType("System.String"))
                Dim rw As DataRow
                rw = sonuc_tablosu.NewRow()
                rw("sonuc") = sonuc
                sonuc_tablosu.Rows.Add(rw)
            End If
        Catch ex As Exception
            ' Callers tell failure apart from success by the column name: "hata" rather than
            ' "sonuc" or the table's own columns. The message text follows "hata!" and a line
            ' break.
            sonuc_tablosu.Columns.Add("hata", Type.GetType("System.String"))
            Dim rw As DataRow
            rw = sonuc_tablosu.NewRow()
            rw("hata") = "hata!" & vbNewLine & ex.Message
            sonuc_tablosu.Rows.Add(rw)

        End Try
        Return sonuc_tablosu
    End Function

End Class
