' A Windows Form that creates or edits one row of the licensed_product_fina table. The constructor
' fills the type list and, when given a positive id, switches to edit mode and loads that row into
' the fields. Saving validates code, description and type, then runs an INSERT or an UPDATE keyed
' on the stored id, clears the fields, closes the form only in edit mode and asks
' frmProdutoFechamento to reload its products. A key handler keeps txtMillenium digits-only by
' restoring its last accepted text.
Imports Npgsql

Public Class frmCadastrarProdutoFechamento

    ''' <summary>
    ''' Both read-only properties can be assigned only in the constructor; salvar reads them to
    ''' choose between UPDATE and INSERT.
    ''' </summary>
    Private ReadOnly Property isEdicao As Boolean = False
    Private ReadOnly Property id_produto_fechamento As Integer
    ''' <summary>
    ''' Last digits-only text accepted in txtMillenium, kept so ValidIntegerTextBox can roll back a
    ''' rejected keystroke.
    ''' </summary>
    Dim textoTextBox As String = ""

    Public Sub New(Optional ByVal id_produto_fechamento As Integer = -1)
        ' This call is required by the designer.
        InitializeComponent()

        ' Must run before populaCampos, which selects the saved type by looking it up among these
        ' items.
        populaComboBox()

        ' The default of -1, and also 0, leave the form in insert mode.
        If id_produto_fechamento > 0 Then
            isEdicao = True
            Me.id_produto_fechamento = id_produto_fechamento
            populaCampos(id_produto_fechamento)
        End If


    End Sub

    Private Sub salvar()
        Dim codigo = txtCodigo.Text.ToString.Trim
        Dim descricao = txtDescricao.Text.ToString
        Dim centro_custo = txtCentroCusto.Text.ToString()
        Dim plano_contas = txtPlanoContas.Text.ToString()
        ' With no selection tipo becomes "", so it fails the type check below exactly like the
        ' blank first item.
        Dim tipo = If(cbxTipo.SelectedItem Is Nothing, "", cbxTipo.SelectedItem.ToString())


        ' The code is trimmed before checking and storing; the description is checked trimmed but
        ' stored as typed; cost center and chart of accounts may be empty.
        If IsNothing(codigo) Or codigo = "" Then
            MsgBox("Digite o código de produto", MsgBoxStyle.Exclamation, "Erro de cadastro")
            Exit Sub
        End If
        If IsNothing(descricao) Or descricao.Trim = "" Then
            MsgBox("Digite a descrição", MsgBoxStyle.Exclamation, "Erro de cadastro")
            Exit Sub
        End If
        If IsNothing(tipo) Or tipo = "" Then
            MsgBox("Selecione o tipo", MsgBoxStyle.Exclamation, "Erro de cadastro")
            Exit Sub
        End If

        Dim comandoSQL As String

        If Me.isEdicao Then

            comandoSQL = "UPDATE licensed_product_fina SET codigo=@codigo
                                                     ,descricao=@descricao
                                                     ,centro_custo=@centro_custo
                                                     ,plano_contas=@plano_contas
                                                     ,tipo=@tipo
                                                 WHERE id=@id
                                                     "
        Else
            comandoSQL = "INSERT INTO licensed_product_fina(codigo,descricao,centro_custo,plano_contas,tipo) 
                    VALUES(@codigo
                          ,@descricao
                          ,@centro_custo
                          ,@plano_contas
                          ,@tipo
                          )"
        End If


        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            Using cmd As New NpgsqlCommand()

                cmd.CommandText = comandoSQL
                cmd.Connection = conn
                cmd.Parameters.AddWithValue("@codigo", codigo)
                cmd.Parameters.AddWithValue("@descricao", descricao)
                cmd.Parameters.AddWithValue("@centro_custo", centro_custo)
                cmd.Parameters.AddWithValue("@plano_contas", plano_contas)
                cmd.Parameters.AddWithValue("@tipo", tipo)
                ' @id is added only for the UPDATE, the only statement that references it.
                If Me.isEdicao Then
                    cmd.Parameters.AddWithValue("@id", Me.id_produto_fechamento)
                End If

                cmd.ExecuteNonQuery()

            End Using
        End Using

        ' In insert mode the form stays open with cleared fields, ready for the next entry.
        limpaCampos()

        If isEdicao Then
            Me.Close()
        End If


        frmProdutoFechamento.CarregarProdutos()
    End Sub

    Private Sub populaComboBox()
        cbxTipo.Items.Add("")
        cbxTipo.Items.Add("Royalties")
        cbxTipo.Items.Add("Marketing")
        cbxTipo.Items.Add("Pirataria")
        cbxTipo.Items.Add("Representação")
        cbxTipo.Items.Add("E-commerce")


    End Sub

    Private Sub populaCampos(ByVal id_produto_fechamento As Integer)
        Dim SQL As String = "SELECT * FROM licensed_product_fina WHERE id=" & id_produto_fechamento.ToString()
        Dim drCustom As IDataReader
        Dim pf As New ProdutoFechamento

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            drCustom = getReader(conn, SQL)

            Using drCustom
                ' If no row matches, pf keeps the values it was constructed with; if several
                ' matched, the last one read would win.
                While drCustom.Read
                    pf.id = drCustom.Item("id")
                    pf.codigo = drCustom.Item("codigo")
                    pf.descricao = drCustom.Item("descricao")
                    pf.centro_custo = drCustom.Item("centro_custo")
                    pf.plano_contas = drCustom.Item("plano_contas")
                    pf.tipo = drCustom.Item("tipo")
                End While
            End Using

        End Using

        txtCodigo.Text = pf.codigo
        txtDescricao.Text = pf.descricao
        txtCentroCusto.Text = pf.centro_custo
        txtPlanoContas.Text = pf.plano_contas
        ' IndexOf gives -1 when the stored type is not among the items, and SelectedIndex -1
        ' clears the selection, so a later save would demand a type.
        cbxTipo.SelectedIndex = cbxTipo.Items.IndexOf(pf.tipo)

    End Sub


    Private Sub limpaCampos()
        txtCodigo.Text = String.Empty
        txtDescricao.Text = String.Empty
        txtCentroCusto.Text = String.Empty
        txtPlanoContas.Text = String.Empty
        ' Setting the selection to an empty string selects the blank first item added by
        ' populaComboBox.
        cbxTipo.SelectedItem = String.Empty
        txtMillenium.Text = String.Empty
    End Sub
    ''' <summary>
    ''' Deletes every run of digits; any leftover means a non-digit was typed, so the box reverts to
    ''' oldText, e.g. "12a" goes back to "12". Blank text resets oldText to empty, and a trailing
    ''' dot or comma on oldText is dropped before restoring.
    ''' </summary>
    Private Shared Sub ValidIntegerTextBox(ByRef txtBox As TextBox, ByRef oldText As String)
        If String.IsNullOrWhiteSpace(txtBox.Text) Then
            oldText = String.Empty
        Else
            Dim resu = System.Text.RegularExpressions.Regex.Replace(txtBox.Text, "[0-9]+", String.Empty)

            If resu = String.Empty Then
                oldText = txtBox.Text
            Else
                If oldText.EndsWith(".") OrElse oldText.EndsWith(",") Then oldText = oldText.Substring(0, oldText.Length - 1)
                txtBox.Text = oldText
            End If

        End If
    End Sub
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Call salvar()

    End Sub

    ''' <summary>
    ''' Runs on key release, so the check sees the text after the keystroke has been applied.
    ''' </summary>
    Private Sub txtMillenium_KeyUp(sender As Object, e As EventArgs) Handles txtMillenium.KeyUp
        ValidIntegerTextBox(txtMillenium, textoTextBox)
    End Sub
End Class
