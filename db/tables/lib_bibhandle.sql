-- usebibdate/usebibtime default to the Buddhist-era date and the time, for the holds that the
-- authority and catalogue editors write without them (FcProcess.SaveAuthHandle, saveBibHandle).
CREATE TABLE lib_bibhandle (
    bibid VARCHAR2(50),
    ipaddress VARCHAR2(255),
    officerid NUMBER,
    usebibdate VARCHAR2(30) DEFAULT (concat(year(curdate()) + 543, date_format(curdate(), '%m%d'))),
    usebibtime VARCHAR2(30) DEFAULT (date_format(curtime(), '%H%i%s'))
);
