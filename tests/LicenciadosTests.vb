Imports SIM_Galrovio

''' <summary>
''' Licenças > Licenciados and Licenciados em Aprovação: the lists, the licensee editor (save, leave
''' checks, documents, branches, multi-licence links) and the licensee awaiting approval (save, the
''' legal team's pending item, finishing, deleting, printing).
''' </summary>
Public Class LicenciadosTests
    ''' <summary>
    ''' Eight uppercase hex characters, used as a suffix that keeps names unique across tests and
    ''' runs.
    ''' </summary>
    Private Shared Function Unico() As String
        Return Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function

    Private Shared Function Aberto(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).Last
    End Function

    ''' <summary>Focus enters and then leaves the control, as when the user tabs through it.</summary>
    Private Shared Sub Passar(controle As Control)
        ' Enter and then Leave both run, so handlers that keep the value on entry and check it on
        ' exit see a full pass.
        Evento(controle, "OnEnter", EventArgs.Empty)
        Evento(controle, "OnLeave", EventArgs.Empty)
    End Sub

    Private Shared Function LinhaDocumento(grade As DataGridView, documento As String) As Integer
        ' Rows are identified by the Tag of their first cell, which holds the document name. The
        ' late-bound comparison matches it to the string.
        Return grade.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(0).Tag = documento).Index
    End Function

    ''' <summary>Opens a licensee from Licenças > Licenciados with a double click on its row.</summary>
    Private Shared Function AbrirLicenciado(id As Integer) As frmCadastrarLicenciado
        Menu.LicenciadosToolStripMenuItem.PerformClick()
        Dim lista = Forms.frmLicenciados
        Dim linha = lista.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("id").Value) = id)
        ' Double-clicks column 1 of the licensee's row, the same action that AbrirLicenciadoTemp
        ' uses.
        Evento(lista.dtgDados, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, linha.Index))
        Return Aberto(Of frmCadastrarLicenciado)()
    End Function

    Private Shared Function AbrirLicenciadoTemp(id As Integer) As frmCadastrarLicenciadoTemp
        Menu.LicenciadosEmAprovaçãoToolStripMenuItem.PerformClick()
        Dim lista = Forms.frmLicenciadosTemp
        Dim linha = lista.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("id").Value) = id)
        Evento(lista.dtgDados, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, linha.Index))
        Return Aberto(Of frmCadastrarLicenciadoTemp)()
    End Function

    Private Shared Function NovoLicenciado(nome As String) As Integer
        ' The contract number and dates, 7.5% royalties and a fixed marketing amount of '1500'
        ' with 0% are set. The closing day '5' is stored as text, and no final marketing date is
        ' set.
        Return CInt(Sql("INSERT INTO licensed (name, cnpj, active, sim_numerocontrato, sim_iniciocontrato, sim_validadecontrato, sim_royalties, " &
                        "sim_verbapublicidade, perc_marketing, data_inicial_marketing, sim_diafechamento) " &
                        "VALUES (@p0, '11222333000181', TRUE, 'CT-100', '2024-03-01', '2027-02-28', 7.5, '1500', 0, '2025-01-01', '5') RETURNING id", nome))
    End Function

    Private Shared Function NovoLicenciadoTemp(nome As String) As Integer
        ' The id is drawn from licensed's own sequence, so no licensed row holds it yet and
        ' finishing can copy the record under the same id.
        Dim id = CInt(Sql("SELECT nextval(pg_get_serial_sequence('licensed', 'id'))"))
        ' sim_descontaicms is stored as the string 'True'.
        Sql("INSERT INTO licensed_temp (id, name, cnpj, sim_numerocontrato, sim_royalties, sim_descontaicms, active) VALUES (@p0, @p1, '11222333000181', 'CT-T1', 6, 'True', TRUE)", id, nome)
        Sql("INSERT INTO licensed_temp_documents (licensed_id, document, attach, extension) VALUES (@p0, 'CONTRATO', @p1, 'pdf')", id, Pdf())
        Return id
    End Function

    Private Shared Function Pdf() As Byte()
        ' Bytes start with a PDF header and end with unique text, so byte comparisons tell each
        ' contract apart.
        Return Text.Encoding.ASCII.GetBytes("%PDF-1.4 contrato " & Unico())
    End Function

    Private Shared Function ArquivoPdf(bytes As Byte()) As String
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "contrato-" & Unico() & ".pdf")
        IO.File.WriteAllBytes(arquivo, bytes)
        Return arquivo
    End Function

    <Fact>
    Public Sub LicenciadoAbreDaListaComContratoRoyaltiesEMarketing()
        Dim nome = "Licenciada Lista " & Unico()
        Dim id = NovoLicenciado(nome)
        Using msgs As New Respostas, editor = AbrirLicenciado(id)
            Assert.Equal(nome, editor.txtNome.Text)
            Assert.Equal("CT-100", editor.txtNumContrato.Text)
            Assert.Equal(#3/1/2024#, editor.dtpInicioContrato.Value.Date)
            Assert.Equal(#2/28/2027#, editor.txtValidadeContrato.Value.Date)
            ' Royalties show with a comma as the decimal separator, and the verba shows as
            ' "1.500,00".
            Assert.Equal("7,5", editor.txtRoyalties.Text)
            Assert.True(editor.rbtFixaMarketing.Checked)
            Assert.Equal("1.500,00", editor.txtValorMarketing.Text)
            Assert.False(editor.txtPercMarketing.Enabled)
            Assert.Equal(#1/1/2025#, editor.dtpInicialMarketing.Value.Date)
            Assert.Equal(DateTimePickerFormat.Short, editor.dtpInicialMarketing.Format)
            ' The initial marketing date, which is set, shows in Short format. The final one,
            ' never set, is in Custom format.
            Assert.Equal(DateTimePickerFormat.Custom, editor.dtpFinalMarketing.Format)
        End Using
    End Sub

    <Fact>
    Public Sub NovoLicenciadoSalvaEDepoisGravaAsAlteracoes()
        Dim nome = "Licenciada Nova " & Unico()
        Using msgs As New Respostas
            Menu.LicenciadosToolStripMenuItem.PerformClick()
            Forms.frmLicenciados.btnNovo.PerformClick()
            Using editor = Aberto(Of frmCadastrarLicenciado)()
                editor.txtNome.Text = nome
                ' The CNPJ is typed masked, and it is stored as digits only.
                editor.txtCnpj.Text = "11.222.333/0001-81"
                editor.txtNumContrato.Text = "CT-200"
                editor.txtRoyalties.Text = "8,25"
                editor.txtDiaFechamento.Text = "10"
                editor.chkICMS.Checked = True
                editor.rbtVariavalMarketing.Checked = True
                editor.txtPercMarketing.Text = "3"
                editor.txtValorPirataria.Text = "250,00"
                editor.btnSalvar.PerformClick()
                Dim id = CInt(Sql("SELECT id FROM licensed WHERE name=@p0", nome))
                ' After the first save lblId holds the new id, so the second save updates the same
                ' row, and the reader below finds exactly one.
                Assert.Equal(id.ToString, editor.lblId.Text)
                Assert.True(Forms.frmLicenciados.dtgDados.Rows.Cast(Of DataGridViewRow).Any(Function(r) CInt(r.Cells("id").Value) = id))

                editor.txtRoyalties.Text = "9"
                editor.btnSalvar.PerformClick()
                Using conn = Conectar(), cmd As New Npgsql.NpgsqlCommand("SELECT * FROM licensed WHERE name=@nome", conn)
                    cmd.Parameters.AddWithValue("@nome", nome)
                    Using dr = cmd.ExecuteReader()
                        Assert.True(dr.Read())
                        Assert.Equal("11222333000181", dr("cnpj"))
                        Assert.Equal("CT-200", dr("sim_numerocontrato"))
                        Assert.Equal(9D, dr("sim_royalties"))
                        Assert.Equal("10", dr("sim_diafechamento"))
                        Assert.Equal("True", dr("sim_descontaicms"))
                        Assert.Equal(3D, dr("perc_marketing"))
                        ' With variable marketing chosen, the fixed verba is stored as "0" and the
                        ' initial marketing date as null.
                        Assert.Equal("0", dr("sim_verbapublicidade"))
                        Assert.Equal("250,00", dr("sim_verba_pirataria"))
                        Assert.Equal(DBNull.Value, dr("data_inicial_marketing"))
                        Assert.False(dr.Read())
                    End Using
                End Using
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SairDoCnpjRecusaUmInvalidoEMascaraUmValido()
        Using msgs As New Respostas, editor = AbrirLicenciado(NovoLicenciado("Licenciada Cnpj " & Unico()))
            ' Only the last check digit differs from the valid CNPJ. The field is cleared and a
            ' message mentions CNPJ inválido.
            editor.txtCnpj.Text = "11222333000180"
            Passar(editor.txtCnpj)
            Assert.Equal("", editor.txtCnpj.Text)
            Assert.Contains(msgs.Textos, Function(t) t.Contains("CNPJ inválido"))

            editor.txtCnpj.Text = "11222333000181"
            Passar(editor.txtCnpj)
            ' A valid CNPJ is masked when focus passes through.
            Assert.Equal("11.222.333/0001-81", editor.txtCnpj.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SairDoDiaDeFechamentoRecusaUmDiaForaDe1A31()
        Using msgs As New Respostas, editor = AbrirLicenciado(NovoLicenciado("Licenciada Dia " & Unico()))
            editor.txtDiaFechamento.Text = "32"
            Passar(editor.txtDiaFechamento)
            ' Day 32 is cleared and day 31 is kept.
            Assert.Equal("", editor.txtDiaFechamento.Text)

            editor.txtDiaFechamento.Text = "31"
            Passar(editor.txtDiaFechamento)
            Assert.Equal("31", editor.txtDiaFechamento.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ValidadeDoContratoAnteriorAoInicioVoltaAoValorAnterior()
        Using msgs As New Respostas, editor = AbrirLicenciado(NovoLicenciado("Licenciada Validade " & Unico()))
            ' Enter happens before the change, so Leave can restore the value held on entry when
            ' the new one falls before the contract start.
            Evento(editor.txtValidadeContrato, "OnEnter", EventArgs.Empty)
            editor.txtValidadeContrato.Value = #1/1/2024#
            Evento(editor.txtValidadeContrato, "OnLeave", EventArgs.Empty)
            Assert.Equal(#2/28/2027#, editor.txtValidadeContrato.Value.Date)
        End Using
    End Sub

    <Fact>
    Public Sub RegraPorCpfAlteradaSoSalvaComInicioFuturo()
        Dim id = NovoLicenciado("Licenciada Cpf " & Unico())
        ' An existing CPF rule whose start date is in the past.
        Sql("UPDATE licensed SET perc_royalties_cpf=2, data_inicial_cpf='2024-01-01', data_final_cpf='2024-12-31' WHERE id=@p0", id)
        Using msgs As New Respostas, editor = AbrirLicenciado(id)
            editor.txtRoyaltiesCpf.Text = "3"
            editor.btnSalvar.PerformClick()
            ' Changing only the percentage is not saved, so it stays 2.
            Assert.Equal(2D, CDec(Sql("SELECT perc_royalties_cpf FROM licensed WHERE id=@p0", id)))

            editor.txtDataCpfInicial.Value = Today.AddDays(1)
            editor.txtDataCpfFinal.Value = Today.AddDays(60)
            editor.btnSalvar.PerformClick()
            ' With a start date of tomorrow, the new percentage and start date are saved.
            Assert.Equal(3D, CDec(Sql("SELECT perc_royalties_cpf FROM licensed WHERE id=@p0", id)))
            Assert.Equal(Today.AddDays(1), CDate(Sql("SELECT data_inicial_cpf FROM licensed WHERE id=@p0", id)))
        End Using
    End Sub

    <Fact>
    Public Sub FilialEMultiLicencaSalvam()
        Dim id = NovoLicenciado("Licenciada Multi " & Unico())
        Dim outro = NovoLicenciado("Licenciada Vinculada " & Unico())
        Using msgs As New Respostas("F01", "Filial Centro", "F01", "Filial Centro Novo", CStr(outro), CStr(outro)), editor = AbrirLicenciado(id)
            editor.btnFilial.PerformClick()
            ' Both clicks use code F01. The second description replaces the first, so string_agg
            ' returns a single description.
            editor.btnFilial.PerformClick()
            Assert.Equal("Filial Centro Novo", Sql("SELECT string_agg(descricao, ',') FROM licensed_filiais WHERE licensed_id=@p0 AND codigo_filial='F01'", id))

            editor.btnMulti.PerformClick()
            ' Linking the same licensee twice leaves one licensed_multi row.
            editor.btnMulti.PerformClick()
            Assert.Equal(1L, Sql("SELECT count(*) FROM licensed_multi WHERE licensed_multi_id=@p0 AND licensed_id=@p1", id, outro))
        End Using
    End Sub

    <Fact>
    Public Sub DocumentosAnexamAbremEOutrosAnexosAbremOsAnexosDoLicenciado()
        Dim id = NovoLicenciado("Licenciada Documentos " & Unico())
        Dim contrato = Pdf()
        Using msgs As New Respostas(ArquivoPdf(contrato))
            Using editor = AbrirLicenciado(id)
                ' Clicking the adicionar cell of the CONTRATO row attaches the file written by
                ' ArquivoPdf, and the save stores its bytes.
                Clicar(editor.dtgDocumentos, editor.adicionar.Index, LinhaDocumento(editor.dtgDocumentos, "CONTRATO"))
                editor.btnSalvar.PerformClick()
            End Using
            Assert.Equal(contrato, Sql("SELECT attach FROM licensed_documents WHERE licensed_id=@p0 AND document='CONTRATO'", id))

            Using editor = AbrirLicenciado(id)
                Dim linha = LinhaDocumento(editor.dtgDocumentos, "CONTRATO")
                Assert.Equal("pdf", editor.dtgDocumentos("anexo", linha).Tag)
                ' Clicking the anexo cell writes the attachment to the temp folder as
                ' id-CONTRATO.pdf, and its bytes are compared there.
                Clicar(editor.dtgDocumentos, editor.anexo.Index, linha)
                Assert.Equal(contrato, IO.File.ReadAllBytes(IO.Path.Combine(IO.Path.GetTempPath(), id & "-CONTRATO.pdf")))

                ' Clicking the document cell of OUTROS ANEXOS opens frmAnexosLicenciado for this
                ' licensee's id.
                Clicar(editor.dtgDocumentos, editor.documento.Index, LinhaDocumento(editor.dtgDocumentos, "OUTROS ANEXOS"))
                Dim anexos = Forms.frmAnexosLicenciado
                Assert.True(anexos.Visible)
                Assert.Equal(id, anexos.licenciado)
                anexos.Close()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub LicenciadoEmAprovacaoNovoSalvaEInformaOJuridico()
        Dim nome = "Licenciada Aprovação " & Unico()
        Dim comercial = CInt(Sql("INSERT INTO users (name, active) VALUES ('Comercial', TRUE) RETURNING id"))
        ' Makes sure the legal team's pendência type has responsible '1', without duplicating it
        ' on repeated runs.
        Sql("INSERT INTO sim_pendencias_responsaveis (sim_tipo, sim_responsaveis) SELECT 'JURÍDICO - Avaliar cadastro de licenciado', '1' " &
            "WHERE NOT EXISTS (SELECT 1 FROM sim_pendencias_responsaveis WHERE sim_tipo='JURÍDICO - Avaliar cadastro de licenciado')")
        Dim contrato = Pdf()
        Using msgs As New Respostas(ArquivoPdf(contrato))
            Menu.LicenciadosEmAprovaçãoToolStripMenuItem.PerformClick()
            ' Logged in as the commercial user, the editor shows Informar Jurídico and hides
            ' Finalizar. Finally restores user 1 for later tests.
            Forms.frmMenu.usuarioLogadoID = comercial
            Try
                Forms.frmLicenciadosTemp.btnNovo.PerformClick()
                Using editor = Aberto(Of frmCadastrarLicenciadoTemp)()
                    Assert.True(editor.btnInformarJuridico.Visible)
                    Assert.False(editor.btnFinalizarContrato.Visible)
                    editor.txtNome.Text = nome
                    editor.txtCnpj.Text = "11222333000181"
                    editor.txtRoyalties.Text = "6,5"
                    editor.chkIPI.Checked = True
                    Clicar(editor.dtgDocumentos, editor.adicionar.Index, LinhaDocumento(editor.dtgDocumentos, "CONTRATO"))
                    editor.btnSalvar.PerformClick()
                    editor.btnInformarJuridico.PerformClick()
                    Dim id = CInt(editor.lblId.Text)
                    Assert.Equal(6.5D, CDec(Sql("SELECT sim_royalties FROM licensed_temp WHERE id=@p0 AND name=@p1 AND sim_descontaipi='True'", id, nome)))
                    Assert.Equal(contrato, Sql("SELECT attach FROM licensed_temp_documents WHERE licensed_id=@p0 AND document='CONTRATO'", id))
                    ' The pendência's reference is id-name, and it is open, with the responsible
                    ' taken from the type's row.
                    Assert.Equal("1", Sql("SELECT sim_responsaveis FROM sim_pendencias WHERE sim_tipo='JURÍDICO - Avaliar cadastro de licenciado' AND sim_referencia=@p0 AND sim_databaixa IS NULL", id & "-" & nome))
                    ' Until it is finished, the licensee exists only in licensed_temp.
                    Assert.Equal(0L, Sql("SELECT count(*) FROM licensed WHERE id=@p0", id))
                    editor.Close()
                    Assert.True(Forms.frmLicenciadosTemp.dtgDados.Rows.Cast(Of DataGridViewRow).Any(Function(r) CInt(r.Cells("id").Value) = id))
                End Using
            Finally
                Forms.frmMenu.usuarioLogadoID = 1
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LicenciadoEmAprovacaoBloqueadoNaoPodeSerAlteradoSemPermissao()
        Dim id = NovoLicenciadoTemp("Licenciada Bloqueada " & Unico())
        Sql("UPDATE licensed_temp SET bloqueado=TRUE WHERE id=@p0", id)
        Using msgs As New Respostas
            Menu()
            ' User 0 has no permission, so the blocked record opens read-only without a save
            ' button.
            Forms.frmMenu.usuarioLogadoID = 0
            Try
                Using editor = AbrirLicenciadoTemp(id)
                    Assert.False(editor.btnSalvar.Visible)
                    Assert.True(editor.txtNome.ReadOnly)
                End Using
            Finally
                Forms.frmMenu.usuarioLogadoID = 1
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub LicenciadoEmAprovacaoFinalizadoEntraNoCadastroComSeusDocumentos()
        Dim nome = "Licenciada Finalizada " & Unico()
        Dim id = NovoLicenciadoTemp(nome)
        Dim contrato = Sql("SELECT attach FROM licensed_temp_documents WHERE licensed_id=@p0", id)
        Using msgs As New Respostas, editor = AbrirLicenciadoTemp(id)
            Assert.Equal(nome, editor.txtNome.Text)
            Assert.True(editor.chkICMS.Checked)
            Assert.Equal("pdf", editor.dtgDocumentos("anexo", LinhaDocumento(editor.dtgDocumentos, "CONTRATO")).Tag)
            editor.txtNumContrato.Text = "CT-FINAL"
            ' Finishing copies the record and its documents to licensed under the same id, with
            ' the edited contract number, and removes the temp rows, as the asserts below check.
            editor.btnFinalizarContrato.PerformClick()
        End Using
        Assert.Equal(nome, Sql("SELECT name FROM licensed WHERE id=@p0 AND sim_numerocontrato='CT-FINAL' AND sim_royalties=6 AND sim_descontaicms='True'", id))
        Assert.Equal(contrato, Sql("SELECT attach FROM licensed_documents WHERE licensed_id=@p0 AND document='CONTRATO'", id))
        Assert.Equal(0L, Sql("SELECT count(*) FROM licensed_temp WHERE id=@p0", id))
        Assert.Equal(0L, Sql("SELECT count(*) FROM licensed_temp_documents WHERE licensed_id=@p0", id))
    End Sub

    <Fact>
    Public Sub LicenciadoEmAprovacaoExcluidoSaiDaLista()
        Dim id = NovoLicenciadoTemp("Licenciada Excluída " & Unico())
        Using msgs As New Respostas
            ' Deleting removes the temp record and its documents, and the list no longer shows it.
            AbrirLicenciadoTemp(id).btnExcluir.PerformClick()
            Assert.Equal(0L, Sql("SELECT count(*) FROM licensed_temp WHERE id=@p0", id))
            Assert.Equal(0L, Sql("SELECT count(*) FROM licensed_temp_documents WHERE licensed_id=@p0", id))
            Assert.DoesNotContain(Forms.frmLicenciadosTemp.dtgDados.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells("id").Value) = id)
        End Using
    End Sub

    <Fact>
    Public Sub ImprimirLicenciadoEmAprovacaoGravaOPdf()
        ' The program reads the template from its own folder, which under the test runner is the runner's.
        Dim modelo = IO.Path.Combine(Application.StartupPath, "modeloLicenciadosEmAprovacao.xlsx")
        ' Overwrites any copy of the template already in the startup folder.
        IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(LicenciadosTests).Assembly.Location), "modeloLicenciadosEmAprovacao.xlsx"), modelo, True)
        Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), "LicenciadoEmAprovacao.pdf")
        ' Deleted first, so the check below sees a file written by this print.
        IO.File.Delete(pdf)
        Using msgs As New Respostas, editor = AbrirLicenciadoTemp(NovoLicenciadoTemp("Licenciada Impressa " & Unico()))
            editor.btnImprimir.PerformClick()
        End Using
        ' The first four bytes of the printed file must be the PDF header.
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(pdf), 0, 4))
    End Sub
End Class
