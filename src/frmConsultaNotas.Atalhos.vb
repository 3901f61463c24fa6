' Lets the form react to system-wide hotkeys and loads product EAN data from PostgreSQL.
' RegisterHotKey records each successfully registered ID so that FormClosing can unregister them
' all. WndProc turns the hotkey message into the HotkeyPressedID event, and ID 1 runs Consultar.
' carregaDadosConferencia runs buscaCodigosEAN on a background task, which rebuilds
' listaCodigosEAN from the product table.
Imports System.Data
Imports Npgsql

Partial Public Class frmConsultaNotas
    Inherits System.Windows.Forms.Form

#Region "ShortCut Close Form"
    Public Function RegisterHotKey(ByVal ID As Integer, ByVal Modifiers As HotKeyModifiers, ByVal KeyCombo As Int32) As Boolean
        ' Calls the overload that takes a window handle, and records the ID only when registration
        ' succeeds, so an ID that failed to register is never unregistered at closing.
        If RegisterHotKey(Me.Handle, ID, Modifiers, KeyCombo) Then
            RegistedIDs.Add(ID)
            Return True
        End If
        Return False
    End Function
    Private Sub RegisterHotKeyExample_HotkeyPressedID(ByVal ID As Integer) Handles Me.HotkeyPressedID
        Select Case ID
            Case 1
                Consultar()
            Case Else
        End Select
    End Sub
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' 786 is WM_HOTKEY, and its WParam carries the ID given at registration; the message is
        ' passed on to the base handler afterwards either way.
        If m.Msg = 786 Then
            RaiseEvent HotkeyPressedID(m.WParam.ToInt32)
        End If
        MyBase.WndProc(m)
    End Sub
    Private Sub RegisterHotKeyExample_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        For Each ID As Integer In RegistedIDs
            UnregisterHotKey(Me.Handle, ID)
        Next
    End Sub
#End Region
    Public Function buscaCodigosEAN()
        ' Each call starts a new list, so products from an earlier load never pile up with the new
        ' ones.
        listaCodigosEAN = New List(Of Produto)
        Dim addAux As Boolean = False
        Dim principal As Produto
        Dim select_cmd As String = "Select id, ean, ean_group from product"
        Try
            Using cmn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cmn.Open()
                Using reader As IDataReader = getReader(cmn, select_cmd)
                    While (reader.Read)
                        principal = New Produto
                        principal.id = reader.Item(0)
                        principal.ean = reader.Item(1)
                        ' Joining to an empty string turns a DBNull ean_group into an empty
                        ' string, so the assignment doesn't throw.
                        principal.ean_group = "" & reader.Item(2)
                        listaCodigosEAN.Add(principal)
                    End While
                    reader.Close()
                End Using
            End Using
        Catch ex As Exception
            ' Errors are written to the console and shown to the user; rows read before the failure
            ' stay in the list.
            Console.Write(ex.Message)
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
        Return Nothing
    End Function
    Private Function carregaDadosConferencia()
        Dim view = System.Threading.Tasks.Task(Of Integer).Factory.StartNew(Function()
                                                                                Return buscaCodigosEAN()
                                                                            End Function)
    End Function
End Class
