' Handles a form's EFD-Reinf event actions: reading the selected row of lvEventosIdentificacao,
' querying a batch's return XML and protocol through the eReinf component, and either showing that
' XML in a viewer form or leaving it as a file under XMLTemp in the application folder. Each
' event-based routine first checks the row's status and batch id, then calls
' tecnospeed_configuracao_componente_reinf before using eReinf. The returned XML is kept in the
' form-level field arquivo_xml_gerado. Other handlers reload the event list by filter mode, start
' sending through RetornoLote, print, close the form, and switch between the lists and the data
' frame via SetaFrameDados.
Imports System.IO
Imports System.Xml
Imports System.IO.File
Imports System.Math
Imports ADODB

Imports Modulos.Mensagens
Imports Apoio.UI.Static
Imports objFuncoes = Modulos.Mensagens.MsgBox
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ReinfClientX

Imports Modulos
Imports Modulos.ConversorStrings
Imports Modulos.FuncoesBase
Imports Modulos.FuncoesSistema
Imports Modulos.FuncoesEFDReinf

Partial Public Class FrmGeracaoArquivoEFDReinf
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works from the selected identification row: it stops with a message if the row is still
    ''' awaiting sending, then accepts only the listed event codes; any other code, including an
    ''' empty one, cancels with a message.
    ''' </summary>
    Private Sub VisualizarEvento()
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim vEvento As String = String.Empty
            Dim vSituacao As String = String.Empty
            Dim vId As String = String.Empty

            ' If several rows are selected, each pass overwrites the variables, so the last
            ' selected item wins; with no selection the values stay empty and the method ends in
            ' Case Else.
            For Each i As ListViewItem In lvEventosIdentificacao.SelectedItems
                ' The event code comes from column 1: trimmed, first six characters, hyphens
                ' removed, e.g. "R-2010 - Serviços" gives "R-2010" and then "R2010".
                vEvento = Microsoft.VisualBasic.Replace(Microsoft.VisualBasic.Left(i.SubItems(1).Text.Trim, 6), "-", "")
                vSituacao = i.SubItems(3).Text
                vId = CLng(i.SubItems(0).Text)
            Next

            ' UCase makes the status test case-insensitive, so "Aguardando envio" and "AGUARDANDO
            ' ENVIO" both block.
            If UCase(vSituacao) = "AGUARDANDO ENVIO" Then
                MsgBox("Arquivo ainda não foi enviado.", vbExclamation + vbOKOnly, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Select Case vEvento
                Case "R1000"

                Case "R1050"

                Case "R1070"

                Case "R2010"

                Case "R2098"

                Case "R2099"

                Case "R4010"

                Case "R4020"

                Case "R4040"

                Case "R4080"

                Case "R4099"

                Case Else
                    MsgBox("Evento não localizado.", vbExclamation + vbOKOnly, "Processo cancelado")
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btAtualizar_Click(sender As System.Object, e As System.EventArgs) Handles btAtualizar.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The filter mode picks the arguments: 1 passes the period and event, 2 only the
            ' event, 3 only the period, and any other value loads with no filters; the first
            ' argument is always empty here.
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

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub lvEventos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvEventos.SelectedIndexChanged
        ' Changing the selected event clears the batch list, so batch rows from the previously
        ' selected event are not left on screen.
        lvEventosLote.Items.Clear()
    End Sub

    Private Sub mnGerarArquivoXML_Retorno_Click(sender As Object, e As EventArgs) Handles mnGerarArquivoXML_Retorno.Click
        Try
            GerarArquivoXML_Retorno()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the return XML of the selected row's batch, writes it to XMLTemp under a name built
    ''' from the protocol and event code, and opens it in FrmVisualizadorXML.
    ''' </summary>
    Private Sub GerarArquivoXML_Retorno()
        Try

            Dim vIdLote As String = String.Empty
            Dim vSituacao As String = String.Empty
            Dim vProtocolo As String = String.Empty
            Dim vEvento As String = String.Empty

            Me.Cursor = Cursors.WaitCursor

            For Each i As ListViewItem In lvEventosIdentificacao.SelectedItems
                vEvento = Microsoft.VisualBasic.Replace(Microsoft.VisualBasic.Left(i.SubItems(1).Text.Trim, 6), "-", "")
                vSituacao = i.SubItems(3).Text
                ' Column 12 of the row holds the batch id used for the query; an empty cell
                ' cancels the process below.
                vIdLote = i.SubItems(12).Text
            Next

            ' This comparison is exact, so only the text "Aguardando envio" in that casing stops
            ' the process here.
            If vSituacao = "Aguardando envio" Then
                MsgBox("Evento ainda não foi enviado.", vbExclamation + vbOKOnly, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If vIdLote = String.Empty Then
                MsgBox("ID Lote não localizado.", vbExclamation + vbOKOnly, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If


            ' The component must be configured successfully before eReinf is used; each property
            ' read calls ConsultarLoteEventos again, so the XML and the protocol come from two
            ' separate queries.
            If tecnospeed_configuracao_componente_reinf() = True Then
                arquivo_xml_gerado = eReinf.ConsultarLoteEventos(vIdLote).XmlRetorno.ToString
                ' Dots are removed from the protocol and the event code is appended, e.g. protocol
                ' "1.23.45" with event "R2010" gives "12345-R2010".
                vProtocolo = Microsoft.VisualBasic.Replace(eReinf.ConsultarLoteEventos(vIdLote).NumeroProtocolo.ToString, ".", "") & "-" & vEvento
            Else
                MsgBox("Erro na configuração do componente.", vbExclamation + vbOKOnly, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' arquivo_xml_gerado is a form field, so this checks the value just set by the query
            ' and it stays available after the method ends.
            If arquivo_xml_gerado = String.Empty Then
                MsgBox("Arquivo XML não localizado.", vbExclamation + vbOKOnly, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If vProtocolo = String.Empty Then
                MsgBox("Protocolo não localizado.", vbExclamation + vbOKOnly, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' With the example above the file is named "12345-R2010.xml".
            Dim vNomeArquivo As String = vProtocolo & ".xml"
            Dim vDiretorio As Boolean = Directory.Exists(Application.StartupPath & "\XMLTemp")

            ' XMLTemp is deleted recursively and recreated on every call, so only the latest file
            ' stays; files written by Gerar2ArquivoXML_Retorno are removed too.
            If vDiretorio = True Then
                Directory.Delete(Application.StartupPath & "\XMLTemp", True)
            End If

            Directory.CreateDirectory(Application.StartupPath & "\XMLTemp")

            Dim vLocalSalvarXML As String = Application.StartupPath & "\XMLTemp\" & vNomeArquivo
            ' StreamWriter creates or overwrites the file; Close flushes the text to disk before
            ' the viewer loads it.
            Dim vStreamWriter As StreamWriter = New StreamWriter(vLocalSalvarXML)

            vStreamWriter.Write(arquivo_xml_gerado)
            vStreamWriter.Close()

            Dim frmVisualizadorXML As FrmVisualizadorXML = New FrmVisualizadorXML
            ' A Uri built from the absolute local path becomes a file URI that the viewer's WebB1
            ' control can load.
            Dim myUri As Uri = New Uri(vLocalSalvarXML)
            frmVisualizadorXML.WebB1.Url = myUri
            frmVisualizadorXML.Text = "Visualizador de Arquivo Retornado do Reinf no formato XML"
            frmVisualizadorXML.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same checks and query as GerarArquivoXML_Retorno, but saves the file with a
    ''' "_Retorno.xml" suffix and reports its name and folder instead of opening a viewer.
    ''' </summary>
    Private Sub Gerar2ArquivoXML_Retorno()
        Try

            Dim vIdLote As String = String.Empty
            Dim vSituacao As String = String.Empty
            Dim vProtocolo As String = String.Empty
            Dim vEvento As String = String.Empty

            Me.Cursor = Cursors.WaitCursor

            For Each i As ListViewItem In lvEventosIdentificacao.SelectedItems
                vEvento = Microsoft.VisualBasic.Replace(Microsoft.VisualBasic.Left(i.SubItems(1).Text.Trim, 6), "-", "")
                vSituacao = i.SubItems(3).Text
                vIdLote = i.SubItems(12).Text
            Next

            If vSituacao = "Aguardando envio" Then
                MsgBox("Evento ainda não foi enviado.", vbExclamation + vbOKOnly, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If vIdLote = String.Empty Then
                MsgBox("ID Lote não localizado.", vbExclamation + vbOKOnly, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If tecnospeed_configuracao_componente_reinf() = True Then
                arquivo_xml_gerado = eReinf.ConsultarLoteEventos(vIdLote).XmlRetorno.ToString
                vProtocolo = Microsoft.VisualBasic.Replace(eReinf.ConsultarLoteEventos(vIdLote).NumeroProtocolo.ToString, ".", "") & "-" & vEvento
            Else
                MsgBox("Erro na configuração do componente.", vbExclamation + vbOKOnly, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If arquivo_xml_gerado = String.Empty Then
                MsgBox("Arquivo XML não localizado.", vbExclamation + vbOKOnly, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If vProtocolo = String.Empty Then
                MsgBox("Protocolo não localizado.", vbExclamation + vbOKOnly, "Processo cancelado")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' E.g. protocol "12345" and event "R2010" give "12345-R2010_Retorno.xml".
            Dim vNomeArquivo As String = vProtocolo & "_Retorno.xml"
            Dim vDiretorio As Boolean = Directory.Exists(Application.StartupPath & "\XMLTemp")

            If vDiretorio = True Then
                Directory.Delete(Application.StartupPath & "\XMLTemp", True)
            End If

            Directory.CreateDirectory(Application.StartupPath & "\XMLTemp")

            Dim vLocalSalvarXML As String = Application.StartupPath & "\XMLTemp\" & vNomeArquivo
            Dim vStreamWriter As StreamWriter = New StreamWriter(vLocalSalvarXML)

            vStreamWriter.Write(arquivo_xml_gerado)
            vStreamWriter.Close()

            ' The message shows the full folder path so the user can find the file, which stays
            ' there until the next call clears XMLTemp.
            MsgBox("Arquivo com nome " & vNomeArquivo & " gerado, no diretório " & Application.StartupPath & "\XMLTemp", vbInformation + vbOKOnly, "Processo concluído")

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub mnGerar2ArquivoXML_Retorno_Click(sender As Object, e As EventArgs) Handles mnGerar2ArquivoXML_Retorno.Click
        Try
            Gerar2ArquivoXML_Retorno()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btGerar_Click(sender As Object, e As EventArgs) Handles btGerar.Click
        Try
            ' Focus returns to the period box after generation so the user can type the next
            ' period.
            GerarArquivo(False)
            txtMesAno.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sending needs at least one selected identification row; the actual work is done by
    ''' RetornoLote.
    ''' </summary>
    Private Sub btEnviar_Click(sender As Object, e As EventArgs) Handles btEnviar.Click
        Dim vGerar As Boolean = False

        Try

            ' The loop only detects whether any item is selected; it reads nothing from the rows.
            For Each i As ListViewItem In lvEventosIdentificacao.SelectedItems
                vGerar = True
            Next

            If vGerar = False Then
                MsgBox("Nenhum registro selecionado!", vbCritical + vbOKOnly, "Fiscal.Net")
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

    ''' <summary>
    ''' Both close buttons go through lClose, so closing goes through one routine with one error
    ''' handler.
    ''' </summary>
    Private Sub cmdFechar_Click(sender As System.Object, e As System.EventArgs) Handles cmdFechar.Click
        Try
            'Fechar Tela
            lClose()
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description + " - Rotina: cmdFechar_Click", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btFechar_Click(sender As Object, e As EventArgs) Handles btFechar.Click
        lClose()
    End Sub

    Private Sub lClose()
        Try
            'Fechar Tela
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description + " - Rotina: lClose", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' True shows and enables the data frame and disables the lists, search group and action
    ''' buttons; False reverses this, so only one of the two areas can be used at a time.
    ''' </summary>
    Private Sub SetaFrameDados(ByVal modo As Boolean)
        Try
            'Manipulando o Frame (MostraFrame)
            frameDados1.Enabled = modo
            frameDados1.Visible = modo

            If modo = True Then
                'DESABILITAR BOTÕES
                lvEventosLote.Enabled = False
                btEnviar.Enabled = False
                btGerar.Enabled = False
                btFechar.Enabled = False
                gbPesquisa.Enabled = False
                lvEventos.Enabled = False
                lvEventosIdentificacao.Enabled = False
            ElseIf modo = False Then
                'HABILITAR BOTÕES
                lvEventosLote.Enabled = True
                btEnviar.Enabled = True
                btGerar.Enabled = True
                btFechar.Enabled = True
                gbPesquisa.Enabled = True
                lvEventos.Enabled = True
                lvEventosIdentificacao.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description + " - Rotina: SetaFrameDados", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Searches lvEventosLote for the item whose text equals the code, copies its text and subitem
    ''' 4 into txtCodigo and txtDescricao, then opens the data frame.
    ''' </summary>
    Private Sub PreencherValoresList(ByRef Items As String)
        'Preenchendo os controles com o registro encontrado na ListView
        vCodigo = Items
        Dim tmpItem As ListViewItem

        Try
            ' If several items match, the last one wins; if none match, the text boxes keep their
            ' previous values but the frame still opens.
            For Each tmpItem In lvEventosLote.Items
                If tmpItem.Text = vCodigo Then
                    txtCodigo.Text = tmpItem.Text
                    txtDescricao.Text = tmpItem.SubItems(4).Text
                End If
            Next

            tmpItem = Nothing

            SetaFrameDados(True)
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description + " - Rotina: PreencherValoresList", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub lvEventosLote_DoubleClick(sender As Object, e As EventArgs) Handles lvEventosLote.DoubleClick
        Try
            ' Runs only when the batch list has items, and uses the focused item's trimmed text as
            ' the code.
            If lvEventosLote.Items.Count > 0 Then
                lEdit(lvEventosLote.FocusedItem.Text.Trim)
            End If
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description + " - Rotina: lvwEnviarNF3e_DoubleClick", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the code in the form field vCodigo and passes it to PreencherValoresList, which
    ''' stores it again before searching.
    ''' </summary>
    Private Sub lEdit(ByRef Item As String)
        vCodigo = Item
        Try
            PreencherValoresList(vCodigo)
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description + " - Rotina: lEdit", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Try
            'Cancela a edição ou inclusão
            lCancel()
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description + " - Rotina: cmdCancelar_Click", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the data frame and enables the lists and buttons again.
    ''' </summary>
    Private Sub lCancel()
        Try
            'Cancela a edição ou inclusão
            SetaFrameDados(False)
        Catch ex As Exception
            MessageBox.Show("Ocorreu o Erro: " & Err.Description + " - Rotina: lCancel", "Aviso de Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btImprimir_Click(sender As Object, e As EventArgs) Handles btImprimir.Click
        ' Printing is left to imprimirRelatorioReinfEnvioArquivos, with no error handling of its
        ' own in this handler.
        imprimirRelatorioReinfEnvioArquivos()
    End Sub

End Class
