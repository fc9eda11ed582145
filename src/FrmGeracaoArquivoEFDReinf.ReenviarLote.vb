' Resends a Reinf event chosen in the event list: ReenviarLote copies the selected row's columns
' into locals, inserts a new eventos_reinf row under the next id with a fresh key, reads that row
' back by the key and hands its values to the generator chosen by the event description. When the
' generator returns True, the row is set to 'Enviado' with a send timestamp, and the list is then
' reloaded through CarregarEventosIdentificacao. The insert has to come before the lookup, because
' each branch finds its row only through the key written by the insert. The exclusion menu handler
' wraps ArquivoExclusao so that its errors become a message box.
Imports Modulos
Imports Modulos.classMySQL
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports ADODB.DataTypeEnum
Imports System.Math
Imports Interop.ReinfClientX


Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Logs a new pending row for the selected event, regenerates and sends it, marks the row sent,
    ''' and reloads the list. Exceptions are caught and shown to the user.
    ''' </summary>
    Private Sub ReenviarLote()
        ' Declared outside the Try so that the Catch block can still reach it and close it if a
        ' query or generator throws midway.
        Dim recordBaixado As ADODB.Recordset = Nothing
        Try

            recordBaixado = New ADODB.Recordset
            Dim recordControle As ADODB.Recordset
            recordControle = New ADODB.Recordset
            Dim recordEvento As ADODB.Recordset
            recordEvento = New ADODB.Recordset

            Dim lcSQL As String = String.Empty
            Dim tipoArquivo As String = String.Empty
            Dim tipoEvento As String = String.Empty
            Dim nomeArquivo As String = String.Empty

            Dim id As Long = 0
            Dim registro As Long = 0

            Dim identificador As String = String.Empty
            Dim info_complementar As String = String.Empty
            Dim cnpj_operadora As String = String.Empty
            Dim cnpj_plano_saude As String = String.Empty
            Dim nome_arquivo As String = String.Empty
            Dim matriz_filial As String = String.Empty
            Dim reciboAutorizacao As String = String.Empty
            Dim dReferencia As String = String.Empty

            Dim status As String = String.Empty
            Dim conteudo_arquivo As String = String.Empty
            Dim id_empresa As Long = 0
            Dim descricao_evento As String = String.Empty

            Dim chavePKey As String = String.Empty
            Dim tipoEventoExclusao As String = String.Empty
            Dim dReferenciaExclusao As String = String.Empty

            Dim x As ListViewItem
            ' Each selected item overwrites the same locals, so with several selected only the
            ' last one's values are used. With none selected, every value stays empty and registro
            ' stays 0. The insert still runs with empty event text, no branch matches, and only
            ' the list reload follows.
            For Each x In lvEventosIdentificacao.SelectedItems
                ' Fixed column positions of the list view are used here: 1 event type, 11
                ' description, 8 identifier, 10 record number, 13 complementary info, 14
                ' reference, 15 exclusion event type, 16 receipt. Reordering the list's columns
                ' changes what gets inserted and sent.
                tipoEvento = x.SubItems(1).Text
                descricao_evento = x.SubItems(11).Text
                identificador = x.SubItems(8).Text
                ' SubItems text is converted implicitly to Long. Non-numeric text throws here, and
                ' the outer Catch then ends the method with an error message and no list refresh.
                registro = x.SubItems(10).Text

                info_complementar = x.SubItems(13).Text
                dReferencia = x.SubItems(14).Text
                tipoEventoExclusao = x.SubItems(15).Text
                reciboAutorizacao = x.SubItems(16).Text

            Next

            ' The new row's id is the current maximum plus one. On an empty table MAX yields NULL,
            ' and assigning DBNull to a Long throws. The inner Catch then sets 0, so the first id
            ' becomes 1. A table whose largest id is 41 gives 42.
            lcSQL = "SELECT Max(Ifnull(id,0)) As Id FROM eventos_reinf "
            Call Consultar(lcSQL, recordEvento, True, True)
            If recordEvento.RecordCount > 0 Then
                Try
                    id = recordEvento.Fields("id").Value
                Catch ex As Exception
                    id = 0
                End Try
            End If
            ' An ADO Recordset has to be closed before it can be opened again, so it is closed
            ' here before the same object is reused for the empresa query.
            If Not recordEvento Is Nothing Then recordEvento.Close()
            ' id_empresa is simply the largest id in the empresa table, not one tied to the
            ' selected event. A NULL maximum is handled the same way as above and falls back to 0.
            lcSQL = "SELECT MAX(IFNULL(`id`,0)) id FROM `empresa` "
            Call Consultar(lcSQL, recordEvento, True, True)
            If recordEvento.RecordCount > 0 Then
                Try
                    id_empresa = recordEvento.Fields("id").Value
                Catch ex As Exception
                    id_empresa = 0
                End Try
            End If
            If Not recordEvento Is Nothing Then recordEvento.Close()

            ' This key is the only link between the row inserted below and the SELECT that reads
            ' it back in each branch, so the same string must reach both.
            chavePKey = GetGUID()
            id = id + 1

            lcSQL = "insert into eventos_reinf ("
            lcSQL = lcSQL & "id, evento, status, data, id_empresa, pkey, identificador, info_complementar, id_evento_reinf, evento_arquivo_reinf, evento_exclusao) Values ("
            lcSQL = lcSQL & id & ", "
            ' Single quotes are doubled so the text stays inside its SQL string literal. For
            ' example, a'b is written as 'a''b'. The numeric id and id_empresa are concatenated
            ' without quotes.
            lcSQL = lcSQL & "'" & tipoEvento.Replace("'", "''") & "', "
            ' The new row starts with the pending status. Each branch's lookup skips rows whose
            ' status is 'Enviado', so the row can be found only while it has not yet been marked
            ' sent.
            lcSQL = lcSQL & "'" & reinfPendenteEnvio & "', "
            ' This pattern yields the four-digit-year, 24-hour text that MySQL accepts as a
            ' datetime literal. The same pattern is reused for data_envio in every branch.
            lcSQL = lcSQL & "'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "', "
            lcSQL = lcSQL & id_empresa & ", "
            lcSQL = lcSQL & "'" & chavePKey & "', "
            lcSQL = lcSQL & "'" & identificador.Replace("'", "''") & "', "

            ' An empty complementary text is stored as NULL. When the row is read back, ToString
            ' on the DBNull value gives an empty string, so the branches see the same empty value.
            If info_complementar <> String.Empty Then
                lcSQL = lcSQL & "'" & info_complementar.Replace("'", "''") & "', "
            Else
                lcSQL = lcSQL & "NULL, "

            End If

            ' registro goes into id_evento_reinf as a quoted literal, even though it is held as a
            ' Long.
            lcSQL = lcSQL & "'" & registro & "', "
            ' evento_arquivo_reinf keeps only the last four characters of the description. For
            ' "R-4010", Right gives "4010".
            lcSQL = lcSQL & "'" & Microsoft.VisualBasic.Right(descricao_evento, 4).Replace("'", "''") & "', "
            ' evento_exclusao is filled only when the description ends in "9000". Every other
            ' value writes NULL.
            If Microsoft.VisualBasic.Right(descricao_evento, 4) = "9000" Then
                ' No trailing comma here, because evento_exclusao is the last column in the list;
                ' the closing parenthesis is appended next.
                lcSQL = lcSQL & "'" & tipoEventoExclusao.Replace("'", "''") & "' "
            Else
                lcSQL = lcSQL & "NULL "
            End If
            lcSQL = lcSQL & ")"

            ' The pending row is committed before any generation is attempted. If the generator
            ' later fails or returns False, the row remains in the table as pending.
            Call Executar(lcSQL, True, True, 0)

            ' Exactly one branch runs, matched on the full description text. A description with no
            ' matching or filled branch leaves the inserted row untouched and goes straight to the
            ' list reload.
            If descricao_evento = "R-1000" Then

                'Gerar o R-1000
                lcSQL = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                lcSQL = lcSQL & "FROM eventos_reinf "
                lcSQL = lcSQL & "WHERE SUBSTRING(evento,1,6) IN ('R-1000') "
                lcSQL = lcSQL & "AND Ifnull(status,'') <> 'Enviado' "
                lcSQL = lcSQL & "AND Ifnull(pkey,'') <> '' "
                lcSQL = lcSQL & "AND pkey = '" & chavePKey & "' "
                lcSQL = lcSQL & "ORDER BY SUBSTRING(evento,1,6), ID "
                ' The filters keep only R-1000 rows that are not yet sent, have a non-empty key
                ' and carry the key just inserted. In practice this is the row written above.
                Call Consultar(lcSQL, recordBaixado, True, True)
                If recordBaixado.RecordCount > 0 Then
                    ' The row's values replace the list-derived locals. chavePKey is re-read
                    ' trimmed, and this is the value that reaches the generator and the UPDATE.
                    tipoArquivo = recordBaixado.Fields("tipoArquivo").Value.ToString.Trim
                    chavePKey = recordBaixado.Fields("pkey").Value.ToString.Trim
                    identificador = recordBaixado.Fields("identificador").Value.ToString.Trim
                    info_complementar = recordBaixado.Fields("info_complementar").Value.ToString.Trim

                    ' R-1000 receives the constant 1, the key and the receipt taken from list
                    ' column 16. Only a True result marks the row sent; False leaves it pending
                    ' without any message.
                    If GerarR1000(1, chavePKey, reciboAutorizacao) = True Then
                        ' The UPDATE matches on pkey, so every row with that key is marked
                        ' 'Enviado' and stamped with the current time.
                        lcSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & chavePKey & "' "
                        Call Executar(lcSQL, True, True, 0)
                    End If


                End If
                ' The recordset is closed once the branch ends. The Catch block checks State
                ' before closing, so this close is not repeated there.
                If Not recordBaixado Is Nothing Then recordBaixado.Close()

            ElseIf descricao_evento = "R-1050" Then

                'Gerar o R-1050
                lcSQL = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                lcSQL = lcSQL & "FROM eventos_reinf "
                lcSQL = lcSQL & "WHERE SUBSTRING(evento,1,6) IN ('R-1050') "
                lcSQL = lcSQL & "AND Ifnull(status,'') <> 'Enviado' "
                lcSQL = lcSQL & "AND Ifnull(pkey,'') <> '' "
                lcSQL = lcSQL & "AND pkey = '" & chavePKey & "' "
                lcSQL = lcSQL & "ORDER BY SUBSTRING(evento,1,6), ID "
                Call Consultar(lcSQL, recordBaixado, True, True)
                If recordBaixado.RecordCount > 0 Then
                    tipoArquivo = recordBaixado.Fields("tipoArquivo").Value.ToString.Trim
                    chavePKey = recordBaixado.Fields("pkey").Value.ToString.Trim
                    identificador = recordBaixado.Fields("identificador").Value.ToString.Trim
                    info_complementar = recordBaixado.Fields("info_complementar").Value.ToString.Trim

                    ' R-1050 takes the complementary info read back from the row, the constant 1,
                    ' the key and an empty last argument. The receipt is not passed.
                    If GerarR1050(1, info_complementar, chavePKey, "") = True Then
                        lcSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & chavePKey & "' "
                        Call Executar(lcSQL, True, True, 0)
                    End If


                End If
                If Not recordBaixado Is Nothing Then recordBaixado.Close()

            ElseIf descricao_evento = "R-1070" Then

                'Gerar o R-1070
                lcSQL = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                lcSQL = lcSQL & "FROM eventos_reinf "
                lcSQL = lcSQL & "WHERE SUBSTRING(evento,1,6) IN ('R-1070') "
                lcSQL = lcSQL & "AND Ifnull(status,'') <> 'Enviado' "
                lcSQL = lcSQL & "AND Ifnull(pkey,'') <> '' "
                lcSQL = lcSQL & "AND pkey = '" & chavePKey & "' "
                lcSQL = lcSQL & "ORDER BY SUBSTRING(evento,1,6), ID "
                Call Consultar(lcSQL, recordBaixado, True, True)
                If recordBaixado.RecordCount > 0 Then
                    tipoArquivo = recordBaixado.Fields("tipoArquivo").Value.ToString.Trim
                    chavePKey = recordBaixado.Fields("pkey").Value.ToString.Trim
                    identificador = recordBaixado.Fields("identificador").Value.ToString.Trim
                    info_complementar = recordBaixado.Fields("info_complementar").Value.ToString.Trim

                    ' For R-1070 the complementary info comes first and the constant 1 second,
                    ' which is the reverse of the R-1050 call.
                    If GerarR1070(info_complementar, 1, chavePKey, "") = True Then
                        lcSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & chavePKey & "' "
                        Call Executar(lcSQL, True, True, 0)
                    End If


                End If
                If Not recordBaixado Is Nothing Then recordBaixado.Close()

            ElseIf descricao_evento = "R-2010" Then

                'Gerar o R-2010
                lcSQL = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                lcSQL = lcSQL & "FROM eventos_reinf "
                lcSQL = lcSQL & "WHERE SUBSTRING(evento,1,6) IN ('R-2010') "
                lcSQL = lcSQL & "AND Ifnull(status,'') <> 'Enviado' "
                lcSQL = lcSQL & "AND Ifnull(pkey,'') <> '' "
                lcSQL = lcSQL & "AND pkey = '" & chavePKey & "' "
                lcSQL = lcSQL & "ORDER BY SUBSTRING(evento,1,6), ID "
                Call Consultar(lcSQL, recordBaixado, True, True)
                If recordBaixado.RecordCount > 0 Then
                    tipoArquivo = recordBaixado.Fields("tipoArquivo").Value.ToString.Trim
                    chavePKey = recordBaixado.Fields("pkey").Value.ToString.Trim
                    identificador = recordBaixado.Fields("identificador").Value.ToString.Trim
                    info_complementar = recordBaixado.Fields("info_complementar").Value.ToString.Trim

                    ' R-2010 is generated from identificador, for the period (yyyyMM) in info_complementar.
                    If GerarR2010(identificador, 1, reciboAutorizacao, chavePKey, info_complementar) = True Then
                        lcSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & chavePKey & "' "
                        Call Executar(lcSQL, True, True, 0)
                    End If


                End If
                If Not recordBaixado Is Nothing Then recordBaixado.Close()

            ElseIf descricao_evento = "R-2020" Then


            ElseIf descricao_evento = "R-2030" Then


            ElseIf descricao_evento = "R-2040" Then


            ElseIf descricao_evento = "R-2050" Then


            ElseIf descricao_evento = "R-2055" Then


            ElseIf descricao_evento = "R-2060" Then


            ElseIf descricao_evento = "R-2098" Then

                'Gerar o R-2098
                lcSQL = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                lcSQL = lcSQL & "FROM eventos_reinf "
                lcSQL = lcSQL & "WHERE SUBSTRING(evento,1,6) IN ('R-2098') "
                lcSQL = lcSQL & "AND Ifnull(status,'') <> 'Enviado' "
                lcSQL = lcSQL & "AND Ifnull(pkey,'') <> '' "
                lcSQL = lcSQL & "AND pkey = '" & chavePKey & "' "
                lcSQL = lcSQL & "ORDER BY SUBSTRING(evento,1,6), ID "
                Call Consultar(lcSQL, recordBaixado, True, True)
                If recordBaixado.RecordCount > 0 Then
                    tipoArquivo = recordBaixado.Fields("tipoArquivo").Value.ToString.Trim
                    chavePKey = recordBaixado.Fields("pkey").Value.ToString.Trim
                    identificador = recordBaixado.Fields("identificador").Value.ToString.Trim
                    info_complementar = recordBaixado.Fields("info_complementar").Value.ToString.Trim

                    ' R-2098 takes dReferencia from list column 14 rather than a value from the
                    ' database row, along with the receipt and the key.
                    If GerarR2098(dReferencia, 1, reciboAutorizacao, chavePKey) = True Then
                        lcSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & chavePKey & "' "
                        Call Executar(lcSQL, True, True, 0)
                    End If


                End If
                If Not recordBaixado Is Nothing Then recordBaixado.Close()

            ElseIf descricao_evento = "R-2099" Then

                'Gerar o R-2099
                lcSQL = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                lcSQL = lcSQL & "FROM eventos_reinf "
                lcSQL = lcSQL & "WHERE SUBSTRING(evento,1,6) IN ('R-2099') "
                lcSQL = lcSQL & "AND Ifnull(status,'') <> 'Enviado' "
                lcSQL = lcSQL & "AND Ifnull(pkey,'') <> '' "
                lcSQL = lcSQL & "AND pkey = '" & chavePKey & "' "
                lcSQL = lcSQL & "ORDER BY SUBSTRING(evento,1,6), ID "
                Call Consultar(lcSQL, recordBaixado, True, True)
                If recordBaixado.RecordCount > 0 Then
                    tipoArquivo = recordBaixado.Fields("tipoArquivo").Value.ToString.Trim
                    chavePKey = recordBaixado.Fields("pkey").Value.ToString.Trim
                    identificador = recordBaixado.Fields("identificador").Value.ToString.Trim
                    info_complementar = recordBaixado.Fields("info_complementar").Value.ToString.Trim

                    ' R-2099 takes both the list's reference and the complementary info read from
                    ' the row, so it depends on the list and the database row together.
                    If GerarR2099(dReferencia, 1, reciboAutorizacao, chavePKey, info_complementar) = True Then
                        lcSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & chavePKey & "' "
                        Call Executar(lcSQL, True, True, 0)
                    End If


                End If
                If Not recordBaixado Is Nothing Then recordBaixado.Close()

            ElseIf descricao_evento = "R-3010" Then


            ElseIf descricao_evento = "R-4010" Then

                'Gerar o R-4010
                lcSQL = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                lcSQL = lcSQL & "FROM eventos_reinf "
                lcSQL = lcSQL & "WHERE SUBSTRING(evento,1,6) IN ('R-4010') "
                lcSQL = lcSQL & "AND Ifnull(status,'') <> 'Enviado' "
                lcSQL = lcSQL & "AND Ifnull(pkey,'') <> '' "
                lcSQL = lcSQL & "AND pkey = '" & chavePKey & "' "
                lcSQL = lcSQL & "ORDER BY SUBSTRING(evento,1,6), ID "
                Call Consultar(lcSQL, recordBaixado, True, True)
                If recordBaixado.RecordCount > 0 Then
                    tipoArquivo = recordBaixado.Fields("tipoArquivo").Value.ToString.Trim
                    chavePKey = recordBaixado.Fields("pkey").Value.ToString.Trim
                    identificador = recordBaixado.Fields("identificador").Value.ToString.Trim
                    info_complementar = recordBaixado.Fields("info_complementar").Value.ToString.Trim

                    ' R-4010 receives the complementary info, the constant 1, the receipt, the key
                    ' and an empty trailing argument.
                    If GerarR4010(info_complementar, 1, reciboAutorizacao, chavePKey, "") = True Then
                        lcSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & chavePKey & "' "
                        Call Executar(lcSQL, True, True, 0)
                    End If


                End If
                If Not recordBaixado Is Nothing Then recordBaixado.Close()

            ElseIf descricao_evento = "R-4020" Then
                'Gerar o R-4020
                lcSQL = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                lcSQL = lcSQL & "FROM eventos_reinf "
                lcSQL = lcSQL & "WHERE SUBSTRING(evento,1,6) IN ('R-4020') "
                lcSQL = lcSQL & "AND Ifnull(status,'') <> 'Enviado' "
                lcSQL = lcSQL & "AND Ifnull(pkey,'') <> '' "
                lcSQL = lcSQL & "AND pkey = '" & chavePKey & "' "
                lcSQL = lcSQL & "ORDER BY SUBSTRING(evento,1,6), ID "
                Call Consultar(lcSQL, recordBaixado, True, True)
                If recordBaixado.RecordCount > 0 Then
                    tipoArquivo = recordBaixado.Fields("tipoArquivo").Value.ToString.Trim
                    chavePKey = recordBaixado.Fields("pkey").Value.ToString.Trim
                    identificador = recordBaixado.Fields("identificador").Value.ToString.Trim
                    info_complementar = recordBaixado.Fields("info_complementar").Value.ToString.Trim

                    ' R-4020 uses the same argument order as R-4010 but without the empty trailing
                    ' argument.
                    If GerarR4020(info_complementar, 1, reciboAutorizacao, chavePKey) = True Then
                        lcSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & chavePKey & "' "
                        Call Executar(lcSQL, True, True, 0)
                    End If


                End If
                If Not recordBaixado Is Nothing Then recordBaixado.Close()

            ElseIf descricao_evento = "R-4040" Then

                'Gerar o R-4040
                lcSQL = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                lcSQL = lcSQL & "FROM eventos_reinf "
                lcSQL = lcSQL & "WHERE SUBSTRING(evento,1,6) IN ('R-4040') "
                lcSQL = lcSQL & "AND Ifnull(status,'') <> 'Enviado' "
                lcSQL = lcSQL & "AND Ifnull(pkey,'') <> '' "
                lcSQL = lcSQL & "AND pkey = '" & chavePKey & "' "
                lcSQL = lcSQL & "ORDER BY SUBSTRING(evento,1,6), ID "
                Call Consultar(lcSQL, recordBaixado, True, True)
                If recordBaixado.RecordCount > 0 Then
                    tipoArquivo = recordBaixado.Fields("tipoArquivo").Value.ToString.Trim
                    chavePKey = recordBaixado.Fields("pkey").Value.ToString.Trim
                    identificador = recordBaixado.Fields("identificador").Value.ToString.Trim
                    info_complementar = recordBaixado.Fields("info_complementar").Value.ToString.Trim

                    ' R-4040 is called with the same four arguments in the same order as R-4020.
                    If GerarR4040(info_complementar, 1, reciboAutorizacao, chavePKey) = True Then
                        lcSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & chavePKey & "' "
                        Call Executar(lcSQL, True, True, 0)
                    End If


                End If
                If Not recordBaixado Is Nothing Then recordBaixado.Close()

            ElseIf descricao_evento = "R-4080" Then

                'Gerar o R-4080
                lcSQL = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                lcSQL = lcSQL & "FROM eventos_reinf "
                lcSQL = lcSQL & "WHERE SUBSTRING(evento,1,6) IN ('R-4080') "
                lcSQL = lcSQL & "AND Ifnull(status,'') <> 'Enviado' "
                lcSQL = lcSQL & "AND Ifnull(pkey,'') <> '' "
                lcSQL = lcSQL & "AND pkey = '" & chavePKey & "' "
                lcSQL = lcSQL & "ORDER BY SUBSTRING(evento,1,6), ID "
                Call Consultar(lcSQL, recordBaixado, True, True)
                If recordBaixado.RecordCount > 0 Then
                    tipoArquivo = recordBaixado.Fields("tipoArquivo").Value.ToString.Trim
                    chavePKey = recordBaixado.Fields("pkey").Value.ToString.Trim
                    identificador = recordBaixado.Fields("identificador").Value.ToString.Trim
                    info_complementar = recordBaixado.Fields("info_complementar").Value.ToString.Trim

                    ' R-4080 follows the R-4020 argument pattern: complementary info, 1, receipt,
                    ' key.
                    If GerarR4080(info_complementar, 1, reciboAutorizacao, chavePKey) = True Then
                        lcSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & chavePKey & "' "
                        Call Executar(lcSQL, True, True, 0)
                    End If


                End If
                If Not recordBaixado Is Nothing Then recordBaixado.Close()

            ElseIf descricao_evento = "R-4099" Then

                'Gerar o R-4099
                lcSQL = "SELECT SUBSTRING(evento,1,6) As tipoArquivo, pkey, identificador, info_complementar "
                lcSQL = lcSQL & "FROM eventos_reinf "
                lcSQL = lcSQL & "WHERE SUBSTRING(evento,1,6) IN ('R-4099') "
                lcSQL = lcSQL & "AND Ifnull(status,'') <> 'Enviado' "
                lcSQL = lcSQL & "AND Ifnull(pkey,'') <> '' "
                lcSQL = lcSQL & "AND pkey = '" & chavePKey & "' "
                lcSQL = lcSQL & "ORDER BY SUBSTRING(evento,1,6), ID "
                Call Consultar(lcSQL, recordBaixado, True, True)
                If recordBaixado.RecordCount > 0 Then
                    tipoArquivo = recordBaixado.Fields("tipoArquivo").Value.ToString.Trim
                    chavePKey = recordBaixado.Fields("pkey").Value.ToString.Trim
                    identificador = recordBaixado.Fields("identificador").Value.ToString.Trim
                    info_complementar = recordBaixado.Fields("info_complementar").Value.ToString.Trim

                    ' R-4099 is the only call without the constant 1. The list's reference takes
                    ' its place as the second argument.
                    If GerarR4099(info_complementar, dReferencia, reciboAutorizacao, chavePKey) = True Then
                        lcSQL = "Update eventos_reinf SET status = 'Enviado', data_envio = '" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "' WHERE pkey = '" & chavePKey & "' "
                        Call Executar(lcSQL, True, True, 0)
                    End If


                End If
                If Not recordBaixado Is Nothing Then recordBaixado.Close()

            ElseIf descricao_evento = "R-9001" Then


            ElseIf descricao_evento = "R-9005" Then


            ElseIf descricao_evento = "R-9011" Then


            ElseIf descricao_evento = "R-9015" Then


            End If


            ' The list is reloaded even when no branch ran or the generator returned False, so the
            ' newly inserted row shows up either way.
            vTipoEventoIdentificacao = VerTipoConsultaEventosIdentificacao()

            ' Mode 1 passes both the trimmed txtMesAno text and vEventoIdentificacao. Mode 2
            ' passes only vEventoIdentificacao, mode 3 only the month text, and any other value
            ' passes empty strings for both.
            If vTipoEventoIdentificacao = 1 Then
                CarregarEventosIdentificacao(String.Empty, txtMesAno.Text.Trim, vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 2 Then
                CarregarEventosIdentificacao(String.Empty, String.Empty, vEventoIdentificacao)
            ElseIf vTipoEventoIdentificacao = 3 Then
                CarregarEventosIdentificacao(String.Empty, txtMesAno.Text.Trim, String.Empty)
            Else
                CarregarEventosIdentificacao(String.Empty, String.Empty, String.Empty)
            End If

        Catch ex As Exception
            ' Closing an ADO Recordset that is already closed raises an error, so the State check
            ' keeps the Catch block from throwing on its own.
            If Not recordBaixado Is Nothing AndAlso recordBaixado.State <> ADODB.ObjectStateEnum.adStateClosed Then recordBaixado.Close()
            ' Only the exception message is shown. Changes made before the failure, such as the
            ' inserted pending row, are not undone.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Errors from ArquivoExclusao are shown to the user, as in ReenviarLote.
    ''' </summary>
    Private Sub mnEnviarExclusao_Click(sender As System.Object, e As System.EventArgs) Handles mnEnviarExclusao.Click
        ' Catching here stops an exception from ArquivoExclusao from leaving the click handler, so
        ' the form stays open after the message.
        Try
            ArquivoExclusao()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
