Imports SIM_Galrovio

''' <summary>The start: login, the menu's permissions, Pendências, the orders query and the ticket alert.</summary>
Public Class InicioTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for every test and calls Dispose after it, so each
    ''' test gets its own login form and message capture.
    ''' </summary>
    Private ReadOnly msgs As New Mensagens
    Private ReadOnly login As New frmLogin

    ''' <summary>
    ''' The login form is shown again on each call, so one test can try several logins. DoEvents
    ''' lets queued messages run before checking for a visible frmMenu, which is the result.
    ''' </summary>
    Private Function Entrar(usuario As String, senha As String) As Boolean
        login.Show()
        login.txtUsuario.Text = usuario
        login.txtSenha.Text = senha
        login.btnEntrar.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of frmMenu).Any(Function(f) f.Visible)
    End Function

    ''' <summary>A user of one profile holding only the given permissions; returns its id.</summary>
    Private Shared Function NovoUsuario(ByRef nome As String, ParamArray permissoes() As String) As Integer
        ' ByRef: the caller's variable gets the unique name, a space plus 32 hex digits, and the
        ' test then logs in with it.
        nome &= " " & Guid.NewGuid.ToString("N")
        Dim perfil = CInt(Sql("INSERT INTO profile (name) VALUES (@p0) RETURNING id", nome))
        ' The profile and the user share the name, and the password is stored as md5('segredo').
        Dim usuario = CInt(Sql("INSERT INTO users (name, email, active, senha) VALUES (@p0, @p1, TRUE, md5('segredo')) RETURNING id", nome, nome & "@teste.local"))
        Sql("INSERT INTO users_profile (users_id, profiles_id) VALUES (@p0, @p1)", usuario, perfil)
        ' Each argument is a permission id. With none, the profile grants nothing.
        For Each permissao In permissoes
            Sql("INSERT INTO profile_permission (profile_id, permissions_id) VALUES (@p0, @p1)", perfil, permissao)
        Next
        Return usuario
    End Function

    <Fact>
    Public Sub LoginCertoAbreOMenuComOUsuario()
        Assert.True(Entrar("Administrador", "admin"))
        ' The seeded Administrador user has id 1.
        Assert.Equal(1, Menu.usuarioLogadoID)
        ' The menu keeps the MD5 hash of the typed password, compared here with GetMd5Hash.
        Assert.Equal(GetMd5Hash("admin"), Menu.usuarioLogadoSenhaMd5)
        Assert.Contains("Administrador", Menu.lblUsuario.Text)
        Assert.True(Menu.CFOPToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub SenhaErradaOuUsuarioVazioNaoAbremOMenu()
        Assert.False(Entrar("Administrador", "errada"))
        Assert.False(Entrar("", "admin"))
        ' One message per failed attempt, in the order the attempts were made.
        Assert.Equal({"Usuário ou senha inválidos.", "Informe o usuário."}, msgs.Textos)
    End Sub

    <Fact>
    Public Sub MenuEscondeOsItensSemPermissaoNoPerfil()
        Dim nome = "Somente Clientes"
        NovoUsuario(nome, "client_view")
        Assert.True(Entrar(nome, "segredo"))
        Assert.True(Menu.ConsultaToolStripMenuItem.Available)
        Assert.False(Menu.CFOPToolStripMenuItem.Available)
        Assert.False(Menu.RelatórioFaturamentoToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub PendenciasListaAsAbertasDoUsuario()
        Dim nome = "Com Pendencias"
        Dim usuario = NovoUsuario(nome)
        ' sim_responsaveis is a comma-separated list of user ids. This pendência has no
        ' sim_databaixa, so it is open.
        Sql("INSERT INTO sim_pendencias (id, sim_tipo, sim_referencia, sim_descricao, sim_responsaveis) VALUES ((SELECT COALESCE(MAX(id), 0) + 1 FROM sim_pendencias), 'TESTE', 'aberta', 'Pendência aberta', @p0)", "7," & usuario)
        ' Same responsible user, but with sim_databaixa set, so it is closed.
        Sql("INSERT INTO sim_pendencias (id, sim_tipo, sim_referencia, sim_descricao, sim_responsaveis, sim_databaixa) VALUES ((SELECT COALESCE(MAX(id), 0) + 1 FROM sim_pendencias), 'TESTE', 'baixada', 'Pendência baixada', @p0, '2026-01-01')", CStr(usuario))
        Assert.True(Entrar(nome, "segredo"))
        ' The first tab hosts an frmPendencias as a control.
        Dim pendencias = Menu.tbcGuias.TabPages(0).Controls.OfType(Of frmPendencias).Single()
        Assert.Equal("Pendências", Menu.tbcGuias.TabPages(0).Text)
        ' Other tests' pendências default to user 7, which this user may be.
        Dim referencias = pendencias.dtgPendencias.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("referencia").Value)).ToList()
        Assert.Contains("aberta", referencias)
        Assert.DoesNotContain("baixada", referencias)
    End Sub

    <Fact>
    Public Sub ConsultaPedidosFiltraPorPedidoEValidacao()
        Dim pedido = "PED-" & Guid.NewGuid.ToString("N")
        Dim licenciado = CInt(Sql("INSERT INTO licensed (name, active) VALUES ('Licenciado Pedidos', TRUE) RETURNING id"))
        ' pedido & "-1" is validated, and pedido itself is not.
        Sql("INSERT INTO orders (licensed_id, code, emissiondate, clientinscriptiononclient, validated) VALUES (@p0, @p1, CURRENT_DATE, '11222333000181', TRUE)", licenciado, pedido & "-1")
        Sql("INSERT INTO orders (licensed_id, code, emissiondate, clientinscriptiononclient, validated) VALUES (@p0, @p1, CURRENT_DATE, '11222333000181', FALSE)", licenciado, pedido)
        Assert.True(Entrar("Administrador", "admin"))
        Menu.ConsultaPedidoTempToolStripMenuItem.PerformClick()
        Dim consulta = SIM_Galrovio.My.MyProject.Forms.frmConsultaPedidos
        Assert.Equal("Consulta Pedidos", Menu.tbcGuias.SelectedTab.Text)
        consulta.txtPedido.Text = pedido
        consulta.btnConsultar.PerformClick()
        ' Searching by pedido returns only the exact code, not the one ending in -1.
        Assert.Equal(1, consulta.dtgDados.RowCount)
        ' Unvalidated orders show an empty validado cell.
        Assert.Equal("", consulta.dtgDados.Item("validado", 0).Value)
        consulta.cbxValidado.SelectedIndex = 1
        consulta.btnConsultar.PerformClick()
        ' Index 1 of cbxValidado leaves out the unvalidated order.
        Assert.Equal(0, consulta.dtgDados.RowCount)
    End Sub

    <Fact>
    Public Sub AvisoDeChamadoApareceComChamadoPendente()
        Dim nome = "Com Chamado"
        Dim usuario = NovoUsuario(nome)
        ' pendente is 1 for this user.
        Sql("INSERT INTO chamado_aviso (usuario_id, pendente) VALUES (@p0, 1)", usuario)
        Assert.True(Entrar(nome, "segredo"))
        Assert.True(Menu.lblChamadoPendente.Visible)
        ' The alert label is visible and its blinking timer is enabled.
        Assert.True(Menu.tmrPiscaChamado.Enabled)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Drops the default instances so the next test's login opens a new menu and query screen.
        SIM_Galrovio.My.MyProject.Forms.frmConsultaPedidos = Nothing
        SIM_Galrovio.My.MyProject.Forms.frmMenu = Nothing
        login.Dispose()
        msgs.Dispose()
    End Sub
End Class
