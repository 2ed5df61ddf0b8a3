CREATE TABLE lib_cirreturntype (
    cirtypeid NUMBER,
    cirtypename VARCHAR2(255)
);
