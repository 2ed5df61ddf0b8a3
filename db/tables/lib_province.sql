CREATE TABLE lib_province (
    provengname VARCHAR2(255),
    provid VARCHAR2(50),
    provname VARCHAR2(255),
    provthname VARCHAR2(255)
);
