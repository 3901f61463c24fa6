Imports System.Configuration
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Npgsql

''' <summary>
''' The closings' service notes (NFS-e) and their receivables, issued by frmEmitirNotas and by
''' frmFechamentoRelatorio's Emitir Nota buttons. tipo is a kind of licensed_product_fina, whose
''' last registered product gives the note's service, cost centre and account plan. Royalties,
''' Marketing and Pirataria are amounts of a licensee's closing (fechamento_licenciado), sent to its
''' financial complement (licensed_fina); E-commerce is a store's commission in the e-commerce
''' closing (fechamento), sent to the franchise whose client inscription is the store's CNPJ
''' (licensed_franquia, with the client's address). Each note goes to the setting UrlApiNotas as one
''' JSON {"nota": entidadeNotaJson, "titulo": EntidadeTituloReceber}, answered {"numero": "..."};
''' a royalties note's number is kept in fechamento_licenciado.nota_fiscal.
''' </summary>
Module EmissaoNotas

    ''' <summary>
    ''' The closings of month mes (or, given id, that one closing) with an amount of tipo: id, nome,
    ''' mes, valor, nota (a royalties closing's note number), complemento (the recipient's complement exists), the complement's columns
    ''' and the product's codigo, descricao, centro_custo and plano_contas.
    ''' </summary>
    Public Function fechamentosNota(tipo As String, mes As Date, Optional id As Integer = 0) As DataTable
        Dim lojas As String = "[]"
        Dim servico As String = ", p.codigo, p.descricao, p.centro_custo, p.plano_contas"
        Dim produto As String = " LEFT JOIN LATERAL (SELECT * FROM licensed_product_fina WHERE tipo=@tipo ORDER BY id DESC LIMIT 1) p ON TRUE"
        Dim sql As String
        If tipo = "E-commerce" Then
            Using conn = ConexaoDB.GetConnectionFechamentoEcommerce("")
                conn.Open()
                lojas = JsonConvert.SerializeObject(consulta(conn, "SELECT f.id, l.descricao AS nome, date_trunc('month', f.data_inicial)::date AS mes, f.valor_final_comissao AS valor, l.cnpj" &
                    " FROM fechamento f JOIN lojas l ON l.id=f.id_loja WHERE (f.id=@id OR @id=0 AND date_trunc('month', f.data_inicial)=@mes) AND f.valor_final_comissao>0", tipo, mes, id, lojas))
            End Using
            sql = "SELECT e.id, e.nome, e.mes, e.valor, NULL AS nota, e.cnpj AS cnpj_destinatario, x.franquia_id IS NOT NULL AS complemento, x.*," &
                  " c.street, NULL AS street_number, NULL AS additional_info, c.neighborhood, c.zipcode, c.city, c.state, c.country, c.phone" & servico &
                  " FROM json_to_recordset(@lojas::json) AS e(id int, nome text, mes date, valor numeric, cnpj text)" &
                  " LEFT JOIN licensed_franquia x ON x.franquia_id IN (SELECT id FROM client WHERE inscription=e.cnpj) LEFT JOIN client c ON c.id=x.franquia_id" & produto & " ORDER BY e.nome"
        Else
            Dim valor As String = "COALESCE(f.valor_marketing, 0)"
            If tipo = "Pirataria" Then valor = "COALESCE(f.valor_pirataria, 0)"
            ' Royalties: the total of frmFechamentoRelatorio, the balance plus the month's adjustments less its advances.
            If tipo = "Royalties" Then valor = "(COALESCE(f.royalties_saldo, 0) + COALESCE((SELECT SUM(CASE a.tipo WHEN 'A' THEN a.valor WHEN 'D' THEN -a.valor END) FROM fechamento_ajuste a" &
                " WHERE a.licensed_id=f.licensed_id AND a.mes_fechamento=f.mes_fechamento), 0) - COALESCE((SELECT SUM(an.valor) FROM fechamento_antecipacao an" &
                " WHERE an.licensed_id=f.licensed_id AND an.mes_fechamento=f.mes_fechamento), 0))"
            sql = "SELECT f.id, l.name AS nome, f.mes_fechamento AS mes, " & valor & " AS valor, " & If(tipo = "Royalties", "f.nota_fiscal", "NULL") & " AS nota, l.cnpj AS cnpj_destinatario, x.licensed_id IS NOT NULL AS complemento, x.*" & servico &
                  " FROM fechamento_licenciado f JOIN licensed l ON l.id=f.licensed_id LEFT JOIN licensed_fina x ON x.licensed_id=f.licensed_id" & produto &
                  " WHERE (f.id=@id OR @id=0 AND f.mes_fechamento=@mes) AND " & valor & ">0 ORDER BY l.name"
        End If
        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            Return consulta(conn, sql, tipo, mes, id, lojas)
        End Using
    End Function

    Private Function consulta(conn As NpgsqlConnection, sql As String, tipo As String, mes As Date, id As Integer, lojas As String) As DataTable
        Using cmd As New NpgsqlCommand(sql, conn)
            cmd.Parameters.AddWithValue("@tipo", tipo)
            cmd.Parameters.AddWithValue("@mes", mes)
            cmd.Parameters.AddWithValue("@id", id)
            cmd.Parameters.AddWithValue("@lojas", lojas)
            Dim tabela As New DataTable
            tabela.Load(cmd.ExecuteReader())
            Return tabela
        End Using
    End Function

    ''' <summary>
    ''' Issues the note of tipo of one closing and returns its number, or "" when nothing was posted:
    ''' the closing has no amount of that kind or no complement, or the server failed (a message says
    ''' which). The instalments fall on the complement's due days of that kind ("30/60/90" after
    ''' today; none: today). A loan (emp_valor_mensal, in the months from emp_mes_inicio to
    ''' emp_mes_fim) is taken from a royalties or e-commerce note's instalments (all of them when
    ''' Rateado, else the 1st and/or 2nd) and, when its tipo is "Desconta nota e boleto", from the
    ''' service's value too.
    ''' </summary>
    Public Function emitirNota(tipo As String, idFechamento As Integer) As String
        Dim fechamentos = fechamentosNota(tipo, Nothing, idFechamento)
        If fechamentos.Rows.Count = 0 Then
            MsgBox("Este fechamento não tem valor de " & tipo & " a emitir.", MsgBoxStyle.Exclamation)
            Return ""
        End If
        Dim f As DataRow = fechamentos.Rows(0)
        If Not CBool(f("complemento")) Then
            MsgBox("O fechamento de " & f("nome") & " não tem complemento financeiro cadastrado." & vbCrLf & "A nota de " & tipo & " não foi emitida.", MsgBoxStyle.Exclamation)
            Return ""
        End If
        Dim destinatario As New EmiteNotaTitulo With {.cnpjDestinatario = f("cnpj_destinatario") & "", .nomeDestinatario = f("nome_nota") & "", .idClienteMillennium = CLng(mCDec(f("cliente"))),
            .logradouro = f("street") & "", .numeroLgr = f("street_number") & "", .complementoLgr = f("additional_info") & "", .bairro = f("neighborhood") & "",
            .cep = f("zipcode") & "", .cidade = f("city") & "", .uf = f("state") & "", .pais = f("country") & "", .telefone = f("phone") & "",
            .vencRoy = f("venc_roy") & "", .vencMkt = f("venc_mkt") & "", .vencPrt = f("venc_prt") & "", .empMesInicio = f("emp_mes_inicio") & "",
            .empMesFim = f("emp_mes_fim") & "", .empValorMensal = Val(f("emp_valor_mensal") & ""), .tipo = f("tipo") & "", .parcela = f("parcela") & ""}
        Dim mes As Date = f("mes")
        Dim valor As Decimal = mCDec(f("valor"))
        Dim emprestimo As Decimal = 0
        If (tipo = "Royalties" OrElse tipo = "E-commerce") AndAlso destinatario.empValorMensal > 0 AndAlso firstDayOfMonth(CDate(destinatario.empMesInicio)) <= mes AndAlso mes <= CDate(destinatario.empMesFim) Then
            emprestimo = destinatario.empValorMensal
        End If
        Dim dias = If(tipo = "Marketing", destinatario.vencMkt, If(tipo = "Pirataria", destinatario.vencPrt, destinatario.vencRoy)).Split({"/"c, " "c}, StringSplitOptions.RemoveEmptyEntries)
        If dias.Length = 0 Then dias = {"0"}
        Dim descontadas = Enumerable.Range(0, dias.Length).Where(Function(i) destinatario.parcela = "Rateado" OrElse (i = 0 AndAlso destinatario.parcela.StartsWith("01")) OrElse
                                                                     (i = Math.Min(1, dias.Length - 1) AndAlso destinatario.parcela.Contains("02"))).ToList()

        Dim nota As New entidadeNotaJson With {.cnpj = destinatario.cnpjDestinatario, .cliente = New EntidadeNotaClienteJson With {
            .nome = destinatario.nomeDestinatario, .cnpj = destinatario.cnpjDestinatario, .endereco = destinatario.logradouro, .numero = destinatario.numeroLgr,
            .complemento = destinatario.complementoLgr, .bairro = destinatario.bairro, .cep = destinatario.cep, .cidade = destinatario.cidade, .uf = destinatario.uf}}
        Dim parte As Decimal = Math.Round(valor / dias.Length, 2)
        For i = 0 To dias.Length - 1
            Dim desconto As Decimal = If(descontadas.Contains(i), Math.Round(emprestimo / descontadas.Count, 2), 0)
            nota.parcelas.Add(New EntidadeNotaParcelasJson With {.data = Format(Today.AddDays(Val(dias(i))), "yyyy-MM-dd"),
                .valor = If(i < dias.Length - 1, parte, valor - parte * (dias.Length - 1)) - desconto,
                .descricao = "Parcela " & (i + 1) & "/" & dias.Length & If(desconto > 0, " - desconto empréstimo " & Format(desconto, "N2"), "")})
        Next
        Dim total As Double = Math.Round(nota.parcelas.Sum(Function(p) p.valor), 2)
        Dim descricao As String = f("descricao") & " " & Format(mes, "MM/yyyy")
        nota.servicos.Add(New EntidadeNotaServicosJson With {.codigo = f("codigo") & "", .descricao = descricao, .valor = If(destinatario.tipo = "Desconta nota e boleto", total, valor)})

        Dim titulo As New EntidadeTituloReceber With {.pconta = mCInt(f("plano_contas")), .data_emissao = Format(Today, "yyyy-MM-dd"), .data_vencimento = nota.parcelas(0).data,
            .valor_inicial = total, .cod = destinatario.idClienteMillennium, .obs = descricao & " - " & destinatario.nomeDestinatario, .data_digitado = Format(Today, "yyyy-MM-dd")}
        titulo.centros_custos.Add(New EntidadeTituloCentroCusto With {.centro_custos = mCInt(f("centro_custo")), .valor = total})

        Try
            Dim numero As String
            Using cliente As New WebClient With {.Encoding = Encoding.UTF8}
                cliente.Headers(HttpRequestHeader.ContentType) = "application/json"
                numero = JObject.Parse(cliente.UploadString(ConfigurationManager.AppSettings("UrlApiNotas"), JsonConvert.SerializeObject(New With {nota, titulo})))("numero").ToString
            End Using
            If tipo = "Royalties" Then
                Using conn = ConexaoDB.GetConnection(""), cmd As New NpgsqlCommand("UPDATE fechamento_licenciado SET nota_fiscal=@nota WHERE id=@id", conn)
                    conn.Open()
                    cmd.Parameters.AddWithValue("@nota", numero)
                    cmd.Parameters.AddWithValue("@id", idFechamento)
                    cmd.ExecuteNonQuery()
                End Using
            End If
            Return numero
        Catch ex As Exception
            MsgBox("Não foi possível emitir a nota de " & tipo & " de " & f("nome") & "." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        End Try
    End Function

End Module
