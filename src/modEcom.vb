' Returns the id of the lojas row matching a given cnpj, opening a PostgreSQL connection for each
' call.
Imports Npgsql

Module modEcom
	Private strSQL As String

#Region "DADOS SQL"
	Public Function getIdLoja(ByVal cnpjLoja As String) As Int32
		Dim id As Int32 = 0
		Using Conec As NpgsqlConnection = GetConnectionFechamentoEcommerce("")
			Conec.Open()

			strSQL = "SELECT id FROM lojas WHERE cnpj=" & cSQLString(cnpjLoja)

			Using dtr As IDataReader = getReader(Conec, strSQL)
				' If several rows match, the last one read wins; if none match, 0 is returned.
				While dtr.Read()
					id = mCInt(dtr.Item("id"))
				End While
				dtr.Close()
			End Using
		End Using
		Return id
	End Function
#End Region

End Module
