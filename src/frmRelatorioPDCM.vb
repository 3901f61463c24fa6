''' <summary>
''' Builds, on a button click, a series of SELECT statements over lookup tables such as categories,
''' colors, brands, sizes, price tables and note and order types. Most statements are filtered to
''' the licensee id through a subquery on a link table. All the text goes into the one shared field
''' strSQL, and each block opens with a plain assignment that replaces the previous text, so only
''' the last statement remains when the handler returns. The statements are only assembled as text
''' here.
''' </summary>
Public Class frmRelatorioPDCM
    ''' <summary>
    ''' Shared by every block in Button1_Click; its value after a click is whichever statement was
    ''' assigned last.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Integer field, so it holds 0 until something assigns it, and every filter below then
    ''' compares against id=0.
    ''' </summary>
    Dim licenciadoID As Integer

    Private Sub frmRelatorioPDCM_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Assembles up to sixteen statements one after another, with each line ending in vbCrLf so the
    ''' SQL reads as separate lines.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        strSQL = "SELECT name," & vbCrLf
        strSQL &= "     description" & vbCrLf
        strSQL &= "FROM category" & vbCrLf
        ' With licenciadoID = 7 this appends "WHERE id IN (SELECT category_id FROM entity_category
        ' WHERE id=7)"; the subquery matches the link table's own id column, not a separate
        ' licensee column.
        strSQL = strSQL & "WHERE id IN (SELECT category_id FROM entity_category WHERE id=" & licenciadoID & ")" & vbCrLf
        ' Plain = starts a new string and drops the category query; this sim_cfop statement has no
        ' WHERE clause at all.
        strSQL = "SELECT sim_codigo," & vbCrLf
        strSQL &= "     sim_descricao" & vbCrLf
        strSQL &= "FROM sim_cfop" & vbCrLf

        strSQL = "SELECT name," & vbCrLf
        strSQL &= "     description" & vbCrLf
        strSQL &= "FROM classification" & vbCrLf
        strSQL = strSQL & "WHERE id IN (SELECT classification_id FROM entity_classification WHERE id=" & licenciadoID & ")" & vbCrLf
        strSQL = "SELECT name," & vbCrLf
        strSQL &= "     description" & vbCrLf
        strSQL &= "FROM collection" & vbCrLf
        strSQL = strSQL & "WHERE id IN (SELECT collection_id FROM entity_collection WHERE id=" & licenciadoID & ")" & vbCrLf
        strSQL = "SELECT code," & vbCrLf
        strSQL &= "     description," & vbCrLf
        strSQL &= "     sim_descricaopantone," & vbCrLf
        strSQL &= "     sim_corgalrovio" & vbCrLf
        strSQL &= "FROM color" & vbCrLf
        strSQL = strSQL & "WHERE id IN (SELECT colors_id FROM entity_color WHERE id=" & licenciadoID & ")" & vbCrLf
        strSQL = "SELECT name," & vbCrLf
        strSQL &= "     description" & vbCrLf
        strSQL &= "FROM department" & vbCrLf
        strSQL = strSQL & "WHERE id IN (SELECT department_id FROM entity_department WHERE id=" & licenciadoID & ")" & vbCrLf
        strSQL = "SELECT sim_nome," & vbCrLf
        strSQL &= "     sim_descricao" & vbCrLf
        strSQL &= "FROM sim_grupo_loja" & vbCrLf
        ' Unlike the other filtered queries, sim_grupo_loja is filtered directly on its
        ' licensed_id column, with no link-table subquery.
        strSQL = strSQL & "WHERE licensed_id=" & licenciadoID & vbCrLf
        strSQL = "SELECT name," & vbCrLf
        strSQL &= "     description" & vbCrLf
        strSQL &= "FROM brand" & vbCrLf
        strSQL = strSQL & "WHERE id IN (SELECT brand_id FROM entity_brand WHERE id=" & licenciadoID & ")" & vbCrLf
        strSQL = "SELECT sim_nome," & vbCrLf
        strSQL &= "     sim_descricao," & vbCrLf
        strSQL &= "     sim_desconta_royalties" & vbCrLf
        strSQL &= "FROM sim_motivo_nota" & vbCrLf
        strSQL = strSQL & "WHERE id IN (SELECT sim_motivo_nota_id FROM entity_motivo_nota WHERE id=" & licenciadoID & ")" & vbCrLf

        strSQL = "SELECT sim_nome," & vbCrLf
        strSQL &= "     sim_descricao," & vbCrLf
        strSQL &= "     sim_desconta_royalties" & vbCrLf
        strSQL &= "FROM sim_motivo_pedido" & vbCrLf
        ' The link column here is motivosdecancelamento_id rather than a name that follows the
        ' table name.
        strSQL = strSQL & "WHERE id IN (SELECT motivosdecancelamento_id FROM entity_motivo_pedido WHERE id=" & licenciadoID & ")" & vbCrLf

        strSQL = "SELECT name," & vbCrLf
        strSQL &= "    description" & vbCrLf
        strSQL &= "FROM core" & vbCrLf
        strSQL = strSQL & "WHERE id IN (SELECT core_id FROM entity_core WHERE id=" & licenciadoID & ")" & vbCrLf
        strSQL = "SELECT name," & vbCrLf
        strSQL &= "    description" & vbCrLf
        strSQL &= "FROM price_table" & vbCrLf
        strSQL = strSQL & "WHERE id IN (SELECT price_table_id FROM entity_price_table WHERE id=" & licenciadoID & ")" & vbCrLf

        strSQL = "SELECT name," & vbCrLf
        strSQL &= "    description" & vbCrLf
        strSQL &= "FROM size" & vbCrLf
        strSQL = strSQL & "WHERE id IN (SELECT size_id FROM entity_size WHERE id=" & licenciadoID & ")" & vbCrLf
        strSQL = "SELECT name," & vbCrLf
        strSQL &= "    description" & vbCrLf
        strSQL &= "FROM type" & vbCrLf
        strSQL = strSQL & "WHERE id IN (SELECT type_id FROM entity_type WHERE id=" & licenciadoID & ")" & vbCrLf
        ' The three sim_tipo tables select sim_royalties, while the two sim_motivo tables above
        ' select sim_desconta_royalties.
        strSQL = "SELECT sim_tipo," & vbCrLf
        strSQL &= "    sim_descricao," & vbCrLf
        strSQL &= "    sim_royalties" & vbCrLf
        strSQL &= "FROM sim_tipo_nota" & vbCrLf
        strSQL = strSQL & "WHERE id IN (SELECT sim_tipo_nota_id FROM entity_tipo_nota WHERE id=" & licenciadoID & ")" & vbCrLf
        strSQL = "SELECT sim_tipo," & vbCrLf
        strSQL &= "    sim_descricao," & vbCrLf
        strSQL &= "    sim_royalties" & vbCrLf
        strSQL &= "FROM sim_tipo_pedido" & vbCrLf
        strSQL = strSQL & "WHERE id IN (SELECT sim_tipo_pedido_id FROM entity_order_type WHERE id=" & licenciadoID & ")" & vbCrLf
        strSQL = "SELECT name," & vbCrLf
        strSQL &= "    description" & vbCrLf
        strSQL &= "FROM measure_unit" & vbCrLf
        ' This measure_unit statement is the one left in strSQL when the handler ends, because
        ' every earlier block was overwritten by the next plain assignment.
        strSQL = strSQL & "WHERE id IN (SELECT measure_unit_id FROM entity_measureunity WHERE id=" & licenciadoID & ")" & vbCrLf

    End Sub


End Class
