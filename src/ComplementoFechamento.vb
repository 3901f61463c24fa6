''' <summary>
''' Carries one record's data as plain auto-properties with no logic, so nothing is validated and
''' calling code sets and reads every value. It groups an address block, four parallel email and
''' venc fields suffixed roy, mkt, prt and rep, an emp start and end date with a monthly Double
''' value, and several identifiers. Only id_millenium, pconta, fornecedor and cliente are
''' Nullable(Of Integer), so only they can hold Nothing, while other value-type properties default
''' to zero or DateTime.MinValue.
''' </summary>
Public Class ComplementoFechamento

    Public Property licensed_id As Integer
    Public Property modificationdate As DateTime
    Public Property registrationdate As DateTime
    Public Property city As String
    Public Property email_roy As String
    Public Property email_mkt As String
    Public Property email_prt As String
    Public Property email_rep As String
    Public Property neighborhood As String
    Public Property phone As String
    Public Property state As String
    Public Property street As String
    Public Property street_number As Integer
    Public Property additional_info As String
    Public Property zipcode As String
    Public Property country As String
    Public Property venc_roy As String
    Public Property venc_mkt As String
    Public Property venc_prt As String
    Public Property venc_rep As String
    Public Property emp_mes_inicio As DateTime
    Public Property emp_mes_fim As DateTime
    Public Property emp_valor_mensal As Double
    Public Property tipo As String
    Public Property parcela As String
    Public Property cod_millenium As String
    Public Property id_millenium As Nullable(Of Integer)
    Public Property pconta As Nullable(Of Integer)
    Public Property fornecedor As Nullable(Of Integer)
    Public Property cliente As Nullable(Of Integer)
    Public Property nome_nota As String

End Class
