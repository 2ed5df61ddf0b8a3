CREATE TABLE lib_locholiday (
    holdate VARCHAR2(30),
    locationid NUMBER
);
