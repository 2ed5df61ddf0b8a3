CREATE TABLE lib_acqrecmarc (
    acqfield VARCHAR2(255),
    acqrectypeid NUMBER,
    aftersubfield CLOB,
    beforesubfield CLOB,
    marcid NUMBER,
    mergeflag NUMBER,
    subfield CLOB,
    tagid VARCHAR2(50)
);
