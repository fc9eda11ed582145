' Lists the ICMS 115 configuration rows from config_bloco_c700, or from its detail table when the
' form is built with detalhe, in a grid filtered by one competence month or showing every month.
' Load runs verificarCheck and then buscarBlocoC700 with "MES_ANO", so the first listing is the
' current month. In header mode, a double-click copies the selected row into the detail fields,
' and the toolbar button clears them. The grid's column order must match both the Rows.Add order
' in buscarBlocoC700 and the column indexes read by the double-click handler.
Imports Modulos

Public Class FrmConfigBlocoC700

    ''' <summary>
    ''' Set only in the constructor; buscarBlocoC700 uses it to choose the table suffix, the sort
    ''' order and which row layout to add.
    ''' </summary>
    Private detalhe As Boolean

    ''' <summary>
    ''' With detalhe the same listing shows the C700/C790 detail rows the ICMS 115 generation keeps
    ''' (config_bloco_c700_det) instead of the header rows; the header's detail panel is left out.
    ''' </summary>
    Public Sub New(Optional ByVal detalhe As Boolean = False)
        ' Chamada necessária para o Windows Form Designer.
        InitializeComponent()

        Me.detalhe = detalhe
        If detalhe Then
            Me.Text = "C700/C790 - Detalhe da Consolidação NF de Energia Elétrica"
            ToolStripButton1.Visible = False
            gbDetalhe.Visible = False
            ' Setting the client height to the panel's top edge cuts off the space the hidden
            ' detail panel used.
            Me.ClientSize = New Size(Me.ClientSize.Width, gbDetalhe.Top)
            ' The double-click handler reads columns 2 to 9 as series, model, order numbers,
            ' dates, file and key, which hold other values in the detail layout, so it is detached
            ' here.
            RemoveHandler dgvBlocoC700.DoubleClick, AddressOf dgvBlocoC700_DoubleClick
            dgvBlocoC700.Columns.Clear()
            ' The designer columns are replaced by these 14, named after their header text, in the
            ' same order as the detail Rows.Add in buscarBlocoC700.
            For Each titulo As String In {"ano_mes", "Mês/Ano", "UF", "CFOP", "Alíquota ICMS", "Valor Operação", "Base ICMS", "Valor ICMS",
                                          "Base ICMS ST", "Valor ICMS ST", "Redução BC ST", "Cód. Obs.", "Arquivo Item", "Chave"}
                dgvBlocoC700.Columns.Add(titulo, titulo)
            Next
            ' Column 0 keeps the raw yyyymm value; the visible column 1 shows it as mm/yyyy.
            dgvBlocoC700.Columns(0).Visible = False
            ' Indexes 4 to 10 run from Alíquota ICMS to Redução BC ST, shown with two decimals.
            For i = 4 To 10
                dgvBlocoC700.Columns(i).DefaultCellStyle.Format = "N2"
            Next
        End If
    End Sub

#Region "limpar controles"

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        limparDetalhe()
    End Sub

    ''' <summary>
    ''' The two date fields are reset to today rather than left empty.
    ''' </summary>
    Private Sub limparDetalhe()
        txtSerie.Text = ""
        txtMesAnoDetalhe.Text = ""
        txtDataInicialEmissao.Value = Date.Now
        txtDataFinalEmissao.Value = Date.Now
        txtModeloDoc.Text = ""
        txtOrdemInicial.Text = ""
        txtOrdemFinal.Text = ""
        txtNomeArquivo.Text = ""
        txtChave.Text = ""
    End Sub

#End Region

#Region "Load e Buscar Bloco C700"
    Private Sub FrmConfigBlocoC700_Load(sender As Object, e As EventArgs) Handles Me.Load
        verificarCheck()
        buscarBlocoC700("MES_ANO")
    End Sub

    Private Sub verificarCheck()
        If rbTodos.Checked Then
            txtMesAno.Enabled = False
            txtMesAno.Text = ""
        Else
            txtMesAno.Enabled = True
            txtMesAno.Text = Format(Date.Now, "MM") & Format(Date.Now, "yyyy")
        End If
    End Sub

    Private Sub rbMesAno_CheckedChanged(sender As Object, e As EventArgs) Handles rbMesAno.CheckedChanged
        verificarCheck()
    End Sub

    Private Sub rbTodos_CheckedChanged(sender As Object, e As EventArgs) Handles rbTodos.CheckedChanged
        verificarCheck()
    End Sub

    Private Sub buscarBlocoC700(tipo As String)
        Dim aguarde As New Apoio.UI.frmAguarde
        Dim recEmpresa As New ADODB.Recordset
        Dim strSQL As String
        Dim intQtdeRegistros As Integer = 0
        Dim ano_mes As Integer
        Dim strMesAno, strDataInicial, strDataFinal As String

        If tipo = "MES_ANO" Then ano_mes = Mid(txtMesAno.Text, 3, 4) & Mid(txtMesAno.Text, 1, 2)

        ' The form stays disabled behind the wait window until the end of the method; if Consultar
        ' returns False, the grid stays empty and the total shows 0.
        Me.Enabled = False
        aguarde.Show(Me)

        dgvBlocoC700.Rows.Clear()

        strSQL = "SELECT * FROM config_bloco_c700" & IIf(detalhe, "_det", "")
        If tipo = "MES_ANO" Then strSQL = strSQL & " where ano_mes = " & ano_mes
        ' Detail rows are also sorted by UF and CFOP within each month.
        strSQL = strSQL & " order by ano_mes" & IIf(detalhe, ", uf, cfop", "")

        If classMySQL.Consultar(strSQL, recEmpresa, True, True) Then
            With recEmpresa
                While Not .EOF
                    ' The stored yyyymm is split as Mid(5,2) for the month and Mid(1,4) for the
                    ' year, giving mm/yyyy.
                    strMesAno = Mid(.Fields("ano_mes").Value, 5, 2) & "/" & Mid(.Fields("ano_mes").Value, 1, 4)

                    If detalhe Then
                        dgvBlocoC700.Rows.Add(.Fields("ano_mes").Value, strMesAno, .Fields("uf").Value, .Fields("cfop").Value, .Fields("aliquota_icms").Value,
                                              .Fields("valor_operacao").Value, .Fields("valor_base_icms").Value, .Fields("valor_icms").Value, .Fields("valor_base_icms_st").Value,
                                              .Fields("valor_icms_st").Value, .Fields("valor_reducao_st").Value, .Fields("id_obervacao").Value, .Fields("nome_arquivo_item").Value, .Fields("chave").Value)
                    Else
                        strDataInicial = ""
                        strDataFinal = ""

                        ' Null dates become empty text, which the double-click handler turns back
                        ' into today's date.
                        If Not IsDBNull(.Fields("data_inicial").Value) Then strDataInicial = Format(.Fields("data_inicial").Value, "dd/MM/yyyy")
                        If Not IsDBNull(.Fields("data_final").Value) Then strDataFinal = Format(.Fields("data_final").Value, "dd/MM/yyyy")

                        dgvBlocoC700.Rows.Add(.Fields("ano_mes").Value, strMesAno, .Fields("serie").Value, _
                                              .Fields("modelo").Value, .Fields("n_ordem_inicial").Value, .Fields("n_ordem_final").Value, _
                                              strDataInicial, strDataFinal, .Fields("nome_arquivo_mestre").Value, .Fields("chave").Value)
                    End If

                    intQtdeRegistros = intQtdeRegistros + 1

                    .MoveNext()
                End While
                .Close()
            End With
        End If

        ' These indexes apply to whichever layout is active; in detail mode they are Mês/Ano and
        ' Alíquota ICMS through Valor ICMS.
        dgvBlocoC700.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvBlocoC700.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvBlocoC700.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvBlocoC700.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvBlocoC700.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgvBlocoC700.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        lblTotal.Text = intQtdeRegistros

        Me.Enabled = True
        aguarde.Close()
    End Sub

    Private Sub btBuscar_Click(sender As Object, e As EventArgs) Handles btBuscar.Click
        If rbMesAno.Checked Then

            If txtMesAno.Text.Length <= 0 Then
                MsgBox("A competência mês/ano é obrigatória.", MsgBoxStyle.Exclamation, "Processo cancelado")
                txtMesAno.Focus()
                Exit Sub
            End If

            ' The competence is rebuilt as the first day of the month, so a month outside 01 to 12
            ' or a non-numeric year fails IsDate and stops the search.
            Dim dataCompetencia As String = "01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)

            If Not IsDate(dataCompetencia) Then
                MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
                txtMesAno.Focus()
                Exit Sub
            End If

            buscarBlocoC700("MES_ANO")
        Else
            buscarBlocoC700("TODOS")
        End If
    End Sub


#End Region

#Region "Ajuste C700"
    ''' <summary>
    ''' Reads the current row by column index in the header layout (1 to 9); the Rows.Count check
    ''' avoids a null CurrentRow on an empty grid.
    ''' </summary>
    Private Sub dgvBlocoC700_DoubleClick(sender As Object, e As EventArgs) Handles dgvBlocoC700.DoubleClick
        If dgvBlocoC700.Rows.Count > 0 Then
            txtMesAnoDetalhe.Text = dgvBlocoC700.Item(1, dgvBlocoC700.CurrentRow.Index).Value
            txtSerie.Text = dgvBlocoC700.Item(2, dgvBlocoC700.CurrentRow.Index).Value
            txtModeloDoc.Text = dgvBlocoC700.Item(3, dgvBlocoC700.CurrentRow.Index).Value
            txtOrdemInicial.Text = dgvBlocoC700.Item(4, dgvBlocoC700.CurrentRow.Index).Value
            txtOrdemFinal.Text = dgvBlocoC700.Item(5, dgvBlocoC700.CurrentRow.Index).Value
            ' An empty date cell, which comes from a null date in the table, falls back to today's
            ' date.
            txtDataInicialEmissao.Value = If(CStr(dgvBlocoC700.Item(6, dgvBlocoC700.CurrentRow.Index).Value) = "", Date.Now, CDate(dgvBlocoC700.Item(6, dgvBlocoC700.CurrentRow.Index).Value))
            txtDataFinalEmissao.Value = If(CStr(dgvBlocoC700.Item(7, dgvBlocoC700.CurrentRow.Index).Value) = "", Date.Now, CDate(dgvBlocoC700.Item(7, dgvBlocoC700.CurrentRow.Index).Value))
            txtNomeArquivo.Text = dgvBlocoC700.Item(8, dgvBlocoC700.CurrentRow.Index).Value
            txtChave.Text = dgvBlocoC700.Item(9, dgvBlocoC700.CurrentRow.Index).Value
        Else
            MsgBox("Não existe itens para visualização !", MsgBoxStyle.Information, "Atenção")
        End If
    End Sub

    Private Sub dgvBlocoC700_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBlocoC700.CellContentClick

    End Sub
#End Region

End Class
