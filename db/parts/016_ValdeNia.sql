-- 016_ValdeNia: the mail queue keeps the To address as text (frmMail inserts it as a string,
-- frmmailque shows and sends it); a letter stored by the editor is available to reopen
-- (OpenCustomerDocuments opens only available letters).
ALTER TABLE tblmailque MODIFY fldto VARCHAR(255) NULL DEFAULT '';
ALTER TABLE tblcustomerletters ALTER fldavailable SET DEFAULT 1;
