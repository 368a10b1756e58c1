-- 012_ZenneRo: columns its screens write that the schema lacks.
-- GDPR registrations (clCommon.UpdateGdprTransactions through 017's flush, frmAddGDPRRegistration)
-- carry the customer id beside the customer's name, and the action and type as text.
ALTER TABLE tblgdprtransactions ADD COLUMN IF NOT EXISTS fldcustomerid INT NOT NULL DEFAULT 0,
  MODIFY fldcustomer VARCHAR(255) NULL DEFAULT '', MODIFY fldaction VARCHAR(255) NULL DEFAULT '',
  MODIFY fldtype VARCHAR(255) NULL DEFAULT '';
