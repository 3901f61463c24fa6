Imports Npgsql

''' <summary>
''' Revision columns: leaving a revision box shows that revision of the client (client_aud at the
''' chosen rev) in the box's column.
''' </summary>
Partial Public Class frmDetalhaCliente

    ''' <summary>
    ''' All three revision boxes share this handler. The last character of the box's name picks
    ''' which column of text boxes gets filled.
    ''' </summary>
    Private Sub cbxRevisao_Leave(sender As Object, e As EventArgs) Handles cbxRevisao1.Leave, cbxRevisao2.Leave, cbxRevisao3.Leave
        Dim cbx As ComboBox = sender
        ' An empty box leaves that column as it was.
        If cbx.Text = "" Then Exit Sub
        ' cbxRevisao1 fills txtRazaoSocial1, txtCnpj1, ...; 2 and 3 likewise.
        Dim coluna As String = Strings.Right(cbx.Name, 1)
        ' Keys are text box name prefixes and values are columns of the query row. Each key gets
        ' the column suffix, so with cbxRevisao2 the key "txtCnpj" fills txtCnpj2 from
        ' inscription.
        Dim campos As New Dictionary(Of String, String) From {{"txtRazaoSocial", "corporatename"}, {"txtCnpj", "inscription"},
            {"txtClassificacao", "classificacao"}, {"txtCEP", "zipcode"}, {"txtEstado", "state"}, {"txtCidade", "city"},
            {"txtBairro", "neighborhood"}, {"txtRua", "street"}, {"txtEmail", "email"}, {"txtTelefone", "phone"}, {"txtData", "modificationdate"}}
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' The left join keeps the revision row even when its classification_id matches no
            ' classification, and the classification then shows empty.
            Using cmd As New NpgsqlCommand("SELECT aud.*, cla.name AS classificacao FROM client_aud aud " &
                    "LEFT JOIN classification cla ON cla.id=aud.classification_id WHERE aud.id=@id AND aud.rev=@rev", conn)
                cmd.Parameters.AddWithValue("@id", clientid)
                cmd.Parameters.AddWithValue("@rev", mCInt(cbx.Text))
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    ' When no audit row exists for this client at that revision, the column keeps
                    ' its earlier values.
                    If dr.Read Then
                        For Each campo In campos
                            ' Adding "" turns a database null into empty text. Every control is
                            ' looked up in gbxRevisao1, so all three columns must sit inside that
                            ' group box.
                            gbxRevisao1.Controls(campo.Key & coluna).Text = dr(campo.Value) & ""
                        Next
                        ' A null partner flag shows "Não", the same as false.
                        gbxRevisao1.Controls("txtParceiro" & coluna).Text = If(Not IsDBNull(dr("galroviopartner")) AndAlso dr("galroviopartner"), "Sim", "Não")
                    End If
                End Using
            End Using
        End Using
    End Sub
End Class
