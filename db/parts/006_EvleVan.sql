-- 006_EvleVan: columns the set-up screens write as whole numbers into SQL text (a decimal value
-- would be written with the culture's decimal comma when a tariff period is copied).
ALTER TABLE tbltariffprices MODIFY fldmax INT NOT NULL DEFAULT 0;
ALTER TABLE tbltariffarrdep MODIFY fldmin INT NOT NULL DEFAULT 0;
-- Object columns that frmobjects (Planning -> Objecten) shows and saves; it writes the numbers it
-- shows into SQL text, so they are whole numbers (a decimal would show with a decimal comma).
ALTER TABLE tblobjects MODIFY fldobjectsize INT NOT NULL DEFAULT 0;
ALTER TABLE tblobjects ADD COLUMN IF NOT EXISTS fld1p INT NOT NULL DEFAULT 0;
ALTER TABLE tblobjects ADD COLUMN IF NOT EXISTS fld2p INT NOT NULL DEFAULT 0;
ALTER TABLE tblobjects ADD COLUMN IF NOT EXISTS fldmaxlenght INT NOT NULL DEFAULT 0;
ALTER TABLE tblobjects ADD COLUMN IF NOT EXISTS fldmaxwidth INT NOT NULL DEFAULT 0;
ALTER TABLE tblobjects ADD COLUMN IF NOT EXISTS fldmaxdepth INT NOT NULL DEFAULT 0;
ALTER TABLE tblobjects ADD COLUMN IF NOT EXISTS fldicyid INT NOT NULL DEFAULT 0;
-- Product function (frmProducts) and the description of an always-allowed plate (frmCarPlateRecognition);
-- frmProducts writes the shown rent quantity into SQL text, so it is a whole number.
ALTER TABLE tblproducts ADD COLUMN IF NOT EXISTS fldfunction INT NOT NULL DEFAULT 0;
ALTER TABLE tblproducts MODIFY fldqtyextra INT NOT NULL DEFAULT 0;
ALTER TABLE tblglobalplates ADD COLUMN IF NOT EXISTS flddescription VARCHAR(255) NULL DEFAULT '';
-- Energy meters (frmEnergy): the meter number is text (it is saved quoted), the digit count a
-- whole number that is written into SQL text.
ALTER TABLE tblenergysettings MODIFY fldnumber VARCHAR(255) NULL DEFAULT '';
ALTER TABLE tblenergysettings MODIFY flddigit INT NOT NULL DEFAULT 0;
-- The licence database (frmLicence): an installation's licence key is a UUID made by uuid().
ALTER TABLE presys_connections.presys MODIFY flduuid VARCHAR(36) NULL DEFAULT '';
-- Countries (frmCountry): the default language is the number 0 to 3 the screen shows by name.
ALTER TABLE tblcountry MODIFY flddefaultlanguage INT NOT NULL DEFAULT 0;
