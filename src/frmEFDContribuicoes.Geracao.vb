Partial Public Class frmEFDContribuicoes
    Inherits System.Windows.Forms.Form

    Private Sub btGerar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btGerar.Click
        Dim EmpresaFiscal As String = getConfig("empresa.fiscal.rio", "")
        Dim SiglaPIS As String = getConfig("blocoH.sigla", "")

        Dim Diretorio As String = ""

        ' The mask drops the slash, so Text is MMYYYY, as FrmRelatorioContribuicoes.VerificarCampos reads it.
        If txtMesAno.Text = String.Empty Then
            MsgBox("Mês/Ano competência é obrigatório, favor verificar.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        ElseIf Not IsDate("01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)) Then
            MsgBox("Mês/Ano competência está inválida, favor verificar.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        ElseIf txtArquivo.Text = String.Empty Then
            MsgBox("Arquivo é obrigatório, favor verificar.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        Else
            ' The second character of the selected purpose item sets the filing kind. "1" marks a
            ' correcting filing, which needs the receipt number of the filing it corrects.
            If Mid(cbFinalidade.SelectedItem, 2, 1) = "1" Then
                If Not txtRecibo.Text.Length > 0 Then
                    MsgBox("O campo número do recibo a ser retificado é obrigatório, favor verificar.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Exit Sub
                End If
            End If
        End If

        Dim Aguarde As New Apoio.UI.frmAguarde
        Aguarde.Show(Me)
        ' Disabling the form blocks a second generate click while the file is built. It is
        ' re-enabled only after EFDContribuicoes_Gerar returns or fails.
        Me.Enabled = False

        Try
            Call EFDContribuicoes_Gerar(txtMesAno.Text, EmpresaFiscal, SiglaPIS, Mid(cbFinalidade.SelectedItem, 2, 1))
        Finally
            Me.Enabled = True
            Aguarde.Close()
        End Try
    End Sub

    Private Sub frmEFDContribuicoes_Load(sender As Object, e As EventArgs) Handles Me.Load
        cbFinalidade.Items.Clear()
        cbFinalidade.Items.AddRange(New Object() {"[0] - Remessa do arquivo original", "[1] - Remessa do arquivo retificador"})
        cbFinalidade.SelectedIndex = 0
        classPrincipal.CarregaTabelaComboBox(cmbResponsavel, "`contador`", "`id`", "`nome`", "", "`nome`", "", Nothing, True)
        If cmbResponsavel.Items.Count > 0 Then cmbResponsavel.SelectedIndex = 0
        txtMesAno.Text = Format(Date.Now, "MM") + Format(Date.Now, "yyyy")
    End Sub

    Private Sub cbFinalidade_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbFinalidade.SelectedIndexChanged
        ' A correcting file ("1") names the receipt of the file it corrects.
        GroupBox3.Visible = (Mid(cbFinalidade.SelectedItem, 2, 1) = "1")
    End Sub

    Private linhasEFD As New List(Of String)

    ''' <summary>Adds one record: its fields between separators.</summary>
    Private Sub Registro(ParamArray campos() As Object)
        linhasEFD.Add(SEPARADOR & String.Join(CStr(SEPARADOR), campos) & SEPARADOR)
    End Sub

    ''' <summary>Closes the block opened at line inicio with its x990 record, which counts the block's lines.</summary>
    Private Sub FecharBloco(ByVal bloco As String, ByVal inicio As Integer)
        Registro(bloco & "990", linhasEFD.Count - inicio + 2)
    End Sub

    ''' <summary>A value as the layout writes it: decimal comma, no thousands separator.</summary>
    Private Shared Function Valor(ByVal numero As Object, Optional ByVal casas As Integer = 2) As String
        Return CDbl(If(IsDBNull(numero), 0, numero)).ToString("0." & New String("0"c, casas), New Globalization.CultureInfo("pt-BR"))
    End Function

    ''' <summary>Writes the month's EFD Contribuições file (txtArquivo) in the public layout, from the month's summary
    ''' (FrmRelatorioContribuicoes.resumoSaidas/salvarIsentas/montarResumos at the rates of aliquota_pis_cofins), the
    ''' Bloco F100 operations, the public clients' retentions and the registers of Configuração › EFD Contribuições.
    ''' empresaFiscal "S" marks a cooperative; finalidade "1" is a correcting file.</summary>
    Private Sub EFDContribuicoes_Gerar(ByVal mesAno As String, ByVal empresaFiscal As String, ByVal siglaPIS As String, ByVal finalidade As String)
        Dim mes As String = Mid(mesAno, 1, 2)
        Dim ano As String = Mid(mesAno, 3, 4)
        Dim anoMes As String = ano & mes
        Dim inicio As New Date(CInt(ano), CInt(mes), 1)
        Dim fim As Date = inicio.AddMonths(1).AddDays(-1)
        Dim rs As New ADODB.Recordset
        Dim rsEmpresa As New ADODB.Recordset

        If Not classMySQL.Consultar("SELECT * FROM `aliquota_pis_cofins` WHERE `ano_mes` = @p0", rs, True, True, {anoMes}) OrElse rs.RecordCount = 0 Then
            MsgBox("Não existe informações referente as alíquotas de PIS e COFINS para essa competência.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If
        FrmRelatorioContribuicoes.resumoSaidas(anoMes, Format(inicio, "yyyy-MM-dd"), Format(fim, "yyyy-MM-dd"), rs.Fields("aliquota_pis").Value, rs.Fields("aliquota_cofins").Value)
        FrmRelatorioContribuicoes.salvarIsentas(anoMes, Format(inicio, "yyyy-MM-dd"), Format(fim, "yyyy-MM-dd"))
        FrmRelatorioContribuicoes.montarResumos(anoMes, Format(inicio, "yyyy-MM-dd"), Format(fim, "yyyy-MM-dd"), rs.Fields("aliquota_pis").Value, rs.Fields("aliquota_cofins").Value,
                                                rs.Fields("aliquota_pis_diferenciada").Value, rs.Fields("aliquota_cofins_diferenciada").Value)
        Dim aliquotaPis As Double = rs.Fields("aliquota_pis").Value, aliquotaCofins As Double = rs.Fields("aliquota_cofins").Value
        rs.Close()
        ' The month's purchases (FrmRelatorioContribuicoes.sqlEntradas) from the energy suppliers of Fornecedor (Bloco 0150 e C500).
        Dim sqlEnergia As String = "SELECT `e`.*, `t`.`conta` FROM (" & FrmRelatorioContribuicoes.sqlEntradas(Format(inicio, "yyyy-MM-dd"), Format(fim, "yyyy-MM-dd")) & ") `e` " &
                                   "INNER JOIN `tipo_fornecedor_contribuicoes` `t` ON `t`.`id` = `e`.`id_fornecedor` AND `t`.`tipo_fornecedor` = 1"
        ' The company's city gives its IBGE code (COD_MUN) through the CEP database's cidade.
        classMySQL.Consultar("SELECT `e`.*, (SELECT `c`.`ibge` FROM `" & classPrincipal.strBD_Cep_Selteza & "`.`cidade` `c` WHERE `c`.`descricao` = `e`.`descricao_cidade` LIMIT 1) `ibge` " &
                             "FROM `empresa` `e` ORDER BY `e`.`id` DESC LIMIT 1", rsEmpresa, True, True)
        Dim cnpj As String = If(rsEmpresa.EOF, "", DesFormatar(rsEmpresa.Fields("cnpj").Value & ""))
        Dim nome As String = If(rsEmpresa.EOF, "", rsEmpresa.Fields("razao_social").Value & "")
        Dim uf As String = If(rsEmpresa.EOF, "", rsEmpresa.Fields("sigla").Value & "")
        Dim codMun As String = If(rsEmpresa.EOF, "", rsEmpresa.Fields("ibge").Value & "")

        linhasEFD.Clear()
        ' Bloco 0: the company, its accountant (Responsável) and its regime.
        Registro("0000", "006", finalidade, "", If(finalidade = "1", txtRecibo.Text, ""), Format(inicio, "ddMMyyyy"), Format(fim, "ddMMyyyy"), nome, cnpj, uf, codMun, "", If(empresaFiscal = "S", "01", "00"), "9")
        Registro("0001", "0")
        If classMySQL.Consultar("SELECT * FROM `contador` WHERE `id` = @p0", rs, True, True, {classPrincipal.GetValorComboBoxDDS(cmbResponsavel)}) AndAlso Not rs.EOF Then
            Registro("0100", rs.Fields("nome").Value & "", DesFormatar(rs.Fields("cpf").Value & ""), rs.Fields("consreg").Value & "", "", "", "", "", "", "", "", "", rs.Fields("email").Value & "", "")
        End If
        Registro("0110", "1", "1", "1", "")
        ' The month's gross revenue (FrmCadastroReceitaBruta), as revenue taxed in the internal market and as the total.
        If classMySQL.Consultar("SELECT SUM(`valor`) `valor` FROM `renda_bruta` WHERE `ano_mes` = @p0 HAVING COUNT(*) > 0", rs, True, True, {anoMes}) AndAlso Not rs.EOF Then
            Registro("0111", Valor(rs.Fields("valor").Value), "0,00", "0,00", "0,00", Valor(rs.Fields("valor").Value))
        End If
        Registro("0140", "", nome, cnpj, uf, If(rsEmpresa.EOF, "", DesFormatar(rsEmpresa.Fields("inscricao_estadual").Value & "")), codMun, "", "")
        ' The participants the file names: the energy suppliers of C500.
        If classMySQL.Consultar("SELECT * FROM `" & classPrincipal.strBD_Almox & "`.`fornecedor` WHERE `id` IN (SELECT `id_fornecedor` FROM (" & sqlEnergia & ") `c`) ORDER BY `id`", rs, True, True) Then
            Do Until rs.EOF
                Registro("0150", rs.Fields("id").Value, rs.Fields("nome").Value & "", "01058", DesFormatar(rs.Fields("cnpj").Value & ""), "", DesFormatar(rs.Fields("inscricao_estadual").Value & ""),
                         rs.Fields("id_municipio").Value & "", "", rs.Fields("endereco").Value & "", "", "", "")
                rs.MoveNext()
            Loop
        End If
        ' The naturezas de operação given to the CFOPs (FrmAssociarNaturezaOperacao), each once.
        If classMySQL.Consultar("SELECT DISTINCT `n`.`id`, `n`.`descricao` FROM `natureza_operacao_cfop` `a` INNER JOIN `naturezaOperacao` `n` ON `n`.`id` = `a`.`id_natureza_operacao` ORDER BY `n`.`id`", rs, True, True) Then
            Do Until rs.EOF
                Registro("0400", rs.Fields("id").Value, rs.Fields("descricao").Value & "")
                rs.MoveNext()
            Loop
        End If
        ' The accounts of Conta Contábil (Bloco 0500), whose form makes tipo_conta when first opened: analytic accounts
        ' ("A", nature 09) dated the month's first day, whose level is the number of parts of the code.
        If classPrincipal.VerificaSeExisteTabela("tipo_conta", "") AndAlso classMySQL.Consultar("SELECT * FROM `tipo_conta` ORDER BY `conta`", rs, True, True) Then
            Do Until rs.EOF
                Registro("0500", Format(inicio, "ddMMyyyy"), "09", "A", Split(rs.Fields("conta").Value & "", ".").Length, rs.Fields("conta").Value & "", rs.Fields("descricao").Value & "", "", "")
                rs.MoveNext()
            Loop
        End If
        FecharBloco("0", 1)
        ' Bloco C: the energy bills (C500, model 06) of the establishment (C010), with their PIS (C501) and COFINS (C505)
        ' credit on energy (base nature 04) at the month's rates.
        For Each bloco In {"A", "C", "D"}
            Dim linha = linhasEFD.Count + 1
            If bloco = "C" AndAlso classMySQL.Consultar(sqlEnergia, rs, True, True) AndAlso Not rs.EOF Then
                Registro("C001", "0")
                Registro("C010", cnpj, "2")
                Do Until rs.EOF
                    Registro("C500", rs.Fields("id_fornecedor").Value, "06", "00", rs.Fields("serie_nf").Value & "", "", rs.Fields("numero_nf").Value, Format(rs.Fields("data_nf").Value, "ddMMyyyy"),
                             Format(rs.Fields("data_entrada").Value, "ddMMyyyy"), Valor(rs.Fields("valor_nf").Value), "", "", Valor(rs.Fields("valor_pis").Value), Valor(rs.Fields("valor_cofins").Value), "")
                    Registro("C501", "50", Valor(rs.Fields("valor_nf").Value), "04", Valor(rs.Fields("valor_base_pis_cofins").Value), Valor(aliquotaPis, 4), Valor(rs.Fields("valor_pis").Value), rs.Fields("conta").Value & "")
                    Registro("C505", "50", Valor(rs.Fields("valor_nf").Value), "04", Valor(rs.Fields("valor_base_pis_cofins").Value), Valor(aliquotaCofins, 4), Valor(rs.Fields("valor_cofins").Value), rs.Fields("conta").Value & "")
                    rs.MoveNext()
                Loop
            Else
                Registro(bloco & "001", "1")
            End If
            FecharBloco(bloco, linha)
        Next

        ' Bloco F: the F100 operations (as FrmInformacaoBlocoF shows them) and the retentions of the public clients (F600).
        Dim inicioF = linhasEFD.Count + 1
        Registro("F001", "0")
        Registro("F010", cnpj)
        If classMySQL.Consultar(FrmInformacaoBlocoF.sqlBlocoF100(Format(inicio, "yyyy-MM-dd"), Format(fim, "yyyy-MM-dd")), rs, True, True) Then
            Do Until rs.EOF
                Registro("F100", "1", "", "", Format(rs.Fields("vDT_OPER_F100").Value, "ddMMyyyy"), Valor(rs.Fields("vVL_OPER_F100").Value),
                         rs.Fields("vCST_PIS_F100").Value & "", Valor(rs.Fields("vVL_BC_PIS_F100").Value), Valor(rs.Fields("vALIQ_PIS_F100").Value, 4), Valor(rs.Fields("vVL_PIS_F100").Value),
                         rs.Fields("vCST_COFINS_F100").Value & "", Valor(rs.Fields("vVL_BC_COFINS_F100").Value), Valor(rs.Fields("vALIQ_COFINS_F100").Value, 4), Valor(rs.Fields("vVL_COFINS_F100").Value),
                         "", "0", "", "", rs.Fields("vDESC_DOC_OPER_F100").Value & "")
                rs.MoveNext()
            Loop
        End If
        ' The retention of each public client (Cliente - Serviço Público, Bloco F600) on its invoices paid in the month, as the
        ' F600 tab of FrmInformacaoBlocoF shows it when the client is clicked (a client with no paid invoice has no date).
        Dim blocoF As New FrmInformacaoBlocoF
        blocoF.txtMesAno.Text = mesAno
        blocoF.buscarBlocoF600()
        For Each cliente As DataGridViewRow In blocoF.dgvBlocoF600Empresa.Rows
            blocoF.buscarDetalheEmpresa(cliente.Cells(0).Value)
            Dim f600 = blocoF.dgvBlocoF600detalhe.Rows(0).Cells
            If f600(1).Value & "" <> "" Then
                Registro("F600", "01", Format(CDate(f600(1).Value), "ddMMyyyy"), Valor(f600(2).Value), Valor(f600(3).Value), f600(4).Value, "1",
                         DesFormatar(f600(6).Value & ""), Valor(f600(7).Value), Valor(f600(8).Value), "0")
            End If
        Next
        blocoF.Dispose()
        FecharBloco("F", inicioF)
        Dim inicioI = linhasEFD.Count + 1
        Registro("I001", "1")
        FecharBloco("I", inicioI)

        ' Bloco M: credits (M100/M500 with their bases M105/M505), what is due (M200/M600, M205/M605), the
        ' contributions by code (M210/M610), from resumo_sped_contribuicao, and the revenue without contribution (M400/M800).
        Dim inicioM = linhasEFD.Count + 1
        Registro("M001", "0")
        For Each tributo In {"pis|M100|M105|M200|M205|M210|6912|M400|M410", "cofins|M500|M505|M600|M605|M610|5856|M800|M810"}
            Dim t = tributo.Split("|"c)
            Dim credito, debito, retencao As Double
            classMySQL.Consultar("SELECT `tipo`, SUM(`valor_" & t(0) & "`) `valor` FROM `resumo_sped_contribuicao` WHERE `ano_mes` = @p0 GROUP BY `tipo`", rs, True, True, {anoMes})
            credito = 0 : debito = 0 : retencao = 0
            Do Until rs.EOF
                Select Case rs.Fields("tipo").Value
                    Case "CREDITO" : credito = rs.Fields("valor").Value
                    Case "DEBITO" : debito = rs.Fields("valor").Value
                    Case "RETENCAO" : retencao = rs.Fields("valor").Value
                End Select
                rs.MoveNext()
            Loop
            Dim descontado As Double = Math.Min(credito, debito)
            Dim devido As Double = debito - descontado
            Dim retido As Double = Math.Min(retencao, devido)
            classMySQL.Consultar("SELECT `codigo`, `aliquota_" & t(0) & "` `aliquota`, SUM(`base`) `base`, SUM(`valor_" & t(0) & "`) `valor` FROM `resumo_sped_contribuicao` " &
                                 "WHERE `ano_mes` = @p0 AND `tipo` = 'CREDITO' GROUP BY `codigo`, `aliquota_" & t(0) & "` ORDER BY `codigo`", rs, True, True, {anoMes})
            If Not rs.EOF Then
                Dim baseCredito As Double = 0
                Do Until rs.EOF
                    baseCredito += rs.Fields("base").Value
                    rs.MoveNext()
                Loop
                rs.MoveFirst()
                Registro(t(1), "101", "0", Valor(baseCredito), Valor(rs.Fields("aliquota").Value, 4), "", "", Valor(credito), "0,00", "0,00", "0,00", Valor(credito),
                         If(descontado = credito, "0", "1"), Valor(descontado), Valor(credito - descontado))
                Do Until rs.EOF
                    Registro(t(2), rs.Fields("codigo").Value, "50", Valor(rs.Fields("base").Value), "", Valor(rs.Fields("base").Value), Valor(rs.Fields("base").Value), "", "", "")
                    rs.MoveNext()
                Loop
            End If
            Registro(t(3), Valor(debito), Valor(descontado), "0,00", Valor(devido), Valor(retido), "0,00", Valor(devido - retido), "0,00", "0,00", "0,00", "0,00", Valor(devido - retido))
            If devido - retido > 0 Then Registro(t(4), "08", t(6), Valor(devido - retido))
            classMySQL.Consultar("SELECT `codigo`, `aliquota_" & t(0) & "` `aliquota`, SUM(`base`) `base`, SUM(`valor_" & t(0) & "`) `valor` FROM `resumo_sped_contribuicao` " &
                                 "WHERE `ano_mes` = @p0 AND `tipo` = 'DEBITO' GROUP BY `codigo`, `aliquota_" & t(0) & "` ORDER BY `codigo`", rs, True, True, {anoMes})
            Do Until rs.EOF
                Registro(t(5), rs.Fields("codigo").Value, Valor(rs.Fields("base").Value), Valor(rs.Fields("base").Value), "0,00", "0,00", Valor(rs.Fields("base").Value),
                         Valor(rs.Fields("aliquota").Value, 4), "", "", Valor(rs.Fields("valor").Value), "0,00", "0,00", "0,00", "0,00", Valor(rs.Fields("valor").Value))
                rs.MoveNext()
            Loop
            ' The month's invoices with no base (salvarIsentas), as exempt revenue (CST 07, nature 999) in M400/M410 and M800/M810.
            classMySQL.Consultar("SELECT SUM(`valor`) `valor` FROM `resumo_sped_contribuicao_isentas` WHERE `ano_mes` = @p0 HAVING SUM(`valor`) <> 0", rs, True, True, {anoMes})
            If Not rs.EOF Then
                Registro(t(7), "07", Valor(rs.Fields("valor").Value), "", "")
                Registro(t(8), "999", Valor(rs.Fields("valor").Value), "", "")
            End If
        Next
        FecharBloco("M", inicioM)
        For Each bloco In {"P", "1"}
            Dim linha = linhasEFD.Count + 1
            Registro(bloco & "001", "1")
            FecharBloco(bloco, linha)
        Next

        ' Bloco 9: each record type with its count, then the totals.
        Dim inicio9 = linhasEFD.Count + 1
        Dim tipos = linhasEFD.GroupBy(Function(l) l.Split(CChar(SEPARADOR))(1)).Select(Function(g) New With {.Tipo = g.Key, .Quantidade = g.Count()}).ToList()
        Registro("9001", "0")
        For Each tipo In tipos
            Registro("9900", tipo.Tipo, tipo.Quantidade)
        Next
        Registro("9900", "9001", 1)
        Registro("9900", "9900", tipos.Count + 4)
        Registro("9900", "9990", 1)
        Registro("9900", "9999", 1)
        Registro("9990", linhasEFD.Count - inicio9 + 3)
        Registro("9999", linhasEFD.Count + 1)

        NOME_ARQUIVO = txtArquivo.Text
        DIRETORIO_EFD = IO.Path.GetDirectoryName(NOME_ARQUIVO)
        ExcluirArquivo(NOME_ARQUIVO)
        IO.File.WriteAllText(NOME_ARQUIVO, String.Join(vbCrLf, linhasEFD) & vbCrLf, System.Text.Encoding.GetEncoding("ISO-8859-1"))
        MsgBox("Arquivo gerado com sucesso." & vbCrLf & NOME_ARQUIVO, MsgBoxStyle.Information, "Fiscal.Net")
    End Sub

End Class
