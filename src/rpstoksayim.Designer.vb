<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rpstoksayim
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rpstoksayim))
        Me.dgv_view_stokhareket = New System.Windows.Forms.DataGridView()
        Me.stokgrubu_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stok_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birim_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokgrubu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokkodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stokadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.birim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giris = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cikis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kalan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ddl_int_depo_id = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.btnara = New System.Windows.Forms.Button()
        Me.txt_nva_stokadi = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbltopcikan = New System.Windows.Forms.Label()
        Me.lbltoplamcikan = New System.Windows.Forms.Label()
        Me.lbltopgiren = New System.Windows.Forms.Label()
        Me.lbltoplamgiren = New System.Windows.Forms.Label()
        Me.lbltopkalan = New System.Windows.Forms.Label()
        Me.lbltoplamkalan = New System.Windows.Forms.Label()
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgv_view_stokhareket
        '
        Me.dgv_view_stokhareket.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_view_stokhareket.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_view_stokhareket.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_view_stokhareket.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_view_stokhareket.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stokgrubu_id, Me.stok_id, Me.birim_id, Me.stokgrubu, Me.stokkodu, Me.stokadi, Me.birim, Me.giris, Me.cikis, Me.kalan})
        Me.dgv_view_stokhareket.Location = New System.Drawing.Point(5, 190)
        Me.dgv_view_stokhareket.Name = "dgv_view_stokhareket"
        Me.dgv_view_stokhareket.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_view_stokhareket.Size = New System.Drawing.Size(963, 267)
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
        'birim_id
        '
        Me.birim_id.DataPropertyName = "birim_id"
        Me.birim_id.HeaderText = "birim_id"
        Me.birim_id.Name = "birim_id"
        Me.birim_id.Visible = False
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
        'birim
        '
        Me.birim.DataPropertyName = "birim"
        Me.birim.HeaderText = "Birim"
        Me.birim.Name = "birim"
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
        'ddl_int_depo_id
        '
        Me.ddl_int_depo_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_depo_id.FormattingEnabled = True
        Me.ddl_int_depo_id.Location = New System.Drawing.Point(83, 67)
        Me.ddl_int_depo_id.Name = "ddl_int_depo_id"
        Me.ddl_int_depo_id.Size = New System.Drawing.Size(78, 21)
        Me.ddl_int_depo_id.TabIndex = 178
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(43, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 177
        Me.Label17.Text = "Depo:"
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(191, 115)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(54, 56)
        Me.Button2.TabIndex = 183
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.AutoSize = True
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(136, 115)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(56, 56)
        Me.Button1.TabIndex = 182
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnyeni
        '
        Me.btnyeni.Image = CType(resources.GetObject("btnyeni.Image"), System.Drawing.Image)
        Me.btnyeni.Location = New System.Drawing.Point(27, 115)
        Me.btnyeni.Name = "btnyeni"
        Me.btnyeni.Size = New System.Drawing.Size(57, 56)
        Me.btnyeni.TabIndex = 181
        Me.btnyeni.UseVisualStyleBackColor = True
        '
        'btnara
        '
        Me.btnara.Image = CType(resources.GetObject("btnara.Image"), System.Drawing.Image)
        Me.btnara.Location = New System.Drawing.Point(83, 115)
        Me.btnara.Name = "btnara"
        Me.btnara.Size = New System.Drawing.Size(55, 56)
        Me.btnara.TabIndex = 180
        Me.btnara.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnara.UseVisualStyleBackColor = True
        '
        'txt_nva_stokadi
        '
        Me.txt_nva_stokadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_stokadi.Location = New System.Drawing.Point(85, 41)
        Me.txt_nva_stokadi.Name = "txt_nva_stokadi"
        Me.txt_nva_stokadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_stokadi.TabIndex = 193
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(29, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 192
        Me.Label3.Text = "Stok Adı:"
        '
        'lbltopcikan
        '
        Me.lbltopcikan.AutoSize = True
        Me.lbltopcikan.Location = New System.Drawing.Point(521, 137)
        Me.lbltopcikan.Name = "lbltopcikan"
        Me.lbltopcikan.Size = New System.Drawing.Size(13, 13)
        Me.lbltopcikan.TabIndex = 205
        Me.lbltopcikan.Text = "0"
        '
        'lbltoplamcikan
        '
        Me.lbltoplamcikan.AutoSize = True
        Me.lbltoplamcikan.Location = New System.Drawing.Point(437, 137)
        Me.lbltoplamcikan.Name = "lbltoplamcikan"
        Me.lbltoplamcikan.Size = New System.Drawing.Size(75, 13)
        Me.lbltoplamcikan.TabIndex = 204
        Me.lbltoplamcikan.Text = "Toplam Çıkan:"
        '
        'lbltopgiren
        '
        Me.lbltopgiren.AutoSize = True
        Me.lbltopgiren.Location = New System.Drawing.Point(521, 115)
        Me.lbltopgiren.Name = "lbltopgiren"
        Me.lbltopgiren.Size = New System.Drawing.Size(13, 13)
        Me.lbltopgiren.TabIndex = 203
        Me.lbltopgiren.Text = "0"
        '
        'lbltoplamgiren
        '
        Me.lbltoplamgiren.AutoSize = True
        Me.lbltoplamgiren.Location = New System.Drawing.Point(445, 115)
        Me.lbltoplamgiren.Name = "lbltoplamgiren"
        Me.lbltoplamgiren.Size = New System.Drawing.Size(70, 13)
        Me.lbltoplamgiren.TabIndex = 202
        Me.lbltoplamgiren.Text = "ToplamGiren:"
        '
        'lbltopkalan
        '
        Me.lbltopkalan.AutoSize = True
        Me.lbltopkalan.Location = New System.Drawing.Point(521, 158)
        Me.lbltopkalan.Name = "lbltopkalan"
        Me.lbltopkalan.Size = New System.Drawing.Size(13, 13)
        Me.lbltopkalan.TabIndex = 201
        Me.lbltopkalan.Text = "0"
        '
        'lbltoplamkalan
        '
        Me.lbltoplamkalan.AutoSize = True
        Me.lbltoplamkalan.Location = New System.Drawing.Point(437, 158)
        Me.lbltoplamkalan.Name = "lbltoplamkalan"
        Me.lbltoplamkalan.Size = New System.Drawing.Size(75, 13)
        Me.lbltoplamkalan.TabIndex = 200
        Me.lbltoplamkalan.Text = "Toplam Kalan:"
        '
        'rpstoksayim
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(980, 460)
        Me.Controls.Add(Me.lbltopcikan)
        Me.Controls.Add(Me.lbltoplamcikan)
        Me.Controls.Add(Me.lbltopgiren)
        Me.Controls.Add(Me.lbltoplamgiren)
        Me.Controls.Add(Me.lbltopkalan)
        Me.Controls.Add(Me.lbltoplamkalan)
        Me.Controls.Add(Me.txt_nva_stokadi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnyeni)
        Me.Controls.Add(Me.btnara)
        Me.Controls.Add(Me.dgv_view_stokhareket)
        Me.Controls.Add(Me.ddl_int_depo_id)
        Me.Controls.Add(Me.Label17)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "rpstoksayim"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stok Sayım Raporu"
        CType(Me.dgv_view_stokhareket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv_view_stokhareket As System.Windows.Forms.DataGridView
    Friend WithEvents ddl_int_depo_id As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnyeni As System.Windows.Forms.Button
    Friend WithEvents btnara As System.Windows.Forms.Button
    Friend WithEvents txt_nva_stokadi As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents stokgrubu_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stok_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents birim_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokgrubu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokkodu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stokadi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents birim As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giris As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cikis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kalan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbltopcikan As System.Windows.Forms.Label
    Friend WithEvents lbltoplamcikan As System.Windows.Forms.Label
    Friend WithEvents lbltopgiren As System.Windows.Forms.Label
    Friend WithEvents lbltoplamgiren As System.Windows.Forms.Label
    Friend WithEvents lbltopkalan As System.Windows.Forms.Label
    Friend WithEvents lbltoplamkalan As System.Windows.Forms.Label
End Class
