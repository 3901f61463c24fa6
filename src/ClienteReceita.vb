''' <summary>
''' Carries a company registration record: identity, address, status and contact fields kept as
''' plain strings, with the main activities, secondary activities and qsa entries held as lists.
''' </summary>
Public Class ClienteReceita
    Public Property atividade_principal As List(Of atividade_principal)
    Public Property data_situacao As String
    Public Property tipo As String
    Public Property cnpj As String
    Public Property nome As String
    Public Property fantasia As String
    Public Property abertura As String
    Public Property porte As String
    Public Property telefone As String
    Public Property email As String
    Public Property situacao As String
    Public Property bairro As String
    Public Property logradouro As String
    Public Property complemento As String
    Public Property numero As String
    Public Property cep As String
    Public Property municipio As String
    Public Property uf As String
    Public Property natureza_juridica As String
    Public Property atividades_secundarias As List(Of atividade_principal) = New List(Of atividade_principal)
    ''' <summary>
    ''' Only this field and the three lists are typed; every other date, such as abertura or
    ''' data_situacao, stays a string.
    ''' </summary>
    Public Property ultima_atualizacao As DateTime
    Public Property status As String
    Public Property efr As String
    Public Property capital_social As String
    Public Property qsa As List(Of qsa) = New List(Of qsa)
    Public Property data_ultima_consulta As String
    Public Property motivo_situacao As String
    Public Property situacao_especial As String
    Public Property data_situacao_especial As String

    ''' <summary>
    ''' atividade_principal is created here while the other two lists start empty at their
    ''' declarations, so after construction none of the three lists is Nothing unless reassigned.
    ''' </summary>
    Public Sub New()
        atividade_principal = New List(Of atividade_principal)
    End Sub
End Class
