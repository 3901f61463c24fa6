''' <summary>
''' Data record linking a licensee, by integer id and name, to a franchise's cnpj and name, with a
''' month date, billed amount and commission.
''' </summary>
Public Class RepresentacaoMes

    Public Property chave As String
    Public Property idLicenciado As Integer
    Public Property nomeLicenciado As String
    Public Property cnpjFranquia As String
    Public Property nomeFranquia As String
    Public Property dataMes As Date
    Public Property faturado As Double
    Public Property comissao As Double

End Class
