Imports System.Windows.Forms
Imports ADODB
Imports GemBox.Spreadsheet
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos

Partial Public Class FrmRegistroServico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies into temp_fatura_nf3e_b every row of temp_fatura_nf3e_b_copy whose anomes_fat matches
    ''' the competence month and year typed in txtMesAno, one INSERT per source row. The typed text
    ''' is first checked for content and for forming a real date; only then is it split into month
    ''' and year and used to query the copy table through classMySQL.Consultar. Each row is turned
    ''' into an INSERT ... SET statement column by column, leaving out null fields, and run with
    ''' classMySQL.Executar. The first failed insert stops the loop and sends ROLLBACK; otherwise
    ''' the user is told how many rows were copied. Both tables are reached through the database
    ''' name held in classPrincipal.strBD_Faturamento.
    ''' </summary>
    Private Sub importarGrupoB()
        'Importa os itens de grupo B da tabela temporaria para a nota fiscal
        Dim strSql As String
        ' The recordset is handed to classMySQL.Consultar, which fills it with the source rows;
        ' the loop then walks it forward with EOF and MoveNext. It is closed on every path where
        ' Consultar reported success: after a full copy, when no rows matched, and when an insert
        ' failed.
        Dim rs As New ADODB.Recordset

        ' Counts only rows whose INSERT reported success. Assigning Nothing to an Integer gives 0,
        ' and it is set to 0 again below, so each call starts counting from zero.
        Dim intContador As Integer = Nothing
        ' strMesAno holds two different things in turn: first the full date string built for the
        ' IsDate check, later only the two-digit month. strMesAno_Aux holds the four-digit year.
        ' Both stay strings so they can be concatenated straight into the SQL text.
        Dim strMesAno As String = Nothing, strMesAno_Aux As String = Nothing

        intContador = 0

        ' Only emptiness is tested here. The expected shape of the text, two digits of month
        ' followed by four of year (MMYYYY), is checked indirectly by the date test below.
        If Not txtMesAno.Text.Length > 0 Then             'Se o usuário não informou o Mês/Ano de referencia sai da rotina e avisa
            MsgBox("Selecione o mês/ano da Competência para consultar as notas.", MsgBoxStyle.Critical, "Fiscal.Net")
            Exit Sub
        End If
        ' Builds a day-first date string for validation only, e.g. 032024 becomes 01/03/2024. The
        ' day is fixed at 01 so that any real month passes, and the string is overwritten before
        ' the query is built.
        strMesAno = "01/" & Mid(txtMesAno.Text, 1, 2) & "/" & Mid(txtMesAno.Text, 3, 4)

        ' IsDate reads the string using the current culture's date order. When it fails, the user
        ' is warned, focus returns to the field and nothing is queried.
        If Not IsDate(strMesAno) Then
            MsgBox("Mês/Ano não está com o dados corretos.", MsgBoxStyle.Exclamation, "Fiscal.NET")
            txtMesAno.Focus()
            Exit Sub
        End If

        strMesAno_Aux = Mid(txtMesAno.Text, 3, 4)                   'Recupera o Ano
        ' This overwrites the validation date string, so from here on strMesAno holds only the
        ' month, e.g. 03 for an input of 032024.
        strMesAno = Mid(txtMesAno.Text, 1, 2)                       'Recupera o Mês

        ' Filters the copy table by anomes_fat, compared as an unquoted number built year first.
        ' For an input of 032024 the condition becomes `anomes_fat` = 202403, so the year must
        ' come before the month in the concatenation.
        strSql = "SELECT * FROM `" & classPrincipal.strBD_Faturamento & "`." & _
            "`temp_fatura_nf3e_b_copy` WHERE " & _
            "`anomes_fat` = " & strMesAno_Aux & strMesAno

        ' When Consultar reports failure, this routine shows nothing more: no rows are copied, no
        ' count message appears and the recordset is not closed here.
        If classMySQL.Consultar(strSql, rs, True, True) Then
            ' With zero matching rows the loop is skipped, but the recordset is still closed and
            ' the message below reports 0 imported records.
            If rs.RecordCount > 0 Then
                ' Rows are handled one at a time. Each iteration rebuilds strSql from scratch,
                ' runs it, and only then advances, so the counter tracks the statements that
                ' reported success.
                While Not rs.EOF
                    ' Uses MySQL's INSERT ... SET form, which takes column=value pairs instead of
                    ' a column list and a VALUES tuple. This lets each non-null field be appended
                    ' independently, and omitted columns take the target table's defaults. The
                    ' vbNewLine after each pair only splits the text into lines.
                    strSql = "INSERT INTO `" & classPrincipal.strBD_Faturamento & "`.`temp_fatura_nf3e_b` SET " & vbNewLine

                    ' numnf is the only pair written without a leading comma, so it opens the SET
                    ' list and every later pair starts with a comma. The statement is therefore
                    ' well formed only when numnf is not null.
                    If Not IsDBNull(rs.Fields("numnf").Value) Then strSql = strSql & "`numnf`=" & rs.Fields("numnf").Value & " " & vbNewLine
                    ' Every pair below follows one of a few patterns chosen per column: numbers
                    ' unquoted, text between single quotes, dates reformatted. A DBNull value
                    ' skips the column altogether rather than writing NULL.
                    If Not IsDBNull(rs.Fields("cfop").Value) Then strSql = strSql & ",`cfop`=" & rs.Fields("cfop").Value & " " & vbNewLine
                    ' Text columns like this one are placed between single quotes exactly as read
                    ' from the source row, e.g. a zona of 01 is written as `zona`='01'.
                    If Not IsDBNull(rs.Fields("zona").Value) Then strSql = strSql & ",`zona`='" & rs.Fields("zona").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("livro").Value) Then strSql = strSql & ",`livro`='" & rs.Fields("livro").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("conta").Value) Then strSql = strSql & ",`conta`='" & rs.Fields("conta").Value & "'" & vbNewLine
                    ' cons_id and unid_id are written unquoted and without the decimal
                    ' replacement, so their text goes into the statement exactly as the field
                    ' converts to a string.
                    If Not IsDBNull(rs.Fields("cons_id").Value) Then strSql = strSql & ",`cons_id`=" & rs.Fields("cons_id").Value & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("unid_id").Value) Then strSql = strSql & ",`unid_id`=" & rs.Fields("unid_id").Value & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("rota").Value) Then strSql = strSql & ",`rota`='" & rs.Fields("rota").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("agenc").Value) Then strSql = strSql & ",`agenc`='" & rs.Fields("agenc").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("cc").Value) Then strSql = strSql & ",`cc`='" & rs.Fields("cc").Value & "'" & vbNewLine
                    ' Decimal values are converted to text under the current culture, which may
                    ' use a comma as the decimal separator. Replacing it with a dot gives a
                    ' literal MySQL accepts, e.g. 1234,56 becomes `valortot`=1234.56. Text that
                    ' already uses a dot passes through unchanged.
                    If Not IsDBNull(rs.Fields("valortot").Value) Then strSql = strSql & ",`valortot`=" & Replace(rs.Fields("valortot").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("vlrconsutrib").Value) Then strSql = strSql & ",`vlrconsutrib`=" & Replace(rs.Fields("vlrconsutrib").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("codclas").Value) Then strSql = strSql & ",`codclas`='" & rs.Fields("codclas").Value & "'" & vbNewLine
                    ' Dates are rewritten as yyyy-MM-dd inside quotes whatever the machine's
                    ' display format is, e.g. 15/03/2024 becomes '2024-03-15', the form MySQL
                    ' reads for DATE columns.
                    If Not IsDBNull(rs.Fields("datavenc").Value) Then strSql = strSql & ",`datavenc`='" & Format(rs.Fields("datavenc").Value, "yyyy-MM-dd") & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("banco_fatur").Value) Then strSql = strSql & ",`banco_fatur`='" & rs.Fields("banco_fatur").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("mesano").Value) Then strSql = strSql & ",`mesano`='" & rs.Fields("mesano").Value & "'" & vbNewLine
                    ' Single quotes inside the value are doubled so it stays one SQL string
                    ' literal, e.g. Olho d'Água becomes 'Olho d''Água'. refcons, complement and
                    ' compl_entrega get the same treatment.
                    If Not IsDBNull(rs.Fields("nomecons").Value) Then strSql = strSql & ",`nomecons`='" & Replace(rs.Fields("nomecons").Value, "'", "''") & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("refcons").Value) Then strSql = strSql & ",`refcons`='" & Replace(rs.Fields("refcons").Value, "'", "''") & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("cgc").Value) Then strSql = strSql & ",`cgc`='" & rs.Fields("cgc").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("insc").Value) Then strSql = strSql & ",`insc`='" & rs.Fields("insc").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("dataapr").Value) Then strSql = strSql & ",`dataapr`='" & Format(rs.Fields("dataapr").Value, "yyyy-MM-dd") & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("dataemissao").Value) Then strSql = strSql & ",`dataemissao`='" & Format(rs.Fields("dataemissao").Value, "yyyy-MM-dd") & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("dataproxleit").Value) Then strSql = strSql & ",`dataproxleit`='" & Format(rs.Fields("dataproxleit").Value, "yyyy-MM-dd") & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("dataleit").Value) Then strSql = strSql & ",`dataleit`='" & Format(rs.Fields("dataleit").Value, "yyyy-MM-dd") & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("dataleitant").Value) Then strSql = strSql & ",`dataleitant`='" & Format(rs.Fields("dataleitant").Value, "yyyy-MM-dd") & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("num_med").Value) Then strSql = strSql & ",`num_med`='" & rs.Fields("num_med").Value & "'" & vbNewLine
                    ' const_med uses the numeric pattern with the comma-to-dot conversion, so a
                    ' stored 1,5 reaches MySQL as 1.5.
                    If Not IsDBNull(rs.Fields("const_med").Value) Then strSql = strSql & ",`const_med`=" & Replace(rs.Fields("const_med").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("fase").Value) Then strSql = strSql & ",`fase`='" & rs.Fields("fase").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("codhash").Value) Then strSql = strSql & ",`codhash`='" & rs.Fields("codhash").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("leit").Value) Then strSql = strSql & ",`leit`=" & Replace(rs.Fields("leit").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("descclasse").Value) Then strSql = strSql & ",`descclasse`='" & rs.Fields("descclasse").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("consfaturado").Value) Then strSql = strSql & ",`consfaturado`=" & Replace(rs.Fields("consfaturado").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("conslido").Value) Then strSql = strSql & ",`conslido`=" & Replace(rs.Fields("conslido").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("consresiduo").Value) Then strSql = strSql & ",`consresiduo`=" & Replace(rs.Fields("consresiduo").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("leituraant").Value) Then strSql = strSql & ",`leituraant`=" & Replace(rs.Fields("leituraant").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("fp").Value) Then strSql = strSql & ",`fp`=" & Replace(rs.Fields("fp").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("baseicms").Value) Then strSql = strSql & ",`baseicms`=" & Replace(rs.Fields("baseicms").Value, ",", ".") & " " & vbNewLine
                    ' The grouped base, aliq and vlr columns here and below all follow the numeric
                    ' pattern, e.g. a value of 17,5 is written as 17.5, unquoted.
                    If Not IsDBNull(rs.Fields("aliqicms").Value) Then strSql = strSql & ",`aliqicms`=" & Replace(rs.Fields("aliqicms").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("vlricms").Value) Then strSql = strSql & ",`vlricms`=" & Replace(rs.Fields("vlricms").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("baseicms1").Value) Then strSql = strSql & ",`baseicms1`=" & Replace(rs.Fields("baseicms1").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("aliqicms1").Value) Then strSql = strSql & ",`aliqicms1`=" & Replace(rs.Fields("aliqicms1").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("vlricms1").Value) Then strSql = strSql & ",`vlricms1`=" & Replace(rs.Fields("vlricms1").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("baseicmstotal").Value) Then strSql = strSql & ",`baseicmstotal`=" & Replace(rs.Fields("baseicmstotal").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("vlricmstotal").Value) Then strSql = strSql & ",`vlricmstotal`=" & Replace(rs.Fields("vlricmstotal").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("basepis").Value) Then strSql = strSql & ",`basepis`=" & Replace(rs.Fields("basepis").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("aliqpis").Value) Then strSql = strSql & ",`aliqpis`=" & Replace(rs.Fields("aliqpis").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("vlrpis").Value) Then strSql = strSql & ",`vlrpis`=" & Replace(rs.Fields("vlrpis").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("basecofins").Value) Then strSql = strSql & ",`basecofins`=" & Replace(rs.Fields("basecofins").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("aliqcofins").Value) Then strSql = strSql & ",`aliqcofins`=" & Replace(rs.Fields("aliqcofins").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("vlrcofins").Value) Then strSql = strSql & ",`vlrcofins`=" & Replace(rs.Fields("vlrcofins").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("diasconsumo").Value) Then strSql = strSql & ",`diasconsumo`=" & Replace(rs.Fields("diasconsumo").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("vlrdiario").Value) Then strSql = strSql & ",`vlrdiario`=" & Replace(rs.Fields("vlrdiario").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("mediaconsumodiario").Value) Then strSql = strSql & ",`mediaconsumodiario`=" & Replace(rs.Fields("mediaconsumodiario").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("maiorconsumo").Value) Then strSql = strSql & ",`maiorconsumo`=" & Replace(rs.Fields("maiorconsumo").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("mediaconsumo3meses").Value) Then strSql = strSql & ",`mediaconsumo3meses`=" & Replace(rs.Fields("mediaconsumo3meses").Value, ",", ".") & " " & vbNewLine
                    ' ocorrencia, codbarra and dvcodbarra are written as quoted text, so a digit
                    ' string is stored with every character as read rather than as a converted
                    ' number.
                    If Not IsDBNull(rs.Fields("ocorrencia").Value) Then strSql = strSql & ",`ocorrencia`='" & rs.Fields("ocorrencia").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("codbarra").Value) Then strSql = strSql & ",`codbarra`='" & rs.Fields("codbarra").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("dvcodbarra").Value) Then strSql = strSql & ",`dvcodbarra`='" & rs.Fields("dvcodbarra").Value & "'" & vbNewLine
                    ' mensagem is passed through textoSql before being quoted, the same helper
                    ' used for distrito, bairro, rua and both JSON columns. The other text columns
                    ' are inserted either as read or with only quote doubling.
                    If Not IsDBNull(rs.Fields("mensagem").Value) Then strSql = strSql & ",`mensagem`='" & textoSql(rs.Fields("mensagem").Value) & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("valorpend").Value) Then strSql = strSql & ",`valorpend`=" & Replace(rs.Fields("valorpend").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("totalpend").Value) Then strSql = strSql & ",`totalpend`=" & Replace(rs.Fields("totalpend").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("dec_meta").Value) Then strSql = strSql & ",`dec_meta`=" & Replace(rs.Fields("dec_meta").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("dec_rea").Value) Then strSql = strSql & ",`dec_rea`=" & Replace(rs.Fields("dec_rea").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("fec_meta").Value) Then strSql = strSql & ",`fec_meta`=" & Replace(rs.Fields("fec_meta").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("fec_rea").Value) Then strSql = strSql & ",`fec_rea`=" & Replace(rs.Fields("fec_rea").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("dic_meta").Value) Then strSql = strSql & ",`dic_meta`=" & Replace(rs.Fields("dic_meta").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("dic_rea").Value) Then strSql = strSql & ",`dic_rea`=" & Replace(rs.Fields("dic_rea").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("fic_meta").Value) Then strSql = strSql & ",`fic_meta`=" & Replace(rs.Fields("fic_meta").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("fic_rea").Value) Then strSql = strSql & ",`fic_rea`=" & Replace(rs.Fields("fic_rea").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("dmic").Value) Then strSql = strSql & ",`dmic`=" & Replace(rs.Fields("dmic").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("dmicM").Value) Then strSql = strSql & ",`dmicM`=" & Replace(rs.Fields("dmicM").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("dmic_rea").Value) Then strSql = strSql & ",`dmic_rea`=" & Replace(rs.Fields("dmic_rea").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("refindicador").Value) Then strSql = strSql & ",`refindicador`='" & rs.Fields("refindicador").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("cidade").Value) Then strSql = strSql & ",`cidade`='" & rs.Fields("cidade").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("distrito").Value) Then strSql = strSql & ",`distrito`='" & textoSql(rs.Fields("distrito").Value) & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("bairro").Value) Then strSql = strSql & ",`bairro`='" & textoSql(rs.Fields("bairro").Value) & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("rua").Value) Then strSql = strSql & ",`rua`='" & textoSql(rs.Fields("rua").Value) & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("numero").Value) Then strSql = strSql & ",`numero`='" & rs.Fields("numero").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("complement").Value) Then strSql = strSql & ",`complement`='" & Replace(rs.Fields("complement").Value, "'", "''") & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("cep").Value) Then strSql = strSql & ",`cep`='" & rs.Fields("cep").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("uf").Value) Then strSql = strSql & ",`uf`='" & rs.Fields("uf").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("quadra").Value) Then strSql = strSql & ",`quadra`='" & rs.Fields("quadra").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("lote").Value) Then strSql = strSql & ",`lote`='" & rs.Fields("lote").Value & "'" & vbNewLine
                    ' entrega is written as an unquoted number, while the delivery address fields
                    ' after it are quoted text in the same way as the main address block above.
                    If Not IsDBNull(rs.Fields("entrega").Value) Then strSql = strSql & ",`entrega`=" & Replace(rs.Fields("entrega").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("cid_entrega").Value) Then strSql = strSql & ",`cid_entrega`='" & rs.Fields("cid_entrega").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("dis_entrega").Value) Then strSql = strSql & ",`dis_entrega`='" & rs.Fields("dis_entrega").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("bai_entrega").Value) Then strSql = strSql & ",`bai_entrega`='" & rs.Fields("bai_entrega").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("end_entrega").Value) Then strSql = strSql & ",`end_entrega`='" & rs.Fields("end_entrega").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("num_entrega").Value) Then strSql = strSql & ",`num_entrega`='" & rs.Fields("num_entrega").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("compl_entrega").Value) Then strSql = strSql & ",`compl_entrega`='" & Replace(rs.Fields("compl_entrega").Value, "'", "''") & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("cep_entrega").Value) Then strSql = strSql & ",`cep_entrega`='" & rs.Fields("cep_entrega").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("uf_entrega").Value) Then strSql = strSql & ",`uf_entrega`='" & rs.Fields("uf_entrega").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("qua_entrega").Value) Then strSql = strSql & ",`qua_entrega`='" & rs.Fields("qua_entrega").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("lot_entrega").Value) Then strSql = strSql & ",`lot_entrega`='" & rs.Fields("lot_entrega").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("cpf_cnpj").Value) Then strSql = strSql & ",`cpf_cnpj`='" & rs.Fields("cpf_cnpj").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("rg_ie").Value) Then strSql = strSql & ",`rg_ie`='" & rs.Fields("rg_ie").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("tensao").Value) Then strSql = strSql & ",`tensao`='" & rs.Fields("tensao").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("grupo").Value) Then strSql = strSql & ",`grupo`='" & rs.Fields("grupo").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("ta").Value) Then strSql = strSql & ",`ta`='" & rs.Fields("ta").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("mesmaiorconsumo").Value) Then strSql = strSql & ",`mesmaiorconsumo`='" & rs.Fields("mesmaiorconsumo").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("menorconsumo").Value) Then strSql = strSql & ",`menorconsumo`='" & rs.Fields("menorconsumo").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("mesmenorconsumo").Value) Then strSql = strSql & ",`mesmenorconsumo`='" & rs.Fields("mesmenorconsumo").Value & "'" & vbNewLine
                    ' ordimp and auximp go through the same comma-to-dot replacement as the
                    ' decimal columns. A whole number has no comma, so its text is unchanged, e.g.
                    ' 42 stays 42.
                    If Not IsDBNull(rs.Fields("ordimp").Value) Then strSql = strSql & ",`ordimp`=" & Replace(rs.Fields("ordimp").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("auximp").Value) Then strSql = strSql & ",`auximp`=" & Replace(rs.Fields("auximp").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("leitura_kvarh_anterior").Value) Then strSql = strSql & ",`leitura_kvarh_anterior`=" & Replace(rs.Fields("leitura_kvarh_anterior").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("leitura_kvarh_atual").Value) Then strSql = strSql & ",`leitura_kvarh_atual`=" & Replace(rs.Fields("leitura_kvarh_atual").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("consumo_kvarh").Value) Then strSql = strSql & ",`consumo_kvarh`=" & Replace(rs.Fields("consumo_kvarh").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("conjunto").Value) Then strSql = strSql & ",`conjunto`='" & rs.Fields("conjunto").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("banident").Value) Then strSql = strSql & ",`banident`='" & rs.Fields("banident").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("ret_irpj").Value) Then strSql = strSql & ",`ret_irpj`=" & Replace(rs.Fields("ret_irpj").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("ret_pis").Value) Then strSql = strSql & ",`ret_pis`=" & Replace(rs.Fields("ret_pis").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("ret_csll").Value) Then strSql = strSql & ",`ret_csll`=" & Replace(rs.Fields("ret_csll").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("ret_cofins").Value) Then strSql = strSql & ",`ret_cofins`=" & Replace(rs.Fields("ret_cofins").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("valorliq").Value) Then strSql = strSql & ",`valorliq`=" & Replace(rs.Fields("valorliq").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("segvia").Value) Then strSql = strSql & ",`segvia`=" & Replace(rs.Fields("segvia").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("nomemaquina").Value) Then strSql = strSql & ",`nomemaquina`='" & rs.Fields("nomemaquina").Value & "'" & vbNewLine
                    ' The comp_* columns are each copied on their own with the numeric pattern,
                    ' e.g. 12,30 becomes 12.30.
                    If Not IsDBNull(rs.Fields("comp_energia").Value) Then strSql = strSql & ",`comp_energia`=" & Replace(rs.Fields("comp_energia").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("comp_transmissao").Value) Then strSql = strSql & ",`comp_transmissao`=" & Replace(rs.Fields("comp_transmissao").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("comp_distribuicao").Value) Then strSql = strSql & ",`comp_distribuicao`=" & Replace(rs.Fields("comp_distribuicao").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("comp_encargos_setoriais").Value) Then strSql = strSql & ",`comp_encargos_setoriais`=" & Replace(rs.Fields("comp_encargos_setoriais").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("comp_perdas").Value) Then strSql = strSql & ",`comp_perdas`=" & Replace(rs.Fields("comp_perdas").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("comp_tributos").Value) Then strSql = strSql & ",`comp_tributos`=" & Replace(rs.Fields("comp_tributos").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("comp_outros").Value) Then strSql = strSql & ",`comp_outros`=" & Replace(rs.Fields("comp_outros").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("valorconsumo").Value) Then strSql = strSql & ",`valorconsumo`=" & Replace(rs.Fields("valorconsumo").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("itensImp").Value) Then strSql = strSql & ",`itensImp`='" & rs.Fields("itensImp").Value & "'" & vbNewLine
                    ' mesanoref is written unquoted as a number, while reaviso_mesano further down
                    ' is quoted text. Each column keeps the literal form used for it here, so a
                    ' change to a column's type needs a matching change to its pattern.
                    If Not IsDBNull(rs.Fields("mesanoref").Value) Then strSql = strSql & ",`mesanoref`=" & Replace(rs.Fields("mesanoref").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("bandeira").Value) Then strSql = strSql & ",`bandeira`=" & Replace(rs.Fields("bandeira").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("leit_irrigante_atual").Value) Then strSql = strSql & ",`leit_irrigante_atual`=" & Replace(rs.Fields("leit_irrigante_atual").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("leit_reverso_atual").Value) Then strSql = strSql & ",`leit_reverso_atual`=" & Replace(rs.Fields("leit_reverso_atual").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("leit_reverso_anter").Value) Then strSql = strSql & ",`leit_reverso_anter`=" & Replace(rs.Fields("leit_reverso_anter").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("kwh_reverso_res").Value) Then strSql = strSql & ",`kwh_reverso_res`=" & Replace(rs.Fields("kwh_reverso_res").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("kwh_reverso_lid").Value) Then strSql = strSql & ",`kwh_reverso_lid`=" & Replace(rs.Fields("kwh_reverso_lid").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("kwh_reverso_fat").Value) Then strSql = strSql & ",`kwh_reverso_fat`=" & Replace(rs.Fields("kwh_reverso_fat").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("mensagem_bandeira").Value) Then strSql = strSql & ",`mensagem_bandeira`='" & rs.Fields("mensagem_bandeira").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("leit_irrigante_anterior").Value) Then strSql = strSql & ",`leit_irrigante_anterior`=" & Replace(rs.Fields("leit_irrigante_anterior").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("kwh_irrigante_lido").Value) Then strSql = strSql & ",`kwh_irrigante_lido`=" & Replace(rs.Fields("kwh_irrigante_lido").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("kwh_irrigante_faturado").Value) Then strSql = strSql & ",`kwh_irrigante_faturado`=" & Replace(rs.Fields("kwh_irrigante_faturado").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("frenteverso").Value) Then strSql = strSql & ",`frenteverso`=" & Replace(rs.Fields("frenteverso").Value, ",", ".") & " " & vbNewLine
                    ' reaviso_vecto uses the same yyyy-MM-dd date pattern as the other date
                    ' columns and is skipped when null.
                    If Not IsDBNull(rs.Fields("reaviso_vecto").Value) Then strSql = strSql & ",`reaviso_vecto`='" & Format(rs.Fields("reaviso_vecto").Value, "yyyy-MM-dd") & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("reaviso_numnf").Value) Then strSql = strSql & ",`reaviso_numnf`=" & Replace(rs.Fields("reaviso_numnf").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("reaviso_valor").Value) Then strSql = strSql & ",`reaviso_valor`=" & Replace(rs.Fields("reaviso_valor").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("reaviso_mesano").Value) Then strSql = strSql & ",`reaviso_mesano`='" & rs.Fields("reaviso_mesano").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("reaviso_identificador").Value) Then strSql = strSql & ",`reaviso_identificador`='" & rs.Fields("reaviso_identificador").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("reaviso_mensagem").Value) Then strSql = strSql & ",`reaviso_mensagem`='" & rs.Fields("reaviso_mensagem").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("irrigacao_aquicultura").Value) Then strSql = strSql & ",`irrigacao_aquicultura`=" & Replace(rs.Fields("irrigacao_aquicultura").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("livre_verde").Value) Then strSql = strSql & ",`livre_verde`=" & Replace(rs.Fields("livre_verde").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("micro_geracao").Value) Then strSql = strSql & ",`micro_geracao`=" & Replace(rs.Fields("micro_geracao").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("kwh_irrigante_res").Value) Then strSql = strSql & ",`kwh_irrigante_res`=" & Replace(rs.Fields("kwh_irrigante_res").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("nome_conjuge").Value) Then strSql = strSql & ",`nome_conjuge`='" & rs.Fields("nome_conjuge").Value & "'" & vbNewLine
                    ' The ponta, inter and forap readings and residues come in matching pairs and
                    ' all use the numeric pattern, so a comma decimal such as 10,25 reaches MySQL
                    ' as 10.25.
                    If Not IsDBNull(rs.Fields("leitura_anter_ponta").Value) Then strSql = strSql & ",`leitura_anter_ponta`=" & Replace(rs.Fields("leitura_anter_ponta").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("leitura_atual_ponta").Value) Then strSql = strSql & ",`leitura_atual_ponta`=" & Replace(rs.Fields("leitura_atual_ponta").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("leitura_anter_inter").Value) Then strSql = strSql & ",`leitura_anter_inter`=" & Replace(rs.Fields("leitura_anter_inter").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("leitura_atual_inter").Value) Then strSql = strSql & ",`leitura_atual_inter`=" & Replace(rs.Fields("leitura_atual_inter").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("leitura_anter_forap").Value) Then strSql = strSql & ",`leitura_anter_forap`=" & Replace(rs.Fields("leitura_anter_forap").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("leitura_atual_forap").Value) Then strSql = strSql & ",`leitura_atual_forap`=" & Replace(rs.Fields("leitura_atual_forap").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("residuo_ponta").Value) Then strSql = strSql & ",`residuo_ponta`=" & Replace(rs.Fields("residuo_ponta").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("residuo_inter").Value) Then strSql = strSql & ",`residuo_inter`=" & Replace(rs.Fields("residuo_inter").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("residuo_forap").Value) Then strSql = strSql & ",`residuo_forap`=" & Replace(rs.Fields("residuo_forap").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("tarifa_branca").Value) Then strSql = strSql & ",`tarifa_branca`=" & Replace(rs.Fields("tarifa_branca").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("consumo_ponta").Value) Then strSql = strSql & ",`consumo_ponta`=" & Replace(rs.Fields("consumo_ponta").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("consumo_inter").Value) Then strSql = strSql & ",`consumo_inter`=" & Replace(rs.Fields("consumo_inter").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("consumo_forap").Value) Then strSql = strSql & ",`consumo_forap`=" & Replace(rs.Fields("consumo_forap").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("consumoreservado").Value) Then strSql = strSql & ",`consumoreservado`=" & Replace(rs.Fields("consumoreservado").Value, ",", ".") & " " & vbNewLine
                    ' idtipo_bandeira is written unquoted through the decimal replacement, which
                    ' leaves a whole number such as 2 unchanged.
                    If Not IsDBNull(rs.Fields("idtipo_bandeira").Value) Then strSql = strSql & ",`idtipo_bandeira`=" & Replace(rs.Fields("idtipo_bandeira").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("LeitReservadoAnt").Value) Then strSql = strSql & ",`LeitReservadoAnt`=" & Replace(rs.Fields("LeitReservadoAnt").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("LeitReservadoAtu").Value) Then strSql = strSql & ",`LeitReservadoAtu`=" & Replace(rs.Fields("LeitReservadoAtu").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("pagto_governo").Value) Then strSql = strSql & ",`pagto_governo`='" & rs.Fields("pagto_governo").Value & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("perdas").Value) Then strSql = strSql & ",`perdas`=" & Replace(rs.Fields("perdas").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("saldo_arred").Value) Then strSql = strSql & ",`saldo_arred`=" & Replace(rs.Fields("saldo_arred").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("vlrConsumoReservado").Value) Then strSql = strSql & ",`vlrConsumoReservado`=" & Replace(rs.Fields("vlrConsumoReservado").Value, ",", ".") & " " & vbNewLine
                    ' anomes_fat is copied from the source row, so every inserted row carries the
                    ' same period value that the WHERE clause matched, e.g. 202403.
                    If Not IsDBNull(rs.Fields("anomes_fat").Value) Then strSql = strSql & ",`anomes_fat`=" & Replace(rs.Fields("anomes_fat").Value, ",", ".") & " " & vbNewLine
                    If Not IsDBNull(rs.Fields("saldoacumulado").Value) Then strSql = strSql & ",`saldoacumulado`=" & Replace(rs.Fields("saldoacumulado").Value, ",", ".") & " " & vbNewLine
                    ' enviadonf3e is copied unchanged, so each inserted row keeps whatever value
                    ' it had in the copy table.
                    If Not IsDBNull(rs.Fields("enviadonf3e").Value) Then strSql = strSql & ",`enviadonf3e`=" & Replace(rs.Fields("enviadonf3e").Value, ",", ".") & " " & vbNewLine
                    ' Both JSON columns are passed through textoSql before quoting, as the
                    ' free-text address fields are. This is the last pair appended, so the
                    ' statement is complete once it is added.
                    If Not IsDBNull(rs.Fields("jsondadossefaz").Value) Then strSql = strSql & ",`jsondadossefaz`='" & textoSql(rs.Fields("jsondadossefaz").Value) & "'" & vbNewLine
                    If Not IsDBNull(rs.Fields("JSONDADOSSEFAZ_ORI").Value) Then strSql = strSql & ",`JSONDADOSSEFAZ_ORI`='" & textoSql(rs.Fields("JSONDADOSSEFAZ_ORI").Value) & "'" & vbNewLine


                    ' Executar returns False when the statement fails. The routine then warns the
                    ' user, sends ROLLBACK through the same helper, closes the recordset and
                    ' leaves without showing the count, so the success message appears only when
                    ' every row was inserted.
                    If Not classMySQL.Executar(strSql, True, True, False) Then
                        MsgBox("Problemas ao salvar a nota fiscal.", MsgBoxStyle.Exclamation, "Processo cancelado")
                        classMySQL.Executar("ROLLBACK;", True, True, False)
                        rs.Close()
                        Exit Sub
                    End If
                    ' Incremented only after a successful insert, so when the loop completes it
                    ' equals the number of source rows.
                    intContador = intContador + 1
                    ' Advancing only after the insert is needed. Without this call EOF would never
                    ' become true and the same row would be inserted repeatedly.
                    rs.MoveNext()
                End While
            End If
            ' Reached whether the loop ran or was skipped for lack of rows, so the recordset is
            ' closed once on both paths.
            rs.Close()
            ' Reports the count, e.g. Foram importados 37 registros when 37 rows matched. It is
            ' shown only when Consultar succeeded and no insert failed.
            MsgBox("Foram importados " & intContador & " registros", MsgBoxStyle.Information, "Fiscal.NET")
        End If
    End Sub

End Class
