Imports System.IO
Imports System.Reflection
Imports SIM_Galrovio

''' <summary>
''' The outside services as the program reaches them, through the stand-ins of stubs/Server: the
''' Receita lookup of a client (CNPJ API), e-mail (SMTP sink), client attachments (FTP), and the
''' client sheet printed to PDF from modeloCliente.xlsx. Clients are opened as the program opens
''' them: the Clientes > Consulta list, a double-click on the row.
''' </summary>
Public Class ServicosTests
    ''' <summary>A company of stubs/Server/cnpj.json that no other test uses.</summary>
    Private Const CnpjConhecido As String = "45678901000175"

    ''' <summary>
    ''' Folder where the stub services write their output, taken from STUB_DIR when it is set and
    ''' otherwise a fixed /tmp path; the e-mail test reads the SMTP sink's .eml files from its mail
    ''' subfolder.
    ''' </summary>
    Friend Shared ReadOnly Property StubDir As String
        Get
            Return If(Environment.GetEnvironmentVariable("STUB_DIR"), "/tmp/simgalrovio-stubs")
        End Get
    End Property

    ''' <summary>Finds the client in Clientes > Consulta by its inscription and double-clicks its row.</summary>
    Private Shared Function AbrirCliente(inscricao As String, id As Integer) As frmDetalhaCliente
        ' Setting the default instance to Nothing makes the next access build a fresh main window,
        ' so the logged user and the open tabs come from this test alone.
        Forms.frmMenu = Nothing
        Forms.frmMenu.usuarioLogadoID = 1
        Forms.frmMenu.Show()
        Forms.frmMenu.ConsultaToolStripMenuItem.PerformClick()
        Dim lista = Forms.frmClientes
        lista.txtCnpjCpf.Text = inscricao
        lista.btnConsultar.PerformClick()
        ' The row is picked by the client id held in the Tag of its cnpjCpf cell; Single throws if
        ' no row or more than one row matches, and the double-click on column 0 is what opens the
        ' detail screen.
        Clicar(lista.dtgDados, 0, lista.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("cnpjCpf").Tag) = id).Index, duplo:=True)
        ' The double-click leaves the detail screen in its default instance, which is returned for
        ' the caller to drive.
        Return Forms.frmDetalhaCliente
    End Function

    <Fact>
    Public Sub ReceitaPreencheOClienteComOsDadosDoCnpj()
        ' RETURNING id gives the new row's key, which AbrirCliente and the final query use.
        Dim id = CInt(Sql("INSERT INTO client (inscription, corporatename) VALUES (@p0, 'Nome Anterior') RETURNING id", CnpjConhecido))
        Using r As New Respostas
            AbrirCliente(CnpjConhecido, id).btnConsultarReceita.PerformClick()
            Assert.Contains("Consulta na Receita Federal realizada e cliente salvo com sucesso.", r.Textos)
        End Using
        ' concat_ws joins the columns in the listed order with '|', so one string compares every
        ' field the lookup fills against the stub's answer for this CNPJ.
        Assert.Equal("PASSO CERTO COMERCIO DE CALCADOS EIRELI|PASSO CERTO|AVENIDA BRASIL, 2500|CENTRO|RIO DE JANEIRO|RJ|20040-002|ATIVA",
                     Sql("SELECT concat_ws('|', corporatename, tradename, street, neighborhood, city, state, zipcode, situacao_receita) FROM client WHERE id=@p0", id))
    End Sub

    <Fact>
    Public Sub ReceitaDeCnpjDesconhecidoAvisaEDeixaOClienteComoEstava()
        ' The inscription starts with 9 and comes from the clock, so the CNPJ stub has no data for
        ' it and the lookup fails.
        Dim cnpj = NovaInscricao()
        Dim id = CInt(Sql("INSERT INTO client (inscription, corporatename, city) VALUES (@p0, 'Sem Receita', 'Santos') RETURNING id", cnpj))
        Using r As New Respostas
            Dim detalhe = AbrirCliente(cnpj, id)
            detalhe.btnConsultarReceita.PerformClick()
            Assert.Contains("Erro ao salvar cliente.", r.Textos)
            Assert.True(detalhe.Visible)
            detalhe.Close()
        End Using
        ' The modificationdate IS NULL filter makes the query return nothing if the failed lookup
        ' still saved the row, so the assertion also checks that no save happened.
        Assert.Equal("Sem Receita|Santos", Sql("SELECT concat_ws('|', corporatename, city) FROM client WHERE id=@p0 AND modificationdate IS NULL", id))
    End Sub

    <Fact>
    Public Sub ReceitaSemCnpjDevolveOErroDaConsulta()
        Dim id = CInt(Sql("INSERT INTO client (inscription, corporatename) VALUES ('', 'Sem Cnpj') RETURNING id"))
        ' The lookup is called directly, since an empty inscription cannot be found in the
        ' Consulta list.
        Assert.Equal("A consulta não retornou dados: CNPJ inválido.", getDadosReceitaLocal("", id))
        ' A NULL externalupdatedate shows that the failed lookup did not stamp the row.
        Assert.Equal("Sem Cnpj", Sql("SELECT corporatename FROM client WHERE id=@p0 AND externalupdatedate IS NULL", id))
    End Sub

    <Fact>
    Public Sub FechamentoConfirmadoEnviaOEmailAoDestinatarioConfigurado()
        ' A unique recipient keeps messages that earlier runs left in the sink out of the match.
        Dim para = "fechamento-" & Unico().ToLower & "@simgalrovio.local"
        Dim nome = "Licenciado Email " & Unico()
        Dim lic = CInt(Sql("INSERT INTO licensed (name, active, sim_royalties, sim_diasdevolucao, sim_diastroca) VALUES (@p0, TRUE, 5, '30', '90') RETURNING id", nome))
        ' The recipients of both reports are saved here and restored in Finally, whether or not
        ' the test passes.
        Dim antes = Sql("SELECT emails_para FROM cfg_relatorios_emails WHERE relatorio='FECHAMENTO REALIZADO'")
        Dim antesDataAntiga = Sql("SELECT emails_para FROM cfg_relatorios_emails WHERE relatorio='ALTERACAO LICENCIADO'")
        Sql("UPDATE cfg_relatorios_emails SET emails_para=@p0 WHERE relatorio IN ('FECHAMENTO REALIZADO', 'ALTERACAO LICENCIADO')", para)
        Forms.frmMenu.usuarioLogadoID = 1
        ' A month before the last one: the closing also sends the "Data Antiga" notice.
        Try
            Using r As New Respostas, frm As New frmFechamentoLicenciado With {.idLicenciado = lic, .dataMes = firstDayOfMonth(Today.AddMonths(-2))}
                frm.txtLicenciado.Text = nome
                frm.Show()
                ' The preview is registered before the closing is saved, the same order in which
                ' the screen's buttons are clicked.
                frm.btnRegistrarPrevia.PerformClick()
                frm.btnSalvar.PerformClick()
                Assert.Contains("Fechamento realizado com sucesso.", r.Textos)
            End Using
        Finally
            Sql("UPDATE cfg_relatorios_emails SET emails_para=@p0 WHERE relatorio='FECHAMENTO REALIZADO'", antes)
            Sql("UPDATE cfg_relatorios_emails SET emails_para=@p0 WHERE relatorio='ALTERACAO LICENCIADO'", antesDataAntiga)
        End Try
        ' The sink's X-Stub-Rcpt-To header is matched together with its CRLF, so an address that
        ' only starts with para does not count.
        Dim mensagens = Directory.GetFiles(Path.Combine(StubDir, "mail"), "*.eml").Select(AddressOf File.ReadAllText).
            Where(Function(m) m.Contains("X-Stub-Rcpt-To: " & para & vbCrLf)).ToList()
        Assert.Contains(mensagens, Function(m) m.Contains("Subject: Fechamento Realizado: " & nome & vbCrLf))
        ' Single requires exactly one message with the old-date notice for this recipient.
        Dim antiga = mensagens.Single(Function(m) m.Contains("Data Antiga"))
        ' The pattern allows extra spaces after "Subject:" and a missing CR at the end of the
        ' line.
        Assert.Matches("(?m)^Subject: +Fechamento Realizado com Data Antiga\r?$", antiga)
        Assert.Contains("para o licencido " & nome & ".", antiga)
    End Sub

    <Fact>
    Public Sub AnexoDoClienteVaiAoFtpEVoltaNoDownload()
        Dim cnpj = NovaInscricao()
        Dim id = CInt(Sql("INSERT INTO client (inscription, corporatename) VALUES (@p0, 'Cliente Anexo') RETURNING id", cnpj))
        Dim arquivo = Path.Combine(Path.GetTempPath(), "contrato-" & Unico() & ".txt")
        File.WriteAllText(arquivo, "Contrato do cliente " & cnpj)
        ' Expected stored name: the inscription, "-1-", then the file name, for example
        ' 9…-1-contrato-ABC.txt.
        Dim nome = cnpj & "-1-" & Path.GetFileName(arquivo)
        ' The file path is the answer given to the open-file dialog that btnAdicionar shows.
        Using r As New Respostas(arquivo)
            Dim detalhe = AbrirCliente(cnpj, id)
            detalhe.btnAnexos.PerformClick()
            Dim anexos = Forms.frmAnexosCliente
            anexos.btnAdicionar.PerformClick()
            Assert.Contains("Anexo incluído com sucesso.", r.Textos)
            ' The grid must hold exactly one attachment, and it must have that name.
            Assert.Equal({nome}, anexos.dtgAnexos.Rows.Cast(Of DataGridViewRow).Select(Function(l) CStr(l.Cells(0).Value)))
            ' These two clicks on the attachment's cell lead to the download that the last
            ' assertion reads back from the temp folder.
            Clicar(anexos.dtgAnexos, 0, 0)
            Clicar(anexos.dtgAnexos, 0, 0)
            anexos.Close()
            detalhe.Close()
        End Using
        Assert.Equal("Contrato do cliente " & cnpj, File.ReadAllText(Path.Combine(Path.GetTempPath(), nome)))
    End Sub

    <Fact>
    Public Sub ExportarImprimeAFichaDoClienteEmPdf()
        ' The program reads the template from its own folder, which under the test runner is the runner's.
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(ServicosTests).Assembly.Location), "modeloCliente.xlsx"),
                  Path.Combine(Application.StartupPath, "modeloCliente.xlsx"), True)
        Dim pdf = Path.Combine(Path.GetTempPath(), "modeloCliente.pdf")
        ' The old PDF is deleted first, so a file left by an earlier run cannot pass the checks.
        File.Delete(pdf)
        Dim cnpj = NovaInscricao(), nome = "FICHA " & Unico()
        Dim id = CInt(Sql("INSERT INTO client (inscription, corporatename, city) VALUES (@p0, @p1, 'Santos') RETURNING id", cnpj, nome))
        ' Audit revision 3 holds different values from the current row, so they can only show up
        ' in the PDF through the chosen revision's column.
        Sql("INSERT INTO client_aud (id, rev, inscription, corporatename, city) VALUES (@p0, 3, @p1, 'Nome Antigo', 'Campinas')", id, cnpj)
        Using r As New Respostas
            Dim detalhe = AbrirCliente(cnpj, id)
            ' A revision chosen in the first revision box goes into its own column of the sheet.
            detalhe.cbxRevisao1.SelectedItem = "3"
            ' Setting SelectedItem does not raise Leave, so OnLeave is invoked through reflection
            ' to run the screen's handler as focus loss would.
            GetType(Control).GetMethod("OnLeave", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(detalhe.cbxRevisao1, {EventArgs.Empty})
            detalhe.btnExportarPDF.PerformClick()
            detalhe.Close()
        End Using
        Dim texto As String
        ' pdftotext writes the text to standard output when the output file is "-", and the whole
        ' stream is read here.
        Using p = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            texto = p.StandardOutput.ReadToEnd()
        End Using
        Assert.Contains(nome, texto)
        ' The inscription is checked in the form that FormatarCnpjCpf gives it, not as raw digits.
        Assert.Contains(FormatarCnpjCpf(cnpj), texto)
        Assert.Contains("Santos", texto)
        Assert.Contains("Nome Antigo", texto)
        Assert.Contains("Campinas", texto)
    End Sub
End Class
