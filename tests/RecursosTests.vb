Imports System.Resources

''' <summary>Every screen in the build opens with its resources (images, icons, ImageLists, OcxState).</summary>
Public Class RecursosTests
    Private Shared Function ErroDeRecurso(ex As Exception) As Boolean
        While ex.InnerException IsNot Nothing
            ex = ex.InnerException
        End While
        Return TypeOf ex Is MissingManifestResourceException OrElse ex.StackTrace & "" Like "*ResourceManager*"
    End Function

    <Fact>
    Public Sub CadaTelaAbreSemErroDeRecurso()
        SIM_Galrovio.My.MyProject.Forms.frmMenu.usuarioLogadoID = 1
        ' frmMenu is left out: closing it ends the program; it is shown below.
        Dim telas = GetType(SIM_Galrovio.frmMenu).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing AndAlso t IsNot GetType(SIM_Galrovio.frmMenu))
        Dim falhas As New List(Of String)
        ' Screens opened without the fields their callers set fail in Load; those errors go to the
        ' handler, as in the running program, instead of unwinding Mono's message loop.
        Dim erroNaTela As Threading.ThreadExceptionEventHandler = Sub(o, e) If ErroDeRecurso(e.Exception) Then falhas.Add(e.Exception.Message)
        AddHandler Application.ThreadException, erroNaTela
        Try
            Using msgs As New Mensagens With {.FecharDialogos = True}
                For Each tela In telas
                    Try
                        Using frm = DirectCast(Activator.CreateInstance(tela), Form)
                            frm.Show()
                            frm.Close()
                        End Using
                    Catch ex As Exception
                        If ErroDeRecurso(ex) Then falhas.Add(tela.Name & ": " & ex.Message)
                    End Try
                Next
            End Using
        Finally
            RemoveHandler Application.ThreadException, erroNaTela
        End Try
        Assert.Empty(falhas)
        Using msgs As New Mensagens
            SIM_Galrovio.My.MyProject.Forms.frmMenu.Show()
            Assert.NotNull(SIM_Galrovio.My.MyProject.Forms.frmMenu.ImageList1.Images("Cross.png"))
            SIM_Galrovio.My.MyProject.Forms.frmMenu = Nothing
        End Using
    End Sub
End Class
