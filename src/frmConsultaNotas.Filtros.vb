' Prepares the note-query form: Load fills the filter combo boxes and the note-type check list
' from fixed lists and from PostgreSQL lookup tables, sets up the data and summary grids, and
' attaches context menus. It runs the query on its own when a panel or licensee filter was preset.
' CarregaLicenciados reads cbxOficial, so that combo must be set before the licensee list loads.
' getFiliais depends on a licensee already being selected, and Consultar wraps RealizarConsulta
' with a wait cursor and an error message. The SQL text passes through the shared strSQL field.
Imports Npgsql
Partial Public Class frmConsultaNotas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: cbxOficial is set before CarregaLicenciados, and the licensee list is
    ''' loaded before the preset licensee is matched against it.
    ''' </summary>
    Private Sub frmConsultaNotas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        dtgDados.ShowCellToolTips = False

        Call carregaDadosConferencia()

        cbxCancelado.Items.Clear()
        cbxCancelado.Items.Add(New MeuItemData(1, "Todos"))
        cbxCancelado.Items.Add(New MeuItemData(2, "Notas Canceladas"))
        cbxCancelado.Items.Add(New MeuItemData(3, "Ativo"))
        cbxCancelado.SelectedIndex = 0

        cbxOrigem.Items.Clear()
        cbxOrigem.Items.Add(New MeuItemData(1, "TODOS"))
        cbxOrigem.Items.Add(New MeuItemData(2, "PROPRIOS"))
        cbxOrigem.Items.Add(New MeuItemData(3, "TERCEIROS"))

        cbxValidado.Items.Clear()
        carregaComboValidos()

        cbxConferenciaXML.Items.Clear()
        cbxConferenciaXML.Items.Add(New MeuItemData(1, "Todos"))
        cbxConferenciaXML.Items.Add(New MeuItemData(2, "Validado"))
        cbxConferenciaXML.Items.Add(New MeuItemData(3, "Divergente"))
        cbxConferenciaXML.Items.Add(New MeuItemData(4, "Invalido"))
        cbxConferenciaXML.Items.Add(New MeuItemData(5, "Rejeitado"))
        cbxConferenciaXML.Items.Add(New MeuItemData(6, "Não conferido"))
        cbxConferenciaXML.Items.Add(New MeuItemData(7, "Aprovado"))
        cbxConferenciaXML.SelectedIndex = 0

        ' FindStringExact returns -1 when no item has exactly this text, and setting SelectedIndex
        ' to -1 leaves the combo with no selection.
        cbxConferido.SelectedIndex = cbxConferido.FindStringExact("Todos")

        ' With "Oficial" selected, CarregaLicenciados lists only licensees whose oficial column is
        ' 't'.
        cbxOficial.SelectedIndex = cbxOficial.FindStringExact("Oficial")

        Call CarregaLicenciados()

        ' Skips the blank string entry at index 0 and selects each item whose Valor matches
        ' filtroLicenciado. The loop never exits early, so if several items match, the last one
        ' stays selected. If none matches, the selection is left unchanged.
        If filtroLicenciado > 0 Then
            Dim obj As Object
            For Each obj In cbxLicenciado.Items
                If obj Is Nothing OrElse obj.GetType() Is GetType(String) Then
                Else
                    If mCInt(CType(obj, MeuItemData).Valor) = mCInt(filtroLicenciado) Then
                        cbxLicenciado.SelectedItem = obj
                    End If
                End If
            Next
        End If

        cbxTipoMovimento.Items.Clear()
        ' The empty first entry lets the movement-type field be left blank.
        cbxTipoMovimento.Items.Add("")
        cbxTipoMovimento.Items.Add("ENTRADA")
        cbxTipoMovimento.Items.Add("SAIDA")
        cbxTipoMovimento.Text = ""

        cbxBonificacao.Items.Clear()
        cbxBonificacao.Items.Add("")
        cbxBonificacao.Items.Add("Autorizada")
        cbxBonificacao.Items.Add("Não autorizada")

        chkTiposDeNotas.Items.Clear()

        ' One connection serves three lookups in turn. Each reader is closed before the next
        ' getReader call because an Npgsql connection allows only one open reader at a time.
        Using dbSim As NpgsqlConnection = ConexaoDB.GetConnection("")
            Dim rst As NpgsqlDataReader
            dbSim.Open()

            strSQL = "Select id, sim_tipo FROM sim_tipo_nota ORDER BY sim_tipo "

            rst = getReader(dbSim, strSQL)

            With rst
                Do While .Read()
                    chkTiposDeNotas.Items.Add(New MeuItemData(rst("id"), rst("sim_tipo")))
                Loop
                rst.Close()
            End With

            cbxPais.Items.Clear()
            cbxPais.Items.Add("")
            strSQL = "SELECT pais FROM fap_pais_origem ORDER BY pais"
            rst = getReader(dbSim, strSQL)
            With rst
                Do While .Read()
                    ' Appending "" turns the field into a string, so a null country becomes an
                    ' empty entry instead of an error.
                    cbxPais.Items.Add(rst("pais") & "")
                Loop
                rst.Close()
            End With

            cbxClassificacao.Items.Clear()
            cbxClassificacao.Items.Add("")
            strSQL = "SELECT id, name FROM classification ORDER BY name"
            rst = getReader(dbSim, strSQL)
            With rst
                Do While .Read()
                    cbxClassificacao.Items.Add(New MeuItemData(rst("id"), rst("name")))
                Loop
                rst.Close()
            End With
        End Using

        ' The dates are reset only when no licensee filter is preset, which gives a default range
        ' from one month before today through today.
        If filtroLicenciado <= 0 Then
            dtpInicial.Value = Today.AddMonths(-1)
            dtpFinal.Value = Today
        End If

        dtgDados.AllowUserToAddRows = False
        dtgDados.AllowUserToResizeRows = False
        dtgDados.ReadOnly = True

        dtgResumo.AllowUserToAddRows = False
        dtgResumo.AllowUserToResizeRows = False
        dtgResumo.ReadOnly = True
        ' Adds nine rows, indexes 0 to 8. Column 0 holds these labels and column 1 is left for the
        ' values.
        dtgResumo.Rows.Add(9)
        dtgResumo.Item(0, 0).Value = "Royalties Cobrados:  "
        dtgResumo.Item(0, 1).Value = "Royalties Descontados: "
        dtgResumo.Item(0, 2).Value = "Royalties Saldo: "
        dtgResumo.Item(0, 3).Value = "Total NF Saída: "
        dtgResumo.Item(0, 4).Value = "Total NF Entrada: "
        dtgResumo.Item(0, 5).Value = "Total Produtos: "
        dtgResumo.Item(0, 6).Value = "Valor Entrada: "
        dtgResumo.Item(0, 7).Value = "Valor Saldo: "
        dtgResumo.Item(0, 8).Value = "Quantidade de Notas: "

        ' The selection colours are set equal to the normal colours, so clicking a summary cell
        ' doesn't change its look.
        dtgResumo.Columns(0).DefaultCellStyle.BackColor = Color.LightBlue
        dtgResumo.Columns(0).DefaultCellStyle.SelectionBackColor = Color.LightBlue
        dtgResumo.Columns(0).DefaultCellStyle.SelectionForeColor = Color.Black

        dtgResumo.Columns(1).DefaultCellStyle.BackColor = Color.White
        dtgResumo.Columns(1).DefaultCellStyle.SelectionBackColor = Color.White
        dtgResumo.Columns(1).DefaultCellStyle.SelectionForeColor = Color.Black

        imagem = ImageList1.Images.Item(0)

        imagem = ImageList1.Images.Item(0)

        ' The key-entry menu is attached only to the chaveEletronica column, and only when the
        ' invoice_edit permission is granted.
        If validaPermissao("invoice_edit") Then
            Dim cms2 = New ContextMenuStrip()
            cms2.Items.Add("Incluir Chave Eletrônica")
            AddHandler cms2.Items(cms2.Items.Count - 1).Click, Sub(a, b) incluirChave()
            dtgDados.Columns("chaveEletronica").ContextMenuStrip = cms2
        End If

        ' Both items share one menu on the checkbox column. Assigning it a second time after
        ' adding the second item has the same effect.
        Dim cms = New ContextMenuStrip()
        cms.Items.Add("Selecionar Todos")
        AddHandler cms.Items(cms.Items.Count - 1).Click, Sub(a, b) selecionarTodos()
        dtgDados.Columns("chkDeletarNotaInvalida").ContextMenuStrip = cms
        cms.Items.Add("Deselecionar Todos")
        AddHandler cms.Items(cms.Items.Count - 1).Click, Sub(a, b) deselecionarTodos()
        dtgDados.Columns("chkDeletarNotaInvalida").ContextMenuStrip = cms

        ' This menu belongs to the whole grid. In columns that have their own menu, the column
        ' menu takes precedence when a cell there is right-clicked.
        Dim cms1 = New ContextMenuStrip()
        cms1.Items.Add("Pesquisar esta célula.")
        AddHandler cms1.Items(cms1.Items.Count - 1).Click, Sub(a, b) filtracelula()
        cms1.Items.Add("Digitar texto para pesquisa.")
        AddHandler cms1.Items(cms1.Items.Count - 1).Click, Sub(a, b) digitarTexto()
        cms1.Items.Add("Mostrar tudo.")
        AddHandler cms1.Items(cms1.Items.Count - 1).Click, Sub(a, b) exibirtudo()

        dtgDados.ContextMenuStrip = cms1

        ' Reuses the button handler to run the query at once when the form was opened with a
        ' preset panel or licensee filter.
        If filtroPainel <> "" Or filtroLicenciado > 0 Then
            Call btnConsultar_Click(sender, e)
        End If

    End Sub

    Public Sub carregaComboValidos()
        cbxValidado.Items.Clear()
        cbxValidado.Items.Clear()
        cbxValidado.Items.Add(New MeuItemData(1, "Todos"))
        cbxValidado.Items.Add(New MeuItemData(2, "Válidos"))
        cbxValidado.Items.Add(New MeuItemData(3, "Inválidos"))
        cbxValidado.SelectedIndex = cbxValidado.FindStringExact("Todos")
    End Sub

    ''' <summary>
    ''' Lists the branches of the selected licensee: first the fixed entries "Todas" and "Matriz",
    ''' then rows from licensed_filiais. With no licensee text the combo is simply left empty.
    ''' </summary>
    Public Sub getFiliais()
        cbxFilial.Items.Clear()

        If (cbxLicenciado.Text & "") <> "" Then
            cbxFilial.Items.Add(New MeuItemData("Todas", "Todas"))
            cbxFilial.Items.Add(New MeuItemData("Matriz", "Matriz"))

            Dim rst As IDataReader

            Using db As NpgsqlConnection = ConexaoDB.GetConnection("")
                db.Open()

                strSQL = "Select  " & _
                    "codigo_filial, " & _
                    "descricao " & vbCrLf
                strSQL += "FROM licensed_filiais" & vbCrLf
                ' The licensee id comes from the Valor of the selected item, so this line expects
                ' SelectedItem to be a MeuItemData.
                strSQL += "WHERE licensed_id=" & CType(cbxLicenciado.SelectedItem, MeuItemData).Valor & vbCr & vbLf

                rst = getReader(db, strSQL)

                With rst
                    Do While .Read()
                        cbxFilial.Items.Add(New MeuItemData(rst("codigo_filial"), rst("descricao")))
                    Loop
                End With

                rst.Close()
            End Using
        End If
    End Sub

    Private Sub CarregaLicenciados()
        Dim rst As IDataReader

        cbxLicenciado.Items.Clear()
        cbxLicenciado.Items.Add("")

        Using db As NpgsqlConnection = ConexaoDB.GetConnection("")
            db.Open()

            strSQL = "Select  " & _
                "id, " & _
                "name " & vbCrLf
            strSQL += "FROM licensed" & vbCrLf
            If cbxOficial.Text <> "Todos" Then
                If cbxOficial.Text = "Oficial" Then
                    strSQL += " where oficial = 't'" & vbCrLf
                Else
                    strSQL += " where oficial <> 't'" & vbCrLf
                End If
            End If
            strSQL += "ORDER BY name" & vbCrLf

            rst = getReader(db, strSQL)

            With rst
                Do While .Read()
                    cbxLicenciado.Items.Add(New MeuItemData(rst("id"), rst("name")))
                Loop
            End With

            rst.Close()
        End Using
    End Sub

    Private Function ObterCondicaoValidado() As String
        If cbxValidado.Text = "Válidos" Then
            Return "true"
        ElseIf cbxValidado.Text = "Inválidos" Then
            Return "false"
        End If
        Return ""
    End Function

    Public Sub filtracelula()
        ' The filter uses the value and column of the current cell, and does nothing without one.
        If dtgDados.CurrentCell Is Nothing Then Exit Sub
        FiltraValorCelula(dtgDados, CStr(dtgDados.CurrentCell.Value), dtgDados.CurrentCell.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Like filtracelula, it needs a current cell, because the column to filter comes from that
    ''' cell.
    ''' </summary>
    Public Sub digitarTexto()
        If dtgDados.CurrentCell Is Nothing Then Exit Sub
        FiltraValorDigitado(dtgDados, dtgDados.CurrentCell.ColumnIndex)
    End Sub

    Public Sub exibirtudo()
        mostrarTudo(dtgDados)
    End Sub

    ''' <summary>
    ''' Right-aligns the numeric columns and formats the money columns as "N2", which shows two
    ''' decimals with culture-dependent group separators. Dates are shown as day/month/year, and the
    ''' deletion checkbox column is unlocked so it can be ticked.
    ''' </summary>
    Public Sub formataGrid()

        dtgResumo.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("numero").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("serie").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("totalProdutos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("royalties").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("cRoyMkt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("valorTotalNota").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgDados.Columns("baseCalculo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dtgDados.Columns("data").DefaultCellStyle.Format = "dd/MM/yyyy"
        dtgDados.Columns("totalProdutos").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("royalties").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("cRoyMkt").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("valorTotalNota").DefaultCellStyle.Format = "N2"
        dtgDados.Columns("baseCalculo").DefaultCellStyle.Format = "N2"

        dtgDados.Columns("chkDeletarNotaInvalida").ReadOnly = False

    End Sub

    Public Sub Consultar()

        ' DoEvents lets the wait cursor paint before a long query blocks the UI thread.
        Dim oldStatus As Cursor = Cursor.Current
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor
        Application.DoEvents()

        ' On failure the message goes to the console and the user sees only a generic box. The
        ' cursor is restored on both paths.
        Try
            RealizarConsulta()
        Catch ex As Exception
            Cursor.Current = oldStatus
            Console.Write(ex.Message)
            MsgBox("Error ao realizar consulta.")
        End Try

        Cursor.Current = oldStatus
        Application.DoEvents()

    End Sub

End Class
