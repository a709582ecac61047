<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlstirsaliye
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlstirsaliye))
        Me.txt_nva_firmaadi = New System.Windows.Forms.TextBox()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btntemizle = New System.Windows.Forms.Button()
        Me.btntasarla = New System.Windows.Forms.Button()
        Me.btnrapor = New System.Windows.Forms.Button()
        Me.btncikisfisi = New System.Windows.Forms.Button()
        Me.btngirisfisi = New System.Windows.Forms.Button()
        Me.btnguncelle = New System.Windows.Forms.Button()
        Me.btnfissil = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_nva_stokadi = New System.Windows.Forms.TextBox()
        Me.btnfaturatarihsec = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ddl_int_depocikis_id = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.msk_dat_fistarihi = New System.Windows.Forms.MaskedTextBox()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.dgv_tbl_stokfisliste = New System.Windows.Forms.DataGridView()
        Me.irsaliye_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.irsaliyeno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.irsaliyetarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.irsaliyesaati = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vadetarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.durumu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.irsaliyeislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depogiris = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depocikis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toplamaratoplam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toplamkdvtutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.geneltoplam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ozelkod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.irsaliyeislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokhareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_nva_irsaliyeno = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ddl_int_irsaliyeislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.msk_dat_fistarihi1 = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgv_tbl_stokfisliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt_nva_firmaadi
        '
        Me.txt_nva_firmaadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_firmaadi.Location = New System.Drawing.Point(357, 6)
        Me.txt_nva_firmaadi.Name = "txt_nva_firmaadi"
        Me.txt_nva_firmaadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_firmaadi.TabIndex = 186
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(23, 475)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 184
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(316, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 185
        Me.Label5.Text = "Firma:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(772, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 182
        Me.Label4.Text = "İrsaliye Tarihi:"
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
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 399)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1191, 67)
        Me.GroupBox1.TabIndex = 183
        Me.GroupBox1.TabStop = False
        '
        'btntemizle
        '
        Me.btntemizle.Image = CType(resources.GetObject("btntemizle.Image"), System.Drawing.Image)
        Me.btntemizle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntemizle.Location = New System.Drawing.Point(215, 12)
        Me.btntemizle.Name = "btntemizle"
        Me.btntemizle.Size = New System.Drawing.Size(64, 30)
        Me.btntemizle.TabIndex = 167
        Me.btntemizle.Text = "Temizle"
        Me.btntemizle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntemizle.UseVisualStyleBackColor = True
        '
        'btntasarla
        '
        Me.btntasarla.Image = CType(resources.GetObject("btntasarla.Image"), System.Drawing.Image)
        Me.btntasarla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntasarla.Location = New System.Drawing.Point(547, 6)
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
        Me.btnrapor.Location = New System.Drawing.Point(485, 6)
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
        Me.btncikisfisi.Location = New System.Drawing.Point(109, 10)
        Me.btncikisfisi.Name = "btncikisfisi"
        Me.btncikisfisi.Size = New System.Drawing.Size(100, 30)
        Me.btncikisfisi.TabIndex = 40
        Me.btncikisfisi.Text = "Sevk İrsaliyesi"
        Me.btncikisfisi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btncikisfisi.UseVisualStyleBackColor = True
        '
        'btngirisfisi
        '
        Me.btngirisfisi.Image = CType(resources.GetObject("btngirisfisi.Image"), System.Drawing.Image)
        Me.btngirisfisi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btngirisfisi.Location = New System.Drawing.Point(7, 10)
        Me.btngirisfisi.Name = "btngirisfisi"
        Me.btngirisfisi.Size = New System.Drawing.Size(96, 30)
        Me.btngirisfisi.TabIndex = 39
        Me.btngirisfisi.Text = "Alım İrsaliyesi"
        Me.btngirisfisi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btngirisfisi.UseVisualStyleBackColor = True
        '
        'btnguncelle
        '
        Me.btnguncelle.Image = CType(resources.GetObject("btnguncelle.Image"), System.Drawing.Image)
        Me.btnguncelle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnguncelle.Location = New System.Drawing.Point(285, 12)
        Me.btnguncelle.Name = "btnguncelle"
        Me.btnguncelle.Size = New System.Drawing.Size(108, 30)
        Me.btnguncelle.TabIndex = 38
        Me.btnguncelle.Text = "İrsaliye Güncelle"
        Me.btnguncelle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnguncelle.UseVisualStyleBackColor = True
        '
        'btnfissil
        '
        Me.btnfissil.Image = CType(resources.GetObject("btnfissil.Image"), System.Drawing.Image)
        Me.btnfissil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfissil.Location = New System.Drawing.Point(399, 11)
        Me.btnfissil.Name = "btnfissil"
        Me.btnfissil.Size = New System.Drawing.Size(80, 30)
        Me.btnfissil.TabIndex = 37
        Me.btnfissil.Text = "İrsaliye Sil"
        Me.btnfissil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnfissil.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(133, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(0, 13)
        Me.Label3.TabIndex = 23
        '
        'txt_nva_stokadi
        '
        Me.txt_nva_stokadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokadi.Location = New System.Drawing.Point(501, 6)
        Me.txt_nva_stokadi.Name = "txt_nva_stokadi"
        Me.txt_nva_stokadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokadi.TabIndex = 181
        '
        'btnfaturatarihsec
        '
        Me.btnfaturatarihsec.BackgroundImage = CType(resources.GetObject("btnfaturatarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnfaturatarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnfaturatarihsec.Image = CType(resources.GetObject("btnfaturatarihsec.Image"), System.Drawing.Image)
        Me.btnfaturatarihsec.Location = New System.Drawing.Point(929, 3)
        Me.btnfaturatarihsec.Name = "btnfaturatarihsec"
        Me.btnfaturatarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnfaturatarihsec.TabIndex = 178
        Me.btnfaturatarihsec.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(186, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 176
        Me.Label17.Text = "Depo:"
        '
        'ddl_int_depocikis_id
        '
        Me.ddl_int_depocikis_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depocikis_id.FormattingEnabled = True
        Me.ddl_int_depocikis_id.Location = New System.Drawing.Point(236, 7)
        Me.ddl_int_depocikis_id.Name = "ddl_int_depocikis_id"
        Me.ddl_int_depocikis_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depocikis_id.TabIndex = 175
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(463, 13)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 13)
        Me.Label21.TabIndex = 170
        Me.Label21.Text = "Stok:"
        '
        'msk_dat_fistarihi
        '
        Me.msk_dat_fistarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_fistarihi.Location = New System.Drawing.Point(857, 7)
        Me.msk_dat_fistarihi.Mask = "00/00/0000"
        Me.msk_dat_fistarihi.Name = "msk_dat_fistarihi"
        Me.msk_dat_fistarihi.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_fistarihi.TabIndex = 174
        Me.msk_dat_fistarihi.ValidatingType = GetType(Date)
        '
        'txtara
        '
        Me.txtara.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtara.Location = New System.Drawing.Point(544, -157)
        Me.txtara.Name = "txtara"
        Me.txtara.Size = New System.Drawing.Size(98, 20)
        Me.txtara.TabIndex = 172
        '
        'dgv_tbl_stokfisliste
        '
        Me.dgv_tbl_stokfisliste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_stokfisliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_stokfisliste.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_stokfisliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_stokfisliste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.irsaliye_id, Me.irsaliyeno, Me.irsaliyetarihi, Me.irsaliyesaati, Me.vadetarihi, Me.durumu, Me.irsaliyeislemturu, Me.depogiris, Me.depocikis, Me.cariadi, Me.toplamaratoplam, Me.toplamkdvtutari, Me.geneltoplam, Me.aciklama, Me.stokadi, Me.ozelkod, Me.stokkodu, Me.irsaliyeislemturu_id, Me.stokhareket_id})
        Me.dgv_tbl_stokfisliste.Location = New System.Drawing.Point(7, 39)
        Me.dgv_tbl_stokfisliste.Name = "dgv_tbl_stokfisliste"
        Me.dgv_tbl_stokfisliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_stokfisliste.Size = New System.Drawing.Size(1193, 349)
        Me.dgv_tbl_stokfisliste.TabIndex = 171
        '
        'irsaliye_id
        '
        Me.irsaliye_id.DataPropertyName = "irsaliye_id"
        Me.irsaliye_id.HeaderText = "irsaliye_id"
        Me.irsaliye_id.Name = "irsaliye_id"
        Me.irsaliye_id.Visible = False
        '
        'irsaliyeno
        '
        Me.irsaliyeno.DataPropertyName = "irsaliyeno"
        Me.irsaliyeno.HeaderText = "İrsaliye No"
        Me.irsaliyeno.Name = "irsaliyeno"
        '
        'irsaliyetarihi
        '
        Me.irsaliyetarihi.DataPropertyName = "irsaliyetarihi"
        Me.irsaliyetarihi.HeaderText = "İrsaliye Tarihi"
        Me.irsaliyetarihi.Name = "irsaliyetarihi"
        '
        'irsaliyesaati
        '
        Me.irsaliyesaati.DataPropertyName = "irsaliyesaati"
        Me.irsaliyesaati.HeaderText = "İrsaliye Saati"
        Me.irsaliyesaati.Name = "irsaliyesaati"
        '
        'vadetarihi
        '
        Me.vadetarihi.DataPropertyName = "vadetarihi"
        Me.vadetarihi.HeaderText = "Vade Tarihi"
        Me.vadetarihi.Name = "vadetarihi"
        '
        'durumu
        '
        Me.durumu.DataPropertyName = "durumu"
        Me.durumu.HeaderText = "Durumu"
        Me.durumu.Name = "durumu"
        '
        'irsaliyeislemturu
        '
        Me.irsaliyeislemturu.DataPropertyName = "irsaliyeislemturu"
        Me.irsaliyeislemturu.HeaderText = "İrsaliye Türü"
        Me.irsaliyeislemturu.Name = "irsaliyeislemturu"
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
        'irsaliyeislemturu_id
        '
        Me.irsaliyeislemturu_id.DataPropertyName = "irsaliyeislemturu_id"
        Me.irsaliyeislemturu_id.HeaderText = "irsaliyeislemturu_id"
        Me.irsaliyeislemturu_id.Name = "irsaliyeislemturu_id"
        Me.irsaliyeislemturu_id.Visible = False
        '
        'stokhareket_id
        '
        Me.stokhareket_id.DataPropertyName = "stokhareket_id"
        Me.stokhareket_id.HeaderText = "stokhareket_id"
        Me.stokhareket_id.Name = "stokhareket_id"
        Me.stokhareket_id.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(506, -154)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 173
        Me.Label14.Text = "Stok:"
        '
        'txt_nva_irsaliyeno
        '
        Me.txt_nva_irsaliyeno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_irsaliyeno.Location = New System.Drawing.Point(83, 7)
        Me.txt_nva_irsaliyeno.Name = "txt_nva_irsaliyeno"
        Me.txt_nva_irsaliyeno.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_irsaliyeno.TabIndex = 188
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 187
        Me.Label1.Text = "İrsaliye No:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(607, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 190
        Me.Label2.Text = "İrsaliye Türü:"
        '
        'ddl_int_irsaliyeislemturu_id
        '
        Me.ddl_int_irsaliyeislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_irsaliyeislemturu_id.FormattingEnabled = True
        Me.ddl_int_irsaliyeislemturu_id.Location = New System.Drawing.Point(680, 4)
        Me.ddl_int_irsaliyeislemturu_id.Name = "ddl_int_irsaliyeislemturu_id"
        Me.ddl_int_irsaliyeislemturu_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_irsaliyeislemturu_id.TabIndex = 189
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(960, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 13)
        Me.Label7.TabIndex = 206
        Me.Label7.Text = "-"
        '
        'msk_dat_fistarihi1
        '
        Me.msk_dat_fistarihi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_fistarihi1.Location = New System.Drawing.Point(974, 6)
        Me.msk_dat_fistarihi1.Mask = "00/00/0000"
        Me.msk_dat_fistarihi1.Name = "msk_dat_fistarihi1"
        Me.msk_dat_fistarihi1.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_fistarihi1.TabIndex = 204
        Me.msk_dat_fistarihi1.ValidatingType = GetType(Date)
        '
        'btnsontarihsec
        '
        Me.btnsontarihsec.BackgroundImage = CType(resources.GetObject("btnsontarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnsontarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnsontarihsec.Image = CType(resources.GetObject("btnsontarihsec.Image"), System.Drawing.Image)
        Me.btnsontarihsec.Location = New System.Drawing.Point(1044, 4)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 205
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'frmlstirsaliye
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1212, 470)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.msk_dat_fistarihi1)
        Me.Controls.Add(Me.btnsontarihsec)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ddl_int_irsaliyeislemturu_id)
        Me.Controls.Add(Me.txt_nva_irsaliyeno)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_nva_firmaadi)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txt_nva_stokadi)
        Me.Controls.Add(Me.btnfaturatarihsec)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ddl_int_depocikis_id)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.msk_dat_fistarihi)
        Me.Controls.Add(Me.txtara)
        Me.Controls.Add(Me.dgv_tbl_stokfisliste)
        Me.Controls.Add(Me.Label14)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmlstirsaliye"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "İrsaliye Liste"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgv_tbl_stokfisliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txt_nva_firmaadi As TextBox
    Friend WithEvents lbluyari As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btntasarla As Button
    Friend WithEvents btnrapor As Button
    Friend WithEvents btncikisfisi As Button
    Friend WithEvents btngirisfisi As Button
    Friend WithEvents btnguncelle As Button
    Friend WithEvents btnfissil As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_nva_stokadi As TextBox
    Friend WithEvents btnfaturatarihsec As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents ddl_int_depocikis_id As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents msk_dat_fistarihi As MaskedTextBox
    Friend WithEvents txtara As TextBox
    Friend WithEvents dgv_tbl_stokfisliste As DataGridView
    Friend WithEvents Label14 As Label
    Friend WithEvents txt_nva_irsaliyeno As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ddl_int_irsaliyeislemturu_id As ComboBox
    Friend WithEvents btntemizle As Button
    Friend WithEvents irsaliye_id As DataGridViewTextBoxColumn
    Friend WithEvents irsaliyeno As DataGridViewTextBoxColumn
    Friend WithEvents irsaliyetarihi As DataGridViewTextBoxColumn
    Friend WithEvents irsaliyesaati As DataGridViewTextBoxColumn
    Friend WithEvents vadetarihi As DataGridViewTextBoxColumn
    Friend WithEvents durumu As DataGridViewTextBoxColumn
    Friend WithEvents irsaliyeislemturu As DataGridViewTextBoxColumn
    Friend WithEvents depogiris As DataGridViewTextBoxColumn
    Friend WithEvents depocikis As DataGridViewTextBoxColumn
    Friend WithEvents cariadi As DataGridViewTextBoxColumn
    Friend WithEvents toplamaratoplam As DataGridViewTextBoxColumn
    Friend WithEvents toplamkdvtutari As DataGridViewTextBoxColumn
    Friend WithEvents geneltoplam As DataGridViewTextBoxColumn
    Friend WithEvents aciklama As DataGridViewTextBoxColumn
    Friend WithEvents stokadi As DataGridViewTextBoxColumn
    Friend WithEvents ozelkod As DataGridViewTextBoxColumn
    Friend WithEvents stokkodu As DataGridViewTextBoxColumn
    Friend WithEvents irsaliyeislemturu_id As DataGridViewTextBoxColumn
    Friend WithEvents stokhareket_id As DataGridViewTextBoxColumn
    Friend WithEvents Label7 As Label
    Friend WithEvents msk_dat_fistarihi1 As MaskedTextBox
    Friend WithEvents btnsontarihsec As Button
End Class
