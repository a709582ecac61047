<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class onmuhasebe
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(onmuhasebe))
        Me.StokİşlemleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StokKayıtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StokListeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÇıkışToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CariİşlemleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CariKartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CariListeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CariBorçToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CariAlacakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cariislemmenualt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FişToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StokAçılışFişiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepoKartıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepolarArasıAktarımFişiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepoListeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SenetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FaturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlışFaturasıToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SatışFaturasıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HızlıSatışFaturasıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlışFaturasıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SiparişToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlınanSiparişToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerilenSiparişToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SiparişListesiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TeklifToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlınanTeklifToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerilenTeklifToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TeklifListesiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.İrsaliyeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlımİrsaliyesiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SevkİrsaliyesiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.İrsaliyeListesiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.İadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlıştanİadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SatıştanİadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.İadeListesiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KasaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KasaTahsilatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KasadanÖdemeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KasalarArasıVirmanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.kasaislem = New System.Windows.Forms.ToolStripMenuItem()
        Me.kasahareket = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankaKartıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankaİşlemleriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankadanTahsilatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankayaÖdemeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankalarArasıTransferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankayaParaYatırmaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankadanParaÇekmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankayaTahsilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankadanÖdemeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SabitlerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KullanıcıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StokGrubuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StokAltGrubuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StokBirimiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BölümToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StokİşlemleriToolStripMenuItem
        '
        Me.StokİşlemleriToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StokKayıtToolStripMenuItem, Me.StokListeToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem15, Me.ÇıkışToolStripMenuItem})
        Me.StokİşlemleriToolStripMenuItem.Name = "StokİşlemleriToolStripMenuItem"
        resources.ApplyResources(Me.StokİşlemleriToolStripMenuItem, "StokİşlemleriToolStripMenuItem")
        '
        'StokKayıtToolStripMenuItem
        '
        resources.ApplyResources(Me.StokKayıtToolStripMenuItem, "StokKayıtToolStripMenuItem")
        Me.StokKayıtToolStripMenuItem.Name = "StokKayıtToolStripMenuItem"
        '
        'StokListeToolStripMenuItem
        '
        resources.ApplyResources(Me.StokListeToolStripMenuItem, "StokListeToolStripMenuItem")
        Me.StokListeToolStripMenuItem.Name = "StokListeToolStripMenuItem"
        '
        'ToolStripMenuItem2
        '
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'ToolStripMenuItem3
        '
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'ToolStripMenuItem4
        '
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'ToolStripMenuItem5
        '
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        '
        'ToolStripMenuItem6
        '
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        '
        'ToolStripMenuItem15
        '
        resources.ApplyResources(Me.ToolStripMenuItem15, "ToolStripMenuItem15")
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        '
        'ÇıkışToolStripMenuItem
        '
        resources.ApplyResources(Me.ÇıkışToolStripMenuItem, "ÇıkışToolStripMenuItem")
        Me.ÇıkışToolStripMenuItem.Name = "ÇıkışToolStripMenuItem"
        '
        'CariİşlemleriToolStripMenuItem
        '
        Me.CariİşlemleriToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CariKartToolStripMenuItem, Me.CariListeToolStripMenuItem, Me.CariBorçToolStripMenuItem, Me.CariAlacakToolStripMenuItem, Me.cariislemmenualt, Me.ToolStripMenuItem7, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11})
        Me.CariİşlemleriToolStripMenuItem.Name = "CariİşlemleriToolStripMenuItem"
        resources.ApplyResources(Me.CariİşlemleriToolStripMenuItem, "CariİşlemleriToolStripMenuItem")
        '
        'CariKartToolStripMenuItem
        '
        resources.ApplyResources(Me.CariKartToolStripMenuItem, "CariKartToolStripMenuItem")
        Me.CariKartToolStripMenuItem.Name = "CariKartToolStripMenuItem"
        '
        'CariListeToolStripMenuItem
        '
        resources.ApplyResources(Me.CariListeToolStripMenuItem, "CariListeToolStripMenuItem")
        Me.CariListeToolStripMenuItem.Name = "CariListeToolStripMenuItem"
        '
        'CariBorçToolStripMenuItem
        '
        resources.ApplyResources(Me.CariBorçToolStripMenuItem, "CariBorçToolStripMenuItem")
        Me.CariBorçToolStripMenuItem.Name = "CariBorçToolStripMenuItem"
        '
        'CariAlacakToolStripMenuItem
        '
        resources.ApplyResources(Me.CariAlacakToolStripMenuItem, "CariAlacakToolStripMenuItem")
        Me.CariAlacakToolStripMenuItem.Name = "CariAlacakToolStripMenuItem"
        '
        'cariislemmenualt
        '
        resources.ApplyResources(Me.cariislemmenualt, "cariislemmenualt")
        Me.cariislemmenualt.Name = "cariislemmenualt"
        '
        'ToolStripMenuItem7
        '
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        '
        'ToolStripMenuItem9
        '
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        '
        'ToolStripMenuItem10
        '
        resources.ApplyResources(Me.ToolStripMenuItem10, "ToolStripMenuItem10")
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        '
        'ToolStripMenuItem11
        '
        resources.ApplyResources(Me.ToolStripMenuItem11, "ToolStripMenuItem11")
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StokİşlemleriToolStripMenuItem, Me.CariİşlemleriToolStripMenuItem, Me.FişToolStripMenuItem, Me.DepoToolStripMenuItem, Me.SenetToolStripMenuItem, Me.FaturaToolStripMenuItem, Me.SiparişToolStripMenuItem, Me.TeklifToolStripMenuItem, Me.İrsaliyeToolStripMenuItem, Me.İadeToolStripMenuItem, Me.ToolStripMenuItem1, Me.BankaToolStripMenuItem, Me.SabitlerToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FişToolStripMenuItem
        '
        Me.FişToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StokAçılışFişiToolStripMenuItem, Me.ToolStripMenuItem17, Me.ToolStripMenuItem18, Me.ToolStripMenuItem19})
        Me.FişToolStripMenuItem.Name = "FişToolStripMenuItem"
        resources.ApplyResources(Me.FişToolStripMenuItem, "FişToolStripMenuItem")
        '
        'StokAçılışFişiToolStripMenuItem
        '
        resources.ApplyResources(Me.StokAçılışFişiToolStripMenuItem, "StokAçılışFişiToolStripMenuItem")
        Me.StokAçılışFişiToolStripMenuItem.Name = "StokAçılışFişiToolStripMenuItem"
        '
        'ToolStripMenuItem17
        '
        resources.ApplyResources(Me.ToolStripMenuItem17, "ToolStripMenuItem17")
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        '
        'ToolStripMenuItem18
        '
        resources.ApplyResources(Me.ToolStripMenuItem18, "ToolStripMenuItem18")
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        '
        'ToolStripMenuItem19
        '
        resources.ApplyResources(Me.ToolStripMenuItem19, "ToolStripMenuItem19")
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        '
        'DepoToolStripMenuItem
        '
        Me.DepoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DepoKartıToolStripMenuItem, Me.DepolarArasıAktarımFişiToolStripMenuItem, Me.DepoListeToolStripMenuItem})
        Me.DepoToolStripMenuItem.Name = "DepoToolStripMenuItem"
        resources.ApplyResources(Me.DepoToolStripMenuItem, "DepoToolStripMenuItem")
        '
        'DepoKartıToolStripMenuItem
        '
        resources.ApplyResources(Me.DepoKartıToolStripMenuItem, "DepoKartıToolStripMenuItem")
        Me.DepoKartıToolStripMenuItem.Name = "DepoKartıToolStripMenuItem"
        '
        'DepolarArasıAktarımFişiToolStripMenuItem
        '
        resources.ApplyResources(Me.DepolarArasıAktarımFişiToolStripMenuItem, "DepolarArasıAktarımFişiToolStripMenuItem")
        Me.DepolarArasıAktarımFişiToolStripMenuItem.Name = "DepolarArasıAktarımFişiToolStripMenuItem"
        '
        'DepoListeToolStripMenuItem
        '
        resources.ApplyResources(Me.DepoListeToolStripMenuItem, "DepoListeToolStripMenuItem")
        Me.DepoListeToolStripMenuItem.Name = "DepoListeToolStripMenuItem"
        '
        'SenetToolStripMenuItem
        '
        Me.SenetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem12, Me.ToolStripMenuItem14, Me.ToolStripMenuItem16})
        Me.SenetToolStripMenuItem.Name = "SenetToolStripMenuItem"
        resources.ApplyResources(Me.SenetToolStripMenuItem, "SenetToolStripMenuItem")
        '
        'ToolStripMenuItem12
        '
        resources.ApplyResources(Me.ToolStripMenuItem12, "ToolStripMenuItem12")
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        '
        'ToolStripMenuItem14
        '
        resources.ApplyResources(Me.ToolStripMenuItem14, "ToolStripMenuItem14")
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        '
        'ToolStripMenuItem16
        '
        resources.ApplyResources(Me.ToolStripMenuItem16, "ToolStripMenuItem16")
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        '
        'FaturaToolStripMenuItem
        '
        Me.FaturaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlışFaturasıToolStripMenuItem1, Me.SatışFaturasıToolStripMenuItem, Me.HızlıSatışFaturasıToolStripMenuItem, Me.AlışFaturasıToolStripMenuItem, Me.ToolStripMenuItem8})
        Me.FaturaToolStripMenuItem.Name = "FaturaToolStripMenuItem"
        resources.ApplyResources(Me.FaturaToolStripMenuItem, "FaturaToolStripMenuItem")
        '
        'AlışFaturasıToolStripMenuItem1
        '
        resources.ApplyResources(Me.AlışFaturasıToolStripMenuItem1, "AlışFaturasıToolStripMenuItem1")
        Me.AlışFaturasıToolStripMenuItem1.Name = "AlışFaturasıToolStripMenuItem1"
        '
        'SatışFaturasıToolStripMenuItem
        '
        resources.ApplyResources(Me.SatışFaturasıToolStripMenuItem, "SatışFaturasıToolStripMenuItem")
        Me.SatışFaturasıToolStripMenuItem.Name = "SatışFaturasıToolStripMenuItem"
        '
        'HızlıSatışFaturasıToolStripMenuItem
        '
        resources.ApplyResources(Me.HızlıSatışFaturasıToolStripMenuItem, "HızlıSatışFaturasıToolStripMenuItem")
        Me.HızlıSatışFaturasıToolStripMenuItem.Name = "HızlıSatışFaturasıToolStripMenuItem"
        '
        'AlışFaturasıToolStripMenuItem
        '
        resources.ApplyResources(Me.AlışFaturasıToolStripMenuItem, "AlışFaturasıToolStripMenuItem")
        Me.AlışFaturasıToolStripMenuItem.Name = "AlışFaturasıToolStripMenuItem"
        '
        'ToolStripMenuItem8
        '
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        '
        'SiparişToolStripMenuItem
        '
        Me.SiparişToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlınanSiparişToolStripMenuItem, Me.VerilenSiparişToolStripMenuItem, Me.SiparişListesiToolStripMenuItem})
        Me.SiparişToolStripMenuItem.Name = "SiparişToolStripMenuItem"
        resources.ApplyResources(Me.SiparişToolStripMenuItem, "SiparişToolStripMenuItem")
        '
        'AlınanSiparişToolStripMenuItem
        '
        resources.ApplyResources(Me.AlınanSiparişToolStripMenuItem, "AlınanSiparişToolStripMenuItem")
        Me.AlınanSiparişToolStripMenuItem.Name = "AlınanSiparişToolStripMenuItem"
        '
        'VerilenSiparişToolStripMenuItem
        '
        resources.ApplyResources(Me.VerilenSiparişToolStripMenuItem, "VerilenSiparişToolStripMenuItem")
        Me.VerilenSiparişToolStripMenuItem.Name = "VerilenSiparişToolStripMenuItem"
        '
        'SiparişListesiToolStripMenuItem
        '
        resources.ApplyResources(Me.SiparişListesiToolStripMenuItem, "SiparişListesiToolStripMenuItem")
        Me.SiparişListesiToolStripMenuItem.Name = "SiparişListesiToolStripMenuItem"
        '
        'TeklifToolStripMenuItem
        '
        Me.TeklifToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlınanTeklifToolStripMenuItem, Me.VerilenTeklifToolStripMenuItem, Me.TeklifListesiToolStripMenuItem})
        Me.TeklifToolStripMenuItem.Name = "TeklifToolStripMenuItem"
        resources.ApplyResources(Me.TeklifToolStripMenuItem, "TeklifToolStripMenuItem")
        '
        'AlınanTeklifToolStripMenuItem
        '
        resources.ApplyResources(Me.AlınanTeklifToolStripMenuItem, "AlınanTeklifToolStripMenuItem")
        Me.AlınanTeklifToolStripMenuItem.Name = "AlınanTeklifToolStripMenuItem"
        '
        'VerilenTeklifToolStripMenuItem
        '
        resources.ApplyResources(Me.VerilenTeklifToolStripMenuItem, "VerilenTeklifToolStripMenuItem")
        Me.VerilenTeklifToolStripMenuItem.Name = "VerilenTeklifToolStripMenuItem"
        '
        'TeklifListesiToolStripMenuItem
        '
        resources.ApplyResources(Me.TeklifListesiToolStripMenuItem, "TeklifListesiToolStripMenuItem")
        Me.TeklifListesiToolStripMenuItem.Name = "TeklifListesiToolStripMenuItem"
        '
        'İrsaliyeToolStripMenuItem
        '
        Me.İrsaliyeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlımİrsaliyesiToolStripMenuItem, Me.SevkİrsaliyesiToolStripMenuItem, Me.İrsaliyeListesiToolStripMenuItem})
        Me.İrsaliyeToolStripMenuItem.Name = "İrsaliyeToolStripMenuItem"
        resources.ApplyResources(Me.İrsaliyeToolStripMenuItem, "İrsaliyeToolStripMenuItem")
        '
        'AlımİrsaliyesiToolStripMenuItem
        '
        resources.ApplyResources(Me.AlımİrsaliyesiToolStripMenuItem, "AlımİrsaliyesiToolStripMenuItem")
        Me.AlımİrsaliyesiToolStripMenuItem.Name = "AlımİrsaliyesiToolStripMenuItem"
        '
        'SevkİrsaliyesiToolStripMenuItem
        '
        resources.ApplyResources(Me.SevkİrsaliyesiToolStripMenuItem, "SevkİrsaliyesiToolStripMenuItem")
        Me.SevkİrsaliyesiToolStripMenuItem.Name = "SevkİrsaliyesiToolStripMenuItem"
        '
        'İrsaliyeListesiToolStripMenuItem
        '
        resources.ApplyResources(Me.İrsaliyeListesiToolStripMenuItem, "İrsaliyeListesiToolStripMenuItem")
        Me.İrsaliyeListesiToolStripMenuItem.Name = "İrsaliyeListesiToolStripMenuItem"
        '
        'İadeToolStripMenuItem
        '
        Me.İadeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlıştanİadeToolStripMenuItem, Me.SatıştanİadeToolStripMenuItem, Me.İadeListesiToolStripMenuItem})
        Me.İadeToolStripMenuItem.Name = "İadeToolStripMenuItem"
        resources.ApplyResources(Me.İadeToolStripMenuItem, "İadeToolStripMenuItem")
        '
        'AlıştanİadeToolStripMenuItem
        '
        resources.ApplyResources(Me.AlıştanİadeToolStripMenuItem, "AlıştanİadeToolStripMenuItem")
        Me.AlıştanİadeToolStripMenuItem.Name = "AlıştanİadeToolStripMenuItem"
        '
        'SatıştanİadeToolStripMenuItem
        '
        resources.ApplyResources(Me.SatıştanİadeToolStripMenuItem, "SatıştanİadeToolStripMenuItem")
        Me.SatıştanİadeToolStripMenuItem.Name = "SatıştanİadeToolStripMenuItem"
        '
        'İadeListesiToolStripMenuItem
        '
        resources.ApplyResources(Me.İadeListesiToolStripMenuItem, "İadeListesiToolStripMenuItem")
        Me.İadeListesiToolStripMenuItem.Name = "İadeListesiToolStripMenuItem"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KasaToolStripMenuItem, Me.KasaTahsilatToolStripMenuItem, Me.KasadanÖdemeToolStripMenuItem, Me.KasalarArasıVirmanToolStripMenuItem, Me.kasaislem, Me.kasahareket, Me.ToolStripMenuItem13})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'KasaToolStripMenuItem
        '
        resources.ApplyResources(Me.KasaToolStripMenuItem, "KasaToolStripMenuItem")
        Me.KasaToolStripMenuItem.Name = "KasaToolStripMenuItem"
        '
        'KasaTahsilatToolStripMenuItem
        '
        resources.ApplyResources(Me.KasaTahsilatToolStripMenuItem, "KasaTahsilatToolStripMenuItem")
        Me.KasaTahsilatToolStripMenuItem.Name = "KasaTahsilatToolStripMenuItem"
        '
        'KasadanÖdemeToolStripMenuItem
        '
        resources.ApplyResources(Me.KasadanÖdemeToolStripMenuItem, "KasadanÖdemeToolStripMenuItem")
        Me.KasadanÖdemeToolStripMenuItem.Name = "KasadanÖdemeToolStripMenuItem"
        '
        'KasalarArasıVirmanToolStripMenuItem
        '
        resources.ApplyResources(Me.KasalarArasıVirmanToolStripMenuItem, "KasalarArasıVirmanToolStripMenuItem")
        Me.KasalarArasıVirmanToolStripMenuItem.Name = "KasalarArasıVirmanToolStripMenuItem"
        '
        'kasaislem
        '
        resources.ApplyResources(Me.kasaislem, "kasaislem")
        Me.kasaislem.Name = "kasaislem"
        '
        'kasahareket
        '
        resources.ApplyResources(Me.kasahareket, "kasahareket")
        Me.kasahareket.Name = "kasahareket"
        '
        'ToolStripMenuItem13
        '
        resources.ApplyResources(Me.ToolStripMenuItem13, "ToolStripMenuItem13")
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        '
        'BankaToolStripMenuItem
        '
        Me.BankaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BankaKartıToolStripMenuItem, Me.BankaİşlemleriToolStripMenuItem, Me.BankadanTahsilatToolStripMenuItem, Me.BankayaÖdemeToolStripMenuItem, Me.BankalarArasıTransferToolStripMenuItem, Me.BankayaParaYatırmaToolStripMenuItem, Me.BankadanParaÇekmeToolStripMenuItem, Me.BankayaTahsilToolStripMenuItem, Me.BankadanÖdemeToolStripMenuItem})
        Me.BankaToolStripMenuItem.Name = "BankaToolStripMenuItem"
        resources.ApplyResources(Me.BankaToolStripMenuItem, "BankaToolStripMenuItem")
        '
        'BankaKartıToolStripMenuItem
        '
        resources.ApplyResources(Me.BankaKartıToolStripMenuItem, "BankaKartıToolStripMenuItem")
        Me.BankaKartıToolStripMenuItem.Name = "BankaKartıToolStripMenuItem"
        '
        'BankaİşlemleriToolStripMenuItem
        '
        resources.ApplyResources(Me.BankaİşlemleriToolStripMenuItem, "BankaİşlemleriToolStripMenuItem")
        Me.BankaİşlemleriToolStripMenuItem.Name = "BankaİşlemleriToolStripMenuItem"
        '
        'BankadanTahsilatToolStripMenuItem
        '
        resources.ApplyResources(Me.BankadanTahsilatToolStripMenuItem, "BankadanTahsilatToolStripMenuItem")
        Me.BankadanTahsilatToolStripMenuItem.Name = "BankadanTahsilatToolStripMenuItem"
        '
        'BankayaÖdemeToolStripMenuItem
        '
        resources.ApplyResources(Me.BankayaÖdemeToolStripMenuItem, "BankayaÖdemeToolStripMenuItem")
        Me.BankayaÖdemeToolStripMenuItem.Name = "BankayaÖdemeToolStripMenuItem"
        '
        'BankalarArasıTransferToolStripMenuItem
        '
        resources.ApplyResources(Me.BankalarArasıTransferToolStripMenuItem, "BankalarArasıTransferToolStripMenuItem")
        Me.BankalarArasıTransferToolStripMenuItem.Name = "BankalarArasıTransferToolStripMenuItem"
        '
        'BankayaParaYatırmaToolStripMenuItem
        '
        resources.ApplyResources(Me.BankayaParaYatırmaToolStripMenuItem, "BankayaParaYatırmaToolStripMenuItem")
        Me.BankayaParaYatırmaToolStripMenuItem.Name = "BankayaParaYatırmaToolStripMenuItem"
        '
        'BankadanParaÇekmeToolStripMenuItem
        '
        resources.ApplyResources(Me.BankadanParaÇekmeToolStripMenuItem, "BankadanParaÇekmeToolStripMenuItem")
        Me.BankadanParaÇekmeToolStripMenuItem.Name = "BankadanParaÇekmeToolStripMenuItem"
        '
        'BankayaTahsilToolStripMenuItem
        '
        resources.ApplyResources(Me.BankayaTahsilToolStripMenuItem, "BankayaTahsilToolStripMenuItem")
        Me.BankayaTahsilToolStripMenuItem.Name = "BankayaTahsilToolStripMenuItem"
        '
        'BankadanÖdemeToolStripMenuItem
        '
        resources.ApplyResources(Me.BankadanÖdemeToolStripMenuItem, "BankadanÖdemeToolStripMenuItem")
        Me.BankadanÖdemeToolStripMenuItem.Name = "BankadanÖdemeToolStripMenuItem"
        '
        'SabitlerToolStripMenuItem
        '
        Me.SabitlerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KullanıcıToolStripMenuItem, Me.StokGrubuToolStripMenuItem, Me.StokAltGrubuToolStripMenuItem, Me.StokBirimiToolStripMenuItem, Me.BölümToolStripMenuItem})
        Me.SabitlerToolStripMenuItem.Name = "SabitlerToolStripMenuItem"
        resources.ApplyResources(Me.SabitlerToolStripMenuItem, "SabitlerToolStripMenuItem")
        '
        'KullanıcıToolStripMenuItem
        '
        resources.ApplyResources(Me.KullanıcıToolStripMenuItem, "KullanıcıToolStripMenuItem")
        Me.KullanıcıToolStripMenuItem.Name = "KullanıcıToolStripMenuItem"
        '
        'StokGrubuToolStripMenuItem
        '
        resources.ApplyResources(Me.StokGrubuToolStripMenuItem, "StokGrubuToolStripMenuItem")
        Me.StokGrubuToolStripMenuItem.Name = "StokGrubuToolStripMenuItem"
        '
        'StokAltGrubuToolStripMenuItem
        '
        resources.ApplyResources(Me.StokAltGrubuToolStripMenuItem, "StokAltGrubuToolStripMenuItem")
        Me.StokAltGrubuToolStripMenuItem.Name = "StokAltGrubuToolStripMenuItem"
        '
        'StokBirimiToolStripMenuItem
        '
        resources.ApplyResources(Me.StokBirimiToolStripMenuItem, "StokBirimiToolStripMenuItem")
        Me.StokBirimiToolStripMenuItem.Name = "StokBirimiToolStripMenuItem"
        '
        'BölümToolStripMenuItem
        '
        resources.ApplyResources(Me.BölümToolStripMenuItem, "BölümToolStripMenuItem")
        Me.BölümToolStripMenuItem.Name = "BölümToolStripMenuItem"
        '
        'lbluyari
        '
        resources.ApplyResources(Me.lbluyari, "lbluyari")
        Me.lbluyari.Name = "lbluyari"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'onmuhasebe
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.HelpButton = True
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "onmuhasebe"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StokİşlemleriToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StokKayıtToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StokListeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CariİşlemleriToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CariKartToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CariListeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents cariislemmenualt As ToolStripMenuItem
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents SabitlerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÇıkışToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FaturaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlışFaturasıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DepoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DepolarArasıAktarımFişiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DepoKartıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DepoListeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StokGrubuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StokBirimiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BölümToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankaKartıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankaİşlemleriToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents kasaislem As ToolStripMenuItem
    Friend WithEvents KasaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlışFaturasıToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SatışFaturasıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lbluyari As Label
    Friend WithEvents SiparişToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlınanSiparişToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VerilenSiparişToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SiparişListesiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents İadeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlıştanİadeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SatıştanİadeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents İadeListesiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents İrsaliyeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlımİrsaliyesiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SevkİrsaliyesiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents İrsaliyeListesiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KullanıcıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HızlıSatışFaturasıToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TeklifToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VerilenTeklifToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlınanTeklifToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TeklifListesiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As ToolStripMenuItem
    Friend WithEvents kasahareket As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As ToolStripMenuItem
    Friend WithEvents CariBorçToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CariAlacakToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KasaTahsilatToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KasadanÖdemeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KasalarArasıVirmanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankadanTahsilatToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankayaÖdemeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankalarArasıTransferToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StokAltGrubuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SenetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As ToolStripMenuItem
    Friend WithEvents FişToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StokAçılışFişiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As ToolStripMenuItem
    Friend WithEvents BankadanParaÇekmeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankayaParaYatırmaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankayaTahsilToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankadanÖdemeToolStripMenuItem As ToolStripMenuItem
End Class
