''' <summary>
''' Edits the notification, image and deadline settings of one licensed row, chosen by id. The
''' caller sets licensed_id before the form loads. Load fills the fixed choice lists and then calls
''' carregaDados, which reads the row into the controls. The save button turns each control into a
''' column-to-SQL-value pair and hands them, with the id as the filter, to GalrovioMod.SalvarSql. On
''' success it refreshes the list form frmConsultaCfgFapLicenciados and closes.
''' </summary>
Public Class frmCfgFapLicenciado
    ''' <summary>
    ''' Holds the query text built by carregaDados.
    ''' </summary>
    Private strSQL As String

    ' Carga / Criacao
    Public licensed_id As Integer

    Private Sub frmCfgFapLicenciado_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The name is display-only; the save never writes the name column.
        txtNome.Enabled = False

        ' The lists are filled before carregaDados runs, so values loaded through Text can match
        ' an existing entry.
        cbxTipoFap.Items.Add("g")
        cbxTipoFap.Items.Add("s")
        cbxTipoFap.Items.Add("a")

        ' SIM and NAO stand for boolean columns: loading maps "True" to SIM, and saving maps SIM
        ' to 't'.
        cbxFap1Obrigatoria.Items.Add("SIM")
        cbxFap1Obrigatoria.Items.Add("NAO")

        cbxNotificaProdutoSemCadastro.Items.Add("SIM")
        cbxNotificaProdutoSemCadastro.Items.Add("NAO")

        ' Both image choices offer the whole numbers 0 through 5.
        cbxImgFap1.Items.Add("0")
        cbxImgFap1.Items.Add("1")
        cbxImgFap1.Items.Add("2")
        cbxImgFap1.Items.Add("3")
        cbxImgFap1.Items.Add("4")
        cbxImgFap1.Items.Add("5")

        cbxImgFap2.Items.Add("0")
        cbxImgFap2.Items.Add("1")
        cbxImgFap2.Items.Add("2")
        cbxImgFap2.Items.Add("3")
        cbxImgFap2.Items.Add("4")
        cbxImgFap2.Items.Add("5")

        carregaDados()

    End Sub

    ''' <summary>
    ''' Reads every selected column of the row whose id is licensed_id into the controls. The loop
    ''' rewrites the controls for each row returned, so if no row matches, the controls keep
    ''' whatever they held before.
    ''' </summary>
    Sub carregaDados()

        ' The path column is trimmed on both sides and aliased as caminho, so it must be read
        ' under that alias.
        strSQL = "SELECT id, name, type_fap, imgfap1, imgfap2, fap_tempo_1, fap_tempo_2, fap_tempo_3, email_notificacao_fap, email_fap_status_1, email_fap_status_2 ,email_fap_status_3, fap1obrigatoria, ltrim(rtrim(caminho_imagens_fap)) as caminho, email_fap_comercial, alerta_itens_sem_cadastro, email_itens_sem_cadastro, dias_itens_sem_cadastro, fap_limite_descricao, preco_minimo_sell_in, preco_minimo_sell_out " & vbNewLine

        strSQL = strSQL & "FROM licensed " & vbNewLine

        ' The id is an Integer, so it is appended as plain digits.
        strSQL = strSQL & "WHERE id=" & licensed_id

        Using ConexaoApp = ConexaoDB.GetConnection("")
            ConexaoApp.Open()

            Using reader As IDataReader = GalrovioMod.getReader(ConexaoApp, strSQL)

                While reader.Read()

                    ' The label shows the form's own id, not a value read from the row.
                    lblId.Text = licensed_id
                    txtNome.Text = reader("name") & ""

                    ' Appending "" turns the field into text. Only an exact "True" selects SIM, so
                    ' False or a null value both show NAO.
                    If (reader("fap1obrigatoria") & "") = "True" Then
                        cbxFap1Obrigatoria.Text = "SIM"
                    Else
                        cbxFap1Obrigatoria.Text = "NAO"
                    End If

                    If (reader("alerta_itens_sem_cadastro") & "") = "True" Then
                        cbxNotificaProdutoSemCadastro.Text = "SIM"
                    Else
                        cbxNotificaProdutoSemCadastro.Text = "NAO"
                    End If

                    cbxTipoFap.Text = reader("type_fap") & ""

                    cbxImgFap1.Text = Ultis.mCInt(reader("imgfap1"))
                    cbxImgFap2.Text = Ultis.mCInt(reader("imgfap2"))

                    txtDiasStatus1.Text = Ultis.mCInt(reader("fap_tempo_1"))
                    txtDiasStatus2.Text = Ultis.mCInt(reader("fap_tempo_2"))
                    txtDiasStatus3.Text = Ultis.mCInt(reader("fap_tempo_3"))

                    txtEmailComercial.Text = reader("email_fap_comercial") & ""
                    txtCaracteresLimiteDescricao.Text = Ultis.mCInt((reader("fap_limite_descricao") & ""))

                    txtEmailProdutosSemCadastro.Text = reader("email_itens_sem_cadastro") & ""
                    txtEmailNotificacao.Text = reader("email_notificacao_fap") & ""
                    txtEmail1.Text = reader("email_fap_status_1") & ""
                    txtEmail2.Text = reader("email_fap_status_2") & ""
                    txtEmail3.Text = reader("email_fap_status_3") & ""

                    ' This column is written back at save time under its real name,
                    ' caminho_imagens_fap.
                    txtCaminhoImagens.Text = reader("caminho") & ""

                    txtDiasSemCadastro.Text = reader("dias_itens_sem_cadastro") & ""

                    txtSellIn.Text = reader("preco_minimo_sell_in") & ""
                    txtSellOut.Text = reader("preco_minimo_sell_out") & ""

                End While
                reader.Close()

            End Using

        End Using

    End Sub

    ''' <summary>
    ''' Each dictionary value is already finished SQL text, so quoting and boolean literals are
    ''' settled here. A non-empty return from SalvarSql is treated as an error message: it is shown,
    ''' and the form stays open without refreshing the list.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Dim SQLType As String = "licensed"

        Dim CamposWhere As New Dictionary(Of String, String)
        Dim CamposUpdate As New Dictionary(Of String, String)

        CamposWhere.Add("id", licensed_id)

        ' Any text other than SIM, including an empty box, stores 'f'.
        CamposUpdate.Add("fap1obrigatoria", IIf(cbxFap1Obrigatoria.Text = "SIM", "'t'", "'f'"))
        CamposUpdate.Add("type_fap", GalrovioMod.cSQLString(cbxTipoFap.Text))

        CamposUpdate.Add("imgfap1", GalrovioMod.cSQLNumber(Ultis.mCInt(cbxImgFap1.Text)))
        CamposUpdate.Add("imgfap2", GalrovioMod.cSQLNumber(Ultis.mCInt(cbxImgFap2.Text)))

        CamposUpdate.Add("fap_tempo_1", GalrovioMod.cSQLNumber(Ultis.mCInt(txtDiasStatus1.Text)))
        CamposUpdate.Add("fap_tempo_2", GalrovioMod.cSQLNumber(Ultis.mCInt(txtDiasStatus2.Text)))
        CamposUpdate.Add("fap_tempo_3", GalrovioMod.cSQLNumber(Ultis.mCInt(txtDiasStatus3.Text)))

        CamposUpdate.Add("fap_limite_descricao", GalrovioMod.cSQLString(txtCaracteresLimiteDescricao.Text & ""))
        CamposUpdate.Add("caminho_imagens_fap", GalrovioMod.cSQLString(txtCaminhoImagens.Text & ""))

        CamposUpdate.Add("email_fap_comercial", GalrovioMod.cSQLString(txtEmailComercial.Text & ""))
        CamposUpdate.Add("email_notificacao_fap", GalrovioMod.cSQLString(txtEmailNotificacao.Text & ""))
        CamposUpdate.Add("email_fap_status_1", GalrovioMod.cSQLString(txtEmail1.Text & ""))
        CamposUpdate.Add("email_fap_status_2", GalrovioMod.cSQLString(txtEmail2.Text & ""))
        CamposUpdate.Add("email_fap_status_3", GalrovioMod.cSQLString(txtEmail3.Text & ""))

        ' The minimum prices go through the decimal converter, not the integer one used for days
        ' and image counts.
        CamposUpdate.Add("preco_minimo_sell_in", GalrovioMod.cSQLNumber(Ultis.mCDec(txtSellIn.Text & "")))
        CamposUpdate.Add("preco_minimo_sell_out", GalrovioMod.cSQLNumber(Ultis.mCDec(txtSellOut.Text & "")))

        ' This matches the SIM/NAO rule used for fap1obrigatoria, written as an explicit If.
        If cbxNotificaProdutoSemCadastro.Text = "SIM" Then
            CamposUpdate.Add("alerta_itens_sem_cadastro", "'t'")
        Else
            CamposUpdate.Add("alerta_itens_sem_cadastro", "'f'")
        End If
        ' This is the only email field that is trimmed before it is saved.
        CamposUpdate.Add("email_itens_sem_cadastro", GalrovioMod.cSQLString(Trim(txtEmailProdutosSemCadastro.Text) & ""))
        CamposUpdate.Add("dias_itens_sem_cadastro", GalrovioMod.cSQLNumber(Ultis.mCInt(txtDiasSemCadastro.Text)))

        Using ConexaoApp = ConexaoDB.GetConnection("")
            ConexaoApp.Open()
            Dim retorno As String = GalrovioMod.SalvarSql(ConexaoApp, CamposWhere, CamposUpdate, SQLType, True)
            If (retorno <> "") Then
                MsgBox("Não foi possível salvar a configuração." & vbNewLine & vbNewLine & retorno)
                Exit Sub
            End If
        End Using

        MsgBox("Licenciado configurado com sucesso.")

        ' The list form is reloaded before this form closes, so it shows the saved values.
        frmConsultaCfgFapLicenciados.CarregarLicenciados()

        Me.Close()
    End Sub

End Class
