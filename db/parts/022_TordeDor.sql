-- 022_TordeDor: the CompuBonus gateway login (row 1 user, row 2 password), as the stand-in
-- stubs/CompuBonus on 127.0.0.1:27020 expects it.
INSERT IGNORE INTO tblcompubonussettings (fldid,fldvalue) VALUES (1,'velsarix'),(2,'velsarix');
