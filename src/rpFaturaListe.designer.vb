<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rpfaturaliste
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rpfaturaliste))
        Me.btntasarla = New System.Windows.Forms.Button()
        Me.btnrapor = New System.Windows.Forms.Button()
        Me.txt_int_cari_id = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_nva_cariadi = New System.Windows.Forms.TextBox()
        Me.btncarikartac = New System.Windows.Forms.Button()
        Me.txt_nva_carikodu = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.ddl_int_faturaislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ddl_int_depo_id = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.msk_dat_sontarih = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.msk_dat_ilktarih = New System.Windows.Forms.MaskedTextBox()
        Me.StartDateButton = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnara = New System.Windows.Forms.Button()
        Me.dgv_view_stokhareket = New System.Windows.Forms.DataGridView()
        Me.faturatarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faturafisno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faturaislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toplamtutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toplamkdvtutari = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.geneltoplam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbldtyid = New System.Windows.Forms.Label()
        Me.pnl_tbl_malzemehareketdetay = New System.Windows.Forms.Panel()
        Me.lblfaturatoplami = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_nva_faturano = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_tbl_malzemehareketdetay.SuspendLayout()
        Me.SuspendLayout()
        '
        'btntasarla
        '
        Me.btntasarla.Image = CType(resources.GetObject("btntasarla.Image"), System.Drawing.Image)
        Me.btntasarla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntasarla.Location = New System.Drawing.Point(261, 168)
        Me.btntasarla.Name = "btntasarla"
        Me.btntasarla.Size = New System.Drawing.Size(54, 56)
        Me.btntasarla.TabIndex = 162
        Me.btntasarla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntasarla.UseVisualStyleBackColor = True
        '
        'btnrapor
        '
        Me.btnrapor.AutoSize = True
        Me.btnrapor.Image = CType(resources.GetObject("btnrapor.Image"), System.Drawing.Image)
        Me.btnrapor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrapor.Location = New System.Drawing.Point(206, 168)
        Me.btnrapor.Name = "btnrapor"
        Me.btnrapor.Size = New System.Drawing.Size(56, 56)
        Me.btnrapor.TabIndex = 161
        Me.btnrapor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnrapor.UseVisualStyleBackColor = True
        '
        'txt_int_cari_id
        '
        Me.txt_int_cari_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_cari_id.Location = New System.Drawing.Point(96, 28)
        Me.txt_int_cari_id.Name = "txt_int_cari_id"
        Me.txt_int_cari_id.ReadOnly = True
        Me.txt_int_cari_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_cari_id.TabIndex = 160
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(47, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 159
        Me.Label16.Text = "Cari No:"
        '
        'txt_nva_cariadi
        '
        Me.txt_nva_cariadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_cariadi.Location = New System.Drawing.Point(232, 52)
        Me.txt_nva_cariadi.Name = "txt_nva_cariadi"
        Me.txt_nva_cariadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_cariadi.TabIndex = 158
        '
        'btncarikartac
        '
        Me.btncarikartac.Image = CType(resources.GetObject("btncarikartac.Image"), System.Drawing.Image)
        Me.btncarikartac.Location = New System.Drawing.Point(196, 50)
        Me.btncarikartac.Name = "btncarikartac"
        Me.btncarikartac.Size = New System.Drawing.Size(30, 25)
        Me.btncarikartac.TabIndex = 156
        Me.btncarikartac.UseVisualStyleBackColor = True
        '
        'txt_nva_carikodu
        '
        Me.txt_nva_carikodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_carikodu.Location = New System.Drawing.Point(96, 52)
        Me.txt_nva_carikodu.Name = "txt_nva_carikodu"
        Me.txt_nva_carikodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_carikodu.TabIndex = 155
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 154
        Me.Label11.Text = "Firma Kodu/Adı:"
        '
        'NewButton
        '
        Me.NewButton.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.NewButton.Location = New System.Drawing.Point(97, 168)
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(57, 56)
        Me.NewButton.TabIndex = 147
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'ddl_int_faturaislemturu_id
        '
        Me.ddl_int_faturaislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_faturaislemturu_id.FormattingEnabled = True
        Me.ddl_int_faturaislemturu_id.Location = New System.Drawing.Point(96, 134)
        Me.ddl_int_faturaislemturu_id.Name = "ddl_int_faturaislemturu_id"
        Me.ddl_int_faturaislemturu_id.Size = New System.Drawing.Size(186, 21)
        Me.ddl_int_faturaislemturu_id.TabIndex = 146
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(1, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.TabIndex = 145
        Me.Label4.Text = "Fatura İşlem Türü:"
        '
        'ddl_int_depo_id
        '
        Me.ddl_int_depo_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depo_id.FormattingEnabled = True
        Me.ddl_int_depo_id.Location = New System.Drawing.Point(96, 107)
        Me.ddl_int_depo_id.Name = "ddl_int_depo_id"
        Me.ddl_int_depo_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depo_id.TabIndex = 142
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(55, 112)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 141
        Me.Label17.Text = "Depo:"
        '
        'msk_dat_sontarih
        '
        Me.msk_dat_sontarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_sontarih.Location = New System.Drawing.Point(200, 79)
        Me.msk_dat_sontarih.Mask = "00/00/0000"
        Me.msk_dat_sontarih.Name = "msk_dat_sontarih"
        Me.msk_dat_sontarih.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_sontarih.TabIndex = 136
        Me.msk_dat_sontarih.ValidatingType = GetType(Date)
        '
        'btnsontarihsec
        '
        Me.btnsontarihsec.BackgroundImage = CType(resources.GetObject("btnsontarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnsontarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnsontarihsec.Image = CType(resources.GetObject("btnsontarihsec.Image"), System.Drawing.Image)
        Me.btnsontarihsec.Location = New System.Drawing.Point(273, 77)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 138
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'msk_dat_ilktarih
        '
        Me.msk_dat_ilktarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_ilktarih.Location = New System.Drawing.Point(96, 78)
        Me.msk_dat_ilktarih.Mask = "00/00/0000"
        Me.msk_dat_ilktarih.Name = "msk_dat_ilktarih"
        Me.msk_dat_ilktarih.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_ilktarih.TabIndex = 133
        Me.msk_dat_ilktarih.ValidatingType = GetType(Date)
        '
        'StartDateButton
        '
        Me.StartDateButton.BackgroundImage = CType(resources.GetObject("btnilktarihsec.BackgroundImage"), System.Drawing.Image)
        Me.StartDateButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StartDateButton.Image = CType(resources.GetObject("btnilktarihsec.Image"), System.Drawing.Image)
        Me.StartDateButton.Location = New System.Drawing.Point(166, 76)
        Me.StartDateButton.Name = "StartDateButton"
        Me.StartDateButton.Size = New System.Drawing.Size(28, 25)
        Me.StartDateButton.TabIndex = 135
        Me.StartDateButton.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(22, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 134
        Me.Label14.Text = "İlk/Son Tarih:"
        '
        'btnara
        '
        Me.btnara.Image = CType(resources.GetObject("btnara.Image"), System.Drawing.Image)
        Me.btnara.Location = New System.Drawing.Point(153, 168)
        Me.btnara.Name = "btnara"
        Me.btnara.Size = New System.Drawing.Size(55, 56)
        Me.btnara.TabIndex = 132
        Me.btnara.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnara.UseVisualStyleBackColor = True
        '
        'dgv_view_stokhareket
        '
        Me.dgv_view_stokhareket.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_view_stokhareket.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_view_stokhareket.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_view_stokhareket.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_view_stokhareket.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.faturatarihi, Me.faturafisno, Me.faturaislemturu, Me.cariadi, Me.toplamtutar, Me.toplamkdvtutari, Me.geneltoplam})
        Me.dgv_view_stokhareket.Location = New System.Drawing.Point(6, 235)
        Me.dgv_view_stokhareket.Name = "dgv_view_stokhareket"
        Me.dgv_view_stokhareket.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_view_stokhareket.Size = New System.Drawing.Size(1218, 399)
        Me.dgv_view_stokhareket.TabIndex = 164
        '
        'faturatarihi
        '
        Me.faturatarihi.DataPropertyName = "faturatarihi"
        Me.faturatarihi.HeaderText = "Fatura Tarihi"
        Me.faturatarihi.Name = "faturatarihi"
        '
        'faturafisno
        '
        Me.faturafisno.DataPropertyName = "faturano"
        Me.faturafisno.HeaderText = "Fatura No"
        Me.faturafisno.Name = "faturafisno"
        '
        'faturaislemturu
        '
        Me.faturaislemturu.DataPropertyName = "faturaislemturu"
        Me.faturaislemturu.HeaderText = "İşlem Türü"
        Me.faturaislemturu.Name = "faturaislemturu"
        '
        'cariadi
        '
        Me.cariadi.DataPropertyName = "cariadi"
        Me.cariadi.HeaderText = "Firma/Bölüm"
        Me.cariadi.Name = "cariadi"
        '
        'toplamtutar
        '
        Me.toplamtutar.DataPropertyName = "toplamtutar"
        Me.toplamtutar.HeaderText = "Tutar"
        Me.toplamtutar.Name = "toplamtutar"
        '
        'toplamkdvtutari
        '
        Me.toplamkdvtutari.DataPropertyName = "toplamkdvtutari"
        Me.toplamkdvtutari.HeaderText = "Kdv"
        Me.toplamkdvtutari.Name = "toplamkdvtutari"
        '
        'geneltoplam
        '
        Me.geneltoplam.DataPropertyName = "geneltoplam"
        Me.geneltoplam.HeaderText = "Toplam Tutar"
        Me.geneltoplam.Name = "geneltoplam"
        '
        'lbldtyid
        '
        Me.lbldtyid.AutoSize = True
        Me.lbldtyid.Location = New System.Drawing.Point(4, 8)
        Me.lbldtyid.Name = "lbldtyid"
        Me.lbldtyid.Size = New System.Drawing.Size(0, 13)
        Me.lbldtyid.TabIndex = 130
        Me.lbldtyid.Visible = False
        '
        'pnl_tbl_malzemehareketdetay
        '
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.lblfaturatoplami)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label1)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_faturano)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label6)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btntasarla)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnrapor)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_int_cari_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label16)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_cariadi)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btncarikartac)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_carikodu)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label11)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.NewButton)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.ddl_int_faturaislemturu_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label4)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.ddl_int_depo_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label17)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.msk_dat_sontarih)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnsontarihsec)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.msk_dat_ilktarih)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.StartDateButton)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label14)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnara)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.lbldtyid)
        Me.pnl_tbl_malzemehareketdetay.Location = New System.Drawing.Point(4, 1)
        Me.pnl_tbl_malzemehareketdetay.Name = "pnl_tbl_malzemehareketdetay"
        Me.pnl_tbl_malzemehareketdetay.Size = New System.Drawing.Size(1220, 228)
        Me.pnl_tbl_malzemehareketdetay.TabIndex = 163
        '
        'lblfaturatoplami
        '
        Me.lblfaturatoplami.AutoSize = True
        Me.lblfaturatoplami.Location = New System.Drawing.Point(599, 180)
        Me.lblfaturatoplami.Name = "lblfaturatoplami"
        Me.lblfaturatoplami.Size = New System.Drawing.Size(13, 13)
        Me.lblfaturatoplami.TabIndex = 176
        Me.lblfaturatoplami.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(516, 180)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 175
        Me.Label1.Text = "FaturaToplamı:"
        '
        'txt_nva_faturano
        '
        Me.txt_nva_faturano.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_faturano.Location = New System.Drawing.Point(97, 5)
        Me.txt_nva_faturano.Name = "txt_nva_faturano"
        Me.txt_nva_faturano.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_faturano.TabIndex = 172
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(37, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 13)
        Me.Label6.TabIndex = 171
        Me.Label6.Text = "Fatura No:"
        '
        'rpfaturaliste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1236, 628)
        Me.Controls.Add(Me.dgv_view_stokhareket)
        Me.Controls.Add(Me.pnl_tbl_malzemehareketdetay)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "rpfaturaliste"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fatura Listesi"
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_tbl_malzemehareketdetay.ResumeLayout(False)
        Me.pnl_tbl_malzemehareketdetay.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btntasarla As Button
    Friend WithEvents btnrapor As Button
    Friend WithEvents txt_int_cari_id As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txt_nva_cariadi As TextBox
    Friend WithEvents btncarikartac As Button
    Friend WithEvents txt_nva_carikodu As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents NewButton As Button
    Friend WithEvents ddl_int_faturaislemturu_id As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ddl_int_depo_id As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents msk_dat_sontarih As MaskedTextBox
    Friend WithEvents btnsontarihsec As Button
    Friend WithEvents msk_dat_ilktarih As MaskedTextBox
    Friend WithEvents StartDateButton As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents btnara As Button
    Friend WithEvents dgv_view_stokhareket As DataGridView
    Friend WithEvents lbldtyid As Label
    Friend WithEvents pnl_tbl_malzemehareketdetay As Panel
    Friend WithEvents txt_nva_faturano As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents faturatarihi As DataGridViewTextBoxColumn
    Friend WithEvents faturafisno As DataGridViewTextBoxColumn
    Friend WithEvents faturaislemturu As DataGridViewTextBoxColumn
    Friend WithEvents cariadi As DataGridViewTextBoxColumn
    Friend WithEvents toplamtutar As DataGridViewTextBoxColumn
    Friend WithEvents toplamkdvtutari As DataGridViewTextBoxColumn
    Friend WithEvents geneltoplam As DataGridViewTextBoxColumn
    Friend WithEvents lblfaturatoplami As Label
    Friend WithEvents Label1 As Label
End Class
