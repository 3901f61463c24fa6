Imports Npgsql

''' <summary>
''' The product royalty rules of one kind, listed from the rule table that its observation and
''' attachment screens take the rule id from, opening those screens for a rule. tipo: "PRODUTO"
''' (sim_regra_royalties_produto), "PRODUTOCLIENTE" (sim_regra_royalties_pxc) or "PRODUTOPRECO"
''' (frmAnexosRegraProdutoPreco keeps its files with the product rules, so these are the
''' sim_regra_royalties_produto ids).
''' </summary>
Public Class frmRoyaltiesProduto
    ''' <summary>
    ''' Set once when the form is built. Only PRODUTOCLIENTE and PRODUTOPRECO get their own
    ''' observation and attachment forms; any other value, PRODUTO included, gets the product forms.
    ''' </summary>
    Private ReadOnly tipo As String

    Public Sub New(tipo As String)
        InitializeComponent()
        Me.tipo = tipo
    End Sub

    Private Sub frmRoyaltiesProduto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only PRODUTOCLIENTE has a table of its own; every other tipo, PRODUTOPRECO among them,
        ' lists sim_regra_royalties_produto.
        Dim tabela As String = If(tipo = "PRODUTOCLIENTE", "sim_regra_royalties_pxc", "sim_regra_royalties_produto")
        dtgRegras.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' The LEFT JOIN keeps rules whose licensee is missing. PostgreSQL sorts their null
            ' name after all others, and DBNull concatenates as empty text, so such a rule with
            ' licensee 7 shows as "7-".
            Using dr As IDataReader = getReader(conn, "SELECT r.id, r.sim_licensed_id, lic.name FROM " & tabela & " r LEFT JOIN licensed lic ON lic.id = r.sim_licensed_id ORDER BY lic.name, r.id")
                While dr.Read
                    ' The first cell is the "id" column that regraSelecionada reads back; the
                    ' second is a label only.
                    dtgRegras.Rows.Add(dr("id"), dr("sim_licensed_id") & "-" & dr("name"))
                End While
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Returns 0 when no row is current, which both button handlers take as nothing selected. The
    ''' id is read from whichever row is current at the moment of the call.
    ''' </summary>
    Private Function regraSelecionada() As Integer
        If dtgRegras.CurrentRow Is Nothing Then Return 0
        Return mCInt(dtgRegras.CurrentRow.Cells("id").Value)
    End Function

    ''' <summary>
    ''' Each rule opens a new, non-modal window, so several observation windows can be open at once.
    ''' These forms also get the logged-in user id from frmMenu.
    ''' </summary>
    Private Sub btnObservacoes_Click(sender As Object, e As EventArgs) Handles btnObservacoes.Click
        If regraSelecionada() = 0 Then Exit Sub
        Select Case tipo
            Case "PRODUTOCLIENTE"
                Dim frm As New frmRoyaltiesProdutoClienteObservacao
                frm.regraID = regraSelecionada()
                frm.usuarioLogadoID = frmMenu.usuarioLogadoID
                frm.Show()
            Case "PRODUTOPRECO"
                Dim frm As New frmRoyaltiesProdutoPrecoObservacao
                frm.regraID = regraSelecionada()
                frm.usuarioLogadoID = frmMenu.usuarioLogadoID
                frm.Show()
            Case Else
                Dim frm As New frmRoyaltiesProdutoObservacao
                frm.regraID = regraSelecionada()
                frm.usuarioLogadoID = frmMenu.usuarioLogadoID
                frm.Show()
        End Select
    End Sub

    ''' <summary>
    ''' Unlike the observation forms, the attachment forms receive only the rule id.
    ''' </summary>
    Private Sub btnAnexos_Click(sender As Object, e As EventArgs) Handles btnAnexos.Click
        If regraSelecionada() = 0 Then Exit Sub
        Select Case tipo
            Case "PRODUTOCLIENTE"
                Dim frm As New frmAnexosRegraProdutoCliente
                frm.regraID = regraSelecionada()
                frm.Show()
            Case "PRODUTOPRECO"
                Dim frm As New frmAnexosRegraProdutoPreco
                frm.regraID = regraSelecionada()
                frm.Show()
            Case Else
                Dim frm As New frmAnexosRegraProduto
                frm.regraID = regraSelecionada()
                frm.Show()
        End Select
    End Sub
End Class
