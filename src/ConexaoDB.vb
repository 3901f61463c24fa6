Imports System.Configuration
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports Npgsql
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Connection factories. Every connection string lives in App.config; callers open and dispose
''' the connections they get.
''' </summary>
Module ConexaoDB
    ''' <summary>
    ''' Under Mono, the first use of System.Web's HttpRuntime replaces the configuration system with
    ''' ASP.NET's, which does not read App.config. FirebirdClient reaches it when it opens a connection
    ''' after a web-service client has loaded System.Web. Its constructor is run here once, and the
    ''' application's configuration system is put back.
    ''' </summary>
    Sub New()
        Dim httpRuntime = Type.GetType("System.Web.HttpRuntime, System.Web, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")
        If httpRuntime Is Nothing OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        Dim campo = GetType(ConfigurationManager).GetField("configSystem", BindingFlags.NonPublic Or BindingFlags.Static)
        Dim sistema = campo.GetValue(Nothing)
        RuntimeHelpers.RunClassConstructor(httpRuntime.TypeHandle)
        campo.SetValue(Nothing, sistema)
    End Sub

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

    ''' <summary>Like executaSqlNonQuery, on the e-commerce settlement database.</summary>
    Public Sub executaSqlNonQueryFechamentoEcommerce(sql As String, ParamArray parametros() As NpgsqlParameter)
        Using conexao = GetConnectionFechamentoEcommerce("")
            conexao.Open()
            executaSqlNonQueryConexao(conexao, sql, parametros)
        End Using
    End Sub

    ''' <summary>parametros bind the command's @names.</summary>
    Public Sub executaSqlNonQueryConexao(conexao As NpgsqlConnection, sql As String, ParamArray parametros() As NpgsqlParameter)
        Using cmd As New NpgsqlCommand(sql, conexao)
            cmd.Parameters.AddRange(parametros)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function ConnectionString(nome As String) As String
        Return ConfigurationManager.ConnectionStrings(nome).ConnectionString
    End Function
End Module
