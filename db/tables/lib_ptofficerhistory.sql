-- actdate/acttime default to the Buddhist-era date and the time, for the rows the login's lock
-- and the unlock write without them (FrmLogin.LockOfficer, FrmUserLock.unlockOfficer).
CREATE TABLE lib_ptofficerhistory (
    actdate VARCHAR2(30) DEFAULT (concat(year(curdate()) + 543, date_format(curdate(), '%m%d'))),
    actionid NUMBER,
    acttime VARCHAR2(30) DEFAULT (date_format(curtime(), '%H%i%s')),
    editedofficerid NUMBER,
    officerid NUMBER
);
