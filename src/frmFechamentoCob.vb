' Builds a royalties closing report for a month range and an optional licensee, either into two
' grids on the form or into an Excel copy of the COB.xlsx template. getFechamentoAnalitico runs
' one SQL query and folds its rows into one entry per product reference. btnConsultar_Click lays
' those entries out as detail rows and as subtotal rows per licensee and group. geraArquivoCOB
' writes the same entries into the Analítico sheet, with a footer row per group and a grand total
' row. geraIndiceColunas must run before geraArquivoCOB, because every cell write looks up its
' column in dicColunasAnalitico.
Imports System.Runtime.InteropServices
Imports Excel = Microsoft.Office.Interop.Excel

Public Class frmFechamentoCob
    ''' <summary>
    ''' Shared query buffer: CarregaLicenciados, getFechamentoAnalitico, getClassificacoesCob and
    ''' getGruposCob each start it with a plain assignment before appending, so no text carries over
    ''' from an earlier query.
    ''' </summary>
    Private strSQL As String
    ''' <summary>
    ''' Set by btnGerarRelatorio_Click from the initial date picker through Ultis.firstDayOfMonth.
    ''' </summary>
    Private mes_fechamento As Date
    ''' <summary>
    ''' Maps a column key to its 1-based Excel column number on the Analítico sheet; filled by
    ''' geraIndiceColunas and read for every cell write in geraArquivoCOB.
    ''' </summary>
    Private dicColunasAnalitico As New Dictionary(Of String, Integer)
    Private Sub frmFechamentoCob_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With the placeholder new row turned off, RowCount - 1 is the last real row, which
        ' btnConsultar_Click relies on each time it adds a row and then indexes it.
        dtgDados.AllowUserToAddRows = False
        dtgGrupo.AllowUserToAddRows = False
        CarregaLicenciados()
    End Sub
    ''' <summary>
    ''' Fills the licensee combo with a blank first entry, then one MeuItemData per licensed row
    ''' ordered by name; picking the blank entry leaves Text empty, which getFechamentoAnalitico
    ''' reads as no licensee filter.
    ''' </summary>
    Private Sub CarregaLicenciados()
        cbxLicenciado.Items.Clear()
        cbxLicenciado.Items.Add("")

        Using DB = ConexaoDB.GetConnection("")
            DB.Open()
            strSQL = "Select  id, name " & vbCrLf
            strSQL += "FROM licensed" & vbCrLf
            strSQL += "ORDER BY name" & vbCrLf

            Dim dr As IDataReader = GalrovioMod.getReader(DB, strSQL)
            Do While dr.Read
                cbxLicenciado.Items.Add(New MeuItemData(dr("id"), dr("name")))
            Loop

            dr.Close()
        End Using
    End Sub
    ''' <summary>
    ''' The column map is rebuilt before geraArquivoCOB because that method looks up every column
    ''' through it.
    ''' </summary>
    Private Sub btnGerarRelatorio_Click(sender As Object, e As EventArgs) Handles btnGerarRelatorio.Click
        Cursor = Cursors.WaitCursor
        mes_fechamento = Ultis.firstDayOfMonth(dtpInicial.Value)
        geraIndiceColunas()
        geraArquivoCOB()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clearing first lets the map be rebuilt on every export without Add throwing on duplicate
    ''' keys; column 2 holds the group name and the other keys follow in sheet order up to 15 for
    ''' REPASSE.
    ''' </summary>
    Public Sub geraIndiceColunas()
        dicColunasAnalitico.Clear()
        dicColunasAnalitico.Add("GRUPO", 2)
        dicColunasAnalitico.Add("REFERENCIA", 3)
        dicColunasAnalitico.Add("DESCRICAO", 4)
        dicColunasAnalitico.Add("QTDE", 5)
        dicColunasAnalitico.Add("BASE", 6)
        dicColunasAnalitico.Add("PERCROY", 7)
        dicColunasAnalitico.Add("ROY", 8)
        dicColunasAnalitico.Add("PERCMKT", 9)
        dicColunasAnalitico.Add("MKT", 10)
        dicColunasAnalitico.Add("PERCADC", 11)
        dicColunasAnalitico.Add("ADC", 12)
        dicColunasAnalitico.Add("BASETOTALCOB", 13)
        dicColunasAnalitico.Add("PERCCOBFINAL", 14)
        dicColunasAnalitico.Add("REPASSE", 15)
    End Sub
    Public Sub geraArquivoCOB()
        Dim rngTabela As Excel.Range
        ' Every group name from cob_grupo is seeded with 0, meaning no footer row has been placed
        ' for it yet; a name that repeats is added only once.
        Dim classificacoesCob = getGruposCob()

        ' Row cursors into the template: item rows go below row 14, new group footer rows are
        ' taken just below row 8, and the grand total starts on row 10. Each group insertion
        ' pushes the total row, the row-14 marker and every item row down by one, so these cursors
        ' advance together.
        Dim rowAnalitico As Integer = 14
        Dim LinhaRodapeAnalitico As Integer = 14
        Dim rowGrupoAnalitico As Integer = 8
        Dim ultimoGrupo As Integer = 8
        Dim rowTotalAnalitico As Integer = 10
        Dim linhasInseridas As Integer = 8

        'Controle de grupos
        Dim gruposInseridos As New Dictionary(Of String, Integer)
        For Each grupo As GrupoCob In classificacoesCob
            If Not gruposInseridos.ContainsKey(grupo.grupo) Then
                gruposInseridos.Add(grupo.grupo, 0)
            End If
        Next
        ' Fallback bucket for items with no group; the item loop indexes this dictionary by group
        ' name, so every name it meets must already be a key.
        gruposInseridos.Add("Grupo não cadastrado", 0)

        Dim AppExcel = New Excel.Application
        ' The template is opened from the application folder; only SaveAs below writes the result,
        ' to the temp folder.
        Dim pastaTrabalho = AppExcel.Workbooks.Open(System.Windows.Forms.Application.StartupPath & "\COB.xlsx")

        '####### Ajustando dados Tab Analítico  #######
        Dim sheetAnalitico As Excel.Worksheet = TryCast(pastaTrabalho.Sheets("Analítico"), Excel.Worksheet)
        If sheetAnalitico IsNot Nothing Then
            Dim fechamentoAnalitico = getFechamentoAnalitico()

            rngTabela = sheetAnalitico.Cells(4, 14)
            ' Writes the chosen period as MM/YYYY - MM/YYYY into row 4, column 14; PadLeft turns a
            ' month of 3 into 03.
            rngTabela.Value = dtpInicial.Value.Month.ToString.PadLeft(2, "0"c) & "/" & dtpInicial.Value.Year & " - " & dtpFinal.Value.Month.ToString.PadLeft(2, "0"c) & "/" & dtpFinal.Value.Year
            sheetAnalitico.Cells(4, 14) = rngTabela.Value

            ' A single pass writes each item's own row, adds its amounts into its group footer and
            ' adds them into the grand total row.
            For Each dadoFechamentoAnalitico In fechamentoAnalitico.Values
                ' An empty or null group maps to the fallback key seeded above, so the footer
                ' lookup below finds it.
                If If(dadoFechamentoAnalitico.grupo, "") = "" Then
                    dadoFechamentoAnalitico.grupo = "Grupo não cadastrado"
                End If
                ' Each item moves the write cursor one row down; the first item, whose group is
                ' always new at that point, ends on row 16.
                rowAnalitico += 1

                '####GERAR GRUPO
                If gruposInseridos(dadoFechamentoAnalitico.grupo) > 0 Then
                    rowGrupoAnalitico = gruposInseridos(dadoFechamentoAnalitico.grupo)
                Else
                    ' First item of a group: the footer takes row linhasInseridas and a blank row
                    ' is inserted directly under it. Everything from there down shifts by one.
                    ' Example: the first new group gets row 9, a row is inserted at 10, the total
                    ' moves from 10 to 11, and the item headed for 15 goes to 16.
                    linhasInseridas += 1
                    rowTotalAnalitico += 1
                    LinhaRodapeAnalitico += 1
                    'Inserir nova linha
                    sheetAnalitico.Rows(linhasInseridas + 1).Insert(Excel.XlInsertShiftDirection.xlShiftDown)
                    gruposInseridos(dadoFechamentoAnalitico.grupo) = linhasInseridas
                    rowGrupoAnalitico = linhasInseridas
                    ' The extra step keeps this item below the items already written, which the
                    ' insert just pushed down a row.
                    rowAnalitico += 1
                End If
                '####FIM GERAR GRUPO

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("GRUPO"))
                rngTabela.Value = dadoFechamentoAnalitico.grupo
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("GRUPO")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("REFERENCIA"))
                rngTabela.Value = dadoFechamentoAnalitico.referencia
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("REFERENCIA")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("DESCRICAO"))
                rngTabela.Value = dadoFechamentoAnalitico.descricao
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("DESCRICAO")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("QTDE"))
                rngTabela.Value = dadoFechamentoAnalitico.qtde
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("QTDE")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("BASE"))
                rngTabela.Value = dadoFechamentoAnalitico.baseCalc
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("BASE")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("PERCROY"))
                rngTabela.Value = dadoFechamentoAnalitico.percRoy
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("PERCROY")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("ROY"))
                rngTabela.Value = dadoFechamentoAnalitico.roy
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("ROY")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("PERCMKT"))
                rngTabela.Value = dadoFechamentoAnalitico.percMkt
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("PERCMKT")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("MKT"))
                rngTabela.Value = dadoFechamentoAnalitico.mkt
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("MKT")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("PERCADC"))
                rngTabela.Value = dadoFechamentoAnalitico.percAdc
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("PERCADC")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("ADC"))
                rngTabela.Value = dadoFechamentoAnalitico.adc
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("ADC")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("BASETOTALCOB"))
                rngTabela.Value = dadoFechamentoAnalitico.totalBaseRepasse
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("BASETOTALCOB")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("PERCCOBFINAL"))
                rngTabela.Value = dadoFechamentoAnalitico.cobPercRepasse
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("PERCCOBFINAL")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("REPASSE"))
                rngTabela.Value = dadoFechamentoAnalitico.repasse
                sheetAnalitico.Cells(rowAnalitico, dicColunasAnalitico("REPASSE")) = rngTabela.Value

                '###### Rodapé grupo
                rngTabela = sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("DESCRICAO"))
                rngTabela.Value = dadoFechamentoAnalitico.grupo
                sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("DESCRICAO")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("QTDE"))
                rngTabela.Value += dadoFechamentoAnalitico.qtde
                sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("QTDE")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("BASE"))
                rngTabela.Value += dadoFechamentoAnalitico.baseCalc
                sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("BASE")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("PERCROY"))
                rngTabela.Value = "***"
                sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("PERCROY")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("ROY"))
                rngTabela.Value += dadoFechamentoAnalitico.roy
                sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("ROY")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("PERCMKT"))
                rngTabela.Value = "***"
                sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("PERCMKT")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("MKT"))
                rngTabela.Value += dadoFechamentoAnalitico.mkt
                sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("MKT")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("PERCADC"))
                rngTabela.Value = dadoFechamentoAnalitico.percAdc
                sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("PERCADC")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("ADC"))
                rngTabela.Value += dadoFechamentoAnalitico.adc
                sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("ADC")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("BASETOTALCOB"))
                rngTabela.Value += dadoFechamentoAnalitico.totalBaseRepasse
                sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("BASETOTALCOB")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("PERCCOBFINAL"))
                rngTabela.Value = dadoFechamentoAnalitico.cobPercRepasse
                sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("PERCCOBFINAL")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("REPASSE"))
                rngTabela.Value += dadoFechamentoAnalitico.repasse
                sheetAnalitico.Cells(rowGrupoAnalitico, dicColunasAnalitico("REPASSE")) = rngTabela.Value

                '### Rodapé TOTAL:
                rngTabela = sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("QTDE"))
                rngTabela.Value += dadoFechamentoAnalitico.qtde
                sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("QTDE")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("BASE"))
                rngTabela.Value += dadoFechamentoAnalitico.baseCalc
                sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("BASE")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("ROY"))
                rngTabela.Value += dadoFechamentoAnalitico.roy
                sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("ROY")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("MKT"))
                rngTabela.Value += dadoFechamentoAnalitico.mkt
                sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("MKT")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("ADC"))
                rngTabela.Value += dadoFechamentoAnalitico.adc
                sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("ADC")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("BASETOTALCOB"))
                rngTabela.Value += dadoFechamentoAnalitico.totalBaseRepasse
                sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("BASETOTALCOB")) = rngTabela.Value

                rngTabela = sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("REPASSE"))
                rngTabela.Value += dadoFechamentoAnalitico.repasse
                sheetAnalitico.Cells(rowTotalAnalitico, dicColunasAnalitico("REPASSE")) = rngTabela.Value
                '##### fim rodapes
            Next
            ' The higher row is deleted first so that row 8 still points at the same row
            ' afterwards. The template's row 14 has moved down one row for each group inserted,
            ' while row 8 lies above every insert.
            sheetAnalitico.Rows(LinhaRodapeAnalitico).Delete()
            sheetAnalitico.Rows(ultimoGrupo).Delete()

            ' If the temp file is open elsewhere, Delete or SaveAs throws; the message is shown,
            ' and the workbook is still closed and Excel still quit below.
            Try
                ' The previous report is deleted first so SaveAs does not stop on an existing file.
                IO.File.Delete(IO.Path.GetTempPath() & "COB" & ".xlsx")
                pastaTrabalho.SaveAs(IO.Path.GetTempPath() & "COB" & ".xlsx")
            Catch ex As Exception
                MsgBox("Erro ao criar o arquivo do excel." & vbCrLf & vbCrLf &
                       "O sistema gera um único arquivo temporário por vez. Verifique se já não existe outro arquivo em aberto.", MsgBoxStyle.Critical, "Erro ao gerar arquivo")
            End Try
            ' Closing with False discards pending changes, so nothing is written back to the
            ' template under its own name.
            pastaTrabalho.Close(False)

            AppExcel.Quit()

            ' At this point rngTabela refers to the last cell written; each wrapper is released
            ' after Quit.
            Marshal.ReleaseComObject(rngTabela)
            Marshal.ReleaseComObject(sheetAnalitico)
            Marshal.ReleaseComObject(pastaTrabalho)
            Marshal.ReleaseComObject(AppExcel)

            ' Opens the saved copy with whatever program the system associates with .xlsx files.
            Process.Start(IO.Path.GetTempPath() & "COB" & ".xlsx")
        Else
            ' Without an Analítico sheet nothing is written, and the message goes only to the
            ' console.
            Console.WriteLine("Planilha não encontrada.")
        End If
    End Sub

    ''' <summary>
    ''' Runs one query over the closings in the chosen month range and folds its rows into a
    ''' dictionary with one entry per product reference, keyed by that reference.
    ''' </summary>
    Public Function getFechamentoAnalitico() As Dictionary(Of String, fechamentoAnaliticoItens)
        Dim fechamentoAnalitivo As New Dictionary(Of String, fechamentoAnaliticoItens)
        Dim fechamentoExistente As Boolean = False
        strSQL = "select cg.grupo, " & vbCrLf
        strSQL &= "p.reference," & vbCrLf
        strSQL &= "p.description," & vbCrLf
        strSQL &= "l.name," & vbCrLf
        strSQL &= "cc.classificacao," & vbCrLf
        strSQL &= "ii.amount," & vbCrLf
        strSQL &= "ii.sim_valor_base," & vbCrLf
        strSQL &= "ii.sim_perc_royalties," & vbCrLf
        strSQL &= "ii.sim_royalties," & vbCrLf
        strSQL &= "ii.sim_perc_mkt_royalties," & vbCrLf
        strSQL &= "ii.sim_royalties_marketing," & vbCrLf
        strSQL &= "ii.sim_perc_royalties_adc, " & vbCrLf
        strSQL &= "ii.sim_royalties_adc," & vbCrLf
        strSQL &= "ii.sim_perc_cob_final," & vbCrLf
        strSQL &= "ii.sim_valor_cob_final" & vbCrLf
        ' Join chain: closing to licensee, closing to its sale notes, and notes to invoices
        ' matched on licensee, number, series and calendar day (to_char drops the time, so
        ' timestamps on the same day match). Then come items, products by EAN, the
        ' additional-royalty rule by name, that rule's product row for this EAN, and its
        ' classification and group.
        strSQL &= "from fechamento_licenciado fl" & vbCrLf
        strSQL &= "left join licensed l " & vbCrLf
        strSQL &= "on fl.licensed_id =l.id" & vbCrLf
        strSQL &= "left join fechamento_notas_venda fnv " & vbCrLf
        strSQL &= "on fl.id=fnv.fechamento_id " & vbCrLf
        strSQL &= "left join invoice inv " & vbCrLf
        strSQL &= "on inv.licensed_id=fnv.licensed_id " & vbCrLf
        strSQL &= "and inv.number =fnv.number " & vbCrLf
        strSQL &= "and to_char(inv.date, 'YYYY-MM-DD')=to_char(fnv.date, 'YYYY-MM-DD')" & vbCrLf
        strSQL &= "and inv.serie=fnv.serie " & vbCrLf
        strSQL &= "left join invoice_item ii " & vbCrLf
        strSQL &= "on inv.id=ii.invoice_id " & vbCrLf
        strSQL &= "left join product p " & vbCrLf
        strSQL &= "on p.ean=ii.producteanonclient " & vbCrLf
        strSQL &= "left join sim_regra_adc_royalties_produto srarp " & vbCrLf
        strSQL &= "on srarp.sim_nome =ii.sim_regra_royalties_adc" & vbCrLf
        strSQL &= "left join sim_regra_adc_produtos srap " & vbCrLf
        strSQL &= "on srarp.id =srap.sim_regra_id " & vbCrLf
        strSQL &= "and srap.ean=p.ean" & vbCrLf
        strSQL &= "left join cob_classificacao cc " & vbCrLf
        strSQL &= "on cc.id=srap.cob_classificacao_id " & vbCrLf
        strSQL &= "left join cob_grupo cg " & vbCrLf
        strSQL &= "on cg.id=srap.cob_grupo_id " & vbCrLf
        ' The range runs from the first day of the initial month to the last day of the final
        ' month, so both pickers count whole months.
        strSQL &= "where fl.mes_fechamento >=" & GalrovioMod.cDateSQL(Ultis.firstDayOfMonth(dtpInicial.Value)) & vbCrLf
        strSQL &= "and fl.mes_fechamento <=" & GalrovioMod.cDateSQL(Ultis.lastDayOfMonth(dtpFinal.Value))
        ' Non-empty combo text adds a licensee filter using the selected MeuItemData's Valor; the
        ' leading space matters because the previous line ends without a line break.
        If Not If(cbxLicenciado.Text, "") = "" Then
            strSQL &= " and fl.licensed_id=" & DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor
        End If
        ' Because this test sits in WHERE, rows with no matching invoice item (null percentage)
        ' are dropped as well, so every result row has an item with a positive additional-royalty
        ' percentage.
        strSQL &= " and ii.sim_perc_royalties_adc >0" & vbCrLf
        ' Grouping on every selected column plus ii.id collapses copies of one invoice item
        ' produced by the joins, while distinct items with identical values stay separate rows.
        strSQL &= "group by cg.grupo, " & vbCrLf
        strSQL &= "p.reference," & vbCrLf
        strSQL &= "p.description," & vbCrLf
        strSQL &= "l.name," & vbCrLf
        strSQL &= "cc.classificacao," & vbCrLf
        strSQL &= "ii.amount," & vbCrLf
        strSQL &= "ii.sim_valor_base," & vbCrLf
        strSQL &= "ii.sim_perc_royalties," & vbCrLf
        strSQL &= "ii.sim_royalties," & vbCrLf
        strSQL &= "ii.sim_perc_mkt_royalties," & vbCrLf
        strSQL &= "ii.sim_royalties_marketing," & vbCrLf
        strSQL &= "ii.sim_perc_royalties_adc, " & vbCrLf
        strSQL &= "ii.sim_royalties_adc," & vbCrLf
        strSQL &= "ii.sim_perc_cob_final," & vbCrLf
        strSQL &= "ii.sim_valor_cob_final," & vbCrLf
        strSQL &= "ii.id" & vbCrLf
        strSQL &= "order by cg.grupo, l.name, " & vbCrLf
        strSQL &= "p.reference"

        Using DB = ConexaoDB.GetConnection("")
            DB.Open()
            Using dr As IDataReader = GalrovioMod.getReader(DB, strSQL)
                Do While dr.Read
                    fechamentoExistente = False
                    Dim fechamentoItem As fechamentoAnaliticoItens
                    ' Rows sharing a reference merge into one entry even across licensees and
                    ' groups. Quantity and money fields are summed, while name, group,
                    ' classification, description and percentages take the last row's values.
                    If fechamentoAnalitivo.ContainsKey(dr("reference")) Then
                        fechamentoItem = fechamentoAnalitivo(dr("reference"))
                        fechamentoExistente = True
                    Else
                        fechamentoItem = New fechamentoAnaliticoItens
                        fechamentoItem.referencia = dr("reference")
                    End If
                    fechamentoItem.licenciado = dr("name") & ""
                    fechamentoItem.grupo = dr("grupo") & ""
                    fechamentoItem.baseCalc += Ultis.mCDec(dr("sim_valor_base"))
                    fechamentoItem.classificacao = dr("classificacao") & ""
                    fechamentoItem.adc += Ultis.mCDec(dr("sim_royalties_adc"))
                    fechamentoItem.cobPercRepasse = Ultis.mCDec(dr("sim_perc_cob_final"))
                    fechamentoItem.descricao = dr("description") & ""
                    fechamentoItem.mkt += Ultis.mCDec(dr("sim_royalties_marketing"))
                    fechamentoItem.percAdc = Math.Round(Ultis.mCDec(dr("sim_perc_royalties_adc")), 2)
                    fechamentoItem.percMkt = Math.Round(Ultis.mCDec(dr("sim_perc_mkt_royalties")), 2)
                    ' Unlike the other percentages, this one has the decimal point in its text
                    ' form turned into a comma before conversion; all three are rounded to 2
                    ' places.
                    fechamentoItem.percRoy = Math.Round(Ultis.mCDec(dr("sim_perc_royalties").ToString.Replace(".", ",")), 2)
                    fechamentoItem.qtde += Ultis.mCDec(dr("amount"))
                    fechamentoItem.roy += Ultis.mCDec(dr("sim_royalties"))
                    fechamentoItem.repasse = fechamentoItem.repasse + Ultis.mCDec(dr("sim_valor_cob_final"))
                    ' Recomputed on each row from the running sums, so it ends as roy + mkt + adc
                    ' for the whole entry. Example: rows with roy 10, mkt 2, adc 3 and roy 5, mkt
                    ' 1, adc 2 give 15, then 23.
                    fechamentoItem.totalBaseRepasse = fechamentoItem.roy + fechamentoItem.mkt + fechamentoItem.adc

                    If fechamentoExistente Then
                        fechamentoAnalitivo(fechamentoItem.referencia) = fechamentoItem
                    Else
                        fechamentoAnalitivo.Add(fechamentoItem.referencia, fechamentoItem)
                    End If
                Loop
                dr.Close()
            End Using
        End Using
        Return fechamentoAnalitivo
    End Function

    ''' <summary>
    ''' Loads every cob_classificacao row as a ClassificacaoCob of id, classification and
    ''' description; there is no ORDER BY, so the database decides the order.
    ''' </summary>
    Public Function getClassificacoesCob() As List(Of ClassificacaoCob)
        Dim classificacoes As New List(Of ClassificacaoCob)
        strSQL = "Select  id, classificacao ,descricao from cob_classificacao cc"
        Using DB = ConexaoDB.GetConnection("")
            DB.Open()

            Using dr As IDataReader = GalrovioMod.getReader(DB, strSQL)
                Do While dr.Read
                    classificacoes.Add(New ClassificacaoCob(dr("id"), dr("classificacao"), dr("descricao")))
                Loop
                dr.Close()
            End Using
        End Using
        Return classificacoes
    End Function

    ''' <summary>
    ''' Loads every cob_grupo row as a GrupoCob. With no return type declared, the function returns
    ''' Object, and geraArquivoCOB and btnConsultar_Click iterate it as a list of GrupoCob.
    ''' </summary>
    Public Function getGruposCob()
        Dim grupos As New List(Of GrupoCob)
        strSQL = "select id, grupo from cob_grupo cg "
        Using DB = ConexaoDB.GetConnection("")
            DB.Open()

            Using dr As IDataReader = GalrovioMod.getReader(DB, strSQL)
                Do While dr.Read
                    grupos.Add(New GrupoCob(dr("id"), dr("grupo")))
                Loop
                dr.Close()
            End Using
        End Using
        Return grupos
    End Function

    ''' <summary>
    ''' Rebuilds both grids from a fresh getFechamentoAnalitico call: dtgDados gets one row per
    ''' reference and dtgGrupo one subtotal row per licensee-and-group pair. Each grid then gets a
    ''' green TOTAL row.
    ''' </summary>
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        Cursor = Cursors.WaitCursor

        dtgGrupo.Rows.Clear()
        dtgDados.Rows.Clear()

        Dim classificacoesCob = getGruposCob()

        ' Maps the key licenciado-grupo to its dtgGrupo row index. Example: "A-X" seen first gets
        ' row 0, a later "A-X" item adds into row 0, and "B-X" gets row 1.
        Dim dictGrupo As New Dictionary(Of String, Integer)
        Dim itemGrupo As Integer = 0
        Dim itemProduto As Integer = 0

        Dim fechamentoAnalitico = getFechamentoAnalitico()

        'Totais grupo
        Dim totalQuantidadeGrupo As Integer = 0
        Dim totalBaseCalculoGrupo As Double = 0
        Dim totalRoyaltiesGrupo As Double = 0
        Dim totalMarketingGrupo As Double = 0
        Dim totalCOBGrupo As Double = 0
        Dim totalBaseRepasseGrupo As Double = 0
        Dim totalRepasseGrupo As Double = 0
        'fim Totais grupo

        'Totais Detalhe
        Dim totalQuantidadeDetalhe As Integer = 0
        Dim totalBaseCalculoDetalhe As Double = 0
        Dim totalRoyaltiesDetalhe As Double = 0
        Dim totalMarketingDetalhe As Double = 0
        Dim totalCOBDetalhe As Double = 0
        Dim totalBaseRepasseDetalhe As Double = 0
        Dim totalRepasseDetalhe As Double = 0
        'fim Totais Detalhe

        For Each itemFechamento In fechamentoAnalitico.Values
            dtgDados.Rows.Add()
            ' Valid as the new row's index because AllowUserToAddRows is off.
            itemProduto = Me.dtgDados.RowCount - 1

            'Inserir Sem grupo
            If itemFechamento.grupo = "" Then
                itemFechamento.grupo = "Grupo não cadastrado"
                dtgDados.Rows(dtgDados.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
            End If
            If dictGrupo.ContainsKey(itemFechamento.licenciado & "-" & itemFechamento.grupo) Then
                itemGrupo = dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)
            Else
                'Inserir linha totalizadora do grupo
                dtgGrupo.Rows.Add()
                dictGrupo.Add(itemFechamento.licenciado & "-" & itemFechamento.grupo, Me.dtgGrupo.RowCount - 1)
                itemGrupo = Me.dtgGrupo.RowCount - 1
            End If

            'Insere Dados brutos
            dtgDados(cLicenciado.Index, itemProduto).Value = itemFechamento.licenciado
            dtgDados(cGrupo.Index, itemProduto).Value = itemFechamento.grupo
            dtgDados(cReferencia.Index, itemProduto).Value = itemFechamento.referencia
            dtgDados(cDescrição.Index, itemProduto).Value = itemFechamento.descricao
            dtgDados(cQtde.Index, itemProduto).Value = itemFechamento.qtde
            dtgDados(cBaseCalc.Index, itemProduto).Value = itemFechamento.baseCalc
            dtgDados(cPercRoy.Index, itemProduto).Value = itemFechamento.percRoy
            dtgDados(cRoy.Index, itemProduto).Value = itemFechamento.roy
            dtgDados(cPercMkt.Index, itemProduto).Value = itemFechamento.percMkt
            dtgDados(cMkt.Index, itemProduto).Value = itemFechamento.mkt
            dtgDados(cPercCOB.Index, itemProduto).Value = itemFechamento.percAdc
            dtgDados(cCOB.Index, itemProduto).Value = itemFechamento.adc
            dtgDados(cBaseTotal.Index, itemProduto).Value = itemFechamento.totalBaseRepasse
            dtgDados(cPercRepasse.Index, itemProduto).Value = itemFechamento.cobPercRepasse
            dtgDados(cRepasse.Index, itemProduto).Value = itemFechamento.repasse

            'Geração Sub-grupos detalhe
            totalQuantidadeDetalhe += itemFechamento.qtde
            totalBaseCalculoDetalhe += itemFechamento.baseCalc
            totalRoyaltiesDetalhe += itemFechamento.roy
            totalMarketingDetalhe += itemFechamento.mkt
            totalCOBDetalhe += itemFechamento.adc
            totalBaseRepasseDetalhe += itemFechamento.totalBaseRepasse
            totalRepasseDetalhe += itemFechamento.repasse

            'Geração Sub-grupos
            dtgGrupo(gLicenciado.Index, dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)).Value = itemFechamento.licenciado
            dtgGrupo(gGrupo.Index, dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)).Value = itemFechamento.grupo

            ' Subtotal amounts use += on the cell Value, which starts empty and takes the first
            ' item's number; percentage cells are overwritten, so they show the pair's last item.
            dtgGrupo(gQtde.Index, dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)).Value += itemFechamento.qtde
            dtgGrupo(gBaseCalculo.Index, dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)).Value += itemFechamento.baseCalc
            dtgGrupo(gPercRoy.Index, dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)).Value = itemFechamento.percRoy
            dtgGrupo(gRoy.Index, dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)).Value += itemFechamento.roy
            dtgGrupo(gPercMkt.Index, dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)).Value = itemFechamento.percMkt
            dtgGrupo(gMkt.Index, dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)).Value += itemFechamento.mkt
            dtgGrupo(gPercCOB.Index, dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)).Value = itemFechamento.percAdc
            dtgGrupo(gCOB.Index, dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)).Value += itemFechamento.adc
            dtgGrupo(gBaseTotal.Index, dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)).Value += itemFechamento.totalBaseRepasse
            dtgGrupo(gPercRepasse.Index, dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)).Value = itemFechamento.cobPercRepasse
            dtgGrupo(gRepasse.Index, dictGrupo(itemFechamento.licenciado & "-" & itemFechamento.grupo)).Value += itemFechamento.repasse

            'Geração Total Final
            totalQuantidadeGrupo += itemFechamento.qtde
            totalBaseCalculoGrupo += itemFechamento.baseCalc
            totalRoyaltiesGrupo += itemFechamento.roy
            totalMarketingGrupo += itemFechamento.mkt
            totalCOBGrupo += itemFechamento.adc
            totalBaseRepasseGrupo += itemFechamento.totalBaseRepasse
            totalRepasseGrupo += itemFechamento.repasse

        Next


        'Remover grupo sem itens
        For i As Integer = 0 To Me.dtgGrupo.RowCount - 1
            If Me.dtgGrupo(gGrupo.Index, i).Value & "" = "" Then
                dtgGrupo.Rows(i).Visible = False
            End If
        Next


        '## Total de cada Detalhe
        dtgDados.Rows.Add()
        dtgDados(cReferencia.Index, Me.dtgDados.RowCount - 1).Value = "TOTAL:"
        dtgDados.Rows(dtgDados.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        dtgDados(cQtde.Index, Me.dtgDados.RowCount - 1).Value = totalQuantidadeDetalhe
        dtgDados(cBaseCalc.Index, Me.dtgDados.RowCount - 1).Value = totalBaseCalculoDetalhe
        dtgDados(cRoy.Index, Me.dtgDados.RowCount - 1).Value = totalRoyaltiesDetalhe
        dtgDados(cMkt.Index, Me.dtgDados.RowCount - 1).Value = totalMarketingDetalhe
        dtgDados(cCOB.Index, Me.dtgDados.RowCount - 1).Value = totalCOBDetalhe
        dtgDados(cBaseTotal.Index, Me.dtgDados.RowCount - 1).Value = totalBaseRepasseDetalhe
        dtgDados(cRepasse.Index, Me.dtgDados.RowCount - 1).Value = totalRepasseDetalhe

        '## Total Final
        dtgGrupo.Rows.Add()
        dtgGrupo(gGrupo.Index, Me.dtgGrupo.RowCount - 1).Value = "TOTAL:"
        dtgGrupo.Rows(dtgGrupo.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        dtgGrupo(gQtde.Index, Me.dtgGrupo.RowCount - 1).Value = totalQuantidadeGrupo
        dtgGrupo(gBaseCalculo.Index, Me.dtgGrupo.RowCount - 1).Value = totalBaseCalculoGrupo
        dtgGrupo(gRoy.Index, Me.dtgGrupo.RowCount - 1).Value = totalRoyaltiesGrupo
        dtgGrupo(gMkt.Index, Me.dtgGrupo.RowCount - 1).Value = totalMarketingGrupo
        dtgGrupo(gCOB.Index, Me.dtgGrupo.RowCount - 1).Value = totalCOBGrupo
        dtgGrupo(gBaseTotal.Index, Me.dtgGrupo.RowCount - 1).Value = totalBaseRepasseGrupo
        dtgGrupo(gRepasse.Index, Me.dtgGrupo.RowCount - 1).Value = totalRepasseGrupo

        ' Column widths are fitted only after every value, totals included, is in place.
        dtgDados.AutoResizeColumns()
        dtgGrupo.AutoResizeColumns()
        Cursor = Cursors.Default
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        ' Exports the subtotal grid through GalrovioMod.exportarExcel.
        GalrovioMod.exportarExcel(dtgGrupo, True)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Exports the detail grid the same way.
        GalrovioMod.exportarExcel(dtgDados, True)
    End Sub

End Class
