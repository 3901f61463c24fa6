''' <summary>
''' Plain data holders with no logic: a large text-only record of header, party, tax total,
''' transport and additional-data fields plus a list of item records; a record with an integer id
''' and text fields; and a two-field text record.
''' </summary>
Public Class NotaXML

    ''' <summary>
    ''' Every scalar property in this class is a String with no parsing or validation, so amounts,
    ''' dates, times, keys and document numbers stay as text. Any conversion, arithmetic or
    ''' formatting is left to the code that reads them, and unset values read as Nothing.
    ''' </summary>
    Public Property numero As String
    Public Property serie As String

    Public Property cabecalhoEmitente As String

    Public Property tipoEntradaSaida As String

    Public Property chave As String

    Public Property protocolo As String

    Public Property dataEmissao As String

    Public Property naturezaOperacao As String

    Public Property inscricaoEstadualEmitente As String
    Public Property inscricaoEstadualSubsTrib As String

    Public Property cnpjEmitente As String
    Public Property nomeEmitente As String
    Public Property enderecoEmitente As String
    Public Property bairroEmitente As String
    Public Property cepEmitente As String
    Public Property municipioEmitente As String
    Public Property ufEmitente As String

    Public Property nomeDestinatario As String
    Public Property cnpjDestinatario As String
    Public Property enderecoDestinatario As String
    Public Property bairroDestinatario As String

    Public Property cepDestinatario As String
    Public Property dataSaidaEntrada As String
    Public Property municipioDestinatario As String
    Public Property ufDestinatario As String
    Public Property fone As String
    Public Property inscricaoEstadualDestinatario As String

    Public Property horaSaidaEntrada As String

    ''' <summary>
    ''' The tax and total amounts are separate text values, and nothing here checks that they add up
    ''' to valorTotalNota.
    ''' </summary>
    Public Property baseIcms As String
    Public Property valorIcms As String
    Public Property baseSt As String
    Public Property valorSt As String

    Public Property valorImportacao As String
    Public Property valorIcmsUfRemetente As String

    Public Property valorFcp As String
    Public Property valorPis As String
    Public Property valorTotalProdutos As String

    Public Property valorFrete As String
    Public Property valorSeguro As String
    Public Property valorDesconto As String

    Public Property outrasDespesas As String

    Public Property valorIpi As String

    Public Property valorIcmsUfDestinatario As String
    Public Property valorTotalTrib As String

    Public Property valorCofins As String
    Public Property valorTotalNota As String

    Public Property nomeTransp As String
    Public Property fretePorConta As String
    Public Property codigoAntt As String
    Public Property placa As String
    Public Property UfTransp As String
    Public Property cnpjTransp As String

    Public Property enderecoTransp As String
    Public Property municipioTransp As String
    Public Property inscricaoEstadualTransp As String
    Public Property quantidade As String
    Public Property especie As String
    Public Property marca As String
    Public Property numeracao As String
    Public Property pesoBruto As String
    Public Property pesoLiquido As String

    Public Property dadosAdicionais As String

    ''' <summary>
    ''' The New initializer creates an empty list for every instance, so items can be added without
    ''' setup. The property is read-write, though, so a caller can still replace it or set it to
    ''' Nothing.
    ''' </summary>
    Public Property listaItens As New List(Of NotaItemXML)

End Class
''' <summary>
''' Only id is numeric, so an unassigned id reads as 0 while the String properties read as Nothing
''' until set.
''' </summary>
Public Class ProdutoFechamento
    Public Property id As Integer
    Public Property codigo As String
    Public Property descricao As String
    Public Property centro_custo As String
    Public Property plano_contas As String
    Public Property tipo As String
    Public Property id_millenium As String
End Class
''' <summary>
''' Holds just two text values, and both stay Nothing until assigned.
''' </summary>
Public Class qsa
    Public Property nome As String
    Public Property qual As String
End Class
