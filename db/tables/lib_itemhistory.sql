-- dateact/timeact default to the Buddhist-era date and the time, for the rows the catalogue's
-- history writes without them (GlobalFunction.saveBibHistory, saveItemHistory).
CREATE TABLE lib_itemhistory (
    catactid VARCHAR2(50),
    dateact VARCHAR2(30) DEFAULT (concat(year(curdate()) + 543, date_format(curdate(), '%m%d'))),
    itemid VARCHAR2(50),
    locationid NUMBER,
    officerid NUMBER,
    pkey NUMBER,
    timeact VARCHAR2(30) DEFAULT (date_format(curtime(), '%H%i%s'))
);
