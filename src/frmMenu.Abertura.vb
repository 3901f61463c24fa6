' Builds the main menu form: on load it opens one database connection, tags the window title from
' the connection string, loads the logged-in user's profile and permission ids, and hides menu
' items whose Tag is not among those ids. Tabs in tbcGuias are owner-drawn with a close icon, and
' a click on that icon removes the page. The close-icon drawing in tbcGuias_DrawItem and the hit
' test in tbcGuias_MouseClick must agree on where the icon sits. Keyboard handling maps Escape to
' exit, Ctrl+Enter to the open query form's search button, and Enter to Tab.
Imports Npgsql
Imports System.Data.SqlClient
Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' X is subtracted from the tab width to place the 16x16 close hit box, and Y pushes it down;
    ''' for a tab 120 wide the box starts 104 pixels from the tab's left edge.
    ''' </summary>
    Private _imgHitArea As New Point(16, 2)
    Private _imageLocation As New Point(10, 5)
    Private primeiraTab As Boolean = True

    Public tipoConexao As String = ""

    ''' <summary>
    ''' Holds permission ids as strings, filled in Load and compared with each menu item's Tag by
    ''' ocultaMenuSemPermissao, so it must be filled before that call.
    ''' </summary>
    Private permissoesPerfil As New ArrayList
    Public licencasTabelaPendente As New ArrayList
    ''' <summary>
    ''' KeyDown matches these against the selected tab's Text, so they must equal the captions of
    ''' the tabs that host those forms.
    ''' </summary>
    Private Property frmConsultaNotasText As String = "Consulta Notas"
    Private Property frmConsultaPedidosText As String = "Consulta Pedidos"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Every query and helper below shares the one connection opened here. The order matters:
    ''' profileID is read first, then used to load permissions, and those must be loaded before
    ''' menus are hidden.
    ''' </summary>
    Private Sub frmMenu_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()

            Dim sAmbiente As String
            Try
                sAmbiente = GetAmbiente()
                ' A connection string containing ".22" gives the suffix OFICIAL and anything else
                ' gives TESTE; the next check then turns TESTE into OFICIAL when ".77" appears.
                Me.Text = Me.Text & "  " & IIf(cn.ConnectionString Like "*.22*", "OFICIAL", "TESTE")
                If Me.Text Like "*TESTE" Then
                    If cn.ConnectionString Like "*.77*" Then
                        Me.Text = Me.Text.ToString.Replace("TESTE", "OFICIAL")
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            Try
                tbcGuias.Visible = False
                tbcGuias.Height = Me.Height - 50
                For Each ctrl In Me.Controls
                    ' Like "" only matches an empty string, so only controls with an empty Name
                    ' get a white background.
                    If ctrl.name Like "" Then ctrl.Backcolor = Color.White
                Next
                lblChamadoPendente.Visible = False
                tbcGuias.Visible = False
                Me.primeiraTab = False
                tbcGuias.TabPages.Clear()
                ' With OwnerDrawFixed, tab titles are painted only by tbcGuias_DrawItem. That
                ' handler is attached here instead of through Handles.
                tbcGuias.DrawMode = TabDrawMode.OwnerDrawFixed
                AddHandler tbcGuias.DrawItem, AddressOf tbcGuias_DrawItem

                Dim dr As IDataReader
                strSQL = "SELECT profiles_id " & _
                         "FROM users_profile " & _
                         "WHERE users_id=" & Me.usuarioLogadoID
                dr = getReader(cn, strSQL)
                ' If several rows are returned, profileID keeps the last one. If there are no
                ' rows, it keeps whatever value it held before.
                Do While dr.Read
                    profileID = Ultis.mCInt(dr.Item(0))
                Loop
                dr.Close()

                strSQL = "SELECT permissions_id " & _
                         "FROM profile_permission " & _
                         "WHERE profile_id=" & Me.profileID
                dr = getReader(cn, strSQL)
                Do While dr.Read
                    ' Concatenating with "" makes each id a String, so Contains can compare it
                    ' with the Tag values of the menu items.
                    permissoesPerfil.Add(dr.Item("permissions_id") & "")
                Loop
                dr.Close()

                lblUsuario.Text = "Usuário Logado: " & getNomeUsuarioID(cn, usuarioLogadoID) _
                            & "        Email: " & getEmailUsuarioID(cn, usuarioLogadoID) _
                            & "        Perfil de Permissões: " & getPerfilUsuarioID(cn, usuarioLogadoID)

                GalrovioMod.verificaFuncoes(cn)
                Call PendênciasToolStripMenuItem_Click(sender, e)
                ocultaMenuSemPermissao()
                If validaPermissao("royaltyProductRule_edit") Then
                End If

                If validaPermissao("priceTable_edit") Then
                    ' Parallel.Invoke with a single action still blocks until that action
                    ' finishes, so Load waits for it.
                    Parallel.Invoke(Sub() carregaTabelasPrecoPendentes())
                End If

                tmrAvisaChamado.Start()
                ' Calling the tick handler directly runs the first check at once instead of after
                ' the timer's first interval.
                tmrAvisaChamado_Tick(sender, e)
            Catch excp As Exception
                MessageBox.Show(excp.Message)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' For each of the six top menus, a second-level item is hidden only when its Tag is non-empty
    ''' and not in permissoesPerfil. A first-level item is hidden whenever its Tag is not in the
    ''' list, even when the Tag is empty. Deeper levels are not checked.
    ''' </summary>
    Sub ocultaMenuSemPermissao()
        For Each subMenu In AdministraçãoToolStripMenuItem.DropDownItems
            If subMenu.dropdownitems.count > 0 Then
                For Each subMenu2 In subMenu.dropDownItems
                    ' And, unlike AndAlso, evaluates both sides, so the Tag concatenation runs
                    ' even when Contains already decided.
                    If Not permissoesPerfil.Contains(subMenu2.Tag) And subMenu2.tag & "" <> "" Then
                        subMenu2.ForeColor = Color.Silver
                        subMenu2.Visible = False
                    End If
                Next
            End If
            If Not permissoesPerfil.Contains(subMenu.Tag) Then
                subMenu.ForeColor = Color.Silver
                subMenu.Visible = False
            End If
        Next
        For Each subMenu In ClientesToolStripMenuItem.DropDownItems
            If subMenu.dropdownitems.count > 0 Then
                For Each subMenu2 In subMenu.dropDownItems
                    If Not permissoesPerfil.Contains(subMenu2.Tag) And subMenu2.tag & "" <> "" Then
                        subMenu2.ForeColor = Color.Silver
                        subMenu2.Visible = False
                    End If
                Next
            End If
            If Not permissoesPerfil.Contains(subMenu.Tag) Then
                subMenu.ForeColor = Color.Silver
                subMenu.Visible = False
            End If
        Next
        For Each subMenu In ProdutosToolStripMenuItem.DropDownItems
            If subMenu.dropdownitems.count > 0 Then
                For Each subMenu2 In subMenu.dropDownItems
                    If Not permissoesPerfil.Contains(subMenu2.Tag) And subMenu2.tag & "" <> "" Then
                        subMenu2.ForeColor = Color.Silver
                        subMenu2.Visible = False
                    End If
                Next
            End If
            If Not permissoesPerfil.Contains(subMenu.Tag) Then
                subMenu.ForeColor = Color.Silver
                subMenu.Visible = False
            End If
        Next
        For Each subMenu In PedidosToolStripMenuItem.DropDownItems
            If subMenu.dropdownitems.count > 0 Then
                For Each subMenu2 In subMenu.dropDownItems
                    If Not permissoesPerfil.Contains(subMenu2.Tag) And subMenu2.tag & "" <> "" Then
                        subMenu2.ForeColor = Color.Silver
                        subMenu2.Visible = False
                    End If
                Next
            End If
            If Not permissoesPerfil.Contains(subMenu.Tag) Then
                subMenu.ForeColor = Color.Silver
                subMenu.Visible = False
            End If
        Next
        For Each subMenu In FaturamentoToolStripMenuItem.DropDownItems
            If subMenu.dropdownitems.count > 0 Then
                For Each subMenu2 In subMenu.dropDownItems
                    If Not permissoesPerfil.Contains(subMenu2.Tag) And subMenu2.tag & "" <> "" Then
                        subMenu2.ForeColor = Color.Silver
                        subMenu2.Visible = False
                    End If
                Next
            End If
            If Not permissoesPerfil.Contains(subMenu.Tag) Then
                subMenu.ForeColor = Color.Silver
                subMenu.Visible = False
            End If
        Next
        For Each subMenu In LicençasToolStripMenuItem.DropDownItems
            If subMenu.dropdownitems.count > 0 Then
                For Each subMenu2 In subMenu.dropDownItems
                    If Not permissoesPerfil.Contains(subMenu2.Tag) And subMenu2.tag & "" <> "" Then
                        subMenu2.ForeColor = Color.Silver
                        subMenu2.Visible = False
                    End If
                Next
            End If
            If Not permissoesPerfil.Contains(subMenu.Tag) Then
                subMenu.ForeColor = Color.Silver
                subMenu.Visible = False
            End If
        Next
    End Sub

    Private Sub tbcGuias_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Try
            Dim closeImage As Image = ImageList1.Images("Cross.png")
            Dim _tabImageRect As Rectangle = e.Bounds
            ' GetTabRect replaces e.Bounds, and the 2,2 offset pads the title away from the tab
            ' border.
            _tabImageRect = Me.tbcGuias.GetTabRect(e.Index)
            _tabImageRect.Offset(2, 2)

            Dim brush As Brush = New SolidBrush(Color.Black)
            Dim font As Font = Me.Font
            Dim tabTitle As String = Me.tbcGuias.TabPages(e.Index).Text
            e.Graphics.DrawString(tabTitle, font, brush, New PointF(_tabImageRect.X, _tabImageRect.Y))
            ' The icon x is the padded tab left plus the tab width minus 20, and y is fixed at 5.
            ' For a tab at X=0 with width 120, the icon is drawn at (102, 5).
            e.Graphics.DrawImage(closeImage, New Point(_tabImageRect.X + (Me.tbcGuias.GetTabRect(e.Index).Width - 20), 5))
            brush.Dispose()
            closeImage.Dispose()
        Catch Excp As Exception
            MsgBox(Excp.Message)
        End Try
    End Sub

    Private Sub tbcGuias_MouseClick(sender As Object, e As MouseEventArgs) Handles tbcGuias.MouseClick
        Dim _tabControl As TabControl = DirectCast(sender, TabControl)
        Dim _clickLocation As Point = e.Location
        ' Only the selected tab's rectangle is tested. It is shifted right by width minus 16 and
        ' down by 2, then cut to 16x16, which roughly covers the icon drawn in tbcGuias_DrawItem.
        Dim _closeImageWidth As Integer = Me.tbcGuias.GetTabRect(_tabControl.SelectedIndex).Width - _imgHitArea.X 'Position image based on the width of the tab
        Dim _tabRect As Rectangle = Me.tbcGuias.GetTabRect(_tabControl.SelectedIndex)
        _tabRect.Offset(_closeImageWidth, _imgHitArea.Y)
        _tabRect.Width = 16
        _tabRect.Height = 16

        If _tabRect.Contains(_clickLocation) Then
            Dim _tabPage As TabPage = _tabControl.TabPages(_tabControl.SelectedIndex)
            _tabControl.TabPages.Remove(_tabPage)
        End If
    End Sub

    ''' <summary>
    ''' Escape offers to exit only when no tabs are open.
    ''' </summary>
    Private Sub frmMenu_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If tbcGuias.TabPages.Count = 0 Then
                If MsgBox("Deseja sair do sistema?", MsgBoxStyle.OkCancel, "SIM Galrovio") = MsgBoxResult.Ok Then
                    Me.Close()
                End If
            End If
        End If

        If e.Modifiers = Keys.Control Then
            ' Ctrl+Enter is matched against the selected tab's caption, not the tab's Tag, to
            ' choose which query form's search button to click.
            If e.KeyCode = Keys.Enter AndAlso tbcGuias.SelectedTab IsNot Nothing Then
                Dim vGuiaAtivaID As Integer = CInt(tbcGuias.SelectedTab.Tag)
                Dim activeTab = tbcGuias.SelectedTab.Text
                If (activeTab.Equals(frmConsultaNotasText)) Then
                    frmConsultaNotas.btnConsultar.PerformClick()
                ElseIf (activeTab.Equals(frmConsultaPedidosText)) Then
                    frmConsultaPedidos.btnConsultar.PerformClick()
                End If
            End If
        End If

        ' This check ignores modifiers, so Enter always becomes Tab and moves focus to the next
        ' control, including right after a Ctrl+Enter search.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub
    Private Sub tbcGuias_ControlRemoved(sender As Object, e As ControlEventArgs) Handles tbcGuias.ControlRemoved
        ' Controls no longer holds the page being removed here (TabPages still counts it on .NET,
        ' not on Mono), so a count of 0 means the last tab is closing.
        If tbcGuias.Controls.Count = 0 Then
            ' This hides the emptied tab strip, matching the hidden state that Load sets up.
            tbcGuias.Visible = False
        End If
    End Sub
End Class
