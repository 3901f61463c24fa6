''' <summary>
''' Batch helpers of the client screens.
''' </summary>
Module modFuncoes
    ''' <summary>
    ''' Runs getDadosReceitaLocal for each entry (key: client id, value: CNPJ/CPF digits), going on
    ''' after a failure. Returns "" when all succeeded, otherwise one "cnpjCpf: error" line per failure.
    ''' </summary>
    Public Function getDadosReceitaLocalMassivo(clientes As Dictionary(Of String, String)) As String
        Dim erros As String = ""
        For Each cliente In clientes
            Dim erro As String = getDadosReceitaLocal(cliente.Value, CInt(cliente.Key))
            If erro <> "" Then
                erros &= cliente.Value & ": " & erro & vbCrLf
            End If
        Next
        Return erros
    End Function
End Module
