<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhrkcariborc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmhrkcariborc))
        Me.msk_dat_vadetarihi = New System.Windows.Forms.MaskedTextBox()
        Me.btnodemetarsec = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ddl_int_hareket_id = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddl_int_cariislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.btncariliste = New System.Windows.Forms.Button()
        Me.ReceiptNoButton = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_nva_carikodu = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_int_cari_id = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_nva_cariadi = New System.Windows.Forms.TextBox()
        Me.txt_int_carihareket_id = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_mny_tutar = New System.Windows.Forms.TextBox()
        Me.btncarikartac = New System.Windows.Forms.Button()
        Me.txt_nva_makbuzno = New System.Windows.Forms.TextBox()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.msk_dat_makbuztarihi = New System.Windows.Forms.MaskedTextBox()
        Me.SelectReceiptDateButton = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_nva_aciklama = New System.Windows.Forms.TextBox()
        Me.pnl_tbl_kasahareket = New System.Windows.Forms.Panel()
        Me.msk_dat_makbuzsaati = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_mny_geneltutar = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt_mny_odenentutar = New System.Windows.Forms.TextBox()
        Me.dgv_tbl_kasaislem = New System.Windows.Forms.DataGridView()
        Me.cari_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.carihareket_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptDateColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vadetarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReceiptNoColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariislemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.odenentutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.geneltutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariislemturu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grbislem.SuspendLayout()
        Me.pnl_tbl_kasahareket.SuspendLayout()
        CType(Me.dgv_tbl_kasaislem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'msk_dat_vadetarihi
        '
        Me.msk_dat_vadetarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_vadetarihi.Location = New System.Drawing.Point(101, 28)
        Me.msk_dat_vadetarihi.Mask = "00/00/0000"
        Me.msk_dat_vadetarihi.Name = "msk_dat_vadetarihi"
        Me.msk_dat_vadetarihi.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_vadetarihi.TabIndex = 150
        Me.msk_dat_vadetarihi.ValidatingType = GetType(Date)
        '
        'btnodemetarsec
        '
        Me.btnodemetarsec.BackgroundImage = CType(resources.GetObject("btnodemetarsec.BackgroundImage"), System.Drawing.Image)
        Me.btnodemetarsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnodemetarsec.Image = CType(resources.GetObject("btnodemetarsec.Image"), System.Drawing.Image)
        Me.btnodemetarsec.Location = New System.Drawing.Point(171, 26)
        Me.btnodemetarsec.Name = "btnodemetarsec"
        Me.btnodemetarsec.Size = New System.Drawing.Size(28, 25)
        Me.btnodemetarsec.TabIndex = 152
        Me.btnodemetarsec.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 151
        Me.Label5.Text = "Vade Tarihi:"
        '
        'ddl_int_hareket_id
        '
        Me.ddl_int_hareket_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_hareket_id.Enabled = False
        Me.ddl_int_hareket_id.FormattingEnabled = True
        Me.ddl_int_hareket_id.Location = New System.Drawing.Point(101, 106)
        Me.ddl_int_hareket_id.Name = "ddl_int_hareket_id"
        Me.ddl_int_hareket_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_hareket_id.TabIndex = 144
        Me.ddl_int_hareket_id.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(49, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 143
        Me.Label3.Text = "Hareket:"
        Me.Label3.Visible = False
        '
        'ddl_int_cariislemturu_id
        '
        Me.ddl_int_cariislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_cariislemturu_id.Enabled = False
        Me.ddl_int_cariislemturu_id.FormattingEnabled = True
        Me.ddl_int_cariislemturu_id.Location = New System.Drawing.Point(101, 79)
        Me.ddl_int_cariislemturu_id.Name = "ddl_int_cariislemturu_id"
        Me.ddl_int_cariislemturu_id.Size = New System.Drawing.Size(127, 21)
        Me.ddl_int_cariislemturu_id.TabIndex = 142
        Me.ddl_int_cariislemturu_id.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 141
        Me.Label2.Text = "İşlem Türü:"
        Me.Label2.Visible = False
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.NewButton)
        Me.grbislem.Controls.Add(Me.SaveButton)
        Me.grbislem.Controls.Add(Me.btncariliste)
        Me.grbislem.Location = New System.Drawing.Point(2, 243)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(1220, 48)
        Me.grbislem.TabIndex = 172
        Me.grbislem.TabStop = False
        '
        'NewButton
        '
        Me.NewButton.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.NewButton.Location = New System.Drawing.Point(176, 8)
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(30, 30)
        Me.NewButton.TabIndex = 35
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Image = CType(resources.GetObject("btnkaydet.Image"), System.Drawing.Image)
        Me.SaveButton.Location = New System.Drawing.Point(212, 8)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(30, 30)
        Me.SaveButton.TabIndex = 36
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'btncariliste
        '
        Me.btncariliste.Image = CType(resources.GetObject("btncariliste.Image"), System.Drawing.Image)
        Me.btncariliste.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncariliste.Location = New System.Drawing.Point(248, 10)
        Me.btncariliste.Name = "btncariliste"
        Me.btncariliste.Size = New System.Drawing.Size(103, 26)
        Me.btncariliste.TabIndex = 149
        Me.btncariliste.Text = "&Cari İşlem Liste"
        Me.btncariliste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btncariliste.UseVisualStyleBackColor = True
        '
        'ReceiptNoButton
        '
        Me.ReceiptNoButton.Image = CType(resources.GetObject("btnmakbuznoolustur.Image"), System.Drawing.Image)
        Me.ReceiptNoButton.Location = New System.Drawing.Point(171, 52)
        Me.ReceiptNoButton.Name = "ReceiptNoButton"
        Me.ReceiptNoButton.Size = New System.Drawing.Size(22, 20)
        Me.ReceiptNoButton.TabIndex = 135
        Me.ReceiptNoButton.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(305, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 138
        Me.Label16.Text = "Cari No:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(315, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 134
        Me.Label7.Text = "Tutar:"
        '
        'txt_nva_carikodu
        '
        Me.txt_nva_carikodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_carikodu.Location = New System.Drawing.Point(352, 28)
        Me.txt_nva_carikodu.Name = "txt_nva_carikodu"
        Me.txt_nva_carikodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_carikodu.TabIndex = 134
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(294, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 133
        Me.Label11.Text = "Cari Kodu:"
        '
        'txt_int_cari_id
        '
        Me.txt_int_cari_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_cari_id.Location = New System.Drawing.Point(353, 4)
        Me.txt_int_cari_id.Name = "txt_int_cari_id"
        Me.txt_int_cari_id.ReadOnly = True
        Me.txt_int_cari_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_cari_id.TabIndex = 139
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(436, 137)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 133
        Me.Label8.Text = "carihareketid:"
        Me.Label8.Visible = False
        '
        'txt_nva_cariadi
        '
        Me.txt_nva_cariadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_cariadi.Location = New System.Drawing.Point(352, 53)
        Me.txt_nva_cariadi.Name = "txt_nva_cariadi"
        Me.txt_nva_cariadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_cariadi.TabIndex = 137
        '
        'txt_int_carihareket_id
        '
        Me.txt_int_carihareket_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_carihareket_id.Location = New System.Drawing.Point(516, 134)
        Me.txt_int_carihareket_id.Name = "txt_int_carihareket_id"
        Me.txt_int_carihareket_id.ReadOnly = True
        Me.txt_int_carihareket_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_carihareket_id.TabIndex = 132
        Me.txt_int_carihareket_id.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(304, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 136
        Me.Label1.Text = "Cari Adı:"
        '
        'txt_mny_tutar
        '
        Me.txt_mny_tutar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_mny_tutar.Location = New System.Drawing.Point(353, 79)
        Me.txt_mny_tutar.Name = "txt_mny_tutar"
        Me.txt_mny_tutar.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_tutar.TabIndex = 131
        '
        'btncarikartac
        '
        Me.btncarikartac.Image = CType(resources.GetObject("btncarikartac.Image"), System.Drawing.Image)
        Me.btncarikartac.Location = New System.Drawing.Point(454, 2)
        Me.btncarikartac.Name = "btncarikartac"
        Me.btncarikartac.Size = New System.Drawing.Size(30, 25)
        Me.btncarikartac.TabIndex = 135
        Me.btncarikartac.UseVisualStyleBackColor = True
        '
        'txt_nva_makbuzno
        '
        Me.txt_nva_makbuzno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_makbuzno.Location = New System.Drawing.Point(101, 53)
        Me.txt_nva_makbuzno.Name = "txt_nva_makbuzno"
        Me.txt_nva_makbuzno.Size = New System.Drawing.Size(68, 20)
        Me.txt_nva_makbuzno.TabIndex = 121
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(69, 168)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 168
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 190)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 170
        Me.Label4.Text = "Açıklama:"
        '
        'msk_dat_makbuztarihi
        '
        Me.msk_dat_makbuztarihi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuztarihi.Location = New System.Drawing.Point(100, 4)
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
        Me.SelectReceiptDateButton.Location = New System.Drawing.Point(170, 2)
        Me.SelectReceiptDateButton.Name = "SelectReceiptDateButton"
        Me.SelectReceiptDateButton.Size = New System.Drawing.Size(28, 25)
        Me.SelectReceiptDateButton.TabIndex = 116
        Me.SelectReceiptDateButton.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(25, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 13)
        Me.Label14.TabIndex = 99
        Me.Label14.Text = "Makbuz Tarihi:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(32, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 98
        Me.Label15.Text = "Makbuz No:"
        '
        'txt_nva_aciklama
        '
        Me.txt_nva_aciklama.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_aciklama.Location = New System.Drawing.Point(58, 187)
        Me.txt_nva_aciklama.Multiline = True
        Me.txt_nva_aciklama.Name = "txt_nva_aciklama"
        Me.txt_nva_aciklama.Size = New System.Drawing.Size(878, 55)
        Me.txt_nva_aciklama.TabIndex = 171
        '
        'pnl_tbl_kasahareket
        '
        Me.pnl_tbl_kasahareket.Controls.Add(Me.msk_dat_makbuzsaati)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label10)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_mny_geneltutar)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label9)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_mny_odenentutar)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.msk_dat_vadetarihi)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.btnodemetarsec)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label5)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.ddl_int_hareket_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label3)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.ddl_int_cariislemturu_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label2)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.ReceiptNoButton)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_int_cari_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label16)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label7)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label8)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_nva_cariadi)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_int_carihareket_id)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label1)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_mny_tutar)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.btncarikartac)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_nva_carikodu)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label11)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.txt_nva_makbuzno)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.msk_dat_makbuztarihi)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.SelectReceiptDateButton)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label14)
        Me.pnl_tbl_kasahareket.Controls.Add(Me.Label15)
        Me.pnl_tbl_kasahareket.Location = New System.Drawing.Point(2, 5)
        Me.pnl_tbl_kasahareket.Name = "pnl_tbl_kasahareket"
        Me.pnl_tbl_kasahareket.Size = New System.Drawing.Size(1220, 161)
        Me.pnl_tbl_kasahareket.TabIndex = 169
        '
        'msk_dat_makbuzsaati
        '
        Me.msk_dat_makbuzsaati.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_makbuzsaati.Location = New System.Drawing.Point(199, 4)
        Me.msk_dat_makbuzsaati.Mask = "00:00:00"
        Me.msk_dat_makbuzsaati.Name = "msk_dat_makbuzsaati"
        Me.msk_dat_makbuzsaati.Size = New System.Drawing.Size(50, 20)
        Me.msk_dat_makbuzsaati.TabIndex = 166
        Me.msk_dat_makbuzsaati.ValidatingType = GetType(Date)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(509, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 13)
        Me.Label10.TabIndex = 158
        Me.Label10.Text = "Genel Tutar:"
        '
        'txt_mny_geneltutar
        '
        Me.txt_mny_geneltutar.BackColor = System.Drawing.Color.Red
        Me.txt_mny_geneltutar.Location = New System.Drawing.Point(575, 5)
        Me.txt_mny_geneltutar.Name = "txt_mny_geneltutar"
        Me.txt_mny_geneltutar.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_geneltutar.TabIndex = 157
        Me.txt_mny_geneltutar.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(273, 109)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 156
        Me.Label9.Text = "Alınan Tutar:"
        '
        'txt_mny_odenentutar
        '
        Me.txt_mny_odenentutar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_mny_odenentutar.Location = New System.Drawing.Point(352, 106)
        Me.txt_mny_odenentutar.Name = "txt_mny_odenentutar"
        Me.txt_mny_odenentutar.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_odenentutar.TabIndex = 155
        Me.txt_mny_odenentutar.Text = "0"
        '
        'dgv_tbl_kasaislem
        '
        Me.dgv_tbl_kasaislem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_kasaislem.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_kasaislem.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_kasaislem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_kasaislem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cari_id, Me.carihareket_id, Me.ReceiptDateColumn, Me.vadetarihi, Me.ReceiptNoColumn, Me.cariislemturu, Me.tutar, Me.odenentutar, Me.geneltutar, Me.cariislemturu_id, Me.aciklama})
        Me.dgv_tbl_kasaislem.Location = New System.Drawing.Point(2, 297)
        Me.dgv_tbl_kasaislem.Name = "dgv_tbl_kasaislem"
        Me.dgv_tbl_kasaislem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_kasaislem.Size = New System.Drawing.Size(1220, 179)
        Me.dgv_tbl_kasaislem.TabIndex = 173
        '
        'cari_id
        '
        Me.cari_id.DataPropertyName = "cari_id"
        Me.cari_id.HeaderText = "cari_id"
        Me.cari_id.Name = "cari_id"
        Me.cari_id.Visible = False
        '
        'carihareket_id
        '
        Me.carihareket_id.DataPropertyName = "carihareket_id"
        Me.carihareket_id.HeaderText = "carihareket_id"
        Me.carihareket_id.Name = "carihareket_id"
        Me.carihareket_id.Visible = False
        '
        'ReceiptDateColumn
        '
        Me.ReceiptDateColumn.DataPropertyName = "makbuztarihi"
        Me.ReceiptDateColumn.HeaderText = "Makbuz Tarihi"
        Me.ReceiptDateColumn.Name = "ReceiptDateColumn"
        '
        'vadetarihi
        '
        Me.vadetarihi.DataPropertyName = "vadetarihi"
        Me.vadetarihi.HeaderText = "Vade Tarihi"
        Me.vadetarihi.Name = "vadetarihi"
        '
        'ReceiptNoColumn
        '
        Me.ReceiptNoColumn.DataPropertyName = "makbuzno"
        Me.ReceiptNoColumn.HeaderText = "Makbuz No"
        Me.ReceiptNoColumn.Name = "ReceiptNoColumn"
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
        'cariislemturu_id
        '
        Me.cariislemturu_id.DataPropertyName = "cariislemturu_id"
        Me.cariislemturu_id.HeaderText = "cariislemturu_id"
        Me.cariislemturu_id.Name = "cariislemturu_id"
        Me.cariislemturu_id.Visible = False
        '
        'aciklama
        '
        Me.aciklama.DataPropertyName = "aciklama"
        Me.aciklama.HeaderText = "Açıklama"
        Me.aciklama.Name = "aciklama"
        '
        'CustomerDebtForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1234, 499)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_nva_aciklama)
        Me.Controls.Add(Me.pnl_tbl_kasahareket)
        Me.Controls.Add(Me.dgv_tbl_kasaislem)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CustomerDebtForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cari Borç"
        Me.grbislem.ResumeLayout(False)
        Me.pnl_tbl_kasahareket.ResumeLayout(False)
        Me.pnl_tbl_kasahareket.PerformLayout()
        CType(Me.dgv_tbl_kasaislem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents msk_dat_vadetarihi As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnodemetarsec As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_hareket_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_cariislemturu_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grbislem As System.Windows.Forms.GroupBox
    Friend WithEvents NewButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents btncariliste As System.Windows.Forms.Button
    Friend WithEvents ReceiptNoButton As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_carikodu As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_int_cari_id As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_cariadi As System.Windows.Forms.TextBox
    Friend WithEvents txt_int_carihareket_id As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_mny_tutar As System.Windows.Forms.TextBox
    Friend WithEvents btncarikartac As System.Windows.Forms.Button
    Friend WithEvents txt_nva_makbuzno As System.Windows.Forms.TextBox
    Friend WithEvents lbluyari As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents msk_dat_makbuztarihi As System.Windows.Forms.MaskedTextBox
    Friend WithEvents SelectReceiptDateButton As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_aciklama As System.Windows.Forms.TextBox
    Friend WithEvents pnl_tbl_kasahareket As System.Windows.Forms.Panel
    Friend WithEvents dgv_tbl_kasaislem As System.Windows.Forms.DataGridView
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_mny_geneltutar As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_mny_odenentutar As System.Windows.Forms.TextBox
    Friend WithEvents cari_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents carihareket_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiptDateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vadetarihi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceiptNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cariislemturu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tutar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents odenentutar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents geneltutar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cariislemturu_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aciklama As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents msk_dat_makbuzsaati As System.Windows.Forms.MaskedTextBox
End Class
