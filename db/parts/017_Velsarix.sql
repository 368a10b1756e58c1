-- 017_Velsarix: the bank-statement imports (Extra -> Betalingen -> Fortis CSV / ING CODA) keep each
-- statement line in tblpayments under its bank reference (fldid, e.g. '2026-0001' or a CODA
-- transaction reference) and look it up by account and reference to skip lines already imported.
ALTER TABLE tblpayments MODIFY fldid VARCHAR(255) NOT NULL DEFAULT '', DROP PRIMARY KEY, ADD INDEX (fldaccount, fldid);
