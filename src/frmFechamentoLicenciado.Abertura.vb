' Sets up the closing form when it loads. It makes the header text boxes read-only, loads
' configuration and checks for an existing preview, then shows or hides the buttons accordingly.
' It loads credits and preview data, and gives the sales and returns grids the same three-item
' filter menu. The permission check runs last, so it can hide edit buttons whatever earlier steps
' decided.
Partial Public Class frmFechamentoLicenciado
    Inherits System.Windows.Forms.Form

    Private Sub frmFechamentoLicenciado_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The cancel button takes the register button's spot, so the two occupy one place and
        ' possuiPrevia decides which can show.
        btnCancelarPrevia.Location = btnRegistrarPrevia.Location
        btnCancelarPrevia.Visible = False

        txtLicenciado.ReadOnly = True
        txtAnoMes.ReadOnly = True
        txtRoyaltiesPadrao.ReadOnly = True
        txtDiasTroca.ReadOnly = True
        txtDiasDevolucao.ReadOnly = True
        getCfgBonificacaoBrinde()
        getCfgMkt()

        ' The possuiPrevia check below follows this call.
        verificaPrevia()

        If possuiPrevia = True Then
            btnRegistrarPrevia.Visible = False

            If validaPermissao("fechamento_edit") Then
                btnCancelarPrevia.Visible = True
            End If
        Else
            btnSalvar.Visible = False
        End If

        carregaCreditos()
        carregaPreviaFechamento()

        dtgDevolucao.AllowUserToAddRows = False
        dtgVendas.AllowUserToAddRows = False

        Dim menuVendas As New ContextMenuStrip()

        menuVendas.Items.Add("Pesquisar esta célula.")
        ' The handler goes on the item just added, found as the last index.
        AddHandler menuVendas.Items(menuVendas.Items.Count - 1).Click, AddressOf filtracelula

        menuVendas.Items.Add("Digitar texto para pesquisa.")
        AddHandler menuVendas.Items(menuVendas.Items.Count - 1).Click, AddressOf digitarTexto

        menuVendas.Items.Add("Mostrar tudo.")
        AddHandler menuVendas.Items(menuVendas.Items.Count - 1).Click, AddressOf exibirtudo

        dtgVendas.ContextMenuStrip = menuVendas

        Dim menuDevolucao As New ContextMenuStrip()

        menuDevolucao.Items.Add("Pesquisar esta célula.")
        AddHandler menuDevolucao.Items(menuDevolucao.Items.Count - 1).Click, AddressOf filtracelula

        menuDevolucao.Items.Add("Digitar texto para pesquisa.")
        AddHandler menuDevolucao.Items(menuDevolucao.Items.Count - 1).Click, AddressOf digitarTexto

        menuDevolucao.Items.Add("Mostrar tudo.")
        AddHandler menuDevolucao.Items(menuDevolucao.Items.Count - 1).Click, AddressOf exibirtudo

        dtgDevolucao.ContextMenuStrip = menuDevolucao

        If fechamentoInvalido Then
        End If

        ' Coming last, this overrides the visibility set above; for example, Salvar shown because
        ' a preview exists is hidden again without the permission.
        If validaPermissao("fechamento_edit") = False Then
            btnRegistrarPrevia.Visible = False
            btnAntecipacao.Visible = False
            btnSalvar.Visible = False
        End If

    End Sub


End Class
