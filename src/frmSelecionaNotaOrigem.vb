' Links each item of a return invoice to the invoice it came from and saves that link. On load the
' return items fill one grid, and each row's Tag keeps its NotaItem. Entering a row looks up
' candidate source invoices by that item's EAN and lists them in the second grid, with each Tag
' holding the Nota. A double-click copies the chosen invoice onto the selected return rows. Saving
' then writes the source model, number and series of every linked row, keyed by item id.
' notaDevolucao must be set before the form loads.
Imports System.Windows
Imports Npgsql

Public Class frmSelecionaNotaOrigem

    Public notaDevolucao As Nota
    Private dicNotasOrigens As Dictionary(Of Integer, Nota) = New Dictionary(Of Integer, Nota)

    Private Sub frmSelecionaNotaOrigem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtgNotasOrigem.AllowUserToAddRows = False
        dtgNotasOrigem.ReadOnly = True
        dtgNotasOrigem.AllowUserToDeleteRows = False
        dtgNotasOrigem.AllowUserToResizeRows = False

        dtgNotaDevolucao.AllowUserToAddRows = False
        dtgNotaDevolucao.ReadOnly = True
        dtgNotaDevolucao.AllowUserToDeleteRows = False
        dtgNotaDevolucao.AllowUserToResizeRows = False

        carregaItensNotaDevolucao()
    End Sub

    Public Sub carregaItensNotaDevolucao()
        For Each i As NotaItem In notaDevolucao.listaItens
            dtgNotaDevolucao.Rows.Add()
            ' The NotaItem stays on the row so btnSalvar_Click can read its id.
            dtgNotaDevolucao.Rows(dtgNotaDevolucao.RowCount - 1).Tag = i
            dtgNotaDevolucao.Item(dReferencia.Index, dtgNotaDevolucao.RowCount - 1).Value = i.produto.referencia
            dtgNotaDevolucao.Item(dEan.Index, dtgNotaDevolucao.RowCount - 1).Value = i.produto.ean
            dtgNotaDevolucao.Item(dDescricao.Index, dtgNotaDevolucao.RowCount - 1).Value = i.produto.descricao
            dtgNotaDevolucao.Item(dTipoNota.Index, dtgNotaDevolucao.RowCount - 1).Value = i.tipo
            dtgNotaDevolucao.Item(dQtde.Index, dtgNotaDevolucao.RowCount - 1).Value = i.qtde
        Next
    End Sub

    Private Sub dtgNotaDevolucao_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dtgNotaDevolucao.CellEnter
        If e.RowIndex < 0 Then Exit Sub
        ' Runs on every cell entry, so moving between columns of one row repeats the lookup and
        ' rebuilds the source grid.
        dicNotasOrigens = getNotasOrigem(notaDevolucao.licensed_id, notaDevolucao.cnpj, dtgNotaDevolucao.Item(dEan.Index, e.RowIndex).Value)

        dtgNotasOrigem.Rows.Clear()
        For Each i As Nota In dicNotasOrigens.Values
            dtgNotasOrigem.Rows.Add()
            dtgNotasOrigem.Item(oNota.Index, dtgNotasOrigem.RowCount - 1).Tag = i
            dtgNotasOrigem.Item(oNota.Index, dtgNotasOrigem.RowCount - 1).Value = i.numero
            dtgNotasOrigem.Item(oData.Index, dtgNotasOrigem.RowCount - 1).Value = Format(i.data, "dd/MM/yyyy")
            ' Only the first item's type and quantity are shown for each source invoice.
            dtgNotasOrigem.Item(oTipo.Index, dtgNotasOrigem.RowCount - 1).Value = i.listaItens.Item(0).tipo
            dtgNotasOrigem.Item(oQtde.Index, dtgNotasOrigem.RowCount - 1).Value = i.listaItens.Item(0).qtde
        Next
    End Sub

    Private Sub dtgNotasOrigem_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgNotasOrigem.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' Every selected return row gets the chosen source, and a row with several selected cells
        ' is simply written more than once.
        For Each i In dtgNotaDevolucao.SelectedCells
            dtgNotaDevolucao.Item(dNotaOrigem.Index, i.rowindex).Value = dtgNotasOrigem.Item(oNota.Index, e.RowIndex).Value
            ' The cell Tag carries the whole Nota, so btnSalvar_Click can get the model and
            ' series, which the grid does not show.
            dtgNotaDevolucao.Item(dNotaOrigem.Index, i.rowindex).Tag = dtgNotasOrigem.Item(oNota.Index, e.RowIndex).Tag
        Next
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Dim dicInsert As Dictionary(Of String, String) = New Dictionary(Of String, String)
        Dim dic As Dictionary(Of String, String) = New Dictionary(Of String, String)

        Dim tabelaInsert As String = "invoice_item"

        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()
            For i As Integer = 0 To dtgNotaDevolucao.RowCount - 1
                ' Appending "" turns a Nothing value into an empty string, so rows with no source
                ' are skipped.
                If dtgNotaDevolucao.Item(dNotaOrigem.Index, i).Value & "" <> "" Then
                    dicInsert.Clear()
                    dic.Clear()

                    Dim notaOrigem As New Nota
                    notaOrigem = dtgNotaDevolucao.Item(dNotaOrigem.Index, i).Tag

                    Dim notaItem As New NotaItem
                    notaItem = dtgNotaDevolucao.Rows(i).Tag

                    ' dicInsert holds the key of the invoice_item row, and dic holds the columns
                    ' to set on it.
                    dicInsert.Add("id", notaItem.id)

                    dic.Add("canceledinvoicemodel", cSQLString(notaOrigem.modelo))
                    dic.Add("canceledinvoicenumber", cSQLString(notaOrigem.numero))
                    dic.Add("canceledinvoiceserie", cSQLString(notaOrigem.serie))

                    Dim msg = SalvarSql(cn, dicInsert, dic, tabelaInsert, True)
                    ' A non-empty message means the save failed. It stops the loop at that row and
                    ' leaves the form open.
                    If msg <> "" Then
                        MsgBox("Erro ao salvar." & vbNewLine & vbNewLine & msg)
                        Exit Sub
                    End If
                End If
            Next
        End Using

        ' Reached when no row returned a message, including when no row had a source.
        MsgBox("Salvo com sucesso", vbInformation)
        Me.Close()

    End Sub
End Class
