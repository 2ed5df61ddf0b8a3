CREATE TABLE lib_authheadingcontrol (
    cpid NUMBER,
    mhid VARCHAR2(50)
);
