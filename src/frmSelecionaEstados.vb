''' <summary>
''' Dialog where the caller fills listaEstados and presets estadosSelecionados as a comma-separated
''' string. Load checks the listed states, and the two bulk buttons check or clear every entry.
''' Button1 writes the checked states back before closing.
''' </summary>
Public Class frmSelecionaEstados
    Public listaEstados As New List(Of String)
    Public estadosSelecionados As String

    Private Sub frmSelecionaEstados_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        For Each estado In listaEstados
            chkEstados.Items.Add(estado)
            ' Surrounding commas make only whole entries match, so "SP,RJ" checks SP and RJ.
            If "," & estadosSelecionados & "," Like "*," & estado & ",*" Then
                chkEstados.SetItemChecked(chkEstados.Items.Count - 1, True)
            End If
        Next

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        estadosSelecionados = ""

        For Each item In chkEstados.CheckedItems
            ' Commas go only between items, so two checked states give "A,B" and none leaves an
            ' empty string.
            If estadosSelecionados <> "" Then
                estadosSelecionados &= ","
            End If
            estadosSelecionados &= item
        Next

        Me.Close()

    End Sub

    Private Sub btnSelecionarTodos_Click(sender As Object, e As EventArgs) Handles btnSelecionarTodos.Click
        For n = 0 To chkEstados.Items.Count - 1
            chkEstados.SetItemChecked(n, True)
        Next

    End Sub

    Private Sub btnLimpar_Click(sender As Object, e As EventArgs) Handles btnLimpar.Click
        For n = 0 To chkEstados.Items.Count - 1
            chkEstados.SetItemChecked(n, False)
        Next

    End Sub

End Class
