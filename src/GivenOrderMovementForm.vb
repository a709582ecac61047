' Declares, as a designer-generated partial Windows Forms class, the window's controls along with
' two helper objects and a set of working fields that the class's members share. No methods or
' logic appear here. The fields hold state between event handlers, so values written by one
' handler stay visible to later ones.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmhrksiparisverilen
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets code in the assembly reach each control and lets methods bind to its
    ''' events through Handles clauses; each stays Nothing until assigned.
    ''' </summary>
    Friend WithEvents ddl_int_birim_id As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_mny_tutar As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents btnmalzemekartiac As Button
    Friend WithEvents txt_nva_stokkodu As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents txt_mny_toplamaratoplam As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents txt_mny_toplamtutar As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents txt_mny_toplamkdvtutari As TextBox
    Friend WithEvents btnfisliste As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents txt_int_toplammiktar As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txt_nva_aciklama As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents lbluyari As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents dgv_tbl_stokhareket As DataGridView
    Friend WithEvents txt_mny_geneltoplam As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents txt_mny_toplamiskonto As TextBox
    Friend WithEvents pnl_tbl_malzemehareket As Panel
    Friend WithEvents txt_int_siparis_id As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents btnirsaliye As Button
    Friend WithEvents Label29 As Label
    Friend WithEvents txt_int_irsaliye_id As TextBox
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button

    ''' <summary>
    ''' Both objects are created when the form instance is constructed, so all members of this form
    ''' share the same two instances for its lifetime.
    ''' </summary>
    Dim _operations As New operator1
    Dim _database As New veritabani
    ''' <summary>
    ''' Every table and row starts as Nothing and must be assigned before its columns are read, or a
    ''' NullReferenceException follows.
    ''' </summary>
    Dim _mainTable, _secondaryTable, dtmalzeme, dtmalzemehareketdetay, dtcari, dtfisdetay, dtfaturabaslik As DataTable
    Dim _row, _secondRow, drmalzeme, drstokfisdetay, drstokfisbaslik, drcari, drhareket, drmalzemehareket, drmalzemehareketdetay, drfisdetay, drfaturabaslik As DataRow
    Dim girissaat, islemtarihim, _warningMessage, sql, sqlmalzeme, sqlcari, sqlmalzemehareketdetay As String
    ''' <summary>
    ''' Integer fields start at zero and String fields at Nothing.
    ''' </summary>
    Dim taksitsayisi, malzememiktar, malzemeid, cariid, _memberId, malzemehareketid, malzemehareketdetayid, _selectedComboValue As Integer
    Dim faturano As Integer
    Dim birimfiyati, tutari, toplamtutar As Decimal
    Dim _initialIndex, faturaid As Integer
    Dim str As String
    ''' <summary>
    ''' Until set, this holds Date.MinValue.
    ''' </summary>
    Dim odemetarih As Date
End Class
