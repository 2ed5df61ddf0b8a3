-- rvfhisdate/rvfhistime default to the Buddhist-era date and the time of the row.
CREATE TABLE lib_crlrvfhistory (
    crlactionid NUMBER,
    officerid NUMBER,
    rvfhisdate VARCHAR2(30) DEFAULT (concat(year(curdate()) + 543, date_format(curdate(), '%m%d'))),
    rvfhistime VARCHAR2(30) DEFAULT (date_format(curtime(), '%H%i%s')),
    rvfid NUMBER
);
