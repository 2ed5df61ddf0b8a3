CREATE TABLE lib_cirtransactype (
    cirtransacname VARCHAR2(255),
    cirtransactypeid NUMBER
);
