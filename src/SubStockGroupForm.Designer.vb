<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsbtstokaltgrubu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsbtstokaltgrubu))
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.btnara = New System.Windows.Forms.Button()
        Me.btnduzelt = New System.Windows.Forms.Button()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.dgv_sbt_stokgrubu = New System.Windows.Forms.DataGridView()
        Me.stokgrubu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ParentIdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokgrubu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SubGroupCodeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokaltgrubu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aciklama = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_nva_aciklama = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_nva_stokgrubu = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_nva_stokgrubkodu = New System.Windows.Forms.TextBox()
        Me.pnl_sbt_stokaltgrubu = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ddl_int_stokgrubu_id = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grbislem.SuspendLayout()
        CType(Me.dgv_sbt_stokgrubu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_sbt_stokaltgrubu.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Location = New System.Drawing.Point(14, 312)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 27
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(232, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 13)
        Me.Label24.TabIndex = 129
        Me.Label24.Text = "Arama Degeri:"
        '
        'txtara
        '
        Me.txtara.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtara.Location = New System.Drawing.Point(309, 18)
        Me.txtara.Name = "txtara"
        Me.txtara.Size = New System.Drawing.Size(152, 20)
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
        'NewButton
        '
        Me.NewButton.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.NewButton.Location = New System.Drawing.Point(7, 12)
        Me.NewButton.Name = "btnyeni"
        Me.NewButton.Size = New System.Drawing.Size(30, 30)
        Me.NewButton.TabIndex = 35
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.Label24)
        Me.grbislem.Controls.Add(Me.txtara)
        Me.grbislem.Controls.Add(Me.btnara)
        Me.grbislem.Controls.Add(Me.btnduzelt)
        Me.grbislem.Controls.Add(Me.btnsil)
        Me.grbislem.Controls.Add(Me.NewButton)
        Me.grbislem.Controls.Add(Me.SaveButton)
        Me.grbislem.Location = New System.Drawing.Point(3, 134)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(467, 47)
        Me.grbislem.TabIndex = 25
        Me.grbislem.TabStop = False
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
        'dgv_sbt_stokgrubu
        '
        Me.dgv_sbt_stokgrubu.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_sbt_stokgrubu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_sbt_stokgrubu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stokgrubu_id, Me.ParentIdColumn, Me.stokgrubu, Me.SubGroupCodeColumn, Me.stokaltgrubu, Me.aciklama})
        Me.dgv_sbt_stokgrubu.GridColor = System.Drawing.SystemColors.Info
        Me.dgv_sbt_stokgrubu.Location = New System.Drawing.Point(3, 187)
        Me.dgv_sbt_stokgrubu.Name = "dgv_sbt_stokgrubu"
        Me.dgv_sbt_stokgrubu.Size = New System.Drawing.Size(467, 144)
        Me.dgv_sbt_stokgrubu.TabIndex = 26
        '
        'stokgrubu_id
        '
        Me.stokgrubu_id.DataPropertyName = "stokgrubu_id"
        Me.stokgrubu_id.HeaderText = "stokgrubu_id"
        Me.stokgrubu_id.Name = "stokgrubu_id"
        Me.stokgrubu_id.Visible = False
        '
        'ParentIdColumn
        '
        Me.ParentIdColumn.DataPropertyName = "ust_id"
        Me.ParentIdColumn.HeaderText = "ust_id"
        Me.ParentIdColumn.Name = "ust_id"
        Me.ParentIdColumn.Visible = False
        '
        'stokgrubu
        '
        Me.stokgrubu.DataPropertyName = "stokgrubu"
        Me.stokgrubu.HeaderText = "Stok Grubu"
        Me.stokgrubu.Name = "stokgrubu"
        '
        'SubGroupCodeColumn
        '
        Me.SubGroupCodeColumn.DataPropertyName = "stokaltgrubkodu"
        Me.SubGroupCodeColumn.HeaderText = "Stok Alt Grup Kodu"
        Me.SubGroupCodeColumn.Name = "stokaltgrubkodu"
        '
        'stokaltgrubu
        '
        Me.stokaltgrubu.DataPropertyName = "stokaltgrubu"
        Me.stokaltgrubu.HeaderText = "Stok Alt Grup Adı"
        Me.stokaltgrubu.Name = "stokaltgrubu"
        '
        'aciklama
        '
        Me.aciklama.DataPropertyName = "aciklama"
        Me.aciklama.HeaderText = "Açıklama"
        Me.aciklama.Name = "aciklama"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(66, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Açıklaması:"
        '
        'txt_nva_aciklama
        '
        Me.txt_nva_aciklama.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_aciklama.Location = New System.Drawing.Point(129, 89)
        Me.txt_nva_aciklama.Name = "txt_nva_aciklama"
        Me.txt_nva_aciklama.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_aciklama.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(35, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Stok Alt Grup Adı:"
        '
        'txt_nva_stokgrubu
        '
        Me.txt_nva_stokgrubu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokgrubu.Location = New System.Drawing.Point(129, 63)
        Me.txt_nva_stokgrubu.Name = "txt_nva_stokgrubu"
        Me.txt_nva_stokgrubu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokgrubu.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(25, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Stok Alt Grup Kodu:"
        '
        'txt_nva_stokgrubkodu
        '
        Me.txt_nva_stokgrubkodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokgrubkodu.Location = New System.Drawing.Point(129, 37)
        Me.txt_nva_stokgrubkodu.Name = "txt_nva_stokgrubkodu"
        Me.txt_nva_stokgrubkodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokgrubkodu.TabIndex = 3
        '
        'pnl_sbt_stokaltgrubu
        '
        Me.pnl_sbt_stokaltgrubu.BackColor = System.Drawing.Color.AliceBlue
        Me.pnl_sbt_stokaltgrubu.Controls.Add(Me.Button1)
        Me.pnl_sbt_stokaltgrubu.Controls.Add(Me.ddl_int_stokgrubu_id)
        Me.pnl_sbt_stokaltgrubu.Controls.Add(Me.Label3)
        Me.pnl_sbt_stokaltgrubu.Controls.Add(Me.Label2)
        Me.pnl_sbt_stokaltgrubu.Controls.Add(Me.txt_nva_aciklama)
        Me.pnl_sbt_stokaltgrubu.Controls.Add(Me.Label1)
        Me.pnl_sbt_stokaltgrubu.Controls.Add(Me.txt_nva_stokgrubu)
        Me.pnl_sbt_stokaltgrubu.Controls.Add(Me.Label5)
        Me.pnl_sbt_stokaltgrubu.Controls.Add(Me.txt_nva_stokgrubkodu)
        Me.pnl_sbt_stokaltgrubu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.pnl_sbt_stokaltgrubu.Location = New System.Drawing.Point(3, 0)
        Me.pnl_sbt_stokaltgrubu.Name = "pnl_sbt_stokaltgrubu"
        Me.pnl_sbt_stokaltgrubu.Size = New System.Drawing.Size(467, 128)
        Me.pnl_sbt_stokaltgrubu.TabIndex = 24
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(230, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(23, 23)
        Me.Button1.TabIndex = 38
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ddl_int_stokgrubu_id
        '
        Me.ddl_int_stokgrubu_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_stokgrubu_id.ForeColor = System.Drawing.Color.Black
        Me.ddl_int_stokgrubu_id.FormattingEnabled = True
        Me.ddl_int_stokgrubu_id.Location = New System.Drawing.Point(129, 15)
        Me.ddl_int_stokgrubu_id.Name = "ddl_int_stokgrubu_id"
        Me.ddl_int_stokgrubu_id.Size = New System.Drawing.Size(100, 21)
        Me.ddl_int_stokgrubu_id.TabIndex = 37
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(62, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Stok Grubu:"
        '
        'SubStockGroupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(482, 367)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.grbislem)
        Me.Controls.Add(Me.dgv_sbt_stokgrubu)
        Me.Controls.Add(Me.pnl_sbt_stokaltgrubu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmsbtstokaltgrubu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stok Alt Grubu"
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        CType(Me.dgv_sbt_stokgrubu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_sbt_stokaltgrubu.ResumeLayout(False)
        Me.pnl_sbt_stokaltgrubu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbluyari As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtara As System.Windows.Forms.TextBox
    Friend WithEvents btnara As System.Windows.Forms.Button
    Friend WithEvents btnduzelt As System.Windows.Forms.Button
    Friend WithEvents btnsil As System.Windows.Forms.Button
    Friend WithEvents NewButton As System.Windows.Forms.Button
    Friend WithEvents grbislem As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents dgv_sbt_stokgrubu As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_aciklama As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_stokgrubu As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_nva_stokgrubkodu As System.Windows.Forms.TextBox
    Friend WithEvents pnl_sbt_stokaltgrubu As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ddl_int_stokgrubu_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents stokgrubu_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ParentIdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokgrubu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SubGroupCodeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokaltgrubu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aciklama As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
