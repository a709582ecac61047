<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmtblhesapkarti
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtblhesapkarti))
        Me.pnl_tbl_bankahesap = New System.Windows.Forms.Panel()
        Me.ddl_int_banka_id = New System.Windows.Forms.ComboBox()
        Me.txt_nva_hesapsahibi = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_nva_iban = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_nva_hesapno = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_nva_sube = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgv_tbl_bankakarti = New System.Windows.Forms.DataGridView()
        Me.hesap_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.banka_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.banka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hesapsahibi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BranchColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hesapno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IbanColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grbislem = New System.Windows.Forms.GroupBox()
        Me.btnguncelle = New System.Windows.Forms.Button()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.btnara = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.btnsil = New System.Windows.Forms.Button()
        Me.NewButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.pnl_tbl_bankahesap.SuspendLayout()
        CType(Me.dgv_tbl_bankakarti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbislem.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_tbl_bankahesap
        '
        Me.pnl_tbl_bankahesap.BackColor = System.Drawing.Color.AliceBlue
        Me.pnl_tbl_bankahesap.Controls.Add(Me.ddl_int_banka_id)
        Me.pnl_tbl_bankahesap.Controls.Add(Me.txt_nva_hesapsahibi)
        Me.pnl_tbl_bankahesap.Controls.Add(Me.Label11)
        Me.pnl_tbl_bankahesap.Controls.Add(Me.Label12)
        Me.pnl_tbl_bankahesap.Controls.Add(Me.txt_nva_iban)
        Me.pnl_tbl_bankahesap.Controls.Add(Me.Label8)
        Me.pnl_tbl_bankahesap.Controls.Add(Me.txt_nva_hesapno)
        Me.pnl_tbl_bankahesap.Controls.Add(Me.Label5)
        Me.pnl_tbl_bankahesap.Controls.Add(Me.txt_nva_sube)
        Me.pnl_tbl_bankahesap.Controls.Add(Me.Label1)
        Me.pnl_tbl_bankahesap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.pnl_tbl_bankahesap.Location = New System.Drawing.Point(12, 12)
        Me.pnl_tbl_bankahesap.Name = "pnl_tbl_bankahesap"
        Me.pnl_tbl_bankahesap.Size = New System.Drawing.Size(944, 154)
        Me.pnl_tbl_bankahesap.TabIndex = 11
        '
        'ddl_int_banka_id
        '
        Me.ddl_int_banka_id.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ddl_int_banka_id.ForeColor = System.Drawing.Color.Black
        Me.ddl_int_banka_id.FormattingEnabled = True
        Me.ddl_int_banka_id.Location = New System.Drawing.Point(89, 3)
        Me.ddl_int_banka_id.Name = "ddl_int_banka_id"
        Me.ddl_int_banka_id.Size = New System.Drawing.Size(121, 21)
        Me.ddl_int_banka_id.TabIndex = 28
        '
        'txt_nva_hesapsahibi
        '
        Me.txt_nva_hesapsahibi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_hesapsahibi.Location = New System.Drawing.Point(89, 30)
        Me.txt_nva_hesapsahibi.Name = "txt_nva_hesapsahibi"
        Me.txt_nva_hesapsahibi.Size = New System.Drawing.Size(149, 20)
        Me.txt_nva_hesapsahibi.TabIndex = 25
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(15, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "Hesap Sahibi:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(55, 109)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Iban:"
        '
        'txt_nva_iban
        '
        Me.txt_nva_iban.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_iban.Location = New System.Drawing.Point(89, 106)
        Me.txt_nva_iban.Name = "txt_nva_iban"
        Me.txt_nva_iban.Size = New System.Drawing.Size(131, 20)
        Me.txt_nva_iban.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(30, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Hesap No:"
        '
        'txt_nva_hesapno
        '
        Me.txt_nva_hesapno.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_hesapno.Location = New System.Drawing.Point(89, 83)
        Me.txt_nva_hesapno.Name = "txt_nva_hesapno"
        Me.txt_nva_hesapno.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_hesapno.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(4, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Şube Kodu/Adı:"
        '
        'txt_nva_sube
        '
        Me.txt_nva_sube.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_sube.Location = New System.Drawing.Point(89, 57)
        Me.txt_nva_sube.Name = "txt_nva_sube"
        Me.txt_nva_sube.Size = New System.Drawing.Size(131, 20)
        Me.txt_nva_sube.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(28, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Banka Adı:"
        '
        'dgv_tbl_bankakarti
        '
        Me.dgv_tbl_bankakarti.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_bankakarti.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_bankakarti.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_bankakarti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_bankakarti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.hesap_id, Me.banka_id, Me.banka, Me.hesapsahibi, Me.BranchColumn, Me.hesapno, Me.IbanColumn})
        Me.dgv_tbl_bankakarti.GridColor = System.Drawing.SystemColors.Info
        Me.dgv_tbl_bankakarti.Location = New System.Drawing.Point(12, 225)
        Me.dgv_tbl_bankakarti.Name = "dgv_tbl_bankakarti"
        Me.dgv_tbl_bankakarti.Size = New System.Drawing.Size(944, 213)
        Me.dgv_tbl_bankakarti.TabIndex = 13
        '
        'hesap_id
        '
        Me.hesap_id.DataPropertyName = "hesap_id"
        Me.hesap_id.HeaderText = "hesapid"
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
        Me.banka.HeaderText = "Banka"
        Me.banka.Name = "banka"
        '
        'hesapsahibi
        '
        Me.hesapsahibi.DataPropertyName = "hesapsahibi"
        Me.hesapsahibi.HeaderText = "Hesap Sahibi"
        Me.hesapsahibi.Name = "hesapsahibi"
        '
        'BranchColumn
        '
        Me.BranchColumn.DataPropertyName = "sube"
        Me.BranchColumn.HeaderText = "Şube"
        Me.BranchColumn.Name = "BranchColumn"
        Me.BranchColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'hesapno
        '
        Me.hesapno.DataPropertyName = "hesapno"
        Me.hesapno.HeaderText = "Hesap No"
        Me.hesapno.Name = "hesapno"
        '
        'IbanColumn
        '
        Me.IbanColumn.DataPropertyName = "iban"
        Me.IbanColumn.HeaderText = "IBAN"
        Me.IbanColumn.Name = "IbanColumn"
        '
        'grbislem
        '
        Me.grbislem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.grbislem.Controls.Add(Me.btnguncelle)
        Me.grbislem.Controls.Add(Me.lbluyari)
        Me.grbislem.Controls.Add(Me.btnara)
        Me.grbislem.Controls.Add(Me.Label24)
        Me.grbislem.Controls.Add(Me.txtara)
        Me.grbislem.Controls.Add(Me.btnsil)
        Me.grbislem.Controls.Add(Me.NewButton)
        Me.grbislem.Controls.Add(Me.SaveButton)
        Me.grbislem.Location = New System.Drawing.Point(12, 172)
        Me.grbislem.Name = "grbislem"
        Me.grbislem.Size = New System.Drawing.Size(582, 47)
        Me.grbislem.TabIndex = 12
        Me.grbislem.TabStop = False
        '
        'btnguncelle
        '
        Me.btnguncelle.Image = CType(resources.GetObject("btnguncelle.Image"), System.Drawing.Image)
        Me.btnguncelle.Location = New System.Drawing.Point(78, 12)
        Me.btnguncelle.Name = "btnguncelle"
        Me.btnguncelle.Size = New System.Drawing.Size(30, 30)
        Me.btnguncelle.TabIndex = 131
        Me.btnguncelle.UseVisualStyleBackColor = True
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lbluyari.ForeColor = System.Drawing.Color.Black
        Me.lbluyari.Location = New System.Drawing.Point(146, 19)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 130
        '
        'btnara
        '
        Me.btnara.Image = CType(resources.GetObject("btnara.Image"), System.Drawing.Image)
        Me.btnara.Location = New System.Drawing.Point(149, 12)
        Me.btnara.Name = "btnara"
        Me.btnara.Size = New System.Drawing.Size(30, 30)
        Me.btnara.TabIndex = 39
        Me.btnara.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label24.Location = New System.Drawing.Point(350, 7)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 13)
        Me.Label24.TabIndex = 129
        Me.Label24.Text = "Arama Degeri:"
        '
        'txtara
        '
        Me.txtara.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtara.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.txtara.Location = New System.Drawing.Point(348, 21)
        Me.txtara.Name = "txtara"
        Me.txtara.Size = New System.Drawing.Size(217, 20)
        Me.txtara.TabIndex = 128
        '
        'btnsil
        '
        Me.btnsil.Image = CType(resources.GetObject("btnsil.Image"), System.Drawing.Image)
        Me.btnsil.Location = New System.Drawing.Point(113, 12)
        Me.btnsil.Name = "btnsil"
        Me.btnsil.Size = New System.Drawing.Size(30, 30)
        Me.btnsil.TabIndex = 37
        Me.btnsil.UseVisualStyleBackColor = True
        '
        'NewButton
        '
        Me.NewButton.Image = CType(resources.GetObject("NewButton.Image"), System.Drawing.Image)
        Me.NewButton.Location = New System.Drawing.Point(7, 12)
        Me.NewButton.Name = "NewButton"
        Me.NewButton.Size = New System.Drawing.Size(30, 30)
        Me.NewButton.TabIndex = 35
        Me.NewButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Image = CType(resources.GetObject("SaveButton.Image"), System.Drawing.Image)
        Me.SaveButton.Location = New System.Drawing.Point(42, 12)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(30, 30)
        Me.SaveButton.TabIndex = 36
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'BankAccountCardForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(968, 449)
        Me.Controls.Add(Me.pnl_tbl_bankahesap)
        Me.Controls.Add(Me.dgv_tbl_bankakarti)
        Me.Controls.Add(Me.grbislem)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BankAccountCardForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Banka Hesap Kartı"
        Me.pnl_tbl_bankahesap.ResumeLayout(False)
        Me.pnl_tbl_bankahesap.PerformLayout()
        CType(Me.dgv_tbl_bankakarti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbislem.ResumeLayout(False)
        Me.grbislem.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl_tbl_bankahesap As Panel
    Friend WithEvents txt_nva_hesapsahibi As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txt_nva_iban As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txt_nva_hesapno As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txt_nva_sube As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents dgv_tbl_bankakarti As DataGridView
    Friend WithEvents grbislem As GroupBox
    Friend WithEvents btnara As Button
    Friend WithEvents Label24 As Label
    Friend WithEvents txtara As TextBox
    Friend WithEvents btnsil As Button
    Friend WithEvents NewButton As Button
    Friend WithEvents SaveButton As Button
    Friend WithEvents lbluyari As Label
    Friend WithEvents btnguncelle As Button
    Friend WithEvents ddl_int_banka_id As ComboBox
    Friend WithEvents hesap_id As DataGridViewTextBoxColumn
    Friend WithEvents banka_id As DataGridViewTextBoxColumn
    Friend WithEvents banka As DataGridViewTextBoxColumn
    Friend WithEvents hesapsahibi As DataGridViewTextBoxColumn
    Friend WithEvents BranchColumn As DataGridViewTextBoxColumn
    Friend WithEvents hesapno As DataGridViewTextBoxColumn
    Friend WithEvents IbanColumn As DataGridViewTextBoxColumn
End Class
