' Declares the controls and the working state of a Windows Forms form class, with the controls
' held as Friend WithEvents fields. The FastReport imports bring that library's types into scope
' for this file only. The two service objects are created once for each form instance. The
' DataTable, DataRow, string, number and date fields are visible to every member of the class, so
' their values carry over between event handlers until they are overwritten.
Imports FastReport
Imports FastReport.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmhrkfaturasatis
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events. Assigning a new control to
    ''' one of these fields moves its handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents Label17 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents txtara As TextBox
    Friend WithEvents btnyenistok As Button
    Friend WithEvents txt_nva_barkod As TextBox
    Friend WithEvents btnyenifatura As Button
    Friend WithEvents btnstokcikar As Button
    Friend WithEvents btnstokekle As Button
    Friend WithEvents txt_mny_birimfiyat As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents txt_int_miktar As TextBox
    Friend WithEvents txt_int_iskonto As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txt_int_kdv As TextBox
    Friend WithEvents txt_nva_aciklama As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents pnl_tbl_malzemehareketdetay As Panel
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
    Friend WithEvents txt_nva_stokkodu As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents txt_int_siparis_id As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents txt_int_irsaliye_id As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents msk_dat_vadetarihi As MaskedTextBox
    Friend WithEvents btnvadetarihi As Button
    Friend WithEvents Label37 As Label

    ''' <summary>
    ''' Field initializers run while the form is being constructed, so each form instance gets its
    ''' own pair of objects. Dim at class level makes these fields Private.
    ''' </summary>
    Dim _operationService As New operator1
    Dim _database As New veritabani

    ''' <summary>
    ''' A Dim list with one trailing As clause gives every name that type, so all six fields are
    ''' DataTable and hold Nothing until they are assigned.
    ''' </summary>
    Dim _dataTable, dtmalzeme, dtmalzemehareketdetay, dtcari, dtfisdetay, dtfaturabaslik As DataTable

    ''' <summary>
    ''' All ten names here are DataRow fields and start as Nothing.
    ''' </summary>
    Dim _dataRow, drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay, drfisdetay, drfaturabaslik As DataRow

    Dim girissaat As String
    Dim islemtarihim As String
    Dim uyari As String
    Dim sql As String
    Dim sqlmalzeme As String
    Dim sqlcari As String
    Dim sqlmalzemehareketdetay As String
    ''' <summary>
    ''' Integer fields read as 0 until they are first assigned.
    ''' </summary>
    Dim taksitsayisi As Integer
    Dim malzememiktar As Integer
    Dim malzemeid As Integer  'malzeme veya stok id
    Dim cariid As Integer  'cari id
    Dim uyeid As Integer  'uye id
    Dim malzemehareketid As Integer 'malzeme hareket id 
    Dim malzemehareketdetayid As Integer  'stok hareket detay id
    Dim ddl_deg As Integer
    Dim faturano As Integer
    ''' <summary>
    ''' Decimal stores base-10 fractions exactly, so a sum such as 0.1 + 0.2 equals 0.3, which
    ''' Double does not guarantee.
    ''' </summary>
    Dim birimfiyati As Decimal        'virgül ondalıklı sayı
    Dim tutari As Decimal           'virgül ondalıklı sayı
    Dim toplamtutar As Decimal        'virgül ondalıklı sayı
    Dim _currentPage As Integer    'fisid aktarma için

    Dim faturaid As Integer


    Dim str As String       'tarih ay yıl saat vb gösterim
    ''' <summary>
    ''' DateTime is a value type, so until it is assigned this field holds DateTime.MinValue rather
    ''' than Nothing.
    ''' </summary>
    Dim odemetarih As DateTime  'ödeme tarihini tarih formatına çevirip tarih hesaplama formulünde kullanmak için


End Class
