-- The maker's users/systems database, written literally as `selteza`.
CREATE DATABASE IF NOT EXISTS `selteza` DEFAULT CHARACTER SET utf8mb4;
USE `selteza`;

CREATE TABLE IF NOT EXISTS `sistemas` (
  `id` INT AUTO_INCREMENT,
  `prefixo_tabelas` VARCHAR(100),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `usuarios` (
  `id` INT AUTO_INCREMENT,
  `nome` VARCHAR(255),
  PRIMARY KEY (`id`)
);
CREATE TABLE IF NOT EXISTS `menus` (
  `id_sistema` INT,
  `nome` VARCHAR(255),
  `nome_pai` VARCHAR(255),
  `texto` VARCHAR(255),
  `ordem` INT
);
