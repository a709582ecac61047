<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtbldepo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtbldepo))
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.pnl_sbt_depo = New System.Windows.Forms.Panel()
        Me.txt_nva_web = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_nva_gsm = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_nva_yetkili = New System.Windows.Forms.TextBox()
        Me.txt_nva_adres = New System.Windows.Forms.TextBox()
        Me.txt_nva_email = New System.Windows.Forms.TextBox()
        Me.txt_nva_fax = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_nva_telefon = New System.Windows.Forms.TextBox()
        Me.txt_nva_depoadi = New System.Windows.Forms.TextBox()
        Me.txt_nva_depokodu = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgv_sbt_depo = New System.Windows.Forms.DataGridView()
        Me.depo_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depokodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depoadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.yetkili = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.telefon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.web = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.adres = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.btnara = New System.Windows.Forms.Button()
        Me.btnduzelt = New System.Windows.Forms.Button()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.btnyeni = New System.Windows.Forms.Button()
        Me.btnkaydet = New System.Windows.Forms.Button()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.pnl_sbt_depo.SuspendLayout()
        CType(Me.dgv_sbt_depo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbislem.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(229, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 13)
        Me.Label24.TabIndex = 134
        Me.Label24.Text = "Arama Degeri:"
        '
        'txtara
        '
        Me.txtara.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtara.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtara.Location = New System.Drawing.Point(306, 18)
        Me.txtara.Name = "txtara"
        Me.txtara.Size = New System.Drawing.Size(100, 20)
        Me.txtara.TabIndex = 133
        '
        'pnl_sbt_depo
        '
        Me.pnl_sbt_depo.BackColor = System.Drawing.Color.AliceBlue
        Me.pnl_sbt_depo.Controls.Add(Me.txt_nva_web)
        Me.pnl_sbt_depo.Controls.Add(Me.Label9)
        Me.pnl_sbt_depo.Controls.Add(Me.Label2)
        Me.pnl_sbt_depo.Controls.Add(Me.txt_nva_gsm)
        Me.pnl_sbt_depo.Controls.Add(Me.Label8)
        Me.pnl_sbt_depo.Controls.Add(Me.txt_nva_yetkili)
        Me.pnl_sbt_depo.Controls.Add(Me.txt_nva_adres)
        Me.pnl_sbt_depo.Controls.Add(Me.txt_nva_email)
        Me.pnl_sbt_depo.Controls.Add(Me.txt_nva_fax)
        Me.pnl_sbt_depo.Controls.Add(Me.Label7)
        Me.pnl_sbt_depo.Controls.Add(Me.Label6)
        Me.pnl_sbt_depo.Controls.Add(Me.Label4)
        Me.pnl_sbt_depo.Controls.Add(Me.Label3)
        Me.pnl_sbt_depo.Controls.Add(Me.Label5)
        Me.pnl_sbt_depo.Controls.Add(Me.txt_nva_telefon)
        Me.pnl_sbt_depo.Controls.Add(Me.txt_nva_depoadi)
        Me.pnl_sbt_depo.Controls.Add(Me.txt_nva_depokodu)
        Me.pnl_sbt_depo.Controls.Add(Me.Label1)
        Me.pnl_sbt_depo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.pnl_sbt_depo.Location = New System.Drawing.Point(6, 4)
        Me.pnl_sbt_depo.Name = "pnl_sbt_depo"
        Me.pnl_sbt_depo.Size = New System.Drawing.Size(683, 198)
        Me.pnl_sbt_depo.TabIndex = 130
        '
        'txt_nva_web
        '
        Me.txt_nva_web.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_web.Location = New System.Drawing.Point(276, 5)
        Me.txt_nva_web.Name = "txt_nva_web"
        Me.txt_nva_web.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_web.TabIndex = 38
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(211, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "Web Sitesi:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(50, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "GSM:"
        '
        'txt_nva_gsm
        '
        Me.txt_nva_gsm.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_gsm.Location = New System.Drawing.Point(86, 102)
        Me.txt_nva_gsm.Name = "txt_nva_gsm"
        Me.txt_nva_gsm.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_gsm.TabIndex = 36
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(44, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Yetkili:"
        '
        'txt_nva_yetkili
        '
        Me.txt_nva_yetkili.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_yetkili.Location = New System.Drawing.Point(86, 52)
        Me.txt_nva_yetkili.Name = "txt_nva_yetkili"
        Me.txt_nva_yetkili.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_yetkili.TabIndex = 5
        '
        'txt_nva_adres
        '
        Me.txt_nva_adres.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_adres.Location = New System.Drawing.Point(276, 32)
        Me.txt_nva_adres.Multiline = True
        Me.txt_nva_adres.Name = "txt_nva_adres"
        Me.txt_nva_adres.Size = New System.Drawing.Size(149, 40)
        Me.txt_nva_adres.TabIndex = 10
        '
        'txt_nva_email
        '
        Me.txt_nva_email.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_email.Location = New System.Drawing.Point(86, 155)
        Me.txt_nva_email.Name = "txt_nva_email"
        Me.txt_nva_email.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_email.TabIndex = 9
        '
        'txt_nva_fax
        '
        Me.txt_nva_fax.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_fax.Location = New System.Drawing.Point(86, 128)
        Me.txt_nva_fax.Name = "txt_nva_fax"
        Me.txt_nva_fax.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_fax.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(233, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Adres:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(48, 159)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Email:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(54, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Fax:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(36, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Telefon:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(31, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Depo Adı:"
        '
        'txt_nva_telefon
        '
        Me.txt_nva_telefon.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_telefon.Location = New System.Drawing.Point(86, 76)
        Me.txt_nva_telefon.Name = "txt_nva_telefon"
        Me.txt_nva_telefon.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_telefon.TabIndex = 7
        '
        'txt_nva_depoadi
        '
        Me.txt_nva_depoadi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_depoadi.Location = New System.Drawing.Point(86, 29)
        Me.txt_nva_depoadi.Name = "txt_nva_depoadi"
        Me.txt_nva_depoadi.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_depoadi.TabIndex = 3
        '
        'txt_nva_depokodu
        '
        Me.txt_nva_depokodu.AcceptsReturn = True
        Me.txt_nva_depokodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_depokodu.Location = New System.Drawing.Point(86, 5)
        Me.txt_nva_depokodu.Multiline = True
        Me.txt_nva_depokodu.Name = "txt_nva_depokodu"
        Me.txt_nva_depokodu.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_depokodu.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(20, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Depo Kodu:"
        '
        'dgv_sbt_depo
        '
        Me.dgv_sbt_depo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_sbt_depo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_sbt_depo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.depo_id, Me.depokodu, Me.depoadi, Me.yetkili, Me.telefon, Me.fax, Me.email, Me.web, Me.adres})
        Me.dgv_sbt_depo.GridColor = System.Drawing.SystemColors.Info
        Me.dgv_sbt_depo.Location = New System.Drawing.Point(6, 261)
        Me.dgv_sbt_depo.Name = "dgv_sbt_depo"
        Me.dgv_sbt_depo.Size = New System.Drawing.Size(683, 199)
        Me.dgv_sbt_depo.TabIndex = 132
        '
        'depo_id
        '
        Me.depo_id.DataPropertyName = "depo_id"
        Me.depo_id.HeaderText = "depo_id"
        Me.depo_id.Name = "depo_id"
        Me.depo_id.Visible = False
        '
        'depokodu
        '
        Me.depokodu.DataPropertyName = "depokodu"
        Me.depokodu.HeaderText = "Depo Kodu"
        Me.depokodu.Name = "depokodu"
        Me.depokodu.Visible = False
        '
        'depoadi
        '
        Me.depoadi.DataPropertyName = "depoadi"
        Me.depoadi.HeaderText = "Depo Adı"
        Me.depoadi.Name = "depoadi"
        '
        'yetkili
        '
        Me.yetkili.DataPropertyName = "yetkili"
        Me.yetkili.HeaderText = "Yetkili"
        Me.yetkili.Name = "yetkili"
        '
        'telefon
        '
        Me.telefon.DataPropertyName = "telefon"
        Me.telefon.HeaderText = "Telefon"
        Me.telefon.Name = "telefon"
        '
        'fax
        '
        Me.fax.DataPropertyName = "fax"
        Me.fax.HeaderText = "Fax"
        Me.fax.Name = "fax"
        Me.fax.Visible = False
        '
        'email
        '
        Me.email.DataPropertyName = "email"
        Me.email.HeaderText = "Email"
        Me.email.Name = "email"
        Me.email.Visible = False
        '
        'web
        '
        Me.web.HeaderText = "Web"
        Me.web.Name = "web"
        Me.web.Visible = False
        '
        'adres
        '
        Me.adres.DataPropertyName = "adres"
        Me.adres.HeaderText = "Adres"
        Me.adres.Name = "adres"
        Me.adres.Visible = False
        '
        'grbislem
        '
        Me.grbislem.BackColor = System.Drawing.Color.AliceBlue
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.Label24)
        Me.grbislem.Controls.Add(Me.btnara)
        Me.grbislem.Controls.Add(Me.txtara)
        Me.grbislem.Controls.Add(Me.btnduzelt)
        Me.grbislem.Controls.Add(Me.btnsil)
        Me.grbislem.Controls.Add(Me.btnyeni)
        Me.grbislem.Controls.Add(Me.btnkaydet)
        Me.grbislem.Location = New System.Drawing.Point(6, 208)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(683, 47)
        Me.grbislem.TabIndex = 131
        Me.grbislem.TabStop = False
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
        Me.lbluyari.Location = New System.Drawing.Point(26, 472)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 133
        '
        'DepotForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(695, 492)
        Me.Controls.Add(Me.lbluyari)
        Me.Controls.Add(Me.pnl_sbt_depo)
        Me.Controls.Add(Me.dgv_sbt_depo)
        Me.Controls.Add(Me.grbislem)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DepotForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Depo Kartı"
        Me.pnl_sbt_depo.ResumeLayout(False)
        Me.pnl_sbt_depo.PerformLayout()
        CType(Me.dgv_sbt_depo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label24 As Label
    Friend WithEvents txtara As TextBox
    Friend WithEvents pnl_sbt_depo As Panel
    Friend WithEvents txt_nva_web As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_nva_gsm As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_nva_yetkili As TextBox
    Friend WithEvents txt_nva_adres As TextBox
    Friend WithEvents txt_nva_email As TextBox
    Friend WithEvents txt_nva_fax As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_nva_telefon As TextBox
    Friend WithEvents txt_nva_depoadi As TextBox
    Friend WithEvents txt_nva_depokodu As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dgv_sbt_depo As DataGridView
    Friend WithEvents grbislem As GroupBox
    Friend WithEvents btnara As Button
    Friend WithEvents btnduzelt As Button
    Friend WithEvents btnsil As Button
    Friend WithEvents btnyeni As Button
    Friend WithEvents btnkaydet As Button
    Friend WithEvents depo_id As DataGridViewTextBoxColumn
    Friend WithEvents depokodu As DataGridViewTextBoxColumn
    Friend WithEvents depoadi As DataGridViewTextBoxColumn
    Friend WithEvents yetkili As DataGridViewTextBoxColumn
    Friend WithEvents telefon As DataGridViewTextBoxColumn
    Friend WithEvents fax As DataGridViewTextBoxColumn
    Friend WithEvents email As DataGridViewTextBoxColumn
    Friend WithEvents web As DataGridViewTextBoxColumn
    Friend WithEvents adres As DataGridViewTextBoxColumn
    Friend WithEvents lbluyari As Label
End Class
