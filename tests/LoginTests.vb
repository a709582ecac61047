''' <summary>
''' Drives the login screen and the user screen through their controls, then checks form state and
''' the tbl_kullanici rows. The first two tests sign in as the administrator, or try to sign in with
''' a wrong password, and check which form is visible afterwards. The third test takes one user
''' through several steps: it creates the user, searches for it and updates it, then has that user
''' sign in alone, and finally deletes it. CloseAll runs between these steps so that every login
''' starts from closed forms.
''' </summary>
Public Class LoginTests
    Inherits FormTest

    <Fact>
    Public Sub TheAdministratorLogsInAndSeesTheUserMenu()
        Dim main = Login()
        Assert.True(main.Visible)
        ' Available is checked rather than Visible, because a ToolStripItem's Visible is also
        ' false while its parent drop-down is not shown, whereas Available reports the item's own
        ' setting.
        Assert.True(main.KullanıcıToolStripMenuItem.Available)
        ' An empty lbluyari here means the successful login left no warning behind.
        Assert.Equal("", Forms.frmtblgiris.lbluyari.Text)
    End Sub

    <Fact>
    Public Sub AWrongPasswordIsRefused()
        Forms.frmtblgiris.Show()
        Forms.frmtblgiris.txt_nva_kod.Text = "admin"
        Forms.frmtblgiris.txt_nva_sifre.Text = "yanlis"
        Forms.frmtblgiris.btngiris.PerformClick()
        Assert.Equal("Bilgileri kontrol ediniz!", Forms.frmtblgiris.lbluyari.Text)
        ' The warning text alone is not enough. The main form must also stay hidden for the
        ' refusal to count.
        Assert.False(Forms.onmuhasebe.Visible)
    End Sub

    <Fact>
    Public Sub UsersAreAddedUpdatedSearchedAndDeletedAndANewUserLogsInWithoutTheUserMenu()
        Login().KullanıcıToolStripMenuItem.PerformClick()
        Dim f = Forms.frmtblkullanici
        f.txt_nva_kod.Text = "ayse"
        f.txt_nva_ad.Text = "Ayşe"
        f.txt_nva_soyad.Text = "Yılmaz"
        f.txt_nva_sifre.Text = "1234"
        ' The yetki value 2 chosen here is read back after the grid click below, which shows it
        ' was both stored and reloaded.
        f.ddl_int_yetki_id.SelectedValue = 2
        f.btnkaydet.PerformClick()
        Assert.Equal("", f.lbluyari.Text)
        Assert.Equal("Ayşe", Scalar("select ad from tbl_kullanici where kod='ayse'"))

        f.txtara.Text = "ay"
        ' Only the search text is set and no button is pressed, so the grid refilters as txtara
        ' changes.
        Assert.Equal("ayse", f.dgv_tbl_carikart.Rows(0).Cells("kod").Value)
        ClickCell(f.dgv_tbl_carikart, 0, "kod")
        Assert.Equal("Yılmaz", f.txt_nva_soyad.Text)
        Assert.Equal(2, f.ddl_int_yetki_id.SelectedValue)
        ' A search after the click does not move the update to another user.
        f.txtara.Text = ""
        f.txt_nva_soyad.Text = "Demir"
        f.btnguncelle.PerformClick()
        Assert.Equal("Demir", Scalar("select soyad from tbl_kullanici where kod='ayse'"))
        ' A single row for kod 'ayse' shows that btnguncelle changed the existing user rather than
        ' inserting a second one.
        Assert.Equal(1, Query("select * from tbl_kullanici where kod='ayse'").Rows.Count)

        CloseAll()
        Forms.frmtblgiris.Show()
        Forms.frmtblgiris.txt_nva_kod.Text = "ayse"
        Forms.frmtblgiris.txt_nva_sifre.Text = "1234"
        Forms.frmtblgiris.btngiris.PerformClick()
        Assert.True(Forms.onmuhasebe.Visible)
        ' The new user reaches the main form but, unlike the administrator in the first test,
        ' without the user menu.
        Assert.False(Forms.onmuhasebe.KullanıcıToolStripMenuItem.Available)

        CloseAll()
        Login().KullanıcıToolStripMenuItem.PerformClick()
        f = Forms.frmtblkullanici
        f.txtara.Text = "ayse"
        ' Setting CurrentCell selects the row for btnsil without raising the cell-click handling
        ' that ClickCell triggers above.
        f.dgv_tbl_carikart.CurrentCell = f.dgv_tbl_carikart.Rows(0).Cells("kod")
        f.btnsil.PerformClick()
        Assert.Equal(0, Query("select * from tbl_kullanici where kod='ayse'").Rows.Count)
        ' Sil on an empty list does nothing.
        f.txtara.Text = "kimse"
        ' Only the absence of an exception is checked for this press.
        f.btnsil.PerformClick()
    End Sub
End Class
