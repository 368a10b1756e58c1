-- Central accounts database of 001/017 (book-direct accounts, online connections, log-on transactions).
CREATE DATABASE IF NOT EXISTS accounts;
USE accounts;
CREATE TABLE IF NOT EXISTS `tblaccounts` (
  `fldhost` VARCHAR(255) NULL DEFAULT '',
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `flddatabase` VARCHAR(255) NULL DEFAULT '',
  `fldusername` VARCHAR(255) NULL DEFAULT '',
  `fldpassword` VARCHAR(255) NULL DEFAULT '',
  `fldbookdirect` INT NOT NULL DEFAULT 0,
  `fldmaxconnections` INT NOT NULL DEFAULT 0,
  `fldaccount` VARCHAR(255) NULL DEFAULT '',
  `fldenabled` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tblconnections` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `flduserid` INT NOT NULL DEFAULT 0,
  `fldpc` VARCHAR(255) NULL DEFAULT '',
  `fldlastactive` DATETIME NULL,
  `fldaccountid` INT NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NULL,
  `fldbrowserid` VARCHAR(255) NULL DEFAULT '',
  `fldstart` DATETIME NULL,
  `fldusername` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tbltransactions` (
  `fldip` VARCHAR(255) NULL DEFAULT '',
  `fldusername` VARCHAR(255) NULL DEFAULT '',
  `fldlocation` VARCHAR(255) NULL DEFAULT '',
  `fldaccountid` INT NOT NULL DEFAULT 0,
  `fldtype` INT NOT NULL DEFAULT 0,
  `flduniquebrowserid` VARCHAR(255) NULL DEFAULT '',
  `flduseragent` VARCHAR(255) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
