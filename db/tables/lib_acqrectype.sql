-- acqrectypeid is numbered by the database where an insert gives none (as the program inserts new rows).
CREATE TABLE lib_acqrectype (
    acqrectypeid INT AUTO_INCREMENT,
    continueflag NUMBER,
    description CLOB,
    dupcheckfield VARCHAR2(255),
    necessaryfield VARCHAR2(255),
    precatflag NUMBER,
    preset008 VARCHAR2(255),
    presetleader VARCHAR2(255),
    rectypenameeng VARCHAR2(255),
    rectypenamethai VARCHAR2(255),
    slashbudgetflag NUMBER,
    KEY (acqrectypeid)
);
