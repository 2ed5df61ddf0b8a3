CREATE TABLE lib_ptofficer (
    lockflag NUMBER,
    memberid NUMBER,
    offgrpid NUMBER,
    officerid NUMBER,
    officerstatus VARCHAR2(255),
    password VARCHAR2(255),
    username VARCHAR2(255)
);
CREATE SEQUENCE lib_ptofficer_seq;
