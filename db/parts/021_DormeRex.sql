-- 021_DormeRex: settings that point the access-control database, the CAT card server and the ICY
-- power posts at this machine, and the card-key backup table.
UPDATE tblsettings3 SET fldvalue = '127.0.0.1' WHERE fldid = 132 AND fldterminal = 0; -- CAT server host (stubs/CatServer)
UPDATE tblsettings3 SET fldvalue = '27010' WHERE fldid = 133 AND fldterminal = 0;     -- CAT server port
UPDATE tblsettings3 SET fldvalue = '127.0.0.1' WHERE fldid = 159 AND fldterminal = 0; -- Dalnorio database host
UPDATE tblsettings3 SET fldvalue = 'dalnorio' WHERE fldid = 160 AND fldterminal = 0;  -- Dalnorio database (db/dalnorio.sql)
UPDATE tblsettings3 SET fldvalue = 'velsarix' WHERE fldid = 161 AND fldterminal = 0;
UPDATE tblsettings3 SET fldvalue = 'velsarix' WHERE fldid = 162 AND fldterminal = 0;
UPDATE tblsettings3 SET fldvalue = '127.0.0.1' WHERE fldid = 165 AND fldterminal = 0; -- ICY API host (stubs/IcyPosts)
UPDATE tblsettings3 SET fldvalue = 'icy' WHERE fldid = 166 AND fldterminal = 0;       -- ICY login
UPDATE tblsettings3 SET fldvalue = 'icy' WHERE fldid = 167 AND fldterminal = 0;       -- ICY password
UPDATE tblsettings2 SET fldvalue = 27011 WHERE fldid = 290 AND fldterminal = 0;       -- ICY API port
-- frmCATkeys backs the keys up with REPLACE DELAYED, which MariaDB allows on MyISAM only.
ALTER TABLE tblbckkeys ENGINE=MyISAM;
-- clCommon.CreateNewInvoice (the invoice exInvoice creates in the second company database) writes these.
ALTER TABLE tblinvoice ADD COLUMN IF NOT EXISTS fldprinted INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS fldcreateuserid INT NOT NULL DEFAULT 0, ADD COLUMN IF NOT EXISTS fldterminal INT NOT NULL DEFAULT 0;
