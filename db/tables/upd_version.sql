CREATE TABLE upd_version (
    activeflag NUMBER,
    builddate VARCHAR2(30),
    description CLOB,
    link VARCHAR2(255),
    times VARCHAR2(30),
    versionid NUMBER,
    versionname VARCHAR2(255)
);
