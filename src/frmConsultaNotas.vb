' Declares part of a Windows Forms form: the grid columns, filter combo boxes, labels and cancel
' and uncancel buttons as WithEvents fields, a few private state fields, native bindings to the
' user32 hotkey functions, a public hotkey event and a date field. Because the class is partial,
' every field here is shared state for all methods of the form, and the hotkey bindings work as a
' pair: a hotkey registered under a window handle and ID stays held until it is unregistered with
' that same pair.
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.ServiceModel.Security
Imports Microsoft.VisualBasic.CallType
Imports System.Data.SqlClient
Imports Aspose.Cells
Imports Microsoft.VisualBasic.FileIO
Imports Newtonsoft.Json
Imports SIM_Galrovio.APIIntegracao
Imports SIM_Galrovio.ControlePadrao
Imports SIM_Galrovio.GlobalFilters
Imports SIM_Galrovio.ControlePadrao.ControlModule
Imports SIM_Galrovio.Funcoes
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConsultaNotas
    Inherits System.Windows.Forms.Form

#Region "Código gerado pelo Windows Form Designer"

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Grid column fields, declared WithEvents so methods of the class can attach to them with
    ''' Handles clauses; assigning a new object to such a field moves those handlers from the old
    ''' object to the new one.
    ''' </summary>
    Friend WithEvents numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents serie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents licensed_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents licenciado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFilial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chaveEletronica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clientinscriptiononclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents complementarinfo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aditionalinfo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cancellationreason As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents forceorderautocreation As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipoMovimento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalProdutos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorTotalNota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents baseCalculo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents royalties As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cRoyMkt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cFechada As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike the text columns around it, this column and the ones for obs and conferenciaXML are
    ''' image columns, so their cells show an Image value rather than text.
    ''' </summary>
    Friend WithEvents anexo As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents validado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents obs As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents condPgto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IdTipoNova As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents conferido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents conferenciaXML As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents information As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValorFrete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents desconto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ipi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents suframa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idinvoice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechamentoid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cBonificacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cBonificacaoAprovador As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Combo boxes cbxFilial, cbxPais, cbxBonificacao and cbxClassificacao, each paired with one of
    ''' the numbered labels declared beside them.
    ''' </summary>
    Friend WithEvents cbxFilial As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cbxPais As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' btnCancelar and btnDescancelar are separate buttons, so each click handler runs on its own.
    ''' </summary>
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnDescancelar As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cbxBonificacao As System.Windows.Forms.ComboBox
    Friend WithEvents cbxClassificacao As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' Class-level Dim fields are Private in Visual Basic; only LicenciadoAnexo is Public, so it is
    ''' the one field that other classes can read or set directly.
    ''' </summary>
    Dim imagem As System.Drawing.Bitmap
    Dim corporatename As String
    Dim IdNota As String
    Dim invoice_id As String
    Private token As String
    Private cnpjFormt As String
    Public LicenciadoAnexo As String

#Region "Hotkey"

    ''' <summary>
    ''' Binds a key combination to a window handle and ID; fsModifiers holds modifier flags and vk a
    ''' virtual-key code. SetLastError lets Marshal.GetLastWin32Error report why a False return
    ''' happened, such as the combination already being registered. ExactSpelling binds the name
    ''' without an A or W suffix, and the Ansi setting has no effect because no string is passed.
    ''' </summary>
    <DllImport("user32", EntryPoint:="RegisterHotKey", SetLastError:=True, ExactSpelling:=True, CharSet:=CharSet.Ansi)>
    Private Shared Function RegisterHotKey(ByVal handle As IntPtr, ByVal ID As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Must receive the same handle and ID that were given to RegisterHotKey to release that
    ''' combination.
    ''' </summary>
    <DllImport("user32", EntryPoint:="UnregisterHotKey", SetLastError:=True, ExactSpelling:=True, CharSet:=CharSet.Ansi)>
    Private Shared Function UnregisterHotKey(ByVal handle As IntPtr, ByVal ID As Integer) As Boolean
    End Function

    ''' <summary>
    ''' The signature comes from the HotkeyPressedIDEventHandler delegate, and only code inside this
    ''' class can raise the event with RaiseEvent.
    ''' </summary>
    Public Event HotkeyPressedID As HotkeyPressedIDEventHandler

#End Region

#Region "Recarga"
    ''' <summary>
    ''' Holds Date.MinValue until assigned, so any comparison made before the first assignment sees
    ''' the earliest possible date.
    ''' </summary>
    Private dataRecarga As Date
#End Region

End Class
