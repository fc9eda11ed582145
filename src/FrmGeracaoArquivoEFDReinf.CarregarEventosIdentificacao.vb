Imports Modulos.ModuloPrincipal
Imports Modulos
Imports System.Xml.XPath
Imports System.Security.Cryptography.X509Certificates
Imports System.Runtime.InteropServices
Imports Apoio
Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills lvEventosIdentificacao with EFD-Reinf events, each joined to its own type's table.
    ''' Lote matches ev.identificacao_evento. DataGeracao is a month/year period. TipoArquivo must
    ''' be one of the exact codes tested below (e.g. "R-2010"), or empty to include every type.
    ''' </summary>
    Private Sub CarregarEventosIdentificacao(Optional Lote As String = "", Optional DataGeracao As String = "", Optional TipoArquivo As String = "")
        ' Work runs in four steps. The batch list is cleared and the settings row is read. Then
        ' one parenthesised SELECT per selected event type is appended to _Sql. If any SELECT was
        ' appended, the combined query runs and each row becomes an item in
        ' lvEventosIdentificacao. Every SELECT uses the same status list, and the batch and period
        ' filters are added only when those arguments are non-empty.
        Try

            ' _Sql first holds the settings query and is then cleared and rebuilt as the union of
            ' per-type SELECTs.
            Dim _Sql As String = String.Empty
            ' A single Recordset serves both the settings query and the event query, so it is
            ' closed between the two and again after the event rows are read.
            Dim rs As New ADODB.Recordset
            ' The holders for the generation, sending, processing and event dates are only tested
            ' for emptiness in the loop. The text shown in each date column is formatted again
            ' from the field itself.
            Dim _DataGeracao As String = String.Empty
            Dim _DataEnvio As String = String.Empty
            Dim _DataProcessamento As String = String.Empty
            Dim _Status As String = String.Empty
            Dim _Protocolo_envio As String = String.Empty
            Dim _DataEvento As String = String.Empty
            Dim _Ambiente As String = String.Empty
            Dim _cont As Integer = 0
            ' The period is rebuilt from its first two characters (month) and its last four
            ' (year). So "03/2024" and "032024" both become "032024", and the filters below rely
            ' on that MMyyyy shape.
            Dim _DataEventoComplementar As String = If(DataGeracao = "", "", Microsoft.VisualBasic.Left(DataGeracao, 2).ToString.PadLeft(2, "0") & Microsoft.VisualBasic.Right(DataGeracao, 4))
            ' The period is also concatenated into the SQL. Only backslashes and single quotes are
            ' removed from it; nothing else about its content is checked.
            DataGeracao = Replace(Replace(_DataEventoComplementar, "\", ""), "'", "")
            ' Lote goes inside a quoted MySQL literal, so backslashes and single quotes are
            ' doubled. Trim is applied later, after this escaping.
            Lote = Replace(Replace(Lote, "\", "\\"), "'", "''")
            ' The batch list is emptied on every call, even though this method fills only
            ' lvEventosIdentificacao.
            lvEventosLote.Items.Clear()

            ' Only the ambiente field of the first row of configuracoes_reinf is read; any other
            ' columns and rows are ignored.
            _Sql = "Select * From configuracoes_reinf "
            ' The Boolean returned by Consultar is not checked here. Whether ambiente is read
            ' depends only on RecordCount.
            classMySQL.Consultar(_Sql, rs, True, True)
            If rs.RecordCount > 0 Then
                Try
                    ' The first two characters of ambiente are converted with CInt. A stored "02"
                    ' gives 2, which is kept as the text "2" because _Ambiente is a String.
                    _Ambiente = CInt(Microsoft.VisualBasic.Left(rs.Fields("ambiente").Value, 2))
                Catch ex As Exception
                    ' Any failure of that conversion, for example when the first two characters
                    ' are not a number, falls back to 1.
                    _Ambiente = 1
                End Try
            End If
            ' The same Recordset is reopened for the event query. ADODB raises an error when Open
            ' is called on a recordset that is still open, so it has to be closed here.
            If rs IsNot Nothing Then rs.Close()
            ' This list goes straight into IN (...). Each value needs its quotes and a comma
            ' before the next, with none after the last. A status accepted here but missing from
            ' the CASE below, such as '0', gets a NULL situacao and shows as an empty Situação
            ' column.
            _Status = "'" & "0" & "', "
            _Status = _Status & "'" & "ARQUIVO GERADO" & "', "
            _Status = _Status & "'" & "pendenteEnvio" & "', "
            _Status = _Status & "'" & "Enviado" & "', "
            _Status = _Status & "'" & "Lote Recebido com Sucesso." & "', "
            _Status = _Status & "'" & "Rejeitado no processamento" & "', "
            _Status = _Status & "'" & "Erro no serviço" & "', "
            _Status = _Status & "'" & "Processado com advertência" & "', "
            _Status = _Status & "'" & "Autorizado" & "', "
            ' The final entry closes the list without a trailing comma. It repeats '0', and IN
            ' treats a repeated value the same as a single one.
            _Status = _Status & "'" & "0" & "'"

            _cont = 0
            ' Clearing _Sql matters because it still holds the settings query, and every block
            ' except R-1000 appends to it with &. With TipoArquivo "R-2010", the R-1000 block is
            ' skipped and _cont is still 0, so no UNION is added. The R-2010 SELECT must then
            ' start from an empty string.
            _Sql = ""

            'R-1000

            If TipoArquivo = "R-1000" Or TipoArquivo = "" Then

            ' Each parenthesised SELECT is joined to the one before it with UNION. All blocks must
            ' return the same columns in the same order, and the result's column names come from
            ' the first block emitted. UNION also drops rows that are identical in every column.
            _Sql = "(Select e.id, e.evento As tipo, '' As Nome, e.usuario, "
            ' The CASE folds two stored statuses into 'Aguardando envio' and two into 'Enviado -
            ' Aguardando processamento', and passes the other four through with the same text. It
            ' has no ELSE branch. All twelve blocks repeat this CASE word for word, so changing a
            ' label means editing it in each one.
            _Sql = _Sql & "Case "
            _Sql = _Sql & "when (e.status = 'PendenteEnvio') then 'Aguardando envio' "
            _Sql = _Sql & "when (e.status = 'ARQUIVO GERADO') then 'Aguardando envio' "
            _Sql = _Sql & "when (e.status = 'Enviado') then 'Enviado - Aguardando processamento' "
            _Sql = _Sql & "when (e.status = 'Lote Recebido com Sucesso.') then 'Enviado - Aguardando processamento' "
            _Sql = _Sql & "when (e.status = 'Rejeitado no processamento') then 'Rejeitado no processamento' "
            _Sql = _Sql & "when (e.status = 'Erro no serviço') then 'Erro no serviço' "
            _Sql = _Sql & "when (e.status = 'Processado com advertência') then 'Processado com advertência' "
            _Sql = _Sql & "when (e.status = 'Autorizado') then 'Autorizado' "
            _Sql = _Sql & "End As situacao, "
            ' Substring(e.evento,1,6) keeps the event code, so an evento of "R-2010", or any
            ' longer text starting with it, yields "R-2010" as evento_reinf. ambiente is the
            ' literal 'Produção' for every row, and ev.protocolo_envio is renamed recibo, the name
            ' the loop reads.
            _Sql = _Sql & "ev.data_geracao, 'Produção' As ambiente, e.data_envio, e.data_processamento, ev.protocolo_envio as recibo, e.identificador, e.id_evento_reinf, Substring(e.evento,1,6) As evento_reinf, "
            ' With this line the select list has 18 columns. UNION needs the same count in every
            ' block, and the loop below reads them by these alias names.
            _Sql = _Sql & "ev.id_lote, e.info_complementar, e.data, e.evento_exclusao, ev.protocolo_retorno "
            ' e is the shared event table. The blocks differ only in the type table joined as ev,
            ' the code in the join and, for three types, the period filter.
            _Sql = _Sql & "From eventos_reinf e "
            ' The type check on Substring(e.evento,3,4) stops an event from joining a row in
            ' another type's table that has the same id. MySQL SUBSTRING is 1-based, so for an
            ' evento starting "R-1000" it reads "1000". Every block repeats this join with its own
            ' code and its own table.
            _Sql = _Sql & "Inner Join arquivo_reinf_r_1000 ev ON e.id_evento_reinf = ev.id And Substring(e.evento,3,4) = '1000' "
            ' Where 1 = 1 lets each optional condition start with And, whether or not an earlier
            ' one was added.
            _Sql = _Sql & "Where 1 = 1 "
            ' Every block uses the same _Status list, so the statuses shown are changed in one
            ' place. A status added there also needs a CASE branch in each block to get a Situação
            ' label.
            _Sql = _Sql & "And e.status in (" & _Status.Trim & ") "
            ' Trace: " 12'3 " becomes " 12''3 " after escaping, and Trim gives "12''3". The
            ' condition is then ev.identificacao_evento = '12''3', which MySQL reads as 12'3.
            If Lote <> "" Then _Sql = _Sql & "And ev.identificacao_evento = '" & Lote.Trim & "' "
            ' R-1000, R-4010 and R-4020 match the period against e.info_complementar as yyyyMM, so
            ' "032024" is compared with "202403". The other types compare the first seven
            ' characters of ev.data_geracao with "2024-03", which relies on that column reading as
            ' yyyy-MM-dd.
            If DataGeracao <> "" Then _Sql = _Sql & "And e.info_complementar = '" & Microsoft.VisualBasic.Right(DataGeracao, 4) & Microsoft.VisualBasic.Left(DataGeracao, 2) & "' "
            ' The closing parenthesis ends this block's SELECT; the next block's UNION is written
            ' after it.
            _Sql = _Sql & ") "
            ' _cont records that a SELECT has already been emitted. Later blocks put UNION in
            ' front only when it is 1, and the query runs only if at least one block was added.
            _cont = 1
            End If

            'R-1050

            If TipoArquivo = "R-1050" Or TipoArquivo = "" Then
                ' UNION is written only when an earlier block set _cont, so the query text never
                ' starts with it. With TipoArquivo "" the text reads "(Select … 1000 …) UNION
                ' (Select … 1050 …)".
                If _cont = 1 Then _Sql = _Sql & "UNION "
                _Sql = _Sql & "(Select e.id, e.evento As tipo,  '' As Nome, e.usuario, "
                _Sql = _Sql & "Case "
                _Sql = _Sql & "when (e.status = 'PendenteEnvio') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'ARQUIVO GERADO') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'Enviado') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Lote Recebido com Sucesso.') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Rejeitado no processamento') then 'Rejeitado no processamento' "
                _Sql = _Sql & "when (e.status = 'Erro no serviço') then 'Erro no serviço' "
                _Sql = _Sql & "when (e.status = 'Processado com advertência') then 'Processado com advertência' "
                _Sql = _Sql & "when (e.status = 'Autorizado') then 'Autorizado' "
                _Sql = _Sql & "End As situacao, "
                _Sql = _Sql & "ev.data_geracao, 'Produção' As ambiente, e.data_envio, e.data_processamento, ev.protocolo_envio as recibo, e.identificador, e.id_evento_reinf, Substring(e.evento,1,6) As evento_reinf, "
                _Sql = _Sql & "ev.id_lote, e.info_complementar, e.data, e.evento_exclusao, ev.protocolo_retorno "
                _Sql = _Sql & "From eventos_reinf e "
                ' Same join as R-1000, but against arquivo_reinf_r_1050 with the code '1050'.
                _Sql = _Sql & "Inner Join arquivo_reinf_r_1050 ev ON e.id_evento_reinf = ev.id And Substring(e.evento,3,4) = '1050' "
                _Sql = _Sql & "Where 1 = 1 "
                _Sql = _Sql & "And e.status in (" & _Status.Trim & ") "
                If Lote <> "" Then _Sql = _Sql & "And ev.identificacao_evento = '" & Lote.Trim & "' "
                ' Trace with DataGeracao "112023": Right(…,4) is "2023" and Left(…,2) is "11", so
                ' the condition becomes substring(ev.data_geracao,1,7) = '2023-11'.
                If DataGeracao <> "" Then _Sql = _Sql & "And substring(ev.data_geracao,1,7) = '" & Microsoft.VisualBasic.Right(DataGeracao, 4) & "-" & Microsoft.VisualBasic.Left(DataGeracao, 2) & "' "
                _Sql = _Sql & ") "
                _cont = 1
            End If

            'R-1070

            If TipoArquivo = "R-1070" Or TipoArquivo = "" Then
                If _cont = 1 Then _Sql = _Sql & "UNION "
                _Sql = _Sql & "(Select e.id, e.evento As tipo,  '' As Nome, e.usuario, "
                _Sql = _Sql & "Case "
                _Sql = _Sql & "when (e.status = 'PendenteEnvio') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'ARQUIVO GERADO') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'Enviado') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Lote Recebido com Sucesso.') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Rejeitado no processamento') then 'Rejeitado no processamento' "
                _Sql = _Sql & "when (e.status = 'Erro no serviço') then 'Erro no serviço' "
                _Sql = _Sql & "when (e.status = 'Processado com advertência') then 'Processado com advertência' "
                _Sql = _Sql & "when (e.status = 'Autorizado') then 'Autorizado' "
                _Sql = _Sql & "End As situacao, "
                _Sql = _Sql & "ev.data_geracao, 'Produção' As ambiente, e.data_envio, e.data_processamento, ev.protocolo_envio as recibo, e.identificador, e.id_evento_reinf, Substring(e.evento,1,6) As evento_reinf, "
                _Sql = _Sql & "ev.id_lote, e.info_complementar, e.data, e.evento_exclusao, ev.protocolo_retorno "
                _Sql = _Sql & "From eventos_reinf e "
                ' Differs from the R-1050 block only in the table arquivo_reinf_r_1070 and the
                ' code '1070'.
                _Sql = _Sql & "Inner Join arquivo_reinf_r_1070 ev ON e.id_evento_reinf = ev.id And Substring(e.evento,3,4) = '1070' "
                _Sql = _Sql & "Where 1 = 1 "
                _Sql = _Sql & "And e.status in (" & _Status.Trim & ") "
                If Lote <> "" Then _Sql = _Sql & "And ev.identificacao_evento = '" & Lote.Trim & "' "
                ' A row whose data_geracao is NULL makes this comparison NULL rather than true, so
                ' it is left out whenever a period is given.
                If DataGeracao <> "" Then _Sql = _Sql & "And substring(ev.data_geracao,1,7) = '" & Microsoft.VisualBasic.Right(DataGeracao, 4) & "-" & Microsoft.VisualBasic.Left(DataGeracao, 2) & "' "
                _Sql = _Sql & ") "
                _cont = 1
            End If

            'R-2010
            If TipoArquivo = "R-2010" Or TipoArquivo = "" Then
                If _cont = 1 Then _Sql = _Sql & "UNION "
            _Sql = _Sql & "(Select e.id, e.evento As tipo,  '' As Nome, e.usuario, "
            _Sql = _Sql & "Case "
            _Sql = _Sql & "when (e.status = 'PendenteEnvio') then 'Aguardando envio' "
            _Sql = _Sql & "when (e.status = 'ARQUIVO GERADO') then 'Aguardando envio' "
            _Sql = _Sql & "when (e.status = 'Enviado') then 'Enviado - Aguardando processamento' "
            _Sql = _Sql & "when (e.status = 'Lote Recebido com Sucesso.') then 'Enviado - Aguardando processamento' "
            _Sql = _Sql & "when (e.status = 'Rejeitado no processamento') then 'Rejeitado no processamento' "
            _Sql = _Sql & "when (e.status = 'Erro no serviço') then 'Erro no serviço' "
            _Sql = _Sql & "when (e.status = 'Processado com advertência') then 'Processado com advertência' "
            _Sql = _Sql & "when (e.status = 'Autorizado') then 'Autorizado' "
            _Sql = _Sql & "End As situacao, "
            _Sql = _Sql & "ev.data_geracao, 'Produção' As ambiente, e.data_envio, e.data_processamento, ev.protocolo_envio as recibo, e.identificador, e.id_evento_reinf, Substring(e.evento,1,6) As evento_reinf, "
            _Sql = _Sql & "ev.id_lote, e.info_complementar, e.data, e.evento_exclusao, ev.protocolo_retorno "
            _Sql = _Sql & "From eventos_reinf e "
            ' Join to arquivo_reinf_r_2010 for events whose code reads '2010'.
            _Sql = _Sql & "Inner Join arquivo_reinf_r_2010 ev ON e.id_evento_reinf = ev.id And Substring(e.evento,3,4) = '2010' "
            _Sql = _Sql & "Where 1 = 1 "
            _Sql = _Sql & "And e.status in (" & _Status.Trim & ") "
            If Lote <> "" Then _Sql = _Sql & "And ev.identificacao_evento = '" & Lote.Trim & "' "
            If DataGeracao <> "" Then _Sql = _Sql & "And substring(ev.data_geracao,1,7) = '" & Microsoft.VisualBasic.Right(DataGeracao, 4) & "-" & Microsoft.VisualBasic.Left(DataGeracao, 2) & "' "
            _Sql = _Sql & ") "
                _cont = 1
            End If

            'R-2098
            If TipoArquivo = "R-2098" Or TipoArquivo = "" Then
                If _cont = 1 Then _Sql = _Sql & "UNION "
                _Sql = _Sql & "(Select e.id, e.evento As tipo,  '' As Nome, e.usuario, "
                _Sql = _Sql & "Case "
                _Sql = _Sql & "when (e.status = 'PendenteEnvio') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'ARQUIVO GERADO') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'Enviado') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Lote Recebido com Sucesso.') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Rejeitado no processamento') then 'Rejeitado no processamento' "
                _Sql = _Sql & "when (e.status = 'Erro no serviço') then 'Erro no serviço' "
                _Sql = _Sql & "when (e.status = 'Processado com advertência') then 'Processado com advertência' "
                _Sql = _Sql & "when (e.status = 'Autorizado') then 'Autorizado' "
                _Sql = _Sql & "End As situacao, "
                _Sql = _Sql & "ev.data_geracao, 'Produção' As ambiente, e.data_envio, e.data_processamento, ev.protocolo_envio as recibo, e.identificador, e.id_evento_reinf, Substring(e.evento,1,6) As evento_reinf, "
                _Sql = _Sql & "ev.id_lote, e.info_complementar, e.data, e.evento_exclusao, ev.protocolo_retorno "
                _Sql = _Sql & "From eventos_reinf e "
                ' Join to arquivo_reinf_r_2098 for events whose code reads '2098'.
                _Sql = _Sql & "Inner Join arquivo_reinf_r_2098 ev ON e.id_evento_reinf = ev.id And Substring(e.evento,3,4) = '2098' "
                _Sql = _Sql & "Where 1 = 1 "
                _Sql = _Sql & "And e.status in (" & _Status.Trim & ") "
                If Lote <> "" Then _Sql = _Sql & "And ev.identificacao_evento = '" & Lote.Trim & "' "
                If DataGeracao <> "" Then _Sql = _Sql & "And substring(ev.data_geracao,1,7) = '" & Microsoft.VisualBasic.Right(DataGeracao, 4) & "-" & Microsoft.VisualBasic.Left(DataGeracao, 2) & "' "
                _Sql = _Sql & ") "
                _cont = 1
            End If

            'R-2099
            If TipoArquivo = "R-2099" Or TipoArquivo = "" Then
                If _cont = 1 Then _Sql = _Sql & "UNION "
                _Sql = _Sql & "(Select e.id, e.evento As tipo,  '' As Nome, e.usuario, "
                _Sql = _Sql & "Case "
                _Sql = _Sql & "when (e.status = 'PendenteEnvio') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'ARQUIVO GERADO') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'Enviado') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Lote Recebido com Sucesso.') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Rejeitado no processamento') then 'Rejeitado no processamento' "
                _Sql = _Sql & "when (e.status = 'Erro no serviço') then 'Erro no serviço' "
                _Sql = _Sql & "when (e.status = 'Processado com advertência') then 'Processado com advertência' "
                _Sql = _Sql & "when (e.status = 'Autorizado') then 'Autorizado' "
                _Sql = _Sql & "End As situacao, "
                _Sql = _Sql & "ev.data_geracao, 'Produção' As ambiente, e.data_envio, e.data_processamento, ev.protocolo_envio as recibo, e.identificador, e.id_evento_reinf, Substring(e.evento,1,6) As evento_reinf, "
                _Sql = _Sql & "ev.id_lote, e.info_complementar, e.data, e.evento_exclusao, ev.protocolo_retorno "
                _Sql = _Sql & "From eventos_reinf e "
                ' Join to arquivo_reinf_r_2099 for events whose code reads '2099'.
                _Sql = _Sql & "Inner Join arquivo_reinf_r_2099 ev ON e.id_evento_reinf = ev.id And Substring(e.evento,3,4) = '2099' "
                _Sql = _Sql & "Where 1 = 1 "
                _Sql = _Sql & "And e.status in (" & _Status.Trim & ") "
                If Lote <> "" Then _Sql = _Sql & "And ev.identificacao_evento = '" & Lote.Trim & "' "
                If DataGeracao <> "" Then _Sql = _Sql & "And substring(ev.data_geracao,1,7) = '" & Microsoft.VisualBasic.Right(DataGeracao, 4) & "-" & Microsoft.VisualBasic.Left(DataGeracao, 2) & "' "
                _Sql = _Sql & ") "
                _cont = 1
            End If

            'R-4010
            If TipoArquivo = "R-4010" Or TipoArquivo = "" Then
                If _cont = 1 Then _Sql = _Sql & "UNION "
                _Sql = _Sql & "(Select e.id, e.evento As tipo, '' As Nome, e.usuario, "
                _Sql = _Sql & "Case "
                _Sql = _Sql & "when (e.status = 'PendenteEnvio') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'ARQUIVO GERADO') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'Enviado') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Lote Recebido com Sucesso.') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Rejeitado no processamento') then 'Rejeitado no processamento' "
                _Sql = _Sql & "when (e.status = 'Erro no serviço') then 'Erro no serviço' "
                _Sql = _Sql & "when (e.status = 'Processado com advertência') then 'Processado com advertência' "
                _Sql = _Sql & "when (e.status = 'Autorizado') then 'Autorizado' "
                _Sql = _Sql & "End As situacao, "
                _Sql = _Sql & "ev.data_geracao, 'Produção' As ambiente, e.data_envio, e.data_processamento, ev.protocolo_envio as recibo, e.identificador, e.id_evento_reinf, Substring(e.evento,1,6) As evento_reinf, "
                _Sql = _Sql & "ev.id_lote, e.info_complementar, e.data, e.evento_exclusao, ev.protocolo_retorno "
                _Sql = _Sql & "From eventos_reinf e "
                ' Join to arquivo_reinf_r_4010 for events whose code reads '4010'.
                _Sql = _Sql & "Inner Join arquivo_reinf_r_4010 ev ON e.id_evento_reinf = ev.id And Substring(e.evento,3,4) = '4010' "
                _Sql = _Sql & "Where 1 = 1 "
                _Sql = _Sql & "And e.status in (" & _Status.Trim & ") "
                If Lote <> "" Then _Sql = _Sql & "And ev.identificacao_evento = '" & Lote.Trim & "' "
                ' Like R-1000, the R-4010 period filter uses info_complementar as yyyyMM, not
                ' data_geracao.
                If DataGeracao <> "" Then _Sql = _Sql & "And e.info_complementar = '" & Microsoft.VisualBasic.Right(DataGeracao, 4) & Microsoft.VisualBasic.Left(DataGeracao, 2) & "' "
                _Sql = _Sql & ") "
                _cont = 1
            End If

            'R-4040
            If TipoArquivo = "R-4040" Or TipoArquivo = "" Then
                ' R-4040 filters the period on ev.data_geracao like the R-1050 block, not on
                ' info_complementar like R-4010.
                If _cont = 1 Then _Sql = _Sql & "UNION "
                _Sql = _Sql & "(Select e.id, e.evento As tipo, '' As Nome, e.usuario, "
                _Sql = _Sql & "Case "
                _Sql = _Sql & "when (e.status = 'PendenteEnvio') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'ARQUIVO GERADO') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'Enviado') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Lote Recebido com Sucesso.') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Rejeitado no processamento') then 'Rejeitado no processamento' "
                _Sql = _Sql & "when (e.status = 'Erro no serviço') then 'Erro no serviço' "
                _Sql = _Sql & "when (e.status = 'Processado com advertência') then 'Processado com advertência' "
                _Sql = _Sql & "when (e.status = 'Autorizado') then 'Autorizado' "
                _Sql = _Sql & "End As situacao, "
                _Sql = _Sql & "ev.data_geracao, 'Produção' As ambiente, e.data_envio, e.data_processamento, ev.protocolo_envio as recibo, e.identificador, e.id_evento_reinf, Substring(e.evento,1,6) As evento_reinf, "
                _Sql = _Sql & "ev.id_lote, e.info_complementar, e.data, e.evento_exclusao, ev.protocolo_retorno "
                _Sql = _Sql & "From eventos_reinf e "
                ' Join to arquivo_reinf_r_4040 for events whose code reads '4040'.
                _Sql = _Sql & "Inner Join arquivo_reinf_r_4040 ev ON e.id_evento_reinf = ev.id And Substring(e.evento,3,4) = '4040' "
                _Sql = _Sql & "Where 1 = 1 "
                _Sql = _Sql & "And e.status in (" & _Status.Trim & ") "
                If Lote <> "" Then _Sql = _Sql & "And ev.identificacao_evento = '" & Lote.Trim & "' "
                If DataGeracao <> "" Then _Sql = _Sql & "And substring(ev.data_geracao,1,7) = '" & Microsoft.VisualBasic.Right(DataGeracao, 4) & "-" & Microsoft.VisualBasic.Left(DataGeracao, 2) & "' "
                _Sql = _Sql & ") "
                _cont = 1
            End If

            'R-4080
            If TipoArquivo = "R-4080" Or TipoArquivo = "" Then
                If _cont = 1 Then _Sql = _Sql & "UNION "
                _Sql = _Sql & "(Select e.id, e.evento As tipo, '' As Nome, e.usuario, "
                _Sql = _Sql & "Case "
                _Sql = _Sql & "when (e.status = 'PendenteEnvio') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'ARQUIVO GERADO') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'Enviado') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Lote Recebido com Sucesso.') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Rejeitado no processamento') then 'Rejeitado no processamento' "
                _Sql = _Sql & "when (e.status = 'Erro no serviço') then 'Erro no serviço' "
                _Sql = _Sql & "when (e.status = 'Processado com advertência') then 'Processado com advertência' "
                _Sql = _Sql & "when (e.status = 'Autorizado') then 'Autorizado' "
                _Sql = _Sql & "End As situacao, "
                _Sql = _Sql & "ev.data_geracao, 'Produção' As ambiente, e.data_envio, e.data_processamento, ev.protocolo_envio as recibo, e.identificador, e.id_evento_reinf, Substring(e.evento,1,6) As evento_reinf, "
                _Sql = _Sql & "ev.id_lote, e.info_complementar, e.data, e.evento_exclusao, ev.protocolo_retorno "
                _Sql = _Sql & "From eventos_reinf e "
                ' Join to arquivo_reinf_r_4080 for events whose code reads '4080'.
                _Sql = _Sql & "Inner Join arquivo_reinf_r_4080 ev ON e.id_evento_reinf = ev.id And Substring(e.evento,3,4) = '4080' "
                _Sql = _Sql & "Where 1 = 1 "
                _Sql = _Sql & "And e.status in (" & _Status.Trim & ") "
                If Lote <> "" Then _Sql = _Sql & "And ev.identificacao_evento = '" & Lote.Trim & "' "
                If DataGeracao <> "" Then _Sql = _Sql & "And substring(ev.data_geracao,1,7) = '" & Microsoft.VisualBasic.Right(DataGeracao, 4) & "-" & Microsoft.VisualBasic.Left(DataGeracao, 2) & "' "
                _Sql = _Sql & ") "
                _cont = 1
            End If

            'R-4099
            If TipoArquivo = "R-4099" Or TipoArquivo = "" Then
                If _cont = 1 Then _Sql = _Sql & "UNION "
                _Sql = _Sql & "(Select e.id, e.evento As tipo, '' As Nome, e.usuario, "
                _Sql = _Sql & "Case "
                _Sql = _Sql & "when (e.status = 'PendenteEnvio') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'ARQUIVO GERADO') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'Enviado') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Lote Recebido com Sucesso.') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Rejeitado no processamento') then 'Rejeitado no processamento' "
                _Sql = _Sql & "when (e.status = 'Erro no serviço') then 'Erro no serviço' "
                _Sql = _Sql & "when (e.status = 'Processado com advertência') then 'Processado com advertência' "
                _Sql = _Sql & "when (e.status = 'Autorizado') then 'Autorizado' "
                _Sql = _Sql & "End As situacao, "
                _Sql = _Sql & "ev.data_geracao, 'Produção' As ambiente, e.data_envio, e.data_processamento, ev.protocolo_envio as recibo, e.identificador, e.id_evento_reinf, Substring(e.evento,1,6) As evento_reinf, "
                _Sql = _Sql & "ev.id_lote, e.info_complementar, e.data, e.evento_exclusao, ev.protocolo_retorno "
                _Sql = _Sql & "From eventos_reinf e "
                ' Join to arquivo_reinf_r_4099 for events whose code reads '4099'.
                _Sql = _Sql & "Inner Join arquivo_reinf_r_4099 ev ON e.id_evento_reinf = ev.id And Substring(e.evento,3,4) = '4099' "
                _Sql = _Sql & "Where 1 = 1 "
                _Sql = _Sql & "And e.status in (" & _Status.Trim & ") "
                If Lote <> "" Then _Sql = _Sql & "And ev.identificacao_evento = '" & Lote.Trim & "' "
                If DataGeracao <> "" Then _Sql = _Sql & "And substring(ev.data_geracao,1,7) = '" & Microsoft.VisualBasic.Right(DataGeracao, 4) & "-" & Microsoft.VisualBasic.Left(DataGeracao, 2) & "' "
                _Sql = _Sql & ") "
                _cont = 1
            End If

            'R-9000
            If TipoArquivo = "R-9000" Or TipoArquivo = "" Then
                ' R-9000 is not among the codes CarregarEventos puts in lvEventos. It is still
                ' queried here when TipoArquivo is empty or exactly "R-9000".
                If _cont = 1 Then _Sql = _Sql & "UNION "
                _Sql = _Sql & "(Select e.id, e.evento As tipo, '' As Nome, e.usuario, "
                _Sql = _Sql & "Case "
                _Sql = _Sql & "when (e.status = 'PendenteEnvio') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'ARQUIVO GERADO') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'Enviado') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Lote Recebido com Sucesso.') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Rejeitado no processamento') then 'Rejeitado no processamento' "
                _Sql = _Sql & "when (e.status = 'Erro no serviço') then 'Erro no serviço' "
                _Sql = _Sql & "when (e.status = 'Processado com advertência') then 'Processado com advertência' "
                _Sql = _Sql & "when (e.status = 'Autorizado') then 'Autorizado' "
                _Sql = _Sql & "End As situacao, "
                _Sql = _Sql & "ev.data_geracao, 'Produção' As ambiente, e.data_envio, e.data_processamento, ev.protocolo_envio as recibo, e.identificador, e.id_evento_reinf, Substring(e.evento,1,6) As evento_reinf, "
                _Sql = _Sql & "ev.id_lote, e.info_complementar, e.data, e.evento_exclusao, ev.protocolo_retorno "
                _Sql = _Sql & "From eventos_reinf e "
                ' Join to arquivo_reinf_r_9000 for events whose code reads '9000'.
                _Sql = _Sql & "Inner Join arquivo_reinf_r_9000 ev ON e.id_evento_reinf = ev.id And Substring(e.evento,3,4) = '9000' "
                _Sql = _Sql & "Where 1 = 1 "
                _Sql = _Sql & "And e.status in (" & _Status.Trim & ") "
                If Lote <> "" Then _Sql = _Sql & "And ev.identificacao_evento = '" & Lote.Trim & "' "
                If DataGeracao <> "" Then _Sql = _Sql & "And substring(ev.data_geracao,1,7) = '" & Microsoft.VisualBasic.Right(DataGeracao, 4) & "-" & Microsoft.VisualBasic.Left(DataGeracao, 2) & "' "
                _Sql = _Sql & ") "
                _cont = 1
            End If

            'R-4020
            If TipoArquivo = "R-4020" Or TipoArquivo = "" Then
                ' R-4020 is appended after R-9000. Every block names its third column Nome, so the
                ' column names of the union are the same whichever block comes first.
                If _cont = 1 Then _Sql = _Sql & "UNION "
                ' R-4020 is the only type that returns a real name from its table. Every other
                ' block returns '' in this position so the union stays aligned, and their rows
                ' show an empty name.
                _Sql = _Sql & "(Select e.id, e.evento As tipo, ev.nome As Nome, e.usuario, "
                _Sql = _Sql & "Case "
                _Sql = _Sql & "when (e.status = 'PendenteEnvio') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'ARQUIVO GERADO') then 'Aguardando envio' "
                _Sql = _Sql & "when (e.status = 'Enviado') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Lote Recebido com Sucesso.') then 'Enviado - Aguardando processamento' "
                _Sql = _Sql & "when (e.status = 'Rejeitado no processamento') then 'Rejeitado no processamento' "
                _Sql = _Sql & "when (e.status = 'Erro no serviço') then 'Erro no serviço' "
                _Sql = _Sql & "when (e.status = 'Processado com advertência') then 'Processado com advertência' "
                _Sql = _Sql & "when (e.status = 'Autorizado') then 'Autorizado' "
                _Sql = _Sql & "End As situacao, "
                _Sql = _Sql & "ev.data_geracao, 'Produção' As ambiente, e.data_envio, e.data_processamento, ev.protocolo_envio as recibo, e.identificador, e.id_evento_reinf, Substring(e.evento,1,6) As evento_reinf, "
                _Sql = _Sql & "ev.id_lote, e.info_complementar, e.data, e.evento_exclusao, ev.protocolo_retorno "
                _Sql = _Sql & "From eventos_reinf e "
                ' Join to arquivo_reinf_r_4020 for events whose code reads '4020'. Its ev.nome
                ' column is the one selected as Nome above.
                _Sql = _Sql & "Inner Join arquivo_reinf_r_4020 ev ON e.id_evento_reinf = ev.id And Substring(e.evento,3,4) = '4020' "
                _Sql = _Sql & "Where 1 = 1 "
                _Sql = _Sql & "And e.status in (" & _Status.Trim & ") "
                If Lote <> "" Then _Sql = _Sql & "And ev.identificacao_evento = '" & Lote.Trim & "' "
                ' Same yyyyMM comparison on info_complementar as R-1000 and R-4010.
                If DataGeracao <> "" Then _Sql = _Sql & "And e.info_complementar = '" & Microsoft.VisualBasic.Right(DataGeracao, 4) & Microsoft.VisualBasic.Left(DataGeracao, 2) & "' "
                ' Only the R-4020 block adds this. When a type is chosen, it also requires the
                ' first six characters of e.evento to equal it, e.g. "R-4020".
                If TipoArquivo <> "" Then _Sql = _Sql & "And substring(e.evento,1,6) = '" & TipoArquivo.Trim & "' "
                _Sql = _Sql & ") "
                ' Setting _cont here also makes the final ORDER BY and the query run when R-4020
                ' is the only block built.
                _cont = 1
            End If


            ' When TipoArquivo matches none of the codes above, nothing is built and no query
            ' runs. In that case lvEventosIdentificacao keeps whatever it showed before.
            If _cont = 1 Then
                ' Because it sits outside the parentheses, this ORDER BY sorts the whole union,
                ' newest e.id first, rather than one block.
                _Sql = _Sql & "Order By Id Desc "
                ' Consultar returns False when the query cannot be run. The list is then emptied
                ' rather than left showing rows from an earlier search.
                If classMySQL.Consultar(_Sql, rs, True, True) Then
                    ' A query that succeeds but matches nothing still clears the list, through the
                    ' Else below.
                    If rs.RecordCount > 0 Then
                        ' The list is cleared only once rows are known to exist, right before new
                        ' items are added.
                        lvEventosIdentificacao.Items.Clear()
                        ' Each pass adds one ListViewItem for the current row. The item just added
                        ' is always the last one, which is why every subitem call uses Items.Count
                        ' - 1.
                        Do While Not rs.EOF
                            ' IIf evaluates both branches before choosing, so its second branch
                            ' must not be something that fails on DBNull, such as a CDate. That is
                            ' why dates are only converted further down, after this emptiness
                            ' check.
                            _DataGeracao = IIf(IsDBNull(rs.Fields("data_geracao").Value) = True, "", rs.Fields("data_geracao").Value)
                            _DataEnvio = IIf(IsDBNull(rs.Fields("data_envio").Value) = True, "", rs.Fields("data_envio").Value)
                            _DataProcessamento = IIf(IsDBNull(rs.Fields("data_processamento").Value) = True, "", rs.Fields("data_processamento").Value)
                            ' e.data feeds the event date column, which is formatted without a
                            ' time further down.
                            _DataEvento = IIf(IsDBNull(rs.Fields("data").Value) = True, "", rs.Fields("data").Value)
                            ' Ids are zero-padded to five digits, so 42 becomes "00042"; ids with
                            ' more digits show in full.
                            lvEventosIdentificacao.Items.Add(Format(rs.Fields("id").Value, "00000"))
                            ' Subitems are appended in a fixed order that must match the column
                            ' order of lvEventosIdentificacao. Inserting or dropping one shifts
                            ' every column after it.
                            lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs.Fields("tipo").Value) = True, "", rs.Fields("tipo").Value))
                            ' usuario comes from eventos_reinf, not from the type table.
                            lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs.Fields("usuario").Value) = True, "", rs.Fields("usuario").Value))
                            ' situacao is NULL for any status the CASE does not list, so such a
                            ' row shows an empty cell here.
                            lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs.Fields("situacao").Value) = True, "", rs.Fields("situacao").Value))
                            If _DataGeracao <> String.Empty Then
                                ' Stored date and time are shown as dd/MM/yyyy HH:mm:ss. CDate is
                                ' only reached when the field is not null.
                                lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(Format(CDate(rs.Fields("data_geracao").Value), "dd/MM/yyyy HH:mm:ss"))
                            Else
                                ' An empty subitem is still added for a null date so that later
                                ' values stay under their own columns.
                                lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add("")
                            End If
                            If _DataEnvio <> String.Empty Then
                                ' Same pattern as the generation date: CDate runs only when the
                                ' sending date is not null.
                                lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(Format(CDate(rs.Fields("data_envio").Value), "dd/MM/yyyy HH:mm:ss"))
                            Else
                                lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add("")
                            End If
                            If _DataProcessamento <> String.Empty Then
                                ' Same pattern for the processing date.
                                lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(Format(CDate(rs.Fields("data_processamento").Value), "dd/MM/yyyy HH:mm:ss"))
                            Else
                                lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add("")
                            End If
                            ' recibo is ev.protocolo_envio from the type table, not a column of
                            ' eventos_reinf.
                            lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs.Fields("recibo").Value) = True, "", rs.Fields("recibo").Value))
                            ' identificador comes from eventos_reinf and is shown as stored, or
                            ' empty when null.
                            lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs.Fields("identificador").Value) = True, "", rs.Fields("identificador").Value))
                            ' The version column always shows the constant "S.1.0", not a value
                            ' from the record.
                            lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add("S.1.0")
                            ' id_evento_reinf is the value the join matched against ev.id in the
                            ' type table.
                            lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs.Fields("id_evento_reinf").Value) = True, "", rs.Fields("id_evento_reinf").Value))
                            ' evento_reinf holds only the six-character code, such as "R-4010",
                            ' cut in SQL.
                            lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs.Fields("evento_reinf").Value) = True, "", rs.Fields("evento_reinf").Value))
                            ' id_lote is read from the joined type table (ev).
                            lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs.Fields("id_lote").Value) = True, "", rs.Fields("id_lote").Value))
                            ' info_complementar is shown as stored. For the three types whose
                            ' period filter uses it, a match on "032024" shows "202403".
                            lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs.Fields("info_complementar").Value) = True, "", rs.Fields("info_complementar").Value))

                            If _DataEvento <> String.Empty Then
                                ' The event date is shown without a time part, unlike the three
                                ' date columns above.
                                lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(Format(CDate(rs.Fields("data").Value), "dd/MM/yyyy"))
                            Else
                                ' Empty placeholder for a null event date, keeping the next
                                ' columns aligned.
                                lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add("")
                            End If
                            ' evento_exclusao comes from eventos_reinf, and protocolo_retorno on
                            ' the next line comes from the type table.
                            lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs.Fields("evento_exclusao").Value) = True, "", rs.Fields("evento_exclusao").Value))
                            lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs.Fields("protocolo_retorno").Value) = True, "", rs.Fields("protocolo_retorno").Value))
                            ' Only rows from the R-4020 block carry a name here.
                            lvEventosIdentificacao.Items(lvEventosIdentificacao.Items.Count - 1).SubItems.Add(IIf(IsDBNull(rs.Fields("nome").Value) = True, "", rs.Fields("nome").Value))
                            ' MoveNext must stay last in the loop body. Without it EOF never
                            ' becomes true and the same row would be added again and again.
                            rs.MoveNext()
                        Loop
                    Else
                        ' The query ran but matched nothing, so earlier results are removed.
                        lvEventosIdentificacao.Items.Clear()
                    End If
                Else
                    ' Clears the list when Consultar reports that the event query could not be
                    ' run.
                    lvEventosIdentificacao.Items.Clear()
                End If

                ' Reached only when at least one block was built. When none was, rs stays closed
                ' from the settings step.
                If rs IsNot Nothing Then rs.Close()

            End If

        Catch ex As Exception
            ' Any failure, including a query error, ends here with its message shown. Rows added
            ' before the error stay in the list.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
