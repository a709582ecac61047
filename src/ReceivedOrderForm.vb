' Declares the controls and the working state of a Windows Forms form, as a partial class marked
' as designer-generated. Every control is a Friend WithEvents field, so a method of this class
' with a Handles clause stays attached to whichever object the field holds, and assigning a new
' object to the field moves those handlers to it. Beyond the controls, class-level tables, rows,
' strings, numbers and a date live as long as the form instance, are shared by all of its instance
' methods, and keep their values from one call to the next.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmhrksiparisalinan
    Inherits System.Windows.Forms.Form

    'Bileşen tasarımcısı tarafından gerekli
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls directly, not only code in
    ''' this form.
    ''' </summary>
    Friend WithEvents btnfaturaguncelle As Button
    Friend WithEvents txt_nva_aciklama As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtara As TextBox
    Friend WithEvents btnyenistok As Button
    Friend WithEvents txt_nva_barkod As TextBox
    Friend WithEvents btnyenifatura As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txt_int_toplammiktar As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents btnstokcikar As Button
    Friend WithEvents btnstokekle As Button
    Friend WithEvents txt_mny_birimfiyat As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents txt_int_miktar As TextBox
    Friend WithEvents txt_int_iskonto As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txt_int_kdv As TextBox
    Friend WithEvents txt_mny_toplamtutar As TextBox
    Friend WithEvents txt_nva_stokkodu As TextBox
    Friend WithEvents btnfisliste As Button
    Friend WithEvents pnl_tbl_malzemehareketdetay As Panel
    Friend WithEvents Label33 As Label
    Friend WithEvents ddl_int_kdvdahilharic_id As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents lbldtyid As Label
    Friend WithEvents txt_int_stok_id As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents txt_nva_stokadi As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents ddl_int_birim_id As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_mny_tutar As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents btnmalzemekartiac As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents txt_int_siparis_id As TextBox
    Friend WithEvents msk_dat_faturasaati As MaskedTextBox
    Friend WithEvents txt_nva_durumu As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents lbluyari As Label
    Friend WithEvents dgv_tbl_stokhareket As DataGridView
    Friend WithEvents Label25 As Label
    Friend WithEvents txt_mny_toplamkdvtutari As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents txt_mny_toplamaratoplam As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents txt_mny_geneltoplam As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents pnl_tbl_malzemehareket As Panel
    Friend WithEvents txt_int_stokhareket_id As TextBox
    Friend WithEvents txt_int_fatura_id As TextBox
    Friend WithEvents ddl_int_depocikis_id As ComboBox
    Friend WithEvents msk_dat_gecerliliktarihi As MaskedTextBox
    Friend WithEvents btnfiilisevktarih As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents btnfaturaolustur As Button
    Friend WithEvents txt_int_cari_id As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txt_nva_cariadi As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents btncarikartac As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_nva_carikodu As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents ddl_int_faturaislemturu_id As ComboBox
    Friend WithEvents txt_nva_faturano As TextBox
    Friend WithEvents msk_dat_faturatarihi As MaskedTextBox
    Friend WithEvents btnfaturatarihsec As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents txt_mny_toplamiskonto As TextBox
    Friend WithEvents btnfaturalandir As Button
    ''' <summary>
    ''' These grid columns are all text-box columns. A cell's Value comes back typed as Object, so
    ''' it has to be converted before it is used in arithmetic.
    ''' </summary>
    Friend WithEvents stok_id As DataGridViewTextBoxColumn
    Friend WithEvents siparisdetay_id As DataGridViewTextBoxColumn
    Friend WithEvents fatura_id As DataGridViewTextBoxColumn
    Friend WithEvents siparisbaslik_id As DataGridViewTextBoxColumn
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
    Friend WithEvents btnirsaliye As Button
    Friend WithEvents Label23 As Label
    Friend WithEvents txt_int_irsaliye_id As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Label35 As Label
    Friend WithEvents txt_int_teklifbaslik_id As TextBox

    ''' <summary>
    ''' A Dim at class level is Private. Because of New, both objects are created while the form
    ''' instance is being constructed, before any of its methods can run.
    ''' </summary>
    Dim _orderOperator As New operator1
    Dim _database As New veritabani
    ''' <summary>
    ''' These DataTable fields have no New, so each stays Nothing until it is assigned. Reading Rows
    ''' or Columns before that throws a NullReferenceException.
    ''' </summary>
    Dim _orderDetailTable As DataTable, _stockMovementTable As DataTable, dtmalzeme As DataTable, dtmalzemehareketdetay As DataTable, dtcari As DataTable, dtfisdetay As DataTable, dtfaturabaslik As DataTable
    ''' <summary>
    ''' Like the tables, every DataRow here starts as Nothing and holds whatever row was last
    ''' assigned, even after that row's table has changed.
    ''' </summary>
    Dim _orderDetailRow As DataRow, _stockMovementRow As DataRow, drmalzeme As DataRow, drstokfisdetay As DataRow, drstokfisbaslik As DataRow, drcari As DataRow, drhareket As DataRow, drmalzemehareket As DataRow, drmalzemehareketdetay As DataRow, drfisdetay As DataRow, drfaturabaslik As DataRow
    ''' <summary>
    ''' String fields start as Nothing rather than an empty string. Concatenation with &amp; treats
    ''' Nothing as empty, but calling a method on it throws.
    ''' </summary>
    Dim girissaat As String
    Dim islemtarihim As String
    Dim uyari As String
    Dim sql As String, sqlmalzeme As String, sqlcari As String, sqlmalzemehareketdetay As String
    ''' <summary>
    ''' With a single As at the end of the list, all nine names are Integer. Each starts at 0, so 0
    ''' cannot be told apart from a value that was never set.
    ''' </summary>
    Dim taksitsayisi, malzememiktar, malzemeid, cariid, uyeid, malzemehareketid, malzemehareketdetayid, ddl_deg, faturano As Integer
    ''' <summary>
    ''' Decimal keeps base-10 fractions exact, so 0.1 + 0.2 equals 0.3, unlike Double. All three
    ''' start at 0.
    ''' </summary>
    Dim birimfiyati, tutari, toplamtutar As Decimal
    ''' <summary>
    ''' Its default of 0 is also the index of the first grid row, so an unset value silently points
    ''' at row 0.
    ''' </summary>
    Dim RowIndex As Integer
    Dim faturaid As Integer
    Dim str As String
    ''' <summary>
    ''' Until it is assigned, this holds Date.MinValue, which is midnight on 1 January of year 1.
    ''' </summary>
    Dim odemetarih As Date
End Class
