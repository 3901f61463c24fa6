''' <summary>
''' Fills the "royalties" column of a client-rules grid on another open form with that form's
''' suggested royalty text, then closes. The caller sets tipo first: an empty value or "ROY" targets
''' frmCadastrarRoyaltiesCliente, and "MKT" targets frmCadastrarRoyaltiesMktCliente. The
''' rbpreevazios radio button fills only blank cells, while rbpreetodos overwrites every row.
''' </summary>
Public Class frmopcoesCliente

    ''' <summary>
    ''' Any value other than "", "ROY" or "MKT" makes the click do nothing but close the form.
    ''' </summary>
    Public tipo As String = ""

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        If tipo = "" Or tipo = "ROY" Then
            If rbpreevazios.Checked = True Then
                ' An empty suggestion leaves the grid untouched.
                If frmCadastrarRoyaltiesCliente.txtRoyaltySugerido.Text <> "" Then
                    For index = 0 To frmCadastrarRoyaltiesCliente.dtgRegraClientes.RowCount - 1
                        ' Cells whose text is non-empty, including "0", keep their value.
                        If frmCadastrarRoyaltiesCliente.dtgRegraClientes.Item("royalties", index).Value.ToString() = "" Then
                            frmCadastrarRoyaltiesCliente.dtgRegraClientes.Item("royalties", index).Value = Ultis.mCDec(frmCadastrarRoyaltiesCliente.txtRoyaltySugerido.Text)
                        End If
                    Next index
                End If
            ElseIf rbpreetodos.Checked = True Then
                If frmCadastrarRoyaltiesCliente.txtRoyaltySugerido.Text <> "" Then
                    For index = 0 To frmCadastrarRoyaltiesCliente.dtgRegraClientes.RowCount - 1

                            ' Every row is overwritten, whatever it held before.
                            frmCadastrarRoyaltiesCliente.dtgRegraClientes.Item("royalties", index).Value = Ultis.mCDec(frmCadastrarRoyaltiesCliente.txtRoyaltySugerido.Text)

                    Next index
                End If
            End If
        ElseIf tipo = "MKT" Then
            ' Same two modes as the "ROY" branch, applied to the marketing form's grid.
            If rbpreevazios.Checked = True Then
                If frmCadastrarRoyaltiesMktCliente.txtRoyaltySugerido.Text <> "" Then
                    For index = 0 To frmCadastrarRoyaltiesMktCliente.dtgRegraClientes.RowCount - 1
                        If frmCadastrarRoyaltiesMktCliente.dtgRegraClientes.Item("royalties", index).Value.ToString() = "" Then
                            frmCadastrarRoyaltiesMktCliente.dtgRegraClientes.Item("royalties", index).Value = Ultis.mCDec(frmCadastrarRoyaltiesMktCliente.txtRoyaltySugerido.Text)
                        End If
                    Next index
                End If
            ElseIf rbpreetodos.Checked = True Then
                If frmCadastrarRoyaltiesMktCliente.txtRoyaltySugerido.Text <> "" Then
                    For index = 0 To frmCadastrarRoyaltiesMktCliente.dtgRegraClientes.RowCount - 1

                        frmCadastrarRoyaltiesMktCliente.dtgRegraClientes.Item("royalties", index).Value = Ultis.mCDec(frmCadastrarRoyaltiesMktCliente.txtRoyaltySugerido.Text)

                    Next index
                End If
            End If
        End If



        ' The form closes even when nothing was filled, for example when neither radio button is
        ' checked.
        Me.Close()
    End Sub
End Class
