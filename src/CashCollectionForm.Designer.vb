<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhrkkasayatahsilat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmhrkkasayatahsilat))
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.btnkasaliste = New System.Windows.Forms.Button()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.txt_nva_aciklama = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnl_tbl_kasahareket = New System.Windows.Forms.Panel()
        Me.msk_dat_makbuzsaati = New System.Windows.Forms.MaskedTextBox()
        Me.ddl_int_hareket_id = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddl_int_kasaislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ddl_int_kasagiris_id = New System.Windows.Forms.ComboBox()
        Me.GenerateReceiptNoButton = New System.Windows.Forms.Button()
        Me.txt_int_cari_id = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_nva_cariadi = New System.Windows.Forms.TextBox()
        Me.txt_int_kasahareket_id = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_mny_tutar = New System.Windows.Forms.TextBox()
        Me.btncarikartac = New System.Windows.Forms.Button()
        Me.txt_nva_carikodu = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_nva_makbuzno = New System.Windows.Forms.TextBox()
        Me.msk_dat_makbuztarihi = New System.Windows.Forms.MaskedTextBox()
        Me.PickReceiptDateButton = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dgv_tbl_kasaislem = New System.Windows.Forms.DataGridView()
        Me.kasahareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasaislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasaislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasagiris_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cari_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grbislem.SuspendLayout()
        Me.pnl_tbl_kasahareket.SuspendLayout()
        CType(Me.dgv_tbl_kasaislem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.btnkasaliste)
        Me.grbislem.Controls.Add(Me.NewButton)
        Me.grbislem.Controls.Add(Me.SaveButton)
        Me.grbislem.Location = New System.Drawing.Point(16, 257)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(1189, 48)
        Me.grbislem.TabIndex = 148
        Me.grbislem.TabStop = False
        '
        'btnkasaliste
        '
        Me.btnkasaliste.Image = CType(resources.GetObject("btnkasaliste.Image"), System.Drawing.Image)
        Me.btnkasaliste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnkasaliste.Location = New System.Drawing.Point(305, 12)
        Me.btnkasaliste.Name = "btnkasaliste"
        Me.btnkasaliste.Size = New System.Drawing.Size(110, 26)
        Me.btnkasaliste.TabIndex = 146
        Me.btnkasaliste.Text = "&Kasa İşlem Liste"
        Me.btnkasaliste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnkasaliste.UseVisualStyleBackColor = True
        '
        'NewButton
        '
        Me.NewButton.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.NewButton.Location = New System.Drawing.Point(234, 12)
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(30, 30)
        Me.NewButton.TabIndex = 35
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Image = CType(resources.GetObject("btnkaydet.Image"), System.Drawing.Image)
        Me.SaveButton.Location = New System.Drawing.Point(269, 12)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(30, 30)
        Me.SaveButton.TabIndex = 36
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(70, 182)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 129
        '
        'txt_nva_aciklama
        '
        Me.txt_nva_aciklama.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_aciklama.Location = New System.Drawing.Point(59, 200)
        Me.txt_nva_aciklama.Multiline = True
        Me.txt_nva_aciklama.Name = "txt_nva_aciklama"
        Me.txt_nva_aciklama.Size = New System.Drawing.Size(760, 57)
        Me.txt_nva_aciklama.TabIndex = 147
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 204)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 146
        Me.Label4.Text = "Açıklama:"
        '
        'pnl_tbl_kasahareket
        '
        Me.pnl_tbl_kasahareket.Controls.Add(Me.msk_dat_makbuzsaati)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.ddl_int_hareket_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label3)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.ddl_int_kasaislemturu_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label2)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.ddl_int_kasagiris_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.GenerateReceiptNoButton)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_int_cari_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label16)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label7)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label8)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_nva_cariadi)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_int_kasahareket_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label1)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_mny_tutar)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.btncarikartac)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_nva_carikodu)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label11)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_nva_makbuzno)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.msk_dat_makbuztarihi)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.PickReceiptDateButton)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label14)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label17)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label15)
        Me.pnl_tbl_kasahareket.Location = New System.Drawing.Point(3, 12)
        Me.pnl_tbl_kasahareket.Name = "pnl_tbl_kasahareket"
        Me.pnl_tbl_kasahareket.Size = New System.Drawing.Size(1227, 161)
        Me.pnl_tbl_kasahareket.TabIndex = 145
        '
        'msk_dat_makbuzsaati
        '
        Me.msk_dat_makbuzsaati.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuzsaati.Location = New System.Drawing.Point(204, 2)
        Me.msk_dat_makbuzsaati.Mask = "00:00:00"
        Me.msk_dat_makbuzsaati.Name = "msk_dat_makbuzsaati"
        Me.msk_dat_makbuzsaati.Size = New System.Drawing.Size(50, 20)
        Me.msk_dat_makbuzsaati.TabIndex = 166
        Me.msk_dat_makbuzsaati.ValidatingType = GetType(Date)
        '
        'ddl_int_hareket_id
        '
        Me.ddl_int_hareket_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_hareket_id.Enabled = False
        Me.ddl_int_hareket_id.FormattingEnabled = True
        Me.ddl_int_hareket_id.Location = New System.Drawing.Point(105, 113)
        Me.ddl_int_hareket_id.Name = "ddl_int_hareket_id"
        Me.ddl_int_hareket_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_hareket_id.TabIndex = 144
        Me.ddl_int_hareket_id.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(53, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 143
        Me.Label3.Text = "Hareket:"
        Me.Label3.Visible = False
        '
        'ddl_int_kasaislemturu_id
        '
        Me.ddl_int_kasaislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_kasaislemturu_id.Enabled = False
        Me.ddl_int_kasaislemturu_id.FormattingEnabled = True
        Me.ddl_int_kasaislemturu_id.Location = New System.Drawing.Point(105, 86)
        Me.ddl_int_kasaislemturu_id.Name = "ddl_int_kasaislemturu_id"
        Me.ddl_int_kasaislemturu_id.Size = New System.Drawing.Size(125, 21)
        Me.ddl_int_kasaislemturu_id.TabIndex = 142
        Me.ddl_int_kasaislemturu_id.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 141
        Me.Label2.Text = "İşlem Türü:"
        Me.Label2.Visible = False
        '
        'ddl_int_kasagiris_id
        '
        Me.ddl_int_kasagiris_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_kasagiris_id.FormattingEnabled = True
        Me.ddl_int_kasagiris_id.Location = New System.Drawing.Point(105, 57)
        Me.ddl_int_kasagiris_id.Name = "ddl_int_kasagiris_id"
        Me.ddl_int_kasagiris_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_kasagiris_id.TabIndex = 140
        '
        'GenerateReceiptNoButton
        '
        Me.GenerateReceiptNoButton.Image = CType(resources.GetObject("btnmakbuznoolustur.Image"), System.Drawing.Image)
        Me.GenerateReceiptNoButton.Location = New System.Drawing.Point(175, 32)
        Me.GenerateReceiptNoButton.Name = "GenerateReceiptNoButton"
        Me.GenerateReceiptNoButton.Size = New System.Drawing.Size(22, 20)
        Me.GenerateReceiptNoButton.TabIndex = 135
        Me.GenerateReceiptNoButton.UseVisualStyleBackColor = True
        '
        'txt_int_cari_id
        '
        Me.txt_int_cari_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_cari_id.Location = New System.Drawing.Point(328, 8)
        Me.txt_int_cari_id.Name = "txt_int_cari_id"
        Me.txt_int_cari_id.ReadOnly = True
        Me.txt_int_cari_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_cari_id.TabIndex = 139
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(280, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 138
        Me.Label16.Text = "Cari No:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(290, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 134
        Me.Label7.Text = "Tutar:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(435, 142)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 133
        Me.Label8.Text = "Kasahareketid:"
        Me.Label8.Visible = False
        '
        'txt_nva_cariadi
        '
        Me.txt_nva_cariadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_cariadi.Location = New System.Drawing.Point(327, 57)
        Me.txt_nva_cariadi.Name = "txt_nva_cariadi"
        Me.txt_nva_cariadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_cariadi.TabIndex = 137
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(279, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 136
        Me.Label1.Text = "Cari Adı:"
        '
        'txt_mny_tutar
        '
        Me.txt_mny_tutar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_mny_tutar.Location = New System.Drawing.Point(328, 83)
        Me.txt_mny_tutar.Name = "txt_mny_tutar"
        Me.txt_mny_tutar.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_tutar.TabIndex = 131
        '
        'btncarikartac
        '
        Me.btncarikartac.Image = CType(resources.GetObject("btncarikartac.Image"), System.Drawing.Image)
        Me.btncarikartac.Location = New System.Drawing.Point(429, 7)
        Me.btncarikartac.Name = "btncarikartac"
        Me.btncarikartac.Size = New System.Drawing.Size(30, 25)
        Me.btncarikartac.TabIndex = 135
        Me.btncarikartac.UseVisualStyleBackColor = True
        '
        'txt_nva_carikodu
        '
        Me.txt_nva_carikodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_carikodu.Location = New System.Drawing.Point(327, 32)
        Me.txt_nva_carikodu.Name = "txt_nva_carikodu"
        Me.txt_nva_carikodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_carikodu.TabIndex = 134
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(269, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 133
        Me.Label11.Text = "Cari Kodu:"
        '
        'txt_nva_makbuzno
        '
        Me.txt_nva_makbuzno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_makbuzno.Location = New System.Drawing.Point(105, 33)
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
        'PickReceiptDateButton
        '
        Me.PickReceiptDateButton.BackgroundImage = CType(resources.GetObject("btnmakbuztarihsec.BackgroundImage"), System.Drawing.Image)
        Me.PickReceiptDateButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PickReceiptDateButton.Image = CType(resources.GetObject("btnmakbuztarihsec.Image"), System.Drawing.Image)
        Me.PickReceiptDateButton.Location = New System.Drawing.Point(175, 1)
        Me.PickReceiptDateButton.Name = "PickReceiptDateButton"
        Me.PickReceiptDateButton.Size = New System.Drawing.Size(28, 25)
        Me.PickReceiptDateButton.TabIndex = 116
        Me.PickReceiptDateButton.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 13)
        Me.Label14.TabIndex = 99
        Me.Label14.Text = "Makbuz Tarihi:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(67, 63)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 13)
        Me.Label17.TabIndex = 79
        Me.Label17.Text = "Kasa:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(36, 36)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 98
        Me.Label15.Text = "Makbuz No:"
        '
        'dgv_tbl_kasaislem
        '
        Me.dgv_tbl_kasaislem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_kasaislem.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_kasaislem.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_kasaislem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_kasaislem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.kasahareket_id, Me.ReceiptDateColumn, Me.ReceiptNoColumn, Me.kasaislemturu, Me.tutar, Me.aciklama, Me.kasaislemturu_id, Me.kasagiris_id, Me.cari_id})
        Me.dgv_tbl_kasaislem.Location = New System.Drawing.Point(12, 311)
        Me.dgv_tbl_kasaislem.Name = "dgv_tbl_kasaislem"
        Me.dgv_tbl_kasaislem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_kasaislem.Size = New System.Drawing.Size(1193, 179)
        Me.dgv_tbl_kasaislem.TabIndex = 155
        '
        'kasahareket_id
        '
        Me.kasahareket_id.DataPropertyName = "kasahareket_id"
        Me.kasahareket_id.HeaderText = "kasahareket_id"
        Me.kasahareket_id.Name = "kasahareket_id"
        Me.kasahareket_id.Visible = False
        '
        'ReceiptDateColumn
        '
        Me.ReceiptDateColumn.DataPropertyName = "makbuztarihi"
        Me.ReceiptDateColumn.HeaderText = "Makbuz Tarihi"
        Me.ReceiptDateColumn.Name = "ReceiptDateColumn"
        '
        'ReceiptNoColumn
        '
        Me.ReceiptNoColumn.DataPropertyName = "makbuzno"
        Me.ReceiptNoColumn.HeaderText = "Makbuz No"
        Me.ReceiptNoColumn.Name = "ReceiptNoColumn"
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
        'CashCollectionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1235, 502)
        Me.Controls.Add(Me.dgv_tbl_kasaislem)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.txt_nva_aciklama)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnl_tbl_kasahareket)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CashCollectionForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kasaya Tahsilat"
        Me.grbislem.ResumeLayout(False)
        Me.pnl_tbl_kasahareket.ResumeLayout(False)
        Me.pnl_tbl_kasahareket.PerformLayout()
        CType(Me.dgv_tbl_kasaislem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grbislem As GroupBox
    Friend WithEvents lbluyari As Label
    Friend WithEvents NewButton As Button
    Friend WithEvents SaveButton As Button
    Friend WithEvents txt_nva_aciklama As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents pnl_tbl_kasahareket As Panel
    Friend WithEvents ddl_int_kasagiris_id As ComboBox
    Friend WithEvents GenerateReceiptNoButton As Button
    Friend WithEvents txt_int_cari_id As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_nva_cariadi As TextBox
    Friend WithEvents txt_int_kasahareket_id As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_mny_tutar As TextBox
    Friend WithEvents btncarikartac As Button
    Friend WithEvents txt_nva_carikodu As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txt_nva_makbuzno As TextBox
    Friend WithEvents msk_dat_makbuztarihi As MaskedTextBox
    Friend WithEvents PickReceiptDateButton As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents ddl_int_kasaislemturu_id As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents dgv_tbl_kasaislem As DataGridView
    Friend WithEvents ddl_int_hareket_id As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents kasahareket_id As DataGridViewTextBoxColumn
    Friend WithEvents ReceiptDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents ReceiptNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents kasaislemturu As DataGridViewTextBoxColumn
    Friend WithEvents tutar As DataGridViewTextBoxColumn
    Friend WithEvents aciklama As DataGridViewTextBoxColumn
    Friend WithEvents kasaislemturu_id As DataGridViewTextBoxColumn
    Friend WithEvents kasagiris_id As DataGridViewTextBoxColumn
    Friend WithEvents cari_id As DataGridViewTextBoxColumn
    Friend WithEvents btnkasaliste As Button
    Friend WithEvents msk_dat_makbuzsaati As MaskedTextBox
End Class
