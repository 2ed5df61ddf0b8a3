CREATE TABLE lib_acqcreatetype (
    crtypeid NUMBER,
    crtypepdesc VARCHAR2(255)
);
