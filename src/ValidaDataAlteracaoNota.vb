Imports Npgsql

''' <summary>
''' The rule that an invoice may no longer change once its licensee's closing for the invoice's
''' month is done: a row of fechamento_licenciado (written by frmFechamentoLicenciado) or of
''' fechamento_licenciado_manual for that licensee and month.
''' </summary>
Public Class ValidaDataAlteracaoNota

    ''' <summary>True when the licensee's month of data has no closing, so the invoice may change.</summary>
    Public Shared Function validaNota(licensedId As Integer, data As Date) As Boolean
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Dim sql As String = "SELECT (SELECT COUNT(*) FROM fechamento_licenciado WHERE licensed_id=@licenciado AND mes_fechamento BETWEEN @inicio AND @fim)" &
                " + (SELECT COUNT(*) FROM fechamento_licenciado_manual WHERE licensed_id=@licenciado AND mes_fechamento BETWEEN @inicio AND @fim)"
            Using cmd As New NpgsqlCommand(sql, conn)
                cmd.Parameters.AddWithValue("@licenciado", licensedId)
                cmd.Parameters.AddWithValue("@inicio", firstDayOfMonth(data))
                cmd.Parameters.AddWithValue("@fim", lastDayOfMonth(data))
                Return mCInt(cmd.ExecuteScalar()) = 0
            End Using
        End Using
    End Function

    ''' <summary>Throws, with the message for the user, when the invoice's month is closed.</summary>
    Public Shared Sub validaNotaEx(licenciado As Integer, dataNota As Date)
        If Not validaNota(licenciado, dataNota) Then
            Throw New Exception("O fechamento de " & getNomeMes(dataNota.Month) & "/" & dataNota.Year &
                                " deste licenciado já foi realizado. A nota não pode ser alterada.")
        End If
    End Sub

End Class
