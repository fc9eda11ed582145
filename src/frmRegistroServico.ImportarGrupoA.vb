Imports Modulos
Imports ADODB
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports GemBox.Spreadsheet

Partial Public Class FrmRegistroServico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every row of temp_fatura_nf3e_a_copy whose anomes_fat matches the month/year typed in
    ''' txtMesAno into temp_fatura_nf3e_a, one INSERT per row built column by column. It stops at
    ''' the first insert that fails. Nothing here checks the target for rows already copied, so
    ''' running it twice for the same month sends every row again.
    ''' </summary>
    Private Sub importarGrupoA()
        ' strsql has two jobs. It first carries the SELECT, and then each loop pass overwrites it
        ' with a fresh INSERT, so no text from one row's statement can leak into the next.
        Dim strsql As String
        ' Filled by Consultar. It is closed below only on the path where that call returned True.
        Dim rsImpA As New ADODB.Recordset
        ' Holds only the number of successful inserts and is shown in the final message.
        Dim numRegistOrigem As Integer = 0

        'ver a competencia se foi selecionado
        If txtMesAno.Text.Length <= 0 Then
            ' Nothing is queried without a month/year; the routine ends before touching the
            ' database.
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Fiscal.Net")
            ' Only an empty box stops here. Any non-empty text, even spaces, goes on to the date
            ' test below, and that test is where badly formed entries are caught.
            Exit Sub
        End If
        'ver se é data para evitar erros de SQL
        Dim aux_data, aux_mes, aux_ano As String
        ' The entry is read as month in characters 1-2 and year in characters 3-6, i.e. MMYYYY.
        ' IsDate judges "01/MM/YYYY" by the current culture's date format. With a day-first
        ' format, "132024" fails because month 13 does not exist, and the user gets the warning
        ' instead of a broken query.
        aux_data = "01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)
        ' The day is fixed at 01, and every month has a first day, so only the month and year can
        ' make this test fail. For the entry 032024 the string tested is 01/03/2024.
        If Not IsDate(aux_data) Then
            ' The empty strings joined before and after the message leave its text unchanged. The
            ' exclamation icon sets this warning apart from the critical icon used when the field
            ' is empty.
            MsgBox("" & "Mês/Ano não está com o dados corretos." & "", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Fiscal.NET")
            ' Focus goes back to the field so the user can correct the entry straight away.
            txtMesAno.Focus()
            ' This exit comes before Consultar runs, so rsImpA was created but never opened and
            ' there is nothing to close.
            Exit Sub
        End If
        ' Year and month are taken as text so the month keeps its leading zero. "032024" gives
        ' "2024" and "03", which join as 202403 in the query below.
        aux_ano = Mid(txtMesAno.Text, 3, 4)
        ' These are the same two substrings that built aux_data, so the query filters on exactly
        ' the month and year that IsDate accepted.
        aux_mes = Mid(txtMesAno.Text, 1, 2)


        ' anomes_fat is compared as a bare number built year first, then month, e.g. 202403.
        ' Source and target tables live in the same database named by strBD_Faturamento. Rows come
        ' in numnf order, so the inserts, and the point where a failure stops them, follow invoice
        ' number order.
        strsql = "SELECT * FROM `" & Modulos.classPrincipal.strBD_Faturamento & "`.`temp_fatura_nf3e_a_copy` WHERE `anomes_fat` = " & aux_ano & aux_mes & " order by numnf "

        ' If the query helper reports failure, the loop and the Close below are skipped. The
        ' message at the end still runs and reports 0.
        If Modulos.classMySQL.Consultar(strsql, rsImpA, True, True) Then
            ' With no rows for the month nothing is inserted, the recordset is still closed and
            ' the count reported is 0.
            If rsImpA.RecordCount > 0 Then
                ' Each pass reads the current row, builds one INSERT from it, sends it and then
                ' moves on. Every field name read inside the loop must be a column returned by the
                ' SELECT on the copy table and must also exist in the target table, otherwise the
                ' read or the insert fails.
                Do While Not rsImpA.EOF

                    ' INSERT ... SET is MySQL's column=value form. A column is added only when the
                    ' source value is not NULL, so a NULL in the copy table leaves that column to
                    ' the target table's default instead of writing NULL explicitly. The vbNewLine
                    ' breaks only make the statement easier to read; MySQL treats them as
                    ' whitespace.
                    strsql = "INSERT INTO `" & Modulos.classPrincipal.strBD_Faturamento & "`.`temp_fatura_nf3e_a` SET " & vbNewLine
                    ' This is the only assignment without a leading comma. Every later assignment
                    ' starts with ",", so numnf has to stay first in the list. The SET clause is
                    ' only well-formed when the source row has a numnf value.
                    If Not IsDBNull(rsImpA.Fields("numnf").Value) Then
                        ' numnf is joined unquoted and without the comma-to-point swap, so its
                        ' text must already be a plain number. A value of 1500 adds numnf=1500 to
                        ' the SET list, followed by a space and a line break.
                        strsql = strsql & "`numnf`=" & rsImpA.Fields("numnf").Value & " " & vbNewLine
                    End If
                    ' Apart from numnf coming first, the order of the assignments has no effect on
                    ' the stored row. A new column can be added anywhere below, as long as its
                    ' fragment starts with a comma.
                    If Not IsDBNull(rsImpA.Fields("cfop").Value) Then
                        ' cfop is also unquoted and skips the comma swap, so its source text must
                        ' hold no comma. A value of 5102 adds cfop=5102 to the list.
                        strsql = strsql & ",`cfop`=" & rsImpA.Fields("cfop").Value & " " & vbNewLine
                    End If
                    ' zona opens a run of text columns. Each text fragment ends with its closing
                    ' quote and a line break but no space, which is enough because the next
                    ' fragment starts with a comma.
                    If Not IsDBNull(rsImpA.Fields("zona").Value) Then
                        ' Text columns are wrapped in single quotes here, after textoSql has
                        ' doubled any quotes and backslashes inside the value.
                        strsql = strsql & ",`zona`='" & textoSql(rsImpA.Fields("zona").Value) & "'" & vbNewLine
                    End If
                    ' livro follows the text pattern: it is skipped when NULL, and otherwise it is
                    ' escaped by textoSql and wrapped in single quotes.
                    If Not IsDBNull(rsImpA.Fields("livro").Value) Then
                        ' A source value A'1 is sent as livro='A''1', and MySQL stores it back as
                        ' A'1.
                        strsql = strsql & ",`livro`='" & textoSql(rsImpA.Fields("livro").Value) & "'" & vbNewLine
                    End If
                    ' conta goes in quoted, so the digits travel as text and any leading zeros in
                    ' the source value reach the column as they are.
                    If Not IsDBNull(rsImpA.Fields("conta").Value) Then
                        strsql = strsql & ",`conta`='" & textoSql(rsImpA.Fields("conta").Value) & "'" & vbNewLine
                    End If
                    ' rota is copied as quoted text in the same way as the columns above.
                    If Not IsDBNull(rsImpA.Fields("rota").Value) Then
                        strsql = strsql & ",`rota`='" & textoSql(rsImpA.Fields("rota").Value) & "'" & vbNewLine
                    End If
                    ' agenc is copied as quoted, escaped text.
                    If Not IsDBNull(rsImpA.Fields("agenc").Value) Then
                        strsql = strsql & ",`agenc`='" & textoSql(rsImpA.Fields("agenc").Value) & "'" & vbNewLine
                    End If
                    ' cc is the last of this first group of text columns before the first numeric
                    ' value with decimals.
                    If Not IsDBNull(rsImpA.Fields("cc").Value) Then
                        strsql = strsql & ",`cc`='" & textoSql(rsImpA.Fields("cc").Value) & "'" & vbNewLine
                    End If
                    ' valortot is the first column here that gets the comma-to-point swap. numnf
                    ' and cfop above are joined exactly as their text comes out.
                    If Not IsDBNull(rsImpA.Fields("valortot").Value) Then
                        ' Numeric columns go in unquoted. Turning the value into text follows the
                        ' current culture, which may write a decimal comma. Swapping it for a
                        ' point gives the form MySQL reads as a number, so 1234,56 becomes
                        ' 1234.56. A value already written with a point passes through unchanged.
                        strsql = strsql & ",`valortot`=" & Replace(rsImpA.Fields("valortot").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' codclas is sent as quoted text, so a code with letters or leading zeros
                    ' keeps its exact characters.
                    If Not IsDBNull(rsImpA.Fields("codclas").Value) Then
                        strsql = strsql & ",`codclas`='" & textoSql(rsImpA.Fields("codclas").Value) & "'" & vbNewLine
                    End If
                    ' desclasse is free text. A value such as A\B is sent as 'A\\B', so MySQL
                    ' stores a single backslash rather than reading \B as an escape.
                    If Not IsDBNull(rsImpA.Fields("desclasse").Value) Then
                        strsql = strsql & ",`desclasse`='" & textoSql(rsImpA.Fields("desclasse").Value) & "'" & vbNewLine
                    End If
                    ' Format applies the date pattern to the field's value. Only non-NULL values
                    ' reach it because of the IsDBNull test.
                    If Not IsDBNull(rsImpA.Fields("datavenc").Value) Then
                        ' Dates are sent as 'yyyy-MM-dd' text so MySQL reads them the same way
                        ' whatever the machine's regional settings. Any time of day is dropped:
                        ' 15/03/2024 14:30 is sent as '2024-03-15'. Capital MM is the month;
                        ' lowercase mm would be minutes.
                        strsql = strsql & ",`datavenc`='" & Format(rsImpA.Fields("datavenc").Value, "yyyy-MM-dd") & "'" & vbNewLine
                    End If
                    ' banco_fatur is copied as quoted, escaped text.
                    If Not IsDBNull(rsImpA.Fields("banco_fatur").Value) Then
                        strsql = strsql & ",`banco_fatur`='" & textoSql(rsImpA.Fields("banco_fatur").Value) & "'" & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("mesano").Value) Then
                        ' mesano goes in quoted as text, whereas mesanoref and anomes_fat further
                        ' down go in unquoted as numbers.
                        strsql = strsql & ",`mesano`='" & textoSql(rsImpA.Fields("mesano").Value) & "'" & vbNewLine
                    End If
                    ' nomecons is free text and the column most likely to hold apostrophes.
                    ' textoSql doubles them, so the surrounding quotes still close where intended.
                    If Not IsDBNull(rsImpA.Fields("nomecons").Value) Then
                        strsql = strsql & ",`nomecons`='" & textoSql(rsImpA.Fields("nomecons").Value) & "'" & vbNewLine
                    End If
                    ' refcons is copied as quoted text in the same way as nomecons.
                    If Not IsDBNull(rsImpA.Fields("refcons").Value) Then
                        strsql = strsql & ",`refcons`='" & textoSql(rsImpA.Fields("refcons").Value) & "'" & vbNewLine
                    End If

                    If Not IsDBNull(rsImpA.Fields("cgc").Value) Then
                        ' From cgc through the delivery address columns, every value is copied as
                        ' escaped, quoted text.
                        strsql = strsql & ",`cgc`='" & textoSql(rsImpA.Fields("cgc").Value) & "'" & vbNewLine
                    End If
                    ' insc is sent as text, which keeps any punctuation or leading zeros in the
                    ' registration value unchanged.
                    If Not IsDBNull(rsImpA.Fields("insc").Value) Then
                        strsql = strsql & ",`insc`='" & textoSql(rsImpA.Fields("insc").Value) & "'" & vbNewLine
                    End If
                    ' rg is sent as quoted text like insc.
                    If Not IsDBNull(rsImpA.Fields("rg").Value) Then
                        strsql = strsql & ",`rg`='" & textoSql(rsImpA.Fields("rg").Value) & "'" & vbNewLine
                    End If
                    ' cidade starts the main address block, which runs down to uf.
                    If Not IsDBNull(rsImpA.Fields("cidade").Value) Then
                        strsql = strsql & ",`cidade`='" & textoSql(rsImpA.Fields("cidade").Value) & "'" & vbNewLine
                    End If
                    ' distrito is copied as quoted, escaped text.
                    If Not IsDBNull(rsImpA.Fields("distrito").Value) Then
                        strsql = strsql & ",`distrito`='" & textoSql(rsImpA.Fields("distrito").Value) & "'" & vbNewLine
                    End If
                    ' bairro is copied as quoted, escaped text.
                    If Not IsDBNull(rsImpA.Fields("bairro").Value) Then
                        strsql = strsql & ",`bairro`='" & textoSql(rsImpA.Fields("bairro").Value) & "'" & vbNewLine
                    End If
                    ' The backticks around each column name quote it as an identifier, so a name
                    ' such as end, which is also an SQL keyword, is read as a column.
                    If Not IsDBNull(rsImpA.Fields("end").Value) Then
                        strsql = strsql & ",`end`='" & textoSql(rsImpA.Fields("end").Value) & "'" & vbNewLine
                    End If
                    ' numero is quoted, so a house number with letters, such as 12A, is sent as
                    ' text and does not break the statement.
                    If Not IsDBNull(rsImpA.Fields("numero").Value) Then
                        strsql = strsql & ",`numero`='" & textoSql(rsImpA.Fields("numero").Value) & "'" & vbNewLine
                    End If
                    ' complement is free text and is escaped like the other address parts.
                    If Not IsDBNull(rsImpA.Fields("complement").Value) Then
                        strsql = strsql & ",`complement`='" & textoSql(rsImpA.Fields("complement").Value) & "'" & vbNewLine
                    End If
                    ' quadra is copied as quoted text.
                    If Not IsDBNull(rsImpA.Fields("quadra").Value) Then
                        strsql = strsql & ",`quadra`='" & textoSql(rsImpA.Fields("quadra").Value) & "'" & vbNewLine
                    End If
                    ' lote is copied as quoted text.
                    If Not IsDBNull(rsImpA.Fields("lote").Value) Then
                        strsql = strsql & ",`lote`='" & textoSql(rsImpA.Fields("lote").Value) & "'" & vbNewLine
                    End If
                    ' cep is quoted, so a postal code with a leading zero or a hyphen reaches the
                    ' column unchanged.
                    If Not IsDBNull(rsImpA.Fields("cep").Value) Then
                        strsql = strsql & ",`cep`='" & textoSql(rsImpA.Fields("cep").Value) & "'" & vbNewLine
                    End If
                    ' uf ends the main address block.
                    If Not IsDBNull(rsImpA.Fields("uf").Value) Then
                        strsql = strsql & ",`uf`='" & textoSql(rsImpA.Fields("uf").Value) & "'" & vbNewLine
                    End If
                    ' The _entrega columns repeat the address set above for a second address. Each
                    ' one is copied the same way: one quoted, escaped fragment per non-NULL value.
                    If Not IsDBNull(rsImpA.Fields("cid_entrega").Value) Then
                        strsql = strsql & ",`cid_entrega`='" & textoSql(rsImpA.Fields("cid_entrega").Value) & "'" & vbNewLine
                    End If
                    ' dis_entrega mirrors distrito.
                    If Not IsDBNull(rsImpA.Fields("dis_entrega").Value) Then
                        strsql = strsql & ",`dis_entrega`='" & textoSql(rsImpA.Fields("dis_entrega").Value) & "'" & vbNewLine
                    End If
                    ' bai_entrega mirrors bairro.
                    If Not IsDBNull(rsImpA.Fields("bai_entrega").Value) Then
                        strsql = strsql & ",`bai_entrega`='" & textoSql(rsImpA.Fields("bai_entrega").Value) & "'" & vbNewLine
                    End If
                    ' end_entrega mirrors end. It needs no special quoting because the backticks
                    ' already mark it as a column.
                    If Not IsDBNull(rsImpA.Fields("end_entrega").Value) Then
                        strsql = strsql & ",`end_entrega`='" & textoSql(rsImpA.Fields("end_entrega").Value) & "'" & vbNewLine
                    End If
                    ' num_entrega is text like numero, so mixed letters and digits are kept.
                    If Not IsDBNull(rsImpA.Fields("num_entrega").Value) Then
                        strsql = strsql & ",`num_entrega`='" & textoSql(rsImpA.Fields("num_entrega").Value) & "'" & vbNewLine
                    End If
                    ' compl_entrega mirrors complement.
                    If Not IsDBNull(rsImpA.Fields("compl_entrega").Value) Then
                        strsql = strsql & ",`compl_entrega`='" & textoSql(rsImpA.Fields("compl_entrega").Value) & "'" & vbNewLine
                    End If
                    ' qua_entrega mirrors quadra.
                    If Not IsDBNull(rsImpA.Fields("qua_entrega").Value) Then
                        strsql = strsql & ",`qua_entrega`='" & textoSql(rsImpA.Fields("qua_entrega").Value) & "'" & vbNewLine
                    End If
                    ' lot_entrega mirrors lote.
                    If Not IsDBNull(rsImpA.Fields("lot_entrega").Value) Then
                        strsql = strsql & ",`lot_entrega`='" & textoSql(rsImpA.Fields("lot_entrega").Value) & "'" & vbNewLine
                    End If
                    ' cep_entrega is quoted like cep, so its leading zeros and punctuation
                    ' survive.
                    If Not IsDBNull(rsImpA.Fields("cep_entrega").Value) Then
                        strsql = strsql & ",`cep_entrega`='" & textoSql(rsImpA.Fields("cep_entrega").Value) & "'" & vbNewLine
                    End If
                    ' uf_entrega closes the delivery address block.
                    If Not IsDBNull(rsImpA.Fields("uf_entrega").Value) Then
                        strsql = strsql & ",`uf_entrega`='" & textoSql(rsImpA.Fields("uf_entrega").Value) & "'" & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("dataapr").Value) Then
                        ' Same yyyy-MM-dd form as datavenc, and any time of day is dropped in the
                        ' same way.
                        strsql = strsql & ",`dataapr`='" & Format(rsImpA.Fields("dataapr").Value, "yyyy-MM-dd") & "'" & vbNewLine
                    End If
                    ' dataemissao uses the same yyyy-MM-dd pattern, so it arrives as a date with
                    ' no time part.
                    If Not IsDBNull(rsImpA.Fields("dataemissao").Value) Then
                        strsql = strsql & ",`dataemissao`='" & Format(rsImpA.Fields("dataemissao").Value, "yyyy-MM-dd") & "'" & vbNewLine
                    End If
                    ' dataproxleit is formatted the same way. A NULL value leaves the target
                    ' column at its default.
                    If Not IsDBNull(rsImpA.Fields("dataproxleit").Value) Then
                        strsql = strsql & ",`dataproxleit`='" & Format(rsImpA.Fields("dataproxleit").Value, "yyyy-MM-dd") & "'" & vbNewLine
                    End If
                    ' dataleit is formatted the same way.
                    If Not IsDBNull(rsImpA.Fields("dataleit").Value) Then
                        strsql = strsql & ",`dataleit`='" & Format(rsImpA.Fields("dataleit").Value, "yyyy-MM-dd") & "'" & vbNewLine
                    End If
                    ' dataleitant is the last of the date columns, and the last value built with
                    ' Format.
                    If Not IsDBNull(rsImpA.Fields("dataleitant").Value) Then
                        strsql = strsql & ",`dataleitant`='" & Format(rsImpA.Fields("dataleitant").Value, "yyyy-MM-dd") & "'" & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("ta_consp").Value) Then
                        ' The ta_ columns are written as quoted text, unlike the numeric columns
                        ' that follow. Their values go through textoSql and do not get the
                        ' comma-to-point swap, so a decimal comma in them reaches the table as
                        ' typed.
                        strsql = strsql & ",`ta_consp`='" & textoSql(rsImpA.Fields("ta_consp").Value) & "'" & vbNewLine
                    End If
                    ' ta_consfp is copied as quoted text like ta_consp.
                    If Not IsDBNull(rsImpA.Fields("ta_consfp").Value) Then
                        strsql = strsql & ",`ta_consfp`='" & textoSql(rsImpA.Fields("ta_consfp").Value) & "'" & vbNewLine
                    End If
                    ' ta_demp is copied as quoted text, without the comma swap.
                    If Not IsDBNull(rsImpA.Fields("ta_demp").Value) Then
                        strsql = strsql & ",`ta_demp`='" & textoSql(rsImpA.Fields("ta_demp").Value) & "'" & vbNewLine
                    End If
                    ' ta_demfp is copied as quoted text, without the comma swap.
                    If Not IsDBNull(rsImpA.Fields("ta_demfp").Value) Then
                        strsql = strsql & ",`ta_demfp`='" & textoSql(rsImpA.Fields("ta_demfp").Value) & "'" & vbNewLine
                    End If
                    ' ta_ultrap is copied as quoted text.
                    If Not IsDBNull(rsImpA.Fields("ta_ultrap").Value) Then
                        strsql = strsql & ",`ta_ultrap`='" & textoSql(rsImpA.Fields("ta_ultrap").Value) & "'" & vbNewLine
                    End If
                    ' ta_ultrafp is copied as quoted text.
                    If Not IsDBNull(rsImpA.Fields("ta_ultrafp").Value) Then
                        strsql = strsql & ",`ta_ultrafp`='" & textoSql(rsImpA.Fields("ta_ultrafp").Value) & "'" & vbNewLine
                    End If
                    ' ta is quoted text like the ta_ columns just above.
                    If Not IsDBNull(rsImpA.Fields("ta").Value) Then
                        strsql = strsql & ",`ta`='" & textoSql(rsImpA.Fields("ta").Value) & "'" & vbNewLine
                    End If
                    ' fase, tensao and grupo are copied as quoted text, not as numbers, even where
                    ' their values look numeric.
                    If Not IsDBNull(rsImpA.Fields("fase").Value) Then
                        strsql = strsql & ",`fase`='" & textoSql(rsImpA.Fields("fase").Value) & "'" & vbNewLine
                    End If
                    ' tensao is quoted, so its value is sent exactly as the source text shows it.
                    If Not IsDBNull(rsImpA.Fields("tensao").Value) Then
                        strsql = strsql & ",`tensao`='" & textoSql(rsImpA.Fields("tensao").Value) & "'" & vbNewLine
                    End If
                    ' grupo is copied as quoted text.
                    If Not IsDBNull(rsImpA.Fields("grupo").Value) Then
                        strsql = strsql & ",`grupo`='" & textoSql(rsImpA.Fields("grupo").Value) & "'" & vbNewLine
                    End If
                    ' codhash is copied exactly as it is stored. Nothing in this routine computes
                    ' or checks it.
                    If Not IsDBNull(rsImpA.Fields("codhash").Value) Then
                        strsql = strsql & ",`codhash`='" & textoSql(rsImpA.Fields("codhash").Value) & "'" & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("const_demanda").Value) Then
                        ' From here the constants and meter readings are numeric and use the same
                        ' comma-to-point swap as valortot.
                        strsql = strsql & ",`const_demanda`=" & Replace(rsImpA.Fields("const_demanda").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' const_demanda_fp is numeric with the comma swap. A value of 1,5 is sent as
                    ' const_demanda_fp=1.5.
                    If Not IsDBNull(rsImpA.Fields("const_demanda_fp").Value) Then
                        strsql = strsql & ",`const_demanda_fp`=" & Replace(rsImpA.Fields("const_demanda_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' const_cons_fp is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("const_cons_fp").Value) Then
                        strsql = strsql & ",`const_cons_fp`=" & Replace(rsImpA.Fields("const_cons_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' const_cons_p is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("const_cons_p").Value) Then
                        strsql = strsql & ",`const_cons_p`=" & Replace(rsImpA.Fields("const_cons_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' const_kvarh_p is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("const_kvarh_p").Value) Then
                        strsql = strsql & ",`const_kvarh_p`=" & Replace(rsImpA.Fields("const_kvarh_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' const_kvarh_fp is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("const_kvarh_fp").Value) Then
                        strsql = strsql & ",`const_kvarh_fp`=" & Replace(rsImpA.Fields("const_kvarh_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' medkw is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("medkw").Value) Then
                        strsql = strsql & ",`medkw`=" & Replace(rsImpA.Fields("medkw").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' medkvark is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("medkvark").Value) Then
                        strsql = strsql & ",`medkvark`=" & Replace(rsImpA.Fields("medkvark").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' eletr sits among the numeric columns but is written as quoted text. It skips
                    ' the comma swap and goes through textoSql instead.
                    If Not IsDBNull(rsImpA.Fields("eletr").Value) Then
                        strsql = strsql & ",`eletr`='" & textoSql(rsImpA.Fields("eletr").Value) & "'" & vbNewLine
                    End If
                    ' perda returns to the numeric form. A value of 2,5 becomes perda=2.5.
                    If Not IsDBNull(rsImpA.Fields("perda").Value) Then
                        strsql = strsql & ",`perda`=" & Replace(rsImpA.Fields("perda").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' fer_p and fer_fp are a pair of numeric values sent with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("fer_p").Value) Then
                        strsql = strsql & ",`fer_p`=" & Replace(rsImpA.Fields("fer_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("fer_fp").Value) Then
                        strsql = strsql & ",`fer_fp`=" & Replace(rsImpA.Fields("fer_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' consmedidop starts a group of measured, billed and contracted consumption
                    ' and demand values. Every one of them is numeric and swapped.
                    If Not IsDBNull(rsImpA.Fields("consmedidop").Value) Then
                        strsql = strsql & ",`consmedidop`=" & Replace(rsImpA.Fields("consmedidop").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("consmedidofp").Value) Then
                        strsql = strsql & ",`consmedidofp`=" & Replace(rsImpA.Fields("consmedidofp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' consfaturadop is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("consfaturadop").Value) Then
                        strsql = strsql & ",`consfaturadop`=" & Replace(rsImpA.Fields("consfaturadop").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("consfaturadofp").Value) Then
                        strsql = strsql & ",`consfaturadofp`=" & Replace(rsImpA.Fields("consfaturadofp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' conscontrp is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("conscontrp").Value) Then
                        strsql = strsql & ",`conscontrp`=" & Replace(rsImpA.Fields("conscontrp").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("conscontrfp").Value) Then
                        strsql = strsql & ",`conscontrfp`=" & Replace(rsImpA.Fields("conscontrfp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' demmedidap starts the demand values, which are numeric and swapped like the
                    ' consumption values above.
                    If Not IsDBNull(rsImpA.Fields("demmedidap").Value) Then
                        strsql = strsql & ",`demmedidap`=" & Replace(rsImpA.Fields("demmedidap").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("demmedidafp").Value) Then
                        strsql = strsql & ",`demmedidafp`=" & Replace(rsImpA.Fields("demmedidafp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' demcontrp is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("demcontrp").Value) Then
                        strsql = strsql & ",`demcontrp`=" & Replace(rsImpA.Fields("demcontrp").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("demcontrfp").Value) Then
                        strsql = strsql & ",`demcontrfp`=" & Replace(rsImpA.Fields("demcontrfp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' demcontrpanterior is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("demcontrpanterior").Value) Then
                        strsql = strsql & ",`demcontrpanterior`=" & Replace(rsImpA.Fields("demcontrpanterior").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("demcontrfpanterior").Value) Then
                        strsql = strsql & ",`demcontrfpanterior`=" & Replace(rsImpA.Fields("demcontrfpanterior").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' periodo_teste is joined unquoted, so its source text must be numeric once
                    ' any comma becomes a point.
                    If Not IsDBNull(rsImpA.Fields("periodo_teste").Value) Then
                        strsql = strsql & ",`periodo_teste`=" & Replace(rsImpA.Fields("periodo_teste").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' demfaturp is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("demfaturp").Value) Then
                        strsql = strsql & ",`demfaturp`=" & Replace(rsImpA.Fields("demfaturp").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("demfaturfp").Value) Then
                        strsql = strsql & ",`demfaturfp`=" & Replace(rsImpA.Fields("demfaturfp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' The ICMS base, rate and amount are each copied on their own as numbers.
                    ' Nothing here recomputes one from the others.
                    If Not IsDBNull(rsImpA.Fields("base_icms").Value) Then
                        strsql = strsql & ",`base_icms`=" & Replace(rsImpA.Fields("base_icms").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' aliq_icms is numeric. A rate of 18,00 is sent as 18.00.
                    If Not IsDBNull(rsImpA.Fields("aliq_icms").Value) Then
                        strsql = strsql & ",`aliq_icms`=" & Replace(rsImpA.Fields("aliq_icms").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' vlr_icms is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("vlr_icms").Value) Then
                        strsql = strsql & ",`vlr_icms`=" & Replace(rsImpA.Fields("vlr_icms").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' codbarra is quoted, so the digits travel as text and leading zeros are not
                    ' lost to a numeric reading.
                    If Not IsDBNull(rsImpA.Fields("codbarra").Value) Then
                        strsql = strsql & ",`codbarra`='" & textoSql(rsImpA.Fields("codbarra").Value) & "'" & vbNewLine
                    End If
                    ' dvcodbarra is quoted text like codbarra.
                    If Not IsDBNull(rsImpA.Fields("dvcodbarra").Value) Then
                        strsql = strsql & ",`dvcodbarra`='" & textoSql(rsImpA.Fields("dvcodbarra").Value) & "'" & vbNewLine
                    End If
                    ' The _meta and _rea indicator columns below are numeric and all use the comma
                    ' swap.
                    If Not IsDBNull(rsImpA.Fields("dec_meta").Value) Then
                        strsql = strsql & ",`dec_meta`=" & Replace(rsImpA.Fields("dec_meta").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("fec_meta").Value) Then
                        strsql = strsql & ",`fec_meta`=" & Replace(rsImpA.Fields("fec_meta").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("dic_meta").Value) Then
                        strsql = strsql & ",`dic_meta`=" & Replace(rsImpA.Fields("dic_meta").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("fic_meta").Value) Then
                        strsql = strsql & ",`fic_meta`=" & Replace(rsImpA.Fields("fic_meta").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' dec_rea is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("dec_rea").Value) Then
                        strsql = strsql & ",`dec_rea`=" & Replace(rsImpA.Fields("dec_rea").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("fec_rea").Value) Then
                        strsql = strsql & ",`fec_rea`=" & Replace(rsImpA.Fields("fec_rea").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("dic_rea").Value) Then
                        strsql = strsql & ",`dic_rea`=" & Replace(rsImpA.Fields("dic_rea").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("fic_rea").Value) Then
                        strsql = strsql & ",`fic_rea`=" & Replace(rsImpA.Fields("fic_rea").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' dmic, dmicM and dmic_rea are numeric and use the same swap.
                    If Not IsDBNull(rsImpA.Fields("dmic").Value) Then
                        strsql = strsql & ",`dmic`=" & Replace(rsImpA.Fields("dmic").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("dmicM").Value) Then
                        strsql = strsql & ",`dmicM`=" & Replace(rsImpA.Fields("dmicM").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("dmic_rea").Value) Then
                        strsql = strsql & ",`dmic_rea`=" & Replace(rsImpA.Fields("dmic_rea").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' refindicador is the only text value among the indicator columns, so it is
                    ' quoted and escaped.
                    If Not IsDBNull(rsImpA.Fields("refindicador").Value) Then
                        strsql = strsql & ",`refindicador`='" & textoSql(rsImpA.Fields("refindicador").Value) & "'" & vbNewLine
                    End If
                    ' The kvarh, kw and kwh constants and readings below are numeric. Each one is
                    ' copied only when it is not NULL.
                    If Not IsDBNull(rsImpA.Fields("const_kvarh").Value) Then
                        strsql = strsql & ",`const_kvarh`=" & Replace(rsImpA.Fields("const_kvarh").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' leit_kvarh_atual is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("leit_kvarh_atual").Value) Then
                        strsql = strsql & ",`leit_kvarh_atual`=" & Replace(rsImpA.Fields("leit_kvarh_atual").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_kvarh_ant").Value) Then
                        strsql = strsql & ",`leit_kvarh_ant`=" & Replace(rsImpA.Fields("leit_kvarh_ant").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' const_kw is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("const_kw").Value) Then
                        strsql = strsql & ",`const_kw`=" & Replace(rsImpA.Fields("const_kw").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_kw_atual").Value) Then
                        strsql = strsql & ",`leit_kw_atual`=" & Replace(rsImpA.Fields("leit_kw_atual").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_kw_ant").Value) Then
                        strsql = strsql & ",`leit_kw_ant`=" & Replace(rsImpA.Fields("leit_kw_ant").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' const_kwh is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("const_kwh").Value) Then
                        strsql = strsql & ",`const_kwh`=" & Replace(rsImpA.Fields("const_kwh").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_kwh_atual").Value) Then
                        strsql = strsql & ",`leit_kwh_atual`=" & Replace(rsImpA.Fields("leit_kwh_atual").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_kwh_ant").Value) Then
                        strsql = strsql & ",`leit_kwh_ant`=" & Replace(rsImpA.Fields("leit_kwh_ant").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' kwh_med and the measured and billed values after it are numeric with the
                    ' comma swap.
                    If Not IsDBNull(rsImpA.Fields("kwh_med").Value) Then
                        strsql = strsql & ",`kwh_med`=" & Replace(rsImpA.Fields("kwh_med").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("kwh_fat").Value) Then
                        strsql = strsql & ",`kwh_fat`=" & Replace(rsImpA.Fields("kwh_fat").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("kw_med").Value) Then
                        strsql = strsql & ",`kw_med`=" & Replace(rsImpA.Fields("kw_med").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("kw_fat").Value) Then
                        strsql = strsql & ",`kw_fat`=" & Replace(rsImpA.Fields("kw_fat").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' kw_ultra is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("kw_ultra").Value) Then
                        strsql = strsql & ",`kw_ultra`=" & Replace(rsImpA.Fields("kw_ultra").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("kw_cont").Value) Then
                        strsql = strsql & ",`kw_cont`=" & Replace(rsImpA.Fields("kw_cont").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' kvarh_med is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("kvarh_med").Value) Then
                        strsql = strsql & ",`kvarh_med`=" & Replace(rsImpA.Fields("kvarh_med").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("kvarh_fat").Value) Then
                        strsql = strsql & ",`kvarh_fat`=" & Replace(rsImpA.Fields("kvarh_fat").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("kvarh_fpot").Value) Then
                        strsql = strsql & ",`kvarh_fpot`=" & Replace(rsImpA.Fields("kvarh_fpot").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' carga is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("carga").Value) Then
                        strsql = strsql & ",`carga`=" & Replace(rsImpA.Fields("carga").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' mensagem is free text. Line breaks inside it are kept, because textoSql
                    ' changes only quotes and backslashes and MySQL accepts a raw line break
                    ' inside a quoted literal.
                    If Not IsDBNull(rsImpA.Fields("mensagem").Value) Then
                        strsql = strsql & ",`mensagem`='" & textoSql(rsImpA.Fields("mensagem").Value) & "'" & vbNewLine
                    End If
                    ' The PIS and COFINS bases, rates and amounts are numeric and written unquoted
                    ' with the comma-to-point swap.
                    If Not IsDBNull(rsImpA.Fields("basepis").Value) Then
                        strsql = strsql & ",`basepis`=" & Replace(rsImpA.Fields("basepis").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("aliqpis").Value) Then
                        strsql = strsql & ",`aliqpis`=" & Replace(rsImpA.Fields("aliqpis").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("vlrpis").Value) Then
                        strsql = strsql & ",`vlrpis`=" & Replace(rsImpA.Fields("vlrpis").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("basecofins").Value) Then
                        strsql = strsql & ",`basecofins`=" & Replace(rsImpA.Fields("basecofins").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("aliqcofins").Value) Then
                        strsql = strsql & ",`aliqcofins`=" & Replace(rsImpA.Fields("aliqcofins").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("vlrcofins").Value) Then
                        strsql = strsql & ",`vlrcofins`=" & Replace(rsImpA.Fields("vlrcofins").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' fat_pendentes is numeric and is written unquoted.
                    If Not IsDBNull(rsImpA.Fields("fat_pendentes").Value) Then
                        strsql = strsql & ",`fat_pendentes`=" & Replace(rsImpA.Fields("fat_pendentes").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' conjunto is quoted text.
                    If Not IsDBNull(rsImpA.Fields("conjunto").Value) Then
                        strsql = strsql & ",`conjunto`='" & textoSql(rsImpA.Fields("conjunto").Value) & "'" & vbNewLine
                    End If
                    ' mesref is quoted text, unlike mesanoref further down, which goes in as a
                    ' number.
                    If Not IsDBNull(rsImpA.Fields("mesref").Value) Then
                        strsql = strsql & ",`mesref`='" & textoSql(rsImpA.Fields("mesref").Value) & "'" & vbNewLine
                    End If
                    ' The peak and off-peak readings from here down are numeric. Each one keeps
                    ' its decimals through the comma swap.
                    If Not IsDBNull(rsImpA.Fields("leit_kwh_p").Value) Then
                        strsql = strsql & ",`leit_kwh_p`=" & Replace(rsImpA.Fields("leit_kwh_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_kwh_fp").Value) Then
                        strsql = strsql & ",`leit_kwh_fp`=" & Replace(rsImpA.Fields("leit_kwh_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_kw_p").Value) Then
                        strsql = strsql & ",`leit_kw_p`=" & Replace(rsImpA.Fields("leit_kw_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_kw_fp").Value) Then
                        strsql = strsql & ",`leit_kw_fp`=" & Replace(rsImpA.Fields("leit_kw_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_kvarh_p").Value) Then
                        strsql = strsql & ",`leit_kvarh_p`=" & Replace(rsImpA.Fields("leit_kvarh_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_kvarh_fp").Value) Then
                        strsql = strsql & ",`leit_kvarh_fp`=" & Replace(rsImpA.Fields("leit_kvarh_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_kvar_p").Value) Then
                        strsql = strsql & ",`leit_kvar_p`=" & Replace(rsImpA.Fields("leit_kvar_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_kvar_fp").Value) Then
                        strsql = strsql & ",`leit_kvar_fp`=" & Replace(rsImpA.Fields("leit_kvar_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' The leitant_ columns hold the earlier counterparts of the leit_ readings and
                    ' are copied the same way.
                    If Not IsDBNull(rsImpA.Fields("leitant_kwh_p").Value) Then
                        strsql = strsql & ",`leitant_kwh_p`=" & Replace(rsImpA.Fields("leitant_kwh_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leitant_kwh_fp").Value) Then
                        strsql = strsql & ",`leitant_kwh_fp`=" & Replace(rsImpA.Fields("leitant_kwh_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leitant_kw_p").Value) Then
                        strsql = strsql & ",`leitant_kw_p`=" & Replace(rsImpA.Fields("leitant_kw_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leitant_kw_fp").Value) Then
                        strsql = strsql & ",`leitant_kw_fp`=" & Replace(rsImpA.Fields("leitant_kw_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leitant_kvarh_p").Value) Then
                        strsql = strsql & ",`leitant_kvarh_p`=" & Replace(rsImpA.Fields("leitant_kvarh_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leitant_kvarh_fp").Value) Then
                        strsql = strsql & ",`leitant_kvarh_fp`=" & Replace(rsImpA.Fields("leitant_kvarh_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' leitant_kwh_res is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("leitant_kwh_res").Value) Then
                        strsql = strsql & ",`leitant_kwh_res`=" & Replace(rsImpA.Fields("leitant_kwh_res").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_kwh_res").Value) Then
                        strsql = strsql & ",`leit_kwh_res`=" & Replace(rsImpA.Fields("leit_kwh_res").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' consreservado is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("consreservado").Value) Then
                        strsql = strsql & ",`consreservado`=" & Replace(rsImpA.Fields("consreservado").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' ultrap and ultrafp are numeric, unlike ta_ultrap and ta_ultrafp, which went
                    ' in as quoted text.
                    If Not IsDBNull(rsImpA.Fields("ultrap").Value) Then
                        strsql = strsql & ",`ultrap`=" & Replace(rsImpA.Fields("ultrap").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("ultrafp").Value) Then
                        strsql = strsql & ",`ultrafp`=" & Replace(rsImpA.Fields("ultrafp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' The ret_ columns are numeric and are copied with the same comma-to-point
                    ' swap.
                    If Not IsDBNull(rsImpA.Fields("ret_pis").Value) Then
                        strsql = strsql & ",`ret_pis`=" & Replace(rsImpA.Fields("ret_pis").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' ret_csll is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("ret_csll").Value) Then
                        strsql = strsql & ",`ret_csll`=" & Replace(rsImpA.Fields("ret_csll").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("ret_cofins").Value) Then
                        strsql = strsql & ",`ret_cofins`=" & Replace(rsImpA.Fields("ret_cofins").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' ret_irpjc is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("ret_irpjc").Value) Then
                        strsql = strsql & ",`ret_irpjc`=" & Replace(rsImpA.Fields("ret_irpjc").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("ret_irpjd").Value) Then
                        strsql = strsql & ",`ret_irpjd`=" & Replace(rsImpA.Fields("ret_irpjd").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("ret_cslld").Value) Then
                        strsql = strsql & ",`ret_cslld`=" & Replace(rsImpA.Fields("ret_cslld").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("ret_cofinsd").Value) Then
                        strsql = strsql & ",`ret_cofinsd`=" & Replace(rsImpA.Fields("ret_cofinsd").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("ret_pisd").Value) Then
                        strsql = strsql & ",`ret_pisd`=" & Replace(rsImpA.Fields("ret_pisd").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' segvia is joined unquoted, so its source text must read as a number.
                    If Not IsDBNull(rsImpA.Fields("segvia").Value) Then
                        strsql = strsql & ",`segvia`=" & Replace(rsImpA.Fields("segvia").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("nomemaquina").Value) Then
                        ' nomemaquina is copied from the source row as text, not filled with the
                        ' name of the machine running this form.
                        strsql = strsql & ",`nomemaquina`='" & textoSql(rsImpA.Fields("nomemaquina").Value) & "'" & vbNewLine
                    End If
                    ' The comp_ columns are numeric amounts, each copied unquoted with the comma
                    ' swap.
                    If Not IsDBNull(rsImpA.Fields("comp_transmissao").Value) Then
                        strsql = strsql & ",`comp_transmissao`=" & Replace(rsImpA.Fields("comp_transmissao").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("comp_distribuicao").Value) Then
                        strsql = strsql & ",`comp_distribuicao`=" & Replace(rsImpA.Fields("comp_distribuicao").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("comp_encargos_setoriais").Value) Then
                        strsql = strsql & ",`comp_encargos_setoriais`=" & Replace(rsImpA.Fields("comp_encargos_setoriais").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("comp_perdas").Value) Then
                        strsql = strsql & ",`comp_perdas`=" & Replace(rsImpA.Fields("comp_perdas").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("comp_tributos").Value) Then
                        strsql = strsql & ",`comp_tributos`=" & Replace(rsImpA.Fields("comp_tributos").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("comp_outros").Value) Then
                        strsql = strsql & ",`comp_outros`=" & Replace(rsImpA.Fields("comp_outros").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' valorliq is numeric. It is copied as stored and not derived from the comp_
                    ' amounts.
                    If Not IsDBNull(rsImpA.Fields("valorliq").Value) Then
                        strsql = strsql & ",`valorliq`=" & Replace(rsImpA.Fields("valorliq").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("comp_energia").Value) Then
                        strsql = strsql & ",`comp_energia`=" & Replace(rsImpA.Fields("comp_energia").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' base_icms2, aliq_icms2 and vlr_icms2 form a second ICMS set, copied as
                    ' numbers just like the first.
                    If Not IsDBNull(rsImpA.Fields("base_icms2").Value) Then
                        strsql = strsql & ",`base_icms2`=" & Replace(rsImpA.Fields("base_icms2").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' aliq_icms2 is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("aliq_icms2").Value) Then
                        strsql = strsql & ",`aliq_icms2`=" & Replace(rsImpA.Fields("aliq_icms2").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' vlr_icms2 is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("vlr_icms2").Value) Then
                        strsql = strsql & ",`vlr_icms2`=" & Replace(rsImpA.Fields("vlr_icms2").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("bandeira").Value) Then
                        ' bandeira is written unquoted like the other numbers. Its source value
                        ' has to turn into numeric text or the statement is rejected.
                        strsql = strsql & ",`bandeira`=" & Replace(rsImpA.Fields("bandeira").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' The _st columns are numeric except referencia_st, which goes in further down
                    ' as quoted text.
                    If Not IsDBNull(rsImpA.Fields("base_icms_st").Value) Then
                        strsql = strsql & ",`base_icms_st`=" & Replace(rsImpA.Fields("base_icms_st").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("aliq_icms_st").Value) Then
                        strsql = strsql & ",`aliq_icms_st`=" & Replace(rsImpA.Fields("aliq_icms_st").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("vlr_icms_st").Value) Then
                        strsql = strsql & ",`vlr_icms_st`=" & Replace(rsImpA.Fields("vlr_icms_st").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' aliqpis_st is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("aliqpis_st").Value) Then
                        strsql = strsql & ",`aliqpis_st`=" & Replace(rsImpA.Fields("aliqpis_st").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("basepis_st").Value) Then
                        strsql = strsql & ",`basepis_st`=" & Replace(rsImpA.Fields("basepis_st").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("vlrpis_st").Value) Then
                        strsql = strsql & ",`vlrpis_st`=" & Replace(rsImpA.Fields("vlrpis_st").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' aliqcofins_st is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("aliqcofins_st").Value) Then
                        strsql = strsql & ",`aliqcofins_st`=" & Replace(rsImpA.Fields("aliqcofins_st").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("basecofins_st").Value) Then
                        strsql = strsql & ",`basecofins_st`=" & Replace(rsImpA.Fields("basecofins_st").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("vlrcofins_st").Value) Then
                        strsql = strsql & ",`vlrcofins_st`=" & Replace(rsImpA.Fields("vlrcofins_st").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' vlrenergia_st is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("vlrenergia_st").Value) Then
                        strsql = strsql & ",`vlrenergia_st`=" & Replace(rsImpA.Fields("vlrenergia_st").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("vlrpcmedio_st").Value) Then
                        strsql = strsql & ",`vlrpcmedio_st`=" & Replace(rsImpA.Fields("vlrpcmedio_st").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("vlrconsumo_st").Value) Then
                        strsql = strsql & ",`vlrconsumo_st`=" & Replace(rsImpA.Fields("vlrconsumo_st").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' referencia_st is the one _st column written as quoted text, so it goes
                    ' through textoSql.
                    If Not IsDBNull(rsImpA.Fields("referencia_st").Value) Then
                        strsql = strsql & ",`referencia_st`='" & textoSql(rsImpA.Fields("referencia_st").Value) & "'" & vbNewLine
                    End If
                    ' mensagem_bandeira is free text and is escaped like mensagem.
                    If Not IsDBNull(rsImpA.Fields("mensagem_bandeira").Value) Then
                        strsql = strsql & ",`mensagem_bandeira`='" & textoSql(rsImpA.Fields("mensagem_bandeira").Value) & "'" & vbNewLine
                    End If
                    ' frenteverso is joined unquoted, so its source text must be numeric.
                    If Not IsDBNull(rsImpA.Fields("frenteverso").Value) Then
                        strsql = strsql & ",`frenteverso`=" & Replace(rsImpA.Fields("frenteverso").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' livre_verde is joined unquoted, so its source text must be numeric.
                    If Not IsDBNull(rsImpA.Fields("livre_verde").Value) Then
                        strsql = strsql & ",`livre_verde`=" & Replace(rsImpA.Fields("livre_verde").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' mesanoref goes in unquoted. A value such as 202403 is sent as the number
                    ' mesanoref=202403.
                    If Not IsDBNull(rsImpA.Fields("mesanoref").Value) Then
                        strsql = strsql & ",`mesanoref`=" & Replace(rsImpA.Fields("mesanoref").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' parc_cativo is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("parc_cativo").Value) Then
                        strsql = strsql & ",`parc_cativo`=" & Replace(rsImpA.Fields("parc_cativo").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' The leit_reverso and leitant_reverso readings are numeric and follow the
                    ' same unquoted form.
                    If Not IsDBNull(rsImpA.Fields("leit_reverso_p").Value) Then
                        strsql = strsql & ",`leit_reverso_p`=" & Replace(rsImpA.Fields("leit_reverso_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leit_reverso_fp").Value) Then
                        strsql = strsql & ",`leit_reverso_fp`=" & Replace(rsImpA.Fields("leit_reverso_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leitant_reverso_p").Value) Then
                        strsql = strsql & ",`leitant_reverso_p`=" & Replace(rsImpA.Fields("leitant_reverso_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("leitant_reverso_fp").Value) Then
                        strsql = strsql & ",`leitant_reverso_fp`=" & Replace(rsImpA.Fields("leitant_reverso_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' The reverse-flow and generation columns are numeric and written unquoted.
                    If Not IsDBNull(rsImpA.Fields("kwh_reverso_p").Value) Then
                        strsql = strsql & ",`kwh_reverso_p`=" & Replace(rsImpA.Fields("kwh_reverso_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("kwh_reverso_fp").Value) Then
                        strsql = strsql & ",`kwh_reverso_fp`=" & Replace(rsImpA.Fields("kwh_reverso_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' irrigacao_aquicultura is joined unquoted, so its source text must be
                    ' numeric.
                    If Not IsDBNull(rsImpA.Fields("irrigacao_aquicultura").Value) Then
                        strsql = strsql & ",`irrigacao_aquicultura`=" & Replace(rsImpA.Fields("irrigacao_aquicultura").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' micro_geracao is joined unquoted, so its source text must be numeric.
                    If Not IsDBNull(rsImpA.Fields("micro_geracao").Value) Then
                        strsql = strsql & ",`micro_geracao`=" & Replace(rsImpA.Fields("micro_geracao").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' kwh_reverso_res_p is numeric with the comma swap.
                    If Not IsDBNull(rsImpA.Fields("kwh_reverso_res_p").Value) Then
                        strsql = strsql & ",`kwh_reverso_res_p`=" & Replace(rsImpA.Fields("kwh_reverso_res_p").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("kwh_reverso_res_fp").Value) Then
                        strsql = strsql & ",`kwh_reverso_res_fp`=" & Replace(rsImpA.Fields("kwh_reverso_res_fp").Value, ",", ".") & " " & vbNewLine
                    End If
                    ' itensImp is copied as quoted, escaped text.
                    If Not IsDBNull(rsImpA.Fields("itensImp").Value) Then
                        strsql = strsql & ",`itensImp`='" & textoSql(rsImpA.Fields("itensImp").Value) & "'" & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("anomes_fat").Value) Then
                        ' anomes_fat is copied unchanged, so every inserted row carries the same
                        ' year-month value used in the query filter, e.g. 202403.
                        strsql = strsql & ",`anomes_fat`=" & Replace(rsImpA.Fields("anomes_fat").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("enviadonf3e").Value) Then
                        ' enviadonf3e is copied as it stands in the source row; nothing here
                        ' resets it for the working table.
                        strsql = strsql & ",`enviadonf3e`=" & Replace(rsImpA.Fields("enviadonf3e").Value, ",", ".") & " " & vbNewLine
                    End If
                    If Not IsDBNull(rsImpA.Fields("jsondadossefaz").Value) Then
                        ' The JSON text goes through textoSql like any other text column. Its
                        ' quotes and backslashes are doubled only for transport, and MySQL stores
                        ' the JSON exactly as it was in the source row.
                        strsql = strsql & ",`jsondadossefaz`='" & textoSql(rsImpA.Fields("jsondadossefaz").Value) & "'" & vbNewLine
                    End If

                    ' MySQL column names are not case-sensitive, so the upper-case spelling here
                    ' reaches the column whatever case it was created with.
                    If Not IsDBNull(rsImpA.Fields("JSONDADOSSEFAZ_ORI").Value) Then
                        ' This is the last assignment, so the statement ends with a line break and
                        ' no semicolon, and Executar receives it exactly as built.
                        strsql = strsql & ",`JSONDADOSSEFAZ_ORI`='" & textoSql(rsImpA.Fields("JSONDADOSSEFAZ_ORI").Value) & "'" & vbNewLine
                    End If

                    ' When the helper reports failure, the user is told, a ROLLBACK is sent and
                    ' the routine leaves at once. rsImpA is closed and Exit Sub skips the final count
                    ' message, so after a failure the user sees only this box and no number of
                    ' rows. Each earlier row was sent as its own statement before reaching this
                    ' point.
                    If Not classMySQL.Executar(strsql, True, True, 0) Then
                        ' MsgBox is modal, so the ROLLBACK below is sent only after the user
                        ' closes this box.
                        MsgBox("Problemas ao salvar a nota fiscal.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Processo cancelado")
                        ' The ROLLBACK is sent through the same Executar helper and with the same
                        ' arguments as the inserts.
                        classMySQL.Executar("ROLLBACK;", True, True, 0)
                        ' The Close is needed here because the Exit Sub that follows skips the
                        ' Close after the loop.
                        rsImpA.Close()
                        ' Rows that come after the failed one in numnf order are never attempted,
                        ' and the count increment for the failed row is skipped too.
                        Exit Sub
                    End If

                    ' Counted only after the insert succeeded, so the final number equals the rows
                    ' written. Three source rows, all inserted, report "Foram importados 3
                    ' registros".
                    numRegistOrigem = numRegistOrigem + 1
                    ' Advancing is what ends the loop; without it the same row would be inserted
                    ' over and over.
                    rsImpA.MoveNext()
                Loop
            End If

            ' This runs once the loop reaches EOF, or straight away when the month had no rows.
            rsImpA.Close()
        End If
        ' Runs whenever no insert failed. That includes the case where the query helper returned
        ' False or the month had no rows; both report 0.
        MsgBox("Foram importados " & numRegistOrigem & " registros", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Fiscal.NET")
    End Sub

    ''' <summary>
    ''' Turns a field value into the body of a single-quoted MySQL string literal; the caller adds
    ''' the surrounding quotes. CStr fails on DBNull, so every call site checks IsDBNull before
    ''' calling this.
    ''' </summary>
    Private Shared Function textoSql(ByVal valor As Object) As String
        ' Backslashes are doubled first and quotes second. In MySQL's default mode a backslash
        ' inside a quoted literal starts an escape sequence, and two quotes stand for one. For
        ' example, the text it's a\b becomes it''s a\\b, and MySQL stores it back as it's a\b.
        Return CStr(valor).Replace("\", "\\").Replace("'", "''")
    End Function


End Class
