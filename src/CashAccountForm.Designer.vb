<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsbtkasa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsbtkasa))
        Me.dgv_sbt_kasa = New System.Windows.Forms.DataGridView()
        Me.kasa_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl_sbt_kasa = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_nva_kasaadi = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_nva_kasakodu = New System.Windows.Forms.TextBox()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.btnara = New System.Windows.Forms.Button()
        Me.btnduzelt = New System.Windows.Forms.Button()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        CType(Me.dgv_sbt_kasa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_sbt_kasa.SuspendLayout()
        Me.grbislem.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv_sbt_kasa
        '
        Me.dgv_sbt_kasa.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_sbt_kasa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_sbt_kasa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.kasa_id, Me.CodeColumn, Me.NameColumn})
        Me.dgv_sbt_kasa.GridColor = System.Drawing.SystemColors.ActiveBorder
        Me.dgv_sbt_kasa.Location = New System.Drawing.Point(12, 143)
        Me.dgv_sbt_kasa.Name = "dgv_sbt_kasa"
        Me.dgv_sbt_kasa.Size = New System.Drawing.Size(421, 194)
        Me.dgv_sbt_kasa.TabIndex = 13
        '
        'kasa_id
        '
        Me.kasa_id.DataPropertyName = "kasa_id"
        Me.kasa_id.HeaderText = "kasaid"
        Me.kasa_id.Name = "kasa_id"
        Me.kasa_id.Visible = False
        '
        'CodeColumn
        '
        Me.CodeColumn.DataPropertyName = "kasakodu"
        Me.CodeColumn.HeaderText = "Kasa Kodu"
        Me.CodeColumn.Name = "kasakodu"
        '
        'NameColumn
        '
        Me.NameColumn.DataPropertyName = "kasaadi"
        Me.NameColumn.HeaderText = "Kasa Adı"
        Me.NameColumn.Name = "kasaadi"
        '
        'pnl_sbt_kasa
        '
        Me.pnl_sbt_kasa.BackColor = System.Drawing.Color.AliceBlue
        Me.pnl_sbt_kasa.Controls.Add(Me.Label6)
        Me.pnl_sbt_kasa.Controls.Add(Me.txt_nva_kasaadi)
        Me.pnl_sbt_kasa.Controls.Add(Me.Label3)
        Me.pnl_sbt_kasa.Controls.Add(Me.txt_nva_kasakodu)
        Me.pnl_sbt_kasa.Location = New System.Drawing.Point(12, 12)
        Me.pnl_sbt_kasa.Name = "pnl_sbt_kasa"
        Me.pnl_sbt_kasa.Size = New System.Drawing.Size(421, 72)
        Me.pnl_sbt_kasa.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 122
        Me.Label6.Text = "Kasa Adı:"
        '
        'txt_nva_kasaadi
        '
        Me.txt_nva_kasaadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_kasaadi.Location = New System.Drawing.Point(77, 27)
        Me.txt_nva_kasaadi.Name = "txt_nva_kasaadi"
        Me.txt_nva_kasaadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_kasaadi.TabIndex = 121
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "Kasa Kodu:"
        '
        'txt_nva_kasakodu
        '
        Me.txt_nva_kasakodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_kasakodu.Location = New System.Drawing.Point(76, 3)
        Me.txt_nva_kasakodu.Name = "txt_nva_kasakodu"
        Me.txt_nva_kasakodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_kasakodu.TabIndex = 56
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(16, 352)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 23
        '
        'grbislem
        '
        Me.grbislem.BackColor = System.Drawing.Color.AliceBlue
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.Label24)
        Me.grbislem.Controls.Add(Me.txtara)
        Me.grbislem.Controls.Add(Me.btnara)
        Me.grbislem.Controls.Add(Me.btnduzelt)
        Me.grbislem.Controls.Add(Me.btnsil)
        Me.grbislem.Controls.Add(Me.NewButton)
        Me.grbislem.Controls.Add(Me.SaveButton)
        Me.grbislem.Location = New System.Drawing.Point(12, 90)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(421, 47)
        Me.grbislem.TabIndex = 14
        Me.grbislem.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(223, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 13)
        Me.Label24.TabIndex = 131
        Me.Label24.Text = "Arama Degeri:"
        '
        'txtara
        '
        Me.txtara.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtara.Location = New System.Drawing.Point(303, 21)
        Me.txtara.Name = "txtara"
        Me.txtara.Size = New System.Drawing.Size(100, 20)
        Me.txtara.TabIndex = 130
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
        'btnduzelt
        '
        Me.btnduzelt.Image = CType(resources.GetObject("btnduzelt.Image"), System.Drawing.Image)
        Me.btnduzelt.Location = New System.Drawing.Point(78, 12)
        Me.btnduzelt.Name = "btnduzelt"
        Me.btnduzelt.Size = New System.Drawing.Size(30, 30)
        Me.btnduzelt.TabIndex = 38
        Me.btnduzelt.UseVisualStyleBackColor = True
        '
        'btnsil
        '
        Me.btnsil.Image = CType(resources.GetObject("btnsil.Image"), System.Drawing.Image)
        Me.btnsil.Location = New System.Drawing.Point(114, 12)
        Me.btnsil.Name = "btnsil"
        Me.btnsil.Size = New System.Drawing.Size(30, 30)
        Me.btnsil.TabIndex = 37
        Me.btnsil.UseVisualStyleBackColor = True
        '
        'NewButton
        '
        Me.NewButton.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.NewButton.Location = New System.Drawing.Point(7, 12)
        Me.NewButton.Name = "btnyeni"
        Me.NewButton.Size = New System.Drawing.Size(30, 30)
        Me.NewButton.TabIndex = 35
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Image = CType(resources.GetObject("btnkaydet.Image"), System.Drawing.Image)
        Me.SaveButton.Location = New System.Drawing.Point(42, 12)
        Me.SaveButton.Name = "btnkaydet"
        Me.SaveButton.Size = New System.Drawing.Size(30, 30)
        Me.SaveButton.TabIndex = 36
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'CashAccountForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(441, 376)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.dgv_sbt_kasa)
        Me.Controls.Add(Me.pnl_sbt_kasa)
        Me.Controls.Add(Me.lbluyari)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmsbtkasa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kasa"
        CType(Me.dgv_sbt_kasa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_sbt_kasa.ResumeLayout(False)
        Me.pnl_sbt_kasa.PerformLayout()
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dgv_sbt_kasa As DataGridView
    Friend WithEvents pnl_sbt_kasa As Panel
    Friend WithEvents lbluyari As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_nva_kasakodu As TextBox
    Friend WithEvents grbislem As GroupBox
    Friend WithEvents btnara As Button
    Friend WithEvents btnduzelt As Button
    Friend WithEvents btnsil As Button
    Friend WithEvents NewButton As Button
    Friend WithEvents SaveButton As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_nva_kasaadi As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents txtara As TextBox
    Friend WithEvents kasa_id As DataGridViewTextBoxColumn
    Friend WithEvents CodeColumn As DataGridViewTextBoxColumn
    Friend WithEvents NameColumn As DataGridViewTextBoxColumn
End Class
