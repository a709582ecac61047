<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlstbankahesap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlstbankahesap))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.dgv_tbl_bankahesapliste = New System.Windows.Forms.DataGridView()
        Me.hesap_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.banka_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.banka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hesapsahibi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sube = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hesapno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.secim = New System.Windows.Forms.Label()
        Me.lbluyari = New System.Windows.Forms.Label()
        CType(Me.dgv_tbl_bankahesapliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnyeni
        '
        Me.btnyeni.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.btnyeni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnyeni.Location = New System.Drawing.Point(1, 241)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(134, 30)
        Me.btnyeni.TabIndex = 143
        Me.btnyeni.Text = "Banka Hesap Ekle"
        Me.btnyeni.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(146, 13)
        Me.Label14.TabIndex = 142
        Me.Label14.Text = "Hesap Adı/Banka Adı Arama:"
        '
        'txtara
        '
        Me.txtara.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtara.Location = New System.Drawing.Point(155, 3)
        Me.txtara.Name = "txtara"
        Me.txtara.Size = New System.Drawing.Size(220, 20)
        Me.txtara.TabIndex = 141
        '
        'dgv_tbl_bankahesapliste
        '
        Me.dgv_tbl_bankahesapliste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_bankahesapliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_bankahesapliste.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_tbl_bankahesapliste.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv_tbl_bankahesapliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_bankahesapliste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.hesap_id, Me.banka_id, Me.banka, Me.hesapsahibi, Me.sube, Me.hesapno, Me.iban})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_tbl_bankahesapliste.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgv_tbl_bankahesapliste.Location = New System.Drawing.Point(1, 25)
        Me.dgv_tbl_bankahesapliste.Name = "dgv_tbl_bankahesapliste"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_tbl_bankahesapliste.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv_tbl_bankahesapliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_bankahesapliste.Size = New System.Drawing.Size(952, 210)
        Me.dgv_tbl_bankahesapliste.TabIndex = 140
        '
        'hesap_id
        '
        Me.hesap_id.DataPropertyName = "hesap_id"
        Me.hesap_id.HeaderText = "hesap_id"
        Me.hesap_id.Name = "hesap_id"
        Me.hesap_id.Visible = False
        '
        'banka_id
        '
        Me.banka_id.DataPropertyName = "banka_id"
        Me.banka_id.HeaderText = "banka_id"
        Me.banka_id.Name = "banka_id"
        Me.banka_id.Visible = False
        '
        'banka
        '
        Me.banka.DataPropertyName = "banka"
        Me.banka.HeaderText = "Banka Adı"
        Me.banka.Name = "banka"
        '
        'hesapsahibi
        '
        Me.hesapsahibi.DataPropertyName = "hesapsahibi"
        Me.hesapsahibi.HeaderText = "Hesap Sahibi"
        Me.hesapsahibi.Name = "hesapsahibi"
        '
        'sube
        '
        Me.sube.DataPropertyName = "sube"
        Me.sube.HeaderText = "Şube"
        Me.sube.Name = "sube"
        '
        'hesapno
        '
        Me.hesapno.DataPropertyName = "hesapno"
        Me.hesapno.HeaderText = "Hesap No"
        Me.hesapno.Name = "hesapno"
        '
        'iban
        '
        Me.iban.DataPropertyName = "iban"
        Me.iban.HeaderText = "İban"
        Me.iban.Name = "iban"
        '
        'secim
        '
        Me.secim.AutoSize = True
        Me.secim.Location = New System.Drawing.Point(5, 321)
        Me.secim.Name = "secim"
        Me.secim.Size = New System.Drawing.Size(34, 13)
        Me.secim.TabIndex = 144
        Me.secim.Text = "secim"
        Me.secim.Visible = False
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(5, 289)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 154
        '
        'frmlstbankahesap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(955, 277)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.btnyeni)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtara)
        Me.Controls.Add(Me.dgv_tbl_bankahesapliste)
        Me.Controls.Add(Me.secim)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmlstbankahesap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Banka Hesap Liste"
        CType(Me.dgv_tbl_bankahesapliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnyeni As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents txtara As TextBox
    Friend WithEvents dgv_tbl_bankahesapliste As DataGridView
    Friend WithEvents secim As Label
    Friend WithEvents hesap_id As DataGridViewTextBoxColumn
    Friend WithEvents banka_id As DataGridViewTextBoxColumn
    Friend WithEvents banka As DataGridViewTextBoxColumn
    Friend WithEvents hesapsahibi As DataGridViewTextBoxColumn
    Friend WithEvents sube As DataGridViewTextBoxColumn
    Friend WithEvents hesapno As DataGridViewTextBoxColumn
    Friend WithEvents iban As DataGridViewTextBoxColumn
    Friend WithEvents lbluyari As Label
End Class
