Imports Npgsql

''' <summary>
''' The tickets list: the logged user's tickets (opened by or assigned to the user; every ticket for
''' the ADMINISTRADOR profile). A double-click opens frmCadastrarChamado for the ticket; Encaminhar
''' opens frmEncaminharChamado, which writes into this grid and reloads it.
''' </summary>
Public Class frmChamados

    Private Sub frmChamados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarChamados()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch on each call. The query starts with WHERE 1=1 so that each
    ''' optional filter can be appended as an AND clause. Rows come back newest first, highest id on
    ''' top.
    ''' </summary>
    Public Sub carregarChamados()
        dtgChamados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Dim sql As String = "SELECT c.id, c.data_abertura, c.descricao, c.grupo, c.tipo, c.situacao, c.data_previsao, c.destacar_usuario, " &
                "ua.name AS abertura, ur.name AS responsavel FROM chamado c " &
                "LEFT JOIN users ua ON ua.id=c.usuario_abertura_id LEFT JOIN users ur ON ur.id=c.usuario_responsavel_id WHERE 1=1 "
            ' Only a profile other than ADMINISTRADOR limits the rows to tickets the user opened
            ' or is responsible for. The @usuario parameter is still added below, and it simply
            ' goes unused when this clause is absent.
            If getPerfilUsuarioID(conn, frmMenu.usuarioLogadoID) <> "ADMINISTRADOR" Then
                sql &= "AND (c.usuario_abertura_id=@usuario OR c.usuario_responsavel_id=@usuario) "
            End If
            ' COALESCE keeps tickets whose situacao is null when closed ones are hidden, since a
            ' plain NULL <> '4' would filter them out too.
            If Not chkEncerrados.Checked Then sql &= "AND COALESCE(c.situacao, '') <> '4' "
            Using cmd As New NpgsqlCommand(sql & "ORDER BY c.id DESC", conn)
                cmd.Parameters.AddWithValue("@usuario", frmMenu.usuarioLogadoID)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' Appending "" turns DBNull into an empty string. The values must follow
                        ' the grid's column order, because Rows.Add fills the columns by position.
                        Dim linha As Integer = dtgChamados.Rows.Add(dr("id"), dr("data_abertura") & "", dr("descricao") & "", dr("grupo") & "", dr("tipo") & "",
                            dr("abertura") & "", dr("responsavel") & "", descricaoSituacao(dr("situacao") & ""), dr("data_previsao") & "")
                        ' The ticket with news for this user (destacar_usuario) stands out until they open it.
                        If mCInt(dr("destacar_usuario")) = frmMenu.usuarioLogadoID Then
                            dtgChamados.Rows(linha).DefaultCellStyle.Font = New Font(dtgChamados.Font, FontStyle.Bold)
                        End If
                    End While
                End Using
            End Using
        End Using
        dtgChamados.AutoResizeColumns()
    End Sub

    ''' <summary>situacao as frmCadastrarChamado and frmEncaminharChamado write it: 1 opened, 2 forwarded, 3 answered, 4 closed.</summary>
    Private Function descricaoSituacao(situacao As String) As String
        ' Codes not listed fall through to the last line and are shown as they are. A null
        ' situacao reaches here as an empty string and shows as a blank cell.
        Select Case situacao
            Case "1" : Return "ABERTO"
            Case "2" : Return "ENCAMINHADO"
            Case "3" : Return "EM ATENDIMENTO"
            Case "4" : Return "ENCERRADO"
        End Select
        Return situacao
    End Function

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        carregarChamados()
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        abrirChamado(0)
    End Sub

    Private Sub dtgChamados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgChamados.CellDoubleClick
        ' A double-click on the column header arrives with RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        abrirChamado(mCInt(dtgChamados("id", e.RowIndex).Value))
    End Sub

    Private Sub abrirChamado(id As Integer)
        ' Disposing the default instance makes the next reference create a new form, so the editor
        ' never keeps a previous ticket's state. Id 0, sent by Novo, stands for a new ticket.
        frmCadastrarChamado.Dispose()
        frmCadastrarChamado.chamadoID = id
        ' Reloading the list when the editor closes makes any changes saved there show up in the
        ' grid.
        AddHandler frmCadastrarChamado.FormClosed, Sub() carregarChamados()
        frmCadastrarChamado.Show()
    End Sub

    Private Sub btnEncaminhar_Click(sender As Object, e As EventArgs) Handles btnEncaminhar.Click
        ' Forwarding needs a selected row. ShowDialog keeps this form blocked until the forwarding
        ' form closes.
        If dtgChamados.CurrentCell Is Nothing Then Exit Sub
        frmEncaminharChamado.Dispose()
        frmEncaminharChamado.chamadoID = dtgChamados("id", dtgChamados.CurrentCell.RowIndex).Value
        frmEncaminharChamado.ShowDialog()
    End Sub
End Class
