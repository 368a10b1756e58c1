-- 010_CytaNo: product groups are names (frmProducts lists and filters them as text, 006 writes them quoted).
ALTER TABLE tblproducts MODIFY `fldgroup` VARCHAR(255) NOT NULL DEFAULT '';
-- Customers are created today unless the insert says otherwise (the program always sets it;
-- frmSCustomer lists the years of fldcreatedate and stops on an empty one).
ALTER TABLE tblcustomerids MODIFY `fldcreatedate` DATE NULL DEFAULT (curdate());
