<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rpstokdurum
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rpstokdurum))
        Me.ddl_int_depo_id = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.msk_dat_sontarih = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.msk_dat_ilktarih = New System.Windows.Forms.MaskedTextBox()
        Me.StartDateButton = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dgv_view_stokhareket = New System.Windows.Forms.DataGridView()
        Me.stokgrubu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stok_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birim_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokgrubu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giris = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cikis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kalan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.btnara = New System.Windows.Forms.Button()
        Me.txt_nva_stokadi = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ddl_int_depo_id
        '
        Me.ddl_int_depo_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depo_id.FormattingEnabled = True
        Me.ddl_int_depo_id.Location = New System.Drawing.Point(85, 87)
        Me.ddl_int_depo_id.Name = "ddl_int_depo_id"
        Me.ddl_int_depo_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depo_id.TabIndex = 151
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(45, 92)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 150
        Me.Label17.Text = "Depo:"
        '
        'msk_dat_sontarih
        '
        Me.msk_dat_sontarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_sontarih.Location = New System.Drawing.Point(189, 13)
        Me.msk_dat_sontarih.Mask = "00/00/0000"
        Me.msk_dat_sontarih.Name = "msk_dat_sontarih"
        Me.msk_dat_sontarih.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_sontarih.TabIndex = 148
        Me.msk_dat_sontarih.ValidatingType = GetType(Date)
        '
        'btnsontarihsec
        '
        Me.btnsontarihsec.BackgroundImage = CType(resources.GetObject("btnsontarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnsontarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnsontarihsec.Image = CType(resources.GetObject("btnsontarihsec.Image"), System.Drawing.Image)
        Me.btnsontarihsec.Location = New System.Drawing.Point(260, 12)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 149
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'msk_dat_ilktarih
        '
        Me.msk_dat_ilktarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_ilktarih.Location = New System.Drawing.Point(85, 12)
        Me.msk_dat_ilktarih.Mask = "00/00/0000"
        Me.msk_dat_ilktarih.Name = "msk_dat_ilktarih"
        Me.msk_dat_ilktarih.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_ilktarih.TabIndex = 145
        Me.msk_dat_ilktarih.ValidatingType = GetType(Date)
        '
        'StartDateButton
        '
        Me.StartDateButton.BackgroundImage = CType(resources.GetObject("btnilktarihsec.BackgroundImage"), System.Drawing.Image)
        Me.StartDateButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StartDateButton.Image = CType(resources.GetObject("btnilktarihsec.Image"), System.Drawing.Image)
        Me.StartDateButton.Location = New System.Drawing.Point(155, 10)
        Me.StartDateButton.Name = "StartDateButton"
        Me.StartDateButton.Size = New System.Drawing.Size(28, 25)
        Me.StartDateButton.TabIndex = 147
        Me.StartDateButton.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 146
        Me.Label14.Text = "İlk/Son Tarih:"
        '
        'dgv_view_stokhareket
        '
        Me.dgv_view_stokhareket.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_view_stokhareket.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_view_stokhareket.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_view_stokhareket.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_view_stokhareket.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stokgrubu_id, Me.stok_id, Me.birim_id, Me.stokgrubu, Me.stokkodu, Me.stokadi, Me.birim, Me.giris, Me.cikis, Me.kalan})
        Me.dgv_view_stokhareket.Location = New System.Drawing.Point(7, 201)
        Me.dgv_view_stokhareket.Name = "dgv_view_stokhareket"
        Me.dgv_view_stokhareket.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_view_stokhareket.Size = New System.Drawing.Size(799, 267)
        Me.dgv_view_stokhareket.TabIndex = 166
        '
        'stokgrubu_id
        '
        Me.stokgrubu_id.DataPropertyName = "stokgrubu_id"
        Me.stokgrubu_id.HeaderText = "stokgrubu_id"
        Me.stokgrubu_id.Name = "stokgrubu_id"
        Me.stokgrubu_id.Visible = False
        '
        'stok_id
        '
        Me.stok_id.DataPropertyName = "stok_id"
        Me.stok_id.HeaderText = "stok_id"
        Me.stok_id.Name = "stok_id"
        Me.stok_id.Visible = False
        '
        'birim_id
        '
        Me.birim_id.DataPropertyName = "birim_id"
        Me.birim_id.HeaderText = "birim_id"
        Me.birim_id.Name = "birim_id"
        Me.birim_id.Visible = False
        '
        'stokgrubu
        '
        Me.stokgrubu.DataPropertyName = "stokgrubu"
        Me.stokgrubu.HeaderText = "Stok Grubu"
        Me.stokgrubu.Name = "stokgrubu"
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
        'birim
        '
        Me.birim.DataPropertyName = "birim"
        Me.birim.HeaderText = "Birim"
        Me.birim.Name = "birim"
        '
        'giris
        '
        Me.giris.DataPropertyName = "giris"
        Me.giris.HeaderText = "Giren"
        Me.giris.Name = "giris"
        '
        'cikis
        '
        Me.cikis.DataPropertyName = "cikis"
        Me.cikis.HeaderText = "Çıkan"
        Me.cikis.Name = "cikis"
        '
        'kalan
        '
        Me.kalan.DataPropertyName = "Kalan"
        Me.kalan.HeaderText = "Kalan"
        Me.kalan.Name = "kalan"
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(378, -113)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(10, 46)
        Me.Button2.TabIndex = 167
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(204, 139)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(54, 56)
        Me.Button1.TabIndex = 171
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.AutoSize = True
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(149, 139)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(56, 56)
        Me.Button3.TabIndex = 170
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'NewButton
        '
        Me.NewButton.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.NewButton.Location = New System.Drawing.Point(40, 139)
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(57, 56)
        Me.NewButton.TabIndex = 169
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'btnara
        '
        Me.btnara.Image = CType(resources.GetObject("btnara.Image"), System.Drawing.Image)
        Me.btnara.Location = New System.Drawing.Point(96, 139)
        Me.btnara.Name = "btnara"
        Me.btnara.Size = New System.Drawing.Size(55, 56)
        Me.btnara.TabIndex = 168
        Me.btnara.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnara.UseVisualStyleBackColor = True
        '
        'txt_nva_stokadi
        '
        Me.txt_nva_stokadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokadi.Location = New System.Drawing.Point(83, 52)
        Me.txt_nva_stokadi.Name = "txt_nva_stokadi"
        Me.txt_nva_stokadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokadi.TabIndex = 193
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 192
        Me.Label3.Text = "Stok Adı:"
        '
        'rpstokdurum
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(812, 476)
        Me.Controls.Add(Me.txt_nva_stokadi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.NewButton)
        Me.Controls.Add(Me.btnara)
        Me.Controls.Add(Me.dgv_view_stokhareket)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ddl_int_depo_id)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.msk_dat_sontarih)
        Me.Controls.Add(Me.btnsontarihsec)
        Me.Controls.Add(Me.msk_dat_ilktarih)
        Me.Controls.Add(Me.StartDateButton)
        Me.Controls.Add(Me.Label14)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "rpstokdurum"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stok Durum Raporu"
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ddl_int_depo_id As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents msk_dat_sontarih As MaskedTextBox
    Friend WithEvents btnsontarihsec As Button
    Friend WithEvents msk_dat_ilktarih As MaskedTextBox
    Friend WithEvents StartDateButton As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents dgv_view_stokhareket As DataGridView
    Friend WithEvents Button2 As Button
    Friend WithEvents stokgrubu_id As DataGridViewTextBoxColumn
    Friend WithEvents stok_id As DataGridViewTextBoxColumn
    Friend WithEvents birim_id As DataGridViewTextBoxColumn
    Friend WithEvents stokgrubu As DataGridViewTextBoxColumn
    Friend WithEvents stokkodu As DataGridViewTextBoxColumn
    Friend WithEvents stokadi As DataGridViewTextBoxColumn
    Friend WithEvents birim As DataGridViewTextBoxColumn
    Friend WithEvents giris As DataGridViewTextBoxColumn
    Friend WithEvents cikis As DataGridViewTextBoxColumn
    Friend WithEvents kalan As DataGridViewTextBoxColumn
    Friend WithEvents Button1 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents NewButton As Button
    Friend WithEvents btnara As Button
    Friend WithEvents txt_nva_stokadi As TextBox
    Friend WithEvents Label3 As Label
End Class
