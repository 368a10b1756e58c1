-- Licence database of 006's frmLicence (presys_connections on the licence host).
CREATE DATABASE IF NOT EXISTS presys_connections;
USE presys_connections;
CREATE TABLE IF NOT EXISTS `presys` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `flddatabase` VARCHAR(255) NULL DEFAULT '',
  `flduuid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `licences` (
  `fldid` INT NOT NULL DEFAULT 0,
  `flditem` INT NOT NULL DEFAULT 0,
  `fldvalue` DECIMAL(15,4) NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`,`flditem`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
