<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtblcari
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtblcari))
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.btnguncelle = New System.Windows.Forms.Button()
        Me.btnara = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.btnkaydet = New System.Windows.Forms.Button()
        Me.pnl_tbl_carikart = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ddl_int_il_id = New System.Windows.Forms.ComboBox()
        Me.txt_nva_tcno = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_nva_ozelkod = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_nva_vergino = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_nva_vergidairesi = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_nva_yetkiliadisoyadi = New System.Windows.Forms.TextBox()
        Me.txt_nva_adres = New System.Windows.Forms.TextBox()
        Me.txt_nva_email = New System.Windows.Forms.TextBox()
        Me.txt_nva_fax = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_nva_telefon = New System.Windows.Forms.TextBox()
        Me.txt_nva_cariadi = New System.Windows.Forms.TextBox()
        Me.txt_nva_carikodu = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgv_tbl_carikart = New System.Windows.Forms.DataGridView()
        Me.cari_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.carikodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.yetkiliadisoyadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tcno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vergidairesi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vergino = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.telefon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ozelkod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.il_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.il = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.adres = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txt_int_cari_id = New System.Windows.Forms.Label()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.grbislem.SuspendLayout()
        Me.pnl_tbl_carikart.SuspendLayout()
        CType(Me.dgv_tbl_carikart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.btnguncelle)
        Me.grbislem.Controls.Add(Me.btnara)
        Me.grbislem.Controls.Add(Me.Label24)
        Me.grbislem.Controls.Add(Me.txtara)
        Me.grbislem.Controls.Add(Me.btnsil)
        Me.grbislem.Controls.Add(Me.btnyeni)
        Me.grbislem.Controls.Add(Me.btnkaydet)
        Me.grbislem.Location = New System.Drawing.Point(12, 200)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(683, 47)
        Me.grbislem.TabIndex = 6
        Me.grbislem.TabStop = False
        '
        'btnguncelle
        '
        Me.btnguncelle.Image = CType(resources.GetObject("btnguncelle.Image"), System.Drawing.Image)
        Me.btnguncelle.Location = New System.Drawing.Point(78, 11)
        Me.btnguncelle.Name = "btnguncelle"
        Me.btnguncelle.Size = New System.Drawing.Size(30, 30)
        Me.btnguncelle.TabIndex = 130
        Me.btnguncelle.UseVisualStyleBackColor = True
        '
        'btnara
        '
        Me.btnara.Image = CType(resources.GetObject("btnara.Image"), System.Drawing.Image)
        Me.btnara.Location = New System.Drawing.Point(151, 12)
        Me.btnara.Name = "btnara"
        Me.btnara.Size = New System.Drawing.Size(30, 30)
        Me.btnara.TabIndex = 39
        Me.btnara.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label24.Location = New System.Drawing.Point(414, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 13)
        Me.Label24.TabIndex = 129
        Me.Label24.Text = "Arama Degeri:"
        '
        'txtara
        '
        Me.txtara.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtara.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtara.Location = New System.Drawing.Point(417, 16)
        Me.txtara.Name = "txtara"
        Me.txtara.Size = New System.Drawing.Size(260, 20)
        Me.txtara.TabIndex = 128
        '
        'btnsil
        '
        Me.btnsil.Image = CType(resources.GetObject("btnsil.Image"), System.Drawing.Image)
        Me.btnsil.Location = New System.Drawing.Point(115, 12)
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
        'pnl_tbl_carikart
        '
        Me.pnl_tbl_carikart.BackColor = System.Drawing.Color.AliceBlue
        Me.pnl_tbl_carikart.Controls.Add(Me.Label17)
        Me.pnl_tbl_carikart.Controls.Add(Me.ddl_int_il_id)
        Me.pnl_tbl_carikart.Controls.Add(Me.txt_nva_tcno)
        Me.pnl_tbl_carikart.Controls.Add(Me.Label2)
        Me.pnl_tbl_carikart.Controls.Add(Me.txt_nva_ozelkod)
        Me.pnl_tbl_carikart.Controls.Add(Me.Label14)
        Me.pnl_tbl_carikart.Controls.Add(Me.txt_nva_vergino)
        Me.pnl_tbl_carikart.Controls.Add(Me.Label11)
        Me.pnl_tbl_carikart.Controls.Add(Me.Label12)
        Me.pnl_tbl_carikart.Controls.Add(Me.txt_nva_vergidairesi)
        Me.pnl_tbl_carikart.Controls.Add(Me.Label8)
        Me.pnl_tbl_carikart.Controls.Add(Me.txt_nva_yetkiliadisoyadi)
        Me.pnl_tbl_carikart.Controls.Add(Me.txt_nva_adres)
        Me.pnl_tbl_carikart.Controls.Add(Me.txt_nva_email)
        Me.pnl_tbl_carikart.Controls.Add(Me.txt_nva_fax)
        Me.pnl_tbl_carikart.Controls.Add(Me.Label7)
        Me.pnl_tbl_carikart.Controls.Add(Me.Label6)
        Me.pnl_tbl_carikart.Controls.Add(Me.Label4)
        Me.pnl_tbl_carikart.Controls.Add(Me.Label3)
        Me.pnl_tbl_carikart.Controls.Add(Me.Label5)
        Me.pnl_tbl_carikart.Controls.Add(Me.txt_nva_telefon)
        Me.pnl_tbl_carikart.Controls.Add(Me.txt_nva_cariadi)
        Me.pnl_tbl_carikart.Controls.Add(Me.txt_nva_carikodu)
        Me.pnl_tbl_carikart.Controls.Add(Me.Label1)
        Me.pnl_tbl_carikart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.pnl_tbl_carikart.Location = New System.Drawing.Point(12, 5)
        Me.pnl_tbl_carikart.Name = "pnl_tbl_carikart"
        Me.pnl_tbl_carikart.Size = New System.Drawing.Size(932, 189)
        Me.pnl_tbl_carikart.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(391, 11)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 13)
        Me.Label17.TabIndex = 166
        Me.Label17.Text = "İl:"
        '
        'ddl_int_il_id
        '
        Me.ddl_int_il_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_il_id.FormattingEnabled = True
        Me.ddl_int_il_id.Location = New System.Drawing.Point(410, 7)
        Me.ddl_int_il_id.Name = "ddl_int_il_id"
        Me.ddl_int_il_id.Size = New System.Drawing.Size(100, 21)
        Me.ddl_int_il_id.TabIndex = 165
        '
        'txt_nva_tcno
        '
        Me.txt_nva_tcno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_tcno.Location = New System.Drawing.Point(95, 79)
        Me.txt_nva_tcno.Name = "txt_nva_tcno"
        Me.txt_nva_tcno.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_tcno.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(53, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Tc No:"
        '
        'txt_nva_ozelkod
        '
        Me.txt_nva_ozelkod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_ozelkod.Location = New System.Drawing.Point(252, 51)
        Me.txt_nva_ozelkod.Name = "txt_nva_ozelkod"
        Me.txt_nva_ozelkod.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_ozelkod.TabIndex = 28
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(197, 55)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Özel Kod:"
        '
        'txt_nva_vergino
        '
        Me.txt_nva_vergino.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_vergino.Location = New System.Drawing.Point(252, 6)
        Me.txt_nva_vergino.Name = "txt_nva_vergino"
        Me.txt_nva_vergino.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_vergino.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(198, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Vergi No:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(22, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Vergi Dairesi:"
        '
        'txt_nva_vergidairesi
        '
        Me.txt_nva_vergidairesi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_vergidairesi.Location = New System.Drawing.Point(95, 100)
        Me.txt_nva_vergidairesi.Name = "txt_nva_vergidairesi"
        Me.txt_nva_vergidairesi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_vergidairesi.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(1, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Yetkili Adı Soyadı:"
        '
        'txt_nva_yetkiliadisoyadi
        '
        Me.txt_nva_yetkiliadisoyadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_yetkiliadisoyadi.Location = New System.Drawing.Point(95, 57)
        Me.txt_nva_yetkiliadisoyadi.Name = "txt_nva_yetkiliadisoyadi"
        Me.txt_nva_yetkiliadisoyadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_yetkiliadisoyadi.TabIndex = 5
        '
        'txt_nva_adres
        '
        Me.txt_nva_adres.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_adres.Location = New System.Drawing.Point(410, 32)
        Me.txt_nva_adres.Multiline = True
        Me.txt_nva_adres.Name = "txt_nva_adres"
        Me.txt_nva_adres.Size = New System.Drawing.Size(233, 57)
        Me.txt_nva_adres.TabIndex = 10
        '
        'txt_nva_email
        '
        Me.txt_nva_email.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_email.Location = New System.Drawing.Point(252, 96)
        Me.txt_nva_email.Name = "txt_nva_email"
        Me.txt_nva_email.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_email.TabIndex = 9
        '
        'txt_nva_fax
        '
        Me.txt_nva_fax.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_fax.Location = New System.Drawing.Point(252, 73)
        Me.txt_nva_fax.Name = "txt_nva_fax"
        Me.txt_nva_fax.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_fax.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(368, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Adres:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(214, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Email:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(220, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Fax:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(201, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Telefon:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(46, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Cari Adı:"
        '
        'txt_nva_telefon
        '
        Me.txt_nva_telefon.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_telefon.Location = New System.Drawing.Point(252, 29)
        Me.txt_nva_telefon.Name = "txt_nva_telefon"
        Me.txt_nva_telefon.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_telefon.TabIndex = 7
        '
        'txt_nva_cariadi
        '
        Me.txt_nva_cariadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_cariadi.Location = New System.Drawing.Point(95, 31)
        Me.txt_nva_cariadi.Name = "txt_nva_cariadi"
        Me.txt_nva_cariadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_cariadi.TabIndex = 3
        '
        'txt_nva_carikodu
        '
        Me.txt_nva_carikodu.AcceptsReturn = True
        Me.txt_nva_carikodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_carikodu.Location = New System.Drawing.Point(95, 5)
        Me.txt_nva_carikodu.Multiline = True
        Me.txt_nva_carikodu.Name = "txt_nva_carikodu"
        Me.txt_nva_carikodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_carikodu.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(36, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cari Kodu:"
        '
        'dgv_tbl_carikart
        '
        Me.dgv_tbl_carikart.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_carikart.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_carikart.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_carikart.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_carikart.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cari_id, Me.carikodu, Me.cariadi, Me.yetkiliadisoyadi, Me.Tcno, Me.vergidairesi, Me.vergino, Me.telefon, Me.ozelkod, Me.fax, Me.email, Me.il_id, Me.il, Me.adres})
        Me.dgv_tbl_carikart.GridColor = System.Drawing.SystemColors.Info
        Me.dgv_tbl_carikart.Location = New System.Drawing.Point(11, 253)
        Me.dgv_tbl_carikart.Name = "dgv_tbl_carikart"
        Me.dgv_tbl_carikart.Size = New System.Drawing.Size(933, 144)
        Me.dgv_tbl_carikart.TabIndex = 10
        '
        'cari_id
        '
        Me.cari_id.DataPropertyName = "cari_id"
        Me.cari_id.HeaderText = "cariid"
        Me.cari_id.Name = "cari_id"
        Me.cari_id.Visible = False
        '
        'carikodu
        '
        Me.carikodu.DataPropertyName = "carikodu"
        Me.carikodu.HeaderText = "Cari Kodu"
        Me.carikodu.Name = "carikodu"
        Me.carikodu.Visible = False
        '
        'cariadi
        '
        Me.cariadi.DataPropertyName = "cariadi"
        Me.cariadi.HeaderText = "Cari Adı"
        Me.cariadi.Name = "cariadi"
        '
        'yetkiliadisoyadi
        '
        Me.yetkiliadisoyadi.DataPropertyName = "yetkiliadisoyadi"
        Me.yetkiliadisoyadi.HeaderText = "Yetkili"
        Me.yetkiliadisoyadi.Name = "yetkiliadisoyadi"
        '
        'Tcno
        '
        Me.Tcno.DataPropertyName = "Tcno"
        Me.Tcno.HeaderText = "Tcno"
        Me.Tcno.Name = "Tcno"
        '
        'vergidairesi
        '
        Me.vergidairesi.DataPropertyName = "vergidairesi"
        Me.vergidairesi.HeaderText = "vergidairesi"
        Me.vergidairesi.Name = "vergidairesi"
        Me.vergidairesi.Visible = False
        '
        'vergino
        '
        Me.vergino.DataPropertyName = "vergino"
        Me.vergino.HeaderText = "vergino"
        Me.vergino.Name = "vergino"
        Me.vergino.Visible = False
        '
        'telefon
        '
        Me.telefon.DataPropertyName = "telefon"
        Me.telefon.HeaderText = "Telefon"
        Me.telefon.Name = "telefon"
        '
        'ozelkod
        '
        Me.ozelkod.DataPropertyName = "ozelkod"
        Me.ozelkod.HeaderText = "ozelkod"
        Me.ozelkod.Name = "ozelkod"
        Me.ozelkod.Visible = False
        '
        'fax
        '
        Me.fax.DataPropertyName = "fax"
        Me.fax.HeaderText = "Fax"
        Me.fax.Name = "fax"
        Me.fax.Visible = False
        '
        'email
        '
        Me.email.DataPropertyName = "email"
        Me.email.HeaderText = "Email"
        Me.email.Name = "email"
        '
        'il_id
        '
        Me.il_id.DataPropertyName = "il_id"
        Me.il_id.HeaderText = "il_id"
        Me.il_id.Name = "il_id"
        Me.il_id.Visible = False
        '
        'il
        '
        Me.il.DataPropertyName = "il"
        Me.il.HeaderText = "İl"
        Me.il.Name = "il"
        Me.il.Visible = False
        '
        'adres
        '
        Me.adres.DataPropertyName = "adres"
        Me.adres.HeaderText = "Adres"
        Me.adres.Name = "adres"
        '
        'txt_int_cari_id
        '
        Me.txt_int_cari_id.AutoSize = True
        Me.txt_int_cari_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txt_int_cari_id.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt_int_cari_id.Location = New System.Drawing.Point(13, 417)
        Me.txt_int_cari_id.Name = "txt_int_cari_id"
        Me.txt_int_cari_id.Size = New System.Drawing.Size(32, 13)
        Me.txt_int_cari_id.TabIndex = 29
        Me.txt_int_cari_id.Text = "cariid"
        Me.txt_int_cari_id.Visible = False
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(104, 417)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 32
        '
        'frmtblcari
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(956, 445)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.txt_int_cari_id)
        Me.Controls.Add(Me.pnl_tbl_carikart)
        Me.Controls.Add(Me.dgv_tbl_carikart)
        Me.Controls.Add(Me.grbislem)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmtblcari"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cari Kayıt"
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        Me.pnl_tbl_carikart.ResumeLayout(False)
        Me.pnl_tbl_carikart.PerformLayout()
        CType(Me.dgv_tbl_carikart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grbislem As GroupBox
    Friend WithEvents btnara As Button
    Friend WithEvents btnsil As Button
    Friend WithEvents btnkaydet As Button
    Friend WithEvents btnyeni As Button
    Friend WithEvents pnl_tbl_carikart As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_nva_telefon As TextBox
    Friend WithEvents txt_nva_cariadi As TextBox
    Friend WithEvents txt_nva_carikodu As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_nva_yetkiliadisoyadi As TextBox
    Friend WithEvents txt_nva_adres As TextBox
    Friend WithEvents txt_nva_email As TextBox
    Friend WithEvents txt_nva_fax As TextBox
    Friend WithEvents dgv_tbl_carikart As DataGridView
    Friend WithEvents txt_nva_vergino As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txt_nva_vergidairesi As TextBox
    Friend WithEvents txt_int_cari_id As Label
    Friend WithEvents txt_nva_ozelkod As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents txtara As TextBox
    Friend WithEvents lbluyari As Label
    Friend WithEvents btnguncelle As Button
    Friend WithEvents txt_nva_tcno As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents ddl_int_il_id As ComboBox
    Friend WithEvents cari_id As DataGridViewTextBoxColumn
    Friend WithEvents carikodu As DataGridViewTextBoxColumn
    Friend WithEvents cariadi As DataGridViewTextBoxColumn
    Friend WithEvents yetkiliadisoyadi As DataGridViewTextBoxColumn
    Friend WithEvents Tcno As DataGridViewTextBoxColumn
    Friend WithEvents vergidairesi As DataGridViewTextBoxColumn
    Friend WithEvents vergino As DataGridViewTextBoxColumn
    Friend WithEvents telefon As DataGridViewTextBoxColumn
    Friend WithEvents ozelkod As DataGridViewTextBoxColumn
    Friend WithEvents fax As DataGridViewTextBoxColumn
    Friend WithEvents email As DataGridViewTextBoxColumn
    Friend WithEvents il_id As DataGridViewTextBoxColumn
    Friend WithEvents il As DataGridViewTextBoxColumn
    Friend WithEvents adres As DataGridViewTextBoxColumn
End Class
