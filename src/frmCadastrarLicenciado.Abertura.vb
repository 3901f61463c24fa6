' Prepares the licensee registration form when it opens and handles its keyboard shortcuts. The
' load handler blanks the contract and date fields, locks the input controls in view mode, and
' lets the save permission re-enable the marketing and piracy groups. It then fills the revision,
' master, group and export lists from the database before loading the licensee's data. Pressing
' Enter on the revision list reloads the data for that revision, and Delete or Backspace blanks a
' focused marketing or piracy date picker.
Imports Npgsql

Partial Public Class frmCadastrarLicenciado
    Inherits System.Windows.Forms.Form

    Private Sub frmCadastrarLicenciado_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        existe = False 'inicializa novamente o existe como false para caso seja inserido algo novo ou não o registro não será duplicado

        rbtFixaPirataria.Checked = True 'verifica se é para enviar pedido fixo ou sob demanda de manuais II - Pirataria
        rbtFixaMarketing.Checked = True

        txtValidadeContrato.Text = ""
        dtpInicioContrato.Text = ""
        txtMetaInicial.Text = ""
        txtMetaFinal.Text = ""

        carregamentoInicial = True

        ' Each date field gets tomorrow's date as text, so a new record starts one day ahead of
        ' today.
        txtDataCpfInicial.Text = Today.AddDays(1)
        txtDataCpfFinal.Text = Today.AddDays(1)

        dtpCpfMktInicial.Text = Today.AddDays(1)
        dtpCpfMktFinal.Text = Today.AddDays(1)

        ' A custom format of a single space makes the picker show as empty even though it still
        ' holds a date.
        dtpFinalMarketing.Format = DateTimePickerFormat.Custom
        dtpFinalMarketing.CustomFormat = " "

        dtpInicialMarketing.Format = DateTimePickerFormat.Custom
        dtpInicialMarketing.CustomFormat = " "

        dtpFinalPirataria.Format = DateTimePickerFormat.Custom
        dtpFinalPirataria.CustomFormat = " "

        dtpInicialPirataria.Format = DateTimePickerFormat.Custom
        dtpInicialPirataria.CustomFormat = " "

        ' In view mode saving is hidden and every data control is locked, so the record can be
        ' read but not changed.
        If viewMode = True Then

            btnSalvar.Visible = False

            For Each txtD As Object In gbxDados.Controls
                ' Controls are recognised by their lowercased ToString text, which starts with the
                ' type name. Properties are set through late binding because the loop variable is
                ' Object.
                If LCase(txtD.ToString) Like "*textbox*" Then
                    txtD.readonly = True
                    txtD.backColor = Color.White
                End If

                If LCase(txtD.ToString) Like "*datetimepicker*" Then
                    txtD.enabled = False
                    txtD.backColor = Color.White
                End If

                If LCase(txtD.ToString) Like "*combobox*" Then
                    txtD.enabled = False
                    txtD.backColor = Color.White
                End If

                If LCase(txtD.ToString) Like "*checkbox*" Then
                    txtD.enabled = False
                End If
            Next

            For Each txtC As Object In gbxCobrancas.Controls
                If LCase(txtC.ToString) Like "*textbox*" Then
                    txtC.readonly = True
                    txtC.backColor = Color.White
                End If

                If LCase(txtC.ToString) Like "*combobox*" Then
                    txtC.enabled = False
                    txtC.backColor = Color.White
                End If

                If LCase(txtC.ToString) Like "*checkbox*" Then
                    txtC.enabled = False
                End If
            Next

            For Each txtDesc As Object In gbxDescontos.Controls
                If LCase(txtDesc.ToString) Like "*textbox*" Then
                    txtDesc.readonly = True
                    txtDesc.backColor = Color.White
                End If

                If LCase(txtDesc.ToString) Like "*combobox*" Then
                    txtDesc.enabled = False
                    txtDesc.backColor = Color.White
                End If

                If LCase(txtDesc.ToString) Like "*checkbox*" Then
                    txtDesc.enabled = False
                End If
            Next

            For Each txtFil As Object In TabPage2.Controls
                If LCase(txtFil.ToString) Like "*textbox*" Then
                    txtFil.readonly = True
                    txtFil.backColor = Color.White
                End If

                If LCase(txtFil.ToString) Like "*combobox*" Then
                    txtFil.enabled = False
                    txtFil.backColor = Color.White
                End If

                If LCase(txtFil.ToString) Like "*checkbox*" Then
                    txtFil.enabled = False
                End If
            Next

            For Each txtD1 As Object In TabPage3.Controls
                ' The grid is made read-only only if TabPage3 holds at least one control.
                dtgDocumentos.ReadOnly = True
            Next

            gbxMarketing.Enabled = False
            gbxPirataria.Enabled = False

        End If

        ' This runs after the view-mode block, so a granted permission re-enables the marketing
        ' and piracy groups and shows the save button again, even in view mode.
        If validaPermissao("cfgmktfechamento_edit") = False Then
            gbxPirataria.Enabled = False
            gbxMarketing.Enabled = False
        Else
            gbxMarketing.Enabled = True
            gbxPirataria.Enabled = True

            btnSalvar.Visible = True
        End If

        cbxRevisao.Items.Clear()

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")

            conn.Open()

            ' Each audited revision of the current licensee becomes an integer entry, and "ATUAL"
            ' is added last and selected so the current data is shown by default.
            strSQL = "SELECT rev FROM licensed_aud WHERE id=" & licenciadoId
            Dim readerAudit As IDataReader = getReader(conn, strSQL)

            Do While readerAudit.Read
                cbxRevisao.Items.Add(mCInt(readerAudit("rev")))
            Loop

            readerAudit.Close()

            cbxRevisao.Items.Add("ATUAL")
            cbxRevisao.Text = "ATUAL"

            cbxMaster.Items.Clear()
            ' The leading empty entry lets the user leave the field unset. The items that follow
            ' come as "id-name" through PostgreSQL's || concatenation.
            cbxMaster.Items.Add("")

            strSQL = "SELECT id||'-'||name FROM licensed "
            Dim reader As IDataReader = getReader(conn, strSQL)

            Do While reader.Read
                cbxMaster.Items.Add("" & reader.Item(0))
            Loop

            reader.Close()

            cbxGrupo.Items.Clear()
            cbxGrupo.Items.Add("")

            strSQL = "SELECT id||'-'||sim_name FROM sim_grupo "
            Dim reader2 As IDataReader = getReader(conn, strSQL)

            Do While reader2.Read
                cbxGrupo.Items.Add("" & reader2.Item(0))
            Loop

            reader2.Close()

            cbxLiberacaoExportacao.Items.Clear()
            cbxLiberacaoExportacao.Items.Add("")
            cbxLiberacaoExportacao.Items.Add("Liberação Contratual (qualquer país)")
            cbxLiberacaoExportacao.Items.Add("Liberação Contratual (países específicos)")
            cbxLiberacaoExportacao.Items.Add("Liberação Por Aditivo")
            cbxLiberacaoExportacao.Items.Add("Não Permitida")

            chkAtivo.Checked = True

            ' The dictionary is cleared before criaDocumentos runs, so reopening the form starts
            ' from an empty document set.
            dicDocumentos.Clear()
            criaDocumentos()
            carregaDadosLicenciado()

            If viewNew = True Then
                btnFilial.Visible = False
                ' RemoveAt works by position, so it drops the fourth tab and any later tabs shift
                ' down one index.
                TabControl1.TabPages.RemoveAt(3)
            End If

            'preenche os dados comuns e exhibe para confirmação
            If isRenew = True Then
                ' When renewing, this runs after the data is loaded, so the other fields keep the
                ' loaded values while validity and contract number must be entered again.
                txtValidadeContrato.Text = String.Empty
                txtNumContrato.Text = String.Empty
            End If

        End Using

    End Sub

    Private Sub frmCadastrarLicenciado_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        ' On the revision list, Enter first reloads the licensee data for the chosen revision.
        ' Then a Tab keystroke moves focus onward, for any control.
        If e.KeyCode = Keys.Enter Then
            If cbxRevisao.Focused Then
                carregaDadosLicenciado()
            End If
            SendKeys.Send("{Tab}")
        End If

        ' Delete or Backspace blanks only the date picker that has focus, using the same
        ' single-space format as on load.
        If (e.KeyCode = Keys.Delete) Or (e.KeyCode = Keys.Back) Then

            If dtpInicialMarketing.Focused Then
                dtpInicialMarketing.Format = DateTimePickerFormat.Custom
                dtpInicialMarketing.CustomFormat = " "
            End If

            If dtpFinalMarketing.Focused Then
                dtpFinalMarketing.Format = DateTimePickerFormat.Custom
                dtpFinalMarketing.CustomFormat = " "
            End If

            If dtpInicialPirataria.Focused Then
                dtpInicialPirataria.Format = DateTimePickerFormat.Custom
                dtpInicialPirataria.CustomFormat = " "
            End If

            If dtpFinalPirataria.Focused Then
                dtpFinalPirataria.Format = DateTimePickerFormat.Custom
                dtpFinalPirataria.CustomFormat = " "
            End If

        End If

    End Sub

End Class
