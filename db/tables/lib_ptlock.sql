CREATE TABLE lib_ptlock (
    lockcause VARCHAR2(255),
    lockdate VARCHAR2(30),
    locktime VARCHAR2(30),
    officeridlock VARCHAR2(255),
    officeridunlock VARCHAR2(255),
    unlockdate VARCHAR2(30),
    unlocktime VARCHAR2(30),
    userid NUMBER
);
