''' <summary>
''' The registers of frmCadastroTabela, each opened through its frmMenu item, what the program reads
''' of what they write (the product editor's combos, the menu's permissions, the login), and the
''' password change of Suporte > Alterar Senha.
''' </summary>
Public Class CadastroTabelaTests
    ''' <summary>Types text into a cell (picks the text of a combo, "True" ticks a check box) and leaves the cell, as the user does.</summary>
    Private Shared Sub Digitar(grade As DataGridView, coluna As String, linha As Integer, texto As String)
        ' Setting CurrentCell first makes BeginEdit act on the wanted cell; BeginEdit(True)
        ' selects the cell's whole text, so the text set below replaces the old value instead of
        ' joining it.
        grade.CurrentCell = grade(coluna, linha)
        grade.BeginEdit(True)
        ' A check box cell edits in place without an editing control, so its value goes through
        ' IDataGridViewEditingCell; there CBool needs text such as "True" or "False", and any
        ' other text throws InvalidCastException.
        If grade.EditingControl Is Nothing Then
            CType(grade.CurrentCell, IDataGridViewEditingCell).EditingCellFormattedValue = CBool(texto)
        Else
            grade.EditingControl.Text = texto
        End If
        ' EndEdit commits the value and raises the grid's validation and change events. The tests
        ' read the database right after Digitar, so the screen checks and writes the row inside
        ' this call, and a refused value shows up as a message in r.Textos.
        grade.EndEdit()
    End Sub

    <Fact>
    Public Sub DivisoesIncluiAlteraRecusaNomeRepetidoOuVazioERemove()
        ' Outro is inserted straight into the table before the screen opens, so it is already
        ' taken when the test later types it into the new row.
        Dim nome = "DIVISAO " & Unico(), outro = "DIVISAO " & Unico()
        Sql("INSERT INTO division (name) VALUES (@p0)", outro)
        Using r As New Respostas
            Dim tela = AbrirPeloMenu(Of frmCadastroTabela)(Function(m) m.DivisõesToolStripMenuItem)
            tela.btnNovo.PerformClick()
            ' The new row's index is kept because every later edit and check in this test refers
            ' to that same row.
            Dim linha = tela.dtgDados.CurrentRow.Index
            Digitar(tela.dtgDados, "name", linha, nome)
            ' Typing only the name is enough to insert the row: its id can be read from the table
            ' at once, and the grid's id cell already holds it.
            Dim id = CInt(Sql("SELECT id FROM division WHERE name=@p0", nome))
            Assert.Equal(id, tela.dtgDados("id", linha).Value)
            Digitar(tela.dtgDados, "name", linha, nome & " B")
            ' Both this duplicate name and the empty name below are refused with a message each,
            ' and the cell goes back to nome & " B", as the checks on the grid and the table
            ' confirm.
            Digitar(tela.dtgDados, "name", linha, outro)
            Digitar(tela.dtgDados, "name", linha, "")
            Assert.Equal({"Já existe um cadastro com o nome " & outro & ".", "Informe o nome do cadastro."}, r.Textos)
            Assert.Equal(nome & " B", tela.dtgDados("name", linha).Value)
            Assert.Equal(nome & " B", Sql("SELECT name FROM division WHERE id=@p0", id))
            ' A click on column 0 asks the question below, and the row is gone from the table
            ' afterwards, so the answer given confirms the removal.
            Clicar(tela.dtgDados, 0, linha)
            Assert.Equal("Deseja remover este cadastro?", r.Textos.Last)
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM division WHERE id=@p0", id))
        End Using
    End Sub

    <Fact>
    Public Sub CorLigadaAoLicenciadoApareceNoComboDoProduto()
        Dim licenciado = "Licenciado " & Unico(), cor = "COR " & Unico()
        Dim lic = CInt(Sql("INSERT INTO licensed (name, cnpj) VALUES (@p0, @p1) RETURNING id", licenciado, Digitos(14)))
        Using r As New Respostas
            Dim tela = AbrirPeloMenu(Of frmCadastroTabela)(Function(m) m.CoresToolStripMenuItem1)
            tela.btnNovo.PerformClick()
            Dim linha = tela.dtgDados.CurrentRow.Index
            Digitar(tela.dtgDados, "sim_corgalrovio", linha, cor)
            ' Text that is not a number is refused with "Valor inválido." and the cell stays
            ' empty; the & "" in the check turns an empty cell, Nothing or DBNull, into "".
            Digitar(tela.dtgDados, "sim_millenium_id", linha, "doze")
            Assert.Equal({"Valor inválido."}, r.Textos)
            Assert.Equal("", tela.dtgDados("sim_millenium_id", linha).Value & "")
            ' The list is cleared so that the Assert.Empty below covers only the code and the
            ' detail row.
            r.Textos.Clear()
            Digitar(tela.dtgDados, "code", linha, "77")
            tela.btnNovoDetalhe.PerformClick()
            ' Choosing the licensee by its name in the detail row links the color to it; the query
            ' below finds that link in entity_color, joined to the color with the typed code.
            Digitar(tela.dtgDetalhe, "id", 0, licenciado)
            Assert.Empty(r.Textos)
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM entity_color e JOIN color c ON c.id=e.colors_id WHERE e.id=@p0 AND c.sim_corgalrovio=@p1 AND c.code='77'", lic, cor))

            Dim lista = AbrirPeloMenu(Of frmProdutos)(Function(m) m.ProdutosToolStripMenuItem1)
            lista.cbxLicenciado.SelectedItem = lista.cbxLicenciado.Items.Cast(Of MeuItemData).Single(Function(i) CInt(i.Valor) = lic)
            lista.btnNovo.PerformClick()
            ' Last gives the most recently opened product editor, the one btnNovo has just opened,
            ' even if others are open.
            Dim produto = Application.OpenForms.OfType(Of frmCadastrarProduto).Last()
            ' The product editor's color combo lists each color as its name, a hyphen and its
            ' code, so this color appears as cor & "-77".
            Assert.Contains(cor & "-77", CType(CType(produto.dtgGrade.Columns("cor"), DataGridViewComboBoxColumn).DataSource, List(Of String)))
            ' The editor is closed so that it does not stay among the open forms that other tests
            ' search.
            produto.Close()
        End Using
    End Sub

    ''' <summary>Filiais, keyed by licensee and code: a key that another row holds, or none, is refused and the cell goes back; an edit changes only its own row.</summary>
    <Fact>
    Public Sub FilialRecusaChaveRepetidaOuVaziaEAlteraSoASuaLinha()
        Dim licenciado = "Licenciado " & Unico(), semChave = "Sem chave " & Unico()
        Dim lic = CInt(Sql("INSERT INTO licensed (name, cnpj) VALUES (@p0, @p1) RETURNING id", licenciado, Digitos(14)))
        Sql("INSERT INTO licensed_filiais (licensed_id, codigo_filial, descricao) VALUES (@p0, '001', 'Matriz')", lic)
        Using r As New Respostas
            Dim tela = AbrirPeloMenu(Of frmCadastroTabela)(Function(m) m.FiliaisToolStripMenuItem)
            tela.btnNovo.PerformClick()
            Dim linha = tela.dtgDados.CurrentRow.Index
            ' With no licensee and no code the row has no key yet, so the description is refused
            ' with "Informe o nome do cadastro." and the cell is emptied.
            Digitar(tela.dtgDados, "descricao", linha, semChave)
            Assert.Equal("", tela.dtgDados("descricao", linha).Value & "")
            Digitar(tela.dtgDados, "licensed_id", linha, licenciado)
            ' Code 001 is already held by this licensee's Matriz, so it is refused; the message
            ' names the key as licensee, a hyphen and code.
            Digitar(tela.dtgDados, "codigo_filial", linha, "001")
            Assert.Equal("", tela.dtgDados("codigo_filial", linha).Value & "")
            Digitar(tela.dtgDados, "codigo_filial", linha, "002")
            Digitar(tela.dtgDados, "descricao", linha, "Loja")
            Assert.Equal({"Informe o nome do cadastro.", "Já existe um cadastro com o nome " & licenciado & " - 001."}, r.Textos)
        End Using
        ' Ordered by code, the aggregate reads "001 Matriz|002 Loja": the existing row is
        ' unchanged and the new row was saved with its own key and description.
        Assert.Equal("001 Matriz|002 Loja", Sql("SELECT string_agg(codigo_filial || ' ' || descricao, '|' ORDER BY codigo_filial) FROM licensed_filiais WHERE licensed_id=@p0", lic))
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM licensed_filiais WHERE descricao=@p0", semChave))
    End Sub

    ''' <summary>A profile made in Perfis with the blank permission and one other, a user made in Usuários in it: the user logs in and sees only their items.</summary>
    <Fact>
    Public Sub UsuarioCadastradoEntraEVeOsItensDoPerfil()
        Dim perfil = "PERFIL " & Unico(), usuario = "USUARIO " & Unico()
        Using r As New Respostas
            Dim perfis = AbrirPeloMenu(Of frmCadastroTabela)(Function(m) m.PerfisToolStripMenuItem)
            ' The permission combo of the profile's detail rows offers an empty entry, which the
            ' test then chooses as a permission of its own.
            Assert.Contains("", CType(perfis.dtgDetalhe.Columns("permissions_id"), DataGridViewComboBoxColumn).Items.Cast(Of String))
            perfis.btnNovo.PerformClick()
            Digitar(perfis.dtgDados, "name", perfis.dtgDados.CurrentRow.Index, perfil)
            perfis.btnNovoDetalhe.PerformClick()
            ' The empty permission is stored as an empty string; it sorts before cfop_view, which
            ' is why the aggregate below starts with a comma: ",cfop_view".
            Digitar(perfis.dtgDetalhe, "permissions_id", 0, "")
            perfis.btnNovoDetalhe.PerformClick()
            Digitar(perfis.dtgDetalhe, "permissions_id", 1, "cfop_view")

            Dim usuarios = AbrirPeloMenu(Of frmCadastroTabela)(Function(m) m.UsuáriosToolStripMenuItem)
            Assert.True(usuarios.pnlDetalhe.Enabled)
            ' The detail grid holds the profiles of the current user; the first element of the
            ' row's Tag is taken as that user's id, and COUNT(*) comes back as a Long, hence the
            ' CLng.
            Assert.Equal(Sql("SELECT COUNT(*) FROM users_profile WHERE users_id=@p0", usuarios.dtgDados.CurrentRow.Tag(0)), CLng(usuarios.dtgDetalhe.RowCount))
            usuarios.btnNovo.PerformClick()
            Dim linha = usuarios.dtgDados.CurrentRow.Index
            Digitar(usuarios.dtgDados, "name", linha, usuario)
            ' "True" goes through the check box branch of Digitar.
            Digitar(usuarios.dtgDados, "active", linha, "True")
            Digitar(usuarios.dtgDados, "senha", linha, "segredo")
            ' The typed password does not stay in the grid; the table holds its MD5 hash instead,
            ' as checked after the Using block.
            Assert.Null(usuarios.dtgDados("senha", linha).Value)
            usuarios.btnNovoDetalhe.PerformClick()
            Digitar(usuarios.dtgDetalhe, "profiles_id", 0, perfil)
            Assert.Empty(r.Textos)
        End Using
        Assert.Equal(GetMd5Hash("segredo"), Sql("SELECT senha FROM users WHERE name=@p0", usuario))
        Assert.Equal(",cfop_view", Sql("SELECT string_agg(permissions_id, ',' ORDER BY permissions_id) FROM profile_permission pp JOIN profile p ON p.id=pp.profile_id WHERE p.name=@p0", perfil))

        ' Clearing the default menu lets the login create a fresh menu, built with the new user's
        ' permissions.
        Forms.frmMenu = Nothing
        Using msgs As New Mensagens, login As New frmLogin
            login.Show()
            login.txtUsuario.Text = usuario
            login.txtSenha.Text = "segredo"
            login.btnEntrar.PerformClick()
            Assert.True(Forms.frmMenu.Visible)
            Assert.True(Forms.frmMenu.CFOPToolStripMenuItem.Available)
            Assert.True(Forms.frmMenu.ConsultaSaldoPedidosToolStripMenuItem.Available)
            ' An item that the profile does not grant is hidden from this user.
            Assert.False(Forms.frmMenu.ConsultaToolStripMenuItem.Available)
            ' Cleared again so that the next test does not reuse the menu of this user.
            Forms.frmMenu = Nothing
        End Using
    End Sub

    <Fact>
    Public Sub AlterarSenhaConfereASenhaAtualEAConfirmacao()
        ' PostgreSQL md5 stores the old password in the same form that GetMd5Hash gives, as the
        ' checks at the end of the test rely on.
        Dim usuario = CInt(Sql("INSERT INTO users (name, active, senha) VALUES (@p0, TRUE, md5('velha')) RETURNING id", "USUARIO " & Unico()))
        Dim senhaDoMenu As String
        Using r As New Respostas
            ' The handler fills and submits the password dialog when it appears: a wrong current
            ' password, then a confirmation that does not match, then a valid change, one message
            ' each in that order.
            r.Quando(Of frmAlterarSenha)(
                Sub(dialogo)
                    For Each tentativa In {({"errada", "nova", "nova"}), ({"velha", "nova", "outra"}), ({"velha", "nova", "nova"})}
                        dialogo.txtSenhaAtual.Text = tentativa(0)
                        dialogo.txtNovaSenha.Text = tentativa(1)
                        dialogo.txtConfirmacao.Text = tentativa(2)
                        dialogo.btnSalvar.PerformClick()
                    Next
                End Sub)
            Menu().usuarioLogadoID = usuario
            ' The dialog checks the current password against the hash that the menu keeps for the
            ' logged user, so it is set here to match the row inserted above.
            Menu().usuarioLogadoSenhaMd5 = GetMd5Hash("velha")
            Menu().AlterarSenhaToolStripMenuItem1.PerformClick()
            ' A successful change also updates the hash kept by the menu; it is read before the
            ' menu is discarded.
            senhaDoMenu = Menu().usuarioLogadoSenhaMd5
            Forms.frmMenu = Nothing
            Assert.Equal({"A senha atual não confere.", "A confirmação não confere com a nova senha.", "Senha alterada."}, r.Textos)
        End Using
        Assert.Equal(GetMd5Hash("nova"), senhaDoMenu)
        Assert.Equal(GetMd5Hash("nova"), Sql("SELECT senha FROM users WHERE id=@p0", usuario))
    End Sub
End Class
