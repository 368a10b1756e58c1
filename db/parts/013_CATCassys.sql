-- 013_CATCassys: the till database (db/cassys.sql) as frmCATCassys uses it. The CAT connection
-- logs each message in tblcatcom and errors go to tblerrors of the database it is started on;
-- till terminal 1 reaches the CAT server stand-in (stubs/CatServer) with reader KASSA1.
USE cassys;
CREATE TABLE IF NOT EXISTS `tblcatcom` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `flddatetime` DATETIME NULL,
  `fldsource` VARCHAR(255) NULL DEFAULT '',
  `fldmessage` TEXT NULL DEFAULT '',
  `fldsend` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `tblerrors` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `flddatetime` DATETIME NULL,
  `fldmessage` TEXT NULL DEFAULT '',
  `flddescription` TEXT NULL DEFAULT '',
  `fldcomputername` VARCHAR(255) NULL DEFAULT '',
  `flduser` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
DELETE FROM tblsettings3 WHERE fldterminal = 1 AND fldtag IN (33, 34, 35);
INSERT INTO tblsettings3 (fldid, fldterminal, fldtag, fldvalue) VALUES
  (33, 1, 33, '127.0.0.1'), (34, 1, 34, '27010'), (35, 1, 35, 'KASSA1');
