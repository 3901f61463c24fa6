' Builds a dashboard of colored count tiles for invoices, XML checks, orders, clients and external
' pending items, and opens a filtered list for whichever tile is clicked. On load it fills the
' licenciados id list, calls getContadores to read every counter from PostgreSQL in one query, and
' then creates the section headings. It then lays out the tiles column by column, skipping the age
' tiles whose count is zero. The counter fields are shared state: getContadores writes them, and
' the layout tests, tile texts and totals read them, so they must be loaded before any tile is
' built. Clicking a tile or either of its labels runs an abre routine. That routine embeds a query
' form, carrying a SQL filter fragment, in a new page of frmMenu's tab control.
Imports Npgsql

Public Class frmPainelConferencia

    Dim posicaoX As Integer = 0
    Dim posicaoY As Integer = 0
    ''' <summary>
    ''' Left edge of the first column of tiles and of its total label; the second and third columns
    ''' use the fixed lefts 380 and 710 set in the Load handler.
    ''' </summary>
    Dim xInicial As Integer = 40
    ''' <summary>
    ''' Only half of this step, 130, is ever applied: it shifts the last tile of a column to the
    ''' right of the second one when both share a row.
    ''' </summary>
    Dim variacaoX As Integer = 260
    Dim yInicial As Integer = 100
    ''' <summary>
    ''' Vertical step between tile rows: the tile height of 120 plus a 10-pixel gap.
    ''' </summary>
    Dim variacaoY As Integer = 130
    Dim alturaPainel As Integer = 120
    ''' <summary>
    ''' Two small tiles fill the span of one large tile: 120 wide, plus the 130 shift, gives the
    ''' other's right edge at 250.
    ''' </summary>
    Dim larguraPainelMenor As Integer = 120
    Dim larguraPainelMaior As Integer = 250
    ''' <summary>
    ''' Width for the second and third tiles of a column. It switches to the small width once a top
    ''' tile is drawn and is reset to the large width before the second and third columns; the first
    ''' column relies on this initial value.
    ''' </summary>
    Dim larguraUsar As Integer = larguraPainelMaior

    ''' <summary>
    ''' Counters ending in 1, 2 and 3 hold the age buckets of each section: up to 2 days, over 2 up
    ''' to 5, and over 5 for invoices and orders, and shifted windows for XML checks. getContadores
    ''' fills them and the tiles and totals read them.
    ''' </summary>
    Dim contaPedidosInvalidos1 As Integer = 0
    Dim contaPedidosInvalidos2 As Integer = 0
    Dim contaPedidosInvalidos3 As Integer = 0
    Dim contaClientesClassificar As Integer = 0
    Dim contaPendenciasExternas As Integer = 0
    Dim contaNotasInvalidas1 As Integer = 0
    Dim contaNotasInvalidas2 As Integer = 0
    Dim contaNotasInvalidas3 As Integer = 0
    Dim contaProcessamentosInvalidos1 As Integer = 0
    Dim contaProcessamentosInvalidos2 As Integer = 0
    Dim contaProcessamentosInvalidos3 As Integer = 0

    Dim strSQL As String

    ''' <summary>
    ''' licensed_id values whose XML-check windows start at 8 days instead of 2; joined with commas
    ''' into the SQL by getContadores and the abreProcessamentos routines.
    ''' </summary>
    Dim licenciados As New List(Of Integer)

    ''' <summary>
    ''' Load order matters: ids first, counters second, then headings and tiles, because each tile
    ''' test and text reads counters that depend on the ids.
    ''' </summary>
    Private Sub frmPainelConferencia_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Must be filled before getContadores runs, since its SQL embeds these ids through
        ' String.Join, giving the list 8,14,17,18,36,49.
        licenciados.Add(8)
        licenciados.Add(14)
        licenciados.Add(17)
        licenciados.Add(18)
        licenciados.Add(36)
        licenciados.Add(49)

        Dim xPosicao As Integer = xInicial
        Dim yPosicao As Integer = yInicial

        ' Every If below tests these counters, so they are read before any tile is positioned; if
        ' the query returns no row they stay at zero and only the totals and the two fixed tiles
        ' appear.
        getContadores()

        'Criar labels desta página

        criaLabelNotasInvalidas()

        ' Headings sit at fixed coordinates, columns at x 20, 370 and 700 on y 40, second row on y
        ' 410, whatever tiles are shown beneath them.
        criaLabelProcessamentoInvalidos()

        criaLabelPedidosInvalidos()

        criaLabelClientesClassificacao()

        criaLabelPendenciasExternas()

        'Notas inválidas ---------------------------------------------------

        'ROW 1

        If contaNotasInvalidas3 > 0 Then

            ' The over-5-days tile, when present, takes the full width as the top row; the later
            ' tiles in this column then shrink to the small width and move one row down.
            criaPainelNotasInvalidas3(xPosicao, yPosicao, larguraPainelMaior, alturaPainel)

            larguraUsar = larguraPainelMenor

            yPosicao += variacaoY

        End If

        'ROW 2

        If contaNotasInvalidas2 > 0 Then

            ' With no top tile larguraUsar is still the large width, so this tile becomes the
            ' full-width top row and the next goes below it; otherwise it sits at the left of the
            ' second row and the next tile moves 130 pixels right.
            criaPainelNotasInvalidas2(xPosicao, yPosicao, larguraUsar, alturaPainel)

            If larguraUsar = larguraPainelMaior Then

                yPosicao += variacaoY


            Else

                ' Example: counts 3=4, 2=1, 1=2 place the tiles at (40,100) 250 wide, (40,230) 120
                ' wide and (170,230) 120 wide; the '/' gives 130.0, which is converted to 130 on
                ' assignment.
                xPosicao += variacaoX / 2


            End If


        End If

        ' When the middle tile is absent this tile takes its place, without the sideways shift;
        ' with a top tile it is then 120 wide at (40,230).
        If contaNotasInvalidas1 > 0 Then
            'ROW 3  

            criaPainelNotasInvalidas1(xPosicao, yPosicao, larguraUsar, alturaPainel)

        End If

        ' The total goes 10 pixels under the last row reached: with tiles in two rows y is 230, so
        ' it lands at 360; with only this last tile y is still 100 and it lands at 230.
        criaLabelTotalNotasInvalidas(xInicial, yPosicao + alturaPainel + 10)

        'Modulo 2 - PROCESSAMENTOS INVALIDOS ---------------------------------------------------------------------

        xPosicao = 380

        ' Each column restarts at the top row and the full width so that the previous column's
        ' shrink and shifts do not carry over.
        yPosicao = yInicial

        larguraUsar = larguraPainelMaior

        'ROW 1 

        If contaProcessamentosInvalidos3 > 0 Then


            ' Same three-row rule as the invoice column, here starting at x 380.
            criaPainelProcessamentosInvalidos3(xPosicao, yPosicao, larguraPainelMaior, alturaPainel)

            larguraUsar = larguraPainelMenor

            yPosicao += variacaoY

        End If

        'ROW 2

        If contaProcessamentosInvalidos2 > 0 Then

            criaPainelProcessamentosInvalidos2(xPosicao, yPosicao, larguraUsar, alturaPainel)

            If larguraUsar = larguraPainelMaior Then

                yPosicao += variacaoY


            Else

                ' With a top tile present the third tile lands at x 510, beside a 120-wide second
                ' tile at 380.
                xPosicao += variacaoX / 2

            End If

        End If

        'ROW 3

        If contaProcessamentosInvalidos1 > 0 Then

            criaPainelProcessamentosInvalidos1(xPosicao, yPosicao, larguraUsar, alturaPainel)

        End If

        ' Sums the three XML buckets and sits 10 pixels below the last row used in this column.
        criaLabelTotalProcessamentosInvalidos(380, yPosicao + alturaPainel + 10)


        'Modulo 3 - PEDIDOS INVALIDOS ---------------------------------------------------------------------

        xPosicao = 710

        yPosicao = yInicial

        larguraUsar = larguraPainelMaior

        'ROW 1 

        If contaPedidosInvalidos3 > 0 Then

            ' Third column, same layout rule, starting at x 710.
            criaPainelPedidosInvalidos3(xPosicao, yPosicao, larguraPainelMaior, alturaPainel)

            larguraUsar = larguraPainelMenor

            yPosicao += variacaoY

        End If

        'ROW 2

        If contaPedidosInvalidos2 > 0 Then

            criaPainelPedidosInvalidos2(xPosicao, yPosicao, larguraUsar, alturaPainel)

            If larguraUsar = larguraPainelMaior Then

                yPosicao += variacaoY


            Else

                ' The side-by-side case puts the last order tile at x 840.
                xPosicao += variacaoX / 2

            End If

        End If

        'ROW 3

        If contaPedidosInvalidos1 > 0 Then

            criaPainelPedidosInvalidos1(xPosicao, yPosicao, larguraUsar, alturaPainel)

        End If

        ' The order total uses the same y rule as the other two columns, so the three totals line
        ' up only when the columns reach the same row.
        criaLabelTotalPedidosInvalidos(710, yPosicao + alturaPainel + 10)

        'CLASSIFICAÇÃO DE CLIENTES OU PENDENCIAS EXTERNAS ---------------------------------------------------------

        xPosicao = xInicial

        ' Second area: one fixed row at y 470, below the headings at y 410.
        yPosicao = 470

        ' These two tiles are always drawn, even with a zero count, unlike the age tiles above,
        ' which depend on their counters.
        criaPainelClientesClassificacao(xPosicao, yPosicao, larguraPainelMaior, alturaPainel)

        'PENDENCIAS EXTERNAS '
        xPosicao = 380

        ' Sits in the second column under the Pendências Externas heading at x 370.
        criaPainelPendenciasExternas(xPosicao, yPosicao, larguraPainelMaior, alturaPainel)

    End Sub

    ''' <summary>
    ''' Heading over the invoice column. The transparent background lets the form's own background
    ''' show behind the white text.
    ''' </summary>
    Sub criaLabelNotasInvalidas()

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Notas"
            .Font = New Font("Trebuchet MS", 18, FontStyle.Bold)
            .ForeColor = Color.White
            .Location = New Point(20, 40)
            .BackColor = Color.Transparent
        End With
        Me.Controls.Add(lblTitulo)

    End Sub

    ''' <summary>
    ''' Heading over the XML-check column at x 370.
    ''' </summary>
    Sub criaLabelProcessamentoInvalidos()

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Conferência XML"
            .Font = New Font("Trebuchet MS", 18, FontStyle.Bold)
            .ForeColor = Color.White
            .Location = New Point(370, 40)
            .BackColor = Color.Transparent
        End With
        Me.Controls.Add(lblTitulo)

    End Sub

    ''' <summary>
    ''' Heading over the order column at x 700.
    ''' </summary>
    Sub criaLabelPedidosInvalidos()

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Pedidos"
            .Font = New Font("Trebuchet MS", 18, FontStyle.Bold)
            .ForeColor = Color.White
            .Location = New Point(700, 40)
            .BackColor = Color.Transparent
        End With
        Me.Controls.Add(lblTitulo)

    End Sub

    ''' <summary>
    ''' Heading for the second row, over the client tile.
    ''' </summary>
    Sub criaLabelClientesClassificacao()

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Clientes"
            .Font = New Font("Trebuchet MS", 18, FontStyle.Bold)
            .ForeColor = Color.White
            .Location = New Point(20, 410)
            .BackColor = Color.Transparent
        End With
        Me.Controls.Add(lblTitulo)

    End Sub

    ''' <summary>
    ''' Heading over the external-pending tile in the second row.
    ''' </summary>
    Sub criaLabelPendenciasExternas()

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Pendências Externas"
            .Font = New Font("Trebuchet MS", 18, FontStyle.Bold)
            .ForeColor = Color.White
            .Location = New Point(370, 410)
            .BackColor = Color.Transparent
        End With
        Me.Controls.Add(lblTitulo)


    End Sub


    ''' <summary>
    ''' Builds one clickable tile: a light steel blue panel at (x, y) holding a caption near its
    ''' bottom edge and a large centered count, all wired to the same drill-down.
    ''' </summary>
    Sub criaPainelNotasInvalidas1(ByVal x As Integer, ByVal y As Integer, ByVal largura As Integer, ByVal altura As Integer)

        Dim pnlNovo As New Panel
        With pnlNovo
            .Location = New Point(x, y)
            .BackColor = Color.LightSteelBlue
            .Size = New Size(largura, altura)

        End With

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Notas até 2 dias"
            .ForeColor = Color.White
            .Font = New Font("Trebuchet MS", 9, FontStyle.Bold)
            ' At y 100 inside a 120-high tile, the caption sits in the bottom strip, below the
            ' count label that spans 30 to 70.
            .Location = New Point(5, 100)
            .TextAlign = ContentAlignment.TopCenter
            .BackColor = Color.Transparent
        End With
        'Cria label com texto indicado
        pnlNovo.Controls.Add(lblTitulo)

        Dim lblTotal As New Label

        With lblTotal
            .Location = New Point(0, 30)
            ' N0 formats with group separators and no decimals in the current culture, e.g. 1234
            ' shows as 1,234 under en-US.
            .Text = Format(contaNotasInvalidas1, "N0")
            .TextAlign = ContentAlignment.MiddleCenter
            ' The count label spans the tile's full width so MiddleCenter centres the number
            ' within the tile, at either the 250 or the 120 width.
            .Size = New Size(largura, 40)
            .Font = New Font("Trebuchtet MS", 24, FontStyle.Bold)
            .ForeColor = Color.White
            .BackColor = Color.Transparent
        End With

        pnlNovo.Controls.Add(lblTotal)

        'Cria um objeto clique para o mesmo painel
        AddHandler pnlNovo.Click, AddressOf abreNotasInvalidas1
        'Faz a mesma funcao para a label existente
        AddHandler lblTotal.Click, AddressOf abreNotasInvalidas1
        ' A click on a child label raises Click on that label, not on the panel, so both labels
        ' get the handler too; the parameterless Sub is accepted through relaxed delegate
        ' conversion.
        AddHandler lblTitulo.Click, AddressOf abreNotasInvalidas1

        ' Added to the form itself, so (x, y) is relative to the form's client area.
        Me.Controls.Add(pnlNovo)

    End Sub


    ''' <summary>
    ''' Orange tile for the over-2-up-to-5 bucket; its count is the derived value from
    ''' getContadores, not a raw query column.
    ''' </summary>
    Sub criaPainelNotasInvalidas2(ByVal x As Integer, ByVal y As Integer, ByVal largura As Integer, ByVal altura As Integer)

        Dim pnlNovo As New Panel
        With pnlNovo
            .Location = New Point(x, y)
            .BackColor = Color.Orange
            .Size = New Size(largura, altura)

        End With

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Notas até 5 dias"
            .ForeColor = Color.White
            .Font = New Font("Trebuchet MS", 9, FontStyle.Bold)
            .Location = New Point(5, 100)
            .TextAlign = ContentAlignment.TopCenter
            .BackColor = Color.Transparent
        End With
        'Cria label com texto indicado
        pnlNovo.Controls.Add(lblTitulo)

        Dim lblTotal As New Label

        With lblTotal
            .Location = New Point(0, 30)
            .Text = Format(contaNotasInvalidas2, "N0")
            .TextAlign = ContentAlignment.MiddleCenter
            .Size = New Size(largura, 40)
            .Font = New Font("Trebuchtet MS", 24, FontStyle.Bold)
            .ForeColor = Color.White
            .BackColor = Color.Transparent
        End With

        pnlNovo.Controls.Add(lblTotal)

        'Cria um objeto clique para o mesmo painel
        AddHandler pnlNovo.Click, AddressOf abreNotasInvalidas2
        'Faz a mesma funcao para a label existente
        AddHandler lblTotal.Click, AddressOf abreNotasInvalidas2
        AddHandler lblTitulo.Click, AddressOf abreNotasInvalidas2

        Me.Controls.Add(pnlNovo)

    End Sub

    ''' <summary>
    ''' Red tile for invoices over 5 days; when present, the Load handler always gives it the large
    ''' width as the column's top row.
    ''' </summary>
    Sub criaPainelNotasInvalidas3(ByVal x As Integer, ByVal y As Integer, ByVal largura As Integer, ByVal altura As Integer)

        Dim pnlNovo As New Panel
        With pnlNovo
            .Location = New Point(x, y)
            .BackColor = Color.Red
            .Size = New Size(largura, altura)

        End With

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Notas a mais de 5 dias"
            .ForeColor = Color.White
            .Font = New Font("Trebuchet MS", 9, FontStyle.Bold)
            .Location = New Point(5, 100)
            .TextAlign = ContentAlignment.TopCenter
            .BackColor = Color.Transparent
        End With
        'Cria label com texto indicado
        pnlNovo.Controls.Add(lblTitulo)

        Dim lblTotal As New Label

        With lblTotal
            .Location = New Point(0, 30)
            .Text = Format(contaNotasInvalidas3, "N0")
            .TextAlign = ContentAlignment.MiddleCenter
            .Size = New Size(largura, 40)
            .Font = New Font("Trebuchtet MS", 24, FontStyle.Bold)
            .ForeColor = Color.White
            .BackColor = Color.Transparent
        End With

        pnlNovo.Controls.Add(lblTotal)

        'Cria um objeto clique para o mesmo painel
        AddHandler pnlNovo.Click, AddressOf abreNotasInvalidas3
        'Faz a mesma funcao para a label existente
        AddHandler lblTotal.Click, AddressOf abreNotasInvalidas3
        AddHandler lblTitulo.Click, AddressOf abreNotasInvalidas3

        Me.Controls.Add(pnlNovo)

    End Sub


    ''' <summary>
    ''' Sums the three buckets. Because the middle one was found by subtraction, this equals
    ''' ContaNotas2 plus ContaNotas3 from the query: values 3, 7 and 4 give 3 + 4 + 4 = 11.
    ''' </summary>
    Sub criaLabelTotalNotasInvalidas(ByVal x As Integer, ByVal y As Integer)

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Total: " & Format(contaNotasInvalidas1 + contaNotasInvalidas2 + contaNotasInvalidas3, "N0")
            .Font = New Font("Trebuchet MS", 12, FontStyle.Bold)
            .ForeColor = Color.White
            .Location = New Point(x, y)
            .BackColor = Color.Transparent
        End With
        Me.Controls.Add(lblTitulo)

    End Sub

    ''' <summary>
    ''' XML-check tile for the first window; same layout as the invoice tiles, with captions wide
    ''' enough that they may spill past a 120-wide tile.
    ''' </summary>
    Sub criaPainelProcessamentosInvalidos1(ByVal x As Integer, ByVal y As Integer, ByVal largura As Integer, ByVal altura As Integer)

        Dim pnlNovo As New Panel
        With pnlNovo
            .Location = New Point(x, y)
            .BackColor = Color.LightSteelBlue
            .Size = New Size(largura, altura)

        End With

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Conferências inválidas até 2 dias"
            .ForeColor = Color.White
            .Font = New Font("Trebuchet MS", 9, FontStyle.Bold)
            .Location = New Point(5, 100)
            .TextAlign = ContentAlignment.TopCenter
            .BackColor = Color.Transparent
        End With
        'Cria label com texto indicado
        pnlNovo.Controls.Add(lblTitulo)

        Dim lblTotal As New Label

        With lblTotal
            .Location = New Point(0, 30)
            .Text = Format(contaProcessamentosInvalidos1, "N0")
            .TextAlign = ContentAlignment.MiddleCenter
            ' Reads the panel width after its Size was set, so it equals largura.
            .Size = New Size(pnlNovo.Width, 40)
            .Font = New Font("Trebuchtet MS", 24, FontStyle.Bold)
            .ForeColor = Color.White
            .BackColor = Color.Transparent
        End With

        pnlNovo.Controls.Add(lblTotal)

        'Cria um objeto clique para o mesmo painel
        AddHandler pnlNovo.Click, AddressOf abreProcessamentosInvalidos1
        'Faz a mesma funcao para a label existente
        AddHandler lblTotal.Click, AddressOf abreProcessamentosInvalidos1
        AddHandler lblTitulo.Click, AddressOf abreProcessamentosInvalidos1

        Me.Controls.Add(pnlNovo)

    End Sub

    ''' <summary>
    ''' Orange XML-check tile; its number is contaProcessamentosInvalidos2, already reduced by the
    ''' first window's count.
    ''' </summary>
    Sub criaPainelProcessamentosInvalidos2(ByVal x As Integer, ByVal y As Integer, ByVal largura As Integer, ByVal altura As Integer)

        Dim pnlNovo As New Panel
        With pnlNovo
            .Location = New Point(x, y)
            .BackColor = Color.Orange
            .Size = New Size(largura, altura)

        End With

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Conferências inválidas até 5 dias"
            .ForeColor = Color.White
            .Font = New Font("Trebuchet MS", 9, FontStyle.Bold)
            .Location = New Point(5, 100)
            .TextAlign = ContentAlignment.TopCenter
            .BackColor = Color.Transparent
        End With
        'Cria label com texto indicado
        pnlNovo.Controls.Add(lblTitulo)

        Dim lblTotal As New Label

        With lblTotal
            .Location = New Point(0, 30)
            .Text = Format(contaProcessamentosInvalidos2, "N0")
            .TextAlign = ContentAlignment.MiddleCenter
            .Size = New Size(pnlNovo.Width, 40)
            .Font = New Font("Trebuchtet MS", 24, FontStyle.Bold)
            .ForeColor = Color.White
            .BackColor = Color.Transparent
        End With

        pnlNovo.Controls.Add(lblTotal)

        'Cria um objeto clique para o mesmo painel
        AddHandler pnlNovo.Click, AddressOf abreProcessamentosInvalidos2
        'Faz a mesma funcao para a label existente
        AddHandler lblTotal.Click, AddressOf abreProcessamentosInvalidos2
        AddHandler lblTitulo.Click, AddressOf abreProcessamentosInvalidos2

        Me.Controls.Add(pnlNovo)

    End Sub

    ''' <summary>
    ''' Red XML-check tile for ages beyond base + 5.
    ''' </summary>
    Sub criaPainelProcessamentosInvalidos3(ByVal x As Integer, ByVal y As Integer, ByVal largura As Integer, ByVal altura As Integer)

        Dim pnlNovo As New Panel
        With pnlNovo
            .Location = New Point(x, y)
            .BackColor = Color.Red
            .Size = New Size(largura, altura)

        End With

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Conferências inválidas a mais de 5 dias"
            .ForeColor = Color.White
            .Font = New Font("Trebuchet MS", 9, FontStyle.Bold)
            .Location = New Point(5, 100)
            .TextAlign = ContentAlignment.TopCenter
            .BackColor = Color.Transparent
        End With
        'Cria label com texto indicado
        pnlNovo.Controls.Add(lblTitulo)

        Dim lblTotal As New Label

        With lblTotal
            .Location = New Point(0, 30)
            .Text = Format(contaProcessamentosInvalidos3, "N0")
            .TextAlign = ContentAlignment.MiddleCenter
            .Size = New Size(pnlNovo.Width, 40)
            .Font = New Font("Trebuchtet MS", 24, FontStyle.Bold)
            .ForeColor = Color.White
            .BackColor = Color.Transparent
        End With

        pnlNovo.Controls.Add(lblTotal)

        'Cria um objeto clique para o mesmo painel
        AddHandler pnlNovo.Click, AddressOf abreProcessamentosInvalidos3
        'Faz a mesma funcao para a label existente
        AddHandler lblTotal.Click, AddressOf abreProcessamentosInvalidos3
        AddHandler lblTitulo.Click, AddressOf abreProcessamentosInvalidos3

        Me.Controls.Add(pnlNovo)

    End Sub

    ''' <summary>
    ''' Adds the three XML buckets; as with invoices, this equals ContaProcessamentos2 plus
    ''' ContaProcessamentos3 from the query.
    ''' </summary>
    Sub criaLabelTotalProcessamentosInvalidos(ByVal x As Integer, ByVal y As Integer)

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Total: " & Format(contaProcessamentosInvalidos1 + contaProcessamentosInvalidos2 + contaProcessamentosInvalidos3, "N0")
            .Font = New Font("Trebuchet MS", 12, FontStyle.Bold)
            .ForeColor = Color.White
            .Location = New Point(x, y)
            .BackColor = Color.Transparent
        End With
        Me.Controls.Add(lblTitulo)

    End Sub

    ''' <summary>
    ''' Order tile for the up-to-2-days bucket, opening the order drill-down rather than the invoice
    ''' one.
    ''' </summary>
    Sub criaPainelPedidosInvalidos1(ByVal x As Integer, ByVal y As Integer, ByVal largura As Integer, ByVal altura As Integer)

        Dim pnlNovo As New Panel
        With pnlNovo
            .Location = New Point(x, y)
            .BackColor = Color.LightSteelBlue
            .Size = New Size(largura, altura)

        End With

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Pedidos até 2 dias"
            .ForeColor = Color.White
            .Font = New Font("Trebuchet MS", 9, FontStyle.Bold)
            .Location = New Point(5, 100)
            .TextAlign = ContentAlignment.TopCenter
            .BackColor = Color.Transparent
        End With
        'Cria label com texto indicado
        pnlNovo.Controls.Add(lblTitulo)

        Dim lblTotal As New Label

        With lblTotal
            .Location = New Point(0, 30)
            .Text = Format(contaPedidosInvalidos1, "N0")
            .TextAlign = ContentAlignment.MiddleCenter
            .Size = New Size(pnlNovo.Width, 40)
            .Font = New Font("Trebuchtet MS", 24, FontStyle.Bold)
            .ForeColor = Color.White
            .BackColor = Color.Transparent
        End With

        pnlNovo.Controls.Add(lblTotal)

        'Cria um objeto clique para o mesmo painel
        AddHandler pnlNovo.Click, AddressOf abrePedidosInvalidas1
        'Faz a mesma funcao para a label existente
        AddHandler lblTotal.Click, AddressOf abrePedidosInvalidas1
        AddHandler lblTitulo.Click, AddressOf abrePedidosInvalidas1

        Me.Controls.Add(pnlNovo)

    End Sub

    ''' <summary>
    ''' Orange order tile showing the derived over-2-up-to-5 count.
    ''' </summary>
    Sub criaPainelPedidosInvalidos2(ByVal x As Integer, ByVal y As Integer, ByVal largura As Integer, ByVal altura As Integer)

        Dim pnlNovo As New Panel
        With pnlNovo
            .Location = New Point(x, y)
            .BackColor = Color.Orange
            .Size = New Size(largura, altura)

        End With

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Pedidos até 5 dias"
            .ForeColor = Color.White
            .Font = New Font("Trebuchet MS", 9, FontStyle.Bold)
            .Location = New Point(5, 100)
            .TextAlign = ContentAlignment.TopCenter
            .BackColor = Color.Transparent
        End With
        'Cria label com texto indicado
        pnlNovo.Controls.Add(lblTitulo)

        Dim lblTotal As New Label

        With lblTotal
            .Location = New Point(0, 30)
            .Text = Format(contaPedidosInvalidos2, "N0")
            .TextAlign = ContentAlignment.MiddleCenter
            .Size = New Size(pnlNovo.Width, 40)
            .Font = New Font("Trebuchtet MS", 24, FontStyle.Bold)
            .ForeColor = Color.White
            .BackColor = Color.Transparent
        End With

        pnlNovo.Controls.Add(lblTotal)

        'Cria um objeto clique para o mesmo painel
        AddHandler pnlNovo.Click, AddressOf abrePedidosInvalidas2
        'Faz a mesma funcao para a label existente
        AddHandler lblTotal.Click, AddressOf abrePedidosInvalidas2
        AddHandler lblTitulo.Click, AddressOf abrePedidosInvalidas2

        Me.Controls.Add(pnlNovo)

    End Sub

    ''' <summary>
    ''' Red order tile for orders over 5 days old.
    ''' </summary>
    Sub criaPainelPedidosInvalidos3(ByVal x As Integer, ByVal y As Integer, ByVal largura As Integer, ByVal altura As Integer)

        Dim pnlNovo As New Panel
        With pnlNovo
            .Location = New Point(x, y)
            .BackColor = Color.Red
            .Size = New Size(largura, altura)

        End With

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Pedidos a mais de 5 dias"
            .ForeColor = Color.White
            .Font = New Font("Trebuchet MS", 9, FontStyle.Bold)
            .Location = New Point(5, 100)
            .TextAlign = ContentAlignment.TopCenter
            .BackColor = Color.Transparent
        End With
        'Cria label com texto indicado
        pnlNovo.Controls.Add(lblTitulo)

        Dim lblTotal As New Label

        With lblTotal
            .Location = New Point(0, 30)
            .Text = Format(contaPedidosInvalidos3, "N0")
            .TextAlign = ContentAlignment.MiddleCenter
            .Size = New Size(pnlNovo.Width, 40)
            .Font = New Font("Trebuchtet MS", 24, FontStyle.Bold)
            .ForeColor = Color.White
            .BackColor = Color.Transparent
        End With

        pnlNovo.Controls.Add(lblTotal)

        'Cria um objeto clique para o mesmo painel
        AddHandler pnlNovo.Click, AddressOf abrePedidosInvalidas3
        'Faz a mesma funcao para a label existente
        AddHandler lblTotal.Click, AddressOf abrePedidosInvalidas3
        AddHandler lblTitulo.Click, AddressOf abrePedidosInvalidas3

        Me.Controls.Add(pnlNovo)

    End Sub

    ''' <summary>
    ''' Sum of the three order buckets, placed under the third column.
    ''' </summary>
    Sub criaLabelTotalPedidosInvalidos(ByVal x As Integer, ByVal y As Integer)

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Total: " & Format(contaPedidosInvalidos1 + contaPedidosInvalidos2 + contaPedidosInvalidos3, "N0")
            .Font = New Font("Trebuchet MS", 12, FontStyle.Bold)
            .ForeColor = Color.White
            .Location = New Point(x, y)
            .BackColor = Color.Transparent
        End With
        Me.Controls.Add(lblTitulo)

    End Sub

    ''' <summary>
    ''' Client tile drawn in purple, always shown; clicking it opens the client list instead of a
    ''' document list.
    ''' </summary>
    Sub criaPainelClientesClassificacao(ByVal x As Integer, ByVal y As Integer, ByVal largura As Integer, ByVal altura As Integer)

        Dim pnlNovo As New Panel
        With pnlNovo
            .Location = New Point(x, y)
            .BackColor = Color.MediumPurple
            .Size = New Size(largura, altura)

        End With

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Clientes sem classificação"
            .ForeColor = Color.White
            .Font = New Font("Trebuchet MS", 9, FontStyle.Bold)
            .Location = New Point(5, 100)
            .TextAlign = ContentAlignment.TopCenter
            .BackColor = Color.Transparent
        End With
        'Cria label com texto indicado
        pnlNovo.Controls.Add(lblTitulo)

        Dim lblTotal As New Label

        With lblTotal
            .Location = New Point(0, 30)
            .Text = Format(contaClientesClassificar, "N0")
            .TextAlign = ContentAlignment.MiddleCenter
            .Size = New Size(pnlNovo.Width, 40)
            .Font = New Font("Trebuchtet MS", 24, FontStyle.Bold)
            .ForeColor = Color.White
            .BackColor = Color.Transparent
        End With

        pnlNovo.Controls.Add(lblTotal)

        'Cria um objeto clique para o mesmo painel
        AddHandler pnlNovo.Click, AddressOf abreConsultaClientes
        'Faz a mesma funcao para a label existente
        AddHandler lblTotal.Click, AddressOf abreConsultaClientes
        AddHandler lblTitulo.Click, AddressOf abreConsultaClientes

        Me.Controls.Add(pnlNovo)

    End Sub

    ''' <summary>
    ''' External-pending tile in green, always shown, opening the invoice list with its own filter.
    ''' </summary>
    Sub criaPainelPendenciasExternas(ByVal x As Integer, ByVal y As Integer, ByVal largura As Integer, ByVal altura As Integer)

        Dim pnlNovo As New Panel
        With pnlNovo
            .Location = New Point(x, y)
            .BackColor = Color.ForestGreen
            .Size = New Size(largura, altura)

        End With

        Dim lblTitulo As New Label
        With lblTitulo
            .AutoSize = True
            .Text = "Pendências Externas"
            .ForeColor = Color.White
            .Font = New Font("Trebuchet MS", 9, FontStyle.Bold)
            .Location = New Point(5, 100)
            .TextAlign = ContentAlignment.TopCenter
            .BackColor = Color.Transparent
        End With
        'Cria label com texto indicado
        pnlNovo.Controls.Add(lblTitulo)

        Dim lblTotal As New Label

        With lblTotal
            .Location = New Point(0, 30)
            .Text = Format(contaPendenciasExternas, "N0")
            .TextAlign = ContentAlignment.MiddleCenter
            .Size = New Size(pnlNovo.Width, 40)
            .Font = New Font("Trebuchtet MS", 24, FontStyle.Bold)
            .ForeColor = Color.White
            .BackColor = Color.Transparent
        End With

        pnlNovo.Controls.Add(lblTotal)

        'Cria um objeto clique para o mesmo painel
        AddHandler pnlNovo.Click, AddressOf abrePendenciasExternas
        'Faz a mesma funcao para a label existente
        AddHandler lblTotal.Click, AddressOf abrePendenciasExternas
        AddHandler lblTitulo.Click, AddressOf abrePendenciasExternas

        Me.Controls.Add(pnlNovo)

    End Sub

    ''' <summary>
    ''' Opens the invoice query form, limited to unvalidated invoices up to 2 days old from
    ''' official, active licensees.
    ''' </summary>
    Sub abreNotasInvalidas1()

        Dim frm As New frmConsultaNotas

        ' date_part('day', ...) takes the day field of today minus the invoice date, so an invoice
        ' from 3 days ago gives 3 and fails <=2. Invoices dated before the licensee's
        ' data_mostra_bi are excluded.
        frm.filtroPainel = "AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=inv.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)<=2 " & vbNewLine

        ' Each fragment starts with AND and ends with a newline so the pieces join in order into
        ' one condition list.
        frm.filtroPainel += "AND inv.validated='f'" & vbNewLine

        ' Keeps only licensees flagged oficial and ativo in licensed_qvw, the same restriction the
        ' counter query applies.
        frm.filtroPainel += "AND inv.licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=inv.licensed_id AND oficial='t' AND ativo='t')" & vbNewLine

        ' A Form must stop being top-level before it can be added as a child control; WinForms
        ' throws otherwise. No border or control box makes it look like part of the tab.
        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        frm.ControlBox = False
        frm.Dock = DockStyle.Fill
        ' Each call adds a new tab page, so repeated clicks open separate tabs. The page just
        ' added is the last, hence Count - 1.
        frmMenu.tbcGuias.TabPages.Add("Notas inválidas 2 dias")
        frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1).Controls.Add(frm)
        frmMenu.tbcGuias.SelectedTab = frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1)
        ' A non-top-level form placed in a container stays hidden until Show is called.
        frm.Show()
        frmMenu.tbcGuias.Visible = True

    End Sub

    ''' <summary>
    ''' Same drill-down as abreNotasInvalidas1, but for ages over 2 up to 5 days: the window the
    ''' tile gets by subtracting ContaNotas1 from ContaNotas2.
    ''' </summary>
    Sub abreNotasInvalidas2()

        Dim frm As New frmConsultaNotas

        ' Two bounds on the same day difference: an invoice from 5 days ago passes, one from 2
        ' days ago fails the >2 test.
        frm.filtroPainel = "AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=inv.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)>2 AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)<=5" & vbNewLine

        frm.filtroPainel += "AND inv.validated='f'" & vbNewLine

        frm.filtroPainel += "AND inv.licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=inv.licensed_id AND oficial='t' AND ativo='t')" & vbNewLine

        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        frm.ControlBox = False
        frm.Dock = DockStyle.Fill
        frmMenu.tbcGuias.TabPages.Add("Notas inválidas 2 a 5 dias")
        frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1).Controls.Add(frm)
        frmMenu.tbcGuias.SelectedTab = frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1)
        frm.Show()
        frmMenu.tbcGuias.Visible = True

    End Sub

    ''' <summary>
    ''' Invoice drill-down for unvalidated invoices more than 5 days old.
    ''' </summary>
    Sub abreNotasInvalidas3()

        Dim frm As New frmConsultaNotas

        ' Only a lower bound here: any day difference above 5, e.g. 6 or 40, matches.
        frm.filtroPainel = "AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=inv.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)>5" & vbNewLine

        frm.filtroPainel += "AND inv.validated='f'" & vbNewLine

        frm.filtroPainel += "AND inv.licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=inv.licensed_id AND oficial='t' AND ativo='t')" & vbNewLine

        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        frm.ControlBox = False
        frm.Dock = DockStyle.Fill
        frmMenu.tbcGuias.TabPages.Add("Notas inválidas 5+ dias")
        frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1).Controls.Add(frm)
        frmMenu.tbcGuias.SelectedTab = frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1)
        frm.Show()
        frmMenu.tbcGuias.Visible = True

    End Sub

    ''' <summary>
    ''' Opens the invoice list for XML checks in the first window, counted from a per-licensee
    ''' starting age.
    ''' </summary>
    Sub abreProcessamentosInvalidos1()

        Dim frm As New frmConsultaNotas

        ' Base is 8 for licensed_id values in licenciados and 2 for the rest, and the age must lie
        ' from base to base + 2: 8 to 10 days for listed ids, 2 to 4 for others. Only
        ' statuscomferece 'I', or 'R' not yet conferred, and dates on or after a fixed lower bound
        ' qualify.
        frm.filtroPainel = "AND date>='2017-01-01' AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=inv.licensed_id) AND (inv.statuscomferece='I' OR (inv.statuscomferece='R' AND inv.conferred<>'t')) AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)<=(CASE WHEN inv.licensed_id IN (" & String.Join(",", licenciados) & ") THEN 8 ELSE 2 END)+2 AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)>=(CASE WHEN inv.licensed_id IN (" & String.Join(",", licenciados) & ") THEN 8 ELSE 2 END)" & vbNewLine

        ' Unlike the invoice tiles, the XML checks require validated='t'.
        frm.filtroPainel += "AND inv.validated='t'" & vbNewLine

        frm.filtroPainel += "AND inv.licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=inv.licensed_id AND oficial='t' AND ativo='t')" & vbNewLine

        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        frm.ControlBox = False
        frm.Dock = DockStyle.Fill
        frmMenu.tbcGuias.TabPages.Add("XML inválidos 2 dias")
        frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1).Controls.Add(frm)
        frmMenu.tbcGuias.SelectedTab = frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1)
        frm.Show()
        frmMenu.tbcGuias.Visible = True

    End Sub

    ''' <summary>
    ''' XML-check drill-down for the second window, with the same status, date and licensee
    ''' conditions as the first.
    ''' </summary>
    Sub abreProcessamentosInvalidos2()

        Dim frm As New frmConsultaNotas

        ' Age from base to base + 5: 2 to 7 days, or 8 to 13 for ids in licenciados.
        frm.filtroPainel = "AND date>='2017-01-01' AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=inv.licensed_id) AND (inv.statuscomferece='I' OR (inv.statuscomferece='R' AND inv.conferred<>'t')) AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=inv.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)<=(CASE WHEN inv.licensed_id IN (" & String.Join(",", licenciados) & ") THEN 8 ELSE 2 END)+5 AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)>=(CASE WHEN inv.licensed_id IN (" & String.Join(",", licenciados) & ") THEN 8 ELSE 2 END)" & vbNewLine

        frm.filtroPainel += "AND inv.validated='t'" & vbNewLine

        frm.filtroPainel += "AND inv.licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=inv.licensed_id AND oficial='t' AND ativo='t')" & vbNewLine

        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        frm.ControlBox = False
        frm.Dock = DockStyle.Fill
        frmMenu.tbcGuias.TabPages.Add("XML inválidos 2 a 5 dias")
        frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1).Controls.Add(frm)
        frmMenu.tbcGuias.SelectedTab = frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1)
        frm.Show()
        frmMenu.tbcGuias.Visible = True

    End Sub

    ''' <summary>
    ''' XML-check drill-down for ages beyond the second window.
    ''' </summary>
    Sub abreProcessamentosInvalidos3()

        Dim frm As New frmConsultaNotas

        ' Age must exceed base + 5: more than 7 days, or more than 13 for listed ids, so a listed
        ' id at exactly 13 days is left out.
        frm.filtroPainel = "AND date>='2017-01-01' AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=inv.licensed_id) AND (inv.statuscomferece='I' OR (inv.statuscomferece='R' AND inv.conferred<>'t')) AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=inv.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)>(CASE WHEN inv.licensed_id IN (" & String.Join(",", licenciados) & ") THEN 8 ELSE 2 END)+5 AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)>=(CASE WHEN inv.licensed_id IN (" & String.Join(",", licenciados) & ") THEN 8 ELSE 2 END)" & vbNewLine

        frm.filtroPainel += "AND inv.validated='t'" & vbNewLine

        frm.filtroPainel += "AND inv.licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=inv.licensed_id AND oficial='t' AND ativo='t')" & vbNewLine

        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        frm.ControlBox = False
        frm.Dock = DockStyle.Fill
        frmMenu.tbcGuias.TabPages.Add("XML inválidos 5+ dias")
        frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1).Controls.Add(frm)
        frmMenu.tbcGuias.SelectedTab = frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1)
        frm.Show()
        frmMenu.tbcGuias.Visible = True

    End Sub

    ''' <summary>
    ''' Opens the order query form for unvalidated orders up to 2 days old. The age uses
    ''' emissiondate and the alias ped.
    ''' </summary>
    Sub abrePedidosInvalidas1()

        Dim frm As New frmConsultaPedidos

        ' An order issued 2 days ago gives 2 and matches; one issued before the licensee's
        ' data_mostra_bi never matches.
        frm.filtroPainel = "AND emissiondate>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=ped.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-emissiondate::timestamp)<=2 " & vbNewLine

        frm.filtroPainel += "AND ped.validated='f'" & vbNewLine

        frm.filtroPainel += "AND ped.licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=ped.licensed_id AND oficial='t' AND ativo='t')" & vbNewLine

        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        frm.ControlBox = False
        frm.Dock = DockStyle.Fill
        frmMenu.tbcGuias.TabPages.Add("Pedidos Inválidos 2 dias")
        frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1).Controls.Add(frm)
        frmMenu.tbcGuias.SelectedTab = frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1)
        frm.Show()
        frmMenu.tbcGuias.Visible = True

    End Sub

    ''' <summary>
    ''' Order drill-down for ages over 2 up to 5 days.
    ''' </summary>
    Sub abrePedidosInvalidas2()

        Dim frm As New frmConsultaPedidos

        frm.filtroPainel = "AND emissiondate>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=ped.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-emissiondate::timestamp)>2 AND date_part('day', " & cDateSQL(Today) & "::timestamp-emissiondate::timestamp)<=5" & vbNewLine

        frm.filtroPainel += "AND ped.validated='f'" & vbNewLine

        frm.filtroPainel += "AND ped.licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=ped.licensed_id AND oficial='t' AND ativo='t')" & vbNewLine

        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        frm.ControlBox = False
        frm.Dock = DockStyle.Fill
        frmMenu.tbcGuias.TabPages.Add("Pedidos Inválidos 2 a 5 dias")
        frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1).Controls.Add(frm)
        frmMenu.tbcGuias.SelectedTab = frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1)
        frm.Show()
        frmMenu.tbcGuias.Visible = True

    End Sub

    ''' <summary>
    ''' Order drill-down for orders more than 5 days old.
    ''' </summary>
    Sub abrePedidosInvalidas3()

        Dim frm As New frmConsultaPedidos

        frm.filtroPainel = "AND emissiondate>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=ped.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-emissiondate::timestamp)>5" & vbNewLine

        frm.filtroPainel += "AND ped.validated='f'" & vbNewLine

        frm.filtroPainel += "AND ped.licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=ped.licensed_id AND oficial='t' AND ativo='t')" & vbNewLine

        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        frm.ControlBox = False
        frm.Dock = DockStyle.Fill
        frmMenu.tbcGuias.TabPages.Add("Pedidos Inválidos 5+ dias")
        frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1).Controls.Add(frm)
        frmMenu.tbcGuias.SelectedTab = frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1)
        frm.Show()
        frmMenu.tbcGuias.Visible = True

    End Sub

    ''' <summary>
    ''' Opens the client form limited to unvalidated clients with the same classification_id the
    ''' ClientesClassificar count uses.
    ''' </summary>
    Sub abreConsultaClientes()

        Dim frm As New frmClientes

        ' The client form needs only this one fragment; no date or licensee condition applies to
        ' clients.
        frm.filtroPainel = "AND cliente.validated='f' AND cliente.classification_id=74" & vbNewLine

        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        frm.ControlBox = False
        frm.Dock = DockStyle.Fill
        frmMenu.tbcGuias.TabPages.Add("Clientes para classificar")
        frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1).Controls.Add(frm)
        frmMenu.tbcGuias.SelectedTab = frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1)
        frm.Show()
        frmMenu.tbcGuias.Visible = True

    End Sub

    ''' <summary>
    ''' Invoice drill-down with no licensee or age condition, matching the PendenciasExternas count.
    ''' </summary>
    Sub abrePendenciasExternas()

        Dim frm As New frmConsultaNotas

        frm.filtroPainel = "AND inv.validated='f' AND inv.pendencia_externa='t'" & vbNewLine

        frm.TopLevel = False
        frm.FormBorderStyle = FormBorderStyle.None
        frm.ControlBox = False
        frm.Dock = DockStyle.Fill
        frmMenu.tbcGuias.TabPages.Add("Pendencias externas")
        frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1).Controls.Add(frm)
        frmMenu.tbcGuias.SelectedTab = frmMenu.tbcGuias.TabPages.Item(frmMenu.tbcGuias.TabPages.Count - 1)
        frm.Show()
        frmMenu.tbcGuias.Visible = True

    End Sub


    ''' <summary>
    ''' Reads all eleven dashboard figures in one round trip: each column of the SELECT is an
    ''' independent COUNT subquery, and the middle buckets are then derived in code.
    ''' </summary>
    Sub getContadores()

        ' Using closes the connection even when the query throws.
        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")

            cn.Open()

            ' Order bucket 1 counts ages <=2 and bucket 2 counts <=5, so bucket 2 includes bucket
            ' 1; bucket 3 is the separate >5 range. The overlap is removed after reading.
            strSQL = "SELECT (SELECT COUNT(id) FROM orders o WHERE validated='f' AND licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=o.licensed_id AND oficial='t' AND ativo='t') AND emissiondate>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=o.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-emissiondate::timestamp)<=2) As ContaPedidos1," & vbNewLine

            strSQL += "(SELECT COUNT(id) FROM orders o WHERE validated='f' AND licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=o.licensed_id AND oficial='t' AND ativo='t') AND emissiondate>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=o.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-emissiondate::timestamp)<=5) As ContaPedidos2," & vbNewLine

            strSQL += "(SELECT COUNT(id) FROM orders o WHERE validated='f' AND licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=o.licensed_id AND oficial='t' AND ativo='t') AND emissiondate>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=o.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-emissiondate::timestamp)>5) As ContaPedidos3," & vbNewLine

            ' Invoice buckets follow the same cumulative pattern: <=2, <=5, then >5, all limited
            ' to unvalidated invoices from official, active licensees.
            strSQL += "(SELECT COUNT(id) FROM invoice i WHERE validated='f' AND licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=i.licensed_id AND oficial='t' AND ativo='t') AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=i.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)<=2) As ContaNotas1," & vbNewLine

            strSQL += "(SELECT COUNT(id) FROM invoice i WHERE validated='f' AND licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=i.licensed_id AND oficial='t' AND ativo='t') AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=i.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)<=5) As ContaNotas2," & vbNewLine

            strSQL += "(SELECT COUNT(id) FROM invoice i WHERE validated='f' AND licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=i.licensed_id AND oficial='t' AND ativo='t') AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=i.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)>5) As ContaNotas3," & vbNewLine

            ' The CASE shifts each XML window per row: base 8 for ids in licenciados and 2
            ' otherwise. This column covers base to base + 2.
            strSQL += "(SELECT COUNT(id) FROM invoice i WHERE validated='t' AND licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=i.licensed_id AND oficial='t' AND ativo='t') AND (statuscomferece='I' OR (statuscomferece='R' AND conferred<>'t')) AND date>='2017-01-01' AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=i.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)<=(CASE WHEN licensed_id IN (" & String.Join(",", licenciados) & ") THEN 8 ELSE 2 END)+2 AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)>=(CASE WHEN licensed_id IN (" & String.Join(",", licenciados) & ") THEN 8 ELSE 2 END)) As ContaProcessamentos1," & vbNewLine

            ' Also counts from base, up to base + 5, so every row of ContaProcessamentos1 is
            ' counted here again.
            strSQL += "(SELECT COUNT(id) FROM invoice i WHERE validated='t' AND licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=i.licensed_id AND oficial='t' AND ativo='t') AND (statuscomferece='I' OR (statuscomferece='R' AND conferred<>'t')) AND date>='2017-01-01' AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=i.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)<=(CASE WHEN licensed_id IN (" & String.Join(",", licenciados) & ") THEN 8 ELSE 2 END)+5 AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)>=(CASE WHEN licensed_id IN (" & String.Join(",", licenciados) & ") THEN 8 ELSE 2 END)) As ContaProcessamentos2," & vbNewLine

            ' Counts beyond base + 5; the second >=base bound is always met once the first holds.
            strSQL += "(SELECT COUNT(id) FROM invoice i WHERE validated='t' AND licensed_id IN (SELECT licensed_id FROM licensed_qvw WHERE licensed_id=i.licensed_id AND oficial='t' AND ativo='t') AND (statuscomferece='I' OR (statuscomferece='R' AND conferred<>'t')) AND date>='2017-01-01' AND date>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=i.licensed_id) AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)>(CASE WHEN licensed_id IN (" & String.Join(",", licenciados) & ") THEN 8 ELSE 2 END)+5 AND date_part('day', " & cDateSQL(Today) & "::timestamp-date::timestamp)>=(CASE WHEN licensed_id IN (" & String.Join(",", licenciados) & ") THEN 8 ELSE 2 END)) As ContaProcessamentos3," & vbNewLine

            ' Counts clients only, with no licensee or age condition.
            strSQL += "(SELECT COUNT(id) FROM client WHERE validated='f' AND classification_id=74) As ClientesClassificar," & vbNewLine

            strSQL += "(SELECT COUNT(id) FROM invoice WHERE validated='f' AND pendencia_externa='t') As PendenciasExternas" & vbNewLine

            ' The outer FROM licensed WHERE id=1 only supplies a row to carry the scalar
            ' subqueries. Without that row the reader returns nothing and the counters keep their
            ' previous values, zero on first load.
            strSQL += " FROM licensed " & vbNewLine

            strSQL += " WHERE id=1" & vbNewLine

            Using rs As IDataReader = getReader(cn, strSQL)

                ' The subqueries do not depend on the outer row, so every row read carries the
                ' same counts and the values end up the same however many rows match.
                While rs.Read()

                    contaNotasInvalidas1 = mCInt(rs.Item("ContaNotas1"))
                    ' Turns the cumulative <=5 count into the over-2-up-to-5 bucket: query values
                    ' 3 and 7 give 3 and 4.
                    contaNotasInvalidas2 = mCInt(rs.Item("ContaNotas2")) - contaNotasInvalidas1
                    contaNotasInvalidas3 = mCInt(rs.Item("ContaNotas3"))
                    contaProcessamentosInvalidos1 = mCInt(rs.Item("ContaProcessamentos1"))
                    ' Same subtraction for XML checks: the result covers ages 11 to 13 for listed
                    ' ids and 5 to 7 for others.
                    contaProcessamentosInvalidos2 = mCInt(rs.Item("ContaProcessamentos2")) - contaProcessamentosInvalidos1
                    contaProcessamentosInvalidos3 = mCInt(rs.Item("ContaProcessamentos3"))
                    contaPedidosInvalidos1 = mCInt(rs.Item("ContaPedidos1"))
                    ' Same subtraction for orders, leaving only those over 2 up to 5 days old.
                    contaPedidosInvalidos2 = mCInt(rs.Item("ContaPedidos2")) - contaPedidosInvalidos1
                    contaPedidosInvalidos3 = mCInt(rs.Item("ContaPedidos3"))
                    contaClientesClassificar = mCInt(rs.Item("ClientesClassificar"))
                    contaPendenciasExternas = mCInt(rs.Item("PendenciasExternas"))


                End While


                rs.Close()

            End Using

        End Using

    End Sub

End Class
