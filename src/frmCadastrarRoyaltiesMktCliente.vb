''' <summary>
''' Editor of the client marketing rules (sim_regra_mkt_royalties_cliente, clients and rates in
''' sim_regra_mkt_clientes): frmCadastrarRoyaltiesCliente on the marketing tables, filled by
''' frmopcoesCliente with tipo "MKT".
''' </summary>
Public Class frmCadastrarRoyaltiesMktCliente
    Inherits frmCadastrarRoyaltiesCliente

    Public Sub New()
        MyBase.New()
        tabelaRegra = "sim_regra_mkt_royalties_cliente"
        tabelaClientes = "sim_regra_mkt_clientes"
        tipoOpcoes = "MKT"
        sqlUltimoId = "SELECT MAX(id) FROM sim_regra_mkt_royalties_cliente"
        Text = "Regras de Marketing por Cliente"
    End Sub
End Class
