' Builds the form that generates Convênio 115 fixed-width files for the open competência and logs
' each generated file for approval. On load, the form fills the file-type and responsible-person
' combos and reads the competência from the first row of fechamento_competencia that is not
' closed. The Gerar button validates the fields and checks a config value before running a fixed
' sequence of generators per UF. The incluirChumbado helpers build single fixed-width lines with
' hard-coded field values, append a hash, and write them to file number 1. The item helper records
' line numbers in aux_convenio_itens_115, and the master-record helper reads them back through
' buscarReferenciaItem, so item lines must be recorded before master lines.
Imports ADODB
Imports CrystalDecisions.CrystalReports.Engine
Imports Modulos.classPrincipal
Imports Modulos.classMySQL
Imports CrystalDecisions.Shared
Imports System.Security.Cryptography
Imports System.Math
Imports Modulos.Arquivo
Imports Modulos


Partial Public Class frmGeracaoArquivoICMS115
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records one generated file in arquivo_geracao_icms115 and opens the approval form for it;
    ''' the approval columns are inserted as NULL. Any exception, including a vData_geracao that
    ''' CDate cannot parse, is caught and shown.
    ''' </summary>
    Private Sub InserirLog(ByVal vCompetencia As String, ByVal vUsuario_geracao As String, ByVal vData_geracao As String, ByVal vPasta_geracao As String, ByVal vArquivo As String)
        Try
            Dim vSQL As String = String.Empty
            Dim vResult As Long = 0
            Dim myRecordLog As New ADODB.Recordset
            ' The next id is taken as MAX+1 instead of relying on the database. On an empty table
            ' MAX returns a single NULL row, so the id becomes 0+1 = 1; if the maximum is 41 the
            ' new id is 42.
            vSQL = "SELECT MAX(IFNULL(ID,0)) id FROM `arquivo_geracao_icms115` "
            If Modulos.classMySQL.Consultar(vSQL, myRecordLog, True, True) Then
                If myRecordLog.RecordCount > 0 Then
                    vResult = IIf(IsDBNull(myRecordLog.Fields("id").Value), 0, myRecordLog.Fields("id").Value) + 1
                Else
                    ' Reached only if the MAX query returns no row at all; the id then stays 0, as
                    ' it does when the query fails.
                    vResult = 0
                End If
            Else
                vResult = 0
            End If
            vSQL = "INSERT INTO `arquivo_geracao_icms115` ("
            vSQL &= "`id`, `competencia` , `usuario_geracao`, `data_geracao`, `aprovado`, `usuario_aprovacao`, "
            vSQL &= "`data_aprovacao`, `pasta_geracao`, `arquivo`"
            vSQL &= ") VALUES ("
            vSQL &= vResult & ", "
            vSQL &= "'" & vCompetencia.ToString.Trim().Replace("'", "''") & "', "
            vSQL &= "'" & vUsuario_geracao.ToString.Trim.ToUpper.Replace("'", "''") & "', "
            ' The timestamp is re-emitted as yyyy-MM-dd HH:mm:ss so MySQL reads it independently
            ' of how the caller's string was formatted.
            vSQL &= "'" & Format(CDate(vData_geracao), "yyyy-MM-dd HH:mm:ss") & "', "
            vSQL &= "NULL, "
            vSQL &= "NULL, "
            vSQL &= "NULL, "
            ' Backslashes are doubled because MySQL treats a backslash as an escape inside string
            ' literals, so a folder like C:\ICMS is sent as C:\\ICMS and stored with single
            ' backslashes.
            vSQL &= "'" & Replace(vPasta_geracao.ToString.Trim(), "\", "\\").Replace("'", "''") & "', "
            vSQL &= "'" & vArquivo.ToString.Trim().Replace("'", "''") & "' "
            vSQL &= ")"
            ' If the insert fails, the method stops before opening the approval form, so no
            ' approval screen exists for a row that was never stored.
            If Not Modulos.classMySQL.Executar(vSQL, True, True, 0) Then
                MsgBox("Problemas ao salvar o log.", MsgBoxStyle.Exclamation, "Erro")
                If myRecordLog.State = ADODB.ObjectStateEnum.adStateOpen Then myRecordLog.Close()
                Exit Sub
            End If
            ' Each logged file is offered for approval (frmAprovacaoArquivoICMS115).
            Dim frmAprovacao As New frmAprovacaoArquivoICMS115
            ' The approval form receives the same id used in the INSERT, which links it to the row
            ' just written.
            frmAprovacao.txtID.Text = vResult
            frmAprovacao.txtNome.Text = vArquivo
            frmAprovacao.Show(Me)
            Try
                If Not (myRecordLog Is Nothing) Then
                    myRecordLog.Close()
                End If
            Catch ex As Exception

            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Offers the two file types with two-digit codes, "01 - Normal" and "02 - Substituto", and
    ''' preselects "01" so VerificarCampos finds a type unless the user clears it.
    ''' </summary>
    Private Sub carregarTipoArquivo()
        cmbTipoArquivo.Items.Clear()
        cmbTipoArquivo.Items.Add(Format(1, "00") & " - Normal")
        cmbTipoArquivo.Items.Add(Format(2, "00") & " - Substituto")
        cmbTipoArquivo.SelectedIndex = cmbTipoArquivo.FindString("01")
    End Sub

    Private Sub frmGeracaoArquivoICMS115_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim vSQL As String = String.Empty
            Dim myRecord As New ADODB.Recordset
            Dim vMes As String = String.Empty
            Dim vAno As String = String.Empty
            carregarTipoArquivo()
            carregarContador()

            ' Only a competência whose fechado flag is 0 or NULL qualifies; if several match, only
            ' the first returned row is used.
            vSQL = "Select * from fechamento_competencia where ifnull(fechado,0)=0 "
            If Modulos.classMySQL.Consultar(vSQL, myRecord, True, True) Then
                If myRecord.RecordCount > 0 Then
                    If Not myRecord.EOF Then
                        vMes = IIf(IsDBNull(myRecord.Fields("mes").Value), "", myRecord.Fields("mes").Value)
                        vAno = IIf(IsDBNull(myRecord.Fields("ano").Value), "", myRecord.Fields("ano").Value)
                        ' The month and year are joined with no separator, so txtMesAno holds mes
                        ' followed by ano. If the query fails or returns nothing, the field stays
                        ' empty and VerificarCampos later blocks generation.
                        txtMesAno.Text = vMes & vAno
                        myRecord.Close()
                    Else
                        myRecord.Close()
                        MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                        Exit Sub
                    End If
                Else
                    myRecord.Close()
                    MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                    Exit Sub
                End If
            Else
                MsgBox("Erro na obtenção da competência, não é possível prosseguir.", MsgBoxStyle.Exclamation, "ERRO")
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub carregarContador()
        ' Fills cmbResponsavel from the contador table, showing nome, keyed by id and ordered by
        ' id.
        Modulos.classPrincipal.CarregaTabelaComboBox(cmbResponsavel, "`contador`", "`id`", "`nome`", "", "`id`", "ASC", Nothing, True)
    End Sub

    ''' <summary>
    ''' Returns False if any required field is empty. Each failing check overwrites mensagem rather
    ''' than appending to it, so the caller shows the text of the last failing check in the order
    ''' competência, tipo, responsável, diretório.
    ''' </summary>
    Private Function VerificarCampos(ByRef mensagem As String) As Boolean
        Dim valido As Boolean = True
        If txtMesAno.Text = String.Empty Then
            mensagem = "Obrigatório informar a competência, não é possível prosseguir." & vbNewLine
            valido = False
        End If
        If cmbTipoArquivo.Text = String.Empty Then
            mensagem = "Obrigatório informar um tipo de arquivo, não é possível prosseguir." & vbNewLine
            valido = False
        End If
        If cmbResponsavel.Text = String.Empty Then
            mensagem = "Obrigatório informar um responsável, não é possível prosseguir." & vbNewLine
            valido = False
        End If
        If txtDiretorio.Text = String.Empty Then
            mensagem = "Obrigatório informar um diretório, não é possível prosseguir." & vbNewLine
            valido = False
        End If
        Return valido
    End Function

    ''' <summary>
    ''' Runs the four generators for RJ in order: items, main records, cadastral data, then
    ''' control/identification. The first False shows an error, closes the wait form and stops, so
    ''' files written by earlier steps remain on disk.
    ''' </summary>
    Private Sub gerarConenio115_alneto()
        Dim vFormSaida = New Apoio.UI.frmAguarde
        vFormSaida.Show(Me)
        If Not GerarICMS115_Item("RJ") Then
            MsgBox("Erro na geração do arquivo para RJ.", MsgBoxStyle.Exclamation, "ERRO")
            vFormSaida.Close()
            Exit Sub
        End If
        If Not GerarICMS115("RJ") Then
            MsgBox("Erro na geração do arquivo para RJ.", MsgBoxStyle.Exclamation, "ERRO")
            vFormSaida.Close()
            Exit Sub
        End If
        If Not GerarICMS115_DadosCadastrais("RJ") Then
            MsgBox("Erro na geração do arquivo para RJ.", MsgBoxStyle.Exclamation, "ERRO")
            vFormSaida.Close()
            Exit Sub
        End If
        If Not GerarICMS115_Controle_Identificacao("RJ") Then
            MsgBox("Erro na geração do arquivo para RJ.", MsgBoxStyle.Exclamation, "ERRO")
            vFormSaida.Close()
            Exit Sub
        End If
        ' The MG set runs only when the config value is exactly "S"; an empty or missing value
        ' skips MG.
        Dim vGerar_mg As String = getConfig("alneto.imprimir.mg", "")
        If vGerar_mg = "S" Then
            If Not GerarICMS115_Item("MG") Then
                MsgBox("Erro na geração do arquivo para MG.", MsgBoxStyle.Exclamation, "ERRO")
                vFormSaida.Close()
                Exit Sub
            End If
            If Not GerarICMS115("MG") Then
                MsgBox("Erro na geração do arquivo para MG.", MsgBoxStyle.Exclamation, "ERRO")
                vFormSaida.Close()
                Exit Sub
            End If
            If Not GerarICMS115_DadosCadastrais("MG") Then
                MsgBox("Erro na geração do arquivo para MG.", MsgBoxStyle.Exclamation, "ERRO")
                vFormSaida.Close()
                Exit Sub
            End If
            If Not GerarICMS115_Controle_Identificacao("MG") Then
                MsgBox("Erro na geração do arquivo para MG.", MsgBoxStyle.Exclamation, "ERRO")
                vFormSaida.Close()
                Exit Sub
            End If
        End If
        vFormSaida.Close()
        ' The success message is reached only after every enabled step has returned True.
        MsgBox("Arquivo(s) gerado(s) no diretório " & txtDiretorio.Text.Trim() & ".", MsgBoxStyle.Information, "Ok")
    End Sub

    ''' <summary>
    ''' Inserts one row linking a note number and item to the output line where it was written.
    ''' Values are concatenated straight into the SQL, and the result of Executar is ignored, so a
    ''' failed insert goes unreported here.
    ''' </summary>
    Private Sub Salvar_item_aux(ByVal vRef As Double,
                                ByVal vLstrCpf As String,
                                ByVal vLdblNumNF As Double,
                                ByVal vLstrCodIte As String,
                                ByVal vLngRefItem As Integer,
                                ByVal linhaArquivo As Integer, _
                                ByVal vUF As String)

        Dim vSQL As String = "INSERT INTO `aux_convenio_itens_115` set "
        vSQL &= "`cpf_cnpj`='" & vLstrCpf & "',"
        vSQL &= "`num_nf`=" & vLdblNumNF & ","
        vSQL &= "`codigo_item`='" & vLstrCodIte & "',"
        vSQL &= "`numero_item`=" & vLngRefItem & ","
        vSQL &= "`linha_arquivo`=" & linhaArquivo & ","
        vSQL &= "`uf`='" & vUF & "',"
        vSQL &= "`ano_mes`=" & vRef & " "

        classMySQL.Executar(vSQL, True, True, 0)

    End Sub

    ''' <summary>
    ''' Returns the lowest linha_arquivo recorded for the note number, which the master record uses
    ''' as its item reference. The lookup filters on num_nf alone. When no row exists,
    ''' vReferencia_item keeps the value passed in.
    ''' </summary>
    Private Sub buscarReferenciaItem(ByVal vCodigo As Integer, ByRef vReferencia_item As Integer)
        Dim vSQL As String
        Dim rsValor As New ADODB.Recordset
        Try
            vSQL = "SELECT * FROM `aux_convenio_itens_115` WHERE `num_nf` = " & vCodigo & " ORDER BY `linha_arquivo` LIMIT 1 "
            If classMySQL.Consultar(vSQL, rsValor, True, True) Then
                If rsValor.RecordCount > 0 Then
                    vReferencia_item = rsValor.Fields("linha_arquivo").Value
                End If
                rsValor.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a consumption class code from the billing schema named by strBD_Faturamento to its
    ''' Convênio 115 class and subclass ids. If no row matches, both ByRef values keep what the
    ''' caller passed.
    ''' </summary>
    Private Sub buscarClasse_SubClasse(ByVal vClasse_consumo As String, ByRef vValorClasse As String, ByRef vValorSubClasse As String)
        Dim vSQL As String
        Dim rsValor As New ADODB.Recordset
        Try
            vSQL = "SELECT * FROM `" & strBD_Faturamento & "`.`classe` WHERE `codigo` = '" & vClasse_consumo & "'"
            If classMySQL.Consultar(vSQL, rsValor, True, True) Then
                If rsValor.RecordCount > 0 Then
                    vValorClasse = rsValor.Fields("id_classe_cv115").Value
                    vValorSubClasse = rsValor.Fields("id_sub_classe_cv115").Value
                End If
                rsValor.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one fixed-width item line with fixed values for the given note number and UF,
    ''' followed by a 32-character hash of the line, and records its line number in
    ''' aux_convenio_itens_115.
    ''' </summary>
    Private Sub incluirChumbadoArquivoI(ByVal vProximaNotaAlneto As Long, ByVal vUF As String, ByVal vLdteEmissao As String, ByVal vLstrMesAno As String, ByRef linhaArquivo As Long, ByVal vRef As String)
        Dim vValorCampo As String
        Dim vStrCMD As String = String.Empty
        Dim vStrCMD_Hash As String
        Dim myRecord_aux As New ADODB.Recordset
        Dim vHash As String = String.Empty
        ' vLdteEmissao is expected as dd/mm/aaaa; characters 7-10, 4-5 and 1-2 are rearranged into
        ' aaaammdd.
        Dim vData_emissao As String = Mid(vLdteEmissao, 7, 4) & Mid(vLdteEmissao, 4, 2) & Mid(vLdteEmissao, 1, 2)
        vValorCampo = String.Empty
        vValorCampo &= "0".ToString().PadLeft(14, "0")
        vValorCampo &= vUF.ToString().PadLeft(2, " ")
        vValorCampo &= "6".ToString().PadLeft(1, " ")
        vValorCampo &= "1".ToString().PadLeft(1, " ")
        vValorCampo &= "8".ToString().PadLeft(2, "0")
        vValorCampo &= vData_emissao.ToString().PadLeft(8, " ")
        vValorCampo &= "06"
        vValorCampo &= "U  "
        vValorCampo &= vProximaNotaAlneto.ToString().PadLeft(9, "0")
        vValorCampo &= "5258".ToString().PadLeft(4, " ")
        vValorCampo &= "1".ToString().PadLeft(3, "0")
        vValorCampo &= "1".ToString().PadRight(10, " ")
        vValorCampo &= "Energia elétrica - Consumo".ToString().PadRight(40, " ")
        vValorCampo &= "0601".ToString().PadLeft(4, " ")
        vValorCampo &= " ".ToString().PadRight(6, " ")
        vValorCampo &= "0".ToString().PadLeft(12, "0")
        vValorCampo &= "0".ToString().PadLeft(12, "0")
        vValorCampo &= "0".ToString.Trim().PadLeft(11, "0")
        vValorCampo &= "0".ToString.Trim().PadLeft(11, "0")
        vValorCampo &= "0".ToString().PadLeft(11, "0")
        vValorCampo &= "0".ToString.Trim().PadLeft(11, "0")
        vValorCampo &= "0".ToString.Trim().PadLeft(11, "0")
        vValorCampo &= "0".ToString.Trim().PadLeft(11, "0")
        vValorCampo &= "0".ToString.Trim().PadLeft(11, "0")
        vValorCampo &= "0".ToString.Trim().PadLeft(4, "0")
        vValorCampo &= "S".ToString.PadLeft(1, " ")
        ' The last two and first two characters of vLstrMesAno are swapped, so a six-character
        ' value "123456" becomes "5612".
        vValorCampo &= (Strings.Right(vLstrMesAno, 2) & LeftA(vLstrMesAno, 2)).ToString().PadLeft(4, " ")
        vValorCampo &= " ".ToString().PadRight(15, " ")
        vValorCampo &= DesFormatar(Format(CType("1,00", Decimal), "#,##0.000")).ToString.PadLeft(12, "0")
        vValorCampo &= "0".ToString.PadLeft(11, "0")
        vValorCampo &= "0".ToString().PadLeft(6, "0")
        vValorCampo &= "0".ToString().PadLeft(11, "0")
        vValorCampo &= "0".ToString().PadLeft(6, "0")
        vValorCampo &= "0".ToString().PadLeft(11, "0")
        vValorCampo &= " "
        vValorCampo &= "00"
        vValorCampo &= "     "
        vStrCMD &= GeraHash(vValorCampo).ToString().Trim().PadRight(32, " ")
        ' MySQL's md5 is applied to the line built so far, before the hash field, and the result
        ' is read back as latin1 text. Nothing is written unless this query succeeds.
        vStrCMD_Hash = "Select CONVERT(md5('" & vValorCampo & "') USING latin1) hash;"
        If Consultar(vStrCMD_Hash, myRecord_aux, True, True) Then
            With myRecord_aux
                If .State = ADODB.ObjectStateEnum.adStateOpen Then
                    If .RecordCount > 0 Then
                        vHash = IIf(IsDBNull(.Fields("hash").Value), "", .Fields("hash").Value)
                    Else
                        vHash = ""
                    End If
                    .Close()
                End If
            End With

            Dim vvalorcampo_aux As String = PreparaCampoGrafica(vHash, 1, 32, " ")

            ' The hash is uppercased and appended as the final field of the line.
            vValorCampo &= vvalorcampo_aux.ToUpper
            ' grava a linha
            PrintLine(1, TAB(0), vValorCampo)
            ' The counter is ByRef and advances before the save, so the aux row stores the 1-based
            ' number of the line just written, and the caller's counter stays in step with the
            ' file.
            linhaArquivo += 1
            Salvar_item_aux(vRef, "0".ToString().PadLeft(14, "0"), vProximaNotaAlneto, CStr(1), 1, linhaArquivo, vUF)
        End If

    End Sub

    ''' <summary>
    ''' Writes one fixed-width master line for the note number. It embeds a hash of a key subset of
    ''' fields in the middle and a hash of the whole line at the end.
    ''' </summary>
    Private Sub incluirChumbadoArquivoM(ByVal vProximaNotaAlneto As String, ByVal vUF As String, ByVal vAnoSimples As String, ByVal vMes As String, ByVal vData_emissao As String, ByVal vData_leitua_atual As String, ByVal vData_leitura_anterior As String)
        Dim vValorCampo As String
        Dim vAnoMes = vAnoSimples & vMes
        Dim vReferencia_item As Double = 0
        ' The note number arrives as a string and is converted to Integer for the lookup; a
        ' non-numeric value throws here.
        Dim itemAux As Integer = vProximaNotaAlneto
        Dim vRefItem As Integer = vReferencia_item
        ' Looks up the first item line recorded for this note, so this must run after the item
        ' line was saved; otherwise the reference is written as 000000000.
        buscarReferenciaItem(itemAux, vRefItem)
        vReferencia_item = vRefItem
        ' This subset of fields (zero ids, note number, zero amounts, emission date, zero block)
        ' is hashed on its own, and the hash is placed into the line further down.
        Dim vStrCMD As String = "0".PadLeft(14, "0")
        vStrCMD &= vProximaNotaAlneto.PadLeft(9, "0")
        vStrCMD &= "0".PadLeft(12, "0")
        vStrCMD &= "0".PadLeft(12, "0")
        vStrCMD &= "0".PadLeft(12, "0")
        vStrCMD &= vData_emissao.PadLeft(8, " ")
        vStrCMD &= "00000000000000".PadLeft(14, "0")

        Dim vHash As String = GeraHash(vStrCMD).ToString().Trim().PadRight(32, " ")

        vValorCampo = "0".PadLeft(14, "0")
        vValorCampo &= "ISENTO".PadRight(14, " ")
        vValorCampo &= "DISTRIBUIDORA EXEMPLO LTDA".PadRight(35, " ")
        vValorCampo &= vUF.PadLeft(2, " ")
        vValorCampo &= "6".PadLeft(1, "0")
        vValorCampo &= "1".PadLeft(1, "0")
        vValorCampo &= "8".PadLeft(2, "0")
        vValorCampo &= "999999999999".PadLeft(12, "0")
        ' Unlike the item helper, this method uses vData_emissao as given, so the caller must
        ' already pass it as eight characters, aaaammdd.
        vValorCampo &= vData_emissao.PadLeft(8, " ")
        vValorCampo &= "06".PadLeft(2, "0")
        vValorCampo &= "U  ".PadRight(3, " ")
        vValorCampo &= vProximaNotaAlneto.PadLeft(9, "0")
        vValorCampo &= vHash.PadLeft(32, " ")
        vValorCampo &= "0".PadLeft(12, "0")
        vValorCampo &= "0".PadLeft(12, "0")
        vValorCampo &= "0".PadLeft(12, "0")
        vValorCampo &= "0".PadLeft(12, "0")
        vValorCampo &= "0".PadLeft(12, "0")
        vValorCampo &= "S".PadLeft(1, " ")
        ' vAnoSimples followed by vMes, left-padded with zeros to four characters, so a two-digit
        ' year and month give aammdd-style aamm.
        vValorCampo &= vAnoMes.PadLeft(4, "0")
        vValorCampo &= vReferencia_item.ToString().PadLeft(9, "0")
        vValorCampo &= "1".PadLeft(12, "0")
        vValorCampo &= "3".PadLeft(1, "0")
        vValorCampo &= "13".PadLeft(2, "0")
        vValorCampo &= "01".PadLeft(2, "0")
        vValorCampo &= " ".PadLeft(12, " ")
        vValorCampo &= "00000000000000".PadLeft(14, "0")
        vValorCampo &= " ".PadLeft(20, " ")
        vValorCampo &= "0".PadLeft(12, "0")
        vValorCampo &= vData_leitura_anterior.PadLeft(8, " ")
        vValorCampo &= vData_leitua_atual.PadLeft(8, " ")
        vValorCampo &= " ".PadLeft(50, " ")
        vValorCampo &= "0".PadLeft(8, "0")
        vValorCampo &= " ".PadRight(30, " ")
        vValorCampo &= " ".PadLeft(5, " ")
        ' The final hash covers every field above it, including the embedded subset hash.
        vValorCampo &= GeraHash(vValorCampo).ToString().Trim().PadRight(32, " ")

        PrintLine(1, TAB(0), vValorCampo)

    End Sub

    ''' <summary>
    ''' Writes one fixed-width cadastral line for the note number with fixed address and identity
    ''' values and a trailing hash of the line. vLdteEmissao is placed as is, so it must already be
    ''' in aaaammdd form.
    ''' </summary>
    Private Sub incluirChumbadoArquivoD(ByVal vProximaNotaAlneto As String, ByVal vUF As String, ByVal vLdteEmissao As String)

        Dim vValorCampo As String

        vValorCampo = "0".ToString().Trim().PadLeft(14, "0")
        vValorCampo &= "ISENTO".ToString().PadRight(14, " ")
        vValorCampo &= "DISTRIBUIDORA EXEMPLO LTDA".ToString().Trim().PadRight(35, " ")
        vValorCampo &= "AVENIDA EXEMPLO".ToString().Trim().PadRight(45, " ")
        vValorCampo &= "100".ToString().Trim().PadLeft(5, "0")
        vValorCampo &= "".ToString().Trim().PadRight(15, " ")
        vValorCampo &= "00000000".ToString().Trim().PadLeft(8, "0")
        vValorCampo &= "CENTRO".ToString().Trim().PadRight(15, " ")
        vValorCampo &= "Cidade Exemplo".ToString().Trim().PadRight(30, " ")
        vValorCampo &= vUF.ToString().Trim().PadRight(2, " ")
        vValorCampo &= "0000000000".ToString().Trim().PadRight(12, " ")
        vValorCampo &= "999999999999".ToString().Trim().PadLeft(12, "0")
        vValorCampo &= "1".ToString().Trim().PadLeft(12, "0")
        vValorCampo &= "".ToString().Trim().PadRight(2, " ")
        vValorCampo &= vLdteEmissao.ToString().PadLeft(8, " ")
        vValorCampo &= "06"
        vValorCampo &= "U  "
        vValorCampo &= vProximaNotaAlneto.ToString().PadLeft(9, "0")
        vValorCampo &= "0000000".ToString().PadLeft(7, "0")
        vValorCampo &= "".ToString().Trim().PadRight(5, " ")
        ' The hash is computed over the finished line and appended, so any field change above
        ' alters it.
        vValorCampo &= GeraHash(vValorCampo).ToString().Trim().PadRight(32, " ")

        PrintLine(1, TAB(0), vValorCampo)

    End Sub

    ''' <summary>
    ''' Sums consumomes.valor for the note number and returns it formatted with two decimals. When
    ''' there are no rows, SUM yields NULL and the result is 0 formatted. N2 follows the current
    ''' culture, so 1234.5 may come out as "1,234.50" or "1.234,50".
    ''' </summary>
    Private Sub buscarValorOutros(ByVal vNF As Integer, ByRef vValor_outros As String)
        Dim vSQL As String
        Dim rsValor As New ADODB.Recordset
        Dim vValor As Double = 0

        Try
            vSQL = "SELECT SUM(IFNULL(`valor`,0)) valor FROM `consumomes` WHERE `num_nf` = " & vNF & " "
            If classMySQL.Consultar(vSQL, rsValor, True, True) Then
                If rsValor.RecordCount > 0 Then
                    If Not IsDBNull(rsValor.Fields("valor").Value) Then
                        vValor = rsValor.Fields("valor").Value
                    End If
                End If
                rsValor.Close()
            End If
            ' Formatting happens only when no exception occurred; on an error, vValor_outros keeps
            ' the caller's value.
            vValor_outros = String.Format("{0:N2}", vValor)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btGerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGerar.Click
        Try
            Dim mensagem As String = ""
            If Not VerificarCampos(mensagem) Then
                MsgBox(mensagem, MsgBoxStyle.Exclamation, "Erro Geração")
                Exit Sub
            End If
            ' getConfig is given an empty default, so a missing key falls into the unsupported
            ' branch below.
            Dim vEmpresa_convenio As String = getConfig("empresa.convenio.115", "")
            ' Only the exact value "alneto" is supported. Any other value, including empty, shows
            ' the error.
            If vEmpresa_convenio = "alneto" Then
                gerarConenio115_alneto()
            Else
                MsgBox("Empresa sem configuração para geração do convênio 115.", MsgBoxStyle.Exclamation, "ERRO")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFechar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Converts the emission dates of the first and last notes in a range from dd/mm/aaaa to
    ''' aaaammdd by substring positions. Each query runs independently, so a failed first lookup
    ''' does not stop the second. A missing note or NULL date leaves that ByRef value unchanged.
    ''' </summary>
    Private Sub buscarDatas(ByVal vOrdemInicial As Long, ByVal vOrdemFinal As Long, ByRef vData_registro_inicial As String, ByRef vData_registro_final As String)
        Dim vSQL As String
        Dim rsValor As New ADODB.Recordset
        Try
            vSQL = "SELECT `dataem` FROM `" & strBD_Faturamento & "`.`nf` WHERE `numnf` = " & vOrdemInicial & " "
            If classMySQL.Consultar(vSQL, rsValor, True, True) Then
                If rsValor.RecordCount > 0 Then
                    If Not IsDBNull(rsValor.Fields("dataem").Value) Then
                        vData_registro_inicial = Mid(rsValor.Fields("dataem").Value, 7, 4) & Mid(rsValor.Fields("dataem").Value, 4, 2) & Mid(rsValor.Fields("dataem").Value, 1, 2)
                    End If
                End If
                rsValor.Close()
            End If

            ' The same recordset is reused; this works only because the previous query closed it
            ' after succeeding.
            vSQL = "SELECT `dataem` FROM `" & strBD_Faturamento & "`.`nf` WHERE `numnf` = " & vOrdemFinal & " "
            If classMySQL.Consultar(vSQL, rsValor, True, True) Then
                If rsValor.RecordCount > 0 Then
                    If Not IsDBNull(rsValor.Fields("dataem").Value) Then
                        vData_registro_final = Mid(rsValor.Fields("dataem").Value, 7, 4) & Mid(rsValor.Fields("dataem").Value, 4, 2) & Mid(rsValor.Fields("dataem").Value, 1, 2)
                    End If
                End If
                rsValor.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
