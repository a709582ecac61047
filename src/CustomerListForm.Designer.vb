<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlstcariliste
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlstcariliste))
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.dgv_tbl_malzemeliste = New System.Windows.Forms.DataGridView()
        Me.cari_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.carikodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cariadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.borc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.alacak = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bakiye = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.secim = New System.Windows.Forms.Label()
        Me.lbluyari = New System.Windows.Forms.Label()
        CType(Me.dgv_tbl_malzemeliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnyeni
        '
        Me.btnyeni.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.btnyeni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnyeni.Location = New System.Drawing.Point(5, 242)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(89, 30)
        Me.btnyeni.TabIndex = 136
        Me.btnyeni.Text = "Cari Ekle"
        Me.btnyeni.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(130, 13)
        Me.Label14.TabIndex = 135
        Me.Label14.Text = "Cari Kodu/Cari Adı Arama:"
        '
        'txtara
        '
        Me.txtara.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtara.Location = New System.Drawing.Point(140, 1)
        Me.txtara.Name = "txtara"
        Me.txtara.Size = New System.Drawing.Size(236, 20)
        Me.txtara.TabIndex = 134
        '
        'dgv_tbl_malzemeliste
        '
        Me.dgv_tbl_malzemeliste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_malzemeliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_malzemeliste.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_malzemeliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_malzemeliste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cari_id, Me.carikodu, Me.cariadi, Me.borc, Me.alacak, Me.bakiye})
        Me.dgv_tbl_malzemeliste.Location = New System.Drawing.Point(5, 26)
        Me.dgv_tbl_malzemeliste.Name = "dgv_tbl_malzemeliste"
        Me.dgv_tbl_malzemeliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_malzemeliste.Size = New System.Drawing.Size(1004, 210)
        Me.dgv_tbl_malzemeliste.TabIndex = 133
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
        Me.cariadi.HeaderText = "Cari Adı"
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
        'bakiye
        '
        Me.bakiye.DataPropertyName = "bakiye"
        Me.bakiye.HeaderText = "Bakiye"
        Me.bakiye.Name = "bakiye"
        '
        'secim
        '
        Me.secim.AutoSize = True
        Me.secim.Location = New System.Drawing.Point(256, 251)
        Me.secim.Name = "secim"
        Me.secim.Size = New System.Drawing.Size(0, 13)
        Me.secim.TabIndex = 139
        Me.secim.Visible = False
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(195, 251)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 140
        '
        'CustomerListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(1021, 278)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.secim)
        Me.Controls.Add(Me.btnyeni)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtara)
        Me.Controls.Add(Me.dgv_tbl_malzemeliste)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CustomerListForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cari Liste"
        CType(Me.dgv_tbl_malzemeliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnyeni As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtara As System.Windows.Forms.TextBox
    Friend WithEvents dgv_tbl_malzemeliste As System.Windows.Forms.DataGridView
    Friend WithEvents secim As System.Windows.Forms.Label
    Friend WithEvents cari_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents carikodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cariadi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents borc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents alacak As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bakiye As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbluyari As System.Windows.Forms.Label
End Class
