Imports Npgsql

''' <summary>
''' Commissions of the commissioned agents (comissionados) on a licensee's monthly closing.
''' Each active rule of comissionados_comissoes for the licensee (a Comissao) gives the agent
''' perc_comissao % of the closing's royalties after perc_desconto % is taken off them; a month
''' whose returns outweigh its sales gives no commission (never a negative one). The royalties are
''' those the closing charged: royalties charged on the sales plus their additional royalties, minus
''' the royalties and additional royalties of the returns within the deadline (the closing's
''' royalties_saldo). A rule limited to client states (listaEstados), product departments
''' (listaDepartamentos) or product references (listaReferencias) counts, of each invoice, the
''' share of its items' calculation base that passes the limits. Recalculating replaces the
''' month's rows.
''' </summary>
Public Module modComissoes

    ''' <summary>Writes fechamento_licenciado_comissoes for the closing idFechamento of idLicenciado in dataMes.</summary>
    Public Sub calculaComissoes(idFechamento As Integer, idLicenciado As Integer, dataMes As Date)
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using tran = conn.BeginTransaction()
                Using cmd As New NpgsqlCommand("DELETE FROM fechamento_licenciado_comissoes WHERE licensed_id=@lic AND mes_fechamento=@mes", conn, tran)
                    cmd.Parameters.AddWithValue("@lic", idLicenciado)
                    cmd.Parameters.AddWithValue("@mes", dataMes.Date)
                    cmd.ExecuteNonQuery()
                End Using
                For Each regra In getRegras(conn, tran, idLicenciado)
                    Dim fc As New FechamentoComissao With {.fechamento_id = idFechamento, .mes_fechamento = dataMes.Date, .licensed_id = idLicenciado,
                                                         .comissao_id = regra.comissao_id, .comissionado_id = regra.comissionado_id}
                    Using cmd As New NpgsqlCommand(sqlBaseVendas, conn, tran)
                        parametrosRegra(cmd, idFechamento, regra)
                        Using dr = cmd.ExecuteReader()
                            dr.Read()
                            fc.faturado = mCDec(dr("faturado"))
                            fc.royalties = mCDec(dr("royalties"))
                        End Using
                    End Using
                    Using cmd As New NpgsqlCommand(sqlBaseDevolucoes, conn, tran)
                        parametrosRegra(cmd, idFechamento, regra)
                        Using dr = cmd.ExecuteReader()
                            dr.Read()
                            fc.devolvido = mCDec(dr("devolvido"))
                            fc.royalties -= mCDec(dr("royalties"))
                        End Using
                    End Using
                    fc.valor_comissao = valorComissao(regra, fc.royalties)
                    Using cmd As New NpgsqlCommand("INSERT INTO fechamento_licenciado_comissoes (fechamento_id, mes_fechamento, licensed_id, comissao_id, comissionado_id, faturado, devolvido, royalties, valor_comissao) " &
                                                   "VALUES (@fech, @mes, @lic, @com, @comissionado, @fat, @dev, @roy, @valor)", conn, tran)
                        cmd.Parameters.AddWithValue("@fech", fc.fechamento_id)
                        cmd.Parameters.AddWithValue("@mes", fc.mes_fechamento)
                        cmd.Parameters.AddWithValue("@lic", fc.licensed_id)
                        cmd.Parameters.AddWithValue("@com", fc.comissao_id)
                        cmd.Parameters.AddWithValue("@comissionado", fc.comissionado_id)
                        cmd.Parameters.AddWithValue("@fat", Math.Round(fc.faturado, 2))
                        cmd.Parameters.AddWithValue("@dev", Math.Round(fc.devolvido, 2))
                        cmd.Parameters.AddWithValue("@roy", Math.Round(fc.royalties, 2))
                        cmd.Parameters.AddWithValue("@valor", fc.valor_comissao)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
                tran.Commit()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Writes fechamento_licenciado_comissoes_manual for the manual closing (fechamento_licenciado_manual)
    ''' of idLicenciado in dataMes. A manual closing holds only its totals, so each rule takes its
    ''' whole royalties, whatever its state, department or reference limits.
    ''' </summary>
    Public Sub calculaComissoesManual(idLicenciado As Integer, dataMes As Date)
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using tran = conn.BeginTransaction()
                Using cmd As New NpgsqlCommand("DELETE FROM fechamento_licenciado_comissoes_manual WHERE licensed_id=@lic AND mes_fechamento=@mes", conn, tran)
                    cmd.Parameters.AddWithValue("@lic", idLicenciado)
                    cmd.Parameters.AddWithValue("@mes", dataMes.Date)
                    cmd.ExecuteNonQuery()
                End Using
                Dim fechamento As FechamentoComissao = Nothing
                Using cmd As New NpgsqlCommand("SELECT valor_faturado, valor_devolucao, royalties FROM fechamento_licenciado_manual WHERE licensed_id=@lic AND mes_fechamento=@mes", conn, tran)
                    cmd.Parameters.AddWithValue("@lic", idLicenciado)
                    cmd.Parameters.AddWithValue("@mes", dataMes.Date)
                    Using dr = cmd.ExecuteReader()
                        If dr.Read() Then
                            fechamento = New FechamentoComissao With {.licensed_id = idLicenciado, .mes_fechamento = dataMes.Date,
                                .faturado = mCDec(dr("valor_faturado")), .devolvido = mCDec(dr("valor_devolucao")), .royalties = mCDec(dr("royalties"))}
                        End If
                    End Using
                End Using
                If fechamento IsNot Nothing Then
                    For Each regra In getRegras(conn, tran, idLicenciado)
                        Using cmd As New NpgsqlCommand("INSERT INTO fechamento_licenciado_comissoes_manual (fechamento_id, mes_fechamento, licensed_id, comissao_id, comissionado_id, faturado, devolvido, royalties, valor_comissao, tipo) " &
                                                       "VALUES (0, @mes, @lic, @com, @comissionado, @fat, @dev, @roy, @valor, 'MANUAL')", conn, tran)
                            cmd.Parameters.AddWithValue("@mes", fechamento.mes_fechamento)
                            cmd.Parameters.AddWithValue("@lic", idLicenciado)
                            cmd.Parameters.AddWithValue("@com", regra.comissao_id)
                            cmd.Parameters.AddWithValue("@comissionado", regra.comissionado_id)
                            cmd.Parameters.AddWithValue("@fat", fechamento.faturado)
                            cmd.Parameters.AddWithValue("@dev", fechamento.devolvido)
                            cmd.Parameters.AddWithValue("@roy", fechamento.royalties)
                            cmd.Parameters.AddWithValue("@valor", valorComissao(regra, fechamento.royalties))
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                End If
                tran.Commit()
            End Using
        End Using
    End Sub

    ''' <summary>royalties less perc_desconto %, times perc_comissao %, rounded to cents; 0 when the royalties are not positive.</summary>
    Private Function valorComissao(regra As Comissao, royalties As Double) As Double
        If royalties <= 0 Then Return 0
        Return Math.Round(royalties * (1 - regra.perc_desconto / 100) * regra.perc_comissao / 100, 2)
    End Function

    ''' <summary>The active rules of active agents for the licensee.</summary>
    Private Function getRegras(conn As NpgsqlConnection, tran As NpgsqlTransaction, idLicenciado As Integer) As List(Of Comissao)
        Dim regras As New List(Of Comissao)
        Using cmd As New NpgsqlCommand("SELECT cc.id, cc.comissionado_id, cc.licensed_id, l.name, cc.perc_comissao, cc.perc_desconto, cc.estados, cc.departamentos, cc.referencias " &
                                       "FROM comissionados_comissoes cc JOIN comissionados c ON c.id=cc.comissionado_id LEFT JOIN licensed l ON l.id=cc.licensed_id " &
                                       "WHERE cc.licensed_id=@lic AND cc.ativo AND c.ativo ORDER BY cc.id", conn, tran)
            cmd.Parameters.AddWithValue("@lic", idLicenciado)
            Using dr = cmd.ExecuteReader()
                While dr.Read()
                    Dim regra As New Comissao With {.comissao_id = mCInt(dr("id")), .comissionado_id = mCInt(dr("comissionado_id")), .licenciadoFechamento = idLicenciado,
                        .perc_comissao = mCDec(dr("perc_comissao")), .perc_desconto = mCDec(dr("perc_desconto")), .ativo = True,
                        .listaEstados = lista(dr("estados")), .listaDepartamentos = lista(dr("departamentos")), .listaReferencias = lista(dr("referencias"))}
                    regra.dicLicenciados.Add(mCInt(dr("licensed_id")), dr("name") & "")
                    regras.Add(regra)
                End While
            End Using
        End Using
        Return regras
    End Function

    ''' <summary>A comma-separated list, upper case, without blanks.</summary>
    Private Function lista(valor As Object) As List(Of String)
        Return CStr(valor & "").Split(","c).Select(Function(s) s.Trim().ToUpper()).Where(Function(s) s <> "").ToList()
    End Function

    Private Sub parametrosRegra(cmd As NpgsqlCommand, idFechamento As Integer, regra As Comissao)
        cmd.Parameters.AddWithValue("@fech", idFechamento)
        cmd.Parameters.AddWithValue("@estados", regra.listaEstados.ToArray())
        cmd.Parameters.AddWithValue("@deps", regra.listaDepartamentos.ToArray())
        cmd.Parameters.AddWithValue("@refs", regra.listaReferencias.ToArray())
    End Sub

    ' The share of an invoice (alias n: a row of fechamento_notas_venda/devolucao) that a rule's
    ' department and reference limits let through, by the calculation base of its items.
    Private Const sqlParte As String =
        "(CASE WHEN cardinality(@deps::text[]) = 0 AND cardinality(@refs::text[]) = 0 THEN 1 ELSE COALESCE((" &
        "SELECT SUM(CASE WHEN (cardinality(@deps::text[]) = 0 OR upper(d.name) = ANY(@deps)) AND (cardinality(@refs::text[]) = 0 OR upper(p.reference) = ANY(@refs)) THEN i.sim_valor_base ELSE 0 END) / NULLIF(SUM(i.sim_valor_base), 0) " &
        "FROM invoice inv JOIN invoice_item i ON i.invoice_id=inv.id LEFT JOIN product p ON p.id=i.product_id LEFT JOIN department d ON d.id=p.department_id " &
        "WHERE inv.fechamento_id=n.fechamento_id AND inv.licensed_id=n.licensed_id AND ltrim(inv.number, '0')=ltrim(n.number, '0') AND inv.serie=n.serie), 0) END)"

    Private Const sqlEstado As String =
        " AND (cardinality(@estados::text[]) = 0 OR (SELECT upper(c.state) FROM client c WHERE c.inscription=n.inscription LIMIT 1) = ANY(@estados))"

    Private Const sqlBaseVendas As String =
        "SELECT COALESCE(SUM(n.valor_faturado * " & sqlParte & "), 0) AS faturado, " &
        "COALESCE(SUM((COALESCE(n.royalties_cobrado, 0) + COALESCE(n.sim_royalties_adc, 0)) * " & sqlParte & "), 0) AS royalties " &
        "FROM fechamento_notas_venda n WHERE n.fechamento_id=@fech" & sqlEstado

    ' Returns out of the deadline (credited to the client or lost) carry an observation and stay
    ' out of the closing's totals.
    Private Const sqlBaseDevolucoes As String =
        "SELECT COALESCE(SUM(n.valor_devolucao * " & sqlParte & "), 0) AS devolvido, " &
        "COALESCE(SUM((COALESCE(n.royalties_devolvidos, 0) + COALESCE(n.royalties_adicional, 0)) * " & sqlParte & "), 0) AS royalties " &
        "FROM fechamento_notas_devolucao n WHERE n.fechamento_id=@fech AND COALESCE(n.observacao, '')=''" & sqlEstado

End Module
