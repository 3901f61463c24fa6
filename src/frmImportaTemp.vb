Imports Npgsql
Imports NpgsqlTypes
Imports System.Threading
Imports FirebirdSql.Data.FirebirdClient
Imports Aspose.Cells

Public Class frmImportaTemp
    Dim strSQL As String

    Dim conexaoGalrovio As New NpgsqlConnection
    Dim conexaoTeste As New NpgsqlConnection
    Dim conexaoMillenium As New FirebirdSql.Data.FirebirdClient.FbConnection

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim conexaoOriginal As New NpgsqlConnection
        conexaoOriginal.ConnectionString = "User ID=Galrovio;Password=<password>;Host=" & System.Configuration.ConfigurationManager.AppSettings("ImportaTempHost") & ";Port=5432;Database=sim-master"
        conexaoOriginal.Open()
        Dim conexaoBackup As New NpgsqlConnection
        conexaoBackup.ConnectionString = "User ID=Galrovio;Password=<password>;Host=" & System.Configuration.ConfigurationManager.AppSettings("ImportaTempHost") & ";Port=5432;Database=backup"
        conexaoBackup.Open()

        strSQL = "SELECT licensed_id, document, extension, attach FROM licensed_documents WHERE licensed_id IN (7)"
        ' Inserts go through conexaoOriginal rather than conexaoBackup, which stays busy with this
        ' reader until it is closed after the loop.
        Dim dr As IDataReader = getReader(conexaoBackup, strSQL)
        Do While dr.Read()
            Dim streamExcel As Byte()

            ' TryCast yields Nothing instead of throwing when attach is DBNull or holds something
            ' other than a byte array.
            streamExcel = TryCast(dr("attach"), Byte())

            Dim sql As New NpgsqlCommand("INSERT INTO  licensed_multi_documents (licensed_multi_id, document, attach, extension) VALUES (@licensed_id, @document, @anexo, @extension)", conexaoOriginal)
            ' The source licensed_id is written into licensed_multi_id of the target table, and
            ' the attach column is bound through the parameter named @anexo.
            sql.Parameters.AddWithValue("@licensed_id", dr("licensed_id"))
            sql.Parameters.AddWithValue("@document", dr("document"))
            sql.Parameters.AddWithValue("@anexo", streamExcel)
            sql.Parameters.AddWithValue("@extension", dr("extension"))
            sql.ExecuteNonQuery()

        Loop
        dr.Close()


        conexaoOriginal.Close()
        conexaoBackup.Close()

    End Sub

    ''' <summary>
    ''' Inserts one product_validation row for each grid row with a non-empty id, flagging the
    ''' product id from column 0 with an invalid ean message, using the conexaoTeste connection
    ''' opened at Load.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim param_sql As New Dictionary(Of String, String)
        Dim param_sql_params As New Dictionary(Of String, String)

        Dim nome_tabela As String = "product_validation"
        ' The counter is incremented before each insert, so the first saved row gets id 6565275
        ' and the next 6565276; skipped grid rows use up no id.
        Dim cont_idd As Integer = 6565274
        For i As Integer = 0 To dtgDados.RowCount - 1

            ' Appending "" turns a Nothing cell value into an empty string, so both blank and
            ' empty id cells are skipped.
            If dtgDados("id", i).Value & "" <> "" Then

                cont_idd = cont_idd + 1

                ' Both dictionaries are reused across rows, so they are emptied before each row's
                ' values are added.
                param_sql.Clear()
                param_sql_params.Clear()

                param_sql.Add("id", cont_idd)
                ' These values already carry their own SQL single quotes, unlike the bare numeric
                ' id placed in param_sql.
                param_sql_params.Add("fieldname", "'ean'")
                param_sql_params.Add("message", "'ean inválido'")
                param_sql_params.Add("product_id", dtgDados(0, i).Value)

                Dim teste As String = SalvarSql(conexaoTeste, param_sql, param_sql_params, nome_tabela, False)

            End If
        Next

    End Sub

    ''' <summary>
    ''' Opens both shared connections once for the life of the form; Timeout=1024 is the Npgsql
    ''' connection-open timeout in seconds, and FormClosing closes both.
    ''' </summary>
    Private Sub frmImportaTemp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        conexaoGalrovio.ConnectionString = "User ID=Galrovio;Password=<password>;Host=" & System.Configuration.ConfigurationManager.AppSettings("ImportaTempHost") & ";Port=5432;Database=sim-master;Timeout=1024"
        conexaoGalrovio.Open()
        conexaoTeste.ConnectionString = "User ID=postgres;Password=<password>;Host=" & System.Configuration.ConfigurationManager.AppSettings("ImportaTempHostTeste") & ";Port=5432;Database=sim-master;Timeout=1024"
        conexaoTeste.Open()
    End Sub

    Private Sub frmImportaTemp_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        conexaoGalrovio.Close()
        conexaoTeste.Close()
    End Sub
End Class
