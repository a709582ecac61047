<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhrkkasaralasivirman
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmhrkkasaralasivirman))
        Me.pnl_tbl_malzemehareket = New System.Windows.Forms.Panel()
        Me.msk_dat_makbuzsaati = New System.Windows.Forms.MaskedTextBox()
        Me.ddl_int_giriskasa_id = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ddl_int_kasaislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ddl_int_cikiskasa_id = New System.Windows.Forms.ComboBox()
        Me.btnmakbuznoolustur = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_int_kasahareket_id = New System.Windows.Forms.TextBox()
        Me.txt_flt_tutar = New System.Windows.Forms.TextBox()
        Me.txt_nva_makbuzno = New System.Windows.Forms.TextBox()
        Me.msk_dat_makbuztarihi = New System.Windows.Forms.MaskedTextBox()
        Me.btnmakbuztarihsec = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.btnkaydet = New System.Windows.Forms.Button()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.btnkasaliste = New System.Windows.Forms.Button()
        Me.txt_nva_aciklama = New System.Windows.Forms.TextBox()
        Me.dgv_tbl_kasaislem = New System.Windows.Forms.DataGridView()
        Me.kasahareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.makbuztarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.makbuzno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasaislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasaislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasacikis_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasagiris_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cari_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl_tbl_malzemehareket.SuspendLayout()
        Me.grbislem.SuspendLayout()
        CType(Me.dgv_tbl_kasaislem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_tbl_malzemehareket
        '
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.msk_dat_makbuzsaati)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.ddl_int_giriskasa_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label1)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.ddl_int_kasaislemturu_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label2)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.ddl_int_cikiskasa_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.btnmakbuznoolustur)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label7)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label8)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.txt_int_kasahareket_id)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.txt_flt_tutar)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.txt_nva_makbuzno)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.msk_dat_makbuztarihi)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.btnmakbuztarihsec)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label14)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label17)
        Me.pnl_tbl_malzemehareket.Controls.Add(Me.Label15)
        Me.pnl_tbl_malzemehareket.Location = New System.Drawing.Point(3, 0)
        Me.pnl_tbl_malzemehareket.Name = "pnl_tbl_malzemehareket"
        Me.pnl_tbl_malzemehareket.Size = New System.Drawing.Size(1023, 161)
        Me.pnl_tbl_malzemehareket.TabIndex = 163
        '
        'msk_dat_makbuzsaati
        '
        Me.msk_dat_makbuzsaati.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuzsaati.Location = New System.Drawing.Point(205, 3)
        Me.msk_dat_makbuzsaati.Mask = "00:00:00"
        Me.msk_dat_makbuzsaati.Name = "msk_dat_makbuzsaati"
        Me.msk_dat_makbuzsaati.Size = New System.Drawing.Size(50, 20)
        Me.msk_dat_makbuzsaati.TabIndex = 166
        Me.msk_dat_makbuzsaati.ValidatingType = GetType(Date)
        '
        'ddl_int_giriskasa_id
        '
        Me.ddl_int_giriskasa_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_giriskasa_id.FormattingEnabled = True
        Me.ddl_int_giriskasa_id.Location = New System.Drawing.Point(105, 77)
        Me.ddl_int_giriskasa_id.Name = "ddl_int_giriskasa_id"
        Me.ddl_int_giriskasa_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_giriskasa_id.TabIndex = 144
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 143
        Me.Label1.Text = "Giriş Kasası:"
        '
        'ddl_int_kasaislemturu_id
        '
        Me.ddl_int_kasaislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_kasaislemturu_id.Enabled = False
        Me.ddl_int_kasaislemturu_id.FormattingEnabled = True
        Me.ddl_int_kasaislemturu_id.Location = New System.Drawing.Point(105, 127)
        Me.ddl_int_kasaislemturu_id.Name = "ddl_int_kasaislemturu_id"
        Me.ddl_int_kasaislemturu_id.Size = New System.Drawing.Size(117, 21)
        Me.ddl_int_kasaislemturu_id.TabIndex = 142
        Me.ddl_int_kasaislemturu_id.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 141
        Me.Label2.Text = "İşlem Türü:"
        Me.Label2.Visible = False
        '
        'ddl_int_cikiskasa_id
        '
        Me.ddl_int_cikiskasa_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_cikiskasa_id.FormattingEnabled = True
        Me.ddl_int_cikiskasa_id.Location = New System.Drawing.Point(105, 52)
        Me.ddl_int_cikiskasa_id.Name = "ddl_int_cikiskasa_id"
        Me.ddl_int_cikiskasa_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_cikiskasa_id.TabIndex = 140
        '
        'btnmakbuznoolustur
        '
        Me.btnmakbuznoolustur.Image = CType(resources.GetObject("btnmakbuznoolustur.Image"), System.Drawing.Image)
        Me.btnmakbuznoolustur.Location = New System.Drawing.Point(175, 27)
        Me.btnmakbuznoolustur.Name = "btnmakbuznoolustur"
        Me.btnmakbuznoolustur.Size = New System.Drawing.Size(22, 20)
        Me.btnmakbuznoolustur.TabIndex = 135
        Me.btnmakbuznoolustur.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(66, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 134
        Me.Label7.Text = "Tutar:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(436, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 133
        Me.Label8.Text = "Kasahareketid:"
        Me.Label8.Visible = False
        '
        'txt_int_kasahareket_id
        '
        Me.txt_int_kasahareket_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_kasahareket_id.Location = New System.Drawing.Point(516, 138)
        Me.txt_int_kasahareket_id.Name = "txt_int_kasahareket_id"
        Me.txt_int_kasahareket_id.ReadOnly = True
        Me.txt_int_kasahareket_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_kasahareket_id.TabIndex = 132
        Me.txt_int_kasahareket_id.Visible = False
        '
        'txt_flt_tutar
        '
        Me.txt_flt_tutar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_flt_tutar.Location = New System.Drawing.Point(105, 101)
        Me.txt_flt_tutar.Name = "txt_flt_tutar"
        Me.txt_flt_tutar.Size = New System.Drawing.Size(100, 20)
        Me.txt_flt_tutar.TabIndex = 131
        '
        'txt_nva_makbuzno
        '
        Me.txt_nva_makbuzno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_makbuzno.Location = New System.Drawing.Point(105, 28)
        Me.txt_nva_makbuzno.Name = "txt_nva_makbuzno"
        Me.txt_nva_makbuzno.Size = New System.Drawing.Size(68, 20)
        Me.txt_nva_makbuzno.TabIndex = 121
        '
        'msk_dat_makbuztarihi
        '
        Me.msk_dat_makbuztarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuztarihi.Location = New System.Drawing.Point(105, 3)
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
        Me.btnmakbuztarihsec.Location = New System.Drawing.Point(175, 1)
        Me.btnmakbuztarihsec.Name = "btnmakbuztarihsec"
        Me.btnmakbuztarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnmakbuztarihsec.TabIndex = 116
        Me.btnmakbuztarihsec.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(38, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 99
        Me.Label14.Text = "İslem Tarihi:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(35, 60)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 13)
        Me.Label17.TabIndex = 79
        Me.Label17.Text = "Çıkış Kasası:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(36, 31)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 98
        Me.Label15.Text = "Makbuz No:"
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(13, 224)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 162
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 164
        Me.Label4.Text = "Açıklama:"
        '
        'btnyeni
        '
        Me.btnyeni.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.btnyeni.Location = New System.Drawing.Point(95, 12)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(30, 30)
        Me.btnyeni.TabIndex = 35
        Me.btnyeni.UseVisualStyleBackColor = True
        '
        'btnkaydet
        '
        Me.btnkaydet.Image = CType(resources.GetObject("btnkaydet.Image"), System.Drawing.Image)
        Me.btnkaydet.Location = New System.Drawing.Point(130, 12)
        Me.btnkaydet.Name = "btnkaydet"
        Me.btnkaydet.Size = New System.Drawing.Size(30, 30)
        Me.btnkaydet.TabIndex = 36
        Me.btnkaydet.UseVisualStyleBackColor = True
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.btnkasaliste)
        Me.grbislem.Controls.Add(Me.btnyeni)
        Me.grbislem.Controls.Add(Me.btnkaydet)
        Me.grbislem.Location = New System.Drawing.Point(16, 245)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(606, 48)
        Me.grbislem.TabIndex = 166
        Me.grbislem.TabStop = False
        '
        'btnkasaliste
        '
        Me.btnkasaliste.Image = CType(resources.GetObject("btnkasaliste.Image"), System.Drawing.Image)
        Me.btnkasaliste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnkasaliste.Location = New System.Drawing.Point(166, 12)
        Me.btnkasaliste.Name = "btnkasaliste"
        Me.btnkasaliste.Size = New System.Drawing.Size(110, 26)
        Me.btnkasaliste.TabIndex = 147
        Me.btnkasaliste.Text = "&Kasa İşlem Liste"
        Me.btnkasaliste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnkasaliste.UseVisualStyleBackColor = True
        '
        'txt_nva_aciklama
        '
        Me.txt_nva_aciklama.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_aciklama.Location = New System.Drawing.Point(62, 167)
        Me.txt_nva_aciklama.Multiline = True
        Me.txt_nva_aciklama.Name = "txt_nva_aciklama"
        Me.txt_nva_aciklama.Size = New System.Drawing.Size(560, 57)
        Me.txt_nva_aciklama.TabIndex = 165
        '
        'dgv_tbl_kasaislem
        '
        Me.dgv_tbl_kasaislem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_kasaislem.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_kasaislem.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_kasaislem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_kasaislem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.kasahareket_id, Me.makbuztarihi, Me.makbuzno, Me.kasaislemturu, Me.tutar, Me.aciklama, Me.kasaislemturu_id, Me.kasacikis_id, Me.kasagiris_id, Me.cari_id})
        Me.dgv_tbl_kasaislem.Location = New System.Drawing.Point(12, 299)
        Me.dgv_tbl_kasaislem.Name = "dgv_tbl_kasaislem"
        Me.dgv_tbl_kasaislem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_kasaislem.Size = New System.Drawing.Size(1014, 179)
        Me.dgv_tbl_kasaislem.TabIndex = 167
        '
        'kasahareket_id
        '
        Me.kasahareket_id.DataPropertyName = "kasahareket_id"
        Me.kasahareket_id.HeaderText = "kasahareket_id"
        Me.kasahareket_id.Name = "kasahareket_id"
        Me.kasahareket_id.Visible = False
        '
        'makbuztarihi
        '
        Me.makbuztarihi.DataPropertyName = "makbuztarihi"
        Me.makbuztarihi.HeaderText = "Makbuz Tarihi"
        Me.makbuztarihi.Name = "makbuztarihi"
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
        'kasaislemturu_id
        '
        Me.kasaislemturu_id.DataPropertyName = "kasaislemturu_id"
        Me.kasaislemturu_id.HeaderText = "kasaislemturu_id"
        Me.kasaislemturu_id.Name = "kasaislemturu_id"
        Me.kasaislemturu_id.Visible = False
        '
        'kasacikis_id
        '
        Me.kasacikis_id.DataPropertyName = "kasacikis_id"
        Me.kasacikis_id.HeaderText = "kasacikis_id"
        Me.kasacikis_id.Name = "kasacikis_id"
        Me.kasacikis_id.Visible = False
        '
        'kasagiris_id
        '
        Me.kasagiris_id.DataPropertyName = "kasagiris_id"
        Me.kasagiris_id.HeaderText = "kasagiris_id"
        Me.kasagiris_id.Name = "kasagiris_id"
        Me.kasagiris_id.Visible = False
        '
        'cari_id
        '
        Me.cari_id.DataPropertyName = "cari_id"
        Me.cari_id.HeaderText = "cari_id"
        Me.cari_id.Name = "cari_id"
        Me.cari_id.Visible = False
        '
        'CashTransferForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1038, 486)
        Me.Controls.Add(Me.pnl_tbl_malzemehareket)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.txt_nva_aciklama)
        Me.Controls.Add(Me.dgv_tbl_kasaislem)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CashTransferForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kasalar Arası Virman"
        Me.pnl_tbl_malzemehareket.ResumeLayout(False)
        Me.pnl_tbl_malzemehareket.PerformLayout()
        Me.grbislem.ResumeLayout(False)
        CType(Me.dgv_tbl_kasaislem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnl_tbl_malzemehareket As Panel
    Friend WithEvents ddl_int_kasaislemturu_id As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ddl_int_cikiskasa_id As ComboBox
    Friend WithEvents btnmakbuznoolustur As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_int_kasahareket_id As TextBox
    Friend WithEvents txt_flt_tutar As TextBox
    Friend WithEvents txt_nva_makbuzno As TextBox
    Friend WithEvents msk_dat_makbuztarihi As MaskedTextBox
    Friend WithEvents btnmakbuztarihsec As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents lbluyari As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btnyeni As Button
    Friend WithEvents btnkaydet As Button
    Friend WithEvents grbislem As GroupBox
    Friend WithEvents txt_nva_aciklama As TextBox
    Friend WithEvents dgv_tbl_kasaislem As DataGridView
    Friend WithEvents ddl_int_giriskasa_id As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents kasahareket_id As DataGridViewTextBoxColumn
    Friend WithEvents makbuztarihi As DataGridViewTextBoxColumn
    Friend WithEvents makbuzno As DataGridViewTextBoxColumn
    Friend WithEvents kasaislemturu As DataGridViewTextBoxColumn
    Friend WithEvents tutar As DataGridViewTextBoxColumn
    Friend WithEvents aciklama As DataGridViewTextBoxColumn
    Friend WithEvents kasaislemturu_id As DataGridViewTextBoxColumn
    Friend WithEvents kasacikis_id As DataGridViewTextBoxColumn
    Friend WithEvents kasagiris_id As DataGridViewTextBoxColumn
    Friend WithEvents cari_id As DataGridViewTextBoxColumn
    Friend WithEvents btnkasaliste As Button
    Friend WithEvents msk_dat_makbuzsaati As MaskedTextBox
End Class
