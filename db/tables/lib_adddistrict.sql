CREATE TABLE lib_adddistrict (
    districtid NUMBER,
    districtname VARCHAR2(255),
    provinceid VARCHAR2(50)
);
