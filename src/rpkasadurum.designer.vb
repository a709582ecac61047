<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rpkasadurum
    Inherits System.Windows.Forms.Form

    'Form, bileşen listesini temizlemek için dispose kullanıyor.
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

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gerekli
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rpkasadurum))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.btnara = New System.Windows.Forms.Button()
        Me.dgv_view_stokhareket = New System.Windows.Forms.DataGridView()
        Me.CashboxNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bakiye = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.msk_dat_sontarih = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.msk_dat_ilktarih = New System.Windows.Forms.MaskedTextBox()
        Me.StartDatePickButton = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(254, 38)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(54, 56)
        Me.Button1.TabIndex = 183
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.AutoSize = True
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(199, 38)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(56, 56)
        Me.Button3.TabIndex = 182
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'NewButton
        '
        Me.NewButton.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.NewButton.Location = New System.Drawing.Point(90, 38)
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(57, 56)
        Me.NewButton.TabIndex = 181
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'btnara
        '
        Me.btnara.Image = CType(resources.GetObject("btnara.Image"), System.Drawing.Image)
        Me.btnara.Location = New System.Drawing.Point(146, 38)
        Me.btnara.Name = "btnara"
        Me.btnara.Size = New System.Drawing.Size(55, 56)
        Me.btnara.TabIndex = 180
        Me.btnara.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnara.UseVisualStyleBackColor = True
        '
        'dgv_view_stokhareket
        '
        ' AllCells autosizing throws while columns are added under Mono; the columns keep their designed widths.
        Me.dgv_view_stokhareket.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.None
        Me.dgv_view_stokhareket.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedHeaders
        Me.dgv_view_stokhareket.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_view_stokhareket.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_view_stokhareket.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CashboxNameColumn, Me.bakiye})
        Me.dgv_view_stokhareket.Location = New System.Drawing.Point(12, 100)
        Me.dgv_view_stokhareket.Name = "dgv_view_stokhareket"
        Me.dgv_view_stokhareket.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_view_stokhareket.Size = New System.Drawing.Size(426, 267)
        Me.dgv_view_stokhareket.TabIndex = 179
        '
        'CashboxNameColumn
        '
        Me.CashboxNameColumn.DataPropertyName = "kasaadi"
        Me.CashboxNameColumn.HeaderText = "Kasa"
        Me.CashboxNameColumn.Name = "CashboxNameColumn"
        Me.CashboxNameColumn.Width = 56
        '
        'bakiye
        '
        Me.bakiye.DataPropertyName = "bakiye"
        Me.bakiye.HeaderText = "Bakiye"
        Me.bakiye.Name = "bakiye"
        Me.bakiye.Width = 64
        '
        'msk_dat_sontarih
        '
        Me.msk_dat_sontarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_sontarih.Location = New System.Drawing.Point(199, 4)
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
        Me.btnsontarihsec.Location = New System.Drawing.Point(270, 3)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 176
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'msk_dat_ilktarih
        '
        Me.msk_dat_ilktarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_ilktarih.Location = New System.Drawing.Point(95, 3)
        Me.msk_dat_ilktarih.Mask = "00/00/0000"
        Me.msk_dat_ilktarih.Name = "msk_dat_ilktarih"
        Me.msk_dat_ilktarih.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_ilktarih.TabIndex = 172
        Me.msk_dat_ilktarih.ValidatingType = GetType(Date)
        '
        'StartDatePickButton
        '
        Me.StartDatePickButton.BackgroundImage = CType(resources.GetObject("btnilktarihsec.BackgroundImage"), System.Drawing.Image)
        Me.StartDatePickButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StartDatePickButton.Image = CType(resources.GetObject("btnilktarihsec.Image"), System.Drawing.Image)
        Me.StartDatePickButton.Location = New System.Drawing.Point(165, 1)
        Me.StartDatePickButton.Name = "StartDatePickButton"
        Me.StartDatePickButton.Size = New System.Drawing.Size(28, 25)
        Me.StartDatePickButton.TabIndex = 174
        Me.StartDatePickButton.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 173
        Me.Label14.Text = "İlk/Son Tarih:"
        '
        'rpkasadurum
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(447, 371)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.NewButton)
        Me.Controls.Add(Me.btnara)
        Me.Controls.Add(Me.dgv_view_stokhareket)
        Me.Controls.Add(Me.msk_dat_sontarih)
        Me.Controls.Add(Me.btnsontarihsec)
        Me.Controls.Add(Me.msk_dat_ilktarih)
        Me.Controls.Add(Me.StartDatePickButton)
        Me.Controls.Add(Me.Label14)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "rpkasadurum"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kasa Durum Raporu"
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents NewButton As System.Windows.Forms.Button
    Friend WithEvents btnara As System.Windows.Forms.Button
    Friend WithEvents dgv_view_stokhareket As System.Windows.Forms.DataGridView
    Friend WithEvents msk_dat_sontarih As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnsontarihsec As System.Windows.Forms.Button
    Friend WithEvents msk_dat_ilktarih As System.Windows.Forms.MaskedTextBox
    Friend WithEvents StartDatePickButton As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CashboxNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bakiye As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
