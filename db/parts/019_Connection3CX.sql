-- 019_Connection3CX: the phone system link points at the stand-in stubs/PhoneSystem on this machine
-- (ST3(146) host, ST2(226) port) and call records are read from ST3(147).
UPDATE tblsettings3 SET fldvalue = '127.0.0.1' WHERE fldid = 146 AND fldterminal = 0;
UPDATE tblsettings2 SET fldvalue = 27060 WHERE fldid = 226 AND fldterminal = 0;
UPDATE tblsettings3 SET fldvalue = '/var/lib/phonesystem/cdr' WHERE fldid = 147 AND fldterminal = 0;
