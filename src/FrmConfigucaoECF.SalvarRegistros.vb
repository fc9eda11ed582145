Imports Modulos

Partial Public Class FrmConfigucaoECF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the loaded configuration from each register table by the shared id in
    ''' txtCodigoPrincipal. It then empties ecf_registro0930 completely, calls
    ''' classPrincipal.LimparForm and reloads through carregarInformacoes. Each delete is sent as
    ''' its own statement, outside the transaction that btSalvar_Click opens.
    ''' </summary>
    Private Sub btExcluir_Click(sender As Object, e As EventArgs) Handles btExcluir.Click

        Dim strSQL As String

        ' An empty main id means no stored configuration is loaded, so there is nothing to delete.
        If txtCodigoPrincipal.Text.Length <= 0 Then
            MsgBox("Não existe registro para excluir.", vbOKOnly + vbExclamation, "Informação requerida")
            Exit Sub

        End If

        ' Any answer but No continues, so only an explicit Yes reaches the deletes.
        If MsgBox("Deseja realmente excluir esse registro?", vbYesNo + vbQuestion, "Excluir contador") = MsgBoxResult.No Then
            Exit Sub

        End If

        ' Every register row uses the same main id, which is why the one value from
        ' txtCodigoPrincipal serves each delete.
        strSQL = "delete from ecf_registro0000 where id=" & txtCodigoPrincipal.Text
        classMySQL.Executar(strSQL, True, True, 0)

        strSQL = "delete from ecf_registro0010 where id=" & txtCodigoPrincipal.Text
        classMySQL.Executar(strSQL, True, True, 0)

        strSQL = "delete from ecf_registro0020 where id=" & txtCodigoPrincipal.Text
        classMySQL.Executar(strSQL, True, True, 0)

        strSQL = "delete from ecf_registro0021 where id=" & txtCodigoPrincipal.Text
        classMySQL.Executar(strSQL, True, True, 0)

        strSQL = "delete from ecf_registro0023 where id=" & txtCodigoPrincipal.Text
        classMySQL.Executar(strSQL, True, True, 0)

        strSQL = "delete from ecf_registro0030 where id=" & txtCodigoPrincipal.Text
        classMySQL.Executar(strSQL, True, True, 0)

        ' Signatory rows are not filtered by the main id, so the whole table is emptied, as
        ' salvarRegistro0930 also does before rewriting it.
        strSQL = "delete from ecf_registro0930"
        classMySQL.Executar(strSQL, True, True, 0)

        classPrincipal.LimparForm(Me)
        MsgBox("Registro excluído com sucesso.", vbInformation + vbOKOnly, "Confirmação")

        carregarInformacoes()


    End Sub

    ''' <summary>
    ''' Builds one MySQL INSERT ... SET or UPDATE ... SET statement for register 0000 from the
    ''' filled controls and reports its outcome in salvo. With a main id loaded it updates that row.
    ''' Without one it inserts a row with id 1, the same id the other register routines give a new
    ''' configuration.
    ''' </summary>
    Private Sub salvarRegistro0000(ByRef salvo As Boolean)

        Dim strSQL As String

        If txtCodigoPrincipal.Text.Length > 0 Then
            strSQL = "UPDATE `ecf_registro0000` SET " & vbNewLine
        Else
            strSQL = "INSERT INTO `ecf_registro0000` SET " & vbNewLine
            strSQL = strSQL & "`id`=1," & vbNewLine
        End If

        If txtCodigoVersao.Text.Length > 0 Then
            ' cod_versao goes in unquoted, as a numeric literal. A blank box leaves the column out
            ' of the statement, so an update keeps the stored value.
            strSQL = strSQL & "`cod_versao`=" & txtCodigoVersao.Text & "," & vbNewLine
        End If

        If cboIndInicioPeriodo.Text.Length > 0 Then
            ' Left(SelectedItem, 1) keeps only the item's first character as the code, so an item
            ' "1 - ..." saves 1. Only one-character codes come through this step whole.
            strSQL = strSQL & "`indicador_inicio`=" & Strings.Left(cboIndInicioPeriodo.SelectedItem, 1) & ","
        End If

        If cboSituacaoEspecial.Text.Length > 0 Then
            strSQL = strSQL & "`sistema_especial`=" & Strings.Left(cboSituacaoEspecial.SelectedItem, 1) & ","
        End If

        ' The three dates are always written as yyyy-MM-dd text. This keeps the SET list from
        ' being empty even when every combo is blank.
        strSQL = strSQL & "`data_sistema_especial`='" & Format(txtDataSituacaoEspecial.Value, "yyyy-MM-dd") & "',"

        strSQL = strSQL & "`data_inicio`='" & Format(txtDataInicial.Value, "yyyy-MM-dd") & "',"
        strSQL = strSQL & "`data_fim`='" & Format(txtDataFinal.Value, "yyyy-MM-dd") & "',"

        If cboRetificadora.Text.Length > 0 Then
            ' retificadora is quoted as text, while the other codes in this register go in as
            ' numbers.
            strSQL = strSQL & "`retificadora`='" & Strings.Left(cboRetificadora.SelectedItem, 1) & "',"
        End If

        If cboTipoECF.Text.Length > 0 Then
            strSQL = strSQL & "`tipo_ecf`=" & Strings.Left(cboTipoECF.SelectedItem, 1) & ","
        End If

        ' Each assignment is appended with a trailing comma, so the last comma is dropped to close
        ' the list: "...`tipo_ecf`=2," becomes "...`tipo_ecf`=2".
        If Strings.Right(strSQL, 1) = "," Then
            strSQL = Strings.Left(strSQL, Len(strSQL) - 1)
        End If

        ' Only an update needs a WHERE. The insert form of SET names its row through the `id`=1
        ' assignment.
        If txtCodigoPrincipal.Text.Length > 0 Then
            strSQL = strSQL & " WHERE `id`=" & txtCodigoPrincipal.Text
        End If

        ' salvo mirrors Executar's result. btSalvar_Click reads it to decide whether to run the
        ' next register.
        If classMySQL.Executar(strSQL, True, True, 0) = False Then
            salvo = False
        Else
            salvo = True
        End If

    End Sub

    Private Sub salvarRegistro0010(ByRef salvo As Boolean)

        Dim strSQL As String

        If txtCodigoPrincipal.Text.Length > 0 Then
            ' The no-op `id`=`id` keeps the SET list valid when every combo is blank. After the
            ' comma is trimmed the statement reads "UPDATE `ecf_registro0010` SET `id`=`id` WHERE
            ' `id`=5".
            strSQL = "UPDATE `ecf_registro0010` SET `id`=`id`,"
        Else
            strSQL = "INSERT INTO `ecf_registro0010` SET "
            strSQL = strSQL & "`id`=1,"
        End If

        ' A blank combo leaves refis out of the statement, so an update keeps the stored value.
        ' "Sim" saves 'S' and any other text saves 'N'.
        If cmbOptanteRefis.Text.Length > 0 Then
            If cmbOptanteRefis.Text = "Sim" Then
                strSQL = strSQL & "`refis`='S',"
            Else
                strSQL = strSQL & "`refis`='N',"
            End If
        End If

        If cboOptantePaes.Text.Length > 0 Then
            If cboOptantePaes.Text = "Sim" Then
                strSQL = strSQL & "`paes`='S',"
            Else
                strSQL = strSQL & "`paes`='N',"
            End If
        End If

        If cboOptanteRtt.Text.Length > 0 Then
            If cboOptanteRtt.Text = "Sim" Then
                strSQL = strSQL & "`ritt`='S',"
            Else
                strSQL = strSQL & "`ritt`='N',"
            End If
        End If

        If cboTributacaoLucro.Text.Length > 0 Then
            ' tributacao_lucro and qualificacao_pj are written unquoted. apuracao_csll and the
            ' four tributacao columns are written as quoted one-character text.
            ' carregarRegistro0010 looks each one up again with SelecionarCodigo.
            strSQL = strSQL & "`tributacao_lucro`=" & Strings.Left(cboTributacaoLucro.SelectedItem, 1) & ","
        End If

        If cboPeridoApuracao.Text.Length > 0 Then
            strSQL = strSQL & "`apuracao_csll`='" & Strings.Left(cboPeridoApuracao.SelectedItem, 1) & "',"
        End If

        If cboQualificacaoPJ.Text.Length > 0 Then
            strSQL = strSQL & "`qualificacao_pj`=" & Strings.Left(cboQualificacaoPJ.SelectedItem, 1) & ","
        End If

        If cboTribucao1.Text.Length > 0 Then
            strSQL = strSQL & "`tributacao_1`='" & Strings.Left(cboTribucao1.SelectedItem, 1) & "',"
        End If

        If cboTribucao2.Text.Length > 0 Then
            strSQL = strSQL & "`tributacao_2`='" & Strings.Left(cboTribucao2.SelectedItem, 1) & "',"
        End If

        If cboTribucao3.Text.Length > 0 Then
            strSQL = strSQL & "`tributacao_3`='" & Strings.Left(cboTribucao3.SelectedItem, 1) & "',"
        End If

        If cboTribucao4.Text.Length > 0 Then
            strSQL = strSQL & "`tributacao_4`='" & Strings.Left(cboTribucao4.SelectedItem, 1) & "',"
        End If

        ' Each month stores the first character of its combo item. A month left blank keeps its
        ' old value on update.
        If cboJaneiro.Text.Length > 0 Then
            strSQL = strSQL & "`janeiro`='" & Strings.Left(cboJaneiro.SelectedItem, 1) & "',"
        End If

        If cboFevereiro.Text.Length > 0 Then
            strSQL = strSQL & "`fevereiro`='" & Strings.Left(cboFevereiro.SelectedItem, 1) & "',"
        End If

        If cboMarco.Text.Length > 0 Then
            strSQL = strSQL & "`marco`='" & Strings.Left(cboMarco.SelectedItem, 1) & "',"
        End If

        If cboAbril.Text.Length > 0 Then
            strSQL = strSQL & "`abril`='" & Strings.Left(cboAbril.SelectedItem, 1) & "',"
        End If

        If cboMaio.Text.Length > 0 Then
            strSQL = strSQL & "`maio`='" & Strings.Left(cboMaio.SelectedItem, 1) & "',"
        End If

        If cboJunho.Text.Length > 0 Then
            strSQL = strSQL & "`junho`='" & Strings.Left(cboJunho.SelectedItem, 1) & "',"
        End If

        If cboJulho.Text.Length > 0 Then
            strSQL = strSQL & "`julho`='" & Strings.Left(cboJulho.SelectedItem, 1) & "',"
        End If

        If cboAgosto.Text.Length > 0 Then
            strSQL = strSQL & "`agosto`='" & Strings.Left(cboAgosto.SelectedItem, 1) & "',"
        End If

        If cboSetembro.Text.Length > 0 Then
            strSQL = strSQL & "`setembro`='" & Strings.Left(cboSetembro.SelectedItem, 1) & "',"
        End If

        If cboOutubro.Text.Length > 0 Then
            strSQL = strSQL & "`outubro`='" & Strings.Left(cboOutubro.SelectedItem, 1) & "',"
        End If

        If cboNovembro.Text.Length > 0 Then
            strSQL = strSQL & "`novembro`='" & Strings.Left(cboNovembro.SelectedItem, 1) & "',"
        End If

        If cboDezembro.Text.Length > 0 Then
            strSQL = strSQL & "`dezembro`='" & Strings.Left(cboDezembro.SelectedItem, 1) & "',"
        End If

        If Strings.Right(strSQL, 1) = "," Then
            strSQL = Strings.Left(strSQL, Len(strSQL) - 1)
        End If

        If txtCodigoPrincipal.Text.Length > 0 Then
            strSQL = strSQL & " WHERE `id`=" & txtCodigoPrincipal.Text
        End If

        If classMySQL.Executar(strSQL, True, True, 0) = False Then
            salvo = False
        Else
            salvo = True
        End If

    End Sub

    ''' <summary>
    ''' Register 0020 follows the same pattern, but its combos are saved with their whole displayed
    ''' text, quoted, rather than a first-character code. Only ind_qte_scp is numeric and goes in
    ''' unquoted.
    ''' </summary>
    Private Sub salvarRegistro0020(ByRef salvo As Boolean)

        Dim strSQL As String

        If txtCodigoPrincipal.Text.Length > 0 Then
            strSQL = "UPDATE `ecf_registro0020` SET `id`=`id`,"
        Else
            strSQL = "INSERT INTO `ecf_registro0020` SET "
            strSQL = strSQL & "`id`=1,"
        End If

        If txtQtdadeSCP.Text.Length > 0 Then
            strSQL = strSQL & "`ind_qte_scp`=" & txtQtdadeSCP.Text & ","
        End If

        If cboAliquotaCSLL.Text.Length > 0 Then
            ' Whatever the combo shows is stored as is, so changing an item's wording changes what
            ' this column holds.
            strSQL = strSQL & "`ind_aliq_csll`='" & cboAliquotaCSLL.Text & "',"
        End If

        If cboPartConsorcio.Text.Length > 0 Then
            strSQL = strSQL & "`ind_part_cons`='" & cboPartConsorcio.Text & "',"
        End If

        If cboAdminFundos.Text.Length > 0 Then
            strSQL = strSQL & "`ind_adm_fun_clu`='" & cboAdminFundos.Text & "',"
        End If

        If cboOperacaoExterior.Text.Length > 0 Then
            strSQL = strSQL & "`ind_op_ext`='" & cboOperacaoExterior.Text & "',"
        End If

        If cboParticipacoesExterior.Text.Length > 0 Then
            strSQL = strSQL & "`ind_part_ext`='" & cboParticipacoesExterior.Text & "',"
        End If

        If cboAtividadeRural.Text.Length > 0 Then
            strSQL = strSQL & "`ind_ativ_rural`='" & cboAtividadeRural.Text & "',"
        End If

        If cboLucroExploracao.Text.Length > 0 Then
            strSQL = strSQL & "`ind_luc_exp`='" & cboLucroExploracao.Text & "',"
        End If

        If cboRoyalties.Text.Length > 0 Then
            strSQL = strSQL & "`ind_roy_rec`='" & cboRoyalties.Text & "',"
        End If

        If cboEletronicos.Text.Length > 0 Then
            strSQL = strSQL & "`ind_e_com_ti`='" & cboEletronicos.Text & "',"
        End If

        If cboFinor.Text.Length > 0 Then
            strSQL = strSQL & "`ind_fin`='" & cboFinor.Text & "',"
        End If

        If cboDoacao.Text.Length > 0 Then
            strSQL = strSQL & "`doacao_eleitorais`='" & cboDoacao.Text & "',"
        End If

        If cboAtivoExterior.Text.Length > 0 Then
            strSQL = strSQL & "`ind_ativ_ext`='" & cboAtivoExterior.Text & "',"
        End If

        If cboPjComercial.Text.Length > 0 Then
            strSQL = strSQL & "`pj_comercial_exportadora`='" & cboPjComercial.Text & "',"
        End If

        If cboCapacitacao.Text.Length > 0 Then
            strSQL = strSQL & "`ind_cap_inf`='" & cboCapacitacao.Text & "',"
        End If

        If cboZonas.Text.Length > 0 Then
            strSQL = strSQL & "`ind_zon_exp`='" & cboZonas.Text & "',"
        End If

        If cboAreaComercio.Text.Length > 0 Then
            strSQL = strSQL & "`ind_area_com`='" & cboAreaComercio.Text & "',"
        End If

        If cboRendimentoExterior.Text.Length > 0 Then
            strSQL = strSQL & "`ind_rec_ext`='" & cboRendimentoExterior.Text & "',"
        End If

        If cboPagamentoExterior.Text.Length > 0 Then
            strSQL = strSQL & "`ind_pgto_ext`='" & cboPagamentoExterior.Text & "',"
        End If

        If cboTributracaoFvorecida.Text.Length > 0 Then
            strSQL = strSQL & "`ind_op_vinc`='" & cboTributracaoFvorecida.Text & "',"
        End If

        If cboPjEnquadrada.Text.Length > 0 Then
            strSQL = strSQL & "`ind_pj_enquad`='" & cboPjEnquadrada.Text & "',"
        End If

        If cboIsencaoReducao.Text.Length > 0 Then
            strSQL = strSQL & "`ind_red_isen`='" & cboIsencaoReducao.Text & "',"
        End If

        If cboPatrimonial.Text.Length > 0 Then
            strSQL = strSQL & "`ind_part_colig`='" & cboPatrimonial.Text & "',"
        End If

        If cboPjVendas.Text.Length > 0 Then
            strSQL = strSQL & "`pf_vendas`='" & cboPjVendas.Text & "',"
        End If

        If cboRoyaltiesBrasil.Text.Length > 0 Then
            strSQL = strSQL & "`ind_roy_pag`='" & cboRoyaltiesBrasil.Text & "',"
        End If

        If cboServicosJuros.Text.Length > 0 Then
            strSQL = strSQL & "`ind_rend_serv`='" & cboServicosJuros.Text & "',"
        End If

        If cboPagamentoRemessas.Text.Length > 0 Then
            strSQL = strSQL & "`ind_pgto_rem`='" & cboPagamentoRemessas.Text & "',"
        End If

        If cboTecnologico.Text.Length > 0 Then
            strSQL = strSQL & "`ind_inov_tec`='" & cboTecnologico.Text & "',"
        End If

        If cboManaus.Text.Length > 0 Then
            strSQL = strSQL & "`ind_polo_am`='" & cboManaus.Text & "',"
        End If

        If cboDerex.Text.Length > 0 Then
            strSQL = strSQL & "`ind_derex`='" & cboDerex.Text & "',"
        End If

        If cboRepnbl.Text.Length > 0 Then
            strSQL = strSQL & "`ind_pj_hab`='" & cboRepnbl.Text & "',"
        End If

        If cboEntidadeConst.Text.Length > 0 Then
            strSQL = strSQL & "`ind_pais_a_pais`='" & cboEntidadeConst.Text & "',"
        End If


        ' With nothing filled, the update reduces to SET `id`=`id` once this trim has run.
        If Strings.Right(strSQL, 1) = "," Then
            strSQL = Strings.Left(strSQL, Len(strSQL) - 1)
        End If

        If txtCodigoPrincipal.Text.Length > 0 Then
            strSQL = strSQL & " WHERE `id`=" & txtCodigoPrincipal.Text
        End If

        If classMySQL.Executar(strSQL, True, True, 0) = False Then
            salvo = False
        Else
            salvo = True
        End If


    End Sub

    ''' <summary>
    ''' Register 0021 stores each combo's full text the same way register 0020 does, writing each
    ''' column only when its combo is not blank.
    ''' </summary>
    Private Sub salvarRegistro0021(ByRef salvo As Boolean)

        Dim strSQL As String

        If txtCodigoPrincipal.Text.Length > 0 Then
            strSQL = "UPDATE `ecf_registro0021` SET `id`=`id`,"
        Else
            strSQL = "INSERT INTO `ecf_registro0021` SET "
            strSQL = strSQL & "`id`=1,"
        End If

        If cboRepes.Text.Length > 0 Then
            strSQL = strSQL & "`repes`='" & cboRepes.Text & "',"
        End If

        If cboRecap.Text.Length > 0 Then
            strSQL = strSQL & "`recap`='" & cboRecap.Text & "',"
        End If

        If cboPadis.Text.Length > 0 Then
            strSQL = strSQL & "`padis`='" & cboPadis.Text & "',"
        End If

        If cboPatvd.Text.Length > 0 Then
            strSQL = strSQL & "`patvd`='" & cboPatvd.Text & "',"
        End If

        If cboReidi.Text.Length > 0 Then
            strSQL = strSQL & "`reidi`='" & cboReidi.Text & "',"
        End If

        If cboRepenec.Text.Length > 0 Then
            strSQL = strSQL & "`repenec`='" & cboRepenec.Text & "',"
        End If

        If cboReicomp.Text.Length > 0 Then
            strSQL = strSQL & "`reicomp`='" & cboReicomp.Text & "',"
        End If

        If cboRetaero.Text.Length > 0 Then
            strSQL = strSQL & "`retaero`='" & cboRetaero.Text & "',"
        End If

        If cboRecine.Text.Length > 0 Then
            strSQL = strSQL & "`recine`='" & cboRecine.Text & "',"
        End If

        If cboResiduosSolidos.Text.Length > 0 Then
            strSQL = strSQL & "`aquisicao_residuos_solidos`='" & cboResiduosSolidos.Text & "',"
        End If

        If cboRecopa.Text.Length > 0 Then
            strSQL = strSQL & "`recopa`='" & cboRecopa.Text & "',"
        End If

        If cboFifa.Text.Length > 0 Then
            strSQL = strSQL & "`fifa`='" & cboFifa.Text & "',"
        End If

        If cboRetid.Text.Length > 0 Then
            strSQL = strSQL & "`retid`='" & cboRetid.Text & "',"
        End If

        If cboRedes.Text.Length > 0 Then
            strSQL = strSQL & "`repnbl_redes`='" & cboRedes.Text & "',"
        End If

        If cboReif.Text.Length > 0 Then
            strSQL = strSQL & "`reif`='" & cboReif.Text & "',"
        End If

        If cboJogosOlimpicos.Text.Length > 0 Then
            strSQL = strSQL & "`habilitada_jogos_olimpicos`='" & cboJogosOlimpicos.Text & "',"
        End If

        If Strings.Right(strSQL, 1) = "," Then
            strSQL = Strings.Left(strSQL, Len(strSQL) - 1)
        End If

        If txtCodigoPrincipal.Text.Length > 0 Then
            strSQL = strSQL & " WHERE `id`=" & txtCodigoPrincipal.Text
        End If

        If classMySQL.Executar(strSQL, True, True, 0) = False Then
            salvo = False
        Else
            salvo = True
        End If


    End Sub

    ''' <summary>
    ''' Register 0030 mixes two rules. The search-filled keys natureza_juridia, cnae_fiscal, ibge
    ''' and estado are always written and become NULL when their box is empty, so clearing a search
    ''' clears the column. The typed address and contact fields are written only when filled, so
    ''' emptying one keeps its old value on update.
    ''' </summary>
    Private Sub salvarRegistro0030(ByRef salvo As Boolean)

        Dim strSQL As String

        If txtCodigoPrincipal.Text.Length > 0 Then
            strSQL = "UPDATE `ecf_registro0030` SET `id`=`id`,"
        Else
            strSQL = "INSERT INTO `ecf_registro0030` SET "
            strSQL = strSQL & "`id`=1,"
        End If

        If txtCodigoNaturezaJuridica.Text.Length > 0 Then
            ' txtCodigoNaturezaJuridica holds the table id set by LocalizarNaturezaJuridica and is
            ' written unquoted as a number.
            strSQL = strSQL & "`natureza_juridia`=" & txtCodigoNaturezaJuridica.Text & ","
        Else
            strSQL = strSQL & "`natureza_juridia`=NULL,"
        End If

        If txtCodigoCnae.Text.Length > 0 Then
            strSQL = strSQL & "`cnae_fiscal`=" & txtCodigoCnae.Text & ","
        Else
            strSQL = strSQL & "`cnae_fiscal`=NULL,"
        End If

        If txtIbge.Text.Length > 0 Then
            ' txtIbge holds the codIBGE set by LocalizarIBGE, written unquoted.
            strSQL = strSQL & "`ibge`=" & txtIbge.Text & ","
        Else
            strSQL = strSQL & "`ibge`=NULL,"
        End If

        If txtLogradouro.Text.Length > 0 Then
            ' Doubling each single quote keeps a street name that contains an apostrophe inside
            ' the quoted literal. The same is done for bairro, complemento, estado and email.
            strSQL = strSQL & "`logradouro`='" & txtLogradouro.Text.Replace("'", "''") & "',"
        End If

        If txtNumero.Text.Length > 0 Then
            strSQL = strSQL & "`numero`='" & txtNumero.Text & "',"
        End If

        If txtBairro.Text.Length > 0 Then
            strSQL = strSQL & "`bairro`='" & txtBairro.Text.Replace("'", "''") & "',"
        End If

        If txtCEP.Text.Length > 0 Then
            strSQL = strSQL & "`cep`='" & txtCEP.Text & "',"
        End If

        If txtReg30DDD.Text.Length > 0 Then
            strSQL = strSQL & "`ddd`='" & txtReg30DDD.Text & "',"
        End If

        If txtFoneReg30.Text.Length > 0 Then
            strSQL = strSQL & "`fone`='" & txtFoneReg30.Text & "',"
        End If

        If txtCompl.Text.Length > 0 Then
            strSQL = strSQL & "`complemento`='" & txtCompl.Text.Replace("'", "''") & "',"
        End If

        If txtSigla.Text.Length > 0 Then
            strSQL = strSQL & "`estado`='" & txtSigla.Text.Replace("'", "''") & "',"
        Else
            strSQL = strSQL & "`estado`=NULL,"
        End If

        If txtEmail.Text.Length > 0 Then
            strSQL = strSQL & "`email`='" & txtEmail.Text.Replace("'", "''") & "',"
        End If

        ' At this point the statement always ends with a comma, because estado is always appended
        ' with one, so this trim always fires.
        If Strings.Right(strSQL, 1) = "," Then
            strSQL = Strings.Left(strSQL, Len(strSQL) - 1)
        End If

        If txtCodigoPrincipal.Text.Length > 0 Then
            strSQL = strSQL & " WHERE `id`=" & txtCodigoPrincipal.Text
        End If


        If classMySQL.Executar(strSQL, True, True, 0) = False Then
            salvo = False
        Else
            salvo = True
        End If

    End Sub

    ''' <summary>
    ''' Rewrites the signatory table from the grid. All rows are deleted first, then one INSERT is
    ''' sent per grid row, in grid order.
    ''' </summary>
    Private Sub salvarRegistro0930(ByRef salvo As Boolean)

        Dim strSQL As String

        strSQL = "DELETE FROM `ecf_registro0930`"
        classMySQL.Executar(strSQL, True, True, 0)

        ' Cell indexes follow the column order btAdd_Click uses: 0 id, 1 name, 2 CPF, 3 signer
        ' code, 4 qualification, 5 CRC. crc is written from cell 5 even though it is listed before
        ' cod_assinante.
        For Each dgvRow As DataGridViewRow In dgvSignatario.Rows

            strSQL = "INSERT INTO `ecf_registro0930` SET "
            ' id_signatario goes in unquoted, while the other values are quoted text.
            strSQL = strSQL & "`id_signatario`=" & dgvRow.Cells(0).Value.ToString & ","
            strSQL = strSQL & "`nome`='" & dgvRow.Cells(1).Value.ToString & "',"
            strSQL = strSQL & "`cpf`='" & dgvRow.Cells(2).Value.ToString & "',"
            strSQL = strSQL & "`crc`='" & dgvRow.Cells(5).Value.ToString & "',"
            strSQL = strSQL & "`cod_assinante`='" & dgvRow.Cells(3).Value.ToString & "',"
            strSQL = strSQL & "`qualificacao`='" & dgvRow.Cells(4).Value.ToString & "'"

            ' The first failed insert sets salvo False and returns, so later rows are not tried
            ' and btSalvar_Click rolls back.
            If classMySQL.Executar(strSQL, True, True, 0) = False Then
                salvo = False
                Exit Sub
            End If

        Next

        ' With an empty grid the loop never runs, salvo is True and the table is left empty.
        salvo = True
    End Sub

End Class
