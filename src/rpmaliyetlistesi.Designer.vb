<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rpmaliyetlistesi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rpmaliyetlistesi))
        Me.dgv_view_stokhareket = New System.Windows.Forms.DataGridView()
        Me.stokgrubu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stok_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokgrubu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giris = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cikis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kalan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.alisfiyati = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.satisfiyati = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.alis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.satis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.maliyet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ortsatis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.toplamkar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ddl_int_stokgrubu_id = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.msk_dat_sontarih = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.msk_dat_ilktarih = New System.Windows.Forms.MaskedTextBox()
        Me.btnilktarihsec = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_int_stok_id = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txt_nva_stokadi = New System.Windows.Forms.TextBox()
        Me.btnmalzemekartiac = New System.Windows.Forms.Button()
        Me.txt_nva_stokkodu = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.btnara = New System.Windows.Forms.Button()
        Me.lbluyari = New System.Windows.Forms.Label()
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv_view_stokhareket
        '
        Me.dgv_view_stokhareket.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_view_stokhareket.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_view_stokhareket.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_view_stokhareket.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_view_stokhareket.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stokgrubu_id, Me.stok_id, Me.stokgrubu, Me.stokkodu, Me.stokadi, Me.giris, Me.cikis, Me.kalan, Me.alisfiyati, Me.satisfiyati, Me.alis, Me.satis, Me.kar, Me.maliyet, Me.ortsatis, Me.toplamkar})
        Me.dgv_view_stokhareket.Location = New System.Drawing.Point(0, 157)
        Me.dgv_view_stokhareket.Name = "dgv_view_stokhareket"
        Me.dgv_view_stokhareket.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_view_stokhareket.Size = New System.Drawing.Size(1397, 324)
        Me.dgv_view_stokhareket.TabIndex = 179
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
        'alisfiyati
        '
        Me.alisfiyati.DataPropertyName = "alisfiyati"
        Me.alisfiyati.HeaderText = "Alış Fiyatı"
        Me.alisfiyati.Name = "alisfiyati"
        '
        'satisfiyati
        '
        Me.satisfiyati.DataPropertyName = "satisfiyati"
        Me.satisfiyati.HeaderText = "Satış Fiyatı"
        Me.satisfiyati.Name = "satisfiyati"
        '
        'alis
        '
        Me.alis.DataPropertyName = "toplamalistutari"
        Me.alis.HeaderText = "Toplam Alış"
        Me.alis.Name = "alis"
        '
        'satis
        '
        Me.satis.DataPropertyName = "toplamsatistutari"
        Me.satis.HeaderText = "Toplam Satış"
        Me.satis.Name = "satis"
        '
        'kar
        '
        Me.kar.DataPropertyName = "birimkar"
        Me.kar.HeaderText = "Birim Kar"
        Me.kar.Name = "kar"
        '
        'maliyet
        '
        Me.maliyet.DataPropertyName = "maliyet"
        Me.maliyet.HeaderText = "Maliyet"
        Me.maliyet.Name = "maliyet"
        '
        'ortsatis
        '
        Me.ortsatis.DataPropertyName = "OrtalamaSatis"
        Me.ortsatis.HeaderText = "Ort. Satış"
        Me.ortsatis.Name = "ortsatis"
        '
        'toplamkar
        '
        Me.toplamkar.DataPropertyName = "toplamkar"
        Me.toplamkar.HeaderText = "Toplam Kar"
        Me.toplamkar.Name = "toplamkar"
        '
        'ddl_int_stokgrubu_id
        '
        Me.ddl_int_stokgrubu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_stokgrubu_id.FormattingEnabled = True
        Me.ddl_int_stokgrubu_id.Location = New System.Drawing.Point(95, 79)
        Me.ddl_int_stokgrubu_id.Name = "ddl_int_stokgrubu_id"
        Me.ddl_int_stokgrubu_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_stokgrubu_id.TabIndex = 178
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(27, 83)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 13)
        Me.Label17.TabIndex = 177
        Me.Label17.Text = "Stok Grubu:"
        '
        'msk_dat_sontarih
        '
        Me.msk_dat_sontarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_sontarih.Location = New System.Drawing.Point(199, 57)
        Me.msk_dat_sontarih.Mask = "00/00/0000"
        Me.msk_dat_sontarih.Name = "msk_dat_sontarih"
        Me.msk_dat_sontarih.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_sontarih.TabIndex = 175
        Me.msk_dat_sontarih.ValidatingType = GetType(Date)
        '
        'btnsontarihsec
        '
        Me.btnsontarihsec.BackgroundImage = CType(resources.GetObject("btnsontarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnsontarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnsontarihsec.Image = CType(resources.GetObject("btnsontarihsec.Image"), System.Drawing.Image)
        Me.btnsontarihsec.Location = New System.Drawing.Point(270, 56)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 176
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'msk_dat_ilktarih
        '
        Me.msk_dat_ilktarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_ilktarih.Location = New System.Drawing.Point(95, 56)
        Me.msk_dat_ilktarih.Mask = "00/00/0000"
        Me.msk_dat_ilktarih.Name = "msk_dat_ilktarih"
        Me.msk_dat_ilktarih.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_ilktarih.TabIndex = 172
        Me.msk_dat_ilktarih.ValidatingType = GetType(Date)
        '
        'btnilktarihsec
        '
        Me.btnilktarihsec.BackgroundImage = CType(resources.GetObject("btnilktarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnilktarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnilktarihsec.Image = CType(resources.GetObject("btnilktarihsec.Image"), System.Drawing.Image)
        Me.btnilktarihsec.Location = New System.Drawing.Point(165, 54)
        Me.btnilktarihsec.Name = "btnilktarihsec"
        Me.btnilktarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnilktarihsec.TabIndex = 174
        Me.btnilktarihsec.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 173
        Me.Label14.Text = "İlk/Son Tarih:"
        '
        'txt_int_stok_id
        '
        Me.txt_int_stok_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_stok_id.Location = New System.Drawing.Point(95, 6)
        Me.txt_int_stok_id.Name = "txt_int_stok_id"
        Me.txt_int_stok_id.ReadOnly = True
        Me.txt_int_stok_id.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_stok_id.TabIndex = 189
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(44, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(49, 13)
        Me.Label26.TabIndex = 188
        Me.Label26.Text = "Stok No:"
        '
        'txt_nva_stokadi
        '
        Me.txt_nva_stokadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokadi.Location = New System.Drawing.Point(231, 32)
        Me.txt_nva_stokadi.Name = "txt_nva_stokadi"
        Me.txt_nva_stokadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokadi.TabIndex = 187
        '
        'btnmalzemekartiac
        '
        Me.btnmalzemekartiac.Image = CType(resources.GetObject("btnmalzemekartiac.Image"), System.Drawing.Image)
        Me.btnmalzemekartiac.Location = New System.Drawing.Point(195, 30)
        Me.btnmalzemekartiac.Name = "btnmalzemekartiac"
        Me.btnmalzemekartiac.Size = New System.Drawing.Size(30, 25)
        Me.btnmalzemekartiac.TabIndex = 186
        Me.btnmalzemekartiac.UseVisualStyleBackColor = True
        '
        'txt_nva_stokkodu
        '
        Me.txt_nva_stokkodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokkodu.Location = New System.Drawing.Point(95, 32)
        Me.txt_nva_stokkodu.Name = "txt_nva_stokkodu"
        Me.txt_nva_stokkodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokkodu.TabIndex = 185
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 184
        Me.Label3.Text = "Stok Kodu/Adı:"
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(258, 100)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(54, 56)
        Me.Button2.TabIndex = 193
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(203, 100)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(56, 56)
        Me.Button1.TabIndex = 192
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnyeni
        '
        Me.btnyeni.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.btnyeni.Location = New System.Drawing.Point(94, 100)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(57, 56)
        Me.btnyeni.TabIndex = 191
        Me.btnyeni.UseVisualStyleBackColor = True
        '
        'btnara
        '
        Me.btnara.Image = CType(resources.GetObject("btnara.Image"), System.Drawing.Image)
        Me.btnara.Location = New System.Drawing.Point(150, 100)
        Me.btnara.Name = "btnara"
        Me.btnara.Size = New System.Drawing.Size(55, 56)
        Me.btnara.TabIndex = 190
        Me.btnara.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnara.UseVisualStyleBackColor = True
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(576, 131)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 194
        '
        'rpmaliyetlistesi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1401, 482)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnyeni)
        Me.Controls.Add(Me.btnara)
        Me.Controls.Add(Me.txt_int_stok_id)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txt_nva_stokadi)
        Me.Controls.Add(Me.btnmalzemekartiac)
        Me.Controls.Add(Me.txt_nva_stokkodu)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgv_view_stokhareket)
        Me.Controls.Add(Me.ddl_int_stokgrubu_id)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.msk_dat_sontarih)
        Me.Controls.Add(Me.btnsontarihsec)
        Me.Controls.Add(Me.msk_dat_ilktarih)
        Me.Controls.Add(Me.btnilktarihsec)
        Me.Controls.Add(Me.Label14)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "rpmaliyetlistesi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stok Maliyet Raporu"
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv_view_stokhareket As DataGridView
    Friend WithEvents ddl_int_stokgrubu_id As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents msk_dat_sontarih As MaskedTextBox
    Friend WithEvents btnsontarihsec As Button
    Friend WithEvents msk_dat_ilktarih As MaskedTextBox
    Friend WithEvents btnilktarihsec As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents txt_int_stok_id As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents txt_nva_stokadi As TextBox
    Friend WithEvents btnmalzemekartiac As Button
    Friend WithEvents txt_nva_stokkodu As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents btnyeni As Button
    Friend WithEvents btnara As Button
    Friend WithEvents stokgrubu_id As DataGridViewTextBoxColumn
    Friend WithEvents stok_id As DataGridViewTextBoxColumn
    Friend WithEvents stokgrubu As DataGridViewTextBoxColumn
    Friend WithEvents stokkodu As DataGridViewTextBoxColumn
    Friend WithEvents stokadi As DataGridViewTextBoxColumn
    Friend WithEvents giris As DataGridViewTextBoxColumn
    Friend WithEvents cikis As DataGridViewTextBoxColumn
    Friend WithEvents kalan As DataGridViewTextBoxColumn
    Friend WithEvents alisfiyati As DataGridViewTextBoxColumn
    Friend WithEvents satisfiyati As DataGridViewTextBoxColumn
    Friend WithEvents alis As DataGridViewTextBoxColumn
    Friend WithEvents satis As DataGridViewTextBoxColumn
    Friend WithEvents kar As DataGridViewTextBoxColumn
    Friend WithEvents maliyet As DataGridViewTextBoxColumn
    Friend WithEvents ortsatis As DataGridViewTextBoxColumn
    Friend WithEvents toplamkar As DataGridViewTextBoxColumn
    Friend WithEvents lbluyari As Label
End Class
