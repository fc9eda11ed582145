''' <summary>
''' The month's EFD ICMS/IPI file: block 0 from the company, the accountant chosen, the participants,
''' units, items and naturezas the other blocks name; blocks C, D, E, H and 1 from the rows the consult forms
''' of those blocks show for the month (each is made, given the month and its Buscar clicked, not shown);
''' blocks B, G and K without data; block 9 counts every register.
''' </summary>
Partial Public Class frmSPED_EFDContribuicoes

    ''' <summary>
    ''' Every output line in file order; Registro appends to it, Bloco rewrites a block's opening
    ''' line in place, and block 9 counts from it.
    ''' </summary>
    Private linhas As New List(Of String)
    ''' <summary>
    ''' Number of lines written per register code; block 9 turns these counts into its 9900 lines.
    ''' </summary>
    Private contagem As New Dictionary(Of String, Integer)

    ''' <summary>
    ''' Fills the fixed combos, loads the accountant list into cmbResponsavel, and resets month and
    ''' file through btLimpar_Click.
    ''' </summary>
    Private Sub frmSPED_EFDContribuicoes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cbFinalidade.Items.Clear()
        cbFinalidade.Items.AddRange(New Object() {"[0] Remessa do arquivo original", "[1] Remessa do arquivo substituto"})
        cbFinalidade.SelectedIndex = 0
        cbApresentacao.Items.Clear()
        cbApresentacao.Items.AddRange(New Object() {"[A] Perfil A", "[B] Perfil B", "[C] Perfil C"})
        cbApresentacao.SelectedIndex = 0
        classPrincipal.CarregaTabelaComboBox(cmbResponsavel, "`contador`", "`id`", "`nome`", "", "`id`", "ASC", Nothing, True)
        txtUsuario.Text = classPrincipal.usuario.nome
        btLimpar_Click(sender, e)
    End Sub

    Private Sub btnDiretorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiretorio.Click
        Dim mSaveFileDialog As New SaveFileDialog()
        mSaveFileDialog.Filter = "txt files (*.txt)|*.txt"
        mSaveFileDialog.RestoreDirectory = True
        If mSaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then txtArquivo.Text = mSaveFileDialog.FileName
    End Sub

    Private Sub btLimpar_Click(sender As Object, e As EventArgs) Handles btLimpar.Click
        ' The month as MMyyyy, two-digit month followed by four-digit year, the six-character form
        ' that VerificarCampos and SPED_Bloco0 slice with Mid.
        txtMesAno.Text = Format(Date.Now, "MM") + Format(Date.Now, "yyyy")
        txtArquivo.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Appends one line per missing field to msg and returns True only when msg ends empty, so
    ''' callers must pass it in empty; the header is prefixed only when something is missing.
    ''' </summary>
    Private Function VerificarCampos(ByRef msg As String) As Boolean
        ' The MMyyyy text is rebuilt as a day-01 date string so IsDate checks month and year
        ' together.
        If Not IsDate("01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)) Then msg &= "- Competência (mês/ano)" & vbCrLf
        If cbApresentacao.SelectedIndex < 0 Then msg &= "- Apresentação" & vbCrLf
        If cbFinalidade.SelectedIndex < 0 Then msg &= "- Finalidade do arquivo" & vbCrLf
        If txtArquivo.Text = String.Empty Then msg &= "- Arquivo" & vbCrLf
        If cmbResponsavel.SelectedIndex < 0 Then msg &= "- Responsável" & vbCrLf
        If msg <> "" Then msg = "Favor informar:" & vbCrLf & msg
        Return msg = ""
    End Function

    ''' <summary>
    ''' Builds and writes the whole file, not only block 0: mesAno is MMyyyy, finalidade goes into
    ''' 0000, and blocoHSigla is the first data field of every 1400 line.
    ''' </summary>
    Private Sub SPED_Bloco0(ByVal finalidade As Integer, ByVal mesAno As String, ByVal empresaRio As String, ByVal blocoHSigla As String)
        ' Reorders MMyyyy into yyyyMM, the form the summary check and generation take.
        Dim anoMes As String = Mid(mesAno, 3, 4) & Mid(mesAno, 1, 2)
        ' Summaries are generated before any consult form is filled, so the forms read them for
        ' this month.
        If Not VerificarResumos(anoMes) Then gerarResumos(anoMes)

        ' These forms are never shown; their grids serve as the data sources of the blocks and are
        ' disposed once all blocks are written.
        Dim c100 As New FrmConsultaIPINotasEntradas, c500 As New FrmConsultaIPICompraEnergia, d100 As New frmConsultaIPITransportes
        Dim d500 As New FrmConsultaIPIFaturaTelefone, blocoE As New FrmInformacaoBlocoE, blocoH As New FrmInformacaoBlocoH, b1400 As New FrmHistoricoBloco1400
        ' Each form must be filled here, before any Bloco call reads its grids.
        Buscar(c100.txtMesAno, c100.btImportar, mesAno) : Buscar(c500.txtMesAno, c500.btImportar, mesAno)
        Buscar(d100.txtMesAno, d100.btImportar, mesAno) : Buscar(d500.txtMesAno, d500.btImportar, mesAno)
        Buscar(blocoE.txtMesAno, blocoE.btImportar, mesAno) : Buscar(blocoH.txtMesAno, blocoH.btImportar, mesAno)
        Buscar(b1400.txtMesAno, b1400.btImportar, mesAno)
        Dim faturas As New FrmConsultaIPIFaturas, c190 As New FrmDadosICMS_IP_BlocoC190
        Buscar(faturas.txtMesAno, faturas.btImportar, mesAno)
        ' The items (C170), summaries (C190), observations (C195) and adjustments (C197) of each C100 note, as the C190 form
        ' shows them when the note is clicked; 0460 describes each observation code the C195 name.
        c190.txtMesAno.Text = mesAno
        ' The C190 form's grids are refilled for each note, so each note's four grids are copied
        ' by Valores into detalhes before the next note is read; itens170 gathers all notes' items
        ' for 0190, 0200 and 0400, and observacoes maps each observation code to its text.
        Dim detalhes As New Dictionary(Of DataGridViewRow, List(Of Object())()), itens170 As New List(Of Object()), observacoes As New Dictionary(Of String, Object)
        For Each r As DataGridViewRow In c100.dgvBlocoC100.Rows
            Dim devolucao As Boolean
            ' The three searches run in this order because devolucao, set around the C190/C195
            ' search, is handed on to the C197 search.
            c190.buscarC170(r.Cells(0).Value)
            c190.buscarC190_C195(r.Cells(0).Value, CDbl(r.Cells(1).Value), devolucao)
            c190.buscarC197(r.Cells(0).Value, devolucao)
            detalhes(r) = {Valores(c190.dgvBlocoC170), Valores(c190.dgvBlocoC190), Valores(c190.dgvBlocoC195), Valores(c190.dgvBlocoC197)}
            itens170.AddRange(detalhes(r)(0))
            For Each v In detalhes(r)(2)
                ' The first text seen for a code wins, cut at " - nota de ", so "X - nota de 12"
                ' is kept as "X".
                If Not observacoes.ContainsKey(CStr(v(0))) Then observacoes(CStr(v(0))) = Split(CStr(v(1)), " - nota de ")(0)
            Next
        Next
        ' Maps each CFOP to its natureza id; filled while block 0 is written and read by C170 in
        ' block C, so block 0 must come first.
        Dim naturezas As New Dictionary(Of String, Object)

        ' Both are cleared so a second generation in the same form starts from an empty file and
        ' zero counts.
        linhas.Clear()
        contagem.Clear()
        ' parametros(0) and (1) are the period start and end written in 0000 and E100.
        Dim parametros As Object() = ParametrosCompetencia(txtMesAno)
        Dim rs As New ADODB.Recordset
        Dim r0005 As Object() = Nothing
        ' One company row, the lowest id, with its city's IBGE code looked up by city name and the
        ' latest fiscal version.
        Dim sql As String = "SELECT `e`.*, (SELECT `c`.`ibge` FROM `" & classPrincipal.strBD_Cep_Selteza & "`.`cidade` `c` WHERE `c`.`descricao` = `e`.`descricao_cidade` LIMIT 1) ibge, " &
            "(SELECT `versao_sped_fiscal` FROM `versao_sped` ORDER BY `id` DESC LIMIT 1) versao FROM `empresa` `e` ORDER BY `e`.`id` LIMIT 1"
        If classMySQL.Consultar(sql, rs, True, True) AndAlso Not rs.EOF Then
            ' 0000 is written before block 0 opens; the version is padded to three digits ("17"
            ' gives "017"), and the profile is the second character of the item, so "[A] Perfil A"
            ' gives "A".
            Registro(14, "0000", Format(Val(rs.Fields("versao").Value & ""), "000"), finalidade, CDate(parametros(0)), CDate(parametros(1)), rs.Fields("razao_social").Value,
                     SoNumeros(rs.Fields("cnpj").Value), "", rs.Fields("descricao_estado").Value, SoNumeros(rs.Fields("inscricao_estadual").Value), rs.Fields("ibge").Value, "", "",
                     Mid(CStr(cbApresentacao.SelectedItem), 2, 1), "1")
            ' The 0005 fields are kept, not written, because 0005 must follow 0001, which Bloco
            ' writes; DDD and phone are joined before non-digits are removed.
            r0005 = {rs.Fields("sigla").Value, SoNumeros(rs.Fields("cep").Value), rs.Fields("descricao_logradouro").Value, rs.Fields("numero").Value, "",
                     rs.Fields("descricao_bairro").Value, SoNumeros(rs.Fields("dddfonecontato").Value & rs.Fields("fonecontato").Value)}
            rs.Close()
        End If
        Bloco("0", Sub()
                       If r0005 IsNot Nothing Then Registro(9, "0005", r0005)
                       ' The accountant is the one chosen in cmbResponsavel, looked up by its id
                       ' as @p0.
                       If classMySQL.Consultar("SELECT * FROM `contador` WHERE `id` = @p0", rs, True, True, {classPrincipal.GetValorComboBoxDDS(cmbResponsavel, 0)}) AndAlso Not rs.EOF Then
                           Registro(13, "0100", rs.Fields("nome").Value, SoNumeros(rs.Fields("cpf").Value), rs.Fields("consreg").Value, "", "", "", "", "", "", "", "", rs.Fields("email").Value)
                           rs.Close()
                       End If
                       ' Column 6 of the C100, C500, D100 and D500 grids holds the supplier id;
                       ' each id appears once.
                       Dim participantes = Codigos(6, Valores(c100.dgvBlocoC100), Valores(c500.dgvBlocoC500), Valores(d100.dgvBlocoD100), Valores(d500.dgvBlocoD500))
                       ' The notes' id_fornecedor is a supplier of almox (id_municipio is its IBGE code).
                       If participantes.Count > 0 AndAlso classMySQL.Consultar("SELECT * FROM `" & classPrincipal.strBD_Almox & "`.`fornecedor` WHERE `id` IN (" & Marcadores(participantes.Count) & ") ORDER BY `id`",
                                                                                rs, True, True, participantes.ToArray) Then
                           While Not rs.EOF
                               Registro(12, "0150", rs.Fields("id").Value, rs.Fields("nome").Value, "01058", SoNumeros(rs.Fields("cnpj").Value), "", SoNumeros(rs.Fields("inscricao_estadual").Value),
                                        rs.Fields("id_municipio").Value, "", rs.Fields("endereco").Value)
                               rs.MoveNext()
                           End While
                           rs.Close()
                       End If
                       ' Units from H010 column 1 and C170 column 3, merged without duplicates.
                       Dim unidades = Codigos(1, Valores(blocoH.dgvBlocoH010)).Union(Codigos(3, itens170)).ToList
                       ' GROUP BY with MAX keeps one line per unit even when several rows share
                       ' it.
                       If unidades.Count > 0 AndAlso classMySQL.Consultar("SELECT `unidade`, MAX(`descricao`) descricao FROM `unidade` WHERE `unidade` IN (" & Marcadores(unidades.Count) & ") GROUP BY `unidade`", rs, True, True, unidades.ToArray) Then
                           While Not rs.EOF
                               Registro(2, "0190", rs.Fields("unidade").Value, rs.Fields("descricao").Value)
                               rs.MoveNext()
                           End While
                           rs.Close()
                       End If
                       ' Item codes from H010 column 0 and C170 column 0, each once, as 0200 keys.
                       Dim itens = Codigos(0, Valores(blocoH.dgvBlocoH010), itens170)
                       If itens.Count > 0 AndAlso classMySQL.Consultar("SELECT * FROM `" & classPrincipal.strBD_Almox & "`.`material` WHERE `id` IN (" & Marcadores(itens.Count) & ") ORDER BY `id`", rs, True, True, itens.ToArray) Then
                           While Not rs.EOF
                               Registro(12, "0200", rs.Fields("id").Value, rs.Fields("descricao").Value, "", "", rs.Fields("unidade").Value)
                               rs.MoveNext()
                           End While
                           rs.Close()
                       End If
                       ' The naturezas of the items' CFOPs (natureza_operacao_cfop), each once; C170 names them.
                       Dim cfops = Codigos(7, itens170)
                       If cfops.Count > 0 AndAlso classMySQL.Consultar("SELECT `a`.`cfop`, `n`.`id`, `n`.`descricao` FROM `natureza_operacao_cfop` `a` INNER JOIN `naturezaOperacao` `n` ON `n`.`id` = `a`.`id_natureza_operacao` " &
                               "WHERE `a`.`cfop` IN (" & Marcadores(cfops.Count) & ") ORDER BY `n`.`id`", rs, True, True, cfops.ToArray) Then
                           While Not rs.EOF
                               ' Several CFOPs can share a natureza; 0400 is written on its first
                               ' row only, while every CFOP still gets its mapping, and the ORDER
                               ' BY writes the 0400 lines in id order.
                               If Not naturezas.ContainsValue(rs.Fields("id").Value) Then Registro(2, "0400", rs.Fields("id").Value, rs.Fields("descricao").Value)
                               naturezas(CStr(rs.Fields("cfop").Value)) = rs.Fields("id").Value
                               rs.MoveNext()
                           End While
                           rs.Close()
                       End If
                       ' Observation codes in the order first met across the notes.
                       For Each obs In observacoes
                           Registro(2, "0460", obs.Key, obs.Value)
                       Next
                   End Sub, 0)
        ' Empty blocks still get x001 with indicator 1 and an x990 of 2.
        Bloco("B", Sub()
                   End Sub)
        Bloco("C", Sub()
                       ' Notes go out in grid order, each followed by its C170, C190, C195 and
                       ' C197 lines.
                       For Each r As DataGridViewRow In c100.dgvBlocoC100.Rows
                           ' The note's totals: the goods of its items (C170), base, ICMS, ST and IPI of its summaries (C190).
                           Dim soma = Function(grade As Integer, coluna As Integer) detalhes(r)(grade).Sum(Function(v) CDec(v(coluna)))
                           Registro(28, "C100", "0", "1", r.Cells(6).Value, "55", "00", r.Cells(3).Value, r.Cells(2).Value, r.Cells(9).Value, r.Cells(4).Value, r.Cells(5).Value, r.Cells(1).Value,
                                    "", "", "", soma(0, 4), "", "", "", "", soma(1, 3), soma(1, 5), soma(1, 6), soma(1, 7), soma(1, 9))
                           ' Item numbers restart at 1 for each note.
                           Dim item As Integer = 0
                           For Each v In detalhes(r)(0)
                               item += 1
                               ' The CFOP in v(7) is replaced by its natureza id when block 0
                               ' mapped it; otherwise the grid's own v(8) is kept.
                               Registro(37, "C170", item, v(0), v(1), v(2), v(3), v(4), v(5), "0", v(6), v(7), If(naturezas.ContainsKey(CStr(v(7))), naturezas(CStr(v(7))), v(8)), v(9), v(10), v(11), v(12), v(13), v(14), "",
                                        v(15), v(16), v(17), v(18), v(19), "", "", "", "", "", "", "", "", "", "", "", "", v(20))
                           Next
                           For Each v In detalhes(r)(1)
                               ' The grid columns are reordered: v(4) is written third, before
                               ' v(2) and v(3).
                               Registro(11, "C190", v(0), v(1), v(4), v(2), v(3), v(5), v(6), v(7), v(8), v(9), v(10))
                           Next
                           For Each v In detalhes(r)(2)
                               Registro(2, "C195", v(0), v(1))
                           Next
                           For Each v In detalhes(r)(3)
                               Registro(7, "C197", v(0), v(1), v(2), v(3), v(4), v(5), v(6))
                           Next
                       Next
                       For Each r As DataGridViewRow In c500.dgvBlocoC500.Rows
                           ' Entry documents; their C590 are looked up as tipo 2 by the number in
                           ' cell 2.
                           Registro(27, "C500", "0", "1", r.Cells(6).Value, "06", "00", r.Cells(3).Value, "", "", r.Cells(2).Value, r.Cells(4).Value, r.Cells(5).Value, r.Cells(1).Value)
                           C590(c190, 2, r.Cells(2).Value)
                       Next
                       ' The company's own invoices (NF3e, model 66): ICMS of both bands, ST, PIS, COFINS and the key as FrmConsultaIPIFaturas shows them.
                       For Each r As DataGridViewRow In faturas.dgvBlocoC500.Rows
                           ' A "C" in cell 9 sets situation "02", else "00"; ICMS base and value
                           ' each add the two band columns, 12 plus 15 and 13 plus 16.
                           Registro(27, "C500", "1", "0", "", "66", If(CStr(r.Cells(9).Value) = "C", "02", "00"), "", "", "", r.Cells(0).Value, r.Cells(8).Value, r.Cells(8).Value, r.Cells(1).Value,
                                    "", "", "", "", "", CDec(r.Cells(12).Value) + CDec(r.Cells(15).Value), CDec(r.Cells(13).Value) + CDec(r.Cells(16).Value), r.Cells(23).Value, r.Cells(24).Value, "",
                                    r.Cells(20).Value, r.Cells(21).Value, "", "", r.Cells(31).Value)
                           ' Own invoices look up their C590 as tipo 1 by the number in cell 0.
                           C590(c190, 1, r.Cells(0).Value)
                       Next
                   End Sub)
        Bloco("D", Sub()
                       For Each r As DataGridViewRow In d100.dgvBlocoD100.Rows
                           Registro(23, "D100", "0", "1", r.Cells(6).Value, "57", "00", r.Cells(3).Value, "", r.Cells(2).Value, r.Cells(13).Value, r.Cells(4).Value, r.Cells(5).Value, "0", "", r.Cells(1).Value,
                                    "", "", "", "", "", "", "", "", r.Cells(9).Value, r.Cells(11).Value)
                       Next
                       For Each r As DataGridViewRow In d500.dgvBlocoD500.Rows
                           Registro(23, "D500", "0", "1", r.Cells(6).Value, "22", "00", r.Cells(3).Value, "", r.Cells(2).Value, r.Cells(4).Value, r.Cells(5).Value, r.Cells(1).Value)
                       Next
                   End Sub)
        Bloco("E", Sub()
                       ' E100 carries the same period as 0000.
                       Registro(2, "E100", CDate(parametros(0)), CDate(parametros(1)))
                       For Each r As DataGridViewRow In blocoE.dgvBlocoE110.Rows
                           ' Cell 0 goes last, after cells 1 to 13.
                           Registro(14, "E110", r.Cells(1).Value, r.Cells(2).Value, r.Cells(3).Value, r.Cells(4).Value, r.Cells(5).Value, r.Cells(6).Value, r.Cells(7).Value,
                                    r.Cells(8).Value, r.Cells(9).Value, r.Cells(10).Value, r.Cells(11).Value, r.Cells(12).Value, r.Cells(13).Value, r.Cells(0).Value)
                       Next
                       For Each r As DataGridViewRow In blocoE.dgvBlocoE116.Rows
                           Registro(9, "E116", r.Cells(0).Value, r.Cells(1).Value, r.Cells(2).Value, r.Cells(3).Value, "", "", "", r.Cells(4).Value, r.Cells(5).Value)
                       Next
                   End Sub)
        Bloco("G", Sub()
                   End Sub)
        Bloco("H", Sub()
                       For Each r As DataGridViewRow In blocoH.dgvBlocoH005.Rows
                           Registro(3, "H005", r.Cells(0).Value, r.Cells(1).Value, r.Cells(2).Value)
                       Next
                       For Each r As DataGridViewRow In blocoH.dgvBlocoH010.Rows
                           Registro(10, "H010", r.Cells(0).Value, r.Cells(1).Value, r.Cells(2).Value, r.Cells(3).Value, r.Cells(4).Value, r.Cells(5).Value, r.Cells(6).Value, r.Cells(7).Value, r.Cells(8).Value, r.Cells(9).Value)
                       Next
                   End Sub)
        Bloco("K", Sub()
                   End Sub)
        Bloco("1", Sub()
                       For Each r As DataGridViewRow In b1400.dgvBloco1400.Rows
                           ' blocoHSigla comes first; cells 0 and 3 of each 1400 row follow.
                           Registro(3, "1400", blocoHSigla, r.Cells(0).Value, r.Cells(3).Value)
                       Next
                   End Sub)
        ' Disposed only after every Bloco call, since each block reads these grids synchronously
        ' when called.
        For Each frm As Form In {c100, c500, d100, d500, blocoE, blocoH, b1400, faturas, c190}
            frm.Dispose()
        Next

        ' Marks where block 9 starts so 9990 counts only its lines.
        Dim inicio As Integer = linhas.Count
        Registro(1, "9001", "0")
        ' The register list is snapped here: it already holds 9001, and 9900, 9990 and 9999 are
        ' added by hand because they are not written yet; 9900 counts one line per listed
        ' register, and 9990 and 9999 count 1 each.
        Dim registros As New List(Of String)(contagem.Keys)
        registros.AddRange({"9900", "9990", "9999"})
        For Each reg In registros
            Registro(2, "9900", reg, If(reg = "9900", registros.Count, If(contagem.ContainsKey(reg), contagem(reg), 1)))
        Next
        ' linhas.Count - inicio counts 9001 and the 9900 lines; +2 adds 9990 and 9999, so 9001
        ' plus 20 lines of 9900 gives 23.
        Registro(1, "9990", linhas.Count - inicio + 2)
        ' All lines so far plus this 9999 line.
        Registro(1, "9999", linhas.Count + 1)

        DIRETORIO_SPED = IO.Path.GetDirectoryName(txtArquivo.Text)
        NOME_ARQUIVO = txtArquivo.Text
        ' Lines joined with CRLF, a final CRLF added, written in ISO-8859-1.
        IO.File.WriteAllText(NOME_ARQUIVO, String.Join(vbCrLf, linhas) & vbCrLf, System.Text.Encoding.GetEncoding("ISO-8859-1"))
        MsgBox("Arquivo gerado com sucesso: " & NOME_ARQUIVO, MsgBoxStyle.Information, "Fiscal.Net")
    End Sub

    ''' <summary>The C590 of one C500 (tipo 1 an own invoice, 2 an entry), as the C190 form shows them when the document is clicked; none when it finds no document.</summary>
    Private Sub C590(ByVal c190 As FrmDadosICMS_IP_BlocoC190, ByVal tipo As Integer, ByVal numero As Object)
        ' buscarC590 refills dgvBlocoC590; rows whose first cell is empty are skipped.
        c190.buscarC590(tipo, numero)
        For Each v In Valores(c190.dgvBlocoC590)
            If v(0) & "" <> "" Then Registro(10, "C590", v(0), v(1), v(4), v(2), v(3), v(5), v(6), v(7), v(8), v(9))
        Next
    End Sub

    ''' <summary>A consult form, not shown, given the month; its Buscar fills its grids.</summary>
    Private Sub Buscar(ByVal txtMesAno As MaskedTextBox, ByVal btImportar As ToolStripButton, ByVal mesAno As String)
        txtMesAno.Text = mesAno
        btImportar.PerformClick()
    End Sub

    ''' <summary>Opens a block (x001: 0 with data, 1 without), writes its records and closes it with its count of lines (x990), counted from inicio (block 0 counts its 0000).</summary>
    Private Sub Bloco(ByVal letra As String, ByVal registros As Action, Optional ByVal inicio As Integer = -1)
        ' By default the count starts at the block's own opening line.
        If inicio < 0 Then inicio = linhas.Count
        Dim abertura As Integer = linhas.Count
        Registro(1, letra & "001", "1")
        registros()
        ' When the records added anything past the opening line, that line is rewritten with
        ' indicator 0; for an empty block the count stays abertura + 1 and the "1" stays.
        If linhas.Count > abertura + 1 Then linhas(abertura) = SEPARADOR & letra & "001" & SEPARADOR & "0" & SEPARADOR
        ' The +1 counts the x990 line itself: an empty block has x001 and x990, giving 2.
        Registro(1, letra & "990", linhas.Count - inicio + 1)
    End Sub

    ''' <summary>One record: its register and campos (padded with empty fields up to total), each as the layout writes it.</summary>
    Private Sub Registro(ByVal total As Integer, ByVal reg As String, ByVal ParamArray campos() As Object)
        ' The register code is field one; total is the number of data fields after it, so padding
        ' stops at total + 1 entries; extra campos are kept, not cut.
        Dim valores As New List(Of String) From {reg}
        For Each valor In campos
            valores.Add(Campo(valor))
        Next
        ' Registro(9, "0005", r0005) passes seven values, so two empty fields are appended.
        Do While valores.Count <= total
            valores.Add("")
        Loop
        ' Each line starts and ends with SEPARADOR, as |REG|f1|...|fn|.
        linhas.Add(SEPARADOR & String.Join(CStr(SEPARADOR), valores) & SEPARADOR)
        contagem(reg) = If(contagem.ContainsKey(reg), contagem(reg), 0) + 1
    End Sub

    ''' <summary>Dates as ddMMyyyy, money with a decimal comma and no grouping (as the consult grids show it too), text trimmed.</summary>
    Private Function Campo(ByVal valor As Object) As String
        ' Null and DBNull both become an empty field.
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        If TypeOf valor Is Date Then Return Format(valor, "ddMMyyyy")
        ' Decimal and Double get two decimals with no grouping.
        If TypeOf valor Is Decimal OrElse TypeOf valor Is Double Then Return Format(valor, "0.00")
        ' A separator inside text becomes a space so a value can never split the line into extra
        ' fields.
        Dim texto As String = CStr(valor).Replace(CStr(SEPARADOR), " ").Trim
        ' Text dates such as "05/11/2023" lose their slashes, becoming "05112023".
        If texto Like "##/##/####" Then Return Replace(texto, "/", "")
        ' Text money such as "1.234,56" loses its grouping dots, becoming "1234,56".
        If texto Like "*#,##" Then Return Replace(texto, ".", "")
        Return texto
    End Function

    Private Function SoNumeros(ByVal valor As Object) As String
        ' Keeps only digits, so "(11) 2345-6789" gives "1123456789"; Nothing gives "".
        Return System.Text.RegularExpressions.Regex.Replace(valor & "", "\D", "")
    End Function

    ''' <summary>The distinct non-empty values of one column over the rows.</summary>
    Private Function Codigos(ByVal coluna As Integer, ByVal ParamArray grades() As List(Of Object())) As List(Of Object)
        ' Values are compared and returned as strings, so 5 and "5" count once; order is first
        ' seen, across grids in argument order.
        Dim lista As New List(Of Object)
        For Each grade In grades
            For Each r In grade
                If r(coluna) & "" <> "" AndAlso Not lista.Contains(CStr(r(coluna))) Then lista.Add(CStr(r(coluna)))
            Next
        Next
        Return lista
    End Function

    ''' <summary>The cell values of a grid's rows (the C190 form's grids are refilled for each note).</summary>
    Private Function Valores(ByVal grade As DataGridView) As List(Of Object())
        ' Copies each row's cell values into an array at call time, so later refills of the grid
        ' leave the copy unchanged.
        Return grade.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value).ToArray).ToList
    End Function

    Private Function Marcadores(ByVal quantos As Integer) As String
        ' Placeholders match the parameter array by position: 3 gives "@p0, @p1, @p2".
        Return String.Join(", ", Enumerable.Range(0, quantos).Select(Function(i) "@p" & i))
    End Function
End Class
