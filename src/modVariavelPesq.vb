''' <summary>
''' Holds, for each search screen of the program, three index-aligned arrays that describe its
''' result grid and the SQL columns behind it. The P6 array is two-dimensional, and each row pairs a
''' column caption with a one-letter code, D or E. The P7 and P8 arrays list one SQL column or
''' expression per P6 row, in the same order, so row i of P6 describes element i of P7 and of P8.
''' Most P7 and P8 pairs are identical; where they differ, P7 holds a computed expression or a
''' differently cased name. The fields are Public and mutable, so a change made at runtime is seen
''' by every later reader.
''' </summary>
Module modVariavelPesq
    ''' <summary>
    ''' Each row is {caption, code}. Adding a column means adding an entry at the same position in
    ''' all three arrays of the group, or the positional pairing shifts for every later column.
    ''' </summary>
    Public fornecedorPesqP6(,) As String = {{"Código", "D"}, {"Razão Social", "E"}}
    Public fornecedorPesqP7() As String = {"id", "nome"}
    Public fornecedorPesqP8() As String = {"id", "nome"}

    Public especiePesqP6(,) As String = {{"Código", "D"}, {"SIGLA", "E"}, {"Descrição", "E"}}
    Public especiePesqP7() As String = {"id", "sigla", "descricao"}
    Public especiePesqP8() As String = {"id", "sigla", "descricao"}


    Public transacaoPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public transacaoPesqP7() As String = {"id", "descricao"}
    Public transacaoPesqP8() As String = {"id", "descricao"}

    Public transportadoraPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public transportadoraPesqP7() As String = {"id", "descricao"}
    Public transportadoraPesqP8() As String = {"id", "descricao"}

    Public unidadePesqP6(,) As String = {{"Código", "D"}, {"Unidade", "E"}, {"Descrição", "E"}}
    Public unidadePesqP7() As String = {"id", "unidade", "descricao"}
    Public unidadePesqP8() As String = {"id", "unidade", "descricao"}

    Public estadoPesqP6(,) As String = {{"Código IBGE", "D"}, {"Descrição", "E"}}
    Public estadoPesqP7() As String = {"codigo_estado", "descricao"}
    Public estadoPesqP8() As String = {"codigo_estado", "descricao"}

    Public produtoPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    ''' <summary>
    ''' The names are backtick-quoted and qualified with `material`, so the query that uses them
    ''' must expose that table under exactly that name.
    ''' </summary>
    Public produtoPesqP7() As String = {"`material`.`id`", "`material`.`descricao`"}
    Public produtoPesqP8() As String = {"`material`.`id`", "`material`.`descricao`"}

    Public p6Fornec(,) As String = {{"Código", "D"}, {"Nome/Razão Social", "E"}, {"CNPJ", "E"}, {"Endereço", "E"}, {"Cidade", "E"}, {"UF", "E"}, {"Telefone", "E"}, {"Conta Contábil", "E"}}
    Public p7Fornec() As String = {"id", "nome", "cnpj", "endereco", "municipio", "uf", "telefone", "conta_ctb"}
    Public p8Fornec() As String = {"id", "nome", "cnpj", "endereco", "municipio", "uf", "telefone", "conta_ctb"}

    Public empresaPesqP6(,) As String = {{"Código", "D"}, {"Razão Social", "E"}, {"Sigla", "E"}}
    Public empresaPesqP7() As String = {"id", "razao_social", "sigla"}
    Public empresaPesqP8() As String = {"id", "razao_social", "sigla"}

    ''' <summary>
    ''' Captions need not be unique. "Código" appears twice, once for id and once for
    ''' codigoDestinatario, because the pairing with P7 and P8 is purely positional.
    ''' </summary>
    Public notaPesqP6(,) As String = {{"Código", "D"}, {"Numero", "E"}, {"Série", "E"}, {"Total", "D"}, {"Código", "D"}, {"Fornecedor", "E"}, {"Natureza", "E"}}
    Public notaPesqP7() As String = {"id", "numero", "serie", "total_nota", "codigoDestinatario", "destRazaoSocial", "descricao_natureza"}
    Public notaPesqP8() As String = {"id", "numero", "serie", "total_nota", "codigoDestinatario", "destRazaoSocial", "descricao_natureza"}

    ''' <summary>
    ''' This group does not follow the PesqP6/P7/P8 naming used elsewhere, but it keeps the same
    ''' three-array, same-order layout with three columns each.
    ''' </summary>
    Public p6_planocontas_colunas(,) As String = {{"Código", "D"}, {"Conta", "E"}, {"Descrição", "E"}}
    Public p7_planocontas_colunasLista() As String = {"id", "conta_impressao", "descricao"}
    Public p8_planocontas_colunasFiltro() As String = {"id", "conta_impressao", "descricao"}

    Public classePesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public classePesqP7() As String = {"codigo", "descricao"}
    Public classePesqP8() As String = {"codigo", "descricao"}


    Public ajustePesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public ajustePesqP7() As String = {"id", "descricao"}
    Public ajustePesqP8() As String = {"id", "descricao"}

    Public ajusteTipoPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public ajusteTipoPesqP7() As String = {"id", "descricao"}
    Public ajusteTipoPesqP8() As String = {"id", "descricao"}

    Public debEspecialPesqP6(,) As String = {{"ID", "D"}, {"Código", "E"}, {"Descrição", "E"}}
    Public debEspecialPesqP7() As String = {"id", "codigo", "descricao"}
    Public debEspecialPesqP8() As String = {"id", "codigo", "descricao"}

    Public infoNfPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public infoNfPesqP7() As String = {"id", "descricao"}
    Public infoNfPesqP8() As String = {"id", "descricao"}


    Public clientePesqP6(,) As String = {{"Código", "D"}, {"Cliente", "E"}}
    ''' <summary>
    ''' The first column here is consreg rather than id, just as estado starts with codigo_estado
    ''' and municipio with codIBGE.
    ''' </summary>
    Public clientePesqP7() As String = {"consreg", "nome"}
    Public clientePesqP8() As String = {"consreg", "nome"}

    Public p6MatSimples(,) As String = {{"Código", "D"}, {"Descrição", "E"}, {"Unidade", "E"}, {"Localização", "E"}}
    ''' <summary>
    ''' The four qualified `material` columns map onto the four caption rows in order: id to Código,
    ''' descricao to Descrição, unidade to Unidade and descricao_localizacao to Localização.
    ''' </summary>
    Public p7MatSimples() As String = {"`material`.`id`", "`material`.`descricao`", "`material`.`unidade`", "`material`.`descricao_localizacao`"}
    Public p8MatSimples() As String = {"`material`.`id`", "`material`.`descricao`", "`material`.`unidade`", "`material`.`descricao_localizacao`"}

    Public contadorPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}, {"CPF", "E"}, {"RG", "E"}}
    Public contadorPesqP7() As String = {"id", "nome", "cpf", "rg"}
    Public contadorPesqP8() As String = {"id", "nome", "cpf", "rg"}

    Public cfopPesqP6(,) As String = {{"Código", "D"}, {"CFOP", "E"}, {"Descrição", "E"}}
    Public cfopPesqP7() As String = {"id", "cfop", "descricao"}
    Public cfopPesqP8() As String = {"id", "cfop", "descricao"}

    Public categoriaPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public categoriaPesqP7() As String = {"id", "descricao"}
    Public categoriaPesqP8() As String = {"id", "descricao"}

    ''' <summary>
    ''' Two rows share the caption Valor and map to valor and valor2 by position. The first row's
    ''' caption is the raw column name ano_mes.
    ''' </summary>
    Public dimeRegimeEspecialPesqP6(,) As String = {{"ano_mes", "D"}, {"Identificação Regime Especial", "E"}, {"Valor", "D"}, {"Incentivo para cultura", "E"}, {"Valor", "D"}}
    Public dimeRegimeEspecialPesqP7() As String = {"ano_mes", "identificacao_regime_especial", "valor", "identificacao_regime_especial2", "valor2"}
    Public dimeRegimeEspecialPesqP8() As String = {"ano_mes", "identificacao_regime_especial", "valor", "identificacao_regime_especial2", "valor2"}


    Public naturezaOperacaoPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public naturezaOperacaoPesqP7() As String = {"id", "descricao"}
    Public naturezaOperacaoPesqP8() As String = {"id", "descricao"}

    Public ncmPesqP6(,) As String = {{"NCM", "D"}, {"Descrição", "E"}}
    Public ncmPesqP7() As String = {"id", "descricao"}
    Public ncmPesqP8() As String = {"id", "descricao"}

    Public grupoPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public grupoPesqP7() As String = {"id", "descricao"}
    Public grupoPesqP8() As String = {"id", "descricao"}

    Public signatarioPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}, {"CPF", "E"}}
    Public signatarioPesqP7() As String = {"id", "nome", "cpf"}
    Public signatarioPesqP8() As String = {"id", "nome", "cpf"}

    ''' <summary>
    ''' Livro also carries code D, so D is not limited to the first column of a group.
    ''' </summary>
    Public encerramentoPesqP6(,) As String = {{"Código", "D"}, {"Livro", "D"}, {"Data Inicial", "E"}, {"Data Final", "E"}}
    Public encerramentoPesqP7() As String = {"id", "livro", "data_inicial", "data_final"}
    Public encerramentoPesqP8() As String = {"id", "livro", "data_inicial", "data_final"}


    Public naturezaJuridicaPesqP6(,) As String = {{"ID", "D"}, {"Código", "E"}, {"Descrição", "E"}}
    Public naturezaJuridicaPesqP7() As String = {"id", "codigo", "descricao"}
    Public naturezaJuridicaPesqP8() As String = {"id", "codigo", "descricao"}

    Public cnaePesqP6(,) As String = {{"ID", "D"}, {"Código", "E"}, {"Descrição", "E"}}
    Public cnaePesqP7() As String = {"id", "codigo", "descricao"}
    Public cnaePesqP8() As String = {"id", "codigo", "descricao"}

    Public municipioPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public municipioPesqP7() As String = {"codIBGE", "nome"}
    Public municipioPesqP8() As String = {"codIBGE", "nome"}

    Public sagnatarioPesqP6(,) As String = {{"Código", "D"}, {"Nome", "E"}}
    Public sagnatarioPesqP7() As String = {"id", "nome"}
    Public sagnatarioPesqP8() As String = {"id", "nome"}

    Public blocoCPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public blocoCPesqP7() As String = {"id", "descricao"}
    Public blocoCPesqP8() As String = {"id", "descricao"}

    Public contaPesqP6(,) As String = {{"Código", "D"}, {"Conta", "E"}, {"Descrição", "E"}}
    Public contaPesqP7() As String = {"id", "conta", "descricao"}
    Public contaPesqP8() As String = {"id", "conta", "descricao"}

    Public naturezaRendimentoPesqP6(,) As String = {{"ID", "D"}, {"Código", "D"}, {"Descrição", "E"}, {"Tributação Exterior", "E"}, {"Tributo", "E"}, {"Código Receita", "D"}, {"Período", "E"}}
    ''' <summary>
    ''' P7 spells Codigo with a capital C while P8 uses codigo. Otherwise the two arrays match
    ''' element for element.
    ''' </summary>
    Public naturezaRendimentoPesqP7() As String = {"id", "Codigo", "descricao", "tributacaoExterior", "tributo", "cod_receita", "periodo"}
    Public naturezaRendimentoPesqP8() As String = {"id", "codigo", "descricao", "tributacaoExterior", "tributo", "cod_receita", "periodo"}

    Public pagtoExteriorPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public pagtoExteriorPesqP7() As String = {"id", "descricao"}
    Public pagtoExteriorPesqP8() As String = {"id", "descricao"}

    Public tipoDependentePesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    Public tipoDependentePesqP7() As String = {"id", "descricao"}
    Public tipoDependentePesqP8() As String = {"id", "descricao"}

    Public beneficiarioPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}, {"CPF", "E"}, {"Competência", "E"}}
    ''' <summary>
    ''' The fourth element is a SQL expression, not a column. It takes characters 5–6 and 1–4 of
    ''' ano_mes and joins them with a slash, so a six-character value ABCDEF becomes EF/ABCD.
    ''' </summary>
    Public beneficiarioPesqP7() As String = {"id", "nome_benef", "cpf_benef", "concat(substring(ano_mes,5,2),'/', substring(ano_mes,1,4))"}
    ''' <summary>
    ''' Here the fourth element is the raw ano_mes column. P8 therefore refers to the stored value,
    ''' while P7 shows the reformatted month/year text.
    ''' </summary>
    Public beneficiarioPesqP8() As String = {"id", "nome_benef", "cpf_benef", "ano_mes"}

    Public benefJuridicaPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}, {"CNPJ", "E"}, {"Competência", "E"}}
    ''' <summary>
    ''' This is the same month/year expression as in beneficiarioPesqP7. A value shorter than six
    ''' characters yields shorter or empty pieces around the slash.
    ''' </summary>
    Public benefJuridicaPesqP7() As String = {"id", "nmbenef", "cnpjbenef", "concat(substring(ano_mes,5,2),'/', substring(ano_mes,1,4))"}
    Public benefJuridicaPesqP8() As String = {"id", "nmbenef", "cnpjbenef", "ano_mes"}

    Public r2010PesqP6(,) As String = {{"Código", "D"}, {"Competência", "E"}, {"Fornecedor", "E"}, {"CNPJ", "E"}, {"Valor Base", "D"}, {"Valor Bruto", "D"}}
    Public r2010PesqP7() As String = {"id", "mes_ano", "nome", "cnpj", "valor_base", "valor_bruto"}
    Public r2010PesqP8() As String = {"id", "mes_ano", "nome", "cnpj", "valor_base", "valor_bruto"}

    Public entidadeLigPesqP6(,) As String = {{"ID", "D"}, {"Tipo", "E"}, {"CNPJ", "E"}}
    Public entidadeLigPesqP7() As String = {"id", "tipo", "cnpj"}
    Public entidadeLigPesqP8() As String = {"id", "tipo", "cnpj"}

    Public processoADMPesqP6(,) As String = {{"Código", "D"}, {"Número Prcesso", "E"}}
    Public processoADMPesqP7() As String = {"id", "numero_processo"}
    Public processoADMPesqP8() As String = {"id", "numero_processo"}


    Public natRendR4080PesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}, {"Código Receita", "D"}, {"Período", "E"}}
    ''' <summary>
    ''' Unlike most groups, there is no id column; the first element is Codigo, paired with the
    ''' Código caption. P8 again spells it codigo in lowercase.
    ''' </summary>
    Public natRendR4080PesqP7() As String = {"Codigo", "descricao", "cod_receita", "periodo"}
    Public natRendR4080PesqP8() As String = {"codigo", "descricao", "cod_receita", "periodo"}

    Public retRecebimentoPesqP6(,) As String = {{"Código", "D"}, {"CNPJ", "E"}, {"Competência", "E"}}
    ''' <summary>
    ''' The third entry reformats ano_mes to month/year as in beneficiarioPesqP7, while P8 keeps the
    ''' raw column.
    ''' </summary>
    Public retRecebimentoPesqP7() As String = {"id", "cnpjFont", "concat(substring(ano_mes,5,2),'/', substring(ano_mes,1,4))"}
    Public retRecebimentoPesqP8() As String = {"id", "cnpjFont", "ano_mes"}

    Public p6Cidadenss(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    ''' <summary>
    ''' a and b are table aliases, so the consuming query must provide two tables under those
    ''' aliases. The second element produces text of the form descricao-sigla for the single
    ''' Descrição caption.
    ''' </summary>
    Public p7Cidadenss() As String = {"a.id", "concat(a.descricao,'-', b.sigla)"}
    Public p8Cidadenss() As String = {"a.id", "concat(a.descricao,'-', b.sigla)"}

    Public impostosPesqP6(,) As String = {{"Código", "D"}, {"Descrição", "E"}}
    ''' <summary>
    ''' This group follows the common two-column pattern: Código with code D for id, and Descrição
    ''' with code E for descricao.
    ''' </summary>
    Public impostosPesqP7() As String = {"id", "descricao"}
    Public impostosPesqP8() As String = {"id", "descricao"}

End Module
