''' <summary>
''' Holds one record as public read-write auto-properties with no logic, so callers set and read the
''' integer, string and Double values directly.
''' </summary>
Class devolucao

#Region "Properties"
    Public Property licenciado As Integer
    Public Property nomeLicenciado As String
    Public Property cnpj_franquia As String
    Public Property nomeFranquia As String
    Public Property numero As String
    Public Property anoMes As String
    Public Property valorServidor As Double
    Public Property valorDevolvido As Double
    Public Property valorBase As Double
    Public Property valorRoy As Double
    Public Property valorMkt As Double
    ''' <summary>
    ''' Stored as assigned; the class never derives it from the other Double properties.
    ''' </summary>
    Public Property total As Double
#End Region

#Region "Methods"
#End Region

End Class
