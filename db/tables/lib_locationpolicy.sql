CREATE TABLE lib_locationpolicy (
    dayofweek VARCHAR2(255),
    holflag NUMBER,
    justreturnedclose VARCHAR2(255),
    justreturnedhour VARCHAR2(255),
    locationid NUMBER,
    timeclose VARCHAR2(30),
    timeclosercheckin VARCHAR2(30),
    timeclosercheckout VARCHAR2(30),
    timeopen VARCHAR2(30),
    timeopenrcheckin VARCHAR2(30),
    timeopenrcheckout VARCHAR2(30)
);
