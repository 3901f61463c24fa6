''' <summary>
''' Holds, in plain auto-properties with no logic, the data for one recipient: CNPJ, name,
''' idClienteMillennium, address, phone, four email and due-date pairs suffixed Roy, Mkt, Prt and
''' Rep, a start and end month, a monthly amount, tipo and parcela.
''' </summary>
Public Class EmiteNotaTitulo

    ''' <summary>
    ''' An unset Integer reads 0, not missing.
    ''' </summary>
    Public Property licensed_id As Integer
    Public Property cnpjDestinatario As String
    ''' <summary>
    ''' Int64 cannot hold a missing id as ComplementoFechamento.id_millenium can; unset reads 0.
    ''' </summary>
    Public Property idClienteMillennium As Int64
    Public Property nomeDestinatario As String
    Public Property cidade As String
    Public Property emailRoy As String
    Public Property emailMkt As String
    Public Property emailPrt As String
    Public Property emailRep As String
    Public Property bairro As String
    Public Property telefone As String
    Public Property uf As String
    Public Property logradouro As String
    ''' <summary>
    ''' String here, unlike the Integer street_number in ComplementoFechamento.
    ''' </summary>
    Public Property numeroLgr As String
    Public Property complementoLgr As String
    Public Property cep As String
    Public Property pais As String
    ''' <summary>
    ''' The due dates are strings, so whatever format a caller assigns is kept unchecked.
    ''' </summary>
    Public Property vencRoy As String
    Public Property vencMkt As String
    Public Property vencPrt As String
    Public Property vencRep As String
    Public Property empMesInicio As String
    Public Property empMesFim As String
    ''' <summary>
    ''' This is the only numeric amount here, and it reads 0 if never assigned.
    ''' </summary>
    Public Property empValorMensal As Double
    Public Property tipo As String
    Public Property parcela As String

End Class
