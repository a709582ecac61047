<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhrksenetcikis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmhrksenetcikis))
        Me.txt_mny_taksittutari = New System.Windows.Forms.TextBox()
        Me.btntaksitsil = New System.Windows.Forms.Button()
        Me.btnstokekle = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_mny_odenentutar = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.btncariliste = New System.Windows.Forms.Button()
        Me.btnkaydet = New System.Windows.Forms.Button()
        Me.txt_nva_aciklama = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.carihareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.carihareketdetay_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txt_int_carihareketdetay_id = New System.Windows.Forms.TextBox()
        Me.hareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.makbuztarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vadetarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cari_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.odenentutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.taksitsayisi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.taksittutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btntasarla = New System.Windows.Forms.Button()
        Me.btnrapor = New System.Windows.Forms.Button()
        Me.makbuzno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txt_mny_geneltutar = New System.Windows.Forms.TextBox()
        Me.txt_int_taksitsayisi = New System.Windows.Forms.TextBox()
        Me.msk_dat_vadetarihi = New System.Windows.Forms.MaskedTextBox()
        Me.btnodemetarsec = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ddl_int_hareket_id = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddl_int_cariislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnmakbuznoolustur = New System.Windows.Forms.Button()
        Me.txt_int_cari_id = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_int_carihareket_id = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_nva_cariadi = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_mny_tutar = New System.Windows.Forms.TextBox()
        Me.btncarikartac = New System.Windows.Forms.Button()
        Me.txt_nva_carikodu = New System.Windows.Forms.TextBox()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnl_tbl_kasahareket = New System.Windows.Forms.Panel()
        Me.msk_dat_makbuzsaati = New System.Windows.Forms.MaskedTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_nva_makbuzno = New System.Windows.Forms.TextBox()
        Me.msk_dat_makbuztarihi = New System.Windows.Forms.MaskedTextBox()
        Me.btnmakbuztarihsec = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dgv_tbl_kasaislem = New System.Windows.Forms.DataGridView()
        Me.grbislem.SuspendLayout()
        Me.pnl_tbl_kasahareket.SuspendLayout()
        CType(Me.dgv_tbl_kasaislem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt_mny_taksittutari
        '
        Me.txt_mny_taksittutari.BackColor = System.Drawing.Color.Red
        Me.txt_mny_taksittutari.ForeColor = System.Drawing.Color.White
        Me.txt_mny_taksittutari.Location = New System.Drawing.Point(593, 54)
        Me.txt_mny_taksittutari.Name = "txt_mny_taksittutari"
        Me.txt_mny_taksittutari.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_taksittutari.TabIndex = 190
        Me.txt_mny_taksittutari.Text = "0"
        '
        'btntaksitsil
        '
        Me.btntaksitsil.Image = CType(resources.GetObject("btntaksitsil.Image"), System.Drawing.Image)
        Me.btntaksitsil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntaksitsil.Location = New System.Drawing.Point(920, 126)
        Me.btntaksitsil.Name = "btntaksitsil"
        Me.btntaksitsil.Size = New System.Drawing.Size(93, 28)
        Me.btntaksitsil.TabIndex = 161
        Me.btntaksitsil.Text = "&Taksit Çıkar"
        Me.btntaksitsil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntaksitsil.UseVisualStyleBackColor = True
        '
        'btnstokekle
        '
        Me.btnstokekle.Image = CType(resources.GetObject("btnstokekle.Image"), System.Drawing.Image)
        Me.btnstokekle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnstokekle.Location = New System.Drawing.Point(827, 125)
        Me.btnstokekle.Name = "btnstokekle"
        Me.btnstokekle.Size = New System.Drawing.Size(87, 29)
        Me.btnstokekle.TabIndex = 160
        Me.btnstokekle.Text = "&Taksit Ekle"
        Me.btnstokekle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnstokekle.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(542, 133)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(97, 13)
        Me.Label10.TabIndex = 158
        Me.Label10.Text = "carihareketdetayid:"
        Me.Label10.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(515, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 156
        Me.Label9.Text = "Ödenen Tutar:"
        '
        'txt_mny_odenentutar
        '
        Me.txt_mny_odenentutar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_mny_odenentutar.Location = New System.Drawing.Point(593, 5)
        Me.txt_mny_odenentutar.Name = "txt_mny_odenentutar"
        Me.txt_mny_odenentutar.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_odenentutar.TabIndex = 155
        Me.txt_mny_odenentutar.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(521, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 154
        Me.Label6.Text = "Taksit Sayısı:"
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.btnyeni)
        Me.grbislem.Controls.Add(Me.btncariliste)
        Me.grbislem.Controls.Add(Me.btnkaydet)
        Me.grbislem.Location = New System.Drawing.Point(3, 240)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(1016, 48)
        Me.grbislem.TabIndex = 184
        Me.grbislem.TabStop = False
        '
        'btnyeni
        '
        Me.btnyeni.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.btnyeni.Location = New System.Drawing.Point(182, 10)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(30, 30)
        Me.btnyeni.TabIndex = 35
        Me.btnyeni.UseVisualStyleBackColor = True
        '
        'btncariliste
        '
        Me.btncariliste.Image = CType(resources.GetObject("btncariliste.Image"), System.Drawing.Image)
        Me.btncariliste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncariliste.Location = New System.Drawing.Point(248, 12)
        Me.btncariliste.Name = "btncariliste"
        Me.btncariliste.Size = New System.Drawing.Size(113, 26)
        Me.btncariliste.TabIndex = 149
        Me.btncariliste.Text = "&Senet İşlem Liste"
        Me.btncariliste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btncariliste.UseVisualStyleBackColor = True
        '
        'btnkaydet
        '
        Me.btnkaydet.Image = CType(resources.GetObject("btnkaydet.Image"), System.Drawing.Image)
        Me.btnkaydet.Location = New System.Drawing.Point(212, 10)
        Me.btnkaydet.Name = "btnkaydet"
        Me.btnkaydet.Size = New System.Drawing.Size(30, 30)
        Me.btnkaydet.TabIndex = 36
        Me.btnkaydet.UseVisualStyleBackColor = True
        '
        'txt_nva_aciklama
        '
        Me.txt_nva_aciklama.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_aciklama.Location = New System.Drawing.Point(59, 184)
        Me.txt_nva_aciklama.Multiline = True
        Me.txt_nva_aciklama.Name = "txt_nva_aciklama"
        Me.txt_nva_aciklama.Size = New System.Drawing.Size(960, 55)
        Me.txt_nva_aciklama.TabIndex = 183
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(521, 59)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(69, 13)
        Me.Label17.TabIndex = 170
        Me.Label17.Text = "Taksit Tutarı:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(524, 83)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 13)
        Me.Label12.TabIndex = 166
        Me.Label12.Text = "Genel Tutar:"
        '
        'carihareket_id
        '
        Me.carihareket_id.DataPropertyName = "carihareket_id"
        Me.carihareket_id.HeaderText = "carihareket_id"
        Me.carihareket_id.Name = "carihareket_id"
        Me.carihareket_id.Visible = False
        Me.carihareket_id.Width = 99
        '
        'carihareketdetay_id
        '
        Me.carihareketdetay_id.DataPropertyName = "carihareketdetay_id"
        Me.carihareketdetay_id.HeaderText = "carihareketdetay_id"
        Me.carihareketdetay_id.Name = "carihareketdetay_id"
        Me.carihareketdetay_id.Visible = False
        Me.carihareketdetay_id.Width = 125
        '
        'txt_int_carihareketdetay_id
        '
        Me.txt_int_carihareketdetay_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_carihareketdetay_id.Location = New System.Drawing.Point(642, 130)
        Me.txt_int_carihareketdetay_id.Name = "txt_int_carihareketdetay_id"
        Me.txt_int_carihareketdetay_id.ReadOnly = True
        Me.txt_int_carihareketdetay_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_carihareketdetay_id.TabIndex = 157
        Me.txt_int_carihareketdetay_id.Text = "-1"
        Me.txt_int_carihareketdetay_id.Visible = False
        '
        'hareket_id
        '
        Me.hareket_id.DataPropertyName = "hareket_id"
        Me.hareket_id.HeaderText = "hareket_id"
        Me.hareket_id.Name = "hareket_id"
        Me.hareket_id.Visible = False
        Me.hareket_id.Width = 82
        '
        'makbuztarihi
        '
        Me.makbuztarihi.DataPropertyName = "makbuztarihi"
        Me.makbuztarihi.HeaderText = "Makbuz tarihi"
        Me.makbuztarihi.Name = "makbuztarihi"
        Me.makbuztarihi.Width = 95
        '
        'vadetarihi
        '
        Me.vadetarihi.DataPropertyName = "vadetarihi"
        Me.vadetarihi.HeaderText = "Vade Tarihi"
        Me.vadetarihi.Name = "vadetarihi"
        Me.vadetarihi.Width = 86
        '
        'cariislemturu
        '
        Me.cariislemturu.DataPropertyName = "cariislemturu"
        Me.cariislemturu.HeaderText = "İşlem Türü"
        Me.cariislemturu.Name = "cariislemturu"
        Me.cariislemturu.Visible = False
        Me.cariislemturu.Width = 81
        '
        'cariislemturu_id
        '
        Me.cariislemturu_id.DataPropertyName = "cariislemturu_id"
        Me.cariislemturu_id.HeaderText = "cariislemturu_id"
        Me.cariislemturu_id.Name = "cariislemturu_id"
        Me.cariislemturu_id.Visible = False
        Me.cariislemturu_id.Width = 104
        '
        'cari_id
        '
        Me.cari_id.DataPropertyName = "cari_id"
        Me.cari_id.HeaderText = "cari_id"
        Me.cari_id.Name = "cari_id"
        Me.cari_id.Visible = False
        Me.cari_id.Width = 63
        '
        'tutar
        '
        Me.tutar.DataPropertyName = "tutar"
        Me.tutar.HeaderText = "Tutar"
        Me.tutar.Name = "tutar"
        Me.tutar.Visible = False
        Me.tutar.Width = 57
        '
        'odenentutar
        '
        Me.odenentutar.DataPropertyName = "odenentutar"
        Me.odenentutar.HeaderText = "Ödenen tutar"
        Me.odenentutar.Name = "odenentutar"
        Me.odenentutar.Visible = False
        Me.odenentutar.Width = 94
        '
        'taksitsayisi
        '
        Me.taksitsayisi.DataPropertyName = "taksitsayisi"
        Me.taksitsayisi.HeaderText = "Taksit sayisi"
        Me.taksitsayisi.Name = "taksitsayisi"
        Me.taksitsayisi.Visible = False
        Me.taksitsayisi.Width = 89
        '
        'taksittutari
        '
        Me.taksittutari.DataPropertyName = "taksittutari"
        Me.taksittutari.HeaderText = "Taksit Tutarı"
        Me.taksittutari.Name = "taksittutari"
        Me.taksittutari.Width = 91
        '
        'aciklama
        '
        Me.aciklama.DataPropertyName = "aciklama"
        Me.aciklama.HeaderText = "Açıklama"
        Me.aciklama.Name = "aciklama"
        Me.aciklama.Width = 75
        '
        'btntasarla
        '
        Me.btntasarla.Image = CType(resources.GetObject("btntasarla.Image"), System.Drawing.Image)
        Me.btntasarla.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btntasarla.Location = New System.Drawing.Point(920, 61)
        Me.btntasarla.Name = "btntasarla"
        Me.btntasarla.Size = New System.Drawing.Size(54, 55)
        Me.btntasarla.TabIndex = 189
        Me.btntasarla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntasarla.UseVisualStyleBackColor = False
        '
        'btnrapor
        '
        Me.btnrapor.AutoSize = True
        Me.btnrapor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.btnrapor.Image = CType(resources.GetObject("btnrapor.Image"), System.Drawing.Image)
        Me.btnrapor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnrapor.Location = New System.Drawing.Point(858, 61)
        Me.btnrapor.Name = "btnrapor"
        Me.btnrapor.Size = New System.Drawing.Size(56, 56)
        Me.btnrapor.TabIndex = 188
        Me.btnrapor.Text = "Senet"
        Me.btnrapor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnrapor.UseVisualStyleBackColor = False
        '
        'makbuzno
        '
        Me.makbuzno.DataPropertyName = "makbuzno"
        Me.makbuzno.HeaderText = "Makbuzno"
        Me.makbuzno.Name = "makbuzno"
        Me.makbuzno.Width = 82
        '
        'txt_mny_geneltutar
        '
        Me.txt_mny_geneltutar.BackColor = System.Drawing.Color.Red
        Me.txt_mny_geneltutar.ForeColor = System.Drawing.Color.White
        Me.txt_mny_geneltutar.Location = New System.Drawing.Point(593, 78)
        Me.txt_mny_geneltutar.Name = "txt_mny_geneltutar"
        Me.txt_mny_geneltutar.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_geneltutar.TabIndex = 191
        Me.txt_mny_geneltutar.Text = "0"
        '
        'txt_int_taksitsayisi
        '
        Me.txt_int_taksitsayisi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_taksitsayisi.Location = New System.Drawing.Point(593, 32)
        Me.txt_int_taksitsayisi.Name = "txt_int_taksitsayisi"
        Me.txt_int_taksitsayisi.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_taksitsayisi.TabIndex = 153
        Me.txt_int_taksitsayisi.Text = "1"
        '
        'msk_dat_vadetarihi
        '
        Me.msk_dat_vadetarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_vadetarihi.Location = New System.Drawing.Point(101, 28)
        Me.msk_dat_vadetarihi.Mask = "00/00/0000"
        Me.msk_dat_vadetarihi.Name = "msk_dat_vadetarihi"
        Me.msk_dat_vadetarihi.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_vadetarihi.TabIndex = 150
        Me.msk_dat_vadetarihi.ValidatingType = GetType(Date)
        '
        'btnodemetarsec
        '
        Me.btnodemetarsec.BackgroundImage = CType(resources.GetObject("btnodemetarsec.BackgroundImage"), System.Drawing.Image)
        Me.btnodemetarsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnodemetarsec.Image = CType(resources.GetObject("btnodemetarsec.Image"), System.Drawing.Image)
        Me.btnodemetarsec.Location = New System.Drawing.Point(171, 26)
        Me.btnodemetarsec.Name = "btnodemetarsec"
        Me.btnodemetarsec.Size = New System.Drawing.Size(28, 25)
        Me.btnodemetarsec.TabIndex = 152
        Me.btnodemetarsec.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 151
        Me.Label5.Text = "İlk Taksit Tarihi:"
        '
        'ddl_int_hareket_id
        '
        Me.ddl_int_hareket_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_hareket_id.Enabled = False
        Me.ddl_int_hareket_id.FormattingEnabled = True
        Me.ddl_int_hareket_id.Location = New System.Drawing.Point(101, 106)
        Me.ddl_int_hareket_id.Name = "ddl_int_hareket_id"
        Me.ddl_int_hareket_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_hareket_id.TabIndex = 144
        Me.ddl_int_hareket_id.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(50, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 143
        Me.Label3.Text = "Hareket:"
        Me.Label3.Visible = False
        '
        'ddl_int_cariislemturu_id
        '
        Me.ddl_int_cariislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_cariislemturu_id.Enabled = False
        Me.ddl_int_cariislemturu_id.FormattingEnabled = True
        Me.ddl_int_cariislemturu_id.Location = New System.Drawing.Point(101, 79)
        Me.ddl_int_cariislemturu_id.Name = "ddl_int_cariislemturu_id"
        Me.ddl_int_cariislemturu_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_cariislemturu_id.TabIndex = 142
        Me.ddl_int_cariislemturu_id.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(39, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 141
        Me.Label2.Text = "İşlem Türü:"
        Me.Label2.Visible = False
        '
        'btnmakbuznoolustur
        '
        Me.btnmakbuznoolustur.Image = CType(resources.GetObject("btnmakbuznoolustur.Image"), System.Drawing.Image)
        Me.btnmakbuznoolustur.Location = New System.Drawing.Point(171, 52)
        Me.btnmakbuznoolustur.Name = "btnmakbuznoolustur"
        Me.btnmakbuznoolustur.Size = New System.Drawing.Size(22, 20)
        Me.btnmakbuznoolustur.TabIndex = 135
        Me.btnmakbuznoolustur.UseVisualStyleBackColor = True
        '
        'txt_int_cari_id
        '
        Me.txt_int_cari_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_cari_id.Location = New System.Drawing.Point(353, 4)
        Me.txt_int_cari_id.Name = "txt_int_cari_id"
        Me.txt_int_cari_id.ReadOnly = True
        Me.txt_int_cari_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_cari_id.TabIndex = 139
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(305, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 138
        Me.Label16.Text = "Cari No:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(315, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 134
        Me.Label7.Text = "Tutar:"
        '
        'txt_int_carihareket_id
        '
        Me.txt_int_carihareket_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_carihareket_id.Location = New System.Drawing.Point(430, 130)
        Me.txt_int_carihareket_id.Name = "txt_int_carihareket_id"
        Me.txt_int_carihareket_id.ReadOnly = True
        Me.txt_int_carihareket_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_carihareket_id.TabIndex = 132
        Me.txt_int_carihareket_id.Text = "-1"
        Me.txt_int_carihareket_id.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(356, 133)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 133
        Me.Label8.Text = "carihareketid:"
        Me.Label8.Visible = False
        '
        'txt_nva_cariadi
        '
        Me.txt_nva_cariadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_cariadi.Location = New System.Drawing.Point(352, 53)
        Me.txt_nva_cariadi.Name = "txt_nva_cariadi"
        Me.txt_nva_cariadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_cariadi.TabIndex = 137
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(303, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 136
        Me.Label1.Text = "Cari Adı:"
        '
        'txt_mny_tutar
        '
        Me.txt_mny_tutar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_mny_tutar.Location = New System.Drawing.Point(353, 79)
        Me.txt_mny_tutar.Name = "txt_mny_tutar"
        Me.txt_mny_tutar.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_tutar.TabIndex = 131
        Me.txt_mny_tutar.Text = "0"
        '
        'btncarikartac
        '
        Me.btncarikartac.Image = CType(resources.GetObject("btncarikartac.Image"), System.Drawing.Image)
        Me.btncarikartac.Location = New System.Drawing.Point(454, 1)
        Me.btncarikartac.Name = "btncarikartac"
        Me.btncarikartac.Size = New System.Drawing.Size(30, 25)
        Me.btncarikartac.TabIndex = 135
        Me.btncarikartac.UseVisualStyleBackColor = True
        '
        'txt_nva_carikodu
        '
        Me.txt_nva_carikodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_carikodu.Location = New System.Drawing.Point(352, 28)
        Me.txt_nva_carikodu.Name = "txt_nva_carikodu"
        Me.txt_nva_carikodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_carikodu.TabIndex = 134
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(70, 165)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 180
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 187)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 182
        Me.Label4.Text = "Açıklama:"
        '
        'pnl_tbl_kasahareket
        '
        Me.pnl_tbl_kasahareket.Controls.Add(Me.msk_dat_makbuzsaati)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_mny_geneltutar)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_mny_taksittutari)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.btntasarla)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.btnrapor)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label17)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label12)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.btntaksitsil)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.btnstokekle)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label10)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_int_carihareketdetay_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label9)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_mny_odenentutar)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label6)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_int_taksitsayisi)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.msk_dat_vadetarihi)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.btnodemetarsec)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label5)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.ddl_int_hareket_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label3)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.ddl_int_cariislemturu_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label2)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.btnmakbuznoolustur)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_int_cari_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label16)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label7)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label8)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_nva_cariadi)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_int_carihareket_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label1)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_mny_tutar)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.btncarikartac)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_nva_carikodu)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label11)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_nva_makbuzno)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.msk_dat_makbuztarihi)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.btnmakbuztarihsec)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label14)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label15)
        Me.pnl_tbl_kasahareket.Location = New System.Drawing.Point(3, 2)
        Me.pnl_tbl_kasahareket.Name = "pnl_tbl_kasahareket"
        Me.pnl_tbl_kasahareket.Size = New System.Drawing.Size(1016, 161)
        Me.pnl_tbl_kasahareket.TabIndex = 181
        '
        'msk_dat_makbuzsaati
        '
        Me.msk_dat_makbuzsaati.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuzsaati.Location = New System.Drawing.Point(200, 4)
        Me.msk_dat_makbuzsaati.Mask = "00:00:00"
        Me.msk_dat_makbuzsaati.Name = "msk_dat_makbuzsaati"
        Me.msk_dat_makbuzsaati.Size = New System.Drawing.Size(50, 20)
        Me.msk_dat_makbuzsaati.TabIndex = 192
        Me.msk_dat_makbuzsaati.ValidatingType = GetType(Date)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(293, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 133
        Me.Label11.Text = "Cari Kodu:"
        '
        'txt_nva_makbuzno
        '
        Me.txt_nva_makbuzno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_makbuzno.Location = New System.Drawing.Point(101, 53)
        Me.txt_nva_makbuzno.Name = "txt_nva_makbuzno"
        Me.txt_nva_makbuzno.Size = New System.Drawing.Size(68, 20)
        Me.txt_nva_makbuzno.TabIndex = 121
        '
        'msk_dat_makbuztarihi
        '
        Me.msk_dat_makbuztarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuztarihi.Location = New System.Drawing.Point(100, 4)
        Me.msk_dat_makbuztarihi.Mask = "00/00/0000"
        Me.msk_dat_makbuztarihi.Name = "msk_dat_makbuztarihi"
        Me.msk_dat_makbuztarihi.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_makbuztarihi.TabIndex = 41
        Me.msk_dat_makbuztarihi.ValidatingType = GetType(Date)
        '
        'btnmakbuztarihsec
        '
        Me.btnmakbuztarihsec.BackgroundImage = CType(resources.GetObject("btnmakbuztarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnmakbuztarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnmakbuztarihsec.Image = CType(resources.GetObject("btnmakbuztarihsec.Image"), System.Drawing.Image)
        Me.btnmakbuztarihsec.Location = New System.Drawing.Point(170, 2)
        Me.btnmakbuztarihsec.Name = "btnmakbuztarihsec"
        Me.btnmakbuztarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnmakbuztarihsec.TabIndex = 116
        Me.btnmakbuztarihsec.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(20, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 13)
        Me.Label14.TabIndex = 99
        Me.Label14.Text = "Makbuz Tarihi:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(33, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 98
        Me.Label15.Text = "Makbuz No:"
        '
        'dgv_tbl_kasaislem
        '
        ' AllCells autosizing throws while columns are added under Mono; the columns keep their designed widths.
        Me.dgv_tbl_kasaislem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.None
        Me.dgv_tbl_kasaislem.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedHeaders
        Me.dgv_tbl_kasaislem.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_kasaislem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_kasaislem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.carihareket_id, Me.carihareketdetay_id, Me.hareket_id, Me.makbuzno, Me.makbuztarihi, Me.vadetarihi, Me.cariislemturu, Me.cariislemturu_id, Me.cari_id, Me.tutar, Me.odenentutar, Me.taksitsayisi, Me.taksittutari, Me.aciklama})
        Me.dgv_tbl_kasaislem.Location = New System.Drawing.Point(3, 294)
        Me.dgv_tbl_kasaislem.Name = "dgv_tbl_kasaislem"
        Me.dgv_tbl_kasaislem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_kasaislem.Size = New System.Drawing.Size(1016, 179)
        Me.dgv_tbl_kasaislem.TabIndex = 185
        '
        'frmhrksenetcikis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1027, 482)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.txt_nva_aciklama)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnl_tbl_kasahareket)
        Me.Controls.Add(Me.dgv_tbl_kasaislem)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmhrksenetcikis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Senet Çıkışı"
        Me.grbislem.ResumeLayout(False)
        Me.pnl_tbl_kasahareket.ResumeLayout(False)
        Me.pnl_tbl_kasahareket.PerformLayout()
        CType(Me.dgv_tbl_kasaislem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_mny_taksittutari As TextBox
    Friend WithEvents btntaksitsil As Button
    Friend WithEvents btnstokekle As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents txt_mny_odenentutar As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents grbislem As GroupBox
    Friend WithEvents btnyeni As Button
    Friend WithEvents btncariliste As Button
    Friend WithEvents btnkaydet As Button
    Friend WithEvents txt_nva_aciklama As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents carihareket_id As DataGridViewTextBoxColumn
    Friend WithEvents carihareketdetay_id As DataGridViewTextBoxColumn
    Friend WithEvents txt_int_carihareketdetay_id As TextBox
    Friend WithEvents hareket_id As DataGridViewTextBoxColumn
    Friend WithEvents makbuztarihi As DataGridViewTextBoxColumn
    Friend WithEvents vadetarihi As DataGridViewTextBoxColumn
    Friend WithEvents cariislemturu As DataGridViewTextBoxColumn
    Friend WithEvents cariislemturu_id As DataGridViewTextBoxColumn
    Friend WithEvents cari_id As DataGridViewTextBoxColumn
    Friend WithEvents tutar As DataGridViewTextBoxColumn
    Friend WithEvents odenentutar As DataGridViewTextBoxColumn
    Friend WithEvents taksitsayisi As DataGridViewTextBoxColumn
    Friend WithEvents taksittutari As DataGridViewTextBoxColumn
    Friend WithEvents aciklama As DataGridViewTextBoxColumn
    Friend WithEvents btntasarla As Button
    Friend WithEvents btnrapor As Button
    Friend WithEvents makbuzno As DataGridViewTextBoxColumn
    Friend WithEvents txt_mny_geneltutar As TextBox
    Friend WithEvents txt_int_taksitsayisi As TextBox
    Friend WithEvents msk_dat_vadetarihi As MaskedTextBox
    Friend WithEvents btnodemetarsec As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents ddl_int_hareket_id As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ddl_int_cariislemturu_id As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnmakbuznoolustur As Button
    Friend WithEvents txt_int_cari_id As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txt_int_carihareket_id As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_nva_cariadi As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_mny_tutar As TextBox
    Friend WithEvents btncarikartac As Button
    Friend WithEvents txt_nva_carikodu As TextBox
    Friend WithEvents lbluyari As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents pnl_tbl_kasahareket As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents txt_nva_makbuzno As TextBox
    Friend WithEvents msk_dat_makbuztarihi As MaskedTextBox
    Friend WithEvents btnmakbuztarihsec As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents dgv_tbl_kasaislem As DataGridView
    Friend WithEvents msk_dat_makbuzsaati As MaskedTextBox
End Class
