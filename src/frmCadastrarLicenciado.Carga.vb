' Loads one licensee record into this form, either the current row from licensed or a past
' revision from licensed_aud, chosen by the revision combo. One SELECT is built into the shared
' strSQL string and its single row is copied into text boxes, check boxes, radio pairs, date
' pickers and the group and master combos. Then, for most users, each document row of the grid is
' checked against licensed_documents and its attachment bytes are cached in dicDocumentos. Last,
' licensed_temp is counted to set the status label. carregamentoInicial is True for the whole
' load, and existe is set once a row has been read.
Imports System.Data
Imports Newtonsoft.Json
Imports System.Drawing.Drawing2D
Imports Npgsql
Partial Public Class frmCadastrarLicenciado
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs licenciadoId, and cbxRevisao holding either "ATUAL" or a revision number. cbxGrupo,
    ''' cbxMaster and dtgDocumentos must already be filled, because this method only looks up
    ''' existing items and rows and never adds any.
    ''' </summary>
    Public Sub carregaDadosLicenciado()
        lblId.Text = licenciadoId
        ' Stays True until the last line of the method, so other code can tell control changes
        ' made by this load apart from edits by the user.
        carregamentoInicial = True
        ' Every query reuses this one connection. Each reader is closed before the next getReader
        ' or ExecuteScalar, because Npgsql does not allow a second command to run while a reader
        ' is still open on the same connection.
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            Dim rsAux As IDataReader
            conn.Open()
            ' Fields are later read by column name, so any column renamed or dropped here must
            ' also change below, or the reader indexer throws.
            strSQL = "SELECT  name," & vbNewLine
            strSQL += "     nome_reduzido," & vbNewLine
            strSQL += "     cnpj," & vbNewLine
            strSQL += "     active," & vbNewLine
            strSQL += "     inscricao_estadual," & vbNewLine
            strSQL += "     sim_status," & vbNewLine
            strSQL += "     sim_numerocontrato," & vbNewLine
            strSQL += "     sim_validadecontrato," & vbNewLine
            strSQL += "     sim_iniciocontrato," & vbNewLine
            strSQL += "     sim_royalties," & vbNewLine
            strSQL += "     sim_prazopagamento," & vbNewLine
            strSQL += "     sim_prazopagamentomkt," & vbNewLine
            strSQL += "     sim_diafechamento," & vbNewLine
            strSQL += "     sim_diasdevolucao," & vbNewLine
            strSQL += "     sim_diascancelamento," & vbNewLine
            strSQL += "     sim_diastroca," & vbNewLine
            strSQL += "     sim_verbapublicidade," & vbNewLine
            strSQL += "     sim_descontoespecial," & vbNewLine
            strSQL += "     sim_observacao," & vbNewLine
            strSQL += "     sim_descontaicms," & vbNewLine
            strSQL += "     sim_subtraist," & vbNewLine
            strSQL += "     sim_descontaipi," & vbNewLine
            strSQL += "     sim_descontapis," & vbNewLine
            strSQL += "     sim_descontacofins," & vbNewLine
            strSQL += "     sim_descontast," & vbNewLine
            strSQL += "     sim_consideradevolucao," & vbNewLine
            strSQL += "     sim_descontafrete," & vbNewLine
            strSQL += "     sim_descontadesconto," & vbNewLine
            strSQL += "     sim_descontasuframa," & vbNewLine
            strSQL += "     sim_descontaicms_mkt," & vbNewLine
            strSQL += "     sim_subtraist_mkt," & vbNewLine
            strSQL += "     sim_descontaipi_mkt," & vbNewLine
            strSQL += "     sim_descontapis_mkt," & vbNewLine
            strSQL += "     sim_descontacofins_mkt," & vbNewLine
            strSQL += "     sim_descontast_mkt," & vbNewLine
            strSQL += "     sim_descontafrete_mkt," & vbNewLine
            strSQL += "     sim_descontadesconto_mkt," & vbNewLine
            strSQL += "     sim_descontasuframa_mkt," & vbNewLine
            strSQL += "     sim_responsavel," & vbNewLine
            strSQL += "     sim_observacao," & vbNewLine
            strSQL += "     sim_email," & vbNewLine
            strSQL += "     sim_masterlicenciado," & vbNewLine
            strSQL += "     sim_tipo_produto," & vbNewLine
            strSQL += "     sim_data_inicial_meta," & vbNewLine
            strSQL += "     sim_data_final_meta," & vbNewLine
            strSQL += "     sim_valor_meta," & vbNewLine
            strSQL += "     sim_grupo," & vbNewLine
            strSQL += "     sim_info_complementar," & vbNewLine
            strSQL += "     sim_taxa_adesao," & vbNewLine
            strSQL += "     sim_mercado_royalties," & vbNewLine
            strSQL += "     sim_exclusividade_produtos," & vbNewLine
            strSQL += "     sim_mercado," & vbNewLine
            strSQL += "     sim_verba_atleta," & vbNewLine
            strSQL += "     sim_dados_correspondencia," & vbNewLine
            strSQL += "     sim_verba_pirataria," & vbNewLine
            strSQL += "     perc_royalties_cpf," & vbNewLine
            strSQL += "     data_inicial_cpf," & vbNewLine
            strSQL += "     data_final_cpf," & vbNewLine
            strSQL += "     perc_mkt_cpf," & vbNewLine
            strSQL += "     data_cpf_mkt_inicial," & vbNewLine
            strSQL += "     data_cpf_mkt_final," & vbNewLine

            strSQL += "     controlabrinde," & vbNewLine
            strSQL += "     cobrabrinde," & vbNewLine
            strSQL += "     data_inicial_pirataria," & vbNewLine
            strSQL += "     data_final_pirataria," & vbNewLine
            strSQL += "     data_inicial_marketing," & vbNewLine
            strSQL += "     data_final_marketing," & vbNewLine
            strSQL += "     perc_pirataria," & vbNewLine
            strSQL += "     perc_marketing," & vbNewLine

            strSQL += "     perc_trade," & vbNewLine
            strSQL += "     perc_institucional," & vbNewLine
            strSQL += "     perc_midia," & vbNewLine
            strSQL += "     perc_franquias," & vbNewLine
            strSQL += "     dias_faturamento," & vbNewLine
            strSQL += "     liberacao_exportacao," & vbNewLine
            ' grande_mercado is selected only for the current record, so it goes before
            ' emite_nota_mkt_institucional, the one column with no trailing comma. That keeps the
            ' SELECT list valid in both cases.
            If cbxRevisao.Text = "ATUAL" Then
                strSQL += "     grande_mercado," & vbNewLine
            End If
            strSQL += "     emite_nota_mkt_institucional" & vbNewLine
            ' For example, with licenciadoId 15 and revision "3", the query ends "FROM
            ' licensed_aud WHERE id=15 AND rev=3". With "ATUAL" it ends "FROM licensed WHERE
            ' id=15".
            If cbxRevisao.Text <> "ATUAL" Then
                strSQL += "FROM licensed_aud" & vbNewLine
                strSQL += "WHERE id=" & licenciadoId & vbNewLine
                strSQL += "AND rev=" & mCInt(cbxRevisao.Text) & vbNewLine
            Else
                strSQL += "FROM licensed" & vbNewLine
                strSQL += "WHERE id=" & licenciadoId & vbNewLine
            End If


            ' If no row matches, no control is changed and existe keeps its earlier value. If
            ' several rows came back, the last one read would win.
            rsAux = getReader(conn, strSQL)
            Do While rsAux.Read
                ' Joining "" to the field makes VB turn DBNull into an empty string, so null
                ' columns show as blank instead of throwing.
                Me.txtNome.Text = "" & rsAux("name")
                Me.txtNomeReduzido.Text = "" & rsAux("nome_reduzido")
                Me.txtCnpj.Text = "" & rsAux("cnpj")
                Me.txtResponsavel.Text = "" & rsAux("sim_responsavel")
                Me.txtEmail.Text = "" & rsAux("sim_email")
                Me.txtInscricaoEstadual.Text = "" & rsAux("inscricao_estadual")
                Me.cbxLiberacaoExportacao.Text = rsAux("liberacao_exportacao") & ""
                Me.txtDiasFaturamento.Text = mCInt(rsAux("dias_faturamento"))

                ' These dates are copied as text in their default string form, not through the
                ' picker's Value property.
                Me.txtValidadeContrato.Text = rsAux("sim_validadecontrato") & ""
                Me.dtpInicioContrato.Text = rsAux("sim_iniciocontrato") & ""
                Me.txtMetaInicial.Text = rsAux("sim_data_inicial_meta") & ""
                Me.txtMetaFinal.Text = rsAux("sim_data_final_meta") & ""
                Me.txtFaturamento.Text = mCDec(rsAux("sim_valor_meta"))
                Me.txtDiasCancelamento.Text = "" & rsAux("sim_diascancelamento")
                Me.txtDiaFechamento.Text = "" & rsAux("sim_diafechamento")
                Me.txtDiasDevolucao.Text = "" & rsAux("sim_diasdevolucao")
                Me.txtDiasTroca.Text = "" & rsAux("sim_diastroca")
                Me.txtNumContrato.Text = "" & rsAux("sim_numerocontrato")
                Me.txtPrazoPagamento.Text = "" & rsAux("sim_prazopagamento")
                Me.txtPrazoPagamentoMkt.Text = "" & rsAux("sim_prazopagamentomkt")
                Me.txtRoyalties.Text = mCDec(rsAux("sim_royalties"))
                Me.txtTipoProduto.Text = rsAux("sim_tipo_produto") & ""
                Me.txtObservacao.Text = rsAux("sim_observacao") & ""
                Me.txtInfoComplementar.Text = rsAux("sim_info_complementar") & ""
                Me.chkAtivo.Checked = setaCheckBox(rsAux("active") & "")
                Me.chkCofins.Checked = setaCheckBox(rsAux("sim_descontacofins") & "")
                Me.chkFrete.Checked = setaCheckBox(rsAux("sim_descontafrete") & "")
                Me.chkDesconto.Checked = setaCheckBox(rsAux("sim_descontadesconto") & "")
                Me.chkSuframa.Checked = setaCheckBox(rsAux("sim_descontasuframa") & "")
                Me.chkICMS.Checked = setaCheckBox(rsAux("sim_descontaicms") & "")
                Me.chkSubtraiST.Checked = setaCheckBox(rsAux("sim_subtraist") & "")
                Me.chkIPI.Checked = setaCheckBox(rsAux("sim_descontaipi") & "")
                Me.chkPis.Checked = setaCheckBox(rsAux("sim_descontapis") & "")
                Me.chkST.Checked = setaCheckBox(rsAux("sim_descontast") & "")
                Me.chkCofinsMkt.Checked = setaCheckBox(rsAux("sim_descontacofins_mkt") & "")
                Me.chkFreteMkt.Checked = setaCheckBox(rsAux("sim_descontafrete_mkt") & "")
                Me.chkDescontoMkt.Checked = setaCheckBox(rsAux("sim_descontadesconto_mkt") & "")
                Me.chkSuframaMkt.Checked = setaCheckBox(rsAux("sim_descontasuframa_mkt") & "")
                Me.chkICMSMkt.Checked = setaCheckBox(rsAux("sim_descontaicms_mkt") & "")
                Me.chkSubtraiSTMkt.Checked = setaCheckBox(rsAux("sim_subtraist_mkt") & "")
                Me.chkIPIMkt.Checked = setaCheckBox(rsAux("sim_descontaipi_mkt") & "")
                Me.chkPISMkt.Checked = setaCheckBox(rsAux("sim_descontapis_mkt") & "")
                Me.chkSTMkt.Checked = setaCheckBox(rsAux("sim_descontast_mkt") & "")
                Me.txtTaxaAdesao.Text = "" & rsAux("sim_taxa_adesao")
                Me.txtMercadoRoyalties.Text = "" & rsAux("sim_mercado_royalties")
                Me.txtExclusividadeProduto.Text = "" & rsAux("sim_exclusividade_produtos")
                Me.txtMercado.Text = "" & rsAux("sim_mercado")
                Me.txtVerbaAtleta.Text = "" & rsAux("sim_verba_atleta")
                Me.txtDadosCorrespondencia.Text = "" & rsAux("sim_dados_correspondencia")

                ' This must use the same condition as the SELECT above. Reading grande_mercado
                ' when the column was not selected would throw for an unknown column name.
                If cbxRevisao.Text = "ATUAL" Then
                    If rsAux("grande_mercado") & "" = "True" Then
                        Me.chkGrandeMercado.Checked = True
                    End If
                End If

                ' The Boolean is compared through its string form, so only a true value matches.
                ' Both null and false leave the box as it already was.
                If rsAux("emite_nota_mkt_institucional") & "" = "True" Then
                    Me.chkEmiteNota.Checked = True
                End If

                '' Carrega os dados novos da Pirataria e Marketing
                If mCDec(rsAux("perc_pirataria")) > 0 Then
                    ' A positive percentage marks the piracy budget as variable. For example, 2.5
                    ' shows "2.50" and sets the fixed value to 0. A zero or negative percentage
                    ' selects the fixed option and shows sim_verba_pirataria instead. The two
                    ' radio buttons are always set as opposite values.
                    Me.rbtVariavelPirataria.Checked = True
                    Me.txtPercPirataria.Text = Format(mCDec(rsAux("perc_pirataria")), "N2")
                    Me.rbtFixaPirataria.Checked = False
                    Me.txtValorPirataria.Text = Format(0, "N2")
                Else
                    Me.rbtVariavelPirataria.Checked = False
                    Me.txtPercPirataria.Text = Format(0, "N2")
                    Me.rbtFixaPirataria.Checked = True
                    Me.txtValorPirataria.Text = Format(mCDec(rsAux("sim_verba_pirataria")), "N2")
                End If
                ' The marketing pair follows the same rule: perc_marketing above 0 means variable,
                ' otherwise the fixed amount comes from sim_verbapublicidade.
                If mCDec(rsAux("perc_marketing")) > 0 Then
                    Me.rbtVariavalMarketing.Checked = True
                    Me.txtPercMarketing.Text = Format(mCDec(rsAux("perc_marketing")), "N2")
                    Me.rbtFixaMarketing.Checked = False
                    Me.txtValorMarketing.Text = Format(0, "N2")
                Else
                    Me.rbtVariavalMarketing.Checked = False
                    Me.txtPercMarketing.Text = Format(0, "N2")
                    Me.rbtFixaMarketing.Checked = True
                    Me.txtValorMarketing.Text = Format(mCDec(rsAux("sim_verbapublicidade")), "N2")
                End If
                ' A DateTimePicker cannot hold a null Value. A null date is therefore shown as
                ' blank by switching to a custom format of a single space, and the picker's Value
                ' is left untouched.
                If Not IsDBNull(rsAux("data_inicial_marketing")) Then
                    Me.dtpInicialMarketing.Value = CDate(rsAux("data_inicial_marketing"))
                Else
                    Me.dtpInicialMarketing.Format = DateTimePickerFormat.Custom
                    Me.dtpInicialMarketing.CustomFormat = " "
                End If
                If Not IsDBNull(rsAux("data_final_marketing")) Then
                    Me.dtpFinalMarketing.Value = CDate(rsAux("data_final_marketing"))
                Else
                    Me.dtpFinalMarketing.Format = DateTimePickerFormat.Custom
                    Me.dtpFinalMarketing.CustomFormat = " "
                End If
                If Not IsDBNull(rsAux("data_inicial_pirataria")) Then
                    Me.dtpInicialPirataria.Value = CDate(rsAux("data_inicial_pirataria"))
                Else
                    Me.dtpInicialPirataria.Format = DateTimePickerFormat.Custom
                    Me.dtpInicialPirataria.CustomFormat = " "
                End If
                If Not IsDBNull(rsAux("data_final_pirataria")) Then
                    Me.dtpFinalPirataria.Value = CDate(rsAux("data_final_pirataria"))
                Else
                    Me.dtpFinalPirataria.Format = DateTimePickerFormat.Custom
                    Me.dtpFinalPirataria.CustomFormat = " "
                End If
                ' "N2" formats with two decimals and group separators from the current culture, so
                ' 1234.5 shows as "1,234.50" under en-US.
                Me.txtPercTrade.Text = Format(mCDec(rsAux("perc_trade")), "N2")
                Me.txtPercInstitucional.Text = Format(mCDec(rsAux("perc_institucional")), "N2")
                Me.txtPercMidia.Text = Format(mCDec(rsAux("perc_midia")), "N2")
                Me.txtPercFranquia.Text = Format(mCDec(rsAux("perc_franquias")), "N2")

                Me.txtRoyaltiesCpf.Text = mCDec(rsAux("perc_royalties_cpf"))
                ' Both CPF dates are copied only when the start date is not empty. The end date is
                ' then copied as it is, even when it is empty.
                If rsAux("data_inicial_cpf") & "" <> "" Then
                    Me.txtDataCpfInicial.Text = rsAux("data_inicial_cpf") & ""
                    Me.txtDataCpfFinal.Text = rsAux("data_final_cpf") & ""
                End If
                Me.txtMarketingCpf.Text = mCDec(rsAux("perc_mkt_cpf"))
                If rsAux("data_cpf_mkt_inicial") & "" <> "" Then
                    Me.dtpCpfMktInicial.Text = rsAux("data_cpf_mkt_inicial") & ""
                    Me.dtpCpfMktFinal.Text = rsAux("data_cpf_mkt_final") & ""
                End If

                Me.chkAtivo.Checked = setaCheckBox(rsAux("active"))
                Me.chkCobraBrinde.Checked = setaCheckBox(rsAux("cobrabrinde") & "")
                Me.chkControlaBrinde.Checked = setaCheckBox(rsAux("controlabrinde") & "")
                ' Combo items are expected to look like "<id>-<text>". The part before the first
                ' "-" is compared with the stored id, so with sim_grupo 12 the item "12-Something"
                ' is selected. A value of 0 or less leaves the combo unchanged.
                If mCInt(rsAux("sim_grupo")) > 0 Then
                    For Each i In Me.cbxGrupo.Items
                        If mCInt(Split(i & "", "-")(0)) = mCInt(rsAux("sim_grupo")) Then
                            Me.cbxGrupo.Text = i
                        End If
                    Next
                End If
                ' The master licensee combo is matched the same way, by the number before the
                ' first "-" in each item.
                If mCInt(rsAux("sim_masterlicenciado")) > 0 Then
                    For Each i In Me.cbxMaster.Items
                        If mCInt(Split(i & "", "-")(0)) = mCInt(rsAux("sim_masterlicenciado")) Then
                            Me.cbxMaster.Text = i
                        End If
                    Next
                End If
                ' Set inside the loop, so it becomes True only when the query returned at least
                ' one row.
                existe = True
            Loop
            rsAux.Close()
            ' Users with IDs 6 and 103 skip this block, so for them no grid row is changed and
            ' dicDocumentos is not filled here.
            If Not frmMenu.usuarioLogadoID = 6 And Not frmMenu.usuarioLogadoID = 103 Then
                For i = 0 To Me.dtgDocumentos.RowCount - 1
                    ' Column 0's Tag of each grid row holds that row's document key. A stored,
                    ' non-empty extension makes the row visible, shows the first ImageList1 image
                    ' in the anexo column, and tags that cell "pdf". Rows without one keep their
                    ' current visibility.
                    strSQL = "SELECT extension FROM licensed_documents WHERE licensed_id=" & licenciadoId & " AND document=" & cSQLString(Me.dtgDocumentos(0, i).Tag)
                    rsAux = getReader(conn, strSQL)
                    Do While rsAux.Read
                        If rsAux("extension") & "" <> "" Then
                            Me.dtgDocumentos.Item("anexo", i).Value = ImageList1.Images(0)
                            Me.dtgDocumentos.Item("anexo", i).Tag = "pdf"
                            Me.dtgDocumentos.Rows(i).Visible = True
                        End If
                    Loop
                    rsAux.Close()
                    ' The attachment bytes are fetched with a separate scalar query. TryCast gives
                    ' Nothing both when no row exists and when attach is null. The dictionary
                    ' indexer adds the key or replaces its value, so loading again overwrites the
                    ' cache.
                    Dim cmd As New NpgsqlCommand("SELECT attach FROM licensed_documents WHERE licensed_id=" & licenciadoId & " AND document=" & cSQLString(Me.dtgDocumentos(0, i).Tag), conn)
                    Me.dicDocumentos.Item(Me.dtgDocumentos(0, i).Tag) = TryCast(cmd.ExecuteScalar(), Byte())
                Next
            End If
            ' The status starts green. It turns orange below only if the licensee has rows in
            ' licensed_temp.
            lblStatus.Text = "Cadastro Atualizado"
            lblStatus.ForeColor = Color.Green
            ' COUNT always returns exactly one row, so the loop below runs once and tests whether
            ' the count is above zero.
            strSQL = "SELECT COUNT(id) FROM licensed_temp WHERE id=" & licenciadoId
            rsAux = getReader(conn, strSQL)
            Do While rsAux.Read
                If mCInt(rsAux(0)) > 0 Then
                    lblStatus.Text = "Em Processo de Alteração"
                    lblStatus.ForeColor = Color.Orange
                End If
            Loop
            rsAux.Close()
        End Using
        ' Set back only after the connection is closed. An exception thrown earlier would leave it
        ' True.
        carregamentoInicial = False
    End Sub

End Class
