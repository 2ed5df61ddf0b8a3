-- dateact/timeact default to the Buddhist-era date and the time, for the rows the catalogue's
-- history writes without them (GlobalFunction.saveBibHistory, saveItemHistory).
CREATE TABLE lib_bibhistory (
    action VARCHAR2(255),
    bibid VARCHAR2(50),
    catactid VARCHAR2(50),
    dateact VARCHAR2(30) DEFAULT (concat(year(curdate()) + 543, date_format(curdate(), '%m%d'))),
    lastdate VARCHAR2(30),
    locationid NUMBER,
    officerid NUMBER,
    pkey NUMBER,
    timeact VARCHAR2(30) DEFAULT (date_format(curtime(), '%H%i%s'))
);
