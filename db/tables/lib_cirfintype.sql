CREATE TABLE lib_cirfintype (
    cirfintypeid NUMBER,
    cirfintypename VARCHAR2(255)
);
