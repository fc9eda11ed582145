-- Warehouse database (setting strBD_Almox; also written literally as `almox` and read from config bd.integracao.almox).
CREATE DATABASE IF NOT EXISTS `almox` DEFAULT CHARACTER SET utf8mb4;
USE `almox`;

CREATE TABLE IF NOT EXISTS `entrada` (
  `id` INT AUTO_INCREMENT,
  `cfop` INT,
  `chave_eletronica_nf` VARCHAR(100),
  `ciap` INT,
  `conta_deb` VARCHAR(100),
  `data_drm` DATE,
  `data_entrada` DATE,
  `data_nf` DATE,
  `flag_cancelar_nf` INT,
  `id_centrocusto` INT,
  `id_destino` INT,
  `id_fornecedor` INT,
  `id_origem` INT,
  `natureza` VARCHAR(100),
  `nome_fornecedor` VARCHAR(255),
  `numero_nf` INT,
  `serie_nf` VARCHAR(100),
  `valor_nf` DECIMAL(15,2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `entrada_det` (
  `aliquota_icms` DECIMAL(15,4),
  `cfop` INT,
  `cst_icms` VARCHAR(10),
  `desconto_item` DECIMAL(15,2),
  `descricao` VARCHAR(255),
  `icms` DECIMAL(15,2),
  `id_entrada` INT,
  `id_material` INT,
  `ipi` DECIMAL(15,2),
  `ipi_base_calc_icms` DECIMAL(15,2),
  `parcela_icms` INT,
  `quantidade` DECIMAL(15,4),
  `unidade` VARCHAR(100),
  `valor_base_pis_cofins` DECIMAL(15,2),
  `valor_cofins` DECIMAL(15,2),
  `valor_isentas` DECIMAL(15,2),
  `valor_outras` DECIMAL(15,2),
  `valor_pis` DECIMAL(15,2),
  `valor_total` DECIMAL(15,2),
  `valor_total_semimposto` DECIMAL(15,2),
  `valor_unitario` DECIMAL(15,2),
  `valordifal` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `entrada_det_transp` (
  `cfop` INT,
  `chave_eletronica_transp` VARCHAR(100),
  `data_nf` DATE,
  `id_entrada` INT,
  `id_transportador` INT,
  `modalidade` VARCHAR(100),
  `nome` VARCHAR(255),
  `nr_conhecimento` VARCHAR(100),
  `serie_transp` VARCHAR(100),
  `valor_frete` DECIMAL(15,2),
  `valor_isentas` DECIMAL(15,2),
  `valor_outras` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `entrada_servicos` (
  `id` INT AUTO_INCREMENT,
  `base_icms` DECIMAL(15,2),
  `base_pis_cofins` DECIMAL(15,2),
  `cfop` INT,
  `chave_eletronica_nf` VARCHAR(100),
  `data_lancamento` DATE,
  `data_nf` DATE,
  `id_destino` INT,
  `id_fornecedor` INT,
  `id_origem` INT,
  `id_tipo_nota` INT,
  `nome_fornecedor` VARCHAR(255),
  `nome_part` VARCHAR(255),
  `numero_nf` INT,
  `serie_nf` VARCHAR(100),
  `valor_cofins` DECIMAL(15,2),
  `valor_icms` DECIMAL(15,2),
  `valor_icms_dif` DECIMAL(15,2),
  `valor_icms_substituicao` DECIMAL(15,2),
  `valor_isentas` DECIMAL(15,2),
  `valor_nf` DECIMAL(15,2),
  `valor_outras` DECIMAL(15,2),
  `valor_pis` DECIMAL(15,2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `fornecedor` (
  `id` INT AUTO_INCREMENT,
  `associado` VARCHAR(1),
  `cnpj` VARCHAR(20),
  `conta_ctb` VARCHAR(100),
  `descricao_estado` VARCHAR(255),
  `endereco` VARCHAR(255),
  `fornecedor` INT,
  `id_estado` INT,
  `id_municipio` INT,
  `inscricao_estadual` VARCHAR(100),
  `municipio` VARCHAR(255),
  `nome` VARCHAR(255),
  `telefone` VARCHAR(100),
  `uf` VARCHAR(2),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `material` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  `unidade` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `setor` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `entrada_servicos_det` (
  `id_entrada_servicos` INT,
  `id_material` INT,
  `descricao` VARCHAR(255),
  `unidade` VARCHAR(100),
  `quantidade` DECIMAL(15,4),
  `valor_total` DECIMAL(15,2)
);
ALTER TABLE `material` ADD COLUMN IF NOT EXISTS `descricao_localizacao` VARCHAR(255);
