<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlststokfisleri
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlststokfisleri))
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.ddl_int_bolum_id = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnfaturatarihsec = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ddl_int_depocikis_id = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txt_nva_stokadi = New System.Windows.Forms.TextBox()
        Me.btnacilisfisi = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btntemizle = New System.Windows.Forms.Button()
        Me.btntasarla = New System.Windows.Forms.Button()
        Me.btnrapor = New System.Windows.Forms.Button()
        Me.btncikisfisi = New System.Windows.Forms.Button()
        Me.btngirisfisi = New System.Windows.Forms.Button()
        Me.btnguncelle = New System.Windows.Forms.Button()
        Me.btnfissil = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgv_tbl_stokfisliste = New System.Windows.Forms.DataGridView()
        Me.fis_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fisno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fistarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fissaati = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faturalanmadurumu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fisislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bolum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depogiris = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depocikis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toplamaratoplam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toplamkdvtutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.geneltoplam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.odeme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ozelkod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fisislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokhareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.odeme_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.txt_nva_firmaadi = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_nva_fisno = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ddl_int_fisislemturu_id = New System.Windows.Forms.ComboBox()
        Me.msk_dat_fistarihi = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.msk_dat_fistarihi1 = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgv_tbl_stokfisliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(517, -148)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 134
        Me.Label14.Text = "Stok:"
        '
        'txtara
        '
        Me.txtara.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtara.Location = New System.Drawing.Point(555, -151)
        Me.txtara.Name = "txtara"
        Me.txtara.Size = New System.Drawing.Size(98, 20)
        Me.txtara.TabIndex = 133
        '
        'ddl_int_bolum_id
        '
        Me.ddl_int_bolum_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_bolum_id.FormattingEnabled = True
        Me.ddl_int_bolum_id.Location = New System.Drawing.Point(324, 3)
        Me.ddl_int_bolum_id.Name = "ddl_int_bolum_id"
        Me.ddl_int_bolum_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_bolum_id.TabIndex = 141
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(281, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "Bölüm:"
        '
        'btnfaturatarihsec
        '
        Me.btnfaturatarihsec.BackgroundImage = CType(resources.GetObject("btnfaturatarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnfaturatarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnfaturatarihsec.Image = CType(resources.GetObject("btnfaturatarihsec.Image"), System.Drawing.Image)
        Me.btnfaturatarihsec.Location = New System.Drawing.Point(945, 2)
        Me.btnfaturatarihsec.Name = "btnfaturatarihsec"
        Me.btnfaturatarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnfaturatarihsec.TabIndex = 139
        Me.btnfaturatarihsec.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(155, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 137
        Me.Label17.Text = "Depo:"
        '
        'ddl_int_depocikis_id
        '
        Me.ddl_int_depocikis_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depocikis_id.FormattingEnabled = True
        Me.ddl_int_depocikis_id.Location = New System.Drawing.Point(197, 5)
        Me.ddl_int_depocikis_id.Name = "ddl_int_depocikis_id"
        Me.ddl_int_depocikis_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depocikis_id.TabIndex = 136
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(821, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 138
        Me.Label2.Text = "Fiş Tarihi:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(547, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 13)
        Me.Label21.TabIndex = 127
        Me.Label21.Text = "Stok:"
        '
        'txt_nva_stokadi
        '
        Me.txt_nva_stokadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokadi.Location = New System.Drawing.Point(575, 4)
        Me.txt_nva_stokadi.Name = "txt_nva_stokadi"
        Me.txt_nva_stokadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokadi.TabIndex = 143
        '
        'btnacilisfisi
        '
        Me.btnacilisfisi.Image = CType(resources.GetObject("btnacilisfisi.Image"), System.Drawing.Image)
        Me.btnacilisfisi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnacilisfisi.Location = New System.Drawing.Point(7, 11)
        Me.btnacilisfisi.Name = "btnacilisfisi"
        Me.btnacilisfisi.Size = New System.Drawing.Size(94, 30)
        Me.btnacilisfisi.TabIndex = 35
        Me.btnacilisfisi.Text = "Stok Açılış Fişi"
        Me.btnacilisfisi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnacilisfisi.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.GroupBox1.Controls.Add(Me.btntemizle)
        Me.GroupBox1.Controls.Add(Me.btntasarla)
        Me.GroupBox1.Controls.Add(Me.btnrapor)
        Me.GroupBox1.Controls.Add(Me.btncikisfisi)
        Me.GroupBox1.Controls.Add(Me.btngirisfisi)
        Me.GroupBox1.Controls.Add(Me.btnguncelle)
        Me.GroupBox1.Controls.Add(Me.btnfissil)
        Me.GroupBox1.Controls.Add(Me.btnacilisfisi)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 388)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1247, 67)
        Me.GroupBox1.TabIndex = 148
        Me.GroupBox1.TabStop = False
        '
        'btntemizle
        '
        Me.btntemizle.Image = CType(resources.GetObject("btntemizle.Image"), System.Drawing.Image)
        Me.btntemizle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntemizle.Location = New System.Drawing.Point(312, 12)
        Me.btntemizle.Name = "btntemizle"
        Me.btntemizle.Size = New System.Drawing.Size(62, 30)
        Me.btntemizle.TabIndex = 167
        Me.btntemizle.Text = "Temizle"
        Me.btntemizle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntemizle.UseVisualStyleBackColor = True
        '
        'btntasarla
        '
        Me.btntasarla.Image = CType(resources.GetObject("btntasarla.Image"), System.Drawing.Image)
        Me.btntasarla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntasarla.Location = New System.Drawing.Point(600, 11)
        Me.btntasarla.Name = "btntasarla"
        Me.btntasarla.Size = New System.Drawing.Size(54, 55)
        Me.btntasarla.TabIndex = 166
        Me.btntasarla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntasarla.UseVisualStyleBackColor = True
        '
        'btnrapor
        '
        Me.btnrapor.AutoSize = True
        Me.btnrapor.Image = CType(resources.GetObject("btnrapor.Image"), System.Drawing.Image)
        Me.btnrapor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrapor.Location = New System.Drawing.Point(545, 10)
        Me.btnrapor.Name = "btnrapor"
        Me.btnrapor.Size = New System.Drawing.Size(56, 56)
        Me.btnrapor.TabIndex = 165
        Me.btnrapor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnrapor.UseVisualStyleBackColor = True
        '
        'btncikisfisi
        '
        Me.btncikisfisi.Image = CType(resources.GetObject("btncikisfisi.Image"), System.Drawing.Image)
        Me.btncikisfisi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncikisfisi.Location = New System.Drawing.Point(206, 11)
        Me.btncikisfisi.Name = "btncikisfisi"
        Me.btncikisfisi.Size = New System.Drawing.Size(100, 30)
        Me.btncikisfisi.TabIndex = 40
        Me.btncikisfisi.Text = "Stok Çıkış Fişi"
        Me.btncikisfisi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btncikisfisi.UseVisualStyleBackColor = True
        '
        'btngirisfisi
        '
        Me.btngirisfisi.Image = CType(resources.GetObject("btngirisfisi.Image"), System.Drawing.Image)
        Me.btngirisfisi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btngirisfisi.Location = New System.Drawing.Point(104, 11)
        Me.btngirisfisi.Name = "btngirisfisi"
        Me.btngirisfisi.Size = New System.Drawing.Size(96, 30)
        Me.btngirisfisi.TabIndex = 39
        Me.btngirisfisi.Text = "Stok Giriş Fişi"
        Me.btngirisfisi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btngirisfisi.UseVisualStyleBackColor = True
        '
        'btnguncelle
        '
        Me.btnguncelle.Image = CType(resources.GetObject("btnguncelle.Image"), System.Drawing.Image)
        Me.btnguncelle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnguncelle.Location = New System.Drawing.Point(379, 13)
        Me.btnguncelle.Name = "btnguncelle"
        Me.btnguncelle.Size = New System.Drawing.Size(86, 30)
        Me.btnguncelle.TabIndex = 38
        Me.btnguncelle.Text = "Fiş Güncelle"
        Me.btnguncelle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnguncelle.UseVisualStyleBackColor = True
        '
        'btnfissil
        '
        Me.btnfissil.Image = CType(resources.GetObject("btnfissil.Image"), System.Drawing.Image)
        Me.btnfissil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfissil.Location = New System.Drawing.Point(471, 14)
        Me.btnfissil.Name = "btnfissil"
        Me.btnfissil.Size = New System.Drawing.Size(58, 30)
        Me.btnfissil.TabIndex = 37
        Me.btnfissil.Text = "Fiş Sil"
        Me.btnfissil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnfissil.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(230, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 13)
        Me.Label3.TabIndex = 23
        '
        'dgv_tbl_stokfisliste
        '
        Me.dgv_tbl_stokfisliste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_stokfisliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_stokfisliste.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_stokfisliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_stokfisliste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fis_id, Me.fisno, Me.fistarihi, Me.fissaati, Me.faturalanmadurumu, Me.fisislemturu, Me.bolum, Me.depogiris, Me.depocikis, Me.cariadi, Me.toplamaratoplam, Me.toplamkdvtutari, Me.geneltoplam, Me.odeme, Me.aciklama, Me.stokadi, Me.ozelkod, Me.stokkodu, Me.fisislemturu_id, Me.stokhareket_id, Me.odeme_id})
        Me.dgv_tbl_stokfisliste.Location = New System.Drawing.Point(6, 33)
        Me.dgv_tbl_stokfisliste.Name = "dgv_tbl_stokfisliste"
        Me.dgv_tbl_stokfisliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_stokfisliste.Size = New System.Drawing.Size(1253, 349)
        Me.dgv_tbl_stokfisliste.TabIndex = 132
        '
        'fis_id
        '
        Me.fis_id.DataPropertyName = "fis_id"
        Me.fis_id.HeaderText = "fis_id"
        Me.fis_id.Name = "fis_id"
        Me.fis_id.Visible = False
        '
        'fisno
        '
        Me.fisno.DataPropertyName = "fisno"
        Me.fisno.HeaderText = "Fiş No"
        Me.fisno.Name = "fisno"
        '
        'fistarihi
        '
        Me.fistarihi.DataPropertyName = "fistarihi"
        Me.fistarihi.HeaderText = "Fiş Tarihi"
        Me.fistarihi.Name = "fistarihi"
        '
        'fissaati
        '
        Me.fissaati.DataPropertyName = "fissaati"
        Me.fissaati.HeaderText = "Fiş Saati"
        Me.fissaati.Name = "fissaati"
        '
        'faturalanmadurumu
        '
        Me.faturalanmadurumu.DataPropertyName = "faturalanmadurumu"
        Me.faturalanmadurumu.HeaderText = "Durumu"
        Me.faturalanmadurumu.Name = "faturalanmadurumu"
        '
        'fisislemturu
        '
        Me.fisislemturu.DataPropertyName = "fisislemturu"
        Me.fisislemturu.HeaderText = "Fiş Türü"
        Me.fisislemturu.Name = "fisislemturu"
        '
        'bolum
        '
        Me.bolum.DataPropertyName = "bolum"
        Me.bolum.HeaderText = "Bölüm"
        Me.bolum.Name = "bolum"
        '
        'depogiris
        '
        Me.depogiris.DataPropertyName = "depogiris"
        Me.depogiris.HeaderText = "Depo Giriş"
        Me.depogiris.Name = "depogiris"
        '
        'depocikis
        '
        Me.depocikis.DataPropertyName = "depocikis"
        Me.depocikis.HeaderText = "Depo Çıkış"
        Me.depocikis.Name = "depocikis"
        '
        'cariadi
        '
        Me.cariadi.DataPropertyName = "cariadi"
        Me.cariadi.HeaderText = "Cari"
        Me.cariadi.Name = "cariadi"
        '
        'toplamaratoplam
        '
        Me.toplamaratoplam.DataPropertyName = "toplamaratoplam"
        Me.toplamaratoplam.HeaderText = "Ara Toplam"
        Me.toplamaratoplam.Name = "toplamaratoplam"
        '
        'toplamkdvtutari
        '
        Me.toplamkdvtutari.DataPropertyName = "toplamkdvtutari"
        Me.toplamkdvtutari.HeaderText = "Kdv Tutarı"
        Me.toplamkdvtutari.Name = "toplamkdvtutari"
        '
        'geneltoplam
        '
        Me.geneltoplam.DataPropertyName = "geneltoplam"
        Me.geneltoplam.HeaderText = "Tutar"
        Me.geneltoplam.Name = "geneltoplam"
        '
        'odeme
        '
        Me.odeme.DataPropertyName = "odeme"
        Me.odeme.HeaderText = "Açık/Kapalı Fiş"
        Me.odeme.Name = "odeme"
        '
        'aciklama
        '
        Me.aciklama.DataPropertyName = "aciklama"
        Me.aciklama.HeaderText = "Açıklama"
        Me.aciklama.Name = "aciklama"
        '
        'stokadi
        '
        Me.stokadi.DataPropertyName = "stokadi"
        Me.stokadi.HeaderText = "stokadi"
        Me.stokadi.Name = "stokadi"
        Me.stokadi.Visible = False
        '
        'ozelkod
        '
        Me.ozelkod.DataPropertyName = "ozelkod"
        Me.ozelkod.HeaderText = "ozelkod"
        Me.ozelkod.Name = "ozelkod"
        Me.ozelkod.Visible = False
        '
        'stokkodu
        '
        Me.stokkodu.DataPropertyName = "stokkodu"
        Me.stokkodu.HeaderText = "stokkodu"
        Me.stokkodu.Name = "stokkodu"
        Me.stokkodu.Visible = False
        '
        'fisislemturu_id
        '
        Me.fisislemturu_id.DataPropertyName = "fisislemturu_id"
        Me.fisislemturu_id.HeaderText = "fisislemturu_id"
        Me.fisislemturu_id.Name = "fisislemturu_id"
        Me.fisislemturu_id.Visible = False
        '
        'stokhareket_id
        '
        Me.stokhareket_id.DataPropertyName = "stokhareket_id"
        Me.stokhareket_id.HeaderText = "stokhareket_id"
        Me.stokhareket_id.Name = "stokhareket_id"
        Me.stokhareket_id.Visible = False
        '
        'odeme_id
        '
        Me.odeme_id.DataPropertyName = "odeme_id"
        Me.odeme_id.HeaderText = "odeme_id"
        Me.odeme_id.Name = "odeme_id"
        Me.odeme_id.Visible = False
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(15, 458)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 167
        '
        'txt_nva_firmaadi
        '
        Me.txt_nva_firmaadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_firmaadi.Location = New System.Drawing.Point(441, 4)
        Me.txt_nva_firmaadi.Name = "txt_nva_firmaadi"
        Me.txt_nva_firmaadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_firmaadi.TabIndex = 169
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(408, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 168
        Me.Label5.Text = "Firma:"
        '
        'txt_nva_fisno
        '
        Me.txt_nva_fisno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_fisno.Location = New System.Drawing.Point(49, 4)
        Me.txt_nva_fisno.Name = "txt_nva_fisno"
        Me.txt_nva_fisno.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_fisno.TabIndex = 171
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 170
        Me.Label6.Text = "Fiş No:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(681, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 173
        Me.Label4.Text = "Fiş Türü:"
        '
        'ddl_int_fisislemturu_id
        '
        Me.ddl_int_fisislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_fisislemturu_id.FormattingEnabled = True
        Me.ddl_int_fisislemturu_id.Location = New System.Drawing.Point(730, 3)
        Me.ddl_int_fisislemturu_id.Name = "ddl_int_fisislemturu_id"
        Me.ddl_int_fisislemturu_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_fisislemturu_id.TabIndex = 172
        '
        'msk_dat_fistarihi
        '
        Me.msk_dat_fistarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_fistarihi.Location = New System.Drawing.Point(870, 6)
        Me.msk_dat_fistarihi.Mask = "00/00/0000"
        Me.msk_dat_fistarihi.Name = "msk_dat_fistarihi"
        Me.msk_dat_fistarihi.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_fistarihi.TabIndex = 135
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(975, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 13)
        Me.Label7.TabIndex = 209
        Me.Label7.Text = "-"
        '
        'msk_dat_fistarihi1
        '
        Me.msk_dat_fistarihi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_fistarihi1.Location = New System.Drawing.Point(989, 5)
        Me.msk_dat_fistarihi1.Mask = "00/00/0000"
        Me.msk_dat_fistarihi1.Name = "msk_dat_fistarihi1"
        Me.msk_dat_fistarihi1.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_fistarihi1.TabIndex = 207
        Me.msk_dat_fistarihi1.ValidatingType = GetType(Date)
        '
        'btnsontarihsec
        '
        Me.btnsontarihsec.BackgroundImage = CType(resources.GetObject("btnsontarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnsontarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnsontarihsec.Image = CType(resources.GetObject("btnsontarihsec.Image"), System.Drawing.Image)
        Me.btnsontarihsec.Location = New System.Drawing.Point(1059, 3)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 208
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'StockReceiptListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1271, 461)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.msk_dat_fistarihi1)
        Me.Controls.Add(Me.btnsontarihsec)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ddl_int_fisislemturu_id)
        Me.Controls.Add(Me.txt_nva_fisno)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txt_nva_firmaadi)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txt_nva_stokadi)
        Me.Controls.Add(Me.ddl_int_bolum_id)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnfaturatarihsec)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ddl_int_depocikis_id)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.msk_dat_fistarihi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtara)
        Me.Controls.Add(Me.dgv_tbl_stokfisliste)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "StockReceiptListForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stok Fişleri"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgv_tbl_stokfisliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtara As System.Windows.Forms.TextBox
    Friend WithEvents ddl_int_bolum_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnfaturatarihsec As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_depocikis_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_stokadi As System.Windows.Forms.TextBox
    Friend WithEvents btnacilisfisi As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnguncelle As System.Windows.Forms.Button
    Friend WithEvents btnfissil As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgv_tbl_stokfisliste As System.Windows.Forms.DataGridView
    Friend WithEvents btncikisfisi As System.Windows.Forms.Button
    Friend WithEvents btngirisfisi As System.Windows.Forms.Button
    Friend WithEvents btntasarla As System.Windows.Forms.Button
    Friend WithEvents btnrapor As System.Windows.Forms.Button
    Friend WithEvents lbluyari As System.Windows.Forms.Label
    Friend WithEvents txt_nva_firmaadi As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_fisno As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_fisislemturu_id As System.Windows.Forms.ComboBox
    Friend WithEvents btntemizle As System.Windows.Forms.Button
    Friend WithEvents msk_dat_fistarihi As System.Windows.Forms.MaskedTextBox
    Friend WithEvents fis_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fisno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fistarihi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fissaati As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents faturalanmadurumu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fisislemturu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bolum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents depogiris As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents depocikis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cariadi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents toplamaratoplam As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents toplamkdvtutari As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents geneltoplam As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents odeme As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aciklama As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokadi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ozelkod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokkodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fisislemturu_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokhareket_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents odeme_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents msk_dat_fistarihi1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnsontarihsec As System.Windows.Forms.Button
End Class
