' Displays the stored details of one item of an imported energy note. On load the form is handed
' to LimparForm, then one joined query fills the item fields and passes the item's CST codes and
' the note number to a set of lookup routines. Which note and item to show comes from the shared
' values CODIGO_NOTA_IMPORTADA and CODIGO_NOTA_IMPORTADA_ITEM, so the caller must set both before
' opening the form. Each lookup builds its own query, runs it through Consultar, clears its own
' boxes first, fills them only when a row comes back, and closes the recordset afterwards.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Public Class FrmDetalheItens

    ''' <summary>
    ''' Only dismisses the form; nothing in this class writes back to the database.
    ''' </summary>
    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub FrmDetalheItens_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LimparForm runs before loading, so any box the loader leaves untouched (no matching row
        ' or a failed query) keeps whatever LimparForm left in it.
        LimparForm(Me)
        carregarDetalhes(CODIGO_NOTA_IMPORTADA, CODIGO_NOTA_IMPORTADA_ITEM)
    End Sub

    ''' <summary>
    ''' Reads the item row joined with its note, for valor_contabil, and with its unit, for the unit
    ''' sign and description. Because both joins are inner, an item whose note or unit row is
    ''' missing yields no row, and the form stays as it was after LimparForm.
    ''' </summary>
    Private Sub carregarDetalhes(ByVal codigo_nota As Integer, ByVal codigo_item As Integer)
        Dim sql As String = ""
        Dim rs_consulta As New Recordset
        sql = "SELECT a.*, b.valor_contabil, c.unidade, c.descricao  "
        sql = sql & "FROM nota_energia_item a "
        sql = sql & "INNER JOIN nota_energia b ON (a.codigo_nota = b.codigo) "
        sql = sql & "INNER JOIN unidade c ON (a.id_unidade = c.id) "
        ' Filters on both item and note codes, so the same item code under another note is not
        ' picked up.
        sql = sql & " WHERE codigo_item = " & codigo_item & " And codigo_nota =" & codigo_nota
        ' The True result from Consultar gates every read; RecordCount > 0 then guards the field
        ' reads, and only the first row is used.
        If Consultar(sql, rs_consulta, True, True) Then
            If rs_consulta.RecordCount > 0 Then

                lblCodigoNota.Text = codigo_nota

                txtSequencia.Text = rs_consulta.Fields("codigo_sequencia").Value
                ' The origin is fixed text, not read from the row.
                txtOrigem.Text = "Consumo"
                txtDescricao.Text = rs_consulta.Fields("descricao_item").Value
                txtQuantidade.Text = rs_consulta.Fields("quantidade").Value
                txtSiglaUnidade.Text = rs_consulta.Fields("unidade").Value
                txtDescricaoUnidade.Text = rs_consulta.Fields("descricao").Value
                ' The "Standard" format adds thousands separators and two decimals, so 1234.5
                ' shows as 1,234.50 under an English culture.
                txtValorContabil.Text = Format(rs_consulta.Fields("valor_contabil").Value, "Standard")
                txtSintegra.Text = rs_consulta.Fields("sintegra").Value
                txtContaContabil.Text = rs_consulta.Fields("conta_contabil").Value
                ' natureza_receita is the only item field checked for DBNull here; when it is null
                ' the box keeps its earlier value.
                If IsDBNull(rs_consulta.Fields("natureza_receita").Value) = False Then
                    txtNatReeita.Text = rs_consulta.Fields("natureza_receita").Value
                End If

                ' The CST lookups take codes stored on the item, while the three tax lookups below
                ' take only the note code, so every item of the same note shows the same tax
                ' figures.
                buscar_cst_icms(rs_consulta.Fields("cst_icms").Value)
                buscar_cst_pis(rs_consulta.Fields("cst_pis").Value)
                buscar_cst_cofins(rs_consulta.Fields("cst_cofins").Value)
                buscar_cst_ipi(rs_consulta.Fields("cst_ipi").Value)
                buscar_imposto_icms(codigo_nota)
                buscar_imposto_pis(codigo_nota)
                buscar_imposto_cofins(codigo_nota)

            End If
            rs_consulta.Close()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the ICMS CST by id. The boxes are blanked first, so an id with no row shows empty
    ''' rather than a previous value.
    ''' </summary>
    Sub buscar_cst_icms(ByVal id As Integer)
        Dim sql As String = "select *  from tipoicmscst where id=" & id
        Dim rs As Recordset = New Recordset
        txt_icms_codigo.Text = ""
        txt_icms_descricao.Text = ""
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txt_icms_codigo.Text = rs.Fields("id").Value
                txt_icms_descricao.Text = rs.Fields("descricao").Value
            End If
            rs.Close()
        End If

    End Sub

    ''' <summary>
    ''' Same lookup pattern as the ICMS CST, against tipopiscst.
    ''' </summary>
    Sub buscar_cst_pis(ByVal id As Integer)
        Dim sql As String = "select *  from tipopiscst where id=" & id
        Dim rs As Recordset = New Recordset
        txt_pis_codigo.Text = ""
        txt_pis_descricao.Text = ""
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txt_pis_codigo.Text = rs.Fields("id").Value
                txt_pis_descricao.Text = rs.Fields("descricao").Value
            End If
            rs.Close()
        End If

    End Sub

    ''' <summary>
    ''' Same lookup pattern, against tipocofinscst.
    ''' </summary>
    Sub buscar_cst_cofins(ByVal id As Integer)
        Dim sql As String = "select *  from tipocofinscst where id=" & id
        Dim rs As Recordset = New Recordset
        txt_cofins_codigo.Text = ""
        txt_cofins_descricao.Text = ""
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txt_cofins_codigo.Text = rs.Fields("id").Value
                txt_cofins_descricao.Text = rs.Fields("descricao").Value
            End If
            rs.Close()
        End If

    End Sub

    ''' <summary>
    ''' Fills the ICMS boxes from the note's tax row with codigo 1. Unlike the PIS and COFINS
    ''' lookups, it also fills the exempt and other amounts, each only when that column is not null.
    ''' </summary>
    Sub buscar_imposto_icms(ByVal codigoNota As Integer)
        Dim sql As String = "select *  from nota_energia_impostos where codigo_nota=" & codigoNota & " and codigo = 1 "
        Dim rs As Recordset = New Recordset
        txtBaseICMS.Text = ""
        txtAliquotaICMS.Text = ""
        txtImpostoICMS.Text = ""
        txtIsentoICMS.Text = ""
        txtOutrasICMS.Text = ""
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtBaseICMS.Text = Format(rs.Fields("base_calculo").Value, "Standard")
                txtAliquotaICMS.Text = Format(rs.Fields("aliquota").Value, "Standard")
                txtImpostoICMS.Text = Format(rs.Fields("valor_imposto").Value, "Standard")
                If IsDBNull(rs.Fields("valor_isento").Value) = False Then
                    txtIsentoICMS.Text = Format(rs.Fields("valor_isento").Value, "Standard")
                End If
                If IsDBNull(rs.Fields("valor_outros").Value) = False Then
                    txtOutrasICMS.Text = Format(rs.Fields("valor_outros").Value, "Standard")
                End If
            End If
            rs.Close()
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the row with codigo 2, filling base, rate and tax only; each value is
    ''' formatted as "Standard".
    ''' </summary>
    Sub buscar_imposto_pis(ByVal codigoNota As Integer)
        Dim sql As String = "select *  from nota_energia_impostos where codigo_nota=" & codigoNota & " and codigo = 2 "
        Dim rs As Recordset = New Recordset
        txtBasePIS.Text = ""
        txtAliquotaPIS.Text = ""
        txtImpostoPIS.Text = ""
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtBasePIS.Text = Format(rs.Fields("base_calculo").Value, "Standard")
                txtAliquotaPIS.Text = Format(rs.Fields("aliquota").Value, "Standard")
                txtImpostoPIS.Text = Format(rs.Fields("valor_imposto").Value, "Standard")
            End If
            rs.Close()
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the row with codigo 3, filling the COFINS base, rate and tax boxes.
    ''' </summary>
    Sub buscar_imposto_cofins(ByVal codigoNota As Integer)
        Dim sql As String = "select *  from nota_energia_impostos where codigo_nota=" & codigoNota & " and codigo = 3 "
        Dim rs As Recordset = New Recordset
        txtBaseCOFINS.Text = ""
        txtAliquotaCOFINS.Text = ""
        txtImpostoCOFINS.Text = ""
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txtBaseCOFINS.Text = Format(rs.Fields("base_calculo").Value, "Standard")
                txtAliquotaCOFINS.Text = Format(rs.Fields("aliquota").Value, "Standard")
                txtImpostoCOFINS.Text = Format(rs.Fields("valor_imposto").Value, "Standard")
            End If
            rs.Close()
        End If

    End Sub
    ''' <summary>
    ''' Same lookup pattern, against tipoipicst; it is called after the PIS and COFINS CST lookups
    ''' but follows the same clear-then-fill order.
    ''' </summary>
    Sub buscar_cst_ipi(ByVal id As Integer)
        Dim sql As String = "select *  from tipoipicst where id=" & id
        Dim rs As Recordset = New Recordset
        txt_ipi_codigo.Text = ""
        txt_ipi_descricao.Text = ""
        If Consultar(sql, rs, True, True) Then
            If rs.RecordCount > 0 Then
                txt_ipi_codigo.Text = rs.Fields("id").Value
                txt_ipi_descricao.Text = rs.Fields("descricao").Value
            End If
            rs.Close()
        End If

    End Sub


End Class
