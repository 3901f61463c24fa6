Imports FirebirdSql.Data.FirebirdClient
Imports Npgsql
''' <summary>
''' Windows form that moves one licensee's products from the PostgreSQL catalogue into the Firebird
''' Millennium database in two phases. Leaving the licensee box prepares everything and shows it in
''' grids, creating missing lookup records in Millennium along the way. Button1 then writes
''' products, barcodes, colors, sizes, prints and taxes from those grids. The grids carry the data
''' between the phases, so their column names and row order are what Button1_Click depends on.
''' </summary>
Public Class frmExportacaoMillenium

    ''' <summary>
    ''' Shared SQL buffer. Every method overwrites it, and the PostgreSQL reader calls take their
    ''' text from Me.strSQL, so each query must be built immediately before its reader is opened. A
    ''' call that runs in between, such as GarantirCadastroGradesTamanhos inside the Leave loop,
    ''' replaces whatever was here.
    ''' </summary>
    Private strSQL As String

    ''' <summary>
    ''' Single Firebird connection. It is opened in Load and closed in FormClosing, and every
    ''' Firebird reader and FbCommand in the form runs on it. Only one reader can be open on it at a
    ''' time, which is why each reader is closed before the next query or insert.
    ''' </summary>
    Private conexaoMillenium As New FbConnection

    ''' <summary>
    ''' Next free FORNEC_COR code. The Leave handler recomputes it, and Button1_Click consumes it
    ''' and adds one for each supplier-color row it tries to insert. Like the other counters here,
    ''' 990000000 is the floor, so generated codes sit above that value.
    ''' </summary>
    Private MAXCORFORNECEDOR As Integer = 990000000
    Private MAX_BLOQUEIO_PRODUTO As Integer = 990000000
    ''' <summary>
    ''' MAX_GRADE and MAX_COD_GRADE are used together when GarantirCadastroGradesTamanhos creates a
    ''' GRADES row, and each advances by one per new grade. These fields keep their values between
    ''' licensee selections within the same form instance.
    ''' </summary>
    Private MAX_GRADE As Integer = 990000000
    Private MAX_COD_GRADE As Integer = 990000000
    ''' <summary>
    ''' Supplies CTAMANHO for new TAMANHOS rows. Both the size step of the Leave loop and the
    ''' creation of new grades draw from it, so one sequence serves both paths.
    ''' </summary>
    Private MAX_TAMANHO As Integer = 990000000
    ''' <summary>
    ''' Both counters advance on every insert attempt, even when the NOT EXISTS guard inserts
    ''' nothing, so gaps in these sequences are normal.
    ''' </summary>
    Private MAX_FORNEC_GRADE As Integer = 990000000
    Private MAX_FORNEC_TAMANHO As Integer = 990000000

    ''' <summary>
    ''' Startup: fills the connection choices, opens the Millennium connection and lists the
    ''' licensees. An exception from opening the connection escapes the Load handler, and no
    ''' licensee list is built.
    ''' </summary>
    Private Sub frmImportacaoMillenium_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        cbxConexao.Items.Clear()
        cbxConexao.Items.Add("OFICIAL")
        cbxConexao.Items.Add("HOMOLOGACAO")
        cbxConexao.Text = "OFICIAL"

        ' Reads the connection string named MILLENIUM from the application configuration. A
        ' missing entry makes the indexer return Nothing, and ToString then fails.
        conexaoMillenium.ConnectionString = Configuration.ConfigurationManager.ConnectionStrings("MILLENIUM").ToString
        conexaoMillenium.Open()


        cbxLicenciado.Items.Clear()
        Using conexaoPostgres As NpgsqlConnection = ConexaoDB.GetConnection("")
            conexaoPostgres.Open()

            ' Licensees are sorted by name for the combo box. The id is kept in the item text
            ' because the combo holds plain strings.
            Me.strSQL = "SELECT  id, name " & vbCrLf
            Me.strSQL += "FROM licensed" & vbCrLf
            Me.strSQL += "ORDER BY name" & vbCrLf

            Dim dd As IDataReader = GalrovioMod.getReader(conexaoPostgres, Me.strSQL)

            While dd.Read
                ' Each item is stored as "id-name". Every later query recovers the id by splitting
                ' the text on "-" and taking the first piece, so a name containing hyphens still
                ' works as long as the id stays first.
                cbxLicenciado.Items.Add(dd.Item("id") & "-" & dd.Item("name"))
            End While
            dd.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Closes the shared Firebird connection opened in Load. Any pending preview in the grids is
    ''' discarded with the form.
    ''' </summary>
    Private Sub frmImportacaoMillenium_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.conexaoMillenium.Close()
    End Sub

    ''' <summary>
    ''' Returns the first nine characters of the code's decimal text and is used as cod_COR for new
    ''' colors. For a nine-digit generated code such as 990000001 the result is "990000001", which
    ''' is the whole number.
    ''' </summary>
    Private Function TransformaCodCorMillennium(codigo As Integer) As String

        Return codigo.ToString.Substring(0, 9)

    End Function

    ''' <summary>
    ''' Preparation phase. It reads the next free code for each Millennium table, resolves the
    ''' supplier, loads one grid row per product reference, and makes sure departments, collections,
    ''' categories, colors, sizes, types and grades exist. Those lookup inserts happen here, not in
    ''' Button1_Click. It then fills the auxiliary grids that Button1_Click writes row by row.
    ''' </summary>
    Private Sub cbxLicenciado_Leave(sender As Object, e As EventArgs) Handles cbxLicenciado.Leave
        Me.dtgProdutos.Rows.Clear()

        ' One command object is reused for every lookup insert in this method, with CommandText
        ' replaced before each ExecuteNonQuery.
        Dim ctrl As New FbCommand
        ctrl.Connection = Me.conexaoMillenium

        Dim rdb As IDataReader

        Using conexaoPostgres As NpgsqlConnection = ConexaoDB.GetConnection("")
            conexaoPostgres.Open()

            ' With no licensee selected, the handler stops after clearing the product rows. The
            ' auxiliary grids and code counters keep their previous state.
            If Not Me.cbxLicenciado.Text = "" Then

                Me.dtgProdutos.Rows.Clear()
                Me.dtgProdutos.Columns.Clear()
                Me.dtgProdutos.AllowUserToAddRows = False

                pgbBarra.Minimum = 0
                pgbBarra.Value = 0

                ' Each block below reads the highest key above 990000000 and adds one. If the
                ' highest DEPARTAMENTO is 990000007, the next new department gets 990000008. A
                ' result below the floor is raised to 990000000 first, so the first code ever
                ' generated is 990000001.
                Dim codDep As Integer = 990000000
                strSQL = "SELECT MAX(departamento) FROM DEPARTAMENTOS WHERE DEPARTAMENTO>990000000"
                Dim drr As IDataReader = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    codDep = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If codDep < 990000000 Then codDep = 990000000
                codDep = codDep + 1

                ' The collection counter starts at 800000000, but the clamp below lifts it to the
                ' floor before use, so new collections also start at 990000001.
                Dim codCol As Integer = 800000000
                strSQL = "SELECT MAX(colecao) FROM colecoes WHERE colecao>990000000"
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    codCol = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If codCol < 990000000 Then codCol = 990000000
                codCol = codCol + 1


                Dim codCat As Integer = 990000000
                strSQL = "SELECT MAX(categoria) FROM categoriasp WHERE categoria>990000000"
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    codCat = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If codCat < 990000000 Then codCat = 990000000
                codCat = codCat + 1

                ' The color block works differently from its neighbours. It keeps the floor unless
                ' the query returns a positive value, and then adds one. Either way the next color
                ' code is at least 990000001.
                Dim codCor As Integer = 990000000
                strSQL = "SELECT MAX(cor) FROM cores WHERE cor>" & codCor
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                If drr.Read Then
                    If Ultis.mCInt(drr.Item(0)) > 0 Then
                        codCor = Ultis.mCInt(drr.Item(0))
                    End If
                End If
                drr.Close()
                codCor = codCor + 1

                Dim codTip As Integer = 990000000
                strSQL = "SELECT MAX(tipo) FROM tipos WHERE tipo>990000000"
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    codTip = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If codTip < 990000000 Then codTip = 990000000
                codTip = codTip + 1

                Dim bPRODUTO As Boolean = False
                Dim codPRODUTO As Integer = 990000000
                ' Codes for PRODUTOS, CODIGO_BARRAS, COR_PROD and ESTAMPA_PROD are only handed out
                ' in memory during preview. The rows themselves are inserted by Button1_Click
                ' using the codes stored in the grids.
                strSQL = "SELECT MAX(PRODUTO) FROM PRODUTOS WHERE PRODUTO>990000000"
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    codPRODUTO = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If codPRODUTO < 990000000 Then codPRODUTO = 990000000
                codPRODUTO = codPRODUTO + 1

                Dim bBARRA As Boolean = False
                Dim codBARRA As Integer = 990000000
                strSQL = "SELECT MAX(CODIGO_BARRA) FROM CODIGO_BARRAS WHERE CODIGO_BARRA>990000000"
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    codBARRA = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If codBARRA < 990000000 Then codBARRA = 990000000
                codBARRA = codBARRA + 1

                Dim bCOR As Boolean = False
                Dim codCOR_PROD As Integer = 990000000
                strSQL = "SELECT MAX(COR_PROD) FROM COR_PROD WHERE COR_PROD>990000000"
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    codCOR_PROD = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If codCOR_PROD < 990000000 Then codCOR_PROD = 990000000
                codCOR_PROD = codCOR_PROD + 1


                Dim bESTAMPA As Boolean = False
                Dim codESTAMPA As Integer = 990000000
                strSQL = "SELECT MAX(ESTAMPA_PROD) FROM ESTAMPA_PROD WHERE ESTAMPA_PROD>990000000"
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    codESTAMPA = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If codESTAMPA < 990000000 Then codESTAMPA = 990000000
                codESTAMPA = codESTAMPA + 1

                Dim bIMPOSTOS As Boolean = False
                ' Kept in a field rather than a local because Button1_Click uses it later when it
                ' creates FORNEC_COR rows for the supplier.
                MAXCORFORNECEDOR = 990000000
                strSQL = "SELECT MAX(FORNEC_COR) FROM FORNEC_COR WHERE FORNEC_COR>990000000"
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    MAXCORFORNECEDOR = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If MAXCORFORNECEDOR < 990000000 Then MAXCORFORNECEDOR = 990000000
                MAXCORFORNECEDOR += 1


                ' The lower bound here is the field's current value. On a repeat visit, the search
                ' therefore starts from the last code handed out in this form instance, not from
                ' 990000000.
                strSQL = "SELECT MAX(BLOQUEIO_PRODUTO) FROM BLOQUEIOS_PRODUTOS WHERE BLOQUEIO_PRODUTO > " & Me.MAX_BLOQUEIO_PRODUTO
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    Me.MAX_BLOQUEIO_PRODUTO = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If Me.MAX_BLOQUEIO_PRODUTO < 990000000 Then Me.MAX_BLOQUEIO_PRODUTO = 990000000
                Me.MAX_BLOQUEIO_PRODUTO += 1

                strSQL = "SELECT MAX(GRADE) FROM GRADES WHERE GRADE > " & Me.MAX_GRADE
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    Me.MAX_GRADE = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If Me.MAX_GRADE < 990000000 Then Me.MAX_GRADE = 990000000
                Me.MAX_GRADE += 1

                ' COD_GRADE, FORNEC_GRADE and FORNEC_TAMANHO follow the color pattern: the field
                ' is replaced only by a positive maximum above its current value, then
                ' incremented.
                strSQL = "SELECT MAX(COD_GRADE) FROM GRADES WHERE COD_GRADE > " & Me.MAX_COD_GRADE
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                If drr.Read Then
                    If Ultis.mCInt(drr.Item(0)) > 0 Then
                        Me.MAX_COD_GRADE = Ultis.mCInt(drr.Item(0))
                    End If
                End If
                drr.Close()
                Me.MAX_COD_GRADE += 1

                strSQL = "SELECT MAX(FORNEC_GRADE) FROM FORNEC_GRADE WHERE FORNEC_GRADE > " & Me.MAX_FORNEC_GRADE
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                If drr.Read Then
                    If Ultis.mCInt(drr.Item(0)) > 0 Then
                        Me.MAX_FORNEC_GRADE = Ultis.mCInt(drr.Item(0))
                    End If
                End If
                drr.Close()
                Me.MAX_FORNEC_GRADE += 1

                strSQL = "SELECT MAX(FORNEC_TAMANHO) FROM FORNEC_TAMANHO WHERE FORNEC_TAMANHO > " & Me.MAX_FORNEC_TAMANHO
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                If drr.Read Then
                    If Ultis.mCInt(drr.Item(0)) > 0 Then
                        Me.MAX_FORNEC_TAMANHO = Ultis.mCInt(drr.Item(0))
                    End If
                End If
                drr.Close()
                Me.MAX_FORNEC_TAMANHO += 1

                ' CTAMANHO is the numeric key of TAMANHOS. The TAMANHO column used later holds the
                ' size text itself.
                strSQL = "SELECT MAX(CTAMANHO) FROM TAMANHOS WHERE CTAMANHO > " & Me.MAX_TAMANHO
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    Me.MAX_TAMANHO = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If Me.MAX_TAMANHO < 990000000 Then Me.MAX_TAMANHO = 990000000
                Me.MAX_TAMANHO += 1



                Dim bIMPOSTOS_PRODUTOS As Boolean = False
                Dim codIMPOSTOS_PRODUTOS As Integer = 990000000
                ' IMPOSTOS_PRODUTOS and TAM_PROD codes, like products, are only assigned to grid
                ' cells here and inserted later.
                strSQL = "SELECT MAX(IMPOSTO_PRODUTO) FROM IMPOSTOS_PRODUTOS WHERE IMPOSTO_PRODUTO>990000000"
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    codIMPOSTOS_PRODUTOS = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If codIMPOSTOS_PRODUTOS < 990000000 Then codIMPOSTOS_PRODUTOS = 990000000
                codIMPOSTOS_PRODUTOS = codIMPOSTOS_PRODUTOS + 1


                Dim bTAM_PROD As Boolean = False
                Dim codTAM_PROD As Integer = 990000000
                strSQL = "SELECT MAX(TAM_PROD) FROM TAM_PROD WHERE TAM_PROD>990000000"
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                While drr.Read
                    codTAM_PROD = Ultis.mCInt(drr.Item(0))
                End While
                drr.Close()
                If codTAM_PROD < 990000000 Then codTAM_PROD = 990000000
                codTAM_PROD = codTAM_PROD + 1


                Dim grupo As Integer
                Dim cnpjLicenciada As String

                grupo = 0
                cnpjLicenciada = ""
                ' Reads the Millennium group id stored on the licensee's group and the licensee's
                ' CNPJ. The LEFT JOIN keeps the licensee even without a group. If the licensee row
                ' is missing, grupo stays 0 and the CNPJ stays empty.
                strSQL = "SELECT gru.sim_millenium_id, lic.cnpj " & _
                    "FROM licensed lic " & _
                    "LEFT JOIN sim_grupo gru ON lic.sim_grupo=gru.id " & _
                    "WHERE lic.id = " & Split(Me.cbxLicenciado.Text, "-")(0)
                Dim rr As IDataReader = GalrovioMod.getReader(conexaoPostgres, Me.strSQL)
                If rr.Read Then
                    grupo = Ultis.mCInt(rr.Item(0))
                    cnpjLicenciada = rr.Item("cnpj") & ""
                End If
                rr.Close()

                ' Procura o FORNEC_Grade da licenciada, pois o grupo é diferente, 5 no SIM, 1 no millennium
                Dim codGrupo As Integer = 0
                ' Translates the group id into the Millennium cod_grupo. It stays 0 when no group
                ' matches, and that value is what the product query exposes as GRUPO.
                strSQL = "select cod_grupo from grupos  where grupo=" & grupo
                drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                If drr.Read Then
                    codGrupo = Ultis.mCInt(drr.Item("cod_grupo"))
                End If
                drr.Close()

                Dim FORNECEDOR As Integer = 0
                Dim conta As Integer = 1
                ' Looks up the supplier by CNPJ, comparing against the stored value with '/', '.'
                ' and '-' removed. After a miss, one leading zero is added and the lookup runs
                ' once more. For example, a 13-digit value becomes 14 digits. The loop stops after
                ' two attempts or on the first match.
                Do While FORNECEDOR = 0 And conta <= 2
                    strSQL = "SELECT fornecedor FROM fornecedores WHERE trim(replace(replace(replace(cnpj,'/',''),'.',''),'-',''))" & " = '" & Replace(cnpjLicenciada, "'", "''") & "'"
                    drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                    If drr.Read Then
                        FORNECEDOR = Ultis.mCInt(drr.Item("fornecedor"))
                    End If
                    drr.Close()
                    conta += 1
                    If FORNECEDOR = 0 Then
                        cnpjLicenciada = "0" & cnpjLicenciada
                    End If
                Loop

                ' Realiza a última checagem se o fornecedor é zero.
                If FORNECEDOR = 0 Then
                    ' Last resort when neither CNPJ form matched: the operator types the
                    ' Millennium supplier code. That single value becomes FORNECEDOR for every
                    ' product row.
                    FORNECEDOR = InputBox("Não foi possível localizar a licenciada pelo CNPJ. Informe o fornecedor millennium:")
                End If

                ' Column names are used as keys everywhere. Button1_Click reads cells by these
                ' names and binds its @ parameters from columns with the same names, so renaming a
                ' column breaks the insert.
                Me.dtgProdutos.Columns.Add("PRODUTO", "Produto")
                Me.dtgProdutos.Columns.Add("FATOR_CA", "Fator_Ca")
                Me.dtgProdutos.Columns.Add("UNIDADE_USO", "Unidade_Uso")
                Me.dtgProdutos.Columns.Add("FATOR_AU", "Fator_Au")
                Me.dtgProdutos.Columns.Add("DEPARTAMENTO", "Departamento")
                Me.dtgProdutos.Columns.Add("descDEPARTAMENTO", "Nome Dep")
                Me.dtgProdutos.Columns.Add("COLECAO", "Colecao")
                Me.dtgProdutos.Columns.Add("descCOLECAO", "Nome Colecao")
                Me.dtgProdutos.Columns.Add("ICMS", "ICMS")
                Me.dtgProdutos.Columns.Add("AL_ICMS", "Al_ICMS")
                Me.dtgProdutos.Columns.Add("AL_IPI", "Al_IPI")
                Me.dtgProdutos.Columns.Add("RED_ICMS", "Red_ICMS")
                Me.dtgProdutos.Columns.Add("RED_IPI", "Red_IPI")
                Me.dtgProdutos.Columns.Add("DESCRICAO1", "Descricao1")
                Me.dtgProdutos.Columns.Add("REFERENCIA", "Referencia")
                Me.dtgProdutos.Columns.Add("DESCRICAO2", "Descricao2")
                Me.dtgProdutos.Columns.Add("GRUPO", "Grupo")
                Me.dtgProdutos.Columns.Add("TIPO", "Tipo")
                Me.dtgProdutos.Columns.Add("descTIPO", "Nome Tipo")
                Me.dtgProdutos.Columns.Add("COD_PRODUTO", "Cod_Produto")
                Me.dtgProdutos.Columns.Add("GRADE", "Grade")
                Me.dtgProdutos.Columns.Add("DATA_CADASTRO", "Data_Cadastro_Mill")
                Me.dtgProdutos.Columns.Add("DATA_CADASTRO_SIM", "Data_Cadastro_SIM")
                Me.dtgProdutos.Columns.Add("IPI", "IPI")
                Me.dtgProdutos.Columns.Add("TIPO_PROD", "Tipo_Prod")
                Me.dtgProdutos.Columns.Add("UNIDADE_ARMAZEN", "Unidade_Armazen")
                Me.dtgProdutos.Columns.Add("UNIDADE_COMPRA", "Unidade_Compra")
                Me.dtgProdutos.Columns.Add("MARCA", "Marca")
                Me.dtgProdutos.Columns.Add("DIVISAO", "Divisao")
                Me.dtgProdutos.Columns.Add("CATEGORIA", "Categoria")
                Me.dtgProdutos.Columns.Add("descCATEGORIA", "Nome Cat")
                Me.dtgProdutos.Columns.Add("FORNECEDOR", "Fornecedor")
                Me.dtgProdutos.Columns.Add("descFORNECEDOR", "Nome Forn")
                Me.dtgProdutos.Columns.Add("COD_NCM", "Cod_NCM")
                Me.dtgProdutos.Columns.Add("TAMANHO", "TAMANHO")
                Me.dtgProdutos.Columns.Add("descTAMANHO", "Nome Tam")
                Me.dtgProdutos.Columns.Add("COR", "COR")
                Me.dtgProdutos.Columns.Add("descCOR", "Nome COR")
                Me.dtgProdutos.Columns.Add("EAN", "EAN")


                ' dtgEan gets one row per product variant whose EAN is not yet in CODIGO_BARRAS.
                ' Its CODIGO_BARRA is resolved after the main loop.
                Me.dtgEan.Rows.Clear()
                Me.dtgEan.Columns.Clear()
                Me.dtgEan.AllowUserToAddRows = False
                Me.dtgEan.ReadOnly = True
                Me.dtgEan.Columns.Add("PRODUTO", "PRODUTO")
                Me.dtgEan.Columns.Add("CODIGO_BARRA", "CODIGO_BARRA")
                Me.dtgEan.Columns.Add("ESTAMPA", "ESTAMPA")
                Me.dtgEan.Columns.Add("TAMANHO", "TAMANHO")
                Me.dtgEan.Columns.Add("COR", "COR")
                Me.dtgEan.Columns.Add("BARRA", "BARRA")

                ' dtgCor gets one row per new-EAN variant, not per distinct color. Duplicates of
                ' the same product and color are collapsed later by the existence check in
                ' Button1_Click.
                Me.dtgCor.Rows.Clear()
                Me.dtgCor.Columns.Clear()
                Me.dtgCor.AllowUserToAddRows = False
                Me.dtgCor.ReadOnly = True
                Me.dtgCor.Columns.Add("COR_PROD", "COR_PROD")
                Me.dtgCor.Columns.Add("ATIVO", "ATIVO")
                Me.dtgCor.Columns.Add("COR", "COR")
                Me.dtgCor.Columns.Add("PRODUTO", "PRODUTO")
                Me.dtgCor.Columns.Add("SENTIDO_UNICO", "SENTIDO_UNICO")

                ' dtgEstampa and dtgImpostos each get exactly one row for every product row that
                ' survives the main loop, added in the same order. Button1_Click depends on this
                ' when it uses one index across all three grids.
                Me.dtgEstampa.Rows.Clear()
                Me.dtgEstampa.Columns.Clear()
                Me.dtgEstampa.AllowUserToAddRows = False
                Me.dtgEstampa.ReadOnly = True
                Me.dtgEstampa.Columns.Add("ESTAMPA_PROD", "ESTAMPA_PROD")
                Me.dtgEstampa.Columns.Add("PRODUTO", "PRODUTO")
                Me.dtgEstampa.Columns.Add("ESTAMPA", "ESTAMPA")

                Me.dtgImpostos.Rows.Clear()
                Me.dtgImpostos.Columns.Clear()
                Me.dtgImpostos.AllowUserToAddRows = False
                Me.dtgImpostos.ReadOnly = True
                Me.dtgImpostos.Columns.Add("IMPOSTO_PRODUTO", "IMPOSTO_PRODUTO")
                Me.dtgImpostos.Columns.Add("PRODUTO", "PRODUTO")
                Me.dtgImpostos.Columns.Add("ICMS", "ICMS")
                Me.dtgImpostos.Columns.Add("IPI", "IPI")
                Me.dtgImpostos.Columns.Add("AL_ICMS", "AL_ICMS")
                Me.dtgImpostos.Columns.Add("AL_IPI", "AL_IPI")
                Me.dtgImpostos.Columns.Add("RED_ICMS", "RED_ICMS")
                Me.dtgImpostos.Columns.Add("RED_IPI", "RED_IPI")
                Me.dtgImpostos.Columns.Add("SUBST_ICMS", "SUBST_ICMS")
                Me.dtgImpostos.Columns.Add("IPI_INCIDE_ICMS", "IPI_INCIDE_ICMS")
                Me.dtgImpostos.Columns.Add("ESTADO", "ESTADO")


                ' dtgTamanho lists the distinct sizes of each product's new-EAN variants, ordered
                ' by the catalogue's size order.
                Me.dtgTamanho.Rows.Clear()
                Me.dtgTamanho.Columns.Clear()
                Me.dtgTamanho.AllowUserToAddRows = False
                Me.dtgTamanho.ReadOnly = True
                Me.dtgTamanho.Columns.Add("TAM_PROD", "TAM_PROD")
                Me.dtgTamanho.Columns.Add("PRODUTO", "PRODUTO")
                Me.dtgTamanho.Columns.Add("TAMANHO", "TAMANHO")
                Me.dtgTamanho.Columns.Add("DESC_TAMANHO", "DESC_TAMANHO")

                ' The write button appears only once the grids have columns. It may still be
                ' pressed while rows are empty.
                Button1.Visible = True

                Dim vINT_999 As Integer = 990000001

                ' The main catalogue query returns one row per product variant with every lookup's
                ' Millennium id and name. The names matter more than the ids, because the loop
                ' below re-resolves most lookups by description.
                strSQL = "SELECT uni.name As UNIDADE_USO,  " & vbCrLf
                strSQL += " 1 As FATOR_CA," & vbCrLf
                strSQL += " 1 As FATOR_AU," & vbCrLf
                strSQL += " dep.sim_millenium_id As DEPARTAMENTO," & vbCrLf
                strSQL += " dep.name As descDEPARTAMENTO," & vbCrLf
                strSQL += " col.sim_millenium_id As COLECAO," & vbCrLf
                strSQL += " col.name As descCOLECAO," & vbCrLf
                strSQL += " NULL As ICMS," & vbCrLf
                strSQL += " pro.icmsaliquot As AL_ICMS," & vbCrLf
                strSQL += " pro.ipialiquot As AL_IPI," & vbCrLf
                strSQL += " 0 As RED_ICMS," & vbCrLf
                strSQL += " 0 As RED_IPI," & vbCrLf
                strSQL += " pro.description As DESCRICAO1," & vbCrLf
                strSQL += " pro.reference AS REFERENCIA," & vbCrLf
                strSQL += " pro.galrovioCode AS COD_PRODUTO," & vbCrLf
                strSQL += " pro.description As DESCRICAO2," & vbCrLf
                strSQL += " " & codGrupo & " As GRUPO," & vbCrLf
                strSQL += " pro.registrationdate As DATA_CADASTRO," & vbCrLf
                strSQL += " pro.registrationdate As DATA_CADASTRO_SIM," & vbCrLf
                strSQL += " NULL As IPI," & vbCrLf
                strSQL += " 'AC' As TIPO_PROD," & vbCrLf
                strSQL += " uni.name As UNIDADE_ARMAZEN," & vbCrLf
                strSQL += " uni.name As UNIDADE_COMPRA," & vbCrLf
                strSQL += " bra.sim_millenium_id As MARCA," & vbCrLf
                strSQL += " bra.name As descMARCA," & vbCrLf
                strSQL += " NULL As DIVISAO," & vbCrLf
                strSQL += " cat.sim_millenium_id As CATEGORIA," & vbCrLf
                strSQL += " cat.name As descCATEGORIA," & vbCrLf
                strSQL += " lic.sim_millenium_id As FORNECEDOR," & vbCrLf
                strSQL += " lic.name As descFORNECEDOR," & vbCrLf
                strSQL += " typ.sim_millenium_id As TIPO," & vbCrLf
                strSQL += " typ.name As descTIPO," & vbCrLf
                strSQL += " pro.ncm As COD_NCM," & vbCrLf
                strSQL += " pro.ean," & vbCrLf
                strSQL += " cor.sim_millenium_id AS COR," & vbCrLf
                strSQL += " trim(coalesce(cor.description,'')) AS descCOR," & vbCrLf
                strSQL += " siz.sim_millenium_id as TAMANHO," & vbCrLf
                ' A grade preset for the reference in tam_grade_temp takes precedence. When this
                ' subquery finds one, GarantirCadastroGradesTamanhos returns early and keeps that
                ' grade unchanged.
                strSQL += " (SELECT grade FROM tam_grade_temp WHERE referencia=pro.reference limit 1) AS GRADE," & vbCrLf
                strSQL += " siz.name as descTAMANHO," & vbCrLf
                strSQL += " lic.sim_millenium_id as MILLENIUMID" & vbCrLf
                strSQL += "     FROM product pro LEFT JOIN measure_unit uni" & vbCrLf
                strSQL += "     ON pro.measureunit_id=uni.id" & vbCrLf
                strSQL += "     LEFT JOIN department dep" & vbCrLf
                strSQL += "     ON pro.department_id=dep.id" & vbCrLf
                strSQL += "     LEFT JOIN collection col" & vbCrLf
                strSQL += "     ON pro.collection_id=col.id" & vbCrLf
                strSQL += "     LEFT JOIN type typ" & vbCrLf
                strSQL += "     ON pro.type_id=typ.id" & vbCrLf
                strSQL += "     LEFT JOIN category cat" & vbCrLf
                strSQL += "     ON pro.category_id=cat.id" & vbCrLf
                strSQL += "     LEFT JOIN licensed lic" & vbCrLf
                strSQL += "     ON pro.licensed_id=lic.id" & vbCrLf
                strSQL += "     LEFT JOIN brand bra" & vbCrLf
                strSQL += "     ON pro.brand_id=bra.id" & vbCrLf
                strSQL += "     LEFT JOIN size siz" & vbCrLf
                strSQL += "     ON pro.size_id=siz.id" & vbCrLf
                strSQL += "     LEFT JOIN color cor" & vbCrLf
                strSQL += "     ON pro.color_id=cor.id" & vbCrLf
                strSQL += " WHERE licensed_id=" & Ultis.mCInt(Split(Me.cbxLicenciado.Text, "-")(0)) & vbCrLf
                ' Ordering by reference makes all variants of a reference adjacent, which the
                ' change-of-reference test below relies on. Ordering by size order decides which
                ' variant supplies the row's first-size and first-color values.
                strSQL += " ORDER BY pro.reference, siz.ordem" & vbCrLf


                rdb = GalrovioMod.getReader(conexaoPostgres, Me.strSQL)

                ' Only the first variant of each reference becomes a grid row. For references A,
                ' A, B, rows are created for the first A and for B. Per-variant data is gathered
                ' later by querying the reference again.
                Dim referenciaAnterior As String = ""
                While rdb.Read
                    If (rdb.Item("REFERENCIA") & "") <> referenciaAnterior Then
                        referenciaAnterior = rdb.Item("REFERENCIA") & ""

                        Me.dtgProdutos.Rows.Add()

                        ' PRODUTO starts blank and is filled with an existing or new Millennium
                        ' code in the resolution loop.
                        Me.dtgProdutos.Item("PRODUTO", Me.dtgProdutos.RowCount - 1).Value = ""
                        Me.dtgProdutos.Item("FATOR_CA", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("FATOR_CA") & ""
                        ' Units are cut to their first two characters, and the same is done for
                        ' storage and purchase units. A unit name shorter than two characters
                        ' raises an exception here.
                        Me.dtgProdutos.Item("UNIDADE_USO", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("UNIDADE_USO").ToString.Substring(0, 2)
                        Me.dtgProdutos.Item("FATOR_AU", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("FATOR_AU") & ""
                        Me.dtgProdutos.Item("descDEPARTAMENTO", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("descDEPARTAMENTO") & ""
                        Me.dtgProdutos.Item("descCOLECAO", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("descCOLECAO") & ""

                        ' The ICMS flag is derived from the rate: 18 gives "T" and 0 gives "I".
                        ' The IPI flag below follows the same rule.
                        If Ultis.mCDec(rdb.Item("AL_ICMS")) > 0 Then
                            Me.dtgProdutos.Item("ICMS", Me.dtgProdutos.RowCount - 1).Value = "T"
                        Else
                            Me.dtgProdutos.Item("ICMS", Me.dtgProdutos.RowCount - 1).Value = "I"
                        End If

                        If Ultis.mCDec(rdb.Item("AL_IPI")) > 0 Then
                            Me.dtgProdutos.Item("IPI", Me.dtgProdutos.RowCount - 1).Value = "T"
                        Else
                            Me.dtgProdutos.Item("IPI", Me.dtgProdutos.RowCount - 1).Value = "I"
                        End If

                        Me.dtgProdutos.Item("AL_IPI", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("AL_IPI") & ""
                        Me.dtgProdutos.Item("RED_ICMS", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("RED_ICMS") & ""
                        Me.dtgProdutos.Item("RED_IPI", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("RED_IPI") & ""
                        Me.dtgProdutos.Item("DESCRICAO1", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("DESCRICAO1")
                        Me.dtgProdutos.Item("REFERENCIA", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("REFERENCIA")
                        Me.dtgProdutos.Item("COD_PRODUTO", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("COD_PRODUTO")
                        Me.dtgProdutos.Item("DESCRICAO2", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("DESCRICAO2")
                        ' The grid's GRUPO receives grupo, the group id read from the licensee.
                        ' The query's GRUPO column, which holds cod_grupo, is not used.
                        Me.dtgProdutos.Item("GRUPO", Me.dtgProdutos.RowCount - 1).Value = grupo
                        Me.dtgProdutos.Item("AL_ICMS", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("AL_ICMS") & ""
                        Me.dtgProdutos.Item("descTIPO", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("descTIPO") & ""


                        ' May be empty when no preset grade exists. GarantirCadastroGradesTamanhos
                        ' fills it in the next loop.
                        Me.dtgProdutos.Item("GRADE", Me.dtgProdutos.RowCount - 1).Value = "" & rdb.Item("GRADE")
                        ' The Millennium registration date shown is the time of preview. The
                        ' catalogue's own date goes to the separate SIM column.
                        Me.dtgProdutos.Item("DATA_CADASTRO", Me.dtgProdutos.RowCount - 1).Value = Now()
                        Me.dtgProdutos.Item("DATA_CADASTRO_SIM", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("DATA_CADASTRO_SIM")
                        Me.dtgProdutos.Item("TIPO_PROD", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("TIPO_PROD") & ""
                        Me.dtgProdutos.Item("UNIDADE_ARMAZEN", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("UNIDADE_ARMAZEN").ToString.Substring(0, 2)
                        Me.dtgProdutos.Item("UNIDADE_COMPRA", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("UNIDADE_COMPRA").ToString.Substring(0, 2)
                        Me.dtgProdutos.Item("MARCA", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("MARCA") & ""
                        Me.dtgProdutos.Item("DIVISAO", Me.dtgProdutos.RowCount - 1).Value = "-2000000000"
                        Me.dtgProdutos.Item("descCATEGORIA", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("descCATEGORIA") & ""
                        ' Every row receives the single supplier resolved above, not the
                        ' licensee's stored Millennium id. Button1_Click relies on this when it
                        ' reads the supplier from the first row only.
                        Me.dtgProdutos.Item("FORNECEDOR", Me.dtgProdutos.RowCount - 1).Value = FORNECEDOR
                        Me.dtgProdutos.Item("descFORNECEDOR", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("descFORNECEDOR") & ""
                        Me.dtgProdutos.Item("COD_NCM", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("COD_NCM") & ""
                        Me.dtgProdutos.Item("descTAMANHO", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("descTAMANHO") & ""

                        Me.dtgProdutos.Item("descCOR", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("descCOR") & ""
                        Me.dtgProdutos.Item("EAN", Me.dtgProdutos.RowCount - 1).Value = rdb.Item("ean") & ""

                    End If

                End While
                rdb.Close()
                Dim dicGradeTam As New Dictionary(Of String, String)

                ' Ensures each reference has a Millennium grade matching its size set. The grade
                ' argument is passed ByRef, so the resolved or newly created grade code comes back
                ' through it.
                For ii As Integer = 0 To Me.dtgProdutos.RowCount - 1

                    Dim referencia As String = CType(Me.dtgProdutos.Item("REFERENCIA", ii).Value, String)
                    Dim grade As String = CType(Me.dtgProdutos.Item("GRADE", ii).Value, String)
                    ' The return value is the count of insert attempts, not a grade code.
                    Dim codGrade As Integer = Me.GarantirCadastroGradesTamanhos(referencia, FORNECEDOR, grade)

                    ' Builds a " , "-joined size list per grade in dicGradeTam. Only the first
                    ' reference seen for a grade sets its entry.
                    Dim ldesc As List(Of String) = Me.TamanhoDesc(referencia)
                    Dim desc As String = String.Join(" , ", ldesc.ToArray)
                    If Not dicGradeTam.ContainsKey(grade) Then
                        dicGradeTam.Add(grade, desc)
                    End If
                    ' Writes back the grade resolved or created above. The size step below may
                    ' insert TAMANHOS rows under this grade.
                    Me.dtgProdutos.Item("GRADE", ii).Value = grade
                Next

                ' Rows cannot be removed while the index loop runs, because indices would shift.
                ' They are collected here and removed after the loop.
                Dim thelist As New List(Of DataGridViewRow)     ' lista para exclusão dos produtos que não foram achados ean 

                For ii As Integer = 0 To Me.dtgProdutos.RowCount - 1
                    ' Closes and reopens the Firebird connection at rows 0, 100, 200 and so on.
                    ' Every reader is closed before this point, so nothing is left open across the
                    ' reconnect.
                    If ii Mod 100 = 0 Then
                        Me.conexaoMillenium.Close()
                        Me.conexaoMillenium.Open()
                    End If

                    ' Trata o Departamento
                    strSQL = "SELECT DEPARTAMENTO FROM DEPARTAMENTOS WHERE UPPER(TRIM(descricao))=" & GalrovioMod.cSQLString(UCase(Trim(Me.dtgProdutos.Item("descDEPARTAMENTO", ii).Value & "")))
                    Me.dtgProdutos.Item("DEPARTAMENTO", ii).Value = ""
                    drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                    While drr.Read
                        Me.dtgProdutos.Item("DEPARTAMENTO", ii).Value = drr.Item("departamento") & ""
                    End While
                    drr.Close()
                    ' A tomato-coloured cell marks a department created during this preview, not
                    ' an error.
                    If (Me.dtgProdutos.Item("DEPARTAMENTO", ii).Value & "") = "" Then
                        Me.dtgProdutos.Item("DEPARTAMENTO", ii).Style().BackColor = Color.Tomato

                        ' cod_departamento is the code's first digit plus its seventh and eighth
                        ' digits. For 990000012 that is "9" + "01" = "901". Collections use the
                        ' same rule.
                        strSQL = "INSERT INTO DEPARTAMENTOS (DEPARTAMENTO, cod_departamento, descricao) VALUES " & _
                                    "(" & codDep & "," & _
                                    GalrovioMod.cSQLString(codDep.ToString.Substring(0, 1) & codDep.ToString.Substring(6, 2)) & ", " & _
                                    GalrovioMod.cSQLString(CType(Me.dtgProdutos.Item("descDEPARTAMENTO", ii).Value, String)) & ")"
                        ctrl.CommandText = strSQL
                        ctrl.ExecuteNonQuery()
                        Me.dtgProdutos.Item("DEPARTAMENTO", ii).Value = codDep
                        codDep += 1
                    End If

                    ' Trata a colecao
                    strSQL = "SELECT COLECAO FROM COLECOES WHERE UPPER(TRIM(descricao))=" & GalrovioMod.cSQLString(UCase(Trim(Me.dtgProdutos.Item("descCOLECAO", ii).Value & "")))
                    Me.dtgProdutos.Item("COLECAO", ii).Value = ""
                    drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                    While drr.Read
                        Me.dtgProdutos.Item("COLECAO", ii).Value = drr.Item("COLECAO") & ""
                    End While
                    drr.Close()
                    If (Me.dtgProdutos.Item("COLECAO", ii).Value & "") = "" Then
                        Me.dtgProdutos.Item("COLECAO", ii).Style().BackColor = Color.Tomato
                        strSQL = "INSERT INTO COLECOES (COLECAO, cod_COLECAO, descricao) VALUES " & _
                                    "(" & codCol & "," & _
                                    GalrovioMod.cSQLString(codCol.ToString.Substring(0, 1) & codCol.ToString.Substring(6, 2)) & ", " & _
                                    GalrovioMod.cSQLString(CType(Me.dtgProdutos.Item("descCOLECAO", ii).Value, String)) & ")"
                        ctrl.CommandText = strSQL
                        ctrl.ExecuteNonQuery()
                        Me.dtgProdutos.Item("COLECAO", ii).Value = codCol
                        codCol += 1
                    End If

                    ' Trata a categoria
                    strSQL = "SELECT CATEGORIA FROM CATEGORIASP WHERE UPPER(TRIM(descricao))=" & GalrovioMod.cSQLString(UCase(Trim(Me.dtgProdutos.Item("descCATEGORIA", ii).Value & "")))
                    Me.dtgProdutos.Item("CATEGORIA", ii).Value = ""
                    drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                    While drr.Read
                        Me.dtgProdutos.Item("CATEGORIA", ii).Value = drr.Item("CATEGORIA") & ""
                    End While
                    drr.Close()
                    If (Me.dtgProdutos.Item("CATEGORIA", ii).Value & "") = "" Then
                        Me.dtgProdutos.Item("CATEGORIA", ii).Style().BackColor = Color.Tomato
                        ' The category short code is the first digit plus digits five to eight.
                        ' For 990000123 that is "9" + "0012" = "90012". Types use the same rule.
                        strSQL = "INSERT INTO CATEGORIASP (CATEGORIA, cod_CATEGORIA, descricao) VALUES " & _
                                "(" & codCat & "," & _
                                 GalrovioMod.cSQLString(codCat.ToString.Substring(0, 1) & codCat.ToString.Substring(4, 4)) & ", " & _
                                 GalrovioMod.cSQLString(CType(Me.dtgProdutos.Item("descCATEGORIA", ii).Value, String)) & ")"
                        ctrl.CommandText = strSQL
                        ctrl.ExecuteNonQuery()
                        Me.dtgProdutos.Item("CATEGORIA", ii).Value = codCat
                        codCat += 1
                    End If

                    ' Trata a cor
                    strSQL = "SELECT COR FROM CORES WHERE UPPER(TRIM(descricao))=" & GalrovioMod.cSQLString(UCase(Trim(Me.dtgProdutos.Item("descCOR", ii).Value & "")))
                    Me.dtgProdutos.Item("COR", ii).Value = ""
                    drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                    While drr.Read
                        Me.dtgProdutos.Item("COR", ii).Value = drr.Item("COR") & ""
                    End While
                    drr.Close()
                    If (Me.dtgProdutos.Item("COR", ii).Value & "") = "" Then
                        ' New colors get cod_COR from TransformaCodCorMillennium and are not
                        ' highlighted. The counter continues to be shared with the color inserts
                        ' in the EAN and Cor_Prod steps.
                        strSQL = "INSERT INTO CORES (COR, cod_COR, descricao) VALUES " & _
                                "(" & codCor & "," & _
                                 GalrovioMod.cSQLString(TransformaCodCorMillennium(codCor)) & ", " & _
                                 GalrovioMod.cSQLString(CType(Me.dtgProdutos.Item("descCOR", ii).Value, String)) & ")"
                        ctrl.CommandText = strSQL
                        ctrl.ExecuteNonQuery()
                        Me.dtgProdutos.Item("COR", ii).Value = codCor
                        codCor += 1
                    End If

                    ' Trata o tamanho
                    strSQL = "SELECT TAMANHO FROM TAMANHOS WHERE UPPER(TRIM(tamanho))=" & GalrovioMod.cSQLString(UCase(Trim(Me.dtgProdutos.Item("descTAMANHO", ii).Value & "")))
                    Me.dtgProdutos.Item("TAMANHO", ii).Value = ""
                    drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                    While drr.Read
                        Me.dtgProdutos.Item("TAMANHO", ii).Value = drr.Item("TAMANHO") & ""
                    End While
                    drr.Close()
                    If (Me.dtgProdutos.Item("TAMANHO", ii).Value & "") = "" Then
                        Me.dtgProdutos.Item("TAMANHO", ii).Style().BackColor = Color.Tomato
                        strSQL = "INSERT INTO TAMANHOS (CTAMANHO, TAMANHO, DESC_TAMANHO, GRADE) VALUES " & _
                                    "(" & Me.MAX_TAMANHO & "," & _
                                    GalrovioMod.cSQLString(Me.dtgProdutos.Item("descTAMANHO", ii).Value) & ", " & _
                                    GalrovioMod.cSQLString(Me.dtgProdutos.Item("descTAMANHO", ii).Value) & ", " & _
                                    Me.dtgProdutos.Item("GRADE", ii).Value & ")"
                        ctrl.CommandText = strSQL
                        ctrl.ExecuteNonQuery()
                        Me.dtgProdutos.Item("TAMANHO", ii).Value = Me.dtgProdutos.Item("descTAMANHO", ii).Value
                        Me.MAX_TAMANHO += 1
                    End If

                    ' Trata o tipo
                    strSQL = "SELECT TIPO FROM TIPOS WHERE UPPER(TRIM(descricao))=" & GalrovioMod.cSQLString(UCase(Trim(Me.dtgProdutos.Item("descTIPO", ii).Value & "")))
                    Me.dtgProdutos.Item("TIPO", ii).Value = ""
                    drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                    While drr.Read
                        Me.dtgProdutos.Item("TIPO", ii).Value = drr.Item("TIPO") & ""
                    End While
                    drr.Close()
                    If (Me.dtgProdutos.Item("TIPO", ii).Value & "") = "" Then
                        Me.dtgProdutos.Item("TIPO", ii).Style().BackColor = Color.Tomato
                        strSQL = "INSERT INTO TIPOS (TIPO, cod_TIPO, descricao) VALUES " & _
                                    "(" & codTip & "," & _
                                    GalrovioMod.cSQLString(codTip.ToString.Substring(0, 1) & codTip.ToString.Substring(4, 4)) & ", " & _
                                    GalrovioMod.cSQLString(CType(Me.dtgProdutos.Item("descTIPO", ii).Value, String)) & ")"
                        ctrl.CommandText = strSQL
                        ctrl.ExecuteNonQuery()
                        Me.dtgProdutos.Item("TIPO", ii).Value = codTip
                        codTip += 1
                    End If

                    ' Trata o produto
                    strSQL = "SELECT PRODUTO FROM PRODUTOS WHERE REFERENCIA=" & GalrovioMod.cSQLString(Me.dtgProdutos.Item("REFERENCIA", ii).Value & "  ")
                    Me.dtgProdutos.Item("PRODUTO", ii).Value = ""
                    drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                    bPRODUTO = False
                    While drr.Read
                        Me.dtgProdutos.Item("PRODUTO", ii).Value = drr.Item("produto") & ""
                        bPRODUTO = True
                    End While
                    drr.Close()
                    If (Me.dtgProdutos.Item("PRODUTO", ii).Value & "") = "" Then
                        Me.dtgProdutos.Item("PRODUTO", ii).Value = codPRODUTO
                        codPRODUTO += 1
                    End If

                    ' listaEAN collects the new EANs of this reference as a quoted,
                    ' comma-separated list for the size query below.
                    Dim listaEAN As String = ""
                    Dim alguemAchado As Boolean = False
                    ' The Tag becomes True as soon as one variant has an EAN missing from
                    ' CODIGO_BARRAS. Rows whose Tag stays False are removed at the end.
                    Me.dtgProdutos.Item("PRODUTO", ii).Tag = False
                    strSQL = "SELECT pro.galroviocode, pro.reference, pro.ean, color_id, tam.name, trim(coalesce(cor.description,'')) as description FROM product pro LEFT JOIN size tam ON pro.size_id=tam.id LEFT JOIN color cor ON cor.id=pro.color_id WHERE licensed_id=" & Ultis.mCInt(Split(Me.cbxLicenciado.Text, "-")(0)) & " AND reference='" & Replace(CType(Me.dtgProdutos.Item("REFERENCIA", ii).Value, String), "'", "''") & "'"
                    Dim rsProdutos As IDataReader = GalrovioMod.getReader(conexaoPostgres, Me.strSQL)
                    While rsProdutos.Read
                        ' alguemAchado is reset for each variant. It stays True only when the
                        ' variant's EAN has no CODIGO_BARRAS row, so True means "new EAN" despite
                        ' the name.
                        alguemAchado = True
                        Dim mEAN = rsProdutos.Item("ean")
                        ' verifica a lista de eans, e aproveita para testar a passagem por cada ean
                        strSQL = "SELECT COUNT(BARRA) FROM CODIGO_BARRAS WHERE BARRA=" & GalrovioMod.cSQLString(rsProdutos.Item("ean"))
                        Dim rsCodBarras As IDataReader = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                        While rsCodBarras.Read
                            If CType(rsCodBarras.Item(0), Integer) > 0 Then
                                alguemAchado = False
                            End If
                        End While
                        rsCodBarras.Close()

                        strSQL = "SELECT COUNT(REFERENCIA) FROM PRODUTOS WHERE REFERENCIA=" & GalrovioMod.cSQLString(rsProdutos.Item("reference"))
                        Dim rsReferencia As IDataReader = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                        While rsReferencia.Read
                            If CType(rsReferencia.Item(0), Integer) > 0 Then
                            End If
                        End While
                        rsReferencia.Close()


                        rsCodBarras.Close()

                        ' Aqui cria ou completa uma lista de EANs
                        ' Também verifica se a cor do produto está no millennium
                        If alguemAchado = True Then
                            Me.dtgProdutos.Item("PRODUTO", ii).Tag = True

                            ' Insere dados nas tabelas auxiliares:
                            Me.dtgEan.Rows.Add()
                            Me.dtgEan.Item("CODIGO_BARRA", Me.dtgEan.RowCount - 1).Value = ""
                            Me.dtgEan.Item("PRODUTO", Me.dtgEan.RowCount - 1).Value = Me.dtgProdutos.Item("PRODUTO", ii).Value
                            ' Print is fixed at "0000" for barcodes. The dtgEstampa row uses the
                            ' same value, so both refer to one default print per product.
                            Me.dtgEan.Item("ESTAMPA", Me.dtgEan.RowCount - 1).Value = "0000"
                            Me.dtgEan.Item("TAMANHO", Me.dtgEan.RowCount - 1).Value = "" & rsProdutos.Item("name")
                            Me.dtgEan.Item("BARRA", Me.dtgEan.RowCount - 1).Value = "" & rsProdutos.Item("ean")

                            ' The color is matched on the upper-cased catalogue description. A new
                            ' color is inserted with the trimmed, upper-cased description, so the
                            ' next lookup finds it.
                            strSQL = "SELECT COR FROM CORES WHERE  UPPER(TRIM(descricao))=" & GalrovioMod.cSQLString(UCase(rsProdutos.Item("description")))
                            Dim drCor As IDataReader = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                            While drCor.Read
                                Me.dtgEan.Item("COR", Me.dtgEan.RowCount - 1).Value = drCor.Item("COR")
                            End While
                            drCor.Close()
                            If (Me.dtgEan.Item("COR", Me.dtgEan.RowCount - 1).Value & "") = "" Then
                                strSQL = "INSERT INTO CORES (COR, cod_COR, descricao) VALUES " & _
                                            "(" & codCor & "," & _
                                             GalrovioMod.cSQLString(TransformaCodCorMillennium(codCor)) & ", " & _
                                             GalrovioMod.cSQLString(Trim(UCase(rsProdutos.Item("description")))) & ")"
                                ctrl.CommandText = strSQL
                                ctrl.ExecuteNonQuery()
                                Me.dtgEan.Item("COR", Me.dtgEan.RowCount - 1).Value = codCor
                                codCor += 1
                            End If

                            If listaEAN <> "" Then
                                listaEAN &= ","
                            End If

                            listaEAN = listaEAN & "'" & rsProdutos.Item("ean") & "'"

                        End If

                    End While
                    rsProdutos.Close()

                    ' When the reference has new EANs, its distinct sizes among those variants go
                    ' to dtgTamanho in size order. References without new EANs add no size rows.
                    If listaEAN <> "" Then

                        strSQL = "SELECT tam.name, tam.ordem " & _
                        "FROM product pro LEFT JOIN size tam ON pro.size_id=tam.id " & _
                        "WHERE licensed_id=" & Ultis.mCInt(Split(Me.cbxLicenciado.Text, "-")(0)) & _
                        " AND reference='" & Replace(CType(Me.dtgProdutos.Item("REFERENCIA", ii).Value, String), "'", "''") & "' " & _
                        "AND ean in ( " & listaEAN & " )" & _
                        "GROUP BY tam.name, tam.ordem order by tam.ordem"
                        Dim rsTamanhos As IDataReader = GalrovioMod.getReader(conexaoPostgres, Me.strSQL)
                        While rsTamanhos.Read
                            Me.dtgTamanho.Rows.Add()
                            Me.dtgTamanho.Item("TAM_PROD", Me.dtgTamanho.RowCount - 1).Value = ""
                            Me.dtgTamanho.Item("PRODUTO", Me.dtgTamanho.RowCount - 1).Value = Me.dtgProdutos.Item("PRODUTO", ii).Value
                            Me.dtgTamanho.Item("TAMANHO", Me.dtgTamanho.RowCount - 1).Value = "" & rsTamanhos.Item("name")
                            Me.dtgTamanho.Item("DESC_TAMANHO", Me.dtgTamanho.RowCount - 1).Value = "" & rsTamanhos.Item("name")
                        End While
                        rsTamanhos.Close()
                    End If


                    ' Verifica a lista de Cor X Tamanho Na tabela Cor_Prod
                    strSQL = "SELECT pro.reference, pro.galroviocode, color_id, trim(coalesce(cor.description,'')) as description, pro.ean FROM product pro LEFT JOIN color cor ON cor.id=pro.color_id WHERE licensed_id=" & Ultis.mCInt(Split(Me.cbxLicenciado.Text, "-")(0)) & " AND reference='" & Replace(CType(Me.dtgProdutos.Item("REFERENCIA", ii).Value, String), "'", "''") & "' GROUP BY pro.reference, pro.galroviocode, color_id, trim(coalesce(cor.description,'')), pro.ean"

                    Dim rsCorProd As IDataReader = GalrovioMod.getReader(conexaoPostgres, Me.strSQL)
                    While rsCorProd.Read
                        alguemAchado = True
                        ' verifica a lista de eans, e aproveita para testar a passagem por cada ean
                        strSQL = "SELECT COUNT(BARRA) FROM CODIGO_BARRAS WHERE BARRA=" & GalrovioMod.cSQLString(rsCorProd.Item("ean"))
                        Dim rsCodBarras As IDataReader = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                        While rsCodBarras.Read
                            If CType(rsCodBarras.Item(0), Integer) > 0 Then
                                alguemAchado = False
                            End If
                        End While
                        rsCodBarras.Close()

                        If alguemAchado = True Then
                            Me.dtgCor.Rows.Add()
                            Me.dtgCor.Item("COR_PROD", Me.dtgCor.RowCount - 1).Value = ""
                            ' New product-color links are active ("A") and carry SENTIDO_UNICO
                            ' "F". Their COR_PROD code is resolved after the main loop.
                            Me.dtgCor.Item("ATIVO", Me.dtgCor.RowCount - 1).Value = "A"
                            Me.dtgCor.Item("PRODUTO", Me.dtgCor.RowCount - 1).Value = Me.dtgProdutos.Item("PRODUTO", ii).Value
                            Me.dtgCor.Item("SENTIDO_UNICO", Me.dtgCor.RowCount - 1).Value = "F"

                            'Se não existe gera uma nova cor.
                            'Procura a cor convencional
                            strSQL = "SELECT UPPER(COR) As COR FROM CORES WHERE UPPER(TRIM(descricao))=" & GalrovioMod.cSQLString(UCase(rsCorProd.Item("description")))
                            Dim rsCores As IDataReader = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                            While rsCores.Read
                                Me.dtgCor.Item("COR", Me.dtgCor.RowCount - 1).Value = rsCores.Item("COR")
                            End While
                            rsCores.Close()

                            If (Me.dtgCor.Item("COR", Me.dtgCor.RowCount - 1).Value & "") = "" Then
                                strSQL = "INSERT INTO CORES (COR, cod_COR, descricao) VALUES " & _
                                            "(" & codCor & "," & _
                                             GalrovioMod.cSQLString(TransformaCodCorMillennium(codCor)) & ", " & _
                                             GalrovioMod.cSQLString(Trim(UCase(rsCorProd.Item("description")))) & ")"
                                ctrl.CommandText = strSQL
                                ctrl.ExecuteNonQuery()
                                Me.dtgCor.Item("COR", Me.dtgCor.RowCount - 1).Value = codCor
                                codCor += 1
                            End If
                        End If

                    End While
                    rsCorProd.Close()


                    ' Cria estampas, impostos e tamanhos apenas se existe EAN no millennium
                    If Me.dtgProdutos.Item("PRODUTO", ii).Tag = True Then
                        Me.dtgEstampa.Rows.Add()
                        Me.dtgEstampa.Item("ESTAMPA_PROD", Me.dtgEstampa.RowCount - 1).Value = ""
                        Me.dtgEstampa.Item("PRODUTO", Me.dtgEstampa.RowCount - 1).Value = Me.dtgProdutos.Item("PRODUTO", ii).Value
                        Me.dtgEstampa.Item("ESTAMPA", Me.dtgEstampa.RowCount - 1).Value = "0000"

                        ' TRATA TABELA  ESTAMPA_PROD
                        strSQL = "SELECT ESTAMPA_PROD FROM ESTAMPA_PROD WHERE ESTAMPA=" & Ultis.mCInt(Me.dtgEstampa.Item("ESTAMPA", Me.dtgEstampa.RowCount - 1).Value) & " AND PRODUTO=" & Ultis.mCInt(Me.dtgProdutos.Item("PRODUTO", ii).Value)
                        drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                        bESTAMPA = False
                        While drr.Read
                            Me.dtgEstampa.Item("ESTAMPA_PROD", Me.dtgEstampa.RowCount - 1).Value = drr.Item("ESTAMPA_PROD") & ""
                            bESTAMPA = True
                        End While
                        drr.Close()
                        If (Me.dtgEstampa.Item("ESTAMPA_PROD", Me.dtgEstampa.RowCount - 1).Value & "") = "" Then
                            Me.dtgEstampa.Item("ESTAMPA_PROD", Me.dtgEstampa.RowCount - 1).Value = codESTAMPA
                            codESTAMPA += 1
                        End If

                        ' TRATA TABELA  IMPOSTOS_PRODUTOS
                        Me.dtgImpostos.Rows.Add()
                        Me.dtgImpostos.Item("IMPOSTO_PRODUTO", Me.dtgImpostos.RowCount - 1).Value = ""
                        Me.dtgImpostos.Item("PRODUTO", Me.dtgImpostos.RowCount - 1).Value = Me.dtgProdutos.Item("PRODUTO", ii).Value
                        Me.dtgImpostos.Item("ICMS", Me.dtgImpostos.RowCount - 1).Value = Me.dtgProdutos.Item("ICMS", ii).Value
                        Me.dtgImpostos.Item("IPI", Me.dtgImpostos.RowCount - 1).Value = Me.dtgProdutos.Item("IPI", ii).Value
                        Me.dtgImpostos.Item("AL_ICMS", Me.dtgImpostos.RowCount - 1).Value = Me.dtgProdutos.Item("AL_ICMS", ii).Value
                        Me.dtgImpostos.Item("AL_IPI", Me.dtgImpostos.RowCount - 1).Value = Me.dtgProdutos.Item("AL_IPI", ii).Value
                        Me.dtgImpostos.Item("RED_ICMS", Me.dtgImpostos.RowCount - 1).Value = Me.dtgProdutos.Item("RED_ICMS", ii).Value
                        Me.dtgImpostos.Item("RED_IPI", Me.dtgImpostos.RowCount - 1).Value = Me.dtgProdutos.Item("RED_IPI", ii).Value
                        Me.dtgImpostos.Item("SUBST_ICMS", Me.dtgImpostos.RowCount - 1).Value = "0"
                        Me.dtgImpostos.Item("IPI_INCIDE_ICMS", Me.dtgImpostos.RowCount - 1).Value = ""
                        Me.dtgImpostos.Item("ESTADO", Me.dtgImpostos.RowCount - 1).Value = "*"

                        ' An existing tax row for the product keeps its code. If there are
                        ' several, the last one read wins.
                        strSQL = "SELECT IMPOSTO_PRODUTO FROM IMPOSTOS_PRODUTOS WHERE PRODUTO=" & Me.dtgProdutos.Item("PRODUTO", ii).Value
                        drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                        bIMPOSTOS_PRODUTOS = False
                        While drr.Read
                            Me.dtgImpostos.Item("IMPOSTO_PRODUTO", Me.dtgImpostos.RowCount - 1).Value = drr.Item("IMPOSTO_PRODUTO") & ""
                            bIMPOSTOS_PRODUTOS = True
                        End While
                        drr.Close()
                        If (Me.dtgImpostos.Item("IMPOSTO_PRODUTO", Me.dtgImpostos.RowCount - 1).Value & "") = "" Then
                            Me.dtgImpostos.Item("IMPOSTO_PRODUTO", Me.dtgImpostos.RowCount - 1).Value = codIMPOSTOS_PRODUTOS
                            codIMPOSTOS_PRODUTOS += 1
                        End If

                    Else ' coloca o produto na lista para ser excluido
                        thelist.Add(Me.dtgProdutos.Rows(ii))
                    End If

                Next

                ' Remove os produtos que não tem EAN para existirem no Millennium
                For Each row As DataGridViewRow In thelist
                    Me.dtgProdutos.Rows.Remove(row)
                Next


                ' Barcode codes are resolved only now, after all barcode rows exist. A barcode
                ' found by trimmed value keeps its code; otherwise the next code above 990000000
                ' is used.
                For ii As Integer = 0 To Me.dtgEan.RowCount - 1
                    strSQL = "SELECT CODIGO_BARRA FROM CODIGO_BARRAS WHERE Trim(BARRA)=" & GalrovioMod.cSQLString(Trim(Me.dtgEan.Item("BARRA", ii).Value & ""))

                    drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                    bBARRA = False
                    While drr.Read
                        Me.dtgEan.Item("CODIGO_BARRA", ii).Value = drr.Item("CODIGO_BARRA") & ""
                        bBARRA = True
                    End While
                    drr.Close()
                    If (Me.dtgEan.Item("CODIGO_BARRA", ii).Value & "") = "" Then
                        Me.dtgEan.Item("CODIGO_BARRA", ii).Value = codBARRA
                        codBARRA += 1
                    End If
                Next

                ' An existing product-color link keeps its code. Two grid rows with the same
                ' absent product and color get two different new codes, and Button1_Click inserts
                ' only the first because it checks existence before each insert.
                For ii As Integer = 0 To Me.dtgCor.RowCount - 1
                    strSQL = "SELECT COR_PROD FROM COR_PROD WHERE PRODUTO=" & Me.dtgCor.Item("PRODUTO", ii).Value & " AND COR=" & Ultis.mCInt(Me.dtgCor.Item("COR", ii).Value)
                    drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                    While drr.Read
                        Me.dtgCor.Item("COR_PROD", ii).Value = drr.Item("COR_PROD") & ""
                    End While
                    drr.Close()
                    If (Me.dtgCor.Item("COR_PROD", ii).Value & "") = "" Then
                        Me.dtgCor.Item("COR_PROD", ii).Value = codCOR_PROD
                        codCOR_PROD += 1
                    End If
                Next


                ' A size link is looked up by product code and size text. Existing links keep
                ' their code; otherwise the next TAM_PROD code is assigned.
                For ii As Integer = 0 To Me.dtgTamanho.RowCount - 1
                    strSQL = "SELECT TAM_PROD FROM TAM_PROD WHERE PRODUTO=" & Me.dtgTamanho.Item("PRODUTO", ii).Value & " AND TAMANHO=" & GalrovioMod.cSQLString(Me.dtgTamanho.Item("TAMANHO", ii).Value)
                    drr = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                    While drr.Read
                        Me.dtgTamanho.Item("TAM_PROD", ii).Value = drr.Item("TAM_PROD") & ""
                    End While
                    drr.Close()
                    If (Me.dtgTamanho.Item("TAM_PROD", ii).Value & "") = "" Then
                        Me.dtgTamanho.Item("TAM_PROD", ii).Value = codTAM_PROD
                        codTAM_PROD += 1
                    End If
                Next

            End If
        End Using
    End Sub


    ''' <summary>
    ''' Finds or creates the Millennium grade for a reference's size set and makes sure the supplier
    ''' has it. A non-empty grade returns 0 at once, so no supplier link is added in that case.
    ''' Otherwise an existing grade above 990000000 with exactly the same sizes is reused, or a new
    ''' grade with its sizes is created. The result is the number of GRADES and TAMANHOS insert
    ''' attempts.
    ''' </summary>
    Private Function GarantirCadastroGradesTamanhos(referenciaProduto As String, codigoFornecedor As Integer, ByRef grade As String) As Integer
        Dim qtdInseridos As Integer = 0
        Dim ctrl As New FbCommand
        ctrl.Connection = Me.conexaoMillenium

        Dim rd As IDataReader
        Using conexaoPostgres As NpgsqlConnection = ConexaoDB.GetConnection("")
            conexaoPostgres.Open()

            ' Distinct size names of the licensee's reference, in catalogue size order. This is
            ' the same query TamanhoDesc uses.
            strSQL = " SELECT siz.name, siz.ordem " & _
                    " FROM product pro " & _
                    " LEFT JOIN size siz ON pro.size_id=siz.id " & _
                    " WHERE pro.licensed_id=" & Split(Me.cbxLicenciado.Text, "-")(0) & _
                    "  AND pro.reference='" & Replace(referenciaProduto, "'", "''") & "' " & _
                    " GROUP BY siz.name, siz.ordem " & _
                    " ORDER BY siz.ordem"

            rd = GalrovioMod.getReader(conexaoPostgres, Me.strSQL)
            Dim dicTamanho As New Dictionary(Of String, Boolean)
            Dim lsTam As String = ""
            While rd.Read
                ' A name appearing with two ordem values is stored once in the dictionary. lsTam
                ' is not deduplicated, so the grade description lists that name twice.
                If Not dicTamanho.ContainsKey(CType(rd.Item("name"), String)) Then
                    dicTamanho.Add(CType(rd.Item("name"), String) & "", False)
                End If

                If lsTam = "" Then
                    lsTam = CType(rd.Item("name"), String) & ""
                Else
                    lsTam &= "," & CType(rd.Item("name"), String)

                End If

            End While
            rd.Close()

            If grade <> "" Then
                Exit Function
            End If

            ' Builds an exact set match. For sizes P, M and G, one IN condition is added per size
            ' and the count must equal 3. This excludes a grade P, M, G, GG even though it
            ' contains all three.
            strSQL = "SELECT GRADE FROM TAMANHOS TAM WHERE 1=1 and GRADE > 990000000"
            For Each kvp As KeyValuePair(Of String, Boolean) In dicTamanho
                strSQL += " AND '" & Replace(kvp.Key, "'", "''") & "' IN (SELECT TAMANHO FROM TAMANHOS TAMA WHERE TAMA.GRADE=TAM.GRADE)"
            Next
            strSQL += " AND (SELECT COUNT(TAMANHO) FROM TAMANHOS TAMA WHERE TAMA.GRADE=TAM.GRADE)=" & dicTamanho.Keys.Count
            rd = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
            If rd.Read Then
                grade = "" & rd.Item(0)
            End If
            rd.Close()

            ' No grade matched. A new GRADES row takes MAX_GRADE and MAX_COD_GRADE, with the comma
            ' list as description, for example "P,M,G". Both counters advance whether or not the
            ' insert succeeds.
            If grade = "" Then
                'Cria grade
                grade = Me.MAX_GRADE

                strSQL = "INSERT INTO GRADES "
                strSQL += " (GRADE, COD_GRADE, DESCRICAO)"
                strSQL += " VALUES "
                strSQL += " ( " & Me.MAX_GRADE
                strSQL += " , " & Me.MAX_COD_GRADE
                strSQL += " , " & GalrovioMod.cSQLString(lsTam)
                strSQL += ")"
                Me.MAX_GRADE += 1
                Me.MAX_COD_GRADE += 1

                ctrl.CommandText = strSQL
                Try
                    ' The count is incremented before execution, so failed inserts are counted
                    ' too. Failures are shown in a message box and processing continues.
                    qtdInseridos += 1

                    ctrl.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Não foi possível incluir GRADE no MILLENNIUM: " & ex.Message)
                End Try

                ' inclui as grades
                For Each kvp As KeyValuePair(Of String, Boolean) In dicTamanho
                    ' Each size of the new grade gets a TAMANHOS row keyed by MAX_TAMANHO, with
                    ' the name used both as TAMANHO and as DESC_TAMANHO.
                    strSQL = "INSERT INTO TAMANHOS "
                    strSQL += " (CTAMANHO, GRADE, TAMANHO, DESC_TAMANHO)"
                    strSQL += " VALUES "
                    strSQL += " ( " & Me.MAX_TAMANHO
                    strSQL += " , " & grade
                    strSQL += " ,  " & GalrovioMod.cSQLString(kvp.Key)
                    strSQL += " ,  " & GalrovioMod.cSQLString(kvp.Key)
                    strSQL += ")"
                    Me.MAX_TAMANHO += 1

                    ctrl.CommandText = strSQL
                    Try
                        qtdInseridos += 1

                        ctrl.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Não foi possível incluir TAMANHO no MILLENNIUM: " & ex.Message)
                    End Try
                    ' Links the size to the supplier only when no FORNEC_TAMANHO row exists for
                    ' the same supplier, grade and size. This makes the step repeatable.
                    strSQL = "INSERT INTO FORNEC_TAMANHO "
                    strSQL += " (FORNEC_TAMANHO, FORNECEDOR, GRADE, TAMANHO, TAMANHO_FOR)"
                    strSQL += " SELECT "
                    strSQL += "   " & Me.MAX_FORNEC_TAMANHO
                    strSQL += " , " & codigoFornecedor
                    strSQL += " , " & grade
                    strSQL += " ,  " & GalrovioMod.cSQLString(kvp.Key)
                    strSQL += " ,  " & GalrovioMod.cSQLString(kvp.Key)
                    strSQL += " from dual where not exists (select 1 from fornec_tamanho where fornecedor=" & codigoFornecedor & " and grade=" & grade & " and tamanho=" & GalrovioMod.cSQLString(kvp.Key) & " ) "
                    Me.MAX_FORNEC_TAMANHO += 1
                    ctrl.CommandText = strSQL

                    Try
                        ctrl.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox("Não foi possível incluir FORNEC_TAMANHO no MILLENNIUM: " & ex.Message)
                    End Try

                Next
            End If


            ' Inclui para impacto em não duplicar chave primária quando existem mais de 500 registros a cada execução
            strSQL = "INSERT INTO FORNEC_GRADE "
            strSQL += " (FORNEC_GRADE, FORNECEDOR, GRADE, GRADE_FORNECEDOR, TIPO)"
            strSQL += " SELECT "
            ' Runs for both reused and new grades. The NOT EXISTS guard inserts at most one link
            ' per supplier and grade, however often the same grade is seen.
            strSQL += "   " & Me.MAX_FORNEC_GRADE
            strSQL += " , " & codigoFornecedor
            strSQL += " , " & grade
            strSQL += " , " & grade
            strSQL += " , 0"
            strSQL += " from dual where not exists (select 1 from fornec_grade where fornecedor=" & codigoFornecedor & " and grade=" & grade & ") "
            Me.MAX_FORNEC_GRADE += 1

            ctrl.CommandText = strSQL
            Try

                ctrl.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Não foi possível incluir GRADE_FORNEC no MILLENNIUM: " & ex.Message)
            End Try


        End Using

        ' Reports insert attempts: zero when an existing grade was reused, one plus the size count
        ' when a grade was created.
        Return qtdInseridos

    End Function


    ''' <summary>
    ''' Returns the reference's distinct size names in catalogue size order, as the same query in
    ''' GarantirCadastroGradesTamanhos returns them. Names are not deduplicated here.
    ''' </summary>
    Private Function TamanhoDesc(referenciaProduto As String) As List(Of String)


        Dim l As New List(Of String)

        Dim rd As IDataReader

        Dim ctrl As New FbCommand
        ctrl.Connection = Me.conexaoMillenium

        Using conexaoPostgres As NpgsqlConnection = ConexaoDB.GetConnection("")
            conexaoPostgres.Open()

            strSQL = " SELECT siz.name, siz.ordem " & _
                    " FROM product pro " & _
                    " LEFT JOIN size siz ON pro.size_id=siz.id " & _
                    " WHERE pro.licensed_id=" & Split(Me.cbxLicenciado.Text, "-")(0) & _
                    "  AND pro.reference='" & Replace(referenciaProduto, "'", "''") & "' " & _
                    " GROUP BY siz.name, siz.ordem " & _
                    " ORDER BY siz.ordem"

            rd = GalrovioMod.getReader(conexaoPostgres, Me.strSQL)
            Dim lsTam As String = ""
            While rd.Read
                l.Add(CType(rd.Item("name"), String))
                If lsTam = "" Then
                    lsTam = rd.Item("name") & ""
                Else
                    lsTam = lsTam & "," & rd.Item("name")

                End If
            End While
            rd.Close()

        End Using

        Return l

    End Function


    ''' <summary>
    ''' Write phase. It walks dtgProdutos and inserts each new product with its print and tax rows,
    ''' then inserts barcodes, product-color and supplier-color links, and size links. Finally it
    ''' stamps DATA_ATUALIZACAO on every product touched by those inserts. A failed row is painted
    ''' tomato; a duplicate-key failure is painted light blue; processing continues either way.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sKeyFornec = ""
        Dim itensIncluidos As New Dictionary(Of String, String)
        Dim itensIncluidosDesc As New Dictionary(Of String, String)

        Dim sKeyCodCor As String = ""

        '############# CONFERE E INCLUI OS PRODUTOS ############################################
        Dim dicPRODUTOS As New HashSet(Of String)
        Dim ctrl As New FbCommand
        ctrl.Connection = Me.conexaoMillenium

        Using conexaoPostgres As NpgsqlConnection = ConexaoDB.GetConnection("")
            conexaoPostgres.Open()

            ' The same index ii addresses dtgProdutos, dtgEstampa and dtgImpostos. The Leave
            ' handler adds print and tax rows only for kept products, in product order, which
            ' keeps the three grids aligned.
            For ii As Integer = 0 To Me.dtgProdutos.RowCount - 1

                ' Reconnects every 100 products, as in the preview loop. No reader is open at that
                ' point.
                If ii Mod 100 = 0 Then
                    Me.conexaoMillenium.Close()
                    Me.conexaoMillenium.Open()
                End If

                ' Only codes above 990000000 are inserted, which means products created during
                ' preview. Products that already existed below that value get no product, print or
                ' tax insert here.
                If Me.dtgProdutos.Item("PRODUTO", ii).Value > 990000000 Then
                    ' Date text in month-day-year order plus the time cut to 12 characters. At
                    ' 09:05:03.1234567 on the third of March the text is "03-03-yyyy
                    ' 09:05:03.123", with yyyy the current year.
                    Dim DataAtu As String = Month(Today).ToString.PadLeft(2, "0") & "-" & _
                        Today.Day.ToString.PadLeft(2, "0") & "-" & _
                        Year(Today) & " " & Now.TimeOfDay.ToString.Substring(0, 12)

                    ' inclui produtos inexistentes
                    strSQL = "INSERT INTO PRODUTOS "
                    strSQL += " (PRODUTO, "
                    strSQL += " REFERENCIA, "
                    strSQL += " FATOR_CA, "
                    strSQL += " UNIDADE_USO, "
                    strSQL += " FATOR_AU, "
                    strSQL += " DEPARTAMENTO, "
                    strSQL += " COLECAO, "
                    strSQL += " ICMS, "
                    strSQL += " AL_ICMS, "
                    strSQL += " AL_IPI, "
                    strSQL += " RED_ICMS, "
                    strSQL += " RED_IPI, "
                    strSQL += " DESCRICAO1, "
                    strSQL += " DESCRICAO2, "
                    strSQL += " GRUPO, "
                    strSQL += " TIPO, "
                    strSQL += " COD_PRODUTO, "
                    strSQL += " GRADE, "
                    strSQL += " DATA_CADASTRO, "
                    strSQL += " DATA_ATUALIZACAO, "
                    strSQL += " IPI, "
                    strSQL += " TIPO_PROD, "
                    strSQL += " UNIDADE_ARMAZEN, "
                    strSQL += " UNIDADE_COMPRA, "
                    strSQL += " MARCA, "

                    strSQL += " DIVISAO, "
                    strSQL += " CATEGORIA, "
                    strSQL += " FORNECEDOR, "


                    strSQL += " CONTROLA_TAMANHO, "
                    strSQL += " CONTROLA_ESTAMPA, "
                    strSQL += " CONTROLA_COR, "
                    strSQL += " SERVICO_SUJEITO_ICMS, "
                    strSQL += " SERVICO_SUJEITO_ISS, "
                    strSQL += " SERVICO_SUJEITO_IPI, "
                    strSQL += " BLOQUEIA_VENDA, "
                    strSQL += " COD_NCM)"

                    strSQL += " VALUES  "
                    ' Key and lookup columns are bound as @ parameters. Text and numeric columns
                    ' are concatenated directly into the statement.
                    strSQL += " ( @PRODUTO"
                    strSQL += " , " & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgProdutos.Item("REFERENCIA", ii).Value, String))))
                    strSQL += " , @FATOR_CA"
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgProdutos.Item("UNIDADE_USO", ii).Value, String))))
                    strSQL += " , @FATOR_AU"
                    strSQL += " , @DEPARTAMENTO"
                    strSQL += " , @COLECAO"
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgProdutos.Item("ICMS", ii).Value, String))))
                    strSQL += " ," & Ultis.mCInt(Me.dtgProdutos.Item("AL_ICMS", ii).Value)
                    strSQL += " ," & Ultis.mCInt(Me.dtgProdutos.Item("AL_IPI", ii).Value)
                    strSQL += " ," & Ultis.mCInt(Me.dtgProdutos.Item("RED_ICMS", ii).Value)
                    strSQL += " ," & Ultis.mCInt(Me.dtgProdutos.Item("RED_IPI", ii).Value)
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgProdutos.Item("DESCRICAO1", ii).Value, String))))
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgProdutos.Item("DESCRICAO2", ii).Value, String))))
                    strSQL += " , @GRUPO"
                    strSQL += " , @TIPO"
                    ' Para os produtos que foram inclusos manualmente
                    Try
                        ' Converting an empty cell to String raises an exception. The fallback
                        ' stores the trimmed, upper-cased reference as the product code, both in
                        ' the grid and in the insert.
                        strSQL += " ," & GalrovioMod.cSQLString(CType(Me.dtgProdutos.Item("COD_PRODUTO", ii).Value, String))
                    Catch ex As Exception
                        Me.dtgProdutos.Item("COD_PRODUTO", ii).Value = UCase(Trim(CType(Me.dtgProdutos.Item("REFERENCIA", ii).Value, String)))
                        strSQL += " ," & GalrovioMod.cSQLString(CType(Me.dtgProdutos.Item("COD_PRODUTO", ii).Value, String))
                    End Try

                    strSQL += " , @GRADE"
                    strSQL += " ," & GalrovioMod.cSQLString(DataAtu)
                    strSQL += " ," & GalrovioMod.cSQLString(DataAtu)
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgProdutos.Item("IPI", ii).Value, String))))
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgProdutos.Item("TIPO_PROD", ii).Value, String))))
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgProdutos.Item("UNIDADE_ARMAZEN", ii).Value, String))))
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgProdutos.Item("UNIDADE_COMPRA", ii).Value, String))))
                    strSQL += " , @MARCA"
                    strSQL += " , @DIVISAO"
                    strSQL += " , @CATEGORIA"
                    strSQL += " , @FORNECEDOR"
                    strSQL += " ,'T'"
                    strSQL += " ,'T'"
                    strSQL += " ,'T'"
                    strSQL += " ,'F'"
                    strSQL += " ,'F'"
                    strSQL += " ,'F'"
                    strSQL += " ,'F'"
                    strSQL += " ," & GalrovioMod.cSQLString(Replace(UCase(Trim(CType(Me.dtgProdutos.Item("COD_NCM", ii).Value, String))), ".", ""))

                    strSQL += " )"
                    Using cmdProduto As New FbCommand(strSQL, Me.conexaoMillenium)
                        ' Each parameter takes the grid cell with the same column name, and
                        ' Nothing becomes DBNull. Each listed name must therefore exist as a
                        ' dtgProdutos column.
                        For Each coluna As String In New String() {"PRODUTO", "FATOR_CA", "FATOR_AU", "DEPARTAMENTO", "COLECAO", "GRUPO", "TIPO", "GRADE", "MARCA", "DIVISAO", "CATEGORIA", "FORNECEDOR"}
                            cmdProduto.Parameters.AddWithValue("@" & coluna, If(Me.dtgProdutos.Item(coluna, ii).Value, DBNull.Value))
                        Next

                        Try
                            cmdProduto.ExecuteNonQuery()
                        Catch ex As Exception
                            ' Error messages containing "DUPLICATE" are treated as "already there"
                            ' and painted light blue. Any other failure is painted tomato.
                            If Not UCase(ex.Message) Like "*DUPLICATE*" Then
                                dtgProdutos.Rows(ii).DefaultCellStyle().BackColor = Color.Tomato
                            Else
                                dtgProdutos.Rows(ii).DefaultCellStyle().BackColor = Color.LightBlue
                            End If

                        End Try
                    End Using

                    ' inclui registro estampa
                    strSQL = "INSERT INTO ESTAMPA_PROD "
                    ' The print and tax rows at the same index as the product are written only
                    ' inside the new-product branch.
                    strSQL += " (ESTAMPA_PROD, "
                    strSQL += " PRODUTO, "
                    strSQL += " ESTAMPA) "
                    strSQL += " VALUES  "
                    strSQL += " ( " & Me.dtgEstampa.Item("ESTAMPA_PROD", ii).Value
                    strSQL += " , " & Me.dtgEstampa.Item("PRODUTO", ii).Value
                    strSQL += " ," & Me.dtgEstampa.Item("ESTAMPA", ii).Value
                    strSQL += " )"
                    ctrl.CommandText = strSQL
                    Try
                        ctrl.ExecuteNonQuery()
                    Catch ex As Exception
                        If Not UCase(ex.Message) Like "*DUPLICATE*" Then

                            dtgEstampa.Rows(ii).DefaultCellStyle().BackColor = Color.Tomato
                        Else
                            dtgEstampa.Rows(ii).DefaultCellStyle().BackColor = Color.LightBlue
                        End If

                    End Try

                    ' inclui registro impostos
                    strSQL = "INSERT INTO IMPOSTOS_PRODUTOS "
                    strSQL += " (IMPOSTO_PRODUTO, "
                    strSQL += " PRODUTO, "
                    strSQL += " ICMS, "
                    strSQL += " IPI, "
                    strSQL += " AL_ICMS, "
                    strSQL += " AL_IPI, "
                    strSQL += " RED_ICMS, "
                    strSQL += " RED_IPI, "
                    strSQL += " SUBST_ICMS, "
                    strSQL += " IPI_INCIDE_ICMS, "
                    strSQL += " ESTADO) "
                    strSQL += " VALUES  "
                    strSQL += " ( " & Me.dtgImpostos.Item("IMPOSTO_PRODUTO", ii).Value
                    strSQL += " , " & Me.dtgImpostos.Item("PRODUTO", ii).Value
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgImpostos.Item("ICMS", ii).Value, String))))
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgImpostos.Item("IPI", ii).Value, String))))
                    strSQL += " ," & Ultis.mCInt(Me.dtgImpostos.Item("AL_ICMS", ii).Value)
                    strSQL += " ," & Ultis.mCInt(Me.dtgImpostos.Item("AL_IPI", ii).Value)
                    strSQL += " ," & Ultis.mCInt(Me.dtgImpostos.Item("RED_ICMS", ii).Value)
                    strSQL += " ," & Ultis.mCInt(Me.dtgImpostos.Item("RED_IPI", ii).Value)
                    strSQL += " ," & Ultis.mCInt(Me.dtgImpostos.Item("SUBST_ICMS", ii).Value)
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgImpostos.Item("IPI_INCIDE_ICMS", ii).Value, String))))
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgImpostos.Item("ESTADO", ii).Value, String))))
                    strSQL += " )"
                    ctrl.CommandText = strSQL
                    Try

                        ctrl.ExecuteNonQuery()
                    Catch ex As Exception
                        If Not UCase(ex.Message) Like "*DUPLICATE*" Then

                            dtgImpostos.Rows(ii).DefaultCellStyle().BackColor = Color.Tomato
                        Else
                            dtgImpostos.Rows(ii).DefaultCellStyle().BackColor = Color.LightBlue
                        End If
                    End Try

                End If

            Next

            '############# CONFERE E INCLUI OS Codigos de Barras ############################################
            Dim MAX_CODIGO_BARRAS As Integer = 990000000
            ' Every barcode row is inserted, including those of products that already existed.
            ' Duplicates fail and are painted light blue.
            For ii As Integer = 0 To Me.dtgEan.RowCount - 1
                MAX_CODIGO_BARRAS += 1
                ' Records the product so its update date is refreshed at the end. A product added
                ' several times appears once in the set.
                dicPRODUTOS.Add(Me.dtgEan.Item("PRODUTO", ii).Value)
                strSQL = "INSERT INTO CODIGO_BARRAS "
                strSQL += " (CODIGO_BARRA, "
                strSQL += " PRODUTO, "
                strSQL += " ESTAMPA, "
                strSQL += " TAMANHO, "
                strSQL += " COR, "
                strSQL += " BARRA) "
                strSQL += " VALUES  "
                strSQL += " ( " & Me.dtgEan.Item("CODIGO_BARRA", ii).Value
                strSQL += " , " & Me.dtgEan.Item("PRODUTO", ii).Value
                strSQL += " ," & Me.dtgEan.Item("ESTAMPA", ii).Value
                strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgEan.Item("TAMANHO", ii).Value, String))))
                ' COR goes into the statement without quotes, so it must hold the numeric color
                ' code resolved during preview.
                strSQL += " ," & Me.dtgEan.Item("COR", ii).Value
                strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgEan.Item("BARRA", ii).Value, String))))
                strSQL += " )"

                ctrl.CommandText = strSQL
                Try
                    ctrl.ExecuteNonQuery()

                Catch ex As Exception
                    If Not UCase(ex.Message) Like "*DUPLICATE*" Then
                        dtgEan.Rows(ii).DefaultCellStyle().BackColor = Color.Tomato
                    Else
                        dtgEan.Rows(ii).DefaultCellStyle().BackColor = Color.LightBlue
                    End If
                End Try

            Next

            '############# CONFERE E INCLUI A Lista de Cor X Tamanho Na tabela Cor_Prod
            For ii As Integer = 0 To Me.dtgCor.RowCount - 1
                ' Checks existence before inserting. When several grid rows share the same product
                ' and color, only the first is inserted, because later rows see the row it
                ' created.
                strSQL = "SELECT COUNT(1) FROM COR_PROD WHERE PRODUTO=" & Me.dtgCor.Item("PRODUTO", ii).Value & " AND COR=" & Ultis.mCInt(Me.dtgCor.Item("COR", ii).Value)
                Dim rdd As IDataReader = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                Dim existe As Boolean = False
                If rdd.Read Then
                    If Ultis.mCInt(rdd.Item(0)) > 0 Then
                        existe = True
                    End If
                End If
                rdd.Close()
                If existe = False Then
                    ' inclui a COR_PROD
                    dicPRODUTOS.Add(Me.dtgCor.Item("PRODUTO", ii).Value)
                    strSQL = "INSERT INTO COR_PROD "
                    strSQL += " (COR_PROD, "
                    strSQL += " PRODUTO, "
                    strSQL += " ATIVO, "
                    strSQL += " SENTIDO_UNICO, "
                    strSQL += " COR) "
                    strSQL += " VALUES  "
                    strSQL += " ( " & Me.dtgCor.Item("COR_PROD", ii).Value
                    strSQL += " , " & Me.dtgCor.Item("PRODUTO", ii).Value
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgCor.Item("ATIVO", ii).Value, String))))
                    strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgCor.Item("SENTIDO_UNICO", ii).Value, String))))
                    strSQL += " ," & Me.dtgCor.Item("COR", ii).Value
                    strSQL += " )"
                    ctrl.CommandText = strSQL
                    Try
                        ctrl.ExecuteNonQuery()
                    Catch ex As Exception
                        If Not UCase(ex.Message) Like "*DUPLICATE*" Then
                            dtgCor.Rows(ii).DefaultCellStyle().BackColor = Color.Tomato
                        Else
                            dtgCor.Rows(ii).DefaultCellStyle().BackColor = Color.LightBlue
                        End If
                    End Try
                End If
                ' Verifica se a cor está cadastrada para o fornecedor
                strSQL = "SELECT COUNT(1) FROM FORNEC_COR WHERE FORNECEDOR=" & Ultis.mCInt(Me.dtgProdutos.Item("FORNECEDOR", 0).Value) & " AND COR=" & Me.dtgCor.Item("COR", ii).Value
                ' The supplier is read from the first product row. All rows carry the same
                ' FORNECEDOR, and dtgCor only has rows for products still in dtgProdutos, so that
                ' row exists whenever this loop runs.
                Dim rdd2 As IDataReader = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                existe = False
                If rdd2.Read Then
                    If Ultis.mCInt(rdd2.Item(0)) > 0 Then
                        existe = True
                    End If
                End If
                rdd2.Close()
                If existe = False Then
                    ' verifica cores iguais em cores diferentes
                    strSQL = "SELECT DESCRICAO FROM CORES WHERE COR=" & Me.dtgCor.Item("COR", ii).Value
                    ' Copies the Millennium color description into COR_FORNECEDOR. It stays empty
                    ' if the color code has no CORES row.
                    rdd2 = GalrovioMod.getReaderFB(Me.conexaoMillenium, strSQL)
                    Dim DescrCor As String = ""
                    While rdd2.Read
                        DescrCor = "" & rdd2.Item("descricao")
                    End While
                    rdd2.Close()

                    ' inclui a cor para fornecedor
                    strSQL = "INSERT INTO FORNEC_COR "
                    strSQL += " (FORNEC_COR, "
                    strSQL += " FORNECEDOR, "
                    strSQL += " COR, "
                    strSQL += " COR_FORNECEDOR, "
                    strSQL += " COR_INT,"
                    strSQL += " COD_COR_FORNECEDOR)"
                    strSQL += " VALUES  "
                    ' The new supplier-color link takes MAXCORFORNECEDOR, which advances on each
                    ' attempt. COR_INT and COD_COR_FORNECEDOR are both fixed at 999999.
                    strSQL += " ( " & Me.MAXCORFORNECEDOR
                    strSQL += " ," & Ultis.mCInt(Me.dtgProdutos.Item("FORNECEDOR", 0).Value)
                    strSQL += " ," & Me.dtgCor.Item("COR", ii).Value
                    strSQL += " ," & GalrovioMod.cSQLString(DescrCor)
                    strSQL += " ,999999"
                    strSQL += " ,999999)"
                    Me.MAXCORFORNECEDOR += 1
                    ctrl.CommandText = strSQL
                    Try
                        ctrl.ExecuteNonQuery()
                    Catch ex As Exception
                        If Not UCase(ex.Message) Like "*DUPLICATE*" Then
                            dtgCor.Rows(ii).DefaultCellStyle().BackColor = Color.Tomato
                        Else
                            dtgCor.Rows(ii).DefaultCellStyle().BackColor = Color.LightBlue
                        End If
                    End Try
                End If
            Next


            ' Every size link is inserted without a prior existence check. Duplicates are handled
            ' only through the error colouring.
            For ii As Integer = 0 To Me.dtgTamanho.RowCount - 1
                dicPRODUTOS.Add(Me.dtgTamanho.Item("PRODUTO", ii).Value)
                strSQL = "INSERT INTO TAM_PROD "
                strSQL += " (TAM_PROD, "
                strSQL += " PRODUTO, "
                strSQL += " TAMANHO, "
                strSQL += " DESC_TAMANHO) "
                strSQL += " VALUES  "
                strSQL += " ( " & Me.dtgTamanho.Item("TAM_PROD", ii).Value
                strSQL += " , " & Me.dtgTamanho.Item("PRODUTO", ii).Value
                strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgTamanho.Item("TAMANHO", ii).Value, String))))
                strSQL += " ," & GalrovioMod.cSQLString(UCase(Trim(CType(Me.dtgTamanho.Item("DESC_TAMANHO", ii).Value, String))))
                strSQL += " )"
                ctrl.CommandText = strSQL
                Try
                    ctrl.ExecuteNonQuery()
                Catch ex As Exception
                    If Not UCase(ex.Message) Like "*DUPLICATE*" Then
                        dtgTamanho.Rows(ii).DefaultCellStyle().BackColor = Color.Tomato
                    Else
                        dtgTamanho.Rows(ii).DefaultCellStyle().BackColor = Color.LightBlue
                    End If
                End Try
            Next

            ' Refreshes DATA_ATUALIZACAO once per product that received a barcode, product-color
            ' link or size link, with the current time in the same format as the product insert.
            For Each prod As String In dicPRODUTOS
                Dim DataAtu As String = Month(Today).ToString.PadLeft(2, "0") & "-" & _
                    Today.Day.ToString.PadLeft(2, "0") & "-" & _
                    Year(Today) & " " & Now.TimeOfDay.ToString.Substring(0, 12)

                strSQL = "UPDATE PRODUTOS SET DATA_ATUALIZACAO = " & GalrovioMod.cSQLString(DataAtu)
                strSQL += " WHERE PRODUTO = " & prod
                ctrl.CommandText = strSQL
                Try
                    ctrl.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Erro ao atualizar data do produto: " & ex.Message)
                End Try
            Next

        End Using
        ' Shown whenever the loops finish. Failures of individual rows are visible only through
        ' the row colours in the grids.
        MsgBox("Rotina concluída com sucesso!")
    End Sub

    ''' <summary>
    ''' Opens the grade import form through its default instance, without waiting for it to close.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        frmImportarGrade.Show()

    End Sub

    Private Sub frmExportacaoMillenium_Shown(sender As Object, e As DataGridViewColumnEventArgs) Handles dtgProdutos.ColumnAdded
        If Not frmGradeCadastrado.ltGradeCadastro.Items Is Nothing Then
        End If
    End Sub

    Private Sub dtgProdutos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgProdutos.CellContentClick

    End Sub

    Private Sub cbxLicenciado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxLicenciado.SelectedIndexChanged

    End Sub
End Class
