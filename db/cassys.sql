-- Till (Cassys) database of 004/013: official tickets, till settings by fldtag, photos, ticket backups.
CREATE DATABASE IF NOT EXISTS cassys;
USE cassys;
CREATE TABLE IF NOT EXISTS `tblofficial` (
  `fldbonnumber` VARCHAR(191) NOT NULL DEFAULT '',
  `fldpaymethod` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldbonnumber`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tblsettings3` (
  `fldid` INT NOT NULL DEFAULT 0,
  `fldterminal` INT NOT NULL DEFAULT 0,
  `fldtag` INT NOT NULL DEFAULT 0,
  `fldvalue` TEXT CHARACTER SET latin1 NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `foto` (
  `cardid` INT NOT NULL DEFAULT 0,
  `foto` LONGBLOB NULL,
  PRIMARY KEY (`cardid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tblbackupofficial` (
  `fldbonnumber` VARCHAR(255) NULL DEFAULT '',
  `fldpaymethod` INT NOT NULL DEFAULT 0,
  `fldexport` INT NOT NULL DEFAULT 0,
  `fldgroupname` VARCHAR(255) NULL DEFAULT '',
  `flddatetime` DATETIME NULL,
  `fldpercentage` DECIMAL(15,4) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tblbackupofficialdetail` (
  `fldplu` VARCHAR(255) NULL DEFAULT '',
  `flddescription` TEXT NULL DEFAULT '',
  `fldprice` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldqty` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldbtw` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldbonnumber` VARCHAR(255) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tblarticles` (
  `fldplu` VARCHAR(255) NULL DEFAULT '',
  `flddescription` TEXT NULL DEFAULT '',
  `fldbtw1` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldprice1` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldgroep` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tblgroups` (
  `fldgroupid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
