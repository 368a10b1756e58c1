-- Schema of the suite's main database (loaded into `velsarix` by .ci/mariadb.sh; MariaDB 10.11,
-- lower_case_table_names=1, sql_mode ''). Tables and columns are those the code reads and writes;
-- types follow the names and the SQL that uses them. Seed rows at the end are what start-up needs.
SET NAMES utf8mb4;

CREATE TABLE `tbl3cxinbound` (
  `fldusername` VARCHAR(255) NULL DEFAULT '',
  `fldcomputer` VARCHAR(255) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbl3cxmessages` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldsource` VARCHAR(255) NULL DEFAULT '',
  `flddatetime` DATETIME NULL,
  `fldprocessed` INT NOT NULL DEFAULT 0,
  `fldfunction` VARCHAR(255) NULL DEFAULT '',
  `fldinfo` TEXT NULL DEFAULT '',
  `fldstatus` VARCHAR(255) NOT NULL DEFAULT '',
  `fldmessage` TEXT NULL DEFAULT '',
  `fldextention` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblaccessprofiles` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldorder` INT NOT NULL DEFAULT 0,
  `flddescription` TEXT NULL DEFAULT '',
  `flddefault` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblaccounts` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldhost` VARCHAR(255) NULL DEFAULT '',
  `flddatabase` VARCHAR(255) NULL DEFAULT '',
  `fldusername` VARCHAR(255) NULL DEFAULT '',
  `fldpassword` VARCHAR(255) NULL DEFAULT '',
  `fldbookdirect` INT NOT NULL DEFAULT 0,
  `fldmaxconnections` INT NOT NULL DEFAULT 0,
  `fldaccount` VARCHAR(255) NULL DEFAULT '',
  `fldenabled` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblagenda` (
  `fldfrom` DATETIME NULL,
  `fldreservationid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblalltimeregistrations` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldfilename` VARCHAR(255) NULL DEFAULT '',
  `fldrecord` INT NOT NULL DEFAULT 0,
  `fldinout` INT NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NULL,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblarticles` (
  `fldplu` VARCHAR(255) NULL DEFAULT '',
  `flddescription` TEXT NULL DEFAULT '',
  `fldbtw1` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldprice1` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldgroep` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblassurance` (
  `fldpolisid` INT NOT NULL AUTO_INCREMENT,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldvendor` VARCHAR(255) NULL DEFAULT '',
  `fldvalidfrom` DATE NULL,
  `fldvalidtill` DATE NULL,
  `fldpolisnumber` VARCHAR(255) NULL DEFAULT '',
  `fldinfo` TEXT NULL DEFAULT '',
  `fldextra` VARCHAR(255) NULL DEFAULT '',
  `fldnumber` INT NOT NULL DEFAULT 0,
  `fldstatus` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldpolisid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblbackupofficial` (
  `fldbonnumber` VARCHAR(255) NULL DEFAULT '',
  `fldpaymethod` INT NOT NULL DEFAULT 0,
  `fldexport` INT NOT NULL DEFAULT 0,
  `fldgroupname` VARCHAR(255) NULL DEFAULT '',
  `flddatetime` DATETIME NULL,
  `fldpercentage` DECIMAL(15,4) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblbackupofficialdetail` (
  `fldplu` VARCHAR(255) NULL DEFAULT '',
  `flddescription` TEXT NULL DEFAULT '',
  `fldprice` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldqty` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldbtw` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldbonnumber` VARCHAR(255) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblbckkeys` (
  `fldkey` VARCHAR(255) NULL DEFAULT '',
  `fldcustomerid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblbookdirectreservations` (
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `fldstatus` INT NOT NULL DEFAULT 0,
  `fldcreation` DATETIME NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblbookdirecturl` (
  `fldsource` VARCHAR(255) NULL DEFAULT '',
  `fldurl` VARCHAR(255) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcatcom` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `flddatetime` DATETIME NULL,
  `fldsource` VARCHAR(255) NULL DEFAULT '',
  `fldmessage` TEXT NULL DEFAULT '',
  `fldsend` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcomcampingcare` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `flddatetime` DATETIME NULL,
  `flddata` TEXT NULL DEFAULT '',
  `fldtype` VARCHAR(255) NULL DEFAULT '',
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldresult` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcompubonuscards` (
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldcardnumber` VARCHAR(191) NOT NULL DEFAULT '',
  `fldstatus` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldcardnumber`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcompubonussettings` (
  `fldvalue` VARCHAR(255) NULL DEFAULT '',
  `fldid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblconnections` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `flduserid` INT NOT NULL DEFAULT 0,
  `fldpc` VARCHAR(255) NULL DEFAULT '',
  `fldlastactive` DATETIME NULL,
  `fldaccountid` INT NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NULL,
  `fldbrowserid` VARCHAR(255) NULL DEFAULT '',
  `fldstart` DATETIME NULL,
  `fldusername` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcountry` (
  `fldcountry` INT NOT NULL AUTO_INCREMENT,
  `fldiso` VARCHAR(255) NULL DEFAULT '',
  `fldiso3` VARCHAR(255) NULL DEFAULT '',
  `fldshortname` VARCHAR(255) NULL DEFAULT '',
  `fldsort` INT NOT NULL DEFAULT 0,
  `flddefaultlanguage` VARCHAR(255) NULL DEFAULT '',
  `flddescription` TEXT NULL DEFAULT '',
  `fldused` INT NOT NULL DEFAULT 0,
  `fldnis` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldcountry`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcpicture` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldpicture` LONGBLOB NULL,
  `flddatetime` DATETIME NULL,
  `fldindex` INT NOT NULL DEFAULT 0,
  `fldcomment` TEXT NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcustomeraccountnumbers` (
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldindex` INT NOT NULL DEFAULT 0,
  `fldaccountnumber` VARCHAR(255) NULL DEFAULT '',
  `fldextrainfo` VARCHAR(255) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcustomercontacts` (
  `fldname` VARCHAR(255) NULL DEFAULT '',
  `fldindex` INT NOT NULL DEFAULT 0,
  `fldfirstname1` VARCHAR(255) NULL DEFAULT '',
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldnation` INT NOT NULL DEFAULT 0,
  `fldbirthdate` DATE NULL,
  `fldadress` VARCHAR(255) NULL DEFAULT '',
  `fldcity` VARCHAR(255) NULL DEFAULT '',
  `fldzipcode` VARCHAR(255) NULL DEFAULT '',
  `fldbirthplace` VARCHAR(255) NULL DEFAULT '',
  `fldfirstname2` VARCHAR(255) NULL DEFAULT '',
  `fldprofession` VARCHAR(255) NULL DEFAULT '',
  `fldstate` VARCHAR(255) NULL DEFAULT '',
  `fldnationalnumber` VARCHAR(255) NULL DEFAULT '',
  `fldidcard` VARCHAR(255) NULL DEFAULT '',
  `fldsex` VARCHAR(255) NULL DEFAULT '',
  `fldidgiveby` VARCHAR(255) NULL DEFAULT '',
  `fldcivilstatus` VARCHAR(255) NULL DEFAULT '',
  `fldidtitle` VARCHAR(255) NULL DEFAULT '',
  `fldchipid` VARCHAR(255) NULL DEFAULT '',
  `fldidvalidtill` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldcustomerid`,`fldindex`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcustomerhistory` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `flddeleted` INT NOT NULL DEFAULT 0,
  `flduserid` INT NOT NULL DEFAULT 0,
  `fldtext` TEXT NULL DEFAULT '',
  `flddatetime` DATETIME NULL,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcustomerids` (
  `fldcustomerid` INT NOT NULL AUTO_INCREMENT,
  `fldexpertid` INT NOT NULL DEFAULT 0,
  `fldlanguage` INT NOT NULL DEFAULT 0,
  `fldcountry` INT NOT NULL DEFAULT 0,
  `fldemail1` VARCHAR(255) NULL DEFAULT '',
  `fldtitle` VARCHAR(255) NULL DEFAULT '',
  `fldtva` VARCHAR(255) NULL DEFAULT '',
  `fldphone1` VARCHAR(255) NULL DEFAULT '',
  `fldcreatedate` DATE NULL,
  `fldrefused` INT NOT NULL DEFAULT 0,
  `fldcontractant` INT NOT NULL DEFAULT 0,
  `fldavalue` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldextra1` VARCHAR(255) NULL DEFAULT '',
  `fldextra2` VARCHAR(255) NULL DEFAULT '',
  `fldmanualchanged` INT NOT NULL DEFAULT 0,
  `fldhourprice` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldemail2` VARCHAR(255) NULL DEFAULT '',
  `flddeleted` INT NOT NULL DEFAULT 0,
  `fldmailing` INT NOT NULL DEFAULT 0,
  `fldtypecustomer` INT NOT NULL DEFAULT 0,
  `fldupdate` DATETIME NULL,
  `fldphone2` VARCHAR(255) NULL DEFAULT '',
  `fldsociety` INT NOT NULL DEFAULT 0,
  `fldinternetupdate` DATETIME NULL,
  `fldcarid1` VARCHAR(255) NULL DEFAULT '',
  `fldcolor` VARCHAR(255) NULL DEFAULT '',
  `fldreclame` INT NOT NULL DEFAULT 0,
  `fldinvoicecontact` INT NOT NULL DEFAULT 0,
  `fldmobile1` VARCHAR(255) NULL DEFAULT '',
  `fldemail3` VARCHAR(255) NULL DEFAULT '',
  `fldfax1` VARCHAR(255) NULL DEFAULT '',
  `fldcarid2` VARCHAR(255) NULL DEFAULT '',
  `flduserid` INT NOT NULL DEFAULT 0,
  `fldcreditcard` VARCHAR(255) NULL DEFAULT '',
  `fldfax2` VARCHAR(255) NULL DEFAULT '',
  `fldcarid3` VARCHAR(255) NULL DEFAULT '',
  `fldemailimported` INT NOT NULL DEFAULT 0,
  `fldinvoicemail` VARCHAR(255) NULL DEFAULT '',
  `fldmobile2` VARCHAR(255) NULL DEFAULT '',
  `fldccnameoncard` VARCHAR(255) NULL DEFAULT '',
  `fldurl` VARCHAR(255) NULL DEFAULT '',
  `fldccnumber` VARCHAR(255) NULL DEFAULT '',
  `fldsector` VARCHAR(255) NULL DEFAULT '',
  `fldccsecurity` VARCHAR(255) NULL DEFAULT '',
  `fldccvalidtill` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldcustomerid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcustomerletters` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NULL,
  `flddocument` VARCHAR(255) NULL DEFAULT '',
  `fldversion` INT NOT NULL DEFAULT 0,
  `fldletter` LONGBLOB NULL,
  `fldavailable` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcustomerlinked` (
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldlinkedid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcustomerlinkeddetail` (
  `fldlinkedid` INT NOT NULL AUTO_INCREMENT,
  `fldtext` TEXT NULL DEFAULT '',
  `fldsort` INT NOT NULL DEFAULT 0,
  `flddeleted` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldlinkedid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcustomerpayements` (
  `fldcustomerid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblcustomerproducts` (
  `fldsequence` INT NOT NULL DEFAULT 0,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldproductid` INT NOT NULL DEFAULT 0,
  `flddescription` TEXT NULL DEFAULT '',
  `fldqty` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldsum` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldcalc` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbldefaultletters` (
  `fldletterid` INT NOT NULL AUTO_INCREMENT,
  `fldletter` LONGBLOB NULL,
  `fldversion` INT NOT NULL DEFAULT 0,
  `fldlettername` VARCHAR(255) NULL DEFAULT '',
  `fldlanguageid` INT NOT NULL DEFAULT 0,
  `fldcategoryid` INT NOT NULL DEFAULT 0,
  `fldtype` INT NOT NULL DEFAULT 0,
  `fldhtml` TEXT NULL DEFAULT '',
  PRIMARY KEY (`fldletterid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbldocumentcategory` (
  `fldcategoryid` INT NOT NULL AUTO_INCREMENT,
  `flddescription` TEXT NULL DEFAULT '',
  `fldsort` INT NOT NULL DEFAULT 0,
  `flddeleted` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldcategoryid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbldownloads` (
  `flduuid` VARCHAR(255) NULL DEFAULT '',
  `fldcomputername` VARCHAR(255) NULL DEFAULT '',
  `fldversion` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblenergydata` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldinvoiceid` INT NOT NULL DEFAULT 0,
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `fldtype` INT NOT NULL DEFAULT 0,
  `fldobjectid` INT NOT NULL DEFAULT 0,
  `fldvalue` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `flddate` DATE NULL,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblenergysettings` (
  `flddigit` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldicyid` INT NOT NULL DEFAULT 0,
  `fldobjectid` INT NOT NULL DEFAULT 0,
  `fldicycurstatus` INT NOT NULL DEFAULT 0,
  `fldtype` INT NOT NULL DEFAULT 0,
  `fldicycurpower` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldnumber` INT NOT NULL DEFAULT 0,
  `fldused` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldobjectid`,`fldtype`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblerrors` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `flddatetime` DATETIME NULL,
  `fldmessage` TEXT NULL DEFAULT '',
  `flddescription` TEXT NULL DEFAULT '',
  `fldcomputername` VARCHAR(255) NULL DEFAULT '',
  `flduser` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbleventlog` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldtype` INT NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NULL,
  `fldtransaction` VARCHAR(255) NULL DEFAULT '',
  `fldrequest` TEXT NULL DEFAULT '',
  `fldresponse` TEXT NULL DEFAULT '',
  `flderror` TEXT NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblfeedqty` (
  `fldreservationid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblfields` (
  `fldtype` INT NOT NULL DEFAULT 0,
  `fldtemplate` INT NOT NULL DEFAULT 0,
  `fldid` INT NOT NULL DEFAULT 0,
  `fldtext` TEXT NULL DEFAULT '',
  `fldleft` INT NOT NULL DEFAULT 0,
  `fldtop` INT NOT NULL DEFAULT 0,
  `fldfontname` VARCHAR(255) NULL DEFAULT '',
  `fldfontsize` INT NOT NULL DEFAULT 0,
  `fldfontbold` INT NOT NULL DEFAULT 0,
  `fldfontitalic` INT NOT NULL DEFAULT 0,
  `fldfontunderline` INT NOT NULL DEFAULT 0,
  `fldfontstrikethru` INT NOT NULL DEFAULT 0,
  `fldfontcolor` VARCHAR(255) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblfilestorage` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldextention` VARCHAR(255) NULL DEFAULT '',
  `flddeleted` INT NOT NULL DEFAULT 0,
  `flddescription1` VARCHAR(255) NULL DEFAULT '',
  `flddescription2` VARCHAR(255) NULL DEFAULT '',
  `flddatetime` DATETIME NULL,
  `fldtype` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblgdprtransactions` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `flddatetime` DATETIME NULL,
  `flduser` VARCHAR(255) NULL DEFAULT '',
  `fldcustomer` INT NOT NULL DEFAULT 0,
  `fldaction` INT NOT NULL DEFAULT 0,
  `fldreason` VARCHAR(255) NULL DEFAULT '',
  `fldtype` INT NOT NULL DEFAULT 0,
  `fldreceivers` VARCHAR(255) NULL DEFAULT '',
  `fldinfo1` TEXT NULL DEFAULT '',
  `fldinfo2` TEXT NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblglobalplates` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldplate` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblgroups` (
  `fldgroupid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblguarantees` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldqty` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `fldvalidated` INT NOT NULL DEFAULT 0,
  `fldprice` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldproductid` INT NOT NULL DEFAULT 0,
  `fldguarantee` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldfreetext` TEXT NULL DEFAULT '',
  `flddatetime` DATETIME NULL,
  `fldpayid` INT NOT NULL DEFAULT 0,
  `flduserid` INT NOT NULL DEFAULT 0,
  `fldterminal` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblimportpayment` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldmessage1` TEXT NULL DEFAULT '',
  `fldchecked` INT NOT NULL DEFAULT 0,
  `fldaccount` VARCHAR(255) NULL DEFAULT '',
  `fldtype` INT NOT NULL DEFAULT 0,
  `fldtransactionid` INT NOT NULL DEFAULT 0,
  `fldtransactiondate` DATE NULL,
  `fldsum` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldmessage2` TEXT NULL DEFAULT '',
  `fldpaperid` VARCHAR(255) NULL DEFAULT '',
  `fldcurrency` VARCHAR(255) NULL DEFAULT '',
  `fldpayid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblinvoice` (
  `fldinvoiceid` INT NOT NULL AUTO_INCREMENT,
  `fldinvoiceyear` INT NOT NULL DEFAULT 0,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `fldcontractant` INT NOT NULL DEFAULT 0,
  `fldpayref` VARCHAR(255) NULL DEFAULT '',
  `fldref1` VARCHAR(255) NULL DEFAULT '',
  `fldinvoicedate` DATE NULL,
  `fldnochange` INT NOT NULL DEFAULT 0,
  `fldaccounting` INT NOT NULL DEFAULT 0,
  `fldinvoicenumber` INT NOT NULL DEFAULT 0,
  `fldpaydate` DATE NULL,
  `fldpayed` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldsource` VARCHAR(255) NULL DEFAULT '',
  `fldref2` VARCHAR(255) NULL DEFAULT '',
  `fldgroupid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldinvoiceid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblinvoicedetail` (
  `fldinvoiceid` INT NOT NULL DEFAULT 0,
  `fldqty` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldsequence` INT NOT NULL DEFAULT 0,
  `fldproductid` INT NOT NULL DEFAULT 0,
  `fldcomment` TEXT NULL DEFAULT '',
  `fldarticlenr` VARCHAR(255) NULL DEFAULT '',
  `fldtva` INT NOT NULL DEFAULT 0,
  `fldnights` INT NOT NULL DEFAULT 0,
  `flddescription` TEXT NULL DEFAULT '',
  `fldtvapercent` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldaccount` INT NOT NULL DEFAULT 0,
  `fldprice` DECIMAL(15,4) NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblinvoicegroup` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldgroup` VARCHAR(255) NULL DEFAULT '',
  `fldstart` INT NOT NULL DEFAULT 0,
  `fldtemplate` INT NOT NULL DEFAULT 0,
  `flddoc` INT NOT NULL DEFAULT 0,
  `fldaccountnumber` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblinvoicepayment` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldexport` INT NOT NULL DEFAULT 0,
  `fldsum` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldinvoiceid` INT NOT NULL DEFAULT 0,
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NULL,
  `fldinfo` TEXT NULL DEFAULT '',
  `fldterminal` INT NOT NULL DEFAULT 0,
  `fldmethod` INT NOT NULL DEFAULT 0,
  `flduserid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblinvoicesettings` (
  `fldid` INT NOT NULL DEFAULT 0,
  `fldvalue` TEXT NULL DEFAULT '',
  `fldtemplate` INT NOT NULL DEFAULT 0,
  `fldterminal` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`,`fldtemplate`,`fldterminal`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
-- Invoice layout 0 (ST2 164 and 186, invoice group 1), one row per InvoiceSettings index, as 006's
-- frmInvoice saves a layout: sizes in twips, A4, one copy, the detail box with its six columns
-- (the tax column hidden), Arial 10 black. The print and the layout screen read every index, so a
-- new database needs them; the park places its fields and edits the layout in that screen.
INSERT INTO tblinvoicesettings (fldid,fldtemplate,fldterminal,fldvalue) VALUES
  (0,0,0,'Factuur'),(1,0,0,'11910'),(2,0,0,'16845'),(3,0,0,'0'),(4,0,0,'0'),(5,0,0,'1'),
  (6,0,0,'Artikel'),(7,0,0,'Omschrijving'),(8,0,0,'Aantal'),(9,0,0,'Prijs'),(10,0,0,'Totaal'),(11,0,0,'BTW'),
  (12,0,0,'1200'),(13,0,0,'4710'),(14,0,0,'1200'),(15,0,0,'1200'),(16,0,0,'1500'),(17,0,0,'900'),
  (18,0,0,'600'),(19,0,0,'6000'),(20,0,0,'Arial'),(21,0,0,'10'),(22,0,0,'-16777216'),
  (23,0,0,'False'),(24,0,0,'False'),(25,0,0,'False'),(26,0,0,'False'),
  (69,0,0,'0'),(70,0,0,'0'),(71,0,0,'0'),(72,0,0,'10710'),(73,0,0,'7500'),(74,0,0,'0'),(75,0,0,'0'),
  (76,0,0,'-1'),(77,0,0,'0'),(78,0,0,'0');
-- The column headings' fonts, seven indexes a column from 27: name, size, colour, bold, italic,
-- underline, strike-through.
INSERT INTO tblinvoicesettings (fldid,fldtemplate,fldterminal,fldvalue) WITH RECURSIVE n(i) AS (SELECT 27 UNION ALL SELECT i+1 FROM n WHERE i<68) SELECT i,0,0,ELT((i-27)%7+1,'Arial','10','-16777216','False','False','False','False') FROM n;
CREATE TABLE `tblkeys` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldkey` VARCHAR(191) NOT NULL DEFAULT '',
  `fldcusomerid` INT NOT NULL DEFAULT 0,
  `fldindex` INT NOT NULL DEFAULT 0,
  `fldextra1` VARCHAR(255) NULL DEFAULT '',
  `fldcustomerindex` INT NOT NULL DEFAULT 0,
  `fldextra2` VARCHAR(255) NULL DEFAULT '',
  `fldextra3` VARCHAR(255) NULL DEFAULT '',
  `fldmaster` VARCHAR(255) NULL DEFAULT '',
  `fldtype` INT NOT NULL DEFAULT 0,
  `fldguid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`),
  UNIQUE KEY (`fldkey`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblkeytransactions` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `flddatetime` DATETIME NULL,
  `fldkey` VARCHAR(255) NULL DEFAULT '',
  `fldinfo` TEXT NULL DEFAULT '',
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbllayouts` (
  `fldlayoutid` INT NOT NULL AUTO_INCREMENT,
  `fldlayoutname` VARCHAR(255) NULL DEFAULT '',
  `fldfilename` VARCHAR(255) NULL DEFAULT '',
  `fldpicturedata` LONGBLOB NULL,
  `fldversion` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldlayoutid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblloravalues` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldobjectid` INT NOT NULL DEFAULT 0,
  `fldvalue` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NULL,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblmaildata` (
  `fldid` INT NOT NULL DEFAULT 0,
  `fldtypefield` INT NOT NULL DEFAULT 0,
  `fldstopdata` INT NOT NULL DEFAULT 0,
  `fldsearchdata` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblmaillist` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldemail1` VARCHAR(255) NULL DEFAULT '',
  `fldname` VARCHAR(255) NULL DEFAULT '',
  `fldfirstname1` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblmailque` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `flddoc` INT NOT NULL DEFAULT 0,
  `flduserid` INT NOT NULL DEFAULT 0,
  `fldto` INT NOT NULL DEFAULT 0,
  `fldcc` VARCHAR(255) NULL DEFAULT '',
  `fldbcc` VARCHAR(255) NULL DEFAULT '',
  `fldsubject` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblmails` (
  `fldmailid` INT NOT NULL AUTO_INCREMENT,
  `fldmail` LONGBLOB NULL,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `flddeleted` INT NOT NULL DEFAULT 0,
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `fldhandled` INT NOT NULL DEFAULT 0,
  `fldhandledby` INT NOT NULL DEFAULT 0,
  `fldhandleddatetime` DATETIME NULL,
  `flddatetime` DATETIME NULL,
  `fldremark` TEXT NULL DEFAULT '',
  PRIMARY KEY (`fldmailid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblmessage` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldstatus` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblmessagedetail` (
  `fldmessageid` INT NOT NULL AUTO_INCREMENT,
  `fldmessage` TEXT NULL DEFAULT '',
  `fldid` INT NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NULL,
  `flduserid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldmessageid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblnotes` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldtype` INT NOT NULL DEFAULT 0,
  `fldtext` TEXT NULL DEFAULT '',
  `fldlink` INT NOT NULL DEFAULT 0,
  `flduserid` INT NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NULL,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblobjectextrainfo` (
  `fldobjectid` INT NOT NULL DEFAULT 0,
  `flditem` INT NOT NULL DEFAULT 0,
  `fldtext` TEXT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblobjectlinked` (
  `fldlinkedid` INT NOT NULL DEFAULT 0,
  `fldobjectid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblobjectlinkeddetail` (
  `fldlinkedid` INT NOT NULL AUTO_INCREMENT,
  `fldnl` VARCHAR(255) NULL DEFAULT '',
  `fldtext` TEXT NULL DEFAULT '',
  `fldfr` VARCHAR(255) NULL DEFAULT '',
  `fldsort` INT NOT NULL DEFAULT 0,
  `flddeleted` INT NOT NULL DEFAULT 0,
  `flden` VARCHAR(255) NULL DEFAULT '',
  `fldde` VARCHAR(255) NULL DEFAULT '',
  `flddk` VARCHAR(255) NULL DEFAULT '',
  `fldinternet` INT NOT NULL DEFAULT 0,
  `flddefault` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldlinkedid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblobjects` (
  `fldobjectid` INT NOT NULL AUTO_INCREMENT,
  `fld3cxextention` VARCHAR(255) NULL DEFAULT '',
  `fldobjectname` VARCHAR(255) NULL DEFAULT '',
  `fldgroupid` INT NOT NULL DEFAULT 0,
  `fldlayoutid` INT NOT NULL DEFAULT 0,
  `fldinternetchanged` INT NOT NULL DEFAULT 0,
  `fldsection` INT NOT NULL DEFAULT 0,
  `fldobjectsize` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fld3cxchk` VARCHAR(255) NULL DEFAULT '',
  `flddeleted` INT NOT NULL DEFAULT 0,
  `fldbeflex01` INT NOT NULL DEFAULT 0,
  `fldobjecttype` INT NOT NULL DEFAULT 0,
  `fldloradevice` VARCHAR(255) NULL DEFAULT '',
  `fldloraonoffstatus` VARCHAR(255) NULL DEFAULT '',
  `fldcatlocation` VARCHAR(255) NULL DEFAULT '',
  `fldleft` INT NOT NULL DEFAULT 0,
  `fldsort` INT NOT NULL DEFAULT 0,
  `fldfontname` VARCHAR(255) NULL DEFAULT '',
  `fld3cxsts` VARCHAR(255) NULL DEFAULT '',
  `fld3cxnam` VARCHAR(255) NULL DEFAULT '',
  `fld3cxdnd` VARCHAR(255) NULL DEFAULT '',
  `fld3cxmw` VARCHAR(255) NULL DEFAULT '',
  `fld3cxrst` VARCHAR(255) NULL DEFAULT '',
  `fldcbcode` INT NOT NULL DEFAULT 0,
  `fldbeflex02` INT NOT NULL DEFAULT 0,
  `fldpicture` LONGBLOB NULL,
  `fldlorachannel` INT NOT NULL DEFAULT 0,
  `fldexcludecount` INT NOT NULL DEFAULT 0,
  `fldtop` INT NOT NULL DEFAULT 0,
  `fldfontsize` INT NOT NULL DEFAULT 0,
  `fldloraonoff` VARCHAR(255) NULL DEFAULT '',
  `fldnis` INT NOT NULL DEFAULT 0,
  `fldheight` INT NOT NULL DEFAULT 0,
  `fldfontbold` INT NOT NULL DEFAULT 0,
  `fldlorapulseperunit` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldwidth` INT NOT NULL DEFAULT 0,
  `fldfontitalic` INT NOT NULL DEFAULT 0,
  `fldfontunderline` INT NOT NULL DEFAULT 0,
  `fldfontstrikethru` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldobjectid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblobjectsblocked` (
  `fldobjectid` INT NOT NULL DEFAULT 0,
  `fldbegin` DATE NULL,
  `fldend` DATE NULL,
  `fldupdate` DATETIME NULL,
  `fldcomment` TEXT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblobjectsections` (
  `fldyear` INT NOT NULL DEFAULT 0,
  `fldsectionid` INT NOT NULL DEFAULT 0,
  `fldobjectid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldyear`,`fldobjectid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblpasswords` (
  `fldgroup` VARCHAR(255) NULL DEFAULT '',
  `fldextra` VARCHAR(255) NULL DEFAULT '',
  `fldcustomerid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblpayments` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldaccount` VARCHAR(255) NULL DEFAULT '',
  `flddate` DATE NULL,
  `fldamount` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldcounterparty` VARCHAR(255) NULL DEFAULT '',
  `flddetail` TEXT NULL DEFAULT '',
  `fldpayid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblpaymethods` (
  `fldpayid` INT NOT NULL AUTO_INCREMENT,
  `fldaccount` INT NOT NULL DEFAULT 0,
  `fldsort` INT NOT NULL DEFAULT 0,
  `fldcassysid` INT NOT NULL DEFAULT 0,
  `fldshopid` INT NOT NULL DEFAULT 0,
  `fldmethod` VARCHAR(255) NULL DEFAULT '',
  `flddeleted` INT NOT NULL DEFAULT 0,
  `flddescription` TEXT NULL DEFAULT '',
  PRIMARY KEY (`fldpayid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblpictures` (
  `fldpictureid` INT NOT NULL AUTO_INCREMENT,
  `fldheight` INT NOT NULL DEFAULT 0,
  `fldpicture` LONGBLOB NULL,
  `fldversion` INT NOT NULL DEFAULT 0,
  `fldwidth` INT NOT NULL DEFAULT 0,
  `fldfilename` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldpictureid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblpos` (
  `fldtype` INT NOT NULL DEFAULT 0,
  `fldsort` INT NOT NULL DEFAULT 0,
  `fldalignment` INT NOT NULL DEFAULT 0,
  `fldunderline` INT NOT NULL DEFAULT 0,
  `fldwide` INT NOT NULL DEFAULT 0,
  `flddescription` TEXT NULL DEFAULT '',
  `fldbold` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblpresysactions` (
  `fldtargettime` DATETIME NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblprintfiches` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `fldprinted` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblproducts` (
  `fldproductid` INT NOT NULL AUTO_INCREMENT,
  `fldarticlenr` VARCHAR(255) NULL DEFAULT '',
  `fldtva` INT NOT NULL DEFAULT 0,
  `flddefaultprice` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `flddescription` TEXT NULL DEFAULT '',
  `fldgroup` INT NOT NULL DEFAULT 0,
  `flddiscount` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldtype` INT NOT NULL DEFAULT 0,
  `flddeleted` INT NOT NULL DEFAULT 0,
  `fldaccount` INT NOT NULL DEFAULT 0,
  `flddescnl` VARCHAR(255) NULL DEFAULT '',
  `fldupdate` DATETIME NULL,
  `fldinsurrance` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldextradescription` VARCHAR(255) NULL DEFAULT '',
  `fldqtyextra` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fld3cxcode` INT NOT NULL DEFAULT 0,
  `fldreservation` INT NOT NULL DEFAULT 0,
  `flddescfr` VARCHAR(255) NULL DEFAULT '',
  `fldproductgroup` INT NOT NULL DEFAULT 0,
  `flddescen` VARCHAR(255) NULL DEFAULT '',
  `fldshortname` VARCHAR(255) NULL DEFAULT '',
  `flddescdu` VARCHAR(255) NULL DEFAULT '',
  `fldextra` INT NOT NULL DEFAULT 0,
  `fldobj` INT NOT NULL DEFAULT 0,
  `fldgroupdescription` VARCHAR(255) NULL DEFAULT '',
  `fldmaildescription` VARCHAR(255) NULL DEFAULT '',
  `fldsales` INT NOT NULL DEFAULT 0,
  `fldbetweenrent` INT NOT NULL DEFAULT 0,
  `fldspecialproduct` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldproductid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblproductsanalytical` (
  `fldkey1` VARCHAR(255) NULL DEFAULT '',
  `fldproductid` INT NOT NULL DEFAULT 0,
  `fldkey2` VARCHAR(255) NULL DEFAULT '',
  `fldkey3` VARCHAR(255) NULL DEFAULT '',
  `fldkey4` VARCHAR(255) NULL DEFAULT '',
  `fldkey5` VARCHAR(255) NULL DEFAULT '',
  `fldpercent` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldnumeric` DECIMAL(15,4) NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldproductid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblprojects` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldproject` VARCHAR(255) NULL DEFAULT '',
  `fldmembers` VARCHAR(255) NULL DEFAULT '',
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldfrom` DATETIME NULL,
  `fldduration` INT NOT NULL DEFAULT 0,
  `fldcolor` VARCHAR(255) NULL DEFAULT '',
  `flddescription1` VARCHAR(255) NULL DEFAULT '',
  `flddescription2` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblquerys` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldname` VARCHAR(255) NULL DEFAULT '',
  `flddeleted` INT NOT NULL DEFAULT 0,
  `fldsql` TEXT NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblreclame` (
  `fldreclameid` INT NOT NULL AUTO_INCREMENT,
  `fldreclame` INT NOT NULL DEFAULT 0,
  `flddeleted` INT NOT NULL DEFAULT 0,
  `fldsort` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldreclameid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblregister` (
  `fldkey` VARCHAR(191) NOT NULL DEFAULT '',
  `fldterminal` INT NOT NULL DEFAULT 0,
  `fldvalue` TEXT NULL DEFAULT '',
  `fldsection` VARCHAR(191) NOT NULL DEFAULT '',
  PRIMARY KEY (`fldterminal`,`fldsection`,`fldkey`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblreservation` (
  `fldreservationid` INT NOT NULL AUTO_INCREMENT,
  `fldcustomer` INT NOT NULL DEFAULT 0,
  `fldstatus` INT NOT NULL DEFAULT 0,
  `fldyear` INT NOT NULL DEFAULT 0,
  `fldadults` INT NOT NULL DEFAULT 0,
  `fldenddate` DATE NULL,
  `fldbegindate` DATE NULL,
  `fldlinkedreservationid` INT NOT NULL DEFAULT 0,
  `fldtoid` INT NOT NULL DEFAULT 0,
  `fldresnr` INT NOT NULL DEFAULT 0,
  `fldlastcalculationdate` DATE NULL,
  `fldextratext` TEXT NULL DEFAULT '',
  `fldchangedate` DATETIME NULL,
  `fldinout` INT NOT NULL DEFAULT 0,
  `fldnobulkenergy` INT NOT NULL DEFAULT 0,
  `flddeleted` INT NOT NULL DEFAULT 0,
  `fldtype` INT NOT NULL DEFAULT 0,
  `fldinternetchanged` INT NOT NULL DEFAULT 0,
  `fldmakedate` DATETIME NULL,
  `fldchild1` INT NOT NULL DEFAULT 0,
  `flddocbefore` INT NOT NULL DEFAULT 0,
  `flddocafter` INT NOT NULL DEFAULT 0,
  `fldvoicher` VARCHAR(255) NULL DEFAULT '',
  `flduserid` INT NOT NULL DEFAULT 0,
  `fldlufichestate` INT NOT NULL DEFAULT 0,
  `flddocsend8weekbefore` INT NOT NULL DEFAULT 0,
  `flddocsend4weekbefore` INT NOT NULL DEFAULT 0,
  `flddocsend2weekbefore` INT NOT NULL DEFAULT 0,
  `flddocsend1weekbefore` INT NOT NULL DEFAULT 0,
  `flddocsend1daybefore` INT NOT NULL DEFAULT 0,
  `flddocsendarrival` INT NOT NULL DEFAULT 0,
  `flddocsenddeparture` INT NOT NULL DEFAULT 0,
  `flddocsend2weekafter` INT NOT NULL DEFAULT 0,
  `fldcheckdate` DATE NULL,
  `fldpreventobject` INT NOT NULL DEFAULT 0,
  `fldjourneypurpose` INT NOT NULL DEFAULT 0,
  `fldcbexported` INT NOT NULL DEFAULT 0,
  `fldchild2` INT NOT NULL DEFAULT 0,
  `fldproducts` VARCHAR(255) NULL DEFAULT '',
  `fldtariffid` INT NOT NULL DEFAULT 0,
  `fldlatedeparture` INT NOT NULL DEFAULT 0,
  `fldjourneytype` INT NOT NULL DEFAULT 0,
  `fldversion` INT NOT NULL DEFAULT 0,
  `fldanimals` INT NOT NULL DEFAULT 0,
  `fldpaydate1` DATE NULL,
  `fldpayterm` INT NOT NULL DEFAULT 0,
  `fldpaydate2` DATE NULL,
  `fldemailimported` INT NOT NULL DEFAULT 0,
  `fldpostnumber` VARCHAR(255) NULL DEFAULT '',
  `fldbreakfast` INT NOT NULL DEFAULT 0,
  `fldlunch` INT NOT NULL DEFAULT 0,
  `flddiner` INT NOT NULL DEFAULT 0,
  `fldtowels` INT NOT NULL DEFAULT 0,
  `fldbedding` INT NOT NULL DEFAULT 0,
  `fldhotelservice` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldreservationid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblreservationfollowup` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NULL,
  `fldaction` INT NOT NULL DEFAULT 0,
  `flduserid` INT NOT NULL DEFAULT 0,
  `fldterminal` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblreservationitems` (
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `fldqty` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldproductid` INT NOT NULL DEFAULT 0,
  `fldsequence` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblreservationobjectcomment` (
  `fldreservationid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblreservationobjects` (
  `fldobjectid` INT NOT NULL DEFAULT 0,
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `fldsectionid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldreservationid`,`fldobjectid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblreservationobjectskoole` (
  `fldpin` VARCHAR(255) NULL DEFAULT '',
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `fldobjectid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblreservationpayterm` (
  `fldreservationid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblreservationplanning` (
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `flddeleted` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblreservationproductqty` (
  `fldreservationid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblreservationproducts` (
  `fldsequence` INT NOT NULL DEFAULT 0,
  `fldnights` INT NOT NULL DEFAULT 0,
  `fldqty` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldproductid` INT NOT NULL DEFAULT 0,
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `fldsum` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `flddescription` TEXT NULL DEFAULT '',
  `fldcalc` INT NOT NULL DEFAULT 0,
  `fldto` INT NOT NULL DEFAULT 0,
  `fldextra` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblrpicture` (
  `fldreservationid` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblschedule` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldlinkedcustomer` INT NOT NULL DEFAULT 0,
  `fldlinkedreservation` INT NOT NULL DEFAULT 0,
  `fldstart` DATETIME NULL,
  `fldduration` DOUBLE NOT NULL DEFAULT 0,
  `flddeleted` INT NOT NULL DEFAULT 0,
  `fldupdate` DATETIME NULL,
  `flddismiss` INT NOT NULL DEFAULT 0,
  `fldsubject` VARCHAR(255) NULL DEFAULT '',
  `fldlocation` VARCHAR(255) NULL DEFAULT '',
  `fldimportance` INT NOT NULL DEFAULT 0,
  `fldbody` TEXT NULL DEFAULT '',
  `fldlabel` VARCHAR(255) NULL DEFAULT '',
  `flduserid` INT NOT NULL DEFAULT 0,
  `fldreminder` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblsections` (
  `fldsectionid` INT NOT NULL AUTO_INCREMENT,
  `fldsectionname` VARCHAR(255) NULL DEFAULT '',
  `fldsort` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldsectionid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblsendmails` (
  `fldsendid` INT NOT NULL AUTO_INCREMENT,
  `fldmessage` LONGBLOB NULL,
  `flddeleted` INT NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NULL,
  `fldnoattachements` INT NOT NULL DEFAULT 0,
  `fldemail` VARCHAR(255) NULL DEFAULT '',
  `fldavailable` INT NOT NULL DEFAULT 0,
  `flduserid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldsendid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblsettings1` (
  `fldvalue` INT NOT NULL DEFAULT 0,
  `fldid` INT NOT NULL DEFAULT 0,
  `fldterminal` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`,`fldterminal`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblsettings2` (
  `fldvalue` DOUBLE NOT NULL DEFAULT 0,
  `fldterminal` INT NOT NULL DEFAULT 0,
  `fldid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`,`fldterminal`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblsettings3` (
  `fldterminal` INT NOT NULL DEFAULT 0,
  `fldvalue` TEXT CHARACTER SET latin1 NULL DEFAULT '',
  `fldid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`,`fldterminal`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblsheet` (
  `fldsheetid` INT NOT NULL AUTO_INCREMENT,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldinvoiceid` INT NOT NULL DEFAULT 0,
  `fldinvoicefrom` DATETIME NULL,
  `flddate` DATE NULL,
  `flduserid` INT NOT NULL DEFAULT 0,
  `fldinternal` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`fldsheetid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblsheetitems1` (
  `fldfrom` VARCHAR(255) NULL DEFAULT '',
  `fldsheetid` INT NOT NULL DEFAULT 0,
  `fldtill` VARCHAR(255) NULL DEFAULT '',
  `flddescription` TEXT NULL DEFAULT '',
  `fldindex` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblsheetitems2` (
  `flddescription` TEXT NULL DEFAULT '',
  `fldsheetid` INT NOT NULL DEFAULT 0,
  `fldproductid` INT NOT NULL DEFAULT 0,
  `fldqty` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldprice` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldindex` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblsms` (
  `fldsort` INT NOT NULL DEFAULT 0,
  `fldlanguage` INT NOT NULL DEFAULT 0,
  `fldmessage` TEXT NULL DEFAULT '',
  `fldaction` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbltariffarrdep` (
  `fldtariffid` INT NOT NULL DEFAULT 0,
  `flddate` DATE NOT NULL,
  `fldarr` INT NOT NULL DEFAULT 0,
  `fldmin` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldcuralot` INT NOT NULL DEFAULT 0,
  `fldmaxalot` INT NOT NULL DEFAULT 0,
  `flddep` INT NOT NULL DEFAULT 0,
  `fldupdate` DATETIME NULL,
  PRIMARY KEY (`fldtariffid`,`flddate`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbltariffdiscount` (
  `fldtariffid` INT NOT NULL DEFAULT 0,
  `fldtill` DATETIME NULL,
  `fldfrom` DATETIME NULL,
  `fldtype` INT NOT NULL DEFAULT 0,
  `fldpercent` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldupdate` DATETIME NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbltarifflanguage` (
  `fldtariffid` INT NOT NULL DEFAULT 0,
  `flddocconfirm` INT NOT NULL DEFAULT 0,
  `flddocnoconfirm` INT NOT NULL DEFAULT 0,
  `flddocnoobject` INT NOT NULL DEFAULT 0,
  `fldlanguage` INT NOT NULL DEFAULT 0,
  `flddocconfirmfixed` INT NOT NULL DEFAULT 0,
  `fldtariffname` VARCHAR(255) NULL DEFAULT '',
  `fldinfo` TEXT NULL DEFAULT '',
  `flddocautodelete` INT NOT NULL DEFAULT 0,
  `flddocpayement` INT NOT NULL DEFAULT 0,
  `flddoc8weekbefore` INT NOT NULL DEFAULT 0,
  `flddoc4weekbefore` INT NOT NULL DEFAULT 0,
  `flddoc2weekbefore` INT NOT NULL DEFAULT 0,
  `flddoc1weekbefore` INT NOT NULL DEFAULT 0,
  `flddoc1daybefore` INT NOT NULL DEFAULT 0,
  `flddocarrival` INT NOT NULL DEFAULT 0,
  `flddocdeparture` INT NOT NULL DEFAULT 0,
  `flddoc2weekafter` INT NOT NULL DEFAULT 0,
  `flddocpayementcomplete` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldtariffid`,`fldlanguage`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbltariffnames` (
  `fldtariffid` INT NOT NULL AUTO_INCREMENT,
  `fldtariffname` VARCHAR(255) NULL DEFAULT '',
  `fldtarifftype` INT NOT NULL DEFAULT 0,
  `fldearlybooking` INT NOT NULL DEFAULT 0,
  `flddeleted` INT NOT NULL DEFAULT 0,
  `fldto` INT NOT NULL DEFAULT 0,
  `fldupdate` DATETIME NULL,
  `fldinternet` INT NOT NULL DEFAULT 0,
  `fldmaxpersons` INT NOT NULL DEFAULT 0,
  `fldaccomodation` INT NOT NULL DEFAULT 0,
  `fldfixeddays` INT NOT NULL DEFAULT 0,
  `fldexactfixeddays` INT NOT NULL DEFAULT 0,
  `flddeposit` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldfullpay` INT NOT NULL DEFAULT 0,
  `fldshowlayout` INT NOT NULL DEFAULT 0,
  `fldminimumprice` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldcriteria` INT NOT NULL DEFAULT 0,
  `fldcriteriafrom` VARCHAR(255) NULL DEFAULT '',
  `fldcriteriatill` VARCHAR(255) NULL DEFAULT '',
  `fldpic1` VARCHAR(255) NOT NULL DEFAULT '',
  `fldpic2` VARCHAR(255) NOT NULL DEFAULT '',
  `fldpic3` VARCHAR(255) NOT NULL DEFAULT '',
  `fldpic4` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldtariffid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbltariffobjects` (
  `fldobjectid` INT NOT NULL DEFAULT 0,
  `fldtariffid` INT NOT NULL DEFAULT 0,
  `fldupdate` DATETIME NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbltariffperiod` (
  `fldperiodid` INT NOT NULL AUTO_INCREMENT,
  `fldtariffid` INT NOT NULL DEFAULT 0,
  `fldfrom` DATETIME NULL,
  `fldtill` DATETIME NULL,
  `fldupdate` DATETIME NULL,
  PRIMARY KEY (`fldperiodid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbltariffpictures` (
  `fldid` INT NOT NULL DEFAULT 0,
  `fldtariffid` INT NOT NULL DEFAULT 0,
  `fldpicture` LONGBLOB NULL,
  PRIMARY KEY (`fldtariffid`,`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbltariffprices` (
  `fldproductid` INT NOT NULL DEFAULT 0,
  `fldperiodid` INT NOT NULL DEFAULT 0,
  `fldsort` INT NOT NULL DEFAULT 0,
  `fldprice` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldinternet` INT NOT NULL DEFAULT 0,
  `fldto` INT NOT NULL DEFAULT 0,
  `fld1n` INT NOT NULL DEFAULT 0,
  `flddefault` INT NOT NULL DEFAULT 0,
  `fldmax` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldupdate` DATETIME NULL,
  PRIMARY KEY (`fldperiodid`,`fldproductid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblterminals` (
  `fldterminal` INT NOT NULL AUTO_INCREMENT,
  `fldcomputername` VARCHAR(255) NULL DEFAULT '',
  `fld3cxextention` VARCHAR(255) NULL DEFAULT '',
  `fldpin` VARCHAR(255) NULL DEFAULT '',
  `fld3cxserver` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldterminal`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblticket` (
  `fldticketid` INT NOT NULL AUTO_INCREMENT,
  `fldcustomerid` INT NOT NULL DEFAULT 0,
  `fldaccounting` INT NOT NULL DEFAULT 0,
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NULL,
  `fldref1` VARCHAR(255) NULL DEFAULT '',
  `fldpayementid` INT NOT NULL DEFAULT 0,
  `flduserid` INT NOT NULL DEFAULT 0,
  `fldupdatable` INT NOT NULL DEFAULT 0,
  `fldterminal` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldticketid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblticketdetail` (
  `flddescription` TEXT NULL DEFAULT '',
  `fldtva` INT NOT NULL DEFAULT 0,
  `fldticketid` INT NOT NULL DEFAULT 0,
  `fldproductid` INT NOT NULL DEFAULT 0,
  `fldnights` INT NOT NULL DEFAULT 0,
  `fldqty` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldprice` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldsequence` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbltimeregistrations` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldin` DATETIME NULL,
  `fldname` VARCHAR(255) NULL DEFAULT '',
  `fldout` DATETIME NULL,
  `flddescription` TEXT NULL DEFAULT '',
  `fldchanged` INT NOT NULL DEFAULT 0,
  `flddeleted` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbltimeusers` (
  `fldname` VARCHAR(255) NULL DEFAULT '',
  `fldcardid` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`fldcardid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbltitles` (
  `fldtitle` VARCHAR(255) NULL DEFAULT '',
  `fldlanguage` INT NOT NULL DEFAULT 0,
  `fldsort` INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tbltransactions` (
  `fldip` VARCHAR(255) NULL DEFAULT '',
  `fldusername` VARCHAR(255) NULL DEFAULT '',
  `fldlocation` VARCHAR(255) NULL DEFAULT '',
  `fldaccountid` INT NOT NULL DEFAULT 0,
  `fldtype` INT NOT NULL DEFAULT 0,
  `flduniquebrowserid` VARCHAR(255) NULL DEFAULT '',
  `flduseragent` VARCHAR(255) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblusers` (
  `flduserid` INT NOT NULL AUTO_INCREMENT,
  `fldusername` VARCHAR(255) NULL DEFAULT '',
  `fldtimeregistration` INT NOT NULL DEFAULT 0,
  `flddeleted` INT NOT NULL DEFAULT 0,
  `fldmailque` INT NOT NULL DEFAULT 0,
  `fldfunction` INT NOT NULL DEFAULT 0,
  `fldalias` VARCHAR(255) NULL DEFAULT '',
  `fldlanguage` INT NOT NULL DEFAULT 0,
  `flddescription` TEXT NULL DEFAULT '',
  `fldpassword` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`flduserid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblwarning` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldwarning` VARCHAR(255) NULL DEFAULT '',
  `flddatetime` DATETIME NULL,
  `flduserid` INT NOT NULL DEFAULT 0,
  `fldtimeok` DATETIME NULL,
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblweather` (
  `fldmin` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldmax` DECIMAL(15,4) NOT NULL DEFAULT 0,
  `fldevaluation` INT NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NOT NULL,
  `fldtype` INT NOT NULL DEFAULT 0,
  `fldsunrise` DATETIME NULL,
  `fldsunset` DATETIME NULL,
  `fldmanual` INT NOT NULL DEFAULT 0,
  `fldupdate` DATETIME NULL,
  PRIMARY KEY (`flddatetime`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE `tblwebmodule` (
  `fldid` INT NOT NULL AUTO_INCREMENT,
  `fldreservationid` INT NOT NULL DEFAULT 0,
  `flduuid` VARCHAR(255) NULL DEFAULT '',
  `fldstatus` INT NOT NULL DEFAULT 0,
  `flddatetime` DATETIME NULL,
  `fldmessage` TEXT NULL DEFAULT '',
  PRIMARY KEY (`fldid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Settings rows read at start-up (clSetup.LoadSettings fills ST1/ST2/ST3 0..400 from terminal 0).
INSERT INTO tblsettings1 (fldid,fldterminal,fldvalue) WITH RECURSIVE n(i) AS (SELECT 0 UNION ALL SELECT i+1 FROM n WHERE i<400) SELECT i,0,0 FROM n;
INSERT INTO tblsettings2 (fldid,fldterminal,fldvalue) WITH RECURSIVE n(i) AS (SELECT 0 UNION ALL SELECT i+1 FROM n WHERE i<400) SELECT i,0,0 FROM n;
INSERT INTO tblsettings3 (fldid,fldterminal,fldvalue) WITH RECURSIVE n(i) AS (SELECT 0 UNION ALL SELECT i+1 FROM n WHERE i<400) SELECT i,0,'' FROM n;
-- ST2(1): database version = clGlobal.DBversion, so no UpgradeDB on a fresh database.
UPDATE tblsettings2 SET fldvalue = 304 WHERE fldid = 1 AND fldterminal = 0;
-- SMTP (007_Servermail and others): no SSL/STARTTLS, local SMTP stand-in on 127.0.0.1:2525, no login.
UPDATE tblsettings2 SET fldvalue = 2525 WHERE fldid = 265 AND fldterminal = 0;
UPDATE tblsettings3 SET fldvalue = '127.0.0.1' WHERE fldid = 104 AND fldterminal = 0;
-- Log-on user: admin, empty password, administrator (UserFunction 0), Dutch.
INSERT INTO tblusers (flduserid,fldusername,fldpassword,fldfunction,fldlanguage,fldmailque,flddeleted) VALUES (1,'admin','',0,0,0,0);
-- Countries used by the customer screens (tblcountry, fldused = 1).
INSERT INTO tblcountry (fldcountry,fldshortname,fldiso,fldiso3,flddescription,fldused,fldsort,flddefaultlanguage) VALUES (1,'B','BE','BEL','België',1,'1','0'),(2,'NL','NL','NLD','Nederland',1,'2','0');
