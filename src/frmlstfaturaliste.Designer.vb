<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlstfaturaliste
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlstfaturaliste))
        Me.btnfaturatarihsec = New System.Windows.Forms.Button()
        Me.btnalisfaturasi = New System.Windows.Forms.Button()
        Me.txt_nva_malzemeadi = New System.Windows.Forms.TextBox()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.bthhizlisatis = New System.Windows.Forms.Button()
        Me.btntemizle = New System.Windows.Forms.Button()
        Me.btntasarla = New System.Windows.Forms.Button()
        Me.btnrapor = New System.Windows.Forms.Button()
        Me.btnsatisfaturasi = New System.Windows.Forms.Button()
        Me.btnduzelt = New System.Windows.Forms.Button()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.msk_dat_faturatarihi = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ddl_int_depo_id = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_nva_firmaadi = New System.Windows.Forms.TextBox()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.dgv_tbl_faturaliste = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_nva_faturano = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ddl_int_odeme_id = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ddl_int_odemeturu_id = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ddl_int_faturaislemturu_id = New System.Windows.Forms.ComboBox()
        Me.msk_dat_faturatarihi1 = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.fatura_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faturano = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faturatarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faturasaati = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vadetarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.durumu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faturaislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toplamaratoplam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toplamkdvtutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.geneltoplam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ozelkod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faturaislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cari_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grbislem.SuspendLayout()
        CType(Me.dgv_tbl_faturaliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnfaturatarihsec
        '
        Me.btnfaturatarihsec.BackgroundImage = CType(resources.GetObject("btnfaturatarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnfaturatarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnfaturatarihsec.Image = CType(resources.GetObject("btnfaturatarihsec.Image"), System.Drawing.Image)
        Me.btnfaturatarihsec.Location = New System.Drawing.Point(1103, 11)
        Me.btnfaturatarihsec.Name = "btnfaturatarihsec"
        Me.btnfaturatarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnfaturatarihsec.TabIndex = 147
        Me.btnfaturatarihsec.UseVisualStyleBackColor = True
        '
        'btnalisfaturasi
        '
        Me.btnalisfaturasi.Image = CType(resources.GetObject("btnalisfaturasi.Image"), System.Drawing.Image)
        Me.btnalisfaturasi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnalisfaturasi.Location = New System.Drawing.Point(6, 13)
        Me.btnalisfaturasi.Name = "btnalisfaturasi"
        Me.btnalisfaturasi.Size = New System.Drawing.Size(86, 30)
        Me.btnalisfaturasi.TabIndex = 35
        Me.btnalisfaturasi.Text = "Alış Faturası"
        Me.btnalisfaturasi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnalisfaturasi.UseVisualStyleBackColor = True
        '
        'txt_nva_malzemeadi
        '
        Me.txt_nva_malzemeadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_malzemeadi.Location = New System.Drawing.Point(458, 15)
        Me.txt_nva_malzemeadi.Name = "txt_nva_malzemeadi"
        Me.txt_nva_malzemeadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_malzemeadi.TabIndex = 149
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.bthhizlisatis)
        Me.grbislem.Controls.Add(Me.btntemizle)
        Me.grbislem.Controls.Add(Me.btntasarla)
        Me.grbislem.Controls.Add(Me.btnrapor)
        Me.grbislem.Controls.Add(Me.btnsatisfaturasi)
        Me.grbislem.Controls.Add(Me.btnduzelt)
        Me.grbislem.Controls.Add(Me.btnsil)
        Me.grbislem.Controls.Add(Me.btnalisfaturasi)
        Me.grbislem.Location = New System.Drawing.Point(5, 381)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(1243, 76)
        Me.grbislem.TabIndex = 148
        Me.grbislem.TabStop = False
        '
        'bthhizlisatis
        '
        Me.bthhizlisatis.Image = CType(resources.GetObject("bthhizlisatis.Image"), System.Drawing.Image)
        Me.bthhizlisatis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bthhizlisatis.Location = New System.Drawing.Point(190, 14)
        Me.bthhizlisatis.Name = "bthhizlisatis"
        Me.bthhizlisatis.Size = New System.Drawing.Size(114, 30)
        Me.bthhizlisatis.TabIndex = 166
        Me.bthhizlisatis.Text = "Hızlı Satış Faturası"
        Me.bthhizlisatis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bthhizlisatis.UseVisualStyleBackColor = True
        '
        'btntemizle
        '
        Me.btntemizle.Image = CType(resources.GetObject("btntemizle.Image"), System.Drawing.Image)
        Me.btntemizle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntemizle.Location = New System.Drawing.Point(305, 14)
        Me.btntemizle.Name = "btntemizle"
        Me.btntemizle.Size = New System.Drawing.Size(62, 30)
        Me.btntemizle.TabIndex = 165
        Me.btntemizle.Text = "Temizle"
        Me.btntemizle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntemizle.UseVisualStyleBackColor = True
        '
        'btntasarla
        '
        Me.btntasarla.Image = CType(resources.GetObject("btntasarla.Image"), System.Drawing.Image)
        Me.btntasarla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntasarla.Location = New System.Drawing.Point(607, 11)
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
        Me.btnrapor.Location = New System.Drawing.Point(545, 11)
        Me.btnrapor.Name = "btnrapor"
        Me.btnrapor.Size = New System.Drawing.Size(56, 56)
        Me.btnrapor.TabIndex = 163
        Me.btnrapor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnrapor.UseVisualStyleBackColor = True
        '
        'btnsatisfaturasi
        '
        Me.btnsatisfaturasi.Image = CType(resources.GetObject("btnsatisfaturasi.Image"), System.Drawing.Image)
        Me.btnsatisfaturasi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsatisfaturasi.Location = New System.Drawing.Point(94, 14)
        Me.btnsatisfaturasi.Name = "btnsatisfaturasi"
        Me.btnsatisfaturasi.Size = New System.Drawing.Size(94, 30)
        Me.btnsatisfaturasi.TabIndex = 39
        Me.btnsatisfaturasi.Text = "Satış Faturası"
        Me.btnsatisfaturasi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnsatisfaturasi.UseVisualStyleBackColor = True
        '
        'btnduzelt
        '
        Me.btnduzelt.Image = CType(resources.GetObject("btnduzelt.Image"), System.Drawing.Image)
        Me.btnduzelt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnduzelt.Location = New System.Drawing.Point(369, 15)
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
        Me.btnsil.Location = New System.Drawing.Point(435, 15)
        Me.btnsil.Name = "btnsil"
        Me.btnsil.Size = New System.Drawing.Size(66, 30)
        Me.btnsil.TabIndex = 37
        Me.btnsil.Text = "Sil"
        Me.btnsil.UseVisualStyleBackColor = True
        '
        'msk_dat_faturatarihi
        '
        Me.msk_dat_faturatarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_faturatarihi.Location = New System.Drawing.Point(1034, 15)
        Me.msk_dat_faturatarihi.Mask = "00/00/0000"
        Me.msk_dat_faturatarihi.Name = "msk_dat_faturatarihi"
        Me.msk_dat_faturatarihi.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_faturatarihi.TabIndex = 145
        Me.msk_dat_faturatarihi.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(962, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 146
        Me.Label2.Text = "Fatura Tarihi:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(166, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 152
        Me.Label17.Text = "Depo:"
        '
        'ddl_int_depo_id
        '
        Me.ddl_int_depo_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depo_id.FormattingEnabled = True
        Me.ddl_int_depo_id.Location = New System.Drawing.Point(206, 14)
        Me.ddl_int_depo_id.Name = "ddl_int_depo_id"
        Me.ddl_int_depo_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depo_id.TabIndex = 151
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(423, 18)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 13)
        Me.Label21.TabIndex = 150
        Me.Label21.Text = "Stok:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(286, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 150
        Me.Label1.Text = "Cari:"
        '
        'txt_nva_firmaadi
        '
        Me.txt_nva_firmaadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_firmaadi.Location = New System.Drawing.Point(317, 15)
        Me.txt_nva_firmaadi.Name = "txt_nva_firmaadi"
        Me.txt_nva_firmaadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_firmaadi.TabIndex = 153
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(18, 462)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 154
        '
        'dgv_tbl_faturaliste
        '
        Me.dgv_tbl_faturaliste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_faturaliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_faturaliste.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_faturaliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_faturaliste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fatura_id, Me.faturano, Me.faturatarihi, Me.faturasaati, Me.vadetarihi, Me.durumu, Me.faturaislemturu, Me.toplamaratoplam, Me.toplamkdvtutari, Me.geneltoplam, Me.cariadi, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn2, Me.stokadi, Me.DataGridViewTextBoxColumn6, Me.ozelkod, Me.stokkodu, Me.faturaislemturu_id, Me.DataGridViewTextBoxColumn4, Me.cari_id, Me.DataGridViewTextBoxColumn1})
        Me.dgv_tbl_faturaliste.Location = New System.Drawing.Point(4, 42)
        Me.dgv_tbl_faturaliste.Name = "dgv_tbl_faturaliste"
        Me.dgv_tbl_faturaliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_faturaliste.Size = New System.Drawing.Size(1244, 338)
        Me.dgv_tbl_faturaliste.TabIndex = 155
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 157
        Me.Label3.Text = "Fatura No:"
        '
        'txt_nva_faturano
        '
        Me.txt_nva_faturano.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_faturano.Location = New System.Drawing.Point(64, 15)
        Me.txt_nva_faturano.Name = "txt_nva_faturano"
        Me.txt_nva_faturano.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_faturano.TabIndex = 156
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(562, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 26)
        Me.Label4.TabIndex = 159
        Me.Label4.Text = "Açık /Kapalı" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fatura "
        '
        'ddl_int_odeme_id
        '
        Me.ddl_int_odeme_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_odeme_id.FormattingEnabled = True
        Me.ddl_int_odeme_id.Location = New System.Drawing.Point(627, 14)
        Me.ddl_int_odeme_id.Name = "ddl_int_odeme_id"
        Me.ddl_int_odeme_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_odeme_id.TabIndex = 158
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(836, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 26)
        Me.Label5.TabIndex = 161
        Me.Label5.Text = "Ödeme " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Türü:"
        '
        'ddl_int_odemeturu_id
        '
        Me.ddl_int_odemeturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_odemeturu_id.FormattingEnabled = True
        Me.ddl_int_odemeturu_id.Location = New System.Drawing.Point(881, 15)
        Me.ddl_int_odemeturu_id.Name = "ddl_int_odemeturu_id"
        Me.ddl_int_odemeturu_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_odemeturu_id.TabIndex = 160
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(711, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 26)
        Me.Label6.TabIndex = 163
        Me.Label6.Text = "Fatura " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Türü:"
        '
        'ddl_int_faturaislemturu_id
        '
        Me.ddl_int_faturaislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_faturaislemturu_id.FormattingEnabled = True
        Me.ddl_int_faturaislemturu_id.Location = New System.Drawing.Point(753, 13)
        Me.ddl_int_faturaislemturu_id.Name = "ddl_int_faturaislemturu_id"
        Me.ddl_int_faturaislemturu_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_faturaislemturu_id.TabIndex = 162
        '
        'msk_dat_faturatarihi1
        '
        Me.msk_dat_faturatarihi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_faturatarihi1.Location = New System.Drawing.Point(1142, 16)
        Me.msk_dat_faturatarihi1.Mask = "00/00/0000"
        Me.msk_dat_faturatarihi1.Name = "msk_dat_faturatarihi1"
        Me.msk_dat_faturatarihi1.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_faturatarihi1.TabIndex = 164
        Me.msk_dat_faturatarihi1.ValidatingType = GetType(Date)
        '
        'btnsontarihsec
        '
        Me.btnsontarihsec.BackgroundImage = CType(resources.GetObject("btnsontarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnsontarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnsontarihsec.Image = CType(resources.GetObject("btnsontarihsec.Image"), System.Drawing.Image)
        Me.btnsontarihsec.Location = New System.Drawing.Point(1217, 12)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 165
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(1131, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 13)
        Me.Label7.TabIndex = 166
        Me.Label7.Text = "-"
        '
        'fatura_id
        '
        Me.fatura_id.DataPropertyName = "fatura_id"
        Me.fatura_id.HeaderText = "fatura_id"
        Me.fatura_id.Name = "fatura_id"
        Me.fatura_id.Visible = False
        '
        'faturano
        '
        Me.faturano.DataPropertyName = "faturano"
        Me.faturano.HeaderText = "Fatura No"
        Me.faturano.Name = "faturano"
        '
        'faturatarihi
        '
        Me.faturatarihi.DataPropertyName = "faturatarihi"
        Me.faturatarihi.HeaderText = "Fatura Tarihi"
        Me.faturatarihi.Name = "faturatarihi"
        '
        'faturasaati
        '
        Me.faturasaati.DataPropertyName = "faturasaati"
        Me.faturasaati.HeaderText = "Fatura Saati"
        Me.faturasaati.Name = "faturasaati"
        '
        'vadetarihi
        '
        Me.vadetarihi.DataPropertyName = "vadetarihi"
        Me.vadetarihi.HeaderText = "Vade Tarihi"
        Me.vadetarihi.Name = "vadetarihi"
        '
        'durumu
        '
        Me.durumu.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.durumu.DataPropertyName = "durumu"
        Me.durumu.FillWeight = 5.0!
        Me.durumu.HeaderText = "Durumu"
        Me.durumu.Name = "durumu"
        Me.durumu.Width = 69
        '
        'faturaislemturu
        '
        Me.faturaislemturu.DataPropertyName = "faturaislemturu"
        Me.faturaislemturu.HeaderText = "Fatura Türü"
        Me.faturaislemturu.Name = "faturaislemturu"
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
        'cariadi
        '
        Me.cariadi.DataPropertyName = "cariadi"
        Me.cariadi.HeaderText = "Cari"
        Me.cariadi.Name = "cariadi"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "odeme"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Açık/Kapalı Fatura"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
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
        'faturaislemturu_id
        '
        Me.faturaislemturu_id.DataPropertyName = "faturaislemturu_id"
        Me.faturaislemturu_id.HeaderText = "faturaislemturu_id"
        Me.faturaislemturu_id.Name = "faturaislemturu_id"
        Me.faturaislemturu_id.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "odeme_id"
        Me.DataGridViewTextBoxColumn4.HeaderText = "odeme_id"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Visible = False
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
        'frmlstfaturaliste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1257, 459)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.msk_dat_faturatarihi1)
        Me.Controls.Add(Me.btnsontarihsec)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ddl_int_faturaislemturu_id)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ddl_int_odemeturu_id)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ddl_int_odeme_id)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_nva_faturano)
        Me.Controls.Add(Me.dgv_tbl_faturaliste)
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
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmlstfaturaliste"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fatura Listesi"
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        CType(Me.dgv_tbl_faturaliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnfaturatarihsec As Button
    Friend WithEvents btnalisfaturasi As Button
    Friend WithEvents txt_nva_malzemeadi As TextBox
    Friend WithEvents grbislem As GroupBox
    Friend WithEvents btnduzelt As Button
    Friend WithEvents btnsil As Button
    Friend WithEvents msk_dat_faturatarihi As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents ddl_int_depo_id As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_nva_firmaadi As TextBox
    Friend WithEvents btnsatisfaturasi As Button
    Friend WithEvents btntasarla As Button
    Friend WithEvents btnrapor As Button
    Friend WithEvents lbluyari As Label
    Friend WithEvents dgv_tbl_faturaliste As DataGridView
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_nva_faturano As TextBox
    Friend WithEvents btntemizle As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents ddl_int_odeme_id As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ddl_int_odemeturu_id As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ddl_int_faturaislemturu_id As ComboBox
    Friend WithEvents bthhizlisatis As Button
    Friend WithEvents msk_dat_faturatarihi1 As MaskedTextBox
    Friend WithEvents btnsontarihsec As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents fatura_id As DataGridViewTextBoxColumn
    Friend WithEvents faturano As DataGridViewTextBoxColumn
    Friend WithEvents faturatarihi As DataGridViewTextBoxColumn
    Friend WithEvents faturasaati As DataGridViewTextBoxColumn
    Friend WithEvents vadetarihi As DataGridViewTextBoxColumn
    Friend WithEvents durumu As DataGridViewTextBoxColumn
    Friend WithEvents faturaislemturu As DataGridViewTextBoxColumn
    Friend WithEvents toplamaratoplam As DataGridViewTextBoxColumn
    Friend WithEvents toplamkdvtutari As DataGridViewTextBoxColumn
    Friend WithEvents geneltoplam As DataGridViewTextBoxColumn
    Friend WithEvents cariadi As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents stokadi As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents ozelkod As DataGridViewTextBoxColumn
    Friend WithEvents stokkodu As DataGridViewTextBoxColumn
    Friend WithEvents faturaislemturu_id As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents cari_id As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
End Class
