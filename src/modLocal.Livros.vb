Partial Module modLocal

    ''' <summary>
    ''' Checks the competência typed as MMYYYY in a month field, with the messages the book forms show,
    ''' and gives its first and last day as yyyy-MM-dd.
    ''' </summary>
    Public Function CompetenciaValida(ByVal txtMesAno As MaskedTextBox, Optional ByRef inicial As String = "", Optional ByRef final As String = "") As Boolean
        If txtMesAno.Text.Length <= 0 Then
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal.Net")
            Return False
        End If
        If txtMesAno.Text.Length <> 6 OrElse Not IsDate("01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)) Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Return False
        End If
        Dim ano As String = Mid(txtMesAno.Text, 3, 4)
        Dim mes As String = Mid(txtMesAno.Text, 1, 2)
        inicial = ano & "-" & mes & "-01"
        final = ano & "-" & mes & "-" & Date.DaysInMonth(CInt(ano), CInt(mes))
        Return True
    End Function

    ''' <summary>
    ''' The notes of the entry book between two dates (@p0, @p1): the purchase notes of the stock system, one row
    ''' per note and CFOP, and the service notes whose note type is set in tipo_nota_livro_entrada.
    ''' </summary>
    Public Function SQLLivroEntrada() As String
        Dim strSQL As String
        strSQL = "SELECT `e`.`data_entrada`, `e`.`numero_nf`, `e`.`serie_nf`, `e`.`nome_fornecedor`, `d`.`cfop`, " & vbNewLine
        strSQL &= "       SUM(`d`.`valor_total`) AS `valor_contabil`, SUM(`d`.`icms`) AS `valor_icms`, " & vbNewLine
        strSQL &= "       SUM(`d`.`valor_isentas`) AS `valor_isentas`, SUM(`d`.`valor_outras`) AS `valor_outras` " & vbNewLine
        strSQL &= "FROM `" & classPrincipal.strBD_Almox & "`.`entrada` `e` " & vbNewLine
        strSQL &= "INNER JOIN `" & classPrincipal.strBD_Almox & "`.`entrada_det` `d` ON (`d`.`id_entrada` = `e`.`id`) " & vbNewLine
        strSQL &= "WHERE `e`.`data_entrada` BETWEEN @p0 AND @p1 " & vbNewLine
        strSQL &= "GROUP BY `e`.`id`, `d`.`cfop` " & vbNewLine
        strSQL &= "UNION ALL " & vbNewLine
        strSQL &= "SELECT `s`.`data_lancamento`, `s`.`numero_nf`, `s`.`serie_nf`, `s`.`nome_fornecedor`, `s`.`cfop`, " & vbNewLine
        strSQL &= "       `s`.`valor_nf`, `s`.`valor_icms`, `s`.`valor_isentas`, `s`.`valor_outras` " & vbNewLine
        strSQL &= "FROM `" & classPrincipal.strBD_Almox & "`.`entrada_servicos` `s` " & vbNewLine
        strSQL &= "WHERE `s`.`data_lancamento` BETWEEN @p0 AND @p1 " & vbNewLine
        strSQL &= "  AND `s`.`id_tipo_nota` IN (SELECT `id` FROM `tipo_nota_livro_entrada`) " & vbNewLine
        Return strSQL
    End Function
End Module
