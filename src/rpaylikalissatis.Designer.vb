<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rpaylikalissatis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rpaylikalissatis))
        Me.txt_int_cari_id = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_nva_cariadi = New System.Windows.Forms.TextBox()
        Me.btncarikartac = New System.Windows.Forms.Button()
        Me.txt_nva_carikodu = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ddl_int_faturaislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ddl_int_depo_id = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.msk_dat_sontarih = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.msk_dat_ilktarih = New System.Windows.Forms.MaskedTextBox()
        Me.SelectStartDateButton = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbldtyid = New System.Windows.Forms.Label()
        Me.txt_int_stok_id = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txt_nva_stokadi = New System.Windows.Forms.TextBox()
        Me.btnmalzemekartiac = New System.Windows.Forms.Button()
        Me.txt_nva_stokkodu = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnl_tbl_malzemehareketdetay = New System.Windows.Forms.Panel()
        Me.btntasarla = New System.Windows.Forms.Button()
        Me.btnrapor = New System.Windows.Forms.Button()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.btnara = New System.Windows.Forms.Button()
        Me.dgv_view_stokhareket = New System.Windows.Forms.DataGridView()
        Me.stok_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faturaislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MonthColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl_tbl_malzemehareketdetay.SuspendLayout()
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt_int_cari_id
        '
        Me.txt_int_cari_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_cari_id.Location = New System.Drawing.Point(248, 8)
        Me.txt_int_cari_id.Name = "txt_int_cari_id"
        Me.txt_int_cari_id.ReadOnly = True
        Me.txt_int_cari_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_cari_id.TabIndex = 160
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(202, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 159
        Me.Label16.Text = "Cari No:"
        '
        'txt_nva_cariadi
        '
        Me.txt_nva_cariadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_cariadi.Location = New System.Drawing.Point(234, 58)
        Me.txt_nva_cariadi.Name = "txt_nva_cariadi"
        Me.txt_nva_cariadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_cariadi.TabIndex = 158
        '
        'btncarikartac
        '
        Me.btncarikartac.Image = CType(resources.GetObject("btncarikartac.Image"), System.Drawing.Image)
        Me.btncarikartac.Location = New System.Drawing.Point(198, 56)
        Me.btncarikartac.Name = "btncarikartac"
        Me.btncarikartac.Size = New System.Drawing.Size(30, 25)
        Me.btncarikartac.TabIndex = 156
        Me.btncarikartac.UseVisualStyleBackColor = True
        '
        'txt_nva_carikodu
        '
        Me.txt_nva_carikodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_carikodu.Location = New System.Drawing.Point(98, 58)
        Me.txt_nva_carikodu.Name = "txt_nva_carikodu"
        Me.txt_nva_carikodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_carikodu.TabIndex = 155
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 154
        Me.Label11.Text = "Firma Kodu/Adı:"
        '
        'ddl_int_faturaislemturu_id
        '
        Me.ddl_int_faturaislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_faturaislemturu_id.FormattingEnabled = True
        Me.ddl_int_faturaislemturu_id.Location = New System.Drawing.Point(98, 140)
        Me.ddl_int_faturaislemturu_id.Name = "ddl_int_faturaislemturu_id"
        Me.ddl_int_faturaislemturu_id.Size = New System.Drawing.Size(186, 21)
        Me.ddl_int_faturaislemturu_id.TabIndex = 146
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.TabIndex = 145
        Me.Label4.Text = "Fatura İşlem Türü:"
        '
        'ddl_int_depo_id
        '
        Me.ddl_int_depo_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depo_id.FormattingEnabled = True
        Me.ddl_int_depo_id.Location = New System.Drawing.Point(98, 113)
        Me.ddl_int_depo_id.Name = "ddl_int_depo_id"
        Me.ddl_int_depo_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depo_id.TabIndex = 142
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(56, 117)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 141
        Me.Label17.Text = "Depo:"
        '
        'msk_dat_sontarih
        '
        Me.msk_dat_sontarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_sontarih.Location = New System.Drawing.Point(202, 85)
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
        Me.btnsontarihsec.Location = New System.Drawing.Point(273, 84)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 138
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'msk_dat_ilktarih
        '
        Me.msk_dat_ilktarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_ilktarih.Location = New System.Drawing.Point(98, 84)
        Me.msk_dat_ilktarih.Mask = "00/00/0000"
        Me.msk_dat_ilktarih.Name = "msk_dat_ilktarih"
        Me.msk_dat_ilktarih.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_ilktarih.TabIndex = 133
        Me.msk_dat_ilktarih.ValidatingType = GetType(Date)
        '
        'SelectStartDateButton
        '
        Me.SelectStartDateButton.BackgroundImage = CType(resources.GetObject("btnilktarihsec.BackgroundImage"), System.Drawing.Image)
        Me.SelectStartDateButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SelectStartDateButton.Image = CType(resources.GetObject("btnilktarihsec.Image"), System.Drawing.Image)
        Me.SelectStartDateButton.Location = New System.Drawing.Point(168, 82)
        Me.SelectStartDateButton.Name = "SelectStartDateButton"
        Me.SelectStartDateButton.Size = New System.Drawing.Size(28, 25)
        Me.SelectStartDateButton.TabIndex = 135
        Me.SelectStartDateButton.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 89)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 134
        Me.Label14.Text = "İlk/Son Tarih:"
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
        'txt_int_stok_id
        '
        Me.txt_int_stok_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_stok_id.Location = New System.Drawing.Point(98, 9)
        Me.txt_int_stok_id.Name = "txt_int_stok_id"
        Me.txt_int_stok_id.ReadOnly = True
        Me.txt_int_stok_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_stok_id.TabIndex = 130
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(47, 13)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(49, 13)
        Me.Label26.TabIndex = 129
        Me.Label26.Text = "Stok No:"
        '
        'txt_nva_stokadi
        '
        Me.txt_nva_stokadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokadi.Location = New System.Drawing.Point(234, 35)
        Me.txt_nva_stokadi.Name = "txt_nva_stokadi"
        Me.txt_nva_stokadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokadi.TabIndex = 128
        '
        'btnmalzemekartiac
        '
        Me.btnmalzemekartiac.Image = CType(resources.GetObject("btnmalzemekartiac.Image"), System.Drawing.Image)
        Me.btnmalzemekartiac.Location = New System.Drawing.Point(198, 33)
        Me.btnmalzemekartiac.Name = "btnmalzemekartiac"
        Me.btnmalzemekartiac.Size = New System.Drawing.Size(30, 25)
        Me.btnmalzemekartiac.TabIndex = 87
        Me.btnmalzemekartiac.UseVisualStyleBackColor = True
        '
        'txt_nva_stokkodu
        '
        Me.txt_nva_stokkodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokkodu.Location = New System.Drawing.Point(98, 35)
        Me.txt_nva_stokkodu.Name = "txt_nva_stokkodu"
        Me.txt_nva_stokkodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokkodu.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Stok Kodu/Adı:"
        '
        'pnl_tbl_malzemehareketdetay
        '
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btntasarla)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnrapor)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.NewButton)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnara)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_int_cari_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label16)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_cariadi)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btncarikartac)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_carikodu)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label11)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.ddl_int_faturaislemturu_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label4)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.ddl_int_depo_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label17)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.msk_dat_sontarih)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnsontarihsec)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.msk_dat_ilktarih)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.SelectStartDateButton)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label14)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.lbldtyid)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_int_stok_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label26)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_stokadi)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnmalzemekartiac)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_stokkodu)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label3)
        Me.pnl_tbl_malzemehareketdetay.Location = New System.Drawing.Point(3, 4)
        Me.pnl_tbl_malzemehareketdetay.Name = "pnl_tbl_malzemehareketdetay"
        Me.pnl_tbl_malzemehareketdetay.Size = New System.Drawing.Size(822, 266)
        Me.pnl_tbl_malzemehareketdetay.TabIndex = 163
        '
        'btntasarla
        '
        Me.btntasarla.Image = CType(resources.GetObject("btntasarla.Image"), System.Drawing.Image)
        Me.btntasarla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntasarla.Location = New System.Drawing.Point(261, 199)
        Me.btntasarla.Name = "btntasarla"
        Me.btntasarla.Size = New System.Drawing.Size(54, 56)
        Me.btntasarla.TabIndex = 168
        Me.btntasarla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntasarla.UseVisualStyleBackColor = True
        '
        'btnrapor
        '
        Me.btnrapor.AutoSize = True
        Me.btnrapor.Image = CType(resources.GetObject("btnrapor.Image"), System.Drawing.Image)
        Me.btnrapor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrapor.Location = New System.Drawing.Point(206, 199)
        Me.btnrapor.Name = "btnrapor"
        Me.btnrapor.Size = New System.Drawing.Size(56, 56)
        Me.btnrapor.TabIndex = 167
        Me.btnrapor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnrapor.UseVisualStyleBackColor = True
        '
        'NewButton
        '
        Me.NewButton.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.NewButton.Location = New System.Drawing.Point(97, 199)
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(57, 56)
        Me.NewButton.TabIndex = 166
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'btnara
        '
        Me.btnara.Image = CType(resources.GetObject("btnara.Image"), System.Drawing.Image)
        Me.btnara.Location = New System.Drawing.Point(153, 199)
        Me.btnara.Name = "btnara"
        Me.btnara.Size = New System.Drawing.Size(55, 56)
        Me.btnara.TabIndex = 165
        Me.btnara.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnara.UseVisualStyleBackColor = True
        '
        'dgv_view_stokhareket
        '
        Me.dgv_view_stokhareket.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_view_stokhareket.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_view_stokhareket.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_view_stokhareket.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_view_stokhareket.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stok_id, Me.faturaislemturu, Me.stokkodu, Me.stokadi, Me.MonthColumn, Me.QuantityColumn, Me.Tutar})
        Me.dgv_view_stokhareket.Location = New System.Drawing.Point(3, 276)
        Me.dgv_view_stokhareket.Name = "dgv_view_stokhareket"
        Me.dgv_view_stokhareket.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_view_stokhareket.Size = New System.Drawing.Size(822, 262)
        Me.dgv_view_stokhareket.TabIndex = 164
        '
        'stok_id
        '
        Me.stok_id.DataPropertyName = "stok_id"
        Me.stok_id.HeaderText = "stok_id"
        Me.stok_id.Name = "stok_id"
        Me.stok_id.Visible = False
        '
        'faturaislemturu
        '
        Me.faturaislemturu.DataPropertyName = "faturaislemturu"
        Me.faturaislemturu.HeaderText = "İşlemTürü"
        Me.faturaislemturu.Name = "faturaislemturu"
        '
        'stokkodu
        '
        Me.stokkodu.DataPropertyName = "stokkodu"
        Me.stokkodu.HeaderText = "Stok Kodu"
        Me.stokkodu.Name = "stokkodu"
        '
        'stokadi
        '
        Me.stokadi.DataPropertyName = "stokadi"
        Me.stokadi.HeaderText = "Stok"
        Me.stokadi.Name = "stokadi"
        '
        'MonthColumn
        '
        Me.MonthColumn.DataPropertyName = "ay"
        Me.MonthColumn.HeaderText = "Ay"
        Me.MonthColumn.Name = "MonthColumn"
        '
        'QuantityColumn
        '
        Me.QuantityColumn.DataPropertyName = "adet"
        Me.QuantityColumn.HeaderText = "Adet"
        Me.QuantityColumn.Name = "QuantityColumn"
        '
        'Tutar
        '
        Me.Tutar.DataPropertyName = "Tutar"
        Me.Tutar.HeaderText = "Tutar"
        Me.Tutar.Name = "Tutar"
        '
        'rpaylikalissatis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(828, 544)
        Me.Controls.Add(Me.pnl_tbl_malzemehareketdetay)
        Me.Controls.Add(Me.dgv_view_stokhareket)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "rpaylikalissatis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aylık Alış Satış Raporu"
        Me.pnl_tbl_malzemehareketdetay.ResumeLayout(False)
        Me.pnl_tbl_malzemehareketdetay.PerformLayout()
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txt_int_cari_id As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_cariadi As System.Windows.Forms.TextBox
    Friend WithEvents btncarikartac As System.Windows.Forms.Button
    Friend WithEvents txt_nva_carikodu As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_faturaislemturu_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_depo_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents msk_dat_sontarih As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnsontarihsec As System.Windows.Forms.Button
    Friend WithEvents msk_dat_ilktarih As System.Windows.Forms.MaskedTextBox
    Friend WithEvents SelectStartDateButton As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lbldtyid As System.Windows.Forms.Label
    Friend WithEvents txt_int_stok_id As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_stokadi As System.Windows.Forms.TextBox
    Friend WithEvents btnmalzemekartiac As System.Windows.Forms.Button
    Friend WithEvents txt_nva_stokkodu As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnl_tbl_malzemehareketdetay As System.Windows.Forms.Panel
    Friend WithEvents dgv_view_stokhareket As System.Windows.Forms.DataGridView
    Friend WithEvents btntasarla As System.Windows.Forms.Button
    Friend WithEvents btnrapor As System.Windows.Forms.Button
    Friend WithEvents NewButton As System.Windows.Forms.Button
    Friend WithEvents btnara As System.Windows.Forms.Button
    Friend WithEvents stok_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents faturaislemturu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokkodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokadi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MonthColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tutar As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
