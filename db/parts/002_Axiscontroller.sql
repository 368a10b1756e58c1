-- 002_Axiscontroller: the two number-plate cameras (ST3(249) AmpMax, ST3(250) FB gates) point at the
-- camera stand-in stubs/AxisCamera on this machine: "name;host:port;port;login;password".
UPDATE tblsettings3 SET fldvalue = 'AmpMax;127.0.0.1:27040;27040;axis;axispass' WHERE fldid = 249 AND fldterminal = 0;
UPDATE tblsettings3 SET fldvalue = 'FB gates;127.0.0.1:27041;27041;axis;axispass' WHERE fldid = 250 AND fldterminal = 0;
