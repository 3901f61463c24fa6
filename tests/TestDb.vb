Imports Npgsql

''' <summary>Rows a test inserts into the local sim-master database, and reads back.</summary>
Friend Module TestDb
    Friend Function Conectar() As NpgsqlConnection
        Dim conn = SIM_Galrovio.ConexaoDB.GetConnection("")
        conn.Open()
        Return conn
    End Function

    ''' <summary>Runs sql with @p0, @p1... bound to valores; returns the first column of the first row.</summary>
    Friend Function Sql(comando As String, ParamArray valores() As Object) As Object
        Using conn = Conectar(), cmd As New NpgsqlCommand(comando, conn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(valores(i), DBNull.Value))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function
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
                Textos.Add(CStr(frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm)))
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
