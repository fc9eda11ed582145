' Handles menu actions on the selected rows of lvEventosIdentificacao: sending a correction event
' for authorised rows, querying a batch's return, and exporting or viewing a row's XML. Row data
' is read from fixed sub-item positions (status in 3, record id in 8, batch id in 12, type in the
' last four characters of 11), so every method depends on the list's column order. The correction
' path inserts an eventos_reinf row through classMySQL, passes its GUID to the matching GerarR
' generator, then updates that row by GUID and reloads the list. The XML paths get the XML from
' eReinf or from the stored record, then write it into a recreated XMLTemp folder under the
' startup path.
Imports System.Security.Cryptography
Imports System.IO
Imports System.Math
Imports ADODB
Imports Modulos
Imports Modulos.classMySQL
Imports ReinfClientX
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Xml
Imports System.Data.SqlClient

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a correction event for each selected row that has a delivery receipt. It inserts a
    ''' new eventos_reinf row, calls the generator for the row's type, marks the row as sent on
    ''' success, and finally reloads the list. Any exception ends the method and shows its message.
    ''' </summary>
    Private Sub ArquivoRetificacao()

        ' Every failure below, including database or generator exceptions, reaches the single
        ' catch at the end. That catch shows the message and skips the list reload.
        Try

            Dim mySQL As String = String.Empty
            Dim rsEmpresa As New Recordset

            Dim vTipoEvento As Integer = 0

            Dim vEvento As String = String.Empty
            Dim vEventoReinf As String = String.Empty
            Dim vProcessoGuid As String = String.Empty

            Dim vEvento_Arquivo_Reinf As String = String.Empty
            Dim vOrigem_Pkey As String = String.Empty
            Dim vIdentificador As String = String.Empty
            Dim vInformacao_Complementar As String = String.Empty
            Dim vStatus_Reinf As String = String.Empty

            Dim rsEventos_Reinf As New Recordset
            Dim vID_EventosReinf As Integer = 0
            Dim vID_Empresa As Integer = 0
            Dim vIdentificador_Recibo As String = String.Empty
            Dim vData As String = String.Empty

            Dim vEvento_Abertura_Encerramento As Boolean = False

            '_______________________________________________________________________________________
            ' Variável para identificar empresa
            '_______________________________________________________________________________________
            mySQL = "SELECT MAX(IFNULL(`id`,0)) id FROM `empresa` "
            ' The highest empresa id becomes the company for every inserted row. With an empty
            ' table MAX returns NULL, the assignment to Integer throws, and the inner catch falls
            ' back to 0.
            Call classMySQL.Consultar(mySQL, rsEventos_Reinf)

            If rsEventos_Reinf.RecordCount > 0 Then
                Try
                    vID_Empresa = rsEventos_Reinf.Fields("id").Value
                Catch ex As Exception
                    vID_Empresa = 0
                End Try
            End If
            ' The same recordset is reused for the id query inside the loop, so it is closed here
            ' before being filled again.
            rsEventos_Reinf?.Close()

            ' One timestamp is taken before the loop, so every row inserted in one run gets the
            ' same data value. data_envio, by contrast, is read again at each status update.
            vData = Format(Date.Now, "yyyy-MM-dd HH:mm:ss")

            ' Rows are handled one at a time and any rejection exits the whole method. Rows
            ' already processed keep their inserted and updated records, while later selected rows
            ' are skipped and the list is not reloaded.
            For Each item As ListViewItem In lvEventosIdentificacao.SelectedItems

                ' Column 7 must be non-empty for a row to be processed. An empty value ends the
                ' run with the delivery-receipt message.
                If item.SubItems(7).Text <> "" Then

                    ' Only the last four characters of trimmed column 11 decide the type; for
                    ' example "R-1050" gives "1050". If no branch matches, the row is rejected
                    ' and processing stops.
                    If Strings.Right(item.SubItems(11).Text.ToString.Trim, 4) = "1000" Then

                        ' vTipoEvento is an Integer, so the text "1000" is converted to 1000 here.
                        ' It is converted back when concatenated into SQL or compared with the
                        ' strings below.
                        vTipoEvento = "1000"
                        vEvento_Abertura_Encerramento = False

                    ElseIf Strings.Right(item.SubItems(11).Text.ToString.Trim, 4) = "1050" Then
                        vTipoEvento = "1050"
                        vEvento_Abertura_Encerramento = False
                    ElseIf Strings.Right(item.SubItems(11).Text.ToString.Trim, 4) = "1070" Then
                        vTipoEvento = "1070"
                        vEvento_Abertura_Encerramento = False
                    ElseIf Strings.Right(item.SubItems(11).Text.ToString.Trim, 4) = "2010" Then
                        vTipoEvento = "2010"
                        vEvento_Abertura_Encerramento = False
                    ElseIf Strings.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4010" Then
                        vTipoEvento = "4010"
                        vEvento_Abertura_Encerramento = False
                    ElseIf Strings.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4020" Then
                        vTipoEvento = "4020"
                        vEvento_Abertura_Encerramento = False
                    ElseIf Strings.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4040" Then
                        vTipoEvento = "4040"
                        vEvento_Abertura_Encerramento = False
                    ElseIf Strings.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4080" Then
                        vTipoEvento = "4080"
                        vEvento_Abertura_Encerramento = False
                    ElseIf Strings.Right(item.SubItems(11).Text.ToString.Trim, 4) = "2098" Then
                        ' For 2098, 2099 and 4099, vTipoEvento keeps whatever value it had before.
                        ' Only the flag matters, because the open/close check below rejects the
                        ' row before the type is used.
                        vEvento_Abertura_Encerramento = True
                    ElseIf Strings.Right(item.SubItems(11).Text.ToString.Trim, 4) = "2099" Then
                        vEvento_Abertura_Encerramento = True
                    ElseIf Strings.Right(item.SubItems(11).Text.ToString.Trim, 4) = "4099" Then
                        vEvento_Abertura_Encerramento = True
                    Else
                        MsgBox("Evento não está autorizado a gerar arquivo de retificação.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Exit Sub
                    End If

                    ' Column 8 feeds both vOrigem_Pkey and vIdentificador. The first goes into the
                    ' insert as identificador, the second into the generator calls.
                    vIdentificador_Recibo = item.SubItems(16).Text.ToString.Trim
                    vStatus_Reinf = item.SubItems(3).Text.ToString.Trim
                    vOrigem_Pkey = item.SubItems(8).Text.ToString.Trim
                    vIdentificador = item.SubItems(8).Text.ToString.Trim
                    vInformacao_Complementar = item.SubItems(13).Text.ToString.Trim

                    ' Checks run in this order: open/close type, user confirmation, AUTORIZADO
                    ' status, non-empty receipt, then 4020. So the user may confirm a row that is
                    ' then rejected by a later check.
                    If vEvento_Abertura_Encerramento Then
                        MsgBox("Arquivo de abertura/encerramento não pode ser alterado.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Exit Sub
                    End If

                    If MsgBox("Deseja realmente enviar o evento de retificação, para este registro?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Retificação") = MsgBoxResult.No Then
                        Exit Sub
                    End If

                    ' ToUpper makes the status check ignore case, so "Autorizado" also passes. Any
                    ' other status stops the run.
                    If vStatus_Reinf.ToUpper = "AUTORIZADO" Then
                    Else
                        MsgBox("Evento não está autorizado.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Exit Sub
                    End If

                    If vIdentificador_Recibo = String.Empty Then
                        MsgBox("Recibo não está autorizado.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Exit Sub
                    End If

                    ' 4020 rows are rejected before any eventos_reinf row is inserted.
                    If vTipoEvento = "4020" Then
                        MsgBox("Evento não está autorizado a gerar arquivo de retificação.", MsgBoxStyle.Critical, "Fiscal.Net")
                        Exit Sub
                    End If

                    ' The new id is MAX(id)+1. For example, a maximum of 41 gives 42, and an empty
                    ' table gives 0+1 = 1 through the catch. It is read again for each row, after
                    ' the previous row's insert.
                    mySQL = "SELECT Max(Ifnull(id,0)) As Id FROM eventos_reinf "
                    Call classMySQL.Consultar(mySQL, rsEventos_Reinf)

                    If rsEventos_Reinf.RecordCount > 0 Then
                        Try
                            vID_EventosReinf = rsEventos_Reinf.Fields("id").Value
                        Catch ex As Exception
                            vID_EventosReinf = 0
                        End Try
                    End If
                    rsEventos_Reinf?.Close()

                    vID_EventosReinf = vID_EventosReinf + 1
                    ' The GUID becomes the new row's pkey and is passed to the generator. The
                    ' status update after a successful call finds the row by this value alone.
                    vProcessoGuid = GetGUID()

                    mySQL = "insert into eventos_reinf ("
                    ' Values are matched to columns by position. pkey gets the new GUID.
                    ' identificador gets the record id from column 8. evento_arquivo_reinf gets
                    ' the type. info_complementar gets column 13. Keep both lists in the same
                    ' order.
                    mySQL = mySQL & "id, evento, status, data, id_empresa, pkey, identificador, evento_arquivo_reinf, info_complementar, evento_exclusao) Values ("
                    mySQL = mySQL & vID_EventosReinf & ", "
                    ' The evento text is built from the type and the receipt, e.g. type 1050 with
                    ' receipt 123 gives 'S-1050 - Retificação de Eventos - 123.'. Only the text
                    ' values go through EscaparTextoSQL; the numeric type and the GUID are
                    ' inserted as they are.
                    mySQL = mySQL & "'S-" & vTipoEvento & " - " & "Retificação de Eventos" & " - " & EscaparTextoSQL(vIdentificador_Recibo) & ".', "
                    ' The row starts with the reinfPendenteEnvio status. It keeps that status if
                    ' the generator below returns False or raises.
                    mySQL = mySQL & "'" & EscaparTextoSQL(reinfPendenteEnvio) & "', "
                    mySQL = mySQL & "'" & vData & "', "
                    mySQL = mySQL & vID_Empresa & ", "
                    mySQL = mySQL & "'" & vProcessoGuid & "', "
                    mySQL = mySQL & "'" & EscaparTextoSQL(vOrigem_Pkey) & "', "
                    mySQL = mySQL & "'" & vTipoEvento & "', "
                    mySQL = mySQL & "'" & EscaparTextoSQL(vInformacao_Complementar) & "', "
                    ' evento_exclusao is left NULL for correction rows.
                    mySQL = mySQL & "NULL) "

                    Call classMySQL.Executar(mySQL)
                    '_______________________________________________________________________________________

                    '_______________________________________________________________________________________
                    ' Gerar Retificação de Eventos
                    '_______________________________________________________________________________________
                    If vTipoEvento = "1000" Then

                        ' Each generator gets TIPOEVENTORETIFICACAO and returns True on success.
                        ' Only then is the row marked 'Enviado' with the current time.
                        If GerarR1000(TIPOEVENTORETIFICACAO, vProcessoGuid, vIdentificador_Recibo) Then

                            mySQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vProcessoGuid & "' "
                            classMySQL.Executar(mySQL)

                        End If

                    End If

                    If vTipoEvento = "1050" Then

                        ' Argument order differs between generators. GerarR1050 takes the mode
                        ' before the record id, while GerarR1070 takes the record id first.
                        If GerarR1050(TIPOEVENTORETIFICACAO, vIdentificador, vProcessoGuid, vIdentificador_Recibo) Then

                            mySQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vProcessoGuid & "' "
                            classMySQL.Executar(mySQL)

                        End If

                    End If

                    If vTipoEvento = "1070" Then

                        If GerarR1070(vIdentificador, TIPOEVENTORETIFICACAO, vProcessoGuid, vIdentificador_Recibo) Then

                            mySQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vProcessoGuid & "' "
                            classMySQL.Executar(mySQL)

                        End If

                    End If

                    If vTipoEvento = "2010" Then

                        ' GerarR2010 takes the receipt before the GUID, unlike GerarR1000 and
                        ' GerarR1050. It is the only generator here that receives the
                        ' complementary information from column 13.
                        If GerarR2010(vIdentificador, TIPOEVENTORETIFICACAO, vIdentificador_Recibo, vProcessoGuid, vInformacao_Complementar) Then

                            mySQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vProcessoGuid & "' "
                            classMySQL.Executar(mySQL)

                        End If

                    End If

                    If vTipoEvento = "4010" Then

                        ' GerarR4010 uses the same argument order as GerarR2010, but gets an empty
                        ' string in the last position instead of column 13.
                        If GerarR4010(vIdentificador, TIPOEVENTORETIFICACAO, vIdentificador_Recibo, vProcessoGuid, "") Then

                            mySQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vProcessoGuid & "' "
                            classMySQL.Executar(mySQL)

                        End If

                    End If

                    If vTipoEvento = "4040" Then

                        ' GerarR4040 and GerarR4080 both take the record id, mode, receipt and
                        ' GUID, in that order.
                        If GerarR4040(vIdentificador, TIPOEVENTORETIFICACAO, vIdentificador_Recibo, vProcessoGuid) Then

                            mySQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vProcessoGuid & "' "
                            classMySQL.Executar(mySQL)

                        End If

                    End If

                    If vTipoEvento = "4080" Then

                        If GerarR4080(vIdentificador, TIPOEVENTORETIFICACAO, vIdentificador_Recibo, vProcessoGuid) Then

                            mySQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & vProcessoGuid & "' "
                            classMySQL.Executar(mySQL)

                        End If

                    End If

                Else

                    MsgBox("Recibo de entrega não localizado.", MsgBoxStyle.Critical, "Fiscal.Net")
                    Exit Sub

                End If

            Next

            ' The list is reloaded only once every selected row got through. The mode from
            ' VerTipoConsultaEventosIdentificacao decides the filters: mode 1 passes the txtMesAno
            ' text and vEventoIdentificacao, mode 2 only the event, mode 3 only the txtMesAno
            ' text, and any other mode neither.
            vTipoEventoIdentificacao = VerTipoConsultaEventosIdentificacao()

            If vTipoEventoIdentificacao = 1 Then
                CarregarEventosIdentificacao("", txtMesAno.Text.Trim, vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 2 Then
                CarregarEventosIdentificacao("", "", vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 3 Then
                CarregarEventosIdentificacao("", txtMesAno.Text.Trim, "")
            Else
                CarregarEventosIdentificacao("", "", "")
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Checks that at least one row is selected, then runs RetornoLote under the wait cursor. The
    ''' cursor is reset both on normal return and in the catch, so an exception from RetornoLote
    ''' does not leave the wait cursor showing.
    ''' </summary>
    Private Sub mnRetorno_Click(sender As System.Object, e As System.EventArgs) Handles mnRetorno.Click
        Try

            Dim vSelecionado = False

            ' Any selected item sets the flag; the loop never reads the items themselves.
            For Each item As ListViewItem In Me.lvEventosIdentificacao.SelectedItems
                vSelecionado = True
            Next
            If Not vSelecionado Then
                MsgBox("Nenhum registro selecionado!", MsgBoxStyle.Critical, "Fiscal.Net")
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            RetornoLote()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub mnGerar2ArquivoXML_Click(sender As System.Object, e As System.EventArgs) Handles mnGerar2ArquivoXML.Click
        Try

            Gerar2ArquivoXML()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the XML that eReinf reports as sent for the selected row's batch to
    ''' XMLTemp\&lt;protocol&gt;-&lt;key&gt;_Envio.xml, then tells the user where it is. Unlike
    ''' GerarArquivoXML, it requires a batch id and opens no viewer.
    ''' </summary>
    Private Sub Gerar2ArquivoXML()
        Try

            Dim xId_Lote As String = String.Empty
            Dim xStatus As String = String.Empty
            Dim xReciboEntrega As String = String.Empty
            Dim xPKey As String = String.Empty

            Me.Cursor = Cursors.WaitCursor

            ' With several rows selected, each pass overwrites the values, so only the last
            ' selected row is used. With none selected, all values stay empty and the batch-id
            ' check stops the method.
            For Each item As ListViewItem In lvEventosIdentificacao.SelectedItems

                ' The key fragment is the first six characters of column 1 with hyphens removed.
                ' For example, "ab-12cd34" gives "ab-12c" and then "ab12c", so it can be shorter
                ' than six.
                xPKey = Replace(Strings.Left(item.SubItems(1).Text.Trim, 6), "-", "")
                xStatus = item.SubItems(3).Text
                xId_Lote = item.SubItems(12).Text

            Next

            ' This is an exact, case-sensitive comparison: only the text "Aguardando envio" blocks
            ' here. Any other status proceeds if a batch id exists.
            If xStatus = "Aguardando envio" Then
                MsgBox("Evento ainda não foi enviado.", MsgBoxStyle.Exclamation, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If xId_Lote = String.Empty Then
                MsgBox("ID Lote não localizado.", MsgBoxStyle.Exclamation, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' tecnospeed_configuracao_componente_reinf must return True before eReinf is used.
            ' False stops the method with the configuration message.
            If tecnospeed_configuracao_componente_reinf() Then

                ' ConsultarLoteEventos is called twice, once for the sent XML and once for the
                ' protocol. Dots are removed from the protocol and the key fragment is appended,
                ' e.g. protocol 1.234.5 with key ab12c gives 12345-ab12c. The XML goes into the
                ' form field arquivo_xml_gerado, which GerarArquivoXML also writes.
                arquivo_xml_gerado = eReinf.ConsultarLoteEventos(xId_Lote).XmlEnviado.ToString()
                xReciboEntrega = Replace(eReinf.ConsultarLoteEventos(xId_Lote).NumeroProtocolo.ToString, ".", "") & "-" & xPKey

            Else
                MsgBox("Erro na configuração do componente.", MsgBoxStyle.Exclamation, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If arquivo_xml_gerado = String.Empty Then
                MsgBox("Arquivo XML não localizado.", MsgBoxStyle.Exclamation, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If xReciboEntrega = String.Empty Then
                MsgBox("Protocolo não localizado.", MsgBoxStyle.Exclamation, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Dim vArquivoXMLGerar As String = xReciboEntrega & "_Envio.xml"
            Dim vExisteDirTemp As Boolean
            vExisteDirTemp = Directory.Exists(Application.StartupPath & "\XMLTemp")

            ' XMLTemp is deleted with all its contents and recreated on every export, so only the
            ' latest exported file remains there.
            If vExisteDirTemp Then
                Directory.Delete(Application.StartupPath & "\XMLTemp", True)
            End If

            Directory.CreateDirectory(Application.StartupPath & "\XMLTemp")

            Dim vCaminhoArquivoXML As String = Application.StartupPath & "\XMLTemp\" & vArquivoXMLGerar
            ' StreamWriter(path) writes the text as UTF-8, and Close flushes it to the file.
            Dim vArq As New StreamWriter(vCaminhoArquivoXML)

            vArq.Write(arquivo_xml_gerado)
            vArq.Close()

            MsgBox("Arquivo com nome " & vArquivoXMLGerar & " gerado, no diretório " & Application.StartupPath & "\XMLTemp", MsgBoxStyle.Information, "Processo concluído")
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub mnGerarArquivoXML_Click(sender As System.Object, e As System.EventArgs) Handles mnGerarArquivoXML.Click
        Try

            GerarArquivoXML()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the XML of the last selected row in FrmVisualizadorXML. When the row has a batch id,
    ''' the XML is the one sent through eReinf; otherwise it is the stored texto_xml from the
    ''' arquivo_reinf_r table for the row's type.
    ''' </summary>
    Private Sub GerarArquivoXML()
        Try

            Dim xId_Lote As String = String.Empty
            Dim xStatus As String = String.Empty
            Dim xReciboEntrega As String = String.Empty
            Dim xPKey As String = String.Empty
            Dim xIdArquivo As String = String.Empty
            Dim xTabela As String = String.Empty

            Me.Cursor = Cursors.WaitCursor

            For Each item As ListViewItem In lvEventosIdentificacao.SelectedItems

                xPKey = Replace(Strings.Left(item.SubItems(1).Text.Trim, 6), "-", "")
                xStatus = item.SubItems(3).Text
                xId_Lote = item.SubItems(12).Text
                xIdArquivo = item.SubItems(10).Text
                ' The table name comes from the last four characters of column 11, e.g. "R-1070"
                ' gives arquivo_reinf_r_1070.
                xTabela = "arquivo_reinf_r_" & Strings.Right(item.SubItems(11).Text.Trim, 4)

            Next

            ' A pending event whose batch was not sent still has the XML generated for it (its file row).
            If xStatus = "Aguardando envio" AndAlso xIdArquivo = String.Empty Then
                MsgBox("Evento ainda não foi enviado.", MsgBoxStyle.Exclamation, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If xId_Lote = String.Empty Then
                ' No batch id: the batch was never sent, so the component holds no sent XML; the XML generated for
                ' the event is the one its record keeps.
                Dim rsXml As New ADODB.Recordset
                arquivo_xml_gerado = String.Empty
                ' The file id is bound as parameter @p0, while the table name from column 11 is
                ' concatenated into the SQL. Appending "" turns a DBNull texto_xml into an empty
                ' string. That value, like a missing row, then hits the not-found check below.
                If classMySQL.Consultar("SELECT texto_xml FROM " & xTabela & " WHERE id = @p0", rsXml, True, True, {xIdArquivo}) AndAlso Not rsXml.EOF Then arquivo_xml_gerado = rsXml.Fields("texto_xml").Value & ""
                xReciboEntrega = "NaoEnviado-" & xIdArquivo & "-" & xPKey
            ElseIf tecnospeed_configuracao_componente_reinf() Then

                arquivo_xml_gerado = eReinf.ConsultarLoteEventos(xId_Lote).XmlEnviado.ToString()
                xReciboEntrega = Replace(eReinf.ConsultarLoteEventos(xId_Lote).NumeroProtocolo.ToString, ".", "") & "-" & xPKey

            Else
                MsgBox("Erro na configuração do componente.", MsgBoxStyle.Exclamation, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If arquivo_xml_gerado = String.Empty Then
                MsgBox("Arquivo XML não localizado.", MsgBoxStyle.Exclamation, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If xReciboEntrega = String.Empty Then
                MsgBox("Protocolo não localizado.", MsgBoxStyle.Exclamation, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Dim vArquivoXMLGerar As String = xReciboEntrega & ".xml"
            Dim vExisteDirTemp As Boolean
            vExisteDirTemp = Directory.Exists(Application.StartupPath & "\XMLTemp")

            If vExisteDirTemp Then
                Directory.Delete(Application.StartupPath & "\XMLTemp", True)
            End If

            Directory.CreateDirectory(Application.StartupPath & "\XMLTemp")

            ' vArquivoXMLGerar now holds the full path instead of the bare name, because the Uri
            ' below needs an absolute path to form a file URI.
            vArquivoXMLGerar = Application.StartupPath & "\XMLTemp\" & vArquivoXMLGerar
            Dim vArq As New StreamWriter(vArquivoXMLGerar)

            vArq.Write(arquivo_xml_gerado)
            vArq.Close()

            Dim vFrmVisualizadorXML As New FrmVisualizadorXML
            Dim vUrl As New Uri(vArquivoXMLGerar)
            vFrmVisualizadorXML.WebB1.Url = vUrl
            ' The title tells the user whether the XML shown came from the stored record (no batch
            ' id) or from the batch sent through the component.
            vFrmVisualizadorXML.Text = If(xId_Lote = String.Empty, "Visualizador de Arquivo Gerado (não enviado) para o Reinf no formato XML", "Visualizador de Arquivo Enviado ao Reinf no formato XML")
            vFrmVisualizadorXML.Show()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Errors from VisualizarEvento are shown here in the same Erro message box the other menu
    ''' handlers use.
    ''' </summary>
    Private Sub mnVisualizarEvento_Click(sender As System.Object, e As System.EventArgs) Handles mnVisualizarEvento.Click
        Try
            VisualizarEvento()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
