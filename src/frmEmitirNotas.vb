''' <summary>
''' Emitir Notas Royalties, Marketing, Pirataria and E-commerce: the closings of the month with an
''' amount of the screen's kind, their recipient and note; Emitir issues the checked ones through
''' EmissaoNotas.emitirNota and shows each number returned.
''' </summary>
Public Class frmEmitirNotas
    Private ReadOnly tipo As String

    Public Sub New(tipo As String)
        InitializeComponent()
        Me.tipo = tipo
    End Sub

    Private Sub frmEmitirNotas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtpMes.Value = firstDayOfMonth(Today.AddMonths(-1))
        consultar()
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        consultar()
    End Sub

    Private Sub consultar()
        dtgDados.Rows.Clear()
        For Each f As DataRow In fechamentosNota(tipo, firstDayOfMonth(dtpMes.Value)).Rows
            Dim linha = dtgDados.Rows.Add(False, f("nome") & "", If(CBool(f("complemento")), f("nome_nota") & "", "Sem complemento financeiro"), mCDec(f("valor")), f("nota") & "")
            dtgDados("cNome", linha).Tag = f("id")
        Next
    End Sub

    Private Sub btnEmitir_Click(sender As Object, e As EventArgs) Handles btnEmitir.Click
        dtgDados.EndEdit()
        For Each linha As DataGridViewRow In dtgDados.Rows
            If Not CBool(linha.Cells("cEmitir").Value) Then Continue For
            Dim numero = emitirNota(tipo, linha.Cells("cNome").Tag)
            If numero = "" Then Continue For
            linha.Cells("cNota").Value = numero
            linha.Cells("cEmitir").Value = False
        Next
    End Sub

End Class
