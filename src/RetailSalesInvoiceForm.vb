' Declares the controls and working state for a Windows Forms invoice-entry form: text boxes,
' combo boxes, buttons, labels, a panel, a due-date masked box, and a stock-movement grid with its
' typed columns, plus totals boxes for discount, subtotal, VAT and grand total. It also holds
' helper objects, DataTables, DataRows and scalar fields. The layout code and event handlers live
' in the other half of this partial class and would fill and read these fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmhrkfaturaperakendesatis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container the Windows Forms designer pattern uses to hold non-visual components so that they
    ''' can be disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses anywhere in this partial class bind to each control's
    ''' events, and it makes the control reachable from elsewhere in the assembly.
    ''' </summary>
    Friend WithEvents Label4 As Label
    Friend WithEvents txt_nva_stokadi As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents ddl_int_birim_id As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_mny_tutar As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents btnmalzemekartiac As Button
    Friend WithEvents pnl_tbl_malzemehareketdetay As Panel
    Friend WithEvents Label33 As Label
    Friend WithEvents ddl_int_kdvdahilharic_id As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents dgv_tbl_stokhareket As DataGridView
    Friend WithEvents Label29 As Label
    Friend WithEvents ddl_int_odemeturu As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents ddl_int_odeme As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents lbluyari As Label
    Friend WithEvents txt_mny_geneltoplam As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents txt_mny_toplamkdvtutari As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents txt_mny_toplamaratoplam As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents txt_mny_toplamiskonto As TextBox
    ''' <summary>
    ''' Hidden-key columns and visible columns are declared side by side, so code can read both the
    ''' id and the display value from the same grid row.
    ''' </summary>
    Friend WithEvents stok_id As DataGridViewTextBoxColumn
    Friend WithEvents stokhareket_id As DataGridViewTextBoxColumn
    Friend WithEvents fatura_id As DataGridViewTextBoxColumn
    Friend WithEvents fis_id As DataGridViewTextBoxColumn
    Friend WithEvents stokkodu As DataGridViewTextBoxColumn
    Friend WithEvents stokadi As DataGridViewTextBoxColumn
    Friend WithEvents miktar As DataGridViewTextBoxColumn
    Friend WithEvents birim As DataGridViewTextBoxColumn
    Friend WithEvents birim_id As DataGridViewTextBoxColumn
    Friend WithEvents birimfiyat As DataGridViewTextBoxColumn
    Friend WithEvents tutar As DataGridViewTextBoxColumn
    Friend WithEvents indirim As DataGridViewTextBoxColumn
    Friend WithEvents indirimtutari As DataGridViewTextBoxColumn
    Friend WithEvents Kdv As DataGridViewTextBoxColumn
    Friend WithEvents kdvtutari As DataGridViewTextBoxColumn
    Friend WithEvents geneltutar As DataGridViewTextBoxColumn
    Friend WithEvents msk_dat_vadetarihi As MaskedTextBox
    Friend WithEvents btnvadetarihi As Button
    Friend WithEvents Label37 As Label

    ''' <summary>
    ''' These helpers are created as field initializers, so they exist before any event handler of
    ''' the form runs.
    ''' </summary>
    Private _operationHelper As New operator1
    Private _database As New veritabani

    ''' <summary>
    ''' Class-level Dim is Private, and each of these tables stays Nothing until some method assigns
    ''' it.
    ''' </summary>
    Dim _dataTable As DataTable
    Dim dtmalzeme As DataTable
    Dim dtmalzemehareketdetay As DataTable
    Dim dtcari As DataTable
    Dim dtfisdetay As DataTable
    Dim dtfaturabaslik As DataTable

    Dim _dataRow As DataRow
    Dim drmalzeme As DataRow
    Dim drstokfisdetay As DataRow
    Dim drstokfisbaslik As DataRow
    Dim drcari As DataRow
    Dim drhareket As DataRow
    Dim drmalzemehareket As DataRow
    Dim drmalzemehareketdetay As DataRow
    Dim drfisdetay As DataRow
    Dim drfaturabaslik As DataRow

    Dim girissaat As String
    Dim islemtarihim As String
    Dim uyari As String
    ''' <summary>
    ''' In VB.NET every name before a shared As clause takes that type, so all four of these
    ''' variables are Strings.
    ''' </summary>
    Dim sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String

    ''' <summary>
    ''' All eight of these are Integers and start at zero.
    ''' </summary>
    Dim taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, _dropdownValue As Integer

    Dim faturano As Integer
    ''' <summary>
    ''' Decimal keeps money values exact and avoids the rounding drift of Double.
    ''' </summary>
    Dim birimfiyati, tutari, toplamtutar As Decimal
    Dim _currentPage As Integer
    Dim faturaid As Integer

    Dim str As String
    ''' <summary>
    ''' Until it is assigned, this holds Date.MinValue rather than Nothing.
    ''' </summary>
    Dim odemetarih As Date

End Class
