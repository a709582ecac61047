<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhrkdepolararasiaktarimfisi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmhrkdepolararasiaktarimfisi))
        Me.txt_int_miktar = New System.Windows.Forms.TextBox()
        Me.btnmalzemekartiac = New System.Windows.Forms.Button()
        Me.txt_nva_barkod = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.dgv_tbl_malzemehareketdetay = New System.Windows.Forms.DataGridView()
        Me.stok_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokhareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fis_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depocikis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hareket = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.miktar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birim_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birimfiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.txt_nva_aciklama = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnstokcikar = New System.Windows.Forms.Button()
        Me.pnl_tbl_malzemehareketdetay = New System.Windows.Forms.Panel()
        Me.btnfisliste = New System.Windows.Forms.Button()
        Me.btnstokekle = New System.Windows.Forms.Button()
        Me.lbldtyid = New System.Windows.Forms.Label()
        Me.txt_int_stok_id = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txt_nva_stokadi = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ddl_int_birim_id = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_nva_stokkodu = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnfaturaolustur = New System.Windows.Forms.Button()
        Me.msk_dat_fissaati = New System.Windows.Forms.MaskedTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ddl_int_hareket_id = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_int_stokhareket_id = New System.Windows.Forms.TextBox()
        Me.txt_int_fis_id = New System.Windows.Forms.TextBox()
        Me.ddl_int_depogiris_id = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ddl_int_fisislemturu_id = New System.Windows.Forms.ComboBox()
        Me.txt_nva_fisno = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnl_tbl_malzemehareket = New System.Windows.Forms.Panel()
        Me.msk_dat_fistarihi = New System.Windows.Forms.MaskedTextBox()
        Me.btnfaturatarihsec = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ddl_int_depocikis_id = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_int_toplammiktar = New System.Windows.Forms.TextBox()
        CType(Me.dgv_tbl_malzemehareketdetay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbislem.SuspendLayout()
        Me.pnl_tbl_malzemehareketdetay.SuspendLayout()
        Me.pnl_tbl_malzemehareket.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_int_miktar
        '
        Me.txt_int_miktar.BackColor = System.Drawing.Color.Red
        Me.txt_int_miktar.ForeColor = System.Drawing.Color.White
        Me.txt_int_miktar.Location = New System.Drawing.Point(101, 127)
        Me.txt_int_miktar.Multiline = True
        Me.txt_int_miktar.Name = "txt_int_miktar"
        Me.txt_int_miktar.Size = New System.Drawing.Size(66, 20)
        Me.txt_int_miktar.TabIndex = 141
        '
        'btnmalzemekartiac
        '
        Me.btnmalzemekartiac.Image = CType(resources.GetObject("btnmalzemekartiac.Image"), System.Drawing.Image)
        Me.btnmalzemekartiac.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnmalzemekartiac.Location = New System.Drawing.Point(201, 0)
        Me.btnmalzemekartiac.Name = "btnmalzemekartiac"
        Me.btnmalzemekartiac.Size = New System.Drawing.Size(29, 25)
        Me.btnmalzemekartiac.TabIndex = 140
        Me.btnmalzemekartiac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnmalzemekartiac.UseVisualStyleBackColor = True
        '
        'txt_nva_barkod
        '
        Me.txt_nva_barkod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_barkod.Enabled = False
        Me.txt_nva_barkod.Location = New System.Drawing.Point(101, 29)
        Me.txt_nva_barkod.Name = "txt_nva_barkod"
        Me.txt_nva_barkod.ReadOnly = True
        Me.txt_nva_barkod.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_barkod.TabIndex = 139
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(54, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 138
        Me.Label11.Text = "Barkod:"
        '
        'btnyeni
        '
        Me.btnyeni.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.btnyeni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnyeni.Location = New System.Drawing.Point(210, 175)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(65, 28)
        Me.btnyeni.TabIndex = 134
        Me.btnyeni.Text = "&Yeni Fiş"
        Me.btnyeni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnyeni.UseVisualStyleBackColor = True
        '
        'dgv_tbl_malzemehareketdetay
        '
        Me.dgv_tbl_malzemehareketdetay.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_malzemehareketdetay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_malzemehareketdetay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stok_id, Me.stokhareket_id, Me.hareket_id, Me.fis_id, Me.stokkodu, Me.stokadi, Me.depocikis, Me.hareket, Me.miktar, Me.birim, Me.birim_id, Me.birimfiyat, Me.tutar})
        Me.dgv_tbl_malzemehareketdetay.Location = New System.Drawing.Point(3, 214)
        Me.dgv_tbl_malzemehareketdetay.Name = "dgv_tbl_malzemehareketdetay"
        Me.dgv_tbl_malzemehareketdetay.Size = New System.Drawing.Size(821, 167)
        Me.dgv_tbl_malzemehareketdetay.TabIndex = 150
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
        'hareket_id
        '
        Me.hareket_id.DataPropertyName = "hareket_id"
        Me.hareket_id.HeaderText = "hareket_id"
        Me.hareket_id.Name = "hareket_id"
        Me.hareket_id.Visible = False
        '
        'fis_id
        '
        Me.fis_id.DataPropertyName = "fis_id"
        Me.fis_id.HeaderText = "fis_id"
        Me.fis_id.Name = "fis_id"
        Me.fis_id.Visible = False
        '
        'stokkodu
        '
        Me.stokkodu.DataPropertyName = "stokkodu"
        Me.stokkodu.HeaderText = "Stok Kodu"
        Me.stokkodu.Name = "stokkodu"
        '
        'stokadi
        '
        Me.stokadi.DataPropertyName = "stokadi"
        Me.stokadi.HeaderText = "Stok Adı"
        Me.stokadi.Name = "stokadi"
        '
        'depocikis
        '
        Me.depocikis.DataPropertyName = "depocikis"
        Me.depocikis.HeaderText = "Depo"
        Me.depocikis.Name = "depocikis"
        '
        'hareket
        '
        Me.hareket.DataPropertyName = "hareket"
        Me.hareket.HeaderText = "Hareket"
        Me.hareket.Name = "hareket"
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
        Me.birimfiyat.Visible = False
        '
        'tutar
        '
        Me.tutar.DataPropertyName = "tutar"
        Me.tutar.HeaderText = "Tutar"
        Me.tutar.Name = "tutar"
        Me.tutar.Visible = False
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.lbluyari)
        Me.grbislem.Location = New System.Drawing.Point(2, 458)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(830, 48)
        Me.grbislem.TabIndex = 149
        Me.grbislem.TabStop = False
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(272, 26)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 129
        '
        'txt_nva_aciklama
        '
        Me.txt_nva_aciklama.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_aciklama.Location = New System.Drawing.Point(65, 395)
        Me.txt_nva_aciklama.Multiline = True
        Me.txt_nva_aciklama.Name = "txt_nva_aciklama"
        Me.txt_nva_aciklama.Size = New System.Drawing.Size(579, 57)
        Me.txt_nva_aciklama.TabIndex = 148
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 395)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 146
        Me.Label4.Text = "Açıklama:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(58, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 142
        Me.Label5.Text = "Miktar:"
        '
        'btnstokcikar
        '
        Me.btnstokcikar.Image = CType(resources.GetObject("btnstokcikar.Image"), System.Drawing.Image)
        Me.btnstokcikar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnstokcikar.Location = New System.Drawing.Point(348, 175)
        Me.btnstokcikar.Name = "btnstokcikar"
        Me.btnstokcikar.Size = New System.Drawing.Size(82, 28)
        Me.btnstokcikar.TabIndex = 137
        Me.btnstokcikar.Text = "&Stok Çıkar"
        Me.btnstokcikar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnstokcikar.UseVisualStyleBackColor = True
        '
        'pnl_tbl_malzemehareketdetay
        '
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label5)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_int_miktar)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnmalzemekartiac)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_barkod)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label11)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnyeni)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnfisliste)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnstokcikar)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnstokekle)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.lbldtyid)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_int_stok_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label26)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_stokadi)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label21)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.ddl_int_birim_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label2)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_stokkodu)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label3)
        Me.pnl_tbl_malzemehareketdetay.Location = New System.Drawing.Point(321, 2)
        Me.pnl_tbl_malzemehareketdetay.Name = "pnl_tbl_malzemehareketdetay"
        Me.pnl_tbl_malzemehareketdetay.Size = New System.Drawing.Size(506, 210)
        Me.pnl_tbl_malzemehareketdetay.TabIndex = 147
        '
        'btnfisliste
        '
        Me.btnfisliste.Image = CType(resources.GetObject("btnfisliste.Image"), System.Drawing.Image)
        Me.btnfisliste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfisliste.Location = New System.Drawing.Point(431, 176)
        Me.btnfisliste.Name = "btnfisliste"
        Me.btnfisliste.Size = New System.Drawing.Size(70, 26)
        Me.btnfisliste.TabIndex = 135
        Me.btnfisliste.Text = "&Fiş Liste"
        Me.btnfisliste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnfisliste.UseVisualStyleBackColor = True
        '
        'btnstokekle
        '
        Me.btnstokekle.Image = CType(resources.GetObject("btnstokekle.Image"), System.Drawing.Image)
        Me.btnstokekle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnstokekle.Location = New System.Drawing.Point(273, 175)
        Me.btnstokekle.Name = "btnstokekle"
        Me.btnstokekle.Size = New System.Drawing.Size(77, 29)
        Me.btnstokekle.TabIndex = 133
        Me.btnstokekle.Text = "&Stok Ekle"
        Me.btnstokekle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnstokekle.UseVisualStyleBackColor = True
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
        Me.Label26.Location = New System.Drawing.Point(50, 7)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(49, 13)
        Me.Label26.TabIndex = 129
        Me.Label26.Text = "Stok No:"
        '
        'txt_nva_stokadi
        '
        Me.txt_nva_stokadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokadi.Enabled = False
        Me.txt_nva_stokadi.Location = New System.Drawing.Point(101, 79)
        Me.txt_nva_stokadi.Name = "txt_nva_stokadi"
        Me.txt_nva_stokadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokadi.TabIndex = 128
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(49, 83)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 13)
        Me.Label21.TabIndex = 127
        Me.Label21.Text = "Stok Adı:"
        '
        'ddl_int_birim_id
        '
        Me.ddl_int_birim_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_birim_id.Enabled = False
        Me.ddl_int_birim_id.FormattingEnabled = True
        Me.ddl_int_birim_id.Location = New System.Drawing.Point(101, 100)
        Me.ddl_int_birim_id.Name = "ddl_int_birim_id"
        Me.ddl_int_birim_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_birim_id.TabIndex = 126
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(63, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 125
        Me.Label2.Text = "Birim:"
        '
        'txt_nva_stokkodu
        '
        Me.txt_nva_stokkodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokkodu.Enabled = False
        Me.txt_nva_stokkodu.Location = New System.Drawing.Point(101, 54)
        Me.txt_nva_stokkodu.Name = "txt_nva_stokkodu"
        Me.txt_nva_stokkodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokkodu.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(39, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Stok Kodu:"
        '
        'btnfaturaolustur
        '
        Me.btnfaturaolustur.Image = CType(resources.GetObject("btnfaturaolustur.Image"), System.Drawing.Image)
        Me.btnfaturaolustur.Location = New System.Drawing.Point(187, 52)
        Me.btnfaturaolustur.Name = "btnfaturaolustur"
        Me.btnfaturaolustur.Size = New System.Drawing.Size(22, 20)
        Me.btnfaturaolustur.TabIndex = 147
        Me.btnfaturaolustur.UseVisualStyleBackColor = True
        '
        'msk_dat_fissaati
        '
        Me.msk_dat_fissaati.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_fissaati.Location = New System.Drawing.Point(105, 26)
        Me.msk_dat_fissaati.Mask = "00:00:00"
        Me.msk_dat_fissaati.Name = "msk_dat_fissaati"
        Me.msk_dat_fissaati.Size = New System.Drawing.Size(52, 20)
        Me.msk_dat_fissaati.TabIndex = 145
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(49, 29)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 13)
        Me.Label16.TabIndex = 146
        Me.Label16.Text = "Fiş Saati:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(29, 156)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 13)
        Me.Label10.TabIndex = 134
        Me.Label10.Text = "Hareket Türü:"
        Me.Label10.Visible = False
        '
        'ddl_int_hareket_id
        '
        Me.ddl_int_hareket_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_hareket_id.Enabled = False
        Me.ddl_int_hareket_id.FormattingEnabled = True
        Me.ddl_int_hareket_id.Location = New System.Drawing.Point(105, 153)
        Me.ddl_int_hareket_id.Name = "ddl_int_hareket_id"
        Me.ddl_int_hareket_id.Size = New System.Drawing.Size(69, 21)
        Me.ddl_int_hareket_id.TabIndex = 133
        Me.ddl_int_hareket_id.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 134
        Me.Label7.Text = "fis_id:"
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(107, 186)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 13)
        Me.Label8.TabIndex = 133
        Me.Label8.Text = "Stokhareket_id:"
        Me.Label8.Visible = False
        '
        'txt_int_stokhareket_id
        '
        Me.txt_int_stokhareket_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_stokhareket_id.Enabled = False
        Me.txt_int_stokhareket_id.Location = New System.Drawing.Point(193, 179)
        Me.txt_int_stokhareket_id.Name = "txt_int_stokhareket_id"
        Me.txt_int_stokhareket_id.ReadOnly = True
        Me.txt_int_stokhareket_id.Size = New System.Drawing.Size(79, 20)
        Me.txt_int_stokhareket_id.TabIndex = 132
        Me.txt_int_stokhareket_id.Text = "-1"
        Me.txt_int_stokhareket_id.Visible = False
        '
        'txt_int_fis_id
        '
        Me.txt_int_fis_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_fis_id.Enabled = False
        Me.txt_int_fis_id.Location = New System.Drawing.Point(44, 183)
        Me.txt_int_fis_id.Name = "txt_int_fis_id"
        Me.txt_int_fis_id.ReadOnly = True
        Me.txt_int_fis_id.Size = New System.Drawing.Size(57, 20)
        Me.txt_int_fis_id.TabIndex = 131
        Me.txt_int_fis_id.Text = "-1"
        Me.txt_int_fis_id.Visible = False
        '
        'ddl_int_depogiris_id
        '
        Me.ddl_int_depogiris_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depogiris_id.FormattingEnabled = True
        Me.ddl_int_depogiris_id.Location = New System.Drawing.Point(105, 101)
        Me.ddl_int_depogiris_id.Name = "ddl_int_depogiris_id"
        Me.ddl_int_depogiris_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depogiris_id.TabIndex = 124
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
        Me.ddl_int_fisislemturu_id.Location = New System.Drawing.Point(105, 126)
        Me.ddl_int_fisislemturu_id.Name = "ddl_int_fisislemturu_id"
        Me.ddl_int_fisislemturu_id.Size = New System.Drawing.Size(118, 21)
        Me.ddl_int_fisislemturu_id.TabIndex = 122
        Me.ddl_int_fisislemturu_id.Visible = False
        '
        'txt_nva_fisno
        '
        Me.txt_nva_fisno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_fisno.Location = New System.Drawing.Point(105, 52)
        Me.txt_nva_fisno.Name = "txt_nva_fisno"
        Me.txt_nva_fisno.Size = New System.Drawing.Size(80, 20)
        Me.txt_nva_fisno.TabIndex = 121
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "Çıkış Deposu:"
        '
        'pnl_tbl_malzemehareket
        '
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.btnfaturaolustur)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.msk_dat_fissaati)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label16)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label10)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.ddl_int_hareket_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label7)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label8)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.txt_int_stokhareket_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.txt_int_fis_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.ddl_int_depogiris_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label6)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.ddl_int_fisislemturu_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.txt_nva_fisno)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label1)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.msk_dat_fistarihi)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.btnfaturatarihsec)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label14)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label17)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label15)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.ddl_int_depocikis_id)
        Me.pnl_tbl_malzemehareket.Location = New System.Drawing.Point(2, 5)
        Me.pnl_tbl_malzemehareket.Name = "pnl_tbl_malzemehareket"
        Me.pnl_tbl_malzemehareket.Size = New System.Drawing.Size(313, 207)
        Me.pnl_tbl_malzemehareket.TabIndex = 145
        '
        'msk_dat_fistarihi
        '
        Me.msk_dat_fistarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_fistarihi.Location = New System.Drawing.Point(105, 3)
        Me.msk_dat_fistarihi.Mask = "00/00/0000"
        Me.msk_dat_fistarihi.Name = "msk_dat_fistarihi"
        Me.msk_dat_fistarihi.Size = New System.Drawing.Size(78, 20)
        Me.msk_dat_fistarihi.TabIndex = 41
        Me.msk_dat_fistarihi.ValidatingType = GetType(Date)
        '
        'btnfaturatarihsec
        '
        Me.btnfaturatarihsec.BackgroundImage = CType(resources.GetObject("btnfaturatarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnfaturatarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnfaturatarihsec.Image = CType(resources.GetObject("btnfaturatarihsec.Image"), System.Drawing.Image)
        Me.btnfaturatarihsec.Location = New System.Drawing.Point(185, 0)
        Me.btnfaturatarihsec.Name = "btnfaturatarihsec"
        Me.btnfaturatarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnfaturatarihsec.TabIndex = 116
        Me.btnfaturatarihsec.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(47, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 13)
        Me.Label14.TabIndex = 99
        Me.Label14.Text = "Fiş Tarihi:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(32, 105)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.TabIndex = 79
        Me.Label17.Text = "Giriş Deposu:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(29, 55)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 98
        Me.Label15.Text = "Fiş Numarası:"
        '
        'ddl_int_depocikis_id
        '
        Me.ddl_int_depocikis_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depocikis_id.FormattingEnabled = True
        Me.ddl_int_depocikis_id.Location = New System.Drawing.Point(105, 74)
        Me.ddl_int_depocikis_id.Name = "ddl_int_depocikis_id"
        Me.ddl_int_depocikis_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depocikis_id.TabIndex = 78
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(673, 398)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 13)
        Me.Label9.TabIndex = 152
        Me.Label9.Text = "Toplam Miktar:"
        '
        'txt_int_toplammiktar
        '
        Me.txt_int_toplammiktar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_toplammiktar.ForeColor = System.Drawing.Color.Black
        Me.txt_int_toplammiktar.Location = New System.Drawing.Point(756, 395)
        Me.txt_int_toplammiktar.Multiline = True
        Me.txt_int_toplammiktar.Name = "txt_int_toplammiktar"
        Me.txt_int_toplammiktar.Size = New System.Drawing.Size(66, 20)
        Me.txt_int_toplammiktar.TabIndex = 151
        '
        'frmhrkdepolararasiaktarimfisi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(834, 509)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txt_int_toplammiktar)
        Me.Controls.Add(Me.dgv_tbl_malzemehareketdetay)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.txt_nva_aciklama)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnl_tbl_malzemehareketdetay)
        Me.Controls.Add(Me.pnl_tbl_malzemehareket)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmhrkdepolararasiaktarimfisi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Depolar Arası Aktarım Fişi"
        CType(Me.dgv_tbl_malzemehareketdetay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        Me.pnl_tbl_malzemehareketdetay.ResumeLayout(False)
        Me.pnl_tbl_malzemehareketdetay.PerformLayout()
        Me.pnl_tbl_malzemehareket.ResumeLayout(False)
        Me.pnl_tbl_malzemehareket.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_int_miktar As System.Windows.Forms.TextBox
    Friend WithEvents btnmalzemekartiac As System.Windows.Forms.Button
    Friend WithEvents txt_nva_barkod As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnyeni As System.Windows.Forms.Button
    Friend WithEvents dgv_tbl_malzemehareketdetay As System.Windows.Forms.DataGridView
    Friend WithEvents grbislem As System.Windows.Forms.GroupBox
    Friend WithEvents lbluyari As System.Windows.Forms.Label
    Friend WithEvents txt_nva_aciklama As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnstokcikar As System.Windows.Forms.Button
    Friend WithEvents pnl_tbl_malzemehareketdetay As System.Windows.Forms.Panel
    Friend WithEvents btnstokekle As System.Windows.Forms.Button
    Friend WithEvents lbldtyid As System.Windows.Forms.Label
    Friend WithEvents txt_int_stok_id As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_stokadi As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_birim_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_stokkodu As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnfaturaolustur As System.Windows.Forms.Button
    Friend WithEvents msk_dat_fissaati As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_hareket_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnfisliste As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_int_stokhareket_id As System.Windows.Forms.TextBox
    Friend WithEvents txt_int_fis_id As System.Windows.Forms.TextBox
    Friend WithEvents ddl_int_depogiris_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_fisislemturu_id As System.Windows.Forms.ComboBox
    Friend WithEvents txt_nva_fisno As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnl_tbl_malzemehareket As System.Windows.Forms.Panel
    Friend WithEvents msk_dat_fistarihi As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnfaturatarihsec As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_depocikis_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_int_toplammiktar As System.Windows.Forms.TextBox
    Friend WithEvents stok_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokhareket_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hareket_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fis_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokkodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokadi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents depocikis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hareket As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents miktar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents birim As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents birim_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents birimfiyat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tutar As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
