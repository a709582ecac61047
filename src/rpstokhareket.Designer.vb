<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rpstokhareket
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rpstokhareket))
        Me.pnl_tbl_malzemehareketdetay = New System.Windows.Forms.Panel()
        Me.txt_nva_makbuzno = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ddl_int_iadeislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ddl_int_irsaliyeislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ddl_int_fisislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txt_int_cari_id = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_nva_cariadi = New System.Windows.Forms.TextBox()
        Me.btncarikartac = New System.Windows.Forms.Button()
        Me.txt_nva_carikodu = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.ddl_int_faturaislemturu_id = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ddl_int_depo_id = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.msk_dat_sontarih = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.msk_dat_ilktarih = New System.Windows.Forms.MaskedTextBox()
        Me.btnilktarihsec = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnara = New System.Windows.Forms.Button()
        Me.lbldtyid = New System.Windows.Forms.Label()
        Me.txt_int_stok_id = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txt_nva_stokadi = New System.Windows.Forms.TextBox()
        Me.btnmalzemekartiac = New System.Windows.Forms.Button()
        Me.txt_nva_stokkodu = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgv_view_stokhareket = New System.Windows.Forms.DataGridView()
        Me.makbuztarihi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.makbuzno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.islemturu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depocikis_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depoadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depogiris_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depogiris = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stok_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.miktar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birimfiyat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tutar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl_tbl_malzemehareketdetay.SuspendLayout()
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl_tbl_malzemehareketdetay
        '
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_makbuzno)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label6)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.ddl_int_iadeislemturu_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label2)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.ddl_int_irsaliyeislemturu_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label5)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.ddl_int_fisislemturu_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label1)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Button2)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Button1)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_int_cari_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label16)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_cariadi)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btncarikartac)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_carikodu)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label11)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnyeni)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.ddl_int_faturaislemturu_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label4)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.ddl_int_depo_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label17)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.msk_dat_sontarih)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnsontarihsec)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.msk_dat_ilktarih)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnilktarihsec)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label14)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnara)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.lbldtyid)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_int_stok_id)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label26)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_stokadi)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnmalzemekartiac)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.txt_nva_stokkodu)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label3)
        Me.pnl_tbl_malzemehareketdetay.Location = New System.Drawing.Point(12, 12)
        Me.pnl_tbl_malzemehareketdetay.Name = "pnl_tbl_malzemehareketdetay"
        Me.pnl_tbl_malzemehareketdetay.Size = New System.Drawing.Size(1241, 215)
        Me.pnl_tbl_malzemehareketdetay.TabIndex = 161
        '
        'txt_nva_makbuzno
        '
        Me.txt_nva_makbuzno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_makbuzno.Location = New System.Drawing.Point(95, 15)
        Me.txt_nva_makbuzno.Name = "txt_nva_makbuzno"
        Me.txt_nva_makbuzno.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_makbuzno.TabIndex = 170
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 169
        Me.Label6.Text = "Makbuz No:"
        '
        'ddl_int_iadeislemturu_id
        '
        Me.ddl_int_iadeislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_iadeislemturu_id.FormattingEnabled = True
        Me.ddl_int_iadeislemturu_id.Location = New System.Drawing.Point(456, 98)
        Me.ddl_int_iadeislemturu_id.Name = "ddl_int_iadeislemturu_id"
        Me.ddl_int_iadeislemturu_id.Size = New System.Drawing.Size(186, 21)
        Me.ddl_int_iadeislemturu_id.TabIndex = 168
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(397, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 167
        Me.Label2.Text = "İade Türü:"
        '
        'ddl_int_irsaliyeislemturu_id
        '
        Me.ddl_int_irsaliyeislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_irsaliyeislemturu_id.FormattingEnabled = True
        Me.ddl_int_irsaliyeislemturu_id.Location = New System.Drawing.Point(456, 71)
        Me.ddl_int_irsaliyeislemturu_id.Name = "ddl_int_irsaliyeislemturu_id"
        Me.ddl_int_irsaliyeislemturu_id.Size = New System.Drawing.Size(186, 21)
        Me.ddl_int_irsaliyeislemturu_id.TabIndex = 166
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(361, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 13)
        Me.Label5.TabIndex = 165
        Me.Label5.Text = "İrsaliye İşlem Türü:"
        '
        'ddl_int_fisislemturu_id
        '
        Me.ddl_int_fisislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_fisislemturu_id.FormattingEnabled = True
        Me.ddl_int_fisislemturu_id.Location = New System.Drawing.Point(456, 41)
        Me.ddl_int_fisislemturu_id.Name = "ddl_int_fisislemturu_id"
        Me.ddl_int_fisislemturu_id.Size = New System.Drawing.Size(186, 21)
        Me.ddl_int_fisislemturu_id.TabIndex = 164
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(375, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 163
        Me.Label1.Text = "Fiş İşlem Türü:"
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(238, 158)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 48)
        Me.Button2.TabIndex = 162
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(172, 158)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 46)
        Me.Button1.TabIndex = 161
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txt_int_cari_id
        '
        Me.txt_int_cari_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_cari_id.Location = New System.Drawing.Point(248, 40)
        Me.txt_int_cari_id.Name = "txt_int_cari_id"
        Me.txt_int_cari_id.ReadOnly = True
        Me.txt_int_cari_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_cari_id.TabIndex = 160
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(199, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 159
        Me.Label16.Text = "Cari No:"
        '
        'txt_nva_cariadi
        '
        Me.txt_nva_cariadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_cariadi.Location = New System.Drawing.Point(231, 90)
        Me.txt_nva_cariadi.Name = "txt_nva_cariadi"
        Me.txt_nva_cariadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_cariadi.TabIndex = 158
        '
        'btncarikartac
        '
        Me.btncarikartac.Image = CType(resources.GetObject("btncarikartac.Image"), System.Drawing.Image)
        Me.btncarikartac.Location = New System.Drawing.Point(195, 88)
        Me.btncarikartac.Name = "btncarikartac"
        Me.btncarikartac.Size = New System.Drawing.Size(30, 25)
        Me.btncarikartac.TabIndex = 156
        Me.btncarikartac.UseVisualStyleBackColor = True
        '
        'txt_nva_carikodu
        '
        Me.txt_nva_carikodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_carikodu.Location = New System.Drawing.Point(95, 90)
        Me.txt_nva_carikodu.Name = "txt_nva_carikodu"
        Me.txt_nva_carikodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_carikodu.TabIndex = 155
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 154
        Me.Label11.Text = "Firma Kodu/Adı:"
        '
        'btnyeni
        '
        Me.btnyeni.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.btnyeni.Location = New System.Drawing.Point(48, 158)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(57, 46)
        Me.btnyeni.TabIndex = 147
        Me.btnyeni.UseVisualStyleBackColor = True
        '
        'ddl_int_faturaislemturu_id
        '
        Me.ddl_int_faturaislemturu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_faturaislemturu_id.FormattingEnabled = True
        Me.ddl_int_faturaislemturu_id.Location = New System.Drawing.Point(456, 14)
        Me.ddl_int_faturaislemturu_id.Name = "ddl_int_faturaislemturu_id"
        Me.ddl_int_faturaislemturu_id.Size = New System.Drawing.Size(186, 21)
        Me.ddl_int_faturaislemturu_id.TabIndex = 146
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(361, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.TabIndex = 145
        Me.Label4.Text = "Fatura İşlem Türü:"
        '
        'ddl_int_depo_id
        '
        Me.ddl_int_depo_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depo_id.FormattingEnabled = True
        Me.ddl_int_depo_id.Location = New System.Drawing.Point(564, 125)
        Me.ddl_int_depo_id.Name = "ddl_int_depo_id"
        Me.ddl_int_depo_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depo_id.TabIndex = 142
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(522, 130)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 141
        Me.Label17.Text = "Depo:"
        '
        'msk_dat_sontarih
        '
        Me.msk_dat_sontarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_sontarih.Location = New System.Drawing.Point(199, 117)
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
        Me.btnsontarihsec.Location = New System.Drawing.Point(270, 116)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 138
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'msk_dat_ilktarih
        '
        Me.msk_dat_ilktarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_ilktarih.Location = New System.Drawing.Point(95, 116)
        Me.msk_dat_ilktarih.Mask = "00/00/0000"
        Me.msk_dat_ilktarih.Name = "msk_dat_ilktarih"
        Me.msk_dat_ilktarih.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_ilktarih.TabIndex = 133
        Me.msk_dat_ilktarih.ValidatingType = GetType(Date)
        '
        'btnilktarihsec
        '
        Me.btnilktarihsec.BackgroundImage = CType(resources.GetObject("btnilktarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnilktarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnilktarihsec.Image = CType(resources.GetObject("btnilktarihsec.Image"), System.Drawing.Image)
        Me.btnilktarihsec.Location = New System.Drawing.Point(165, 114)
        Me.btnilktarihsec.Name = "btnilktarihsec"
        Me.btnilktarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnilktarihsec.TabIndex = 135
        Me.btnilktarihsec.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 121)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 134
        Me.Label14.Text = "İlk/Son Tarih:"
        '
        'btnara
        '
        Me.btnara.Image = CType(resources.GetObject("btnara.Image"), System.Drawing.Image)
        Me.btnara.Location = New System.Drawing.Point(106, 158)
        Me.btnara.Name = "btnara"
        Me.btnara.Size = New System.Drawing.Size(60, 46)
        Me.btnara.TabIndex = 132
        Me.btnara.UseVisualStyleBackColor = True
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
        Me.txt_int_stok_id.Location = New System.Drawing.Point(95, 41)
        Me.txt_int_stok_id.Name = "txt_int_stok_id"
        Me.txt_int_stok_id.ReadOnly = True
        Me.txt_int_stok_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_stok_id.TabIndex = 130
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(44, 45)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(49, 13)
        Me.Label26.TabIndex = 129
        Me.Label26.Text = "Stok No:"
        '
        'txt_nva_stokadi
        '
        Me.txt_nva_stokadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokadi.Location = New System.Drawing.Point(231, 67)
        Me.txt_nva_stokadi.Name = "txt_nva_stokadi"
        Me.txt_nva_stokadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokadi.TabIndex = 128
        '
        'btnmalzemekartiac
        '
        Me.btnmalzemekartiac.Image = CType(resources.GetObject("btnmalzemekartiac.Image"), System.Drawing.Image)
        Me.btnmalzemekartiac.Location = New System.Drawing.Point(195, 65)
        Me.btnmalzemekartiac.Name = "btnmalzemekartiac"
        Me.btnmalzemekartiac.Size = New System.Drawing.Size(30, 25)
        Me.btnmalzemekartiac.TabIndex = 87
        Me.btnmalzemekartiac.UseVisualStyleBackColor = True
        '
        'txt_nva_stokkodu
        '
        Me.txt_nva_stokkodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokkodu.Location = New System.Drawing.Point(95, 67)
        Me.txt_nva_stokkodu.Name = "txt_nva_stokkodu"
        Me.txt_nva_stokkodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokkodu.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Stok Kodu/Adı:"
        '
        'dgv_view_stokhareket
        '
        Me.dgv_view_stokhareket.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_view_stokhareket.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_view_stokhareket.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_view_stokhareket.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_view_stokhareket.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.makbuztarihi, Me.makbuzno, Me.islemturu, Me.depocikis_id, Me.depoadi, Me.depogiris_id, Me.depogiris, Me.cariadi, Me.stok_id, Me.stokkodu, Me.stokadi, Me.miktar, Me.birimfiyat, Me.Tutar})
        Me.dgv_view_stokhareket.Location = New System.Drawing.Point(12, 233)
        Me.dgv_view_stokhareket.Name = "dgv_view_stokhareket"
        Me.dgv_view_stokhareket.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_view_stokhareket.Size = New System.Drawing.Size(1243, 294)
        Me.dgv_view_stokhareket.TabIndex = 162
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
        'islemturu
        '
        Me.islemturu.DataPropertyName = "islemturu"
        Me.islemturu.HeaderText = "İşlem Türü"
        Me.islemturu.Name = "islemturu"
        '
        'depocikis_id
        '
        Me.depocikis_id.DataPropertyName = "depocikis_id"
        Me.depocikis_id.HeaderText = "depocikis_id"
        Me.depocikis_id.Name = "depocikis_id"
        Me.depocikis_id.Visible = False
        '
        'depoadi
        '
        Me.depoadi.DataPropertyName = "depocikis"
        Me.depoadi.HeaderText = "Depo Çıkış"
        Me.depoadi.Name = "depoadi"
        '
        'depogiris_id
        '
        Me.depogiris_id.DataPropertyName = "depogiris_id"
        Me.depogiris_id.HeaderText = "depogiris_id"
        Me.depogiris_id.Name = "depogiris_id"
        Me.depogiris_id.Visible = False
        '
        'depogiris
        '
        Me.depogiris.DataPropertyName = "depogiris"
        Me.depogiris.HeaderText = "Depo Giriş"
        Me.depogiris.Name = "depogiris"
        '
        'cariadi
        '
        Me.cariadi.DataPropertyName = "cariadi"
        Me.cariadi.HeaderText = "Firma"
        Me.cariadi.Name = "cariadi"
        '
        'stok_id
        '
        Me.stok_id.DataPropertyName = "stok_id"
        Me.stok_id.HeaderText = "stok_id"
        Me.stok_id.Name = "stok_id"
        Me.stok_id.Visible = False
        '
        'stokkodu
        '
        Me.stokkodu.DataPropertyName = "stokkodu"
        Me.stokkodu.HeaderText = "stokkodu"
        Me.stokkodu.Name = "stokkodu"
        Me.stokkodu.Visible = False
        '
        'stokadi
        '
        Me.stokadi.DataPropertyName = "stokadi"
        Me.stokadi.HeaderText = "Stok"
        Me.stokadi.Name = "stokadi"
        '
        'miktar
        '
        Me.miktar.DataPropertyName = "miktar"
        Me.miktar.HeaderText = "Miktar"
        Me.miktar.Name = "miktar"
        '
        'birimfiyat
        '
        Me.birimfiyat.DataPropertyName = "birimfiyat"
        Me.birimfiyat.HeaderText = "Birim Fiyat"
        Me.birimfiyat.Name = "birimfiyat"
        '
        'Tutar
        '
        Me.Tutar.DataPropertyName = "Tutar"
        Me.Tutar.HeaderText = "Tutar"
        Me.Tutar.Name = "Tutar"
        '
        'rpstokhareket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1265, 529)
        Me.Controls.Add(Me.dgv_view_stokhareket)
        Me.Controls.Add(Me.pnl_tbl_malzemehareketdetay)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "rpstokhareket"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stok Hareket Raporu"
        Me.pnl_tbl_malzemehareketdetay.ResumeLayout(False)
        Me.pnl_tbl_malzemehareketdetay.PerformLayout()
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl_tbl_malzemehareketdetay As System.Windows.Forms.Panel
    Friend WithEvents btnara As System.Windows.Forms.Button
    Friend WithEvents lbldtyid As System.Windows.Forms.Label
    Friend WithEvents txt_int_stok_id As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_stokadi As System.Windows.Forms.TextBox
    Friend WithEvents btnmalzemekartiac As System.Windows.Forms.Button
    Friend WithEvents txt_nva_stokkodu As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents msk_dat_sontarih As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnsontarihsec As System.Windows.Forms.Button
    Friend WithEvents msk_dat_ilktarih As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnilktarihsec As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_depo_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_faturaislemturu_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnyeni As System.Windows.Forms.Button
    Friend WithEvents dgv_view_stokhareket As System.Windows.Forms.DataGridView
    Friend WithEvents txt_int_cari_id As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_cariadi As System.Windows.Forms.TextBox
    Friend WithEvents btncarikartac As System.Windows.Forms.Button
    Friend WithEvents txt_nva_carikodu As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ddl_int_fisislemturu_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_iadeislemturu_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ddl_int_irsaliyeislemturu_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_makbuzno As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents makbuztarihi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents makbuzno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents islemturu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents depocikis_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents depoadi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents depogiris_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents depogiris As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cariadi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stok_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokkodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokadi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents miktar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents birimfiyat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tutar As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
