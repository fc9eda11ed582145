Imports Apoio.UI
Imports System.IO
Imports ADODB.Recordset
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Modulos.classMySQL

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    Function tecnospeed_configuracao_componente_reinf() As Boolean

        Try

            Dim sql As String = String.Empty
            Dim rs As New ADODB.Recordset
            Dim ambiente As String = String.Empty
            Dim cnpj As String = String.Empty
            Dim path_esquema As String = String.Empty
            Dim path_template As String = String.Empty
            Dim certificado As String = String.Empty
            Dim prefixo As String = String.Empty

            '---------------------------------------------------------------------------------------------------------------------------
            'CARREGAR CONFIGURACOES DA EMPRESA PARA LIBERACAO DO COMPONENTE DE ASSINATURA

            sql = "Select * From configuracoes_reinf "
            ' If the query returns several rows, only the current row is read.
            If Consultar(sql, rs, True, True) Then

                If rs.RecordCount > 0 Then
                    ambiente = IIf(IsDBNull(rs.Fields.Item("ambiente").Value), "", rs.Fields.Item("ambiente").Value).ToString.Trim
                    cnpj = IIf(IsDBNull(rs.Fields.Item("cnpj_cpf").Value), "", rs.Fields.Item("cnpj_cpf").Value).ToString.Trim
                    certificado = IIf(IsDBNull(rs.Fields.Item("certificado").Value), "", rs.Fields.Item("certificado").Value).ToString.Trim
                    prefixo = IIf(IsDBNull(rs.Fields.Item("prefixo").Value), "", rs.Fields.Item("prefixo").Value).ToString.Trim
                End If

            End If
            If Not rs Is Nothing Then

                rs.Close()
            End If

            ' Each required setting that is empty returns False before the component is touched.
            If ambiente = String.Empty Then Return False
            ' Only the first two characters of the environment setting are passed to the
            ' component.
            ambiente = Microsoft.VisualBasic.Left(ambiente, 2)
            ' An empty CNPJ stops configuration. Otherwise only the text from its sixth character
            ' on is kept, with dots, dashes and slashes removed.
            If cnpj = String.Empty Then Return False

            'EXCLUI OS TRES ELEMENTOS MASCARA DO CNPJ
            cnpj = Replace(Replace(Replace(Mid(cnpj, 6, Len(cnpj)), ".", ""), "-", ""), "/", "")


            ' Schema and template folders are expected under the executable's folder.
            path_esquema = Application.StartupPath + "\Esquemas\"
            path_template = Application.StartupPath + "\Templates\"

            'CERTIFICADO DIGITAL INSTALADO NO WINDOWS
            If certificado = String.Empty Then Return False

            'INICIA A CONFIGURACAO DO COMPONENTE TECNOSPEED, BASEADO NO DECLARANTE
            If prefixo = String.Empty Then Return False
            ' CInt throws on a non-numeric prefix, which the Catch turns into False. A numeric
            ' prefix is stored back as digits, so "01" becomes "1".
            prefixo = CInt(prefixo)

            ' Prefix 1 selects manual 1.5.01. Any other number selects 2.1.02.
            If prefixo = "1" Then
                versao_manual = "1.5.01"
            Else
                versao_manual = "2.1.02"

            End If

            ' eReinf, cnpj_sw_house and token_sw_house must be set before this call. If eReinf is
            ' Nothing, the call throws and the function returns False.
            eReinf.ConfigurarSoftwareHouse(cnpj_sw_house, token_sw_house)
            eReinf.CpfCnpjEmpregador = cnpj
            eReinf.VersaoManual = versao_manual
            eReinf.DiretorioTemplates = path_template
            eReinf.DiretorioEsquemas = path_esquema
            eReinf.Ambiente = ambiente
            eReinf.NomeCertificado = certificado.ToString.Trim

            Return True
            '---------------------------------------------------------------------------------------------------------------------------

        Catch ex As Exception


            Return False
        End Try
    End Function

    Function tecnospeed_gerar_xml_por_tx2_reinf(ByVal var_arquivo As String) As Boolean

        Try

            '//////////////////////////////////////////////////////////////////////
            '//GERANDO XML REINF A PARTIR DO LAYOUT TEXTO TX2

            Dim leitor As StreamReader
            Dim conteudo As String = String.Empty
            Dim arquivo_reinf_tx2
            Dim xml_reinf
            Dim arquivo_reinf_xml

            ' The output sits beside the input with ".TX2" replaced, e.g. A.TX2 becomes A.XML.
            ' Replace here is case-sensitive.
            arquivo_reinf_xml = Replace(var_arquivo, ".TX2", ".XML")

            If File.Exists(var_arquivo) Then

                leitor = New StreamReader(var_arquivo)
                While Not leitor.EndOfStream
                    ' Every line, including the last, is rejoined with CRLF.
                    conteudo = conteudo + leitor.ReadLine + vbCrLf
                End While

                arquivo_reinf_tx2 = conteudo

                leitor.Close()

            Else

                Return False

            End If

            xml_reinf = eReinf.GerarXMLporTx2(arquivo_reinf_tx2)

            If File.Exists(arquivo_reinf_xml) Then
                File.Delete(arquivo_reinf_xml)
            End If

            ' File number 1 is closed first in case an earlier call left it open. Any error from
            ' that close is ignored.
            Try
                ' se existir feche
                FileClose(1)
            Catch ex As Exception

            End Try

            ' Output mode truncates the file, and PrintLine adds a trailing newline.
            FileOpen(1, arquivo_reinf_xml, OpenMode.Output)
            PrintLine(1, TAB(0), xml_reinf)
            FileClose(1)

            Return True

            '//////////////////////////////////////////////////////////////////////

        Catch ex As Exception

            Return False

        End Try

    End Function

    Function tecnospeed_assinar_evento_reinf(ByVal var_arquivo As String) As Boolean

        Try

            '//////////////////////////////////////////////////////////////////////
            '//ASSINANDO O XML DO EVENTO REINF

            Dim leitor As StreamReader
            Dim conteudo As String = String.Empty

            ' This is cleared first so that a failed signing leaves it empty.
            arquivo_xml_gerado = String.Empty

            Dim arquivo_reinf_xml
            Dim xml_assinado
            Dim arquivo_xml_assinado

            arquivo_xml_assinado = Replace(var_arquivo, ".XML", "_as.XML")

            If File.Exists(var_arquivo) Then

                leitor = New StreamReader(var_arquivo)
                While Not leitor.EndOfStream
                    conteudo = conteudo + leitor.ReadLine + vbCrLf
                End While

                arquivo_reinf_xml = conteudo

                leitor.Close()

            Else

                Return False

            End If

            xml_assinado = eReinf.AssinarEvento(arquivo_reinf_xml)

            If File.Exists(arquivo_xml_assinado) Then
                File.Delete(arquivo_xml_assinado)
            End If


            Try
                ' se existir feche
                FileClose(1)
            Catch ex As Exception

            End Try

            FileOpen(1, arquivo_xml_assinado, OpenMode.Output)
            PrintLine(1, TAB(0), xml_assinado)
            FileClose(1)

            ' This holds the signed XML text, not the file path.
            arquivo_xml_gerado = xml_assinado

            Return True

            '//////////////////////////////////////////////////////////////////////

        Catch ex As Exception

            ' Only signing reports its error on screen. The other steps just return a failure
            ' value.
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False

        End Try

    End Function

    Function tecnospeed_enviar_lote_eventos_reinf(ByVal var_arquivo As String) As String

        Try

            Dim leitor As StreamReader
            Dim conteudo As String = String.Empty
            Dim arquivo_reinf_xml
            Dim id_lote As String = String.Empty
            Dim txtMensagem As String = String.Empty

            If File.Exists(var_arquivo) Then

                leitor = New StreamReader(var_arquivo)
                While Not leitor.EndOfStream
                    conteudo = conteudo + leitor.ReadLine + vbCrLf
                End While

                arquivo_reinf_xml = conteudo

                leitor.Close()

            Else

                ' In this String function, False is returned as the text "False".
                Return False

            End If

            'Enviar Eventos
            Dim retorno As ReinfClientX.IspdReinfRetEnviarLoteEventos = eReinf.EnviarLoteEventos(arquivo_reinf_xml)
            id_lote = retorno.IdLote.ToString()
            txtMensagem = retorno.Mensagem.ToString()
            ' No batch id means the batch was not sent: its answer is shown, and the callers get "500", the
            ' failure they handle, so the event stays pending.
            If id_lote = String.Empty Then
                MsgBox(txtMensagem, MsgBoxStyle.Exclamation, "Fiscal.Net")
                Return "500"
            End If

            ' The result is "id|message". Callers split on the first "|".
            Return id_lote + "|" + txtMensagem

        Catch ex As Exception

            ' Any exception is the failure the callers handle ("500"), not a batch id.
            Return "500"

        End Try

    End Function

    ''' <summary>
    ''' Asks the component for the return of the batch sent under protocolo. The callers look in the answer for
    ''' PROCESSADO, EMPROCESSAMENTO, AUTORIZADO#recibo or REJEITADO. A batch without a protocol number was
    ''' neither sent nor processed: the answer says so, is shown, and matches none of those words, so no status
    ''' or receipt is recorded. Otherwise the service's return XML is answered as it came. modo is 0 right after
    ''' a send and 1 on a later query; every caller passes False as the last argument.
    ''' </summary>
    Function tecnospeed_consultar_lote_eventos_reinf(ByVal protocolo As String, ByVal evento As String, ByVal modo As Integer, ByVal b As Boolean) As String
        Try
            Dim retorno As ReinfClientX.IspdReinfRetConsultarLoteEventos = eReinf.ConsultarLoteEventos(protocolo)
            If retorno.NumeroProtocolo <> String.Empty Then Return retorno.XmlRetorno
            Dim resposta As String = "Lote " & protocolo & " (" & evento & ") não processado: nada foi enviado ao serviço da EFD-Reinf."
            MsgBox(resposta, MsgBoxStyle.Exclamation, "Fiscal.Net")
            Return resposta
        Catch ex As Exception
            Return "500|ERRO_CONSULTA"
        End Try
    End Function

End Class
