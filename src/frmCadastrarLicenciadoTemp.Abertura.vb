' Prepares the licensee registration form when it opens. The load handler locks editing in view
' mode and fills the two combo boxes from the database over one connection. It then shows the
' buttons that match the user's permission, rebuilds the documents dictionary and loads the
' licensee data last. Escape closes the form, and Enter moves focus forward like Tab.
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Text
Imports Aspose.Cells
Imports Npgsql
Imports WinControls.ListView

Partial Public Class frmCadastrarLicenciadoTemp
    Inherits System.Windows.Forms.Form

    Private WithEvents pdfPreview As AxAcroPDFLib.AxAcroPDF

    Private Sub frmCadastrarLicenciado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        existe = False

        If viewMode Then
            bloquearAlteracoes()
        End If

        ' Starts disabled, and only the licensed_edit branch below turns it back on, even in view
        ' mode.
        chkBloqueado.Enabled = False

        ' Both queries share this connection, so each reader is closed before the next query.
        Using mydb = ConexaoDB.GetConnection("")
            mydb.Open()

            cbxMaster.Items.Clear()
            ' The blank first item allows no selection; a row with id 5 and name Loja appears as
            ' "5-Loja".
            cbxMaster.Items.Add("")
            strSQL = "SELECT id||'-'||name FROM licensed "
            Dim reader As IDataReader = getReader(mydb, strSQL)

            Do While reader.Read()
                ' Concatenating with "" turns the value into text, and a DBNull becomes "".
                cbxMaster.Items.Add("" & reader.Item(0))
            Loop
            reader.Close()

            cbxGrupo.Items.Clear()
            cbxGrupo.Items.Add("")
            strSQL = "SELECT id||'-'||sim_name FROM sim_grupo "
            reader = getReader(mydb, strSQL)

            Do While reader.Read()
                cbxGrupo.Items.Add("" & reader.Item(0))
            Loop
            reader.Close()

        End Using

        If validaPermissao("licensed_edit") = False Then
            btnFinalizarContrato.Visible = False
            btnInformarJuridico.Visible = True
        Else
            btnFinalizarContrato.Visible = True
            btnInformarJuridico.Visible = False
            chkBloqueado.Enabled = True
        End If

        ' Emptied first so criaDocumentos starts from an empty dictionary.
        dicDocumentos1.Clear()
        criaDocumentos()

        ' Runs after the combo boxes are filled, so their items already exist when the data is
        ' loaded.
        carregaDadosLicenciado()

    End Sub

    ''' <summary>
    ''' Matches controls by the lowercased text of ToString, which for WinForms controls begins with
    ''' the type name, such as "system.windows.forms.textbox, text: ...".
    ''' </summary>
    Sub bloquearAlteracoes()
        btnSalvar.Visible = False

        For Each ctrl In gbxDados.Controls
            If LCase(ctrl.ToString()) Like "*textbox*" Then
                ctrl.readonly = True
                ctrl.backColor = Color.White
            End If
            If LCase(ctrl.ToString()) Like "*combobox*" Then
                ctrl.enabled = False
                ctrl.backColor = Color.White
            End If
            If LCase(ctrl.ToString()) Like "*checkbox*" Then
                ctrl.enabled = False
            End If
        Next

        For Each ctrl In gbxDescontos.Controls
            If LCase(ctrl.ToString()) Like "*textbox*" Then
                ctrl.readonly = True
                ctrl.backColor = Color.White
            End If
            If LCase(ctrl.ToString()) Like "*combobox*" Then
                ctrl.enabled = False
                ctrl.backColor = Color.White
            End If
            If LCase(ctrl.ToString()) Like "*checkbox*" Then
                ctrl.enabled = False
            End If
        Next

        For Each ctrl In TabPage2.Controls
            If LCase(ctrl.ToString()) Like "*textbox*" Then
                ctrl.readonly = True
                ctrl.backColor = Color.White
            End If
            If LCase(ctrl.ToString()) Like "*combobox*" Then
                ctrl.enabled = False
                ctrl.backColor = Color.White
            End If
            If LCase(ctrl.ToString()) Like "*checkbox*" Then
                ctrl.enabled = False
            End If
        Next

        ' The grid becomes read-only only if TabPage3 holds at least one control.
        For Each ctrl In TabPage3.Controls
            dtgDocumentos.ReadOnly = True
        Next

    End Sub

    Private Sub frmCadastrarLicenciado_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        If e.KeyCode = Keys.Enter Then
            ' Sends a Tab keystroke so that Enter moves focus to the next control in tab order.
            SendKeys.Send("{Tab}")
        End If

    End Sub
End Class
