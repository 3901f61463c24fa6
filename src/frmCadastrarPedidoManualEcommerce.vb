' Registers a manual e-commerce order for one store, whose CNPJ, id and date the caller sets in
' the public fields before the form loads. On load it locks the marketplace, CNPJ and date inputs
' and fills the marketplace list from active rows of the marketplace table. Leaving the order-code
' box picks the marketplace whose code starts the order code. Saving checks the inputs, writes the
' order to pedidos_manuais keyed by order code and date, and closes the form only on success.
Imports Npgsql

Public Class frmCadastrarPedidoManualEcommerce
    Dim strSQL As String
    Public cnpj_loja As String
    Public id_loja As Integer
    Public data As Date
    Private Sub frmCadastrarPedidoManualEcommerce_Load(sender As Object, e As EventArgs) Handles Me.Load
        cbxMarketplace.Enabled = False
        txtCnpj.Enabled = False
        txtData.Enabled = False
        ' These fields are read here, so the caller must assign them before the form is shown.
        txtCnpj.Text = cnpj_loja
        txtData.Text = data

        carregaMarketplaces()
    End Sub


    Sub carregaMarketplaces()
        cbxMarketplace.Items.Clear()

        strSQL = "select
	id_mkt,
	cod,
	descricao
from
	marketplace m
where
	ativo = 't' "


        Using Conexao As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")
            Conexao.Open()
            Using reader2 As IDataReader = getReader(Conexao, strSQL)
                While reader2.Read
                    ' Each item keeps cod as Valor and descricao as Descricao, which the prefix
                    ' match on leaving the order-code box relies on.
                    cbxMarketplace.Items.Add(New MeuItemData(reader2("cod"), reader2("descricao")))
                End While
                reader2.Close()
            End Using
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        If txtCodPedido.Text = "" Then
            MsgBox("Informe o código do pedido.", vbCritical)
            Exit Sub
        End If

        If txtData.Text = "" Then
            MsgBox("Informe a data do pedido.", vbCritical)
            Exit Sub
        End If

        ' The marketplace box is disabled and filled only by txtCodPedido_Leave, so an empty value
        ' means no marketplace code prefixed the order code.
        If cbxMarketplace.Text = "" Then
            MsgBox("Marketplace não encotrado. Verifique o prefixo do pedido.", vbCritical)
            Exit Sub
        End If

        If mCDec(txtValor.Text) <= 0 Then
            MsgBox("Valor inválido.", vbCritical)
            Exit Sub
        Else

            Dim Tabela As String = "pedidos_manuais"
            Dim colCamposWhere As New Dictionary(Of String, String)
            Dim colCampos As New Dictionary(Of String, String)
            Dim strSQLAux As String

            Using Conexao As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")
                Conexao.Open()

                colCamposWhere.Add("cod_pedido", cSQLString(UCase(txtCodPedido.Text)))
                colCamposWhere.Add("data", cDateSQL(UCase(txtData.Text)))

                colCampos.Add("id_loja", id_loja)
                colCampos.Add("cpf", cSQLString(txtCpf.Text))

                colCampos.Add("total_produtos", cSQLNumber(txtValor.Text))
                colCampos.Add("nota", cSQLString(txtNota.Text))

                colCampos.Add("frete", cSQLNumber(txtFrete.Text))
                colCampos.Add("desconto", cSQLNumber(txtDesconto.Text))

                strSQLAux = SalvarSql(Conexao, colCamposWhere, colCampos, Tabela, False)
                ' An empty return from SalvarSql counts as success; any other text keeps the form
                ' open.
                If strSQLAux = "" Then
                    MsgBox("Salvo com sucesso.", vbInformation)
                Else
                    MsgBox("Erro ao salvar.", vbCritical)
                    Exit Sub
                End If


            End Using

            Close()

        End If

    End Sub

    Private Sub txtCodPedido_Leave(sender As Object, e As EventArgs) Handles txtCodPedido.Leave
        ' Cleared first so an order code with no matching prefix leaves the marketplace blank.
        cbxMarketplace.Text = ""

        If Not txtCodPedido.Text = "" Then
            For Each itm As MeuItemData In cbxMarketplace.Items
                ' Case-insensitive prefix test, so order "mlb123" matches cod "MLB"; if several
                ' codes match, the last one in the list wins.
                If UCase(txtCodPedido.Text) Like UCase(itm.Valor) & "*" Then
                    cbxMarketplace.Text = itm.Descricao
                End If
            Next
        End If

    End Sub
End Class
