<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsbtstokgrubu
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.btnara = New System.Windows.Forms.Button()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.btnkaydet = New System.Windows.Forms.Button()
        Me.btnduzelt = New System.Windows.Forms.Button()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.dgv_sbt_stokgrubu = New System.Windows.Forms.DataGridView()
        Me.stokgrubu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokgrubkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokgrubu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl_sbt_stokgrubu = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_nva_stokgrubkodu = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_nva_stokgrubu = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_nva_aciklama = New System.Windows.Forms.TextBox()
        CType(Me.dgv_sbt_stokgrubu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_sbt_stokgrubu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_sbt_stokgrubu
        '
        Me.pnl_sbt_stokgrubu.Controls.Add(Me.Label5)
        Me.pnl_sbt_stokgrubu.Controls.Add(Me.txt_nva_stokgrubkodu)
        Me.pnl_sbt_stokgrubu.Controls.Add(Me.Label1)
        Me.pnl_sbt_stokgrubu.Controls.Add(Me.txt_nva_stokgrubu)
        Me.pnl_sbt_stokgrubu.Controls.Add(Me.Label2)
        Me.pnl_sbt_stokgrubu.Controls.Add(Me.txt_nva_aciklama)
        Me.pnl_sbt_stokgrubu.Location = New System.Drawing.Point(12, 12)
        Me.pnl_sbt_stokgrubu.Name = "pnl_sbt_stokgrubu"
        Me.pnl_sbt_stokgrubu.Size = New System.Drawing.Size(210, 150)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Grup Kodu:"
        Me.txt_nva_stokgrubkodu.Location = New System.Drawing.Point(80, 6)
        Me.txt_nva_stokgrubkodu.Name = "txt_nva_stokgrubkodu"
        Me.txt_nva_stokgrubkodu.Size = New System.Drawing.Size(120, 20)
        Me.txt_nva_stokgrubkodu.TabIndex = 0
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Stok Grubu:"
        Me.txt_nva_stokgrubu.Location = New System.Drawing.Point(80, 32)
        Me.txt_nva_stokgrubu.Name = "txt_nva_stokgrubu"
        Me.txt_nva_stokgrubu.Size = New System.Drawing.Size(120, 20)
        Me.txt_nva_stokgrubu.TabIndex = 1
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Açıklama:"
        Me.txt_nva_aciklama.Location = New System.Drawing.Point(80, 58)
        Me.txt_nva_aciklama.Multiline = True
        Me.txt_nva_aciklama.Name = "txt_nva_aciklama"
        Me.txt_nva_aciklama.Size = New System.Drawing.Size(120, 80)
        Me.txt_nva_aciklama.TabIndex = 2
        '
        'buttons
        '
        Me.btnyeni.Location = New System.Drawing.Point(12, 170)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(100, 23)
        Me.btnyeni.Text = "&Yeni"
        Me.btnkaydet.Location = New System.Drawing.Point(122, 170)
        Me.btnkaydet.Name = "btnkaydet"
        Me.btnkaydet.Size = New System.Drawing.Size(100, 23)
        Me.btnkaydet.Text = "&Kaydet"
        Me.btnduzelt.Location = New System.Drawing.Point(12, 199)
        Me.btnduzelt.Name = "btnduzelt"
        Me.btnduzelt.Size = New System.Drawing.Size(100, 23)
        Me.btnduzelt.Text = "&Düzelt"
        Me.btnsil.Location = New System.Drawing.Point(122, 199)
        Me.btnsil.Name = "btnsil"
        Me.btnsil.Size = New System.Drawing.Size(100, 23)
        Me.btnsil.Text = "&Sil"
        '
        'search
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(232, 15)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Arama Degeri:"
        Me.txtara.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.txtara.Location = New System.Drawing.Point(309, 12)
        Me.txtara.Name = "txtara"
        Me.txtara.Size = New System.Drawing.Size(152, 20)
        Me.btnara.Location = New System.Drawing.Point(467, 10)
        Me.btnara.Name = "btnara"
        Me.btnara.Size = New System.Drawing.Size(75, 23)
        Me.btnara.Text = "&Ara"
        '
        'dgv_sbt_stokgrubu
        '
        Me.dgv_sbt_stokgrubu.AllowUserToAddRows = False
        Me.dgv_sbt_stokgrubu.ReadOnly = True
        Me.dgv_sbt_stokgrubu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_sbt_stokgrubu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stokgrubu_id, Me.stokgrubkodu, Me.stokgrubu, Me.aciklama})
        Me.dgv_sbt_stokgrubu.Location = New System.Drawing.Point(235, 40)
        Me.dgv_sbt_stokgrubu.Name = "dgv_sbt_stokgrubu"
        Me.dgv_sbt_stokgrubu.Size = New System.Drawing.Size(420, 260)
        Me.stokgrubu_id.DataPropertyName = "stokgrubu_id"
        Me.stokgrubu_id.Name = "stokgrubu_id"
        Me.stokgrubu_id.Visible = False
        Me.stokgrubkodu.DataPropertyName = "stokgrubkodu"
        Me.stokgrubkodu.HeaderText = "Grup Kodu"
        Me.stokgrubkodu.Name = "stokgrubkodu"
        Me.stokgrubu.DataPropertyName = "stokgrubu"
        Me.stokgrubu.HeaderText = "Stok Grubu"
        Me.stokgrubu.Name = "stokgrubu"
        Me.aciklama.DataPropertyName = "aciklama"
        Me.aciklama.HeaderText = "Açıklama"
        Me.aciklama.Name = "aciklama"
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(14, 312)
        Me.lbluyari.Name = "lbluyari"
        '
        'frmsbtstokgrubu
        '
        Me.ClientSize = New System.Drawing.Size(667, 335)
        Me.Controls.Add(Me.pnl_sbt_stokgrubu)
        Me.Controls.Add(Me.btnyeni)
        Me.Controls.Add(Me.btnkaydet)
        Me.Controls.Add(Me.btnduzelt)
        Me.Controls.Add(Me.btnsil)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtara)
        Me.Controls.Add(Me.btnara)
        Me.Controls.Add(Me.dgv_sbt_stokgrubu)
        Me.Controls.Add(Me.lbluyari)
        Me.Name = "frmsbtstokgrubu"
        Me.Text = "Stok Grubu"
        CType(Me.dgv_sbt_stokgrubu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_sbt_stokgrubu.ResumeLayout(False)
        Me.pnl_sbt_stokgrubu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbluyari As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtara As System.Windows.Forms.TextBox
    Friend WithEvents btnara As System.Windows.Forms.Button
    Friend WithEvents btnyeni As System.Windows.Forms.Button
    Friend WithEvents btnkaydet As System.Windows.Forms.Button
    Friend WithEvents btnduzelt As System.Windows.Forms.Button
    Friend WithEvents btnsil As System.Windows.Forms.Button
    Friend WithEvents dgv_sbt_stokgrubu As System.Windows.Forms.DataGridView
    Friend WithEvents stokgrubu_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokgrubkodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokgrubu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aciklama As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnl_sbt_stokgrubu As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_stokgrubkodu As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_stokgrubu As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_aciklama As System.Windows.Forms.TextBox
End Class
