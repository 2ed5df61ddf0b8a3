-- crlhisdate defaults to the Buddhist-era date for the rows the program writes without it.
CREATE TABLE lib_crlhistory (
    crlactionid NUMBER,
    crlhisdate VARCHAR2(30) DEFAULT (concat(year(curdate()) + 543, date_format(curdate(), '%m%d'))),
    crlid NUMBER,
    officerid NUMBER
);
