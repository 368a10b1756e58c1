-- 023_MelteVik: the agenda keeps an appointment's label as its number in the label list (0-11);
-- frmAgenda reads it back as a Byte index, so a row must never hold ''.
ALTER TABLE tblschedule MODIFY fldlabel INT NOT NULL DEFAULT 0;
