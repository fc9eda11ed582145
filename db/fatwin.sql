-- Legacy billing database (setting strBD_FatWin).
CREATE DATABASE IF NOT EXISTS `fatwin` DEFAULT CHARACTER SET utf8mb4;
USE `fatwin`;

CREATE TABLE IF NOT EXISTS `bandeiras` (
  `idtipo_bandeira` INT,
  `vigencia` DATE
);
CREATE TABLE IF NOT EXISTS `codigos` (
  `clasconv115` VARCHAR(100),
  `descri` VARCHAR(100),
  `flgconv115` VARCHAR(1),
  `num` INT
);
CREATE TABLE IF NOT EXISTS `config` (
  `nomepar` VARCHAR(255),
  `valorpar` VARCHAR(255)
);
CREATE TABLE IF NOT EXISTS `consum` (
  `cgc` VARCHAR(20),
  `consreg` INT,
  `insc` VARCHAR(100),
  `nome` VARCHAR(255),
  `telefone` VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS `conv115` (
  `bxrenda` VARCHAR(100),
  `codigoqtde` VARCHAR(100),
  `codigovlr` VARCHAR(100),
  `descri` VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS `nf` (
  `cfop` VARCHAR(10),
  `codclas` INT,
  `codhash` VARCHAR(100),
  `cons_id` INT,
  `conta` INT,
  `cpf_cnpj` VARCHAR(20),
  `dataem` DATE,
  `dataleit` DATE,
  `dataleitant` DATE,
  `datast` DATE,
  `fase` VARCHAR(1),
  `flgst` VARCHAR(1),
  `grupo` VARCHAR(2),
  `itensserv` TEXT,
  `livro` INT,
  `mesano` VARCHAR(7),
  `mesano_ref` VARCHAR(7),
  `numnf` INT,
  `ta` VARCHAR(100),
  `tensao` VARCHAR(100),
  `unid_id` INT,
  `valorliq` DECIMAL(15,2),
  `valortot` DECIMAL(15,2),
  `zona` INT
);
CREATE TABLE IF NOT EXISTS `tarifa` (
  `datanova` DATE,
  `num` INT,
  `referencia` DATE,
  `valor` DECIMAL(15,2),
  `valor_amarela` DECIMAL(15,2),
  `valor_base_economica` DECIMAL(15,2),
  `valor_sem_subsidio` DECIMAL(15,2),
  `valor_tusd_fio_b` DECIMAL(15,2),
  `valor_vermelha` DECIMAL(15,2)
);
CREATE TABLE IF NOT EXISTS `uc_faturamento` (
  `bairro` VARCHAR(255),
  `cep` VARCHAR(100),
  `cidade` VARCHAR(255),
  `complement` VARCHAR(255),
  `cons_id` INT,
  `conta` INT,
  `end` VARCHAR(100),
  `ibge` INT,
  `livro` INT,
  `lote` VARCHAR(100),
  `numero` INT,
  `quadra` VARCHAR(100),
  `uf` VARCHAR(2),
  `unid_id` INT,
  `zona` INT
);
