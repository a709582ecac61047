<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlstdepofisliste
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlstdepofisliste))
        Me.txt_nva_stokadi = New System.Windows.Forms.TextBox()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.btntemizle = New System.Windows.Forms.Button()
        Me.btntasarla = New System.Windows.Forms.Button()
        Me.btnrapor = New System.Windows.Forms.Button()
        Me.btnduzelt = New System.Windows.Forms.Button()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.ddl_int_depocikis_id = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnfaturatarihsec = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ddl_int_depogiris_id = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.msk_dat_fistarihi = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgv_tbl_stokfisliste = New System.Windows.Forms.DataGridView()
        Me.fis_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokhareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fistarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fissaati = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fisno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fisislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depocikis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depogiris = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fisislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.msk_dat_fistarihi1 = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.grbislem.SuspendLayout()
        CType(Me.dgv_tbl_stokfisliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt_nva_stokadi
        '
        Me.txt_nva_stokadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokadi.Location = New System.Drawing.Point(321, 7)
        Me.txt_nva_stokadi.Name = "txt_nva_stokadi"
        Me.txt_nva_stokadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokadi.TabIndex = 154
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.btntemizle)
        Me.grbislem.Controls.Add(Me.btntasarla)
        Me.grbislem.Controls.Add(Me.btnrapor)
        Me.grbislem.Controls.Add(Me.btnduzelt)
        Me.grbislem.Controls.Add(Me.btnsil)
        Me.grbislem.Controls.Add(Me.btnyeni)
        Me.grbislem.Location = New System.Drawing.Point(8, 388)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(808, 72)
        Me.grbislem.TabIndex = 153
        Me.grbislem.TabStop = False
        '
        'btntemizle
        '
        Me.btntemizle.Image = CType(resources.GetObject("btntemizle.Image"), System.Drawing.Image)
        Me.btntemizle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntemizle.Location = New System.Drawing.Point(77, 11)
        Me.btntemizle.Name = "btntemizle"
        Me.btntemizle.Size = New System.Drawing.Size(67, 30)
        Me.btntemizle.TabIndex = 169
        Me.btntemizle.Text = "Temizle"
        Me.btntemizle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntemizle.UseVisualStyleBackColor = True
        '
        'btntasarla
        '
        Me.btntasarla.Image = CType(resources.GetObject("btntasarla.Image"), System.Drawing.Image)
        Me.btntasarla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntasarla.Location = New System.Drawing.Point(367, 11)
        Me.btntasarla.Name = "btntasarla"
        Me.btntasarla.Size = New System.Drawing.Size(54, 55)
        Me.btntasarla.TabIndex = 168
        Me.btntasarla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntasarla.UseVisualStyleBackColor = True
        '
        'btnrapor
        '
        Me.btnrapor.AutoSize = True
        Me.btnrapor.Image = CType(resources.GetObject("btnrapor.Image"), System.Drawing.Image)
        Me.btnrapor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrapor.Location = New System.Drawing.Point(305, 11)
        Me.btnrapor.Name = "btnrapor"
        Me.btnrapor.Size = New System.Drawing.Size(56, 56)
        Me.btnrapor.TabIndex = 167
        Me.btnrapor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnrapor.UseVisualStyleBackColor = True
        '
        'btnduzelt
        '
        Me.btnduzelt.Image = CType(resources.GetObject("btnduzelt.Image"), System.Drawing.Image)
        Me.btnduzelt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnduzelt.Location = New System.Drawing.Point(143, 12)
        Me.btnduzelt.Name = "btnduzelt"
        Me.btnduzelt.Size = New System.Drawing.Size(66, 30)
        Me.btnduzelt.TabIndex = 38
        Me.btnduzelt.Text = "  Değiştir"
        Me.btnduzelt.UseVisualStyleBackColor = True
        '
        'btnsil
        '
        Me.btnsil.Image = CType(resources.GetObject("btnsil.Image"), System.Drawing.Image)
        Me.btnsil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsil.Location = New System.Drawing.Point(211, 12)
        Me.btnsil.Name = "btnsil"
        Me.btnsil.Size = New System.Drawing.Size(66, 30)
        Me.btnsil.TabIndex = 37
        Me.btnsil.Text = "     Sil"
        Me.btnsil.UseVisualStyleBackColor = True
        '
        'btnyeni
        '
        Me.btnyeni.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.btnyeni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnyeni.Location = New System.Drawing.Point(5, 11)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(73, 30)
        Me.btnyeni.TabIndex = 35
        Me.btnyeni.Text = "     Fiş Ekle"
        Me.btnyeni.UseVisualStyleBackColor = True
        '
        'ddl_int_depocikis_id
        '
        Me.ddl_int_depocikis_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depocikis_id.FormattingEnabled = True
        Me.ddl_int_depocikis_id.Location = New System.Drawing.Point(60, 8)
        Me.ddl_int_depocikis_id.Name = "ddl_int_depocikis_id"
        Me.ddl_int_depocikis_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depocikis_id.TabIndex = 152
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 151
        Me.Label1.Text = "Ç.Depo:"
        '
        'btnfaturatarihsec
        '
        Me.btnfaturatarihsec.BackgroundImage = CType(resources.GetObject("btnfaturatarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnfaturatarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnfaturatarihsec.Image = CType(resources.GetObject("btnfaturatarihsec.Image"), System.Drawing.Image)
        Me.btnfaturatarihsec.Location = New System.Drawing.Point(551, 5)
        Me.btnfaturatarihsec.Name = "btnfaturatarihsec"
        Me.btnfaturatarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnfaturatarihsec.TabIndex = 150
        Me.btnfaturatarihsec.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(147, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 13)
        Me.Label17.TabIndex = 148
        Me.Label17.Text = "G.Depo:"
        '
        'ddl_int_depogiris_id
        '
        Me.ddl_int_depogiris_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depogiris_id.FormattingEnabled = True
        Me.ddl_int_depogiris_id.Location = New System.Drawing.Point(198, 7)
        Me.ddl_int_depogiris_id.Name = "ddl_int_depogiris_id"
        Me.ddl_int_depogiris_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depogiris_id.TabIndex = 147
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(285, 11)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 13)
        Me.Label21.TabIndex = 144
        Me.Label21.Text = "Stok:"
        '
        'msk_dat_fistarihi
        '
        Me.msk_dat_fistarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_fistarihi.Location = New System.Drawing.Point(482, 7)
        Me.msk_dat_fistarihi.Mask = "00/00/0000"
        Me.msk_dat_fistarihi.Name = "msk_dat_fistarihi"
        Me.msk_dat_fistarihi.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_fistarihi.TabIndex = 146
        Me.msk_dat_fistarihi.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(427, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 149
        Me.Label2.Text = "Fiş Tarihi:"
        '
        'dgv_tbl_stokfisliste
        '
        Me.dgv_tbl_stokfisliste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_stokfisliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_stokfisliste.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_stokfisliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_stokfisliste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fis_id, Me.stokhareket_id, Me.fistarihi, Me.fissaati, Me.fisno, Me.fisislemturu, Me.depocikis, Me.depogiris, Me.aciklama, Me.fisislemturu_id})
        Me.dgv_tbl_stokfisliste.Location = New System.Drawing.Point(8, 33)
        Me.dgv_tbl_stokfisliste.Name = "dgv_tbl_stokfisliste"
        Me.dgv_tbl_stokfisliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_stokfisliste.Size = New System.Drawing.Size(808, 349)
        Me.dgv_tbl_stokfisliste.TabIndex = 145
        '
        'fis_id
        '
        Me.fis_id.DataPropertyName = "fis_id"
        Me.fis_id.HeaderText = "fis_id"
        Me.fis_id.Name = "fis_id"
        Me.fis_id.Visible = False
        '
        'stokhareket_id
        '
        Me.stokhareket_id.DataPropertyName = "stokhareket_id"
        Me.stokhareket_id.HeaderText = "stokhareket_id"
        Me.stokhareket_id.Name = "stokhareket_id"
        Me.stokhareket_id.Visible = False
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
        'fisno
        '
        Me.fisno.DataPropertyName = "fisno"
        Me.fisno.HeaderText = "Fiş No"
        Me.fisno.Name = "fisno"
        '
        'fisislemturu
        '
        Me.fisislemturu.DataPropertyName = "fisislemturu"
        Me.fisislemturu.HeaderText = "Fiş Türü"
        Me.fisislemturu.Name = "fisislemturu"
        '
        'depocikis
        '
        Me.depocikis.DataPropertyName = "depocikis"
        Me.depocikis.HeaderText = "Ç.Depo"
        Me.depocikis.Name = "depocikis"
        '
        'depogiris
        '
        Me.depogiris.DataPropertyName = "depogiris"
        Me.depogiris.HeaderText = "G.Depo"
        Me.depogiris.Name = "depogiris"
        '
        'aciklama
        '
        Me.aciklama.DataPropertyName = "aciklama"
        Me.aciklama.HeaderText = "Açıklama"
        Me.aciklama.Name = "aciklama"
        '
        'fisislemturu_id
        '
        Me.fisislemturu_id.DataPropertyName = "fisislemturu_id"
        Me.fisislemturu_id.HeaderText = "fisislemturu_id"
        Me.fisislemturu_id.Name = "fisislemturu_id"
        Me.fisislemturu_id.Visible = False
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(12, 463)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 155
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(582, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 13)
        Me.Label7.TabIndex = 217
        Me.Label7.Text = "-"
        '
        'msk_dat_fistarihi1
        '
        Me.msk_dat_fistarihi1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_fistarihi1.Location = New System.Drawing.Point(593, 7)
        Me.msk_dat_fistarihi1.Mask = "00/00/0000"
        Me.msk_dat_fistarihi1.Name = "msk_dat_fistarihi1"
        Me.msk_dat_fistarihi1.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_fistarihi1.TabIndex = 215
        Me.msk_dat_fistarihi1.ValidatingType = GetType(Date)
        '
        'btnsontarihsec
        '
        Me.btnsontarihsec.BackgroundImage = CType(resources.GetObject("btnsontarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnsontarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnsontarihsec.Image = CType(resources.GetObject("btnsontarihsec.Image"), System.Drawing.Image)
        Me.btnsontarihsec.Location = New System.Drawing.Point(662, 5)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 216
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'frmlstdepofisliste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(823, 463)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.msk_dat_fistarihi1)
        Me.Controls.Add(Me.btnsontarihsec)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.txt_nva_stokadi)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.ddl_int_depocikis_id)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnfaturatarihsec)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ddl_int_depogiris_id)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.msk_dat_fistarihi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dgv_tbl_stokfisliste)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmlstdepofisliste"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Depo Aktarım Fiş Listesi"
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        CType(Me.dgv_tbl_stokfisliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txt_nva_stokadi As TextBox
    Friend WithEvents grbislem As GroupBox
    Friend WithEvents btnduzelt As Button
    Friend WithEvents btnsil As Button
    Friend WithEvents btnyeni As Button
    Friend WithEvents ddl_int_depocikis_id As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btnfaturatarihsec As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents ddl_int_depogiris_id As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents msk_dat_fistarihi As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents dgv_tbl_stokfisliste As DataGridView
    Friend WithEvents btntasarla As Button
    Friend WithEvents btnrapor As Button
    Friend WithEvents lbluyari As Label
    Friend WithEvents btntemizle As Button
    Friend WithEvents fis_id As DataGridViewTextBoxColumn
    Friend WithEvents stokhareket_id As DataGridViewTextBoxColumn
    Friend WithEvents fistarihi As DataGridViewTextBoxColumn
    Friend WithEvents fissaati As DataGridViewTextBoxColumn
    Friend WithEvents fisno As DataGridViewTextBoxColumn
    Friend WithEvents fisislemturu As DataGridViewTextBoxColumn
    Friend WithEvents depocikis As DataGridViewTextBoxColumn
    Friend WithEvents depogiris As DataGridViewTextBoxColumn
    Friend WithEvents aciklama As DataGridViewTextBoxColumn
    Friend WithEvents fisislemturu_id As DataGridViewTextBoxColumn
    Friend WithEvents Label7 As Label
    Friend WithEvents msk_dat_fistarihi1 As MaskedTextBox
    Friend WithEvents btnsontarihsec As Button
End Class
