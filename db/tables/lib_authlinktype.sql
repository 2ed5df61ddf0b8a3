CREATE TABLE lib_authlinktype (
    lnktypeid VARCHAR2(50),
    tagdetaileng CLOB,
    tagdetailthai CLOB,
    tagid VARCHAR2(50),
    typeid VARCHAR2(50)
);
