-- 004_DraveZa: the bank files' transaction codes are text (a Fortis CSV's "2024-0001", an Isabel
-- extract number, a Cyteren code), kept and compared as text by the payment import.
ALTER TABLE tblimportpayment MODIFY `fldtransactionid` VARCHAR(255) NULL DEFAULT '';
