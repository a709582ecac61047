<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlstteklif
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlstteklif))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ddl_int_siparisislemturu_id = New System.Windows.Forms.ComboBox()
        Me.txt_nva_siparisno = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.txt_nva_firmaadi = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ddl_int_depo_id = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnfaturatarihsec = New System.Windows.Forms.Button()
        Me.txt_nva_malzemeadi = New System.Windows.Forms.TextBox()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.btntemizle = New System.Windows.Forms.Button()
        Me.btntasarla = New System.Windows.Forms.Button()
        Me.btnrapor = New System.Windows.Forms.Button()
        Me.btnalinanteklif = New System.Windows.Forms.Button()
        Me.btnduzelt = New System.Windows.Forms.Button()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.btnverilenteklif = New System.Windows.Forms.Button()
        Me.msk_dat_faturatarihi = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgv_tbl_faturaliste = New System.Windows.Forms.DataGridView()
        Me.teklifbaslik_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.teklifno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tekliftarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.teklifsaati = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Teslimtarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.durumu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.teklifislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.teklifislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toplamaratoplam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toplamkdvtutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.geneltoplam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ozelkod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cari_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.msk_dat_faturatarihi1 = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.grbislem.SuspendLayout()
        CType(Me.dgv_tbl_faturaliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(190, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 204
        Me.Label4.Text = "Teklif Türü:"
        '
        'ddl_int_siparisislemturu_id
        '
        Me.ddl_int_siparisislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_siparisislemturu_id.FormattingEnabled = True
        Me.ddl_int_siparisislemturu_id.Location = New System.Drawing.Point(255, 5)
        Me.ddl_int_siparisislemturu_id.Name = "ddl_int_siparisislemturu_id"
        Me.ddl_int_siparisislemturu_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_siparisislemturu_id.TabIndex = 203
        '
        'txt_nva_siparisno
        '
        Me.txt_nva_siparisno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_siparisno.Location = New System.Drawing.Point(80, 6)
        Me.txt_nva_siparisno.Name = "txt_nva_siparisno"
        Me.txt_nva_siparisno.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_siparisno.TabIndex = 202
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 201
        Me.Label6.Text = "Teklif No:"
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(18, 454)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 199
        '
        'txt_nva_firmaadi
        '
        Me.txt_nva_firmaadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_firmaadi.Location = New System.Drawing.Point(387, 6)
        Me.txt_nva_firmaadi.Name = "txt_nva_firmaadi"
        Me.txt_nva_firmaadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_firmaadi.TabIndex = 198
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(645, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 197
        Me.Label17.Text = "Depo:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(356, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 194
        Me.Label1.Text = "Cari:"
        '
        'ddl_int_depo_id
        '
        Me.ddl_int_depo_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depo_id.FormattingEnabled = True
        Me.ddl_int_depo_id.Location = New System.Drawing.Point(684, 4)
        Me.ddl_int_depo_id.Name = "ddl_int_depo_id"
        Me.ddl_int_depo_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depo_id.TabIndex = 196
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(493, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 13)
        Me.Label21.TabIndex = 195
        Me.Label21.Text = "Stok:"
        '
        'btnfaturatarihsec
        '
        Me.btnfaturatarihsec.BackgroundImage = CType(resources.GetObject("btnfaturatarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnfaturatarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnfaturatarihsec.Image = CType(resources.GetObject("btnfaturatarihsec.Image"), System.Drawing.Image)
        Me.btnfaturatarihsec.Location = New System.Drawing.Point(907, 4)
        Me.btnfaturatarihsec.Name = "btnfaturatarihsec"
        Me.btnfaturatarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnfaturatarihsec.TabIndex = 191
        Me.btnfaturatarihsec.UseVisualStyleBackColor = True
        '
        'txt_nva_malzemeadi
        '
        Me.txt_nva_malzemeadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_malzemeadi.Location = New System.Drawing.Point(528, 5)
        Me.txt_nva_malzemeadi.Name = "txt_nva_malzemeadi"
        Me.txt_nva_malzemeadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_malzemeadi.TabIndex = 193
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.btntemizle)
        Me.grbislem.Controls.Add(Me.btntasarla)
        Me.grbislem.Controls.Add(Me.btnrapor)
        Me.grbislem.Controls.Add(Me.btnalinanteklif)
        Me.grbislem.Controls.Add(Me.btnduzelt)
        Me.grbislem.Controls.Add(Me.btnsil)
        Me.grbislem.Controls.Add(Me.btnverilenteklif)
        Me.grbislem.Location = New System.Drawing.Point(14, 375)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(1198, 76)
        Me.grbislem.TabIndex = 192
        Me.grbislem.TabStop = False
        '
        'btntemizle
        '
        Me.btntemizle.Image = CType(resources.GetObject("btntemizle.Image"), System.Drawing.Image)
        Me.btntemizle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntemizle.Location = New System.Drawing.Point(213, 24)
        Me.btntemizle.Name = "btntemizle"
        Me.btntemizle.Size = New System.Drawing.Size(62, 30)
        Me.btntemizle.TabIndex = 168
        Me.btntemizle.Text = "Temizle"
        Me.btntemizle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntemizle.UseVisualStyleBackColor = True
        '
        'btntasarla
        '
        Me.btntasarla.Image = CType(resources.GetObject("btntasarla.Image"), System.Drawing.Image)
        Me.btntasarla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntasarla.Location = New System.Drawing.Point(490, 11)
        Me.btntasarla.Name = "btntasarla"
        Me.btntasarla.Size = New System.Drawing.Size(54, 55)
        Me.btntasarla.TabIndex = 164
        Me.btntasarla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntasarla.UseVisualStyleBackColor = True
        '
        'btnrapor
        '
        Me.btnrapor.AutoSize = True
        Me.btnrapor.Image = CType(resources.GetObject("btnrapor.Image"), System.Drawing.Image)
        Me.btnrapor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrapor.Location = New System.Drawing.Point(428, 11)
        Me.btnrapor.Name = "btnrapor"
        Me.btnrapor.Size = New System.Drawing.Size(56, 56)
        Me.btnrapor.TabIndex = 163
        Me.btnrapor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnrapor.UseVisualStyleBackColor = True
        '
        'btnalinanteklif
        '
        Me.btnalinanteklif.Image = CType(resources.GetObject("btnalinanteklif.Image"), System.Drawing.Image)
        Me.btnalinanteklif.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnalinanteklif.Location = New System.Drawing.Point(116, 24)
        Me.btnalinanteklif.Name = "btnalinanteklif"
        Me.btnalinanteklif.Size = New System.Drawing.Size(96, 30)
        Me.btnalinanteklif.TabIndex = 39
        Me.btnalinanteklif.Text = "Alınan Teklif"
        Me.btnalinanteklif.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnalinanteklif.UseVisualStyleBackColor = True
        '
        'btnduzelt
        '
        Me.btnduzelt.Image = CType(resources.GetObject("btnduzelt.Image"), System.Drawing.Image)
        Me.btnduzelt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnduzelt.Location = New System.Drawing.Point(277, 24)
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
        Me.btnsil.Location = New System.Drawing.Point(345, 24)
        Me.btnsil.Name = "btnsil"
        Me.btnsil.Size = New System.Drawing.Size(66, 30)
        Me.btnsil.TabIndex = 37
        Me.btnsil.Text = "Sil"
        Me.btnsil.UseVisualStyleBackColor = True
        '
        'btnverilenteklif
        '
        Me.btnverilenteklif.Image = CType(resources.GetObject("btnverilenteklif.Image"), System.Drawing.Image)
        Me.btnverilenteklif.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnverilenteklif.Location = New System.Drawing.Point(14, 24)
        Me.btnverilenteklif.Name = "btnverilenteklif"
        Me.btnverilenteklif.Size = New System.Drawing.Size(101, 30)
        Me.btnverilenteklif.TabIndex = 35
        Me.btnverilenteklif.Text = "Verilen Teklif"
        Me.btnverilenteklif.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnverilenteklif.UseVisualStyleBackColor = True
        '
        'msk_dat_faturatarihi
        '
        Me.msk_dat_faturatarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_faturatarihi.Location = New System.Drawing.Point(836, 7)
        Me.msk_dat_faturatarihi.Mask = "00/00/0000"
        Me.msk_dat_faturatarihi.Name = "msk_dat_faturatarihi"
        Me.msk_dat_faturatarihi.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_faturatarihi.TabIndex = 189
        Me.msk_dat_faturatarihi.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(768, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 190
        Me.Label2.Text = "Teklif Tarihi:"
        '
        'dgv_tbl_faturaliste
        '
        Me.dgv_tbl_faturaliste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_faturaliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_faturaliste.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_faturaliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_faturaliste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.teklifbaslik_id, Me.teklifno, Me.tekliftarihi, Me.teklifsaati, Me.Teslimtarihi, Me.durumu, Me.teklifislemturu, Me.teklifislemturu_id, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn2, Me.cariadi, Me.toplamaratoplam, Me.toplamkdvtutari, Me.geneltoplam, Me.stokadi, Me.DataGridViewTextBoxColumn6, Me.ozelkod, Me.stokkodu, Me.cari_id, Me.DataGridViewTextBoxColumn1})
        Me.dgv_tbl_faturaliste.Location = New System.Drawing.Point(12, 35)
        Me.dgv_tbl_faturaliste.Name = "dgv_tbl_faturaliste"
        Me.dgv_tbl_faturaliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_faturaliste.Size = New System.Drawing.Size(1200, 338)
        Me.dgv_tbl_faturaliste.TabIndex = 200
        '
        'teklifbaslik_id
        '
        Me.teklifbaslik_id.DataPropertyName = "teklifbaslik_id"
        Me.teklifbaslik_id.HeaderText = "teklifbaslik_id"
        Me.teklifbaslik_id.Name = "teklifbaslik_id"
        Me.teklifbaslik_id.Visible = False
        '
        'teklifno
        '
        Me.teklifno.DataPropertyName = "teklifno"
        Me.teklifno.HeaderText = "Teklif No"
        Me.teklifno.Name = "teklifno"
        '
        'tekliftarihi
        '
        Me.tekliftarihi.DataPropertyName = "tekliftarihi"
        Me.tekliftarihi.HeaderText = "Teklif Tarihi"
        Me.tekliftarihi.Name = "tekliftarihi"
        '
        'teklifsaati
        '
        Me.teklifsaati.DataPropertyName = "teklifsaati"
        Me.teklifsaati.HeaderText = "Teklif Saati"
        Me.teklifsaati.Name = "teklifsaati"
        '
        'Teslimtarihi
        '
        Me.Teslimtarihi.DataPropertyName = "Teslimtarihi"
        Me.Teslimtarihi.HeaderText = "Teslim Tarihi"
        Me.Teslimtarihi.Name = "Teslimtarihi"
        '
        'durumu
        '
        Me.durumu.DataPropertyName = "durumu"
        Me.durumu.HeaderText = "Durumu"
        Me.durumu.Name = "durumu"
        '
        'teklifislemturu
        '
        Me.teklifislemturu.DataPropertyName = "teklifislemturu"
        Me.teklifislemturu.HeaderText = "Teklif Türü"
        Me.teklifislemturu.Name = "teklifislemturu"
        '
        'teklifislemturu_id
        '
        Me.teklifislemturu_id.DataPropertyName = "teklifislemturu_id"
        Me.teklifislemturu_id.HeaderText = "teklifislemturu_id"
        Me.teklifislemturu_id.Name = "teklifislemturu_id"
        Me.teklifislemturu_id.Visible = False
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "depogiris"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Depo Giriş"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "depocikis"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Depo Çıkış"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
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
        Me.toplamaratoplam.HeaderText = "Toplam"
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
        'stokadi
        '
        Me.stokadi.DataPropertyName = "stokadi"
        Me.stokadi.HeaderText = "stokadi"
        Me.stokadi.Name = "stokadi"
        Me.stokadi.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "aciklama"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Açıklama"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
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
        'cari_id
        '
        Me.cari_id.DataPropertyName = "cari_id"
        Me.cari_id.HeaderText = "cari_id"
        Me.cari_id.Name = "cari_id"
        Me.cari_id.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "stokhareket_id"
        Me.DataGridViewTextBoxColumn1.HeaderText = "stokhareket_id"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(935, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 13)
        Me.Label7.TabIndex = 207
        Me.Label7.Text = "-"
        '
        'msk_dat_faturatarihi1
        '
        Me.msk_dat_faturatarihi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_faturatarihi1.Location = New System.Drawing.Point(946, 6)
        Me.msk_dat_faturatarihi1.Mask = "00/00/0000"
        Me.msk_dat_faturatarihi1.Name = "msk_dat_faturatarihi1"
        Me.msk_dat_faturatarihi1.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_faturatarihi1.TabIndex = 205
        Me.msk_dat_faturatarihi1.ValidatingType = GetType(Date)
        '
        'btnsontarihsec
        '
        Me.btnsontarihsec.BackgroundImage = CType(resources.GetObject("btnsontarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnsontarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnsontarihsec.Image = CType(resources.GetObject("btnsontarihsec.Image"), System.Drawing.Image)
        Me.btnsontarihsec.Location = New System.Drawing.Point(1016, 4)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 206
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'frmlstteklif
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1220, 460)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.msk_dat_faturatarihi1)
        Me.Controls.Add(Me.btnsontarihsec)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ddl_int_siparisislemturu_id)
        Me.Controls.Add(Me.txt_nva_siparisno)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.txt_nva_firmaadi)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ddl_int_depo_id)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.btnfaturatarihsec)
        Me.Controls.Add(Me.txt_nva_malzemeadi)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.msk_dat_faturatarihi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dgv_tbl_faturaliste)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmlstteklif"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Teklif Listesi"
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        CType(Me.dgv_tbl_faturaliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As Label
    Friend WithEvents ddl_int_siparisislemturu_id As ComboBox
    Friend WithEvents txt_nva_siparisno As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents lbluyari As Label
    Friend WithEvents txt_nva_firmaadi As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ddl_int_depo_id As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents btnfaturatarihsec As Button
    Friend WithEvents txt_nva_malzemeadi As TextBox
    Friend WithEvents grbislem As GroupBox
    Friend WithEvents btntemizle As Button
    Friend WithEvents btntasarla As Button
    Friend WithEvents btnrapor As Button
    Friend WithEvents btnalinanteklif As Button
    Friend WithEvents btnduzelt As Button
    Friend WithEvents btnsil As Button
    Friend WithEvents btnverilenteklif As Button
    Friend WithEvents msk_dat_faturatarihi As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents dgv_tbl_faturaliste As DataGridView
    Friend WithEvents teklifbaslik_id As DataGridViewTextBoxColumn
    Friend WithEvents teklifno As DataGridViewTextBoxColumn
    Friend WithEvents tekliftarihi As DataGridViewTextBoxColumn
    Friend WithEvents teklifsaati As DataGridViewTextBoxColumn
    Friend WithEvents Teslimtarihi As DataGridViewTextBoxColumn
    Friend WithEvents durumu As DataGridViewTextBoxColumn
    Friend WithEvents teklifislemturu As DataGridViewTextBoxColumn
    Friend WithEvents teklifislemturu_id As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents cariadi As DataGridViewTextBoxColumn
    Friend WithEvents toplamaratoplam As DataGridViewTextBoxColumn
    Friend WithEvents toplamkdvtutari As DataGridViewTextBoxColumn
    Friend WithEvents geneltoplam As DataGridViewTextBoxColumn
    Friend WithEvents stokadi As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents ozelkod As DataGridViewTextBoxColumn
    Friend WithEvents stokkodu As DataGridViewTextBoxColumn
    Friend WithEvents cari_id As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Label7 As Label
    Friend WithEvents msk_dat_faturatarihi1 As MaskedTextBox
    Friend WithEvents btnsontarihsec As Button
End Class
