<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmlstcariislem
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlstcariislem))
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnkasatarihsec = New System.Windows.Forms.Button()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.btntemizle = New System.Windows.Forms.Button()
        Me.btntasarla = New System.Windows.Forms.Button()
        Me.btnrapor = New System.Windows.Forms.Button()
        Me.btncarialacak = New System.Windows.Forms.Button()
        Me.btnduzelt = New System.Windows.Forms.Button()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.btncariborc = New System.Windows.Forms.Button()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.msk_dat_makbuztarihi = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgv_tbl_cariislem = New System.Windows.Forms.DataGridView()
        Me.carihareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.makbuztarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.makbuzsaati = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vadetarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.makbuzno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.odenentutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.geneltutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cari_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txt_nva_cariadi = New System.Windows.Forms.TextBox()
        Me.txt_nva_makbuzno = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.msk_dat_vadetarihi = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ddl_int_cariislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.msk_dat_makbuztarihi1 = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.msk_dat_vadetarihi1 = New System.Windows.Forms.MaskedTextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.grbislem.SuspendLayout()
        CType(Me.dgv_tbl_cariislem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(169, 7)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 13)
        Me.Label17.TabIndex = 170
        Me.Label17.Text = "Cari Adı:"
        '
        'btnkasatarihsec
        '
        Me.btnkasatarihsec.BackgroundImage = CType(resources.GetObject("btnkasatarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnkasatarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnkasatarihsec.Image = CType(resources.GetObject("btnkasatarihsec.Image"), System.Drawing.Image)
        Me.btnkasatarihsec.Location = New System.Drawing.Point(914, 4)
        Me.btnkasatarihsec.Name = "btnkasatarihsec"
        Me.btnkasatarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnkasatarihsec.TabIndex = 167
        Me.btnkasatarihsec.UseVisualStyleBackColor = True
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.btntemizle)
        Me.grbislem.Controls.Add(Me.btntasarla)
        Me.grbislem.Controls.Add(Me.btnrapor)
        Me.grbislem.Controls.Add(Me.btncarialacak)
        Me.grbislem.Controls.Add(Me.btnduzelt)
        Me.grbislem.Controls.Add(Me.btnsil)
        Me.grbislem.Controls.Add(Me.btncariborc)
        Me.grbislem.Controls.Add(Me.lbluyari)
        Me.grbislem.Location = New System.Drawing.Point(3, 386)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(1052, 73)
        Me.grbislem.TabIndex = 168
        Me.grbislem.TabStop = False
        '
        'btntemizle
        '
        Me.btntemizle.Image = CType(resources.GetObject("btntemizle.Image"), System.Drawing.Image)
        Me.btntemizle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntemizle.Location = New System.Drawing.Point(169, 23)
        Me.btntemizle.Name = "btntemizle"
        Me.btntemizle.Size = New System.Drawing.Size(67, 30)
        Me.btntemizle.TabIndex = 167
        Me.btntemizle.Text = "Temizle"
        Me.btntemizle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntemizle.UseVisualStyleBackColor = True
        '
        'btntasarla
        '
        Me.btntasarla.Image = CType(resources.GetObject("btntasarla.Image"), System.Drawing.Image)
        Me.btntasarla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntasarla.Location = New System.Drawing.Point(447, 13)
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
        Me.btnrapor.Location = New System.Drawing.Point(392, 13)
        Me.btnrapor.Name = "btnrapor"
        Me.btnrapor.Size = New System.Drawing.Size(56, 56)
        Me.btnrapor.TabIndex = 165
        Me.btnrapor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnrapor.UseVisualStyleBackColor = True
        '
        'btncarialacak
        '
        Me.btncarialacak.Image = CType(resources.GetObject("btncarialacak.Image"), System.Drawing.Image)
        Me.btncarialacak.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncarialacak.Location = New System.Drawing.Point(88, 23)
        Me.btncarialacak.Name = "btncarialacak"
        Me.btncarialacak.Size = New System.Drawing.Size(86, 30)
        Me.btncarialacak.TabIndex = 39
        Me.btncarialacak.Text = "Cari Alacak"
        Me.btncarialacak.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btncarialacak.UseVisualStyleBackColor = True
        '
        'btnduzelt
        '
        Me.btnduzelt.Image = CType(resources.GetObject("btnduzelt.Image"), System.Drawing.Image)
        Me.btnduzelt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnduzelt.Location = New System.Drawing.Point(235, 23)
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
        Me.btnsil.Location = New System.Drawing.Point(300, 23)
        Me.btnsil.Name = "btnsil"
        Me.btnsil.Size = New System.Drawing.Size(66, 30)
        Me.btnsil.TabIndex = 37
        Me.btnsil.Text = "Sil"
        Me.btnsil.UseVisualStyleBackColor = True
        '
        'btncariborc
        '
        Me.btncariborc.Image = CType(resources.GetObject("btncariborc.Image"), System.Drawing.Image)
        Me.btncariborc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncariborc.Location = New System.Drawing.Point(16, 23)
        Me.btncariborc.Name = "btncariborc"
        Me.btncariborc.Size = New System.Drawing.Size(73, 30)
        Me.btncariborc.TabIndex = 35
        Me.btncariborc.Text = "Cari Borç"
        Me.btncariborc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btncariborc.UseVisualStyleBackColor = True
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(572, 32)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 23
        '
        'msk_dat_makbuztarihi
        '
        Me.msk_dat_makbuztarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuztarihi.Location = New System.Drawing.Point(845, 6)
        Me.msk_dat_makbuztarihi.Mask = "00/00/0000"
        Me.msk_dat_makbuztarihi.Name = "msk_dat_makbuztarihi"
        Me.msk_dat_makbuztarihi.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_makbuztarihi.TabIndex = 165
        Me.msk_dat_makbuztarihi.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(765, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 166
        Me.Label2.Text = "Makbuz Tarihi:"
        '
        'dgv_tbl_cariislem
        '
        Me.dgv_tbl_cariislem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_cariislem.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_cariislem.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_cariislem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_cariislem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.carihareket_id, Me.cariadi, Me.makbuztarihi, Me.makbuzsaati, Me.vadetarihi, Me.makbuzno, Me.cariislemturu, Me.tutar, Me.odenentutar, Me.geneltutar, Me.aciklama, Me.cariislemturu_id, Me.cari_id})
        Me.dgv_tbl_cariislem.Location = New System.Drawing.Point(3, 31)
        Me.dgv_tbl_cariislem.Name = "dgv_tbl_cariislem"
        Me.dgv_tbl_cariislem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_cariislem.Size = New System.Drawing.Size(1052, 349)
        Me.dgv_tbl_cariislem.TabIndex = 164
        '
        'carihareket_id
        '
        Me.carihareket_id.DataPropertyName = "carihareket_id"
        Me.carihareket_id.HeaderText = "carihareket_id"
        Me.carihareket_id.Name = "carihareket_id"
        Me.carihareket_id.Visible = False
        '
        'cariadi
        '
        Me.cariadi.DataPropertyName = "cariadi"
        Me.cariadi.HeaderText = "Cari Adı"
        Me.cariadi.Name = "cariadi"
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
        'vadetarihi
        '
        Me.vadetarihi.DataPropertyName = "vadetarihi"
        Me.vadetarihi.HeaderText = "Vade Tarihi"
        Me.vadetarihi.Name = "vadetarihi"
        '
        'makbuzno
        '
        Me.makbuzno.DataPropertyName = "makbuzno"
        Me.makbuzno.HeaderText = "Makbuz No"
        Me.makbuzno.Name = "makbuzno"
        '
        'cariislemturu
        '
        Me.cariislemturu.DataPropertyName = "cariislemturu"
        Me.cariislemturu.HeaderText = "İşlem Türü"
        Me.cariislemturu.Name = "cariislemturu"
        '
        'tutar
        '
        Me.tutar.DataPropertyName = "tutar"
        Me.tutar.HeaderText = "Tutar"
        Me.tutar.Name = "tutar"
        '
        'odenentutar
        '
        Me.odenentutar.DataPropertyName = "odenentutar"
        Me.odenentutar.HeaderText = "Ödenen Tutar"
        Me.odenentutar.Name = "odenentutar"
        '
        'geneltutar
        '
        Me.geneltutar.DataPropertyName = "geneltutar"
        Me.geneltutar.HeaderText = "Genel Tutar"
        Me.geneltutar.Name = "geneltutar"
        '
        'aciklama
        '
        Me.aciklama.DataPropertyName = "aciklama"
        Me.aciklama.HeaderText = "Açıklama"
        Me.aciklama.Name = "aciklama"
        '
        'cariislemturu_id
        '
        Me.cariislemturu_id.DataPropertyName = "cariislemturu_id"
        Me.cariislemturu_id.HeaderText = "cariislemturu_id"
        Me.cariislemturu_id.Name = "cariislemturu_id"
        Me.cariislemturu_id.Visible = False
        '
        'cari_id
        '
        Me.cari_id.DataPropertyName = "cari_id"
        Me.cari_id.HeaderText = "cari_id"
        Me.cari_id.Name = "cari_id"
        Me.cari_id.Visible = False
        '
        'txt_nva_cariadi
        '
        Me.txt_nva_cariadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_cariadi.Location = New System.Drawing.Point(218, 4)
        Me.txt_nva_cariadi.Name = "txt_nva_cariadi"
        Me.txt_nva_cariadi.Size = New System.Drawing.Size(102, 20)
        Me.txt_nva_cariadi.TabIndex = 171
        '
        'txt_nva_makbuzno
        '
        Me.txt_nva_makbuzno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_makbuzno.Location = New System.Drawing.Point(75, 4)
        Me.txt_nva_makbuzno.Name = "txt_nva_makbuzno"
        Me.txt_nva_makbuzno.Size = New System.Drawing.Size(84, 20)
        Me.txt_nva_makbuzno.TabIndex = 173
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 172
        Me.Label1.Text = "Makbuz No:"
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(620, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 25)
        Me.Button1.TabIndex = 176
        Me.Button1.UseVisualStyleBackColor = True
        '
        'msk_dat_vadetarihi
        '
        Me.msk_dat_vadetarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_vadetarihi.Location = New System.Drawing.Point(551, 4)
        Me.msk_dat_vadetarihi.Mask = "00/00/0000"
        Me.msk_dat_vadetarihi.Name = "msk_dat_vadetarihi"
        Me.msk_dat_vadetarihi.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_vadetarihi.TabIndex = 174
        Me.msk_dat_vadetarihi.ValidatingType = GetType(Date)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(484, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 175
        Me.Label3.Text = "Vade Tarihi:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(329, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 178
        Me.Label6.Text = "İşlem Türü:"
        '
        'ddl_int_cariislemturu_id
        '
        Me.ddl_int_cariislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_cariislemturu_id.FormattingEnabled = True
        Me.ddl_int_cariislemturu_id.Location = New System.Drawing.Point(391, 3)
        Me.ddl_int_cariislemturu_id.Name = "ddl_int_cariislemturu_id"
        Me.ddl_int_cariislemturu_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_cariislemturu_id.TabIndex = 177
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(945, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 13)
        Me.Label7.TabIndex = 211
        Me.Label7.Text = "-"
        '
        'msk_dat_makbuztarihi1
        '
        Me.msk_dat_makbuztarihi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuztarihi1.Location = New System.Drawing.Point(956, 6)
        Me.msk_dat_makbuztarihi1.Mask = "00/00/0000"
        Me.msk_dat_makbuztarihi1.Name = "msk_dat_makbuztarihi1"
        Me.msk_dat_makbuztarihi1.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_makbuztarihi1.TabIndex = 209
        Me.msk_dat_makbuztarihi1.ValidatingType = GetType(Date)
        '
        'btnsontarihsec
        '
        Me.btnsontarihsec.BackgroundImage = CType(resources.GetObject("btnsontarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnsontarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnsontarihsec.Image = CType(resources.GetObject("btnsontarihsec.Image"), System.Drawing.Image)
        Me.btnsontarihsec.Location = New System.Drawing.Point(1025, 4)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 210
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(652, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 13)
        Me.Label4.TabIndex = 214
        Me.Label4.Text = "-"
        '
        'msk_dat_vadetarihi1
        '
        Me.msk_dat_vadetarihi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_vadetarihi1.Location = New System.Drawing.Point(663, 6)
        Me.msk_dat_vadetarihi1.Mask = "00/00/0000"
        Me.msk_dat_vadetarihi1.Name = "msk_dat_vadetarihi1"
        Me.msk_dat_vadetarihi1.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_vadetarihi1.TabIndex = 212
        Me.msk_dat_vadetarihi1.ValidatingType = GetType(Date)
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(732, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 25)
        Me.Button2.TabIndex = 213
        Me.Button2.UseVisualStyleBackColor = True
        '
        'frmlstcariislem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1062, 466)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.msk_dat_vadetarihi1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.msk_dat_makbuztarihi1)
        Me.Controls.Add(Me.btnsontarihsec)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ddl_int_cariislemturu_id)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.msk_dat_vadetarihi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_nva_makbuzno)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_nva_cariadi)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.btnkasatarihsec)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.msk_dat_makbuztarihi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dgv_tbl_cariislem)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmlstcariislem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cari İşlemler"
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        CType(Me.dgv_tbl_cariislem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label17 As Label
    Friend WithEvents btnkasatarihsec As Button
    Friend WithEvents grbislem As GroupBox
    Friend WithEvents btntasarla As Button
    Friend WithEvents btnrapor As Button
    Friend WithEvents btncarialacak As Button
    Friend WithEvents btnduzelt As Button
    Friend WithEvents btnsil As Button
    Friend WithEvents btncariborc As Button
    Friend WithEvents lbluyari As Label
    Friend WithEvents msk_dat_makbuztarihi As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents dgv_tbl_cariislem As DataGridView
    Friend WithEvents txt_nva_cariadi As TextBox
    Friend WithEvents txt_nva_makbuzno As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents msk_dat_vadetarihi As MaskedTextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents ddl_int_cariislemturu_id As ComboBox
    Friend WithEvents btntemizle As Button
    Friend WithEvents carihareket_id As DataGridViewTextBoxColumn
    Friend WithEvents cariadi As DataGridViewTextBoxColumn
    Friend WithEvents makbuztarihi As DataGridViewTextBoxColumn
    Friend WithEvents makbuzsaati As DataGridViewTextBoxColumn
    Friend WithEvents vadetarihi As DataGridViewTextBoxColumn
    Friend WithEvents makbuzno As DataGridViewTextBoxColumn
    Friend WithEvents cariislemturu As DataGridViewTextBoxColumn
    Friend WithEvents tutar As DataGridViewTextBoxColumn
    Friend WithEvents odenentutar As DataGridViewTextBoxColumn
    Friend WithEvents geneltutar As DataGridViewTextBoxColumn
    Friend WithEvents aciklama As DataGridViewTextBoxColumn
    Friend WithEvents cariislemturu_id As DataGridViewTextBoxColumn
    Friend WithEvents cari_id As DataGridViewTextBoxColumn
    Friend WithEvents Label7 As Label
    Friend WithEvents msk_dat_makbuztarihi1 As MaskedTextBox
    Friend WithEvents btnsontarihsec As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents msk_dat_vadetarihi1 As MaskedTextBox
    Friend WithEvents Button2 As Button
End Class
