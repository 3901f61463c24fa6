' Handles saving, registry lookups and side actions for the client detail form, writing to the
' client table through SalvarSql on a connection from ConexaoDB. Each write builds a dictionary of
' column names to ready-made SQL literals, plus a key dictionary naming the row. Saving retypes
' pending orders, persists the client, asks an integration client to revalidate pending orders and
' invoices, and may send a notification e-mail. The salvo flag set on a successful save is passed
' to the order screen when the form closes, and closing also refreshes whichever list opened the
' form.
Imports Npgsql
Imports System.Net
Imports System.Xml
Imports System.Xml.XPath
Imports System.IO

Partial Public Class frmDetalhaCliente
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in order: permission, classification, partner, then confirmation. Any failure
    ''' exits before a connection is opened, so nothing is written. Every value placed in valores is
    ''' already an SQL literal (quoted text, 't'/'f', formatted numbers), which is why the boolean
    ''' flags carry their own quotes.
    ''' </summary>
    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click

        If validaPermissao("client_edit") = False Then
            MsgBox("Você não possui permissão para alterar o cliente.", MsgBoxStyle.Critical, "Sem Permissão")
            Exit Sub
        End If

        If cbxClassificacao.Text = "" Then
            MsgBox("Informe a classificação do cliente.", MsgBoxStyle.OkOnly, "Impossível salvar")
            cbxClassificacao.Focus()
            Exit Sub
        End If

        If cbxParceiro.Text = "" Then
            MsgBox("Informe se o cliente é parceiro Galrovio.", MsgBoxStyle.OkOnly, "Impossível salvar")
            cbxParceiro.Focus()
            Exit Sub
        End If

        If MsgBox("Confirma alteração do cadastro?", MsgBoxStyle.OkCancel, "Confirmação") = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Dim valores, id As Dictionary(Of String, String)
        valores = New Dictionary(Of String, String)
        id = New Dictionary(Of String, String)

        Dim tablename, msgErro As String

        tablename = "client"

        ' The classification id comes from the selected item's Valor, not from the displayed text;
        ' the same id later decides whether the notification e-mail is sent.
        Dim classificacao = DirectCast(cbxClassificacao.SelectedItem, MeuItemData).Valor

        Using connection = ConexaoDB.GetConnection("")

            connection.Open()

            'Atualiza tabela 
            If cbxParceiro.Text = "Sim" Then
                ' The partner flag is stored as a quoted 'True' or 'False' literal, chosen only by
                ' the combo text being exactly "Sim".
                valores.Add("galroviopartner", "'True'")
            Else
                valores.Add("galroviopartner", "'False'")
            End If

            valores.Add("classification_id", classificacao)
            valores.Add("email", cSQLString(txtEmail.Text))
            valores.Add("phone", cSQLString(txtTelefone.Text))

            ' Both dates take separate calls to Now, so they can differ by a few milliseconds.
            valores.Add("modificationdate", cTimeStampSQL(Now))
            valores.Add("externalUpdateDate", cTimeStampSQL(Now))

            valores.Add("tradename", cSQLString(txtNomeFantasia.Text))
            valores.Add("corporatename", cSQLString(txtRazaoSocial.Text))
            valores.Add("street", cSQLString(txtRua.Text))
            valores.Add("state", cSQLString(txtEstado.Text))
            valores.Add("neighborhood", cSQLString(txtBairro.Text))
            valores.Add("city", cSQLString(txtCidade.Text))
            valores.Add("zipcode", cSQLString(txtCEP.Text))
            valores.Add("country", cSQLString(cbxPais.Text))

            ' mCDec parses the text to a decimal before cSQLNumber formats it; the Leave handlers
            ' further down already reset negative entries to 0.
            valores.Add("perc_royalties", (cSQLNumber(mCDec(txtPercRoy.Text))))
            valores.Add("perc_marketing", (cSQLNumber(mCDec(txtPercMkt.Text))))

            If chkSellOut.Checked Then
                valores.Add("cobrar_sell_out", "'t'")
            Else
                valores.Add("cobrar_sell_out", "'f'")
            End If

            If chkGrandeMercado.Checked Then
                valores.Add("bloqueio_grande_mercado", "'t'")
            Else
                valores.Add("bloqueio_grande_mercado", "'f'")
            End If

            If chkBloqueioCanadaEPI.Checked Then
                valores.Add("bloqueio_canada_epi", "'t'")
            Else
                valores.Add("bloqueio_canada_epi", "'f'")
            End If

            valores.Add("valor_servidor", (cSQLNumber(mCDec(txtValorServidor.Text))))

            ' id holds the row key for the update, with the client id formatted as a number.
            id.Add("id", cSQLNumber(clientid))


            ' Only this cnpj's orders whose type_id is null or 5 are changed: "Sim" sets them to
            ' 4, "Não" to 2. Orders with any other type are left as they are.
            Try
                'Atualiza tipo de mercado dos pedidos Pendentes
                Select Case cbxParceiro.Text
                    Case "Sim"
                        strSQL = "UPDATE orders set type_id=4 WHERE clientinscriptiononclient=" & cSQLString(cnpj) & " AND (type_id IS NULL OR type_id=5)"
                    Case "Não"
                        strSQL = "UPDATE orders set type_id=2 WHERE clientinscriptiononclient=" & cSQLString(cnpj) & " AND (type_id IS NULL OR type_id=5)"
                End Select

                ' Any exception from the order retype is reported; the client save still runs.
                ConexaoDB.executaSqlNonQuery(strSQL)
            Catch ex As Exception
                MsgBox("Erro ao atualizar tipo de mercado dos pedidos pendentes: " & ex.Message, MsgBoxStyle.Critical, "Erro")
            End Try

            ' This runs after the order retype, which is already executed, so a failure here
            ' leaves the orders changed while the client row is not. Exit Sub inside the Using
            ' block still disposes the connection, and the form stays open.
            msgErro = SalvarSql(connection, id, valores, tablename, True)
            If msgErro <> "" Then
                MsgBox("Erro ao salvar cliente.", MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If

            'Atualiza Pedidos e Notas pendentes
            Dim integrador As Object = New SIM_Galrovio.SimMasterIntegration.IntegrationClient()
            ' The integration client is held as Object, so the call is late-bound and resolved at
            ' run time. Success shows a single message covering both the save and the
            ' revalidation.
            Try
                Call integrador.revalidateInvoiceAndOrdersFromCustomer("YOUR_INTEGRATION_TOKEN", inscription)
                MsgBox("Cliente salvo com sucesso e Pedidos e Notas pendentes revalidados.", MsgBoxStyle.Information, "Sucesso")
            Catch ex As Exception
                MsgBox("Erro ao revalidar Pedidos e Notas pendentes do cliente: " & ex.Message, MsgBoxStyle.Critical, "Erro")

                ' On a revalidation failure, fresh dictionaries build a second update that sets
                ' only validated to 'True' for the same client id.
                valores = New Dictionary(Of String, String)
                id = New Dictionary(Of String, String)

                valores.Add("validated", "'True'")
                id.Add("id", cSQLNumber(clientid))
                msgErro = SalvarSql(connection, id, valores, tablename, True)
                If msgErro <> "" Then
                    MsgBox("Erro ao salvar cliente.", MsgBoxStyle.Critical, "Erro")
                    Exit Sub
                End If

            End Try

            ' Reached after either revalidation path. FormClosed passes this flag to the order
            ' item screen.
            salvo = True

            'Envia e-mail informando a alteração no cadastro da franquia
            If classificacao = 6 Or classificacao = 80 Then

                Dim emailDe As String = ""
                Dim emailPara As String = ""

                strSQL = "Select email_de, emails_para FROM cfg_relatorios_emails WHERE relatorio='ALTERACAO FRANQUIA'"
                ' If several configuration rows match, the last one read wins; with none, both
                ' addresses stay "". Appending "" turns a DBNull column into an empty string.
                Using reader = getReader(connection, strSQL)
                    While reader.Read
                        emailDe = reader("email_de") & ""
                        emailPara = reader("emails_para") & ""
                    End While
                    reader.Close()
                End Using

                ' The body contains <br>, so it is meant to be rendered as HTML.
                Dim msg As String = " A franquia " & txtCnpjCpf.Text & " - " & txtRazaoSocial.Text &
                        " sofreu alteração em seu cadastro.<br> Favor verificar"

                ' The arguments are recipients, body and subject. The save is already complete
                ' here, so the form closes regardless of the mail outcome.
                enviarEmail(emailPara, msg, "Alteração no Cadastro de Franquia: " & txtRazaoSocial.Text, False)

            End If

        End Using  'Using connection...

        ' Closing raises FormClosed below, which refreshes the calling screen. This line is only
        ' reached when every save above succeeded.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Delegates the whole lookup and save to getDadosReceitaLocal with the typed inscription and
    ''' clientid. Any non-empty return is treated as an error text; on success the form closes.
    ''' </summary>
    Private Sub btnConsultarReceita2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultarReceita.Click
        Try

            Dim retorno As String
            retorno = getDadosReceitaLocal(txtCnpjCpf.Text, clientid)

            If retorno <> "" Then
                MsgBox("Erro ao salvar cliente.", MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If

            MsgBox("Consulta na Receita Federal realizada e cliente salvo com sucesso.", MsgBoxStyle.Information, "Sucesso")
            Me.Close()

        Catch ex As Exception
            MsgBox("Erro ao realizar consulta na Receita Federal: " & ex.Message, MsgBoxStyle.Critical, "Erro")
        End Try
    End Sub
    ''' <summary>
    ''' The URL is the UrlApiCnpj app setting plus the xml flag, cnpj and token, with ignore_db=true
    ''' added when the checkbox is ticked. The response is read as UTF-8, loaded into an
    ''' XmlDocument, then wrapped in an XPathDocument so ObterValor can query it by path.
    ''' </summary>
    Private Sub btnConsultarReceita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            'Consulta base de dados local
            Dim xmlDoc As XmlDocument
            Dim token As String = "YOUR_CNPJ_API_TOKEN"

            Dim url As String = System.Configuration.ConfigurationManager.AppSettings("UrlApiCnpj") & "?xml&cnpj=" & cnpj & "&token=" & token
            If chkConsultarReceita.Checked Then
                url = url & "&ignore_db=true"
            End If

            Dim requestXml As HttpWebRequest = TryCast(WebRequest.Create(url), HttpWebRequest)
            requestXml.ContentType = "application/xml"

            Dim retorno As String
            Using objResponse As HttpWebResponse = DirectCast(requestXml.GetResponse(), HttpWebResponse), requestReader As New StreamReader(objResponse.GetResponseStream(), System.Text.Encoding.UTF8)
                retorno = requestReader.ReadToEnd()
            End Using

            xmlDoc = New XmlDocument()
            xmlDoc.LoadXml(retorno)

            Dim root As XmlNode
            root = xmlDoc.DocumentElement

            Dim xmldocap As New XPathDocument(New XmlNodeReader(root))
            Dim xpnav As XPathNavigator = xmldocap.CreateNavigator()

            ' An empty or missing nome counts as "no data", and the raw response is shown so the
            ' user can see what came back.
            If ObterValor(xpnav, "/xml/result/nome") = "" Then
                MsgBox("A consulta não retornou dados." & vbCrLf & vbCrLf & retorno, MsgBoxStyle.Critical)
                Exit Sub
            End If

            Dim erro, msg As String
            ' erro and msg are read from a second path layout; the save proceeds only when both
            ' are empty.
            erro = ObterValor(xpnav, "/XmlDados/Arquivo/Registro/Retorno/Controle")
            msg = ObterValor(xpnav, "/XmlDados/Arquivo/Registro/Retorno/Mensagem")
            If erro = "" And msg = "" Then
                'Monta os valores a salvar no cadastro
                Dim valores, id As Dictionary(Of String, String)
                valores = New Dictionary(Of String, String)
                id = New Dictionary(Of String, String)

                Dim tablename As String

                tablename = "client"

                ' Only 14-character inscriptions get the full address and activity mapping. Any
                ' other length updates only corporatename, read from the other path layout.
                If inscription.Length = 14 Then
                    If UCase(ObterValor(xpnav, "/xml/result/situacao")) = "BAIXADA" Or UCase(ObterValor(xpnav, "/xml/result/situacao")) = "INAPTA" Then
                        MsgBox("Cliente baixado.", MsgBoxStyle.Information, "BAIXADO")
                    End If

                    ' Dots are removed from the CEP before it is stored.
                    Dim cep As String = ObterValor(xpnav, "/xml/result/cep").Replace(".", "")
                    Dim cidade As String = ObterValor(xpnav, "/xml/result/municipio")
                    Dim uf As String = ObterValor(xpnav, "/xml/result/uf")
                    Dim logradouro As String = ObterValor(xpnav, "/xml/result/logradouro")
                    Dim numero As String = ObterValor(xpnav, "/xml/result/numero")
                    Dim bairro As String = ObterValor(xpnav, "/xml/result/bairro")
                    Dim corporatename As String = ObterValor(xpnav, "/xml/result/nome")
                    Dim tradename As String = ObterValor(xpnav, "/xml/result/fantasia")

                    ' The main activity starts from atividade_principal/text, then c counts 0, 1,
                    ' 2… and appends "c - text" for each numbered child until the first empty one.
                    ' Example: base "A", 0/text "B", 1/text empty gives "A", a line break, then "0
                    ' - B". An empty base skips the loop.
                    Dim atividade_principal As String = ObterValor(xpnav, "/xml/result/atividade_principal/text")
                    Dim ap = atividade_principal
                    Dim c As Integer = -1
                    While ap <> ""
                        c = c + 1
                        ap = ObterValor(xpnav, "/xml/result/atividade_principal/" & c & "/text")
                        If ap <> "" Then
                            atividade_principal = atividade_principal & vbCrLf & c & " - " & ap
                        End If
                    End While

                    ' The secondary list always begins with "0 - " followed by registro_0's text,
                    ' so ap is never empty and the loop runs at least once. Example: registro_0
                    ' "X", registro_1 "Y", registro_2 empty gives "0 - X", a line break, then "1 -
                    ' Y". A missing registro_0 leaves just "0 - ".
                    c = 0
                    Dim atividades_secundarias As String = c & " - " & ObterValor(xpnav, "/xml/result/atividades_secundarias/registro_" & c & "/text")
                    ap = atividades_secundarias
                    Dim situacao_receita As String = UCase(ObterValor(xpnav, "/xml/result/situacao"))
                    While ap <> ""
                        c = c + 1
                        ap = ObterValor(xpnav, "/xml/result/atividades_secundarias/registro_" & c & "/text")
                        If ap <> "" Then
                            atividades_secundarias = atividades_secundarias & vbCrLf & c & " - " & ap
                        End If
                    End While

                    valores.Add("zipcode", cSQLString(cep))
                    valores.Add("city", cSQLString(cidade))
                    valores.Add("state", cSQLString(uf))
                    ' Street and number are merged into one column, separated by ", ".
                    valores.Add("street", cSQLString(logradouro & ", " & numero))
                    valores.Add("neighborhood", cSQLString(bairro))
                    valores.Add("corporatename", cSQLString(corporatename))
                    valores.Add("tradename", cSQLString(tradename))
                    valores.Add("atividade_principal", cSQLString(atividade_principal))
                    valores.Add("atividades_secundarias", cSQLString(atividades_secundarias))
                    valores.Add("situacao_receita", cSQLString(situacao_receita))

                Else

                    Dim corporatename As String = ObterValor(xpnav, "/XmlDados/Arquivo/Registro/Retorno/Dados/Nome")
                    valores.Add("corporatename", cSQLString(corporatename))
                End If

                ' Both timestamps are set in either branch, so every lookup save marks the row as
                ' modified.
                valores.Add("modificationdate", cTimeStampSQL(Now))
                valores.Add("externalupdatedate", cTimeStampSQL(Now))

                id.Add("id", cSQLNumber(clientid))

                Using connection = ConexaoDB.GetConnection("")

                    connection.Open()

                    ' Exit Sub inside Using disposes the connection, and the form stays open after
                    ' a failed save.
                    Dim msgErro As String = SalvarSql(connection, id, valores, tablename, True)
                    If msgErro <> "" Then
                        MsgBox("Erro ao salvar cliente.", MsgBoxStyle.Critical, "Erro")
                        Exit Sub
                    End If

                End Using

                MsgBox("Consulta na Receita Federal realizada e cliente salvo com sucesso.", MsgBoxStyle.Information, "Sucesso")
                Me.Close()

            Else
                MsgBox("Erro ao realizar consulta na Receita Federal: " & erro & " - " & msg, MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox("Erro ao realizar consulta na Receita Federal: " & ex.Message, MsgBoxStyle.Critical, "Erro")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the Value of the first node matching expressao, or "" when nothing matches. A
    ''' missing element and an empty element therefore read the same, and callers rely on "" as
    ''' their stop or absent signal.
    ''' </summary>
    Private Function ObterValor(ByVal nav As XPathNavigator, ByVal expressao As String) As String
        Dim item As XPathNavigator
        item = nav.SelectSingleNode(expressao)

        If item IsNot Nothing Then
            Return item.Value
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' A form not opened from the order screen re-runs the client list query on close; otherwise
    ''' the salvo flag is handed to the order item form.
    ''' </summary>
    Private Sub frmDetalhaCliente_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If fromTelaPedido = False Then
            frmClientes.Consultar()
        Else
            frmDetalhaItensPedido.atualizaListaPedidos(salvo)
        End If
    End Sub

    ''' <summary>
    ''' Writes active immediately on every change of Checked, including changes made in code. The
    ''' row is keyed by inscription rather than id: dots, slashes and dashes are stripped and quotes
    ''' doubled, so "11.222.333/0001-44" becomes '11222333000144'.
    ''' </summary>
    Private Sub ckAtivo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckAtivo.CheckedChanged

        Dim valores As New Dictionary(Of String, String)
        Dim id As New Dictionary(Of String, String)
        Dim tablename As String = "client"

        Dim inscription As String = txtCnpjCpf.Text.Replace(".", "").Replace("/", "").Replace("-", "")

        id.Add("inscription", "'" & inscription.Replace("'", "''") & "'")

        Using connection = ConexaoDB.GetConnection("")

            connection.Open()

            'Atualiza tabela 

            If ckAtivo.Checked Then

                ' The Boolean is converted to the string "True" or "False" and passed without
                ' quotes, unlike the literals in btnSalvar.
                valores.Add("active", True)

                Dim msgErro = SalvarSql(connection, id, valores, tablename, True)
                If msgErro <> "" Then
                    MsgBox("Erro ao Atualizar Cliente para o Status Ativo.", MsgBoxStyle.Critical, "Erro")
                    Exit Sub
                End If

            Else

                valores.Add("active", False)

                Dim msgErro = SalvarSql(connection, id, valores, tablename, True)
                If msgErro <> "" Then
                    MsgBox("Erro ao Atualizar Cliente para o Status Inativo.", MsgBoxStyle.Critical, "Erro")
                    Exit Sub
                End If

            End If

        End Using

    End Sub

    ''' <summary>
    ''' Disposing the default instance first makes the next access create a fresh form, so it shows
    ''' only this field's text.
    ''' </summary>
    Private Sub txtAtividadePrimaria_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtAtividadePrimaria.Click
        frmTexto.Dispose()
        frmTexto.txtTexto.Text = txtAtividadePrimaria.Text
        frmTexto.Show()
    End Sub

    Private Sub txtAtividadesSecundarias_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtAtividadesSecundarias.Click
        frmTexto.Dispose()
        frmTexto.txtTexto.Text = txtAtividadesSecundarias.Text
        frmTexto.Show()
    End Sub

    ''' <summary>
    ''' The royalty, marketing, sell-out and server fields appear only for these two classification
    ''' texts. btnSalvar still saves their values when they are hidden.
    ''' </summary>
    Private Sub cbxClassificacao_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxClassificacao.SelectedValueChanged

        If cbxClassificacao.Text = "FRANQUIA" Or cbxClassificacao.Text = "DOCA VIRTUAL" Then
            lblPercRoy.Visible = True
            txtPercRoy.Visible = True
            chkSellOut.Visible = True
            lblMkt.Visible = True
            txtPercMkt.Visible = True
            lblServidor.Visible = True
            txtValorServidor.Visible = True
        Else
            lblPercRoy.Visible = False
            txtPercRoy.Visible = False
            chkSellOut.Visible = False
            lblMkt.Visible = False
            txtPercMkt.Visible = False
            lblServidor.Visible = False
            txtValorServidor.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' A negative value is reset to 0; the Integer is converted to the text "0".
    ''' </summary>
    Private Sub txtPercMkt_Leave(sender As Object, e As EventArgs) Handles txtPercMkt.Leave
        If mCDec(txtPercMkt.Text) < 0 Then
            txtPercMkt.Text = 0
        End If
    End Sub

    Private Sub txtValorServidor_Leave(sender As Object, e As EventArgs) Handles txtValorServidor.Leave
        If mCDec(txtValorServidor.Text) < 0 Then
            txtValorServidor.Text = 0
        End If
    End Sub

    Private Sub txtPercRoy_Leave(sender As Object, e As EventArgs) Handles txtPercRoy.Leave
        If mCDec(txtPercRoy.Text) < 0 Then
            txtPercRoy.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' The observations form receives the inscription with punctuation stripped, matching the key
    ''' used in ckAtivo_CheckedChanged.
    ''' </summary>
    Private Sub btnObservacoes_Click(sender As Object, e As EventArgs) Handles btnObservacoes.Click
        frmObservacaoCliente.Dispose()
        frmObservacaoCliente.inscription = txtCnpjCpf.Text.Replace("/", "").Replace("-", "").Replace(".", "")
        frmObservacaoCliente.Show()
    End Sub

    ''' <summary>
    ''' The attachments form receives the cnpj field unchanged, not the text box value.
    ''' </summary>
    Private Sub btnAnexos_Click(sender As Object, e As EventArgs) Handles btnAnexos.Click
        frmAnexosCliente.Dispose()
        frmAnexosCliente.cnpj = cnpj
        frmAnexosCliente.Show()
    End Sub

End Class
