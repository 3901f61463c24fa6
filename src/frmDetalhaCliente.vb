' Declares the controls and per-instance state of a Windows Forms window as one part of a partial
' class, so every part of the class can share them. The controls include buttons, text boxes,
' check boxes, combo boxes, a tab control with two pages and a grid with five text columns,
' alongside a handful of plain fields. Every control field is Friend WithEvents, so any procedure
' in the class can attach to its events with a Handles clause.
Imports FirebirdSql.Data.FirebirdClient
Imports System.Data.SqlTypes
Imports SIM_Galrovio.clsBanco
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDetalhaCliente
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one moves any Handles-bound
    ''' handlers to that instance, and setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents btnConsultarReceita As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtRua2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRua1 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtRua3 As System.Windows.Forms.TextBox
    Friend WithEvents txtNomeFantasia As System.Windows.Forms.TextBox
    Friend WithEvents lbNomeFantasia As System.Windows.Forms.Label
    Friend WithEvents ckAtivo As System.Windows.Forms.CheckBox
    Friend WithEvents cbxClassificacaoAux As System.Windows.Forms.ComboBox
    Friend WithEvents txtAtividadePrimaria As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAtividadesSecundarias As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents chkConsultarReceita As System.Windows.Forms.CheckBox
    Friend WithEvents txtDataReceita As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtPercRoy As System.Windows.Forms.TextBox
    Friend WithEvents lblPercRoy As System.Windows.Forms.Label
    Friend WithEvents txtPercMkt As System.Windows.Forms.TextBox
    Friend WithEvents lblMkt As System.Windows.Forms.Label
    Friend WithEvents txtValorServidor As System.Windows.Forms.TextBox
    Friend WithEvents lblServidor As System.Windows.Forms.Label
    Friend WithEvents chkSellOut As System.Windows.Forms.CheckBox
    Friend WithEvents chkGrandeMercado As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpgRevisoes As System.Windows.Forms.TabPage
    Friend WithEvents tpgDados As System.Windows.Forms.TabPage
    Friend WithEvents gbxLicenciados As System.Windows.Forms.GroupBox
    Friend WithEvents dtgLicenciados As System.Windows.Forms.DataGridView
    Friend WithEvents btnObservacoes As Button
    Friend WithEvents chkBloqueioCanadaEPI As CheckBox
    Friend WithEvents cbxPais As ComboBox
    Friend WithEvents Label29 As Label
    ''' <summary>
    ''' Column objects are kept as fields so code can address them by name rather than by index or
    ''' string key.
    ''' </summary>
    Friend WithEvents cLicenciado As DataGridViewTextBoxColumn
    Friend WithEvents cPrimeiraCompra As DataGridViewTextBoxColumn
    Friend WithEvents cUltimaCompra As DataGridViewTextBoxColumn
    Friend WithEvents cPrimeiroPedido As DataGridViewTextBoxColumn
    Friend WithEvents cUltimoPedido As DataGridViewTextBoxColumn
    Friend WithEvents txtMotivoSituacaoEspecial As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents txtSituacaoEspecial As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents txtUltimaConsulta As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents txtSituacaoReceita As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents txtDataSitReceita As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents btnAnexos As Button

    ''' <summary>
    ''' Dim at class level makes this Private and Nothing until assigned, shared by every method of
    ''' this instance.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Public so code outside the class can set it on the instance; it starts as Nothing, and
    ''' clientid starts at 0.
    ''' </summary>
    Public cnpj As String
    Public clientid As Integer

    ''' <summary>
    ''' Private and Nothing until some method of the class assigns it.
    ''' </summary>
    Private token As String
    Private inscription As String

    ''' <summary>
    ''' False until a caller sets it, since Boolean fields default to False.
    ''' </summary>
    Public fromTelaPedido As Boolean

    ''' <summary>
    ''' Private flag, False on construction.
    ''' </summary>
    Dim salvo As Boolean

End Class
