-- Cities database (setting strBD_Cep_Selteza).
CREATE DATABASE IF NOT EXISTS `cep` DEFAULT CHARACTER SET utf8mb4;
USE `cep`;

CREATE TABLE IF NOT EXISTS `cidade` (
  `id` INT AUTO_INCREMENT,
  `descricao` VARCHAR(255),
  `ibge` INT,
  PRIMARY KEY (`id`)
);
