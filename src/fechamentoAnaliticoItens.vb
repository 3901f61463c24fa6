''' <summary>
''' Holds one record with text keys (referencia, grupo, licenciado, descricao, classificacao), a
''' qtde count, a baseCalc value and percentage/amount pairs for roy, mkt, adc and repasse;
''' GrupoCob.listaFechamentoAnalitico collects these.
''' </summary>
Public Class fechamentoAnaliticoItens
    Public Property referencia As String
    Public Property grupo As String
    Public Property licenciado As String
    Public Property descricao As String
    Public Property classificacao As String
    Public Property qtde As Integer
    Public Property baseCalc As Double
    Public Property percRoy As Double
    Public Property roy As Double
    Public Property percMkt As Double
    Public Property mkt As Double
    Public Property percAdc As Double
    Public Property adc As Double
    Public Property cobPercRepasse As Double
    Public Property repasse As Double
    Public Property totalBaseRepasse As Double
End Class
