CREATE TABLE lib_srlclaimmessage (
    cdid NUMBER,
    language VARCHAR2(255),
    locationid NUMBER
);
