Imports Npgsql

''' <summary>
''' Editor of one CFOP (sim_cfop): code, description, licensee and the invoice type it gives that
''' licensee's items. frmCFOPs opens it with CfopID set to the row's id, or to the next free id for
''' a new CFOP; the attachments are kept by frmAnexosCFOP.
''' </summary>
Public Class frmCadastrarCFOP
    ''' <summary>
    ''' Serves both as the key that is read and as the explicit id written by the INSERT. The caller
    ''' supplies a free id for a new CFOP.
    ''' </summary>
    Public CfopID As Integer
    ''' <summary>
    ''' True once the row exists in sim_cfop, either because Load found it or because a save
    ''' succeeded. It picks UPDATE over INSERT and unlocks the attachments.
    ''' </summary>
    Private gravado As Boolean

    ''' <summary>
    ''' The two combos are filled before the CFOP is read, because selecionar can only pick items
    ''' that are already in them. When no row is found, the form stays blank and gravado stays
    ''' False, which makes it a new CFOP.
    ''' </summary>
    Private Sub frmCadastrarCFOP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr = getReader(conn, "SELECT id, name FROM licensed ORDER BY name")
                While dr.Read()
                    cbxLicenciado.Items.Add(New MeuItemData(mCInt(dr("id")), dr("name") & ""))
                End While
            End Using
            Using dr = getReader(conn, "SELECT id, sim_tipo FROM sim_tipo_nota ORDER BY sim_tipo")
                While dr.Read()
                    cbxTipoNota.Items.Add(New MeuItemData(mCInt(dr("id")), dr("sim_tipo") & ""))
                End While
            End Using
            Using cmd As New NpgsqlCommand("SELECT sim_codigo, sim_descricao, licensed_id, invoicetypecfopentity_sim_tipo_nota_id FROM sim_cfop WHERE id=@id", conn)
                cmd.Parameters.AddWithValue("@id", CfopID)
                Using dr = cmd.ExecuteReader()
                    If dr.Read() Then
                        gravado = True
                        txtCodigo.Text = dr("sim_codigo") & ""
                        txtDescricao.Text = dr("sim_descricao") & ""
                        selecionar(cbxLicenciado, mCInt(dr("licensed_id")))
                        selecionar(cbxTipoNota, mCInt(dr("invoicetypecfopentity_sim_tipo_nota_id")))
                    End If
                End Using
            End Using
        End Using
    End Sub

    Private Sub selecionar(cbx As ComboBox, id As Integer)
        ' Matches on mCInt of each item's Valor. When no item matches, SelectedItem becomes
        ' Nothing and the combo shows empty, so Salvar asks for a choice again.
        cbx.SelectedItem = cbx.Items.Cast(Of MeuItemData).FirstOrDefault(Function(i) mCInt(i.Valor) = id)
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' The numeric check comes before the CInt of the code in the INSERT/UPDATE parameters.
        If Not IsNumeric(txtCodigo.Text) OrElse txtDescricao.Text.Trim = "" Then
            MsgBox("Informe o código e a descrição do CFOP.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The TypeOf test rejects both an empty selection and anything else in the combo that is
        ' not a list item.
        If Not TypeOf cbxLicenciado.SelectedItem Is MeuItemData OrElse Not TypeOf cbxTipoNota.SelectedItem Is MeuItemData Then
            MsgBox("Selecione o licenciado e o tipo de nota.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Both statements use the same five parameters, so a single parameter set serves either
        ' branch.
        Dim sql = If(gravado,
                     "UPDATE sim_cfop SET sim_codigo=@codigo, sim_descricao=@descricao, licensed_id=@licenciado, invoicetypecfopentity_sim_tipo_nota_id=@tipo WHERE id=@id",
                     "INSERT INTO sim_cfop (id, sim_codigo, sim_descricao, licensed_id, invoicetypecfopentity_sim_tipo_nota_id) VALUES (@id, @codigo, @descricao, @licenciado, @tipo)")
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand(sql, conn)
                cmd.Parameters.AddWithValue("@id", CfopID)
                cmd.Parameters.AddWithValue("@codigo", CInt(txtCodigo.Text))
                cmd.Parameters.AddWithValue("@descricao", txtDescricao.Text.Trim)
                cmd.Parameters.AddWithValue("@licenciado", mCInt(DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor))
                cmd.Parameters.AddWithValue("@tipo", mCInt(DirectCast(cbxTipoNota.SelectedItem, MeuItemData).Valor))
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' From here on, later saves update this same id and the attachments button is allowed.
        gravado = True
        MsgBox("CFOP salvo com sucesso.", MsgBoxStyle.Information)
        ' Refreshes frmCFOPs so the list shows the saved code and description.
        frmCFOPs.carregarCFOPs()
    End Sub

    Private Sub btnAnexos_Click(sender As Object, e As EventArgs) Handles btnAnexos.Click
        If Not gravado Then
            MsgBox("Salve o CFOP antes de incluir anexos.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A fresh default instance gets idCFOP before Show, so it does not keep the previous
        ' CFOP's attachments.
        frmAnexosCFOP.Dispose()
        frmAnexosCFOP.idCFOP = CfopID
        frmAnexosCFOP.Show()
    End Sub
End Class
