' Lists the service entries posted in a month that the user types as MMYYYY. The import button, or
' Enter in the month box, calls buscar, which disables the form behind a wait window and runs
' buscarD500. That method builds a MySQL query over the month's date range and reads the
' recordset. It then fills dgvBlocoD500 row by row and shows the row count in lblTotal.
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports ADODB
Imports System.Data.OleDb

Public Class FrmConsultaIPIFaturaTelefone

    Private Sub btFechar_Click(sender As System.Object, e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub btImportar_Click(sender As System.Object, e As System.EventArgs) Handles btImportar.Click
        buscar()
    End Sub

    ''' <summary>
    ''' Enter starts the search only when the month box has text, and PerformClick sends it through
    ''' the same handler as the button.
    ''' </summary>
    Private Sub txtMesAno_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtMesAno.KeyDown
        If txtMesAno.Text <> String.Empty Then
            If e.KeyCode = Keys.Enter Then
                btImportar.PerformClick()
            End If
        End If
    End Sub

    Private Sub buscar()
        Dim frm As New Apoio.UI.frmAguarde
        frm.Show(Me)
        Me.Enabled = False
        Try
            buscarD500()
        Finally
            Me.Enabled = True
            frm.Close()
        End Try
    End Sub

    Private Sub buscarD500()
        Dim strSql As String, objRst As New Recordset, intRegistros As Integer = 0

        ' The text is read as two month digits then four year digits, so "032024" gives mes "03"
        ' and ano "2024"; DaysInMonth converts these strings and throws on text that does not
        ' convert.
        Dim ano As String = Mid(txtMesAno.Text, 3, 4)
        Dim mes As String = Mid(txtMesAno.Text, 1, 2)
        Dim diasMes As Integer = Date.DaysInMonth(ano, mes)

        Dim dataInicio As String = ano & "-" & mes & "-01"
        ' For "022024" this gives the range 2024-02-01 to 2024-02-29, both ends inclusive in
        ' BETWEEN.
        Dim dataFinal As String = ano & "-" & mes & "-" & diasMes

        Dim id As String = String.Empty
        Dim valor As String = String.Empty
        Dim nota As String = String.Empty
        Dim serie As String = String.Empty
        Dim dataEmissao As String = String.Empty
        Dim dataEntrada As String = String.Empty
        Dim codFornecedor As String = String.Empty
        Dim fornecedor As String = String.Empty

        strSql = "Select `id`, `id_fornecedor` v_COD_PART_D500, `nome_fornecedor` nome_part," & vbCrLf
        strSql &= "`serie_nf` v_SER_D500, `numero_nf` v_NUM_DOC_D500, `data_nf` v_DT_DOC_D500, `data_lancamento` v_DT_A_P_D500, " & vbCrLf
        strSql &= "`valor_nf` v_VL_DOC_D500  " & vbCrLf
        strSql &= "FROM `" & strBD_Almox & "`.`entrada_servicos` " & vbCrLf
        strSql &= "WHERE `data_lancamento` BETWEEN '" & dataInicio & "' AND '" & dataFinal & "' " & vbCrLf
        strSql &= "AND `cfop` IN (1305,2305) ORDER BY `numero_nf` "

        ' The grid is cleared first, so a failed or empty query leaves it empty.
        dgvBlocoD500.Rows.Clear()

        If Consultar(strSql, objRst, True, True) Then
            If objRst.RecordCount > 0 Then
                Do While Not objRst.EOF
                    ' Null columns become empty strings, except the value, which becomes "0".
                    id = IIf(IsDBNull(objRst("id").Value), "", objRst("id").Value)
                    codFornecedor = IIf(IsDBNull(objRst("v_COD_PART_D500").Value), "", objRst("v_COD_PART_D500").Value)
                    fornecedor = IIf(IsDBNull(objRst("nome_part").Value), "", objRst("nome_part").Value)
                    serie = IIf(IsDBNull(objRst("v_SER_D500").Value), "", objRst("v_SER_D500").Value)
                    nota = IIf(IsDBNull(objRst("v_NUM_DOC_D500").Value), "", objRst("v_NUM_DOC_D500").Value)
                    Dim tamanho As Integer = Len(nota)
                    ' Numbers longer than nine characters keep their last nine, so "0012345678901"
                    ' becomes "345678901".
                    If tamanho > 9 Then
                        nota = nota.Substring(nota.Length - 9, 9)
                    End If
                    dataEmissao = IIf(IsDBNull(objRst("v_DT_DOC_D500").Value), "", objRst("v_DT_DOC_D500").Value)
                    dataEntrada = IIf(IsDBNull(objRst("v_DT_A_P_D500").Value), "", objRst("v_DT_A_P_D500").Value)
                    valor = IIf(IsDBNull(objRst("v_VL_DOC_D500").Value), "0", objRst("v_VL_DOC_D500").Value)

                    ' The "Standard" format shows the value with thousands separators and two
                    ' decimals.
                    dgvBlocoD500.Rows.Add(id, Format(valor, "Standard"), nota, serie, dataEmissao, dataEntrada, codFornecedor, fornecedor)

                    intRegistros += 1
                    objRst.MoveNext()
                Loop
            End If
            objRst.Close()
        End If

        dgvBlocoD500.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        ' The label stays 0 when Consultar fails or returns no rows.
        lblTotal.Text = intRegistros
    End Sub
End Class
