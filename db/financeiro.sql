-- Finance database (setting strBD_Financeiro).
CREATE DATABASE IF NOT EXISTS `financeiro` DEFAULT CHARACTER SET utf8mb4;
USE `financeiro`;

CREATE TABLE IF NOT EXISTS `receber` (
  `aliqcof` DECIMAL(15,4),
  `aliqpis` DECIMAL(15,4),
  `basecalccof` DECIMAL(15,2),
  `basecalcpis` DECIMAL(15,2),
  `dataemissao` DATE,
  `descricao` VARCHAR(255),
  `fornecedor` INT,
  `idlancamento` INT,
  `numerodocumento` VARCHAR(100),
  `situacaotribcof` VARCHAR(100),
  `situacaotribpis` VARCHAR(100),
  `tipodocumento` VARCHAR(100),
  `valorcof` DECIMAL(15,2),
  `valordocumento` DECIMAL(15,2),
  `valorpis` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `recebervalor` (
  `idchave` VARCHAR(100),
  `idlancamento` INT
);
CREATE TABLE IF NOT EXISTS `tipo_documento` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  PRIMARY KEY (`id`)
);
