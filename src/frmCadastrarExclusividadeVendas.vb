Imports Npgsql

Public Class frmCadastrarExclusividadeVendas

    ' Variável para conter o número do rule_id
    Private Property rule_id As Integer
    ' Variável que indica se o programa está sendo executado para poder fazer uma edição de regras de exclusividade de vendas cadastradas
    Private Property isAllowedToEdit As Boolean
    ' Variável que contém o comando SQL que será executado pelo banco  de dados
    Private Property strSQL As String
    ' Variável que armazena a lista de CNPJ problemáticos - que não existem - no caso da inclusão manual de lista de CNPJ's a serem considerados com regras de exclusividade
    Private Property listProblematicCnpj As List(Of String) = New List(Of String)
    ' Variável que armazena a lista de CNPJ problemáticos - que não existem - no caso da inclusão manual de lista de CNPJ's a NÃO serem considerados com regras de exclusividade
    Private Property listProblematicCnpjDesconsiderar As List(Of String) = New List(Of String)
    ' Variável que armazena o dicionário de categorias selecionadas para a regra
    Private Property dicCategoriasRegras As New Dictionary(Of Integer, Categoria)
    ' Variável que guarda a referência pesquisada no popUp de pesquisa de produto
    Public Shared Property referenciaPesquisada As String
    ' Lista das tabelas que reconhecem a regra
    Public ReadOnly Property salesExclusivityTables As List(Of String) = New List(Of String) From {"exclusividade_venda_client",
                                                                                                    "exclusividade_venda_licensed",
                                                                                                    "exclusividade_venda_classification",
                                                                                                    "exclusividade_venda_category",
                                                                                                    "exclusividade_venda_product",
                                                                                                    "exclusividade_venda_client_desconsiderar",
                                                                                                    "exclusividade_venda_email"}

    ''' <summary>
    ''' Função construtora da classe. 
    ''' </summary>
    ''' <param name="rule_id">Inteiro que indica se é um rule_id válido - caso seja informado - ou 0 para indicar que é um cadastro de uma nova regra</param>
    ''' <param name="isAllowedToEdit">Parâmetro booleano que indica se o formulário será utilizado para fazer uma edição da regra</param>
    Sub New(Optional ByVal rule_id As Integer = 0, Optional ByVal isAllowedToEdit As Boolean = False)
        Me.InitializeComponent()

        ' Carrega os campos básicos (combobox, árvore geral de categorias, licenciados - caixa de check - e árvore de regra)
        Me.loadBasicFields()

        Me.rule_id = rule_id
        Me.isAllowedToEdit = isAllowedToEdit

        ' Caso o rule_id seja informado, carrega os dados da regra
        If rule_id > 0 Then
            Me.loadRuleData()
        End If

        ' Atualiza o nome do formulário caso seja uma edição ou visualização
        If isAllowedToEdit Then
            Me.Text = "Editar regra de exclusividade de venda"
        Else
            ' Caso seja uma visualização (ou seja, já cadastro mas sem possibilidade de edição), bloqueia os campos para edição
            If rule_id > 0 Then
                Me.Text = "Visualizar regra de exclusividade de venda"
                Me.disableFields()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Subrotina que carrega os campos básicos do formulário
    ''' </summary>
    Private Sub loadBasicFields()
        Dim strSQL As String
        Dim rowIndex As Integer

        ' Limpando componentes
        Me.cbxLicenciados.Items.Clear()
        ' Adicionando um valor fora do "escopo" do IEquatable. Ou seja, ao selecionar, será nulo
        Me.cbxLicenciados.Items.Add(New Licenciado With {.razaoSocial = ""})
        Me.dtgLicenciados.Rows.Clear()
        Me.dtgClassificacoes.Rows.Clear()
        Me.dtgProdutos.Rows.Clear()
        Me.dtgCnpjAfetado.Rows.Clear()
        Me.dtgCnpjNaoConsiderado.Rows.Clear()

        ' SQL que traz todos os licenciados
        strSQL = "SELECT id,name,cnpj FROM licensed ORDER BY name ASC"
        ' SQL que traz todas as classificações ativas
        Dim strSQLClassificacao As String = "SELECT id,name,description FROM classification WHERE active='t' ORDER BY name ASC"

        Using conexao As NpgsqlConnection = ConexaoDB.GetConnection("")
            Dim licenciado As Licenciado

            ' Abre a conexão com o DB
            conexao.Open()

            ' Carrega os dados dos licenciados
            Using reader As NpgsqlDataReader = GalrovioMod.getReader(conexao, strSQL)
                With reader
                    ' Percorre todos os licenciados
                    While .Read()
                        ' Define em padrão Modelo
                        licenciado = New Licenciado()
                        licenciado.id = .Item("id")
                        licenciado.razaoSocial = .Item("name") & ""
                        licenciado.cnpj = .Item("cnpj") & ""

                        ' Adiciona à combobox de licenciados
                        Me.cbxLicenciados.Items.Add(licenciado)

                        ' Adiciona na datagrid dos licenciados
                        rowIndex = Me.dtgLicenciados.Rows.Add()

                        ' Adiciona nas configurações pré-definidas da coluna as tags
                        Me.dtgLicenciados.Rows(rowIndex).Tag = CInt(.Item("id"))

                        ' Traz a informação de RazaoSocial
                        Me.dtgLicenciados.Item(Me.cNome.Index, Me.dtgLicenciados.RowCount - 1).Value = .Item("name") & ""
                    End While
                End With
            End Using

            ' Carrega os dados das classificações
            Using reader As NpgsqlDataReader = GalrovioMod.getReader(conexao, strSQLClassificacao)
                With reader
                    ' Percorre todas as classificações
                    While .Read()

                        ' Adiciona na datagrid das classificações
                        rowIndex = Me.dtgClassificacoes.Rows.Add()

                        ' Adiciona nas configurações pré-definidas da coluna as tags
                        Me.dtgClassificacoes.Rows(rowIndex).Tag = CInt(.Item("id"))

                        ' Traz a informação de Names e description
                        Me.dtgClassificacoes.Item(Me.cNomeClassificacao.Index, Me.dtgClassificacoes.RowCount - 1).Value = .Item("name") & ""
                        Me.dtgClassificacoes.Item(Me.cDescricaoClassificacao.Index, Me.dtgClassificacoes.RowCount - 1).Value = .Item("description") & ""

                    End While
                End With
            End Using

            ' Carrega a árvore de categorias geral
            Me.carregarCategoriasGerais()
        End Using

        Me.txtAssunto.Text = Me.GetTitleTemplate()
        Me.txtCorpo.Text = Me.GetEmailBodyTemplate()
    End Sub

    Private Sub saveFields()

        ' Limpa as listas de CNPJ problemáticos
        Me.listProblematicCnpj.Clear()
        Me.listProblematicCnpjDesconsiderar.Clear()

        ' Define o nome do aviso do cadastro com base na variável de inserção ou alteração
        Dim avisoCadastro As String = $"{IIf(Me.isAllowedToEdit, "Edição", "Cadastro")} de regra de exclusividade de vendas"
        Dim newRuleID As Integer

        ' Primeira verificação que tem que ser feita é se os campos obrigatórios foram preenchidos
        If Me.IsRequiredFieldsFilled(avisoCadastro) = False Then
            Exit Sub
        End If

        Using conexao As NpgsqlConnection = ConexaoDB.GetConnection("")
            Dim transaction As NpgsqlTransaction

            ' Abre a conexão com o DB
            conexao.Open()
            transaction = conexao.BeginTransaction()

            ' Inicia o try catch que confirmará o salvamento de todos os dados no BD
            Try
                ' Cadastra os dados principais
                If Me.isAllowedToEdit Then
                    ' Altera na tabela de exclusividade_venda
                    Me.strSQL = $"UPDATE exclusividade_venda SET licensed_id={Me.cbxLicenciados.SelectedItem.id},descricao=@descricao,
                          data_inicial_nota={GalrovioMod.cDateSQL(Me.dtpDataInicialNota.Value)},data_final_nota={GalrovioMod.cDateSQL(Me.dtpDataFinalNota.Value)},
                          data_inicial_pedido={GalrovioMod.cDateSQL(Me.dtpDataInicialPedido.Value)},data_final_pedido={GalrovioMod.cDateSQL(Me.dtpDataFinalPedido.Value)},
                          ativo={Me.cbxAtivo.Checked},assunto_email=@assunto_email,corpo_email=@corpo_email
                        WHERE id={Me.rule_id}"

                    ' Executa o comando SQL de alteração
                    Using command As NpgsqlCommand = New NpgsqlCommand()
                        command.Connection = conexao
                        command.CommandText = Me.strSQL
                        command.Transaction = transaction
                        command.Parameters.AddWithValue("@descricao", Me.txtNomeRegra.Text)
                        command.Parameters.AddWithValue("@assunto_email", Me.txtAssunto.Text)
                        command.Parameters.AddWithValue("@corpo_email", Me.txtCorpo.Text)

                        command.ExecuteNonQuery()
                    End Using

                    ' Quando é uma edição da regra, o newRuleID é igual ao rule_id
                    newRuleID = Me.rule_id

                Else
                    ' Cadastra na tabela de exclusividade_venda
                    Me.strSQL = $"INSERT INTO exclusividade_venda (licensed_id,descricao,data_cadastro,data_inicial_nota,data_final_nota,data_inicial_pedido,data_final_pedido,ativo,assunto_email,corpo_email)
                           VALUES({Me.cbxLicenciados.SelectedItem.id},@descricao,Now(),
                                  {GalrovioMod.cDateSQL(Me.dtpDataInicialNota.Value)},{GalrovioMod.cDateSQL(Me.dtpDataFinalNota.Value)},
                                  {GalrovioMod.cDateSQL(Me.dtpDataInicialPedido.Value)},{GalrovioMod.cDateSQL(Me.dtpDataFinalPedido.Value)},
                                  {Me.cbxAtivo.Checked},@assunto_email,@corpo_email) RETURNING id"

                    ' Executa o comando SQL e recupera o campo id
                    Using command As NpgsqlCommand = New NpgsqlCommand(Me.strSQL, conexao, transaction)
                        command.Parameters.AddWithValue("@descricao", Me.txtNomeRegra.Text)
                        command.Parameters.AddWithValue("@assunto_email", Me.txtAssunto.Text)
                        command.Parameters.AddWithValue("@corpo_email", Me.txtCorpo.Text)

                        Using reader As NpgsqlDataReader = command.ExecuteReader()
                            With reader
                                ' Recupera o id da regra inserida
                                While .Read()
                                    newRuleID = .Item("id")
                                End While
                            End With
                        End Using
                    End Using
                End If

                ' Caso seja uma operação de edição, exclui todos os itens que já existam nas tabelas de regras para serem inseridas
                If Me.isAllowedToEdit Then
                    Dim tabela As String

                    For Each tabela In Me.salesExclusivityTables
                        Me.strSQL = $"DELETE FROM {tabela} WHERE regra_id={Me.rule_id};"

                        Try
                            ' Executa o comando SQL de exclusão
                            Using command As NpgsqlCommand = New NpgsqlCommand()
                                command.Connection = conexao
                                command.CommandText = Me.strSQL
                                command.Transaction = transaction

                                command.ExecuteNonQuery()
                            End Using
                        Catch ex As Exception

                        End Try
                    Next

                End If

                ' Cadastra na tabela de CNPJ afetados
                For Each row As DataGridViewRow In Me.dtgCnpjAfetado.Rows
                    Dim CnpjAValidar As Object
                    If row.Cells(Me.cSelecioneCnpjAfetado.Index).Value = True Then

                        ' Recupera o CNPJ a ser feita a validação
                        CnpjAValidar = row.Cells(Me.cCnpjAfetado.Index).Value

                        ' Cadastra na tabela de exclusividade_venda_client
                        Me.strSQL = $"INSERT INTO exclusividade_venda_client (regra_id,cnpj) VALUES({newRuleID},@cnpj);"

                        Try
                            transaction.Save("cnpj_afetado")
                            Dim command As NpgsqlCommand = New NpgsqlCommand() With {.CommandText = Me.strSQL, .Connection = conexao, .Transaction = transaction}
                            command.Parameters.AddWithValue("@cnpj", CnpjAValidar & "")
                            command.ExecuteNonQuery()
                        Catch ex As Exception
                            ' Desfaz somente a inserção que falhou, mantendo a transação utilizável
                            transaction.Rollback("cnpj_afetado")
                            ' Preenche a lista de Cnpj problemáticos, a ser lançada a exceção
                            If Not Me.listProblematicCnpj.Contains(CnpjAValidar) Then
                                Me.listProblematicCnpj.Add(CnpjAValidar)
                            End If
                        End Try
                    End If
                Next

                ' Caso encontre algum CNPJ problemático, lança uma falha intencionalmente para que a transação crie o rollback e mensagem de erro ao usuário correta
                If Me.listProblematicCnpj.Count > 0 Then
                    Throw New Exception
                End If

                ' Cadastra na tabela de CNPJ a não considerar
                For Each row As DataGridViewRow In Me.dtgCnpjNaoConsiderado.Rows
                    Dim CnpjAValidarDesconsiderar As Object
                    If row.Cells(Me.cSelecioneCnpjNaoConsiderado.Index).Value = True Then

                        ' Recupera o CNPJ a ser feita a validação
                        CnpjAValidarDesconsiderar = row.Cells(Me.cCnpjNaoConsiderado.Index).Value

                        ' Cadastra na tabela de exclusividade_venda_client_desconsiderar
                        Me.strSQL = $"INSERT INTO exclusividade_venda_client_desconsiderar (regra_id,cnpj) VALUES({newRuleID},@cnpj);"

                        Try
                            transaction.Save("cnpj_desconsiderar")
                            Dim command As NpgsqlCommand = New NpgsqlCommand() With {.CommandText = Me.strSQL, .Connection = conexao, .Transaction = transaction}
                            command.Parameters.AddWithValue("@cnpj", CnpjAValidarDesconsiderar & "")
                            command.ExecuteNonQuery()
                        Catch ex As Exception
                            ' Desfaz somente a inserção que falhou, mantendo a transação utilizável
                            transaction.Rollback("cnpj_desconsiderar")
                            ' Preenche a lista de Cnpj problemáticos, a ser lançada a exceção
                            If Not Me.listProblematicCnpjDesconsiderar.Contains(CnpjAValidarDesconsiderar) Then
                                Me.listProblematicCnpjDesconsiderar.Add(CnpjAValidarDesconsiderar)
                            End If
                        End Try
                    End If
                Next

                ' Caso encontre algum CNPJ problemático, lança uma falha intencionalmente para que a transação crie o rollback e mensagem de erro ao usuário correta
                If Me.listProblematicCnpjDesconsiderar.Count > 0 Then
                    Throw New Exception
                End If

                ' Cadastra na tabela de licenciados afetados
                For Each row As DataGridViewRow In Me.dtgLicenciados.Rows
                    If row.Cells(Me.cSelecioneLicenciado.Index).Value = "True" Then
                        ' Cadastra na tabela de exclusividade_venda_licensed
                        Me.strSQL = $"INSERT INTO exclusividade_venda_licensed(regra_id,licensed_id_target)
                                        Values({newRuleID},{CInt(row.Tag)});"

                        ' Executa o comando SQL de inserção
                        Dim command As NpgsqlCommand = New NpgsqlCommand() With {.CommandText = Me.strSQL, .Connection = conexao, .Transaction = transaction}
                        command.ExecuteNonQuery()
                    End If
                Next

                ' Cadastra na tabela de classificações afetadas 
                For Each row As DataGridViewRow In Me.dtgClassificacoes.Rows
                    If row.Cells(Me.cSelecioneClassificacao.Index).Value = "True" Then
                        ' Cadastra na tabela de exclusividade_venda_classification
                        Me.strSQL = $"INSERT INTO exclusividade_venda_classification(regra_id,classification_id)
                                        Values({newRuleID},{CInt(row.Tag)});"

                        ' Executa o comando SQL de inserção
                        Dim command As NpgsqlCommand = New NpgsqlCommand() With {.CommandText = Me.strSQL, .Connection = conexao, .Transaction = transaction}
                        command.ExecuteNonQuery()
                    End If
                Next

                ' Cadastra na tabela de categorias afetadas
                For Each category As Categoria In Me.dicCategoriasRegras.Values
                    ' Se o dicionário de subcategorias não for preenchido, cadastra com category_id preenchido, subcategory_id e type_id zerados

                    If category.dicSubCategorias.Count > 0 Then

                        For Each subcategory As SubCategoria In category.dicSubCategorias.Values
                            If subcategory.dicTipos.Values.Count > 0 Then
                                For Each tipo As Tipo In subcategory.dicTipos.Values
                                    Me.vinculaCategoria(conexao, newRuleID, category.id, subcategory.id, tipo.id)
                                Next
                            Else
                                Me.vinculaCategoria(conexao, newRuleID, category.id, subcategory.id)
                            End If
                        Next
                    Else
                        Me.vinculaCategoria(conexao, newRuleID, category.id)
                    End If
                Next

                ' Cadastra na tabela de produtos afetados
                For Each row As DataGridViewRow In Me.dtgProdutos.Rows
                    If row.Cells(Me.cSelecioneProduto.Index).Value = "True" Then
                        ' Cadastra na tabela de exclusividade_venda_product
                        Me.strSQL = $"INSERT INTO exclusividade_venda_product(regra_id,reference)
                                        Values({newRuleID},@reference);"

                        ' Executa o comando SQL de inserção
                        Dim command As NpgsqlCommand = New NpgsqlCommand() With {.CommandText = Me.strSQL, .Connection = conexao, .Transaction = transaction}
                        command.Parameters.AddWithValue("@reference", row.Cells(Me.cReferencia.Index).Value & "")
                        command.ExecuteNonQuery()
                    End If
                Next

                ' Cadastra na tabela de emails da regra
                Dim listEmails() As String = Me.txtEmail.Text.Split(vbLf)

                For Each email In listEmails
                    ' Se o email estiver vazio, pula o cadastro
                    If String.IsNullOrWhiteSpace(email) Then
                        Continue For
                    End If

                    ' Cadastra na tabela de exclusividade_venda_email
                    Me.strSQL = $"INSERT INTO exclusividade_venda_email(regra_id,email) VALUES({newRuleID},@email);"

                    ' Executa o comando SQL de inserção
                    Dim command As NpgsqlCommand = New NpgsqlCommand() With {.CommandText = Me.strSQL, .Connection = conexao, .Transaction = transaction}
                    command.Parameters.AddWithValue("@email", email.Trim())
                    command.ExecuteNonQuery()
                Next

                ' Se chegou até aqui, então deu tudo certo. Salva as informações no banco de dados
                transaction.Commit()

                ' Avisa ao usuário que a regra foi salva com sucesso
                MsgBox($"Regra {IIf(Me.isAllowedToEdit, "editada", "cadastrada")} com sucesso!", vbInformation, avisoCadastro)

                ' Atualiza o dataGrid do formulário principal
                frmExclusividadeVendas.loadDataGrid()

                ' Finaliza o formulário atual
                Me.Close()

            Catch ex As Exception
                ' Em caso de falha, faz o rollback do processo executado, não interferindo no BD
                transaction.Rollback()

                If Me.listProblematicCnpj.Count > 0 Then
                    ' Define o aviso a ser dado ao usuário caso haja algum Cnpj problemático
                    strSQL = "Não foi possível salvar pois os seguintes CNPJ's não existem no SIM:"

                    ' Percorre todos os itens da lista de CNPJ problemático
                    Dim cnpjProblematico As String
                    For Each cnpjProblematico In Me.listProblematicCnpj
                        strSQL &= vbNewLine & cnpjProblematico
                    Next

                    ' Exibe o aviso achado de problemas de cadastros
                    MsgBox(strSQL, vbExclamation, avisoCadastro)
                ElseIf Me.listProblematicCnpjDesconsiderar.Count > 0 Then
                    ' Define o aviso a ser dado ao usuário caso haja algum Cnpj problemático
                    strSQL = "Não foi possível salvar pois os seguintes CNPJ's não existem no SIM:"

                    ' Percorre todos os itens da lista de CNPJ problemático
                    Dim cnpjProblematico As String
                    For Each cnpjProblematico In Me.listProblematicCnpjDesconsiderar
                        strSQL &= vbNewLine & cnpjProblematico
                    Next

                    ' Exibe o aviso achado de problemas de cadastros
                    MsgBox(strSQL, vbExclamation, avisoCadastro)
                Else
                    ' Caso contrário, exibe-se a exceção original, a informando ao usuário
                    MsgBox($"Ocorreu um erro ao {IIf(Me.isAllowedToEdit, "editar", "cadastrar")} a regra. Erro: " & ex.Message, vbExclamation, avisoCadastro)
                End If

                Exit Sub
            End Try

        End Using
    End Sub

    ''' <summary>
    ''' Função que carrega os dados da regra com base no rule_id passado como parâmetro. Deve ser chamada após loadBasicFields e antes de disableFields
    ''' </summary>
    Private Sub loadRuleData()
        Dim selectCommand As String

        ' Comando SQL que carrega os dados básicos da regra
        selectCommand = $"SELECT * FROM exclusividade_venda WHERE id= {Me.rule_id}"
        ' Comando SQL que carrega os cnpj afetados da regra
        Dim selectCommandCnpjAfetados As String = $"SELECT e.cnpj,c.corporatename FROM exclusividade_venda_client e LEFT JOIN client c ON c.inscription=e.cnpj WHERE regra_id = {Me.rule_id}"
        ' Comando SQL que carrega os licenciados afetados da regra
        Dim selectCommandLicenciadosAfetados As String = $"SELECT licensed_id_target FROM exclusividade_venda_licensed WHERE regra_id = {Me.rule_id}"
        ' Comando SQL que carrega as classificações afetadas da regra
        Dim selectCommandClassificacoesAfetados As String = $"SELECT classification_id FROM exclusividade_venda_classification WHERE regra_id = {Me.rule_id}"
        ' Comando SQL que carrega os produtos afetados da regra
        Dim selectCommandProdutosAfetados As String = $"SELECT e.reference,l.id,l.name,s.descricao FROM exclusividade_venda_product e
                     LEFT JOIN sim_ficha_analise_produto_02 s ON s.referencia=e.reference
                     LEFT JOIN licensed l ON l.id=s.licensed_id
                     WHERE regra_id = {Me.rule_id}"
        ' Comando SQL que carrega os cnpj a serem desconsiderados da regra
        Dim selectCommandCnpjNaoConsiderado As String = $"SELECT e.cnpj,c.corporatename FROM exclusividade_venda_client_desconsiderar e LEFT JOIN client c ON c.inscription=e.cnpj WHERE regra_id = {Me.rule_id}"
        ' Comando SQL que carrega os emails de cobrança da regra
        Dim selectCommandEmailsCobranca As String = $"SELECT email FROM exclusividade_venda_email e WHERE regra_id = {Me.rule_id}"

        ' Carrega os dados da regra
        Using conexao As NpgsqlConnection = ConexaoDB.GetConnection("")

            ' Abre a conexão com o DB
            conexao.Open()

            ' Carrega os dados da regra
            Using reader As NpgsqlDataReader = GalrovioMod.getReader(conexao, selectCommand)
                With reader
                    While .Read()
                        Me.txtNomeRegra.Text = .Item("descricao") & ""
                        Me.dtpDataInicialNota.Value = CDate(.Item("data_inicial_nota"))
                        Me.dtpDataFinalNota.Value = CDate(.Item("data_final_nota"))
                        Me.dtpDataInicialPedido.Value = CDate(.Item("data_inicial_pedido"))
                        Me.dtpDataFinalPedido.Value = CDate(.Item("data_final_pedido"))
                        Me.cbxAtivo.Checked = CBool(.Item("ativo"))
                        Me.txtAssunto.Text = (.Item("assunto_email") & "")
                        Me.txtCorpo.Text = (.Item("corpo_email") & "")

                        ' Busca o licenciado na regra
                        For Each licenciado In Me.cbxLicenciados.Items
                            ' Caso o licenciado não possua id, pula para a próxima opção de licenciado
                            If String.IsNullOrWhiteSpace(licenciado.razaoSocial) Then
                                Continue For
                            End If

                            If licenciado.id = CInt(.Item("licensed_id")) Then
                                Me.cbxLicenciados.SelectedItem = licenciado
                            End If
                        Next
                    End While
                End With
            End Using

            ' Carrega os dados dos clientes afetados
            Using reader As NpgsqlDataReader = GalrovioMod.getReader(conexao, selectCommandCnpjAfetados)
                With reader
                    Dim rowIndex As Integer

                    ' Percorre todos os clientes afetados
                    While .Read()

                        ' Com base no nome, define se vai exibir como "CLIENTE NÃO ENCONTRADO NO SISTEMA" ou o Nome propriamente dito
                        Dim strNomeCLiente = IIf(String.IsNullOrWhiteSpace(.Item("corporatename") & ""), "CLIENTE NÃO ENCONTRADO NO SISTEMA", .Item("corporatename") & "")

                        rowIndex = Me.dtgCnpjAfetado.Rows.Add()
                        Me.dtgCnpjAfetado.Item(Me.cSelecioneCnpjAfetado.Index, Me.dtgCnpjAfetado.RowCount - 1).Value = True
                        Me.dtgCnpjAfetado.Item(Me.cCnpjAfetado.Index, Me.dtgCnpjAfetado.RowCount - 1).Value = .Item("cnpj")
                        Me.dtgCnpjAfetado.Item(Me.cNomeCnpjAfetado.Index, Me.dtgCnpjAfetado.RowCount - 1).Value = strNomeCLiente
                    End While
                End With
            End Using

            ' Carrega os dados dos clientes não considerados
            Using reader As NpgsqlDataReader = GalrovioMod.getReader(conexao, selectCommandCnpjNaoConsiderado)
                With reader
                    Dim rowIndex As Integer

                    ' Percorre todos os clientes não considerados
                    While .Read()

                        ' Com base no nome, define se vai exibir como "CLIENTE NÃO ENCONTRADO NO SISTEMA" ou o Nome propriamente dito
                        Dim strNomeCLiente = IIf(IsDBNull(.Item("corporatename")), "CLIENTE NÃO ENCONTRADO NO SISTEMA", .Item("corporatename"))

                        rowIndex = Me.dtgCnpjNaoConsiderado.Rows.Add()
                        Me.dtgCnpjNaoConsiderado.Item(Me.cSelecioneCnpjNaoConsiderado.Index, Me.dtgCnpjNaoConsiderado.RowCount - 1).Value = True
                        Me.dtgCnpjNaoConsiderado.Item(Me.cCnpjNaoConsiderado.Index, Me.dtgCnpjNaoConsiderado.RowCount - 1).Value = .Item("cnpj")
                        Me.dtgCnpjNaoConsiderado.Item(Me.cNomeCnpjNaoConsiderado.Index, Me.dtgCnpjNaoConsiderado.RowCount - 1).Value = strNomeCLiente
                    End While
                End With
            End Using

            ' Carrega os dados dos licenciados afetados
            Using reader As NpgsqlDataReader = GalrovioMod.getReader(conexao, selectCommandLicenciadosAfetados)
                With reader
                    While .Read()

                        ' Marca o licenciado na datagrid dos licenciados
                        For Each row As DataGridViewRow In Me.dtgLicenciados.Rows
                            If CInt(row.Tag) = CInt(.Item("licensed_id_target")) Then
                                row.Cells(Me.cSelecioneLicenciado.Index).Value = True
                            End If
                        Next

                    End While
                End With
            End Using

            ' Carrega os dados de classificações afetados
            Using reader As NpgsqlDataReader = GalrovioMod.getReader(conexao, selectCommandClassificacoesAfetados)
                With reader
                    While .Read()

                        ' Marca a classificação na datagrid das classificações
                        For Each row As DataGridViewRow In Me.dtgClassificacoes.Rows
                            If CInt(row.Tag) = CInt(.Item("classification_id")) Then
                                row.Cells(Me.cSelecioneClassificacao.Index).Value = True
                            End If
                        Next
                    End While
                End With
            End Using

            ' Carrega os dados de categorias afetados
            Me.carregarCategoriasRegras(True)

            ' Carrega os dados de produtos afetados
            Using reader As NpgsqlDataReader = GalrovioMod.getReader(conexao, selectCommandProdutosAfetados)
                With reader

                    ' Percorre todos os produtos afetados
                    While .Read()

                        ' Adiciona o produto na datagrid dos produtos
                        Dim rowIndex As Integer = Me.dtgProdutos.Rows.Add()
                        Me.dtgProdutos.Item(Me.cSelecioneProduto.Index, Me.dtgProdutos.RowCount - 1).Value = True
                        Me.dtgProdutos.Item(Me.cReferencia.Index, Me.dtgProdutos.RowCount - 1).Value = .Item("reference") & ""
                        Me.dtgProdutos.Item(Me.cNomeProduto.Index, Me.dtgProdutos.RowCount - 1).Value = .Item("descricao") & ""
                        Me.dtgProdutos.Item(Me.cLicenciadoProduto.Index, Me.dtgProdutos.RowCount - 1).Value = .Item("name") & ""
                    End While
                End With
            End Using

            ' Carrega os dados de emails de cobrança
            Using reader As NpgsqlDataReader = GalrovioMod.getReader(conexao, selectCommandEmailsCobranca)
                With reader
                    ' Cria string que será carregada no campo de emails
                    Dim strEmails As String = ""

                    ' Percorre todos os itens que foram prévio cadastrados da regra
                    While .Read()

                        ' Não adiciona emails vazios
                        If IsDBNull(.Item("email")) OrElse String.IsNullOrWhiteSpace(.Item("email")) Then
                            Continue While
                        End If

                        ' Caso seja algum email válido, então adiciona ele juntamente com uma quebra de linha
                        strEmails &= .Item("email") & vbNewLine
                    End While

                    ' Joga o resultado de strEmails dentro do txtEmail
                    Me.txtEmail.Text = strEmails
                End With
            End Using

        End Using
    End Sub

    Private Sub carregarCategoriasGerais()

        Dim categorias As Dictionary(Of Integer, Categoria) = New Dictionary(Of Integer, Categoria)

        Me.tvArvoreGeral.Nodes.Clear()

        strSQL = "SELECT c.id as IdCategoria, c.name as categoria, c.active as catativa, s.id As IdSubcategoria, s.name as subcategoria, s.active as subativa, t.id as IdTipo, t.name as tipo, t.active as tipativa" & vbNewLine
        strSQL &= "FROM category c" & vbNewLine
        strSQL &= "LEFT JOIN subcategory s" & vbNewLine
        strSQL &= "ON s.category_id=c.id" & vbNewLine
        strSQL &= "LEFT JOIN type t" & vbNewLine
        strSQL &= "ON t.subcategory_id=s.id" & vbNewLine
        strSQL &= "WHERE 1=1" & vbNewLine
        strSQL &= "AND c.old_since IS NULL" & vbNewLine
        strSQL &= "AND s.old_since IS NULL" & vbNewLine
        strSQL &= "AND t.old_since IS NULL" & vbNewLine
        strSQL &= "AND c.active='t'" & vbNewLine
        strSQL &= "AND (s.active='t' OR s.active is null)" & vbNewLine
        strSQL &= "AND (t.active='t' OR t.active is null)" & vbNewLine
        strSQL &= "ORDER BY c.name, c.id, s.name, s.id, t.name, t.id" & vbNewLine

        Dim categoria As Categoria
        Dim subcategoria As SubCategoria
        Dim tipo As Tipo

        Dim nRootNode, nCategoryNode, nSubCategoryNode, nTypeNode As TreeNode

        ' Nó raiz
        Dim Node As TreeNode

        Using conexao As NpgsqlConnection = ConexaoDB.GetConnection("")
            conexao.Open()

            Using dr As NpgsqlDataReader = getReader(conexao, strSQL)

                While dr.Read

                    ' Cria categoria
                    If categorias.ContainsKey(mCInt(dr.Item("IdCategoria"))) = False Then
                        categoria = New Categoria
                        categoria.id = mCInt(dr.Item("IdCategoria"))
                        categoria.nome = dr.Item("categoria") & ""
                        If dr.Item("catativa") & "" = "True" Then
                            categoria.ativo = True
                        End If
                        categorias.Add(mCInt(dr.Item("IdCategoria")), categoria)
                    End If

                    ' Cria subcategoria
                    If mCInt(dr.Item("idSubCategoria")) > 0 AndAlso categorias(mCInt(dr.Item("IdCategoria"))).dicSubCategorias.ContainsKey(mCInt(dr.Item("IdSubCategoria"))) = False Then
                        subcategoria = New SubCategoria
                        subcategoria.id = mCInt(dr.Item("IdSubCategoria"))
                        subcategoria.nome = dr.Item("subcategoria") & ""
                        If dr.Item("subativa") & "" = "True" Then subcategoria.ativo = True
                        subcategoria.idCategoria = categoria.id
                        categorias(mCInt(dr.Item("IdCategoria"))).dicSubCategorias.Add(mCInt(dr.Item("IdSubCategoria")), subcategoria)
                    End If

                    ' Cria tipo
                    If mCInt(dr.Item("idTipo")) > 0 AndAlso categorias(mCInt(dr.Item("IdCategoria"))).dicSubCategorias(mCInt(dr.Item("IdSubCategoria"))).dicTipos.ContainsKey(mCInt(dr.Item("IdTipo"))) = False Then
                        tipo = New Tipo
                        tipo.id = mCInt(dr.Item("IdTipo"))
                        tipo.nome = dr.Item("tipo") & ""
                        tipo.idSubCategoria = subcategoria.id
                        If dr.Item("tipativa") & "" = "True" Then tipo.ativo = True
                        categorias(mCInt(dr.Item("IdCategoria"))).dicSubCategorias(mCInt(dr.Item("IdSubCategoria"))).dicTipos.Add(mCInt(dr.Item("IdTipo")), tipo)
                    End If
                End While
                dr.Close()
            End Using
        End Using

        nRootNode = New TreeNode()
        nRootNode.Tag = 0
        nRootNode.Text = "ÁRVORE GERAL"
        ' Cria a raiz
        Node = nRootNode
        ' Expande todos os nós da raiz
        Node.ExpandAll()
        ' Adiciona a raiz no tvArvoreGeral
        Me.tvArvoreGeral.Nodes.Add(Node)

        ' Percorre as categorias, adicionando os nós filhos
        For Each categoria In categorias.Values
            nRootNode = New TreeNode
            nRootNode.Tag = categoria.id
            nRootNode.Text = categoria.nome
            nCategoryNode = nRootNode
            If categoria.ativo = False Then nCategoryNode.ForeColor = System.Drawing.Color.Silver
            Node.Nodes.Add(nCategoryNode)
            For Each subcategoria In categoria.dicSubCategorias.Values
                nRootNode = New TreeNode
                nRootNode.Tag = subcategoria.id
                nRootNode.Text = subcategoria.nome
                nSubCategoryNode = nRootNode
                If subcategoria.ativo = False Then nSubCategoryNode.ForeColor = System.Drawing.Color.Silver
                nCategoryNode.Nodes.Add(nSubCategoryNode)
                For Each tipo In subcategoria.dicTipos.Values
                    nRootNode = New TreeNode
                    nRootNode.Tag = tipo.id
                    nRootNode.Text = tipo.nome
                    nTypeNode = nRootNode
                    If tipo.ativo = False Then nTypeNode.ForeColor = System.Drawing.Color.Silver
                    nSubCategoryNode.Nodes.Add(nTypeNode)
                Next
            Next
        Next
        Node.Collapse()
        Node.Expand()
    End Sub

    Private Sub carregarCategoriasRegras(Optional ByVal isBasicData As Boolean = False)

        Me.tvArvoreRegra.Nodes.Clear()

        If isBasicData Then
            Me.strSQL = $"SELECT e.*,c.name AS categoria,s.name AS subcategoria,t.name AS tipo FROM exclusividade_venda_category e
                   LEFT JOIN category c ON e.category_id=c.id
                   LEFT JOIN subcategory s ON e.subcategory_id=s.id
                   LEFT JOIN type t ON e.type_id=t.id
                   WHERE e.regra_id={Me.rule_id}
                   AND c.old_since IS NULL
                   AND s.old_since IS NULL
                   AND t.old_since IS NULL
                   AND c.active='t'
                   AND (s.active='t' OR s.active IS NULL)
                   AND (t.active='t' OR t.active IS NULL)
                   ORDER BY c.name, c.id, s.name, s.id, t.name, t.id"

            Dim categoria As Categoria
            Dim subcategoria As SubCategoria
            Dim tipo As Tipo

            Using conexao As NpgsqlConnection = ConexaoDB.GetConnection("")
                conexao.Open()

                Using dr As NpgsqlDataReader = getReader(conexao, Me.strSQL)
                    With dr
                        While .Read

                            ' Cria categoria
                            If Me.dicCategoriasRegras.ContainsKey(mCInt(dr.Item("category_id"))) = False Then
                                categoria = New Categoria
                                categoria.id = mCInt(dr.Item("category_id"))
                                categoria.nome = dr.Item("categoria") & ""
                                Me.dicCategoriasRegras.Add(mCInt(dr.Item("category_id")), categoria)
                            End If

                            ' Cria subcategoria
                            If mCInt(dr.Item("subcategory_id")) > 0 AndAlso Me.dicCategoriasRegras(mCInt(dr.Item("category_id"))).dicSubCategorias.ContainsKey(mCInt(dr.Item("subcategory_id"))) = False Then
                                subcategoria = New SubCategoria
                                subcategoria.id = mCInt(dr.Item("subcategory_id"))
                                subcategoria.nome = dr.Item("subcategoria") & ""
                                subcategoria.idCategoria = categoria.id
                                Me.dicCategoriasRegras(mCInt(dr.Item("category_id"))).dicSubCategorias.Add(mCInt(dr.Item("subcategory_id")), subcategoria)
                            End If

                            ' Cria tipo
                            If mCInt(dr.Item("type_id")) > 0 AndAlso Me.dicCategoriasRegras(mCInt(dr.Item("category_id"))).dicSubCategorias(mCInt(dr.Item("subcategory_id"))).dicTipos.ContainsKey(mCInt(dr.Item("type_id"))) = False Then
                                tipo = New Tipo
                                tipo.id = mCInt(dr.Item("type_id"))
                                tipo.nome = dr.Item("tipo") & ""
                                tipo.idSubCategoria = subcategoria.id
                                Me.dicCategoriasRegras(mCInt(dr.Item("category_id"))).dicSubCategorias(mCInt(dr.Item("subcategory_id"))).dicTipos.Add(mCInt(dr.Item("type_id")), tipo)
                            End If
                        End While
                    End With
                End Using
            End Using
        End If

        'Entrando com as categorias no TreeView

        'Declara as variáveis
        Dim nRootNode, nNode, nCategoryNode, nSubCategoryNode, nTypeNode As TreeNode

        'Cria o node raiz (ÁRVORE REGRA)
        nRootNode = New TreeNode() With {.Text = "ÁRVORE REGRA"}
        ' Expande todos os nós da raiz
        nRootNode.ExpandAll()
        ' Adiciona a raiz no treeView
        Me.tvArvoreRegra.Nodes.Add(nRootNode)

        'Adiciona os nodes filhos
        For Each categoria In Me.dicCategoriasRegras.Values
            'Adiciona os nódulos de categoria
            nNode = New TreeNode()
            nNode.Tag = categoria.id
            nNode.Text = categoria.nome
            nCategoryNode = nNode
            nRootNode.Nodes.Add(nCategoryNode)
            For Each subcategoria In categoria.dicSubCategorias.Values
                ' Adiciona os nódulos de subcategoria
                nNode = New TreeNode()
                nNode.Tag = subcategoria.id
                nNode.Text = subcategoria.nome
                nSubCategoryNode = nNode
                nCategoryNode.Nodes.Add(nSubCategoryNode)
                For Each tipo In subcategoria.dicTipos.Values
                    ' Adiciona os nódulos de tipo
                    nNode = New TreeNode()
                    nNode.Tag = tipo.id
                    nNode.Text = tipo.nome
                    nTypeNode = nNode
                    nSubCategoryNode.Nodes.Add(nTypeNode)
                Next
            Next
        Next
        nRootNode.Collapse()
        nRootNode.Expand()
    End Sub

    Private Function IsRequiredFieldsFilled(ByVal avisoCadastro As String) As Boolean

        ' Caso o nome da regra esteja vazia, não prossegue com o salvamento, o solicitando que informe o Nome 
        If String.IsNullOrWhiteSpace(Me.txtNomeRegra.Text) Then
            MsgBox("O nome da regra não pode ser vazio. Por favor, preencha-o.", vbExclamation, avisoCadastro)
            Return False
        End If

        ' Caso o licenciado não esteja selecionado, não prossegue com o salvamento, o solicitando que informe o Licenciado
        If String.IsNullOrWhiteSpace(Me.cbxLicenciados.Text) Then
            MsgBox("Selecione um licenciado.", vbExclamation, avisoCadastro)
            Return False
        End If

        ' Verifica se a data final da nota é maior que a data inicial
        If Me.dtpDataFinalNota.Value < Me.dtpDataInicialNota.Value Then
            MsgBox("Selecione uma data final maior do que a data inicial.", vbExclamation, avisoCadastro)
            Return False
        End If

        ' Verifica se ao menos um licenciado que não seja o licenciado selecionado no info geral foi marcado
        Dim existeLicenciado As Boolean = False

        ' Percorre todos os licenciados afetados para ver se pelo menos um foi adicionado e se o próprio dono da regra não foi adicionado
        For Each row As DataGridViewRow In Me.dtgLicenciados.Rows

            ' Caso a regra tenha o próprio licenciado como alvo de ação de exclusividade, trava o cadastro
            If row.Cells(Me.cSelecioneLicenciado.Index).Value = "True" And CInt(row.Tag) = CInt(Me.cbxLicenciados.SelectedItem.id) Then
                MsgBox("Você não pode aplicar a regra ao licenciado que for o aplicador dela. Por favor, desmarque-o.", vbExclamation, avisoCadastro)
                Return False
            End If

            ' Se existir pelo menos um licenciado, então periférico, então destrava o fluxo
            If row.Cells(Me.cSelecioneLicenciado.Index).Value = "True" Then
                existeLicenciado = True
            End If
        Next

        ' Caso o licenciado afetado não esteja selecionado, não prossegue com o salvamento, o solicitando que informe o Licenciado Afetado
        If existeLicenciado = False Then
            MsgBox("Você precisa selecionar no mínimo um licenciado afetado.", vbExclamation, avisoCadastro)
            Return False
        End If

        Dim existeAlgumFiltro As Boolean = False

        ' Verifica se alguma classificação afetada foi marcada
        For Each row As DataGridViewRow In Me.dtgClassificacoes.Rows
            If row.Cells(Me.cSelecioneClassificacao.Index).Value = "True" Then
                existeAlgumFiltro = True
            End If
        Next

        ' Verifica se algum produto afetado foi marcado
        For Each row As DataGridViewRow In Me.dtgProdutos.Rows
            If row.Cells(Me.cSelecioneProduto.Index).Value = "True" Then
                existeAlgumFiltro = True
            End If
        Next

        ' Verifica se alguma categoria foi adicionada à regra
        If Me.dicCategoriasRegras.Count > 0 Then
            existeAlgumFiltro = True
        End If

        ' Caso exista algum CNPJ afetado no campo manuscrito, então marca que existe alguma configuração
        If Me.txtCnpj.Text.Length > 0 Then
            existeAlgumFiltro = True
        End If

        ' Verifica se algum CNPJ afetado foi marcado na lista
        For Each row As DataGridViewRow In Me.dtgCnpjAfetado.Rows
            If row.Cells(Me.cSelecioneCnpjAfetado.Index).Value = True Then
                existeAlgumFiltro = True
            End If
        Next

        ' Caso não exista nenhuma outra configuração, não há como validar e protege o sistema nesse ponto,
        ' forçando a necessidade do usuário vincular alguma configuração, já que a regra não terá efeito
        If existeAlgumFiltro = False Then
            MsgBox("Você precisa informar no mínimo um CNPJ, uma classificação, uma categoria ou um produto.", vbExclamation, avisoCadastro)
            Return False
        End If

        ' Caso o assunto não tenha sido informado, para a sequencia de cadastro de email, o força a informar de fato um assunto para ser enviado
        If String.IsNullOrWhiteSpace(Me.txtAssunto.Text) Then
            MsgBox("Você precisa informar um assunto para o email.", vbExclamation, avisoCadastro)
            Return False
        End If

        ' Caso a tag de corpo não seja informada, paraliza a sequencia de cadastro de email, o forçando a informar a da tabela de pedidos e notas que serão afetados
        If Not Me.txtCorpo.Text.Contains("<tabela>") Then
            MsgBox("Você precisa colocar a tag <tabela> no campo do corpo do email.", vbExclamation, avisoCadastro)
            Return False
        End If

        ' Caso não existam problemas, retorna que está tudo ok e pode continuar o cadastro
        Return True
    End Function

    Private Sub disableFields()

        ' Desabilita todas as páginas
        For Each tab As TabPage In Me.TabControl1.TabPages
            tab.Enabled = False
        Next

        ' Oculta o botão de salvar
        Me.btnSalvar.Enabled = False
        Me.btnSalvar.Visible = False
    End Sub

    Private Function removeSpecialChars(ByVal cnpj As String) As String
        Dim cnpjValido As String = ""

        For Each caractere In cnpj.ToList
            Try
                Dim valor As Integer = CInt(caractere.ToString)
                cnpjValido &= caractere.ToString
            Catch ex As Exception
            End Try
        Next

        Return cnpjValido
    End Function

    ''' <summary>
    ''' Verifica, com base na conexão do DB passado via parâmetro, se o CNPJ existe no sistema
    ''' </summary>
    ''' <param name="conexao">Parâmetro que é a variável da conexão com o banco de dados</param>
    ''' <param name="cnpj">String que indica qual é o CNPJ que será validado a sua existência</param>
    ''' <returns>Retornará True caso o CNPJ exista ou False caso o CNPJ não exista</returns>
    Private Function verifyCnpjExistence(ByVal conexao As NpgsqlConnection, ByVal cnpj As String) As Boolean
        Dim cnpjExistente As Boolean = False

        ' Comando SQL que conta os clientes com o CNPJ informado
        Me.strSQL = "SELECT count(*) FROM client WHERE inscription=@cnpj"

        ' Executa o comando SQL e recupera a contagem
        Using command As NpgsqlCommand = New NpgsqlCommand(Me.strSQL, conexao)
            command.Parameters.AddWithValue("@cnpj", cnpj)

            Using reader As NpgsqlDataReader = command.ExecuteReader()
                With reader
                    ' Verifica se existe ao menos um cliente
                    While .Read()
                        If CInt(.Item("count")) > 0 Then
                            cnpjExistente = True
                        End If
                    End While
                End With
            End Using
        End Using

        ' Retorna o valor da existência ou não do cnpj
        Return cnpjExistente
    End Function

    ''' <summary>
    ''' Verifica, com base na conexão do DB passado via parâmetro, se a referência de produto existe no sistema
    ''' </summary>
    ''' <param name="conexao">Parâmetro que é a variável da conexão com o banco de dados</param>
    ''' <param name="reference">String que indica qual é a referência que será validada a sua existência</param>
    ''' <returns>Retornará True caso o produto exista ou False caso o produto não exista</returns>
    Private Function verifyReferenceExistence(ByVal conexao As NpgsqlConnection, ByVal reference As String) As Boolean
        Dim existente As Boolean = False

        ' Comando SQL que conta os produtos com a referência informada
        Me.strSQL = "SELECT count(*) FROM sim_ficha_analise_produto_02 WHERE referencia=@reference"

        ' Executa o comando SQL e recupera a contagem
        Using command As NpgsqlCommand = New NpgsqlCommand(Me.strSQL, conexao)
            command.Parameters.AddWithValue("@reference", reference)

            Using reader As NpgsqlDataReader = command.ExecuteReader()
                With reader
                    ' Verifica se existe ao menos um produto
                    While .Read()
                        If CInt(.Item("count")) > 0 Then
                            existente = True
                        End If
                    End While
                End With
            End Using
        End Using

        ' Retorna o valor da existência ou não da referência
        Return existente
    End Function


    ''' <summary>
    ''' Vincula a ação a uma determinada categoria de um produto para uma regra de exclusividade
    ''' </summary>
    ''' <param name="conexao">Conexão com o banco de dados</param>
    ''' <param name="regra_id">Número da regra a ser usado como foreign key para vincular o resultado</param>
    ''' <param name="category_id">Número inteiro da categoria selecionada</param>
    Private Sub vinculaCategoria(ByVal conexao As NpgsqlConnection, ByVal regra_id As Integer, ByVal category_id As Integer, Optional ByVal subcategory_id As Integer = 0, Optional ByVal type_id As Integer = 0)

        Dim sqlCommand As String = $"INSERT INTO exclusividade_venda_category (regra_id,category_id,subcategory_id,type_id) VALUES ({regra_id},{category_id},{subcategory_id},{type_id});"

        ' Executa sql que salva a informação
        ConexaoDB.executaSqlNonQueryConexao(conexao, sqlCommand)

    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Me.saveFields()
    End Sub

    Private Sub btnCarregarRef_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCarregarRef.Click
        Dim referenciasNaoConsideradas As List(Of String) = New List(Of String)
        Dim referenciasCarregadas As List(Of String) = New List(Of String)
        Dim licensedIDs As List(Of Integer) = New List(Of Integer)
        Dim referenciasNaoAplicaveisLicenciado As List(Of String) = New List(Of String)
        Dim strMensagemAviso As String

        ' Carrega uma List para verificar se a referência já foi carregada anteriormente
        For Each row As DataGridViewRow In Me.dtgProdutos.Rows
            If referenciasCarregadas.Contains(row.Cells(Me.cReferencia.Index).Value) = False Then
                referenciasCarregadas.Add(row.Cells(Me.cReferencia.Index).Value)
            End If
        Next

        ' Guarda a referência dos licenciados afetados
        For Each row As DataGridViewRow In Me.dtgLicenciados.Rows
            If row.Cells(Me.cSelecioneLicenciado.Index).Value = "True" Then
                ' Verifica se o licensed_id já foi carregado
                If licensedIDs.Contains(row.Tag) = False Then
                    licensedIDs.Add(row.Tag)
                End If
            End If
        Next

        ' Carrega a referência para a dataGridView
        Using conexao As NpgsqlConnection = ConexaoDB.GetConnection("")
            Dim idReferencia As String
            ' Abre a conexão com o DB
            conexao.Open()

            ' Carrega os dados das referências
            For Each idReferencia In Me.txtReferencias.Text.Split(vbLf)
                idReferencia = idReferencia.Trim()

                ' Caso o ID da referência esteja vazio, não considera. Não processa
                If String.IsNullOrWhiteSpace(idReferencia) Then
                    Continue For
                End If

                ' Comando SQL
                Dim sqlCommand As String = $"SELECT p.reference,l.name,p.description,l.id FROM product p 
                            LEFT JOIN licensed l ON l.id=p.licensed_id
                            WHERE lower(p.reference)=@reference
                            GROUP BY p.reference,l.name,p.description,l.id"

                ' Define uma flag para a existência da referência no SIM Galrovio 
                Dim existeReferenciaNoSistema As Boolean = False

                ' Verifica se o ID está repetido
                If referenciasCarregadas.Contains(idReferencia) Then
                    Continue For
                End If

                ' Consulta a referência no banco de dados
                Using command As NpgsqlCommand = New NpgsqlCommand(sqlCommand, conexao)
                    command.Parameters.AddWithValue("@reference", idReferencia.ToLower)

                    Using reader As NpgsqlDataReader = command.ExecuteReader()
                        With reader
                            ' Percorre todas as referências encontradas. Mais de uma pode ser carregada porque a query usa Product
                            While .Read()
                                ' Informa que a referência existe no sistema
                                existeReferenciaNoSistema = True

                                ' Verifica se existe algum licenciado selecionado dentre os afetados que chancela a referência
                                ' Caso não exista, a mesma será vetada
                                If licensedIDs.Contains(.Item("id")) = False Then
                                    ' Verifica se existe a referência na lista de não aplicáveis
                                    If Not referenciasNaoAplicaveisLicenciado.Contains(idReferencia) Then
                                        referenciasNaoAplicaveisLicenciado.Add(idReferencia)
                                    End If

                                    ' Passa para a próxima
                                    Continue While
                                End If

                                Dim indiceProduto = Me.dtgProdutos.Rows.Add()

                                ' Carrega os dados dos produtos
                                Me.dtgProdutos.Item(Me.cSelecioneProduto.Index, Me.dtgProdutos.RowCount - 1).Value = True
                                Me.dtgProdutos.Item(Me.cReferencia.Index, Me.dtgProdutos.RowCount - 1).Value = .Item("reference") & ""
                                Me.dtgProdutos.Item(Me.cNomeProduto.Index, Me.dtgProdutos.RowCount - 1).Value = .Item("description") & ""
                                Me.dtgProdutos.Item(Me.cLicenciadoProduto.Index, Me.dtgProdutos.RowCount - 1).Value = .Item("name") & ""

                                ' Adiciona na lista que fala quais são as referências carregadas
                                referenciasCarregadas.Add(.Item("reference"))
                            End While
                        End With
                    End Using
                End Using

                If existeReferenciaNoSistema = False Then
                    ' Verifica se existe a referência na lista de não existentes. Caso não exista, adiciona lá
                    If Not referenciasNaoConsideradas.Contains(idReferencia) Then
                        referenciasNaoConsideradas.Add(idReferencia)
                    End If
                End If
            Next
        End Using

        ' Define a string de avisos vazia
        strMensagemAviso = ""

        ' Caso a referência não sejam aplicáveis, então exibe a mensagem de aviso de que não são dessa marca
        If referenciasNaoAplicaveisLicenciado.Count > 0 Then
            strMensagemAviso &= "As seguintes referências não correspondem com os licenciados afetados selecionados:" & vbNewLine
            strMensagemAviso &= Me.GetFormattedStringForWarning(referenciasNaoAplicaveisLicenciado) & vbNewLine
        End If

        ' Caso alguma referência não tenha sido encontrada, adiciona ao aviso
        If referenciasNaoConsideradas.Count > 0 Then
            strMensagemAviso &= "As seguintes referências não foram encontradas no sistema:" & vbNewLine
            strMensagemAviso &= Me.GetFormattedStringForWarning(referenciasNaoConsideradas)
        End If

        ' Caso a string esteja preenchida, então pelo menos um dos dois casos acima aconteceu. Nessa situação, avisa ao usuário
        If Not String.IsNullOrWhiteSpace(strMensagemAviso) Then
            MsgBox(strMensagemAviso, vbExclamation, "Exclusividade de vendas")
        End If
    End Sub

    Private Sub btnPesquisarProduto_Click(sender As Object, e As EventArgs) Handles btnPesquisarProduto.Click

        ' Zera tudo
        frmBuscaProduto.Dispose()

        ' Define a referência pesquisada vazia
        referenciaPesquisada = ""

        ' Carrega os licenciados permitidos dentro do pop Up de busca de produto
        ' Itera sobre todos os licenciados da regra
        For Each row In Me.dtgLicenciados.Rows

            ' Caso o licensed esteja marcado, então adiciona aos IDs a serem validados na regra
            If row.cells(0).value = True Then
                frmBuscaProduto.licensed_ids.Add(row.tag) ' Carrega os licensed_ids no atributo da classe frmBuscaProduto
            End If
        Next

        ' Abre a popup de busca de produto
        frmBuscaProduto.ShowDialog()

        ' Caso seja válida, a referência pesquisada não é vazio e é jogada no campo de carregar referência
        If Not referenciaPesquisada = "" Then
            Me.txtReferencias.Text = referenciaPesquisada
            Me.btnCarregarRef_Click(sender, e)
        End If
    End Sub

    Private Sub btnAddCnpjAfetado_Click(sender As Object, e As EventArgs) Handles btnAddCnpjAfetado.Click

        ' Chama função que traz todos os CNPJ informados obedecendo as regras
        Me.LoadCnpjIntoGrid(Me.txtCnpj.Text, Me.dtgCnpjAfetado, Me.cCnpjAfetado, Me.cSelecioneCnpjAfetado, Me.cNomeCnpjAfetado)

    End Sub

    Private Sub btnAddCnpjNaoConsiderado_Click(sender As Object, e As EventArgs) Handles btnAddCnpjNaoConsiderado.Click

        ' Chama função que traz todos os CNPJ informados obedecendo as regras
        Me.LoadCnpjIntoGrid(Me.txtCnpjNaoConsiderar.Text, Me.dtgCnpjNaoConsiderado, Me.cCnpjNaoConsiderado, Me.cSelecioneCnpjNaoConsiderado, Me.cNomeCnpjNaoConsiderado)

    End Sub

    Public Sub LoadCnpjIntoGrid(ByVal txtBoxText As String,
                                ByRef dtgCnpj As System.Windows.Forms.DataGridView,
                                ByRef cCnpj As System.Windows.Forms.DataGridViewTextBoxColumn,
                                ByRef cSelecioneCnpj As System.Windows.Forms.DataGridViewCheckBoxColumn,
                                ByRef cNomeCnjp As System.Windows.Forms.DataGridViewTextBoxColumn)
        Dim listNaoConteeDigitosSuficientes As List(Of String) = New List(Of String)

        ' Carrega os CNPJ para a dataGridView
        For Each linhaLida As String In txtBoxText.Split(vbLf)

            ' Lê o CNPJ e formata para verificação
            Dim strCnpjRemoveCaracteres As String = Me.removeSpecialChars(linhaLida)

            ' Verifica se o Cnpj lido não está vazio. Caso esteja, pula para o próximo passo
            If String.IsNullOrWhiteSpace(strCnpjRemoveCaracteres) Then
                ' Passa para a próxima
                Continue For
            End If

            ' Verifica se o Cnpj possui 14 ou 11 caracteres. Caso não possua, joga para uma exclusão
            If strCnpjRemoveCaracteres.Length = 11 Or strCnpjRemoveCaracteres.Length = 14 Then

                ' Indica se o CNPJ já está na tela
                Dim cnpjJaCadastradoEmTela As Boolean = False

                ' Verifica se o CNPJ já não foi cadastrado em tela
                For Each row As DataGridViewRow In dtgCnpj.Rows

                    ' Verifica se o CNPJ já existe no data grid
                    If row.Cells(cCnpj.Index).Value = strCnpjRemoveCaracteres Then
                        ' Opta por não adicionar
                        cnpjJaCadastradoEmTela = True
                    End If
                Next

                ' Caso o CNPJ já tenha sido cadastrado em tela, pula para o próximo
                If cnpjJaCadastradoEmTela Then
                    Continue For
                End If

                ' Recupera, com base no CNPJ, o Nome via SQL
                Dim nomeClienteAChegar As String = ""

                ' Carrega os dados do banco de dados
                Using conexao As NpgsqlConnection = ConexaoDB.GetConnection("")
                    ' Abre a conexão com o DB
                    conexao.Open()

                    ' Define qual é o comando SQL de busca
                    Me.strSQL = $"SELECT corporatename FROM client WHERE inscription = '{strCnpjRemoveCaracteres}'"

                    ' Abre o banco de dados
                    Using reader As NpgsqlDataReader = GalrovioMod.getReader(conexao, Me.strSQL)
                        ' Em caso positivo, recupera o nome do cliente
                        With reader
                            While .Read
                                nomeClienteAChegar = .Item("corporatename") & ""
                            End While
                        End With
                    End Using
                End Using

                ' Com base no nome, define se vai exibir como "CLIENTE NÃO ENCONTRADO NO SISTEMA" ou o Nome propriamente dito
                If String.IsNullOrWhiteSpace(nomeClienteAChegar) Then
                    nomeClienteAChegar = "CLIENTE NÃO ENCONTRADO NO SISTEMA"
                End If

                ' Adiciona um CNPJ na lista para atendimento
                Dim intIndiceLinha As Integer = dtgCnpj.Rows.Add()
                dtgCnpj.Item(cSelecioneCnpj.Index, dtgCnpj.RowCount - 1).Value = True
                dtgCnpj.Item(cCnpj.Index, dtgCnpj.RowCount - 1).Value = strCnpjRemoveCaracteres
                dtgCnpj.Item(cNomeCnjp.Index, dtgCnpj.RowCount - 1).Value = nomeClienteAChegar
            Else
                ' Caso não tenha dígitos suficientes, é informado para o usuário que não reconhece.
                ' Não adiciona à lista mais de uma vez
                If Not listNaoConteeDigitosSuficientes.Contains(linhaLida) Then
                    listNaoConteeDigitosSuficientes.Add(linhaLida)
                End If
            End If
        Next

        ' Adicionou CNPJs com sucesso
        MsgBox("Cnpjs adicionados", vbInformation)

        ' Caso algum CNPJ/CPF não tenha o número de dígitos correto, exibe a mensagem de aviso
        If listNaoConteeDigitosSuficientes.Count > 0 Then
            MsgBox("Os seguintes CNPJ/CPF não possuem o número de caracteres corretos: " & vbNewLine & Me.GetFormattedStringForWarning(listNaoConteeDigitosSuficientes), vbExclamation, "Exclusividade de vendas")
        End If
    End Sub

    ''' <summary>
    ''' Função que transforma uma list de strings em algo formatado para exibição no warning
    ''' </summary>
    ''' <param name="list">List gerada que tenha entre 1 e N listas de strings</param>
    ''' <returns>Retorna uma string que concatena de forma "bonitinha" a lista de referências a ser exibida no warning</returns>
    Private Function GetFormattedStringForWarning(ByVal list As List(Of String)) As String

        Dim strList As String = ""
        Dim primeiro As Boolean = True

        ' Percorre todas as referências inválidas para adicionar a mensagem ao aviso
        For Each stringItem As String In list
            ' Caso seja o primeiro, joga no pop Up
            If primeiro Then
                strList = stringItem
                primeiro = False
            Else
                ' Acrescenta a partir do segundo item acrescentando uma vírgula e separando da anterior.
                strList &= ", " & stringItem
            End If
        Next

        ' Retorna o formatado
        Return strList
    End Function

    Private Sub tvArvoreGeral_DoubleClick(sender As Object, e As EventArgs) Handles tvArvoreGeral.DoubleClick
        Dim nodeSelecionado As TreeNode

        If IsNothing(tvArvoreGeral.SelectedNode) = False Or Me.rule_id > 0 And Me.isAllowedToEdit = False Then
            ' Carrega o nó atual
            nodeSelecionado = tvArvoreGeral.SelectedNode

            If nodeSelecionado.Level = 1 Then
                ' A variável idCategoria receberá o Tag (Id) do item que foi selecionado
                Dim idcategoria As Integer = nodeSelecionado.Tag
                ' A variável nomeCategoria receberá o Name (text) do item que foi selecionado
                Dim nomeCategoria As String = nodeSelecionado.Text
                ' Adiciona a Categoria para a regra
                If Not dicCategoriasRegras.ContainsKey(idcategoria) Then
                    dicCategoriasRegras.Add(idcategoria, New Categoria With {.id = idcategoria, .nome = nomeCategoria})
                End If
                For Each subCategoria As TreeNode In nodeSelecionado.Nodes
                    'Percorre todas as SubCategorias criadas a partir da categoria selecionada
                    Dim idSubCategoria As Integer = subCategoria.Tag
                    Dim nomeSubCategoria As String = subCategoria.Text
                    'Adiciona a SubCategoria
                    If Not dicCategoriasRegras(idcategoria).dicSubCategorias.ContainsKey(idSubCategoria) Then
                        dicCategoriasRegras(idcategoria).dicSubCategorias.Add(idSubCategoria, New SubCategoria With {.id = idSubCategoria, .nome = nomeSubCategoria})
                    End If

                    'Adiciona os Tipos
                    For Each tipo As TreeNode In subCategoria.Nodes
                        Dim idTipo As Integer = tipo.Tag
                        Dim nomeTipo As String = tipo.Text
                        If Not dicCategoriasRegras(idcategoria).dicSubCategorias(idSubCategoria).dicTipos.ContainsKey(idTipo) Then
                            dicCategoriasRegras(idcategoria).dicSubCategorias(idSubCategoria).dicTipos.Add(idTipo, New Tipo With {.id = idTipo, .nome = nomeTipo})
                        End If
                    Next
                Next

            ElseIf nodeSelecionado.Level = 2 Then
                ' A variável idCategoria receberá o Tag (Id) do item pai, que no caso é nível 1 na árvore
                Dim idcategoria As Integer = nodeSelecionado.Parent.Tag
                ' A variável nomeCategoria receberá o Name (text) do item pai, que no caso é nível 1 na árvore
                Dim nomeCategoria As String = nodeSelecionado.Parent.Text
                ' A variável idSubCategoria receberá o Tag (Id) do item selecionado
                Dim idSubCategoria As Integer = nodeSelecionado.Tag
                ' A variável nomeSubCategoria receberá o Name (text) do item selecionado
                Dim nomeSubCategoria As String = nodeSelecionado.Text

                'Adiciona a Categoria para a regra
                If Not dicCategoriasRegras.ContainsKey(idcategoria) Then
                    dicCategoriasRegras.Add(idcategoria, New Categoria With {.id = idcategoria, .nome = nomeCategoria})
                End If

                'Adiciona a SubCategoria
                If Not dicCategoriasRegras(idcategoria).dicSubCategorias.ContainsKey(idSubCategoria) Then
                    dicCategoriasRegras(idcategoria).dicSubCategorias.Add(idSubCategoria, New SubCategoria With {.id = idSubCategoria, .nome = nomeSubCategoria})
                End If

                For Each tipo As TreeNode In nodeSelecionado.Nodes
                    'Percorre todos os tipos criados a partir da subcategoria selecionada
                    Dim idTipo As Integer = tipo.Tag
                    Dim nomeTipo As String = tipo.Text
                    'Adiciona os Tipos
                    If Not dicCategoriasRegras(idcategoria).dicSubCategorias(idSubCategoria).dicTipos.ContainsKey(idTipo) Then
                        dicCategoriasRegras(idcategoria).dicSubCategorias(idSubCategoria).dicTipos.Add(idTipo, New Tipo With {.id = idTipo, .nome = nomeTipo})
                    End If
                Next
            ElseIf nodeSelecionado.Level = 3 Then
                ' A variável idCategoria receberá o Tag (Id) do item avô, que no caso é nível 1 na árvore
                Dim idcategoria As Integer = nodeSelecionado.Parent.Parent.Tag
                ' A variável nomeCategoria receberá o Name (text) do item avô, que no caso é nível 1 na árvore
                Dim nomeCategoria As String = nodeSelecionado.Parent.Parent.Text
                ' A variável idSubCategoria receberá o Tag (Id) do item pai
                Dim idSubCategoria As Integer = nodeSelecionado.Parent.Tag
                ' A variável nomeSubCategoria receberá o Name (text) do item pai
                Dim nomeSubCategoria As String = nodeSelecionado.Parent.Text
                ' A variável idTipo receberá o Tag (Id) do item selecionado
                Dim idTipo As Integer = nodeSelecionado.Tag
                ' A variável nomeTipo receberá o Name (text) do item selecionado
                Dim nomeTipo As String = nodeSelecionado.Text

                'Adiciona a Categoria para a regra
                If Not dicCategoriasRegras.ContainsKey(idcategoria) Then
                    dicCategoriasRegras.Add(idcategoria, New Categoria With {.id = idcategoria, .nome = nomeCategoria})
                End If

                'Adiciona a SubCategoria
                If Not dicCategoriasRegras(idcategoria).dicSubCategorias.ContainsKey(idSubCategoria) Then
                    dicCategoriasRegras(idcategoria).dicSubCategorias.Add(idSubCategoria, New SubCategoria With {.id = idSubCategoria, .nome = nomeSubCategoria})
                End If

                'Adiciona o Tipo
                If Not dicCategoriasRegras(idcategoria).dicSubCategorias(idSubCategoria).dicTipos.ContainsKey(idTipo) Then
                    dicCategoriasRegras(idcategoria).dicSubCategorias(idSubCategoria).dicTipos.Add(idTipo, New Tipo With {.id = idTipo, .nome = nomeTipo})
                End If
            End If

            ' Dispara a subrotina para carregar a árvore com os itens adicionados e removidos
            Me.carregarCategoriasRegras()
        End If
    End Sub

    Private Sub tvArvoreRegra_DoubleClick(sender As Object, e As EventArgs) Handles tvArvoreRegra.DoubleClick

        If IsNothing(tvArvoreRegra.SelectedNode) = False Or Me.rule_id > 0 And Me.isAllowedToEdit = False Then
            'Declara o nó selecionado
            Dim nodeSelecionado As TreeNode

            'Carrega o nó atual
            nodeSelecionado = tvArvoreRegra.SelectedNode

            'Verifica se o node selecionado é de nível 1
            If nodeSelecionado.Level = 1 Then
                'Se for, atribui à variável o Tag a qual é o ID do node
                Dim idcategoria As Integer = nodeSelecionado.Tag
                'Então, caso esteja contido no dicCategoriasRegras, deleta o node
                If dicCategoriasRegras.ContainsKey(idcategoria) Then
                    dicCategoriasRegras.Remove(idcategoria)
                End If

                'Verifica se o node selecionado é de nível 2
            ElseIf nodeSelecionado.Level = 2 Then
                'Pega qual é o ID da categoria (por meio do parent)
                Dim idcategoria As Integer = nodeSelecionado.Parent.Tag
                'Pega qual é o ID da subcategoria
                Dim idSubCategoria As Integer = nodeSelecionado.Tag

                'Caso existe o id da categoria no DIC...
                If dicCategoriasRegras.ContainsKey(idcategoria) Then
                    'Verifica se o id da subcategoria existe dentro da mesma, e deleta o node
                    If dicCategoriasRegras(idcategoria).dicSubCategorias.ContainsKey(idSubCategoria) Then
                        dicCategoriasRegras(idcategoria).dicSubCategorias.Remove(idSubCategoria)
                    End If
                End If

                'Verifica se o node selecionado é de nível 3
            ElseIf nodeSelecionado.Level = 3 Then
                'Pega qual é o ID da categoria (por meio do parent)
                Dim idcategoria As Integer = nodeSelecionado.Parent.Parent.Tag
                'Pega qual é o ID da subcategoria (por meio do parent)
                Dim idSubCategoria As Integer = nodeSelecionado.Parent.Tag
                'Pega qual é o ID do tipo
                Dim idTipo As Integer = nodeSelecionado.Tag

                'Caso existe o id da categoria no DIC...
                If dicCategoriasRegras.ContainsKey(idcategoria) Then
                    'Verifica se o id da subcategoria existe dentro da mesma...
                    If dicCategoriasRegras(idcategoria).dicSubCategorias.ContainsKey(idSubCategoria) Then
                        'Por último, verifica se o id do tipo está contido nela, então deleta
                        If dicCategoriasRegras(idcategoria).dicSubCategorias(idSubCategoria).dicTipos.ContainsKey(idTipo) Then
                            dicCategoriasRegras(idcategoria).dicSubCategorias(idSubCategoria).dicTipos.Remove(idTipo)
                        End If
                    End If
                End If
            End If

            'Carrega os dados
            Me.carregarCategoriasRegras()
        End If
    End Sub

    Private Function GetTitleTemplate() As String
        Return "Aviso: clientes bloqueados devido à exclusividade de licença"
    End Function

    Private Function GetEmailBodyTemplate() As String
        Dim str As String
        str = "Olá," & vbNewLine & vbNewLine
        str &= "Recebemos os pedidos/notas abaixo, e este(s) cliente(s) está(ão) bloqueado(s) para atendimento exclusivo de licença." & vbNewLine
        str &= "Sendo assim, pedimos que seja cancelado o mais breve possível." & vbNewLine & vbNewLine
        str &= "<tabela>" & vbNewLine & vbNewLine
        str &= "Contamos com sua compreensão," & vbNewLine & vbNewLine
        str &= "Abraço!" & vbNewLine & vbNewLine
        str &= "Time Comercial Galrovio - Licenciamento" & vbNewLine
        str &= "Ana – ana@licenciamento.example" & vbNewLine
        str &= "Beatriz – beatriz@licenciamento.example" & vbNewLine
        str &= "Telefone: (11) 5555-0100"

        Return str
    End Function

End Class
