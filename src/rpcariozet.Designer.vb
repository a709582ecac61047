<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rpcariozet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rpcariozet))
        Me.btntasarla = New System.Windows.Forms.Button()
        Me.btnrapor = New System.Windows.Forms.Button()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.msk_dat_sontarih = New System.Windows.Forms.MaskedTextBox()
        Me.btnsontarihsec = New System.Windows.Forms.Button()
        Me.btnilktarihsec = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pnl_tbl_malzemehareketdetay = New System.Windows.Forms.Panel()
        Me.msk_dat_ilktarih = New System.Windows.Forms.MaskedTextBox()
        Me.btnara = New System.Windows.Forms.Button()
        Me.lbldtyid = New System.Windows.Forms.Label()
        Me.dgv_view_stokhareket = New System.Windows.Forms.DataGridView()
        Me.cari_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.carikodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.borc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.alacak = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bankadantahsilat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bankayaodeme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tahsilat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.odeme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bakiye = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl_tbl_malzemehareketdetay.SuspendLayout()
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btntasarla
        '
        Me.btntasarla.Image = CType(resources.GetObject("btntasarla.Image"), System.Drawing.Image)
        Me.btntasarla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntasarla.Location = New System.Drawing.Point(261, 48)
        Me.btntasarla.Name = "btntasarla"
        Me.btntasarla.Size = New System.Drawing.Size(54, 56)
        Me.btntasarla.TabIndex = 162
        Me.btntasarla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btntasarla.UseVisualStyleBackColor = True
        '
        'btnrapor
        '
        Me.btnrapor.AutoSize = True
        Me.btnrapor.Image = CType(resources.GetObject("btnrapor.Image"), System.Drawing.Image)
        Me.btnrapor.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrapor.Location = New System.Drawing.Point(206, 48)
        Me.btnrapor.Name = "btnrapor"
        Me.btnrapor.Size = New System.Drawing.Size(56, 56)
        Me.btnrapor.TabIndex = 161
        Me.btnrapor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnrapor.UseVisualStyleBackColor = True
        '
        'btnyeni
        '
        Me.btnyeni.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.btnyeni.Location = New System.Drawing.Point(97, 48)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(57, 56)
        Me.btnyeni.TabIndex = 147
        Me.btnyeni.UseVisualStyleBackColor = True
        '
        'msk_dat_sontarih
        '
        Me.msk_dat_sontarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_sontarih.Location = New System.Drawing.Point(197, 15)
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
        Me.btnsontarihsec.Location = New System.Drawing.Point(268, 13)
        Me.btnsontarihsec.Name = "btnsontarihsec"
        Me.btnsontarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnsontarihsec.TabIndex = 138
        Me.btnsontarihsec.UseVisualStyleBackColor = True
        '
        'btnilktarihsec
        '
        Me.btnilktarihsec.BackgroundImage = CType(resources.GetObject("btnilktarihsec.BackgroundImage"), System.Drawing.Image)
        Me.btnilktarihsec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnilktarihsec.Image = CType(resources.GetObject("btnilktarihsec.Image"), System.Drawing.Image)
        Me.btnilktarihsec.Location = New System.Drawing.Point(166, 12)
        Me.btnilktarihsec.Name = "btnilktarihsec"
        Me.btnilktarihsec.Size = New System.Drawing.Size(28, 25)
        Me.btnilktarihsec.TabIndex = 135
        Me.btnilktarihsec.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(22, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 134
        Me.Label14.Text = "İlk/Son Tarih:"
        '
        'pnl_tbl_malzemehareketdetay
        '
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btntasarla)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnrapor)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnyeni)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.msk_dat_sontarih)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnsontarihsec)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.msk_dat_ilktarih)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnilktarihsec)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.Label14)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.btnara)
        Me.pnl_tbl_malzemehareketdetay.Controls.Add(Me.lbldtyid)
        Me.pnl_tbl_malzemehareketdetay.Location = New System.Drawing.Point(6, 6)
        Me.pnl_tbl_malzemehareketdetay.Name = "pnl_tbl_malzemehareketdetay"
        Me.pnl_tbl_malzemehareketdetay.Size = New System.Drawing.Size(1251, 112)
        Me.pnl_tbl_malzemehareketdetay.TabIndex = 169
        '
        'msk_dat_ilktarih
        '
        Me.msk_dat_ilktarih.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.msk_dat_ilktarih.Location = New System.Drawing.Point(96, 14)
        Me.msk_dat_ilktarih.Mask = "00/00/0000"
        Me.msk_dat_ilktarih.Name = "msk_dat_ilktarih"
        Me.msk_dat_ilktarih.Size = New System.Drawing.Size(69, 20)
        Me.msk_dat_ilktarih.TabIndex = 133
        Me.msk_dat_ilktarih.ValidatingType = GetType(Date)
        '
        'btnara
        '
        Me.btnara.Image = CType(resources.GetObject("btnara.Image"), System.Drawing.Image)
        Me.btnara.Location = New System.Drawing.Point(153, 48)
        Me.btnara.Name = "btnara"
        Me.btnara.Size = New System.Drawing.Size(55, 56)
        Me.btnara.TabIndex = 132
        Me.btnara.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'dgv_view_stokhareket
        '
        Me.dgv_view_stokhareket.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_view_stokhareket.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_view_stokhareket.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_view_stokhareket.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_view_stokhareket.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cari_id, Me.carikodu, Me.cariadi, Me.borc, Me.alacak, Me.bankadantahsilat, Me.bankayaodeme, Me.tahsilat, Me.odeme, Me.bakiye})
        Me.dgv_view_stokhareket.Location = New System.Drawing.Point(6, 124)
        Me.dgv_view_stokhareket.Name = "dgv_view_stokhareket"
        Me.dgv_view_stokhareket.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_view_stokhareket.Size = New System.Drawing.Size(1251, 409)
        Me.dgv_view_stokhareket.TabIndex = 170
        '
        'cari_id
        '
        Me.cari_id.DataPropertyName = "cari_id"
        Me.cari_id.HeaderText = "cari_id"
        Me.cari_id.Name = "cari_id"
        Me.cari_id.Visible = False
        '
        'carikodu
        '
        Me.carikodu.DataPropertyName = "carikodu"
        Me.carikodu.HeaderText = "Cari Kodu"
        Me.carikodu.Name = "carikodu"
        '
        'cariadi
        '
        Me.cariadi.DataPropertyName = "cariadi"
        Me.cariadi.HeaderText = "Cari"
        Me.cariadi.Name = "cariadi"
        '
        'borc
        '
        Me.borc.DataPropertyName = "borc"
        Me.borc.HeaderText = "Borç"
        Me.borc.Name = "borc"
        '
        'alacak
        '
        Me.alacak.DataPropertyName = "alacak"
        Me.alacak.HeaderText = "Alacak"
        Me.alacak.Name = "alacak"
        '
        'bankadantahsilat
        '
        Me.bankadantahsilat.DataPropertyName = "bankadantahsilat"
        Me.bankadantahsilat.HeaderText = "BankadanTahsilat"
        Me.bankadantahsilat.Name = "bankadantahsilat"
        '
        'bankayaodeme
        '
        Me.bankayaodeme.DataPropertyName = "bankayaodeme"
        Me.bankayaodeme.HeaderText = "BankayaÖdeme"
        Me.bankayaodeme.Name = "bankayaodeme"
        '
        'tahsilat
        '
        Me.tahsilat.DataPropertyName = "tahsilat"
        Me.tahsilat.HeaderText = "Tahsilat"
        Me.tahsilat.Name = "tahsilat"
        '
        'odeme
        '
        Me.odeme.DataPropertyName = "odeme"
        Me.odeme.HeaderText = "Ödeme"
        Me.odeme.Name = "odeme"
        '
        'bakiye
        '
        Me.bakiye.DataPropertyName = "bakiye"
        Me.bakiye.HeaderText = "Bakiye"
        Me.bakiye.Name = "bakiye"
        '
        'rpcariozet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1269, 535)
        Me.Controls.Add(Me.pnl_tbl_malzemehareketdetay)
        Me.Controls.Add(Me.dgv_view_stokhareket)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "rpcariozet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cari Özet Raporu"
        Me.pnl_tbl_malzemehareketdetay.ResumeLayout(False)
        Me.pnl_tbl_malzemehareketdetay.PerformLayout()
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btntasarla As Button
    Friend WithEvents btnrapor As Button
    Friend WithEvents btnyeni As Button
    Friend WithEvents msk_dat_sontarih As MaskedTextBox
    Friend WithEvents btnsontarihsec As Button
    Friend WithEvents btnilktarihsec As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents pnl_tbl_malzemehareketdetay As Panel
    Friend WithEvents msk_dat_ilktarih As MaskedTextBox
    Friend WithEvents btnara As Button
    Friend WithEvents lbldtyid As Label
    Friend WithEvents dgv_view_stokhareket As DataGridView
    Friend WithEvents cari_id As DataGridViewTextBoxColumn
    Friend WithEvents carikodu As DataGridViewTextBoxColumn
    Friend WithEvents cariadi As DataGridViewTextBoxColumn
    Friend WithEvents borc As DataGridViewTextBoxColumn
    Friend WithEvents alacak As DataGridViewTextBoxColumn
    Friend WithEvents bankadantahsilat As DataGridViewTextBoxColumn
    Friend WithEvents bankayaodeme As DataGridViewTextBoxColumn
    Friend WithEvents tahsilat As DataGridViewTextBoxColumn
    Friend WithEvents odeme As DataGridViewTextBoxColumn
    Friend WithEvents bakiye As DataGridViewTextBoxColumn
End Class
