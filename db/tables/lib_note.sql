CREATE TABLE lib_note (
    available NUMBER DEFAULT 1,
    expiredate VARCHAR2(30),
    lastupdate VARCHAR2(30),
    message CLOB,
    nls_calendar VARCHAR2(255),
    noteid NUMBER,
    owner VARCHAR2(255),
    postdate VARCHAR2(30),
    privacy VARCHAR2(255)
);
