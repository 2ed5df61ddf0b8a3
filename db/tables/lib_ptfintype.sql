CREATE TABLE lib_ptfintype (
    fttypeid NUMBER,
    fttypename VARCHAR2(255)
);
