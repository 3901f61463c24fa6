Imports System.Configuration
Imports Npgsql
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Connection factories. Every connection string lives in App.config; callers open and dispose
''' the connections they get.
''' </summary>
Module ConexaoDB
    ''' <summary>
    ''' The main database (sim-master). tipo names the connection string of App.config to use; by
    ''' default the environment's (GetAmbiente), which the login also puts in frmMenu.tipoConexao.
    ''' </summary>
    Public Function GetConnection(Optional tipo As String = "") As NpgsqlConnection
        Return New NpgsqlConnection(ConnectionString(If(tipo = "", GetAmbiente(), tipo)))
    End Function

    Public Function GetConnectionFechamentoEcommerce(tipo As String) As NpgsqlConnection
        Return New NpgsqlConnection(ConnectionString(If(tipo = "", "FECHAMENTOECOMMERCE", tipo)))
    End Function

    ''' <summary>The complements lookup (Firebird); pooling keeps the connection in the pool.</summary>
    Public Function GetConnectionComplementos(pooling As Boolean) As FbConnection
        Dim builder As New FbConnectionStringBuilder(ConnectionString("COMPLEMENTOS"))
        builder.Pooling = pooling
        Return New FbConnection(builder.ToString)
    End Function

    ''' <summary>The franchise ERP (Firebird).</summary>
    Public Function GetConnectionFranquias() As FbConnection
        Return New FbConnection(ConnectionString("FRANQUIAS"))
    End Function

    Public Sub executaSqlNonQuery(sql As String)
        Using conexao = GetConnection("")
            conexao.Open()
            executaSqlNonQueryConexao(conexao, sql)
        End Using
    End Sub

    Public Sub executaSqlNonQueryConexao(conexao As NpgsqlConnection, sql As String)
        Using cmd As New NpgsqlCommand(sql, conexao)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function ConnectionString(nome As String) As String
        Return ConfigurationManager.ConnectionStrings(nome).ConnectionString
    End Function
End Module
