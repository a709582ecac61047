<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlstdepoliste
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmlstdepoliste))
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtara = New System.Windows.Forms.TextBox()
        Me.dgv_tbl_depoliste = New System.Windows.Forms.DataGridView()
        Me.depo_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depokodu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depoadi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgv_tbl_depoliste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(99, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 13)
        Me.Label14.TabIndex = 134
        Me.Label14.Text = "Depo Kodu/Adı Arama:"
        '
        'txtara
        '
        Me.txtara.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtara.Location = New System.Drawing.Point(219, 5)
        Me.txtara.Name = "txtara"
        Me.txtara.Size = New System.Drawing.Size(421, 20)
        Me.txtara.TabIndex = 133
        '
        'dgv_tbl_depoliste
        '
        Me.dgv_tbl_depoliste.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_tbl_depoliste.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgv_tbl_depoliste.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv_tbl_depoliste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_tbl_depoliste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.depo_id, Me.depokodu, Me.depoadi})
        Me.dgv_tbl_depoliste.Location = New System.Drawing.Point(12, 28)
        Me.dgv_tbl_depoliste.Name = "dgv_tbl_depoliste"
        Me.dgv_tbl_depoliste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_tbl_depoliste.Size = New System.Drawing.Size(628, 222)
        Me.dgv_tbl_depoliste.TabIndex = 132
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
        '
        'depoadi
        '
        Me.depoadi.DataPropertyName = "depoadi"
        Me.depoadi.HeaderText = "Depo Adı"
        Me.depoadi.Name = "depoadi"
        '
        'DepotListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(652, 259)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtara)
        Me.Controls.Add(Me.dgv_tbl_depoliste)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DepotListForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Depo Listesi"
        CType(Me.dgv_tbl_depoliste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label14 As Label
    Friend WithEvents txtara As TextBox
    Friend WithEvents dgv_tbl_depoliste As DataGridView
    Friend WithEvents depo_id As DataGridViewTextBoxColumn
    Friend WithEvents depokodu As DataGridViewTextBoxColumn
    Friend WithEvents depoadi As DataGridViewTextBoxColumn
End Class
