<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsbtbolum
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsbtbolum))
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.btnara = New System.Windows.Forms.Button()
        Me.btnduzelt = New System.Windows.Forms.Button()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.btnkaydet = New System.Windows.Forms.Button()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.dgv_sbt_bolum = New System.Windows.Forms.DataGridView()
        Me.bolum_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bolum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_nva_bolum = New System.Windows.Forms.TextBox()
        Me.pnl_sbt_bolum = New System.Windows.Forms.Panel()
        Me.grbislem.SuspendLayout()
        CType(Me.dgv_sbt_bolum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_sbt_bolum.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(180, 25)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 13)
        Me.Label24.TabIndex = 129
        Me.Label24.Text = "Arama Degeri:"
        '
        'txtara
        '
        Me.txtara.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtara.Location = New System.Drawing.Point(260, 18)
        Me.txtara.Name = "txtara"
        Me.txtara.Size = New System.Drawing.Size(100, 20)
        Me.txtara.TabIndex = 128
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
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.Label24)
        Me.grbislem.Controls.Add(Me.txtara)
        Me.grbislem.Controls.Add(Me.btnara)
        Me.grbislem.Controls.Add(Me.btnduzelt)
        Me.grbislem.Controls.Add(Me.btnsil)
        Me.grbislem.Controls.Add(Me.btnyeni)
        Me.grbislem.Controls.Add(Me.btnkaydet)
        Me.grbislem.Location = New System.Drawing.Point(2, 43)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(424, 47)
        Me.grbislem.TabIndex = 21
        Me.grbislem.TabStop = False
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(12, 260)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 23
        '
        'dgv_sbt_bolum
        '
        Me.dgv_sbt_bolum.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_sbt_bolum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_sbt_bolum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bolum_id, Me.bolum})
        Me.dgv_sbt_bolum.GridColor = System.Drawing.SystemColors.Info
        Me.dgv_sbt_bolum.Location = New System.Drawing.Point(2, 96)
        Me.dgv_sbt_bolum.Name = "dgv_sbt_bolum"
        Me.dgv_sbt_bolum.Size = New System.Drawing.Size(424, 144)
        Me.dgv_sbt_bolum.TabIndex = 22
        '
        'bolum_id
        '
        Me.bolum_id.DataPropertyName = "bolum_id"
        Me.bolum_id.HeaderText = "bolum_id"
        Me.bolum_id.Name = "bolum_id"
        Me.bolum_id.Visible = False
        '
        'bolum
        '
        Me.bolum.DataPropertyName = "bolum"
        Me.bolum.HeaderText = "Bölüm"
        Me.bolum.Name = "bolum"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(5, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Bölüm Adı:"
        '
        'txt_nva_bolum
        '
        Me.txt_nva_bolum.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_bolum.Location = New System.Drawing.Point(67, 8)
        Me.txt_nva_bolum.Name = "txt_nva_bolum"
        Me.txt_nva_bolum.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_bolum.TabIndex = 10
        '
        'pnl_sbt_bolum
        '
        Me.pnl_sbt_bolum.BackColor = System.Drawing.Color.AliceBlue
        Me.pnl_sbt_bolum.Controls.Add(Me.Label1)
        Me.pnl_sbt_bolum.Controls.Add(Me.txt_nva_bolum)
        Me.pnl_sbt_bolum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.pnl_sbt_bolum.Location = New System.Drawing.Point(2, 2)
        Me.pnl_sbt_bolum.Name = "pnl_sbt_bolum"
        Me.pnl_sbt_bolum.Size = New System.Drawing.Size(424, 39)
        Me.pnl_sbt_bolum.TabIndex = 20
        '
        'frmsbtbolum
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(431, 282)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.dgv_sbt_bolum)
        Me.Controls.Add(Me.pnl_sbt_bolum)
        Me.Controls.Add(Me.lbluyari)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmsbtbolum"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bölüm Kartı"
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        CType(Me.dgv_sbt_bolum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_sbt_bolum.ResumeLayout(False)
        Me.pnl_sbt_bolum.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtara As System.Windows.Forms.TextBox
    Friend WithEvents btnara As System.Windows.Forms.Button
    Friend WithEvents btnduzelt As System.Windows.Forms.Button
    Friend WithEvents btnsil As System.Windows.Forms.Button
    Friend WithEvents btnyeni As System.Windows.Forms.Button
    Friend WithEvents btnkaydet As System.Windows.Forms.Button
    Friend WithEvents grbislem As System.Windows.Forms.GroupBox
    Friend WithEvents lbluyari As System.Windows.Forms.Label
    Friend WithEvents dgv_sbt_bolum As System.Windows.Forms.DataGridView
    Friend WithEvents bolum_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bolum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_bolum As System.Windows.Forms.TextBox
    Friend WithEvents pnl_sbt_bolum As System.Windows.Forms.Panel
End Class
