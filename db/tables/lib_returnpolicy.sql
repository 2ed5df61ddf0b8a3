CREATE TABLE lib_returnpolicy (
    locationid NUMBER,
    returnfrom VARCHAR2(255)
);
