Imports Npgsql
Imports System.Text.RegularExpressions
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' frmCadastrarLicenciado's actions: saving the licensee to licensed with its contract documents
''' (licensed_documents), the checks made on leaving a field, the other attachments
''' (frmAnexosLicenciado), branches (licensed_filiais), multi-licence links (licensed_multi) and the
''' printed summary.
''' </summary>
Partial Public Class frmCadastrarLicenciado

    ''' <summary>The contract documents of the Documentos tab; licensed_documents keeps each under this name.</summary>
    Friend Shared ReadOnly documentosContrato As String() = {"CONTRATO", "ADITIVO", "CONTRATO SOCIAL", "CARTÃO CNPJ"}
    ''' <summary>The last row of the Documentos tab: it opens the licensee's other attachments.</summary>
    Const OUTROS_ANEXOS As String = "OUTROS ANEXOS"

    ''' <summary>
    ''' The dictionary must exist before any row click or save uses it. It maps a document name to
    ''' its PDF bytes, and Nothing marks a document that was removed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        dicDocumentos = New Dictionary(Of String, Byte())
    End Sub

    ''' <summary>
    ''' Builds one row per contract document and then the OUTROS ANEXOS row. Each first cell's Tag
    ''' holds the name that CellClick and dicDocumentos use. Turning off the new-row line keeps the
    ''' grid to exactly these rows.
    ''' </summary>
    Private Sub criaDocumentos()
        dtgDocumentos.AllowUserToAddRows = False
        ' With NullValue Nothing, an image cell that has no attachment shows blank instead of the
        ' grid's default missing-image picture.
        anexo.DefaultCellStyle.NullValue = Nothing
        dtgDocumentos.Rows.Clear()
        For Each nome In documentosContrato.Concat({OUTROS_ANEXOS})
            dtgDocumentos(0, dtgDocumentos.Rows.Add(nome)).Tag = nome
        Next
    End Sub

    ''' <summary>Asks for a PDF file and returns its bytes; Nothing when cancelled or not a PDF.</summary>
    Friend Shared Function lerDocumentoPdf() As Byte()
        ' An empty path means the picker was cancelled. Only the extension is checked, without
        ' regard to case, so "Contrato.PDF" is accepted.
        Dim arquivo As String = RetornaCaminhoArquivo()
        If arquivo = "" Then Return Nothing
        If LCase(IO.Path.GetExtension(arquivo)) <> ".pdf" Then
            MsgBox("O documento deve estar no formato pdf.", MsgBoxStyle.Critical, "Erro")
            Return Nothing
        End If
        Return IO.File.ReadAllBytes(arquivo)
    End Function

    ''' <summary>Leave check of a CNPJ box: a valid one gets its mask, an invalid one is refused and cleared.</summary>
    Friend Shared Sub conferirCnpj(txt As TextBox)
        ' An empty box is left alone, which keeps the CNPJ optional at this point.
        If txt.Text = "" Then Exit Sub
        If ValidaCNPJ(txt.Text) Then
            txt.Text = FormatarCnpjCpf(txt.Text)
        Else
            MsgBox("CNPJ inválido.", MsgBoxStyle.Critical, "Erro")
            txt.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Clears the box after the message, so the refused value cannot reach camposLicenciado.
    ''' </summary>
    Private Sub recusar(txt As TextBox, mensagem As String)
        MsgBox(mensagem, MsgBoxStyle.Critical, "Erro")
        txt.Text = ""
    End Sub

    Private Sub txtCnpj_Leave(sender As Object, e As EventArgs) Handles txtCnpj.Leave
        conferirCnpj(txtCnpj)
    End Sub

    Private Sub txtDiaFechamento_Leave(sender As Object, e As EventArgs) Handles txtDiaFechamento.Leave
        Dim dia As Integer
        ' Blank is allowed. "0", "32" and "15a" are refused, while "1" through "31" pass.
        If txtDiaFechamento.Text <> "" AndAlso Not (Integer.TryParse(txtDiaFechamento.Text, dia) AndAlso dia >= 1 AndAlso dia <= 31) Then
            recusar(txtDiaFechamento, "O dia de fechamento deve estar entre 1 e 31.")
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both boxes, and sender is used late-bound as whichever box lost focus.
    ''' Zero is accepted and negative numbers are refused.
    ''' </summary>
    Private Sub txtDias_Leave(sender As Object, e As EventArgs) Handles txtDiasDevolucao.Leave, txtDiasTroca.Leave
        Dim dias As Integer
        If sender.Text <> "" AndAlso Not (Integer.TryParse(sender.Text, dias) AndAlso dias >= 0) Then
            recusar(sender, "Informe o número de dias.")
        End If
    End Sub

    Private Sub txtRoyalties_Leave(sender As Object, e As EventArgs) Handles txtRoyalties.Leave
        ' IsNumeric is tested before the mCDec bounds checks. "150" and "-1" are refused, while
        ' "0" and "100" pass.
        If txtRoyalties.Text <> "" AndAlso Not (IsNumeric(txtRoyalties.Text) AndAlso mCDec(txtRoyalties.Text) >= 0 AndAlso mCDec(txtRoyalties.Text) <= 100) Then
            recusar(txtRoyalties, "O percentual de royalties deve estar entre 0 e 100.")
        End If
    End Sub

    ''' <summary>The contract dates remember their value on Enter, and go back to it when Leave finds validity before start.</summary>
    Private Sub dtpInicioContrato_Enter(sender As Object, e As EventArgs) Handles dtpInicioContrato.Enter
        inicioContrato = dtpInicioContrato.Value
    End Sub

    Private Sub dtpInicioContrato_Leave(sender As Object, e As EventArgs) Handles dtpInicioContrato.Leave
        ' Only the dates are compared, so a contract that starts and ends on the same day is
        ' valid.
        If dtpInicioContrato.Value.Date > txtValidadeContrato.Value.Date Then
            MsgBox("O início do contrato não pode ser posterior à validade.", MsgBoxStyle.Critical, "Erro")
            dtpInicioContrato.Value = inicioContrato
        End If
    End Sub

    Private Sub txtValidadeContrato_Enter(sender As Object, e As EventArgs) Handles txtValidadeContrato.Enter
        validadeContrato = txtValidadeContrato.Value
    End Sub

    Private Sub txtValidadeContrato_Leave(sender As Object, e As EventArgs) Handles txtValidadeContrato.Leave
        ' Mirrors the start check from the other side, restoring the value that was saved on
        ' Enter.
        If txtValidadeContrato.Value.Date < dtpInicioContrato.Value.Date Then
            MsgBox("A validade do contrato não pode ser anterior ao início.", MsgBoxStyle.Critical, "Erro")
            txtValidadeContrato.Value = validadeContrato
        End If
    End Sub

    ''' <summary>Fixed budget: the value is typed; variable budget: the percentage over billing is.</summary>
    Private Sub rbtFixaMarketing_CheckedChanged(sender As Object, e As EventArgs) Handles rbtFixaMarketing.CheckedChanged
        ' Exactly one of each budget's two boxes is enabled at a time. camposLicenciado reads the
        ' box that matches the radio button.
        txtValorMarketing.Enabled = rbtFixaMarketing.Checked
        txtPercMarketing.Enabled = Not rbtFixaMarketing.Checked
    End Sub

    Private Sub rbtFixaPirataria_CheckedChanged(sender As Object, e As EventArgs) Handles rbtFixaPirataria.CheckedChanged
        txtValorPirataria.Enabled = rbtFixaPirataria.Checked
        txtPercPirataria.Enabled = Not rbtFixaPirataria.Checked
    End Sub

    ''' <summary>A date set on a budget picker shows again (the blank format marks an empty date).</summary>
    Private Sub dtpVerba_ValueChanged(sender As Object, e As EventArgs) Handles dtpInicialMarketing.ValueChanged, dtpFinalMarketing.ValueChanged, dtpInicialPirataria.ValueChanged, dtpFinalPirataria.ValueChanged
        ' Any value change switches the picker from the Custom format, which marks a blank date,
        ' to Short. Once shown, the date counts in dataVerba.
        sender.Format = DateTimePickerFormat.Short
    End Sub

    Private Sub regraCpf_TextChanged(sender As Object, e As EventArgs) Handles txtRoyaltiesCpf.TextChanged, txtMarketingCpf.TextChanged
        ' carregamentoInicial keeps values set while loading from counting as edits. Only a user's
        ' change makes Salvar demand future start dates.
        If Not carregamentoInicial Then editouRegraCpf = True
    End Sub

    ''' <summary>Null for a budget picker left blank.</summary>
    Private Function dataVerba(dtp As DateTimePicker) As Object
        ' A picker still in the Custom format was never given a date. Nothing becomes NULL in
        ' Salvar.
        If dtp.Format = DateTimePickerFormat.Custom Then Return Nothing
        Return dtp.Value.Date
    End Function

    ''' <summary>Null when the CPF percentage is zero, so no CPF rule keeps its dates.</summary>
    Private Function dataCpf(percentual As TextBox, dtp As DateTimePicker) As Object
        ' With a zero percentage, both dates of that CPF rule are saved as NULL.
        If mCDec(percentual.Text) = 0 Then Return Nothing
        Return dtp.Value.Date
    End Function

    ''' <summary>licensed's columns and the values the form holds for them (what carregaDadosLicenciado reads).</summary>
    Private Function camposLicenciado() As Dictionary(Of String, Object)
        ' Each key is used verbatim as both the column name and the parameter name in Salvar's
        ' UPDATE and INSERT, so adding a column only needs an entry here. For master, the text
        ' before the first "-" is kept as text: "12-LOJA X" gives "12". The group is converted to
        ' an integer, and an empty combo gives Nothing. A fixed budget stores its value with
        ' percentage 0, while a variable budget stores "0" with its percentage.
        Dim campos As New Dictionary(Of String, Object) From {
            {"name", txtNome.Text}, {"nome_reduzido", txtNomeReduzido.Text}, {"cnpj", Regex.Replace(txtCnpj.Text, "\D", "")},
            {"active", chkAtivo.Checked}, {"inscricao_estadual", txtInscricaoEstadual.Text}, {"sim_numerocontrato", txtNumContrato.Text},
            {"sim_iniciocontrato", dtpInicioContrato.Value.Date}, {"sim_validadecontrato", txtValidadeContrato.Value.Date},
            {"sim_royalties", mCDec(txtRoyalties.Text)}, {"sim_prazopagamento", txtPrazoPagamento.Text}, {"sim_prazopagamentomkt", txtPrazoPagamentoMkt.Text},
            {"sim_diafechamento", txtDiaFechamento.Text}, {"sim_diasdevolucao", txtDiasDevolucao.Text}, {"sim_diascancelamento", txtDiasCancelamento.Text},
            {"sim_diastroca", txtDiasTroca.Text}, {"sim_observacao", txtObservacao.Text}, {"sim_responsavel", txtResponsavel.Text}, {"sim_email", txtEmail.Text},
            {"sim_masterlicenciado", If(cbxMaster.Text = "", Nothing, Split(cbxMaster.Text, "-")(0))},
            {"sim_grupo", If(cbxGrupo.Text = "", Nothing, CObj(mCInt(Split(cbxGrupo.Text, "-")(0))))},
            {"sim_tipo_produto", txtTipoProduto.Text}, {"sim_data_inicial_meta", txtMetaInicial.Text}, {"sim_data_final_meta", txtMetaFinal.Text},
            {"sim_valor_meta", mCDec(txtFaturamento.Text)}, {"sim_info_complementar", txtInfoComplementar.Text}, {"sim_taxa_adesao", txtTaxaAdesao.Text},
            {"sim_mercado_royalties", txtMercadoRoyalties.Text}, {"sim_exclusividade_produtos", txtExclusividadeProduto.Text}, {"sim_mercado", txtMercado.Text},
            {"sim_verba_atleta", txtVerbaAtleta.Text}, {"sim_dados_correspondencia", txtDadosCorrespondencia.Text},
            {"sim_verbapublicidade", If(rbtFixaMarketing.Checked, txtValorMarketing.Text, "0")},
            {"perc_marketing", If(rbtFixaMarketing.Checked, 0D, mCDec(txtPercMarketing.Text))},
            {"sim_verba_pirataria", If(rbtFixaPirataria.Checked, txtValorPirataria.Text, "0")},
            {"perc_pirataria", If(rbtFixaPirataria.Checked, 0D, mCDec(txtPercPirataria.Text))},
            {"data_inicial_marketing", dataVerba(dtpInicialMarketing)}, {"data_final_marketing", dataVerba(dtpFinalMarketing)},
            {"data_inicial_pirataria", dataVerba(dtpInicialPirataria)}, {"data_final_pirataria", dataVerba(dtpFinalPirataria)},
            {"perc_trade", mCDec(txtPercTrade.Text)}, {"perc_institucional", mCDec(txtPercInstitucional.Text)},
            {"perc_midia", mCDec(txtPercMidia.Text)}, {"perc_franquias", mCDec(txtPercFranquia.Text)},
            {"perc_royalties_cpf", mCDec(txtRoyaltiesCpf.Text)}, {"data_inicial_cpf", dataCpf(txtRoyaltiesCpf, txtDataCpfInicial)}, {"data_final_cpf", dataCpf(txtRoyaltiesCpf, txtDataCpfFinal)},
            {"perc_mkt_cpf", mCDec(txtMarketingCpf.Text)}, {"data_cpf_mkt_inicial", dataCpf(txtMarketingCpf, dtpCpfMktInicial)}, {"data_cpf_mkt_final", dataCpf(txtMarketingCpf, dtpCpfMktFinal)},
            {"dias_faturamento", txtDiasFaturamento.Text}, {"liberacao_exportacao", cbxLiberacaoExportacao.Text},
            {"grande_mercado", chkGrandeMercado.Checked}, {"emite_nota_mkt_institucional", chkEmiteNota.Checked.ToString}}
        ' The discount flags are text columns holding "True"/"False".
        For Each marca In New Dictionary(Of String, CheckBox) From {
                {"sim_descontaicms", chkICMS}, {"sim_descontapis", chkPis}, {"sim_descontacofins", chkCofins}, {"sim_descontast", chkST},
                {"sim_descontaipi", chkIPI}, {"sim_descontafrete", chkFrete}, {"sim_descontadesconto", chkDesconto}, {"sim_descontasuframa", chkSuframa},
                {"sim_subtraist", chkSubtraiST}, {"sim_descontaicms_mkt", chkICMSMkt}, {"sim_descontapis_mkt", chkPISMkt}, {"sim_descontacofins_mkt", chkCofinsMkt},
                {"sim_descontast_mkt", chkSTMkt}, {"sim_descontaipi_mkt", chkIPIMkt}, {"sim_descontafrete_mkt", chkFreteMkt},
                {"sim_descontadesconto_mkt", chkDescontoMkt}, {"sim_descontasuframa_mkt", chkSuframaMkt}, {"sim_subtraist_mkt", chkSubtraiSTMkt},
                {"controlabrinde", chkControlaBrinde}, {"cobrabrinde", chkCobraBrinde}}
            ' Checked.ToString yields "True" or "False", which is the text these columns hold.
            campos.Add(marca.Key, marca.Value.Checked.ToString)
        Next
        Return campos
    End Function

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        If txtNome.Text.Trim = "" Then
            MsgBox("Informe o nome do licenciado.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        ' A changed CPF rule cannot reach back: it starts tomorrow at the earliest (the default of its dates).
        If editouRegraCpf AndAlso (txtDataCpfInicial.Value.Date <= Today OrElse dtpCpfMktInicial.Value.Date <= Today) Then
            MsgBox("A regra de royalties/marketing por CPF alterada vale a partir de amanhã: informe datas iniciais futuras.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        ' Collected after validation, so the values reflect the boxes as they were cleared or
        ' restored by the leave checks.
        Dim campos = camposLicenciado()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("", conn)
                For Each campo In campos
                    ' Nothing becomes DBNull, so empty dates and combos are written as NULL. The
                    ' parameters are added once and serve either statement.
                    cmd.Parameters.AddWithValue("@" & campo.Key, If(campo.Value, DBNull.Value))
                Next
                ' existe chooses between updating the loaded licensee and inserting a new one.
                If existe Then
                    ' Builds "UPDATE licensed SET name=@name, nome_reduzido=@nome_reduzido, …
                    ' WHERE id=@id" from the dictionary keys.
                    cmd.CommandText = "UPDATE licensed SET " & String.Join(", ", campos.Keys.Select(Function(c) c & "=@" & c)) & " WHERE id=@id"
                    cmd.Parameters.AddWithValue("@id", licenciadoId)
                    cmd.ExecuteNonQuery()
                Else
                    cmd.CommandText = "INSERT INTO licensed (" & String.Join(", ", campos.Keys) & ") VALUES (" & String.Join(", ", campos.Keys.Select(Function(c) "@" & c)) & ") RETURNING id"
                    ' RETURNING id gives the new id. Setting existe makes the next save an UPDATE
                    ' and unlocks attachments, branches and multi links.
                    licenciadoId = CInt(cmd.ExecuteScalar())
                    lblId.Text = licenciadoId
                    existe = True
                End If
            End Using
            ' A document removed from the grid holds Nothing: its row is deleted and not written again.
            For Each doc In dicDocumentos.Where(Function(d) d.Key <> OUTROS_ANEXOS)
                ' Only documents present in dicDocumentos are rewritten; a document never picked
                ' or removed keeps its stored row. The rewrite deletes first and then inserts, so
                ' each licensee has at most one row per document name. OUTROS ANEXOS is excluded
                ' because frmAnexosLicenciado keeps those attachments.
                Using cmd As New NpgsqlCommand("DELETE FROM licensed_documents WHERE licensed_id=@licenciado AND document=@documento", conn)
                    cmd.Parameters.AddWithValue("@licenciado", licenciadoId)
                    cmd.Parameters.AddWithValue("@documento", doc.Key)
                    cmd.ExecuteNonQuery()
                    If doc.Value IsNot Nothing Then
                        ' The same command is reused: @licenciado and @documento stay set and only
                        ' @anexo is added.
                        cmd.CommandText = "INSERT INTO licensed_documents (licensed_id, document, attach, extension) VALUES (@licenciado, @documento, @anexo, 'pdf')"
                        cmd.Parameters.AddWithValue("@anexo", doc.Value)
                        cmd.ExecuteNonQuery()
                    End If
                End Using
            Next
        End Using
        ' Reset after a successful save, so the next save demands future dates only if a CPF rule
        ' is edited again.
        editouRegraCpf = False
        frmLicenciados.carregarLicenciados()
        MsgBox("Licenciado salvo com sucesso.", MsgBoxStyle.Information, "Sucesso")
    End Sub

    ''' <summary>
    ''' Column adicionar attaches a PDF to the row's document, remover takes it off and anexo opens
    ''' it; the changes are written by Salvar. The OUTROS ANEXOS row opens frmAnexosLicenciado.
    ''' </summary>
    Private Sub dtgDocumentos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDocumentos.CellClick
        ' Header clicks arrive with RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        ' The name comes from the Tag set in criaDocumentos, not from the cell's text.
        Dim nome As String = dtgDocumentos(0, e.RowIndex).Tag
        If nome = OUTROS_ANEXOS Then
            ' Attachments need the licensee's id, which exists only after the first save.
            If Not existe Then
                MsgBox("Salve o licenciado antes de incluir anexos.", MsgBoxStyle.Exclamation, "Anexos")
                Exit Sub
            End If
            ' Disposing the default instance gives a fresh form that receives the licensee before
            ' Show.
            frmAnexosLicenciado.Dispose()
            frmAnexosLicenciado.licenciado = licenciadoId
            frmAnexosLicenciado.Show()
        ElseIf e.ColumnIndex = adicionar.Index AndAlso Not dtgDocumentos.ReadOnly Then
            Dim bytes = lerDocumentoPdf()
            If bytes Is Nothing Then Exit Sub
            ' Only the dictionary changes here. The database is written when Salvar runs.
            dicDocumentos(nome) = bytes
            ' The first image of ImageList1 marks a row that has a PDF, and the cell Tag records
            ' its type.
            dtgDocumentos("anexo", e.RowIndex).Value = ImageList1.Images(0)
            dtgDocumentos("anexo", e.RowIndex).Tag = "pdf"
        ElseIf e.ColumnIndex = remover.Index AndAlso Not dtgDocumentos.ReadOnly Then
            ' The entry is set to Nothing rather than removed, so Salvar still visits it.
            dicDocumentos(nome) = Nothing
            dtgDocumentos("anexo", e.RowIndex).Value = Nothing
            dtgDocumentos("anexo", e.RowIndex).Tag = Nothing
        ElseIf e.ColumnIndex = anexo.Index AndAlso dicDocumentos.ContainsKey(nome) AndAlso dicDocumentos(nome) IsNot Nothing Then
            ' The temp file is named from the licensee id and the document, for example
            ' "15-CONTRATO.pdf". Opening the same document again overwrites it.
            Dim arquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), licenciadoId & "-" & nome & ".pdf")
            IO.File.WriteAllBytes(arquivo, dicDocumentos(nome))
            abrirArquivo(arquivo)
        End If
    End Sub

    ''' <summary>Opens the file with the program the system associates with it, or says where it is.</summary>
    Private Sub abrirArquivo(arquivo As String)
        Try
            ' Only Win32Exception is caught. Either way the file stays in the temp folder.
            Process.Start(arquivo)
        Catch ex As ComponentModel.Win32Exception
            MsgBox("Nenhum programa abre este arquivo. Ele foi salvo em " & arquivo, MsgBoxStyle.Information, "Arquivo")
        End Try
    End Sub

    ''' <summary>Associates a branch (code and description) with the licensee; a known code gets the new description.</summary>
    Private Sub btnFilial_Click(sender As Object, e As EventArgs) Handles btnFilial.Click
        If Not existe Then
            MsgBox("Salve o licenciado antes de associar filiais.", MsgBoxStyle.Exclamation, "Filial")
            Exit Sub
        End If
        ' InputBox returns an empty string on cancel, so cancelling the code stops here. The
        ' description may still be left blank.
        Dim codigo As String = InputBox("Código da filial:", "Associar Filial").Trim
        If codigo = "" Then Exit Sub
        Dim descricao As String = InputBox("Descrição da filial " & codigo & ":", "Associar Filial").Trim
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' Two statements run in one command. Deleting the code first means a known branch code
            ' is replaced rather than duplicated.
            Using cmd As New NpgsqlCommand("DELETE FROM licensed_filiais WHERE licensed_id=@licenciado AND codigo_filial=@codigo;" &
                                           "INSERT INTO licensed_filiais (licensed_id, codigo_filial, descricao) VALUES (@licenciado, @codigo, @descricao)", conn)
                cmd.Parameters.AddWithValue("@licenciado", licenciadoId)
                cmd.Parameters.AddWithValue("@codigo", codigo)
                cmd.Parameters.AddWithValue("@descricao", descricao)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        MsgBox("Filial " & codigo & " associada.", MsgBoxStyle.Information, "Filial")
    End Sub

    ''' <summary>Links another licensee to this one's multi licence (licensed_multi_id is this licensee).</summary>
    Private Sub btnMulti_Click(sender As Object, e As EventArgs) Handles btnMulti.Click
        If Not existe Then
            MsgBox("Salve o licenciado antes de cadastrar multi licenças.", MsgBoxStyle.Exclamation, "Multi")
            Exit Sub
        End If
        ' A result of 0 (including a cancelled box) stops without touching the database.
        Dim outro As Integer = mCInt(InputBox("Código do licenciado a vincular à multi licença de " & txtNome.Text & ":", "Cadastrar Multi"))
        If outro = 0 Then Exit Sub
        Dim vinculados As Integer
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' INSERT…SELECT adds nothing when the other id does not exist, equals this licensee,
            ' or is already linked. The affected-row count therefore tells success from failure;
            ' linking 7 to itself gives 0 rows.
            Using cmd As New NpgsqlCommand("INSERT INTO licensed_multi (licensed_multi_id, licensed_id) SELECT @multi, id FROM licensed WHERE id=@licenciado AND id<>@multi " &
                                           "AND NOT EXISTS (SELECT 1 FROM licensed_multi WHERE licensed_multi_id=@multi AND licensed_id=@licenciado)", conn)
                cmd.Parameters.AddWithValue("@multi", licenciadoId)
                cmd.Parameters.AddWithValue("@licenciado", outro)
                vinculados = cmd.ExecuteNonQuery()
            End Using
        End Using
        If vinculados = 0 Then
            MsgBox("Licenciado " & outro & " não encontrado ou já vinculado.", MsgBoxStyle.Exclamation, "Multi")
        Else
            MsgBox("Licenciado " & outro & " vinculado à multi licença.", MsgBoxStyle.Information, "Multi")
        End If
    End Sub

    ''' <summary>Fills the licensee sheet (modeloLicenciadosEmAprovacao.xlsx) and opens it as a PDF.</summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        ' Opens the template from the application folder. Keys such as "b17" are cell addresses,
        ' and the others are names that Range must find in the template's Plan1 sheet.
        Dim xlApp As New Excel.Application()
        Dim xlWorkBook As Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\modeloLicenciadosEmAprovacao.xlsx")
        Dim xlWorkSheet As Excel.Worksheet = xlWorkBook.Sheets("Plan1")
        For Each campo In New Dictionary(Of String, String) From {
                {"cnpjLicenciado", txtCnpj.Text}, {"nomeLicenciado", txtNome.Text}, {"contratoLicenciado", txtNumContrato.Text},
                {"contratoValidadeLicenciado", txtValidadeContrato.Text}, {"perroyaltiesLicenciado", txtRoyalties.Text}, {"responsavelLicenciado", txtResponsavel.Text},
                {"emailLicenciado", txtEmail.Text}, {"masterLicenciado", cbxMaster.Text}, {"tipoProdutoLicenciado", txtTipoProduto.Text},
                {"prazoPgtoLinceciado", txtPrazoPagamento.Text}, {"diaFechamentoLicenciado", txtDiaFechamento.Text}, {"diaDevolucaoLicenciado", txtDiasDevolucao.Text},
                {"diaTrocaLicenciado", txtDiasTroca.Text}, {"diaCancelamentoLicenciado", txtDiasCancelamento.Text}, {"verbaPublicidadeLicenciado", txtValorMarketing.Text},
                {"grupoLicenciado", cbxGrupo.Text}, {"observacaoLicenciado", txtObservacao.Text}, {"taxaadesaoLicenciado", txtTaxaAdesao.Text},
                {"exclusividadeProdutosLicenciado", txtExclusividadeProduto.Text}, {"verbaAtletaLicenciado", txtVerbaAtleta.Text},
                {"verbaPirataLicenciado", txtValorPirataria.Text}, {"percentualRoyaltiesLicenciado", txtMercadoRoyalties.Text},
                {"mercadoProdutosLicenciado", txtMercado.Text}, {"dadosCorrespondenciaLicenciado", txtDadosCorrespondencia.Text},
                {"informacoesComplementaresLicenciado", txtInfoComplementar.Text},
                {"b17", If(chkIPI.Checked, "X", "")}, {"h17", If(chkST.Checked, "X", "")}, {"t17", If(chkICMS.Checked, "X", "")},
                {"x17", If(chkPis.Checked, "X", "")}, {"ab17", If(chkCofins.Checked, "X", "")}}
            ' Writes the form's text as shown, so the dates and combos appear exactly as
            ' displayed.
            xlWorkSheet.Range(campo.Key).Value = campo.Value
        Next
        Dim pdf As String = IO.Path.Combine(IO.Path.GetTempPath(), "Licenciado.pdf")
        ' Each print overwrites the same Licenciado.pdf in the temp folder.
        xlWorkSheet.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, pdf)
        ' The workbook is closed without saving, so the template is never modified, and Excel is
        ' then quit before the PDF opens.
        xlWorkBook.Close(False)
        xlApp.Quit()
        abrirArquivo(pdf)
    End Sub

End Class
