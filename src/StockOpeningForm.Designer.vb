<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhrkstokacilis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmhrkstokacilis))
        Me.txt_int_toplammiktar = New System.Windows.Forms.TextBox()
        Me.miktar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birim_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birimfiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl_tbl_malzemehareket = New System.Windows.Forms.Panel()
        Me.msk_dat_fissaati = New System.Windows.Forms.MaskedTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ddl_int_hareket_id = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_int_stokhareket_id = New System.Windows.Forms.TextBox()
        Me.txt_int_fis_id = New System.Windows.Forms.TextBox()
        Me.btnfaturaolustur = New System.Windows.Forms.Button()
        Me.ddl_int_bolum_id = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ddl_int_fisislemturu_id = New System.Windows.Forms.ComboBox()
        Me.txt_nva_fisno = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.msk_dat_fistarihi = New System.Windows.Forms.MaskedTextBox()
        Me.btnfaturatarihsec = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ddl_int_depogiris_id = New System.Windows.Forms.ComboBox()
        Me.btnfisliste = New System.Windows.Forms.Button()
        Me.stokadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txt_mny_toplamtutar = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.stokkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.txt_nva_aciklama = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnl_tbl_malzemehareketdetay = New System.Windows.Forms.Panel()
        Me.txt_nva_barkod = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbldtyid = New System.Windows.Forms.Label()
        Me.txt_mny_birimfiyat = New System.Windows.Forms.TextBox()
        Me.txt_int_stok_id = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnstokcikar = New System.Windows.Forms.Button()
        Me.txt_nva_stokadi = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ddl_int_birim_id = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_mny_tutar = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnstokekle = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.btnmalzemekartiac = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_int_miktar = New System.Windows.Forms.TextBox()
        Me.txt_nva_stokkodu = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.fis_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgv_tbl_malzemehareketdetay = New System.Windows.Forms.DataGridView()
        Me.stok_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokhareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.pnl_tbl_malzemehareket.SuspendLayout()
        Me.pnl_tbl_malzemehareketdetay.SuspendLayout()
        CType(Me.dgv_tbl_malzemehareketdetay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbislem.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_int_toplammiktar
        '
        Me.txt_int_toplammiktar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_toplammiktar.Enabled = False
        Me.txt_int_toplammiktar.Location = New System.Drawing.Point(728, 396)
        Me.txt_int_toplammiktar.Name = "txt_int_toplammiktar"
        Me.txt_int_toplammiktar.ReadOnly = True
        Me.txt_int_toplammiktar.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_toplammiktar.TabIndex = 145
        '
        'miktar
        '
        Me.miktar.DataPropertyName = "miktar"
        Me.miktar.HeaderText = "Miktar"
        Me.miktar.Name = "miktar"
        '
        'birim
        '
        Me.birim.DataPropertyName = "birim"
        Me.birim.HeaderText = "Birim"
        Me.birim.Name = "birim"
        '
        'birim_id
        '
        Me.birim_id.DataPropertyName = "birim_id"
        Me.birim_id.HeaderText = "birim_id"
        Me.birim_id.Name = "birim_id"
        Me.birim_id.Visible = False
        '
        'birimfiyat
        '
        Me.birimfiyat.DataPropertyName = "birimfiyat"
        Me.birimfiyat.HeaderText = "Birim Fiyatı"
        Me.birimfiyat.Name = "birimfiyat"
        '
        'tutar
        '
        Me.tutar.DataPropertyName = "tutar"
        Me.tutar.HeaderText = "Tutar"
        Me.tutar.Name = "tutar"
        '
        'pnl_tbl_malzemehareket
        '
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.msk_dat_fissaati)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label16)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label10)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.ddl_int_hareket_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label7)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label8)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.txt_int_stokhareket_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.txt_int_fis_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.btnfaturaolustur)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.ddl_int_bolum_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label6)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.ddl_int_fisislemturu_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.txt_nva_fisno)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label1)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.msk_dat_fistarihi)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.btnfaturatarihsec)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label14)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label17)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label15)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.ddl_int_depogiris_id)
        Me.pnl_tbl_malzemehareket.Location = New System.Drawing.Point(3, 6)
        Me.pnl_tbl_malzemehareket.Name = "pnl_tbl_malzemehareket"
        Me.pnl_tbl_malzemehareket.Size = New System.Drawing.Size(313, 207)
        Me.pnl_tbl_malzemehareket.TabIndex = 150
        '
        'msk_dat_fissaati
        '
        Me.msk_dat_fissaati.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_fissaati.Location = New System.Drawing.Point(105, 27)
        Me.msk_dat_fissaati.Mask = "00:00:00"
        Me.msk_dat_fissaati.Name = "msk_dat_fissaati"
        Me.msk_dat_fissaati.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_fissaati.TabIndex = 143
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(49, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 144
        Me.Label16.Text = "Fiş Saati:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(28, 153)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 142
        Me.Label10.Text = "Hareket Türü:"
        Me.Label10.Visible = False
        '
        'ddl_int_hareket_id
        '
        Me.ddl_int_hareket_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_hareket_id.Enabled = False
        Me.ddl_int_hareket_id.FormattingEnabled = True
        Me.ddl_int_hareket_id.Location = New System.Drawing.Point(105, 145)
        Me.ddl_int_hareket_id.Name = "ddl_int_hareket_id"
        Me.ddl_int_hareket_id.Size = New System.Drawing.Size(69, 21)
        Me.ddl_int_hareket_id.TabIndex = 141
        Me.ddl_int_hareket_id.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 140
        Me.Label7.Text = "Fis id:"
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(116, 185)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 13)
        Me.Label8.TabIndex = 139
        Me.Label8.Text = "Stok hareket id:"
        Me.Label8.Visible = False
        '
        'txt_int_stokhareket_id
        '
        Me.txt_int_stokhareket_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_stokhareket_id.Location = New System.Drawing.Point(202, 178)
        Me.txt_int_stokhareket_id.Name = "txt_int_stokhareket_id"
        Me.txt_int_stokhareket_id.ReadOnly = True
        Me.txt_int_stokhareket_id.Size = New System.Drawing.Size(70, 20)
        Me.txt_int_stokhareket_id.TabIndex = 138
        Me.txt_int_stokhareket_id.Text = "-1"
        Me.txt_int_stokhareket_id.Visible = False
        '
        'txt_int_fis_id
        '
        Me.txt_int_fis_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_fis_id.Location = New System.Drawing.Point(42, 179)
        Me.txt_int_fis_id.Name = "txt_int_fis_id"
        Me.txt_int_fis_id.ReadOnly = True
        Me.txt_int_fis_id.Size = New System.Drawing.Size(67, 20)
        Me.txt_int_fis_id.TabIndex = 137
        Me.txt_int_fis_id.Text = "-1"
        Me.txt_int_fis_id.Visible = False
        '
        'btnfaturaolustur
        '
        Me.btnfaturaolustur.Image = CType(resources.GetObject("btnfaturaolustur.Image"), System.Drawing.Image)
        Me.btnfaturaolustur.Location = New System.Drawing.Point(185, 48)
        Me.btnfaturaolustur.Name = "btnfaturaolustur"
        Me.btnfaturaolustur.Size = New System.Drawing.Size(22, 20)
        Me.btnfaturaolustur.TabIndex = 136
        Me.btnfaturaolustur.UseVisualStyleBackColor = True
        '
        'ddl_int_bolum_id
        '
        Me.ddl_int_bolum_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_bolum_id.FormattingEnabled = True
        Me.ddl_int_bolum_id.Location = New System.Drawing.Point(105, 97)
        Me.ddl_int_bolum_id.Name = "ddl_int_bolum_id"
        Me.ddl_int_bolum_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_bolum_id.TabIndex = 124
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(60, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 123
        Me.Label6.Text = "Fisturu:"
        Me.Label6.Visible = False
        '
        'ddl_int_fisislemturu_id
        '
        Me.ddl_int_fisislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_fisislemturu_id.Enabled = False
        Me.ddl_int_fisislemturu_id.FormattingEnabled = True
        Me.ddl_int_fisislemturu_id.Location = New System.Drawing.Point(105, 122)
        Me.ddl_int_fisislemturu_id.Name = "ddl_int_fisislemturu_id"
        Me.ddl_int_fisislemturu_id.Size = New System.Drawing.Size(102, 21)
        Me.ddl_int_fisislemturu_id.TabIndex = 122
        Me.ddl_int_fisislemturu_id.Visible = False
        '
        'txt_nva_fisno
        '
        Me.txt_nva_fisno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_fisno.Location = New System.Drawing.Point(105, 48)
        Me.txt_nva_fisno.Name = "txt_nva_fisno"
        Me.txt_nva_fisno.Size = New System.Drawing.Size(80, 20)
        Me.txt_nva_fisno.TabIndex = 121
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "Gönderilen Bölüm:"
        '
        'msk_dat_fistarihi
        '
        Me.msk_dat_fistarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_fistarihi.Location = New System.Drawing.Point(105, 3)
        Me.msk_dat_fistarihi.Mask = "00/00/0000"
        Me.msk_dat_fistarihi.Name = "msk_dat_fistarihi"
        Me.msk_dat_fistarihi.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_fistarihi.TabIndex = 41
        Me.msk_dat_fistarihi.ValidatingType = GetType(Date)
        '
        'btnfaturatarihsec
        '
        Me.btnfaturatarihsec.BackgroundImage = CType(resources.GetObject("btnfaturatarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnfaturatarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnfaturatarihsec.Image = CType(resources.GetObject("btnfaturatarihsec.Image"), System.Drawing.Image)
        Me.btnfaturatarihsec.Location = New System.Drawing.Point(175, 1)
        Me.btnfaturatarihsec.Name = "btnfaturatarihsec"
        Me.btnfaturatarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnfaturatarihsec.TabIndex = 116
        Me.btnfaturatarihsec.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(49, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 13)
        Me.Label14.TabIndex = 99
        Me.Label14.Text = "Fiş Tarihi:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(29, 74)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.TabIndex = 79
        Me.Label17.Text = "Giriş Deposu:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(31, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 98
        Me.Label15.Text = "Fiş Numarası:"
        '
        'ddl_int_depogiris_id
        '
        Me.ddl_int_depogiris_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depogiris_id.FormattingEnabled = True
        Me.ddl_int_depogiris_id.Location = New System.Drawing.Point(105, 70)
        Me.ddl_int_depogiris_id.Name = "ddl_int_depogiris_id"
        Me.ddl_int_depogiris_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depogiris_id.TabIndex = 78
        '
        'btnfisliste
        '
        Me.btnfisliste.Image = CType(resources.GetObject("btnfisliste.Image"), System.Drawing.Image)
        Me.btnfisliste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfisliste.Location = New System.Drawing.Point(432, 177)
        Me.btnfisliste.Name = "btnfisliste"
        Me.btnfisliste.Size = New System.Drawing.Size(70, 26)
        Me.btnfisliste.TabIndex = 36
        Me.btnfisliste.Text = "&Fiş Liste"
        Me.btnfisliste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnfisliste.UseVisualStyleBackColor = True
        '
        'stokadi
        '
        Me.stokadi.DataPropertyName = "stokadi"
        Me.stokadi.HeaderText = "Stok Adı"
        Me.stokadi.Name = "stokadi"
        '
        'txt_mny_toplamtutar
        '
        Me.txt_mny_toplamtutar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_mny_toplamtutar.Enabled = False
        Me.txt_mny_toplamtutar.Location = New System.Drawing.Point(728, 422)
        Me.txt_mny_toplamtutar.Name = "txt_mny_toplamtutar"
        Me.txt_mny_toplamtutar.ReadOnly = True
        Me.txt_mny_toplamtutar.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_toplamtutar.TabIndex = 147
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(651, 427)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 13)
        Me.Label13.TabIndex = 148
        Me.Label13.Text = "Toplam Tutar:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(647, 400)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 13)
        Me.Label9.TabIndex = 146
        Me.Label9.Text = "Toplam Miktar:"
        '
        'stokkodu
        '
        Me.stokkodu.DataPropertyName = "stokkodu"
        Me.stokkodu.HeaderText = "Stok Kodu"
        Me.stokkodu.Name = "stokkodu"
        '
        'btnyeni
        '
        Me.btnyeni.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.btnyeni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnyeni.Location = New System.Drawing.Point(210, 177)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(66, 28)
        Me.btnyeni.TabIndex = 35
        Me.btnyeni.Text = "&Yeni Fiş"
        Me.btnyeni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnyeni.UseVisualStyleBackColor = True
        '
        'txt_nva_aciklama
        '
        Me.txt_nva_aciklama.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_aciklama.Location = New System.Drawing.Point(66, 396)
        Me.txt_nva_aciklama.Multiline = True
        Me.txt_nva_aciklama.Name = "txt_nva_aciklama"
        Me.txt_nva_aciklama.Size = New System.Drawing.Size(579, 57)
        Me.txt_nva_aciklama.TabIndex = 153
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 396)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 151
        Me.Label4.Text = "Açıklama:"
        '
        'pnl_tbl_malzemehareketdetay
        '
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_barkod)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnfisliste)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label11)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.lbldtyid)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnyeni)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_mny_birimfiyat)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_int_stok_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label26)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnstokcikar)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_stokadi)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label21)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.ddl_int_birim_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label2)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_mny_tutar)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label12)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnstokekle)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label23)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnmalzemekartiac)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label5)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_int_miktar)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_stokkodu)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label3)
        Me.pnl_tbl_malzemehareketdetay.Location = New System.Drawing.Point(322, 3)
        Me.pnl_tbl_malzemehareketdetay.Name = "pnl_tbl_malzemehareketdetay"
        Me.pnl_tbl_malzemehareketdetay.Size = New System.Drawing.Size(506, 210)
        Me.pnl_tbl_malzemehareketdetay.TabIndex = 152
        '
        'txt_nva_barkod
        '
        Me.txt_nva_barkod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_barkod.Enabled = False
        Me.txt_nva_barkod.Location = New System.Drawing.Point(101, 30)
        Me.txt_nva_barkod.Name = "txt_nva_barkod"
        Me.txt_nva_barkod.ReadOnly = True
        Me.txt_nva_barkod.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_barkod.TabIndex = 133
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(54, 34)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 132
        Me.Label11.Text = "Barkod:"
        '
        'lbldtyid
        '
        Me.lbldtyid.AutoSize = True
        Me.lbldtyid.Location = New System.Drawing.Point(4, 8)
        Me.lbldtyid.Name = "lbldtyid"
        Me.lbldtyid.Size = New System.Drawing.Size(0, 13)
        Me.lbldtyid.TabIndex = 130
        Me.lbldtyid.Visible = False
        '
        'txt_mny_birimfiyat
        '
        Me.txt_mny_birimfiyat.BackColor = System.Drawing.Color.Red
        Me.txt_mny_birimfiyat.ForeColor = System.Drawing.Color.White
        Me.txt_mny_birimfiyat.Location = New System.Drawing.Point(101, 127)
        Me.txt_mny_birimfiyat.Name = "txt_mny_birimfiyat"
        Me.txt_mny_birimfiyat.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_birimfiyat.TabIndex = 131
        '
        'txt_int_stok_id
        '
        Me.txt_int_stok_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_stok_id.Enabled = False
        Me.txt_int_stok_id.Location = New System.Drawing.Point(101, 3)
        Me.txt_int_stok_id.Name = "txt_int_stok_id"
        Me.txt_int_stok_id.ReadOnly = True
        Me.txt_int_stok_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_stok_id.TabIndex = 130
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(54, 7)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 13)
        Me.Label26.TabIndex = 129
        Me.Label26.Text = "Stok id:"
        '
        'btnstokcikar
        '
        Me.btnstokcikar.Image = CType(resources.GetObject("btnstokcikar.Image"), System.Drawing.Image)
        Me.btnstokcikar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnstokcikar.Location = New System.Drawing.Point(349, 176)
        Me.btnstokcikar.Name = "btnstokcikar"
        Me.btnstokcikar.Size = New System.Drawing.Size(82, 28)
        Me.btnstokcikar.TabIndex = 127
        Me.btnstokcikar.Text = "&Stok Çıkar"
        Me.btnstokcikar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnstokcikar.UseVisualStyleBackColor = True
        '
        'txt_nva_stokadi
        '
        Me.txt_nva_stokadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokadi.Enabled = False
        Me.txt_nva_stokadi.Location = New System.Drawing.Point(101, 79)
        Me.txt_nva_stokadi.Name = "txt_nva_stokadi"
        Me.txt_nva_stokadi.ReadOnly = True
        Me.txt_nva_stokadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokadi.TabIndex = 128
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(47, 83)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 13)
        Me.Label21.TabIndex = 127
        Me.Label21.Text = "Stok Adı:"
        '
        'ddl_int_birim_id
        '
        Me.ddl_int_birim_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_birim_id.FormattingEnabled = True
        Me.ddl_int_birim_id.Location = New System.Drawing.Point(101, 100)
        Me.ddl_int_birim_id.Name = "ddl_int_birim_id"
        Me.ddl_int_birim_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_birim_id.TabIndex = 126
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(65, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 125
        Me.Label2.Text = "Birim:"
        '
        'txt_mny_tutar
        '
        Me.txt_mny_tutar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_mny_tutar.Enabled = False
        Me.txt_mny_tutar.Location = New System.Drawing.Point(390, 9)
        Me.txt_mny_tutar.Name = "txt_mny_tutar"
        Me.txt_mny_tutar.ReadOnly = True
        Me.txt_mny_tutar.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_tutar.TabIndex = 112
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(351, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 113
        Me.Label12.Text = "Tutar:"
        '
        'btnstokekle
        '
        Me.btnstokekle.Image = CType(resources.GetObject("btnstokekle.Image"), System.Drawing.Image)
        Me.btnstokekle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnstokekle.Location = New System.Drawing.Point(274, 176)
        Me.btnstokekle.Name = "btnstokekle"
        Me.btnstokekle.Size = New System.Drawing.Size(77, 29)
        Me.btnstokekle.TabIndex = 22
        Me.btnstokekle.Text = "&Stok Ekle"
        Me.btnstokekle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnstokekle.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(40, 131)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(57, 13)
        Me.Label23.TabIndex = 98
        Me.Label23.Text = "Birim Fiyat:"
        '
        'btnmalzemekartiac
        '
        Me.btnmalzemekartiac.Image = CType(resources.GetObject("btnmalzemekartiac.Image"), System.Drawing.Image)
        Me.btnmalzemekartiac.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnmalzemekartiac.Location = New System.Drawing.Point(201, 0)
        Me.btnmalzemekartiac.Name = "btnmalzemekartiac"
        Me.btnmalzemekartiac.Size = New System.Drawing.Size(29, 25)
        Me.btnmalzemekartiac.TabIndex = 87
        Me.btnmalzemekartiac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnmalzemekartiac.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(58, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Miktar:"
        '
        'txt_int_miktar
        '
        Me.txt_int_miktar.BackColor = System.Drawing.Color.Red
        Me.txt_int_miktar.ForeColor = System.Drawing.Color.White
        Me.txt_int_miktar.Location = New System.Drawing.Point(101, 156)
        Me.txt_int_miktar.Multiline = True
        Me.txt_int_miktar.Name = "txt_int_miktar"
        Me.txt_int_miktar.Size = New System.Drawing.Size(66, 20)
        Me.txt_int_miktar.TabIndex = 5
        Me.txt_int_miktar.Text = "1"
        '
        'txt_nva_stokkodu
        '
        Me.txt_nva_stokkodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokkodu.Enabled = False
        Me.txt_nva_stokkodu.Location = New System.Drawing.Point(101, 54)
        Me.txt_nva_stokkodu.Name = "txt_nva_stokkodu"
        Me.txt_nva_stokkodu.ReadOnly = True
        Me.txt_nva_stokkodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokkodu.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(37, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Stok Kodu:"
        '
        'fis_id
        '
        Me.fis_id.DataPropertyName = "fis_id"
        Me.fis_id.HeaderText = "fis_id"
        Me.fis_id.Name = "fis_id"
        Me.fis_id.Visible = False
        '
        'dgv_tbl_malzemehareketdetay
        '
        Me.dgv_tbl_malzemehareketdetay.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_malzemehareketdetay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_malzemehareketdetay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stok_id, Me.stokhareket_id, Me.fis_id, Me.stokkodu, Me.stokadi, Me.miktar, Me.birim, Me.birim_id, Me.birimfiyat, Me.tutar})
        Me.dgv_tbl_malzemehareketdetay.Location = New System.Drawing.Point(7, 219)
        Me.dgv_tbl_malzemehareketdetay.Name = "dgv_tbl_malzemehareketdetay"
        Me.dgv_tbl_malzemehareketdetay.Size = New System.Drawing.Size(821, 167)
        Me.dgv_tbl_malzemehareketdetay.TabIndex = 149
        '
        'stok_id
        '
        Me.stok_id.DataPropertyName = "stok_id"
        Me.stok_id.HeaderText = "stok_id"
        Me.stok_id.Name = "stok_id"
        Me.stok_id.Visible = False
        '
        'stokhareket_id
        '
        Me.stokhareket_id.DataPropertyName = "stokhareket_id"
        Me.stokhareket_id.HeaderText = "stokhareket_id"
        Me.stokhareket_id.Name = "stokhareket_id"
        Me.stokhareket_id.Visible = False
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(272, 26)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 129
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.lbluyari)
        Me.grbislem.Location = New System.Drawing.Point(3, 459)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(830, 48)
        Me.grbislem.TabIndex = 154
        Me.grbislem.TabStop = False
        '
        'StockOpeningForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(836, 510)
        Me.Controls.Add(Me.txt_int_toplammiktar)
        Me.Controls.Add(Me.pnl_tbl_malzemehareket)
        Me.Controls.Add(Me.txt_mny_toplamtutar)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.txt_nva_aciklama)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnl_tbl_malzemehareketdetay)
        Me.Controls.Add(Me.dgv_tbl_malzemehareketdetay)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "StockOpeningForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stok Açılış"
        Me.pnl_tbl_malzemehareket.ResumeLayout(False)
        Me.pnl_tbl_malzemehareket.PerformLayout()
        Me.pnl_tbl_malzemehareketdetay.ResumeLayout(False)
        Me.pnl_tbl_malzemehareketdetay.PerformLayout()
        CType(Me.dgv_tbl_malzemehareketdetay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txt_int_toplammiktar As TextBox
    Friend WithEvents miktar As DataGridViewTextBoxColumn
    Friend WithEvents birim As DataGridViewTextBoxColumn
    Friend WithEvents birim_id As DataGridViewTextBoxColumn
    Friend WithEvents birimfiyat As DataGridViewTextBoxColumn
    Friend WithEvents tutar As DataGridViewTextBoxColumn
    Friend WithEvents pnl_tbl_malzemehareket As Panel
    Friend WithEvents msk_dat_fissaati As MaskedTextBox
    Friend WithEvents btnfisliste As Button
    Friend WithEvents Label16 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents ddl_int_hareket_id As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_int_stokhareket_id As TextBox
    Friend WithEvents txt_int_fis_id As TextBox
    Friend WithEvents btnfaturaolustur As Button
    Friend WithEvents ddl_int_bolum_id As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ddl_int_fisislemturu_id As ComboBox
    Friend WithEvents txt_nva_fisno As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents msk_dat_fistarihi As MaskedTextBox
    Friend WithEvents btnfaturatarihsec As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents ddl_int_depogiris_id As ComboBox
    Friend WithEvents stokadi As DataGridViewTextBoxColumn
    Friend WithEvents txt_mny_toplamtutar As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents stokkodu As DataGridViewTextBoxColumn
    Friend WithEvents btnyeni As Button
    Friend WithEvents txt_nva_aciklama As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents pnl_tbl_malzemehareketdetay As Panel
    Friend WithEvents txt_nva_barkod As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents lbldtyid As Label
    Friend WithEvents txt_mny_birimfiyat As TextBox
    Friend WithEvents txt_int_stok_id As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents btnstokcikar As Button
    Friend WithEvents txt_nva_stokadi As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents ddl_int_birim_id As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_mny_tutar As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents btnstokekle As Button
    Friend WithEvents Label23 As Label
    Friend WithEvents btnmalzemekartiac As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_int_miktar As TextBox
    Friend WithEvents txt_nva_stokkodu As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents fis_id As DataGridViewTextBoxColumn
    Friend WithEvents dgv_tbl_malzemehareketdetay As DataGridView
    Friend WithEvents stok_id As DataGridViewTextBoxColumn
    Friend WithEvents stokhareket_id As DataGridViewTextBoxColumn
    Friend WithEvents lbluyari As Label
    Friend WithEvents grbislem As GroupBox
End Class
