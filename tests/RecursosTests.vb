Imports System.Resources

''' <summary>Every screen in the build opens with its resources (images, icons, ImageLists, OcxState).</summary>
Public Class RecursosTests
    <Fact>
    Public Sub CadaTelaAbreSemErroDeRecurso()
        SIM_Galrovio.My.MyProject.Forms.frmMenu.usuarioLogadoID = 1
        Dim falhas As New List(Of String)
        ' frmMenu is left out: closing it ends the program (Application.Exit); it is shown below.
        Dim telas = GetType(SIM_Galrovio.frmMenu).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing AndAlso t IsNot GetType(SIM_Galrovio.frmMenu))
        Using msgs As New Mensagens With {.FecharDialogos = True}
            For Each tela In telas
                Try
                    Using frm = DirectCast(Activator.CreateInstance(tela), Form)
                        frm.Show()
                        frm.Close()
                    End Using
                Catch ex As Exception
                    Dim causa = ex
                    While causa.InnerException IsNot Nothing
                        causa = causa.InnerException
                    End While
                    If TypeOf causa Is MissingManifestResourceException OrElse causa.StackTrace & "" Like "*ResourceManager*" Then falhas.Add(tela.Name & ": " & causa.Message)
                End Try
            Next
        End Using
        Assert.Empty(falhas)
        Using msgs As New Mensagens
            SIM_Galrovio.My.MyProject.Forms.frmMenu.Show()
            Assert.NotNull(SIM_Galrovio.My.MyProject.Forms.frmMenu.ImageList1.Images("Cross.png"))
            SIM_Galrovio.My.MyProject.Forms.frmMenu = Nothing
        End Using
    End Sub
End Class
