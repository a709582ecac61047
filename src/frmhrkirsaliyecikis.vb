' Declares, as one part of a partial Windows Forms class, the form's child controls and the
' private fields that every part of the class can read and write.
Imports System.Data.OleDb
Imports System.Drawing.Text
Imports FastReport
Imports FastReport.Design
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmhrkirsaliyecikis
    Inherits System.Windows.Forms.Form

    'Component designer tarafından gerekli.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses in any part of the class bind to these controls, and
    ''' assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Label16 As Label
    Friend WithEvents txt_int_kdv As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents txt_mny_birimfiyat As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents btnfaturalandir As Button
    Friend WithEvents Label21 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_mny_tutar As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txt_nva_stokkodu As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ddl_int_birim_id As ComboBox
    Friend WithEvents txt_mny_geneltoplam As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents txt_mny_toplamkdvtutari As TextBox
    Friend WithEvents btnstokekle As Button
    Friend WithEvents lbldtyid As Label
    Friend WithEvents txt_int_stok_id As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents pnl_tbl_malzemehareketdetay As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents btnyeni As Button
    Friend WithEvents btnstokcikar As Button
    Friend WithEvents txt_nva_stokadi As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txt_int_siparis_id As TextBox
    Friend WithEvents btndepo As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents MessageLabel As Label
    Friend WithEvents msk_dat_vadetarihi As MaskedTextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents btnvadetarihi As Button

    ''' <summary>
    ''' Dim at class level makes these fields Private, and the New initializers build both objects
    ''' when the form instance is constructed.
    ''' </summary>
    Dim _currentOperator As New operator1
    Dim _database As New veritabani
    ''' <summary>
    ''' These tables and rows start as Nothing, so they must be assigned before use.
    ''' </summary>
    Dim dt, dtcari As DataTable
    Dim dr, drcari As DataRow
    Dim girissaat, islemtarihim, uyari, sql As String
    ''' <summary>
    ''' These Integer fields start at 0, and the String fields above start as Nothing.
    ''' </summary>
    Dim taksitsayisi, stokmiktar, stokid, cariid, ddl_deg, fisno As Integer
    Dim birimfiyati, tutari, toplamtutar As Decimal
    Dim _genericCounter As Integer
    Dim str As String
    ''' <summary>
    ''' odemetarih starts at DateTime.MinValue until assigned.
    ''' </summary>
    Dim odemetarih As DateTime
    Dim fisid As Integer
    ''' <summary>
    ''' _dBNull starts as False.
    ''' </summary>
    Dim _dBNull As Boolean
End Class
