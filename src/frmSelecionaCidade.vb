''' <summary>
''' Dialog where the caller fills listaCidades and presets cidadesSelecionadas; Load checks the
''' matching cities, and the button writes the checked ones back before closing.
''' </summary>
Public Class frmSelecionaCidade
    Public listaCidades As New List(Of String)
    Public cidadesSelecionadas As String

    Private Sub frmSelecionaCidade_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        For Each cidade In listaCidades
            chkCidades.Items.Add(cidade)
            ' Wrapping both sides in semicolons matches whole names only, so "Rio" won't match
            ' "Rio Claro;".
            If ";" & cidadesSelecionadas & ";" Like "*;" & cidade & ";*" Then
                chkCidades.SetItemChecked(chkCidades.Items.Count - 1, True)
            End If
        Next

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        cidadesSelecionadas = ""

        For Each item In chkCidades.CheckedItems
            cidadesSelecionadas &= item & ";"
        Next

        Me.Close()

    End Sub
End Class
