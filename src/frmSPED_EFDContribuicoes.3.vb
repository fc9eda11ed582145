''' <summary>
''' The month's EFD ICMS/IPI file: block 0 from the company, the accountant chosen, the participants,
''' units and items the other blocks name; blocks C, D, E, H and 1 from the rows the consult forms of
''' those blocks show for the month (each is made, given the month and its Buscar clicked, not shown);
''' blocks B, G and K without data; block 9 counts every register.
''' </summary>
Partial Public Class frmSPED_EFDContribuicoes

    Private linhas As New List(Of String)
    Private contagem As New Dictionary(Of String, Integer)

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
        txtMesAno.Text = Format(Date.Now, "MM") + Format(Date.Now, "yyyy")
        txtArquivo.Text = String.Empty
    End Sub

    Private Function VerificarCampos(ByRef msg As String) As Boolean
        If Not IsDate("01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)) Then msg &= "- Competência (mês/ano)" & vbCrLf
        If cbApresentacao.SelectedIndex < 0 Then msg &= "- Apresentação" & vbCrLf
        If cbFinalidade.SelectedIndex < 0 Then msg &= "- Finalidade do arquivo" & vbCrLf
        If txtArquivo.Text = String.Empty Then msg &= "- Arquivo" & vbCrLf
        If cmbResponsavel.SelectedIndex < 0 Then msg &= "- Responsável" & vbCrLf
        If msg <> "" Then msg = "Favor informar:" & vbCrLf & msg
        Return msg = ""
    End Function

    Private Sub SPED_Bloco0(ByVal finalidade As Integer, ByVal mesAno As String, ByVal empresaRio As String, ByVal blocoHSigla As String)
        Dim anoMes As String = Mid(mesAno, 3, 4) & Mid(mesAno, 1, 2)
        If Not VerificarResumos(anoMes) Then gerarResumos(anoMes)

        Dim c100 As New FrmConsultaIPINotasEntradas, c500 As New FrmConsultaIPICompraEnergia, d100 As New frmConsultaIPITransportes
        Dim d500 As New FrmConsultaIPIFaturaTelefone, blocoE As New FrmInformacaoBlocoE, blocoH As New FrmInformacaoBlocoH, b1400 As New FrmHistoricoBloco1400
        Buscar(c100.txtMesAno, c100.btImportar, mesAno) : Buscar(c500.txtMesAno, c500.btImportar, mesAno)
        Buscar(d100.txtMesAno, d100.btImportar, mesAno) : Buscar(d500.txtMesAno, d500.btImportar, mesAno)
        Buscar(blocoE.txtMesAno, blocoE.btImportar, mesAno) : Buscar(blocoH.txtMesAno, blocoH.btImportar, mesAno)
        Buscar(b1400.txtMesAno, b1400.btImportar, mesAno)

        linhas.Clear()
        contagem.Clear()
        Dim parametros As Object() = ParametrosCompetencia(txtMesAno)
        Dim rs As New ADODB.Recordset
        Dim r0005 As Object() = Nothing
        Dim sql As String = "SELECT `e`.*, (SELECT `c`.`ibge` FROM `" & classPrincipal.strBD_Cep_Selteza & "`.`cidade` `c` WHERE `c`.`descricao` = `e`.`descricao_cidade` LIMIT 1) ibge, " &
            "(SELECT `versao_sped_fiscal` FROM `versao_sped` ORDER BY `id` DESC LIMIT 1) versao FROM `empresa` `e` ORDER BY `e`.`id` LIMIT 1"
        If classMySQL.Consultar(sql, rs, True, True) AndAlso Not rs.EOF Then
            Registro(14, "0000", Format(Val(rs.Fields("versao").Value & ""), "000"), finalidade, CDate(parametros(0)), CDate(parametros(1)), rs.Fields("razao_social").Value,
                     SoNumeros(rs.Fields("cnpj").Value), "", rs.Fields("descricao_estado").Value, SoNumeros(rs.Fields("inscricao_estadual").Value), rs.Fields("ibge").Value, "", "",
                     Mid(CStr(cbApresentacao.SelectedItem), 2, 1), "1")
            r0005 = {rs.Fields("sigla").Value, SoNumeros(rs.Fields("cep").Value), rs.Fields("descricao_logradouro").Value, rs.Fields("numero").Value, "",
                     rs.Fields("descricao_bairro").Value, SoNumeros(rs.Fields("dddfonecontato").Value & rs.Fields("fonecontato").Value)}
            rs.Close()
        End If
        Bloco("0", Sub()
                       If r0005 IsNot Nothing Then Registro(9, "0005", r0005)
                       If classMySQL.Consultar("SELECT * FROM `contador` WHERE `id` = @p0", rs, True, True, {classPrincipal.GetValorComboBoxDDS(cmbResponsavel, 0)}) AndAlso Not rs.EOF Then
                           Registro(13, "0100", rs.Fields("nome").Value, SoNumeros(rs.Fields("cpf").Value), rs.Fields("consreg").Value, "", "", "", "", "", "", "", "", rs.Fields("email").Value)
                           rs.Close()
                       End If
                       Dim participantes = Codigos(6, c100.dgvBlocoC100, c500.dgvBlocoC500, d100.dgvBlocoD100, d500.dgvBlocoD500)
                       If participantes.Count > 0 AndAlso classMySQL.Consultar("SELECT `f`.*, (SELECT `c`.`ibge` FROM `" & classPrincipal.strBD_Cep_Selteza & "`.`cidade` `c` WHERE `c`.`descricao` = `f`.`descricao_cidade` LIMIT 1) ibge " &
                               "FROM `fornecedor` `f` WHERE `f`.`id` IN (" & Marcadores(participantes.Count) & ") ORDER BY `f`.`id`", rs, True, True, participantes.ToArray) Then
                           While Not rs.EOF
                               Registro(12, "0150", rs.Fields("id").Value, rs.Fields("razao_social").Value, "01058", SoNumeros(rs.Fields("cnpj").Value), "", SoNumeros(rs.Fields("inscricao_estadual").Value),
                                        rs.Fields("ibge").Value, "", rs.Fields("descricao_logradouro").Value, rs.Fields("numero").Value, rs.Fields("complemento").Value, rs.Fields("descricao_bairro").Value)
                               rs.MoveNext()
                           End While
                           rs.Close()
                       End If
                       Dim unidades = Codigos(1, blocoH.dgvBlocoH010)
                       If unidades.Count > 0 AndAlso classMySQL.Consultar("SELECT `unidade`, MAX(`descricao`) descricao FROM `unidade` WHERE `unidade` IN (" & Marcadores(unidades.Count) & ") GROUP BY `unidade`", rs, True, True, unidades.ToArray) Then
                           While Not rs.EOF
                               Registro(2, "0190", rs.Fields("unidade").Value, rs.Fields("descricao").Value)
                               rs.MoveNext()
                           End While
                           rs.Close()
                       End If
                       Dim itens = Codigos(0, blocoH.dgvBlocoH010)
                       If itens.Count > 0 AndAlso classMySQL.Consultar("SELECT * FROM `material` WHERE `id` IN (" & Marcadores(itens.Count) & ") ORDER BY `id`", rs, True, True, itens.ToArray) Then
                           While Not rs.EOF
                               Registro(12, "0200", rs.Fields("id").Value, rs.Fields("descricao").Value, "", "", rs.Fields("unidade").Value)
                               rs.MoveNext()
                           End While
                           rs.Close()
                       End If
                   End Sub, 0)
        Bloco("B", Sub()
                   End Sub)
        Bloco("C", Sub()
                       For Each r As DataGridViewRow In c100.dgvBlocoC100.Rows
                           Registro(28, "C100", "0", "1", r.Cells(6).Value, "55", "00", r.Cells(3).Value, r.Cells(2).Value, r.Cells(9).Value, r.Cells(4).Value, r.Cells(5).Value, r.Cells(1).Value)
                       Next
                       For Each r As DataGridViewRow In c500.dgvBlocoC500.Rows
                           Registro(27, "C500", "0", "1", r.Cells(6).Value, "06", "00", r.Cells(3).Value, "", "", r.Cells(2).Value, r.Cells(4).Value, r.Cells(5).Value, r.Cells(1).Value)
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
                       Registro(2, "E100", CDate(parametros(0)), CDate(parametros(1)))
                       For Each r As DataGridViewRow In blocoE.dgvBlocoE110.Rows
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
                           Registro(3, "1400", blocoHSigla, r.Cells(0).Value, r.Cells(3).Value)
                       Next
                   End Sub)
        For Each frm As Form In {c100, c500, d100, d500, blocoE, blocoH, b1400}
            frm.Dispose()
        Next

        Dim inicio As Integer = linhas.Count
        Registro(1, "9001", "0")
        Dim registros As New List(Of String)(contagem.Keys)
        registros.AddRange({"9900", "9990", "9999"})
        For Each reg In registros
            Registro(2, "9900", reg, If(reg = "9900", registros.Count, If(contagem.ContainsKey(reg), contagem(reg), 1)))
        Next
        Registro(1, "9990", linhas.Count - inicio + 2)
        Registro(1, "9999", linhas.Count + 1)

        DIRETORIO_SPED = IO.Path.GetDirectoryName(txtArquivo.Text)
        NOME_ARQUIVO = txtArquivo.Text
        IO.File.WriteAllText(NOME_ARQUIVO, String.Join(vbCrLf, linhas) & vbCrLf, System.Text.Encoding.GetEncoding("ISO-8859-1"))
        MsgBox("Arquivo gerado com sucesso: " & NOME_ARQUIVO, MsgBoxStyle.Information, "Fiscal.Net")
    End Sub

    ''' <summary>A consult form, not shown, given the month; its Buscar fills its grids.</summary>
    Private Sub Buscar(ByVal txtMesAno As MaskedTextBox, ByVal btImportar As ToolStripButton, ByVal mesAno As String)
        txtMesAno.Text = mesAno
        btImportar.PerformClick()
    End Sub

    ''' <summary>Opens a block (x001: 0 with data, 1 without), writes its records and closes it with its count of lines (x990), counted from inicio (block 0 counts its 0000).</summary>
    Private Sub Bloco(ByVal letra As String, ByVal registros As Action, Optional ByVal inicio As Integer = -1)
        If inicio < 0 Then inicio = linhas.Count
        Dim abertura As Integer = linhas.Count
        Registro(1, letra & "001", "1")
        registros()
        If linhas.Count > abertura + 1 Then linhas(abertura) = SEPARADOR & letra & "001" & SEPARADOR & "0" & SEPARADOR
        Registro(1, letra & "990", linhas.Count - inicio + 1)
    End Sub

    ''' <summary>One record: its register and campos (padded with empty fields up to total), each as the layout writes it.</summary>
    Private Sub Registro(ByVal total As Integer, ByVal reg As String, ByVal ParamArray campos() As Object)
        Dim valores As New List(Of String) From {reg}
        For Each valor In campos
            valores.Add(Campo(valor))
        Next
        Do While valores.Count <= total
            valores.Add("")
        Loop
        linhas.Add(SEPARADOR & String.Join(CStr(SEPARADOR), valores) & SEPARADOR)
        contagem(reg) = If(contagem.ContainsKey(reg), contagem(reg), 0) + 1
    End Sub

    ''' <summary>Dates as ddMMyyyy, money with a decimal comma and no grouping (as the consult grids show it too), text trimmed.</summary>
    Private Function Campo(ByVal valor As Object) As String
        If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
        If TypeOf valor Is Date Then Return Format(valor, "ddMMyyyy")
        If TypeOf valor Is Decimal OrElse TypeOf valor Is Double Then Return Format(valor, "0.00")
        Dim texto As String = CStr(valor).Replace(CStr(SEPARADOR), " ").Trim
        If texto Like "##/##/####" Then Return Replace(texto, "/", "")
        If texto Like "*#,##" Then Return Replace(texto, ".", "")
        Return texto
    End Function

    Private Function SoNumeros(ByVal valor As Object) As String
        Return System.Text.RegularExpressions.Regex.Replace(valor & "", "\D", "")
    End Function

    ''' <summary>The distinct non-empty values of one column over the grids.</summary>
    Private Function Codigos(ByVal coluna As Integer, ByVal ParamArray grades() As DataGridView) As List(Of Object)
        Dim lista As New List(Of Object)
        For Each grade In grades
            For Each r As DataGridViewRow In grade.Rows
                If CStr(r.Cells(coluna).Value & "") <> "" AndAlso Not lista.Contains(CStr(r.Cells(coluna).Value)) Then lista.Add(CStr(r.Cells(coluna).Value))
            Next
        Next
        Return lista
    End Function

    Private Function Marcadores(ByVal quantos As Integer) As String
        Return String.Join(", ", Enumerable.Range(0, quantos).Select(Function(i) "@p" & i))
    End Function
End Class
