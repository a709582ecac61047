<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtarihsaat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtarihsaat))
        Me.dtp_dat_tarih = New System.Windows.Forms.DateTimePicker()
        Me.secim = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'dtp_dat_tarih
        '
        Me.dtp_dat_tarih.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtp_dat_tarih.Location = New System.Drawing.Point(0, 1)
        Me.dtp_dat_tarih.Name = "dtp_dat_tarih"
        Me.dtp_dat_tarih.Size = New System.Drawing.Size(200, 20)
        Me.dtp_dat_tarih.TabIndex = 0
        '
        'secim
        '
        Me.secim.AutoSize = True
        Me.secim.Location = New System.Drawing.Point(37, 24)
        Me.secim.Name = "secim"
        Me.secim.Size = New System.Drawing.Size(0, 13)
        Me.secim.TabIndex = 1
        '
        'frmtarihsaat
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(201, 23)
        Me.Controls.Add(Me.secim)
        Me.Controls.Add(Me.dtp_dat_tarih)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmtarihsaat"
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tarih"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtp_dat_tarih As System.Windows.Forms.DateTimePicker
    Friend WithEvents secim As System.Windows.Forms.Label
End Class
