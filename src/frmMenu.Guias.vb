Imports System.Configuration
Imports Npgsql

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens frm as a tab of tbcGuias titled titulo, in the pattern of
    ''' frmPainelConferencia.abreNotasInvalidas1. Every menu item opens its screen through here.
    ''' </summary>
    Public Sub abrirGuia(frm As Form, titulo As String)
        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        frm.ControlBox = False
        frm.Dock = DockStyle.Fill
        tbcGuias.TabPages.Add(titulo)
        tbcGuias.TabPages.Item(tbcGuias.TabPages.Count - 1).Controls.Add(frm)
        tbcGuias.SelectedTab = tbcGuias.TabPages.Item(tbcGuias.TabPages.Count - 1)
        frm.Show()
        tbcGuias.Visible = True
    End Sub

    ''' <summary>Closing a tab closes the screen it holds, so the menu opens that screen anew.</summary>
    Private Sub tbcGuias_FechaTela(sender As Object, e As ControlEventArgs) Handles tbcGuias.ControlRemoved
        For Each frm In e.Control.Controls.OfType(Of Form).ToList()
            frm.Dispose()
        Next
    End Sub

    ''' <summary>Opens the logged user's open pending items.</summary>
    Private Sub PendênciasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PendênciasToolStripMenuItem.Click
        abrirGuia(New frmPendencias, PendênciasToolStripMenuItem.Text)
    End Sub

    Private Sub ConsultaPedidoTempToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultaPedidoTempToolStripMenuItem.Click
        abrirGuia(frmConsultaPedidos, ConsultaPedidoTempToolStripMenuItem.Text)
    End Sub

    Private Sub RelatórioFaturamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RelatórioFaturamentoToolStripMenuItem.Click
        abrirGuia(frmConsultaNotas, RelatórioFaturamentoToolStripMenuItem.Text)
    End Sub

    Private Sub PainelConferenciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PainelConferenciaToolStripMenuItem.Click
        abrirGuia(frmPainelConferencia, PainelConferenciaToolStripMenuItem.Text)
    End Sub

    ''' <summary>The logged user's workflow of FAP sheets: pending, checked and finished.</summary>
    Private Sub MasterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MasterToolStripMenuItem.Click
        abrirGuia(frmListaWorkflow, MasterToolStripMenuItem.Text)
    End Sub

    ''' <summary>Licensees with price-table items waiting for import.</summary>
    Private Sub carregaTabelasPrecoPendentes()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, "SELECT DISTINCT sim_licensed_id FROM sim_tabela_preco_ean ORDER BY 1")
                licencasTabelaPendente.Clear()
                While dr.Read
                    licencasTabelaPendente.Add(mCInt(dr(0)))
                End While
            End Using
        End Using
    End Sub

    ''' <summary>Shows the ticket alert, blinking, while the user has a pending ticket notice.</summary>
    Private Sub tmrAvisaChamado_Tick(sender As Object, e As EventArgs) Handles tmrAvisaChamado.Tick
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("SELECT COALESCE(SUM(pendente), 0) FROM chamado_aviso WHERE usuario_id=@usuario", conn)
                cmd.Parameters.AddWithValue("@usuario", usuarioLogadoID)
                lblChamadoPendente.Visible = mCInt(cmd.ExecuteScalar()) > 0
            End Using
        End Using
        If lblChamadoPendente.Visible Then tmrPiscaChamado.Start() Else tmrPiscaChamado.Stop()
    End Sub

    Private Sub tmrPiscaChamado_Tick(sender As Object, e As EventArgs) Handles tmrPiscaChamado.Tick
        lblChamadoPendente.ForeColor = If(lblChamadoPendente.ForeColor = Color.Red, SystemColors.ButtonFace, Color.Red)
    End Sub

    ''' <summary>The address of a page of the web system, from the setting UrlSimControleWeb.</summary>
    Public Function UrlSimControleWeb(page As String) As String
        Return ConfigurationManager.AppSettings("UrlSimControleWeb") & page
    End Function

    ''' <summary>Closing the menu ends the program: it closes the hidden login, the application's main form.</summary>
    Private Sub frmMenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        For Each login In Application.OpenForms.OfType(Of frmLogin).ToList()
            login.Close()
        Next
    End Sub
End Class
