-- 012_ZenneRo: columns its screens write that the schema lacks.
-- GDPR registrations (clCommon.UpdateGdprTransactions through 017's flush, frmAddGDPRRegistration)
-- carry the customer id beside the customer's name, and the action and type as text.
ALTER TABLE tblgdprtransactions ADD COLUMN IF NOT EXISTS fldcustomerid INT NOT NULL DEFAULT 0,
  MODIFY fldcustomer VARCHAR(255) NULL DEFAULT '', MODIFY fldaction VARCHAR(255) NULL DEFAULT '',
  MODIFY fldtype VARCHAR(255) NULL DEFAULT '';
-- The customer card reads fldsex as a number (0 unknown, 1 M, 2 F), as every writer stores it.
ALTER TABLE tblcustomercontacts MODIFY fldsex INT NOT NULL DEFAULT 0;
-- Invoices are numbered within an invoice group; clCommon.CreateNewInvoice uses group 1 when the
-- reservation gives none, so a fresh database needs it.
INSERT IGNORE INTO tblinvoicegroup (fldid, fldgroup, fldstart, fldtemplate) VALUES (1, 'Algemeen', 0, 0);
-- Payments, tickets and the cash control refer to a pay method by id; method 1 is cash
-- (frmPayRegistration prints a cash ticket for it), and a fresh database needs it.
INSERT IGNORE INTO tblpaymethods (fldpayid, fldmethod, fldsort) VALUES (1, 'Contant', 1);
-- The default pay method (ST2 262, used for tickets made outside the till) points at it; a ticket on
-- method 0 names no method and stopped the cash control (frmKasControl) with a DBNull.
UPDATE tblsettings2 SET fldvalue = 1 WHERE fldid = 262 AND fldterminal = 0 AND fldvalue = 0;
-- Mail import (frmImportMail.RunMail, 006 frmMailImportFields): fldsearchdata is the text searched for
-- in a mail, e.g. 'Naam:'.
ALTER TABLE tblmaildata MODIFY fldsearchdata VARCHAR(255) NULL DEFAULT '';
-- An invoice line is a comment line when fldcomment is 1 (frmInvoice saves 0/1, the print reads it
-- as a flag).
ALTER TABLE tblinvoicedetail MODIFY fldcomment INT NOT NULL DEFAULT 0;
-- Weather log (frmListWeather, 017 Frmweather): sunrise and sunset are stored as the text the
-- weather service or the user gives, e.g. '7:45 am'.
ALTER TABLE tblweather MODIFY fldsunrise VARCHAR(50) NULL DEFAULT '', MODIFY fldsunset VARCHAR(50) NULL DEFAULT '';
-- The first pay term is an amount (the advance), written with decimals.
ALTER TABLE tblreservation MODIFY fldpayterm DECIMAL(15,4) NOT NULL DEFAULT 0;
