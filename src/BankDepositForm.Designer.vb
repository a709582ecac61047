<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhrkbankayaparayatirma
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmhrkbankayaparayatirma))
        Me.txt_nva_aciklama = New System.Windows.Forms.TextBox()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnl_tbl_bankahesaphareket = New System.Windows.Forms.Panel()
        Me.ddl_int_kasa_id = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.msk_dat_makbuzsaati = New System.Windows.Forms.MaskedTextBox()
        Me.txt_nva_hesapsahibi = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnbankakartiac = New System.Windows.Forms.Button()
        Me.txt_nva_bankaadi = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ddl_int_hareket_id = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddl_int_bankaislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GenerateReceiptNoButton = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_int_bankahesaphareket_id = New System.Windows.Forms.TextBox()
        Me.txt_mny_tutar = New System.Windows.Forms.TextBox()
        Me.txt_nva_makbuzno = New System.Windows.Forms.TextBox()
        Me.msk_dat_makbuztarihi = New System.Windows.Forms.MaskedTextBox()
        Me.SelectReceiptDateButton = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.btnkasaliste = New System.Windows.Forms.Button()
        Me.dgv_tbl_bankaislem = New System.Windows.Forms.DataGridView()
        Me.bankahareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasa_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CashboxNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bankaislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.alicihesap_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bankaislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.txt_int_hesap_id = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnl_tbl_bankahesaphareket.SuspendLayout()
        CType(Me.dgv_tbl_bankaislem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbislem.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_nva_aciklama
        '
        Me.txt_nva_aciklama.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_aciklama.Location = New System.Drawing.Point(55, 167)
        Me.txt_nva_aciklama.Multiline = True
        Me.txt_nva_aciklama.Name = "txt_nva_aciklama"
        Me.txt_nva_aciklama.Size = New System.Drawing.Size(563, 57)
        Me.txt_nva_aciklama.TabIndex = 165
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
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(-1, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 164
        Me.Label4.Text = "Açıklama:"
        '
        'pnl_tbl_bankahesaphareket
        '
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_int_hesap_id)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label5)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.ddl_int_kasa_id)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label1)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.msk_dat_makbuzsaati)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_nva_hesapsahibi)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label6)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.btnbankakartiac)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_nva_bankaadi)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label9)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.ddl_int_hareket_id)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label3)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.ddl_int_bankaislemturu_id)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label2)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.GenerateReceiptNoButton)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label7)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label8)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_int_bankahesaphareket_id)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_mny_tutar)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.txt_nva_makbuzno)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.msk_dat_makbuztarihi)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.SelectReceiptDateButton)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label14)
        Me.pnl_tbl_bankahesaphareket.Controls.Add(Me.Label15)
        Me.pnl_tbl_bankahesaphareket.Location = New System.Drawing.Point(2, 3)
        Me.pnl_tbl_bankahesaphareket.Name = "pnl_tbl_bankahesaphareket"
        Me.pnl_tbl_bankahesaphareket.Size = New System.Drawing.Size(1084, 161)
        Me.pnl_tbl_bankahesaphareket.TabIndex = 163
        '
        'ddl_int_kasa_id
        '
        Me.ddl_int_kasa_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_kasa_id.FormattingEnabled = True
        Me.ddl_int_kasa_id.Location = New System.Drawing.Point(305, 19)
        Me.ddl_int_kasa_id.Name = "ddl_int_kasa_id"
        Me.ddl_int_kasa_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_kasa_id.TabIndex = 168
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(267, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 167
        Me.Label1.Text = "Kasa:"
        '
        'msk_dat_makbuzsaati
        '
        Me.msk_dat_makbuzsaati.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuzsaati.Location = New System.Drawing.Point(187, 19)
        Me.msk_dat_makbuzsaati.Mask = "00:00:00"
        Me.msk_dat_makbuzsaati.Name = "msk_dat_makbuzsaati"
        Me.msk_dat_makbuzsaati.Size = New System.Drawing.Size(50, 20)
        Me.msk_dat_makbuzsaati.TabIndex = 166
        Me.msk_dat_makbuzsaati.ValidatingType = GetType(Date)
        '
        'txt_nva_hesapsahibi
        '
        Me.txt_nva_hesapsahibi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_hesapsahibi.Location = New System.Drawing.Point(464, 69)
        Me.txt_nva_hesapsahibi.Name = "txt_nva_hesapsahibi"
        Me.txt_nva_hesapsahibi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_hesapsahibi.TabIndex = 149
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(403, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 148
        Me.Label6.Text = "Hesap Adı:"
        '
        'btnbankakartiac
        '
        Me.btnbankakartiac.Image = CType(resources.GetObject("btnbankakartiac.Image"), System.Drawing.Image)
        Me.btnbankakartiac.Location = New System.Drawing.Point(566, 19)
        Me.btnbankakartiac.Name = "btnbankakartiac"
        Me.btnbankakartiac.Size = New System.Drawing.Size(30, 25)
        Me.btnbankakartiac.TabIndex = 147
        Me.btnbankakartiac.UseVisualStyleBackColor = True
        '
        'txt_nva_bankaadi
        '
        Me.txt_nva_bankaadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_bankaadi.Location = New System.Drawing.Point(464, 44)
        Me.txt_nva_bankaadi.Name = "txt_nva_bankaadi"
        Me.txt_nva_bankaadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_bankaadi.TabIndex = 146
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(403, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 145
        Me.Label9.Text = "Banka Adı:"
        '
        'ddl_int_hareket_id
        '
        Me.ddl_int_hareket_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_hareket_id.Enabled = False
        Me.ddl_int_hareket_id.FormattingEnabled = True
        Me.ddl_int_hareket_id.Location = New System.Drawing.Point(89, 88)
        Me.ddl_int_hareket_id.Name = "ddl_int_hareket_id"
        Me.ddl_int_hareket_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_hareket_id.TabIndex = 144
        Me.ddl_int_hareket_id.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 143
        Me.Label3.Text = "Hareket:"
        Me.Label3.Visible = False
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
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(426, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 134
        Me.Label7.Text = "Tutar:"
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
        'txt_mny_tutar
        '
        Me.txt_mny_tutar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_mny_tutar.Location = New System.Drawing.Point(464, 92)
        Me.txt_mny_tutar.Name = "txt_mny_tutar"
        Me.txt_mny_tutar.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_tutar.TabIndex = 131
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
        'SelectReceiptDateButton
        '
        Me.SelectReceiptDateButton.BackgroundImage = CType(resources.GetObject("btnmakbuztarihsec.BackgroundImage"), System.Drawing.Image)
        Me.SelectReceiptDateButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SelectReceiptDateButton.Image = CType(resources.GetObject("btnmakbuztarihsec.Image"), System.Drawing.Image)
        Me.SelectReceiptDateButton.Location = New System.Drawing.Point(159, 16)
        Me.SelectReceiptDateButton.Name = "btnmakbuztarihsec"
        Me.SelectReceiptDateButton.Size = New System.Drawing.Size(28, 25)
        Me.SelectReceiptDateButton.TabIndex = 116
        Me.SelectReceiptDateButton.UseVisualStyleBackColor = True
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
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(21, 44)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 98
        Me.Label15.Text = "Makbuz No:"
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
        'btnkasaliste
        '
        Me.btnkasaliste.Image = CType(resources.GetObject("btnkasaliste.Image"), System.Drawing.Image)
        Me.btnkasaliste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnkasaliste.Location = New System.Drawing.Point(305, 14)
        Me.btnkasaliste.Name = "btnkasaliste"
        Me.btnkasaliste.Size = New System.Drawing.Size(133, 26)
        Me.btnkasaliste.TabIndex = 152
        Me.btnkasaliste.Text = "&Banka İşlemleri Liste"
        Me.btnkasaliste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnkasaliste.UseVisualStyleBackColor = True
        '
        'dgv_tbl_bankaislem
        '
        Me.dgv_tbl_bankaislem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_bankaislem.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_bankaislem.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_bankaislem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_bankaislem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bankahareket_id, Me.kasa_id, Me.CashboxNameColumn, Me.ReceiptDateColumn, Me.ReceiptNoColumn, Me.bankaislemturu, Me.alicihesap_id, Me.bankaislemturu_id, Me.hareket_id, Me.tutar, Me.aciklama})
        Me.dgv_tbl_bankaislem.Location = New System.Drawing.Point(2, 284)
        Me.dgv_tbl_bankaislem.Name = "dgv_tbl_bankaislem"
        Me.dgv_tbl_bankaislem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_bankaislem.Size = New System.Drawing.Size(1085, 179)
        Me.dgv_tbl_bankaislem.TabIndex = 167
        '
        'bankahareket_id
        '
        Me.bankahareket_id.DataPropertyName = "bankahareket_id"
        Me.bankahareket_id.HeaderText = "bankahareket_id"
        Me.bankahareket_id.Name = "bankahareket_id"
        Me.bankahareket_id.Visible = False
        '
        'kasa_id
        '
        Me.kasa_id.DataPropertyName = "kasa_id"
        Me.kasa_id.HeaderText = "kasa_id"
        Me.kasa_id.Name = "kasa_id"
        Me.kasa_id.Visible = False
        '
        'CashboxNameColumn
        '
        Me.CashboxNameColumn.DataPropertyName = "kasaadi"
        Me.CashboxNameColumn.HeaderText = "Kasa"
        Me.CashboxNameColumn.Name = "kasaadi"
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
        'alicihesap_id
        '
        Me.alicihesap_id.DataPropertyName = "alicihesap_id"
        Me.alicihesap_id.HeaderText = "alicihesap_id"
        Me.alicihesap_id.Name = "alicihesap_id"
        Me.alicihesap_id.Visible = False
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
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(50, 501)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 162
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.NewButton)
        Me.grbislem.Controls.Add(Me.SaveButton)
        Me.grbislem.Controls.Add(Me.btnkasaliste)
        Me.grbislem.Location = New System.Drawing.Point(2, 230)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(1084, 48)
        Me.grbislem.TabIndex = 166
        Me.grbislem.TabStop = False
        '
        'txt_int_hesap_id
        '
        Me.txt_int_hesap_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_hesap_id.Location = New System.Drawing.Point(464, 20)
        Me.txt_int_hesap_id.Name = "txt_int_hesap_id"
        Me.txt_int_hesap_id.ReadOnly = True
        Me.txt_int_hesap_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_hesap_id.TabIndex = 170
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(409, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 169
        Me.Label5.Text = "Hesap id:"
        '
        'BankDepositForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1091, 465)
        Me.Controls.Add(Me.txt_nva_aciklama)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnl_tbl_bankahesaphareket)
        Me.Controls.Add(Me.dgv_tbl_bankaislem)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.grbislem)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmhrkbankayaparayatirma"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bankaya Para Yatırma"
        Me.pnl_tbl_bankahesaphareket.ResumeLayout(False)
        Me.pnl_tbl_bankahesaphareket.PerformLayout()
        CType(Me.dgv_tbl_bankaislem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbislem.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txt_nva_aciklama As System.Windows.Forms.TextBox
    Friend WithEvents NewButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnl_tbl_bankahesaphareket As System.Windows.Forms.Panel
    Friend WithEvents msk_dat_makbuzsaati As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txt_nva_hesapsahibi As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnbankakartiac As System.Windows.Forms.Button
    Friend WithEvents txt_nva_bankaadi As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_hareket_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_bankaislemturu_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GenerateReceiptNoButton As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_int_bankahesaphareket_id As System.Windows.Forms.TextBox
    Friend WithEvents txt_mny_tutar As System.Windows.Forms.TextBox
    Friend WithEvents txt_nva_makbuzno As System.Windows.Forms.TextBox
    Friend WithEvents msk_dat_makbuztarihi As System.Windows.Forms.MaskedTextBox
    Friend WithEvents SelectReceiptDateButton As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents btnkasaliste As System.Windows.Forms.Button
    Friend WithEvents dgv_tbl_bankaislem As System.Windows.Forms.DataGridView
    Friend WithEvents lbluyari As System.Windows.Forms.Label
    Friend WithEvents grbislem As System.Windows.Forms.GroupBox
    Friend WithEvents ddl_int_kasa_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bankahareket_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kasa_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CashboxNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiptDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiptNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bankaislemturu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents alicihesap_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bankaislemturu_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hareket_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tutar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aciklama As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txt_int_hesap_id As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
