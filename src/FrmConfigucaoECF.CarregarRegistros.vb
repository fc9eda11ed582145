' Fills the ECF configuration form's controls from four MySQL tables, with one loader method per
' table. Each method runs a select-all query through classMySQL.Consultar into an ADODB recordset.
' It reads the recordset only when that call returns True, and then closes it. Three loaders copy
' just the current row into text boxes and combo boxes, turning null columns into empty text. The
' signer loader instead walks every row into the dgvSignatario grid.
Imports Modulos
Imports Apoio.UI

Partial Public Class FrmConfigucaoECF
    Inherits System.Windows.Forms.Form

#Region "Methods"

    ''' <summary>
    ''' Only the current row is read, so with several rows only the first one counts. With zero rows
    ''' no control is touched, and each one keeps the text it already held.
    ''' </summary>
    Private Sub carregarRegistro0020()
        Dim sSql As String = "select * from `ecf_registro0020`"
        Dim rsRegistro0020 As New ADODB.Recordset
        ' If Consultar returns False, nothing is read and nothing is closed here.
        If classMySQL.Consultar(sSql, rsRegistro0020, True, True) Then
            With rsRegistro0020
                If .RecordCount > 0 Then
                    ' IIf evaluates both branches, so ToString also runs on a DBNull value.
                    ' DBNull.ToString returns an empty string, so this cannot throw. Each column
                    ' name is looked up in the ADODB Fields collection when the line runs, so
                    ' renaming a table column raises a runtime error here rather than at compile
                    ' time.
                    txtQtdadeSCP.Text = IIf(IsDBNull(!ind_qte_scp.Value), "", !ind_qte_scp.Value.ToString)
                    cboAliquotaCSLL.Text = IIf(IsDBNull(!ind_aliq_csll.Value), "", !ind_aliq_csll.Value.ToString)
                    cboPartConsorcio.Text = IIf(IsDBNull(!ind_part_cons.Value), "", !ind_part_cons.Value.ToString)

                    cboAdminFundos.Text = IIf(IsDBNull(!ind_adm_fun_clu.Value), "", !ind_adm_fun_clu.Value.ToString)
                    cboOperacaoExterior.Text = IIf(IsDBNull(!ind_op_ext.Value), "", !ind_op_ext.Value.ToString)
                    cboParticipacoesExterior.Text = IIf(IsDBNull(!ind_part_ext.Value), "", !ind_part_ext.Value.ToString)

                    cboAtividadeRural.Text = IIf(IsDBNull(!ind_ativ_rural.Value), "", !ind_ativ_rural.Value.ToString)
                    cboLucroExploracao.Text = IIf(IsDBNull(!ind_luc_exp.Value), "", !ind_luc_exp.Value.ToString)
                    cboRoyalties.Text = IIf(IsDBNull(!ind_roy_rec.Value), "", !ind_roy_rec.Value.ToString)
                    cboEletronicos.Text = IIf(IsDBNull(!ind_e_com_ti.Value), "", !ind_e_com_ti.Value.ToString)
                    cboFinor.Text = IIf(IsDBNull(!ind_fin.Value), "", !ind_fin.Value.ToString)
                    ' Columns and controls are paired by hand and their names do not always match,
                    ' so check each line before changing the table: doacao_eleitorais feeds
                    ' cboDoacao.
                    cboDoacao.Text = IIf(IsDBNull(!doacao_eleitorais.Value), "", !doacao_eleitorais.Value.ToString)
                    cboAtivoExterior.Text = IIf(IsDBNull(!ind_ativ_ext.Value), "", !ind_ativ_ext.Value.ToString)

                    cboPjComercial.Text = IIf(IsDBNull(!pj_comercial_exportadora.Value), "", !pj_comercial_exportadora.Value.ToString)
                    cboCapacitacao.Text = IIf(IsDBNull(!ind_cap_inf.Value), "", !ind_cap_inf.Value.ToString)
                    cboZonas.Text = IIf(IsDBNull(!ind_zon_exp.Value), "", !ind_zon_exp.Value.ToString)

                    cboAreaComercio.Text = IIf(IsDBNull(!ind_area_com.Value), "", !ind_area_com.Value.ToString)
                    cboRendimentoExterior.Text = IIf(IsDBNull(!ind_rec_ext.Value), "", !ind_rec_ext.Value.ToString)
                    cboPagamentoExterior.Text = IIf(IsDBNull(!ind_pgto_ext.Value), "", !ind_pgto_ext.Value.ToString)

                    ' The column ind_op_vinc feeds cboTributracaoFvorecida.
                    cboTributracaoFvorecida.Text = IIf(IsDBNull(!ind_op_vinc.Value), "", !ind_op_vinc.Value.ToString)
                    cboPjEnquadrada.Text = IIf(IsDBNull(!ind_pj_enquad.Value), "", !ind_pj_enquad.Value.ToString)
                    cboIsencaoReducao.Text = IIf(IsDBNull(!ind_red_isen.Value), "", !ind_red_isen.Value.ToString)

                    cboPatrimonial.Text = IIf(IsDBNull(!ind_part_colig.Value), "", !ind_part_colig.Value.ToString)
                    ' The column read here is pf_vendas, which feeds cboPjVendas.
                    cboPjVendas.Text = IIf(IsDBNull(!pf_vendas.Value), "", !pf_vendas.Value.ToString)
                    cboRoyaltiesBrasil.Text = IIf(IsDBNull(!ind_roy_pag.Value), "", !ind_roy_pag.Value.ToString)

                    cboServicosJuros.Text = IIf(IsDBNull(!ind_rend_serv.Value), "", !ind_rend_serv.Value.ToString)
                    cboPagamentoRemessas.Text = IIf(IsDBNull(!ind_pgto_rem.Value), "", !ind_pgto_rem.Value.ToString)
                    cboTecnologico.Text = IIf(IsDBNull(!ind_inov_tec.Value), "", !ind_inov_tec.Value.ToString)

                    cboManaus.Text = IIf(IsDBNull(!ind_polo_am.Value), "", !ind_polo_am.Value.ToString)
                    cboDerex.Text = IIf(IsDBNull(!ind_derex.Value), "", !ind_derex.Value.ToString)
                    cboRepnbl.Text = IIf(IsDBNull(!ind_pj_hab.Value), "", !ind_pj_hab.Value.ToString)
                    ' The last mapping pairs ind_pais_a_pais with cboEntidadeConst.
                    cboEntidadeConst.Text = IIf(IsDBNull(!ind_pais_a_pais.Value), "", !ind_pais_a_pais.Value.ToString)
                End If

                ' Close sits outside the RecordCount test, so an empty result set is closed too.
                .Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Uses the same single-row pattern as the 0020 loader. Each column of ecf_registro0021 goes to
    ''' one combo box by name, and null becomes empty text.
    ''' </summary>
    Private Sub carregarRegistro0021()
        Dim sSql As String = "select * from `ecf_registro0021`"
        Dim rsRegistro0021 As New ADODB.Recordset
        If classMySQL.Consultar(sSql, rsRegistro0021, True, True) Then
            With rsRegistro0021
                If .RecordCount > 0 Then
                    cboRepes.Text = IIf(IsDBNull(!repes.Value), "", !repes.Value.ToString)
                    cboRecap.Text = IIf(IsDBNull(!recap.Value), "", !recap.Value.ToString)
                    cboPadis.Text = IIf(IsDBNull(!padis.Value), "", !padis.Value.ToString)
                    cboPatvd.Text = IIf(IsDBNull(!patvd.Value), "", !patvd.Value.ToString)
                    cboReidi.Text = IIf(IsDBNull(!reidi.Value), "", !reidi.Value.ToString)
                    cboRepenec.Text = IIf(IsDBNull(!repenec.Value), "", !repenec.Value.ToString)
                    cboReicomp.Text = IIf(IsDBNull(!reicomp.Value), "", !reicomp.Value.ToString)
                    cboRetaero.Text = IIf(IsDBNull(!retaero.Value), "", !retaero.Value.ToString)
                    cboRecine.Text = IIf(IsDBNull(!recine.Value), "", !recine.Value.ToString)
                    ' The column names here do not follow the short pattern of their neighbours:
                    ' aquisicao_residuos_solidos, repnbl_redes and habilitada_jogos_olimpicos.
                    cboResiduosSolidos.Text = IIf(IsDBNull(!aquisicao_residuos_solidos.Value), "", !aquisicao_residuos_solidos.Value.ToString)
                    cboRecopa.Text = IIf(IsDBNull(!recopa.Value), "", !recopa.Value.ToString)
                    cboFifa.Text = IIf(IsDBNull(!fifa.Value), "", !fifa.Value.ToString)
                    cboRetid.Text = IIf(IsDBNull(!retid.Value), "", !retid.Value.ToString)
                    cboRedes.Text = IIf(IsDBNull(!repnbl_redes.Value), "", !repnbl_redes.Value.ToString)
                    cboReif.Text = IIf(IsDBNull(!reif.Value), "", !reif.Value.ToString)
                    cboJogosOlimpicos.Text = IIf(IsDBNull(!habilitada_jogos_olimpicos.Value), "", !habilitada_jogos_olimpicos.Value.ToString)
                End If

                .Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Three coded columns are handed to Localizar helpers instead of being assigned directly.
    ''' Those helpers are called only for non-null values. A null code therefore leaves the related
    ''' controls unchanged, while the address and contact fields below are set to empty text.
    ''' </summary>
    Private Sub carregarRegistro0030()
        Dim sSql As String = "select * from `ecf_registro0030`"
        Dim rsRegistro0030 As New ADODB.Recordset
        If classMySQL.Consultar(sSql, rsRegistro0030, True, True) Then
            With rsRegistro0030
                If .RecordCount > 0 Then
                    If Not IsDBNull(!natureza_juridia.Value) Then
                        ' The raw field value is passed on without conversion, and the column is
                        ' spelled natureza_juridia.
                        LocalizarNaturezaJuridica(!natureza_juridia.Value)
                    End If

                    If Not IsDBNull(!cnae_fiscal.Value) Then
                        LocalizarCnae(!cnae_fiscal.Value)
                    End If

                    If Not IsDBNull(!ibge.Value) Then
                        LocalizarIBGE(!ibge.Value)
                    End If

                    ' Address and contact fields are copied as text, so a numeric CEP or DDD
                    ' arrives as whatever its ToString gives.
                    txtLogradouro.Text = IIf(IsDBNull(!logradouro.Value), "", !logradouro.Value.ToString)
                    txtNumero.Text = IIf(IsDBNull(!numero.Value), "", !numero.Value.ToString)

                    txtBairro.Text = IIf(IsDBNull(!bairro.Value), "", !bairro.Value.ToString)
                    txtCEP.Text = IIf(IsDBNull(!cep.Value), "", !cep.Value.ToString)
                    txtReg30DDD.Text = IIf(IsDBNull(!ddd.Value), "", !ddd.Value.ToString)

                    txtFoneReg30.Text = IIf(IsDBNull(!fone.Value), "", !fone.Value.ToString)
                    txtCompl.Text = IIf(IsDBNull(!complemento.Value), "", !complemento.Value.ToString)
                    txtEmail.Text = IIf(IsDBNull(!email.Value), "", !email.Value.ToString)
                End If

                .Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' This is the only loader that reads every row rather than just the first.
    ''' </summary>
    Private Sub carregarRegistro0930()
        Dim sSql As String = "select * from `ecf_registro0930`"
        Dim rsRegistro0930 As New ADODB.Recordset

        ' The grid is emptied before the query runs, so reloading does not duplicate signers. If
        ' the query fails, the grid stays empty.
        dgvSignatario.Rows.Clear()

        If classMySQL.Consultar(sSql, rsRegistro0930, True, True) Then
            With rsRegistro0930
                ' The EOF test also covers an empty table, in which case no rows are added.
                While Not .EOF
                    ' The array order must match the grid's column order: id, name, CPF, signer
                    ' code, qualification, CRC. Values go in as read, so a null field reaches
                    ' its cell as DBNull rather than an empty string.
                    dgvSignatario.Rows.Add(New Object() {.Fields("id_signatario").Value, .Fields("nome").Value, .Fields("cpf").Value, .Fields("cod_assinante").Value, .Fields("qualificacao").Value, .Fields("crc").Value})
                    ' Without MoveNext the loop would never reach EOF and would keep adding the
                    ' same row.
                    .MoveNext()
                End While

                ' The recordset is closed only after the loop has consumed every row.
                .Close()
            End With
        End If
    End Sub

#End Region
End Class
