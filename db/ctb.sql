-- Accounting database (setting strBD_PlanoContas; also written literally as `ctb` and read from config integracao.bd.ContabSELTEZA).
CREATE DATABASE IF NOT EXISTS `ctb` DEFAULT CHARACTER SET utf8mb4;
USE `ctb`;

CREATE TABLE IF NOT EXISTS `plano_contas` (
  `id` INT AUTO_INCREMENT,
  `ativo` INT,
  `conta` VARCHAR(25),
  `conta_impressao` VARCHAR(100),
  `descricao` VARCHAR(255),
  `grau` INT,
  `grupo_bp` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `configuracao` (
  `parametro` VARCHAR(100),
  `valor` VARCHAR(255)
);
ALTER TABLE `plano_contas` ADD COLUMN IF NOT EXISTS `id_empresa` INT, ADD COLUMN IF NOT EXISTS `tipo` VARCHAR(100),
  ADD COLUMN IF NOT EXISTS `regulatoria` INT, ADD COLUMN IF NOT EXISTS `fiscal` INT, ADD COLUMN IF NOT EXISTS `societaria` INT;
