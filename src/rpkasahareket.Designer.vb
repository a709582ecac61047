<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rpkasahareket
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rpkasahareket))
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ddl_int_kasa_id = New System.Windows.Forms.ComboBox()
        Me.dgv_tbl_kasaislem = New System.Windows.Forms.DataGridView()
        Me.kasahareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasaadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.makbuztarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.makbuzsaati = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.makbuzno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasaislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasagiris_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasaislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasa_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cari_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.btnara = New System.Windows.Forms.Button()
        Me.msk_dat_sontarih = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.msk_dat_ilktarih = New System.Windows.Forms.MaskedTextBox()
        Me.btnilktarihsec = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.txt_int_cari_id = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_nva_cariadi = New System.Windows.Forms.TextBox()
        Me.btncarikartac = New System.Windows.Forms.Button()
        Me.txt_nva_carikodu = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbltopkasadanodenen = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbltoptahsilat = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbltopbakiye = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.dgv_tbl_kasaislem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(71, 62)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 13)
        Me.Label17.TabIndex = 172
        Me.Label17.Text = "Kasa:"
        '
        'ddl_int_kasa_id
        '
        Me.ddl_int_kasa_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_kasa_id.FormattingEnabled = True
        Me.ddl_int_kasa_id.Location = New System.Drawing.Point(106, 59)
        Me.ddl_int_kasa_id.Name = "ddl_int_kasa_id"
        Me.ddl_int_kasa_id.Size = New System.Drawing.Size(98, 21)
        Me.ddl_int_kasa_id.TabIndex = 171
        '
        'dgv_tbl_kasaislem
        '
        Me.dgv_tbl_kasaislem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_kasaislem.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_kasaislem.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_kasaislem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_kasaislem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.kasahareket_id, Me.kasaadi, Me.makbuztarihi, Me.makbuzsaati, Me.makbuzno, Me.kasaislemturu, Me.cariadi, Me.tutar, Me.aciklama, Me.kasagiris_id, Me.kasaislemturu_id, Me.kasa_id, Me.cari_id})
        Me.dgv_tbl_kasaislem.Location = New System.Drawing.Point(12, 226)
        Me.dgv_tbl_kasaislem.Name = "dgv_tbl_kasaislem"
        Me.dgv_tbl_kasaislem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_kasaislem.Size = New System.Drawing.Size(1250, 349)
        Me.dgv_tbl_kasaislem.TabIndex = 167
        '
        'kasahareket_id
        '
        Me.kasahareket_id.DataPropertyName = "kasahareket_id"
        Me.kasahareket_id.HeaderText = "kasahareket_id"
        Me.kasahareket_id.Name = "kasahareket_id"
        Me.kasahareket_id.Visible = False
        '
        'kasaadi
        '
        Me.kasaadi.DataPropertyName = "kasaadi"
        Me.kasaadi.HeaderText = "Kasa"
        Me.kasaadi.Name = "kasaadi"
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
        'makbuzno
        '
        Me.makbuzno.DataPropertyName = "makbuzno"
        Me.makbuzno.HeaderText = "Makbuz No"
        Me.makbuzno.Name = "makbuzno"
        '
        'kasaislemturu
        '
        Me.kasaislemturu.DataPropertyName = "kasaislemturu"
        Me.kasaislemturu.HeaderText = "İşlem Türü"
        Me.kasaislemturu.Name = "kasaislemturu"
        '
        'cariadi
        '
        Me.cariadi.DataPropertyName = "cariadi"
        Me.cariadi.HeaderText = "Cari Adı"
        Me.cariadi.Name = "cariadi"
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
        'kasagiris_id
        '
        Me.kasagiris_id.DataPropertyName = "kasagiris_id"
        Me.kasagiris_id.HeaderText = "kasagiris_id"
        Me.kasagiris_id.Name = "kasagiris_id"
        Me.kasagiris_id.Visible = False
        '
        'kasaislemturu_id
        '
        Me.kasaislemturu_id.DataPropertyName = "kasaislemturu_id"
        Me.kasaislemturu_id.HeaderText = "kasaislemturu_id"
        Me.kasaislemturu_id.Name = "kasaislemturu_id"
        Me.kasaislemturu_id.Visible = False
        '
        'kasa_id
        '
        Me.kasa_id.DataPropertyName = "kasa_id"
        Me.kasa_id.HeaderText = "kasa_id"
        Me.kasa_id.Name = "kasa_id"
        Me.kasa_id.Visible = False
        '
        'cari_id
        '
        Me.cari_id.DataPropertyName = "cari_id"
        Me.cari_id.HeaderText = "cari_id"
        Me.cari_id.Name = "cari_id"
        Me.cari_id.Visible = False
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(176, 164)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(54, 56)
        Me.Button1.TabIndex = 187
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.AutoSize = True
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(121, 164)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(56, 56)
        Me.Button3.TabIndex = 186
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btnyeni
        '
        Me.btnyeni.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.btnyeni.Location = New System.Drawing.Point(12, 164)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(57, 56)
        Me.btnyeni.TabIndex = 185
        Me.btnyeni.UseVisualStyleBackColor = True
        '
        'btnara
        '
        Me.btnara.Image = CType(resources.GetObject("btnara.Image"), System.Drawing.Image)
        Me.btnara.Location = New System.Drawing.Point(68, 164)
        Me.btnara.Name = "btnara"
        Me.btnara.Size = New System.Drawing.Size(55, 56)
        Me.btnara.TabIndex = 184
        Me.btnara.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnara.UseVisualStyleBackColor = True
        '
        'msk_dat_sontarih
        '
        Me.msk_dat_sontarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_sontarih.Location = New System.Drawing.Point(209, 86)
        Me.msk_dat_sontarih.Mask = "00/00/0000"
        Me.msk_dat_sontarih.Name = "msk_dat_sontarih"
        Me.msk_dat_sontarih.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_sontarih.TabIndex = 191
        Me.msk_dat_sontarih.ValidatingType = GetType(Date)
        '
        'btnsontarihsec
        '
        Me.btnsontarihsec.BackgroundImage = CType(resources.GetObject("btnsontarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnsontarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnsontarihsec.Image = CType(resources.GetObject("btnsontarihsec.Image"), System.Drawing.Image)
        Me.btnsontarihsec.Location = New System.Drawing.Point(280, 85)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 192
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'msk_dat_ilktarih
        '
        Me.msk_dat_ilktarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_ilktarih.Location = New System.Drawing.Point(105, 85)
        Me.msk_dat_ilktarih.Mask = "00/00/0000"
        Me.msk_dat_ilktarih.Name = "msk_dat_ilktarih"
        Me.msk_dat_ilktarih.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_ilktarih.TabIndex = 188
        Me.msk_dat_ilktarih.ValidatingType = GetType(Date)
        '
        'btnilktarihsec
        '
        Me.btnilktarihsec.BackgroundImage = CType(resources.GetObject("btnilktarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnilktarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnilktarihsec.Image = CType(resources.GetObject("btnilktarihsec.Image"), System.Drawing.Image)
        Me.btnilktarihsec.Location = New System.Drawing.Point(175, 83)
        Me.btnilktarihsec.Name = "btnilktarihsec"
        Me.btnilktarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnilktarihsec.TabIndex = 190
        Me.btnilktarihsec.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(31, 90)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 189
        Me.Label14.Text = "İlk/Son Tarih:"
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(267, 186)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 193
        '
        'txt_int_cari_id
        '
        Me.txt_int_cari_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_cari_id.Location = New System.Drawing.Point(106, 12)
        Me.txt_int_cari_id.Name = "txt_int_cari_id"
        Me.txt_int_cari_id.ReadOnly = True
        Me.txt_int_cari_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_cari_id.TabIndex = 199
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(57, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 198
        Me.Label16.Text = "Cari No:"
        '
        'txt_nva_cariadi
        '
        Me.txt_nva_cariadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_cariadi.Location = New System.Drawing.Point(242, 35)
        Me.txt_nva_cariadi.Name = "txt_nva_cariadi"
        Me.txt_nva_cariadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_cariadi.TabIndex = 197
        '
        'btncarikartac
        '
        Me.btncarikartac.Image = CType(resources.GetObject("btncarikartac.Image"), System.Drawing.Image)
        Me.btncarikartac.Location = New System.Drawing.Point(210, 33)
        Me.btncarikartac.Name = "btncarikartac"
        Me.btncarikartac.Size = New System.Drawing.Size(30, 25)
        Me.btncarikartac.TabIndex = 196
        Me.btncarikartac.UseVisualStyleBackColor = True
        '
        'txt_nva_carikodu
        '
        Me.txt_nva_carikodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_carikodu.Location = New System.Drawing.Point(106, 35)
        Me.txt_nva_carikodu.Name = "txt_nva_carikodu"
        Me.txt_nva_carikodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_carikodu.TabIndex = 195
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 194
        Me.Label11.Text = "Firma Kodu/Adı:"
        '
        'lbltopkasadanodenen
        '
        Me.lbltopkasadanodenen.AutoSize = True
        Me.lbltopkasadanodenen.Location = New System.Drawing.Point(823, 155)
        Me.lbltopkasadanodenen.Name = "lbltopkasadanodenen"
        Me.lbltopkasadanodenen.Size = New System.Drawing.Size(13, 13)
        Me.lbltopkasadanodenen.TabIndex = 205
        Me.lbltopkasadanodenen.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(685, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(131, 13)
        Me.Label5.TabIndex = 204
        Me.Label5.Text = "Toplam Kasadan Ödenen:"
        '
        'lbltoptahsilat
        '
        Me.lbltoptahsilat.AutoSize = True
        Me.lbltoptahsilat.Location = New System.Drawing.Point(823, 133)
        Me.lbltoptahsilat.Name = "lbltoptahsilat"
        Me.lbltoptahsilat.Size = New System.Drawing.Size(13, 13)
        Me.lbltoptahsilat.TabIndex = 203
        Me.lbltoptahsilat.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(693, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 13)
        Me.Label3.TabIndex = 202
        Me.Label3.Text = "Toplam Kasaya Tahsilat:"
        '
        'lbltopbakiye
        '
        Me.lbltopbakiye.AutoSize = True
        Me.lbltopbakiye.Location = New System.Drawing.Point(823, 176)
        Me.lbltopbakiye.Name = "lbltopbakiye"
        Me.lbltopbakiye.Size = New System.Drawing.Size(13, 13)
        Me.lbltopbakiye.TabIndex = 201
        Me.lbltopbakiye.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(736, 176)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 200
        Me.Label1.Text = "Toplam Bakiye:"
        '
        'rpkasahareket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1274, 581)
        Me.Controls.Add(Me.lbltopkasadanodenen)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbltoptahsilat)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbltopbakiye)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_int_cari_id)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txt_nva_cariadi)
        Me.Controls.Add(Me.btncarikartac)
        Me.Controls.Add(Me.txt_nva_carikodu)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.msk_dat_sontarih)
        Me.Controls.Add(Me.btnsontarihsec)
        Me.Controls.Add(Me.msk_dat_ilktarih)
        Me.Controls.Add(Me.btnilktarihsec)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.btnyeni)
        Me.Controls.Add(Me.btnara)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ddl_int_kasa_id)
        Me.Controls.Add(Me.dgv_tbl_kasaislem)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "rpkasahareket"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kasa Hareket Raporu"
        CType(Me.dgv_tbl_kasaislem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label17 As Label
    Friend WithEvents ddl_int_kasa_id As ComboBox
    Friend WithEvents dgv_tbl_kasaislem As DataGridView
    Friend WithEvents Button1 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents btnyeni As Button
    Friend WithEvents btnara As Button
    Friend WithEvents msk_dat_sontarih As MaskedTextBox
    Friend WithEvents btnsontarihsec As Button
    Friend WithEvents msk_dat_ilktarih As MaskedTextBox
    Friend WithEvents btnilktarihsec As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents lbluyari As Label
    Friend WithEvents kasahareket_id As DataGridViewTextBoxColumn
    Friend WithEvents kasaadi As DataGridViewTextBoxColumn
    Friend WithEvents makbuztarihi As DataGridViewTextBoxColumn
    Friend WithEvents makbuzsaati As DataGridViewTextBoxColumn
    Friend WithEvents makbuzno As DataGridViewTextBoxColumn
    Friend WithEvents kasaislemturu As DataGridViewTextBoxColumn
    Friend WithEvents cariadi As DataGridViewTextBoxColumn
    Friend WithEvents tutar As DataGridViewTextBoxColumn
    Friend WithEvents aciklama As DataGridViewTextBoxColumn
    Friend WithEvents kasagiris_id As DataGridViewTextBoxColumn
    Friend WithEvents kasaislemturu_id As DataGridViewTextBoxColumn
    Friend WithEvents kasa_id As DataGridViewTextBoxColumn
    Friend WithEvents cari_id As DataGridViewTextBoxColumn
    Friend WithEvents txt_int_cari_id As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txt_nva_cariadi As TextBox
    Friend WithEvents btncarikartac As Button
    Friend WithEvents txt_nva_carikodu As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents lbltopkasadanodenen As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lbltoptahsilat As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lbltopbakiye As Label
    Friend WithEvents Label1 As Label
End Class
