CREATE TABLE lib_authsubfield (
    authorflag VARCHAR2(255),
    description CLOB,
    necessary VARCHAR2(255),
    repeatable VARCHAR2(255),
    seriesflag VARCHAR2(255),
    subdivisionflag VARCHAR2(255),
    subfield CLOB,
    subjectflag VARCHAR2(255),
    tagid VARCHAR2(50)
);
