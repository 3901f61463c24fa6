' Closes a licensee's month. After the user confirms, it works out the next closing id and any
' minimum-guarantee shortfall. It then writes, inside one transaction on one connection, the
' closing header, each return and sales note row, the invoice links, client credit and debit
' entries, and the rebuilt per-client balances. Values come from the form's grids and text boxes,
' above all row index 3 of dtgResumo, plus form-level state such as idLicenciado, dataMes and
' dicSaldoCliente. Any non-empty error string or exception rolls back and leaves the form open.
' Only after commit do commissions, notification emails, the pending-list refresh and closing the
' form run, so their failures cannot undo the saved closing.
Imports Npgsql

Partial Public Class frmFechamentoLicenciado
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cancelling the confirmation exits before any query runs, so nothing is read or written.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        If MsgBox("Confirma o fechamento da licença " & txtLicenciado.Text & "?", vbOKCancel, "Confirmação") <> vbOK Then Exit Sub

        ' temMinimoGarantido turns True for any guarantee row ending in the closing month.
        ' minimoGarantidoRoy is set only for rows that span one calendar month, so the flag can be
        ' True while the minimum stays 0.
        Dim temMinimoGarantido As Boolean = False
        Dim minimoGarantidoRoy As Double = 0
        Dim saldoMinimoGarantido As Double = 0

        ' The new id is the current MAX(id) plus one, read on its own connection before the
        ' transaction starts; for example, a maximum of 41 gives 42.
        idFechamento = 0
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            strSQL = "Select MAX(id) FROM fechamento_licenciado WHERE id>0"
            Using dr As IDataReader = getReader(conn, strSQL)
                Do While dr.Read
                    idFechamento = mCInt(dr(0))
                Loop
                dr.Close()
            End Using
            ' Matches guarantee rows of this licensee whose data_final lies between the first and
            ' last day of dataMes's month. If several rows match, the last qualifying row read
            ' sets the minimum.
            strSQL = "Select royalties_anual as roy, data_inicial, data_final FROM licensed_minimo_garantido WHERE licensed_id= " & idLicenciado & " And data_final >= " & cDateSQL(firstDayOfMonth(dataMes)) & " And data_final <= " & cDateSQL(lastDayOfMonth(dataMes))
            Using dr As IDataReader = getReader(conn, strSQL)
                Do While dr.Read
                    temMinimoGarantido = True
                    ' DateDiff by month counts calendar-month boundaries. 1 March to 31 March
                    ' gives 0, so the row's royalties_anual becomes the minimum. 1 January to 31
                    ' March gives 2, so the minimum is not taken from that row.
                    If DateDiff(DateInterval.Month, dr("data_inicial"), dr("data_final")) < 1 Then
                        minimoGarantidoRoy = mCDec(dr("roy"))
                    End If
                Loop
                dr.Close()
            End Using
        End Using

        ' Applied after the first connection is closed; the same idFechamento value is then
        ' written into every child row and invoice link below.
        idFechamento += 1

        ' The shortfall is the minimum less the royalties balance in the summary row. A minimum of
        ' 1000 with a balance of 700 gives 300; a balance of 1200 leaves it at 0.
        If mCDec(dtgResumo("royaltiesSaldo", 3).Value) < minimoGarantidoRoy Then
            saldoMinimoGarantido = minimoGarantidoRoy - mCDec(dtgResumo("royaltiesSaldo", 3).Value)
        End If

        ' Keeps the stored shortfall non-negative whatever path set it.
        If saldoMinimoGarantido < 0 Then saldoMinimoGarantido = 0

        ' Both dictionaries are reused for every write below and cleared before each table. A key
        ' left over from an earlier write would make Add throw, which the Catch turns into a
        ' rollback.
        Dim dicCmp As New Dictionary(Of String, String)
        Dim dicValue As New Dictionary(Of String, String)
        Dim strTabela As String = "fechamento_licenciado"

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Dim tran As NpgsqlTransaction = Nothing
            ' Every failure path below calls Rollback before Exit Sub, so either the whole closing
            ' is saved or none of it is.
            tran = conn.BeginTransaction()
            Try
                ' inserindo fechamento
                dicCmp.Add("id", idFechamento)
                dicValue.Add("licensed_id", idLicenciado)
                dicValue.Add("mes_fechamento", cDateSQL(dataMes))
                dicValue.Add("user_id", frmMenu.usuarioLogadoID)
                dicValue.Add("data_hora_fechamento", cTimeStampSQL(Now))

                ' All summary figures come from row index 3 of dtgResumo. mCDec converts each cell
                ' value, and cSQLNumber formats it for the SQL text.
                dicValue.Add("valor_faturado", cSQLNumber(mCDec(dtgResumo("faturado", 3).Value)))
                dicValue.Add("valor_devolucao", cSQLNumber(mCDec(dtgResumo("devolvido", 3).Value)))
                dicValue.Add("base_calculo", cSQLNumber(mCDec(dtgResumo("base", 3).Value)))
                dicValue.Add("royalties_gerado", cSQLNumber(mCDec(dtgResumo("royaltiesFat", 3).Value)))
                dicValue.Add("royalties_devolvido", cSQLNumber(mCDec(dtgResumo("royaltiesDev", 3).Value)))
                dicValue.Add("royalties_saldo", cSQLNumber(mCDec(dtgResumo("royaltiesSaldo", 3).Value)))
                dicValue.Add("sim_royalties_adc", cSQLNumber(mCDec(dtgResumo("royaltiesCob", 3).Value))) ' adicional
                dicValue.Add("qtde_faturada", cSQLNumber(mCDec(dtgResumo("qtdeFat", 3).Value)))
                dicValue.Add("qtde_devolvida", cSQLNumber(mCDec(dtgResumo("qtdeDev", 3).Value)))
                ' The financial adjustments are read from the first row (index 0) of
                ' dtgAjusteFinanceiro.
                dicValue.Add("acrescimo_financeiro", cSQLNumber(mCDec(dtgAjusteFinanceiro("acrescimoFinanceiro", 0).Value)))
                dicValue.Add("desconto_financeiro", cSQLNumber(mCDec(dtgAjusteFinanceiro("descontoFinanceiro", 0).Value)))
                ' The stored financial balance is the surcharge minus the discount; for example,
                ' 50 − 20 gives 30.
                dicValue.Add("saldo_financeiro", cSQLNumber(mCDec(dtgAjusteFinanceiro("acrescimoFinanceiro", 0).Value) - mCDec(dtgAjusteFinanceiro("descontoFinanceiro", 0).Value)))
                ' The final royalties figure is parsed from the lblTotal label text, not from a
                ' grid.
                dicValue.Add("royalties_fechamento", cSQLNumber(mCDec(lblTotal.Text)))
                dicValue.Add("perc_royalties_padrao", cSQLNumber(mCDec(txtRoyaltiesPadrao.Text)))
                dicValue.Add("diastroca", cSQLNumber(mCDec(txtDiasTroca.Text)))
                dicValue.Add("diasdevolucao", cSQLNumber(mCDec(txtDiasDevolucao.Text)))
                ' Rows 0, 1 and 2 of dtgRegraDev's valorRoyalties column feed foradoprazo,
                ' creditado and debitado respectively, so the grid's row order matters.
                dicValue.Add("foradoprazo", cSQLNumber(mCDec(dtgRegraDev("valorRoyalties", 0).Value)))
                dicValue.Add("creditado", cSQLNumber(mCDec(dtgRegraDev("valorRoyalties", 1).Value)))
                dicValue.Add("debitado", cSQLNumber(mCDec(dtgRegraDev("valorRoyalties", 2).Value)))

                dicValue.Add("valor_marketing", cSQLNumber(mCDec(dtgResumo("cValorMarketing", 3).Value)))
                ' The not-issued marketing amount is kept in the Tag of the same summary cell
                ' whose Value holds the issued amount.
                dicValue.Add("valor_marketing_nao_emitido", cSQLNumber(mCDec(dtgResumo("cValorMarketing", 3).Tag)))
                dicValue.Add("valor_marketing_trade", cSQLNumber(mCDec(dtgResumo("cMktTrade", 3).Value)))
                dicValue.Add("valor_marketing_midia", cSQLNumber(mCDec(dtgResumo("cMktMidia", 3).Value)))
                dicValue.Add("valor_marketing_franquias", cSQLNumber(mCDec(dtgResumo("cMktFranquia", 3).Value)))
                dicValue.Add("valor_pirataria", cSQLNumber(mCDec(dtgResumo("cValorPirataria", 3).Value)))
                ' Stores the shortfall computed above, which is 0 when there is no single-month
                ' guarantee or the balance reaches it.
                dicValue.Add("saldo_minimo_obrigatorio", cSQLNumber(saldoMinimoGarantido))

                ' SalvarSql returns an empty string on success. If the header fails, no child rows
                ' have been written yet and the transaction is rolled back.
                Dim msgErro As String = SalvarSql(conn, dicCmp, dicValue, strTabela, False)
                If msgErro <> "" Then
                    MsgBox("Não foi possível concluir o fechamento." & vbNewLine & vbNewLine & msgErro)
                    tran.Rollback()
                    Exit Sub
                End If

                Dim j As Integer
                ' For each return-grid row, the loop writes a note row, links its invoice, and
                ' adds a credit entry when the row is marked as credited. An empty grid skips the
                ' loop.
                For j = 0 To dtgDevolucao.RowCount - 1
                    ' inserindo NOTAS de devolução
                    strTabela = "fechamento_notas_devolucao"
                    dicCmp.Clear()
                    dicValue.Clear()
                    dicCmp.Add("fechamento_id", idFechamento)
                    dicCmp.Add("licensed_id", idLicenciado)
                    dicCmp.Add("mes_fechamento", cDateSQL(dataMes))
                    ' The origin note number is the Value of the dNotaOrigem cell, and its series
                    ' is kept in that cell's Tag.
                    dicCmp.Add("number", cSQLString(dtgDevolucao("dNota", j).Value))
                    dicCmp.Add("serie", cSQLString(dtgDevolucao("dSerie", j).Value))
                    dicCmp.Add("inscription", cSQLString(dtgDevolucao("dCnpj", j).Value))
                    dicCmp.Add("nota_origem", cSQLString(dtgDevolucao("dNotaOrigem", j).Value))
                    dicCmp.Add("serie_origem", cSQLString(dtgDevolucao("dNotaOrigem", j).Tag))

                    dicValue.Add("corporatename", cSQLString(dtgDevolucao("dCliente", j).Value))
                    dicValue.Add("classification_id", cSQLNumber(dtgDevolucao("dClassificacao", j).Value))
                    dicValue.Add("qtde", cSQLNumber(dtgDevolucao("dQtde", j).Value))
                    dicValue.Add("base", cSQLNumber(mCDec(dtgDevolucao("dBase", j).Value)))
                    dicValue.Add("regra_royalties", cSQLString(dtgDevolucao("dRegraRoy", j).Value & ""))
                    dicValue.Add("valor_devolucao", cSQLNumber(dtgDevolucao("dFaturado", j).Value))
                    dicValue.Add("royalties_adicional", cSQLNumber(mCDec(dtgDevolucao("dRoyCOB", j).Value)))
                    ' royalties_nota falls back to the cell's Tag when the Value is 0 or negative.
                    ' royalties_devolvidos below always stores the Value; for example, Value 0
                    ' with Tag 80 stores 80 and 0.
                    If mCDec(dtgDevolucao("dRoyalties", j).Value) > 0 Then
                        dicValue.Add("royalties_nota", cSQLNumber(mCDec(dtgDevolucao("dRoyalties", j).Value)))
                    Else
                        dicValue.Add("royalties_nota", cSQLNumber(mCDec(dtgDevolucao("dRoyalties", j).Tag)))
                    End If
                    dicValue.Add("royalties_devolvidos", cSQLNumber(mCDec(dtgDevolucao("dRoyalties", j).Value)))
                    dicValue.Add("mkt_institucional", cSQLNumber(mCDec(dtgDevolucao("dMarketing", j).Value)))
                    dicValue.Add("mkt_trade", cSQLNumber(mCDec(dtgDevolucao("dMktTrade", j).Value)))
                    dicValue.Add("mkt_midia", cSQLNumber(mCDec(dtgDevolucao("dMktMidia", j).Value)))
                    dicValue.Add("mkt_franquia", cSQLNumber(mCDec(dtgDevolucao("dMktFranquia", j).Value)))
                    dicValue.Add("observacao", cSQLString(dtgDevolucao("dObs", j).Value & ""))
                    dicValue.Add("media_royalties", cSQLNumber(mCDec(dtgDevolucao("dMedia", j).Value)))
                    dicValue.Add("date", cDateSQL(dtgDevolucao("dData", j).Value))

                    ' Concatenating with "" turns a Nothing cell into an empty string, so
                    ' data_nota_origem is written only when an origin date exists.
                    If (dtgDevolucao("dDataOrigem", j).Value & "") <> "" Then
                        dicValue.Add("data_nota_origem", cDateSQL(dtgDevolucao("dDataOrigem", j).Value))
                    End If

                    dicValue.Add("diasCorridos", cSQLNumber(mCInt(dtgDevolucao("dDiasCorridos", j).Value)))

                    msgErro = SalvarSql(conn, dicCmp, dicValue, strTabela, False)
                    If msgErro <> "" Then
                        MsgBox("Não foi possível concluir o fechamento." & vbNewLine & vbNewLine & msgErro)
                        tran.Rollback()
                        Exit Sub
                    End If

                    'ajustar nota adicional
                    strTabela = "invoice"
                    dicCmp.Clear()
                    dicValue.Clear()
                    ' The invoice id is taken from the Tag of the dNota cell. Writing
                    ' fechamento_id there ties the invoice to this closing.
                    dicCmp.Add("id", mCInt(dtgDevolucao("dNota", j).Tag))
                    dicValue.Add("fechamento_id", idFechamento)
                    msgErro = SalvarSql(conn, dicCmp, dicValue, strTabela, True)
                    If msgErro <> "" Then
                        MsgBox("Não foi possível concluir o fechamento." & vbNewLine & vbNewLine & msgErro)
                        tran.Rollback()
                        Exit Sub
                    End If

                    ' An exact text match on the observation decides the credit. The credit amount
                    ' is the dRoyalties Tag, the same value used as the royalties_nota fallback.
                    If dtgDevolucao("dObs", j).Value & "" = "Creditado cliente" Then
                        strTabela = "fechamento_credito"
                        dicCmp.Clear()
                        dicValue.Clear()
                        dicCmp.Add("fechamento_id", idFechamento)
                        dicCmp.Add("licensed_id", idLicenciado)
                        dicCmp.Add("mes_fechamento", cDateSQL(dataMes))
                        dicCmp.Add("nota", cSQLString(dtgDevolucao("dNota", j).Value))
                        dicCmp.Add("serie", cSQLString(dtgDevolucao("dSerie", j).Value))
                        dicCmp.Add("nota_origem", cSQLString(dtgDevolucao("dNotaOrigem", j).Value))
                        dicCmp.Add("serie_origem", cSQLString(dtgDevolucao("dNotaOrigem", j).Tag))
                        dicCmp.Add("inscription", cSQLString(dtgDevolucao("dCnpj", j).Value))
                        dicCmp.Add("media_royalties", cSQLNumber(mCDec(dtgDevolucao("dMedia", j).Value)))
                        dicValue.Add("credito", cSQLNumber(mCDec(dtgDevolucao("dRoyalties", j).Tag)))
                        msgErro = SalvarSql(conn, dicCmp, dicValue, strTabela, False)
                        If msgErro <> "" Then
                            MsgBox("Não foi possível concluir o fechamento." & vbNewLine & vbNewLine & msgErro)
                            tran.Rollback()
                            Exit Sub
                        End If
                    End If
                Next

                j = 0
                ' For each sales-grid row, the loop writes the note row, links its invoice, and
                ' writes a debit entry for rows marked as debited.
                For j = 0 To dtgVendas.RowCount - 1
                    ' inserindo NOTAS de venda
                    strTabela = "fechamento_notas_venda"
                    dicCmp.Clear()
                    dicValue.Clear()
                    dicCmp.Add("fechamento_id", idFechamento)
                    dicCmp.Add("licensed_id", idLicenciado)
                    dicCmp.Add("mes_fechamento", cDateSQL(dataMes))
                    dicCmp.Add("number", cSQLString(dtgVendas("vNota", j).Value))
                    dicCmp.Add("serie", cSQLString(dtgVendas("vSerie", j).Value))
                    dicCmp.Add("inscription", cSQLString(dtgVendas("vCnpj", j).Value))
                    dicCmp.Add("corporatename", cSQLString(dtgVendas("vCliente", j).Value))
                    dicCmp.Add("classification_id", cSQLNumber(dtgVendas("vClassificacao", j).Value))
                    dicCmp.Add("qtde", cSQLNumber(dtgVendas("vQtde", j).Value))
                    dicCmp.Add("media_royalties", cSQLNumber(mCDec(dtgVendas("vMedia", j).Value)))
                    ' Several values live in cell Tags: the royalties rule in the vMedia Tag and
                    ' the additional percentage in the vRoyaltiesCob Tag.
                    dicCmp.Add("regra_royalties", cSQLString(dtgVendas("vMedia", j).Tag))
                    dicCmp.Add("regra_mkt", cSQLString(dtgVendas("vRegraMkt", j).Value & ""))
                    dicValue.Add("base", cSQLNumber(mCDec(dtgVendas("vBase", j).Value)))
                    dicValue.Add("valor_faturado", cSQLNumber(dtgVendas("vFaturado", j).Value))
                    dicValue.Add("royalties_nota", cSQLNumber(mCDec(dtgVendas("vRoyalties", j).Value)))
                    dicValue.Add("royalties_cobrado", cSQLNumber(mCDec(dtgVendas("vRoyaltiesCobrado", j).Value)))
                    dicValue.Add("sim_perc_royalties_adc", cSQLNumber(mCDec(dtgVendas("vRoyaltiesCob", j).Tag)))
                    dicValue.Add("sim_royalties_adc", cSQLNumber(mCDec(dtgVendas("vRoyaltiesCob", j).Value)))
                    dicValue.Add("sim_regra_royalties_adc", cSQLString(dtgVendas("vRegraAdc", j).Value & ""))

                    dicValue.Add("mkt_institucional", cSQLNumber(mCDec(dtgVendas("vMarketing", j).Value)))
                    dicValue.Add("mkt_trade", cSQLNumber(mCDec(dtgVendas("vMktTrade", j).Value)))
                    dicValue.Add("mkt_midia", cSQLNumber(mCDec(dtgVendas("vMktMidia", j).Value)))
                    dicValue.Add("mkt_franquia", cSQLNumber(mCDec(dtgVendas("vMktFranquia", j).Value)))
                    dicValue.Add("desconto", cSQLNumber(mCDec(dtgVendas("vDesconto", j).Value)))
                    dicValue.Add("cofins", cSQLNumber(mCDec(dtgVendas("vCofins", j).Value)))
                    dicValue.Add("st", cSQLNumber(mCDec(dtgVendas("vSt", j).Value)))
                    dicValue.Add("icms", cSQLNumber(mCDec(dtgVendas("vIcms", j).Value)))
                    dicValue.Add("ipi", cSQLNumber(mCDec(dtgVendas("vIpi", j).Value)))
                    dicValue.Add("pis", cSQLNumber(mCDec(dtgVendas("vPis", j).Value)))
                    dicValue.Add("frete", cSQLNumber(mCDec(dtgVendas("vFrete", j).Value)))

                    dicValue.Add("observacao", cSQLString(dtgVendas("vObs", j).Value))
                    dicValue.Add("date", cDateSQL(dtgVendas("vData", j).Value))

                    msgErro = SalvarSql(conn, dicCmp, dicValue, strTabela, False)
                    If msgErro <> "" Then
                        MsgBox("Não foi possível concluir o fechamento." & vbNewLine & vbNewLine & msgErro)
                        tran.Rollback()
                        Exit Sub
                    End If

                    'ajustar nota adicional
                    strTabela = "invoice"
                    dicCmp.Clear()
                    dicValue.Clear()
                    dicCmp.Add("id", mCInt(dtgVendas("vNota", j).Tag))
                    dicValue.Add("fechamento_id", idFechamento)
                    msgErro = SalvarSql(conn, dicCmp, dicValue, strTabela, True)
                    If msgErro <> "" Then
                        MsgBox("Não foi possível concluir o fechamento." & vbNewLine & vbNewLine & msgErro)
                        tran.Rollback()
                        Exit Sub
                    End If

                    ' The debit is the note's royalties minus what was charged; for example, 150 −
                    ' 100 records 50.
                    If dtgVendas("vObs", j).Value & "" = "Debitado cliente" Then
                        strTabela = "fechamento_credito"
                        dicCmp.Clear()
                        dicValue.Clear()
                        dicCmp.Add("fechamento_id", idFechamento)
                        dicCmp.Add("licensed_id", idLicenciado)
                        dicCmp.Add("mes_fechamento", cDateSQL(dataMes))
                        dicCmp.Add("nota", cSQLString(dtgVendas("vNota", j).Value))
                        dicCmp.Add("serie", cSQLString(dtgVendas("vSerie", j).Value))
                        ' Sales debits have no origin note, so both origin fields are written as
                        ' 0.
                        dicCmp.Add("nota_origem", cSQLString(0))
                        dicCmp.Add("serie_origem", cSQLString(0))
                        dicCmp.Add("inscription", cSQLString(dtgVendas("vCnpj", j).Value))

                        dicCmp.Add("media_royalties", cSQLNumber(mCDec(dtgVendas("vMedia", j).Value)))
                        dicValue.Add("debito", cSQLNumber(mCDec(dtgVendas("vRoyalties", j).Value) - mCDec(dtgVendas("vRoyaltiesCobrado", j).Value)))
                        msgErro = SalvarSql(conn, dicCmp, dicValue, strTabela, False)
                        If msgErro <> "" Then
                            MsgBox("Não foi possível concluir o fechamento." & vbNewLine & vbNewLine & msgErro)
                            tran.Rollback()
                            Exit Sub
                        End If
                    End If
                Next

                ' All saved balances for the licensee are deleted, then rebuilt from
                ' dicSaldoCliente, so the table reflects only this closing's balances.
                strTabela = "fechamento_saldo"
                dicCmp.Clear()
                dicCmp.Add("licensed_id", idLicenciado)
                msgErro = excluirSql(conn, dicCmp, strTabela)
                If msgErro <> "" Then
                    MsgBox("Não foi possível concluir o fechamento." & vbNewLine & vbNewLine & msgErro)
                    tran.Rollback()
                    Exit Sub
                End If
                For Each kvp As KeyValuePair(Of String, Double) In dicSaldoCliente
                    dicCmp.Clear()
                    dicValue.Clear()
                    ' Only positive balances are written; clients with zero or negative balances
                    ' simply have no row after the delete.
                    If kvp.Value > 0 Then
                        dicCmp.Add("licensed_id", idLicenciado)
                        dicCmp.Add("inscription", cSQLString(kvp.Key))
                        dicValue.Add("saldo", cSQLNumber(kvp.Value))

                        msgErro = SalvarSql(conn, dicCmp, dicValue, strTabela, False)
                        If msgErro <> "" Then
                            MsgBox("Não foi possível concluir o fechamento." & vbNewLine & vbNewLine & msgErro)
                            tran.Rollback()
                            Exit Sub
                        End If
                    End If
                Next
                ' The single commit point; nothing above is permanent until here.
                tran.Commit()
            Catch ex As Exception
                ' Any exception in the block, including a duplicate dictionary key or a failed
                ' conversion, rolls back the whole closing.
                MsgBox("Erro ao fechar mês." & vbNewLine & vbNewLine & ex.Message)
                tran.Rollback()
                Exit Sub
            End Try
        End Using


        Try
            ' Commissions run only after a successful commit, using the same id, licensee and
            ' month. A failure is reported but does not touch the saved closing.
            calculaComissoes(idFechamento, idLicenciado, dataMes)
        Catch ex As Exception
            MsgBox("Não foi possível calcular as comissões." & vbNewLine & vbNewLine & ex.Message)
        End Try


        ' Aqui faz envio de email
        Try
            ' If several configuration rows match, the last one read supplies the recipients. If
            ' none match, an empty recipient string is passed on.
            Dim emailPara As String = ""
            Dim emailDe As String = ""
            strSQL = "SELECT emails_para, email_de FROM cfg_relatorios_emails WHERE relatorio='FECHAMENTO REALIZADO'"
            Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                conn.Open()
                Using dr As IDataReader = getReader(conn, strSQL)
                    Do While dr.Read
                        emailPara = dr("emails_para") & ""
                        emailDe = dr("email_de") & ""
                    Loop
                    dr.Close()
                End Using
            End Using
            ' enviarEmail takes the recipients, then the body, then the subject, as the later
            ' calls also show.
            enviarEmail(emailPara, "Email de notificação de fechamento realizado. Não responder.", "Fechamento Realizado: " & txtLicenciado.Text, True)

            ' The guarantee notice follows the flag, so it is sent whenever a guarantee ends in
            ' the month, even when no minimum value was applied.
            If temMinimoGarantido Then
                emailPara = ""
                emailDe = ""
                strSQL = "SELECT emails_para, email_de FROM cfg_relatorios_emails WHERE relatorio='MINIMOS GARANTIDOS'"
                Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                    conn.Open()
                    Using dr As IDataReader = getReader(conn, strSQL)
                        Do While dr.Read
                            emailPara = dr("emails_para") & ""
                            emailDe = dr("email_de") & ""
                        Loop
                        dr.Close()
                    End Using
                End Using
                enviarEmail(emailPara, "Email de notificação de mínimos garantidos. Não responder.", "Fechamento com Mínimo Garantido no Período: " & txtLicenciado.Text, True)
            End If
        Catch ex As Exception
            ' Both emails share this handler, so if the first send throws, the guarantee notice is
            ' not attempted. The closing itself stays saved.
            MsgBox("Falha ao enviar email de notificação.", vbCritical)
        End Try
        ' Fim email

        MsgBox("Fechamento realizado com sucesso.")
        ' A notice goes out only for months older than the previous month. On 15 June the cutoff
        ' is 1 May, so an April closing triggers it and a May closing does not.
        If dataMes < firstDayOfMonth(Today.AddMonths(-1)) Then
            Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                conn.Open()
                Dim emailPara As String = ""
                Dim emailDe As String = ""
                strSQL = "Select email_de, emails_para FROM cfg_relatorios_emails WHERE relatorio='ALTERACAO LICENCIADO'"
                Using dr As IDataReader = getReader(conn, strSQL)
                    Do While dr.Read
                        emailDe = dr("email_de") & ""
                        emailPara = dr("emails_para") & ""
                    Loop
                    dr.Close()
                End Using
                Dim assunto As String = " Fechamento Realizado com Data Antiga"
                Dim msg As String = "Foi realizado um fechamento para a data de " & dataMes.ToShortDateString & " para o licencido " & txtLicenciado.Text & "."
                enviarEmail(emailPara, msg, assunto, True)
            End Using
        End If
        ' Refreshes the pending-closings list so the month just closed drops out, then closes this
        ' form.
        frmFechamentoPendente.carregaFechamentosPedentes()
        Me.Close()
    End Sub

End Class
