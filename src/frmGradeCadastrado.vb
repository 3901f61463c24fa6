Imports System.Configuration
Imports FirebirdSql.Data.FirebirdClient

''' <summary>The size grades registered in Millennium (GRADES of the MILLENIUM database), one per line of ltGradeCadastro.</summary>
Public Class frmGradeCadastrado
    Private Sub frmGradeCadastrado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ltGradeCadastro.Items.Clear()
        Using conn As New FbConnection(ConfigurationManager.ConnectionStrings("MILLENIUM").ToString)
            conn.Open()
            Using dr = getReaderFB(conn, "SELECT GRADE, DESCRICAO FROM GRADES ORDER BY GRADE")
                While dr.Read
                    ltGradeCadastro.Items.Add(dr("GRADE") & " - " & dr("DESCRICAO"))
                End While
            End Using
        End Using
    End Sub
End Class
