<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsbtbirim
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsbtbirim))
        Me.pnl_sbt_birim = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_int_katsayi = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_nva_birim = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_nva_birimkodu = New System.Windows.Forms.TextBox()
        Me.dgv_sbt_malzemegrubu = New System.Windows.Forms.DataGridView()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.btnara = New System.Windows.Forms.Button()
        Me.btnduzelt = New System.Windows.Forms.Button()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.btnkaydet = New System.Windows.Forms.Button()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.birim_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birimkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.katsayi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl_sbt_birim.SuspendLayout()
        CType(Me.dgv_sbt_malzemegrubu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbislem.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_sbt_birim
        '
        Me.pnl_sbt_birim.BackColor = System.Drawing.Color.AliceBlue
        Me.pnl_sbt_birim.Controls.Add(Me.Label2)
        Me.pnl_sbt_birim.Controls.Add(Me.txt_int_katsayi)
        Me.pnl_sbt_birim.Controls.Add(Me.Label1)
        Me.pnl_sbt_birim.Controls.Add(Me.txt_nva_birim)
        Me.pnl_sbt_birim.Controls.Add(Me.Label5)
        Me.pnl_sbt_birim.Controls.Add(Me.txt_nva_birimkodu)
        Me.pnl_sbt_birim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.pnl_sbt_birim.Location = New System.Drawing.Point(3, 3)
        Me.pnl_sbt_birim.Name = "pnl_sbt_birim"
        Me.pnl_sbt_birim.Size = New System.Drawing.Size(424, 84)
        Me.pnl_sbt_birim.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(5, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Katsayı"
        '
        'txt_int_katsayi
        '
        Me.txt_int_katsayi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_int_katsayi.Location = New System.Drawing.Point(67, 55)
        Me.txt_int_katsayi.Name = "txt_int_katsayi"
        Me.txt_int_katsayi.Size = New System.Drawing.Size(100, 20)
        Me.txt_int_katsayi.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(5, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Birim Adı:"
        '
        'txt_nva_birim
        '
        Me.txt_nva_birim.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_birim.Location = New System.Drawing.Point(67, 29)
        Me.txt_nva_birim.Name = "txt_nva_birim"
        Me.txt_nva_birim.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_birim.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(5, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Birim Kodu:"
        '
        'txt_nva_birimkodu
        '
        Me.txt_nva_birimkodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_birimkodu.Location = New System.Drawing.Point(67, 3)
        Me.txt_nva_birimkodu.Name = "txt_nva_birimkodu"
        Me.txt_nva_birimkodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_birimkodu.TabIndex = 3
        '
        'dgv_sbt_malzemegrubu
        '
        Me.dgv_sbt_malzemegrubu.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_sbt_malzemegrubu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_sbt_malzemegrubu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.birim_id, Me.birimkodu, Me.birim, Me.katsayi})
        Me.dgv_sbt_malzemegrubu.GridColor = System.Drawing.SystemColors.Info
        Me.dgv_sbt_malzemegrubu.Location = New System.Drawing.Point(3, 148)
        Me.dgv_sbt_malzemegrubu.Name = "dgv_sbt_malzemegrubu"
        Me.dgv_sbt_malzemegrubu.Size = New System.Drawing.Size(424, 144)
        Me.dgv_sbt_malzemegrubu.TabIndex = 19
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
        Me.grbislem.Location = New System.Drawing.Point(3, 95)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(424, 47)
        Me.grbislem.TabIndex = 18
        Me.grbislem.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Black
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
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(10, 313)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 20
        '
        'birim_id
        '
        Me.birim_id.DataPropertyName = "birim_id"
        Me.birim_id.HeaderText = "birim_id"
        Me.birim_id.Name = "birim_id"
        Me.birim_id.Visible = False
        '
        'birimkodu
        '
        Me.birimkodu.DataPropertyName = "birimkodu"
        Me.birimkodu.HeaderText = "Birim Kodu"
        Me.birimkodu.Name = "birimkodu"
        '
        'birim
        '
        Me.birim.DataPropertyName = "birim"
        Me.birim.HeaderText = "Birim"
        Me.birim.Name = "birim"
        '
        'katsayi
        '
        Me.katsayi.DataPropertyName = "katsayi"
        Me.katsayi.HeaderText = "katsayi"
        Me.katsayi.Name = "katsayi"
        Me.katsayi.Visible = False
        '
        'frmsbtbirim
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(430, 338)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.pnl_sbt_birim)
        Me.Controls.Add(Me.dgv_sbt_malzemegrubu)
        Me.Controls.Add(Me.grbislem)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmsbtbirim"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Birim Kartı"
        Me.pnl_sbt_birim.ResumeLayout(False)
        Me.pnl_sbt_birim.PerformLayout()
        CType(Me.dgv_sbt_malzemegrubu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pnl_sbt_birim As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_int_katsayi As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_nva_birim As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_nva_birimkodu As TextBox
    Friend WithEvents dgv_sbt_malzemegrubu As DataGridView
    Friend WithEvents grbislem As GroupBox
    Friend WithEvents Label24 As Label
    Friend WithEvents txtara As TextBox
    Friend WithEvents btnara As Button
    Friend WithEvents btnduzelt As Button
    Friend WithEvents btnsil As Button
    Friend WithEvents btnyeni As Button
    Friend WithEvents btnkaydet As Button
    Friend WithEvents lbluyari As Label
    Friend WithEvents birim_id As DataGridViewTextBoxColumn
    Friend WithEvents birimkodu As DataGridViewTextBoxColumn
    Friend WithEvents birim As DataGridViewTextBoxColumn
    Friend WithEvents katsayi As DataGridViewTextBoxColumn
End Class
