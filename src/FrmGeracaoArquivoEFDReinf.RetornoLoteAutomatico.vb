' Prints a report of EFD-Reinf event submissions for a competence month, and refreshes the status
' of a single submitted event by querying its lot. imprimirRelatorioReinfEnvioArquivos builds one
' four-branch UNION query and passes the recordset to a Crystal report shown in a viewer form.
' RetornoLoteAutomatico reads the event by pkey and type, runs the lot query, and writes the
' returned status back to eventos_reinf. It then calls VerTipoConsultaEventosIdentificacao to pick
' the arguments for CarregarEventosIdentificacao. These methods share form state: txtMesAno,
' lvEventos, vEventoIdentificacao and vTipoEventoIdentificacao.
Imports ADODB
Imports System.IO
Imports System.Windows.Forms.ListViewItem

Imports System.Data.SqlClient
Imports Modulos.classFuncoes
Imports Modulos.classFormatacao
Imports Modulos.classGeral
Imports Modulos.classPrincipal
Imports Modulos.classGlobais
Imports Modulos.classConstantes
Imports Modulos.classIniFile
Imports fiscal.NET.FrmValidacaoEmailMovimento
Imports System.Threading
Imports System.Drawing.Graphics
Imports System.Drawing
Imports System.Drawing.Printing

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

#Region "Métodos"
    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling backslashes and single
    ''' quotes, so O'Neil\x becomes O''Neil\\x. Nothing passes through unchanged, and an empty
    ''' string stays empty.
    ''' </summary>
    Private Function EscaparValorSql(valor As String) As String
        If valor Is Nothing Then
            Return valor
        End If
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub imprimirRelatorioReinfEnvioArquivos()
        Try

            Dim rs As ADODB.Recordset = New ADODB.Recordset
            Dim strSQL As String = ""
            Dim strEmp As String = ""
            Dim strMesAno As String = String.Empty
            Dim cr As New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Dim iArq As String = "\rel\RelReinfEnvioArquivos.rpt"

            ' txtMesAno is read as MMYYYY, so the first two characters are the month and the last
            ' four the year. This line rearranges them into YYYYMM to match the ano_mes columns.
            ' It runs before the empty check, but Right and Left return an empty string for short
            ' input rather than failing.
            strMesAno = Microsoft.VisualBasic.Right(txtMesAno.Text, 4) & Microsoft.VisualBasic.Left(txtMesAno.Text, 2)

            If txtMesAno.Text.Length <= 0 Then
                MsgBox("Selecione o mês/ano da Competência para geração do relatório.", vbCritical, "Fiscal.Net")
                txtMesAno.Focus()
                Exit Sub
            End If

            Cursor = Cursors.WaitCursor
            ' Each of the four SELECT branches repeats the empresa subqueries, so every row
            ' carries the company logo, name and CNPJ the report needs.
            strSQL = "Select "
            strSQL = strSQL & "(Select logotipo from empresa) As logoEmp, "
            strSQL = strSQL & "(Select razao_social from empresa) As razaoEmp, "
            strSQL = strSQL & "(Select cnpj_formatado from empresa) As cnpj_formatado, "
            ' Mid takes characters 1-2 and 3-6 of the MMYYYY text, and the literal becomes MM/YYYY
            ' for display.
            strSQL = strSQL & "'" & EscaparValorSql(Microsoft.VisualBasic.Mid(txtMesAno.Text, 1, 2) & "/" & Microsoft.VisualBasic.Mid(txtMesAno.Text, 3, 4)) & "' As competencia, "
            strSQL = strSQL & "'4010' as arquivo, "
            strSQL = strSQL & "'Pagamentos/créditos a Beneficiário Pessoa Física' as descricao, "
            strSQL = strSQL & "pag.cpf_benef as cpf_cnpj, "
            strSQL = strSQL & "e.status as resultado, "
            strSQL = strSQL & "e.recibo as numero_recibo, "
            strSQL = strSQL & "e.data as data_envio, "
            strSQL = strSQL & "upper(ev.usuario) as usuario "
            strSQL = strSQL & "From eventos_reinf e "
            ' The inner join keeps only events that have a payment row with the same id. The left
            ' join keeps events with no arquivo row, and those rows get a null usuario.
            strSQL = strSQL & "Inner Join pagamento_beneficiario pag ON e.identificador = pag.id "
            strSQL = strSQL & "Left Join arquivo_reinf_r_4010 ev ON e.id_evento_reinf = ev.id "
            strSQL = strSQL & "Where pag.ano_mes = '" & EscaparValorSql(strMesAno) & "' "
            ' The first six characters of evento, such as R-4010, select this branch's event type,
            ' so events of another type that share an identificador are not mixed in.
            strSQL = strSQL & "And Substring(e.evento,1,6) = 'R-4010' "
            ' UNION, not UNION ALL, so rows identical across all columns appear only once.
            strSQL = strSQL & "Union "
            strSQL = strSQL & "Select "
            strSQL = strSQL & "(Select logotipo from empresa) As logoEmp, "
            strSQL = strSQL & "(Select razao_social from empresa) As razaoEmp, "
            strSQL = strSQL & "(Select cnpj_formatado from empresa) As cnpj_formatado, "
            strSQL = strSQL & "'" & EscaparValorSql(Microsoft.VisualBasic.Mid(txtMesAno.Text, 1, 2) & "/" & Microsoft.VisualBasic.Mid(txtMesAno.Text, 3, 4)) & "' As competencia, "
            strSQL = strSQL & "'4020' as arquivo, "
            strSQL = strSQL & "'Pagamentos/créditos a beneficiário pessoa jurídica' as descricao, "
            strSQL = strSQL & "pag.cnpjBenef as cpf_cnpj, "
            strSQL = strSQL & "e.status as resultado, "
            strSQL = strSQL & "e.recibo as numero_recibo, "
            strSQL = strSQL & "e.data as data_envio, "
            strSQL = strSQL & "upper(ev.usuario) as usuario "
            strSQL = strSQL & "From eventos_reinf e "
            strSQL = strSQL & "Inner Join pagamento_beneficiario_juridico pag ON e.identificador = pag.id "
            strSQL = strSQL & "Left Join arquivo_reinf_r_4020 ev ON e.id_evento_reinf = ev.id "
            strSQL = strSQL & "Where pag.ano_mes = '" & EscaparValorSql(strMesAno) & "' "
            strSQL = strSQL & "And Substring(e.evento,1,6) = 'R-4020' "
            strSQL = strSQL & "Union "
            strSQL = strSQL & "Select "
            strSQL = strSQL & "(Select logotipo from empresa) As logoEmp, "
            strSQL = strSQL & "(Select razao_social from empresa) As razaoEmp, "
            strSQL = strSQL & "(Select cnpj_formatado from empresa) As cnpj_formatado, "
            strSQL = strSQL & "'" & EscaparValorSql(Microsoft.VisualBasic.Mid(txtMesAno.Text, 1, 2) & "/" & Microsoft.VisualBasic.Mid(txtMesAno.Text, 3, 4)) & "' As competencia, "
            strSQL = strSQL & "'4080' as arquivo, "
            strSQL = strSQL & "'Retenção no Recebimento' as descricao, "
            strSQL = strSQL & "pag.cnpjFont as cpf_cnpj, "
            strSQL = strSQL & "e.status as resultado, "
            strSQL = strSQL & "e.recibo as numero_recibo, "
            strSQL = strSQL & "e.data as data_envio, "
            strSQL = strSQL & "upper(ev.usuario) as usuario "
            strSQL = strSQL & "From eventos_reinf e "
            strSQL = strSQL & "Inner Join retencao_recebimento pag ON e.identificador = pag.id "
            strSQL = strSQL & "Left Join arquivo_reinf_r_4080 ev ON e.id_evento_reinf = ev.id "
            strSQL = strSQL & "Where pag.ano_mes = '" & EscaparValorSql(strMesAno) & "' "
            strSQL = strSQL & "And Substring(e.evento,1,6) = 'R-4080' "
            strSQL = strSQL & "Union "
            strSQL = strSQL & "Select "
            strSQL = strSQL & "(Select logotipo from empresa) As logoEmp, "
            strSQL = strSQL & "(Select razao_social from empresa) As razaoEmp, "
            strSQL = strSQL & "(Select cnpj_formatado from empresa) As cnpj_formatado, "
            strSQL = strSQL & "'" & EscaparValorSql(Microsoft.VisualBasic.Mid(txtMesAno.Text, 1, 2) & "/" & Microsoft.VisualBasic.Mid(txtMesAno.Text, 3, 4)) & "' As competencia, "
            strSQL = strSQL & "'2010' as arquivo, "
            strSQL = strSQL & "'Retenção Contribuição Previdenciária - Serviços Tomados' as descricao, "
            ' Removes dots, slashes and hyphens from the stored CNPJ, so 12.345.678/0001-90
            ' becomes 12345678000190.
            strSQL = strSQL & "replace(replace(replace(pag.cnpj,'.',''),'/',''),'-','') as cpf_cnpj, "
            strSQL = strSQL & "e.status as resultado, "
            strSQL = strSQL & "e.recibo as numero_recibo, "
            strSQL = strSQL & "e.data as data_envio, "
            strSQL = strSQL & "upper(ev.usuario) as usuario "
            strSQL = strSQL & "From eventos_reinf e "
            strSQL = strSQL & "Inner Join cadastro_reinf_r_2010 pag ON e.identificador = pag.id "
            strSQL = strSQL & "Left Join arquivo_reinf_r_2010 ev ON e.id_evento_reinf = ev.id "
            strSQL = strSQL & "Where pag.ano_mes = '" & EscaparValorSql(strMesAno) & "' "
            strSQL = strSQL & "And Substring(e.evento,1,6) = 'R-2010' "

            ' A failed query and an empty result show the same message, and the report is only
            ' opened when rows exist.
            If Modulos.classMySQL.Consultar(strSQL, rs, True, True) = True Then
                If rs.RecordCount > 0 Then
                    ' The .rpt file is looked up relative to the application directory; if it is
                    ' missing, the user is told and nothing is shown.
                    If File.Exists(My.Application.Info.DirectoryPath & iArq) Then
                        cr.Load(My.Application.Info.DirectoryPath & iArq)
                        cr.SetDataSource(rs)
                        ' The header subreport needs its own data source, built by
                        ' GetCabecalhoRelatorio, separate from the main recordset.
                        cr.Subreports("relatorioCabecalhoPadrao.rpt").SetDataSource(Modulos.classPrincipal.GetCabecalhoRelatorio("Título", "Sub-Título", ""))
                        Cursor = Cursors.Default
                        Dim frmR As New Apoio.UI.frmRelatorio

                        frmR.cryRpt = cr
                        ' Shown non-modally with this form as owner, so the method returns as soon
                        ' as the viewer opens.
                        frmR.Show(Me)
                    Else
                        MsgBox("Relatório não encontrado.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                Else
                    MsgBox("Sem Informações para geração do relatório.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                MsgBox("Sem Informações para geração do relatório.", MsgBoxStyle.Critical, "Fiscal.Net")
                Cursor = Cursors.Default
                Exit Sub
            End If

            Cursor = Cursors.Default
        Catch ex As Exception
            ' Any error is reported to the user and the wait cursor is reset, so the form is not
            ' left busy.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btPararThread_Click(sender As Object, e As EventArgs) Handles btPararThread.Click
        ' Aborts the thread held in T1 at whatever point it is running.
        T1.Abort()
    End Sub

    ''' <summary>
    ''' Refreshes one event's status from its lot. Every exit path is silent, and the empty Catch
    ''' swallows any exception, so a failure leaves the row and the list as they were.
    ''' </summary>
    Private Sub RetornoLoteAutomatico(strVpkey As String, strTipoEvento As String)
        Try
            Dim strSQL As String = String.Empty
            Dim rs As New ADODB.Recordset
            Dim strEvento As String = String.Empty
            Dim strLote As String = String.Empty
            Dim strRet As String = String.Empty
            Dim strID As String = String.Empty
            Dim statusCons As String = String.Empty
            Dim vRetorno As Object
            Dim statusRet As String = String.Empty
            Dim numeroRecibo As String = String.Empty
            Dim strChecagem As String = String.Empty

            ' Both keys are required; an empty pkey or type ends the method before any query.
            If strVpkey = String.Empty Then
                Exit Sub
            End If

            If strTipoEvento = String.Empty Then
                Exit Sub
            End If

            strSQL = ""
            strSQL = strSQL & "Select " & vbCrLf
            ' Characters 3-6 of evento give the numeric code, for example R-2010 gives 2010.
            ' strTipoEvento must be that same code, because it is compared here and also names the
            ' table arquivo_reinf_r_2010.
            strSQL = strSQL & "Substring(`e`.`evento`,3,4) As evento, " & vbCrLf
            strSQL = strSQL & "`ev`.id_lote As id_lote, " & vbCrLf
            strSQL = strSQL & "`e`.`id` As id_evento, " & vbCrLf
            strSQL = strSQL & "`e`.`status` As status " & vbCrLf
            strSQL = strSQL & "From `eventos_reinf` `e` " & vbCrLf
            ' Backticks in the type are doubled because it is spliced in as a quoted MySQL table
            ' name rather than a value.
            strSQL = strSQL & "Inner Join `arquivo_reinf_r_" & strTipoEvento.Replace("`", "``") & "` `ev` ON `e`.`id_evento_reinf` = `ev`.`id` And Substring(`e`.`evento`,3,4) = '" & EscaparValorSql(strTipoEvento) & "' " & vbCrLf
            strSQL = strSQL & "Where `e`.`pkey` = '" & EscaparValorSql(strVpkey) & "' "
            classMySQL.Consultar(strSQL, rs, True, True)

            ' Only the first returned row is used, and no row ends the method.
            If rs.RecordCount > 0 Then
                strEvento = IIf(IsDBNull(rs!evento) = True, "", rs!evento)
                strLote = IIf(IsDBNull(rs!id_lote) = True, "", rs!id_lote)
                strID = IIf(IsDBNull(rs!id_evento) = True, "", rs!id_evento)
                statusCons = IIf(IsDBNull(rs!status) = True, "", rs!status)
            Else
                Exit Sub
            End If

            ' Without an event code or a lot id there is nothing to consult, so the method stops.
            If strEvento = String.Empty Then
                Exit Sub
            End If

            If strLote = String.Empty Then
                Exit Sub
            End If
            ' An event whose stored status is already AUTORIZADO, in any case, is not consulted
            ' again, and the list is not reloaded.
            If statusCons.ToUpper <> "AUTORIZADO" Then
                ' The result is compared against PROCESSADO and EMPROCESSAMENTO exactly, and
                ' against AUTORIZADO and REJEITADO as prefixes. Any other text updates nothing,
                ' but the list is still reloaded below.
                strChecagem = tecnospeed_consultar_lote_eventos_reinf(strLote, strEvento, 1, False)

                If strChecagem = "PROCESSADO" Then
                    strSQL = "Update eventos_reinf SET "
                    strSQL = strSQL & "status = 'Processado', "
                    strSQL = strSQL & "data_processamento = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' "
                    ' strID came from e.id, and CLng turns it into a number before it goes into
                    ' the WHERE clause.
                    strSQL = strSQL & "Where id = '" & CLng(strID) & "' "
                    ' If the update fails, the method stops here and skips the list reload.
                    If classMySQL.Executar(strSQL, True, True, 0) = False Then
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                ElseIf strChecagem = "EMPROCESSAMENTO" Then
                    strSQL = "Update eventos_reinf SET "
                    strSQL = strSQL & "status = 'EmProcessamento', "
                    strSQL = strSQL & "data_processamento = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' "
                    strSQL = strSQL & "Where id = '" & CLng(strID) & "' "
                    If classMySQL.Executar(strSQL, True, True, 0) = False Then
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                ElseIf Microsoft.VisualBasic.Left(strChecagem, 10) = "AUTORIZADO" Then
                    ' The authorized reply carries status and receipt separated by #, so
                    ' AUTORIZADO#123 stores status AUTORIZADO and recibo 123. The next call then
                    ' finds AUTORIZADO and skips the event.
                    vRetorno = Split(strChecagem, "#", , CompareMethod.Binary)
                    statusRet = vRetorno(0)
                    numeroRecibo = vRetorno(1)
                    strSQL = "Update eventos_reinf SET "
                    strSQL = strSQL & "recibo = '" & EscaparValorSql(numeroRecibo) & "', "
                    strSQL = strSQL & "status = '" & EscaparValorSql(statusRet) & "', "
                    strSQL = strSQL & "data_processamento = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' "
                    strSQL = strSQL & "Where id = '" & CLng(strID) & "' "
                    If classMySQL.Executar(strSQL, True, True, 0) = False Then
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                ElseIf Microsoft.VisualBasic.Left(strChecagem, 9) = "REJEITADO" Then
                    ' A REJEITADO prefix stores a fixed status text; anything after the prefix is
                    ' not kept.
                    strSQL = "Update eventos_reinf SET "
                    strSQL = strSQL & "status = 'Rejeitado no processamento', "
                    strSQL = strSQL & "data_processamento = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' "
                    strSQL = strSQL & "Where id = '" & CLng(strID) & "' "
                    If classMySQL.Executar(strSQL, True, True, 0) = False Then
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            Else
                Exit Sub
            End If
            ' After a status change, the identification list is reloaded using the selected event
            ' and the month, as classified by VerTipoConsultaEventosIdentificacao.
            vTipoEventoIdentificacao = VerTipoConsultaEventosIdentificacao()
            If vTipoEventoIdentificacao = 1 Then
                CarregarEventosIdentificacao(String.Empty, txtMesAno.Text.Trim, vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 2 Then
                CarregarEventosIdentificacao(String.Empty, String.Empty, vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 3 Then
                CarregarEventosIdentificacao(String.Empty, txtMesAno.Text.Trim, String.Empty)
            Else
                CarregarEventosIdentificacao(String.Empty, String.Empty, String.Empty)
            End If
            Exit Sub

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns 1 when both an event and a month are set, 2 for an event only, 3 for a month only,
    ''' and 4 for neither. As a side effect, it sets vEventoIdentificacao to the first column of the
    ''' last selected item. With no selection, that field keeps whatever value it already held.
    ''' </summary>
    Function VerTipoConsultaEventosIdentificacao() As Integer
        Try
            For Each itm As System.Windows.Forms.ListViewItem In lvEventos.SelectedItems
                vEventoIdentificacao = itm.SubItems(0).Text
            Next

            If vEventoIdentificacao <> String.Empty And txtMesAno.Text <> String.Empty Then
                VerTipoConsultaEventosIdentificacao = 1
            ElseIf vEventoIdentificacao <> String.Empty And txtMesAno.Text = String.Empty Then
                VerTipoConsultaEventosIdentificacao = 2
            ElseIf vEventoIdentificacao = String.Empty And txtMesAno.Text <> String.Empty Then
                VerTipoConsultaEventosIdentificacao = 3
            Else
                VerTipoConsultaEventosIdentificacao = 4
            End If
            ' Clears the list selection after it has been read, so the chosen event is kept only
            ' in vEventoIdentificacao.
            For Each itm As System.Windows.Forms.ListViewItem In lvEventos.SelectedItems
                itm.Selected = False
            Next
            Return VerTipoConsultaEventosIdentificacao
        Catch ex As Exception
            ' Any exception maps to 4, which makes the caller reload with every filter empty.
            VerTipoConsultaEventosIdentificacao = 4
            Return VerTipoConsultaEventosIdentificacao
        End Try
    End Function
#End Region

End Class
