' Builds a fixed-width master text file for a period typed as MMYYYY. It first reads the company's
' state and CNPJ and uses them to name the output file and its backup. It then writes one line for
' each row of nf joined to consum for that reference month. Each line's money fields are read from
' the nf.itensserv text through BuscaValorItem and buscaValoresItem, its uf comes from a
' uc_faturamento lookup for that row, and the line ends with GeraHash of its own text. The counter
' lngQuantidade, written into every line, advances once for each nonzero item value found for the
' codes listed in conv115 and codigos. File number 1, the NomeArquivo and NomeArquivoBackup fields
' and DiretorioIcms115 are shared with the rest of the form, and label 1 is the common exit that
' closes the file and reports the outcome.
Imports System.IO
Imports ADODB
Imports Modulos
Partial Public Class frmGeracaoArquivos
    Inherits Form


    ''' <summary>
    ''' Every problem is reported in a message box before returning. An exception thrown anywhere in
    ''' the body closes file 1, passes NomeArquivo to ExcluirArquivoICMS115 and shows the exception
    ''' text.
    ''' </summary>
    Private Sub GerarICMS115()
        Try
            Dim strSQL As String = String.Empty
            Dim strColunas As String = String.Empty
            Dim strColunas_ComumAverbadas As String = String.Empty
            Dim rsEntrada As New Recordset
            Dim rsSaida As New Recordset
            Dim rsCodigos As New Recordset


            Dim strEstadoEmitente As String = String.Empty
            Dim strCNPJEmitente As String = String.Empty
            Dim serie As String = String.Empty
            Dim mesano_union As String
            Dim mes As String
            Dim ano As String

            Dim w As Integer
            Dim flg As Integer
            Dim vlr1 As Object
            Dim vlr2 As Object
            Dim qt1 As Object
            Dim qt2 As Object
            Dim pessoa As String = String.Empty
            Dim ies As String = String.Empty
            Dim nome As String = String.Empty
            Dim uf As String = String.Empty
            Dim classe As String = String.Empty
            Dim tipofat As String = String.Empty
            Dim codigoval As String = String.Empty
            Dim num As String = String.Empty
            Dim dtEvento As String = String.Empty
            Dim modelo As String = String.Empty
            Dim aliq As String = String.Empty
            Dim numnf As String = String.Empty
            Dim codhash As String = String.Empty
            Dim vlcontabil As String = String.Empty
            Dim valor_Baseicms As String = String.Empty
            Dim base As String = String.Empty
            Dim isobases As String = String.Empty
            Dim outros As String = String.Empty
            Dim disponivel As String = String.Empty
            Dim mesano As String = String.Empty
            Dim lngQuantidade As Integer 'QUANTIDADE DE LINHAS
            Dim strCliente As String = String.Empty
            Dim outrasBases As String = String.Empty
            Dim debito As String = String.Empty
            Dim credito As String = String.Empty
            Dim saldo As String = String.Empty
            Dim iesDebito As String = String.Empty
            Dim saldoDebito As String = String.Empty
            Dim saldoCredito As String = String.Empty
            Dim codigoqtde As String = String.Empty
            Dim descri As String = String.Empty
            Dim vlrExcluiBaseY As String = String.Empty
            Dim bxrenda As String = String.Empty
            Dim TipoFinalidade As String = String.Empty
            Dim ta As String = String.Empty
            Dim codunid As String = String.Empty
            Dim zona As String = String.Empty
            Dim livro As String = String.Empty
            Dim conta As String = String.Empty
            Dim cclass As String = String.Empty
            Dim tensao As String = String.Empty
            Dim aliqicms As String = String.Empty
            Dim iesCodigos As String = String.Empty
            Dim valor_isentasnt As String = String.Empty
            Dim valor_Cofins As String = String.Empty
            Dim Valordeducoes As String = String.Empty
            Dim valorBcDiferida As String = String.Empty
            Dim valorbcICMS As String = String.Empty
            Dim outrasnt As String = String.Empty
            Dim CodigoEstab As String = String.Empty
            Dim CSTPisCofins As String = String.Empty
            Dim NaturezaBCPisCofins As String = String.Empty
            Dim BaseCalculoPisCofins As String = String.Empty
            Dim AliquotaPercPisCofins As String = String.Empty
            Dim ValorPis As String = String.Empty
            Dim ValorCofins As String = String.Empty
            Dim IndornatCofins As String = String.Empty
            Dim flgst As String = String.Empty
            Dim icmsdif As String = String.Empty
            Dim diferencial As String = String.Empty
            Dim valor_Aliquota As String = String.Empty
            Dim valor_Pis As String = String.Empty
            Dim valor_Base_Icms As String = String.Empty
            Dim valor_Outras As String = String.Empty
            Dim valor_ICMSDIF As String = String.Empty
            Dim valor_RedBCST As String = String.Empty
            Dim icmst As String = String.Empty
            Dim valor_OUTRASNT As String = String.Empty
            Dim valor_TotalICMSST As String = String.Empty
            Dim sit As String = String.Empty
            ' The period is required and must be exactly six characters as typed, for example
            ' 032024. The length is checked before any formatting is removed.
            If txtMesAnoICMS115.Text = String.Empty Then
                MsgBox("É necessário informar o período para geração.", MsgBoxStyle.Exclamation, "Informação requerida")
                Exit Sub
            End If
            If Len(txtMesAnoICMS115.Text) <> 6 Then
                MsgBox("Competência em formato incorreto.", MsgBoxStyle.Exclamation, "ERRO")
                Exit Sub
            End If
            'capturando informações de cnpj e estado da empresa
            strColunas = "Select * From Empresa "
            ' Only the first Empresa row is read. A failed query, an empty result and an EOF
            ' recordset all show the same message and stop before any file is touched.
            If classMySQL.Consultar(strColunas, rsEntrada, True, True) Then
                If rsEntrada.RecordCount > 0 Then
                    If Not rsEntrada.EOF Then
                        If Not IsDBNull(rsEntrada("descricao_estado").Value) Then
                            strEstadoEmitente = DesFormatar(rsEntrada("descricao_estado").Value)
                        End If
                        If Not IsDBNull(rsEntrada("cnpj").Value) Then
                            strCNPJEmitente = DesFormatar(rsEntrada("cnpj").Value)
                        End If
                        ' An empty CNPJ or state becomes "0", so the PadLeft calls in the file
                        ' name turn it into all zeros, for example fourteen zeros for the CNPJ.
                        If strCNPJEmitente = String.Empty Then
                            strCNPJEmitente = 0
                        End If
                        If strEstadoEmitente = String.Empty Then
                            strEstadoEmitente = 0
                        End If
                    Else
                        MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                        Exit Sub
                    End If
                Else
                    MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                    Exit Sub
                End If
            Else
                MsgBox("Informações da empresa não localizado, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                Exit Sub
            End If
            ' Closes the Empresa recordset so the same rsEntrada object can be reused for the nf
            ' query. Any close error is ignored.
            Try
                If Not (rsEntrada Is Nothing) Then
                    rsEntrada.Close()
                End If
            Catch ex As System.Exception
            End Try

            ' For a typed value of 032024, mes is "03" and ano is "24", the last two digits of the
            ' year. mesano_union is then rebuilt from the raw text as "202403" to match
            ' nf.mesano_ref.
            mesano_union = DesFormatar(txtMesAnoICMS115.Text)
            mes = Mid(mesano_union, 1, 2)
            ano = Mid(mesano_union, 5, 2)
            mesano_union = (Mid(txtMesAnoICMS115.Text, 3, 4) & Mid(txtMesAnoICMS115.Text, 1, 2))


            ' Output name: state (2) + CNPJ (14) + "06" + "UNI" + YY + MM + "N01" + "M" + "." +
            ' "001". For March 2024 this ends in "UNI2403N01M.001".
            NomeArquivo = strEstadoEmitente.PadLeft(2, "0")
            NomeArquivo &= strCNPJEmitente.PadLeft(14, "0")
            NomeArquivo &= "06"
            NomeArquivo &= "UNI"
            NomeArquivo &= ano.PadLeft(2, "0")
            NomeArquivo &= mes.PadLeft(2, "0")
            NomeArquivo &= "N01"
            NomeArquivo &= "M"
            NomeArquivo &= "."
            NomeArquivo &= "001" 'sugiro que deixe fixo, em 002 ou 3 etc so qdo gerar alguma retificação do arquivo(interrompeu a exportação de arquivos yantes do 008 que está dando erro) pede alguém qdo fizer em 009 para importar o anterior, sempre marca a diferença entre as linhas das duas versões

            ' The backup name shares the same prefix but puts "001" before the dot and uses the
            ' extension "bak", for example "...N01M001.bak".
            NomeArquivoBackup = strEstadoEmitente.PadLeft(2, "0")
            NomeArquivoBackup &= strCNPJEmitente.PadLeft(14, "0")
            NomeArquivoBackup &= "06"
            NomeArquivoBackup &= "UNI"
            NomeArquivoBackup &= ano.PadLeft(2, "0")
            NomeArquivoBackup &= mes.PadLeft(2, "0")
            NomeArquivoBackup &= "N01"
            NomeArquivoBackup &= "M"
            NomeArquivoBackup &= "001"
            NomeArquivoBackup &= "."
            NomeArquivoBackup &= "bak"


            ' Both the output folder and its Backup subfolder are created when missing, so
            ' FileOpen and the later FileCopy have a target directory.
            If Not Directory.Exists(DiretorioIcms115 & "\") Then
                Directory.CreateDirectory(DiretorioIcms115 & "\")
            End If
            If Not Directory.Exists(DiretorioIcms115 & "\Backup") Then
                Directory.CreateDirectory(DiretorioIcms115 & "\Backup")
            End If

            ' Any earlier file with the same name is removed first, so the run starts from an
            ' empty file. The old backup is removed too, so it is replaced only when this run
            ' finishes normally.
            If File.Exists(DiretorioIcms115 & "\" & NomeArquivo) Then
                File.Delete(DiretorioIcms115 & "\" & NomeArquivo)
            End If
            If File.Exists(DiretorioIcms115 & "\Backup\" & NomeArquivoBackup) Then
                File.Delete(DiretorioIcms115 & "\Backup\" & NomeArquivoBackup)
            End If
            ' Opens file number 1 for output. Every later PrintLine and FileClose uses this
            ' number.
            FileOpen(1, DiretorioIcms115 & "\" & NomeArquivo, OpenMode.Output)

            ' The sequence counter starts at 1 and is written as the 9-digit field of each line.
            lngQuantidade = 1

            ' DISTINCT row query. Every money alias below repeats nf.itensserv, so each amount is
            ' later picked from that same text by a different item code. Modelo and Serie are
            ' constants, and valor_contabil is valortot cast to text with any comma turned into a
            ' dot.
            strColunas = "Select DISTINCT "
            strColunas &= "nf.cpf_cnpj, "
            strColunas &= "c.insc, "
            strColunas &= "c.nome, "

            strColunas &= "nf.unid_id, "
            strColunas &= "nf.codclas, "
            strColunas &= "nf.fase, "
            strColunas &= "nf.ta, nf.tensao, "
            strColunas &= "nf.zona, "
            strColunas &= "nf.livro, "
            strColunas &= "nf.conta, "
            strColunas &= "nf.dataem, "

            strColunas &= "'06' As Modelo, "
            strColunas &= "'UUU' As Serie, "

            strColunas &= "nf.numnf, "
            strColunas &= "nf.codhash, "


            strColunas &= "Replace(Cast(Ifnull(nf.valortot, 0) As Char(13)),',','.') As valor_contabil, "
            strColunas &= "nf.itensserv As base_calculo, "
            strColunas &= "nf.itensserv As icms_destacado, "
            strColunas &= "nf.itensserv As valor_isento, "
            strColunas &= "nf.itensserv As valor_outros, "


            strColunas &= "nf.itensserv As valor_aliquota, "
            strColunas &= "nf.itensserv As valor_cofins, "

            strColunas &= "nf.itensserv As valor_deducoes, "
            strColunas &= "nf.itensserv As valor_base_icms_diferida, "
            strColunas &= "nf.itensserv As valor_base_icms, "
            strColunas &= "nf.itensserv As valor_must, "

            strColunas &= "nf.itensserv, "

            strColunas &= "nf.flgst, "

            strColunas &= "nf.mesano, "
            strColunas &= "'' As referencia_item, "
            strColunas &= "'' As unidade_consumidora, "
            strColunas &= ""
            strColunas &= "'" & GetGUID() & "' As codigo_aut_registro "


            strColunas &= "From " & classPrincipal.strBD_FatWin & ".nf "
            strColunas &= "Inner Join " & classPrincipal.strBD_FatWin & ".consum c ON nf.cons_id = c.consreg "
            ' Filters on the YYYYMM reference built above, with backslashes and quotes escaped.
            ' Rows are ordered by note number.
            strColunas &= "Where nf.mesano_ref = '" & Replace(Replace(mesano_union, "\", "\\"), "'", "''") & "' "
            strColunas &= "Order by numnf ASC"

            If classMySQL.Consultar(strColunas, rsEntrada, True, True) Then
                If rsEntrada.RecordCount > 0 Then
                    Do While Not rsEntrada.EOF

                        ' The field variables are declared once, before the loop. When a column is
                        ' NULL, the variable keeps the value from the previous row.
                        If Not IsDBNull(rsEntrada("cpf_cnpj").Value) Then
                            pessoa = DesFormatar(rsEntrada("cpf_cnpj").Value)
                        End If
                        If Not IsDBNull(rsEntrada("insc").Value) Then
                            ' A blank registration gives Nothing from DesFormatar; it is written as zeros.
                            ies = If(DesFormatar(rsEntrada("insc").Value), "")
                        End If
                        If Not IsDBNull(rsEntrada("nome").Value) Then
                            nome = rsEntrada("nome").Value
                        End If



                        If Not IsDBNull(rsEntrada("codclas").Value) Then
                            classe = DesFormatar(rsEntrada("codclas").Value)

                        End If
                        If Not IsDBNull(rsEntrada("fase").Value) Then
                            ' fase "M" maps to "1", "B" to "2", and any other value to "3".
                            tipofat = IIf(DesFormatar(rsEntrada("fase").Value) = "M", "1", IIf(DesFormatar(rsEntrada("fase").Value) = "B", "2", "3"))
                        End If
                        If Not IsDBNull(rsEntrada("ta").Value) Then
                            ' codigoval and num set here are overwritten below by
                            ' PegaCodGrupoTensao and by the zona/livro/conta composition.
                            codigoval = DesFormatar(rsEntrada("ta").Value)
                        End If
                        If Not IsDBNull(rsEntrada("tensao").Value) Then
                            num = DesFormatar(rsEntrada("tensao").Value)
                        End If

                        If Not IsDBNull(rsEntrada("dataem").Value) Then
                            ' The issue date is written as yyyyMMdd, for example 20240315.
                            dtEvento = Format(rsEntrada("dataem").Value, "yyyyMMdd")
                        End If

                        If Not IsDBNull(rsEntrada("modelo").Value) Then
                            modelo = DesFormatar(rsEntrada("modelo").Value)
                        End If
                        If Not IsDBNull(rsEntrada("serie").Value) Then
                            serie = DesFormatar(rsEntrada("serie").Value)
                        End If
                        If Not IsDBNull(rsEntrada("valor_must").Value) Then
                            ' Item 0302020032 is the amount added into the exempt field. The value
                            ' from the last row also decides the counter adjustment after the
                            ' loop.
                            iesCodigos = BuscaValorItem(rsEntrada("valor_must").Value, "0302020032")
                        End If

                        If Not IsDBNull(rsEntrada("codhash").Value) Then
                            codhash = rsEntrada("codhash").Value
                        End If

                        If Not IsDBNull(rsEntrada("valor_contabil").Value) Then
                            vlcontabil = DesFormatar(rsEntrada("valor_contabil").Value)
                        End If

                        If Not IsDBNull(rsEntrada("base_calculo").Value) Then
                            valor_Baseicms = BuscaValorItem(rsEntrada("base_calculo").Value, "0302020032")
                        End If

                        If Not IsDBNull(rsEntrada("icms_destacado").Value) Then
                            ' The ICMS field combines items 0302030009 and 0302030010.
                            base = BuscaValorItem(rsEntrada("icms_destacado").Value, "0302030009") + BuscaValorItem(rsEntrada("icms_destacado").Value, "0302030010")
                        End If

                        If Not IsDBNull(rsEntrada("valor_aliquota").Value) Then
                            aliqicms = BuscaValorItem(rsEntrada("valor_aliquota").Value, "0302030002")
                        End If

                        If Not IsDBNull(rsEntrada("valor_cofins").Value) Then
                            valor_Cofins = BuscaValorItem(rsEntrada("valor_cofins").Value, "0302020034")
                        End If


                        If Not IsDBNull(rsEntrada("valor_base_icms").Value) Then
                            ' The ICMS base combines items 0302030001 and 0302030003. It is forced
                            ' to 0 below when the rate item is 0.
                            valorbcICMS = BuscaValorItem(rsEntrada("valor_base_icms").Value, "0302030001") + BuscaValorItem(rsEntrada("valor_base_icms").Value, "0302030003")
                        End If

                        If Not IsDBNull(rsEntrada("itensserv").Value) Then
                            ' Keeps the raw itensserv text so every code from conv115 and codigos
                            ' can be looked up in it later.
                            outrasnt = rsEntrada("itensserv").Value
                        End If

                        If Not IsDBNull(rsEntrada("valor_deducoes").Value) Then
                            ' The deduction item 9070 is made positive so it can be subtracted
                            ' from outros.
                            Valordeducoes = BuscaValorItem(rsEntrada("valor_deducoes").Value, "9070")
                            If Valordeducoes < 0 Then
                                Valordeducoes = Valordeducoes * -1
                            End If
                        End If

                        If Not IsDBNull(rsEntrada("valor_base_icms_diferida").Value) Then
                            valorBcDiferida = BuscaValorItem(rsEntrada("valor_base_icms_diferida").Value, "0302030020")
                        End If


                        If Not IsDBNull(rsEntrada("valor_outros").Value) Then
                            ' outros = 9030 + 9040 + 9080 + 9050 + 0301000003 + 0302990041 -
                            ' deductions + deferred base (0302030020, when not empty). Example:
                            ' 9030 = 10, 9040 = 5, others 0, deductions 3 and deferred 2 give 14.
                            outros = BuscaValorItem(rsEntrada("valor_outros").Value, "9030")
                            outros += BuscaValorItem(rsEntrada("valor_outros").Value, "9040")
                            outros += BuscaValorItem(rsEntrada("valor_outros").Value, "9080")
                            outros += BuscaValorItem(rsEntrada("valor_outros").Value, "9050")

                            outros += BuscaValorItem(rsEntrada("valor_outros").Value, "0301000003")
                            outros += BuscaValorItem(rsEntrada("valor_outros").Value, "0302990041")

                            outros -= Valordeducoes
                            If valorBcDiferida <> String.Empty Then outros += CDbl(valorBcDiferida)
                        End If

                        If Not IsDBNull(rsEntrada("flgst").Value) Then
                            ' flgst fills the single-character field written after outros.
                            disponivel = Trim(IIf(IsDBNull(rsEntrada("flgst").Value), "", rsEntrada("flgst").Value))
                        End If

                        If Not IsDBNull(rsEntrada("mesano").Value) Then
                            mesano = Trim(IIf(IsDBNull(rsEntrada("mesano").Value), "", rsEntrada("mesano").Value))
                            ' Swaps the two-character halves of mesano. For example, 0324 becomes
                            ' 2403.
                            mesano = Strings.Right(mesano, 2) & Strings.Left(mesano, 2)
                        End If
                        If Not IsDBNull(rsEntrada("ta").Value) Then
                            ' ta keeps characters 3 and 4 of the tariff code. For example,
                            ' "01B100" gives "B1". Its first letter decides the "A" branches
                            ' below.
                            ta = Mid(Trim(IIf(IsDBNull(rsEntrada("ta").Value), "01B100", rsEntrada("ta").Value)), 3, 2)
                        End If
                        If Not IsDBNull(rsEntrada("unid_id").Value) Then
                            codunid = IIf(IsDBNull(rsEntrada("unid_id").Value), 0, rsEntrada("unid_id").Value)
                        End If
                        If Not IsDBNull(rsEntrada("zona").Value) Then
                            ' zona, livro and conta are cut or zero-padded to 3, 2 and 6 digits.
                            ' For example, zona "7" becomes "007".
                            zona = Strings.Right("000" & Trim(IIf(IsDBNull(rsEntrada("zona").Value), "0", rsEntrada("zona").Value)), 3)
                        End If
                        If Not IsDBNull(rsEntrada("livro").Value) Then
                            livro = Strings.Right("00" & Trim(IIf(IsDBNull(rsEntrada("livro").Value), "0", rsEntrada("livro").Value)), 2)
                        End If
                        If Not IsDBNull(rsEntrada("conta").Value) Then
                            conta = Strings.Right("000000" & Trim(IIf(IsDBNull(rsEntrada("conta").Value), "0", rsEntrada("conta").Value)), 6)
                        End If

                        If Not IsDBNull(rsEntrada("tensao").Value) Then
                            tensao = Trim(IIf(IsDBNull(rsEntrada("tensao").Value), "380", rsEntrada("tensao").Value))

                        End If
                        If Not IsDBNull(rsEntrada("codclas").Value) Then
                            cclass = Trim(IIf(IsDBNull(rsEntrada("codclas").Value), "0000", rsEntrada("codclas").Value))

                        End If

                        ' The group code from PegaCodGrupoTensao is what the layout writes. "08"
                        ' narrows the conv115 list, and "05" changes how item 0302020009 is read.
                        codigoval = PegaCodGrupoTensao(ta, cclass, tensao)
                        ' Eleven digits, such as "007" & "01" & "000123" = "00701000123". This
                        ' gets one leading space in its 12-wide field.
                        num = (zona & livro & conta)


                        If Not IsDBNull(rsEntrada("numnf").Value) Then
                            numnf = IIf(IsDBNull(rsEntrada("numnf").Value), 0, rsEntrada("numnf").Value)
                        End If

                        ' With a zero rate, the exempt value is the COFINS item 0302020034. If
                        ' that is also zero and ta starts with "A", it becomes vlcontabil -
                        ' outros, for example 100.00 - 14 = 86. With a nonzero rate, the exempt
                        ' value is 0.
                        If aliqicms = 0 Then
                            valor_isentasnt = valor_Cofins
                            If valor_isentasnt = 0 Then
                                If Strings.Left(ta, 1) = "A" Then
                                    valor_isentasnt = vlcontabil - outros
                                End If
                            End If
                            valorbcICMS = 0
                        Else
                            valor_isentasnt = 0
                        End If

                        ' The two values are added, and the sum fills one 12-wide field.
                        isobases = CDbl(IIf(valor_isentasnt = String.Empty, 0, valor_isentasnt)) + CDbl(IIf(iesCodigos = String.Empty, 0, iesCodigos))

                        strColunas = String.Empty


                        strColunas &= "SELECT zona, livro, conta, cons_id, unid_id,uf "
                        strColunas &= "FROM " & classPrincipal.strBD_FatWin & ".uc_faturamento "
                        ' The unit id is compared as a number, and the padded zona, livro and
                        ' conta are compared as escaped text.
                        strColunas &= "WHERE unid_id = " & Val(codunid) & " "
                        strColunas &= "AND zona  = '" & Replace(Replace(zona, "\", "\\"), "'", "''") & "' "
                        strColunas &= "AND livro = '" & Replace(Replace(livro, "\", "\\"), "'", "''") & "' "
                        strColunas &= "AND conta = '" & Replace(Replace(conta, "\", "\\"), "'", "''") & "' "

                        ' uf is set only when uc_faturamento returns a row. With no match it is
                        ' left blank.
                        uf = String.Empty
                        ' A failed query or a closed recordset jumps to label 1 with flg = 0. The
                        ' remaining rows are then abandoned and the error branch runs.
                        If classMySQL.Consultar(strColunas, rsSaida, True, True) Then
                            With rsSaida
                                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                    If .RecordCount > 0 Then
                                        uf = Trim(IIf(IsDBNull(rsSaida("uf").Value), "", rsSaida("uf").Value))
                                    End If
                                    .Close()
                                Else
                                    flg = 0
                                    GoTo 1
                                End If
                            End With
                            flg = 1
                        Else
                            flg = 0
                            GoTo 1
                        End If
                        strSQL = String.Empty
                        'Linha 0000 - Informações Gerais
                        '************Entrada - Dados Mestre

                        strSQL &= pessoa.PadLeft(14, "0")
                        ' PadLeft only pads. A value longer than its width is written whole and
                        ' shifts every later field in the line.
                        strSQL &= ies.PadLeft(14, "0")
                        ' The name is cut to 35 characters and right-aligned with leading spaces.
                        strSQL &= Strings.Left(nome, 35).PadLeft(35, " ")
                        strSQL &= uf.PadLeft(2, " ")
                        ' Only the first character of the class code is written.
                        strSQL &= Strings.Left(classe, 1).PadLeft(1, "0")
                        strSQL &= tipofat.PadLeft(1, "0")
                        strSQL &= codigoval.PadLeft(2, "0")
                        strSQL &= num.PadLeft(12, " ")
                        strSQL &= dtEvento.PadLeft(8, "0")
                        strSQL &= modelo.PadLeft(2, "0")
                        strSQL &= serie.PadLeft(3, " ")
                        strSQL &= numnf.PadLeft(9, "0")
                        strSQL &= codhash.PadLeft(32, " ")
                        ' The total is written as it came from DesFormatar, zero-padded to 12.
                        strSQL &= vlcontabil.PadLeft(12, "0")
                        ' ICMS base, ICMS and exempt in cents, like outros below: 1234.56 is written as 000000123456.
                        strSQL &= Replace(Replace(Format(CDbl(valorbcICMS), "0.00"), ",", ""), ".", "").PadLeft(12, "0")
                        strSQL &= Replace(Replace(Format(CDbl(base), "0.00"), ",", ""), ".", "").PadLeft(12, "0")
                        strSQL &= Replace(Replace(Format(CDbl(isobases), "0.00"), ",", ""), ".", "").PadLeft(12, "0")

                        ' The sign is dropped and only the first comma or dot is removed, so the
                        ' digits follow the two-decimal text form in the current culture. For example,
                        ' 1234.56 becomes "123456" and is written as 000000123456.
                        If outros < 0 Then
                            outros = outros * -1
                            outros = Format(CDbl(outros), "0.00")
                            outros = Replace(outros, ",", "", 1)
                            outros = Replace(outros, ".", "", 1)
                            strSQL &= outros.PadLeft(12, "0")
                        Else
                            outros = Format(CDbl(outros), "0.00")
                            outros = Replace(outros, ",", "", 1)
                            outros = Replace(outros, ".", "", 1)
                            strSQL &= outros.PadLeft(12, "0")
                        End If
                        ' Flag (1), then reference month (4), then sequence (9) follow the money
                        ' fields.
                        strSQL &= disponivel.PadLeft(1, " ")

                        strSQL &= mesano.PadLeft(4, "0")

                        ' Because the counter grows during the code counting of the previous row,
                        ' this is not the row number. If row one is 1 and it had three positive
                        ' item values, row two is written as 4.
                        strSQL &= lngQuantidade.ToString.PadLeft(9, "0") ' contador sequencial do num de notas no arquivo
                        ' strCliente and vlrExcluiBaseY are not assigned in this method, so these
                        ' fields are written as 12 and 5 spaces.
                        strSQL &= strCliente.PadLeft(12, " ")
                        strSQL &= vlrExcluiBaseY.PadLeft(5, " ")
                        ' The hash covers every field appended so far. It is trimmed and
                        ' right-padded to 32 characters.
                        strSQL &= GeraHash(strSQL).ToString.Trim.PadRight(32, " ")

                        ' TAB(0) starts at the first column. PrintLine ends the record with a line
                        ' break in file 1.
                        PrintLine(1, TAB(0), strSQL)

                        strColunas_ComumAverbadas = String.Empty

                        ' Code list: conv115 rows (only those with bxrenda = 'S' when the group
                        ' code is "08"), plus codigos entries whose num starts with 9, excluding
                        ' the prefixes 9041 and 9090.
                        strColunas_ComumAverbadas &= "SELECT codigovlr, codigoqtde, descri, bxrenda "
                        strColunas_ComumAverbadas &= "From " & classPrincipal.strBD_FatWin & ".conv115 "
                        If codigoval = "08" Then
                            strColunas_ComumAverbadas &= " WHERE bxrenda = 'S' "
                        End If
                        strColunas_ComumAverbadas &= " UNION "
                        strColunas_ComumAverbadas &= "SELECT num AS codigovlr, '' AS codigoqtde, descri AS descri, 'S' AS bxrenda "
                        strColunas_ComumAverbadas &= "From " & classPrincipal.strBD_FatWin & ".codigos "
                        strColunas_ComumAverbadas &= "codigos Where Left(num, 1) = 9 And Left(num, 4) Not In('9041', '9090') "
                        If classMySQL.Consultar(strColunas_ComumAverbadas, rsCodigos, True, True) Then
                            With rsCodigos
                                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                                    If .RecordCount > 0 Then
                                        Do While Not .EOF

                                            ' Empty codes are skipped. Only codes with text are
                                            ' looked up in the row's item list.
                                            vlr1 = Trim(IIf(IsDBNull(rsCodigos("codigovlr").Value), "", rsCodigos("codigovlr").Value))
                                            If Len(vlr1) > 0 Then
                                                ' buscaValoresItem returns every value found for the
                                                ' code. Each value is converted to Double, and text
                                                ' that cannot be converted counts as 0.
                                                vlr2 = buscaValoresItem(outrasnt, vlr1)
                                                For w = 0 To UBound(vlr2, 1)
                                                    Try
                                                        qt1 = CDbl(vlr2(w))
                                                    Catch ex As Exception
                                                        qt1 = 0
                                                    End Try

                                                    ' For 0302020009, the single value of 0302020008 is
                                                    ' used when the group is "05". Otherwise the value
                                                    ' of 030202009 is used.
                                                    If vlr1 = "0302020009" Then
                                                        If codigoval = "05" Then
                                                            qt1 = BuscaValorItem(outrasnt, "0302020008")
                                                        Else
                                                            qt1 = BuscaValorItem(outrasnt, "030202009")
                                                        End If
                                                    End If

                                                    If vlr1 = "0302020008" Then
                                                        qt1 = qt1

                                                    End If

                                                    ' Outside "A" tariffs, 0502020001 always counts as
                                                    ' 1. 0502020002 counts as 1 when item 030201009
                                                    ' exceeds 150 with a class starting with 6, or
                                                    ' exceeds 500 with a class starting with 7; for
                                                    ' example, 200 with class 6xxx gives 1. Otherwise it
                                                    ' keeps its parsed value.
                                                    If Strings.Left(ta, 1) <> "A" Then

                                                        If vlr1 = "0502020001" Then
                                                            qt2 = BuscaValorItem(outrasnt, "030201009")
                                                            If (qt2 > 150 And Strings.Left(cclass, 1) = "6") Or _
                                                                        (qt2 > 500 And Strings.Left(cclass, 1) = "7") Then
                                                                qt1 = 1

                                                            Else
                                                                qt1 = 1

                                                            End If
                                                        End If
                                                        If vlr1 = "0502020002" Then
                                                            qt2 = BuscaValorItem(outrasnt, "030201009")
                                                            If (qt2 > 150 And Strings.Left(cclass, 1) = "6") Or _
                                                                         (qt2 > 500 And Strings.Left(cclass, 1) = "7") Then
                                                                qt1 = 1
                                                            End If
                                                        End If
                                                    End If
                                                    ' Each positive value adds one to the sequence used
                                                    ' by the next line.
                                                    If qt1 > 0 Then
                                                        lngQuantidade = lngQuantidade + 1
                                                    End If
                                                Next
                                            End If
                                            .MoveNext()
                                        Loop
                                    Else
                                        ' An empty code list also jumps to label 1 with flg = 0,
                                        ' ending the run with the error message.
                                        flg = 0
                                        GoTo 1
                                    End If

                                Else
                                    flg = 0
                                    GoTo 1
                                End If
                            End With
                            flg = 1
                        Else
                            flg = 0
                            GoTo 1
                        End If
                        ' Closes the code recordset so it can be reopened for the next row. Close
                        ' errors are ignored.
                        Try
                            If Not (rsCodigos Is Nothing) Then
                                rsCodigos.Close()
                            End If
                        Catch ex As System.Exception
                        End Try
                        ' Set after every written row, so a run that reaches the end of the loop
                        ' reports success.
                        flg = 1
                        rsEntrada.MoveNext()
                    Loop
                    ' Uses iesCodigos as left by the last row read.
                    If iesCodigos > 0 Then
                        lngQuantidade = lngQuantidade - 1
                    End If
                Else
                    ' No nf rows for the period leaves flg = 0, which leads to the error message
                    ' and to ExcluirArquivoICMS115.
                    flg = 0
                    GoTo 1
                End If
            Else
                flg = 0
                GoTo 1
            End If
            ' The backup copy is made only when every row has completed. Runs that jump to label 1
            ' skip it.
            FileClose(1)
            FileCopy(DiretorioIcms115 & "\" & NomeArquivo, DiretorioIcms115 & "\Backup\" & NomeArquivoBackup)
1:
            ' Label 1 is reached after the copy and from every GoTo 1, so file 1 is closed on both
            ' paths before rsEntrada is released.
            FileClose(1)
            Try
                If Not (rsEntrada Is Nothing) Then
                    rsEntrada.Close()
                End If
            Catch ex As System.Exception
            End Try
            ' flg = 1 shows the success message. flg = 0 shows the error and passes NomeArquivo to
            ' ExcluirArquivoICMS115.
            If flg = 1 Then
                MsgBox("Arquivo(s) gerado(s) no diretório 'C:\ICMS115'.", MsgBoxStyle.Information, "Ok")
            Else
                MsgBox("Informações do arquivo mestre não localizados, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                ExcluirArquivoICMS115(NomeArquivo)
            End If
        Catch exErr As System.Exception
            ' Any exception closes file 1 before passing NomeArquivo to ExcluirArquivoICMS115.
            FileClose(1)
            ExcluirArquivoICMS115(NomeArquivo)
            MessageBox.Show(exErr.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
