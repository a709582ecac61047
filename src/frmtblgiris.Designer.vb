<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtblgiris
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtblgiris))
        Me.pnl_tbl_kullanici = New System.Windows.Forms.Panel()
        Me.btnlisansla = New System.Windows.Forms.Button()
        Me.lbllisansno = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtlisansno = New System.Windows.Forms.TextBox()
        Me.lbluyari = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btngiris = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_nva_sifre = New System.Windows.Forms.TextBox()
        Me.txt_nva_kod = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcpuno = New System.Windows.Forms.TextBox()
        Me.lbllisansuyari = New System.Windows.Forms.Label()
        Me.pnl_tbl_kullanici.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_tbl_kullanici
        '
        Me.pnl_tbl_kullanici.BackColor = System.Drawing.Color.White
        Me.pnl_tbl_kullanici.Controls.Add(Me.btnlisansla)
        Me.pnl_tbl_kullanici.Controls.Add(Me.lbllisansno)
        Me.pnl_tbl_kullanici.Controls.Add(Me.Label4)
        Me.pnl_tbl_kullanici.Controls.Add(Me.txtlisansno)
        Me.pnl_tbl_kullanici.Controls.Add(Me.lbluyari)
        Me.pnl_tbl_kullanici.Controls.Add(Me.Label3)
        Me.pnl_tbl_kullanici.Controls.Add(Me.btngiris)
        Me.pnl_tbl_kullanici.Controls.Add(Me.Label2)
        Me.pnl_tbl_kullanici.Controls.Add(Me.txt_nva_sifre)
        Me.pnl_tbl_kullanici.Controls.Add(Me.txt_nva_kod)
        Me.pnl_tbl_kullanici.Controls.Add(Me.Label1)
        Me.pnl_tbl_kullanici.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.pnl_tbl_kullanici.Location = New System.Drawing.Point(140, 109)
        Me.pnl_tbl_kullanici.Name = "pnl_tbl_kullanici"
        Me.pnl_tbl_kullanici.Size = New System.Drawing.Size(329, 189)
        Me.pnl_tbl_kullanici.TabIndex = 34
        '
        'btnlisansla
        '
        Me.btnlisansla.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnlisansla.Location = New System.Drawing.Point(237, 135)
        Me.btnlisansla.Name = "btnlisansla"
        Me.btnlisansla.Size = New System.Drawing.Size(68, 21)
        Me.btnlisansla.TabIndex = 42
        Me.btnlisansla.Text = "Lisansla"
        Me.btnlisansla.UseVisualStyleBackColor = True
        '
        'lbllisansno
        '
        Me.lbllisansno.AutoSize = True
        Me.lbllisansno.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lbllisansno.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.lbllisansno.Location = New System.Drawing.Point(62, 118)
        Me.lbllisansno.Name = "lbllisansno"
        Me.lbllisansno.Size = New System.Drawing.Size(62, 13)
        Me.lbllisansno.TabIndex = 41
        Me.lbllisansno.Text = "Lisans No:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label4.Location = New System.Drawing.Point(59, 159)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(210, 13)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "İletişim:05550000000 ornek.example"
        '
        'txtlisansno
        '
        Me.txtlisansno.Location = New System.Drawing.Point(63, 135)
        Me.txtlisansno.Name = "txtlisansno"
        Me.txtlisansno.Size = New System.Drawing.Size(171, 20)
        Me.txtlisansno.TabIndex = 40
        '
        'lbluyari
        '
        Me.lbluyari.AutoSize = True
        Me.lbluyari.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lbluyari.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbluyari.Location = New System.Drawing.Point(66, 132)
        Me.lbluyari.Name = "lbluyari"
        Me.lbluyari.Size = New System.Drawing.Size(0, 13)
        Me.lbluyari.TabIndex = 35
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label3.Location = New System.Drawing.Point(58, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(138, 13)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Demo Kullanıcı:1 Şifre:1"
        Me.Label3.Visible = False
        '
        'btngiris
        '
        Me.btngiris.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btngiris.Image = CType(resources.GetObject("btngiris.Image"), System.Drawing.Image)
        Me.btngiris.Location = New System.Drawing.Point(211, 58)
        Me.btngiris.Name = "btngiris"
        Me.btngiris.Size = New System.Drawing.Size(100, 53)
        Me.btngiris.TabIndex = 38
        Me.btngiris.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label2.Location = New System.Drawing.Point(172, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Şifre:"
        '
        'txt_nva_sifre
        '
        Me.txt_nva_sifre.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_sifre.Location = New System.Drawing.Point(211, 32)
        Me.txt_nva_sifre.Name = "txt_nva_sifre"
        Me.txt_nva_sifre.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_nva_sifre.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_sifre.TabIndex = 19
        '
        'txt_nva_kod
        '
        Me.txt_nva_kod.AcceptsReturn = True
        Me.txt_nva_kod.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_nva_kod.Location = New System.Drawing.Point(211, 6)
        Me.txt_nva_kod.Multiline = True
        Me.txt_nva_kod.Name = "txt_nva_kod"
        Me.txt_nva_kod.Size = New System.Drawing.Size(100, 20)
        Me.txt_nva_kod.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Label1.Location = New System.Drawing.Point(121, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Kullanıcı Kodu:"
        '
        'txtcpuno
        '
        Me.txtcpuno.Location = New System.Drawing.Point(25, 244)
        Me.txtcpuno.Name = "txtcpuno"
        Me.txtcpuno.Size = New System.Drawing.Size(100, 20)
        Me.txtcpuno.TabIndex = 35
        Me.txtcpuno.UseSystemPasswordChar = True
        Me.txtcpuno.Visible = False
        '
        'lbllisansuyari
        '
        Me.lbllisansuyari.AutoSize = True
        Me.lbllisansuyari.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lbllisansuyari.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.lbllisansuyari.Location = New System.Drawing.Point(31, 89)
        Me.lbllisansuyari.Name = "lbllisansuyari"
        Me.lbllisansuyari.Size = New System.Drawing.Size(57, 13)
        Me.lbllisansuyari.TabIndex = 42
        Me.lbllisansuyari.Text = "Lisanssız"
        '
        'frmtblgiris
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(773, 310)
        Me.Controls.Add(Me.lbllisansuyari)
        Me.Controls.Add(Me.txtcpuno)
        Me.Controls.Add(Me.pnl_tbl_kullanici)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmtblgiris"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kolay Karlı Önmuhasebe Giriş Ekranı ornek.example"
        Me.pnl_tbl_kullanici.ResumeLayout(False)
        Me.pnl_tbl_kullanici.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnl_tbl_kullanici As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_nva_sifre As TextBox
    Friend WithEvents txt_nva_kod As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btngiris As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents lbluyari As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtcpuno As TextBox
    Friend WithEvents lbllisansno As Label
    Friend WithEvents txtlisansno As TextBox
    Friend WithEvents lbllisansuyari As Label
    Friend WithEvents btnlisansla As Button
End Class
