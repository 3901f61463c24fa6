''' <summary>
''' Form for creating or editing one row of relatorio_oportunidade_licenciado, a scheduled report
''' definition. On load it fills the licensee combo, the licensee checklist and the classification
''' checklist, and for an existing record it then reads the saved row and ticks the matching
''' entries. Saving validates the inputs, joins the checked ids into comma lists, builds key and
''' field dictionaries and hands them to SalvarSql. The caller must set novo (and id when editing)
''' before the form loads, and strSQL is shared scratch text reused by every query.
''' </summary>
Public Class frmCadastrarRelatorioOportunidadeLicenciado
    Dim strSQL As String
    Public novo As Boolean
    Public id As Integer = 0

    Private Sub frmCadastrarRelatorioOportunidadeLicenciado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarLicenciados()
        carregaClassificacoes()
        ' The lists must be filled before carregarRelatorio runs, because it selects and ticks
        ' entries by matching them against items already present.
        If novo = False Then
            carregarRelatorio()
        Else
            ' New reports start out active.
            chkAtivo.Checked = True
        End If
    End Sub

    Sub carregarRelatorio()
        Using cn = ConexaoDB.GetConnection("")
            cn.Open()
            strSQL = "SELECT  licensed_id, licensed_ids_pesquisa, dias_pesquisa, estado, classification_ids, ticket_medio_minimo, email, ativo" & vbCrLf
            strSQL &= "FROM relatorio_oportunidade_licenciado" & vbCrLf
            strSQL &= "WHERE id=" & id & vbCrLf
            Dim dr = getReader(cn, strSQL)
            While dr.Read
                ' The combo item is picked by comparing Valor with licensed_id. If no licensee
                ' matches, the combo stays empty and saving will then ask for one.
                For Each item As MeuItemData In cbxLicenciado.Items
                    If item.Valor = mCInt(dr("licensed_id")) Then
                        cbxLicenciado.SelectedItem = item
                    End If
                Next
                ' Each checklist entry is ticked when its Valor text equals any id in the stored
                ' comma list. For example, "3,7" ticks the entries whose Valor is 3 and 7, and
                ' Exit For stops scanning after the first hit.
                For i As Integer = 0 To chkLicenciado.Items.Count - 1
                    For Each item In Split(dr("licensed_ids_pesquisa"), ",")
                        If CType(chkLicenciado.Items(i), MeuItemData).Valor.ToString = item Then
                            chkLicenciado.SetItemChecked(i, True)
                            Exit For
                        End If
                    Next
                Next
                For i As Integer = 0 To chkClassificacoes.Items.Count - 1
                    For Each item In Split(dr("classification_ids"), ",")
                        If CType(chkClassificacoes.Items(i), MeuItemData).Valor.ToString = item Then
                            chkClassificacoes.SetItemChecked(i, True)
                            Exit For
                        End If
                    Next
                Next
                ' estado is saved as a quoted list like 'SP','RJ'. Removing the quotes shows
                ' SP,RJ, which is the form btnSalvar_Click rebuilds.
                txtEstado.Text = Replace(dr("estado") & "", "'", "")
                txtDiasPesquisa.Text = mCInt(dr("dias_pesquisa"))
                txtTicket.Text = mCDec(dr("ticket_medio_minimo"))
                txtEmail.Text = dr("email") & ""
                ' ativo is compared as text, so anything other than "True" leaves the box as it
                ' was.
                If dr("ativo") & "" = "True" Then chkAtivo.Checked = True
            End While
            dr.Close()
        End Using
    End Sub

    Sub carregarLicenciados()
        Using cn = ConexaoDB.GetConnection("")
            cn.Open()
            ' Both lists are cleared first so a reload does not duplicate entries.
            cbxLicenciado.Items.Clear()
            chkLicenciado.Items.Clear()
            strSQL = "SELECT  id, name, oficial " & vbCrLf
            strSQL &= "FROM licensed" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            Dim dr = getReader(cn, strSQL)
            While dr.Read
                cbxLicenciado.Items.Add(New MeuItemData(dr("id"), CType(dr("name"), String)))
                ' Every licensee goes into the combo, but only the oficial ones go into the search
                ' checklist, so only those can be chosen as search ids.
                If dr("oficial") & "" = "True" Then
                    chkLicenciado.Items.Add(New MeuItemData(dr("id"), CType(dr("name"), String)))
                End If
            End While
            dr.Close()
        End Using
    End Sub

    Private Sub carregaClassificacoes()
        chkClassificacoes.Items.Clear()
        ' Grouping by id and name yields one entry per classification pair.
        strSQL = "SELECT c.id, c.name FROM classification c  " & vbCrLf
        strSQL &= "GROUP BY c.id, c.name" & vbCrLf
        strSQL &= "ORDER BY c.name" & vbCrLf

        Using cn = ConexaoDB.GetConnection("")
            cn.Open()
            Using dr = getReader(cn, strSQL)
                While dr.Read
                    chkClassificacoes.Items.Add(New MeuItemData(dr("id"), CType(dr("name"), String)))
                End While
                dr.Close()
            End Using
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' Checks run in order, and the first missing input shows its message and aborts the save.
        If cbxLicenciado.Text = "" Then
            MsgBox("Informe o licenciado a ser enviado o relatório.", MsgBoxStyle.Critical)
            Return
        End If

        If chkLicenciado.CheckedItems.Count = 0 Then
            MsgBox("Informe o licenciado a ser pesquisado.", MsgBoxStyle.Critical)
            Return
        End If

        If txtDiasPesquisa.Text = "" Then
            MsgBox("Informe o intervalo de dias para pesquisa.", MsgBoxStyle.Critical)
            Return
        End If

        If txtEmail.Text = "" Then
            MsgBox("Informe o email a ser enviado o relatório.", MsgBoxStyle.Critical)
            Return
        End If

        ' When no classification is checked, class_ids stays empty and is stored as an empty
        ' string, not NULL.
        Dim class_ids As String = ""
        If chkClassificacoes.CheckedItems.Count > 0 Then
            For i As Integer = 0 To chkClassificacoes.Items.Count - 1
                If chkClassificacoes.GetItemChecked(i) = True Then
                    If class_ids <> "" Then class_ids &= ","
                    class_ids &= CType(chkClassificacoes.Items(i), MeuItemData).Valor
                End If
            Next
        End If

        ' Ids are joined in list order, such as "2,5,9", the format carregarRelatorio splits on.
        Dim licensed_ids_pesquisa As String = ""
        For i As Integer = 0 To chkLicenciado.Items.Count - 1
            If chkLicenciado.GetItemChecked(i) = True Then
                If licensed_ids_pesquisa <> "" Then licensed_ids_pesquisa &= ","
                licensed_ids_pesquisa &= CType(chkLicenciado.Items(i), MeuItemData).Valor
            End If
        Next

        Dim Tabela As String = "relatorio_oportunidade_licenciado"
        Dim dic As New Dictionary(Of String, String)
        Dim dicCampos As New Dictionary(Of String, String)

        ' A new record takes MAX(id)+1. For example, if the query returns 5, the record gets id 6.
        strSQL = "SELECT MAX(id) FROM relatorio_oportunidade_licenciado"

        Using cn = ConexaoDB.GetConnection("")
            cn.Open()

            If novo Then
                Using dr = getReader(cn, strSQL)
                    While dr.Read
                        id = mCInt(dr(0))
                    End While
                    dr.Close()
                End Using
                id += 1
            End If

            ' The key goes in dic and the other columns in dicCampos. The values are already
            ' SQL-formatted text, hence the NULL literal for estado.
            dic.Add("id", id)
            dicCampos.Add("licensed_id", CType(cbxLicenciado.SelectedItem, MeuItemData).Valor)
            dicCampos.Add("licensed_ids_pesquisa", cSQLString(licensed_ids_pesquisa))
            dicCampos.Add("dias_pesquisa", mCInt(txtDiasPesquisa.Text))
            dicCampos.Add("classification_ids", cSQLString(class_ids))
            dicCampos.Add("ticket_medio_minimo", cSQLNumber(txtTicket.Text))
            ' Input "SP,RJ" becomes 'SP','RJ' and is then wrapped by cSQLString. An empty box
            ' stores NULL.
            If txtEstado.Text <> "" Then
                Dim estados As String = ""
                For Each est In Split(txtEstado.Text, ",")
                    If estados <> "" Then estados &= ","
                    estados &= "'" & est & "'"
                Next
                dicCampos.Add("estado", cSQLString(estados))
            Else
                dicCampos.Add("estado", "NULL")
            End If

            dicCampos.Add("email", cSQLString(txtEmail.Text))
            dicCampos.Add("ativo", getCheckSQLValue(chkAtivo.Checked))

            ' Not novo is passed to tell SalvarSql whether this is an existing record. A non-empty
            ' return is an error message, and the form then stays open.
            Dim err As String = SalvarSql(cn, dic, dicCampos, Tabela, Not novo)

            If err <> "" Then
                MsgBox("Erro ao salvar relatório." & vbCrLf & vbCrLf & err)
                Exit Sub
            End If

        End Using

        MsgBox("Relatório registrado com sucesso.", MsgBoxStyle.Information)
        ' The list form is refreshed before closing so the saved report appears in it.
        frmOportunidadeLicenciados.carregaDados()
        Me.Close()
    End Sub

    Private Sub txtEstado_Click(sender As Object, e As EventArgs) Handles txtEstado.Click
        Dim estados As New List(Of String)
        estados.Add("AC")
        estados.Add("AL")
        estados.Add("AM")
        estados.Add("AP")
        estados.Add("BA")
        estados.Add("DF")
        estados.Add("ES")
        estados.Add("GO")
        estados.Add("MA")
        estados.Add("MG")
        estados.Add("MS")
        estados.Add("MT")
        estados.Add("PA")
        estados.Add("PB")
        estados.Add("PE")
        estados.Add("PI")
        estados.Add("PR")
        estados.Add("RJ")
        estados.Add("RN")
        estados.Add("RO")
        estados.Add("RR")
        estados.Add("RS")
        estados.Add("SC")
        estados.Add("SE")
        estados.Add("SP")
        estados.Add("TO")

        ' Disposing the default instance makes the next access create a fresh form, so no state
        ' carries over from an earlier selection.
        frmSelecionaEstados.Dispose()
        frmSelecionaEstados.listaEstados = estados
        frmSelecionaEstados.estadosSelecionados = txtEstado.Text
        frmSelecionaEstados.ShowDialog()
        ' Once the modal dialog closes, its selection replaces the text box contents.
        txtEstado.Text = frmSelecionaEstados.estadosSelecionados
    End Sub
End Class
