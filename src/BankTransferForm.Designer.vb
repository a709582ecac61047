<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhrkbankavirman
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmhrkbankavirman))
        Me.dgv_tbl_bankaislem = New System.Windows.Forms.DataGridView()
        Me.bankahareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bankaislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bankaislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.txt_nva_gonderenhesapsahibi = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnbankakartiac = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.txt_nva_gonderenbankaadi = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_int_bankahesaphareket_id = New System.Windows.Forms.TextBox()
        Me.txt_nva_makbuzno = New System.Windows.Forms.TextBox()
        Me.msk_dat_makbuztarihi = New System.Windows.Forms.MaskedTextBox()
        Me.PickReceiptDateButton = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.btnkasaliste = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ddl_int_bankaislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GenerateReceiptNoButton = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_nva_aciklama = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnl_tbl_bankahesaphareket = New System.Windows.Forms.Panel()
        Me.msk_dat_makbuzsaati = New System.Windows.Forms.MaskedTextBox()
        Me.txt_nva_alicihesapsahibi = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnalicibankakartiac = New System.Windows.Forms.Button()
        Me.txt_nva_alicibankaadi = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_mny_tutar = New System.Windows.Forms.TextBox()
        Me.txt_int_gonderenhesap_id = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_int_alicihesap_id = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.dgv_tbl_bankaislem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbislem.SuspendLayout()
        Me.pnl_tbl_bankahesaphareket.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv_tbl_bankaislem
        '
        Me.dgv_tbl_bankaislem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_bankaislem.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_bankaislem.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_bankaislem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_bankaislem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bankahareket_id, Me.ReceiptDateColumn, Me.ReceiptNoColumn, Me.bankaislemturu, Me.bankaislemturu_id, Me.hareket_id, Me.tutar, Me.aciklama})
        Me.dgv_tbl_bankaislem.Location = New System.Drawing.Point(11, 301)
        Me.dgv_tbl_bankaislem.Name = "dgv_tbl_bankaislem"
        Me.dgv_tbl_bankaislem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_bankaislem.Size = New System.Drawing.Size(909, 179)
        Me.dgv_tbl_bankaislem.TabIndex = 167
        '
        'bankahareket_id
        '
        Me.bankahareket_id.DataPropertyName = "bankahareket_id"
        Me.bankahareket_id.HeaderText = "bankahareket_id"
        Me.bankahareket_id.Name = "bankahareket_id"
        Me.bankahareket_id.Visible = False
        '
        'ReceiptDateColumn
        '
        Me.ReceiptDateColumn.DataPropertyName = "makbuztarihi"
        Me.ReceiptDateColumn.HeaderText = "Makbuz Tarihi"
        Me.ReceiptDateColumn.Name = "makbuztarihi"
        '
        'ReceiptNoColumn
        '
        Me.ReceiptNoColumn.DataPropertyName = "makbuzno"
        Me.ReceiptNoColumn.HeaderText = "Makbuz No"
        Me.ReceiptNoColumn.Name = "makbuzno"
        '
        'bankaislemturu
        '
        Me.bankaislemturu.DataPropertyName = "bankaislemturu"
        Me.bankaislemturu.HeaderText = "İşlem Türü"
        Me.bankaislemturu.Name = "bankaislemturu"
        '
        'bankaislemturu_id
        '
        Me.bankaislemturu_id.DataPropertyName = "bankaislemturu_id"
        Me.bankaislemturu_id.HeaderText = "bankaislemturu_id"
        Me.bankaislemturu_id.Name = "bankaislemturu_id"
        Me.bankaislemturu_id.Visible = False
        '
        'hareket_id
        '
        Me.hareket_id.DataPropertyName = "hareket_id"
        Me.hareket_id.HeaderText = "hareket_id"
        Me.hareket_id.Name = "hareket_id"
        Me.hareket_id.Visible = False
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
        'NewButton
        '
        Me.NewButton.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.NewButton.Location = New System.Drawing.Point(234, 12)
        Me.NewButton.Name = "btnyeni"
        Me.NewButton.Size = New System.Drawing.Size(30, 30)
        Me.NewButton.TabIndex = 35
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'txt_nva_gonderenhesapsahibi
        '
        Me.txt_nva_gonderenhesapsahibi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_gonderenhesapsahibi.Location = New System.Drawing.Point(335, 64)
        Me.txt_nva_gonderenhesapsahibi.Name = "txt_nva_gonderenhesapsahibi"
        Me.txt_nva_gonderenhesapsahibi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_gonderenhesapsahibi.TabIndex = 149
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(274, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 148
        Me.Label6.Text = "Hesap Adı:"
        '
        'btnbankakartiac
        '
        Me.btnbankakartiac.Image = CType(resources.GetObject("btnbankakartiac.Image"), System.Drawing.Image)
        Me.btnbankakartiac.Location = New System.Drawing.Point(438, 13)
        Me.btnbankakartiac.Name = "btnbankakartiac"
        Me.btnbankakartiac.Size = New System.Drawing.Size(30, 25)
        Me.btnbankakartiac.TabIndex = 147
        Me.btnbankakartiac.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 13)
        Me.Label14.TabIndex = 99
        Me.Label14.Text = "Makbuz Tarihi:"
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(12, 483)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 162
        '
        'txt_nva_gonderenbankaadi
        '
        Me.txt_nva_gonderenbankaadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_gonderenbankaadi.Location = New System.Drawing.Point(335, 39)
        Me.txt_nva_gonderenbankaadi.Name = "txt_nva_gonderenbankaadi"
        Me.txt_nva_gonderenbankaadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_gonderenbankaadi.TabIndex = 146
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(274, 42)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 145
        Me.Label9.Text = "Banka Adı:"
        '
        'txt_int_bankahesaphareket_id
        '
        Me.txt_int_bankahesaphareket_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_bankahesaphareket_id.Location = New System.Drawing.Point(516, 138)
        Me.txt_int_bankahesaphareket_id.Name = "txt_int_bankahesaphareket_id"
        Me.txt_int_bankahesaphareket_id.ReadOnly = True
        Me.txt_int_bankahesaphareket_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_bankahesaphareket_id.TabIndex = 132
        Me.txt_int_bankahesaphareket_id.Visible = False
        '
        'txt_nva_makbuzno
        '
        Me.txt_nva_makbuzno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_makbuzno.Location = New System.Drawing.Point(89, 41)
        Me.txt_nva_makbuzno.Name = "txt_nva_makbuzno"
        Me.txt_nva_makbuzno.Size = New System.Drawing.Size(68, 20)
        Me.txt_nva_makbuzno.TabIndex = 121
        '
        'msk_dat_makbuztarihi
        '
        Me.msk_dat_makbuztarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuztarihi.Location = New System.Drawing.Point(89, 18)
        Me.msk_dat_makbuztarihi.Mask = "00/00/0000"
        Me.msk_dat_makbuztarihi.Name = "msk_dat_makbuztarihi"
        Me.msk_dat_makbuztarihi.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_makbuztarihi.TabIndex = 41
        Me.msk_dat_makbuztarihi.ValidatingType = GetType(Date)
        '
        'PickReceiptDateButton
        '
        Me.PickReceiptDateButton.BackgroundImage = CType(resources.GetObject("btnmakbuztarihsec.BackgroundImage"), System.Drawing.Image)
        Me.PickReceiptDateButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PickReceiptDateButton.Image = CType(resources.GetObject("btnmakbuztarihsec.Image"), System.Drawing.Image)
        Me.PickReceiptDateButton.Location = New System.Drawing.Point(159, 16)
        Me.PickReceiptDateButton.Name = "btnmakbuztarihsec"
        Me.PickReceiptDateButton.Size = New System.Drawing.Size(28, 25)
        Me.PickReceiptDateButton.TabIndex = 116
        Me.PickReceiptDateButton.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(21, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 98
        Me.Label15.Text = "Makbuz No:"
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.btnkasaliste)
        Me.grbislem.Controls.Add(Me.NewButton)
        Me.grbislem.Controls.Add(Me.SaveButton)
        Me.grbislem.Location = New System.Drawing.Point(13, 247)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(617, 48)
        Me.grbislem.TabIndex = 166
        Me.grbislem.TabStop = False
        '
        'btnkasaliste
        '
        Me.btnkasaliste.Image = CType(resources.GetObject("btnkasaliste.Image"), System.Drawing.Image)
        Me.btnkasaliste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnkasaliste.Location = New System.Drawing.Point(305, 14)
        Me.btnkasaliste.Name = "btnkasaliste"
        Me.btnkasaliste.Size = New System.Drawing.Size(129, 26)
        Me.btnkasaliste.TabIndex = 154
        Me.btnkasaliste.Text = "&Banka İşlemleri Liste"
        Me.btnkasaliste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnkasaliste.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Image = CType(resources.GetObject("btnkaydet.Image"), System.Drawing.Image)
        Me.SaveButton.Location = New System.Drawing.Point(269, 12)
        Me.SaveButton.Name = "btnkaydet"
        Me.SaveButton.Size = New System.Drawing.Size(30, 30)
        Me.SaveButton.TabIndex = 36
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ddl_int_bankaislemturu_id
        '
        Me.ddl_int_bankaislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_bankaislemturu_id.Enabled = False
        Me.ddl_int_bankaislemturu_id.FormattingEnabled = True
        Me.ddl_int_bankaislemturu_id.Location = New System.Drawing.Point(89, 65)
        Me.ddl_int_bankaislemturu_id.Name = "ddl_int_bankaislemturu_id"
        Me.ddl_int_bankaislemturu_id.Size = New System.Drawing.Size(117, 21)
        Me.ddl_int_bankaislemturu_id.TabIndex = 142
        Me.ddl_int_bankaislemturu_id.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 141
        Me.Label2.Text = "İşlem Türü:"
        Me.Label2.Visible = False
        '
        'GenerateReceiptNoButton
        '
        Me.GenerateReceiptNoButton.Image = CType(resources.GetObject("btnmakbuznoolustur.Image"), System.Drawing.Image)
        Me.GenerateReceiptNoButton.Location = New System.Drawing.Point(159, 40)
        Me.GenerateReceiptNoButton.Name = "btnmakbuznoolustur"
        Me.GenerateReceiptNoButton.Size = New System.Drawing.Size(22, 20)
        Me.GenerateReceiptNoButton.TabIndex = 135
        Me.GenerateReceiptNoButton.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(428, 141)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 133
        Me.Label8.Text = "Bankahareketid:"
        Me.Label8.Visible = False
        '
        'txt_nva_aciklama
        '
        Me.txt_nva_aciklama.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_aciklama.Location = New System.Drawing.Point(68, 190)
        Me.txt_nva_aciklama.Multiline = True
        Me.txt_nva_aciklama.Name = "txt_nva_aciklama"
        Me.txt_nva_aciklama.Size = New System.Drawing.Size(563, 57)
        Me.txt_nva_aciklama.TabIndex = 165
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 193)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 164
        Me.Label4.Text = "Açıklama:"
        '
        'pnl_tbl_bankahesaphareket
        '
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_int_alicihesap_id)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label1)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_int_gonderenhesap_id)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label5)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.msk_dat_makbuzsaati)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_nva_alicihesapsahibi)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label10)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.btnalicibankakartiac)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_nva_alicibankaadi)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label11)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label12)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_mny_tutar)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_nva_gonderenhesapsahibi)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label6)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.btnbankakartiac)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_nva_gonderenbankaadi)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label9)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.ddl_int_bankaislemturu_id)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label2)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.GenerateReceiptNoButton)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label8)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_int_bankahesaphareket_id)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_nva_makbuzno)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.msk_dat_makbuztarihi)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.PickReceiptDateButton)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label14)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label15)
        Me.pnl_tbl_bankahesaphareket.Location = New System.Drawing.Point(12, 2)
        Me.pnl_tbl_bankahesaphareket.Name = "pnl_tbl_bankahesaphareket"
        Me.pnl_tbl_bankahesaphareket.Size = New System.Drawing.Size(908, 161)
        Me.pnl_tbl_bankahesaphareket.TabIndex = 163
        '
        'msk_dat_makbuzsaati
        '
        Me.msk_dat_makbuzsaati.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuzsaati.Location = New System.Drawing.Point(187, 18)
        Me.msk_dat_makbuzsaati.Mask = "00:00:00"
        Me.msk_dat_makbuzsaati.Name = "msk_dat_makbuzsaati"
        Me.msk_dat_makbuzsaati.Size = New System.Drawing.Size(50, 20)
        Me.msk_dat_makbuzsaati.TabIndex = 166
        Me.msk_dat_makbuzsaati.ValidatingType = GetType(Date)
        '
        'txt_nva_alicihesapsahibi
        '
        Me.txt_nva_alicihesapsahibi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_alicihesapsahibi.Location = New System.Drawing.Point(543, 61)
        Me.txt_nva_alicihesapsahibi.Name = "txt_nva_alicihesapsahibi"
        Me.txt_nva_alicihesapsahibi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_alicihesapsahibi.TabIndex = 158
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(482, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 157
        Me.Label10.Text = "Hesap Adı:"
        '
        'btnalicibankakartiac
        '
        Me.btnalicibankakartiac.Image = CType(resources.GetObject("btnalicibankakartiac.Image"), System.Drawing.Image)
        Me.btnalicibankakartiac.Location = New System.Drawing.Point(644, 10)
        Me.btnalicibankakartiac.Name = "btnalicibankakartiac"
        Me.btnalicibankakartiac.Size = New System.Drawing.Size(30, 25)
        Me.btnalicibankakartiac.TabIndex = 156
        Me.btnalicibankakartiac.UseVisualStyleBackColor = True
        '
        'txt_nva_alicibankaadi
        '
        Me.txt_nva_alicibankaadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_alicibankaadi.Location = New System.Drawing.Point(543, 36)
        Me.txt_nva_alicibankaadi.Name = "txt_nva_alicibankaadi"
        Me.txt_nva_alicibankaadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_alicibankaadi.TabIndex = 155
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(482, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 154
        Me.Label11.Text = "Banka Adı:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(505, 87)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 153
        Me.Label12.Text = "Tutar:"
        '
        'txt_mny_tutar
        '
        Me.txt_mny_tutar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_mny_tutar.Location = New System.Drawing.Point(543, 84)
        Me.txt_mny_tutar.Name = "txt_mny_tutar"
        Me.txt_mny_tutar.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_tutar.TabIndex = 152
        '
        'txt_int_gonderenhesap_id
        '
        Me.txt_int_gonderenhesap_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_gonderenhesap_id.Location = New System.Drawing.Point(332, 15)
        Me.txt_int_gonderenhesap_id.Name = "txt_int_gonderenhesap_id"
        Me.txt_int_gonderenhesap_id.ReadOnly = True
        Me.txt_int_gonderenhesap_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_gonderenhesap_id.TabIndex = 168
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(277, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 167
        Me.Label5.Text = "Hesap id:"
        '
        'txt_int_alicihesap_id
        '
        Me.txt_int_alicihesap_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_alicihesap_id.Location = New System.Drawing.Point(543, 10)
        Me.txt_int_alicihesap_id.Name = "txt_int_alicihesap_id"
        Me.txt_int_alicihesap_id.ReadOnly = True
        Me.txt_int_alicihesap_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_alicihesap_id.TabIndex = 170
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(488, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 169
        Me.Label1.Text = "Hesap id:"
        '
        'BankTransferForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(932, 499)
        Me.Controls.Add(Me.dgv_tbl_bankaislem)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.txt_nva_aciklama)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnl_tbl_bankahesaphareket)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmhrkbankavirman"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bankalar arası virman"
        CType(Me.dgv_tbl_bankaislem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbislem.ResumeLayout(False)
        Me.pnl_tbl_bankahesaphareket.ResumeLayout(False)
        Me.pnl_tbl_bankahesaphareket.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgv_tbl_bankaislem As DataGridView
    Friend WithEvents bankahareket_id As DataGridViewTextBoxColumn
    Friend WithEvents ReceiptDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents ReceiptNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents bankaislemturu As DataGridViewTextBoxColumn
    Friend WithEvents bankaislemturu_id As DataGridViewTextBoxColumn
    Friend WithEvents hareket_id As DataGridViewTextBoxColumn
    Friend WithEvents tutar As DataGridViewTextBoxColumn
    Friend WithEvents aciklama As DataGridViewTextBoxColumn
    Friend WithEvents NewButton As Button
    Friend WithEvents txt_nva_gonderenhesapsahibi As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents btnbankakartiac As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents lbluyari As Label
    Friend WithEvents txt_nva_gonderenbankaadi As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txt_int_bankahesaphareket_id As TextBox
    Friend WithEvents txt_nva_makbuzno As TextBox
    Friend WithEvents msk_dat_makbuztarihi As MaskedTextBox
    Friend WithEvents PickReceiptDateButton As Button
    Friend WithEvents Label15 As Label
    Friend WithEvents grbislem As GroupBox
    Friend WithEvents SaveButton As Button
    Friend WithEvents ddl_int_bankaislemturu_id As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents GenerateReceiptNoButton As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_nva_aciklama As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents pnl_tbl_bankahesaphareket As Panel
    Friend WithEvents txt_nva_alicihesapsahibi As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents btnalicibankakartiac As Button
    Friend WithEvents txt_nva_alicibankaadi As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txt_mny_tutar As TextBox
    Friend WithEvents btnkasaliste As Button
    Friend WithEvents msk_dat_makbuzsaati As MaskedTextBox
    Friend WithEvents txt_int_alicihesap_id As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_int_gonderenhesap_id As TextBox
    Friend WithEvents Label5 As Label
End Class
