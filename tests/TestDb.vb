Imports FirebirdSql.Data.FirebirdClient
Imports Npgsql

<Assembly: SemContextoDeSincronizacao>

''' <summary>
''' What My.Application's Startup does before the first form, which the tests show without it: no
''' WindowsFormsSynchronizationContext, in which Mono would now and then leave a SIM Master call waiting.
''' </summary>
Friend NotInheritable Class SemContextoDeSincronizacaoAttribute
    Inherits Xunit.Sdk.BeforeAfterTestAttribute

    Public Overrides Sub Before(metodo As Reflection.MethodInfo)
        WindowsFormsSynchronizationContext.AutoInstall = False
    End Sub
End Class

''' <summary>Rows a test inserts into the local databases and reads back, and the ways a test reaches the program's screens.</summary>
Friend Module TestDb
    Friend Function Conectar() As NpgsqlConnection
        Dim conn = SIM_Galrovio.ConexaoDB.GetConnection("")
        conn.Open()
        Return conn
    End Function

    ''' <summary>Runs sql with @p0, @p1... bound to valores; returns the first column of the first row.</summary>
    Friend Function Sql(comando As String, ParamArray valores() As Object) As Object
        Using conn = Conectar()
            Return Escalar(conn, comando, valores)
        End Using
    End Function

    ''' <summary>Like Sql, on the e-commerce settlement database.</summary>
    Friend Function SqlEcom(comando As String, ParamArray valores() As Object) As Object
        Using conn = SIM_Galrovio.ConexaoDB.GetConnectionFechamentoEcommerce("")
            conn.Open()
            Return Escalar(conn, comando, valores)
        End Using
    End Function

    Private Function Escalar(conn As NpgsqlConnection, comando As String, valores() As Object) As Object
        Using cmd As New NpgsqlCommand(comando, conn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(valores(i), DBNull.Value))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Runs sql on a Firebird stand-in with @p0, @p1... bound to valores; returns the first column.</summary>
    Friend Function SqlFb(conexao As FbConnection, comando As String, ParamArray valores() As Object) As Object
        Using conn = conexao, cmd As New FbCommand(comando, conn)
            conn.Open()
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Waits (pumping messages) until the log file holds linha the given number of times.</summary>
    Friend Function Registrou(log As String, linha As String, vezes As Integer) As Boolean
        Dim limite = Now.AddSeconds(15)
        Do
            If IO.File.Exists(log) AndAlso IO.File.ReadAllLines(log).Count(Function(l) l = linha) >= vezes Then Return True
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Loop While Now < limite
        Return False
    End Function

    ''' <summary>Ten upper-case hex characters, for names no other row holds.</summary>
    Friend Function Unico() As String
        Return Guid.NewGuid.ToString("N").Substring(0, 10).ToUpper
    End Function

    ''' <summary>A 14-digit inscription no other row holds and the CNPJ stand-in doesn't know.</summary>
    Friend Function NovaInscricao() As String
        Return "9" & (DateTime.Now.Ticks Mod 10000000000000L).ToString("0000000000000")
    End Function

    ''' <summary>The text of a message box under Mono (its form draws it from a private field).</summary>
    Friend Function TextoDaMensagem(caixa As Form) As String
        Return CStr(caixa.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(caixa))
    End Function

    ''' <summary>A string of quantos random digits, for numbers no other row holds.</summary>
    Friend Function Digitos(quantos As Integer) As String
        Return String.Concat(Guid.NewGuid.ToByteArray().Select(Function(b) CStr(b Mod 10))).Substring(0, quantos)
    End Function

    ''' <summary>The program's default form instances.</summary>
    Friend ReadOnly Property Forms As SIM_Galrovio.My.MyProject.MyForms
        Get
            Return SIM_Galrovio.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The program's main window, shown for the seed's administrator (every permission) when it is not shown yet.</summary>
    Friend Function Menu() As SIM_Galrovio.frmMenu
        If Not Forms.frmMenu.Visible Then
            Forms.frmMenu.usuarioLogadoID = 1
            Using New Mensagens
                Forms.frmMenu.Show()
            End Using
        End If
        Return Forms.frmMenu
    End Function

    ''' <summary>
    ''' Clicks the item of the main window, as on the item's first use (the screen's default instance
    ''' is made anew), and returns the screen that the new tab holds.
    ''' </summary>
    Friend Function AbrirPeloMenu(Of T As Form)(item As Func(Of SIM_Galrovio.frmMenu, ToolStripMenuItem)) As T
        Dim instancia = GetType(SIM_Galrovio.My.MyProject.MyForms).GetProperty(GetType(T).Name)
        If instancia IsNot Nothing Then instancia.SetValue(Forms, Nothing)
        item(Menu()).PerformClick()
        Return DirectCast(Forms.frmMenu.tbcGuias.SelectedTab.Controls(0), T)
    End Function

    ''' <summary>The values of a grid column, top to bottom, as text.</summary>
    Friend Function Coluna(grade As DataGridView, nome As String) As String()
        Return grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(nome).Value)).ToArray()
    End Function

    ''' <summary>Raises an event of the control through its protected On... method, as WinForms does for user input.</summary>
    Friend Sub Evento(controle As Control, metodo As String, args As EventArgs)
        controle.GetType.GetMethod(metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {args.GetType}, Nothing).Invoke(controle, {args})
    End Sub

    ''' <summary>A click (or double-click) on a grid cell, as the mouse gives it; the cell becomes the current one.</summary>
    Friend Sub Clicar(grade As DataGridView, coluna As Integer, linha As Integer, Optional duplo As Boolean = False)
        grade.CurrentCell = grade(If(grade.Columns(coluna).Visible, coluna, grade.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index), linha)
        GetType(DataGridView).GetMethod(If(duplo, "OnCellDoubleClick", "OnCellClick"), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(grade, {New DataGridViewCellEventArgs(coluna, linha)})
    End Sub
End Module

''' <summary>
''' Answers the message boxes a screen shows while a test drives it: a WinForms timer ticks inside
''' the modal loop, records the box's text and closes it.
''' </summary>
Friend Class Mensagens
    Implements IDisposable
    Private WithEvents relogio As New Timer With {.Interval = 50}
    Friend ReadOnly Textos As New List(Of String)
    ''' <summary>Also closes any other modal dialog a screen opens.</summary>
    Friend Property FecharDialogos As Boolean

    Friend Sub New()
        relogio.Start()
    End Sub

    Private Sub relogio_Tick(sender As Object, e As EventArgs) Handles relogio.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frm.GetType.Name = "MessageBoxForm" Then
                Textos.Add(TextoDaMensagem(frm))
                frm.Close()
            ElseIf FecharDialogos AndAlso frm.Modal Then
                frm.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        relogio.Stop()
    End Sub
End Class

''' <summary>
''' Answers, from a timer ticking inside their modal loop, the dialogs a screen opens while a test
''' drives it: each message box gets OK or Yes (Sim) and its text is kept; input boxes and file
''' dialogs get the next of the given answers; the next modal form of a type given to Quando gets
''' the test's action.
''' </summary>
Friend Class Respostas
    Implements IDisposable
    Private WithEvents relogio As New Timer With {.Interval = 50}
    Private ReadOnly respostas As Queue(Of String)
    Private ReadOnly acoes As New Dictionary(Of Type, Action(Of Form))
    Friend ReadOnly Textos As New List(Of String)

    Friend Sub New(ParamArray respostas() As String)
        Me.respostas = New Queue(Of String)(respostas)
        relogio.Start()
    End Sub

    Friend Sub Quando(Of T As Form)(acao As Action(Of T))
        acoes(GetType(T)) = Sub(frm) acao(CType(frm, T))
    End Sub

    Private Sub relogio_Tick(sender As Object, e As EventArgs) Handles relogio.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frm.GetType.Name = "MessageBoxForm" Then
                Textos.Add(TextoDaMensagem(frm))
                Dim sim = frm.Controls.OfType(Of Button).FirstOrDefault(Function(b) {"OK", "YES", "SIM"}.Contains(b.Text.Replace("&", "").ToUpper()))
                If sim IsNot Nothing Then sim.PerformClick() Else frm.Close()
            ElseIf frm.GetType.Name = "DialogForm" AndAlso respostas.Count > 0 Then
                frm.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = respostas.Dequeue()
                frm.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
            ElseIf frm.Modal AndAlso frm.GetType Is GetType(Form) AndAlso frm.Controls.OfType(Of TextBox).Any() AndAlso respostas.Count > 0 Then
                frm.Controls.OfType(Of TextBox).First().Text = respostas.Dequeue()
                frm.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            ElseIf frm.Modal AndAlso acoes.ContainsKey(frm.GetType) Then
                Dim acao = acoes(frm.GetType)
                acoes.Remove(frm.GetType)
                ' Run after this tick: Mono does not raise a timer's Tick again while a handler of it runs.
                frm.BeginInvoke(New Action(Sub() acao(frm)))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        relogio.Stop()
    End Sub
End Class
