<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtblmalzemekayit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtblmalzemekayit))
        Me.pnl_tbl_stok = New System.Windows.Forms.Panel()
        Me.txt_int_kdv = New System.Windows.Forms.TextBox()
        Me.txt_mny_satisfiyati = New System.Windows.Forms.TextBox()
        Me.txt_mny_alisfiyati = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btncarikartac = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txt_nva_goz = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_nva_raf = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_int_minumumseviye = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ddl_int_depo_id = New System.Windows.Forms.ComboBox()
        Me.txt_nva_ozelkod = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnolustur = New System.Windows.Forms.Button()
        Me.txt_nva_barkod = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ddl_int_birim_id = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ddl_int_stokgrubu_id = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_nva_stokadi = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_nva_stokkodu = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgv_tbl_malzeme = New System.Windows.Forms.DataGridView()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.btnguncelle = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.btnara = New System.Windows.Forms.Button()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.btnkaydet = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_stok_id = New System.Windows.Forms.TextBox()
        Me.btntasarla = New System.Windows.Forms.Button()
        Me.btnrapor = New System.Windows.Forms.Button()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.txt_nva_ozellikler = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ddl_int_stokaltgrubu_id = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.stok_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokgrubu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokaltgrubu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokaltgrubu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.barkod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ozelkod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.alisfiyati = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.satisfiyati = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depoadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.raf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.goz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.minumumseviye = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kdv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokgrubu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birim_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depo_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl_tbl_stok.SuspendLayout()
        CType(Me.dgv_tbl_malzeme, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbislem.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_tbl_stok
        '
        Me.pnl_tbl_stok.Controls.Add(Me.Button3)
        Me.pnl_tbl_stok.Controls.Add(Me.ddl_int_stokaltgrubu_id)
        Me.pnl_tbl_stok.Controls.Add(Me.Label16)
        Me.pnl_tbl_stok.Controls.Add(Me.Label15)
        Me.pnl_tbl_stok.Controls.Add(Me.txt_nva_ozellikler)
        Me.pnl_tbl_stok.Controls.Add(Me.txt_int_kdv)
        Me.pnl_tbl_stok.Controls.Add(Me.txt_mny_satisfiyati)
        Me.pnl_tbl_stok.Controls.Add(Me.txt_mny_alisfiyati)
        Me.pnl_tbl_stok.Controls.Add(Me.Button2)
        Me.pnl_tbl_stok.Controls.Add(Me.btncarikartac)
        Me.pnl_tbl_stok.Controls.Add(Me.Button1)
        Me.pnl_tbl_stok.Controls.Add(Me.txt_nva_goz)
        Me.pnl_tbl_stok.Controls.Add(Me.Label11)
        Me.pnl_tbl_stok.Controls.Add(Me.txt_nva_raf)
        Me.pnl_tbl_stok.Controls.Add(Me.Label14)
        Me.pnl_tbl_stok.Controls.Add(Me.txt_int_minumumseviye)
        Me.pnl_tbl_stok.Controls.Add(Me.Label10)
        Me.pnl_tbl_stok.Controls.Add(Me.Label9)
        Me.pnl_tbl_stok.Controls.Add(Me.ddl_int_depo_id)
        Me.pnl_tbl_stok.Controls.Add(Me.txt_nva_ozelkod)
        Me.pnl_tbl_stok.Controls.Add(Me.Label12)
        Me.pnl_tbl_stok.Controls.Add(Me.btnolustur)
        Me.pnl_tbl_stok.Controls.Add(Me.txt_nva_barkod)
        Me.pnl_tbl_stok.Controls.Add(Me.Label8)
        Me.pnl_tbl_stok.Controls.Add(Me.ddl_int_birim_id)
        Me.pnl_tbl_stok.Controls.Add(Me.Label5)
        Me.pnl_tbl_stok.Controls.Add(Me.ddl_int_stokgrubu_id)
        Me.pnl_tbl_stok.Controls.Add(Me.Label2)
        Me.pnl_tbl_stok.Controls.Add(Me.Label7)
        Me.pnl_tbl_stok.Controls.Add(Me.Label6)
        Me.pnl_tbl_stok.Controls.Add(Me.Label4)
        Me.pnl_tbl_stok.Controls.Add(Me.txt_nva_stokadi)
        Me.pnl_tbl_stok.Controls.Add(Me.Label3)
        Me.pnl_tbl_stok.Controls.Add(Me.txt_nva_stokkodu)
        Me.pnl_tbl_stok.Controls.Add(Me.Label1)
        Me.pnl_tbl_stok.Location = New System.Drawing.Point(1, 3)
        Me.pnl_tbl_stok.Name = "pnl_tbl_stok"
        Me.pnl_tbl_stok.Size = New System.Drawing.Size(985, 196)
        Me.pnl_tbl_stok.TabIndex = 0
        '
        'txt_int_kdv
        '
        Me.txt_int_kdv.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_kdv.ForeColor = System.Drawing.Color.Black
        Me.txt_int_kdv.Location = New System.Drawing.Point(470, 151)
        Me.txt_int_kdv.Name = "txt_int_kdv"
        Me.txt_int_kdv.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_kdv.TabIndex = 155
        '
        'txt_mny_satisfiyati
        '
        Me.txt_mny_satisfiyati.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_mny_satisfiyati.ForeColor = System.Drawing.Color.Black
        Me.txt_mny_satisfiyati.Location = New System.Drawing.Point(470, 128)
        Me.txt_mny_satisfiyati.Name = "txt_mny_satisfiyati"
        Me.txt_mny_satisfiyati.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_satisfiyati.TabIndex = 154
        '
        'txt_mny_alisfiyati
        '
        Me.txt_mny_alisfiyati.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_mny_alisfiyati.ForeColor = System.Drawing.Color.Black
        Me.txt_mny_alisfiyati.Location = New System.Drawing.Point(470, 106)
        Me.txt_mny_alisfiyati.Name = "txt_mny_alisfiyati"
        Me.txt_mny_alisfiyati.Size = New System.Drawing.Size(100, 20)
        Me.txt_mny_alisfiyati.TabIndex = 153
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(297, 149)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(30, 25)
        Me.Button2.TabIndex = 152
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btncarikartac
        '
        Me.btncarikartac.Image = CType(resources.GetObject("btncarikartac.Image"), System.Drawing.Image)
        Me.btncarikartac.Location = New System.Drawing.Point(602, 57)
        Me.btncarikartac.Name = "btncarikartac"
        Me.btncarikartac.Size = New System.Drawing.Size(30, 25)
        Me.btncarikartac.TabIndex = 151
        Me.btncarikartac.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(266, 31)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(23, 23)
        Me.Button1.TabIndex = 35
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txt_nva_goz
        '
        Me.txt_nva_goz.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_goz.ForeColor = System.Drawing.Color.Black
        Me.txt_nva_goz.Location = New System.Drawing.Point(470, 38)
        Me.txt_nva_goz.Name = "txt_nva_goz"
        Me.txt_nva_goz.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_goz.TabIndex = 34
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(438, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 13)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Göz:"
        '
        'txt_nva_raf
        '
        Me.txt_nva_raf.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_raf.ForeColor = System.Drawing.Color.Black
        Me.txt_nva_raf.Location = New System.Drawing.Point(470, 16)
        Me.txt_nva_raf.Name = "txt_nva_raf"
        Me.txt_nva_raf.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_raf.TabIndex = 32
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(440, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 13)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Raf:"
        '
        'txt_int_minumumseviye
        '
        Me.txt_int_minumumseviye.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_minumumseviye.ForeColor = System.Drawing.Color.Black
        Me.txt_int_minumumseviye.Location = New System.Drawing.Point(470, 83)
        Me.txt_int_minumumseviye.Name = "txt_int_minumumseviye"
        Me.txt_int_minumumseviye.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_minumumseviye.TabIndex = 30
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(377, 86)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 13)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Minumum Seviye:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(431, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Depo:"
        '
        'ddl_int_depo_id
        '
        Me.ddl_int_depo_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depo_id.ForeColor = System.Drawing.Color.Black
        Me.ddl_int_depo_id.FormattingEnabled = True
        Me.ddl_int_depo_id.Location = New System.Drawing.Point(470, 59)
        Me.ddl_int_depo_id.Name = "ddl_int_depo_id"
        Me.ddl_int_depo_id.Size = New System.Drawing.Size(130, 21)
        Me.ddl_int_depo_id.TabIndex = 27
        '
        'txt_nva_ozelkod
        '
        Me.txt_nva_ozelkod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_ozelkod.ForeColor = System.Drawing.Color.Black
        Me.txt_nva_ozelkod.Location = New System.Drawing.Point(164, 78)
        Me.txt_nva_ozelkod.Name = "txt_nva_ozelkod"
        Me.txt_nva_ozelkod.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_ozelkod.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(35, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(126, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "(Özel Kod)Kategori Kodu:"
        '
        'btnolustur
        '
        Me.btnolustur.Image = CType(resources.GetObject("btnolustur.Image"), System.Drawing.Image)
        Me.btnolustur.Location = New System.Drawing.Point(266, 10)
        Me.btnolustur.Name = "btnolustur"
        Me.btnolustur.Size = New System.Drawing.Size(23, 23)
        Me.btnolustur.TabIndex = 17
        Me.btnolustur.UseVisualStyleBackColor = True
        '
        'txt_nva_barkod
        '
        Me.txt_nva_barkod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_barkod.ForeColor = System.Drawing.Color.Black
        Me.txt_nva_barkod.Location = New System.Drawing.Point(164, 11)
        Me.txt_nva_barkod.Name = "txt_nva_barkod"
        Me.txt_nva_barkod.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_barkod.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(116, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Barkod:"
        '
        'ddl_int_birim_id
        '
        Me.ddl_int_birim_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_birim_id.ForeColor = System.Drawing.Color.Black
        Me.ddl_int_birim_id.FormattingEnabled = True
        Me.ddl_int_birim_id.Location = New System.Drawing.Point(164, 150)
        Me.ddl_int_birim_id.Name = "ddl_int_birim_id"
        Me.ddl_int_birim_id.Size = New System.Drawing.Size(130, 21)
        Me.ddl_int_birim_id.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(127, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Birimi:"
        '
        'ddl_int_stokgrubu_id
        '
        Me.ddl_int_stokgrubu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_stokgrubu_id.ForeColor = System.Drawing.Color.Black
        Me.ddl_int_stokgrubu_id.FormattingEnabled = True
        Me.ddl_int_stokgrubu_id.Location = New System.Drawing.Point(164, 33)
        Me.ddl_int_stokgrubu_id.Name = "ddl_int_stokgrubu_id"
        Me.ddl_int_stokgrubu_id.Size = New System.Drawing.Size(100, 21)
        Me.ddl_int_stokgrubu_id.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(96, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Stok Grubu:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(438, 154)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Kdv:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(362, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Malzeme Satış Fiyatı:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(369, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Malzeme Alış Fiyatı:"
        '
        'txt_nva_stokadi
        '
        Me.txt_nva_stokadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokadi.ForeColor = System.Drawing.Color.Black
        Me.txt_nva_stokadi.Location = New System.Drawing.Point(164, 128)
        Me.txt_nva_stokadi.Name = "txt_nva_stokadi"
        Me.txt_nva_stokadi.Size = New System.Drawing.Size(193, 20)
        Me.txt_nva_stokadi.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(111, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Stok Adı:"
        '
        'txt_nva_stokkodu
        '
        Me.txt_nva_stokkodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokkodu.ForeColor = System.Drawing.Color.Black
        Me.txt_nva_stokkodu.Location = New System.Drawing.Point(165, 104)
        Me.txt_nva_stokkodu.Name = "txt_nva_stokkodu"
        Me.txt_nva_stokkodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokkodu.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 107)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "(Stok Kodu)Özellik Kodu:"
        '
        'dgv_tbl_malzeme
        '
        Me.dgv_tbl_malzeme.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_malzeme.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_malzeme.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_malzeme.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_malzeme.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stok_id, Me.stokgrubu, Me.stokaltgrubu_id, Me.stokaltgrubu, Me.barkod, Me.ozelkod, Me.stokkodu, Me.stokadi, Me.birim, Me.alisfiyati, Me.satisfiyati, Me.depoadi, Me.raf, Me.goz, Me.minumumseviye, Me.kdv, Me.stokgrubu_id, Me.birim_id, Me.depo_id})
        Me.dgv_tbl_malzeme.Location = New System.Drawing.Point(3, 253)
        Me.dgv_tbl_malzeme.Name = "dgv_tbl_malzeme"
        Me.dgv_tbl_malzeme.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_malzeme.Size = New System.Drawing.Size(983, 194)
        Me.dgv_tbl_malzeme.TabIndex = 11
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.btnguncelle)
        Me.grbislem.Controls.Add(Me.Label24)
        Me.grbislem.Controls.Add(Me.txtara)
        Me.grbislem.Controls.Add(Me.btnara)
        Me.grbislem.Controls.Add(Me.btnsil)
        Me.grbislem.Controls.Add(Me.btnyeni)
        Me.grbislem.Controls.Add(Me.btnkaydet)
        Me.grbislem.Location = New System.Drawing.Point(3, 200)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(983, 47)
        Me.grbislem.TabIndex = 12
        Me.grbislem.TabStop = False
        '
        'btnguncelle
        '
        Me.btnguncelle.Image = CType(resources.GetObject("btnguncelle.Image"), System.Drawing.Image)
        Me.btnguncelle.Location = New System.Drawing.Point(78, 12)
        Me.btnguncelle.Name = "btnguncelle"
        Me.btnguncelle.Size = New System.Drawing.Size(30, 30)
        Me.btnguncelle.TabIndex = 37
        Me.btnguncelle.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(335, 23)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(212, 13)
        Me.Label24.TabIndex = 127
        Me.Label24.Text = "Stok Adı/Stok Kodu/Ozel Kod/Stok Grubu:"
        '
        'txtara
        '
        Me.txtara.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtara.Location = New System.Drawing.Point(550, 19)
        Me.txtara.Name = "txtara"
        Me.txtara.Size = New System.Drawing.Size(242, 20)
        Me.txtara.TabIndex = 126
        '
        'btnara
        '
        Me.btnara.Image = CType(resources.GetObject("btnara.Image"), System.Drawing.Image)
        Me.btnara.Location = New System.Drawing.Point(150, 12)
        Me.btnara.Name = "btnara"
        Me.btnara.Size = New System.Drawing.Size(30, 30)
        Me.btnara.TabIndex = 39
        Me.btnara.UseVisualStyleBackColor = True
        '
        'btnsil
        '
        Me.btnsil.Image = CType(resources.GetObject("btnsil.Image"), System.Drawing.Image)
        Me.btnsil.Location = New System.Drawing.Point(114, 11)
        Me.btnsil.Name = "btnsil"
        Me.btnsil.Size = New System.Drawing.Size(30, 30)
        Me.btnsil.TabIndex = 37
        Me.btnsil.UseVisualStyleBackColor = True
        '
        'btnyeni
        '
        Me.btnyeni.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.btnyeni.Location = New System.Drawing.Point(7, 12)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(30, 30)
        Me.btnyeni.TabIndex = 35
        Me.btnyeni.UseVisualStyleBackColor = True
        '
        'btnkaydet
        '
        Me.btnkaydet.Image = CType(resources.GetObject("btnkaydet.Image"), System.Drawing.Image)
        Me.btnkaydet.Location = New System.Drawing.Point(42, 12)
        Me.btnkaydet.Name = "btnkaydet"
        Me.btnkaydet.Size = New System.Drawing.Size(30, 30)
        Me.btnkaydet.TabIndex = 36
        Me.btnkaydet.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 456)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(63, 13)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "Malzeme_id"
        Me.Label13.Visible = False
        '
        'txt_stok_id
        '
        Me.txt_stok_id.AcceptsReturn = True
        Me.txt_stok_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_stok_id.Location = New System.Drawing.Point(70, 453)
        Me.txt_stok_id.Multiline = True
        Me.txt_stok_id.Name = "txt_stok_id"
        Me.txt_stok_id.ReadOnly = True
        Me.txt_stok_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_stok_id.TabIndex = 39
        Me.txt_stok_id.Text = "-1"
        Me.txt_stok_id.Visible = False
        '
        'btntasarla
        '
        Me.btntasarla.Image = CType(resources.GetObject("btntasarla.Image"), System.Drawing.Image)
        Me.btntasarla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntasarla.Location = New System.Drawing.Point(244, 454)
        Me.btntasarla.Name = "btntasarla"
        Me.btntasarla.Size = New System.Drawing.Size(54, 55)
        Me.btntasarla.TabIndex = 166
        Me.btntasarla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntasarla.UseVisualStyleBackColor = True
        '
        'btnrapor
        '
        Me.btnrapor.AutoSize = True
        Me.btnrapor.Image = CType(resources.GetObject("btnrapor.Image"), System.Drawing.Image)
        Me.btnrapor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrapor.Location = New System.Drawing.Point(189, 453)
        Me.btnrapor.Name = "btnrapor"
        Me.btnrapor.Size = New System.Drawing.Size(56, 56)
        Me.btnrapor.TabIndex = 165
        Me.btnrapor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnrapor.UseVisualStyleBackColor = True
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(315, 475)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 167
        '
        'txt_nva_ozellikler
        '
        Me.txt_nva_ozellikler.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_ozellikler.Location = New System.Drawing.Point(660, 13)
        Me.txt_nva_ozellikler.Multiline = True
        Me.txt_nva_ozellikler.Name = "txt_nva_ozellikler"
        Me.txt_nva_ozellikler.Size = New System.Drawing.Size(312, 90)
        Me.txt_nva_ozellikler.TabIndex = 156
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(605, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 157
        Me.Label15.Text = "Özellikler:"
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(267, 54)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(23, 23)
        Me.Button3.TabIndex = 160
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ddl_int_stokaltgrubu_id
        '
        Me.ddl_int_stokaltgrubu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_stokaltgrubu_id.ForeColor = System.Drawing.Color.Black
        Me.ddl_int_stokaltgrubu_id.FormattingEnabled = True
        Me.ddl_int_stokaltgrubu_id.Location = New System.Drawing.Point(164, 55)
        Me.ddl_int_stokaltgrubu_id.Name = "ddl_int_stokaltgrubu_id"
        Me.ddl_int_stokaltgrubu_id.Size = New System.Drawing.Size(100, 21)
        Me.ddl_int_stokaltgrubu_id.TabIndex = 159
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(81, 59)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 13)
        Me.Label16.TabIndex = 158
        Me.Label16.Text = "Stok Alt Grubu:"
        '
        'stok_id
        '
        Me.stok_id.DataPropertyName = "stok_id"
        Me.stok_id.HeaderText = "stok_id"
        Me.stok_id.Name = "stok_id"
        Me.stok_id.Visible = False
        '
        'stokgrubu
        '
        Me.stokgrubu.DataPropertyName = "stokgrubu"
        Me.stokgrubu.HeaderText = "Stok Grubu"
        Me.stokgrubu.Name = "stokgrubu"
        '
        'stokaltgrubu_id
        '
        Me.stokaltgrubu_id.DataPropertyName = "stokaltgrubu_id"
        Me.stokaltgrubu_id.HeaderText = "stokaltgrubu_id"
        Me.stokaltgrubu_id.Name = "stokaltgrubu_id"
        Me.stokaltgrubu_id.Visible = False
        '
        'stokaltgrubu
        '
        Me.stokaltgrubu.DataPropertyName = "stokaltgrubu"
        Me.stokaltgrubu.HeaderText = "Stok Alt Grubu"
        Me.stokaltgrubu.Name = "stokaltgrubu"
        '
        'barkod
        '
        Me.barkod.DataPropertyName = "barkod"
        Me.barkod.HeaderText = "Barkod"
        Me.barkod.MinimumWidth = 20
        Me.barkod.Name = "barkod"
        '
        'ozelkod
        '
        Me.ozelkod.DataPropertyName = "ozelkod"
        Me.ozelkod.HeaderText = "Özelkod"
        Me.ozelkod.Name = "ozelkod"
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
        Me.stokadi.HeaderText = "Stok Adı"
        Me.stokadi.Name = "stokadi"
        '
        'birim
        '
        Me.birim.DataPropertyName = "birim"
        Me.birim.HeaderText = "Birim"
        Me.birim.Name = "birim"
        '
        'alisfiyati
        '
        Me.alisfiyati.DataPropertyName = "alisfiyati"
        Me.alisfiyati.HeaderText = "Alış Fiyatı"
        Me.alisfiyati.MinimumWidth = 8
        Me.alisfiyati.Name = "alisfiyati"
        '
        'satisfiyati
        '
        Me.satisfiyati.DataPropertyName = "satisfiyati"
        Me.satisfiyati.HeaderText = "Satış Fiyatı"
        Me.satisfiyati.Name = "satisfiyati"
        '
        'depoadi
        '
        Me.depoadi.DataPropertyName = "depoadi"
        Me.depoadi.HeaderText = "Depo"
        Me.depoadi.Name = "depoadi"
        Me.depoadi.Visible = False
        '
        'raf
        '
        Me.raf.DataPropertyName = "raf"
        Me.raf.HeaderText = "raf"
        Me.raf.Name = "raf"
        Me.raf.Visible = False
        '
        'goz
        '
        Me.goz.DataPropertyName = "goz"
        Me.goz.HeaderText = "goz"
        Me.goz.Name = "goz"
        Me.goz.Visible = False
        '
        'minumumseviye
        '
        Me.minumumseviye.DataPropertyName = "minumumseviye"
        Me.minumumseviye.HeaderText = "minumumseviye"
        Me.minumumseviye.Name = "minumumseviye"
        Me.minumumseviye.Visible = False
        '
        'kdv
        '
        Me.kdv.DataPropertyName = "kdv"
        Me.kdv.HeaderText = "Kdv"
        Me.kdv.Name = "kdv"
        Me.kdv.Visible = False
        '
        'stokgrubu_id
        '
        Me.stokgrubu_id.DataPropertyName = "stokgrubu_id"
        Me.stokgrubu_id.HeaderText = "stokgrubu_id"
        Me.stokgrubu_id.Name = "stokgrubu_id"
        Me.stokgrubu_id.Visible = False
        '
        'birim_id
        '
        Me.birim_id.DataPropertyName = "birim_id"
        Me.birim_id.HeaderText = "birim_id"
        Me.birim_id.Name = "birim_id"
        Me.birim_id.Visible = False
        '
        'depo_id
        '
        Me.depo_id.DataPropertyName = "depo_id"
        Me.depo_id.HeaderText = "depo_id"
        Me.depo_id.Name = "depo_id"
        Me.depo_id.Visible = False
        '
        'StockItemForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(998, 511)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.btntasarla)
        Me.Controls.Add(Me.btnrapor)
        Me.Controls.Add(Me.txt_stok_id)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.dgv_tbl_malzeme)
        Me.Controls.Add(Me.pnl_tbl_stok)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "StockItemForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stok Tanımı"
        Me.pnl_tbl_stok.ResumeLayout(False)
        Me.pnl_tbl_stok.PerformLayout()
        CType(Me.dgv_tbl_malzeme, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_tbl_stok As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_nva_stokkodu As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ddl_int_stokgrubu_id As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txt_nva_stokadi As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ddl_int_birim_id As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents btnolustur As Button
    Friend WithEvents txt_nva_barkod As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents dgv_tbl_malzeme As DataGridView
    Friend WithEvents grbislem As GroupBox
    Friend WithEvents btnara As Button
    Friend WithEvents btnsil As Button
    Friend WithEvents btnyeni As Button
    Friend WithEvents btnkaydet As Button
    Friend WithEvents Label24 As Label
    Friend WithEvents txtara As TextBox
    Friend WithEvents txt_nva_ozelkod As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txt_int_minumumseviye As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents ddl_int_depo_id As ComboBox
    Friend WithEvents txt_nva_goz As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txt_nva_raf As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txt_stok_id As TextBox
    Friend WithEvents btnguncelle As Button
    Friend WithEvents btntasarla As Button
    Friend WithEvents btnrapor As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents btncarikartac As Button
    Friend WithEvents lbluyari As Label
    Friend WithEvents txt_int_kdv As TextBox
    Friend WithEvents txt_mny_satisfiyati As TextBox
    Friend WithEvents txt_mny_alisfiyati As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents ddl_int_stokaltgrubu_id As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents txt_nva_ozellikler As TextBox
    Friend WithEvents stok_id As DataGridViewTextBoxColumn
    Friend WithEvents stokgrubu As DataGridViewTextBoxColumn
    Friend WithEvents stokaltgrubu_id As DataGridViewTextBoxColumn
    Friend WithEvents stokaltgrubu As DataGridViewTextBoxColumn
    Friend WithEvents barkod As DataGridViewTextBoxColumn
    Friend WithEvents ozelkod As DataGridViewTextBoxColumn
    Friend WithEvents stokkodu As DataGridViewTextBoxColumn
    Friend WithEvents stokadi As DataGridViewTextBoxColumn
    Friend WithEvents birim As DataGridViewTextBoxColumn
    Friend WithEvents alisfiyati As DataGridViewTextBoxColumn
    Friend WithEvents satisfiyati As DataGridViewTextBoxColumn
    Friend WithEvents depoadi As DataGridViewTextBoxColumn
    Friend WithEvents raf As DataGridViewTextBoxColumn
    Friend WithEvents goz As DataGridViewTextBoxColumn
    Friend WithEvents minumumseviye As DataGridViewTextBoxColumn
    Friend WithEvents kdv As DataGridViewTextBoxColumn
    Friend WithEvents stokgrubu_id As DataGridViewTextBoxColumn
    Friend WithEvents birim_id As DataGridViewTextBoxColumn
    Friend WithEvents depo_id As DataGridViewTextBoxColumn
End Class
