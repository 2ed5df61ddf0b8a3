CREATE TABLE lib_ddcosttype (
    ddcosttype VARCHAR2(255),
    ddcosttypeactive NUMBER,
    ddcosttypeid NUMBER,
    ddcosttyperate NUMBER
);
