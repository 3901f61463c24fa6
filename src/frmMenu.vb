' Declares the designer-side members of the main menu form. Menu items are declared WithEvents so
' that handlers in the other part of this partial class can attach through Handles clauses. Public
' fields keep the logged-in user's session data on the form instance. Win32 imports let the form
' get and release a device context for its whole window.
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.Threading
Imports System.Data.OleDb

Imports FluentFTP
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without an As clause, so the constant's type comes from its literal, which is
    ''' Integer.
    ''' </summary>
    Const COLOR_WINDOW = 5

    ''' <summary>
    ''' Returns a device context for the entire window, title bar and borders included; each one
    ''' obtained must be passed back to ReleaseDC with the same hwnd.
    ''' </summary>
    Private Declare Function GetWindowDC Lib "user32.dll" (ByVal hwnd As IntPtr) As IntPtr
    ''' <summary>
    ''' Returns 1 when the device context was released and 0 when it was not.
    ''' </summary>
    Private Declare Function ReleaseDC Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal hdc As IntPtr) As Integer

    ''' <summary>
    ''' One As clause types both names as String; both hold Nothing until the login code assigns
    ''' them.
    ''' </summary>
    Public usuarioLogado, usuarioLogadoSenhaMd5 As String
    ''' <summary>
    ''' Both are Integer and default to 0 until assigned, so a zero id cannot be told apart from one
    ''' that was never set.
    ''' </summary>
    Public usuarioLogadoID, profileID As Integer

    ''' <summary>
    ''' Dim at class level makes this field Private to the form and shared by all its methods, so
    ''' each query built here overwrites the text of the last one.
    ''' </summary>
    Dim strSQL As String


    Private Const WM_PAINT As Integer = &H85

    ''' <summary>
    ''' Container the designer fills with components that must be disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents makes each Handles clause follow whatever item is assigned to the field, so
    ''' replacing an item moves its handlers to the new one.
    ''' </summary>
    Friend WithEvents SKUsAprovadosUltimos30DiasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlanejamentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlanejamentoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlanejamentoRoyaltiesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlanejamentoExportacaoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlanejamentoRoyaltiesExportacaoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CFOPDeParaDevClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XMLsPendentesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdutoFechamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComplementoFranquiasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComplementoFechamentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaNotasAutorizadasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RepresentaçãoProjeçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmitirNotasPiratariaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmitirNotasRoyaltiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfAdicionaisPorCategoriasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmitirNotasMarketingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmitirNotaMarketingFranquiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmitirNotaRoyaltiesFranquiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmitirNotaEcommerceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaxaDeAdesãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RepresentaçãoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExclusividadeDeVendasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotasEmitidasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaSaldoPedidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsutaPrevisãoFechamentossToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotasEmitidasToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FechamentoEcommerceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FechamentosPendentesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CadastrarDocaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CadastrarMarketplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FechamentosRealizadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaAtualizaClassificaçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AtualizarReceitaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CadastrarExclusividadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
