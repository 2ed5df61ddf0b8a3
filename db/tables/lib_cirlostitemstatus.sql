CREATE TABLE lib_cirlostitemstatus (
    lostitemstatusid NUMBER,
    lostitemstatusname VARCHAR2(255)
);
