<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmlstbankahesapislemleri
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlstbankahesapislemleri))
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ddl_int_banka_id = New System.Windows.Forms.ComboBox()
        Me.btnkasatarihsec = New System.Windows.Forms.Button()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.btnbankadanparacekme = New System.Windows.Forms.Button()
        Me.btnbankayaparayatirma = New System.Windows.Forms.Button()
        Me.btntemizle = New System.Windows.Forms.Button()
        Me.btntasarla = New System.Windows.Forms.Button()
        Me.btnrapor = New System.Windows.Forms.Button()
        Me.btnvirman = New System.Windows.Forms.Button()
        Me.btngelenhavale = New System.Windows.Forms.Button()
        Me.btnduzelt = New System.Windows.Forms.Button()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.btngidenhavale = New System.Windows.Forms.Button()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.msk_dat_makbuztarihi = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgv_tbl_bankaislem = New System.Windows.Forms.DataGridView()
        Me.bankahareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bankaislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gonderenhesap_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.alicihesap_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.makbuztarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.makbuzsaati = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cari_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasa_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasaadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.makbuzno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.banka_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.banka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.alicibanka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bankaislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txt_nva_cariadi = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddl_int_bankaislemturu_id = New System.Windows.Forms.ComboBox()
        Me.txt_nva_makbuzno = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.msk_dat_makbuztarihi1 = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.btnbankatahsil = New System.Windows.Forms.Button()
        Me.bankatediye = New System.Windows.Forms.Button()
        Me.grbislem.SuspendLayout()
        CType(Me.dgv_tbl_bankaislem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(391, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 13)
        Me.Label17.TabIndex = 170
        Me.Label17.Text = "Banka:"
        '
        'ddl_int_banka_id
        '
        Me.ddl_int_banka_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_banka_id.FormattingEnabled = True
        Me.ddl_int_banka_id.Location = New System.Drawing.Point(436, 2)
        Me.ddl_int_banka_id.Name = "ddl_int_banka_id"
        Me.ddl_int_banka_id.Size = New System.Drawing.Size(107, 21)
        Me.ddl_int_banka_id.TabIndex = 169
        '
        'btnkasatarihsec
        '
        Me.btnkasatarihsec.BackgroundImage = CType(resources.GetObject("btnkasatarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnkasatarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnkasatarihsec.Image = CType(resources.GetObject("btnkasatarihsec.Image"), System.Drawing.Image)
        Me.btnkasatarihsec.Location = New System.Drawing.Point(874, 3)
        Me.btnkasatarihsec.Name = "btnkasatarihsec"
        Me.btnkasatarihsec.Size = New System.Drawing.Size(28, 24)
        Me.btnkasatarihsec.TabIndex = 167
        Me.btnkasatarihsec.UseVisualStyleBackColor = True
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.btnbankatahsil)
        Me.grbislem.Controls.Add(Me.bankatediye)
        Me.grbislem.Controls.Add(Me.btnbankadanparacekme)
        Me.grbislem.Controls.Add(Me.btnbankayaparayatirma)
        Me.grbislem.Controls.Add(Me.btntemizle)
        Me.grbislem.Controls.Add(Me.btntasarla)
        Me.grbislem.Controls.Add(Me.btnrapor)
        Me.grbislem.Controls.Add(Me.btnvirman)
        Me.grbislem.Controls.Add(Me.btngelenhavale)
        Me.grbislem.Controls.Add(Me.btnduzelt)
        Me.grbislem.Controls.Add(Me.btnsil)
        Me.grbislem.Controls.Add(Me.btngidenhavale)
        Me.grbislem.Controls.Add(Me.lbluyari)
        Me.grbislem.Location = New System.Drawing.Point(-7, 380)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(1209, 69)
        Me.grbislem.TabIndex = 168
        Me.grbislem.TabStop = False
        '
        'btnbankadanparacekme
        '
        Me.btnbankadanparacekme.Image = CType(resources.GetObject("btnbankadanparacekme.Image"), System.Drawing.Image)
        Me.btnbankadanparacekme.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnbankadanparacekme.Location = New System.Drawing.Point(434, 13)
        Me.btnbankadanparacekme.Name = "btnbankadanparacekme"
        Me.btnbankadanparacekme.Size = New System.Drawing.Size(141, 30)
        Me.btnbankadanparacekme.TabIndex = 170
        Me.btnbankadanparacekme.Text = "Bankadan Para Çekme"
        Me.btnbankadanparacekme.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnbankadanparacekme.UseVisualStyleBackColor = True
        '
        'btnbankayaparayatirma
        '
        Me.btnbankayaparayatirma.Image = CType(resources.GetObject("btnbankayaparayatirma.Image"), System.Drawing.Image)
        Me.btnbankayaparayatirma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnbankayaparayatirma.Location = New System.Drawing.Point(301, 13)
        Me.btnbankayaparayatirma.Name = "btnbankayaparayatirma"
        Me.btnbankayaparayatirma.Size = New System.Drawing.Size(133, 30)
        Me.btnbankayaparayatirma.TabIndex = 169
        Me.btnbankayaparayatirma.Text = "Bankaya Para Yatırma"
        Me.btnbankayaparayatirma.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnbankayaparayatirma.UseVisualStyleBackColor = True
        '
        'btntemizle
        '
        Me.btntemizle.Image = CType(resources.GetObject("btntemizle.Image"), System.Drawing.Image)
        Me.btntemizle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntemizle.Location = New System.Drawing.Point(884, 13)
        Me.btntemizle.Name = "btntemizle"
        Me.btntemizle.Size = New System.Drawing.Size(67, 30)
        Me.btntemizle.TabIndex = 168
        Me.btntemizle.Text = "Temizle"
        Me.btntemizle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntemizle.UseVisualStyleBackColor = True
        '
        'btntasarla
        '
        Me.btntasarla.Image = CType(resources.GetObject("btntasarla.Image"), System.Drawing.Image)
        Me.btntasarla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntasarla.Location = New System.Drawing.Point(1149, 6)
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
        Me.btnrapor.Location = New System.Drawing.Point(1094, 5)
        Me.btnrapor.Name = "btnrapor"
        Me.btnrapor.Size = New System.Drawing.Size(56, 56)
        Me.btnrapor.TabIndex = 165
        Me.btnrapor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnrapor.UseVisualStyleBackColor = True
        '
        'btnvirman
        '
        Me.btnvirman.Image = CType(resources.GetObject("btnvirman.Image"), System.Drawing.Image)
        Me.btnvirman.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnvirman.Location = New System.Drawing.Point(203, 13)
        Me.btnvirman.Name = "btnvirman"
        Me.btnvirman.Size = New System.Drawing.Size(97, 30)
        Me.btnvirman.TabIndex = 40
        Me.btnvirman.Text = "Banka Virman"
        Me.btnvirman.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnvirman.UseVisualStyleBackColor = True
        '
        'btngelenhavale
        '
        Me.btngelenhavale.Image = CType(resources.GetObject("btngelenhavale.Image"), System.Drawing.Image)
        Me.btngelenhavale.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btngelenhavale.Location = New System.Drawing.Point(12, 13)
        Me.btngelenhavale.Name = "btngelenhavale"
        Me.btngelenhavale.Size = New System.Drawing.Size(95, 30)
        Me.btngelenhavale.TabIndex = 39
        Me.btngelenhavale.Text = "Gelen Havale"
        Me.btngelenhavale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btngelenhavale.UseVisualStyleBackColor = True
        '
        'btnduzelt
        '
        Me.btnduzelt.Image = CType(resources.GetObject("btnduzelt.Image"), System.Drawing.Image)
        Me.btnduzelt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnduzelt.Location = New System.Drawing.Point(954, 13)
        Me.btnduzelt.Name = "btnduzelt"
        Me.btnduzelt.Size = New System.Drawing.Size(66, 30)
        Me.btnduzelt.TabIndex = 38
        Me.btnduzelt.Text = "Değiştir"
        Me.btnduzelt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnduzelt.UseVisualStyleBackColor = True
        '
        'btnsil
        '
        Me.btnsil.Image = CType(resources.GetObject("btnsil.Image"), System.Drawing.Image)
        Me.btnsil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsil.Location = New System.Drawing.Point(1022, 13)
        Me.btnsil.Name = "btnsil"
        Me.btnsil.Size = New System.Drawing.Size(66, 30)
        Me.btnsil.TabIndex = 37
        Me.btnsil.Text = "Sil"
        Me.btnsil.UseVisualStyleBackColor = True
        '
        'btngidenhavale
        '
        Me.btngidenhavale.Image = CType(resources.GetObject("btngidenhavale.Image"), System.Drawing.Image)
        Me.btngidenhavale.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btngidenhavale.Location = New System.Drawing.Point(107, 13)
        Me.btngidenhavale.Name = "btngidenhavale"
        Me.btngidenhavale.Size = New System.Drawing.Size(98, 30)
        Me.btngidenhavale.TabIndex = 35
        Me.btngidenhavale.Text = "Giden Havale "
        Me.btngidenhavale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btngidenhavale.UseVisualStyleBackColor = True
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(384, 13)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 23
        '
        'msk_dat_makbuztarihi
        '
        Me.msk_dat_makbuztarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuztarihi.Location = New System.Drawing.Point(805, 5)
        Me.msk_dat_makbuztarihi.Mask = "00/00/0000"
        Me.msk_dat_makbuztarihi.Name = "msk_dat_makbuztarihi"
        Me.msk_dat_makbuztarihi.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_makbuztarihi.TabIndex = 165
        Me.msk_dat_makbuztarihi.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(725, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 166
        Me.Label2.Text = "Makbuz Tarihi:"
        '
        'dgv_tbl_bankaislem
        '
        Me.dgv_tbl_bankaislem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_bankaislem.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_bankaislem.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_bankaislem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_bankaislem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bankahareket_id, Me.bankaislemturu_id, Me.gonderenhesap_id, Me.alicihesap_id, Me.makbuztarihi, Me.makbuzsaati, Me.cari_id, Me.cariadi, Me.kasa_id, Me.kasaadi, Me.makbuzno, Me.banka_id, Me.banka, Me.alicibanka, Me.bankaislemturu, Me.tutar, Me.aciklama})
        Me.dgv_tbl_bankaislem.Location = New System.Drawing.Point(5, 29)
        Me.dgv_tbl_bankaislem.Name = "dgv_tbl_bankaislem"
        Me.dgv_tbl_bankaislem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_bankaislem.Size = New System.Drawing.Size(1197, 351)
        Me.dgv_tbl_bankaislem.TabIndex = 164
        '
        'bankahareket_id
        '
        Me.bankahareket_id.DataPropertyName = "bankahareket_id"
        Me.bankahareket_id.HeaderText = "bankahareket_id"
        Me.bankahareket_id.Name = "bankahareket_id"
        Me.bankahareket_id.Visible = False
        '
        'bankaislemturu_id
        '
        Me.bankaislemturu_id.DataPropertyName = "bankaislemturu_id"
        Me.bankaislemturu_id.HeaderText = "bankaislemturu_id"
        Me.bankaislemturu_id.Name = "bankaislemturu_id"
        Me.bankaislemturu_id.Visible = False
        '
        'gonderenhesap_id
        '
        Me.gonderenhesap_id.DataPropertyName = "gonderenhesap_id"
        Me.gonderenhesap_id.HeaderText = "gonderenhesap_id"
        Me.gonderenhesap_id.Name = "gonderenhesap_id"
        Me.gonderenhesap_id.Visible = False
        '
        'alicihesap_id
        '
        Me.alicihesap_id.DataPropertyName = "alicihesap_id"
        Me.alicihesap_id.HeaderText = "alicihesap_id"
        Me.alicihesap_id.Name = "alicihesap_id"
        Me.alicihesap_id.Visible = False
        '
        'makbuztarihi
        '
        Me.makbuztarihi.DataPropertyName = "makbuztarihi"
        Me.makbuztarihi.HeaderText = "Makbuz Tarihi"
        Me.makbuztarihi.Name = "makbuztarihi"
        '
        'makbuzsaati
        '
        Me.makbuzsaati.DataPropertyName = "makbuzsaati"
        Me.makbuzsaati.HeaderText = "Makbuz Saati"
        Me.makbuzsaati.Name = "makbuzsaati"
        '
        'cari_id
        '
        Me.cari_id.DataPropertyName = "cari_id"
        Me.cari_id.HeaderText = "cari_id"
        Me.cari_id.Name = "cari_id"
        Me.cari_id.Visible = False
        '
        'cariadi
        '
        Me.cariadi.DataPropertyName = "cariadi"
        Me.cariadi.HeaderText = "Cari Adı"
        Me.cariadi.Name = "cariadi"
        '
        'kasa_id
        '
        Me.kasa_id.DataPropertyName = "kasa_id"
        Me.kasa_id.HeaderText = "kasa_id"
        Me.kasa_id.Name = "kasa_id"
        Me.kasa_id.Visible = False
        '
        'kasaadi
        '
        Me.kasaadi.DataPropertyName = "kasaadi"
        Me.kasaadi.HeaderText = "Kasa"
        Me.kasaadi.Name = "kasaadi"
        '
        'makbuzno
        '
        Me.makbuzno.DataPropertyName = "makbuzno"
        Me.makbuzno.HeaderText = "Makbuz No"
        Me.makbuzno.Name = "makbuzno"
        '
        'banka_id
        '
        Me.banka_id.DataPropertyName = "banka_id"
        Me.banka_id.HeaderText = "banka_id"
        Me.banka_id.Name = "banka_id"
        Me.banka_id.Visible = False
        '
        'banka
        '
        Me.banka.DataPropertyName = "banka"
        Me.banka.HeaderText = "Gönderen banka"
        Me.banka.Name = "banka"
        '
        'alicibanka
        '
        Me.alicibanka.DataPropertyName = "alicibanka"
        Me.alicibanka.HeaderText = "Alıcı banka"
        Me.alicibanka.Name = "alicibanka"
        '
        'bankaislemturu
        '
        Me.bankaislemturu.DataPropertyName = "bankaislemturu"
        Me.bankaislemturu.HeaderText = "İşlem Türü"
        Me.bankaislemturu.Name = "bankaislemturu"
        '
        'tutar
        '
        Me.tutar.DataPropertyName = "tutar"
        Me.tutar.HeaderText = "Tutar"
        Me.tutar.Name = "tutar"
        '
        'aciklama
        '
        Me.aciklama.DataPropertyName = "aciklama"
        Me.aciklama.HeaderText = "Açıklama"
        Me.aciklama.Name = "aciklama"
        '
        'txt_nva_cariadi
        '
        Me.txt_nva_cariadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_cariadi.Location = New System.Drawing.Point(600, 3)
        Me.txt_nva_cariadi.Name = "txt_nva_cariadi"
        Me.txt_nva_cariadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_cariadi.TabIndex = 205
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(548, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 204
        Me.Label4.Text = "Cari Adı:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(188, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "İşlem Türü:"
        '
        'ddl_int_bankaislemturu_id
        '
        Me.ddl_int_bankaislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_bankaislemturu_id.FormattingEnabled = True
        Me.ddl_int_bankaislemturu_id.Location = New System.Drawing.Point(247, 3)
        Me.ddl_int_bankaislemturu_id.Name = "ddl_int_bankaislemturu_id"
        Me.ddl_int_bankaislemturu_id.Size = New System.Drawing.Size(138, 21)
        Me.ddl_int_bankaislemturu_id.TabIndex = 202
        '
        'txt_nva_makbuzno
        '
        Me.txt_nva_makbuzno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_makbuzno.Location = New System.Drawing.Point(71, 5)
        Me.txt_nva_makbuzno.Name = "txt_nva_makbuzno"
        Me.txt_nva_makbuzno.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_makbuzno.TabIndex = 201
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 200
        Me.Label1.Text = "Makbuz No:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(905, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 13)
        Me.Label7.TabIndex = 208
        Me.Label7.Text = "-"
        '
        'msk_dat_makbuztarihi1
        '
        Me.msk_dat_makbuztarihi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuztarihi1.Location = New System.Drawing.Point(916, 5)
        Me.msk_dat_makbuztarihi1.Mask = "00/00/0000"
        Me.msk_dat_makbuztarihi1.Name = "msk_dat_makbuztarihi1"
        Me.msk_dat_makbuztarihi1.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_makbuztarihi1.TabIndex = 206
        Me.msk_dat_makbuztarihi1.ValidatingType = GetType(Date)
        '
        'btnsontarihsec
        '
        Me.btnsontarihsec.BackgroundImage = CType(resources.GetObject("btnsontarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnsontarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnsontarihsec.Image = CType(resources.GetObject("btnsontarihsec.Image"), System.Drawing.Image)
        Me.btnsontarihsec.Location = New System.Drawing.Point(986, 3)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 207
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'btnbankatahsil
        '
        Me.btnbankatahsil.Image = CType(resources.GetObject("btnbankatahsil.Image"), System.Drawing.Image)
        Me.btnbankatahsil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnbankatahsil.Location = New System.Drawing.Point(575, 13)
        Me.btnbankatahsil.Name = "btnbankatahsil"
        Me.btnbankatahsil.Size = New System.Drawing.Size(103, 30)
        Me.btnbankatahsil.TabIndex = 172
        Me.btnbankatahsil.Text = "Bankaya Tahsil"
        Me.btnbankatahsil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnbankatahsil.UseVisualStyleBackColor = True
        '
        'bankatediye
        '
        Me.bankatediye.Image = CType(resources.GetObject("bankatediye.Image"), System.Drawing.Image)
        Me.bankatediye.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bankatediye.Location = New System.Drawing.Point(676, 13)
        Me.bankatediye.Name = "bankatediye"
        Me.bankatediye.Size = New System.Drawing.Size(120, 30)
        Me.bankatediye.TabIndex = 171
        Me.bankatediye.Text = "Bankadan Ödeme"
        Me.bankatediye.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bankatediye.UseVisualStyleBackColor = True
        '
        'BankTransactionListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1214, 450)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.msk_dat_makbuztarihi1)
        Me.Controls.Add(Me.btnsontarihsec)
        Me.Controls.Add(Me.txt_nva_cariadi)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ddl_int_bankaislemturu_id)
        Me.Controls.Add(Me.txt_nva_makbuzno)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ddl_int_banka_id)
        Me.Controls.Add(Me.btnkasatarihsec)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.msk_dat_makbuztarihi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dgv_tbl_bankaislem)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BankTransactionListForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Banka Hesap İşlemleri Listesi"
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        CType(Me.dgv_tbl_bankaislem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label17 As Label
    Friend WithEvents ddl_int_banka_id As ComboBox
    Friend WithEvents btnkasatarihsec As Button
    Friend WithEvents grbislem As GroupBox
    Friend WithEvents btntasarla As Button
    Friend WithEvents btnrapor As Button
    Friend WithEvents btnvirman As Button
    Friend WithEvents btngelenhavale As Button
    Friend WithEvents btnduzelt As Button
    Friend WithEvents btnsil As Button
    Friend WithEvents btngidenhavale As Button
    Friend WithEvents lbluyari As Label
    Friend WithEvents msk_dat_makbuztarihi As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents dgv_tbl_bankaislem As DataGridView
    Friend WithEvents txt_nva_cariadi As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ddl_int_bankaislemturu_id As ComboBox
    Friend WithEvents txt_nva_makbuzno As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btntemizle As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents msk_dat_makbuztarihi1 As MaskedTextBox
    Friend WithEvents btnsontarihsec As Button
    Friend WithEvents btnbankadanparacekme As Button
    Friend WithEvents btnbankayaparayatirma As Button
    Friend WithEvents bankahareket_id As DataGridViewTextBoxColumn
    Friend WithEvents bankaislemturu_id As DataGridViewTextBoxColumn
    Friend WithEvents gonderenhesap_id As DataGridViewTextBoxColumn
    Friend WithEvents alicihesap_id As DataGridViewTextBoxColumn
    Friend WithEvents makbuztarihi As DataGridViewTextBoxColumn
    Friend WithEvents makbuzsaati As DataGridViewTextBoxColumn
    Friend WithEvents cari_id As DataGridViewTextBoxColumn
    Friend WithEvents cariadi As DataGridViewTextBoxColumn
    Friend WithEvents kasa_id As DataGridViewTextBoxColumn
    Friend WithEvents kasaadi As DataGridViewTextBoxColumn
    Friend WithEvents makbuzno As DataGridViewTextBoxColumn
    Friend WithEvents banka_id As DataGridViewTextBoxColumn
    Friend WithEvents banka As DataGridViewTextBoxColumn
    Friend WithEvents alicibanka As DataGridViewTextBoxColumn
    Friend WithEvents bankaislemturu As DataGridViewTextBoxColumn
    Friend WithEvents tutar As DataGridViewTextBoxColumn
    Friend WithEvents aciklama As DataGridViewTextBoxColumn
    Friend WithEvents btnbankatahsil As Button
    Friend WithEvents bankatediye As Button
End Class
