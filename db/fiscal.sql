-- The program's own database (settings mySqlDataBase / strBancoDados).
CREATE DATABASE IF NOT EXISTS `fiscal` DEFAULT CHARACTER SET utf8mb4;
USE `fiscal`;

CREATE TABLE IF NOT EXISTS `agencia` (
  `agencia` VARCHAR(100),
  `descricao` VARCHAR(255),
  `digito` VARCHAR(100),
  `id_banco` INT
);
CREATE TABLE IF NOT EXISTS `aliquota_pis_cofins` (
  `aliquota_cofins` DECIMAL(15,4),
  `aliquota_cofins_diferenciada` DECIMAL(15,4),
  `aliquota_pis` DECIMAL(15,4),
  `aliquota_pis_diferenciada` DECIMAL(15,4),
  `ano_mes` INT
);
CREATE TABLE IF NOT EXISTS `apuracao_e110` (
  `aj_creditos` DECIMAL(15,2),
  `aj_debitos` DECIMAL(15,2),
  `ano_mes` INT,
  `debitos_esperado` DECIMAL(15,2),
  `estorno_creditos` DECIMAL(15,2),
  `estorno_debitos` DECIMAL(15,2),
  `icms_recolher` DECIMAL(15,2),
  `mes_ano` VARCHAR(7),
  `saldo_apurado` DECIMAL(15,2),
  `saldo_credor_ant` DECIMAL(15,2),
  `saldo_credor_transp` DECIMAL(15,2),
  `total_aj_credito` DECIMAL(15,2),
  `total_aj_debitos` DECIMAL(15,2),
  `total_credito` DECIMAL(15,2),
  `total_debitos` DECIMAL(15,2),
  `total_reducoes` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `arquivo_geracao_icms115` (
  `id` INT AUTO_INCREMENT,
  `aprovado` VARCHAR(1),
  `arquivo` VARCHAR(255),
  `competencia` VARCHAR(7),
  `data_aprovacao` DATETIME,
  `data_geracao` DATETIME,
  `pasta_geracao` VARCHAR(255),
  `usuario_aprovacao` VARCHAR(100),
  `usuario_geracao` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_1000` (
  `id` INT AUTO_INCREMENT,
  `acordo_isencao_multa` VARCHAR(100),
  `ano_mes` INT,
  `class_tributaria` VARCHAR(100),
  `codigo_geracao` VARCHAR(100),
  `data_geracao` DATETIME,
  `descricao_geracao` VARCHAR(255),
  `desoneracao` VARCHAR(100),
  `diretorio_geracao` VARCHAR(255),
  `escrituracao` VARCHAR(100),
  `id_lote` VARCHAR(100),
  `identificacao_evento` VARCHAR(255),
  `inscricao` VARCHAR(100),
  `nome_arquivo` VARCHAR(255),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `situacao_pj` VARCHAR(100),
  `texto_xml` TEXT,
  `tipo_inscricao` VARCHAR(100),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_1050` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `class_tributaria` VARCHAR(100),
  `codigo_geracao` VARCHAR(100),
  `data_geracao` DATETIME,
  `descricao_geracao` VARCHAR(255),
  `diretorio_geracao` VARCHAR(255),
  `id_entidade_ligada` INT,
  `id_lote` VARCHAR(100),
  `identificacao_evento` VARCHAR(255),
  `inscricao` VARCHAR(100),
  `nome_arquivo` VARCHAR(255),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `texto_xml` TEXT,
  `tipo_inscricao` VARCHAR(100),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_1070` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `class_tributaria` VARCHAR(100),
  `codigo_geracao` VARCHAR(100),
  `data_geracao` DATETIME,
  `descricao_geracao` VARCHAR(255),
  `diretorio_geracao` VARCHAR(255),
  `id_lote` VARCHAR(100),
  `id_processos_adm_judiciais` INT,
  `identificacao_evento` VARCHAR(255),
  `inscricao` VARCHAR(100),
  `nome_arquivo` VARCHAR(255),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `texto_xml` TEXT,
  `tipo_inscricao` VARCHAR(100),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_2010` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `class_tributaria` VARCHAR(100),
  `codigo_geracao` VARCHAR(100),
  `data_geracao` DATETIME,
  `descricao_geracao` VARCHAR(255),
  `diretorio_geracao` VARCHAR(255),
  `id_lote` VARCHAR(100),
  `id_retencao_recebimento` INT,
  `identificacao_evento` VARCHAR(255),
  `inscricao` VARCHAR(100),
  `nome_arquivo` VARCHAR(255),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `texto_xml` TEXT,
  `tipo_inscricao` VARCHAR(100),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_2060` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `class_tributaria` VARCHAR(100),
  `codigo_geracao` VARCHAR(100),
  `data_geracao` DATETIME,
  `descricao_geracao` VARCHAR(255),
  `diretorio_geracao` VARCHAR(255),
  `id_cprb` INT,
  `id_lote` VARCHAR(100),
  `identificacao_evento` VARCHAR(255),
  `inscricao` VARCHAR(100),
  `nome_arquivo` VARCHAR(255),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `texto_xml` TEXT,
  `tipo_inscricao` VARCHAR(100),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_2098` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `codigo_geracao` VARCHAR(100),
  `data_geracao` DATETIME,
  `descricao_geracao` VARCHAR(255),
  `diretorio_geracao` VARCHAR(255),
  `id_lote` VARCHAR(100),
  `identificacao_evento` VARCHAR(255),
  `inscricao` VARCHAR(100),
  `nome_arquivo` VARCHAR(255),
  `periodo_apuracao` VARCHAR(7),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `texto_xml` TEXT,
  `tipo_inscricao` VARCHAR(100),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_2099` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `codigo_geracao` VARCHAR(100),
  `data_geracao` DATETIME,
  `descricao_geracao` VARCHAR(255),
  `diretorio_geracao` VARCHAR(255),
  `id_lote` VARCHAR(100),
  `identificacao_evento` VARCHAR(255),
  `inscricao` VARCHAR(100),
  `nome_arquivo` VARCHAR(255),
  `periodo_apuracao` VARCHAR(7),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `texto_xml` TEXT,
  `tipo_inscricao` VARCHAR(100),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_4010` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `class_tributaria` VARCHAR(100),
  `codigo_geracao` VARCHAR(100),
  `data_geracao` DATETIME,
  `descricao_geracao` VARCHAR(255),
  `diretorio_geracao` VARCHAR(255),
  `id_lote` VARCHAR(100),
  `id_pagamento_beneficiario` INT,
  `identificacao_evento` VARCHAR(255),
  `inscricao` VARCHAR(100),
  `nome` VARCHAR(255),
  `nome_arquivo` VARCHAR(255),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `texto_xml` TEXT,
  `tipo_inscricao` VARCHAR(100),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_4020` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `class_tributaria` VARCHAR(100),
  `codigo_geracao` VARCHAR(100),
  `data_geracao` DATETIME,
  `descricao_geracao` VARCHAR(255),
  `diretorio_geracao` VARCHAR(255),
  `id_lote` VARCHAR(100),
  `id_pagamento_beneficiario_juridico` INT,
  `identificacao_evento` VARCHAR(255),
  `inscricao` VARCHAR(100),
  `nome` VARCHAR(255),
  `nome_arquivo` VARCHAR(255),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `texto_xml` TEXT,
  `tipo_inscricao` VARCHAR(100),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_4040` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `class_tributaria` VARCHAR(100),
  `codigo_geracao` VARCHAR(100),
  `data_geracao` DATETIME,
  `descricao_geracao` VARCHAR(255),
  `diretorio_geracao` VARCHAR(255),
  `id_lote` VARCHAR(100),
  `id_pagamento_beneficiario` INT,
  `identificacao_evento` VARCHAR(255),
  `inscricao` VARCHAR(100),
  `nome_arquivo` VARCHAR(255),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `texto_xml` TEXT,
  `tipo_inscricao` VARCHAR(100),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_4080` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `class_tributaria` VARCHAR(100),
  `codigo_geracao` VARCHAR(100),
  `data_geracao` DATETIME,
  `descricao_geracao` VARCHAR(255),
  `diretorio_geracao` VARCHAR(255),
  `id_lote` VARCHAR(100),
  `id_retencao_recebimento` INT,
  `identificacao_evento` VARCHAR(255),
  `inscricao` VARCHAR(100),
  `nome_arquivo` VARCHAR(255),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `texto_xml` TEXT,
  `tipo_inscricao` VARCHAR(100),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_4099` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `class_tributaria` VARCHAR(100),
  `codigo_geracao` VARCHAR(100),
  `data_geracao` DATETIME,
  `descricao_geracao` VARCHAR(255),
  `diretorio_geracao` VARCHAR(255),
  `id_empresa_telefone` INT,
  `id_lote` VARCHAR(100),
  `identificacao_evento` VARCHAR(255),
  `inscricao` VARCHAR(100),
  `nome_arquivo` VARCHAR(255),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `texto_xml` TEXT,
  `tipo_inscricao` VARCHAR(100),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_9000` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `class_tributaria` VARCHAR(100),
  `codigo_geracao` VARCHAR(100),
  `data_geracao` DATETIME,
  `descricao_geracao` VARCHAR(255),
  `diretorio_geracao` VARCHAR(255),
  `id_arquivo` INT,
  `id_lote` VARCHAR(100),
  `identificacao_evento` VARCHAR(255),
  `inscricao` VARCHAR(100),
  `nome_arquivo` VARCHAR(255),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `texto_xml` TEXT,
  `tipo_inscricao` VARCHAR(100),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `aux_convenio_itens_115` (
  `ano_mes` INT,
  `codigo_item` VARCHAR(100),
  `cpf_cnpj` VARCHAR(20),
  `linha_arquivo` INT,
  `num_nf` INT,
  `numero_item` INT,
  `uf` VARCHAR(2)
);
CREATE TABLE IF NOT EXISTS `aux_entrada_cfop` (
  `cfop` INT,
  `isentas` DECIMAL(15,2),
  `outras` DECIMAL(15,2),
  `tipo` VARCHAR(100),
  `valor_contabil` DECIMAL(15,2),
  `valor_isentas` DECIMAL(15,2),
  `valor_outras` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `aux_resumo_aliquota` (
  `aliquota_fx1` DECIMAL(15,4),
  `aliquota_fx2` DECIMAL(15,4),
  `ano_mes` INT,
  `base1` DECIMAL(15,2),
  `base2` DECIMAL(15,2),
  `base_fx1` DECIMAL(15,2),
  `base_fx2` DECIMAL(15,2),
  `imposto1` DECIMAL(15,2),
  `imposto2` DECIMAL(15,2),
  `imposto_fx1` DECIMAL(15,2),
  `imposto_fx2` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `banco` (
  `id` INT AUTO_INCREMENT,
  `numero` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `bsmunicipio` (
  `codibge` INT,
  `codigo_sefaz` VARCHAR(100),
  `nome` VARCHAR(255)
);
CREATE TABLE IF NOT EXISTS `cadastro_reinf_r_2010` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `cnpj` VARCHAR(20),
  `cnpjbenef` VARCHAR(20),
  `cnpjfont` VARCHAR(20),
  `construcao_civil` INT,
  `cpf_benef` VARCHAR(20),
  `cprb` INT,
  `data_nf` DATE,
  `id_fornecedor` INT,
  `mes_ano` VARCHAR(7),
  `nome` VARCHAR(255),
  `numero_nf` INT,
  `observacao` TEXT,
  `serie_nf` VARCHAR(100),
  `valor_base` DECIMAL(15,2),
  `valor_bruto` DECIMAL(15,2),
  `valor_nf` DECIMAL(15,2),
  `valor_retencao_efetuada` DECIMAL(15,2),
  `valor_retencao_nota_fiscal` DECIMAL(15,2),
  `valor_retencao_principal` DECIMAL(15,2),
  `valor_retencao_servico` DECIMAL(15,2),
  `valor_retencao_subcontratado` DECIMAL(15,2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `categoria` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `cfop` (
  `id` INT AUTO_INCREMENT,
  `cfop` INT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `ciap` (
  `ano_mes` INT,
  `ano_mes_parcela` INT,
  `data_entrada` DATE,
  `descricao` VARCHAR(255),
  `id_material` INT,
  `numero_nf` INT,
  `parcela` INT,
  `parcelas_curto_prazo` INT,
  `parcelas_longo_prazo` INT,
  `parcelas_pagas` INT,
  `taxa_credito` DECIMAL(15,4),
  `total_parcelas` INT,
  `valor` DECIMAL(15,2),
  `valor_curto_prazo` DECIMAL(15,2),
  `valor_longo_prazo` DECIMAL(15,2),
  `valor_parcela` DECIMAL(15,2),
  `valor_parcela_paga` DECIMAL(15,2),
  `valor_perdas` DECIMAL(15,2),
  `valor_total_icms` DECIMAL(15,2),
  `valor_total_pago` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `config_bloco_c700` (
  `ano_mes` INT,
  `arquivo_gerado` INT,
  `chave` VARCHAR(100),
  `data_final` DATE,
  `data_inicial` DATE,
  `data_registro_final` DATE,
  `data_registro_inicial` DATE,
  `id_contador` INT,
  `modelo` VARCHAR(100),
  `n_ordem_final` INT,
  `n_ordem_inicial` INT,
  `nome_arquivo_mestre` VARCHAR(255),
  `num_nf_registro_final` INT,
  `num_nf_registro_inicial` INT,
  `numero_arquivo` INT,
  `serie` VARCHAR(100),
  `tipo_arquivo` INT,
  `total_registros` INT,
  `total_registros_cancelados` INT,
  `uf` VARCHAR(2),
  `valortotal` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `config_bloco_c700_controle_identificacao` (
  `ano_mes` INT,
  `arquivo_gerado` INT,
  `chave` VARCHAR(100),
  `nome_arquivo_controle_identificacao` VARCHAR(255),
  `numero_arquivo` INT,
  `tipo_arquivo` INT,
  `uf` VARCHAR(2)
);
CREATE TABLE IF NOT EXISTS `config_bloco_c700_dados_cadastrais` (
  `ano_mes` INT,
  `arquivo_gerado` INT,
  `chave` VARCHAR(100),
  `nome_arquivo_dados_cadastrais` VARCHAR(255),
  `numero_arquivo` INT,
  `tipo_arquivo` INT,
  `uf` VARCHAR(2)
);
CREATE TABLE IF NOT EXISTS `config_bloco_c700_det` (
  `aliquota_icms` DECIMAL(15,4),
  `ano_mes` INT,
  `arquivo_gerado` INT,
  `cfop` INT,
  `chave` VARCHAR(100),
  `id_obervacao` INT,
  `id_situacao_icms` INT,
  `nome_arquivo_item` VARCHAR(255),
  `numero_arquivo` INT,
  `situacao_icms` VARCHAR(100),
  `uf` VARCHAR(2),
  `valor_base_icms` DECIMAL(15,2),
  `valor_base_icms_st` DECIMAL(15,2),
  `valor_icms` DECIMAL(15,2),
  `valor_icms_st` DECIMAL(15,2),
  `valor_operacao` DECIMAL(15,2),
  `valor_reducao_st` DECIMAL(15,2),
  `tipo_arquivo` INT
);
CREATE TABLE IF NOT EXISTS `config_conta_poste` (
  `id` INT AUTO_INCREMENT,
  `conta` VARCHAR(25),
  `descricao` VARCHAR(255),
  `id_fornecedor` INT,
  `nome_fornecedor` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `config_m105` (
  `ano_mes` INT,
  `conta` VARCHAR(25),
  `descricao_conta` VARCHAR(255),
  `id_conta` INT,
  `nat_base_credito` DECIMAL(15,2),
  `valor_base` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `configuracaolivro` (
  `id` INT AUTO_INCREMENT,
  `folha` INT,
  `inicialfolha` INT,
  `livro` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `configuracoes_reinf` (
  `id` INT AUTO_INCREMENT,
  `ambiente` VARCHAR(100),
  `certificado` VARCHAR(100),
  `cnpj_cpf` VARCHAR(20),
  `indobra` VARCHAR(100),
  `nrinsctomador` VARCHAR(100),
  `prefixo` VARCHAR(100),
  `tpinsctomador` VARCHAR(100),
  `vlrtotalbaseret` DECIMAL(15,2),
  `vlrtotalbruto` DECIMAL(15,2),
  `vlrtotalretprinc` DECIMAL(15,2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `consumomes` (
  `descricao_consumo` VARCHAR(255),
  `num` VARCHAR(10),
  `num_nf` INT,
  `valor` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `conta_corrente` (
  `agencia` INT,
  `conta_corrente` INT,
  `digito` VARCHAR(100),
  `numero_banco` INT
);
CREATE TABLE IF NOT EXISTS `contador` (
  `id` INT AUTO_INCREMENT,
  `consreg` INT,
  `cpf` VARCHAR(20),
  `email` VARCHAR(255),
  `nome` VARCHAR(255),
  `rg` VARCHAR(100),
  `uf` VARCHAR(2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `contador_arquivos` (
  `numero` INT,
  `valor` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `contador_telefone` (
  `id_contador` INT,
  `telefone` VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS `dados_financeiro_bloco_m` (
  `ano_mes` INT,
  `aplicacao_financeira` DECIMAL(15,2),
  `baixa_renda` DECIMAL(15,2),
  `cde` DECIMAL(15,2),
  `conta_aplicacao_finaceira` VARCHAR(100),
  `conta_baixa_renda` VARCHAR(100),
  `conta_cde` VARCHAR(100),
  `data_cadastro` DATETIME,
  `fornecedor` VARCHAR(255),
  `id_conta_aplicacao_financeira` INT,
  `id_conta_baixa_renda` INT,
  `id_conta_cde` INT,
  `id_fornecedor` INT
);
CREATE TABLE IF NOT EXISTS `diario` (
  `id` INT AUTO_INCREMENT,
  `data` DATE,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `diario_det` (
  `id` INT AUTO_INCREMENT,
  `conta_formatada` VARCHAR(100),
  `data_bmp` DATE,
  `deb_cred` VARCHAR(100),
  `descricao_conta` VARCHAR(255),
  `id_conta` INT,
  `id_diario` INT,
  `valor` DECIMAL(15,2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `ecf_registro0000` (
  `id` INT AUTO_INCREMENT,
  `cod_versao` INT,
  `data_fim` DATE,
  `data_inicio` DATE,
  `data_sistema_especial` DATE,
  `indicador_inicio` INT,
  `retificadora` VARCHAR(100),
  `sistema_especial` INT,
  `tipo_ecf` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `ecf_registro0010` (
  `id` INT AUTO_INCREMENT,
  `abril` VARCHAR(100),
  `agosto` VARCHAR(100),
  `apuracao_csll` VARCHAR(100),
  `dezembro` VARCHAR(100),
  `fevereiro` VARCHAR(100),
  `janeiro` VARCHAR(100),
  `julho` VARCHAR(100),
  `junho` VARCHAR(100),
  `maio` VARCHAR(100),
  `marco` VARCHAR(100),
  `novembro` VARCHAR(100),
  `outubro` VARCHAR(100),
  `paes` VARCHAR(100),
  `qualificacao_pj` INT,
  `refis` VARCHAR(100),
  `ritt` VARCHAR(100),
  `setembro` VARCHAR(100),
  `tributacao_1` VARCHAR(100),
  `tributacao_2` VARCHAR(100),
  `tributacao_3` VARCHAR(100),
  `tributacao_4` VARCHAR(100),
  `tributacao_lucro` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `ecf_registro0020` (
  `id` INT AUTO_INCREMENT,
  `doacao_eleitorais` VARCHAR(100),
  `ind_adm_fun_clu` VARCHAR(3),
  `ind_aliq_csll` VARCHAR(3),
  `ind_area_com` VARCHAR(3),
  `ind_ativ_ext` VARCHAR(3),
  `ind_ativ_rural` VARCHAR(3),
  `ind_cap_inf` VARCHAR(3),
  `ind_derex` VARCHAR(3),
  `ind_e_com_ti` VARCHAR(3),
  `ind_fin` VARCHAR(3),
  `ind_inov_tec` VARCHAR(3),
  `ind_luc_exp` VARCHAR(3),
  `ind_op_ext` VARCHAR(3),
  `ind_op_vinc` VARCHAR(3),
  `ind_pais_a_pais` VARCHAR(3),
  `ind_part_colig` VARCHAR(3),
  `ind_part_cons` VARCHAR(3),
  `ind_part_ext` VARCHAR(3),
  `ind_pgto_ext` VARCHAR(3),
  `ind_pgto_rem` VARCHAR(3),
  `ind_pj_enquad` VARCHAR(3),
  `ind_pj_hab` VARCHAR(3),
  `ind_polo_am` VARCHAR(3),
  `ind_qte_scp` INT,
  `ind_rec_ext` VARCHAR(3),
  `ind_red_isen` VARCHAR(3),
  `ind_rend_serv` VARCHAR(3),
  `ind_roy_pag` VARCHAR(3),
  `ind_roy_rec` VARCHAR(3),
  `ind_zon_exp` VARCHAR(3),
  `pf_vendas` VARCHAR(100),
  `pj_comercial_exportadora` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `ecf_registro0021` (
  `id` INT AUTO_INCREMENT,
  `aquisicao_residuos_solidos` VARCHAR(100),
  `fifa` VARCHAR(100),
  `habilitada_jogos_olimpicos` VARCHAR(100),
  `padis` VARCHAR(100),
  `patvd` VARCHAR(100),
  `recap` VARCHAR(100),
  `recine` VARCHAR(100),
  `recopa` VARCHAR(100),
  `reicomp` VARCHAR(100),
  `reidi` VARCHAR(100),
  `reif` VARCHAR(100),
  `repenec` VARCHAR(100),
  `repes` VARCHAR(100),
  `repnbl_redes` VARCHAR(100),
  `retaero` VARCHAR(100),
  `retid` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `ecf_registro0023` (
  `id` INT AUTO_INCREMENT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `ecf_registro0030` (
  `id` INT AUTO_INCREMENT,
  `bairro` VARCHAR(255),
  `cep` VARCHAR(100),
  `cnae_fiscal` INT,
  `complemento` VARCHAR(255),
  `ddd` VARCHAR(100),
  `email` VARCHAR(255),
  `estado` VARCHAR(100),
  `fone` VARCHAR(100),
  `ibge` INT,
  `logradouro` VARCHAR(255),
  `natureza_juridia` INT,
  `numero` VARCHAR(20),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `ecf_registro0930` (
  `id` INT AUTO_INCREMENT,
  `cod_assinante` VARCHAR(100),
  `cpf` VARCHAR(20),
  `crc` VARCHAR(100),
  `id_signatario` INT,
  `nome` VARCHAR(255),
  `qualificacao` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `empresa` (
  `id` INT AUTO_INCREMENT,
  `class_tributaria` VARCHAR(100),
  `cnae` VARCHAR(100),
  `cnpj` VARCHAR(20),
  `cnpj_formatado` VARCHAR(20),
  `cpfpessoacontato` VARCHAR(20),
  `data_inscricao` DATE,
  `dddfonecontato` VARCHAR(100),
  `descricao_estado` VARCHAR(255),
  `fonecontato` VARCHAR(100),
  `id_empresa` INT,
  `inscricao_estadual` VARCHAR(100),
  `logotipo` LONGBLOB,
  `natureza_juridica` VARCHAR(100),
  `nomepessoacontato` VARCHAR(255),
  `ramo` VARCHAR(100),
  `razao_social` VARCHAR(255),
  `regime_tributario` VARCHAR(100),
  `sigla` VARCHAR(100),
  `descricao_logradouro` VARCHAR(255),
  `numero` VARCHAR(20),
  `cep` VARCHAR(10),
  `descricao_bairro` VARCHAR(255),
  `descricao_cidade` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `empresa_consumo_proprio` (
  `id` INT AUTO_INCREMENT,
  `cnpj` VARCHAR(20),
  `cnpj_formatado` VARCHAR(20),
  `nome` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `empresa_telefone` (
  `email` VARCHAR(255),
  `id_empresa` INT,
  `telefone` VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS `entidade_ligada` (
  `id` INT AUTO_INCREMENT,
  `cnpj` VARCHAR(20),
  `fim_validade` VARCHAR(100),
  `inicio_validade` VARCHAR(100),
  `tipo` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `entrada` (
  `id` INT AUTO_INCREMENT,
  `cfop` INT,
  `codigo_dipam` VARCHAR(100),
  `codigo_re` VARCHAR(100),
  `data_entrada` DATE,
  `data_nf` DATE,
  `descricao_estado` VARCHAR(255),
  `id_fornecedor` INT,
  `numero_nf` INT,
  `total_basecalculo` DECIMAL(15,2),
  `valor_icms` DECIMAL(15,2),
  `valor_icms_dif` DECIMAL(15,2),
  `valor_icms_substituicao` DECIMAL(15,2),
  `valor_nf` DECIMAL(15,2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `entrada_det` (
  `base_calculo` DECIMAL(15,2),
  `base_calculo_nao_contribuinte` DECIMAL(15,2),
  `codigo_autorizacao` VARCHAR(100),
  `codigo_dipam` VARCHAR(100),
  `id_entrada` INT,
  `id_ncm` INT,
  `id_ocorrencias_st` INT,
  `imp_ret_substituido` DECIMAL(15,2),
  `imp_ret_substituto_st` DECIMAL(15,2),
  `isentas_nao_trib` DECIMAL(15,2),
  `outras_ded` DECIMAL(15,2),
  `outros_impostos` DECIMAL(15,2),
  `totaltributos` DECIMAL(15,2),
  `valor_contabil` DECIMAL(15,2),
  `valor_contabil_nao_contribuinte` DECIMAL(15,2),
  `valor_deposito_bancario` DECIMAL(15,2),
  `valor_ocorrencias_st` DECIMAL(15,2),
  `valor_ressarcimento_st` DECIMAL(15,2),
  `vicmsstret` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `especienf` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  `sigla` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `estado` (
  `id` INT AUTO_INCREMENT,
  `codigo_estado` INT,
  `sigla` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `eventos_reinf` (
  `id` INT AUTO_INCREMENT,
  `data` DATETIME,
  `data_envio` DATETIME,
  `data_processamento` DATETIME,
  `data_retorno` DATETIME,
  `descricao_envio` TEXT,
  `descricao_retorno` TEXT,
  `evento` VARCHAR(100),
  `evento_arquivo_reinf` VARCHAR(255),
  `evento_exclusao` VARCHAR(100),
  `id_empresa` INT,
  `id_evento_reinf` INT,
  `identificador` VARCHAR(255),
  `info_complementar` TEXT,
  `pkey` VARCHAR(100),
  `protocolo_envio` VARCHAR(100),
  `protocolo_retorno` VARCHAR(100),
  `recibo` VARCHAR(100),
  `status` VARCHAR(50),
  `usuario` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `fechamento_competencia` (
  `ano` INT,
  `fechado` INT,
  `fechamento` VARCHAR(100),
  `mes` VARCHAR(2)
);
CREATE TABLE IF NOT EXISTS `forma_tributacao` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `fornecedor` (
  `id` INT AUTO_INCREMENT,
  `ativo` INT,
  `avalia_nfe` INT,
  `avaliacao_periodica` VARCHAR(100),
  `cep` VARCHAR(100),
  `cnpj` VARCHAR(20) NOT NULL DEFAULT '',
  `cnpj_formatado` VARCHAR(20),
  `complemento` VARCHAR(255),
  `conta` VARCHAR(25),
  `data_cadastro` DATETIME,
  `descricao_bairro` VARCHAR(255),
  `descricao_categoria` VARCHAR(255),
  `descricao_cidade` VARCHAR(255),
  `descricao_estado` VARCHAR(255),
  `descricao_grupo` VARCHAR(255),
  `descricao_logradouro` VARCHAR(255),
  `descricao_tipoendereco` VARCHAR(255),
  `descricaoadiantamento1` VARCHAR(255),
  `descricaoadiantamento2` VARCHAR(255),
  `descricaocontabil1` VARCHAR(255),
  `descricaocontabil2` VARCHAR(255),
  `fantasia` VARCHAR(255),
  `id_adiantamento` INT,
  `id_categoria` INT,
  `id_contacontabil` INT,
  `id_estado` INT,
  `id_grupo` INT,
  `identificacaoestrangeira` VARCHAR(255),
  `inscricao_estadual` VARCHAR(100),
  `inscricao_municipal` VARCHAR(100),
  `nome` VARCHAR(255) AS (`razao_social`) VIRTUAL,
  `nota` DECIMAL(15,2),
  `numero` VARCHAR(20),
  `observacao` TEXT,
  `razao_social` VARCHAR(255) NOT NULL DEFAULT '',
  `sigla` VARCHAR(100) NOT NULL DEFAULT '',
  `site` VARCHAR(255),
  `tipo_endereco` INT,
  `tipo_fornecedor` VARCHAR(100),
  `tipo_icms` VARCHAR(100),
  `tipo_orgao` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `fornecedor_telefone` (
  `id` INT AUTO_INCREMENT,
  `descricaotipotelefone` VARCHAR(255),
  `email` VARCHAR(255),
  `id_fornecedor` INT,
  `id_tipo_telefone` INT,
  `responsavel` VARCHAR(100),
  `telefone` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `geracao_difal_fecp` (
  `cod_receita_difali` INT
);
CREATE TABLE IF NOT EXISTS `grupo` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `imposto_lancado` (
  `anomes` INT,
  `data_vencto` DATE,
  `id_receita` INT,
  `mes_ano_formatado` VARCHAR(100),
  `observacao` TEXT,
  `tipo_imposto` VARCHAR(100),
  `valor` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `impostos` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `indtpdeducao` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `informacao_nf` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `livro_inventario_dime` (
  `id` INT AUTO_INCREMENT,
  `grupo80_estoque_final` DECIMAL(15,2),
  `grupo80_estoque_inicial` DECIMAL(15,2),
  `grupo80_receita_bruta` DECIMAL(15,2),
  `grupo81_contas_receber_circulante` DECIMAL(15,2),
  `grupo81_contas_receber_realizavel` DECIMAL(15,2),
  `grupo81_diferido` DECIMAL(15,2),
  `grupo81_disponibilidades` DECIMAL(15,2),
  `grupo81_estoque` DECIMAL(15,2),
  `grupo81_imobilizado` DECIMAL(15,2),
  `grupo81_intangivel` DECIMAL(15,2),
  `grupo81_investimentos` DECIMAL(15,2),
  `grupo81_outras_contas_circulante` DECIMAL(15,2),
  `grupo81_outras_contas_realizavel` DECIMAL(15,2),
  `grupo81_outros_estoques` DECIMAL(15,2),
  `grupo82_capital_social` DECIMAL(15,2),
  `grupo82_emprestimos` DECIMAL(15,2),
  `grupo82_fornecedores` DECIMAL(15,2),
  `grupo82_outras_contas_circulante` DECIMAL(15,2),
  `grupo82_outras_contas_patrimonio` DECIMAL(15,2),
  `grupo82_outras_contas_patromonio_neg` DECIMAL(15,2),
  `grupo83_custo_servicos` DECIMAL(15,2),
  `grupo83_deducoes` DECIMAL(15,2),
  `grupo83_despesas_nao_operacionais` DECIMAL(15,2),
  `grupo83_despesas_operacionais` DECIMAL(15,2),
  `grupo83_lucro_bruto` DECIMAL(15,2),
  `grupo83_lucro_exercicio` DECIMAL(15,2),
  `grupo83_lucro_operacional` DECIMAL(15,2),
  `grupo83_provisao_para_ir` DECIMAL(15,2),
  `grupo83_receita_bruta` DECIMAL(15,2),
  `grupo83_receita_liquida` DECIMAL(15,2),
  `grupo83_receitas_nao_operacionais` DECIMAL(15,2),
  `grupo83_result_antes_ir` DECIMAL(15,2),
  `grupo83_result_apos_ir` DECIMAL(15,2),
  `grupo84_agua_telefone` DECIMAL(15,2),
  `grupo84_alugueis` DECIMAL(15,2),
  `grupo84_combustiveis` DECIMAL(15,2),
  `grupo84_comissoes_salarios` DECIMAL(15,2),
  `grupo84_despesas_financeiras` DECIMAL(15,2),
  `grupo84_encargos_sociais` DECIMAL(15,2),
  `grupo84_energia_eletrica` DECIMAL(15,2),
  `grupo84_fretes_carretos` DECIMAL(15,2),
  `grupo84_outras_despesas` DECIMAL(15,2),
  `grupo84_pro_labore` DECIMAL(15,2),
  `grupo84_seguros` DECIMAL(15,2),
  `grupo84_servicos_profissionais` DECIMAL(15,2),
  `grupo84_tributos_estaduais` DECIMAL(15,2),
  `grupo84_tributos_federais` DECIMAL(15,2),
  `grupo84_tributos_municipais` DECIMAL(15,2),
  `mesano_ref` VARCHAR(7),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `livro_servico` (
  `ano` INT,
  `cod_usuario` INT,
  `id_mes` INT,
  `livro` INT,
  `login_usuario` VARCHAR(100),
  `mes` VARCHAR(20),
  `nome` VARCHAR(255),
  `pagina` INT
);
CREATE TABLE IF NOT EXISTS `modalidadefrete` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `natureza_rendimento_4010` (
  `id` INT AUTO_INCREMENT,
  `cod_receita` VARCHAR(100),
  `codigo` INT,
  `descricao` VARCHAR(255),
  `periodo` VARCHAR(100),
  `tributacaoexterior` VARCHAR(100),
  `tributo` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `natureza_rendimento_4080` (
  `cod_receita` VARCHAR(100),
  `codigo` INT,
  `descricao` VARCHAR(255),
  `periodo` VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS `naturezaoperacao` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `ncm` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  `unidade` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `nota` (
  `id` INT AUTO_INCREMENT,
  `bloquear` INT,
  `codigodestinatario` VARCHAR(100),
  `data_emissao` DATE,
  `descricao_natureza` VARCHAR(255),
  `destrazaosocial` VARCHAR(255),
  `numero` INT,
  `serie` VARCHAR(100),
  `total_nota` DECIMAL(15,2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `nota_energia` (
  `anomes` INT,
  `associado` INT,
  `codigo` INT,
  `valor_contabil` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `nota_energia_impostos` (
  `aliquota` DECIMAL(15,4),
  `anomes` INT,
  `base_calculo` DECIMAL(15,2),
  `codigo` INT,
  `codigo_nota` INT,
  `sigla` VARCHAR(100),
  `valor_imposto` DECIMAL(15,2),
  `valor_isento` DECIMAL(15,2),
  `valor_outros` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `nota_energia_item` (
  `codigo_item` VARCHAR(100),
  `codigo_nota` VARCHAR(100),
  `codigo_sequencia` VARCHAR(100),
  `conta_contabil` VARCHAR(100),
  `cst_cofins` VARCHAR(10),
  `cst_icms` VARCHAR(10),
  `cst_ipi` VARCHAR(10),
  `cst_pis` VARCHAR(10),
  `descricao_item` VARCHAR(255),
  `id_unidade` INT,
  `natureza_receita` VARCHAR(100),
  `quantidade` DECIMAL(15,4),
  `sintegra` VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS `notaprodutos` (
  `id_cfop` INT,
  `id_nota` INT,
  `total_produto` DECIMAL(15,2),
  `valorcofins` DECIMAL(15,2),
  `valorpis` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `numeracaonota` (
  `id` INT AUTO_INCREMENT,
  `numerosaida` INT,
  `tiponumeracao` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `ocorrencias_st` (
  `id` INT AUTO_INCREMENT,
  `codigo_sub_item` VARCHAR(100),
  `f_legal` VARCHAR(100),
  `ocorrencia` VARCHAR(100),
  `operacao` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `pagamento_beneficiario` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `codsusp` VARCHAR(100),
  `compfp` VARCHAR(100),
  `cpf_benef` VARCHAR(20),
  `descr` VARCHAR(100),
  `descrendimento` VARCHAR(100),
  `dtescrcont` DATE,
  `dtfg` DATE,
  `dtlaudo` DATE,
  `frmtribut` INT,
  `id_nat_rendimento` INT,
  `inddecterc` VARCHAR(100),
  `indnif` INT,
  `indorigrec` VARCHAR(100),
  `indorigrecprocjud` VARCHAR(100),
  `indtpdeducao` INT,
  `indtpdeducaosusp` VARCHAR(100),
  `infoentid` VARCHAR(100),
  `natrend` INT,
  `nome_benef` VARCHAR(255),
  `nr_registro_ons` VARCHAR(100),
  `nrinscadv` VARCHAR(100),
  `nrinscreemb` VARCHAR(100),
  `nrinscreembdep` VARCHAR(100),
  `nrinscsaude` VARCHAR(100),
  `nrproc` VARCHAR(100),
  `nrprocret` VARCHAR(100),
  `observ` TEXT,
  `qtdmesesrra` DECIMAL(15,4),
  `tpinscadv` INT,
  `tpinscreemb` INT,
  `tpinscreembdep` VARCHAR(100),
  `tpisencao` INT,
  `tpprocret` VARCHAR(100),
  `tpprocrra` INT,
  `vlrbasesuspir` DECIMAL(15,2),
  `vlrdeducao` DECIMAL(15,2),
  `vlrdepir` DECIMAL(15,2),
  `vlrdespadvogados` DECIMAL(15,2),
  `vlrdespadvogadosprocjud` DECIMAL(15,2),
  `vlrdespcustas` DECIMAL(15,2),
  `vlrdespcustasprocjud` DECIMAL(15,2),
  `vlrir` DECIMAL(15,2),
  `vlrisento` DECIMAL(15,2),
  `vlrnir` DECIMAL(15,2),
  `vlrrendbruto` DECIMAL(15,2),
  `vlrrendtributavel` DECIMAL(15,2),
  `vlrretidofonte` DECIMAL(15,2),
  `vlrsaude` DECIMAL(15,2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `pagamento_beneficiario_dependente` (
  `cpf_dep` VARCHAR(20),
  `deducao_suspensa` VARCHAR(100),
  `descr_dep` VARCHAR(100),
  `id_pagamento_beneficiario` INT,
  `nome` VARCHAR(255),
  `plano_saude_coletivo` VARCHAR(100),
  `rel_dep` VARCHAR(100),
  `vlr_deducao_suspensa` DECIMAL(15,2),
  `vlr_dep` DECIMAL(15,2),
  `vlr_plano_saude_coletivo` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `pagamento_beneficiario_juridico` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `cnpjbenef` VARCHAR(20),
  `dtescrcont` DATE,
  `dtfg` DATE,
  `frmtribut` INT,
  `indnif` INT,
  `indorigrec` VARCHAR(100),
  `natrend` INT,
  `nifbenef` VARCHAR(100),
  `nmbenef` VARCHAR(100),
  `nrinscadv` VARCHAR(100),
  `nrproc` VARCHAR(100),
  `nrprocret` VARCHAR(100),
  `observ` TEXT,
  `relfontpg` VARCHAR(100),
  `tpinscadv` INT,
  `tpprocret` VARCHAR(100),
  `vlrbase` DECIMAL(15,2),
  `vlrbaseagregada` DECIMAL(15,2),
  `vlrbasecofins` DECIMAL(15,2),
  `vlrbasecsll` DECIMAL(15,2),
  `vlrbasepis` DECIMAL(15,2),
  `vlrbruto` DECIMAL(15,2),
  `vlrdespadvogados` DECIMAL(15,2),
  `vlrdespcustas` DECIMAL(15,2),
  `vlrimposto` DECIMAL(15,2),
  `vlrimpostoagregada` DECIMAL(15,2),
  `vlrimpostocofins` DECIMAL(15,2),
  `vlrimpostocsll` DECIMAL(15,2),
  `vlrimpostopis` DECIMAL(15,2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `processos_adm_judiciais` (
  `id` INT AUTO_INCREMENT,
  `codigo_municipio` VARCHAR(255),
  `codigo_suspensao` VARCHAR(100),
  `data_descisao` DATE,
  `fim_validade` VARCHAR(100),
  `id_vara` INT,
  `ind_auditoria` INT,
  `ind_deposito` INT,
  `ind_suspensao` VARCHAR(2),
  `inicio_validade` VARCHAR(100),
  `numero_processo` VARCHAR(100),
  `tipo_processo` VARCHAR(100),
  `uf_vara` VARCHAR(2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `regime_especial_dime` (
  `ano_mes` INT,
  `identificacao_regime_especial` VARCHAR(255),
  `identificacao_regime_especial2` VARCHAR(255),
  `quantidade_funcionario` INT,
  `valor` DECIMAL(15,2),
  `valor2` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `renda_bruta` (
  `ano_mes` INT,
  `valor` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `resumo_aliquota` (
  `aliquota` DECIMAL(15,4),
  `ano_mes` INT,
  `base_calculo` DECIMAL(15,2),
  `contador` VARCHAR(100),
  `ibge` INT,
  `imposto` DECIMAL(15,2),
  `isentas` DECIMAL(15,2),
  `outras` DECIMAL(15,2),
  `uf` VARCHAR(2),
  `valor_contabil` DECIMAL(15,2),
  `vl_serv_nt` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `resumo_cfop` (
  `ano_mes` INT,
  `base_calculo` DECIMAL(15,2),
  `base_pis_cofins` DECIMAL(15,2),
  `cfop` VARCHAR(10),
  `contador` VARCHAR(100),
  `ibge` INT,
  `imposto` DECIMAL(15,2),
  `imposto_st` DECIMAL(15,2),
  `isentas` DECIMAL(15,2),
  `outras` DECIMAL(15,2),
  `tipo` VARCHAR(100),
  `uf` VARCHAR(2),
  `valor_cofins` DECIMAL(15,2),
  `valor_contabil` DECIMAL(15,2),
  `valor_pis` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `resumo_diferido` (
  `ano_mes` INT,
  `base_pis_cofins` DECIMAL(15,2),
  `cfop` VARCHAR(10),
  `classe` INT,
  `classe_faturada` VARCHAR(100),
  `conta` INT,
  `diferido` DECIMAL(15,2),
  `fase` VARCHAR(1),
  `grupo` VARCHAR(2),
  `ibge` INT,
  `livro` INT,
  `num_nf` INT,
  `uf` VARCHAR(2),
  `valor_cofins` DECIMAL(15,2),
  `valor_diferido` DECIMAL(15,2),
  `valor_pis` DECIMAL(15,2),
  `zona` INT
);
CREATE TABLE IF NOT EXISTS `resumo_icms_st` (
  `ano_mes` INT,
  `base_icms` DECIMAL(15,2),
  `cfop` VARCHAR(10),
  `classe` INT,
  `fase` VARCHAR(1),
  `grupo` VARCHAR(2),
  `ibge` INT,
  `imposto_icms_st` DECIMAL(15,2),
  `num_nf` INT,
  `uf` VARCHAR(2)
);
CREATE TABLE IF NOT EXISTS `resumo_isentas` (
  `ano_mes` INT,
  `base_pis_cofins` DECIMAL(15,2),
  `cfop` VARCHAR(10),
  `classe` INT,
  `classe_faturada` VARCHAR(100),
  `fase` VARCHAR(1),
  `grupo` VARCHAR(2),
  `ibge` INT,
  `isentas` DECIMAL(15,2),
  `isentas_financeiro` DECIMAL(15,2),
  `isentas_servico_taxado` DECIMAL(15,4),
  `num_nf` INT,
  `uf` VARCHAR(2),
  `valor_cofins` DECIMAL(15,2),
  `valor_isentas` DECIMAL(15,2),
  `valor_pis` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `resumo_isentas_detalhe` (
  `ano_mes` INT,
  `cfop` VARCHAR(10),
  `classe` INT,
  `classe_faturada` VARCHAR(100),
  `fase` VARCHAR(1),
  `grupo` VARCHAR(2),
  `ibge` INT,
  `isentas` DECIMAL(15,2),
  `isentas_financeiro` DECIMAL(15,2),
  `isentas_servico_taxado` DECIMAL(15,4),
  `num_nf` INT,
  `uf` VARCHAR(2)
);
CREATE TABLE IF NOT EXISTS `resumo_sped_contribuicao` (
  `ano_mes` INT,
  `tipo` VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS `resumo_sped_contribuicao_isentas` (
  `ano_mes` INT,
  `fatura` VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS `retencao_pis_cofins` (
  `anomes` INT,
  `base` DECIMAL(15,2),
  `mes_ano` VARCHAR(7),
  `valor_cofins` DECIMAL(15,2),
  `valor_pis` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `retencao_recebimento` (
  `id` INT AUTO_INCREMENT,
  `ano_mes` INT,
  `cnpjfont` VARCHAR(20),
  `codsusp` VARCHAR(100),
  `dtfg` DATE,
  `natrend` INT,
  `nrprocret` VARCHAR(100),
  `observ` TEXT,
  `tpprocret` INT,
  `vlrbaseir` DECIMAL(15,2),
  `vlrbasesuspir` DECIMAL(15,2),
  `vlrbruto` DECIMAL(15,2),
  `vlrdepir` DECIMAL(15,2),
  `vlrir` DECIMAL(15,2),
  `vlrnir` DECIMAL(15,2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `rpa` (
  `data_vencimento` DATE,
  `icms_apurado` DECIMAL(15,2),
  `substituicao_tributaria` VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS `saldo` (
  `anomes` INT,
  `conta_formatada` VARCHAR(100),
  `conta_impressao` VARCHAR(100),
  `credito` DECIMAL(15,2),
  `debito` DECIMAL(15,2),
  `id_conta` INT,
  `saldo_anterior` DECIMAL(15,2),
  `saldo_atual` DECIMAL(15,2),
  `tipo` VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS `saldo_bmp` (
  `anomes` INT,
  `conta_formatada` VARCHAR(100),
  `conta_impressao` VARCHAR(100),
  `credito` DECIMAL(15,2),
  `debito` DECIMAL(15,2),
  `descricao_conta` VARCHAR(255),
  `grau` INT,
  `id_conta` INT,
  `imprimir` INT,
  `saldo` DECIMAL(15,2),
  `saldo_anterior` DECIMAL(15,2),
  `saldo_atual` DECIMAL(15,2),
  `tipo` VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS `saldo_diario` (
  `id` INT AUTO_INCREMENT,
  `anomes` INT,
  `conta_formatada` VARCHAR(100),
  `credito` DECIMAL(15,2),
  `data` DATE,
  `debito` DECIMAL(15,2),
  `descricao_conta` VARCHAR(255),
  `id_conta` INT,
  `saldo_anterior` DECIMAL(15,2),
  `saldo_atual` DECIMAL(15,2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tabelaaux_icms115` (
  `ano_mes` INT,
  `aut_digital` VARCHAR(100),
  `bc_icms` VARCHAR(15),
  `classe_consumo` VARCHAR(100),
  `cnpj` VARCHAR(20),
  `cnpj_emitente` VARCHAR(20),
  `data_emissao` VARCHAR(8),
  `data_leitura_anterior` VARCHAR(8),
  `data_leitura_atual` VARCHAR(8),
  `fase` INT,
  `grupo_tensao` VARCHAR(100),
  `icms_destacado` VARCHAR(15),
  `ident_consumidor` VARCHAR(100),
  `ie` VARCHAR(100),
  `informacao_adicional` VARCHAR(100),
  `modelo` VARCHAR(100),
  `numero` INT,
  `oper_isentas` VARCHAR(15),
  `outros_valores` VARCHAR(15),
  `razao_social` VARCHAR(255),
  `referencia_item` VARCHAR(100),
  `serie` VARCHAR(100),
  `situacao` VARCHAR(100),
  `sub_classe` VARCHAR(100),
  `terminal_tel` VARCHAR(100),
  `tipo_cnpj_cpf` VARCHAR(20),
  `uf` VARCHAR(2),
  `valor_total` VARCHAR(15)
);
CREATE TABLE IF NOT EXISTS `tipo_cliente` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipo_dependente` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipo_documento` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipo_endereco` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipo_fornecedor` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  `descricao_tipo` VARCHAR(255),
  `tipo_fornecedor` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipo_fornecedor_contribuicoes` (
  `id` INT AUTO_INCREMENT,
  `conta` VARCHAR(25),
  `descricao` VARCHAR(255),
  `descricao_conta` VARCHAR(255),
  `descricao_tipo` VARCHAR(255),
  `id_conta` INT,
  `tipo_fornecedor` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipo_fornecedor_livro_entrada` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipo_lancto` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipo_material` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipo_pagamento` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipo_telefone` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipocofinscst` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipoicmscst` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipoipicst` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `tipopiscst` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `total_contribuicoes_saida_cfop` (
  `ano_mes` INT,
  `base_pis_cofins` DECIMAL(15,2),
  `cfop` VARCHAR(10),
  `vlr_cofins` DECIMAL(15,2),
  `vlr_pis` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `total_contribuicoes_saida_classe` (
  `ano_mes` INT,
  `base_pis_cofins` DECIMAL(15,2),
  `classe` INT,
  `vlr_cofins` DECIMAL(15,2),
  `vlr_pis` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `tpisencao` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `transacao` (
  `id` INT AUTO_INCREMENT,
  `ativo` INT,
  `cofins` INT,
  `con` INT,
  `conta_credito` VARCHAR(100),
  `conta_debito` VARCHAR(100),
  `contas_pagar` INT,
  `cs_ii` INT,
  `descricao` VARCHAR(255),
  `est` INT,
  `icms` INT,
  `inss` INT,
  `irrf` INT,
  `iss` INT,
  `lancto` INT,
  `livro` INT,
  `pis` INT,
  `tipo` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `unidade` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  `unidade` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `versao_sped` (
  `id` INT AUTO_INCREMENT,
  `versao_sped_contribuicao` INT,
  `versao_sped_fiscal` INT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_1000_inconsistencias` (
  `id` INT AUTO_INCREMENT,
  `id_lote` VARCHAR(100),
  `data_evento` DATETIME,
  `ocorrencia_codigo` VARCHAR(50),
  `ocorrencia_descricao` TEXT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_1050_inconsistencias` (
  `id` INT AUTO_INCREMENT,
  `id_lote` VARCHAR(100),
  `data_evento` DATETIME,
  `ocorrencia_codigo` VARCHAR(50),
  `ocorrencia_descricao` TEXT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_1070_inconsistencias` (
  `id` INT AUTO_INCREMENT,
  `id_lote` VARCHAR(100),
  `data_evento` DATETIME,
  `ocorrencia_codigo` VARCHAR(50),
  `ocorrencia_descricao` TEXT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_2010_inconsistencias` (
  `id` INT AUTO_INCREMENT,
  `id_lote` VARCHAR(100),
  `data_evento` DATETIME,
  `ocorrencia_codigo` VARCHAR(50),
  `ocorrencia_descricao` TEXT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_2060_inconsistencias` (
  `id` INT AUTO_INCREMENT,
  `id_lote` VARCHAR(100),
  `data_evento` DATETIME,
  `ocorrencia_codigo` VARCHAR(50),
  `ocorrencia_descricao` TEXT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_2098_inconsistencias` (
  `id` INT AUTO_INCREMENT,
  `id_lote` VARCHAR(100),
  `data_evento` DATETIME,
  `ocorrencia_codigo` VARCHAR(50),
  `ocorrencia_descricao` TEXT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_2099_inconsistencias` (
  `id` INT AUTO_INCREMENT,
  `id_lote` VARCHAR(100),
  `data_evento` DATETIME,
  `ocorrencia_codigo` VARCHAR(50),
  `ocorrencia_descricao` TEXT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_4010_inconsistencias` (
  `id` INT AUTO_INCREMENT,
  `id_lote` VARCHAR(100),
  `data_evento` DATETIME,
  `ocorrencia_codigo` VARCHAR(50),
  `ocorrencia_descricao` TEXT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_4020_inconsistencias` (
  `id` INT AUTO_INCREMENT,
  `id_lote` VARCHAR(100),
  `data_evento` DATETIME,
  `ocorrencia_codigo` VARCHAR(50),
  `ocorrencia_descricao` TEXT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_4040_inconsistencias` (
  `id` INT AUTO_INCREMENT,
  `id_lote` VARCHAR(100),
  `data_evento` DATETIME,
  `ocorrencia_codigo` VARCHAR(50),
  `ocorrencia_descricao` TEXT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_4080_inconsistencias` (
  `id` INT AUTO_INCREMENT,
  `id_lote` VARCHAR(100),
  `data_evento` DATETIME,
  `ocorrencia_codigo` VARCHAR(50),
  `ocorrencia_descricao` TEXT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_4099_inconsistencias` (
  `id` INT AUTO_INCREMENT,
  `id_lote` VARCHAR(100),
  `data_evento` DATETIME,
  `ocorrencia_codigo` VARCHAR(50),
  `ocorrencia_descricao` TEXT,
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `arquivo_reinf_r_9000_inconsistencias` (
  `id` INT AUTO_INCREMENT,
  `id_lote` VARCHAR(100),
  `data_evento` DATETIME,
  `ocorrencia_codigo` VARCHAR(50),
  `ocorrencia_descricao` TEXT,
  PRIMARY KEY (`id`)
);

-- The settings behind ModPrincipal.getConfig(nome) and classPrincipal.SetConfig(nome, tipo, valor, descricao,
-- grupo, ordem, opcoes, ajuda). Seeded: the two database names the code reads from here, and the folder of this
-- machine where the GIA file is written (frmGeracaoArquivos.Diretorio; the code's own default is C:\GIA\).
CREATE TABLE IF NOT EXISTS `configuracoes` (
  `id` INT AUTO_INCREMENT,
  `nome` VARCHAR(100) NOT NULL,
  `tipo` VARCHAR(20),
  `valorPar` TEXT,
  `descricao` VARCHAR(255),
  `grupo` VARCHAR(100),
  `ordem` INT DEFAULT 0,
  `opcoes` TEXT,
  `ajuda` VARCHAR(255),
  PRIMARY KEY (`id`),
  UNIQUE KEY (`nome`)
);
INSERT IGNORE INTO `configuracoes` (`nome`, `tipo`, `valorPar`, `descricao`) VALUES
  ('bd.integracao.almox', 'String', 'almox', 'Banco de dados do almoxarifado'),
  ('integracao.bd.ContabSELTEZA', 'String', 'ctb', 'Banco de dados da contabilidade'),
  ('gia.diretorio', 'String', '/tmp/GIA/', 'Pasta dos arquivos GIA');

-- frmGeracaoArquivoICMS115.ArquivoControleIdentificacao reads `nf` and `consum` without naming the billing database.
CREATE OR REPLACE VIEW `nf` AS SELECT * FROM `faturamento`.`nf`;
CREATE OR REPLACE VIEW `consum` AS SELECT * FROM `faturamento`.`consum`;

-- Escrita Fiscal › Cadastros: the adjustments, the adjustment types and the ICMS special debits (searched with
-- ajustePesq, ajusteTipoPesq and debEspecialPesq), and the energy-note item settings the items of nota_energia_item take.
CREATE TABLE IF NOT EXISTS `ajuste` (
  `id` INT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `ajuste_tipo` (
  `id` INT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `debito_especial` (
  `id` INT,
  `codigo` VARCHAR(100),
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `config_nota_energia` (
  `codigo_item` VARCHAR(100),
  `descricao_item` VARCHAR(255),
  `id_unidade` INT,
  `cst_icms` VARCHAR(10),
  `cst_pis` VARCHAR(10),
  `cst_cofins` VARCHAR(10),
  `cst_ipi` VARCHAR(10),
  `conta_contabil` VARCHAR(100),
  `natureza_receita` VARCHAR(100),
  `sintegra` VARCHAR(100),
  PRIMARY KEY (`codigo_item`)
);

-- FrmConfigBloco1: the answers of register 1010 for a month (S/N).
CREATE TABLE IF NOT EXISTS `config_bloco_1010` (
  `ano_mes` INT,
  `ind_exp` CHAR(1),
  `ind_ccrf` CHAR(1),
  `ind_comb` CHAR(1),
  `ind_usina` CHAR(1),
  `ind_va` CHAR(1),
  `ind_ee` CHAR(1),
  `ind_cart` CHAR(1),
  `ind_form` CHAR(1),
  `ind_aer` CHAR(1),
  `ind_giaf1` CHAR(1),
  `ind_giaf3` CHAR(1),
  `ind_giaf4` CHAR(1),
  `ind_rest_ressarc_compl_icms` CHAR(1)
);

-- FrmAssociarNaturezaOperacao: the natureza de operação (block 0400) of each CFOP.
CREATE TABLE IF NOT EXISTS `natureza_operacao_cfop` (
  `cfop` INT,
  `id_natureza_operacao` INT
);

-- The states search (estadoPesqP7/P8) lists and filters estado.descricao.
ALTER TABLE `estado` ADD COLUMN IF NOT EXISTS `descricao` VARCHAR(255);

-- FrmCofingLivroEntradaTipo: the note types (almox.entrada_servicos.id_tipo_nota) the entry book takes.
CREATE TABLE IF NOT EXISTS `tipo_nota_livro_entrada` (
  `id` INT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);

-- The closing terms of the books (FrmConfigEncerramentoServico and the four forms derived from it): tipo_livro
-- names the book (Servico, Entrada, Saida, ApuracaoICMS, Inventario); id_contador is the accountant who signs.
CREATE TABLE IF NOT EXISTS `termo_encerramento` (
  `id` INT AUTO_INCREMENT,
  `tipo_livro` VARCHAR(20),
  `livro` INT,
  `folha_inicial` INT,
  `folha_final` INT,
  `data_inicial` DATE,
  `data_final` DATE,
  `id_contador` INT,
  PRIMARY KEY (`id`)
);

-- The month's summary of EFD Contribuições (FrmRelatorioContribuicoes.montarResumos; the file's block M reads it)
-- and the month's invoices with no PIS/COFINS base (salvarIsentas).
ALTER TABLE `resumo_sped_contribuicao` ADD COLUMN IF NOT EXISTS `codigo` VARCHAR(3), ADD COLUMN IF NOT EXISTS `descricao` VARCHAR(100),
  ADD COLUMN IF NOT EXISTS `base` DECIMAL(15,2), ADD COLUMN IF NOT EXISTS `aliquota_pis` DECIMAL(15,4), ADD COLUMN IF NOT EXISTS `valor_pis` DECIMAL(15,2),
  ADD COLUMN IF NOT EXISTS `aliquota_cofins` DECIMAL(15,4), ADD COLUMN IF NOT EXISTS `valor_cofins` DECIMAL(15,2);
ALTER TABLE `resumo_sped_contribuicao_isentas` ADD COLUMN IF NOT EXISTS `cfop` VARCHAR(10), ADD COLUMN IF NOT EXISTS `classe` INT,
  ADD COLUMN IF NOT EXISTS `valor` DECIMAL(15,2);

-- FrmNota keeps every field of the note and of its items (Salvar/Localizar).
ALTER TABLE `nota`
  ADD COLUMN IF NOT EXISTS `tipo_nota` INT,
  ADD COLUMN IF NOT EXISTS `data_saida` DATE,
  ADD COLUMN IF NOT EXISTS `status` INT,
  ADD COLUMN IF NOT EXISTS `modelo` INT,
  ADD COLUMN IF NOT EXISTS `id_especie` INT,
  ADD COLUMN IF NOT EXISTS `chave_acesso` VARCHAR(44),
  ADD COLUMN IF NOT EXISTS `id_transacao` INT,
  ADD COLUMN IF NOT EXISTS `id_natureza` INT,
  ADD COLUMN IF NOT EXISTS `isentas` DECIMAL(15,2),
  ADD COLUMN IF NOT EXISTS `outras` DECIMAL(15,2),
  ADD COLUMN IF NOT EXISTS `dest_cnpj` VARCHAR(20),
  ADD COLUMN IF NOT EXISTS `dest_ie` VARCHAR(100),
  ADD COLUMN IF NOT EXISTS `dest_logradouro` VARCHAR(255),
  ADD COLUMN IF NOT EXISTS `dest_numero` VARCHAR(100),
  ADD COLUMN IF NOT EXISTS `dest_bairro` VARCHAR(255),
  ADD COLUMN IF NOT EXISTS `dest_cep` VARCHAR(10),
  ADD COLUMN IF NOT EXISTS `dest_uf` VARCHAR(2),
  ADD COLUMN IF NOT EXISTS `dest_municipio` VARCHAR(255),
  ADD COLUMN IF NOT EXISTS `id_modalidade_frete` INT,
  ADD COLUMN IF NOT EXISTS `id_transportadora` INT,
  ADD COLUMN IF NOT EXISTS `valor_frete` DECIMAL(15,2),
  ADD COLUMN IF NOT EXISTS `isentas_frete` DECIMAL(15,2),
  ADD COLUMN IF NOT EXISTS `outras_frete` DECIMAL(15,2),
  ADD COLUMN IF NOT EXISTS `tipo_nota_transporte` INT,
  ADD COLUMN IF NOT EXISTS `serie_transporte` VARCHAR(100),
  ADD COLUMN IF NOT EXISTS `numero_transporte` VARCHAR(100),
  ADD COLUMN IF NOT EXISTS `chave_transporte` VARCHAR(44),
  ADD COLUMN IF NOT EXISTS `data_emissao_transporte` DATE,
  ADD COLUMN IF NOT EXISTS `cst_transporte` VARCHAR(10),
  ADD COLUMN IF NOT EXISTS `cfop_transporte` VARCHAR(10),
  ADD COLUMN IF NOT EXISTS `loc_origem` INT,
  ADD COLUMN IF NOT EXISTS `loc_destino` INT,
  ADD COLUMN IF NOT EXISTS `observacao` TEXT,
  ADD COLUMN IF NOT EXISTS `info_complementar` TEXT;
ALTER TABLE `notaprodutos`
  ADD COLUMN IF NOT EXISTS `id_material` VARCHAR(100),
  ADD COLUMN IF NOT EXISTS `descricao` VARCHAR(255),
  ADD COLUMN IF NOT EXISTS `ncm` VARCHAR(10),
  ADD COLUMN IF NOT EXISTS `cst` VARCHAR(10),
  ADD COLUMN IF NOT EXISTS `unidade` VARCHAR(100),
  ADD COLUMN IF NOT EXISTS `quantidade` DECIMAL(15,4),
  ADD COLUMN IF NOT EXISTS `valor_unitario` DECIMAL(15,4),
  ADD COLUMN IF NOT EXISTS `isentas` DECIMAL(15,2),
  ADD COLUMN IF NOT EXISTS `outras` DECIMAL(15,2),
  ADD COLUMN IF NOT EXISTS `base_pis_cofins` DECIMAL(15,2),
  ADD COLUMN IF NOT EXISTS `aliq_pis` DECIMAL(15,4),
  ADD COLUMN IF NOT EXISTS `aliq_cofins` DECIMAL(15,4),
  ADD COLUMN IF NOT EXISTS `aliq_ipi` DECIMAL(15,4),
  ADD COLUMN IF NOT EXISTS `valor_ipi` DECIMAL(15,2),
  ADD COLUMN IF NOT EXISTS `aliq_icms_st` DECIMAL(15,4),
  ADD COLUMN IF NOT EXISTS `valor_icms_st` DECIMAL(15,2),
  ADD COLUMN IF NOT EXISTS `aliq_difal` DECIMAL(15,4),
  ADD COLUMN IF NOT EXISTS `valor_difal` DECIMAL(15,2),
  ADD COLUMN IF NOT EXISTS `origem` INT;
CREATE TABLE IF NOT EXISTS `cnae` (
  `id` INT AUTO_INCREMENT,
  `codigo` VARCHAR(20),
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `natureza_juridica` (
  `id` INT AUTO_INCREMENT,
  `codigo` VARCHAR(20),
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `signatario` (
  `id` INT,
  `nome` VARCHAR(255),
  `cpf` VARCHAR(20),
  `crc` VARCHAR(100),
  `cod_assinante` VARCHAR(100),
  `qualificacao` VARCHAR(100),
  PRIMARY KEY (`id`)
);
ALTER TABLE `ecf_registro0020` MODIFY `ind_aliq_csll` VARCHAR(100);
ALTER TABLE `diario` ADD COLUMN IF NOT EXISTS `tipo` VARCHAR(100);

CREATE TABLE IF NOT EXISTS `ecf_bloco_c` (
  `id` INT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
