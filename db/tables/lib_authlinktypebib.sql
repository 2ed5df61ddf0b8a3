CREATE TABLE lib_authlinktypebib (
    bibtag VARCHAR2(255),
    lnktypeid VARCHAR2(50)
);
