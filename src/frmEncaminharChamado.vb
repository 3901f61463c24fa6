''' <summary>
''' Forwards a ticket to a responsible user. On load it fills fixed group and type lists, reads the
''' ticket whose id the caller put in chamadoID, and shows its data read-only. It then lists active
''' users with profile 1 as "name-id". Confirm saves situacao 2 and the chosen user id, updates the
''' current row of the frmChamados grid, and closes the form. Closing reloads the list in
''' frmChamados.
''' </summary>
Public Class frmEncaminharChamado

    Public chamadoID
    Dim strSQL As String
    Private Sub frmEncaminharChamado_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.lblId.Text = chamadoID

        Me.cbxGrupo.Items.Add("SIM")
        Me.cbxGrupo.Items.Add("BI")
        Me.cbxGrupo.Items.Add("MILLENNIUM")

        Me.cbxTipo.Items.Add("DUVIDA")
        Me.cbxTipo.Items.Add("PROBLEMA")
        Me.cbxTipo.Items.Add("ALTERACAO")
        Me.cbxTipo.Items.Add("CRIACAO")

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            strSQL = "SELECT  descricao, grupo, tipo, data_abertura" & vbCrLf
            strSQL += "FROM chamado" & vbCrLf
            ' Val keeps only the leading number, so an empty or non-numeric chamadoID queries id
            ' 0. If that matches no row, the fields stay editable.
            strSQL += "WHERE id=" & Val(chamadoID) & Chr(13) & Chr(10)

            Dim dtr As IDataReader

            dtr = getReader(conn, strSQL)
            ' The fields are locked only when a row is found.
            While dtr.Read()
                txtAssunto.Text = "" & dtr("descricao")
                cbxGrupo.Text = "" & dtr("grupo")
                cbxTipo.Text = "" & dtr("tipo")
                lblDataAbertura.Text = dtr("data_abertura") & ""
                txtAssunto.ReadOnly = True
                cbxGrupo.Enabled = False
                cbxTipo.Enabled = False
            End While
            dtr.Close()

            strSQL = "SELECT id, name FROM users u LEFT JOIN users_profile up ON up.users_id=u.id WHERE up.profiles_id=1 AND u.active='t' ORDER BY name"
            dtr = getReader(conn, strSQL)
            While dtr.Read()
                ' Each item is "name-id". Confirm takes the text after the last hyphen, so
                ' "Ana-Maria-15" gives user id 15 even when the name has hyphens.
                cbxUsuario.Items.Add(dtr("name") & "-" & dtr("id"))
            End While
            dtr.Close()
        End Using
    End Sub

    Private Sub btnConfirmar_Click(sender As Object, e As EventArgs) Handles btnConfirmar.Click
        If cbxUsuario.Text = "" Then
            MsgBox("Informe o usuário responsável.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        Dim arr As New Dictionary(Of String, String)
        Dim where As New Dictionary(Of String, String)
        Dim tableName As String = "chamado"
        Dim strErro As String

        where.Add("id", cSQLNumber(lblId.Text))
        arr.Add("situacao", "2")
        arr.Add("usuario_responsavel_id", mCInt(Split(cbxUsuario.Text, "-").Last()))

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            ' Faz o update e retorna o erro caso ocorra
            strErro = (SalvarSql(conn, where, arr, tableName, True))

            If strErro <> "" Then
                MsgBox("Erro ao encaminhar chamado." & vbCrLf & vbCrLf & strErro, MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If

            MsgBox("Chamado encaminhado com sucesso.")

            ' Writes to the grid row of the current cell, so the forwarded ticket must still be
            ' the selected row.
            frmChamados.dtgChamados("usuarioResponsavel", frmChamados.dtgChamados.CurrentCell.RowIndex).Value = getNomeUsuarioID(conn, mCInt(Split(cbxUsuario.Text, "-").Last()))
            frmChamados.dtgChamados("situacao", frmChamados.dtgChamados.CurrentCell.RowIndex).Value = "ENCAMINHADO"
        End Using

        Me.Close()
    End Sub

    Private Sub frmEncaminharChamado_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close, including one without confirming.
        frmChamados.carregarChamados()
    End Sub
End Class
