CREATE TABLE lib_nddcontact (
    tel VARCHAR2(255),
    userid NUMBER
);
