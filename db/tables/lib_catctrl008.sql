CREATE TABLE lib_catctrl008 (
    ctrlcode VARCHAR2(255),
    ctrldetail CLOB,
    ctrltypeid NUMBER
);
