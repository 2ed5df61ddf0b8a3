CREATE TABLE lib_authlinktypejn (
    jntag VARCHAR2(255),
    lnktypeid VARCHAR2(50)
);
